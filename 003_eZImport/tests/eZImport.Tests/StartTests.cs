/*
 * Three xUnit tests, each starting with its own Setup call before it reads static program state:
 * the configuration values after Initialize, a round trip of an id-to-name dictionary through
 * QboCompanies in Setup.Folder, and the DataTables that QBData returns for four list names.
 */
using System.Collections.Generic;
using System.Data;
using System.Linq;
using Xunit;

namespace eZImport.Tests
{
    public class StartTests
    {
        [Fact]
        public void ShippedConfigurationIsReadAtStart()
        {
            Setup.InstallConfig();
            // Initialize follows InstallConfig, and the asserts read ProductConfig only after both
            // calls.
            Configuration.ProductConfig.Initialize(Program.ProductName);
            Assert.Equal("eZ Import", Program.ProductName);
            Assert.Equal(1, Configuration.ProductConfig.ApplicationConfig.FSPID);
            Assert.Equal("eZ Import", Configuration.ProductConfig.ApplicationConfig.ServiceName);
            Assert.StartsWith("http://127.0.0.1", Configuration.ProductConfig.PartnerConfig.Partner_CS_URL);
        }

        [Fact]
        public void OnlineCompaniesAreSavedAndReadBack()
        {
            Setup.Program();
            // The list must be empty before saving, so the later equality can come only from this
            // save.
            Assert.Empty(QboCompanies.GetQboCompanies(Setup.Folder));
            var companies = new Dictionary<string, string> { { "1", "Sample Company" }, { "2", "Second Co" } };
            QboCompanies.SaveQboCompanies(companies, Setup.Folder);
            Assert.Equal(companies, QboCompanies.GetQboCompanies(Setup.Folder));
        }

        [Fact]
        public void DesktopListsFillTheMappingCombos()
        {
            Setup.DesktopCompany();
            DataTable accounts = QBData.GetQBDataList("Account");
            Assert.NotEmpty(accounts.Rows);
            // Every account row needs a non-empty DisplayName; a DBNull cell also fails, since its
            // ToString is empty.
            Assert.All(accounts.Rows.Cast<DataRow>(), r => Assert.False(string.IsNullOrEmpty(r["DisplayName"].ToString())));
            DataTable items = QBData.GetQBDataList("ItemRef");
            Assert.NotEmpty(items.Rows);
            Assert.NotEmpty(QBData.GetQBDataList("VendorRef").Rows);
            Assert.NotEmpty(QBData.GetQBDataList("CustomerRef").Rows);
        }
    }
}

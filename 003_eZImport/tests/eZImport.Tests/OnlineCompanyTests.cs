using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;
using Xunit;
using static eZImport.Tests.DesktopSalesAndNamesTests;

namespace eZImport.Tests
{
    /// <summary>
    /// Jobs 3, 4 and 9 on an online company, as a user runs them: the main window adds the
    /// company (the portal authorises it), opens the review screen for the file and its mapping
    /// (Data/online-*), and the grid's Status and the stand-in's company show the outcome.
    /// </summary>
    public class OnlineCompanyTests : IClassFixture<QboServerFixture>
    {
        static readonly XNamespace Ns = "http://schema.intuit.com/finance/v3";
        /// <summary>
        /// The one message box expected when the provider has to sign in anew.
        /// </summary>
        const string Connected = "eZ Import is now connected to QuickBooks Online.";
        readonly QboServerFixture _qbo;

        public OnlineCompanyTests(QboServerFixture qbo)
        {
            _qbo = qbo;
        }

        /// <summary>Chooses the import type, the file and its mapping for the chosen online company and presses OK.</summary>
        internal static ReviewForm Open(dlgSelectImportType hub, string importType, string file, string mapping)
        {
            var types = (ComboBox)hub.Controls.Find("cboImportType", true)[0];
            types.SelectedIndex = types.FindStringExact(importType);
            hub.Controls.Find("txtFile", true)[0].Text = file;
            hub.Controls.Find("txtMapping", true)[0].Text = mapping;
            // Records the owned forms before OK, so that the review screen is the single new one.
            // Single throws if OK opened no form or more than one.
            Form[] before = hub.OwnedForms;
            Click(hub, "btnOK");
            return (ReviewForm)hub.OwnedForms.Except(before).Single();
        }

        /// <summary>
        /// Yields null when no entry has that DisplayName, and throws when more than one does.
        /// </summary>
        static XElement Named(XElement company, string kind, string name) =>
            company.Elements(Ns + kind).SingleOrDefault(e => (string)e.Element(Ns + "DisplayName") == name);

        [Fact]
        public void NewCompany_IsAuthorisedThroughThePortal_AndTheNextConnectionRefreshesItsToken()
        {
            dlgSelectImportType hub = _qbo.OnlineCompany(out string fileId);

            string[] token = QboServerFixture.TokenFile(fileId);
            Assert.Equal("Sample Company", QboCompanies.GetQboCompanies(Properties.Settings.Default.DataLocation)[fileId]);
            Assert.NotNull(_qbo.Company(fileId));

            // Points QBData at the new company, so that InitializeConnection connects to it
            // through the provider.
            QBData.IsQbo = true;
            QBData.QboFileId = fileId;
            // Reconnecting must show no message. The realm stays the same while the refresh token
            // is replaced, which shows the token was refreshed rather than the user signed in
            // again.
            Assert.Empty(QboServerFixture.Messages(QBData.InitializeConnection));
            string[] refreshed = QboServerFixture.TokenFile(fileId);
            Assert.Equal(token[0], refreshed[0]);
            Assert.NotEqual(token[1], refreshed[1]);
            Assert.Equal("Sample Company", ((QboProvider)QBData.QbProvider).GetQboCompanyName());
            Assert.Contains(QBData.Accounts.Rows.Cast<System.Data.DataRow>(), r => (string)r["FullName"] == "Utilities:Electric");
        }

        [Fact]
        public void UnknownRefreshToken_IsRefused_AndTheUserSignsInAgain()
        {
            Setup.Program();
            File.WriteAllLines(Path.Combine(Setup.Folder, "QBOToken-refused.config"), new[] { "9130000000000000", "unknown" });

            QboProvider provider = null;
            // Building the provider shows only the connected message, so a fresh sign-in took
            // place. The token file then holds the provider's new realm and a new refresh token.
            Assert.Equal(new[] { Connected }, QboServerFixture.Messages(() => provider = new QboProvider(Setup.Folder, "refused")));

            string[] token = QboServerFixture.TokenFile("refused");
            Assert.Equal(provider.RealmId, token[0]);
            Assert.NotEqual("9130000000000000", token[0]);
            Assert.NotEqual("unknown", token[1]);
        }

        [Theory]
        [InlineData("Invoice", "Invoice")]
        [InlineData("Sales Receipt", "SalesReceipt")]
        public void SalesFile_AddsTheNewCustomerAndTheSalesWithTheirLines_ThenShowsThemAsExisting(string importType, string kind)
        {
            dlgSelectImportType hub = _qbo.OnlineCompany(out string fileId);
            // Data copies the CSV and its mapping files from Data/ into the test folder, and its
            // result is used as the file path.
            string file = Data("online-sales.csv", "online-sales.map", "online-sales.map_il", "online-sales.map_cu");
            string mapping = Path.Combine(Setup.Folder, "online-sales.map");

            ReviewForm screen = Open(hub, importType, file, mapping);
            Click(screen, "btnImport");

            // Both sales in the file are posted.
            Assert.Equal(new[] { "Imported", "Imported" }, Cells(screen, "Status"));
            XElement company = _qbo.Company(fileId);
            XElement customer = Named(company, "Customer", "Nova Studio");
            Assert.Equal("Portland", (string)customer.Element(Ns + "BillAddr").Element(Ns + "City"));
            var sales = company.Elements(Ns + kind).ToDictionary(t => (string)t.Element(Ns + "DocNumber"));
            Assert.Equal((string)customer.Element(Ns + "Id"), (string)sales["R-100"].Element(Ns + "CustomerRef"));
            var lines = sales["R-100"].Elements(Ns + "Line").ToList();
            // Line items are read from the ItemRef name attribute and compared in file order with
            // their amounts, 360 and 100.
            Assert.Equal(new[] { "Consulting", "Widget" }, lines.Select(l => (string)l.Descendants(Ns + "ItemRef").Single().Attribute("name")));
            Assert.Equal(new[] { 360m, 100m }, lines.Select(l => (decimal)l.Element(Ns + "Amount")));

            // The window is shown again before each later Open.
            hub.Show();
            ReviewForm again = Open(hub, importType, file, mapping);
            // On reopening, every row is recognised as "Existing Invoice" or "Existing
            // SalesReceipt" and left unticked for import.
            Assert.All(Cells(again, "Status"), s => Assert.Equal("Existing " + kind, s));
            Assert.All(Cells(again, "Import"), i => Assert.Equal("False", i));

            // A line whose quantity, mapped as text, does not parse stops its sale with the reason;
            // nothing is posted.
            XDocument lineMap = XDocument.Load(mapping + "_il");
            // With Quantity read as String in the line mapping ("_il"), "two" gets through reading
            // the file, so the sale fails later with its own reason.
            lineMap.Root.Elements().Single(m => (string)m.Element("DataItemName") == "Quantity").Element("DataType").Value = "String";
            lineMap.Save(mapping + "_il");
            string unreadable = Path.Combine(Setup.Folder, "unreadable.csv");
            // The original header and one sale, R-102, whose quantity is "two".
            File.WriteAllLines(unreadable, new[] { File.ReadLines(file).First(), "R-102,Cool Cars,2024-04-03,Installation,On site,two,75.00," });
            hub.Show();
            ReviewForm refused = Open(hub, importType, unreadable, mapping);
            Click(refused, "btnImport");
            Assert.Equal(new[] { "Error" }, Cells(refused, "Status"));
            Assert.Contains("line has errors", Cells(refused, "StatusMessage")[0]);
            // The refused sale is absent from the company.
            Assert.DoesNotContain(_qbo.Company(fileId).Elements(Ns + kind), t => (string)t.Element(Ns + "DocNumber") == "R-102");
        }

        [Theory]
        [InlineData("Customer", "online-customers", "Customer", "Cool Cars", "Nova Studio")]
        [InlineData("Vendor", "online-vendors", "Vendor", "City Power", "Harbor Supply")]
        [InlineData("Employee", "online-employees", "Employee", "Emily Evans", "Gina Ito")]
        public void NameFile_AddsTheNewOne_AndWithUpdateMatchedModifiesTheMatchedOne(string importType, string file, string kind, string matched, string added)
        {
            // The file has one row that matches an existing entry and one new entry.
            dlgSelectImportType hub = _qbo.OnlineCompany(out string fileId);
            ReviewForm screen = Open(hub, importType, Data(file + ".csv", "online-names.map"), Path.Combine(Setup.Folder, "online-names.map"));
            // Status is the kind plus "s", for example "Existing Customers" and "New Customers".
            Assert.Equal(new[] { "Existing " + kind + "s", "New " + kind + "s" }, Cells(screen, "Status"));

            ((RadioButton)screen.Controls.Find("rbUpdateYes", true)[0]).Checked = true;
            Click(screen, "btnImport");

            Assert.Equal(new[] { "Updated", "Imported" }, Cells(screen, "Status"));
            XElement company = _qbo.Company(fileId);
            // The matched entry now carries the file's phone, and its SyncToken is expected to be
            // "1"; the added entry carries the phone from the second row.
            Assert.Equal(Cells(screen, "Phone")[0], (string)Named(company, kind, matched).Element(Ns + "PrimaryPhone").Element(Ns + "FreeFormNumber"));
            Assert.Equal("1", (string)Named(company, kind, matched).Element(Ns + "SyncToken"));
            Assert.Equal(Cells(screen, "Phone")[1], (string)Named(company, kind, added).Element(Ns + "PrimaryPhone").Element(Ns + "FreeFormNumber"));
        }
    }
}

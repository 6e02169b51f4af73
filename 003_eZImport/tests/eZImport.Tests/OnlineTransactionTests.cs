using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using Xunit;
using static eZImport.Tests.DesktopSalesAndNamesTests;

namespace eZImport.Tests
{
    /// <summary>
    /// Jobs 5 to 8 on an online company, as a user runs them: the main window adds the company,
    /// opens the review screen for the file and its mapping (Data/online-*, with the desktop
    /// tests' mappings where the columns are the same), "Import" sends the rows, and the grid's
    /// Status and the stand-in's company show the outcome; opening the file again finds them.
    /// </summary>
    public class OnlineTransactionTests : IClassFixture<QboServerFixture>
    {
        static readonly XNamespace Ns = "http://schema.intuit.com/finance/v3";
        readonly QboServerFixture _qbo;

        public OnlineTransactionTests(QboServerFixture qbo)
        {
            _qbo = qbo;
        }

        /// <summary>Opens the file (copied from Data/ with its mappings) for a new online company and imports it.</summary>
        ReviewForm Import(string importType, out dlgSelectImportType hub, out string fileId, params string[] files)
        {
            // files[0] is the data file and files[1] is the main mapping; any later names are
            // companion mappings that Data copies alongside them.
            hub = _qbo.OnlineCompany(out fileId);
            ReviewForm screen = OnlineCompanyTests.Open(hub, importType, Data(files), Path.Combine(Setup.Folder, files[1]));
            Click(screen, "btnImport");
            return screen;
        }

        /// <summary>
        /// Reuses the hub and the files already copied into Setup.Folder, without copying from
        /// Data/ again.
        /// </summary>
        static ReviewForm Again(dlgSelectImportType hub, string importType, params string[] files)
        {
            hub.Show();
            return OnlineCompanyTests.Open(hub, importType, Path.Combine(Setup.Folder, files[0]), Path.Combine(Setup.Folder, files[1]));
        }

        /// <summary>
        /// Keys each transaction by DocNumber. A duplicate number, or an element with no DocNumber
        /// (a null key), makes ToDictionary throw.
        /// </summary>
        static Dictionary<string, XElement> ByNumber(XElement company, string kind) =>
            company.Elements(Ns + kind).ToDictionary(t => (string)t.Element(Ns + "DocNumber"));

        /// <summary>The Id of the list entry with that name.</summary>
        static string Id(XElement company, string kind, string name) =>
            (string)company.Elements(Ns + kind).Single(e => (string)(e.Element(Ns + "DisplayName") ?? e.Element(Ns + "Name")) == name).Element(Ns + "Id");

        /// <summary>
        /// Only lines carrying that detail element count, and their amounts come in document order.
        /// </summary>
        static decimal[] Amounts(XElement txn, string detail) =>
            txn.Elements(Ns + "Line").Where(l => l.Element(Ns + detail) != null).Select(l => (decimal)l.Element(Ns + "Amount")).ToArray();

        [Fact]
        public void JournalEntryFile_AddsTheBalancedEntries_TheUnbalancedOneEndsInErrorWithTheServiceMessage_ThenShowsTheAddedAsExisting()
        {
            string[] files = { "online-journal.csv", "journal.map" };
            ReviewForm screen = Import("Journal Entry", out dlgSelectImportType hub, out string fileId, files);

            // The status stands on the first line of each entry.
            string[] status = Cells(screen, "Status");
            // Removing empty cells leaves one status per entry: three entries, the third
            // unbalanced.
            Assert.Equal(new[] { "Imported", "Imported", "Error" }, status.Where(s => s != "").ToArray());
            Assert.Equal("Business Validation Error: The journal entry is not in balance: its debits total 50.00 and its credits 40.00.",
                Cells(screen, "StatusMessage")[System.Array.IndexOf(status, "Error")]);
            XElement company = _qbo.Company(fileId);
            var entries = ByNumber(company, "JournalEntry");
            // The unbalanced third entry was not posted.
            Assert.Equal(new[] { "JE-1", "JE-2" }, entries.Keys);
            // JE-1's single debit line names the Utilities account and the vendor City Power as
            // its entity.
            var debit = entries["JE-1"].Elements(Ns + "Line").Single(l => l.Descendants(Ns + "PostingType").Single().Value == "Debit");
            Assert.Equal(1200m, (decimal)debit.Element(Ns + "Amount"));
            Assert.Equal(Id(company, "Account", "Utilities"), (string)debit.Descendants(Ns + "AccountRef").Single());
            Assert.Equal("Vendor", (string)debit.Descendants(Ns + "Type").Single());
            Assert.Equal(Id(company, "Vendor", "City Power"), (string)debit.Descendants(Ns + "EntityRef").Single());
            // JE-2 has two lines of 80, which balance.
            Assert.Equal(new[] { 80m, 80m }, Amounts(entries["JE-2"], "JournalEntryLineDetail"));

            ReviewForm again = Again(hub, "Journal Entry", files);
            // The entry that was refused shows as New Journal Entry, because nothing matches it in
            // the company.
            Assert.Equal(new[] { "Existing Journal Entry", "Existing Journal Entry", "New Journal Entry" }, Cells(again, "Status").Where(s => s != "").ToArray());
        }

        [Fact]
        public void BillFile_AddsTheNewVendor_BillsWithItemAndExpenseLines_AndTheNegativeTotalAsVendorCredit_ThenShowsThemAsExisting()
        {
            // The CSV, the main bill mapping and its three companion mappings.
            string[] files = { "online-bills.csv", "bills.map", "bills.map_bel", "bills.map_bil", "bills.map_ven" };
            ReviewForm screen = Import("Bill / Vendor Credit", out dlgSelectImportType hub, out string fileId, files);

            Assert.Equal(new[] { "Imported", "Imported", "Imported" }, Cells(screen, "Status"));
            XElement company = _qbo.Company(fileId);
            string vendor = Id(company, "Vendor", "Paper Planet");
            var bills = ByNumber(company, "Bill");
            // B-100 has only an expense account line of 500.
            Assert.Equal(new[] { 500m }, Amounts(bills["B-100"], "AccountBasedExpenseLineDetail"));
            Assert.Empty(Amounts(bills["B-100"], "ItemBasedExpenseLineDetail"));
            Assert.Equal(vendor, (string)bills["B-101"].Element(Ns + "VendorRef"));
            Assert.Equal(new[] { 70m }, Amounts(bills["B-101"], "ItemBasedExpenseLineDetail"));
            Assert.Equal(Id(company, "Item", "Widget"), (string)bills["B-101"].Descendants(Ns + "ItemRef").Single());
            Assert.Equal(new[] { 25m }, Amounts(bills["B-101"], "AccountBasedExpenseLineDetail"));
            // The negative total was posted as VendorCredit VC-7, with an item line of 14 at
            // quantity 2 and an account line of 5.
            XElement credit = ByNumber(company, "VendorCredit")["VC-7"];
            Assert.Equal(vendor, (string)credit.Element(Ns + "VendorRef"));
            Assert.Equal(new[] { 14m }, Amounts(credit, "ItemBasedExpenseLineDetail"));
            Assert.Equal(2m, (decimal)credit.Descendants(Ns + "Qty").Single());
            Assert.Equal(new[] { 5m }, Amounts(credit, "AccountBasedExpenseLineDetail"));

            ReviewForm again = Again(hub, "Bill / Vendor Credit", files);
            // All three, both bills and the credit, show "Exists".
            Assert.Equal(new[] { "Exists", "Exists", "Exists" }, Cells(again, "Status"));

            // A credit names its location; one the company lacks is refused, not posted without it.
            XDocument map = XDocument.Load(Path.Combine(Setup.Folder, "bills.map"));
            // Copies the last mapping element as a template and turns it into Location, reading
            // zero-based column 12.
            XElement location = new XElement(map.Root.Elements().Last());
            location.Element("DataItemName").Value = location.Element("ColumnHeading").Value = "Location";
            location.Element("ColumnName").Value = "12";
            map.Root.Add(location);
            map.Save(Path.Combine(Setup.Folder, "credit.map"));
            // The companion line mappings are copied to the new mapping's name with the same
            // suffixes.
            foreach (string companion in new[] { "_bel", "_bil" })
                File.Copy(Path.Combine(Setup.Folder, "bills.map" + companion), Path.Combine(Setup.Folder, "credit.map" + companion), true);
            string file = Path.Combine(Setup.Folder, "credit.csv");
            // The appended header column makes index 12 the last field. VC-8 names "Nowhere",
            // which the company lacks, and VC-9 names "Downtown".
            File.WriteAllLines(file, new[] { File.ReadLines(Path.Combine(Setup.Folder, files[0])).First() + ",Location",
                "4,VC-8,Paper Planet,2024-03-13,,,,,Office Supplies,-5.00,Returned paper,555-0300,Nowhere",
                "5,VC-9,Paper Planet,2024-03-13,,,,,Office Supplies,-6.00,Returned paper,555-0300,Downtown" });
            hub.Show();
            ReviewForm located = OnlineCompanyTests.Open(hub, "Bill / Vendor Credit", file, Path.Combine(Setup.Folder, "credit.map"));
            Click(located, "btnImport");
            // VC-8 fails and is not posted; VC-9 is posted with Downtown's Id as its
            // DepartmentRef.
            Assert.Equal(new[] { "Error", "Imported" }, Cells(located, "Status"));
            var credits = ByNumber(_qbo.Company(fileId), "VendorCredit");
            Assert.False(credits.ContainsKey("VC-8"));
            Assert.Equal(Id(_qbo.Company(fileId), "Department", "Downtown"), (string)credits["VC-9"].Element(Ns + "DepartmentRef"));
        }

        [Fact]
        public void PurchaseOrderFile_PricedByQuantityAndCost_AddsTheNewVendorAndTheOrders_ThenShowsThemAsExisting()
        {
            // The CSV, the main order mapping, and its line and vendor companions.
            string[] files = { "online-orders.csv", "orders.map", "orders.map_pol", "orders.map_ve" };
            ReviewForm screen = Import("Purchase Order", out dlgSelectImportType hub, out string fileId, files);

            Assert.Equal(new[] { "Imported", "Imported" }, Cells(screen, "Status"));
            XElement company = _qbo.Company(fileId);
            var orders = ByNumber(company, "PurchaseOrder");
            // P-500's two lines come to 140 and 20; P-501 has the vendor added during the import
            // and one line of 65.
            Assert.Equal(new[] { 140m, 20m }, Amounts(orders["P-500"], "ItemBasedExpenseLineDetail"));
            Assert.Equal(Id(company, "Vendor", "Gadget Works"), (string)orders["P-501"].Element(Ns + "VendorRef"));
            Assert.Equal(new[] { 65m }, Amounts(orders["P-501"], "ItemBasedExpenseLineDetail"));

            ReviewForm again = Again(hub, "Purchase Order", files);
            // Both orders show "Exists".
            Assert.Equal(new[] { "Exists", "Exists" }, Cells(again, "Status"));
        }

        /// <summary>
        /// The outflow is a check or card charge (a Purchase) from the payee, on the file's account;
        /// the inflow a deposit or card credit. The bank file's check names a new vendor (payee
        /// mapping).
        /// </summary>
        [Theory]
        [InlineData("Bank (Checks / Deposits)", "online-bank.csv", "Checking", "Check", "1001", "Paper Planet", 45.50, "Deposit", 300)]
        [InlineData("Credit Card (Charges / Payments)", "online-card.csv", "Visa Card", "CreditCard", "C-1", "Office Depot Supply", 62.10, "Purchase", 20)]
        public void Statement_AddsTheOutflowAndTheInflow_ThenShowsThemAsExisting(string importType, string file, string account, string paymentType,
            string number, string payee, decimal outflowAmount, string inflowKind, decimal inflowAmount)
        {
            // Both statement files share one mapping and its payee companion, "_py".
            string[] files = { file, "online-statement.map", "online-statement.map_py" };
            ReviewForm screen = Import(importType, out dlgSelectImportType hub, out string fileId, files);

            Assert.Equal(new[] { "Imported", "Imported" }, Cells(screen, "Status"));
            XElement company = _qbo.Company(fileId);
            // The outflow is a Purchase keyed by its check or charge number, and its PaymentType
            // is Check for the bank file and CreditCard for the card file.
            XElement outflow = ByNumber(company, "Purchase")[number];
            Assert.Equal(paymentType, (string)outflow.Element(Ns + "PaymentType"));
            Assert.Equal(Id(company, "Account", account), (string)outflow.Element(Ns + "AccountRef"));
            Assert.Equal(Id(company, "Vendor", payee), (string)outflow.Element(Ns + "EntityRef"));
            Assert.Equal(new[] { outflowAmount }, Amounts(outflow, "AccountBasedExpenseLineDetail"));
            Assert.Equal(Id(company, "Account", "Office Supplies"), (string)outflow.Descendants(Ns + "AccountBasedExpenseLineDetail").Single().Element(Ns + "AccountRef"));
            // For the card file the inflow is also a Purchase, so leaving out the outflow picks
            // out the card credit.
            XElement inflow = company.Elements(Ns + inflowKind).Single(t => t != outflow);
            Assert.Equal(inflowAmount, (decimal)inflow.Element(Ns + "TotalAmt"));
            // A deposit names its account in DepositToAccountRef, and a card credit in AccountRef.
            Assert.Equal(Id(company, "Account", account), (string)(inflow.Element(Ns + "DepositToAccountRef") ?? inflow.Element(Ns + "AccountRef")));
            // Credit is "true" on the card credit; a deposit has no Credit element, so the cast
            // yields null.
            Assert.Equal(inflowKind == "Purchase" ? "true" : null, (string)inflow.Element(Ns + "Credit"));

            ReviewForm again = Again(hub, importType, files);
            // Both rows are recognised as "Existing Transaction" on reopening.
            Assert.Equal(new[] { "Existing Transaction", "Existing Transaction" }, Cells(again, "Status"));
        }
    }
}

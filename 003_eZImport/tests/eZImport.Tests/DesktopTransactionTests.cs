/*
 * Runs the transaction imports end to end: journal entries, bills with vendor credits, purchase
 * orders, bank statements and credit card statements. Each test resets the company with
 * Setup.DesktopCompany, copies samples with Data, opens the review screen, imports, and checks the
 * grid and the company XML; most then reopen the file to see the rows reported as already there.
 * The shared helpers come from DesktopSalesAndNamesTests through using static. The local
 * OpenFromHub and Import also fail a test whenever QboServerFixture.Messages collects anything
 * while a button is pressed.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;
using Xunit;
using static eZImport.Tests.DesktopSalesAndNamesTests;

namespace eZImport.Tests
{
    /// <summary>
    /// Jobs 5 to 8 on a desktop company, as a user runs them: the main window opens the review
    /// screen for the file, its mapping and value mapping (Data/), "Import Into QuickBooks" sends
    /// the rows, and the grid's Status and the stand-in company show the outcome; opening the file
    /// again finds the transactions in the company.
    /// </summary>
    public class DesktopTransactionTests
    {
        /// <summary>
        /// Chooses the import type, the file, its mapping and a saved value mapping in the main window
        /// and presses OK; no message box may come up.
        /// </summary>
        static ReviewForm OpenFromHub(string importType, string file, string mapping, string dataMapping = null)
        {
            // This hides the imported helper of the same name, so calls here resolve to this one
            // with its optional value mapping.
            var hub = new dlgSelectImportType();
            hub.Show();
            var types = (ComboBox)hub.Controls.Find("cboImportType", true)[0];
            types.SelectedIndex = types.FindStringExact(importType);
            // The value mapping is chosen by its value, a full file path in the bank test, before
            // the file and mapping are entered.
            if (dataMapping != null) ((ComboBox)hub.Controls.Find("cboDataMapping", true)[0]).SelectedValue = dataMapping;
            hub.Controls.Find("txtFile", true)[0].Text = file;
            // The mapping is taken relative to Setup.Folder; a full path, as Data returns, passes
            // through Path.Combine unchanged.
            hub.Controls.Find("txtMapping", true)[0].Text = Path.Combine(Setup.Folder, mapping);
            // The click runs inside Messages; a non-empty result fails the test before the screen
            // is looked up.
            Assert.Empty(QboServerFixture.Messages(() => Click(hub, "btnOK")));
            return (ReviewForm)hub.OwnedForms.Single();
        }

        /// <summary>
        /// Same check, applied to the import button.
        /// </summary>
        static void Import(ReviewForm screen) => Assert.Empty(QboServerFixture.Messages(() => Click(screen, "btnImport")));

        /// <summary>
        /// Keyed by RefNumber: a transaction added twice throws here, and so does one without a
        /// RefNumber, because its key would be null.
        /// </summary>
        static Dictionary<string, XElement> ByRef(string kind) => Company().Elements(kind + "Ret").ToDictionary(t => (string)t.Element("RefNumber"));

        /// <summary>
        /// Takes every descendant with that name at any depth; a line without Amount throws on the
        /// decimal cast.
        /// </summary>
        static decimal[] Amounts(XElement txn, string line) => txn.Descendants(line).Select(l => (decimal)l.Element("Amount")).ToArray();

        /// <summary>
        /// Throws when the transaction lacks the reference element.
        /// </summary>
        static string Name(XElement txn, string reference) => (string)txn.Element(reference).Element("FullName");

        [Fact]
        public void JournalEntryFile_AddsTheBalancedEntries_RefusesTheUnbalancedOne_ThenShowsTheAddedAsExisting()
        {
            Setup.DesktopCompany();
            ReviewForm screen = OpenFromHub("Journal Entry", Data("journal.csv", "journal.map"), "journal.map");
            Import(screen);

            // The status stands on the first line of each entry.
            Assert.Equal(new[] { "Imported", "Imported", "Error" }, Cells(screen, "Status").Where(s => s != "").ToArray());
            // Index 4 is the first line of JE-3, the third entry after two two-line entries; its
            // debits of 50.00 against credits of 40.00 are why it was refused.
            Assert.Equal("The journal entry is not in balance: its debits total 50.00 and its credits 40.00.", Cells(screen, "StatusMessage")[4]);
            var entries = ByRef("JournalEntry");
            // Only JE-1 and JE-2 reach the company; the unbalanced JE-3 does not.
            Assert.Equal(new[] { "JE-1", "JE-2" }, entries.Keys);
            Assert.Equal(new[] { 1200m }, Amounts(entries["JE-1"], "JournalDebitLine"));
            Assert.Equal(new[] { 1200m }, Amounts(entries["JE-1"], "JournalCreditLine"));
            Assert.Equal("Landlord Properties", Name(entries["JE-1"].Descendants("JournalDebitLine").Single(), "EntityRef"));
            Assert.Equal("Checking", Name(entries["JE-2"].Descendants("JournalCreditLine").Single(), "AccountRef"));
            // JE-2 names no entity on any line.
            Assert.Empty(entries["JE-2"].Descendants("EntityRef"));

            ReviewForm again = OpenFromHub("Journal Entry", Path.Combine(Setup.Folder, "journal.csv"), "journal.map");
            // JE-3 stays new because it was never added.
            Assert.Equal(new[] { "Existing Journal Entry", "Existing Journal Entry", "New Journal Entry" }, Cells(again, "Status").Where(s => s != "").ToArray());
        }

        /// <summary>The grid shows the entries by number; each entry's outcome marks its own first line.</summary>
        [Fact]
        public void JournalEntryFile_OutOfNumberOrder_MarksTheFirstLineOfEachEntry()
        {
            Setup.DesktopCompany();
            string[] lines = File.ReadAllLines(Path.Combine(DesktopSalesAndNamesTests.Source, "journal.csv"));
            // Row 0 is the header; rows 5 and 6, the lines of JE-3, are moved ahead of JE-1 and
            // JE-2.
            File.WriteAllLines(Path.Combine(Setup.Folder, "journal.csv"), new[] { lines[0], lines[5], lines[6], lines[1], lines[2], lines[3], lines[4] });
            ReviewForm screen = OpenFromHub("Journal Entry", Path.Combine(Setup.Folder, "journal.csv"), Data("journal.map"));
            Import(screen);

            // The rows carrying a status are the first lines of entries, in grid order.
            var firstLines = screen.GetGrid().Rows.Where(r => Convert.ToString(r.Cells["Status"].Value) != "").ToList();
            Assert.Equal(new[] { "JE-1", "JE-2", "JE-3" }, firstLines.Select(r => Convert.ToString(r.Cells["RefNumber"].Value)));
            Assert.Equal(new[] { "Imported", "Imported", "Error" }, firstLines.Select(r => Convert.ToString(r.Cells["Status"].Value)));
            // The refused entry's first line is shaded salmon and the imported ones white.
            Assert.Equal(new[] { Color.White, Color.White, Color.Salmon }, firstLines.Select(r => r.Appearance.BackColor2));
        }

        [Fact]
        public void JournalEntryScreen_DeselectAllClearsTheTicks_SelectAllSetsThemAgain()
        {
            Setup.DesktopCompany();
            ReviewForm screen = OpenFromHub("Journal Entry", Data("journal.csv", "journal.map"), "journal.map");

            Click(screen, "button1");   // Deselect All
            Assert.DoesNotContain("True", Cells(screen, "Import"));
            Click(screen, "button1");   // Select All: the first line of each entry
            // Select All ticks only rows 0, 2 and 4, the first line of each two-line entry.
            Assert.Equal(new[] { "True", "False", "True", "False", "True", "False" }, Cells(screen, "Import"));

            // Moving up a cell leaves the selected cells as they are, whatever the clipboard holds.
            SelectCells(screen, 2, "Memo");
            Clipboard.SetText("Moved");
            screen.GetGrid().PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.AboveCell);
            Assert.Equal(new[] { "March rent", "March rent" }, Cells(screen, "Memo").Take(2));
        }

        [Fact]
        public void BillFile_AddsTheNewVendor_BillsWithItemAndExpenseLines_AndTheNegativeTotalAsVendorCredit_ThenShowsThemAsExisting()
        {
            Setup.DesktopCompany();
            string file = Data("bills.csv", "bills.map", "bills.map_bel", "bills.map_bil", "bills.map_ven");
            ReviewForm screen = OpenFromHub("Bill / Vendor Credit", file, "bills.map");
            Import(screen);

            // Three rows: bills B-100 and B-101 and credit VC-7 all come from one file.
            Assert.Equal(new[] { "Imported", "Imported", "Imported" }, Cells(screen, "Status"));
            // Single also shows that the new vendor was added only once.
            Assert.Equal("555-0300", (string)Company().Elements("VendorRet").Single(v => (string)v.Element("Name") == "Paper Planet").Element("Phone"));
            var bills = ByRef("Bill");
            Assert.Equal(new[] { 500m }, Amounts(bills["B-100"], "ExpenseLineRet"));
            // B-100 has only an expense line.
            Assert.Empty(bills["B-100"].Descendants("ItemLineRet"));
            Assert.Equal("Paper Planet", Name(bills["B-101"], "VendorRef"));
            Assert.Equal(new[] { 70m }, Amounts(bills["B-101"], "ItemLineRet"));
            Assert.Equal(new[] { 25m }, Amounts(bills["B-101"], "ExpenseLineRet"));
            // The amount due is the item line's 70 plus the expense line's 25.
            Assert.Equal(95m, (decimal)bills["B-101"].Element("AmountDue"));
            // The row with a negative total was added as a vendor credit, not a bill, so it is
            // looked up among the VendorCredit records.
            XElement credit = ByRef("VendorCredit")["VC-7"];
            Assert.Equal(new[] { 14m }, Amounts(credit, "ItemLineRet"));
            Assert.Equal(2m, (decimal)credit.Descendants("ItemLineRet").Single().Element("Quantity"));
            // The credit amount of 19 exceeds the item line's 14 (2 at 7 each); the other 5 lies
            // outside that line.
            Assert.Equal(19m, (decimal)credit.Element("CreditAmount"));

            ReviewForm again = OpenFromHub("Bill / Vendor Credit", file, "bills.map");
            // This screen reports found transactions as "Exists" and unticks them.
            Assert.Equal(new[] { "Exists", "Exists", "Exists" }, Cells(again, "Status"));
            Assert.Equal(new[] { "False", "False", "False" }, Cells(again, "Import"));
        }

        [Fact]
        public void PurchaseOrderFile_PricedByQuantityAndCost_AddsTheNewVendorAndTheOrders_ThenShowsThemAsExisting()
        {
            Setup.DesktopCompany();
            string file = Data("orders.csv", "orders.map", "orders.map_pol", "orders.map_ve");
            ReviewForm screen = OpenFromHub("Purchase Order", file, "orders.map");
            // Totals are worked out on the screen before import and rounded to two places for
            // comparison.
            Assert.Equal(new[] { "160.00", "65.00" }, Cells(screen, "TotalAmount").Select(t => decimal.Parse(t).ToString("0.00")));
            Import(screen);

            Assert.Equal(new[] { "Imported", "Imported" }, Cells(screen, "Status"));
            var orders = ByRef("PurchaseOrder");
            // P-500's lines, 140 + 20, make up its 160.00 total.
            Assert.Equal(new[] { 140m, 20m }, Amounts(orders["P-500"], "PurchaseOrderLineRet"));
            Assert.Equal("Gadget Works", Name(orders["P-501"], "VendorRef"));
            Assert.Equal(65m, (decimal)orders["P-501"].Element("TotalAmount"));
            // Exactly one Gadget Works record exists, so the vendor was not added twice.
            Assert.Single(Company().Elements("VendorRet").Where(v => (string)v.Element("Name") == "Gadget Works"));

            ReviewForm again = OpenFromHub("Purchase Order", file, "orders.map");
            Assert.Equal(new[] { "Exists", "Exists" }, Cells(again, "Status"));
        }

        /// <summary>
        /// The mapped file names the payee as the bank does; the saved value mapping gives the vendor
        /// and, from the memo, the account. The bank file is read by the bank reader.
        /// </summary>
        [Theory]
        [InlineData("Bank (Checks / Deposits)", "bank.csv", "bank.map")]
        [InlineData("Bank (Checks / Deposits) from a bank file", "bank.qif", "bankqif.map")]
        public void BankStatement_AddsTheCheckAndTheDeposit_ThenShowsThemAsExisting(string importType, string file, string mapping)
        {
            Setup.DesktopCompany();
            // The value mapping lives in a DataMappings folder under the test folder, which is
            // created first so the copy can land there.
            Directory.CreateDirectory(Path.Combine(Setup.Folder, "DataMappings"));
            string values = Path.Combine(Setup.Folder, "DataMappings", "bank.evretix_d_bk");
            File.Copy(Path.Combine(DesktopSalesAndNamesTests.Source, "bank.evretix_d_bk"), values, true);
            // The same value mapping serves both the CSV case and the bank-file case; its full
            // path is what the combo is set to.
            ReviewForm screen = OpenFromHub(importType, Data(file, mapping), mapping, values);
            Import(screen);

            Assert.Equal(new[] { "Imported", "Imported" }, Cells(screen, "Status"));
            // The check is found by its number, 1001; its payee and expense account come through
            // the value mapping.
            XElement check = ByRef("Check")["1001"];
            Assert.Equal("Checking", Name(check, "AccountRef"));
            Assert.Equal("Office Depot", Name(check, "PayeeEntityRef"));
            Assert.Equal("Office Supplies", Name(check.Descendants("ExpenseLineRet").Single(), "AccountRef"));
            Assert.Equal(new[] { 45.50m }, Amounts(check, "ExpenseLineRet"));
            // The company holds a single deposit, so it is taken with Single rather than looked up
            // by RefNumber.
            XElement deposit = Company().Elements("DepositRet").Single();
            Assert.Equal("Checking", Name(deposit, "DepositToAccountRef"));
            Assert.Equal(300m, (decimal)deposit.Element("DepositTotal"));
            Assert.Equal("Sales", (string)deposit.Descendants("AccountRef").Single().Element("FullName"));

            // Reopening with the same value mapping finds both transactions as existing.
            ReviewForm again = OpenFromHub(importType, Path.Combine(Setup.Folder, file), mapping, values);
            Assert.Equal(new[] { "Existing Transaction", "Existing Transaction" }, Cells(again, "Status"));
        }

        [Fact]
        public void CreditCardStatement_AddsTheChargeAndTheCredit_ThenShowsThemAsExisting()
        {
            Setup.DesktopCompany();
            string file = Data("card.csv", "card.map");
            ReviewForm screen = OpenFromHub("Credit Card (Charges / Payments)", file, "card.map");
            Import(screen);

            Assert.Equal(new[] { "Imported", "Imported" }, Cells(screen, "Status"));
            // A charge and a credit from one file land in different record kinds, each found by
            // its own number.
            XElement charge = ByRef("CreditCardCharge")["C-1"], credit = ByRef("CreditCardCredit")["C-2"];
            Assert.Equal("Visa", Name(charge, "AccountRef"));
            Assert.Equal(new[] { 62.10m }, Amounts(charge, "ExpenseLineRet"));
            Assert.Equal("Visa", Name(credit, "AccountRef"));
            Assert.Equal(new[] { 20m }, Amounts(credit, "ExpenseLineRet"));

            ReviewForm again = OpenFromHub("Credit Card (Charges / Payments)", file, "card.map");
            Assert.Equal(new[] { "Existing Transaction", "Existing Transaction" }, Cells(again, "Status"));
        }
    }
}

/*
 * Drives the import screens end to end through their controls and checks the results in the grid
 * and in the company XML file. Each test first calls Setup.DesktopCompany, then copies sample
 * files from Source into Setup.Folder with Data, opens a ReviewForm through OpenFromHub, presses
 * buttons with Click and reads columns with Cells. Company rereads the file named by the
 * QBFC_COMPANY variable, so checks see what the imports wrote. The helpers are internal static so
 * that DesktopTransactionTests can import them with using static.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;
using Infragistics.Win.UltraWinGrid;
using Xunit;

namespace eZImport.Tests
{
    /// <summary>
    /// Jobs 4 and 9 on a desktop company, as a user runs them: the main window opens the review
    /// screen for the file and its mapping (Data/), "Import Into QuickBooks" sends the rows, and
    /// the grid's Status and the stand-in company show the outcome.
    /// </summary>
    public class DesktopSalesAndNamesTests
    {
        /// <summary>
        /// Three levels up from the folder the tests run from, so the path depends on where the
        /// build puts its output.
        /// </summary>
        internal static readonly string Source = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "Data");

        /// <summary>Copies the sample files into the test's folder (screens write beside their mappings); returns the first.</summary>
        internal static string Data(params string[] names)
        {
            // Overwrites, so a file copied earlier into the same folder is replaced, and the test
            // works on copies rather than on the samples.
            foreach (string name in names) File.Copy(Path.Combine(Source, name), Path.Combine(Setup.Folder, name), true);
            // Returns the copy's path, not the source's; an empty names array throws here.
            return Path.Combine(Setup.Folder, names[0]);
        }

        /// <summary>Chooses the import type, the file and its mapping in the main window and presses OK.</summary>
        internal static ReviewForm OpenFromHub(string importType, string file, string mapping)
        {
            var hub = new dlgSelectImportType();
            hub.Show();
            var types = (ComboBox)hub.Controls.Find("cboImportType", true)[0];
            // FindStringExact returns -1 for an unknown type, which leaves nothing selected rather
            // than throwing.
            types.SelectedIndex = types.FindStringExact(importType);
            hub.Controls.Find("txtFile", true)[0].Text = file;
            hub.Controls.Find("txtMapping", true)[0].Text = mapping;
            Click(hub, "btnOK");
            // Single also serves as a check: it throws unless pressing OK opened exactly one owned
            // form, the review screen.
            return (ReviewForm)hub.OwnedForms.Single();
        }

        /// <summary>
        /// Find searches nested controls too; [0] throws when no control has the name, and the cast
        /// throws when the control is not a Button.
        /// </summary>
        internal static void Click(Form form, string button) => ((Button)form.Controls.Find(button, true)[0]).PerformClick();

        /// <summary>Selects the cells of the first rows under the captions, as a user drags over them.</summary>
        internal static void SelectCells(ReviewForm screen, int rows, params string[] captions)
        {
            // The grid wraps a DataGridView, and the selection is made on that; Single throws
            // unless exactly one is found.
            DataGridView view = screen.GetGrid().Controls.OfType<DataGridView>().Single();
            // Clears whatever was selected on opening, so only the cells chosen here are pasted
            // into.
            view.ClearSelection();
            // Matches on the header caption, not the column key: "City" selects the column that
            // Cells reads as "BillAddress.City".
            foreach (DataGridViewColumn column in view.Columns.Cast<DataGridViewColumn>().Where(c => captions.Contains(c.HeaderText)))
                for (int row = 0; row < rows; row++) view[column.Index, row].Selected = true;
        }

        /// <summary>
        /// Convert.ToString gives "" for null and "True" or "False" for booleans, which is how the
        /// tests compare the Import column.
        /// </summary>
        internal static string[] Cells(ReviewForm screen, string column) =>
            screen.GetGrid().Rows.Select(r => Convert.ToString(r.Cells[column].Value)).ToArray();

        /// <summary>The CSV file's cells as text in the first sheet of an .xlsx workbook beside it, blank cells left unused.</summary>
        static string Workbook(string csv)
        {
            // Same folder and name as the CSV, so a test can swap in the workbook and keep the
            // same mapping.
            string xlsx = Path.ChangeExtension(csv, ".xlsx");
            using (var book = new ClosedXML.Excel.XLWorkbook())
            {
                var sheet = book.AddWorksheet("Sheet1");
                string[] lines = File.ReadAllLines(csv);
                // ClosedXML rows and columns count from 1, hence r + 1 and c + 1; an empty field
                // leaves its cell untouched instead of writing an empty string.
                for (int r = 0; r < lines.Length; r++)
                {
                    string[] cells = lines[r].Split(',');
                    for (int c = 0; c < cells.Length; c++)
                        if (cells[c].Length > 0) sheet.Cell(r + 1, c + 1).Value = cells[c];
                }
                book.SaveAs(xlsx);
            }
            return xlsx;
        }

        /// <summary>
        /// Loads the file again on each call, so reads after an import see its changes.
        /// </summary>
        internal static XElement Company() => XDocument.Load(Environment.GetEnvironmentVariable("QBFC_COMPANY")).Root;

        /// <summary>
        /// Kind "Customer" looks for CustomerRet elements. Returns null when no record has the
        /// name, and throws when two do.
        /// </summary>
        static XElement Named(string kind, string name) =>
            Company().Elements(kind + "Ret").SingleOrDefault(e => (string)e.Element("Name") == name);

        /// <summary>
        /// The last case runs the invoice import from an .xlsx copy of the same CSV, with the same
        /// mapping.
        /// </summary>
        [Theory]
        [InlineData("Invoice", "Invoice", false)]
        [InlineData("Sales Order", "SalesOrder", false)]
        [InlineData("Sales Receipt", "SalesReceipt", false)]
        [InlineData("Invoice", "Invoice", true)]
        public void SalesFile_AddsTheNewCustomerAndTheSalesWithTheirLines_ThenShowsThemAsExisting(string importType, string kind, bool asWorkbook)
        {
            Setup.DesktopCompany();
            // Copies the CSV together with its mapping and the mapping's companion files, which
            // sit beside it under the same base name.
            string file = Data("sales.csv", "sales.map", "sales.map_il", "sales.map_cu");
            if (asWorkbook) file = Workbook(file);
            string mapping = Path.Combine(Setup.Folder, "sales.map");

            ReviewForm screen = OpenFromHub(importType, file, mapping);
            Click(screen, "btnImport");

            // One status per sale: S-9001 and S-9002.
            Assert.Equal(new[] { "Imported", "Imported" }, Cells(screen, "Status"));
            Assert.Equal("Riverton", (string)Named("Customer", "Delta Dental").Element("BillAddress").Element("City"));
            // ToDictionary throws on a repeated RefNumber, so a sale added twice fails here.
            var sales = Company().Elements(kind + "Ret").ToDictionary(t => (string)t.Element("RefNumber"));
            Assert.Equal("Delta Dental", (string)sales["S-9002"].Element("CustomerRef").Element("FullName"));
            // Two item lines, the discount line the screen builds from the line's discount columns,
            // and the shipping and tax lines it builds from the header's.
            var lines = sales["S-9001"].Descendants().Where(e => e.Name.LocalName.EndsWith("LineRet") && e.Element("ItemRef") != null).ToList();
            Assert.Equal(new[] { "Widget", "Consulting", "Discount", "Shipping", "State Tax" },
                lines.Select(l => (string)l.Element("ItemRef").Element("FullName")));
            // Worked sum: 50 + 190 − 5 + 10 + 3.63 = 248.63, with the discount counting as
            // negative.
            Assert.Equal(50m + 190m - 5m + 10m + 3.63m, lines.Sum(l => (decimal)l.Element("Amount")));

            // Opening the same file again must find both sales in the company and leave them
            // unticked for import.
            ReviewForm again = OpenFromHub(importType, file, mapping);
            Assert.All(Cells(again, "Status"), s => Assert.Equal("Existing " + kind, s));
            Assert.All(Cells(again, "Import"), i => Assert.Equal("False", i));
        }

        [Fact]
        public void InvoiceTheCompanyRefuses_EndsInErrorWithItsMessage()
        {
            Setup.DesktopCompany();
            Data("sales.map", "sales.map_il", "sales.map_cu");
            // Written here rather than copied: it follows the sales mapping's columns, names an
            // item, Gadget, that the company refuses, and leaves the discount columns blank.
            string file = Path.Combine(Setup.Folder, "unknown-item.csv");
            File.WriteAllLines(file, new[]
            {
                "Number,Customer,Date,Item,Qty,Rate,Ship Item,Shipping,Tax Item,Tax,Discount Item,Discount,City,Location",
                "S-9100,Acme Corporation,2024-03-05,Gadget,1,9.99,Shipping,5.00,State Tax,0.72,,,Springfield,",
            });

            ReviewForm screen = OpenFromHub("Invoice", file, Path.Combine(Setup.Folder, "sales.map"));
            Click(screen, "btnImport");

            // Single also checks that the file gives exactly one row.
            Assert.Equal("Error", Cells(screen, "Status").Single());
            Assert.Contains("\"Gadget\"", Cells(screen, "StatusMessage").Single());
            // A refused invoice leaves nothing behind in the company.
            Assert.Empty(Company().Elements("InvoiceRet"));
        }

        /// <summary>Line shipping, reversed by the line tax setting, counts reversed in the screen's total.</summary>
        [Fact]
        public void ReversedLineShipping_LowersTheTotal()
        {
            Setup.DesktopCompany();
            string file = Data("sales.csv", "sales.map", "sales.map_il", "sales.map_cu");
            string mapping = Path.Combine(Setup.Folder, "sales.map");
            // Each call opens a fresh screen, so the second total reflects the mapping changed
            // below; the label is parsed with the current culture's currency format.
            Func<decimal> total = () => decimal.Parse(OpenFromHub("Invoice", file, mapping).Controls.Find("lblTotalAmount", true)[0].Text,
                System.Globalization.NumberStyles.Currency);
            decimal before = total();
            XDocument lines = XDocument.Load(mapping + "_il");
            // Adds three rows to the line mapping: the shipping item and amount, and line tax with
            // the value "reverse".
            foreach (var (item, column, value) in new[] { ("LineShippingItemRef", "6", ""), ("LineShippingAmount", "7", ""), ("LineTaxAmount", "9", "reverse") })
            {
                // Copies the last existing row so the new one has the same child elements as the
                // others; only the fields set below change.
                XElement row = new XElement(lines.Root.Elements().Last());
                row.Element("DataItemName").Value = item;
                // Reference fields are mapped as strings; the amounts keep the copied row's type.
                if (item.EndsWith("Ref")) row.Element("DataType").Value = "String";
                row.Element("ColumnName").Value = column;
                row.Element("Value").Value = value;
                lines.Root.Add(row);
            }
            // Saved before total() runs again, because the new screen reads the mapping when it
            // opens.
            lines.Save(mapping + "_il");

            // Shipping of 10.00 on both lines of S-9001 and 15.00 on S-9002.
            Assert.Equal(before - 35m, total());
        }

        [Fact]
        public void CustomerFile_AddsTheNewOne_AndWithUpdateMatchedModifiesTheMatchedOne_RefusesTheNamelessOne()
        {
            Setup.DesktopCompany();
            ReviewForm screen = OpenFromHub("Customer", Data("customers.csv", "customers.map"), Path.Combine(Setup.Folder, "customers.map"));
            // Row 0 matches a customer already in the company; rows 1 and 2 are new.
            Assert.Equal(new[] { "Existing Customers", "New Customers", "New Customers" }, Cells(screen, "Status"));

            ((RadioButton)screen.Controls.Find("rbUpdateYes", true)[0]).Checked = true;
            // The matched row's update is refused (the name is another customer's); put right, it
            // is sent again as an update, not as an add of a name already in use.
            UltraGridRow cole = screen.GetGrid().Rows[0];
            cole.Cells["Name"].Value = "Baker Books";
            Click(screen, "btnImport");
            Assert.Equal("Error", Cells(screen, "Status")[0]);
            cole.Cells["Name"].Value = "Cole Consulting";
            Click(screen, "btnImport");

            // After the second import, the matched row is updated, the new one added, and the row
            // without a name refused with the message below.
            Assert.Equal(new[] { "Updated", "Imported", "Error" }, Cells(screen, "Status"));
            Assert.Equal("The Customer has an empty name; a list element needs one.", Cells(screen, "StatusMessage")[2]);
            // No record with this company name shows that the nameless row never reached the
            // company.
            Assert.Empty(Company().Elements("CustomerRet").Where(c => (string)c.Element("CompanyName") == "Nameless Trading Co"));
            XElement matched = Named("Customer", "Cole Consulting");
            Assert.Equal("555-0301", (string)matched.Element("Phone"));
            Assert.Equal("Cole Consulting LLC", (string)matched.Element("CompanyName"));
            Assert.Equal("Riverton", (string)Named("Customer", "Evergreen Farms").Element("BillAddress").Element("City"));
        }

        [Fact]
        public void CustomerGrid_APastedBlockGivesEachCellItsValue_OneValueFillsTheSelection()
        {
            Setup.DesktopCompany();
            ReviewForm screen = OpenFromHub("Customer", Data("customers.csv", "customers.map"), Path.Combine(Setup.Folder, "customers.map"));
            // Two rows of the Phone and City columns form a two-by-two target for the block below.
            SelectCells(screen, 2, "Phone", "City");
            // Tab separates columns and CRLF separates rows, so each value lands in its own cell;
            // row 2 keeps 555-0303 and Lakeside.
            Clipboard.SetText("555-0401\tAlton\r\n555-0402\tBrook\r\n");
            screen.GetGrid().PerformAction(UltraGridAction.Paste);
            Assert.Equal(new[] { "555-0401", "555-0402", "555-0303" }, Cells(screen, "Phone"));
            Assert.Equal(new[] { "Alton", "Brook", "Lakeside" }, Cells(screen, "BillAddress.City"));

            // With the selection still in place, a single value fills every selected cell.
            Clipboard.SetText("Hillview");
            screen.GetGrid().PerformAction(UltraGridAction.Paste);
            Assert.Equal(new[] { "Hillview", "Hillview", "Lakeside" }, Cells(screen, "BillAddress.City"));
        }

        [Fact]
        public void InvoiceLines_StayOpenWhenTheGridSelectionIsCleared()
        {
            Setup.DesktopCompany();
            ReviewForm screen = OpenFromHub("Invoice", Data("sales.csv", "sales.map", "sales.map_il", "sales.map_cu"), Path.Combine(Setup.Folder, "sales.map"));
            DataGridView view = screen.GetGrid().Controls.OfType<DataGridView>().Single();
            // Lines opens for the selected row, so one row is selected first.
            view.Rows[0].Selected = true;
            Click(screen, "btnLines");
            // Clearing the selection afterwards must not close the open line window.
            view.ClearSelection();
            Assert.Contains(Application.OpenForms.OfType<fmLineItems>(), f => f.Visible);
        }

        /// <summary>
        /// Each case gives the import type, the sample base name, the XML element prefix, the
        /// existing name, the new name and the address element, which also prefixes the City column
        /// key.
        /// </summary>
        [Theory]
        [InlineData("Vendor", "vendors", "Vendor", "City Power", "Harbor Supply", "VendorAddress")]
        [InlineData("Employee", "employees", "Employee", "Frank Ford", "Grace Hill", "EmployeeAddress")]
        [InlineData("Other Name", "othernames", "OtherName", "Owner Draw", "Petty Cash", "OtherNameAddress")]
        public void NameFile_AddsTheNewOne_AndWithUpdateMatchedModifiesTheMatchedOne(string importType, string file, string kind, string matched, string added, string address)
        {
            Setup.DesktopCompany();
            ReviewForm screen = OpenFromHub(importType, Data(file + ".csv", file + ".map"), Path.Combine(Setup.Folder, file + ".map"));
            ((RadioButton)screen.Controls.Find("rbUpdateYes", true)[0]).Checked = true;
            Click(screen, "btnImport");

            // Row 0 is the matched record and row 1 the new one.
            Assert.Equal(new[] { "Updated", "Imported" }, Cells(screen, "Status"));
            // Compares with what the grid shows, so the sample values are not repeated here.
            Assert.Equal(Cells(screen, "Phone")[0], (string)Named(kind, matched).Element("Phone"));
            Assert.Equal(Cells(screen, "Phone")[1], (string)Named(kind, added).Element("Phone"));
            Assert.Equal(Cells(screen, address + ".City")[1], (string)Named(kind, added).Element(address).Element("City"));
        }
    }
}

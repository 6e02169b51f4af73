/*
 * Checks that CSV and XLSX files are read through a saved column mapping into a table of typed
 * values, and that bad input is reported. Each test writes its input into a temporary folder of
 * its own. It then saves a mapping with SaveAndReadMapping and loads it again from disk. Finally
 * it calls FileReaderBase.ReadDataFile and inspects both the rows and the static HasErrors and
 * ErrorMessage.
 */
using System;
using System.Data;
using System.IO;
using ClosedXML.Excel;
using TelleRex;
using Xunit;

namespace TelleRex.Tests
{
    public class FileReaderTests : IDisposable
    {
        /// <summary>
        /// The Guid suffix gives each test instance its own folder. xUnit builds a new instance per
        /// test, so tests never see each other's files, and Dispose removes the folder recursively.
        /// </summary>
        private readonly string _dir = Path.Combine(Path.GetTempPath(), "TelleRexTests" + Guid.NewGuid().ToString("N"));

        public FileReaderTests() { Directory.CreateDirectory(_dir); }

        public void Dispose() { Directory.Delete(_dir, true); }

        // A mapping file saved and read back as the program keeps it: header row, a dated column,
        // a name, an amount with $ and thousands separators, and a constant.
        private FileDataMapping SaveAndReadMapping(string dateFormat)
        {
            string mapFile = Path.Combine(_dir, "maps", "invoice.xml");
            FileDataMapping saved = new FileDataMapping(mapFile);
            // The input files here all start with a header line, which this row declares.
            AddMapping(saved, "HasHeader", "", "", "", "HasHeader", 0);
            // ColumnName holds the zero-based position in the file: Date is 0, Customer 1 and
            // Amount 2. For a Date item, Value carries the parse format.
            AddMapping(saved, "TxnDate", "Date", "0", dateFormat, "", 1);
            AddMapping(saved, "CustomerRef.FullName", "String", "1", "", "", 2);
            AddMapping(saved, "Amount", "Decimal", "2", "", "", 3);
            // The item is bound to no file column ("-1"), so AssertRows expects Value "Net 30" on
            // every row.
            AddMapping(saved, "Terms", "StringConstant", "-1", "Net 30", "", 4);
            saved.SaveMappings();
            // The mapping is loaded fresh from the same path, so the test reads what was saved
            // rather than the in-memory rows.
            return new FileDataMapping(mapFile);
        }

        private static void AddMapping(FileDataMapping map, string item, string type, string column, string value, string mappingName, int order)
        {
            TranMappings.ExcelCSVMappingRow row = map.FileMappings.NewExcelCSVMappingRow();
            row.DataItemName = item;
            row.DataType = type;
            row.ColumnName = column;
            row.Value = value;
            row.MappingName = mappingName;
            row.OrderNumber = order;
            map.FileMappings.AddExcelCSVMappingRow(row);
        }

        private static void AssertRows(DataTable rows)
        {
            // HasErrors and ErrorMessage are static, so they reflect the last ReadDataFile call.
            Assert.False(FileReaderBase.HasErrors, FileReaderBase.ErrorMessage);
            Assert.Equal(2, rows.Rows.Count);
            Assert.Equal(new DateTime(2024, 1, 15), rows.Rows[0]["TxnDate"]);
            Assert.Equal("Smith, John", rows.Rows[0]["CustomerRef.FullName"]);
            // The CSV holds "$1,234.50", so the currency sign and thousands separator must be
            // dropped to get 1234.50m.
            Assert.Equal(1234.50m, rows.Rows[0]["Amount"]);
            Assert.Equal(-20m, rows.Rows[1]["Amount"]);
            Assert.Equal("Net 30", rows.Rows[1]["Terms"]);
        }

        [Fact]
        public void CsvFileIsReadIntoTheMappedTable()
        {
            string file = Path.Combine(_dir, "invoices.csv");
            File.WriteAllText(file, "Date,Customer,Amount\n01/15/2024,\"Smith, John\",\"$1,234.50\"\n02/01/2024,Acme,-20\n");
            FileDataMapping mapping = SaveAndReadMapping("MM/dd/yyyy");
            // There are five rows: HasHeader plus the four data items.
            Assert.Equal(5, mapping.FileMappings.Rows.Count);

            DataTable rows = new DataTable();
            FileReaderBase.ReadDataFile(file, ref rows, mapping.FileMappings);
            AssertRows(rows);
        }

        [Fact]
        public void XlsxFileIsReadIntoTheMappedTable()
        {
            string file = Path.Combine(_dir, "invoices.xlsx");
            using (XLWorkbook book = new XLWorkbook())
            {
                IXLWorksheet sheet = book.AddWorksheet("Invoices");
                sheet.Cell(1, 1).Value = "Date"; sheet.Cell(1, 2).Value = "Customer"; sheet.Cell(1, 3).Value = "Amount";
                sheet.Cell(2, 1).Value = new DateTime(2024, 1, 15); sheet.Cell(2, 2).Value = "Smith, John"; sheet.Cell(2, 3).Value = 1234.5;
                sheet.Cell(3, 1).Value = new DateTime(2024, 2, 1); sheet.Cell(3, 2).Value = "Acme"; sheet.Cell(3, 3).Value = -20;
                book.SaveAs(file);
            }

            DataTable rows = new DataTable();
            // No date format is given, because the workbook's cells hold real dates.
            FileReaderBase.ReadDataFile(file, ref rows, SaveAndReadMapping("").FileMappings);
            AssertRows(rows);

            // A workbook that can't be read is reported, not taken for one without rows.
            File.WriteAllText(file, "Date,Customer,Amount");
            // The .xlsx path now holds plain text, and the error must name the file.
            FileReaderBase.ReadDataFile(file, ref rows, SaveAndReadMapping("").FileMappings);
            Assert.True(FileReaderBase.HasErrors);
            Assert.Contains(file, FileReaderBase.ErrorMessage);
        }

        [Fact]
        public void BadCellIsReportedAndTheRowStillAdded()
        {
            string file = Path.Combine(_dir, "bad.csv");
            File.WriteAllText(file, "Date,Customer,Amount\n01/15/2024,Acme,abc\n");

            DataTable rows = new DataTable();
            FileReaderBase.ReadDataFile(file, ref rows, SaveAndReadMapping("MM/dd/yyyy").FileMappings);
            Assert.True(FileReaderBase.HasErrors);
            // The only data row under the header is reported as Row:1.
            Assert.Contains("(Row:1)", FileReaderBase.ErrorMessage);
            Assert.Single(rows.Rows);
            // The unparsable "abc" leaves Amount as DBNull while the row is still kept.
            Assert.Equal(DBNull.Value, rows.Rows[0]["Amount"]);
        }
    }
}

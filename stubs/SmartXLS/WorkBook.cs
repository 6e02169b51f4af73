// Stand-in for the SmartXLS spreadsheet library (SmartXLS.WorkBook), which is not to be had here.
// Only the members that 005 and 010 call: it reads a CSV, .xlsx or .xls file and exports the first
// sheet's cells, header row included, as a DataTable of strings with one column per sheet column.
// .xlsx is read with ClosedXML, .xls with ExcelDataReader, CSV with the VB TextFieldParser.
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using ClosedXML.Excel;
using ExcelDataReader;
using Microsoft.VisualBasic.FileIO;

namespace SmartXLS
{
    public class WorkBook
    {
        private readonly List<string[]> _rows = new List<string[]>();

        /// <summary>Delimiter used by readCSV.</summary>
        public char CSVSeparator { get; set; } = ',';

        public void readCSV(string fileName)
        {
            _rows.Clear();
            using (TextFieldParser parser = new TextFieldParser(fileName))
            {
                parser.TextFieldType = FieldType.Delimited;
                parser.SetDelimiters(CSVSeparator.ToString());
                parser.HasFieldsEnclosedInQuotes = true;
                while (!parser.EndOfData)
                    _rows.Add(parser.ReadFields() ?? new string[0]);
            }
        }

        public void readXLSX(string fileName)
        {
            _rows.Clear();
            using (FileStream stream = new FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            using (XLWorkbook workbook = new XLWorkbook(stream))
            {
                IXLWorksheet sheet = workbook.Worksheet(1);
                IXLRange used = sheet.RangeUsed();
                if (used == null) return;
                int lastColumn = used.LastColumn().ColumnNumber();
                for (int r = 1; r <= used.LastRow().RowNumber(); r++)
                {
                    string[] cells = new string[lastColumn];
                    for (int c = 1; c <= lastColumn; c++)
                    {
                        XLCellValue value = sheet.Cell(r, c).Value;
                        cells[c - 1] = value.IsBlank ? string.Empty : value.ToString();
                    }
                    _rows.Add(cells);
                }
            }
        }

        /// <summary>Reads the older binary (.xls) workbook format.</summary>
        public void read(string fileName)
        {
            _rows.Clear();
            using (FileStream stream = new FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            using (IExcelDataReader reader = ExcelReaderFactory.CreateReader(stream))
            {
                while (reader.Read())
                {
                    string[] cells = new string[reader.FieldCount];
                    for (int c = 0; c < reader.FieldCount; c++)
                        cells[c] = Convert.ToString(reader.GetValue(c)) ?? string.Empty;
                    _rows.Add(cells);
                }
            }
        }

        public DataTable ExportDataTable()
        {
            DataTable table = new DataTable();
            foreach (string[] cells in _rows)
            {
                while (table.Columns.Count < cells.Length)
                    table.Columns.Add("Column" + (table.Columns.Count + 1), typeof(string));
                table.Rows.Add(cells);
            }
            return table;
        }
    }
}

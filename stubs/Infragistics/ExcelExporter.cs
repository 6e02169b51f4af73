// Stand-in for the vendor's grid/tab controls (namespace Infragistics.Win.UltraWinGrid.ExcelExport).
// This file: the exporter that writes a grid's visible columns and its rows to a workbook with
// ClosedXML.
using System;
using System.ComponentModel;
using System.IO;
using System.Linq;
using ClosedXML.Excel;

namespace Infragistics.Win.UltraWinGrid.ExcelExport
{
    public class UltraGridExcelExporter : Component
    {
        public UltraGridExcelExporter() { }
        public UltraGridExcelExporter(IContainer container) { container?.Add(this); }

        /// <summary>Writes the header captions and the rows, as the grid shows them, to the file
        /// (an .xlsx workbook, whatever the file's extension).</summary>
        public void Export(UltraGrid grid, string fileName)
        {
            var columns = grid.DisplayLayout.Bands[0].Columns.Where(c => !c.Hidden).ToList();
            using (var book = new XLWorkbook())
            {
                var sheet = book.Worksheets.Add("Sheet1");
                for (int j = 0; j < columns.Count; j++)
                {
                    sheet.Cell(1, j + 1).Value = columns[j].Header.Caption;
                    sheet.Cell(1, j + 1).Style.Font.Bold = true;
                }
                int r = 2;
                foreach (var row in grid.Rows)
                {
                    for (int j = 0; j < columns.Count; j++)
                        sheet.Cell(r, j + 1).Value = ToCellValue(row.Cells[columns[j].Index]);
                    r++;
                }
                using (var file = File.Create(fileName)) book.SaveAs(file);
            }
        }

        private static XLCellValue ToCellValue(UltraGridCell cell)
        {
            var v = cell.Value;
            if (v == null || v is DBNull) return Blank.Value;
            if (cell.Column.HasList) return cell.Text;
            switch (Type.GetTypeCode(v.GetType()))
            {
                case TypeCode.Boolean: return (bool)v;
                case TypeCode.DateTime: return (DateTime)v;
                case TypeCode.Byte: case TypeCode.SByte: case TypeCode.Int16: case TypeCode.UInt16: case TypeCode.Int32:
                case TypeCode.UInt32: case TypeCode.Int64: case TypeCode.UInt64: case TypeCode.Single: case TypeCode.Double:
                case TypeCode.Decimal:
                    return Convert.ToDouble(v);
                default: return cell.Text;
            }
        }
    }
}

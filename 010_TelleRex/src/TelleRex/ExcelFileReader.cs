/*
 * Reads an .xls or .xlsx workbook through SmartXLS into a DataTable and passes it to
 * FileReaderBase.SetData, which adds the mapped rows to the caller's transaction table. Unlike the
 * CSV reader, a read failure here is also recorded in the shared HasErrors and ErrorMessage
 * fields.
 */
using System;
using System.Data;
using log4net;
using System.Linq;
using System.IO;

namespace TelleRex
{
    public class ExcelFileReader : FileReaderBase
    {
        public static void ParseImportTransactions(string iFileName, ref DataTable transactions, TranMappings.ExcelCSVMappingDataTable fileMappings)
        {
            FileReaderBase.Logger = LogManager.GetLogger("Component");
            Logger.Debug("Enter Excel File Reader Parse Import Transactions");
            try
            {
                // Any mapping row named HasHeader switches on header removal, whatever its other
                // fields hold.
                Boolean hasHeader = fileMappings.AsEnumerable().Any(row => "HasHeader" == row.Field<String>("MappingName"));
                // Create Excel Data Table
                DataTable dtData = CreateTable(iFileName, hasHeader);
                // A null table means CreateTable failed before exporting, so the transaction table
                // is left untouched.
                if (dtData != null)
                {
                    // Set Data Set Using the DataTable;
                    SetData(dtData, ref transactions, fileMappings);
                }
            }
            catch (Exception ex)
            {
                FileReaderBase.Logger.Error("Error reading excel file.", ex);
            }
            Logger.Debug("Exit ExcelReader ParseImportTransactions");
        }

        public static DataTable CreateTable(string iFileName, bool hasHeader)
        {
            FileReaderBase.Logger = LogManager.GetLogger("Component");
            Logger.Debug("Enter ExcelReader CreateTable");
            DataTable dtData = null;

            try
            {
                //open file here. 
                SmartXLS.WorkBook workBook = new SmartXLS.WorkBook();
                // Only the .xlsx extension, in any case, uses the XLSX reader; every other
                // extension goes to the general read call.
                if (Path.GetExtension(iFileName).ToUpper().Equals(".XLSX"))
                    workBook.readXLSX(iFileName);
                else 
                    workBook.read(iFileName);

                dtData = workBook.ExportDataTable();
                // On an empty export, removing the header throws, and the catch returns the
                // already exported table.
                if (hasHeader) dtData.Rows.RemoveAt(0);
            }
            catch (Exception ex)
            {
                FileReaderBase.Logger.Error("Error reading excel file: " + iFileName, ex);
                HasErrors = true;
                // Messages accumulate with a blank line between them until ReadDataFile clears
                // them.
                ErrorMessage += string.Format("Error reading excel file: {0}\n\n", iFileName);
                return dtData;
            }
            Logger.Debug("Exit ExcelReader CreateTable");
            return dtData;
        }
    }
}

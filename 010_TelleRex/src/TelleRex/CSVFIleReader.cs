/*
 * Reads a delimited text file through a SmartXLS workbook into a DataTable. It then hands that
 * table to the shared FileReaderBase.SetData step, which appends converted rows to the caller's
 * transaction table. Failures are logged rather than thrown.
 */
using System;
using System.Data;
using log4net;
using System.Linq;

namespace TelleRex
{
    public class CSVFileReader : FileReaderBase
    {
        public static void ParseImportTransactions(string iFileName, ref DataTable transactions, TranMappings.ExcelCSVMappingDataTable fileMappings, string deliminator)
        {
            FileReaderBase.Logger = LogManager.GetLogger("Component");
            Logger.Debug("Enter CSVFileReader ParseImportTransactions");
            try
            {
                // A header is assumed when any mapping row is named HasHeader; the row's other
                // fields are not consulted.
                Boolean hasHeader = fileMappings.AsEnumerable().Any(row => "HasHeader" == row.Field<String>("MappingName"));
                // Create CSV Data Table
                DataTable csvData = CreateTable(iFileName, hasHeader, deliminator);

                // A null table means the file could not be read, so the transaction table is left
                // untouched.
                if (csvData != null)
                {
                    // Set Data Set Using the DataTable;
                    SetData(csvData, ref transactions, fileMappings);
                }
            }
            catch (Exception ex)
            {
                Logger.Error("Error CSVFileReader ParseImportTransactions.", ex);
            }
            Logger.Debug("Exit CSVFileReader ParseImportTransactions");
        }

        public static DataTable CreateTable(string iFileName, bool hasHeader, string deliminator)
        {
            FileReaderBase.Logger = LogManager.GetLogger("Component");
            Logger.Debug("Enter CSVFileReader CreateTable");
            DataTable dtData = null;

            try
            {
                //open file here. 
                SmartXLS.WorkBook workBook = new SmartXLS.WorkBook();
                // Only the first character of the delimiter string is used, so a one-character tab
                // string gives a tab. An empty string throws here and the method returns null.
                workBook.CSVSeparator = deliminator[0];
                workBook.readCSV(iFileName);

                dtData = workBook.ExportDataTable();
                // Drops the first exported row as the header. On an empty export this throws, and
                // the catch returns the table already exported.
                if (hasHeader) dtData.Rows.RemoveAt(0);
            }
            catch (Exception ex)
            {
                // The failure is only logged at debug level and is not added to the shared error
                // fields.
                FileReaderBase.Logger.Debug("Error reading excel file: " + iFileName, ex);
                return dtData;
            }
            Logger.Debug("Exit CSVReader CreateTable");
            return dtData;
        }
    }
}

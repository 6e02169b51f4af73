using System;
using System.IO;
using ClosedXML.Excel;
using System.Data.OleDb;
using System.Data;
using System.Reflection;

namespace eZImport
{
    /// <summary>
    /// Reads the first worksheet of an xls or xlsx file into a DataTable by column position.
    /// </summary>
    class ExcelFileReader:FileReaderBase
    {
        /// <summary>
        /// Works on a copy next to the source file, named with the current millisecond, so the
        /// original is never opened directly. Two imports in the same folder can pick the same
        /// name, and then Copy throws.
        /// </summary>
        public static void ParseImportTransactions(string iFileName, ref DataTable transactions, TranMappings.ExcelCSVMappingDataTable fileMappings)
        {
            Program.Logger.Debug("Enter:" + MethodBase.GetCurrentMethod().Name);
            bool hasTitles = true;
            DataTable dtData;
            string tempFile = Path.GetDirectoryName(iFileName) + "\\temp" + DateTime.Now.Millisecond.ToString() + Guid.NewGuid().ToString("N") + Path.GetExtension(iFileName);
            System.IO.File.Copy(iFileName, tempFile); 
            try
            {
                // hasTitles determines wherher the first row is data or titles
                if (Path.GetExtension(tempFile).ToUpper().Equals(".XLSX"))
                {
                    using (var
                           xlWorkbook = new XLWorkbook(tempFile))
                    {
                        dtData = new DataTable();
                        // read first worksheet
                        IXLWorksheet xlWorksheet = xlWorkbook.Worksheet(1);
                        xlWorksheet.ShowZeros = true;
                        bool firstRow = true;

                        foreach (IXLRow row in xlWorksheet.Rows())
                        {
                            // The first worksheet row supplies the column names. Two equal header
                            // texts throw on Columns.Add, and the error is only logged.
                            if (firstRow)
                            {
                                foreach (IXLCell cell in row.Cells())
                                {
                                    while (dtData.Columns.Count < cell.Address.ColumnNumber - 1) dtData.Columns.Add();
                                    dtData.Columns.Add(cell.Value.ToString());
                                }
                                firstRow = false;                            
                            }
                            // The header row is also added as a data row; it is removed again
                            // after reading.
                            dtData.Rows.Add(new object[0]);
                            foreach (IXLCell cell in row.Cells())
                            {
                                // Cells are placed by their sheet
                                // column number, so blank cells do not shift the data.
                                while (dtData.Columns.Count < cell.Address.ColumnNumber) dtData.Columns.Add();
                                dtData.Rows[dtData.Rows.Count - 1][cell.Address.ColumnNumber - 1] = cell.Value.ToString();
                            }
                        }
                    }
                }
                else
                {
                    string sConnectionString = null;
                    string sSQL = null;
                    System.Data.OleDb.OleDbConnection objConnection = null;
                    System.Data.OleDb.OleDbCommand objCommand = null;
                    DataSet objDataset1 = new DataSet();
                    DataTable dtExcelSchema = new DataTable();
                    string hdr = hasTitles ? "Yes" : "No";
                    // The Jet provider reads only the legacy xls format.
                    sConnectionString = string.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + tempFile + ";Extended Properties='Excel 8.0;HDR={0};IMEX=1'", hdr);
                    // IMEX=1 to avoid issues when there is a column with mixed formats, defaults to text format
                    //HDR=Yes, this is the fist row as column headers

                    //Get Excel File Schema
                    objConnection = new System.Data.OleDb.OleDbConnection(sConnectionString);
                    objConnection.Open();
                    dtExcelSchema = objConnection.GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Tables, new object[] { null, null, null, "TABLE" });

                    //SQL Query to export Excel to a DataTable
                    sSQL = "SELECT * FROM [" + dtExcelSchema.Rows[0]["Table_Name"].ToString() + "]";
                    objCommand = new System.Data.OleDb.OleDbCommand(sSQL, objConnection);
                    System.Data.OleDb.OleDbDataAdapter objAdapter1 = new System.Data.OleDb.OleDbDataAdapter(sSQL, objConnection);
                    objAdapter1.Fill(objDataset1);
                    objConnection.Close();
                    dtData = objDataset1.Tables[0];
                }

                // Drops the first row for xlsx, where it is the repeated header. For xls with HDR=Yes,
                // the header is already consumed.
                if (Path.GetExtension(tempFile).ToUpper().Equals(".XLSX")) dtData.Rows.RemoveAt(0);
                SetData(dtData, ref transactions, fileMappings);
            }
            catch (Exception ex)
            {
                Program.Logger.Error("Error reading excel file.", ex);
            }
            finally
            {
                // Removes the temporary copy even when reading fails.
                File.Delete(tempFile);
            }
            Program.Logger.Debug("Exit:" + MethodBase.GetCurrentMethod().Name);
        }

        /// <summary>
        /// Creates a DataTable from an excel file
        /// </summary>
        /// <param name="iFileName">Path of file</param>
        /// <param name="hasHeader">File as column headers?</param>
        /// <returns>DataTable with file contents</returns>
        public static System.Data.DataTable CreateTable(string iFileName, bool hasHeader)
        {
            Program.Logger.Debug("Enter:" + MethodBase.GetCurrentMethod().Name);
            DataTable dtData = null;

            // Same temporary copy scheme as ParseImportTransactions.
            string tempFile = Path.GetDirectoryName(iFileName) + "\\temp" + DateTime.Now.Millisecond.ToString() + Guid.NewGuid().ToString("N") + Path.GetExtension(iFileName);
            System.IO.File.Copy(iFileName, tempFile);

            try
            {
                if (Path.GetExtension(tempFile).ToUpper().Equals(".XLSX"))
                {
                    using (var
                           xlWorkbook = new XLWorkbook(tempFile))
                    {
                        dtData = new DataTable();
                        // read first worksheet
                        IXLWorksheet xlWorksheet = xlWorkbook.Worksheet(1);
                        bool firstRow = true;

                        foreach (IXLRow row in xlWorksheet.Rows())
                        {
                            if (firstRow)
                            {
                                int i = 0;
                                // The first row's cells give the first columns; a cell to the right of
                                // them in any row adds columns up to its own.
                                foreach (IXLCell cell in row.Cells())
                                {
                                    dtData.Columns.Add(i.ToString());
                                    i++;
                                }
                                firstRow = false;
                            }
                            dtData.Rows.Add(new object[0]);
                            int j = 0;
                            foreach (IXLCell cell in row.Cells())
                            {
                                while (dtData.Columns.Count < cell.Address.ColumnNumber) dtData.Columns.Add(dtData.Columns.Count.ToString());
                                dtData.Rows[dtData.Rows.Count - 1][cell.Address.ColumnNumber - 1] = cell.Value.ToString();
                                j++;
                            }
                        }
                    }
                }
                else
                {
                    string sConnectionString = null;
                    string sSQL = null;
                    System.Data.OleDb.OleDbConnection objConnection = null;
                    System.Data.OleDb.OleDbCommand objCommand = null;
                    DataSet objDataset1 = new DataSet();
                    DataTable dtExcelSchema = new DataTable();
                    string hdr = hasHeader ? "Yes" : "No";
                    sConnectionString = string.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + tempFile + ";Extended Properties='Excel 8.0;HDR={0};IMEX=1'", hdr);
                    // IMEX=1 to avoid issues when there is a column with mixed formats, defaults to text format
                    //HDR=Yes, this is the fist row as column headers

                    //Get Excel File Schema
                    objConnection = new System.Data.OleDb.OleDbConnection(sConnectionString);
                    objConnection.Open();
                    dtExcelSchema = objConnection.GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Tables, new object[] { null, null, null, "TABLE" });

                    //SQL Query to export Excel to a DataTable
                    sSQL = "SELECT * FROM [" + dtExcelSchema.Rows[0]["Table_Name"].ToString() + "]";
                    objCommand = new System.Data.OleDb.OleDbCommand(sSQL, objConnection);
                    System.Data.OleDb.OleDbDataAdapter objAdapter1 = new System.Data.OleDb.OleDbDataAdapter(sSQL, objConnection);
                    objAdapter1.Fill(objDataset1);
                    objConnection.Close();
                    dtData = objDataset1.Tables[0];
                }
            }
            catch (Exception ex)
            {
                Program.Logger.Error("Error reading excel file.", ex);
            }
            finally
            {
                File.Delete(tempFile);
            }
            return dtData;
        }

        /// <summary>
        /// Converts a spreadsheet column letter to a 1-based number, in base 26. Each letter's
        /// value is its character code modulo 32, so upper and lower case give the same result; for
        /// example, "AB" gives 1*26 + 2 = 28. Characters other than letters produce meaningless
        /// numbers.
        /// </summary>
        public static int ConvertColumnNameToInteger(string columnName)
        {
            int retVal = 0;
            int mul = 1;
            for (int pos = columnName.Length - 1; pos >= 0; pos--)
            {
                retVal += ((columnName[pos]) % 32) * mul;
                mul *= 26;
            }
            return retVal;
        }
    }
}

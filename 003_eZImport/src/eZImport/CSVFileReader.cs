/*
 * Reads delimited text files into DataTables whose cells are all strings. ParseImportTransactions
 * reads a whole file with a caller-chosen delimiter into a table with numbered columns, then
 * passes that table and the file mappings to FileReaderBase.SetData, which fills the caller's
 * transactions table. CreateTable reads a comma-separated file and returns the table it builds,
 * taking column names from the first record when the caller says that record is a header. Both
 * methods let the first record fix the starting column set. Both show a message box for each
 * record the parser rejects and skip it, and both close the parser whether or not reading fails.
 */
using Microsoft.VisualBasic.FileIO;
using System;
using System.Data;
using System.Diagnostics;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;

namespace eZImport
{
    class CSVFileReader
    {
        /// <summary>
        /// transactions is passed by ref only so that SetData can write to it. If anything other
        /// than a malformed line stops the read, the error is only logged, SetData is skipped and
        /// the caller's table stays as it was.
        /// </summary>
        public static void ParseImportTransactions(string iFileName, ref DataTable  transactions, TranMappings.ExcelCSVMappingDataTable fileMappings, string deliminator)
        {
            Program.Logger.Debug("Enter:" + MethodBase.GetCurrentMethod().Name);

            // The file has a header when any mapping row has a MappingName of exactly "HasHeader".
            // The comparison is case-sensitive, and no other field of that row is read.
            bool hasHeader = fileMappings.AsEnumerable().Any(row => "HasHeader" == row.Field<string>("MappingName"));

            // The parser is created outside the try, so an error while opening the file goes to
            // the caller instead of to the logging catch below.
            TextFieldParser parser = new TextFieldParser(iFileName);

            try
            {
                DataTable importedTable = new DataTable();
                DataRow row = null;
                int columns = 0;

                parser.TextFieldType = FieldType.Delimited;
                parser.SetDelimiters(new[] {deliminator});
                string[] fields = null;
                int r = 0;
                // This stays true until the first record has been handled, because that record
                // decides how many numbered columns the table starts with.
                bool headersRead = true;
                while (!parser.EndOfData)
                {
                    try
                    {
                        fields = parser.ReadFields();
                        string data = null;
                        r = 0;
                        if (headersRead)
                        {
                            foreach (string field in fields)
                            {
                                data = field;
                                // Columns are named by position as "0", "1" and so on, whatever
                                // the header text says. For example, a first record with three
                                // fields gives columns 0, 1 and 2.
                                importedTable.Columns.Add(columns.ToString());
                                Program.Logger.Debug("Created Import Table Column: " + columns.ToString());
                                columns++;
                            }
                            headersRead = false;
                            // With a header, the first record only sets the table's width and its
                            // text is dropped. Without a header, it also becomes the first data
                            // row.
                            if (!hasHeader)
                            {
                                row = importedTable.NewRow();
                                foreach (string field in fields)
                                {
                                    data = field;
                                    row[r] = data;
                                    r++;
                                }
                                Program.Logger.Debug("Adding row number: " + r.ToString());
                                importedTable.Rows.Add(row);
                            }
                        }
                        else
                        {
                            row = importedTable.NewRow();
                            // Widens the table for records longer than the first one, so their
                            // extra fields are kept. With 3 columns and a 5-field record, the loop
                            // adds columns 3 through 5. Rows added earlier hold DBNull in the new
                            // columns.
                            if (fields.Length > row.Table.Columns.Count)
                                for (int x = row.Table.Columns.Count; x <= fields.Length; x++)
                                    row.Table.Columns.Add(x.ToString());

                            foreach (string field in fields)
                            {
                                // Keeps the index inside the column count. A record shorter than
                                // the table leaves its remaining cells DBNull.
                                if (r < row.Table.Columns.Count)
                                {
                                    data = field;
                                    row[r] = data;
                                    r++;
                                }
                            }
                            Program.Logger.Debug("Adding row number: " + r.ToString());

                            importedTable.Rows.Add(row);
                        }
                    }
                    catch (MalformedLineException e)
                    {
                        // ReadFields threw before returning, so nothing from the rejected line has
                        // been added to the table. Reading then goes on with the next line.
                        Program.Logger.Debug("Import File: Line " + fields + "Error:" + e.Message + "Line will be skipped.");
                        MessageBox.Show("Line " + fields + "Error:" + e.Message + "Line will be skipped.");
                    }
                }
                // Reached only when the whole file was read. The raw string table and the mappings
                // are handed to SetData, which writes the result into transactions.
                FileReaderBase.SetData(importedTable, ref transactions, fileMappings);
            }
            catch (Exception e)
            {
                Program.Logger.Error(@"Error reading excel file.", e);
            }
            finally
            {
                // The parser is released both after a full read and after a logged failure.
                parser.Close();
            }
            Program.Logger.Debug("Exit:" + MethodBase.GetCurrentMethod().Name);
        }

        /// <summary>
        /// Unlike ParseImportTransactions, the delimiter is fixed to a comma, the header setting
        /// comes from the caller, and the table is returned rather than passed on. Any exception is
        /// logged, and the rows read up to that point are still returned.
        /// </summary>
        public static DataTable CreateTable(string iFileName, bool hasHeader)
        {
            Program.Logger.Debug("Enter:" + MethodBase.GetCurrentMethod().Name);

            TextFieldParser parser = new TextFieldParser(iFileName);
            DataTable columnHeadings = new DataTable();

            try
            {
                DataRow row = null;
                int columns = 0;


                parser.TextFieldType = FieldType.Delimited;
                parser.SetDelimiters(new[] { "," });
                string[] fields = null;
                int r = 0;
                bool colHeaderRead = true;
                while (!parser.EndOfData)
                {
                    try
                    {
                        fields = parser.ReadFields();
                        string data = null;
                        r = 0;
                        if (colHeaderRead)
                        {
                            foreach (string field in fields)
                            {
                                data = field;
                                if (hasHeader)
                                {
                                    // Header text becomes the column name with every space
                                    // removed, so "Posted Date" becomes "PostedDate". If two
                                    // headers reduce to the same name, Columns.Add throws, and the
                                    // outer catch ends the read.
                                    columnHeadings.Columns.Add(data.Replace(" ", ""));
                                    Program.Logger.Debug("Created Import Table Column: " + data.Replace(" ", ""));
                                }
                                else
                                {
                                    columnHeadings.Columns.Add(columns.ToString());
                                    Program.Logger.Debug("Created Import Table Column: " + columns.ToString());
                                    columns++;
                                }
                            }
                            colHeaderRead = false;
                            if (!hasHeader)
                            {
                                row = columnHeadings.NewRow();
                                foreach (string field in fields)
                                {
                                    data = field;
                                    row[r] = data;
                                    r++;
                                }
                                Program.Logger.Debug("Adding row number: " + r.ToString());
                                columnHeadings.Rows.Add(row);
                            }
                        }
                        else
                        {
                            // The table is never widened here. Fields beyond the first record's
                            // count are dropped, and short records leave DBNull cells.
                            row = columnHeadings.NewRow();
                            foreach (string field in fields)
                            {
                                if (r < row.Table.Columns.Count)
                                {
                                    data = field;
                                    row[r] = data;
                                    r++;
                                }
                            }
                            Program.Logger.Debug("Adding row number: " + r.ToString());

                            columnHeadings.Rows.Add(row);
                        }
                    }
                    catch (MalformedLineException e)
                    {
                        Program.Logger.Debug("Import File: Line " + fields + "Error:" + e.Message + "Line will be skipped.");
                        MessageBox.Show("Line " + fields + "Error:" + e.Message + "Line will be skipped.");
                    }
                }
            }
            catch (Exception e)
            {
                Program.Logger.Error(@"Error reading excel file.", e);
            }
            finally
            {
                parser.Close();
            }
            Program.Logger.Debug("Exit:" + MethodBase.GetCurrentMethod().Name);
            return columnHeadings;
        }
    }
}

/*
 * Loads and saves the ExcelCSVMapping table in an XML file and builds an empty, typed transactions
 * DataTable from it. The constructor sets the static logger and then fills the table from the
 * file, writing an empty file first when none exists. CreateTransactionTable turns each mapping
 * row into a column named by DataItemName and typed by DataType. Rows with no DataType become
 * string columns only when their MappingName is empty.
 */
using log4net;
using System;
using System.Data;
using System.IO;
using System.Reflection;

namespace eZImport
{
    public class FileDataMapping
    {
        /// <summary>
        /// The logger is static, so all instances share it and every constructor call assigns it
        /// again. CreateTransactionTable writes to Program.Logger instead.
        /// </summary>
        public static ILog Logger;
        TranMappings.ExcelCSVMappingDataTable _fileMappings;
        private string _fileName;

        public string MappingFileName { get { return _fileName; } }
        public TranMappings.ExcelCSVMappingDataTable FileMappings        {            
            get { return _fileMappings; }
        }

        public FileDataMapping(string fileName)
        {
            Logger = LogManager.GetLogger("FOO");
            _fileMappings = new TranMappings.ExcelCSVMappingDataTable();
            _fileName = fileName;
            // Fills _fileMappings in place. The returned reference points to that same table, so
            // it is not kept here.
            ReadFileMappings();
        }

        public void SaveMappings()
        {
            _fileMappings.AcceptChanges();
            if (!String.IsNullOrEmpty(Path.GetDirectoryName(_fileName)) && !Directory.Exists(Path.GetDirectoryName(_fileName)))
                Directory.CreateDirectory(Path.GetDirectoryName(_fileName));

            if (_fileMappings != null)
                _fileMappings.WriteXml(_fileName);
            else
                new TranMappings.ExcelCSVMappingDataTable().WriteXml(_fileName);
        }

        /// <summary>
        /// Reads into the _fileMappings field itself rather than into a new table, then returns
        /// that same instance, so the FileMappings property sees the loaded rows.
        /// </summary>
        public TranMappings.ExcelCSVMappingDataTable ReadFileMappings()
        {
            Logger.Debug("Exit:" + MethodBase.GetCurrentMethod().Name);
            TranMappings.ExcelCSVMappingDataTable mapData = new TranMappings.ExcelCSVMappingDataTable();
            try
            {
                if (!String.IsNullOrEmpty(Path.GetDirectoryName(_fileName)) && !Directory.Exists(Path.GetDirectoryName(_fileName)))
                    Directory.CreateDirectory(Path.GetDirectoryName(_fileName));

                _fileMappings.ReadXml(_fileName);
            }
            catch (FileNotFoundException)
            {
                // When the file is missing, the current table is written out so the file exists;
                // at construction this table is still empty. Other errors are logged and rethrown.
                _fileMappings.WriteXml(_fileName);
                Logger.Info("Created data mapping file: " + _fileName);
            }
            catch (Exception ex)
            {
                Logger.Error("Error occurred reading mappings file.  Exception: " + ex.Message);
                throw ex;
            }
            Logger.Debug("Exit:" + MethodBase.GetCurrentMethod().Name);
            return _fileMappings;
        }

        /// <summary>
        /// Produces columns only, with no rows. Mapping rows are read in table order, and that
        /// order becomes the column order.
        /// </summary>
        public DataTable CreateTransactionTable()
        {
            var table = new DataTable();

            foreach (TranMappings.ExcelCSVMappingRow mappingRow in _fileMappings)
            {
                // An indexer on a typed row returns DBNull rather than null for a missing value.
                // This test therefore uses IsNull, so rows without a DataType reach the
                // MappingName branch below.
                if (!mappingRow.IsNull("DataType"))
                {
                    switch (mappingRow["DataType"].ToString())
                    {                       
                        // Case labels are matched case-sensitively, so "date" falls to default. A
                        // DataType that matches no case adds no column, but it is still logged
                        // below.
                        case "Date":
                            // A repeated DataItemName makes Columns.Add throw a
                            // DuplicateNameException, which passes out of this method.
                            table.Columns.Add(mappingRow["DataItemName"].ToString(), typeof(DateTime));
                            break;
                        case "Timespan":
                        case "Duration":
                            table.Columns.Add(mappingRow["DataItemName"].ToString(), typeof(TimeSpan));
                            break;
                        case "String":
                        // Constant kinds get the same column type as their plain kinds: string
                        // here, and bool for BooleanConstant below.
                        case "Constant":
                        case "StringConstant":
                            table.Columns.Add(mappingRow["DataItemName"].ToString(), typeof(string));
                            break;
                        case "Decimal":
                            table.Columns.Add(mappingRow["DataItemName"].ToString(), typeof(decimal));
                            break;
                        case "Boolean":
                            table.Columns.Add(mappingRow["DataItemName"].ToString(), typeof(bool));
                            break;
                        case "BooleanConstant":
                            table.Columns.Add(mappingRow["DataItemName"].ToString(), typeof(bool));
                            break;
                        default:
                            break;
                    }
                    Program.Logger.Debug("Creating Export Column: " + mappingRow["DataItemName"].ToString() + ":" + mappingRow["DataType"].ToString());
                }
                else if (string.IsNullOrEmpty(mappingRow.MappingName))
                {
                    table.Columns.Add(mappingRow["DataItemName"].ToString(), typeof(string));
                    Program.Logger.Debug("Creating Export Column: " + mappingRow["DataItemName"].ToString() + " as string");
                }
            }
            return table;
        }
    }
}

/*
 * Holds the column-mapping table that tells the file readers how each source column becomes a
 * transaction field, and persists it as XML at a given path. The constructor loads the file when
 * it exists; otherwise the table starts empty and nothing is written until SaveMappings.
 * CreateTransactionTable builds an empty typed table from the mappings, using a narrower set of
 * data types than FileReaderBase.SetData.
 */
using System;
using log4net;
using System.Reflection;
using System.IO;
using System.Data;
using System.Xml.Schema;

namespace TelleRex
{
    public class FileDataMapping
    {
        // non property members.
        public static ILog Logger;
        /// <summary>
        /// Created once in the constructor and filled in place by ReadFileMappings; FileMappings
        /// and ReadFileMappings both return this same instance.
        /// </summary>
        private TranMappings.ExcelCSVMappingDataTable _fileMappings;
        private String _fileName = String.Empty;
        // public properties
        public string MappingFileName
        {
            get { return _fileName; }
        }

        // Public Properties
        public TranMappings.ExcelCSVMappingDataTable FileMappings
        {
            get { return _fileMappings; }
        }

        public FileDataMapping(string fileName)
        {
            // The logger is static, so each new instance replaces the one shared by all instances.
            Logger = LogManager.GetLogger("FOO");
            _fileMappings = new TranMappings.ExcelCSVMappingDataTable();
            _fileName = fileName;
            if (File.Exists(fileName))
                ReadFileMappings(); 
        }

        public void SaveMappings()
        {
            // Accepts all pending edits before writing, so once saved the table holds no pending
            // changes.
            _fileMappings.AcceptChanges();
            // If the directory does not exist, then create it
            if (!String.IsNullOrEmpty(Path.GetDirectoryName(_fileName)) && !Directory.Exists(Path.GetDirectoryName(_fileName))) Directory.CreateDirectory(Path.GetDirectoryName(_fileName));

            if (this._fileMappings != null)
                _fileMappings.WriteXml(_fileName);
            else
                new TranMappings.ExcelCSVMappingDataTable().WriteXml(_fileName);
        }

        /// <summary>
        /// Loads the XML file into the existing table rather than a new one and returns that table.
        /// A missing file is created from the current table; any other failure is logged and
        /// rethrown to the caller.
        /// </summary>
        public TranMappings.ExcelCSVMappingDataTable ReadFileMappings()
        {
            Logger.Debug("Exit:" + MethodBase.GetCurrentMethod().Name);
            TranMappings.ExcelCSVMappingDataTable fileMap = new TranMappings.ExcelCSVMappingDataTable();
            try
            {
                // If the directory does not exist, then create it
                if (!String.IsNullOrEmpty(Path.GetDirectoryName(_fileName)) && !Directory.Exists(Path.GetDirectoryName(_fileName))) Directory.CreateDirectory(Path.GetDirectoryName(_fileName));

                _fileMappings.ReadXml(_fileName);
            }
            catch(FileNotFoundException fnf)
            {
                // Writes the current, usually empty, table so that the next read finds a file.
                _fileMappings.WriteXml(_fileName);
                Logger.Info("Created data mapping file: " + _fileName);
            }
            catch (System.Exception ex)
            {
                Logger.Error("Error occurred reading mappings file.  Exception: " + ex.Message);
                throw ex;
            }
            Logger.Debug("Exit:" + MethodBase.GetCurrentMethod().Name);
            return _fileMappings;
        }

        /// <summary>
        /// Builds a new table with one column per mapping row, in the table's own order. A DataType
        /// outside the listed cases, such as DateConstant or RegexMatch, adds no column but is
        /// still logged. A repeated DataItemName makes the column add throw.
        /// </summary>
        public DataTable CreateTransactionTable()
        {
            DataTable dtExport = new DataTable();
            foreach (TranMappings.ExcelCSVMappingRow dataRow in _fileMappings)
            {
                // DataType Of Column
                if (!dataRow.IsNull("DataType"))
                {
                    // The type names here must match exactly in case, unlike in
                    // FileReaderBase.SetData.
                    switch (dataRow["DataType"].ToString())
                    {
                        case "Date":
                            dtExport.Columns.Add(dataRow["DataItemName"].ToString(), typeof(System.DateTime));
                            break;
                        case "Timespan":
                        case "Duration":
                            dtExport.Columns.Add(dataRow["DataItemName"].ToString(), typeof(System.TimeSpan));
                            break;
                        case "String":
                        case "Constant":
                        case "StringConstant":
                            dtExport.Columns.Add(dataRow["DataItemName"].ToString(), typeof(string));
                            break;
                        case "Decimal":
                            dtExport.Columns.Add(dataRow["DataItemName"].ToString(), typeof(System.Decimal));
                            break;
                        case "Boolean":
                            dtExport.Columns.Add(dataRow["DataItemName"].ToString(), typeof(System.Boolean));
                            break;
                        // BooleanConstant maps to the same Boolean column type as Boolean.
                        case "BooleanConstant":
                            dtExport.Columns.Add(dataRow["DataItemName"].ToString(), typeof(System.Boolean));
                            break;
                    }
                    Logger.Debug("Creating Export Column: " + dataRow["DataItemName"].ToString() + ":" + dataRow["DataType"].ToString());
                  }
                  else if (String.IsNullOrEmpty(dataRow.MappingName)) 
                  {
                      // Rows with no DataType and no MappingName become plain string columns; rows
                      // with no DataType but with a MappingName, such as HasHeader, add nothing.
                      dtExport.Columns.Add(dataRow["DataItemName"].ToString(), typeof(string));
                      Logger.Debug("Creating Export Column: " + dataRow["DataItemName"].ToString() + " as string");
                  }
            }
            return dtExport;
        }
    }
}

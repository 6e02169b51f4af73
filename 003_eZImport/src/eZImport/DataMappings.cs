/*
 * Keeps a table of value-rewrite rules in an XML file and applies them to a transactions
 * DataTable. The constructor loads the file, creating the file and its directory when they are
 * missing, and SaveMappings writes the current rules back. Each rule names an OutPutColumn, an
 * InputValue and an OutPutValue. SetDataForMappings rewrites OutPutColumn cells that match
 * InputValue, while SetDataForMappingsBasedUponMemo sets OutPutColumn on rows whose Memo contains
 * InputValue. Rules run in table order, so a later rule can overwrite, or match again, what an
 * earlier rule wrote.
 */
using System;
using System.Data;
using System.IO;
using VelvoTix.CommonClasses.CommonFucntions;

namespace eZImport
{
    public class DataMappings
    {
        private TranMappings.MappingsDataTable _dataMappings;
        private string _fileName;

        MappingMatchType _mappingType = MappingMatchType.Exact;

        public MappingMatchType MappingType { get { return _mappingType; } set { _mappingType = value; } }
        public TranMappings.MappingsDataTable DataMappingsTable { get { return _dataMappings; } }

        public DataMappings(string fileName)
        {
            _dataMappings = new TranMappings.MappingsDataTable();
            _fileName = fileName;
            // Replaces the empty table created above with the one read from disk. A file that
            // exists but cannot be read makes the constructor throw.
            _dataMappings = ReadFileMappings();
        }

        public void SaveMappings()
        {

            _dataMappings.AcceptChanges();
            // GetDirectoryName returns an empty string for a bare file name, so the directory is
            // only created when the path includes a folder.
            if (!String.IsNullOrEmpty(Path.GetDirectoryName(_fileName)) && !Directory.Exists(Path.GetDirectoryName(_fileName)))
                Directory.CreateDirectory(Path.GetDirectoryName(_fileName));

            if (_dataMappings != null)
                _dataMappings.WriteXml(_fileName);
            else
                new TranMappings.MappingsDataTable().WriteXml(_fileName);
            Program.Logger.Info("Saved data mapping file:" + _fileName);
        }

        public TranMappings.MappingsDataTable ReadFileMappings()
        {
            TranMappings.MappingsDataTable mapData = new TranMappings.MappingsDataTable();
            try
            {
                if (!String.IsNullOrEmpty(Path.GetDirectoryName(_fileName)) && !Directory.Exists(Path.GetDirectoryName(_fileName)))
                    Directory.CreateDirectory(Path.GetDirectoryName(_fileName));

                mapData.ReadXml(_fileName);
            }
            catch (FileNotFoundException)
            {
                // A missing file is not treated as an error. An empty rule table is written so the
                // file exists for later saves, and that empty table is returned.
                mapData.WriteXml(_fileName);
                Program.Logger.Info("Created data mapping file: " + _fileName);
            }
            catch (Exception ex)
            {
                // Every other failure is logged and then rethrown to the caller.
                Program.Logger.Error("Error occurred reading mappings file.  Exception: " + ex.Message);
                throw ex;
            }
            Program.Logger.Debug("Read data mapping file: " + _fileName);

            return mapData;
        }
        
        public void SetDataForMappings(DataTable transactions)
        {
            DataView view = new DataView(transactions) { RowFilter = "" };
            
            foreach (TranMappings.MappingsRow row in _dataMappings)
            {
                if (view.Table.Columns.Contains(row.OutPutColumn))
                {
                    // The filter tests the same column it rewrites, so a rule only fires on cells
                    // whose current value matches InputValue. For example, OutPutColumn Category,
                    // InputValue Food and OutPutValue Groceries turns matching Category cells into
                    // Groceries.
                    view.RowFilter = row.OutPutColumn + " like '" + CommonFunctions.FilterSafeString(row.InputValue) + "'";
                    int oldRowCount = view.Count;
                    int newRowCount = 0;
                    // Matches are copied out first because rewritten rows can drop out of the
                    // filtered view, or stay in it when OutPutValue itself still matches the
                    // filter, for example a rule that only changes the capitals (LIKE ignores case).
                    DataRowView[] matchedRows = new DataRowView[oldRowCount];
                    view.CopyTo(matchedRows, 0);
                    while (newRowCount < oldRowCount)
                    {
                        matchedRows[newRowCount].Row[row.OutPutColumn] = row.OutPutValue;
                        newRowCount++;
                        Program.Logger.Debug("Converted: " + row.InputValue + " to:" + row.OutPutColumn);
                    }
                }
            }

            // Commits every rewrite, so the rows end up in the Unchanged state.
            transactions.AcceptChanges();
        }

        /// <summary>
        /// Edits made here are not committed with AcceptChanges, so the changed rows keep their
        /// Modified state.
        /// </summary>
        public void SetDataForMappingsBasedUponMemo(DataTable transactions)
        {
            DataView view = new DataView(transactions) { RowFilter = "" };

            foreach (TranMappings.MappingsRow row in _dataMappings)
            {
                // An empty InputValue would produce the filter "Memo like '%%'", which matches
                // every row that has a Memo, so such rules are skipped.
                if (!string.IsNullOrEmpty(row.InputValue))
                {
                    if (view.Table.Columns.Contains("Memo") && view.Table.Columns.Contains(row.OutPutColumn))
                    {
                        // Memo is only read and never changed, so this substring match does not
                        // depend on what earlier rules wrote to OutPutColumn.
                        view.RowFilter = "Memo like '%" + CommonFunctions.FilterSafeString(row.InputValue) + "%'";

                        int oldRowCount = view.Count;
                        int newRowCount = 0;
                        DataRowView[] matchedRows = new DataRowView[oldRowCount];
                        view.CopyTo(matchedRows, 0);

                        while (newRowCount < oldRowCount)
                        {
                            // Rules naming a missing OutPutColumn are skipped by the check above.
                            matchedRows[newRowCount].Row[row.OutPutColumn] = row.OutPutValue;
                            newRowCount++;
                            Program.Logger.Debug("Converted: " + row.InputValue + " to:" + row.OutPutColumn);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Three kinds of match. MappingType holds one of them and starts as Exact.
        /// </summary>
        public enum MappingMatchType
        {
            Exact,
            StartsWith,
            Contains
        }
    }
}

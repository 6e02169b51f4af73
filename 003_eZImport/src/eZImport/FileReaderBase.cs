/*
 * Turns rows read from an import file into typed transaction rows by following a table of column
 * mappings. ReadDataFile and ReadBankDataFile are the entry points: each clears the shared static
 * error state, then gets a raw DataTable and passes it to SetData. ReadDataFile does this through
 * the Excel or CSV reader, which ends in SetData. SetData makes two passes over the mappings,
 * first to add the missing typed columns to transactions, then to convert each input row. Each
 * input row can also produce extra rows: the "additional rows", one tax line and one shipping
 * line. Callers check HasErrors and ErrorMessage after the entry point returns.
 */
using System;
using System.Collections;
using System.IO;
using System.Data;
using System.Reflection;
using VelvoTix.CommonClasses;

namespace eZImport
{
    /// <summary>
    /// Holds only static members; ExcelFileReader derives from it and calls SetData without a
    /// qualifier.
    /// </summary>
    class FileReaderBase
    {
        #region vars
        /// <summary>
        /// Set to true by SetData when a field or a whole row fails. It is cleared only by
        /// ReadDataFile and ReadBankDataFile, and every caller sees the same value.
        /// </summary>
        public static bool HasErrors = false;
        /// <summary>
        /// Gathers one message per failure, each ending in a blank line, with 1-based row and
        /// column numbers, so a single read can report many problems.
        /// </summary>
        public static string ErrorMessage = String.Empty;
        #endregion

        #region file operations
        /// <summary>
        /// Reads dtData columns by zero-based position, taken from each mapping's ColumnName.
        /// Columns already in transactions are kept, and only missing DataItemNames are added. Rows
        /// are appended to transactions and never replaced.
        /// </summary>
        public static void SetData(DataTable dtData, ref DataTable transactions, TranMappings.ExcelCSVMappingDataTable fileMappings) 
        {
            Program.Logger.Debug("Enter:" + MethodBase.GetCurrentMethod().Name);
            try
            {
                // Set by a mapping or mappingconstant row named ReverseAmounts. Every decimal
                // written to a column named "Amount" is then negated, in main rows and in
                // additional rows.
                bool reverseAmounts = false;
                //used for CreditCards Payment "Breaking" the debitIndicator that is already in the file and reversing it
                bool reverseCreditIndicator = false;
                // sSearchCriteria and iIndex come from the DebitIndicator mapping: iIndex is the
                // input column to test, and a cell equal to sSearchCriteria flips the sign of the
                // row's decimals.
                string sSearchCriteria = String.Empty;
                int iIndex = 0;

                DataRow inRow = null;

                // Sorting by OrderNumber fixes the order in which columns are added and fields are
                // written. String mappings that share a DataItemName are appended in this order.
                DataView dv = new DataView(fileMappings);
                    dv.Sort = "OrderNumber";
                foreach (DataRowView drv in dv)
                {
                    TranMappings.ExcelCSVMappingRow dr = (TranMappings.ExcelCSVMappingRow)drv.Row;
                    // The first mapping in order for a DataItemName sets the column's type; later
                    // mappings with the same name add no column. A null DataType falls through to
                    // the string branch below.
                    if (!dr.IsNull("DataType") && !transactions.Columns.Contains(dr["DataItemName"].ToString()))
                    {
                        // DataType is compared in lower case. Types not listed here add no column,
                        // but the log line below still runs.
                        switch (dr["DataType"].ToString().ToLower())
                        {
                            case "date":
                            case "dateconstant":
                                transactions.Columns.Add(dr["DataItemName"].ToString(), typeof(DateTime));
                                break;
                            case "timespan":
                            case "duration":
                                transactions.Columns.Add(dr["DataItemName"].ToString(), typeof(TimeSpan));
                                break;
                            case "regexmatch":
                            case "regexreplace":
                            case "string":
                            case "constant":
                            case "stringconstant":
                                {
                                    transactions.Columns.Add(dr["DataItemName"].ToString(), typeof(string));
                                    // The DebitIndicator flag is picked up only when this mapping
                                    // is the one that creates the column. A non-numeric ColumnName
                                    // throws to the outer catch, which ends the whole SetData
                                    // call.
                                    if (dr["DataItemName"].ToString().ToLower().Equals("debitindicator"))
                                    {
                                        reverseCreditIndicator = true;
                                        iIndex = int.Parse(dr["ColumnName"].ToString());
                                        sSearchCriteria = dr["Value"].ToString();
                                    }
                                    break;
                                }
                            case "decimal":
                            case "decimalconstant":
                                transactions.Columns.Add(dr["DataItemName"].ToString(), typeof(decimal));
                                break;
                            case "currency":
                                transactions.Columns.Add(dr["DataItemName"].ToString(), typeof(decimal));
                                break;
                            case "boolean":
                            case "booleanconstant":
                                transactions.Columns.Add(dr["DataItemName"].ToString(), typeof(bool));
                                break;
                            // Mapping types act as switches and add no column of their own.
                            case "mapping":
                            case "mappingconstant":
                                switch (dr["DataItemName"].ToString().ToLower())
                                {
                                    case "reverseamounts":
                                        reverseAmounts = true;
                                        break;
                                }
                                break;
                        }
                        Program.Logger.Debug("Creating Export Column: " + dr["DataItemName"].ToString() + ":" + dr["DataType"].ToString());
                    }
                    else if(string.IsNullOrEmpty(dr.MappingName) && !transactions.Columns.Contains(dr["DataItemName"].ToString()))
                    {
                        // A mapping with no DataType and no MappingName still gets a string
                        // column, so later writes to its DataItemName find one.
                        transactions.Columns.Add(dr["DataItemName"].ToString(), typeof(string));
                        Program.Logger.Debug("Creating Export Column: " + dr["DataItemName"].ToString() + " as string");
                    }
                }

                bool additionalRows = false;
                string[] dataItems = null;
                string[] columnItems = null;
                string[] dataTypeItems = null;
                int columnMultiple = 0;
                string separator = ":";
                string itemType = string.Empty;
                string itemField = string.Empty;
                string payrollItemColumn = string.Empty;
                bool singleTaxLine = false;
                string singleTaxLineValue = string.Empty;
                int singleTaxLineColIndex = -1;
                ArrayList singleTaxLineTxnIDs = new ArrayList();

                bool singleShippingLine = false;
                string singleShippingLineValue = String.Empty;
                int singleShippingLineColIndex = -1;
                ArrayList singleShippingLineTxnIDs = new ArrayList();

                // This pass runs in table order, not sorted order. When several rows of one kind
                // are present, the last one's settings are the ones kept.
                foreach (TranMappings.ExcelCSVMappingRow dr in fileMappings)
                {
                    if(dr.Table.Columns.Contains("MappingName") && dr.MappingName.Equals("AdditionalRows"))
                    {
                        // An AdditionalRows mapping packs three parallel comma lists into
                        // DataItemName, ColumnName and DataType. Value gives the number of extra
                        // rows per input row, and the lists are split evenly among them.
                        dataItems = dr.DataItemName.Split(',');
                        columnItems = dr.ColumnName.Split(',');
                        dataTypeItems = dr.DataType.Split(',');
                        columnMultiple = int.Parse(dr.Value.ToString());
                        // The separator used to join strings in additional rows stays ":" unless
                        // Separator is given.
                        if (!string.IsNullOrWhiteSpace(dr["Separator"].ToString()))
                        {
                            separator = dr["Separator"].ToString();
                        }
                        additionalRows = true;
                    }
                    else if (dr.DataItemName == "PayrollItem")
                    {
                        payrollItemColumn = dr.DataItemName;
                    }
                    else if (dr.Table.Columns.Contains("MappingName") && dr.MappingName.Equals("SingleTaxLine"))
                    {
                        // For SingleTaxLine, ColumnName is the input column holding the tax
                        // amount, and Value is the item name written to ItemRef.FullName.
                        singleTaxLine = true;
                        singleTaxLineColIndex = int.Parse(dr.ColumnName.ToString());
                        singleTaxLineValue = dr.Value;
                    }
                    else if (dr.Table.Columns.Contains("MappingName") && dr.MappingName.Equals("SingleShippingLine"))
                    {
                        // SingleShippingLine is read the same way as the tax line, into its own
                        // index, value and ID list.
                        singleShippingLine = true;
                        singleShippingLineColIndex = int.Parse(dr.ColumnName.ToString());
                        singleShippingLineValue = dr.Value;
                    }

                }
                bool blankRow = false;
                // Each input row has its own try, so one failing row is logged and the loop goes
                // on to the next.
                for (int i = 0; i <= dtData.Rows.Count - 1; i++)
                {
                    try
                    {
                        blankRow = false;
                        inRow = dtData.Rows[i];
                        // newRow is not part of transactions until Rows.Add, so fields unset in it
                        // read as DBNull.
                        DataRow newRow = transactions.NewRow();
                        foreach (DataRowView drv in dv)
                        {
                            TranMappings.ExcelCSVMappingRow dr = (TranMappings.ExcelCSVMappingRow)drv.Row;
                            
                            // Each mapping has its own try as well. A failing field stays unset,
                            // but the row is still added.
                            try
                            {

                                // Types with no case here, such as currency, mapping,
                                // mappingconstant or a null DataType, write nothing in this pass.
                                switch (dr["DataType"].ToString().ToLower())
                                {
                                    case "dateconstant":
                                        if (!String.IsNullOrEmpty(dr["Value"].ToString()))
                                        {
                                            // Only an exact upper-case "NOW" gives the current
                                            // local time; any other Value is parsed with the
                                            // current culture.
                                            if (dr["Value"].ToString() == "NOW")
                                                newRow[dr["DataItemName"].ToString()] = DateTime.Now;
                                            else
                                                newRow[dr["DataItemName"].ToString()] = DateTime.Parse(dr["Value"].ToString().Trim());
                                        }
                                        break;
                                    case "date":
                                        // An empty cell leaves the date unset. A non-empty Value
                                        // is used as an exact format string with the invariant
                                        // culture, for example "yyyyMMdd"; with no Value,
                                        // culture-based parsing is used.
                                        if (!String.IsNullOrEmpty(inRow[int.Parse(dr["ColumnName"].ToString())].ToString()))
                                        {
                                            if (dr["Value"].ToString().Length > 0)
                                                newRow[dr["DataItemName"].ToString()] = DateTime.ParseExact(inRow[int.Parse(dr["ColumnName"].ToString())].ToString(), dr["Value"].ToString(), System.Globalization.CultureInfo.InvariantCulture);
                                            else
                                                newRow[dr["DataItemName"].ToString()] = DateTime.Parse(inRow[int.Parse(dr["ColumnName"].ToString())].ToString());
                                        }
                                        break;
                                    case "timespan":
                                        // The cell holds decimal hours: "1.5" becomes 1 hour 30
                                        // minutes.
                                        newRow[dr["DataItemName"].ToString()] = TimeSpan.FromHours(double.Parse(inRow[int.Parse(dr["ColumnName"].ToString())].ToString()));
                                        itemField = dr["DataItemName"].ToString();
                                        itemType = "Timespan";
                                        break;
                                    case "duration":
                                        // The cell holds a time span in text form, for example
                                        // "01:30:00" gives 90 minutes.
                                        newRow[dr["DataItemName"].ToString()] = TimeSpan.Parse(inRow[int.Parse(dr["ColumnName"].ToString())].ToString());
                                        itemField = dr["DataItemName"].ToString();
                                        itemType = "Duration";
                                        break;
                                    case "string":
                                        string[] dataItems1;
                                        // ColumnName can be a comma list of input columns, and a
                                        // list of more than one entry takes the multi-column path
                                        // below.
                                        dataItems1 = dr["ColumnName"].ToString().Split(',');
                                        if(dataItems1.Length == 1)//Not a multiple string column
                                        {
                                            // "-1" means there is no source column, so the trimmed
                                            // Value is written as literal text.
                                            if (dataItems1[0] == "-1")
                                            {
                                                newRow[dr["DataItemName"].ToString()] = dr["Value"].ToString().Trim();
                                            }
                                            else if (!String.IsNullOrEmpty(dr["ColumnName"].ToString()))
                                            {
                                                // The separator defaults to ":" when there is no
                                                // Separator column or it is empty. Only upper-case
                                                // "SPACE" turns into a space here.
                                                string sep = !(dr.Table.Columns.Contains("Separator") && !String.IsNullOrEmpty(dr["Separator"].ToString())) ? ":" : dr["Separator"].ToString();
                                                sep = sep.Equals("SPACE") ? " " : sep;

                                                // oldData is what an earlier mapping in sort order
                                                // wrote to the same DataItemName. For the first such
                                                // mapping, the field is DBNull, its text is empty,
                                                // and the cell is written as is.
                                                var oldData = newRow[dr["DataItemName"].ToString()].ToString();
                                                if (oldData.Length > 0)
                                                {
                                                    // A blank cell adds nothing, so the earlier text is
                                                    // kept without a trailing separator.
                                                    if (!string.IsNullOrWhiteSpace(inRow[int.Parse(dr["ColumnName"].ToString())].ToString().Trim()))
                                                    {
                                                        if (string.IsNullOrWhiteSpace(dr["Value"].ToString()))
                                                        {
                                                            newRow[dr["DataItemName"].ToString()] = oldData + sep + inRow[int.Parse(dr["ColumnName"].ToString())].ToString().Trim();
                                                        }
                                                        else
                                                        {
                                                            // If one mapping writes "X" and a later one "Y", an
                                                            // empty Value gives "X:Y". With Value "or", the
                                                            // result stays "X", the first non-empty one. Any
                                                            // other Value also appends.
                                                            if(dr["Value"].ToString().ToLower().Equals("or"))//first one wins
                                                            {
                                                                newRow[dr["DataItemName"].ToString()] = oldData;
                                                            }
                                                            else
                                                                newRow[dr["DataItemName"].ToString()] = oldData + sep + inRow[int.Parse(dr["ColumnName"].ToString())].ToString().Trim();
                                                        }
                                                    }

                                                }
                                                else
                                                {
                                                    newRow[dr["DataItemName"].ToString()] = inRow[int.Parse(dr["ColumnName"].ToString())].ToString().Trim();
                                                }
                                            }
                                        
                                        
                                            // The length check also covers the literal "-1" case.
                                            // For MaxLength 5 and "ABCDEFG", Value "left" keeps
                                            // "ABCDE"; any other Value gives Substring(2,5),
                                            // "CDEFG".
                                            int len1 = newRow[dr["DataItemName"].ToString()].ToString().Length;
                                            if (!String.IsNullOrEmpty(dr.MaxLength) && len1 > int.Parse(dr.MaxLength))
                                            {
                                                int max1 = int.Parse(dr.MaxLength);
                                                if (dr.Value.ToLower() == "left")
                                                    newRow[dr["DataItemName"].ToString()] = newRow[dr["DataItemName"].ToString()].ToString().Substring(0, max1);
                                                else
                                                    newRow[dr["DataItemName"].ToString()] = newRow[dr["DataItemName"].ToString()].ToString().Substring(len1 - max1, max1);
                                            }
                                            break;
                                        }//End single column string
                                        else//multiple columns mapped to 1 columnn
                                        {
                                                string len1Str = string.Empty;

                                                // Here only lower-case "space" becomes a space.
                                                // Every listed cell is trimmed and joined, so with
                                                // columns "2,3,4", separator "+" and an empty middle
                                                // cell, the result is "a++c".
                                                string sep = dr["Separator"].ToString().Equals("space") ? " " : dr["Separator"].ToString();
                                                foreach (string colIDX in dataItems1)
                                                {
                                                    len1Str = len1Str + inRow[int.Parse(colIDX)].ToString().Trim() + sep;
                                                } //eg "2+3+4"
                                                    //remove the last sep sign
                                                    len1Str = len1Str.Substring(0, len1Str.Length - sep.Length);
                                                    newRow[dr["DataItemName"].ToString()] = len1Str;
                                        
                                        }
                                        break;
                                    case "regexmatch":
                                    {
                                        // Value is the pattern. The trimmed cell gives its first
                                        // match, or an empty string when nothing matches.
                                        System.Text.RegularExpressions.Regex cRegEx = new System.Text.RegularExpressions.Regex(dr["Value"].ToString().Trim());
                                        System.Text.RegularExpressions.Match cMatch = cRegEx.Match(inRow[int.Parse(dr["ColumnName"].ToString())].ToString().Trim());
                                        newRow[dr["DataItemName"].ToString()] = cMatch.Success ? cMatch.Value : string.Empty;
                                        break;
                                    }
                                    case "regexreplace":
                                    {
                                        // Removes every match of the Value pattern from the cell,
                                        // without trimming first.
                                        string s = System.Text.RegularExpressions.Regex.Replace(inRow[int.Parse(dr["ColumnName"].ToString())].ToString(), dr["Value"].ToString().Trim(), "");
                                        newRow[dr["DataItemName"].ToString()] = s;
                                        break;
                                    }
                                    case "constant":
                                    case "stringconstant":
                                        // Writes the trimmed Value, or an empty string when Value
                                        // is empty.
                                        newRow[dr["DataItemName"].ToString()] = String.IsNullOrEmpty(dr["Value"].ToString()) ? string.Empty: dr.Value.Trim();
                                        break;
                                    case "booleanconstant":
                                        // bool.Parse takes "true" or "false" in any case. Any
                                        // other text throws, and the field is logged as an error.
                                        if (!String.IsNullOrEmpty(dr["Value"].ToString()))
                                            newRow[dr["DataItemName"].ToString()] = bool.Parse(dr["Value"].ToString());
                                        else
                                            newRow[dr["DataItemName"].ToString()] = false;
                                        break;
                                    case "boolean":
                                        if (!String.IsNullOrEmpty(inRow[int.Parse(dr["ColumnName"].ToString())].ToString()))
                                        {

                                            string boolVal = inRow[int.Parse(dr["ColumnName"].ToString())].ToString().ToLower();
                                            // Case-insensitive true forms are true, t, yes, y and
                                            // 1; any other text, or an empty cell, gives false.
                                            if (boolVal == "true" || boolVal == "t" || boolVal == "yes" || boolVal == "y" || boolVal == "1")
                                                newRow[dr["DataItemName"].ToString()] = true;
                                            else
                                                newRow[dr["DataItemName"].ToString()] = false;
                                        }
                                        else
                                            newRow[dr["DataItemName"].ToString()] = false;
                                        break;
                                    case "decimal":
                                    {
                                        // "$" and "," are stripped first, so "$1,234.50" parses as
                                        // 1234.50; an empty result leaves the field unset.
                                        string sValue = inRow[int.Parse(dr["ColumnName"].ToString())].ToString().Replace("$", String.Empty).Replace(",", String.Empty);

                                        if (!String.IsNullOrEmpty(sValue))
                                        {
                                            //check sign
                                            if (reverseCreditIndicator)
                                            {
                                                // This applies to every decimal mapping, not only
                                                // Amount. For Amount, when reverseAmounts is also
                                                // set, the two negations cancel.
                                                if (inRow[iIndex].ToString().Equals(sSearchCriteria))
                                                {
                                                    sValue = (-decimal.Parse(sValue)).ToString();
                                                }
                                            }
                                                newRow[dr["DataItemName"].ToString()] = (reverseAmounts && dr["DataItemName"].ToString()=="Amount") ? -decimal.Parse(sValue) : decimal.Parse(sValue);
                                        }
                                        break;
                                    }
                                    case "decimalconstant":
                                        if (!String.IsNullOrEmpty(dr["Value"].ToString()))
                                        {
                                            // An empty Value leaves the field unset; otherwise the
                                            // constant is parsed with the current culture.
                                            newRow[dr["DataItemName"].ToString()] = decimal.Parse(dr["Value"].ToString());
                                        }
                                        break;
                                }
                            }
                            catch (Exception)
                            {
                                // ColumnName is read again only for the message. If it is not
                                // numeric, i2 stays -1 and the message shows column 0 with an
                                // empty value.
                                string sValue = string.Empty;
                                int i2 = -1;
                                try
                                {
                                    i2 = int.Parse(dr["ColumnName"].ToString());
                                    sValue = inRow[i2].ToString();
                                }
                                catch (Exception) { }
                                HasErrors = true;
                                // Row is 1-based within dtData, after any header row has been
                                // removed by the reader.
                                ErrorMessage += string.Format("Error reading data and the file mapping-(Row:{0})-(QB Item:{1})-(DataType:{2})-(Column Nbr:{3})-(File Value:{4})\n\n", i + 1, dr.ColumnHeading, dr.DataType, i2 + 1, sValue);
                                Program.Logger.Error(string.Format("Error reading data and the file mapping-(Row:{0})-(QB Item:{1})-(DataType:{2})-(Column Nbr:{3})-(File Value:{4})\n\n", i + 1, dr.ColumnHeading, dr.DataType, i2 + 1, sValue));
                            }
                        }

                        if (!blankRow)
                        {
                            // The main row is added before its extra rows, so they follow it in
                            // table order.
                            transactions.Rows.Add(newRow);
                            if (additionalRows & columnItems != null)
                            {
                                DataRow newRow1;

                                // For six column items and Value 2, cnt is 3: extra row 0 uses
                                // list entries 0 to 2, and extra row 1 uses entries 3 to 5.
                                int cnt = columnItems.Length / columnMultiple;
                                for (int k = 0; k < columnMultiple; k++)
                                {
                                    newRow1 = transactions.NewRow();
                                    // Copying TxnID ties each extra row to its main row.
                                    if (transactions.Columns.Contains("TxnID"))
                                        newRow1["TxnID"] = newRow["TxnID"];
                                    for (int j = 0; j < cnt; j++)
                                    {
                                        string colItem = columnItems[(cnt * k) + j];
                                        string dataItem = dataItems[(cnt * k) + j];
                                        switch (dataTypeItems[(cnt * k) + j].ToLower())
                                        {
                                            case "date":
                                                if (!String.IsNullOrEmpty(inRow[int.Parse(colItem)].ToString()))
                                                {
                                                    newRow1[dataItem] = DateTime.Parse(inRow[int.Parse(colItem)].ToString());
                                                }
                                                break;
                                            case "timespan":
                                                newRow1[dataItem] = TimeSpan.FromHours(double.Parse(inRow[int.Parse(colItem)].ToString()));
                                                break;
                                            case "duration":
                                                newRow1[dataItem] = TimeSpan.Parse(inRow[int.Parse(colItem)].ToString());
                                                break;
                                            case "string":
                                                // When a data item repeats within one group, later
                                                // cells are appended with the AdditionalRows
                                                // separator.
                                                if (String.IsNullOrWhiteSpace(newRow1[dataItem].ToString()))
                                                    newRow1[dataItem] = inRow[int.Parse(colItem)].ToString();
                                                else
                                                    newRow1[dataItem] = newRow1[dataItem] + separator + inRow[int.Parse(colItem)].ToString();
                                                break;
                                            case "constant":
                                                // For constant, the ColumnName entry is the literal
                                                // value, not a column index.
                                                newRow1[dataItem] = colItem;
                                                break;
                                            case "stringconstant":
                                                if (!String.IsNullOrWhiteSpace(colItem))
                                                {
                                                    if (String.IsNullOrWhiteSpace(newRow1[dataItem].ToString()))
                                                        newRow1[dataItem] = colItem;
                                                    else
                                                        newRow1[dataItem] = newRow1[dataItem] + separator + colItem;
                                                }
                                                break;
                                            case "booleanconstant":
                                                if (!String.IsNullOrEmpty(colItem))
                                                    newRow1[dataItem] = bool.Parse(colItem);
                                                else
                                                    newRow1[dataItem] = false;
                                                break;
                                            case "boolean":
                                                // Only bool.Parse text is accepted here. "yes" or
                                                // "1" throws to the row-level catch after the main
                                                // row is already added.
                                                if (!String.IsNullOrEmpty(inRow[int.Parse(colItem)].ToString()))
                                                    newRow1[dataItem] = bool.Parse(inRow[int.Parse(colItem)].ToString());
                                                else
                                                    newRow1[dataItem] = false;
                                                break;
                                            case "decimal":
                                                string sValue = inRow[int.Parse(colItem)].ToString().Replace("$", String.Empty).Replace(",", String.Empty);
                                                if (!String.IsNullOrEmpty(sValue))
                                                {
                                                    // Only reverseAmounts applies here; the
                                                    // DebitIndicator sign flip is not used for
                                                    // additional rows.
                                                    newRow1[dataItem] = (reverseAmounts && dataItem == "Amount" ) ? -decimal.Parse(sValue) : decimal.Parse(sValue);
                                                }
                                                break;
                                        }
                                    }
                                    transactions.Rows.Add(newRow1);
                                }
                            }
                            // Adds one tax line per TxnID, copying TxnID. Each TxnID is recorded
                            // in the ID list, so rows sharing a TxnID get only the first line. The
                            // mappings must define TxnID, ItemRef.FullName and
                            // Amount, or the row fails here after its main row was already added.
                            if (singleTaxLine && !singleTaxLineTxnIDs.Contains(newRow["TxnID"].ToString()))
                            {
                                DataRow newRow1 = transactions.NewRow();
                                newRow1["TxnID"] = newRow["TxnID"];
                                newRow1["ItemRef.FullName"] = singleTaxLineValue;
                                // An empty cell leaves Amount unset, but the tax line is still
                                // added and its TxnID recorded.
                                string sValue1 = inRow[singleTaxLineColIndex].ToString().Replace("$", String.Empty).Replace(",", String.Empty);
                                if (!String.IsNullOrEmpty(sValue1))
                                {
                                    newRow1["Amount"] = decimal.Parse(sValue1);
                                }
                                transactions.Rows.Add(newRow1);
                                singleTaxLineTxnIDs.Add(newRow["TxnID"].ToString());
                            }
                            // A row can get both lines, tax first, then shipping, each only once
                            // per TxnID.
                            if (singleShippingLine && !singleShippingLineTxnIDs.Contains(newRow["TxnID"].ToString()))
                            {
                                DataRow newRow1 = transactions.NewRow();
                                newRow1["TxnID"] = newRow["TxnID"];
                                newRow1["ItemRef.FullName"] = singleShippingLineValue;
                                string sValue1 = inRow[singleShippingLineColIndex].ToString().Replace("$", String.Empty).Replace(",", String.Empty);
                                if (!String.IsNullOrEmpty(sValue1))
                                {
                                    newRow1["Amount"] = decimal.Parse(sValue1);
                                }
                                transactions.Rows.Add(newRow1);
                                singleShippingLineTxnIDs.Add(newRow["TxnID"].ToString());
                            }
                        }
                    }
                    catch (Exception ex)
                    {
                        // The row-level message has no column detail. Rows already added for this
                        // input row, main or extra, stay in transactions.
                        HasErrors = true;
                        ErrorMessage += string.Format("Error parsing transaction-(Row:{0})\n\n", i + 1);
                        Program.Logger.Error("Error parsing transaction",ex);
                    }
                }
                // Marks every row added here as unchanged, so no RowState Added remains for
                // callers.
                transactions.AcceptChanges();
            }
            catch (Exception ex)
            {
                // Failures in the column or mapping passes end up here. They are logged only and
                // do not set HasErrors.
                Program.Logger.Error("Error reading excel file.", ex);
            }
        }

        public static void ReadDataFile(string iFileName, ref DataTable transactions, TranMappings.ExcelCSVMappingDataTable fileMappings)
        {
            // Both flags are cleared before reading, so the errors reported belong to this call
            // alone.
            HasErrors = false;
            ErrorMessage = string.Empty;
            // The extension is matched without regard to case. ".ETX" is read as tab-separated,
            // and any other extension does nothing, leaving transactions and the flags as they
            // are.
            switch (Path.GetExtension(iFileName).ToUpper())
            {
                case ".XLS":
                case ".XLSX":
                    ExcelFileReader.ParseImportTransactions(iFileName, ref transactions, fileMappings);
                    break;
                case ".CSV":
                    CSVFileReader.ParseImportTransactions(iFileName, ref transactions, fileMappings, ",");
                    break;
                case ".ETX":
                    CSVFileReader.ParseImportTransactions(iFileName, ref transactions, fileMappings, "\t");
                    break;
            }

        }
        /// <summary>
        /// Read a file that is in a standard bank account transaction format
        /// </summary>
        /// <param name="iFileName">File to import</param>
        /// <param name="transactions">Table of data types to import</param>
        /// <param name="fileMappings">File type</param>
        /// <param name="importType">Import Type</param>
        public static void ReadBankDataFile(string iFileName, ref DataTable transactions, TranMappings.ExcelCSVMappingDataTable fileMappings, CommonStructs.ImportType importType)
        {
            // Cleared here as in ReadDataFile before any data is read.
            HasErrors = false;
            ErrorMessage = string.Empty;

            VelvoTix.CommonClasses.CommonTables.BankTransactionsDataTable dtBankTransactionsData = new VelvoTix.CommonClasses.CommonTables.BankTransactionsDataTable();
            BankAccount.BankAccountTransactions bankTransactions = new BankAccount.BankAccountTransactions();
            // BankAccountTransactions reads the file itself, and its table, not the file's own
            // layout, is what the mapping column indexes refer to.
            bankTransactions.ReadData("", iFileName, importType, "0", "", true);

            // The bank table goes through the same SetData conversion as Excel and CSV data.
            SetData(bankTransactions.GetBankTran_TB(), ref transactions, fileMappings);
         
        }

        #endregion
    }
}

/*
 * Turns a raw table read from a spreadsheet or delimited file into transaction rows according to a
 * set of mapping rows, and sends each file to the matching reader by its extension. ReadDataFile
 * clears the shared error state and calls a reader, which builds a raw table and calls SetData.
 * SetData first adds the needed typed columns to the caller's table and collects switches such as
 * amount reversal, extra-row layouts and single tax or shipping lines. It then converts each
 * source row and appends it along with any extra rows, gathering per-field and per-row failures in
 * the static HasErrors and ErrorMessage fields instead of stopping.
 */
using System;
using System.Data;
using System.IO;
using System.Text.RegularExpressions;
using log4net;

namespace TelleRex
{
    public class FileReaderBase
    {
        /// <summary>
        /// Shared by every reader. Each entry point of the derived readers reassigns it before
        /// logging, so it is set by the time SetData is reached from them.
        /// </summary>
        public static ILog Logger;
        public FileReaderBase()
        {
            Logger = LogManager.GetLogger("Component");
        }

        /// <summary>
        /// Works in three passes: columns and flags from the mappings in OrderNumber order, layout
        /// switches from a second unsorted scan, then one conversion per source row. Column numbers
        /// in the mappings are zero-based positions in dtData, and the caller's table is extended
        /// and filled in place.
        /// </summary>
        public static void SetData(DataTable dtData, ref DataTable transactions, TranMappings.ExcelCSVMappingDataTable fileMappings)
        {
            Logger.Debug("Enter File Reader Base");

            try
            {
                // Set by the first pass from mapping or mappingconstant rows, and used only when
                // filling the Amount item.
                bool reverseAmounts = false;
                bool useDebitIndicatior = false;
                string debitIndicatiorValue = string.Empty;
                // Zero-based source column holding the debit marker; stays 0 unless a debit
                // indicator mapping sets it.
                int debitIndictatorColumnNbr = 0;

                bool multipleReasons = false;
                // Parallel comma lists from an AdditionalRows mapping: item names, source column
                // numbers and data types, one entry per extra-row field.
                string[] additionalColumns = null;
                string[] additionalColumnsNos = null;
                string[] additionalDataTypes = null;
                // Number of extra rows to emit per source row, taken from the AdditionalRows
                // mapping's Value.
                int additionalColumnCount = 0;

                string durationType = string.Empty;
                string durationColumnName = string.Empty;
                string payrollColumnName = string.Empty;

                bool hasTax = false;
                string taxItemName = string.Empty;
                // -1 means no single tax column was configured; the tax step runs only when hasTax
                // is set.
                int taxAmountColumnNbr = -1;

                bool hasShippingTxn = false;
                string shippingItemName = string.Empty;
                int shippingAmountColumnNbr = -1;


                // TxnID strings that have already received a tax or shipping line, so further
                // source rows for the same transaction don't add another one.
                System.Collections.ArrayList taxTxnIDs = new System.Collections.ArrayList();
                System.Collections.ArrayList shippingTxnIDs = new System.Collections.ArrayList();

                DataRow excelRow = null;
                int rowCount = 0;
                // Same reference as the caller's table, so added columns and rows land directly in
                // it.
                DataTable tranExport = transactions;

                DataView dv = new DataView(fileMappings);
                // Sorting by OrderNumber fixes the order in which new columns are appended; the
                // later passes walk the mapping table in its stored order instead.
                dv.Sort = "OrderNumber";

                foreach (DataRowView drv in dv)
                {
                    var row = drv.Row as TranMappings.ExcelCSVMappingRow;
                    // A column that already exists, either from an earlier mapping with the same
                    // DataItemName or from the caller, is left as it is, so repeated names share
                    // one column.
                    if (!row.IsNull("DataType") && !tranExport.Columns.Contains(row["DataItemName"].ToString())) 
                    {
                        // Type names match in any case here, and the conversion pass below lowers
                        // them the same way.
                        switch (row["DataType"].ToString().ToLower())
                        {

                            case "date":
                            case "dateconstant":
                                tranExport.Columns.Add(row["DataItemName"].ToString(), typeof(System.DateTime));
                                break;
                            case "timespan":
                            case "duration":
                                tranExport.Columns.Add(row["DataItemName"].ToString(), typeof(System.TimeSpan));
                                break;
                            case "string":
                            case "constant":
                            case "stringconstant":
                            case "regexmatch":
                            case "regexreplace":
                                tranExport.Columns.Add(row["DataItemName"].ToString(), typeof(string));
                                break;
                            case "decimal":
                            case "decimalconstant":
                                tranExport.Columns.Add(row["DataItemName"].ToString(), typeof(decimal));
                                break;

                            case "currency":
                                tranExport.Columns.Add(row["DataItemName"].ToString(), typeof(decimal));
                                break;
                            case "boolean":
                            case "booleanconstant":
                                tranExport.Columns.Add(row["DataItemName"].ToString(), typeof(bool));
                                break;

                            // Mapping rows create no column; their DataItemName names a switch
                            // instead.
                            case "mapping":
                            case "mappingconstant":
                                switch (row["DataItemName"].ToString().ToLower())
                                {
                                    case "reverseamounts":
                                        reverseAmounts = true;
                                        break;
                                    case "debit indicator":
                                        useDebitIndicatior = true;
                                        debitIndicatiorValue = row["Value"].ToString();
                                        // ColumnName must be a whole number here. A non-numeric
                                        // value throws out of the whole method and is only logged
                                        // by the outer catch.
                                        debitIndictatorColumnNbr = int.Parse(row["ColumnName"].ToString());
                                        break;
                                }
                                break;
                        }
                        // Also runs for mapping rows and unknown types, which add no column.
                        Logger.Debug("Creating Export Column: " + row["DataItemName"].ToString() + ":" + row["DataType"].ToString());
                    }
                    else if (string.IsNullOrEmpty(row.MappingName) && !tranExport.Columns.Contains(row["DataItemName"].ToString())) 
                    {
                        // Rows without a DataType and without a MappingName become string columns.
                        // The conversion pass has no case for them, so they stay empty.
                        tranExport.Columns.Add(row["DataItemName"].ToString(), typeof(string));
                        Logger.Debug("Creating Export Column: " + row["DataItemName"].ToString() + " as string");
                    }
                }

                // The second scan picks up layout switches by MappingName; a row matching more
                // than one test takes only the first in this chain.
                foreach (TranMappings.ExcelCSVMappingRow fileMap in fileMappings)
                {
                    if (fileMap.Table.Columns.Contains("MappingName") && fileMap.MappingName.Equals("AdditionalRows"))
                    {
                        // Example: DataItemName Memo,Amount,Memo,Amount with ColumnName 5,6,7,8,
                        // DataType string,decimal,string,decimal and Value 2 describes two extra
                        // rows of two fields each.
                        additionalColumns = fileMap.DataItemName.Split(new char[] { ',' });
                        additionalColumnsNos = fileMap.ColumnName.Split(new char[] { ',' });
                        additionalDataTypes = fileMap.DataType.Split(new char[] { ',' });
                        additionalColumnCount = int.Parse(fileMap.Value.ToString());
                        multipleReasons = true;
                    }  
                    else if (fileMap.DataItemName == "PayrollItem")
                    {
                        payrollColumnName = fileMap.DataItemName;
                    }
                    else if (fileMap.Table.Columns.Contains("MappingName") && fileMap.MappingName.Equals("SingleTaxLine"))
                    {
                        hasTax = true;
                        // The tax amount is read from this zero-based column of each source row,
                        // and the tax line is tagged with the item named in Value.
                        taxAmountColumnNbr = int.Parse(fileMap.ColumnName.ToString());
                        taxItemName = fileMap.Value;
                    }
                    else if (fileMap.Table.Columns.Contains("MappingName") && fileMap.MappingName.Equals("SingleShippingLine"))
                    {
                        hasShippingTxn = true;
                        shippingAmountColumnNbr = int.Parse(fileMap.ColumnName.ToString());
                        shippingItemName = fileMap.Value;
                    }
                }

                bool error = false;
                // rowCount also supplies the 1-based row numbers in error messages.
                for (rowCount = 0; rowCount <= dtData.Rows.Count - 1; rowCount++)
                {
                    try
                    {
                        error = false;
                        // Loop though the excel data and then add a new row to the transaction data set accordingly.
                        excelRow = dtData.Rows[rowCount];
                        // The fresh row starts with the table's default values and is added only
                        // after every mapping has been tried.
                        DataRow tranRow = tranExport.NewRow();

                        // Mappings are applied in the table's stored order, which decides the
                        // order in which several string mappings to the same item are joined.
                        foreach (TranMappings.ExcelCSVMappingRow mapping in fileMappings)
                        {
                            // Each mapping has its own try, so one bad cell leaves only that field
                            // unset; the rest of the row is still filled and added.
                            try
                            {
                                switch (mapping["DataType"].ToString().ToLower())
                                {
                                    case "dateconstant":
                                        // An empty Value leaves the field null, and the literal
                                        // NOW, in upper case only, stamps the import time.
                                        // Anything else is parsed with the current culture.
                                        if (!string.IsNullOrEmpty(mapping["Value"].ToString()))
                                        {
                                            if (mapping["Value"].ToString() == "NOW")
                                                tranRow[mapping["DataItemName"].ToString()] = System.DateTime.Now;
                                            else
                                                tranRow[mapping["DataItemName"].ToString()] = System.DateTime.Parse(mapping["Value"].ToString().Trim());
                                        }
                                        break;
                                    case "date":
                                        // Blank cells leave the field null.
                                        if (!string.IsNullOrEmpty(excelRow[int.Parse(mapping["ColumnName"].ToString())].ToString()))
                                        {
                                            // A non-empty Value is an exact format string parsed
                                            // with the invariant culture, e.g. the format
                                            // dd/MM/yyyy for a day-first cell.
                                            if (mapping["Value"].ToString().Length > 0)
                                                tranRow[mapping["DataItemName"].ToString()] = System.DateTime.ParseExact(
                                                    excelRow[int.Parse(mapping["ColumnName"].ToString())].ToString(),
                                                    mapping["Value"].ToString(),
                                                    System.Globalization.CultureInfo.InvariantCulture);
                                            else
                                            {
                                                double dateValue;
                                                // Without a format, a numeric cell is taken as an
                                                // OLE Automation date, whose whole part counts days
                                                // and whose fraction is the time of day, so 0.5 more
                                                // means twelve hours later. Other text is parsed
                                                // with the current culture.
                                                if (double.TryParse(excelRow[int.Parse(mapping["ColumnName"].ToString())].ToString(), out dateValue))
                                                    tranRow[mapping["DataItemName"].ToString()] = System.DateTime.FromOADate(dateValue);
                                                else
                                                    tranRow[mapping["DataItemName"].ToString()] = System.DateTime.Parse(
                                                        excelRow[int.Parse(mapping["ColumnName"].ToString())].ToString());
                                            }
                                        }
                                        break;
                                    case "timespan":
                                        // The cell holds hours as a number, so 1.5 becomes one
                                        // hour and thirty minutes. A blank cell fails to parse and
                                        // is reported.
                                        tranRow[mapping["DataItemName"].ToString()] = System.TimeSpan.FromHours(
                                            double.Parse(excelRow[int.Parse(mapping["ColumnName"].ToString())].ToString()));
                                        durationColumnName = mapping["DataItemName"].ToString();
                                        durationType = "Timespan";
                                        break;
                                    case "duration":
                                        // The cell holds time text such as 01:30:00, read by
                                        // TimeSpan.Parse.
                                        tranRow[mapping["DataItemName"].ToString()] = System.TimeSpan.Parse(
                                            excelRow[int.Parse(mapping["ColumnName"].ToString())].ToString());
                                        durationColumnName = mapping["DataItemName"].ToString();
                                        durationType = "Duration";
                                        break;
                                    case "string":
                                        // ColumnName may list several comma-separated source
                                        // columns to join, or hold -1 for a constant taken from
                                        // Value.
                                        string[] additionalStrings = mapping["ColumnName"].ToString().Split(new char[] { ',' });
                                        if (additionalStrings.Length == 1)
                                        {
                                            if (additionalStrings[0] == "-1")  // this is a constant string, not a column value
                                                tranRow[mapping["DataItemName"].ToString()] = mapping["Value"].ToString().Trim();
                                            else if (!string.IsNullOrEmpty(mapping["ColumnName"].ToString()))
                                            {
                                                // The separator defaults to a colon when the mapping
                                                // table has no Separator column or it is empty. The
                                                // word SPACE, in upper case, means one space.
                                                string separator = mapping.Table.Columns.Contains("Separator") && !string.IsNullOrEmpty(mapping["Separator"].ToString())
                                                    ? mapping["Separator"].ToString()
                                                    : ":";
                                                separator = separator.Equals("SPACE") ? " " : separator;
                                                string strExisting = tranRow[mapping["DataItemName"].ToString()].ToString();
                                                // Appends to a value already set by an earlier
                                                // mapping to the same item, e.g. Acme followed by
                                                // East gives Acme:East.
                                                tranRow[mapping["DataItemName"].ToString()] = strExisting.Length > 0
                                                    ? strExisting + separator + excelRow[int.Parse(mapping["ColumnName"].ToString())].ToString().Trim()
                                                    : excelRow[int.Parse(mapping["ColumnName"].ToString())].ToString().Trim();
                                            }

                                            int strLength = tranRow[mapping["DataItemName"].ToString()].ToString().Length;
                                            // With a MaxLength set, a Value of left keeps the
                                            // first characters and anything else keeps the last
                                            // ones: ABCDEFG with MaxLength 4 gives ABCD or DEFG.
                                            if (!string.IsNullOrEmpty(mapping.MaxLength) && strLength > int.Parse(mapping.MaxLength))
                                            {
                                                int maxLength = int.Parse(mapping.MaxLength);
                                                if (mapping.Value.ToLower() == "left")
                                                    tranRow[mapping["DataItemName"].ToString()] = tranRow[mapping["DataItemName"].ToString()].ToString().Substring(0, maxLength);
                                                else
                                                    tranRow[mapping["DataItemName"].ToString()] = tranRow[mapping["DataItemName"].ToString()].ToString().Substring(strLength - maxLength, maxLength);

                                            }
                                        }
                                        else
                                        {
                                            string multipleStrings = string.Empty;
                                            // For joined columns the keyword is lower-case space;
                                            // each cell is trimmed and followed by the separator.
                                            string separator = mapping["Separator"].ToString().Equals("space") ? " " : mapping["Separator"].ToString();
                                            foreach (string colNbr in additionalStrings)
                                            {
                                                multipleStrings = multipleStrings + excelRow[int.Parse(colNbr)].ToString().Trim() + separator;
                                            }
                                            // Cuts the separator added after the last cell, so
                                            // ColumnName 2,3 with separator - and cells A and B
                                            // goes from A-B- to A-B.
                                            multipleStrings = multipleStrings.Substring(0, multipleStrings.Length - separator.Length);
                                            tranRow[mapping["DataItemName"].ToString()] = multipleStrings;
                                        }
                                        break;
                                    case "regexmatch":
                                        // Keeps only the first match of the Value pattern in the
                                        // trimmed cell, or an empty string when nothing matches.
                                        Regex r = new Regex(mapping["Value"].ToString().Trim());
                                        Match m = r.Match(excelRow[int.Parse(mapping["ColumnName"].ToString())].ToString().Trim());
                                        tranRow[mapping["DataItemName"].ToString()] = m.Success ? m.Value : string.Empty;
                                        break;
                                    case "regexreplace":
                                        // Deletes every match of the Value pattern from the
                                        // untrimmed cell, e.g. the pattern [^0-9] turns A-12 into
                                        // 12.
                                        string strReplaced = Regex.Replace(
                                            excelRow[int.Parse(mapping["ColumnName"].ToString())].ToString(), 
                                            mapping["Value"].ToString().Trim(),
                                            "" );
                                        tranRow[mapping["DataItemName"].ToString()] = strReplaced;
                                        break;
                                    case "constant":
                                    case "stringconstant":
                                        // Constants ignore the source row; an empty Value gives an
                                        // empty string.
                                        tranRow[mapping["DataItemName"].ToString()] = string.IsNullOrEmpty(mapping["Value"].ToString())
                                            ? string.Empty 
                                            : mapping.Value.Trim();
                                        break;
                                    case "booleanconstant":
                                        if (!string.IsNullOrEmpty(mapping["Value"].ToString()))
                                            tranRow[mapping["DataItemName"].ToString()] = bool.Parse(mapping["Value"].ToString());
                                        else
                                            tranRow[mapping["DataItemName"].ToString()] = false;
                                        break;
                                    case "boolean":
                                        if (!string.IsNullOrEmpty(excelRow[int.Parse(mapping["ColumnName"].ToString())].ToString()))
                                        {
                                            string tmpval = excelRow[int.Parse(mapping["ColumnName"].ToString())].ToString().ToLower();
                                            // Case-insensitive: true, t, yes, y and 1 give true;
                                            // any other text, or a blank cell, gives false.
                                            if (tmpval == "true" || tmpval == "t" || tmpval == "yes" || tmpval == "y" || tmpval == "1") // tested true                      
                                                tranRow[mapping["DataItemName"].ToString()] = true;
                                            else
                                                tranRow[mapping["DataItemName"].ToString()] = false;
                                        }
                                        else
                                            tranRow[mapping["DataItemName"].ToString()] = false;
                                        break;
                                    case "decimal":
                                        // Dollar signs and thousands commas are stripped first, so
                                        // $1,234.50 parses as 1234.50. A blank result leaves the
                                        // field null.
                                        string decString = excelRow[int.Parse(mapping["ColumnName"].ToString())].ToString().Replace("$",string.Empty).Replace(",", string.Empty);
                                        if (!string.IsNullOrEmpty(decString))
                                        {
                                            if (mapping["DataItemName"].ToString() == "Amount")
                                            {
                                                // Only the Amount item is signed. Reversal negates
                                                // every amount and takes precedence over the debit
                                                // indicator.
                                                if (reverseAmounts)
                                                {
                                                    tranRow[mapping["DataItemName"].ToString()] = -decimal.Parse(decString);
                                                }
                                                else if (useDebitIndicatior)
                                                {
                                                    // Negated only when the indicator column's text
                                                    // equals the configured value exactly, e.g. a cell
                                                    // DR with value DR gives -1234.50.
                                                    tranRow[mapping["DataItemName"].ToString()] = excelRow[debitIndictatorColumnNbr].ToString() == debitIndicatiorValue
                                                        ? -decimal.Parse(decString)
                                                        : decimal.Parse(decString);
                                                }
                                                else
                                                {
                                                    tranRow[mapping["DataItemName"].ToString()] = decimal.Parse(decString);
                                                }
                                            }
                                            else
                                            {
                                                tranRow[mapping["DataItemName"].ToString()] = decimal.Parse(decString);
                                            }
                                        }
                                        break;
                                    case "decimalconstant":
                                        // An empty Value leaves the field null.
                                        if (!string.IsNullOrEmpty(mapping["Value"].ToString()))
                                        {
                                            tranRow[mapping["DataItemName"].ToString()] = decimal.Parse(mapping["Value"].ToString());
                                        }
                                        break;
                                    // Mapping rows, unknown types and rows without a DataType fall
                                    // through here and set nothing.
                                    default:
                                        break;
                                }
                            }
                            catch (Exception ex)
                            {
                                string mappingError = string.Empty;
                                int errorColumnNbr = -1;
                                // ColumnName may be blank or -1 for constants, so reading the
                                // offending cell is tried separately. Any failure there keeps -1,
                                // which is shown as column 0.
                                try
                                {
                                    errorColumnNbr = int.Parse(mapping["ColumnName"].ToString());
                                    mappingError = excelRow[errorColumnNbr].ToString();
                                }
                                catch (Exception exc) { }
                                HasErrors = true;
                                // Row and column numbers are reported 1-based, so source row index
                                // 0 and column index 4 appear as Row 1 and Column Nbr 5.
                                ErrorMessage += string.Format("Error reading data and the file mapping-(Row:{0})-(QB Item:{1})-(DataType:{2})-(Column Nbr:{3})-(File Value:{4})\n\n", rowCount+1, mapping.ColumnHeading, mapping.DataType, errorColumnNbr + 1, mappingError);
                                Logger.Error(string.Format("Error reading data and the file mapping-(Row:{0})-(QB Item:{1})-(DataType:{2})-(Column Nbr:{3})-(File Value:{4})\n\n", rowCount+1, mapping.ColumnHeading, mapping.DataType, errorColumnNbr + 1, mappingError), ex);
                            }
                        }
                        if (!error)
                        {
                            // The main row is added before its extra, tax and shipping rows, so
                            // those follow it in the table.
                            tranExport.Rows.Add(tranRow);

                            if (multipleReasons && additionalColumnsNos != null)
                            {
                                // Fields per extra row are the total column entries divided by the
                                // row count; in the example, 4 / 2 gives 2, so extra row x takes
                                // entries 2x and 2x+1. A count of 0 makes this division throw, and
                                // the row catch below records it after the main row has already
                                // been added.
                                int additionRows = additionalColumnsNos.Length / additionalColumnCount;
                                for (int x = 0; x < additionalColumnCount; x++)
                                {
                                    DataRow tranRow1 = tranExport.NewRow();
                                    // Extra rows copy only TxnID from the main row; every other
                                    // field comes from their own entries.
                                    if (tranExport.Columns.Contains("TxnID"))
                                        tranRow1["TxnID"] = tranRow["TxnID"];
                                    for (int y = 0; y < additionRows; y++)
                                    {
                                        string colNo = additionalColumnsNos[additionRows * x + y];
                                        string itemName = additionalColumns[additionRows * x + y];
                                        switch (additionalDataTypes[additionRows * x + y].ToLower())
                                        {
                                            // Extra-row dates are parsed with the current culture
                                            // only, with no exact-format or OLE date path.
                                            case "date":
                                                if (!string.IsNullOrEmpty(excelRow[int.Parse(colNo)].ToString()))
                                                {
                                                    tranRow1[itemName] = System.DateTime.Parse(excelRow[int.Parse(colNo)].ToString());
                                                }
                                                break;
                                            case "timespan":
                                                tranRow1[itemName] = System.TimeSpan.FromHours(double.Parse(excelRow[int.Parse(colNo)].ToString()));
                                                break;
                                            case "duration":
                                                tranRow1[itemName] = System.TimeSpan.Parse(excelRow[int.Parse(colNo)].ToString());
                                                break;
                                            case "string":
                                                tranRow1[itemName] = excelRow[int.Parse(colNo)].ToString();
                                                break;
                                            case "constant":  // the column contains the value, could come from a select list on the form.
                                            case "stringconstant":
                                                // For constants, the ColumnName list entry is itself
                                                // the value.
                                                tranRow1[itemName] = colNo;
                                                break;
                                            case "booleanconstant":
                                                if (!string.IsNullOrEmpty(colNo))
                                                    tranRow1[itemName] = bool.Parse(colNo);
                                                else
                                                    tranRow1[itemName] = false;
                                                break;
                                            case "boolean":
                                                if (!string.IsNullOrEmpty(excelRow[int.Parse(colNo)].ToString()))
                                                    tranRow1[itemName] = bool.Parse(excelRow[int.Parse(colNo)].ToString());
                                                else
                                                    tranRow1[itemName] = false;
                                                break;
                                            case "decimal":
                                                string valString = excelRow[int.Parse(colNo)].ToString().Replace("$", string.Empty).Replace(",", string.Empty);
                                                if (!string.IsNullOrEmpty(valString))
                                                {
                                                    // Reversal applies to an extra-row Amount; the debit
                                                    // indicator does not.
                                                    tranRow1[itemName] = reverseAmounts && itemName == "Amount"
                                                        ? -decimal.Parse(valString)
                                                        : decimal.Parse(valString);
                                                }
                                                break;
                                        }
                                    }
                                    tranExport.Rows.Add(tranRow1);
                                }
                            }
                            if (hasTax)
                            {
                                // Each transaction ID is recorded once its tax line is added, so
                                // only the first source row of a transaction gets a tax line.
                                if (!taxTxnIDs.Contains(tranRow["TxnID"].ToString()))
                                {
                                    taxTxnIDs.Add(tranRow["TxnID"].ToString());
                                    DataRow tranRow1 = tranExport.NewRow();
                                    // Tax and shipping lines need TxnID, ItemRef.FullName and
                                    // Amount columns in the table; a missing one throws into the
                                    // row catch.
                                    tranRow1["TxnID"] = tranRow["TxnID"];
                                    tranRow1["ItemRef.FullName"] = taxItemName;
                                    // A blank tax cell gives a line with no Amount.
                                    var taxValue = excelRow[taxAmountColumnNbr].ToString().Replace("$", string.Empty).Replace(",", string.Empty);
                                    if (!string.IsNullOrEmpty(taxValue))
                                    {
                                        tranRow1["Amount"] = decimal.Parse(taxValue);
                                    }
                                    tranExport.Rows.Add(tranRow1);
                                }
                            }
                            if (hasShippingTxn)
                            {
                                // Follows the same once-per-TxnID rule as the tax line, with its
                                // own ID list. A null TxnID reads as an empty string, so all such
                                // rows share one entry.
                                if (!shippingTxnIDs.Contains(tranRow["TxnID"].ToString()))
                                {
                                    shippingTxnIDs.Add(tranRow["TxnID"].ToString());
                                    DataRow tranRow1 = tranExport.NewRow();
                                    tranRow1["TxnID"] = tranRow["TxnID"];
                                    tranRow1["ItemRef.FullName"] = shippingItemName;
                                    var shipValue = excelRow[shippingAmountColumnNbr].ToString().Replace("$", string.Empty).Replace(",", string.Empty);
                                    if (!string.IsNullOrEmpty(shipValue))
                                    {
                                        tranRow1["Amount"] = decimal.Parse(shipValue);
                                    }
                                    tranExport.Rows.Add(tranRow1);
                                }
                            }
                    }
                    }
                    catch (Exception ex)
                    {
                        // A failure outside the per-field handlers, such as in the extra rows,
                        // skips the rest of this source row and moves on to the next.
                        HasErrors = true;
                        ErrorMessage += string.Format("Error parsing transaction-(Row:{0})\n\n", rowCount + 1);
                        Logger.Error("Error parsing transaction", ex);
                    }
                }
                // Marks every added row as unchanged before handing the table back.
                tranExport.AcceptChanges();
                // tranExport is already the caller's table, so this hands back the same reference.
                transactions = tranExport;
            }
            catch (System.Exception ex)
            {
                // A failure in the column or switch passes ends the import here and is only
                // logged, without setting HasErrors.
                Logger.Error("Error reading excel file.", ex);
            }
        }

        /// <summary>
        /// Static and shared by all readers; they accumulate over one import and are cleared only
        /// by ReadDataFile.
        /// </summary>
        public static bool HasErrors = false;
        public static string ErrorMessage = string.Empty;

        /// <summary>
        /// Clears the shared error state, then picks the reader by extension, in any case: .xls and
        /// .xlsx by workbook, .csv as comma-separated and .etx as tab-separated. Any other
        /// extension does nothing and leaves transactions unchanged.
        /// </summary>
        public static void ReadDataFile(string iFileName, ref DataTable transactions, TranMappings.ExcelCSVMappingDataTable fileMappings)
        {
            TelleRex.FileReaderBase.HasErrors = false;
            TelleRex.FileReaderBase.ErrorMessage = string.Empty;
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
    }
}

/*
 * Turns XML query responses for deposits, purchases, bill payments and journal entries into rows
 * of the caller's DataTables, and builds XML Line fragments for expenses going the other way. Each
 * of the four parsers loads the response into an untyped DataSet with ReadXml, so nested elements
 * become child tables joined by relations named Parent_Child, which the code then walks with
 * GetChildRows. A response holding a Fault table is logged and adds nothing; otherwise rows are
 * added and the target table's AcceptChanges is called once after the loop. The display-name
 * helpers indent colon-separated hierarchical names, and the builders escape names and memos
 * before concatenating them.
 */
namespace QuickBooksOnline
{
    using System;
    using System.Data;
    using System.IO;
    using System.Linq;
    using System.Security;
    using System.Security.Principal;
    using System.Text;
    using System.Windows.Forms;
    using System.Xml;
    using VelvoTix.CommonClasses;
    using VelvoTix.DataConnection;
    using log4net;
    using AcctingBaseClass;
    using DevDefined.OAuth.Consumer;

    public partial class QBOProvider : AcctSoftBaseClass
    {
        /// <summary>
        /// Maps each Deposit element into a new row of table, using depositRowMapper for flat
        /// columns and the Deposit_* relations for nested references such as the bank account,
        /// payee, account and class.
        /// </summary>
        private void ParseDepositResponse(string xmlResponse, DataTable table)
        {
            Logger.log.Debug("Enter Parse Response");
            // Control characters are dropped before parsing; char.IsControl also matches tab, CR
            // and LF, so line breaks inside text values are removed as well.
            string cleanXml = new string(xmlResponse.Where(c => !char.IsControl(c)).ToArray());
            XmlTextReader xtr = new XmlTextReader(new StringReader(cleanXml));
            // With no resolver, external entities and DTD references in the response are not
            // fetched.
            xtr.XmlResolver = null;
            DataSet res = new DataSet();
            // ReadXml infers the schema here, so the table, column and relation names used below
            // exist only if matching elements occur in this response. A malformed document throws
            // from this call, outside the try block, so the exception reaches the caller.
            res.ReadXml(xtr);

            try
            {
                // A Fault element in the response produces a Fault table; in that case nothing is
                // added to table.
                if (!res.Tables.Contains("Fault"))
                {

                    // If the response has no Deposit elements the lookup yields null, and the
                    // resulting exception lands in the outer catch, so nothing is added.
                    foreach (DataRow row in res.Tables["Deposit"].Rows)
                    {
                        // The row dump is built only when debug logging is on, so the join is
                        // skipped for every row otherwise.
                        if (Logger.log.IsDebugEnabled)
                        {
                            System.Text.StringBuilder items = new System.Text.StringBuilder();
                            items.AppendLine(string.Join(",", row.ItemArray));
                            Logger.log.Debug(string.Format("Parsing Deposit Row {0}", items.ToString()));
                        }
                        try
                        {
                            DataRow dr = table.NewRow();
                            // depositRowMapper is a two-column array of target and source column
                            // names, so Length / 2 is its row count: a 5x2 mapper has Length 10
                            // and gives i = 0..4. Source columns absent from this response are
                            // skipped.
                            for (int i = 0; i < depositRowMapper.Length / 2; i++)
                            {
                                if (res.Tables["Deposit"].Columns.Contains(depositRowMapper[i, 1].ToString()))
                                {
                                    dr[depositRowMapper[i, 0]] = row[depositRowMapper[i, 1]];
                                }
                            }
                            // TotalAmt is required: a missing column or non-numeric text throws
                            // and this deposit is dropped by the inner catch.
                            dr["amount"] = decimal.Parse(row["TotalAmt"].ToString());
                            // Relations returns null when no DepositToAccountRef element occurred
                            // anywhere in the response; GetChildRows then throws and the row is
                            // dropped by the inner catch.
                            if (row.GetChildRows(res.Relations["Deposit_DepositToAccountRef"]).Length != 0)
                                dr["BankAcct"] = row.GetChildRows(res.Relations["Deposit_DepositToAccountRef"])[0]["Name"];

                            dr["TranType"] = "Deposit";
                            // Only a single-line deposit takes Payee, Account and TranClass from
                            // its line detail; with two or more lines Account becomes the marker
                            // -Split-, and with no lines these columns keep what NewRow gave them.
                            if (row.GetChildRows(res.Relations["Deposit_Line"]).Length == 1)
                            {
                                // The [0] on Line_DepositLineDetail expects the single line to
                                // carry a detail element; without one the index throws and the
                                // deposit is skipped.
                                if (row.GetChildRows("Deposit_Line")[0].GetChildRows("Line_DepositLineDetail")[0].GetChildRows("DepositLineDetail_Entity").Length != 0)
                                    dr["Payee"] = row.GetChildRows("Deposit_Line")[0].GetChildRows("Line_DepositLineDetail")[0].GetChildRows("DepositLineDetail_Entity")[0]["Name"];
                                if (row.GetChildRows("Deposit_Line")[0].GetChildRows("Line_DepositLineDetail")[0].GetChildRows("DepositLineDetail_AccountRef").Length != 0)
                                    dr["Account"] = row.GetChildRows("Deposit_Line")[0].GetChildRows("Line_DepositLineDetail")[0].GetChildRows("DepositLineDetail_AccountRef")[0]["Name"];
                                if (row.GetChildRows("Deposit_Line")[0].GetChildRows("Line_DepositLineDetail")[0].GetChildRows("DepositLineDetail_ClassRef").Length != 0)
                                    dr["TranClass"] = row.GetChildRows("Deposit_Line")[0].GetChildRows("Line_DepositLineDetail")[0].GetChildRows("DepositLineDetail_ClassRef")[0]["Name"];
                            }
                            else if (row.GetChildRows(res.Relations["Deposit_Line"]).Length > 1)
                            {
                                dr["Account"] = "-Split-";

                            }
                            // Entries in TranItems end with a | separator, so the last character
                            // is trimmed; this method appends nothing itself, so this only matters
                            // if the mapper filled the column.
                            if (dr["TranItems"].ToString().Length > 1)
                            {
                                dr["TranItems"] = dr["TranItems"].ToString().Substring(0, dr["TranItems"].ToString().Length - 1);
                            }
                            table.Rows.Add(dr);

                        }
                        catch (Exception ex)
                        {
                            System.Text.StringBuilder items = new System.Text.StringBuilder();
                            items.AppendLine(string.Join(",", row.ItemArray));
                            Logger.log.Error(string.Format("Error parsing Purchase Row {0}", items.ToString()), ex);
                        }


                    }
                    // Marks every added row Unchanged, so table.GetChanges will no longer report
                    // them as Added.
                    table.AcceptChanges();
                }
                else
                {
                    Logger.log.Error("Fault found returned by QBO");
                }
            }
            catch (Exception ex)
            {
                Logger.log.Error("Error parsing result.", ex);
            }
        }

        /// <summary>
        /// Purchase-style parser: tableName picks the element table and rowMapper pairs target and
        /// source columns as in the deposit parser. The relation names stay fixed to the Purchase_
        /// prefix whatever tableName is, so the reference lookups find rows only when the element
        /// table is called Purchase.
        /// </summary>
        private static void ParsePurhcaseResponse(string xmlResponse, string tableName, DataTable table, string[,] rowMapper)
        {
            Logger.log.Debug("Enter Parse Response");
            string cleanXml = new string(xmlResponse.Where(c => !char.IsControl(c)).ToArray());
            XmlTextReader xtr = new XmlTextReader(new StringReader(cleanXml));
            xtr.XmlResolver = null;
            DataSet res = new DataSet();
            res.ReadXml(xtr);
            
            try
            {
                if (!res.Tables.Contains("Fault"))
                {

                    foreach (DataRow row in res.Tables[tableName].Rows)
                    {
                        if (Logger.log.IsDebugEnabled)
                        {
                            System.Text.StringBuilder items = new System.Text.StringBuilder();
                            items.AppendLine(string.Join(",", row.ItemArray));
                            Logger.log.Debug(string.Format("Parsing Purchase Row {0}", items.ToString()));
                        }
                        try
                        {
                            DataRow dr = table.NewRow();
                            for (int i = 0; i < rowMapper.Length / 2; i++)
                            {
                                if (res.Tables[tableName].Columns.Contains(rowMapper[i, 1]))
                                {
                                    dr[rowMapper[i, 0]] = row[rowMapper[i, 1]];
                                }
                            }
                            // RefNo becomes an empty string when neither the mapper nor the source
                            // supplied a value.
                            if (dr["RefNo"] == null || dr["RefNo"] == DBNull.Value)
                                dr["RefNo"] = "";
                            if (row.GetChildRows(res.Relations["Purchase_EntityRef"]).Length != 0)
                                dr["Payee"] = row.GetChildRows(res.Relations["Purchase_EntityRef"])[0]["Name"];
                            if (row.GetChildRows(res.Relations["Purchase_DepartmentRef"]).Length != 0)
                                dr["Location"] = row.GetChildRows(res.Relations["Purchase_DepartmentRef"])[0]["Name"];
                            if (row.GetChildRows(res.Relations["Purchase_ClassRef"]).Length != 0)
                                dr["TranClass"] = row.GetChildRows(res.Relations["Purchase_ClassRef"])[0]["Name"];

                            if (row.GetChildRows(res.Relations["Purchase_AccountRef"]).Length != 0)
                                dr["BankAcct"] = row.GetChildRows(res.Relations["Purchase_AccountRef"])[0]["Name"];

                            // With more than one line, Account shows -Split- and each line is
                            // appended to TranItems as ~-separated key:value fields ending in |.
                            // Two lines of 10.00 and 5.50 on date D give
                            // Date:D~ExpenseMemo:a~Amount:10.00|Date:D~ExpenseMemo:b~Amount:5.50|
                            // before the last | is trimmed.
                            if (row.GetChildRows(res.Relations["Purchase_Line"]).Length > 1)
                            {
                                dr["Account"] = "-Split-";
                                for (int i = 0; i < row.GetChildRows(res.Relations["Purchase_Line"]).Length; i++)
                                {
                                    // Description is optional, so the column exists only if some
                                    // line in the response had one; a line without it where the
                                    // column exists reads DBNull, whose text is empty.
                                    string itemMemo = row.GetChildRows("Purchase_Line")[i].Table.Columns.Contains("Description") ? row.GetChildRows("Purchase_Line")[i]["Description"].ToString() : "";
                                    // += on a DataRow column concatenates onto the object it
                                    // holds, and DBNull converts to an empty string, so the first
                                    // append starts a fresh string.
                                    dr["TranItems"] += "Date:" + dr["TranDate"].ToString() + "~" + "ExpenseMemo:" + itemMemo + "~" + "Amount:" + row.GetChildRows("Purchase_Line")[i]["Amount"].ToString() + "|";
                                }

                            }
                            else if (row.GetChildRows(res.Relations["Purchase_Line"]).Length != 0)
                            {
                                // Only a single line reaches this loop, since more than one line
                                // is handled above. Its DetailType decides the fields:
                                // account-based lines fill Account, item-based lines fill ItemRef,
                                // and both may set TranClass, CustomerJob and Billable; any other
                                // DetailType adds nothing.
                                for (int i = 0; i < row.GetChildRows(res.Relations["Purchase_Line"]).Length; i++)
                                {

                                    if (row.GetChildRows("Purchase_Line")[i]["DetailType"].ToString().Equals("AccountBasedExpenseLineDetail"))
                                    {
                                        // AccountRef is required here; without it the [0] throws
                                        // and the purchase is skipped by the catch below.
                                        dr["Account"] = row.GetChildRows("Purchase_Line")[i].GetChildRows("Line_AccountBasedExpenseLineDetail")[0].GetChildRows("AccountBasedExpenseLineDetail_AccountRef")[0]["Name"];
                                        if (row.GetChildRows("Purchase_Line")[i].GetChildRows("Line_AccountBasedExpenseLineDetail")[0].GetChildRows("AccountBasedExpenseLineDetail_ClassRef").Length != 0)
                                            dr["TranClass"] = row.GetChildRows("Purchase_Line")[i].GetChildRows("Line_AccountBasedExpenseLineDetail")[0].GetChildRows("AccountBasedExpenseLineDetail_ClassRef")[0]["Name"];
                                        if (row.GetChildRows("Purchase_Line")[i].GetChildRows("Line_AccountBasedExpenseLineDetail")[0].GetChildRows("AccountBasedExpenseLineDetail_CustomerRef").Length != 0)
                                            dr["CustomerJob"] = row.GetChildRows("Purchase_Line")[i].GetChildRows("Line_AccountBasedExpenseLineDetail")[0].GetChildRows("AccountBasedExpenseLineDetail_CustomerRef")[0]["Name"];
                                        // Billable is only ever set to true; any other status
                                        // leaves the column as NewRow made it.
                                        if (row.GetChildRows("Purchase_Line")[i].GetChildRows("Line_AccountBasedExpenseLineDetail")[0]["BillableStatus"].ToString() == "Billable")
                                            dr["Billable"] = true;
                                        string itemMemo = string.Empty;
                                        if (row.GetChildRows("Purchase_Line")[i].Table.Columns.Contains("Description"))
                                            itemMemo = row.GetChildRows("Purchase_Line")[i]["Description"].ToString();
                                        // The amount written is the row's Amount column copied by
                                        // the mapper, not the line's own amount, and it is read
                                        // before the Credit sign flip below, so it keeps its
                                        // unflipped sign.
                                        dr["TranItems"] += "LineType:" + "Account" + "~" + "Date:" + dr["TranDate"].ToString() + "~" + "Memo:" + itemMemo + "~Amount:" + dr["Amount"] + "|";
                                    }
                                    else if (row.GetChildRows("Purchase_Line")[i]["DetailType"].ToString().Equals("ItemBasedExpenseLineDetail"))
                                    {
                                        // ItemRef is required for item-based lines, just as
                                        // AccountRef is for account-based ones.
                                        dr["ItemRef"] = row.GetChildRows("Purchase_Line")[i].GetChildRows("Line_ItemBasedExpenseLineDetail")[0].GetChildRows("ItemBasedExpenseLineDetail_ItemRef")[0]["Name"];
                                        if (row.GetChildRows("Purchase_Line")[i].GetChildRows("Line_ItemBasedExpenseLineDetail")[0].GetChildRows("ItemBasedExpenseLineDetail_ClassRef").Length != 0)
                                            dr["TranClass"] = row.GetChildRows("Purchase_Line")[i].GetChildRows("Line_ItemBasedExpenseLineDetail")[0].GetChildRows("ItemBasedExpenseLineDetail_ClassRef")[0]["Name"];
                                        if (row.GetChildRows("Purchase_Line")[i].GetChildRows("Line_ItemBasedExpenseLineDetail")[0].GetChildRows("ItemBasedExpenseLineDetail_CustomerRef").Length != 0)
                                            dr["CustomerJob"] = row.GetChildRows("Purchase_Line")[i].GetChildRows("Line_ItemBasedExpenseLineDetail")[0].GetChildRows("ItemBasedExpenseLineDetail_CustomerRef")[0]["Name"];
                                        if (row.GetChildRows("Purchase_Line")[i].GetChildRows("Line_ItemBasedExpenseLineDetail")[0]["BillableStatus"].ToString() == "Billable")
                                            dr["Billable"] = true;
                                        string quantity = string.Empty;
                                        // When a Quantity child exists, the entry gets ~Quantity:1
                                        // placed between the Date and Memo fields.
                                        if (row.GetChildRows("Purchase_Line")[i].GetChildRows("Line_ItemBasedExpenseLineDetail")[0].GetChildRows("ItemBasedExpenseLineDetail_Quantity").Length !=0)
                                            quantity = string.Format("~Quantity:{0}","1");
                                        string itemMemo = string.Empty;
                                        if (row.GetChildRows("Purchase_Line")[i].Table.Columns.Contains("Description"))
                                            itemMemo = row.GetChildRows("Purchase_Line")[i]["Description"].ToString();
                                        dr["TranItems"] += "LineType:" + "Item" + "~" + "Date:" + dr["TranDate"].ToString() + quantity + "~" + "Memo:" + itemMemo + "~Amount:" + dr["Amount"] +"|";
                                    }
                                }
                            }
                            // Purchases are stored negative unless Credit is true: Amount 25.00
                            // with Credit false becomes -25.00, while Credit true keeps 25.00.
                            // When no element carried Credit the column is missing and the amount
                            // keeps the mapper's sign.
                            if (res.Tables[tableName].Columns.Contains("Credit"))
                            {
                                if (!row["Credit"].ToString().ToLower().Equals("true"))
                                    dr["Amount"] = -decimal.Parse(dr["Amount"].ToString());
                            }
                            // Drops the final | so entries are separated rather than terminated,
                            // e.g. A|B| becomes A|B; the > 1 test leaves a single character alone.
                            if (dr["TranItems"].ToString().Length > 1)
                            {
                                dr["TranItems"] = dr["TranItems"].ToString().Substring(0, dr["TranItems"].ToString().Length - 1);
                            }
                            table.Rows.Add(dr);

                        }
                        catch (Exception ex)
                        {
                            System.Text.StringBuilder items = new System.Text.StringBuilder();
                            items.AppendLine(string.Join(",", row.ItemArray));
                            Logger.log.Error(string.Format("Error parsing Purchase Row {0}", items.ToString()), ex);
                        }


                    }
                    table.AcceptChanges();
                }
                else
                {
                    Logger.log.Error("Fault found returned by QBO");
                }
            }
            catch (Exception ex)
            {
                Logger.log.Error("Error parsing result.", ex);
            }
        }

        /// <summary>
        /// Builds one Bill Payment row per element with payee, paying account, negated total,
        /// reference number and memo. When GetBillPaymentDetails is set, every linked bill or
        /// vendor credit is fetched through GetBills or GetVendorCredits and listed in TranItems.
        /// This parser reads xmlResponse as is, without stripping control characters, and uses no
        /// column mapper.
        /// </summary>
        private void ParseBillPaymentResponse(string xmlResponse, string tableName, DataTable table)
        {
            Logger.log.Debug("Enter Parse Response");
            XmlTextReader xtr = new XmlTextReader(new StringReader(xmlResponse));
            xtr.XmlResolver = null;
            DataSet res = new DataSet();
            res.ReadXml(xtr);
            res.AcceptChanges();

            try
            {
                if (!res.Tables.Contains("Fault"))
                {

                    foreach (DataRow row in res.Tables[tableName].Rows)
                    {
                        try
                        {
                            if (Logger.log.IsDebugEnabled)
                            {
                                System.Text.StringBuilder items = new System.Text.StringBuilder();
                                items.AppendLine(string.Join(",", row.ItemArray));
                                Logger.log.Debug(string.Format("Parsing Bill Payment Row {0}", items.ToString()));
                            }
                            DataRow dr = table.NewRow();
                            if (row.GetChildRows(res.Relations["BillPayment_VendorRef"]).Length != 0)
                                dr["Payee"] = row.GetChildRows(res.Relations["BillPayment_VendorRef"])[0]["Name"];

                            // A payment is made by check or by credit card; check wins if both
                            // children exist. The account sits one level deeper, so its relation
                            // is reached through the payment table's ChildRelations rather than
                            // through BillPayment.
                            if (row.GetChildRows(res.Relations["BillPayment_CheckPayment"]).Length != 0)
                            {
                                dr["BankAcct"] = row.GetChildRows(res.Relations["BillPayment_CheckPayment"])[0].GetChildRows(res.Relations["BillPayment_CheckPayment"].ChildTable.ChildRelations["CheckPayment_BankAccountRef"])[0]["Name"];
                            }
                            else if (row.GetChildRows(res.Relations["BillPayment_CreditCardPayment"]).Length != 0)
                            {
                                dr["BankAcct"] = row.GetChildRows(res.Relations["BillPayment_CreditCardPayment"])[0].GetChildRows(res.Relations["BillPayment_CreditCardPayment"].ChildTable.ChildRelations["CreditCardPayment_CCAccountRef"])[0]["Name"];

                            }
                            // TxnDate and TotalAmt are required; unparsable text throws and the
                            // payment is skipped by the inner catch.
                            dr["TranDate"] = DateTime.Parse(row["TxnDate"].ToString());
                            // Bill payments are money going out, so the total is stored negated:
                            // TotalAmt 120.00 becomes -120.00.
                            dr["Amount"] = -decimal.Parse(row["TotalAmt"].ToString());

                            if (row.Table.Columns.Contains("DocNumber"))
                                dr["RefNo"] = row["DocNumber"].ToString();
                            // Memo is set to empty when no element carried PrivateNote, so the
                            // column never stays DBNull from this path.
                            if (row.Table.Columns.Contains("PrivateNote"))
                                dr["Memo"] = row["PrivateNote"].ToString();
                            else
                                dr["Memo"] = string.Empty;

                            // Each BillPayment line links one transaction; its TxnId fills the
                            // single txnid filter, and the matching bill or vendor credit is
                            // fetched separately for every line.
                            if (GetBillPaymentDetails)
                            {
                                CommonTables.BillsDataTable billTable = new CommonTables.BillsDataTable();
                                string[] filterNames = new string[] { "txnid" };
                                string[] val = new string[1];
                                decimal billAmount = 0.0M;
                                for (int i = 0; i < row.GetChildRows(res.Relations["BillPayment_Line"]).Length; i++)
                                {
                                    // Reset per line so a line whose TxnType is neither Bill nor
                                    // VendorCredit adds nothing: billTable still holds the
                                    // previous line's result, but with billAmount 0 neither branch
                                    // below appends.
                                    billAmount = 0.0M;
                                    string txnId = string.Empty;
                                    txnId = row.GetChildRows("BillPayment_Line")[i].GetChildRows("Line_LinkedTxn")[0]["TxnId"].ToString();
                                    string txnType = row.GetChildRows("BillPayment_Line")[i].GetChildRows("Line_LinkedTxn")[0]["TxnType"].ToString();
                                    val[0] = txnId;
                                    if (txnType.Equals("Bill"))
                                    {
                                        billTable = GetBills(filterNames, val);
                                        // Bill amounts stay positive and vendor-credit amounts are
                                        // negated, so the sign alone tells the two apart below.
                                        billAmount = decimal.Parse(row.GetChildRows("BillPayment_Line")[i]["Amount"].ToString());
                                    }
                                    else if (txnType.Equals("VendorCredit"))
                                    {
                                        billTable = GetVendorCredits(filterNames, val);
                                        billAmount = -decimal.Parse(row.GetChildRows("BillPayment_Line")[i]["Amount"].ToString());
                                    }
                                    // The entry label follows the sign: a negative amount is
                                    // written as VendorCredit, a positive one as BillPayment, and
                                    // zero adds nothing. A credit line of 30.00 yields
                                    // Amount:-30.00 beside the fetched record's full TotalAmount.
                                    foreach (CommonTables.BillsRow bill in billTable)
                                    {
                                        if (billAmount < 0.00M)
                                            dr["TranItems"] += "Date:" + bill.DateAdd + "~" + "InvoiceNbr:" + bill.RefNo + "~" + "Type:VendorCredit" + "~" + "Memo:" + bill.Memo + "~" + "TotalAmount:" + bill.Amount + "~" + "Amount:" + billAmount + "|";
                                        else if (billAmount > 0.00M)
                                            dr["TranItems"] += "Date:" + bill.DateAdd + "~" + "InvoiceNbr:" + bill.RefNo + "~" + "Type:BillPayment" + "~" + "Memo:" + bill.Memo + "~" + "TotalAmount:" + bill.Amount + "~" + "Amount:" + billAmount + "|";

                                    }


                                }
                            }
                            // Uses > 0 rather than the > 1 of the other parsers, so even a
                            // single-character value is trimmed to empty.
                            if (dr["TranItems"].ToString().Length > 0)
                                dr["TranItems"] = dr["TranItems"].ToString().Substring(0, dr["TranItems"].ToString().Length - 1);
                            dr["TranType"] = "Bill Payment";
                            table.Rows.Add(dr);

                        }
                        catch (Exception ex)
                        {
                            System.Text.StringBuilder items = new System.Text.StringBuilder();
                            items.AppendLine(string.Join(",", row.ItemArray));
                            Logger.log.Error(string.Format("Error Parsing Bill Payment Row {0}", items.ToString()), ex);
                        }


                    }
                    table.AcceptChanges();
                }
                else
                {
                    Logger.log.Error("Fault found returned by QBO");
                }
            }
            catch (Exception ex)
            {
                Logger.log.Error("Error parsing result.", ex);
            }
        }

        /// <summary>
        /// Adds one JournalEntry row per entry and one JournalLine row per line to lines, linked
        /// through JournalEntryID. TotalAmount sums only credit-side amounts: credits of 100 and 50
        /// against a debit of 150 give 150. There is no per-entry catch, so an error outside a line
        /// ends the loop in the outer catch, leaving earlier rows added to table but without the
        /// final AcceptChanges.
        /// </summary>
        private static void ParseJournalEntryResponse(string xmlResponse, CommonTables.JournalEntryDataTable table, CommonTables.JournalLineDataTable lines)
        {
            Logger.log.Debug("Enter Parse Journal Response");

            XmlTextReader xtr = new XmlTextReader(new StringReader(xmlResponse));
            xtr.XmlResolver = null;
            DataSet res = new DataSet();
            res.ReadXml(xtr);
            string tableName = "JournalEntry";
            try
            {
                if (!res.Tables.Contains("Fault"))
                {
                    foreach (DataRow row in res.Tables[tableName].Rows)
                    {
                        CommonTables.JournalEntryRow journalRow = table.NewJournalEntryRow();
                        // ID, TxnDate and Adjustment are required; a missing column or unparsable
                        // text throws to the outer catch and stops all remaining entries.
                        journalRow.ID = int.Parse(row["ID"].ToString());
                        if (row.Table.Columns.Contains("DocNumber"))
                            journalRow.RefNumber = row["DocNumber"].ToString();
                        journalRow.TxnDate = DateTime.Parse(row["TxnDate"].ToString());
                        journalRow.IsAdjustment = bool.Parse(row["Adjustment"].ToString());
                        double totalAmount = 0;
                        foreach (DataRow jRow in row.GetChildRows(res.Relations["JournalEntry_Line"]))
                        {
                            CommonTables.JournalLineRow jourLineRow = lines.NewJournalLineRow();
                            try
                            {
                                // A line without a detail element or AccountRef throws here; the
                                // error is logged and the line is still added below, with only the
                                // fields set before the failure.
                                DataRow jDetail = jRow.GetChildRows("Line_JournalEntryLineDetail")[0];
                                if (jDetail["PostingType"].ToString().Equals("Credit"))
                                {
                                    if (!string.IsNullOrEmpty(jRow["Amount"].ToString()))
                                    {
                                        // Credit amounts are summed as double for the entry total
                                        // but stored on the line as decimal.
                                        totalAmount += double.Parse(jRow["Amount"].ToString());
                                        jourLineRow.CreditAmount = decimal.Parse(jRow["Amount"].ToString());
                                    }
                                }
                                else
                                {
                                    if (!string.IsNullOrEmpty(jRow["Amount"].ToString()))
                                    {
                                        jourLineRow.DebitAmount = decimal.Parse(jRow["Amount"].ToString());
                                    }
                                }
                                // Assigned after the amounts, so a line that fails while reading
                                // its amount is added without its entry ID.
                                jourLineRow.JournalEntryID = journalRow.ID;
                                jourLineRow.AccountRef = jDetail.GetChildRows("JournalEntryLineDetail_AccountRef")[0]["Name"].ToString();
                                if (jDetail.GetChildRows("JournalEntryLineDetail_EntityRef").Length != 0)
                                    jourLineRow.EntityRef = jDetail.GetChildRows("JournalEntryLineDetail_EntityRef")[0]["Name"].ToString();
                                if (jDetail.GetChildRows("JournalEntryLineDetail_ClassRef").Length != 0)
                                    jourLineRow.ClassRef = jDetail.GetChildRows("JournalEntryLineDetail_ClassRef")[0]["Name"].ToString();
                                }
                            catch (Exception ex)
                            {
                                Logger.log.Error("Error parsing journal line.  More than likely it just has memo", ex);
                            }
                            // Added even after a caught error, so lines keeps one row per source
                            // line.
                            lines.AddJournalLineRow(jourLineRow);
                        }
                        journalRow.TotalAmount = totalAmount;
                        table.Rows.Add(journalRow);
                    }
                    table.AcceptChanges();
                }
                else
                {
                    Logger.log.Error("Fault found returned by QBO");
                }
            }
            catch (Exception ex)
            {
                Logger.log.Error("Error parsing result.", ex);
            }

        }

        /// <summary>
        /// Reads the totalCount attribute of QueryResponse; a Fault response returns 0, and a
        /// response lacking QueryResponse or totalCount throws to the caller.
        /// </summary>
        protected static int GetReturnCount(string xmlResponse)
        {
            int results = 0;
            XmlTextReader xtr = new XmlTextReader(new StringReader(xmlResponse));
            xtr.XmlResolver = null;
            DataSet res = new DataSet();
            res.ReadXml(xtr);

            if (!res.Tables.Contains("Fault"))
            {
                results = int.Parse(res.Tables["QueryResponse"].Rows[0]["totalCount"].ToString());
            }
            return results;
        }

        /// <summary>
        /// Shows only the last segment of a colon-separated path, indented four spaces per ancestor
        /// level. Expenses:Travel:Meals splits into 3 parts, so length is 2 and Meals is returned
        /// with 8 leading spaces.
        /// </summary>
        public static string CreateDisplayName(string fullname)
        {
            string[] nameArray = fullname.Split(':');
            int length = nameArray.Length - 1;
            string displayName = nameArray[nameArray.Length - 1];
            return String.Format("{0}", displayName.PadLeft(length * 4 + displayName.Length));
        }

        /// <summary>
        /// Same idea with five spaces per level, an optional account-number prefix joined by a
        /// bullet, and one extra leading space. Assets:Checking with acctnbr 1000 gives 1000 •
        /// Checking padded by 5, plus the fixed space, so 6 leading spaces in all.
        /// </summary>
        public static string CreateDisplayName(string fullname, string acctnbr)
        {
            string displayName = null;
            string[] nameArray = fullname.Split(':');
            int length = nameArray.Length - 1;
            string fullName = nameArray[nameArray.Length - 1];
            if (acctnbr.Length > 0)
            {
                displayName = acctnbr + " • " + fullName;
            }
            else
            {
                displayName = fullName;
            }

            return String.Format(" {0}", displayName.PadLeft(length * 5 + displayName.Length));
        }

        /// <summary>
        /// Returns one Line element for an account-based expense. Amount uses the invariant culture
        /// so the decimal separator is always a dot, and names and memo go through
        /// SecurityElement.Escape so ampersands, angle brackets and quotes become entities in both
        /// text and attributes. Customer and class references are written only when their names are
        /// non-empty.
        /// </summary>
        public string BuildAccountBasedExpenseXML(double amount, int id, string memo, string accountRefName, int accountRefId, bool billable, string customerRefName, int customerRefId, string classRefName, string classRefId)
        {
            string xml = string.Format("<Line>" + Environment.NewLine +
                                        " <Id>{0}</Id>"+ Environment.NewLine + 
                                        "<Amount>{1}</Amount>"+ Environment.NewLine, id.ToString(),amount.ToString(System.Globalization.CultureInfo.InvariantCulture));
            if (!string.IsNullOrEmpty(memo))
                xml += "<Description>" + SecurityElement.Escape(memo) + "</Description>" + Environment.NewLine;
            xml += "<DetailType>AccountBasedExpenseLineDetail</DetailType>" + Environment.NewLine +
                    "<AccountBasedExpenseLineDetail>"+ System.Environment.NewLine;
            // AccountRef is always written; its id is an int, so only the name needs escaping.
            xml += string.Format("<AccountRef name=\"{0}\">{1}</AccountRef>"+ Environment.NewLine, SecurityElement.Escape(accountRefName),accountRefId.ToString());
            if (billable)
                xml += "<BillableStatus>Billable</BillableStatus>" + Environment.NewLine;
            else
                xml += "<BillableStatus>NotBillable</BillableStatus>";
            if (!string.IsNullOrEmpty(customerRefName))
                xml += string.Format("<CustomerRef name=\"{0}\">{1}</CustomerRef>" + Environment.NewLine, SecurityElement.Escape(customerRefName), customerRefId.ToString());
            if (!string.IsNullOrEmpty(classRefName))
                xml += string.Format("<ClassRef name=\"{0}\">{1}</ClassRef>" + Environment.NewLine, SecurityElement.Escape(classRefName),SecurityElement.Escape(classRefId));
            
                xml += "</AccountBasedExpenseLineDetail>"+ Environment.NewLine+
                        "</Line>";
            return xml;
        }

        /// <summary>
        /// Same shape as the account-based builder but with ItemRef, and Amount, Qty and UnitPrice
        /// each appear only when positive, so zero or negative values leave those elements out.
        /// Amount 0, quantity 2 and rate 12.5 emit Qty 2 and UnitPrice 12.5 with no Amount element.
        /// </summary>
        public string BuildItemBasedExpenseXML(double amount, double rate,double quantity, int id, string memo, string itemRefName, int itemRefId, bool billable, string customerRefName, int customerRefId, string classRefName, string classRefId)
        {
            string xml = string.Format("<Line>" + Environment.NewLine +
                                        " <Id>{0}</Id>"+ Environment.NewLine,id);
            xml = amount > 0 ? xml + string.Format("<Amount>{0}</Amount>"+ Environment.NewLine, amount.ToString(System.Globalization.CultureInfo.InvariantCulture)) : xml;
            if (!string.IsNullOrEmpty(memo))
                xml += "<Description>" + SecurityElement.Escape(memo) + "</Description>" + Environment.NewLine;
            xml += "<DetailType>ItemBasedExpenseLineDetail</DetailType>" + Environment.NewLine +
                    "<ItemBasedExpenseLineDetail>"+ System.Environment.NewLine;
            // ItemRef is always written, with the name escaped and the int id as its text.
            xml += string.Format("<ItemRef  name=\"{0}\">{1}</ItemRef>"+ Environment.NewLine, SecurityElement.Escape(itemRefName), itemRefId.ToString());
            if (billable)
                xml += "<BillableStatus>Billable</BillableStatus>" + Environment.NewLine;
            else
                xml += "<BillableStatus>NotBillable</BillableStatus>";
            // Qty and UnitPrice use the invariant culture, like Amount, so 2.5 is never written as
            // 2,5.
            xml = quantity > 0 ? xml + string.Format("<Qty>{0}</Qty>"+ Environment.NewLine, quantity.ToString(System.Globalization.CultureInfo.InvariantCulture)) : xml;
            xml = rate > 0 ? xml + string.Format("<UnitPrice>{0}</UnitPrice>" + Environment.NewLine, rate.ToString(System.Globalization.CultureInfo.InvariantCulture)) : xml;
            if (!string.IsNullOrEmpty(customerRefName))
                xml += string.Format("<CustomerRef name=\"{0}\">{1}</CustomerRef>" + Environment.NewLine, SecurityElement.Escape(customerRefName),customerRefId.ToString());
            if (!string.IsNullOrEmpty(classRefName))
                xml += string.Format("<ClassRef name=\"{0}\">{1}</ClassRef>" + Environment.NewLine, SecurityElement.Escape(classRefName), SecurityElement.Escape(classRefId)); 
            xml += "</ItemBasedExpenseLineDetail>"+ Environment.NewLine+
                    "</Line>";
            return xml;
        }
    }
}

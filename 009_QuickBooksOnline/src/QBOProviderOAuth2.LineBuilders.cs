/*
 * Turns bank transaction rows into QuickBooks Online line XML fragments and posts finished XML to
 * the company API. The Build...Lines methods take one of two paths. One path builds a single entry
 * from the row's own Account, Class and CustomerJob fields. The other parses the TranItems XML
 * into a DataSet and emits one line per row. Names become IDs by setting RowFilter on the shared
 * dvAccounts, dvClasses, dvCustomerJobs and dvItems views and reading row 0, and each filter stays
 * on its view for whatever runs next. The per-line builders return Line fragments that callers
 * concatenate in line-Id order, and PostXML sends a document using the token and realm fields held
 * by the class.
 */
using System;
using System.Data;
using System.Net;
using System.Text;
using System.Globalization;
using log4net;
using VelvoTix.CommonClasses.CommonFucntions;
using System.Xml;
using System.Web;
using VelvoTix.CommonClasses.CommonTables;

using OAuth2Base;
using VelvoTix.CommonClasses;
using AcctingBaseClass;

namespace QuickBooksOnline
{
    public partial class QBOProviderOAuth2 : AcctingBaseClass.AcctSoftBaseClass
    {
        /// <summary>
        /// Builds one Line element with ItemBasedExpenseLineDetail. Amount, Qty and UnitPrice are
        /// written only when greater than zero, and CustomerRef and ClassRef only when their name
        /// is non-empty. Name arguments are inserted exactly as given, so callers HTML-encode them
        /// first. For example, amount 0, rate 5 and quantity 3 yield no Amount element, Qty 3 and
        /// UnitPrice 5.
        /// </summary>
        public String BuildItemBasedExpenseXML(double amount, double rate, double quantity, int id, String memo, String itemRefName, int itemRefId, bool billable, String customerRefName, int customerRefId,
                                               String classRefName, String classRefId)
        {
            string xml = String.Format("<Line>" + Environment.NewLine + " <Id>{0}</Id>" + Environment.NewLine, id);

            // InvariantCulture keeps the decimal separator as a point, so 12.5 is written as 12.5
            // even where the current culture uses a comma.
            xml = amount > 0 ? xml + string.Format("<Amount>{0}</Amount>" + Environment.NewLine, amount.ToString(CultureInfo.InvariantCulture)) : xml;

            if (!String.IsNullOrEmpty(memo))
                xml += "<Description>" + memo + "</Description>" + Environment.NewLine;

            xml += "<DetailType>ItemBasedExpenseLineDetail</DetailType>" + Environment.NewLine +
                    "<ItemBasedExpenseLineDetail>" + Environment.NewLine;

            // ItemRef is written in every case, even when itemRefName is empty; the ID is the
            // element text and the name goes in the attribute.
            xml += string.Format("<ItemRef  name=\"{0}\">{1}</ItemRef>" + Environment.NewLine, itemRefName, itemRefId.ToString());

            // Only billable true writes Billable; false writes NotBillable. The element sits
            // between ItemRef and Qty in the output.
            xml += billable ? "<BillableStatus>Billable</BillableStatus>" + Environment.NewLine : "<BillableStatus>NotBillable</BillableStatus>";

            xml = quantity > 0 ? xml + string.Format("<Qty>{0}</Qty>" + Environment.NewLine, quantity.ToString(CultureInfo.InvariantCulture)) : xml;

            xml = rate > 0 ? xml + string.Format("<UnitPrice>{0}</UnitPrice>" + Environment.NewLine, rate.ToString(CultureInfo.InvariantCulture)) : xml;

            if (!String.IsNullOrEmpty(customerRefName))
                xml += string.Format("<CustomerRef name=\"{0}\">{1}</CustomerRef>" + Environment.NewLine, customerRefName, customerRefId.ToString());

            if (!String.IsNullOrEmpty(classRefName))
                xml += string.Format("<ClassRef name=\"{0}\">{1}</ClassRef>" + Environment.NewLine, classRefName, classRefId.ToString());

            // Closes the detail element opened above and the Line element opened at the start, so
            // the result is a complete Line fragment ready to concatenate.
            xml += "</ItemBasedExpenseLineDetail>" + Environment.NewLine + "</Line>";
            return xml;
        }
        /// <summary>
        /// This builds the deposit Line elements for a bank transaction. Without split items it
        /// emits one offset line. With split items it emits one line per
        /// item row. Every lookup must find a match in its local list, or indexing [0] throws.
        /// </summary>
        public String BuildDepositLines(VelvoTix.CommonClasses.CommonTables.BankTransactionsRow transaction)
        {
            String Lines = string.Empty;
            String accountRefName = string.Empty;
            String entityRefName = string.Empty;
            String classRefName = string.Empty;
            String memo = string.Empty;
            int accountRefId = 0;
            String classRefId = string.Empty;
            int entityRefId = 0;
            bool billable = false;
            int lineId = 1;
            string depositToAccountRef = string.Empty;

            // The single-line path runs only when TranItems is null or empty and Account has text;
            // otherwise control falls through to parsing TranItems. Because & does not
            // short-circuit, Account.Length is evaluated in both cases.
            if (string.IsNullOrEmpty(transaction.TranItems) & transaction.Account.Length > 0)
            {
                // LIKE with no wildcard characters compares against the whole FullName. If no row
                // matches, dvAccounts[0] throws and the method fails.
                this.dvAccounts.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(transaction.BankAcct) + "'";
                accountRefName = transaction.BankAcct;
                // The ID cell is read as an object and passed through ToString so that int.Parse
                // can read it. A non-numeric ID throws FormatException.
                accountRefId = int.Parse(this.dvAccounts[0]["ID"].ToString());
                // The bank account side is given the negated transaction amount. BuildDepositLine
                // drops the sign, so -100 and 100 both produce Amount 100.
                depositToAccountRef = BuildDepositLine(-double.Parse(transaction.Amount.ToString()), 1, "", accountRefName, accountRefId, "", 0, "", "");
                lineId++;

                memo = HttpUtility.HtmlEncode(transaction.Memo);
                if (!String.IsNullOrEmpty(transaction.TranClass))
                {
                    this.dvClasses.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(transaction.TranClass) + "'";
                    classRefName = HttpUtility.HtmlEncode(transaction.TranClass);
                    classRefId = this.dvClasses[0]["Id"].ToString();
                }

                if (!String.IsNullOrEmpty(transaction.CustomerJob))
                {
                    this.dvCustomerJobs.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(transaction.CustomerJob) + "'";
                    entityRefName = HttpUtility.HtmlEncode(transaction.CustomerJob);
                    entityRefId = int.Parse(this.dvCustomerJobs[0]["Id"].ToString());
                }
                // Re-filtering dvAccounts to the transaction's Account replaces the BankAcct
                // filter set above.
                this.dvAccounts.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(transaction.Account) + "'";
                accountRefName = transaction.Account;
                accountRefId = int.Parse(this.dvAccounts[0]["ID"].ToString());
                // lineId is 2 here because it was incremented after the bank account line.
                depositToAccountRef = BuildDepositLine(double.Parse(transaction.Amount.ToString()), lineId, HttpUtility.HtmlEncode(memo), HttpUtility.HtmlEncode(accountRefName), accountRefId, entityRefName, entityRefId, classRefName, classRefId);
                return depositToAccountRef;
            }

            // Split path: TranItems is read as XML into a DataSet, and only its first table is
            // used. Every row must have Account and Amount columns, because indexing a missing
            // column throws.
            DataSet ds = new DataSet();
            int i = 0;

            System.IO.StringReader stringReader = new System.IO.StringReader(transaction.TranItems);
            ds.ReadXml(stringReader);
            for (i = 0; i <= ds.Tables[0].Rows.Count - 1; i++)
            {
                // DecodeName turns _xHHHH_ escape sequences in the cell back into characters
                // before the name is used for the lookup.
                accountRefName = XmlConvert.DecodeName(ds.Tables[0].Rows[i]["Account"].ToString());
                this.dvAccounts.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(accountRefName) + "'";
                accountRefId = int.Parse(this.dvAccounts[0]["ID"].ToString());

                // A DataRow cell is never null. A missing value is DBNull, whose ToString is
                // empty, so the inner check is what skips blank cells. A blank cell keeps the
                // value from the previous row: a second row with no CustomerJob reuses the first
                // row's customer name and ID.
                if (ds.Tables[0].Rows[i]["CustomerJob"] != null)
                {
                    if (!string.IsNullOrEmpty(ds.Tables[0].Rows[i]["CustomerJob"].ToString()))
                    {
                        entityRefName = XmlConvert.DecodeName(ds.Tables[0].Rows[i]["CustomerJob"].ToString());
                        this.dvCustomerJobs.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(entityRefName) + "'";

                        entityRefId =int.Parse(this.dvCustomerJobs[0]["Id"].ToString());
                    }
                }

                if (ds.Tables[0].Rows[i]["Billable"] != null)
                {
                    if (!string.IsNullOrEmpty(ds.Tables[0].Rows[i]["Billable"].ToString()))
                    {
                        // Only the exact text True sets billable; true or 1 gives false.
                        billable = ds.Tables[0].Rows[i]["Billable"].ToString().Equals("True");
                    }
                }

                if (ds.Tables[0].Rows[i]["Memo"] != null)
                {
                    if (!string.IsNullOrEmpty(ds.Tables[0].Rows[i]["Memo"].ToString()))
                    {
                        memo = XmlConvert.DecodeName(ds.Tables[0].Rows[i]["Memo"].ToString());
                    }
                }

                if (ds.Tables[0].Rows[i]["TranClass"] != null)
                {
                    if (!string.IsNullOrEmpty(ds.Tables[0].Rows[i]["TranClass"].ToString()))
                    {
                        classRefName = XmlConvert.DecodeName(ds.Tables[0].Rows[i]["TranClass"].ToString());
                        this.dvClasses.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(classRefName) + "'";
                        classRefId = this.dvClasses[0]["Id"].ToString();
                    }
                }

                // The amount is parsed with the current culture and then made non-negative, so
                // cells of -40 and 40 both produce a line of 40.
                double itemAmount = double.Parse(XmlConvert.DecodeName(ds.Tables[0].Rows[i]["Amount"].ToString()));

                if (itemAmount < 0)
                {
                    itemAmount = -itemAmount;
                }

                // Each row's line is appended in TranItems order, with line Ids counting up from
                // 1.
                depositToAccountRef = depositToAccountRef + BuildDepositLine(itemAmount, lineId, HttpUtility.HtmlEncode(memo), HttpUtility.HtmlEncode(accountRefName), accountRefId, HttpUtility.HtmlEncode(entityRefName), entityRefId,
                                                                             HttpUtility.HtmlEncode(classRefName), classRefId);
                lineId++;

            }
            return depositToAccountRef;
        }
        /// <summary>
        /// Builds JournalEntryLineDetail lines. Both paths start with a line on BankAcct carrying
        /// the negated transaction total, followed by either one line on Account or one line per
        /// TranItems row. For a transaction of 100 split into 60 and 40, the output is a Debit of
        /// 100 on the bank account, then Credits of 60 and 40.
        /// </summary>
        public String BuildJournalLines(VelvoTix.CommonClasses.CommonTables.BankTransactionsRow transaction)
        {
            String Lines = string.Empty;
            String accountRefName = string.Empty;
            String entityRefName = string.Empty;
            String classRefName = string.Empty;
            String memo = string.Empty;
            int accountRefId = 0;
            String classRefId = string.Empty;
            int entityRefId = 0;
            bool billable = false;
            int lineId = 1;
            string depositToAccountRef = string.Empty;

            // The path is chosen as in BuildDepositLines: empty TranItems together with a
            // non-empty Account selects the single-line path.
            if (string.IsNullOrEmpty(transaction.TranItems) & transaction.Account.Length > 0)
            {
                this.dvAccounts.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(transaction.BankAcct) + "'";
                accountRefName = transaction.BankAcct;
                accountRefId = int.Parse(this.dvAccounts[0]["ID"].ToString());
                // Passing -Amount makes BuildJournalLine emit Debit for a positive transaction and
                // Credit for a negative one.
                depositToAccountRef = BuildJournalLine(-double.Parse(transaction.Amount.ToString()), 1, "", HttpUtility.HtmlEncode(accountRefName), accountRefId, "", 0, "", "");
                lineId++;

                memo = HttpUtility.HtmlEncode(transaction.Memo);
                if (!String.IsNullOrEmpty(transaction.TranClass))
                {
                    this.dvClasses.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(transaction.TranClass) + "'";
                    classRefName = HttpUtility.HtmlEncode(transaction.TranClass);
                    classRefId = this.dvClasses[0]["Id"].ToString();
                }

                if (!String.IsNullOrEmpty(transaction.CustomerJob))
                {
                    this.dvCustomerJobs.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(transaction.CustomerJob) + "'";
                    entityRefName = HttpUtility.HtmlEncode(transaction.CustomerJob);
                    entityRefId = int.Parse(this.dvCustomerJobs[0]["Id"].ToString());
                }
                this.dvAccounts.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(transaction.Account) + "'";
                accountRefName = transaction.Account;
                accountRefId = int.Parse(this.dvAccounts[0]["ID"].ToString());
                // Appending keeps the bank line first. With Amount 100 the output is Debit 100 on
                // BankAcct, then Credit 100 on Account, with Ids 1 and 2.
                depositToAccountRef = depositToAccountRef + BuildJournalLine(double.Parse(transaction.Amount.ToString()), lineId, HttpUtility.HtmlEncode(memo), HttpUtility.HtmlEncode(accountRefName), accountRefId, entityRefName, entityRefId, classRefName, classRefId);
                return depositToAccountRef;
            }

            DataSet ds = new DataSet();
            int i = 0;

            System.IO.StringReader stringReader = new System.IO.StringReader(transaction.TranItems);
            ds.ReadXml(stringReader);

            // The bank line is built before the loop and uses the transaction total, not the sum
            // of the item amounts. It always takes line Id 1, so item lines start at 2.
            this.dvAccounts.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(transaction.BankAcct) + "'";
            accountRefName = transaction.BankAcct;
            accountRefId = int.Parse(this.dvAccounts[0]["ID"].ToString());
            depositToAccountRef = BuildJournalLine(-double.Parse(transaction.Amount.ToString()), 1, "", HttpUtility.HtmlEncode(accountRefName), accountRefId, "", 0, "", "");
            lineId++;

            for (i = 0; i <= ds.Tables[0].Rows.Count - 1; i++)
            {
                accountRefName = XmlConvert.DecodeName(ds.Tables[0].Rows[i]["Account"].ToString());
                this.dvAccounts.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(accountRefName) + "'";
                accountRefId = int.Parse(this.dvAccounts[0]["ID"].ToString());

                if (ds.Tables[0].Rows[i]["CustomerJob"] != null)
                {
                    if (!string.IsNullOrEmpty(ds.Tables[0].Rows[i]["CustomerJob"].ToString()))
                    {
                        entityRefName = XmlConvert.DecodeName(ds.Tables[0].Rows[i]["CustomerJob"].ToString());
                        this.dvCustomerJobs.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(entityRefName) + "'";

                        entityRefId = int.Parse(this.dvCustomerJobs[0]["Id"].ToString());
                    }
                }

                if (ds.Tables[0].Rows[i]["Billable"] != null)
                {
                    if (!string.IsNullOrEmpty(ds.Tables[0].Rows[i]["Billable"].ToString()))
                    {
                        billable = ds.Tables[0].Rows[i]["Billable"].ToString().Equals("True");
                    }
                }

                if (ds.Tables[0].Rows[i]["Memo"] != null)
                {
                    if (!string.IsNullOrEmpty(ds.Tables[0].Rows[i]["Memo"].ToString()))
                    {
                        memo = XmlConvert.DecodeName(ds.Tables[0].Rows[i]["Memo"].ToString());
                    }
                }

                if (ds.Tables[0].Rows[i]["TranClass"] != null)
                {
                    if (!string.IsNullOrEmpty(ds.Tables[0].Rows[i]["TranClass"].ToString()))
                    {
                        classRefName = XmlConvert.DecodeName(ds.Tables[0].Rows[i]["TranClass"].ToString());
                        this.dvClasses.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(classRefName) + "'";
                        classRefId = this.dvClasses[0]["Id"].ToString();
                    }
                }

                // Item amounts are forced non-negative, so every item line with a nonzero amount
                // posts as Credit in BuildJournalLine.
                double itemAmount = double.Parse(XmlConvert.DecodeName(ds.Tables[0].Rows[i]["Amount"].ToString()));

                if (itemAmount < 0)
                {
                    itemAmount = -itemAmount;
                }

                // Item lines collect in Lines separately and are joined after the bank line only
                // at the return.
                Lines = Lines + BuildJournalLine(itemAmount, lineId, HttpUtility.HtmlEncode(memo), HttpUtility.HtmlEncode(accountRefName), accountRefId, HttpUtility.HtmlEncode(entityRefName), entityRefId,
                                                 HttpUtility.HtmlEncode(classRefName), classRefId);
                lineId++;

            }
            return depositToAccountRef + Lines;
        }
        /// <summary>
        /// Builds expense lines through BuildAccountBasedExpenseXML, either from the row's own
        /// fields or from each TranItems row. The single-line path checks its Class and CustomerJob
        /// lookups and throws a named exception when nothing matches. The split path indexes [0]
        /// directly, so an unmatched name fails there instead.
        /// </summary>
        public String BuildAccountBaseExpenseLines(VelvoTix.CommonClasses.CommonTables.BankTransactionsRow transaction)
        {
            String Lines = string.Empty;
            String accountRefName = string.Empty;
            String entityRefName = string.Empty;
            String classRefName = string.Empty;
            String memo = string.Empty;
            int accountRefId = 0;
            String classRefId = string.Empty;
            int entityRefId = 0;
            bool billable = false;
            int lineId = 1;

            if (string.IsNullOrEmpty(transaction.TranItems) & transaction.Account.Length > 0)
            {
                this.dvAccounts.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(transaction.Account) + "'";
                accountRefName = transaction.Account;
                accountRefId = int.Parse(this.dvAccounts[0]["ID"].ToString());

                memo = HttpUtility.HtmlEncode(transaction.Memo);
                if (!String.IsNullOrEmpty(transaction.TranClass))
                {
                    this.dvClasses.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(transaction.TranClass) + "'";
                    classRefName = HttpUtility.HtmlEncode(transaction.TranClass);
                    
                    // An unmatched class raises an exception with the message Invalid Class.
                    // rather than the index error that [0] would give.
                    int classCount = this.dvClasses.Count;
                    if (classCount == 0)
                        throw new Exception("Invalid Class.");
                    
                    classRefId = this.dvClasses[0]["Id"].ToString();
                }

                if (!String.IsNullOrEmpty(transaction.CustomerJob))
                {
                    this.dvCustomerJobs.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(transaction.CustomerJob) + "'";
                    if (dvCustomerJobs.Count == 0)
                        throw new Exception("Invalid CustomerJob.");
                    entityRefName = HttpUtility.HtmlEncode(transaction.CustomerJob);
                    entityRefId = int.Parse(this.dvCustomerJobs[0]["Id"].ToString());

                }
                // Amount is compared as a decimal, then cast to double and made positive, so -42.5
                // becomes 42.5.
                double amount = transaction.Amount < new decimal(0.0) ? -(double)transaction.Amount : (double)transaction.Amount;
                // Billable comes straight from the transaction row on this path, not from
                // TranItems.
                return BuildAccountBasedExpenseXML(amount, lineId,
                            HttpUtility.HtmlEncode(memo), HttpUtility.HtmlEncode(accountRefName),
                            accountRefId, transaction.Billable, entityRefName, entityRefId,
                            classRefName, classRefId);
            }
            DataSet ds = new DataSet();
            int i = 0;

            System.IO.StringReader stringReader = new System.IO.StringReader(transaction.TranItems);
            ds.ReadXml(stringReader);
            for (i = 0; i <= ds.Tables[0].Rows.Count - 1; i++)
            {
                accountRefName = XmlConvert.DecodeName(ds.Tables[0].Rows[i]["Account"].ToString());
                this.dvAccounts.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(accountRefName) + "'";
                accountRefId = int.Parse(this.dvAccounts[0]["ID"].ToString());

                if (ds.Tables[0].Rows[i]["CustomerJob"] != null)
                {
                    if (!string.IsNullOrEmpty(ds.Tables[0].Rows[i]["CustomerJob"].ToString()))
                    {
                        entityRefName = XmlConvert.DecodeName(ds.Tables[0].Rows[i]["CustomerJob"].ToString());
                        this.dvCustomerJobs.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(entityRefName) + "'";

                        entityRefId = int.Parse(this.dvCustomerJobs[0]["Id"].ToString());
                    }
                }

                if (ds.Tables[0].Rows[i]["Billable"] != null)
                {
                    if (!string.IsNullOrEmpty(ds.Tables[0].Rows[i]["Billable"].ToString()))
                    {
                        billable = ds.Tables[0].Rows[i]["Billable"].ToString().Equals("True");
                    }
                }

                if (ds.Tables[0].Rows[i]["Memo"] != null)
                {
                    if (!string.IsNullOrEmpty(ds.Tables[0].Rows[i]["Memo"].ToString()))
                    {
                        memo = XmlConvert.DecodeName(ds.Tables[0].Rows[i]["Memo"].ToString());
                    }
                }

                if (ds.Tables[0].Rows[i]["TranClass"] != null)
                {
                    if (!string.IsNullOrEmpty(ds.Tables[0].Rows[i]["TranClass"].ToString()))
                    {
                        classRefName = XmlConvert.DecodeName(ds.Tables[0].Rows[i]["TranClass"].ToString());
                        this.dvClasses.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(classRefName) + "'";
                        classRefId = this.dvClasses[0]["Id"].ToString();
                    }
                }

                // Unlike the item-based builder, this path requires an Amount column; a blank cell
                // makes double.Parse throw.
                double itemAmount = double.Parse(XmlConvert.DecodeName(ds.Tables[0].Rows[i]["Amount"].ToString()));

                if (itemAmount < 0)
                {
                    itemAmount = -itemAmount;
                }

                // Values read from the row are decoded with DecodeName and then HTML-encoded.
                // billable, memo, class and customer carry over from the previous row when a cell
                // is blank.
                Lines = Lines + BuildAccountBasedExpenseXML(itemAmount, lineId,
                            HttpUtility.HtmlEncode(memo), HttpUtility.HtmlEncode(accountRefName),
                            accountRefId, billable, HttpUtility.HtmlEncode(entityRefName), entityRefId,
                            HttpUtility.HtmlEncode(classRefName), classRefId);
                lineId++;

            }
            return Lines;
        }
        /// <summary>
        /// ItemRef takes precedence: when set, one line is built from the row's own fields.
        /// Otherwise TranItems is parsed into one line per row, and if neither is set the result is
        /// an empty string. Items are matched on FullName and identified by ListId, and every
        /// lookup in this method throws a named exception when nothing matches.
        /// </summary>
        public String BuildItemBaseExpenseLines(VelvoTix.CommonClasses.CommonTables.BankTransactionsRow transaction)
        {
            String Lines = string.Empty;
            String itemName = string.Empty;
            String entityRefName = string.Empty;
            String classRefName = string.Empty;
            String memo = string.Empty;
            int itemId = 0;
            String classRefId = string.Empty;
            int entityRefId = 0;
            bool billable = false;
            int lineId = 1;

            if(!String.IsNullOrEmpty(transaction.ItemRef))
            {

                this.dvItems.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(transaction.ItemRef) + "'";

                if (this.dvItems.Count == 0)
                    throw new Exception("Unknown Item");

                itemName = this.dvItems[0]["FullName"].ToString();
                // The item's ID comes from ListId, while the other views in this file use their Id
                // or ID column.
                itemId = int.Parse(this.dvItems[0]["ListId"].ToString());

                if (!String.IsNullOrEmpty(transaction.CustomerJob))
                {
                    this.dvCustomerJobs.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(transaction.CustomerJob) + "'";
                    if (this.dvCustomerJobs.Count == 0)
                        throw new Exception("Invalid CustomerJob.");

                    entityRefId = int.Parse(this.dvCustomerJobs[0]["Id"].ToString());
                }

                if (!String.IsNullOrEmpty(transaction.TranClass))
                {
                    this.dvClasses.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(transaction.TranClass) + "'";
                    if (dvClasses.Count == 0)
                        throw new Exception("Invalid Class.");
                    classRefId = this.dvClasses[0]["Id"].ToString();
                }
                // The single-item path uses the absolute amount as both Amount and UnitPrice, with
                // quantity 1. Amount -25 yields Amount 25, Qty 1 and UnitPrice 25.
                double amount = double.Parse(transaction.Amount.ToString());
                amount = amount < 0 ? -amount : amount;
                // The CustomerRef and ClassRef names are the transaction's own text, HTML-encoded,
                // while their IDs come from the filtered views.
                Lines += BuildItemBasedExpenseXML(amount, amount, 1, lineId,
                           HttpUtility.HtmlEncode(transaction.Memo), HttpUtility.HtmlEncode(itemName),
                           itemId, transaction.Billable, HttpUtility.HtmlEncode(transaction.CustomerJob), entityRefId,
                           HttpUtility.HtmlEncode(transaction.TranClass), classRefId);
                lineId++;
            }
            else if(!String.IsNullOrEmpty(transaction.TranItems))
            {
                DataSet ds = new DataSet();
                int i = 0;

                System.IO.StringReader stringReader = new System.IO.StringReader(transaction.TranItems);
                ds.ReadXml(stringReader);
                for (i = 0; i <= ds.Tables[0].Rows.Count - 1; i++)
                {
                    // Each row must have an ItemRef column; its decoded name is looked up in
                    // dvItems.
                    itemName = XmlConvert.DecodeName(ds.Tables[0].Rows[i]["ItemRef"].ToString());
                    this.dvItems.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(itemName) + "'";
                    if (this.dvItems.Count == 0)
                        throw new Exception("Unknown Item");
                    itemId = int.Parse(this.dvItems[0]["ListId"].ToString());

                    if (ds.Tables[0].Rows[i]["CustomerJob"] != null)
                    {
                        if (!string.IsNullOrEmpty(ds.Tables[0].Rows[i]["CustomerJob"].ToString()))
                        {
                            entityRefName = XmlConvert.DecodeName(ds.Tables[0].Rows[i]["CustomerJob"].ToString());
                            this.dvCustomerJobs.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(entityRefName) + "'";
                            if (this.dvCustomerJobs.Count == 0)
                                throw new Exception("Invalid CustomerJob.");

                            entityRefId = int.Parse(this.dvCustomerJobs[0]["Id"].ToString());
                        }
                    }

                    if (ds.Tables[0].Rows[i]["Billable"] != null)
                    {
                        if (!string.IsNullOrEmpty(ds.Tables[0].Rows[i]["Billable"].ToString()))
                        {
                            billable = ds.Tables[0].Rows[i]["Billable"].ToString().Equals("True");
                        }
                    }

                    if (ds.Tables[0].Rows[i]["Memo"] != null)
                    {
                        if (!string.IsNullOrEmpty(ds.Tables[0].Rows[i]["Memo"].ToString()))
                        {
                            memo = XmlConvert.DecodeName(ds.Tables[0].Rows[i]["Memo"].ToString());
                        }
                    }

                    if (ds.Tables[0].Rows[i]["TranClass"] != null)
                    {
                        if (!string.IsNullOrEmpty(ds.Tables[0].Rows[i]["TranClass"].ToString()))
                        {
                            classRefName = XmlConvert.DecodeName(ds.Tables[0].Rows[i]["TranClass"].ToString());
                            this.dvClasses.RowFilter = "FullName like " + "'" + CommonFunctions.FilterSafeString(classRefName) + "'";
                            if (this.dvClasses.Count == 0)
                                throw new Exception("Invalid Class.");
                            classRefId = this.dvClasses[0]["Id"].ToString();
                        }
                    }
                    // Amount, Rate and Quantity are optional columns. A missing column or blank
                    // cell leaves 0, which BuildItemBasedExpenseXML then omits. Unlike memo, class
                    // and customer, these three reset to 0 on every row, and each is made
                    // non-negative, so Quantity -2 becomes 2.
                    double amount=0, quantity=0, rate=0;
                    if (ds.Tables[0].Columns.Contains("Amount") && !string.IsNullOrEmpty(ds.Tables[0].Rows[i]["Amount"].ToString()))
                    {
                        amount = double.Parse(XmlConvert.DecodeName(ds.Tables[0].Rows[i]["Amount"].ToString()));
                        amount = amount < 0 ? -amount : amount;
                    }

                    if (ds.Tables[0].Columns.Contains("Rate") && !string.IsNullOrEmpty(ds.Tables[0].Rows[i]["Rate"].ToString()))
                    {
                        rate = double.Parse(XmlConvert.DecodeName(ds.Tables[0].Rows[i]["Rate"].ToString()));
                        rate = rate < 0 ? -rate : rate;
                    }
                    if (ds.Tables[0].Columns.Contains("Quantity") && !string.IsNullOrEmpty(ds.Tables[0].Rows[i]["Quantity"].ToString()))
                    {
                        quantity = double.Parse(XmlConvert.DecodeName(ds.Tables[0].Rows[i]["Quantity"].ToString()));
                        quantity = quantity < 0 ? -quantity : quantity;
                    }

                    Lines = Lines + BuildItemBasedExpenseXML(amount, rate, quantity, lineId,
                               HttpUtility.HtmlEncode(memo), HttpUtility.HtmlEncode(itemName),
                               itemId, billable, HttpUtility.HtmlEncode(entityRefName), entityRefId,
                               HttpUtility.HtmlEncode(classRefName), classRefId);
                    lineId++;

                }
            }
            return Lines;
        }

        /// <summary>
        /// This posts the XML to the company endpoint for the current realm. It returns the
        /// response body on success, an empty string after a logged HTTP error with a body, and
        /// null in every other case. A network failure (timeout, name resolution) is thrown.
        /// </summary>
        public String PostXML(String xmlString, String url)
        {
            log.Debug("XML Post:  \n" + xmlString + "\n End of Post");
            // Stays null when no request is sent.
            String responseString = null;

            try
            {
                // With an empty _realmId, no request is made and the method returns null.
                if (_realmId != "")
                {
                    // url is a relative path appended after the realm segment, not a full address.
                    string endpoint = String.Format("https://{0}/v3/company/{1}/{2}", _qboBaseUrl, _realmId, url);

                    HttpWebRequest request = (HttpWebRequest)HttpWebRequest.Create(endpoint);
                    request.Method = "POST";
                    byte[] bytes;
                    // UTF-8 encoding keeps accented names in the XML intact. ContentLength must
                    // match this byte array.
                    bytes = Encoding.UTF8.GetBytes(xmlString);
                    request.Headers.Add(String.Format("Authorization: Bearer {0}", _accessToken));
                    request.ContentType = "application/xml";
                    // ContentLength must be set before GetRequestStream. It equals the UTF-8 byte
                    // count, which can be larger than xmlString.Length when the text is not ASCII.
                    request.ContentLength = bytes.Length;
                    System.IO.Stream requestStream = request.GetRequestStream();
                    requestStream.Write(bytes, 0, bytes.Length);
                    // The request stream is closed before GetResponse so the body is complete when
                    // the response is requested.
                    requestStream.Close();
                    System.Net.HttpWebResponse apiResponse = null;

                    // HttpWebRequest.GetResponse throws a WebException with status ProtocolError
                    // for HTTP error statuses; the catch block below handles these.
                    apiResponse = (HttpWebResponse)request.GetResponse();
                    if (apiResponse.StatusCode == HttpStatusCode.Unauthorized)
                    {
                        log.Debug("Invalid/Expired Access Token.");
                        // The access token is cleared first. The token fields are passed by ref so
                        // that the refresh call can replace the values this instance holds.
                        _accessToken = string.Empty;
                        _oAuth2Base.PerformRefreshToken(_clientId, _clientSecret, ref _refreshToken, ref _accessToken);
                        if (!string.IsNullOrEmpty(_accessToken) & !String.IsNullOrEmpty(_refreshToken) & !string.IsNullOrEmpty(_realmId))
                        {
                            _oAuth2Base.PerformRefreshToken(_clientId, _clientSecret, ref _refreshToken, ref _accessToken);
                        }
                    }
                    else
                    {
                        // Disposing the reader also closes the response stream.
                        using (System.IO.StreamReader sr = new System.IO.StreamReader(apiResponse.GetResponseStream()))
                        {
                            responseString = sr.ReadToEnd();
                            _log.Debug("QBO call successful: " + responseString);
                        }
                    }
                    
                }
            }
            catch (WebException e)
            {
                // Only HTTP protocol errors are inspected. Other WebException statuses, such as
                // timeouts or name-resolution failures, propagate to the caller like any other
                // exception.
                if (e.Status == WebExceptionStatus.ProtocolError)
                {
                    // Response is null when the error carries no HTTP response; in that case
                    // nothing is read and responseString stays null.
                    HttpWebResponse response = e.Response as HttpWebResponse;
                    if (response != null)
                    {
                        log.Error("HTTP Status: " + response.StatusCode.ToString());
                        String WWWAuthenticateHeader = response.GetResponseHeader("WWW-Authenticate");
                        if (WWWAuthenticateHeader != null && WWWAuthenticateHeader != "")
                        {
                            log.Error(WWWAuthenticateHeader);
                        }
                        using (System.IO.StreamReader sr = new System.IO.StreamReader(response.GetResponseStream()))
                        {
                            // ReadToEnd returns an empty string, not null, for an empty body. So
                            // after a protocol error with a response, the method returns an empty
                            // string in either case, and the body text reaches only the log.
                            responseString = sr.ReadToEnd();
                            if (responseString != null && responseString != "")
                            {
                                log.Error(responseString);
                                responseString = "";
                            }
                        }
                    }
                }
                else throw;
            }

            return responseString;
        }
        /// <summary>
        /// Builds one JournalEntryLineDetail line. Amount holds the absolute value, and the sign
        /// chooses the posting type: 75 gives Amount 75 with Credit, -75 gives Amount 75 with
        /// Debit, and 0 falls to Debit. Name arguments are inserted unencoded, so callers pass
        /// HTML-encoded text.
        /// </summary>
        public String BuildJournalLine(double amount, int id, String memo, String accountRefName, int accountRefId, String entityRef, int entityRefId,
                                             String classRefName, String classRefId)
        {
            double newAmount = amount > 0 ? amount : -amount;

            string xml = String.Format("<Line>" + Environment.NewLine + " <Id>{0}</Id>" + Environment.NewLine +
                                        "<Amount>{1}</Amount>" + Environment.NewLine, id.ToString(), newAmount.ToString(CultureInfo.InvariantCulture));

            if (!String.IsNullOrEmpty(memo))
                xml += "<Description>" + memo + "</Description>" + Environment.NewLine;

            xml += "<DetailType>JournalEntryLineDetail</DetailType>" + Environment.NewLine +
                    "<JournalEntryLineDetail>" + Environment.NewLine;
            xml += amount > 0 ? "<PostingType>Credit</PostingType>" + Environment.NewLine : "<PostingType>Debit</PostingType>" + Environment.NewLine;

            xml += string.Format("<AccountRef name=\"{0}\">{1}</AccountRef>" + Environment.NewLine, accountRefName, accountRefId.ToString());

            // EntityRef and ClassRef appear only when their names are non-empty. An ID passed
            // without a name is dropped.
            if (!String.IsNullOrEmpty(entityRef))
                xml += string.Format("<EntityRef name=\"{0}\">{1}</EntityRef>" + Environment.NewLine, entityRef, entityRefId.ToString());

            if (!String.IsNullOrEmpty(classRefName))
                xml += string.Format("<ClassRef name=\"{0}\">{1}</ClassRef>" + Environment.NewLine, classRefName, classRefId.ToString());

            xml = xml + Environment.NewLine + "</JournalEntryLineDetail>" + Environment.NewLine +
                "</Line>";
            return xml;
        }
        /// <summary>
        /// Builds one DepositLineDetail line with the absolute amount. Unlike BuildJournalLine it
        /// writes no posting type, so the sign of amount has no effect on the output: -100 and 100
        /// both give Amount 100.
        /// </summary>
        public String BuildDepositLine(double amount, int id, String memo, String accountRefName, int accountRefId, String entityRef, int entityRefId,
                                             String classRefName, String classRefId)
        {
            double newAmount = amount > 0 ? amount : -amount;

            string xml = String.Format("<Line>" + Environment.NewLine + " <Id>{0}</Id>" + Environment.NewLine +
                                        "<Amount>{1}</Amount>" + Environment.NewLine, id.ToString(), newAmount.ToString(CultureInfo.InvariantCulture));

            if (!String.IsNullOrEmpty(memo))
                xml += "<Description>" + memo + "</Description>" + Environment.NewLine;

            xml += "<DetailType>DepositLineDetail</DetailType>" + Environment.NewLine + "<DepositLineDetail>" + Environment.NewLine;

            // AccountRef is written in every case, with the name placed as given and the ID as the
            // element text.
            xml += string.Format("<AccountRef name=\"{0}\">{1}</AccountRef>" + Environment.NewLine, accountRefName, accountRefId.ToString());

            // An EntityRef ID without a name is dropped, so callers must pass the name for the
            // customer to appear.
            if (!String.IsNullOrEmpty(entityRef))
                xml += string.Format("<EntityRef name=\"{0}\">{1}</EntityRef>" + Environment.NewLine, entityRef, entityRefId.ToString());

            if (!String.IsNullOrEmpty(classRefName))
                xml += string.Format("<ClassRef name=\"{0}\">{1}</ClassRef>" + Environment.NewLine, classRefName, classRefId.ToString());

            xml = xml + Environment.NewLine + "</DepositLineDetail>" + Environment.NewLine + "</Line>";
            return xml;
        }
    }
}

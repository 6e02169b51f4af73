/*
 * Posts bank-feed rows to QuickBooks Online as Purchase or JournalEntry XML, and reads journal
 * entries, deposits and invoices back through paged queries. The add methods turn names into IDs
 * by setting RowFilter on the shared DataViews dvAccounts and dvCheckPayees, and dvLocations for
 * card purchases, then reading row 0, so those views must be filled first; the add methods leave
 * the filter set afterwards. Each request goes out through PostXML, and ParsePurhcaseResponse
 * reads the new TxnId back onto the source row. Each read builds a where clause from parallel
 * filter arrays, runs a count query, then fetches pages from the running row count until that
 * count is reached.
 */
using System;
using System.Linq;
using System.Xml;
using System.Web;
using System.Windows.Forms;
using System.Data;

using VelvoTix.CommonClasses;
using VelvoTix.CommonClasses.CommonFucntions;
using AcctingBaseClass;
using OAuth2Base;
using DevDefined.OAuth.Consumer;
using DevDefined.OAuth.Framework;
using DevDefined.OAuth;
using DevDefined.OAuth.Utility;
using BankTransactionsRow = VelvoTix.CommonClasses.CommonTables.BankTransactionsRow;
using BankTransactionsDataTable = VelvoTix.CommonClasses.CommonTables.BankTransactionsDataTable;
using JournalEntryRow = VelvoTix.CommonClasses.CommonTables.JournalEntryRow;
using JournalEntryDataTable = VelvoTix.CommonClasses.CommonTables.JournalEntryDataTable;
using JournalLineDataTable = VelvoTix.CommonClasses.CommonTables.JournalLineDataTable;
using InvoiceDataTable = VelvoTix.CommonClasses.CommonTables.InvoiceDataTable;
namespace QuickBooksOnline
{
    public partial class QBOProvider : AcctSoftBaseClass
    {
        /// <summary>
        /// Builds a Purchase with PaymentType CreditCard from one bank row and posts it. On success
        /// the row's AcctSoftID and Status are set. On any failure, including a name that matches
        /// nothing, only the row's Message is set and Status is left unchanged.
        /// </summary>
        private void AddCCTransaction(BankTransactionsRow transaction, bool includeVat)
        {
            string strXML = string.Empty;
            string account = string.Empty;
            int accountid = 0;
            string payee = string.Empty;
            int payeeid = 0;
            int locationid = 0;
            string location = string.Empty;

            // The sign of Amount picks the direction. A positive amount such as 25.50 is sent as
            // TotalAmt 25.50 with Credit true. A negative amount such as -25.50 is sent as
            // TotalAmt 25.50 with no Credit element.
            bool isCredit = ((transaction.Amount) > 0);
            Logger.log.Info("Adding CC Transaction to Purchase:" + transaction.TranDate.ToShortDateString() + "-" + transaction.Amount.ToString("C2") + "-" + transaction.Payee);
            // The total sent is always the absolute value. Direction is carried only by the Credit
            // element written further down.
            decimal Amount = transaction.Amount > 0 ? transaction.Amount : -transaction.Amount;
            try
            {

                // The account name must match a FullName in dvAccounts. If nothing matches,
                // dvAccounts[0] throws, and the catch block records that message on the row.
                dvAccounts.RowFilter = "FullName like '" + transaction.BankAcct.FilterSafeString() + "'";
                account = transaction.BankAcct;
                accountid = int.Parse(dvAccounts[0]["ID"].ToString());
                strXML = "<Purchase xmlns=\"http://schema.intuit.com/finance/v3\" sparse=\"false\">" + Environment.NewLine;
                strXML = strXML + "<PaymentType>CreditCard</PaymentType>" + Environment.NewLine;
                strXML = strXML + string.Format("<AccountRef name=\"{0}\">{1}</AccountRef>", HttpUtility.HtmlEncode(account), accountid) + Environment.NewLine;


                // Unlike the check path, this path does not test the payee count first. An unknown
                // payee fails at dvCheckPayees[0] and ends up in the catch with a generic index
                // message.
                if (!string.IsNullOrEmpty(transaction.Payee))
                {

                    dvCheckPayees.RowFilter = "FullName like '" + transaction.Payee.FilterSafeString() + "'";
                    payee = transaction.Payee;
                    payeeid = int.Parse(dvCheckPayees[0]["ListID"].ToString());
                    strXML = strXML + string.Format("<EntityRef name=\"{0}\">{1}</EntityRef>", HttpUtility.HtmlEncode(payee), payeeid) + Environment.NewLine;
                }

                // Location is optional. When it is present, it must resolve through dvLocations in
                // the same way, or the whole purchase fails before anything is posted.
                if (!string.IsNullOrEmpty(transaction.Location))
                {
                    dvLocations.RowFilter = "FullName like '" + transaction.Location.FilterSafeString() + "'";
                    location = transaction.Location;
                    locationid = int.Parse(dvLocations[0]["ListID"].ToString());
                    strXML = strXML + string.Format("<DepartmentRef name=\"{0}\">{1}</DepartmentRef>", HttpUtility.HtmlEncode(location), locationid) + Environment.NewLine;

                }
                // RefNo is HTML encoded here, like Memo and the name attributes and as in the
                // check path.
                strXML = strXML + string.Format("<DocNumber>{0}</DocNumber>", HttpUtility.HtmlEncode(transaction.RefNo)) + Environment.NewLine;
                // F2 always gives two decimals, and it uses the current culture's decimal
                // separator.
                strXML = strXML + string.Format("<TotalAmt>{0}</TotalAmt>", Amount.ToString("F2")) + Environment.NewLine;
                // The TxnDate uses the fixed yyyy-MM-dd form, so the date sent does not depend on
                // culture.
                strXML = strXML + string.Format("<TxnDate>{0}</TxnDate>", transaction.TranDate.ToString("yyyy-MM-dd")) + Environment.NewLine;

                // Lines are built per item only when TranItems holds the exact text
                // <IsItems>True</IsItems>. Any other content, or an empty value, gives
                // account-based lines.
                if (!string.IsNullOrEmpty(transaction.TranItems) && transaction.TranItems.Contains("<IsItems>True</IsItems>"))
                    strXML = strXML + BuildItemBaseExpenseLines(transaction) + Environment.NewLine;
                else
                    strXML = strXML + BuildAccountBaseExpenseLines(transaction) + Environment.NewLine;
                // When includeVat is true, the amounts on the lines are marked as already
                // including tax.
                strXML = includeVat ? strXML + "<GlobalTaxCalculation>TaxInclusive</GlobalTaxCalculation>" + Environment.NewLine : strXML;
                if (!string.IsNullOrEmpty(transaction.Memo))
                    strXML = strXML + string.Format("<PrivateNote>{0}</PrivateNote>", HttpUtility.HtmlEncode(transaction.Memo)) + Environment.NewLine;
                if (isCredit)
                    strXML = strXML + "<Credit>true</Credit>" + Environment.NewLine;
                strXML = strXML + "</Purchase>" + Environment.NewLine;
                // The session token's realm, the current request id and the production or sandbox
                // base are put into the ADDPURCHASE template.
                string requestAppURI = string.Format(ADDPURCHASE, QBOSession.AccessToken.Realm, CurrentRequestId.ToString(), isProduction ? productionUrlBase : sandboxUrlBase);
                string response = PostXML(strXML, requestAppURI);
                BankTransactionsDataTable returnDT = new BankTransactionsDataTable();
                // The response is parsed into a fresh table, and its first row supplies the new
                // transaction id. An empty parse throws here and is caught below.
                ParsePurhcaseResponse(response, "Purchase", returnDT, bankTransactionRowMapper);
                transaction.AcctSoftID = returnDT[0]["TxnId"].ToString();
                transaction.Status = "Imported";
            }
            catch (Exception ex)
            {
                // Errors are logged and the message is stored on the row, so one bad row does not
                // stop a batch that calls this for each row.
                Logger.log.Error("Error adding CC transaction.", ex);
                transaction.Message = ex.Message;
            }


        }


        /// <summary>
        /// Builds a Purchase with PaymentType Check from one bank row and posts it. It follows the
        /// card path, with these differences: there is an explicit payee check, no location, Memo
        /// instead of PrivateNote, DocNumber only when RefNo is set, an optional PrintStatus, and
        /// no Credit element.
        /// </summary>
        private void AddCheckTransaction(BankTransactionsRow transaction, bool includeVat)
        {
            string strXML = string.Empty;
            string account = string.Empty;
            int accountid = 0;
            string payee = string.Empty;
            int payeeid = 0;

            // This flag is computed but not written to the XML, so a check purchase is sent with
            // the absolute amount whatever its sign.
            bool iscredit = ((transaction.Amount) > 0);
            Logger.log.Info("Adding CheckTransaction to Purchase:" + transaction.TranDate.ToShortDateString() + "-" + transaction.Amount.ToString("C2") + "-" + transaction.Payee);
            decimal amount = transaction.Amount > 0 ? transaction.Amount : -transaction.Amount;
            try
            {

                dvAccounts.RowFilter = "FullName like '" + transaction.BankAcct.FilterSafeString() + "'";
                account = transaction.BankAcct;
                accountid = int.Parse(dvAccounts[0]["ID"].ToString());
                strXML = "<Purchase xmlns=\"http://schema.intuit.com/finance/v3\" sparse=\"false\">" + Environment.NewLine;
                strXML = strXML + "<PaymentType>Check</PaymentType>" + Environment.NewLine;
                strXML = strXML + string.Format("<AccountRef name=\"{0}\">{1}</AccountRef>", HttpUtility.HtmlEncode(account), accountid) + Environment.NewLine;

                if (!string.IsNullOrEmpty(transaction.Payee))
                {
                    dvCheckPayees.RowFilter = "FullName like '" + transaction.Payee.FilterSafeString() + "'";
                    // A missing payee gives a readable message on the row instead of an index
                    // error from dvCheckPayees[0].
                    if (dvCheckPayees.Count == 0)
                    {
                        throw new Exception("Payee is not in QuickBooks Online.");

                    }
                    payee = transaction.Payee;
                    // The payee ID is parsed as an int, so a ListId value that is not numeric
                    // throws a FormatException, which is caught below.
                    payeeid = int.Parse(dvCheckPayees[0]["ListId"].ToString());
                    strXML = strXML + string.Format("<EntityRef name=\"{0}\">{1}</EntityRef>", HttpUtility.HtmlEncode(payee), payeeid) + Environment.NewLine;
                }
                strXML = strXML + string.Format("<TotalAmt>{0}</TotalAmt>", amount.ToString("F2")) + Environment.NewLine;
                strXML = strXML + string.Format("<TxnDate>{0}</TxnDate>", transaction.TranDate.ToString("yyyy-MM-dd")) + Environment.NewLine;
                // The choice between item lines and account lines uses the same rule as the card
                // path.
                if (!string.IsNullOrEmpty(transaction.TranItems) && transaction.TranItems.Contains("<IsItems>True</IsItems>"))
                    strXML = strXML + BuildItemBaseExpenseLines(transaction) + Environment.NewLine;
                else
                    strXML = strXML + BuildAccountBaseExpenseLines(transaction) + Environment.NewLine;
                strXML = includeVat ? strXML + "<GlobalTaxCalculation>TaxInclusive</GlobalTaxCalculation>" + Environment.NewLine : strXML;
                // Check purchases carry the memo in a Memo element, whereas card purchases put it
                // in PrivateNote.
                if (!string.IsNullOrEmpty(transaction.Memo))
                    strXML = strXML + string.Format("<Memo>{0}</Memo>", HttpUtility.HtmlEncode(transaction.Memo)) + Environment.NewLine;
                // DocNumber is written only for a non-empty RefNo. The card path always writes the
                // element.
                if (!string.IsNullOrEmpty(transaction.RefNo))
                    strXML = strXML + string.Format("<DocNumber>{0}</DocNumber>", HttpUtility.HtmlEncode(transaction.RefNo)) + Environment.NewLine;
                // PrintStatus NeedToPrint is added only when ToBePrinted is set. Otherwise the
                // element is left out.
                if (transaction.ToBePrinted)
                    strXML = strXML + "<PrintStatus>NeedToPrint</PrintStatus>" + Environment.NewLine;

                strXML = strXML + "</Purchase>" + Environment.NewLine;

                // The request goes to the same ADDPURCHASE endpoint as card purchases, and only
                // the XML body differs.
                string requestAppURI = string.Format(ADDPURCHASE, QBOSession.AccessToken.Realm, CurrentRequestId.ToString(), isProduction ? productionUrlBase : sandboxUrlBase);
                string response = PostXML(strXML, requestAppURI);

                BankTransactionsDataTable returnDT = new BankTransactionsDataTable();
                ParsePurhcaseResponse(response, "Purchase", returnDT, bankTransactionRowMapper);
                transaction.AcctSoftID = returnDT[0]["TxnId"].ToString();
                transaction.Status = "Imported";
            }
            catch (Exception ex)
            {
                // As in the card path, only Message is set on failure, and Status is not changed.
                Logger.log.Error("Error adding Check transaction.", ex);
                transaction.Message = ex.Message;
            }


        }

        /// <summary>
        /// Reports false for every transaction id and status without contacting the service.
        /// </summary>
        public override bool SetClearStatus(string iTranID, AcctSoftCommon.ClearStatus clearStat)
        {
            return false;
        }

        /// <summary>
        /// Fills new journal entry and journal line tables from a paged query. The filters and
        /// filtervalues arrays are read as parallel arrays, and keys other than startdate, enddate
        /// and refnumber are ignored.
        /// </summary>
        public void GetJournalEntries(string[] filters, string[] filtervalues, ref JournalEntryDataTable journalEntries, ref JournalLineDataTable journalEntryLines)
        {
            Logger.log.Debug("Getting Journal Entry");
            string whereclause = string.Empty;
            // Both ref tables are replaced, so any rows the caller passed in are dropped.
            journalEntries = new JournalEntryDataTable();
            journalEntryLines = new JournalLineDataTable();
            // Each recognised filter adds one clause ending in " and ". The date values go through
            // DateTime.Parse under the current culture before being rewritten as yyyy-MM-dd.
            for (int filtercounter = 0; filtercounter < filters.Length; filtercounter++)
            {

                switch (filters[filtercounter].ToLower())
                {
                    case "startdate":
                        // Both date bounds are inclusive: "TxnDate >= start" and "TxnDate <= end".
                        // Entries dated exactly on either boundary day are included.
                        whereclause += string.Format(" TxnDate >= '{0}' and ", DateTime.Parse(filtervalues[filtercounter]).ToString("yyyy-MM-dd"));
                        break;
                    case "enddate":
                        whereclause += string.Format(" TxnDate <= '{0}' and ", DateTime.Parse(filtervalues[filtercounter]).ToString("yyyy-MM-dd"));
                        break;
                    case "refnumber":
                        // Single quotes are escaped with a backslash, so a value like O'Brien
                        // becomes O\'Brien inside the quoted literal. A null value becomes an
                        // empty pattern.
                        whereclause += string.Format(" DocNumber like '{0}' and ", (filtervalues[filtercounter] ?? string.Empty).Replace("'", "\\'"));
                        break;
                }
            }

            // Removing four characters strips the trailing "and " and leaves a space, so " TxnDate
            // >= 'x' and " becomes " TxnDate >= 'x' ". At least one recognised filter is required,
            // because an empty clause makes Substring throw.
            whereclause = whereclause.Substring(0, whereclause.Length - 4);
            string requestProfileCountUrl = string.Format(JOURNALEQUERYCOUNT, QBOSession.AccessToken.Realm, whereclause, isProduction ? productionUrlBase : sandboxUrlBase);
            var RequestURL = QBOSession.Request().Get().ForUrl(requestProfileCountUrl);
            string response = RequestURL.ToString();
            // The count query runs first, and its result sets how many rows the loop below must
            // collect.
            int EntryCount = GetReturnCount(response);
            Logger.log.Info("Getting JournalEntry-Retrieving:" + EntryCount.ToString());
            int start = 1;
            // Paging continues until the row count reaches the count query's result. Each page
            // starts one past the rows already parsed. If a page adds no rows, for example because
            // records changed between the count and the fetch, paging stops.
            while (journalEntries.Count < EntryCount)
            {
                start = journalEntries.Count + 1;
                string requestURL = string.Format(JOURNALQUERY, QBOSession.AccessToken.Realm, whereclause, isProduction ? productionUrlBase : sandboxUrlBase, start);

                Logger.log.Debug("Getting JournalEntry-URL:" + requestURL);
                RequestURL = QBOSession.Request().Get().ForUrl(requestURL);
                // Characters that are not valid in XML are removed from the response before
                // parsing, so the XML parser does not reject the whole page.
                string txt1 = new string(RequestURL.ToString().ToCharArray().Where(ch => XmlConvert.IsXmlChar(ch)).ToArray());
                Logger.log.Debug("Getting JournalEntry-Response:" + Environment.NewLine + txt1);
                // The parser appends entries and their lines to the same tables on every page, and
                // the count of entries drives the next start position.
                ParseJournalEntryResponse(txt1, journalEntries, journalEntryLines);
                if (journalEntries.Count < start)
                    break;
            }
            Logger.log.Info("Getting JournalEntries-Returned:" + journalEntries.Count.ToString());

        }
        /// <summary>
        /// Fills a new deposits table by the same count-then-page scheme, with the same three
        /// filter keys, ignoring any others. The ref table is replaced, so rows the caller passed
        /// in are dropped.
        /// </summary>
        public void GetDeposits(string[] filters, string[] filtervalues, ref BankTransactionsDataTable deposits)
        {
            Logger.log.Debug("Getting Deposits");
            string whereclause = string.Empty;
            deposits = new BankTransactionsDataTable();
            for (int filtercounter = 0; filtercounter < filters.Length; filtercounter++)
            {

                switch (filters[filtercounter].ToLower())
                {
                    case "startdate":
                        whereclause += string.Format(" TxnDate >= '{0}' and ", DateTime.Parse(filtervalues[filtercounter]).ToString("yyyy-MM-dd"));
                        break;
                    case "enddate":
                        whereclause += string.Format(" TxnDate <= '{0}' and ", DateTime.Parse(filtervalues[filtercounter]).ToString("yyyy-MM-dd"));
                        break;
                    case "refnumber":
                        whereclause += string.Format(" DocNumber like '{0}' and ", (filtervalues[filtercounter] ?? string.Empty).Replace("'", "\\'"));
                        break;
                }
            }

            // The same trailing-"and " trim is applied, which again needs at least one recognised
            // filter.
            whereclause = whereclause.Substring(0, whereclause.Length - 4);
            string requestProfileCountUrl = string.Format(DEPOSITQUERYCOUNT, QBOSession.AccessToken.Realm, whereclause, isProduction ? productionUrlBase : sandboxUrlBase);
            var RequestURL = QBOSession.Request().Get().ForUrl(requestProfileCountUrl);
            string response = RequestURL.ToString();
            int EntryCount = GetReturnCount(response);
            Logger.log.Info("Getting Deposits-Retrieving:" + EntryCount.ToString());
            int start = 1;
            // The loop stops when the parsed rows reach the count or a page adds nothing.
            while (deposits.Count < EntryCount)
            {
                start = deposits.Count + 1;
                string requestURL = string.Format(DEPOSITQUERY, QBOSession.AccessToken.Realm, whereclause, isProduction ? productionUrlBase : sandboxUrlBase, start);
                Logger.log.Debug("Getting JournalEntry-URL:" + requestURL);

                RequestURL = QBOSession.Request().Get().ForUrl(requestURL);
                string txt1 = new string(RequestURL.ToString().ToCharArray().Where(ch => XmlConvert.IsXmlChar(ch)).ToArray());
                Logger.log.Debug("Getting Deposit-Response:" + Environment.NewLine + txt1);
                // Each page appends to deposits, and the check below compares the new count with
                // this page's start.
                ParseDepositResponse(txt1, deposits);
                if (deposits.Count < start)
                    break;
            }
            Logger.log.Info("Getting GetDeposits-Returned:" + deposits.Count.ToString());

        }

        /// <summary>
        /// Posts one bank row as a JournalEntry, marked as not an adjustment, with lines from
        /// BuildJournalLines for the row. No DocNumber is sent. Unlike the purchase paths, a
        /// failure also sets Status to Error.
        /// </summary>
        private void AddJounralEntry(BankTransactionsRow transaction)
        {
            string strXML = string.Empty;
            Logger.log.Info("Adding Journal Entry:" + transaction.TranDate.ToShortDateString() + "-" + transaction.Amount.ToString("C2") + "-" + transaction.Account);
            try
            {
                strXML = "<JournalEntry xmlns=\"http://schema.intuit.com/finance/v3\" Domain=\"QBO\" sparse=\"false\">" + Environment.NewLine;
                strXML = strXML + string.Format("<TxnDate>{0}</TxnDate>", transaction.TranDate.ToString("yyyy-MM-dd")) + Environment.NewLine;
                // The adjustment flag is fixed to false here. Only the public AddJournalEntry can
                // send true.
                strXML = strXML + " <Adjustment>false</Adjustment>" + Environment.NewLine;
                strXML = strXML + BuildJournalLines(transaction) + Environment.NewLine;
                strXML = strXML + "</JournalEntry>" + Environment.NewLine;
                string requestAppURI = string.Format(ADDJOURNAL, QBOSession.AccessToken.Realm, CurrentRequestId.ToString(), isProduction ? productionUrlBase : sandboxUrlBase);

                string response = PostXML(strXML, requestAppURI);

                BankTransactionsDataTable returnDT = new BankTransactionsDataTable();
                ParsePurhcaseResponse(response, "JournalEntry", returnDT, bankTransactionRowMapper);
                transaction.AcctSoftID = returnDT[0]["TxnId"].ToString();
                transaction.Status = "Imported";
            }
            catch (Exception ex)
            {
                Logger.log.Error("Error adding Journal Entry transaction.", ex);
                // Setting Status to Error as well as Message marks the row apart from rows that
                // have not been tried yet.
                transaction.Status = "Error";
                transaction.Message = ex.Message;
            }


        }

        /// <summary>
        /// The deposit is posted as a journal entry, with the same journal lines as
        /// AddJounralEntry.
        /// </summary>
        private void AddJounralDeposit(BankTransactionsRow transaction)
        {
            string strXML = string.Empty;
            Logger.log.Info("Adding Journal Entry:" + transaction.TranDate.ToShortDateString() + "-" + transaction.Amount.ToString("C2") + "-" + transaction.Account);
            try
            {
                strXML = "<JournalEntry xmlns=\"http://schema.intuit.com/finance/v3\" Domain=\"QBO\" sparse=\"false\">" + Environment.NewLine;
                strXML = strXML + string.Format("<TxnDate>{0}</TxnDate>", transaction.TranDate.ToString("yyyy-MM-dd")) + Environment.NewLine;
                strXML = strXML + " <Adjustment>false</Adjustment>" + Environment.NewLine;
                // This body is built in exactly the same way as AddJounralEntry, so a change to
                // one should be made to both.
                strXML = strXML + BuildJournalLines(transaction) + Environment.NewLine;
                strXML = strXML + "</JournalEntry>" + Environment.NewLine;
                string requestAppURI = string.Format(ADDJOURNAL, QBOSession.AccessToken.Realm, CurrentRequestId.ToString(), isProduction ? productionUrlBase : sandboxUrlBase);

                string response = PostXML(strXML, requestAppURI);

                BankTransactionsDataTable returnDT = new BankTransactionsDataTable();
                ParsePurhcaseResponse(response, "JournalEntry", returnDT, bankTransactionRowMapper);
                transaction.AcctSoftID = returnDT[0]["TxnId"].ToString();
                transaction.Status = "Imported";
            }
            catch (Exception ex)
            {
                Logger.log.Error("Error adding Journal Entry transaction.", ex);
                // Failure handling matches AddJounralEntry: the error is logged, Status is set to
                // Error and the message is kept on the row.
                transaction.Status = "Error";
                transaction.Message = ex.Message;
            }


        }

        /// <summary>
        /// Posts a caller-built journal entry with its own line table. Unlike the private adders,
        /// it logs and rethrows on failure, so the caller must handle errors.
        /// </summary>
        public override void AddJournalEntry(ref JournalEntryRow journalentry, JournalLineDataTable journallines)
        {
            string strXML = string.Empty;
            try
            {
                strXML = "<JournalEntry xmlns=\"http://schema.intuit.com/finance/v3\" Domain=\"QBO\" sparse=\"false\">" + Environment.NewLine;
                strXML = strXML + string.Format("<TxnDate>{0}</TxnDate>", journalentry.TxnDate.ToString("yyyy-MM-dd")) + Environment.NewLine;
                // IsAdjustment picks between true and false for the Adjustment element, and both
                // branches add a newline.
                strXML = journalentry.IsAdjustment ? strXML + " <Adjustment>true</Adjustment>" + Environment.NewLine : strXML + " <Adjustment>false</Adjustment>" + Environment.NewLine;
                // RefNumber is HTML encoded.
                strXML = string.IsNullOrEmpty(journalentry.RefNumber) ? strXML : strXML + string.Format("<DocNumber>{0}</DocNumber>" + Environment.NewLine, HttpUtility.HtmlEncode(journalentry.RefNumber));
                // This BuildJournalLines overload takes the line table instead of a bank row.
                strXML = strXML + BuildJournalLines(journallines) + Environment.NewLine;
                strXML = strXML + "</JournalEntry>" + Environment.NewLine;
                string requestAppURI = string.Format(ADDJOURNAL, QBOSession.AccessToken.Realm, CurrentRequestId.ToString(), isProduction ? productionUrlBase : sandboxUrlBase);

                string response = PostXML(strXML, requestAppURI);


                BankTransactionsDataTable returnDT = new BankTransactionsDataTable();
                // The response is parsed into a local table that is not read afterwards. Nothing
                // from the response is written back to journalentry.
                ParsePurhcaseResponse(response, "JournalEntry", returnDT, bankTransactionRowMapper);
            }
            catch (Exception ex)
            {
                Logger.log.Error("Error adding Journal Entry transaction.", ex);
                // Rethrowing keeps the original stack trace for the caller after logging.
                throw;
            }

        }


        /// <summary>
        /// Gets deposits in a date range and keeps only those whose BankAcct equals the FullName of
        /// the one account matching accountName.
        /// </summary>
        public BankTransactionsDataTable GetDeposits(DateTime iStartDate, DateTime iEndDate, string accountName)
        {

            BankTransactionsDataTable retValue = new BankTransactionsDataTable();
            BankTransactionsDataTable tmpValue = new BankTransactionsDataTable();
            BankTransactionsRow newrow;
            string[] filters = { "startdate", "enddate" };
            // The dates are turned into short-date strings and parsed back with DateTime.Parse
            // under the same current culture, so the two steps read the format the same way.
            string[] filtervalues = { iStartDate.ToShortDateString(), iEndDate.ToShortDateString() };
            GetDeposits(filters, filtervalues, ref tmpValue);
            // The account must match exactly one row. No match or several matches both take the
            // error branch.
            dvAccounts.RowFilter = "Fullname like '" + accountName.FilterSafeString() + "'";
            string account;
            if (1 == dvAccounts.Count)
            {
                account = dvAccounts[0]["FullName"].ToString();
            }
            else
            {
                Logger.log.Error("Invalid Account passed for getting transactions. Account:" + accountName);
                // The error branch assigns this literal, and the filter loop below then compares
                // each BankAcct against it.
                account = "adfasdfaasdf";
            }
            // The filter is cleared here, so dvAccounts again shows every row to later callers.
            dvAccounts.RowFilter = "";
            account = account.Trim();
            foreach (BankTransactionsRow transaction in tmpValue)
            {
                // The comparison is exact and case-sensitive against the trimmed FullName, and
                // BankAcct is not trimmed.
                if (transaction["BankAcct"].ToString().Equals(account))
                {
                    newrow = retValue.NewBankTransactionsRow();
                    // ItemArray copies the column values into a row that belongs to retValue,
                    // because a row cannot be added to a second table.
                    newrow.ItemArray = transaction.ItemArray;
                    retValue.AddBankTransactionsRow(newrow);

                }
            }

            return retValue;
        }

        /// <summary>
        /// The filter argument is ignored. filtervalue is passed under the key Balance, and that
        /// case ignores its value, so this always asks for invoices with Balance &gt; '0'.
        /// </summary>
        public override InvoiceDataTable GetInvoices(string filter, string filtervalue)
        {
            string[] filters = { "Balance" };
            string[] filtervalues = { filtervalue };
            return GetInvoices(filters, filtervalues);
        }
        /// <summary>
        /// Reads invoices by the count-then-page scheme. Besides the date and reference keys, it
        /// accepts balance, which ignores its value, and customerref.
        /// </summary>
        public override InvoiceDataTable GetInvoices(string[] filters, string[] filtervalues)
        {
            Logger.log.Debug("Getting Invoices");
            InvoiceDataTable retValue = new InvoiceDataTable();
            string whereclause = string.Empty;
            for (int filtercounter = 0; filtercounter < filters.Length; filtercounter++)
            {

                switch (filters[filtercounter].ToLower())
                {
                    case "startdate":
                        whereclause += string.Format(" TxnDate >= '{0}' and ", DateTime.Parse(filtervalues[filtercounter]).ToString("yyyy-MM-dd"));
                        break;
                    case "enddate":
                        whereclause += string.Format(" TxnDate <= '{0}' and ", DateTime.Parse(filtervalues[filtercounter]).ToString("yyyy-MM-dd"));
                        break;
                    case "refnumber":
                        whereclause += string.Format(" DocNumber like '{0}' and ", (filtervalues[filtercounter] ?? string.Empty).Replace("'", "\\'"));
                        break;
                    case "balance":
                        // Balance takes no value and always adds a fixed clause.
                        whereclause += string.Format(" Balance > '0' and ");
                        break;
                    case "customerref":
                        whereclause += string.Format(" CustomerRef like '{0}' and ", (filtervalues[filtercounter] ?? string.Empty).Replace("'", "\\'"));
                        break;
                }
            }

            whereclause = whereclause.Substring(0, whereclause.Length - 4);
            string requestProfileCountUrl = string.Format(INVOICEEQUERYCOUNT, QBOSession.AccessToken.Realm, whereclause, isProduction ? productionUrlBase : sandboxUrlBase);
            var RequestURL = QBOSession.Request().Get().ForUrl(requestProfileCountUrl);
            string response = RequestURL.ToString();
            int EntryCount = GetReturnCount(response);
            Logger.log.Info("Getting Invoices-Retrieving:" + EntryCount.ToString());
            int start = 1;

            // Paging continues until retValue reaches the count, and each page starts one past the
            // rows already parsed.
            while (retValue.Count < EntryCount)
            {
                start = retValue.Count + 1;
                string requestURL = string.Format(INVOICEQUERY, QBOSession.AccessToken.Realm, whereclause, isProduction ? productionUrlBase : sandboxUrlBase, start);
                Logger.log.Debug("Getting GetInvoics-URL:" + requestURL);
                RequestURL = QBOSession.Request().Get().ForUrl(requestURL);
                string txt1 = new string(RequestURL.ToString().ToCharArray().Where(ch => XmlConvert.IsXmlChar(ch)).ToArray());
                Logger.log.Debug("Getting Invoices-Response:" + Environment.NewLine + txt1);
                // This loop has no empty-page check, so it relies on each page adding rows until
                // the count is reached.
                ParseInvoiceResponse(txt1, retValue, "Invoice");
            }
            Logger.log.Info("Getting Invoices-Returned:" + retValue.Count.ToString());
            return retValue;
        }

        /// <summary>
        /// Appends invoices to the caller's existing table as bank transaction rows, using the same
        /// filters as GetInvoices. Rows already present are kept.
        /// </summary>
        public override void GetInvoicesAsReceivePayments(ref BankTransactionsDataTable invoices, string[] filters, string[] filtervalues)
        {
            Logger.log.Debug("Getting Invoices");
            // Rows already in the table are counted first, so paging measures only the rows this
            // call adds.
            int currentcount = invoices.Rows.Count;
            BankTransactionsRow newrow;
            string whereclause = string.Empty;
            for (int filtercounter = 0; filtercounter < filters.Length; filtercounter++)
            {

                switch (filters[filtercounter].ToLower())
                {
                    case "startdate":
                        whereclause += string.Format(" TxnDate >= '{0}' and ", DateTime.Parse(filtervalues[filtercounter]).ToString("yyyy-MM-dd"));
                        break;
                    case "enddate":
                        whereclause += string.Format(" TxnDate <= '{0}' and ", DateTime.Parse(filtervalues[filtercounter]).ToString("yyyy-MM-dd"));
                        break;
                    case "refnumber":
                        whereclause += string.Format(" DocNumber like '{0}' and ", (filtervalues[filtercounter] ?? string.Empty).Replace("'", "\\'"));
                        break;
                    case "balance":
                        whereclause += string.Format(" Balance > '0' and ");
                        break;
                    case "customerref":
                        whereclause += string.Format(" CustomerRef like '{0}' and ", (filtervalues[filtercounter] ?? string.Empty).Replace("'", "\\'"));
                        break;
                }
            }

            whereclause = whereclause.Substring(0, whereclause.Length - 4);
            string requestProfileCountUrl = string.Format(INVOICEEQUERYCOUNT, QBOSession.AccessToken.Realm, whereclause, isProduction ? productionUrlBase : sandboxUrlBase);
            var RequestURL = QBOSession.Request().Get().ForUrl(requestProfileCountUrl);
            string response = RequestURL.ToString();
            int EntryCount = GetReturnCount(response);
            Logger.log.Info("Getting Invoices-Retrieving:" + EntryCount.ToString());
            int start = 1;

            // The loop counts only new rows. If the table held 10 rows and the query counts 3, it
            // runs while Count - 10 < 3.
            while (invoices.Count - currentcount < EntryCount)
            {
                // Start is relative to this query. With 10 rows already present and none added
                // yet, start is 10 + 1 - 10 = 1.
                start = invoices.Count + 1 - currentcount;
                string requestURL = string.Format(INVOICEQUERY, QBOSession.AccessToken.Realm, whereclause, isProduction ? productionUrlBase : sandboxUrlBase, start);
                Logger.log.Debug("Getting GetInvoics-URL:" + requestURL);
                RequestURL = QBOSession.Request().Get().ForUrl(requestURL);
                string txt1 = new string(RequestURL.ToString().ToCharArray().Where(ch => XmlConvert.IsXmlChar(ch)).ToArray());
                Logger.log.Debug("Getting Invoices-Response:" + Environment.NewLine + txt1);
                // Parsed invoices are added to the caller's table as bank transaction rows.
                ParseInvoiceResponseToBankTrans(txt1, invoices, "Invoice");
            }
            Logger.log.Info("Getting Invoices-Returned:" + invoices.Count.ToString());

        }


        /// <summary>
        /// The date bounds are inclusive, as in the shared filter builder.
        /// </summary>
        private InvoiceDataTable GetInvoices(DateTime iStartDate, DateTime iEndDate)
        {
            // The date range is passed through the shared filter builder as the startdate and
            // enddate keys.
            string[] filters = { "startdate", "enddate" };
            // The short-date strings are parsed back under the same culture in the filter builder.
            string[] filtervalues = { iStartDate.ToShortDateString(), iEndDate.ToShortDateString() };
            return GetInvoices(filters, filtervalues);
        }
    }
}

/*
 * Reads purchases, checks, credit-card charges, bill payments, journal entries and deposits from
 * QuickBooks Online, and writes checks, credit-card purchases and journal entries back to it as
 * XML posts. Every read first runs a count query through QboApiCall and GetReturnCount, then
 * requests pages until the target table holds that many rows. Each page has its non-XML characters
 * stripped and is handed to a parser that appends rows. Writes start in the Insert methods, which
 * shorten RefNo and dispatch on TranType to an Add helper; the helper builds the XML, posts it
 * with PostXML to a template filled with _realmId and CurrentRequestId, and records the new TxnId
 * and Status on the row. Lookups share the dvAccounts, dvCheckPayees and dvLocations views, and
 * each lookup overwrites the view's RowFilter, so a result holds only until the next filter is
 * set.
 */
using AcctingBaseClass;
using log4net;
using System;
using System.Linq;
using System.Data;
using System.Reflection;
using System.Diagnostics;
using System.Xml;
using System.Security.Policy;
using System.Web;
using System.Security.AccessControl;
using VelvoTix.CommonClasses;
using VelvoTix.CommonClasses.CommonFucntions;
using static VelvoTix.CommonClasses.CommonTables;

namespace QuickBooksOnline
{
    public partial class QBOProviderOAuth2
    {
		/// <summary>
		/// Appends to the caller's table the bill payments dated from iStartDate to iEndDate whose
		/// BankAcct matches iAcctName. Any failure is logged and rethrown, and rows imported before
		/// the failure stay in bankTranList.
		/// </summary>
		public override void GetBillPayCreditCard(ref BankTransactionsDataTable bankTranList, string iAcctName, DateTime iStartDate, DateTime iEndDate)
		{
			Logger.log.Debug("Getting Credit Card Bill Payments for:"+iAcctName);
			try
			{
				// ImportRow copies each row, since a DataRow can belong to only one table.
				foreach (BankTransactionsRow row in GetBillPaymentsForAccount(iAcctName, iStartDate, iEndDate))
					bankTranList.ImportRow(row);

				// AcceptChanges marks every row of bankTranList as unchanged, including rows it
				// held before this call.
				bankTranList.AcceptChanges();
			}
			catch (Exception excpt)
			{
				Logger.log.Error("There was error getting Checks Issued for account:" + iAcctName, excpt);
				throw;
			}
		}

        /// <summary>
        /// Get Purchases and ChecksIssued
        /// -Check Status: By Adding "PaymentType='Check'" to the query we can get Checks
        /// -CC Status:By adding "PaymentType='CreditCard'" we can get purchases went on by credit card			
        /// </summary>
        private BankTransactionsDataTable GetPurchases(DateTime iStartDate, DateTime iEndDate,string PaymentType)
        {
			Logger.log.Debug("Getting Purhcases");
            // Both bounds use inclusive comparisons on date-only strings, so transactions dated
            // exactly on iStartDate or iEndDate are included. Example: 2-Jan to 5-Jan returns
            // the 2nd through the 5th.
            string filterString = string.Format(" TxnDate >= '{0}' and TxnDate <= '{1}' ", iStartDate.ToString("yyyy-MM-dd"), iEndDate.ToString("yyyy-MM-dd"));

            BankTransactionsDataTable dt = new BankTransactionsDataTable();

            // The count template depends on PaymentType: "Check" and "CreditCard" use their own
            // count queries, and any other value, including the empty string passed by
            // GetPayments, keeps the general purchase count.
            string qboCountquery = string.Format(PURCHASEQUERYCOUNT, _realmId, filterString, "");
			switch(PaymentType)
			{
				case "Check":
					qboCountquery = string.Format(CHECKQUERYCOUNT, _realmId, filterString, "");
					break;
				case "CreditCard":
					qboCountquery = string.Format(CREDITCARDQUERYCOUNT, _realmId, filterString, "");
					break;
			}

			// returnCount is the total the service reports for this filter; the loop below keeps
			// requesting pages until dt holds that many rows.
			string qboCountresult = QboApiCall(qboCountquery).ToString();
            int returnCount = GetReturnCount(qboCountresult);
			Logger.log.Info("Getting Purhcases-Retrieving:"+returnCount.ToString());
			int startpositon = 1;
            string qboQuery = string.Format(PURCHASEQUERY,_realmId, filterString, "", startpositon);
            // Each pass asks for the page that starts just after the rows already parsed. Example:
            // with 1200 matches and a first page that yields 1000 rows, the second request starts
            // at position 1001 and the loop ends once dt.Count reaches 1200.
            while (dt.Count < returnCount)
            {
                startpositon = dt.Count + 1;
				// The page query makes the same choice as the count query, so the rows fetched
				// come from the same view that was counted.
				switch(PaymentType)
				{
					case "Check":
						qboQuery = string.Format(CHECKQUERY,_realmId, filterString, "", startpositon);
						break;
					case "CreditCard":
						qboQuery = string.Format(CREDITCARDQUERY,_realmId, filterString, "", startpositon);
						break;
					default:
						qboQuery = string.Format(PURCHASEQUERY,_realmId, filterString, "", startpositon);
						break;
				}
				Logger.log.Debug("Getting Purchases-URL:" + qboQuery);
				// Characters that are not permitted in XML are dropped from the response text
				// before parsing, so one stray character anywhere in the reply does not make the
				// whole page unparseable.
				var qboResult = new string((from ch in QboApiCall(qboQuery).ToString()
											where XmlConvert.IsXmlChar(ch)
											select ch).ToArray());

				Logger.log.Debug("Getting Purchases-Response:" + Environment.NewLine + qboResult);
				// Parsed rows are appended to dt through bankTransactionRowMapper, and that growth
				// in dt.Count is what moves the start position forward.
				base.ParsePurhcaseResponse(qboResult, "Purchase", dt, bankTransactionRowMapper);
            }
			Logger.log.Debug("Getting Purchases-Returned:" +dt.Count.ToString());
            return dt;

        }

        /// <summary>
        /// Get Bill Payments
        /// </summary>
        private BankTransactionsDataTable GetBillPayments(DateTime iStartDate, DateTime iEndDate)
        {
			Logger.log.Debug("Getting Bill Payments");
            string filterString = string.Format(" TxnDate >= '{0}' and TxnDate <= '{1}' ", iStartDate.ToString("yyyy-MM-dd"), iEndDate.ToString("yyyy-MM-dd"));

            BankTransactionsDataTable dt = new BankTransactionsDataTable();

            string qboCountquery = string.Format(BILLPAYMENTQUERYCOUNT, _realmId, filterString, "");
            string qboCountresult = QboApiCall(qboCountquery).ToString();
            int returnCount = GetReturnCount(qboCountresult);
			Logger.log.Debug("Getting GetBillPayments-Retrieving:"+returnCount.ToString());
            // Unlike GetPurchases, the start position advances by a fixed 1000 rather than by the
            // number of rows parsed. Example: with returnCount 2500, requests start at 1, 1001 and
            // 2001; with returnCount 0, no page is requested.
            for (int startpositon = 1; startpositon <= returnCount; startpositon = 1000 + startpositon)
            {
                string qboQuery = string.Format(BILLPAYMENTQUERY, _realmId, filterString, "", startpositon);
				Logger.log.Debug("Getting BillPaymentChecks-URL:" + qboQuery);

				var qboResult = new string((from ch in QboApiCall(qboQuery).ToString()
											where XmlConvert.IsXmlChar(ch)
											select ch).ToArray());

				Logger.log.Debug("Getting Bill Payment-Response:" + Environment.NewLine + qboResult);
                // Each page's bill payments are appended to dt, so the table accumulates across
                // all pages.
                base.ParseBillPaymentResponse(qboResult, "BillPayment",dt);
            }
			Logger.log.Debug("Getting Bill Payments-Returned:" +dt.Count.ToString());
            return dt;

        }

        /// <summary>
        /// Returns every purchase of any payment type plus every bill payment in the date range, in
        /// one table with all amounts made non-negative.
        /// </summary>
        public override BankTransactionsDataTable GetPayments(DateTime startDate, DateTime endDate)
        {
			Logger.log.Debug("Start GettingPayments");
            // The empty PaymentType selects the general purchase queries in GetPurchases.
            BankTransactionsDataTable resultDT = GetPurchases(startDate, endDate, "");
            BankTransactionsDataTable billPayments = GetBillPayments(startDate, endDate);
            foreach (BankTransactionsRow row in billPayments)
                resultDT.Rows.Add(row.ItemArray);
			Logger.log.Debug("end GettingPayments");
			foreach (BankTransactionsRow row in resultDT)
			{
				// Amounts are made positive: -25.00 becomes 25.00, 25.00 stays 25.00 and 0 stays
				// 0. The sign is not kept anywhere on the row.
				row.Amount = (Convert.ToDouble(row.Amount)) > 0 ? Convert.ToDecimal(row.Amount) : -Convert.ToDecimal(row.Amount);
			}
			return resultDT;
        }
        /// <summary>
        /// Get CC Transactions
        /// </summary>
        public override BankTransactionsDataTable GetCreditCardTransactions(string iAcctName,DateTime iStartDate, DateTime iEndDate)
        {
			// Fetches all credit-card purchases in the range, then keeps only those whose BankAcct
			// equals the FullName of the single credit-card account matching iAcctName.
			Logger.log.Debug("Getting CCTrans");
            BankTransactionsDataTable resultDT = new BankTransactionsDataTable();
            try
            {
                resultDT = GetPurchases(iStartDate, iEndDate, @"CreditCard");
                // A fresh DataView over GetCreditCardAccts() is used, so the shared dvAccounts
                // filter is not touched here.
                DataView dv = new DataView(GetCreditCardAccts());
                // The name passes through CommonFunctions.FilterSafeString before it goes into the
                // RowFilter expression. With no wildcard in the value, like compares it against
                // the whole FullName.
                dv.RowFilter = "Fullname like '" + CommonFunctions.FilterSafeString(iAcctName) + "'";
                string bankAcctName = "";

                // Exactly one match is required; zero or several matches are logged as an invalid
                // account.
                if (dv.Count == 1)
                {
                    // Name    : Credit Card 5436
                    bankAcctName =  dv[0]["FullName"].ToString();
                }
                else
                {
                    Logger.log.Error("Invalid Account passed for getting transactions. Account:" + iAcctName);
                    // With no single match, this fixed value becomes the comparison name, so the
                    // loop below deletes every row whose BankAcct differs from it.
                    bankAcctName = "adfasdfaasdf";
                }
                // The name is trimmed before the ordinal, case-sensitive Equals below, so trailing
                // spaces in FullName do not prevent a match.
                bankAcctName = bankAcctName.Trim();
                // Delete all rows that don't belong to this account
                for (int i = 0; i < resultDT.Count; i++)
                {
                    if (!resultDT.Rows[i]["BankAcct"].ToString().Equals(bankAcctName))
                    {

                        resultDT.Rows[i].Delete();
                    }
                }

                // AcceptChanges commits the deletions, so the returned table holds only rows for
                // the matched account.
                resultDT.AcceptChanges();
            }
            catch (Exception excpt)
            {
                Logger.log.Error("There was error getting CC Transacctions for account:" + iAcctName
                    , excpt);
                // The exception is rethrown after logging, so callers see the original failure.
                throw;
            }
            return resultDT;

        }

        /// <summary>
        /// Applies the same single-account filter as GetCreditCardTransactions to bill payments,
        /// but looks the name up in the shared dvAccounts view. That view's RowFilter is left set
        /// to this account afterwards; the Add helpers set their own filter before each lookup.
        /// </summary>
        private BankTransactionsDataTable GetBillPaymentsForAccount(string accountName, DateTime startDate, DateTime endDate)
        {
			Logger.log.Debug("Getting Bill Payments for Account");
            BankTransactionsDataTable resultDT = new BankTransactionsDataTable();
            try
            {

                resultDT = GetBillPayments(startDate, endDate);
                dvAccounts.RowFilter = "Fullname like '" + CommonFunctions.FilterSafeString(accountName) + "'";
                string bankAcctName = "";

                if (dvAccounts.Count == 1)
                {
                    // Name    : Credit Card 5436
                    bankAcctName = dvAccounts[0]["FullName"].ToString();
                }
                else
                {
                    Logger.log.Error("Invalid Account passed for getting transactions. Account:" + accountName);
                    bankAcctName = "adfasdfaasdf";
                }
                // Delete all rows that don't belong to this account
                for (int i = 0; i < resultDT.Count; i++)
                {
                    // No Trim is applied here, so BankAcct must equal FullName character for
                    // character, including any surrounding spaces.
                    if (!resultDT.Rows[i]["BankAcct"].ToString().Equals(bankAcctName))
                    {

                        resultDT.Rows[i].Delete();
                    }
                }

                resultDT.AcceptChanges();
            }
            catch (Exception excpt)
            {
                Logger.log.Error("There was error getting Bill Payments for account:" + accountName
                    , excpt);
                throw;
            }
            return resultDT;
        }

        /// <summary>
        /// Inserts Transaction into QB
        /// </summary>
		public override void InsertBankTransaction(ref BankTransactionsRow transaction, bool isVatIncluded)
        {
			//QBO auto generates the RefNo based on the DocNumber we provide
			// so we need to trucate that to 11 characters as that is Max allowed in QBO
			if (transaction.RefNo != null)
			{
				// Removing leading 0's
				transaction.RefNo = transaction.RefNo.Trim();
				// Example: " 000012345678901234 " becomes "12345678901234" (14 characters) after
				// both trims, and the Substring below keeps the last 11, "45678901234".
				transaction.RefNo = transaction.RefNo.TrimStart('0');
				// If still greater than 11 characters that we need to take the rightmost characters
				if (transaction.RefNo.Length > 11)
				{
					transaction.RefNo = transaction.RefNo.Substring(transaction.RefNo.Length - 11, 11);
				}
			}
			// "Check" rows are posted as check purchases and "Deposit" rows as journal entries.
			// "Payment" is accepted without posting, and any other type is passed over with no
			// error, unlike InsertCreditCardTransaction. The helpers catch their own failures and
			// write them to the row's Message instead of throwing.
			switch (transaction.TranType)
			{
				case "Check":
					//PQBO-913
					AddCheckTransaction(transaction, isVatIncluded);
					break;
				case "Deposit":
					// On failure AddJounralEntry also sets Status to "Error", while
					// AddCheckTransaction leaves Status as it was.
					AddJounralEntry(transaction);
					break;
				//BC-648: Launch in market for Payment
				case "Payment":
					break;
			}
        }

        /// <summary>
        /// Inserts Transaction into QB
        /// </summary>
		public override void InsertCreditCardTransaction(ref BankTransactionsRow transaction, bool iIncludeVAT)
        {
			// Here RefNo is cut to its rightmost 11 characters with no trimming of spaces or
			// leading zeros. Example: "ABC12345678901" becomes "12345678901".
			Logger.log.Debug("Enter:" + MethodInfo.GetCurrentMethod().Name);
			try
			{
				if (transaction.RefNo != null)
				{
					if (transaction.RefNo.Length > 11)
					{
						transaction.RefNo = transaction.RefNo.Substring(transaction.RefNo.Length - 11, 11);
					}
				}
				// "CC" and "CC Credit" both go to AddCCTransaction, which decides between credit
				// and charge from the sign of Amount. "Bill Payment" is accepted without posting,
				// and any other type throws, which is logged and rethrown. Failures inside
				// AddCCTransaction end up in the row's Message, not in this catch.
				switch (transaction.TranType)
				{
					case "CC":
					case "CC Credit":
						AddCCTransaction(transaction, iIncludeVAT);
						break;
					case "Bill Payment":
						break;
					default:
						throw new Exception("Invalid Transaction Type");
				}
				Logger.log.Debug("Exit:" + MethodInfo.GetCurrentMethod().Name);
			}
			catch (Exception excpt)
			{
				Logger.log.Error(MethodInfo.GetCurrentMethod().Name, excpt);
				throw excpt;
			}
        }
        /// <summary>
        /// Adds a credit card transaction into QuickBooks as Purchase
        /// </summary>
        private void AddCCTransaction(BankTransactionsRow transaction, bool includeVat)
        {

            // Builds Purchase XML in a fixed element order, posts it, and stores the created
            // transaction's TxnId on the row. Any failure, such as no matching account or payee, a
            // rejected post or an unreadable reply, is caught, logged and copied to
            // transaction.Message, leaving Status unchanged.
            string strRequest = string.Empty;
            string credAcctName = string.Empty;
            int credAcctID = 0;

            string payeeName = string.Empty;
            int payeeID = 0;

            int LocationID = 0;
            string LocationName = string.Empty;
            // A positive Amount adds <Credit>true</Credit>, and TotalAmt always carries the
            // absolute value. Example: -42.50 posts TotalAmt 42.50 as a charge, and 42.50 posts
            // TotalAmt 42.50 with Credit true.
            bool isCredit = transaction.Amount > 0;


            Logger.log.Info("Adding CC Transaction to Purchase:" + transaction.TranDate.ToShortDateString() + "-" + transaction.Amount.ToString("C2") + "-" + transaction.Payee);

            decimal amount = transaction.Amount > 0 ? transaction.Amount : -transaction.Amount;
            try
            {
                // Sets the shared dvAccounts filter. Indexing [0] below throws when no account
                // matches, and the catch turns that into the row's Message.
                dvAccounts.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(transaction.BankAcct) + "'";
                credAcctName = transaction.BankAcct;
                credAcctID = int.Parse(dvAccounts[0]["ID"].ToString());
                strRequest = @"<Purchase xmlns=""http://schema.intuit.com/finance/v3"" sparse=""false"">" + Environment.NewLine;
                strRequest = strRequest + "<PaymentType>CreditCard</PaymentType>" + Environment.NewLine;
                // The account ID is the element value, and the name is HTML-encoded because it
                // sits inside an attribute.
                strRequest = strRequest + string.Format(@"<AccountRef name=""{0}"">{1}</AccountRef>", HttpUtility.HtmlEncode(credAcctName), credAcctID) + Environment.NewLine;

                if (!String.IsNullOrEmpty(transaction.Payee))
                {
                    // The payee is looked up by FullName in dvCheckPayees, and its ListID becomes
                    // the EntityRef. An unknown payee fails at [0].
                    dvCheckPayees.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(transaction.Payee) + "'";
                    payeeName = transaction.Payee;
                    payeeID = int.Parse(dvCheckPayees[0]["ListID"].ToString());
                    strRequest = strRequest + string.Format(@"<EntityRef name=""{0}"">{1}</EntityRef>", HttpUtility.HtmlEncode(payeeName), payeeID) + Environment.NewLine;
                }
                // A Location, when present, is resolved through dvLocations and written as
                // DepartmentRef.
                if (!String.IsNullOrEmpty(transaction.Location))
                {
                    dvLocations.RowFilter = "FullName like '" +CommonFunctions.FilterSafeString(transaction.Location) + "'";
					LocationName = transaction.Location;
                    LocationID = int.Parse(dvLocations[0]["ListID"].ToString());
                    strRequest = strRequest + string.Format(@"<DepartmentRef name=""{0}"">{1}</DepartmentRef>", HttpUtility.HtmlEncode(LocationName), LocationID) + Environment.NewLine;
                }
                // DocNumber is written even when RefNo is empty. HtmlEncode escapes characters
                // such as <, & and quotes so user text cannot break the XML.
                strRequest = strRequest + string.Format("<DocNumber>{0}</DocNumber>", HttpUtility.HtmlEncode(transaction.RefNo)) + Environment.NewLine;
                // F2 fixes two decimals: 42.5 is sent as 42.50.
                strRequest = strRequest + string.Format("<TotalAmt>{0}</TotalAmt>", amount.ToString("F2")) + Environment.NewLine;
                strRequest = strRequest + string.Format("<TxnDate>{0}</TxnDate>", transaction.TranDate.ToString("yyyy-MM-dd")) + Environment.NewLine;

                // Item-based lines are built when ItemRef is set, and account-based lines
                // otherwise; both builders read the whole row.
                if (!string.IsNullOrEmpty(transaction.ItemRef))
                    strRequest = strRequest + BuildItemBaseExpenseLines(transaction) + Environment.NewLine;
                else
                    strRequest = strRequest + BuildAccountBaseExpenseLines(transaction) + Environment.NewLine;

                //PQBO-913
                strRequest = includeVat ? strRequest + "<GlobalTaxCalculation>TaxInclusive</GlobalTaxCalculation>" + Environment.NewLine : strRequest;

                // For credit-card purchases the memo goes into PrivateNote, while
                // AddCheckTransaction writes it to a Memo element.
                if (!string.IsNullOrEmpty(transaction.Memo))
                    strRequest = strRequest + string.Format("<PrivateNote>{0}</PrivateNote>", HttpUtility.HtmlEncode(transaction.Memo)) + Environment.NewLine;
                if (isCredit)
                    strRequest = strRequest + "<Credit>true</Credit>" + Environment.NewLine;

                strRequest = strRequest + "</Purchase>" + Environment.NewLine;

				// ADDPURCHASE is filled with the realm and the current request id, and PostXML
				// returns the service's reply text.
				string qboQuery = string.Format(ADDPURCHASE, _realmId, CurrentRequestId.ToString());
				var strResult = PostXML(strRequest,qboQuery);

				BankTransactionsDataTable dt = new BankTransactionsDataTable();
				// The reply is parsed like a query page, and its first row's TxnId links the local
				// row to the created purchase.
				base.ParsePurhcaseResponse(strResult, "Purchase", dt, bankTransactionRowMapper);
                transaction.AcctSoftID = dt[0]["TxnId"].ToString();
                transaction.Status = "Imported";
            }
            catch (Exception excpt)
            {
                Logger.log.Error("Error adding CC transaction.", excpt);
                transaction.Message = excpt.Message;
            }
        }
        /// <summary>
        /// Adds a check transaction into QuickBooks as Purchase
        /// </summary>
		private void AddCheckTransaction(BankTransactionsRow transaction, bool includeVat)
        {

            // Posts a check-type Purchase the same way as AddCCTransaction, with these
            // differences: an unknown payee gets a readable message, the line style comes from
            // TranItems, Memo and PrintStatus elements are used, DocNumber is sent only when RefNo
            // is non-empty, and no DepartmentRef is written.
            string strRequest = string.Empty;
            string credAcctName = string.Empty;
            int credAcctID = 0;

            string payeeName = string.Empty;
            int payeeID = 0;
            bool isCredit = transaction.Amount > 0;


            Logger.log.Info("Adding CheckTransaction to Purchase:" + transaction.TranDate.ToShortDateString() + "-" + transaction.Amount.ToString("C2") + "-" + transaction.Payee);

            // TotalAmt takes the absolute value, and no Credit element is written for checks
            // whatever the sign.
            decimal amount = transaction.Amount > 0 ? transaction.Amount : -transaction.Amount;
            try
            {
                dvAccounts.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(transaction.BankAcct) + "'";
                credAcctName = transaction.BankAcct;
                credAcctID = int.Parse(dvAccounts[0]["ID"].ToString());
                strRequest = @"<Purchase xmlns=""http://schema.intuit.com/finance/v3"" sparse=""false"">" + Environment.NewLine;
                strRequest = strRequest + "<PaymentType>Check</PaymentType>" + Environment.NewLine;
                strRequest = strRequest + string.Format(@"<AccountRef name=""{0}"">{1}</AccountRef>", HttpUtility.HtmlEncode(credAcctName), credAcctID) + Environment.NewLine;

                if (!String.IsNullOrEmpty(transaction.Payee))
                {
                    dvCheckPayees.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(transaction.Payee) + "'";
                    // The count is checked explicitly so the row's Message carries this sentence
                    // instead of an index error.
                    if (dvCheckPayees.Count == 0)
                    {
                        throw new Exception("Payee is not in QuickBooks Online.");
                    }
                    payeeName = transaction.Payee;
                    payeeID = int.Parse(dvCheckPayees[0]["ListId"].ToString());
                    strRequest = strRequest + string.Format(@"<EntityRef name=""{0}"">{1}</EntityRef>", HttpUtility.HtmlEncode(payeeName), payeeID) + Environment.NewLine;
                }
                strRequest = strRequest + string.Format("<TotalAmt>{0}</TotalAmt>", amount.ToString("F2")) + Environment.NewLine;
                strRequest = strRequest + string.Format("<TxnDate>{0}</TxnDate>", transaction.TranDate.ToString("yyyy-MM-dd")) + Environment.NewLine;

                // Item-based lines are chosen only when TranItems contains exactly
                // "<IsItems>True</IsItems>"; any other text, including a lowercase "true", selects
                // account-based lines.
                if (!string.IsNullOrEmpty(transaction.TranItems) && transaction.TranItems.Contains("<IsItems>True</IsItems>"))
                    strRequest = strRequest + BuildItemBaseExpenseLines(transaction) + Environment.NewLine;
                else
                    strRequest = strRequest + BuildAccountBaseExpenseLines(transaction) + Environment.NewLine;

                //PQBO-913
                strRequest = includeVat ? strRequest + "<GlobalTaxCalculation>TaxInclusive</GlobalTaxCalculation>" + Environment.NewLine : strRequest;

                if (!string.IsNullOrEmpty(transaction.Memo))
                    strRequest = strRequest + string.Format("<Memo>{0}</Memo>", HttpUtility.HtmlEncode(transaction.Memo)) + Environment.NewLine;
                if (!string.IsNullOrEmpty(transaction.RefNo))
                    strRequest = strRequest + string.Format("<DocNumber>{0}</DocNumber>", HttpUtility.HtmlEncode(transaction.RefNo)) + Environment.NewLine;
                // ToBePrinted adds NeedToPrint so the check is queued for printing.
                if (transaction.ToBePrinted)
                    strRequest = strRequest + "<PrintStatus>NeedToPrint</PrintStatus>" + Environment.NewLine;
                strRequest = strRequest + "</Purchase>" + Environment.NewLine;

                string qboQuery = string.Format(ADDPURCHASE, _realmId, CurrentRequestId.ToString());
				var strResult = PostXML(strRequest,qboQuery);

				BankTransactionsDataTable dt = new BankTransactionsDataTable();
				base.ParsePurhcaseResponse(strResult, "Purchase", dt, bankTransactionRowMapper);
                transaction.AcctSoftID = dt[0]["TxnId"].ToString();
                transaction.Status = "Imported";
            }
            catch (System.Exception excpt)
            {
                Logger.log.Error("Error adding Check transaction.", excpt);
                transaction.Message = excpt.Message;
            }
        }

        /// <summary>
        /// Clear status is not supported by this provider; the method always returns false and
        /// makes no call.
        /// </summary>
        public override bool SetClearStatus(string iTranID, AcctingBaseClass.AcctSoftCommon.ClearStatus clearStat)
        {
            return false;
        }

		/// <summary>
		/// Get list of journal Entries
		/// </summary>
		/// <param name="filters">array containing filter categories</param>
		/// <param name="filtervalues">array containing filter values</param>
		/// <param name="journalEntries">ref table to the returned journal entries</param>
		/// <param name="journalEntryLines">ref table to the returned journal lines</param>
		public void GetJournalEntries(string[] filters, string[] filtervalues, ref JournalEntryDataTable journalEntries, ref JournalLineDataTable journalEntryLines)
		{ 
			// filters and filtervalues are parallel arrays read by the same index. Keys are
			// matched case-insensitively and unknown keys are skipped. Both ref tables are
			// replaced with new ones before any query runs, so whatever the caller passed in is
			// discarded.
			Logger.log.Debug("Getting Journal Entry");
            string filterString = string.Empty;
            journalEntries = new JournalEntryDataTable();
			journalEntryLines = new JournalLineDataTable();
            //We need to loop through all these filter values

            for (int i = 0; i < filters.Length; i++)
            {
                switch (filters[i].ToLower())
                {
                    // DateTime.Parse reads the value in the current culture and throws
                    // FormatException on text it cannot parse.
                    case "startdate": filterString += string.Format(" TxnDate >= '{0}' and ", DateTime.Parse(filtervalues[i]).ToString("yyyy-MM-dd"));
                        break;                    
                    case "enddate": filterString += string.Format(" TxnDate <= '{0}' and ", DateTime.Parse(filtervalues[i]).ToString("yyyy-MM-dd"));
                        break;
					// A null value becomes empty, and single quotes are backslash-escaped for the
					// query string. like matches the whole DocNumber unless the value itself
					// carries wildcards.
					case "refnumber": filterString += string.Format(" DocNumber like '{0}' and ", (filtervalues[i] ?? string.Empty).Replace("'", "\\'"));
						break;
                }
            }
            //PQBO-257: Trim extra 4 characters
            filterString = filterString.Substring(0, filterString.Length - 4);

			// Every clause ends in " and ", which the Substring above removes by dropping the last
			// four characters: " TxnDate >= 'yyyy-MM-dd' and " becomes " TxnDate >= 'yyyy-MM-dd'
			// ". If no recognised filter was given, the string is empty and that Substring throws
			// ArgumentOutOfRangeException.
			string qboCountquery = string.Format(JOURNALEQUERYCOUNT, _realmId,  filterString,"");
			string qboCountresult = QboApiCall(qboCountquery).ToString();
			int returnCount = GetReturnCount(qboCountresult);
			Logger.log.Info("Getting JournalEntry-Retrieving:"+returnCount.ToString());
			int startpositon = 1;
            string qboQuery = string.Format(JOURNALQUERY,_realmId, filterString, "", startpositon);
            // Paging follows GetPurchases and is keyed to journalEntries.Count only.
            // journalEntryLines grows alongside it, but its count plays no part in paging.
            while (journalEntries.Count < returnCount)
            {
                startpositon = journalEntries.Count + 1;
                qboQuery = string.Format(JOURNALQUERY, _realmId, filterString, "", startpositon);
				Logger.log.Debug("Getting JournalEntry-URL:" + qboQuery);

				var qboResult = new string((from ch in QboApiCall(qboQuery).ToString()
											where XmlConvert.IsXmlChar(ch)
											select ch).ToArray());
				Logger.log.Debug("Getting JournalEntry-Response:"+Environment.NewLine+qboResult);
				// ParseJournalEntryResponse appends headers to journalEntries and their lines to
				// journalEntryLines.
				ParseJournalEntryResponse(qboResult, journalEntries, journalEntryLines);
            }
			Logger.log.Info("Getting JournalEntries-Returned:"+journalEntries.Count.ToString());


		}
		/// <summary>
		/// Get list of Depsoits
		/// </summary>
		/// <param name="filters">array containing filter categories</param>
		/// <param name="filtervalues">array containing filter values</param>
		/// <param name="deposits">ref table to the returned deposits</param>
		public void GetDeposits(string[] filters, string[] filtervalues, ref BankTransactionsDataTable deposits)
		{ 
			// Builds the filter and pages exactly like GetJournalEntries, but against the deposit
			// queries, into a newly created deposits table.
			Logger.log.Debug("Getting Deposits");
            string filterString = string.Empty;
            deposits = new BankTransactionsDataTable();
			
            for (int i = 0; i < filters.Length; i++)
            {
                switch (filters[i].ToLower())
                {
                    case "startdate": filterString += string.Format(" TxnDate >= '{0}' and ", DateTime.Parse(filtervalues[i]).ToString("yyyy-MM-dd"));
                        break;                    
                    case "enddate": filterString += string.Format(" TxnDate <= '{0}' and ", DateTime.Parse(filtervalues[i]).ToString("yyyy-MM-dd"));
                        break;
					case "refnumber": filterString += string.Format(" DocNumber like '{0}' and ", (filtervalues[i] ?? string.Empty).Replace("'", "\\'"));
						break;
                }
            }
            // The same four-character trim applies, and it throws if no recognised filter was
            // supplied.
            filterString = filterString.Substring(0, filterString.Length - 4);

			string qboCountquery = string.Format(DEPOSITQUERYCOUNT, _realmId,  filterString,"");
			string qboCountresult = QboApiCall(qboCountquery).ToString();
			int returnCount = GetReturnCount(qboCountresult);
			Logger.log.Info("Getting Deposits-Retrieving:"+returnCount.ToString());
			int startpositon = 1;
            string qboQuery = string.Format(DEPOSITQUERY,_realmId, filterString, "", startpositon);
            while (deposits.Count < returnCount)
            {
                startpositon = deposits.Count + 1;
                qboQuery = string.Format(DEPOSITQUERY,_realmId, filterString, "", startpositon);
				Logger.log.Debug("Getting JournalEntry-URL:" + qboQuery);

				var qboResult = new string((from ch in QboApiCall(qboQuery).ToString()
											where XmlConvert.IsXmlChar(ch)
											select ch).ToArray());
				Logger.log.Debug("Getting Deposit-Response:"+Environment.NewLine+qboResult);
				// Each page's deposits are appended, which advances deposits.Count and so the next
				// start position.
				ParseDepositResponse(qboResult,deposits);
            }
			Logger.log.Info("Getting GetDeposits-Returned:"+deposits.Count.ToString());
		}
		/// <summary>
		/// Posts a bank row as a non-adjusting JournalEntry whose lines come from
		/// BuildJournalLines(transaction). On success the new TxnId and "Imported" are stored on
		/// the row. On failure Status becomes "Error" and Message holds the exception text; nothing
		/// is thrown.
		/// </summary>
		private void AddJounralEntry(BankTransactionsRow transaction)
		{
			string strRequest = string.Empty;
			Logger.log.Info("Adding Journal Entry:" + transaction.TranDate.ToShortDateString() + "-" + transaction.Amount.ToString("C2") + "-" + transaction.Account);
			
            try
			{
                // The date is sent as yyyy-MM-dd, and Adjustment is fixed to false for
                // bank-originated entries.
                strRequest = @"<JournalEntry xmlns=""http://schema.intuit.com/finance/v3"" Domain=""QBO"" sparse=""false"">" + Environment.NewLine;
                strRequest = strRequest + string.Format("<TxnDate>{0}</TxnDate>", transaction.TranDate.ToString("yyyy-MM-dd")) + Environment.NewLine;
                strRequest = strRequest + " <Adjustment>false</Adjustment>" + Environment.NewLine;
				strRequest = strRequest + BuildJournalLines(transaction) + Environment.NewLine;
				strRequest = strRequest + "</JournalEntry>" + Environment.NewLine;

				string qboQuery = string.Format(ADDJOURNAL, _realmId, CurrentRequestId.ToString());
                //PQBO-184
				var strResult = PostXML(strRequest,qboQuery);

				BankTransactionsDataTable dt = new BankTransactionsDataTable();
				base.ParsePurhcaseResponse(strResult, "JournalEntry", dt, bankTransactionRowMapper);
				transaction.AcctSoftID = dt[0]["TxnId"].ToString();

				transaction.Status = "Imported";
			}
			catch (System.Exception excpt)
			{
				Logger.log.Error("Error adding Journal Entry transaction.", excpt);
				transaction.Status = "Error";

				transaction.Message = excpt.Message;
			}
		}
        /// <summary>
        /// Builds a Deposit element with the same date, Adjustment flag and lines as
        /// AddJounralEntry, posts it to the ADDJOURNAL template and reads the reply as
        /// JournalEntry. Failures are handled the same way, through Status "Error" and Message.
        /// </summary>
        private void AddJounralDeposit(BankTransactionsRow transaction)
        {
            string strRequest = string.Empty;
            Logger.log.Info("Adding Journal Entry:" + transaction.TranDate.ToShortDateString() + "-" + transaction.Amount.ToString("C2") + "-" + transaction.Account);

            try
            {
                strRequest = @"<Deposit xmlns=""http://schema.intuit.com/finance/v3"" Domain=""QBO"" sparse=""false"">" + Environment.NewLine;
                strRequest = strRequest + string.Format("<TxnDate>{0}</TxnDate>", transaction.TranDate.ToString("yyyy-MM-dd")) + Environment.NewLine;
                strRequest = strRequest + " <Adjustment>false</Adjustment>" + Environment.NewLine;
                strRequest = strRequest + BuildJournalLines(transaction) + Environment.NewLine;
                strRequest = strRequest + "</Deposit>" + Environment.NewLine;

				string qboQuery = string.Format(ADDJOURNAL, _realmId, CurrentRequestId.ToString());
                //PQBO-184
				var strResult = PostXML(strRequest,qboQuery);
				BankTransactionsDataTable dt = new BankTransactionsDataTable();

				base.ParsePurhcaseResponse(strResult, "JournalEntry", dt, bankTransactionRowMapper);
				transaction.AcctSoftID = dt[0]["TxnId"].ToString();
				transaction.Status = "Imported";
			}
			catch (System.Exception excpt)
			{
				Logger.log.Error("Error adding Journal Entry transaction.", excpt);
				transaction.Status = "Error";

				transaction.Message = excpt.Message;
			}
		}
		/// <summary>
		/// Posts a caller-built journal entry with its lines. Adjustment follows IsAdjustment, and
		/// DocNumber is sent only when RefNumber is non-empty. Unlike the private helpers, failures
		/// are logged and rethrown, and nothing from the reply is written back to journalentry.
		/// </summary>
		public override void AddJournalEntry(ref JournalEntryRow journalentry, JournalLineDataTable journallines)
		{
			string strRequest = string.Empty;
			
            try
			{
                strRequest = @"<JournalEntry xmlns=""http://schema.intuit.com/finance/v3"" Domain=""QBO"" sparse=""false"">" + Environment.NewLine;
                strRequest = strRequest + string.Format("<TxnDate>{0}</TxnDate>", journalentry.TxnDate.ToString("yyyy-MM-dd")) + Environment.NewLine;
                strRequest = journalentry.IsAdjustment ? strRequest + " <Adjustment>true</Adjustment>" + Environment.NewLine
                    : strRequest + " <Adjustment>false</Adjustment>" + Environment.NewLine;
                //PRETP-1678,PQBO-950 Docnumber:sent in journalentry
                strRequest = string.IsNullOrEmpty(journalentry.RefNumber) ? strRequest 
                    : strRequest + string.Format("<DocNumber>{0}</DocNumber>" + Environment.NewLine, HttpUtility.HtmlEncode(journalentry.RefNumber));

				// Lines come from the overload that takes the journallines table, not from a
				// single bank row.
				strRequest = strRequest + BuildJournalLines(journallines) + Environment.NewLine;
				strRequest = strRequest + "</JournalEntry>" + Environment.NewLine;

				string qboQuery = string.Format(ADDJOURNAL, _realmId, CurrentRequestId.ToString());
                //PQBO-184
				var strResult = PostXML(strRequest,qboQuery);
				BankTransactionsDataTable dt = new BankTransactionsDataTable();

				base.ParsePurhcaseResponse(strResult, "JournalEntry", dt, bankTransactionRowMapper);
			}
			catch (System.Exception excpt)
			{
				Logger.log.Error("Error adding Journal Entry transaction.", excpt);
				throw;
			}
		}
    }
}

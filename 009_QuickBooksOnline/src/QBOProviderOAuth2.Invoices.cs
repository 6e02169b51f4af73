/*
 * Reads invoices, credit memos, bills and deposits from QuickBooks Online and writes time
 * activities to it, as one part of QBOProviderOAuth2. The query methods share one pattern. Named
 * filters become a where clause, a count query sets how many rows to expect, and paged queries
 * with a rising start position run until the result table holds that many rows. Each page is
 * stripped of characters XML forbids and loaded into a DataSet, and the Parse methods map its
 * inferred tables and relations into typed rows. Name lookups go through the shared views
 * dvAccounts, dvEmployees, dvCustomerJobs, dvClasses and dvItems by setting their RowFilter.
 */
using System;
using System.Data;
using System.Linq;
using System.Web;
using System.Xml;
using AcctingBaseClass;
using VelvoTix.CommonClasses;

namespace QuickBooksOnline
{
    public partial class QBOProviderOAuth2 : AcctSoftBaseClass
    {
        #region abstract functions for bank transactions

        /// <summary>
        /// Returns the deposits dated between the two dates, inclusive, that belong to the account
        /// whose full name is accountName. The other GetDeposits overload fills lTable with every
        /// deposit in the range. Only rows whose BankAcct equals the matched account's full name
        /// are copied into the returned table.
        /// </summary>
        public CommonTables.BankTransactionsDataTable GetDeposits(DateTime iStartDate, DateTime iEndDate, string accountName)
        {
            CommonTables.BankTransactionsDataTable retTable = new CommonTables.BankTransactionsDataTable();
            CommonTables.BankTransactionsDataTable lTable = new CommonTables.BankTransactionsDataTable();

            // These are the filter names the other GetDeposits overload receives, with the dates
            // passed as short date strings in the current culture.
            string[] filters = { "startdate", "enddate" };
            string[] filtervalues = { iStartDate.ToShortDateString(), iEndDate.ToShortDateString() };
       
            CommonTables.BankTransactionsRow lRow;

            GetDeposits(filters, filtervalues, ref lTable);
            #region Filter for specific Bank Account

            // With no wildcards in the value, like compares the whole FullName, so this finds the
            // account with that full name. The name passes through FilterSafeString before it
            // enters the filter expression.
            dvAccounts.RowFilter = "Fullname like '" +
                                    VelvoTix.CommonClasses.CommonFucntions.CommonFunctions.FilterSafeString(
                                        accountName) + "'";
            string bankName;
            // Exactly one match is required. Zero or several matches log an error and put the
            // fixed literal below in bankName, so only rows whose BankAcct equals that literal are
            // returned.
            if (dvAccounts.Count == 1)
                bankName = dvAccounts[0]["FullName"].ToString();
            else
            {
                VelvoTix.CommonClasses.Logger.log.Error(
                    "Invalid Account passed for getting transactions. Account:" + accountName);
                bankName = "adfasdfaasdf";
            }
            // Clearing the filter leaves dvAccounts showing every account again for other code
            // that reads the shared view.
            dvAccounts.RowFilter = "";
            #endregion

            // Only bankName is trimmed. Each row's BankAcct is compared as stored, with ordinal,
            // case-sensitive string equality.
            bankName = bankName.Trim();
            foreach (CommonTables.BankTransactionsRow lAcctRow in lTable)
            {
                if (lAcctRow["BankAcct"].ToString().Equals(bankName))
                {
              
                    // A DataRow belongs to one table, so each match is copied by its values into a
                    // new row of retTable rather than moved out of lTable.
                    lRow = retTable.NewBankTransactionsRow();
                    lRow.ItemArray = lAcctRow.ItemArray;
    
                    retTable.AddBankTransactionsRow(lRow);
                }
            }

            return retTable;
        }

        #endregion

        #region abstract functions for invoices
        /// <summary>
        /// Wraps a single filter pair into arrays. The filter name passed in is used as given.
        /// </summary>
        public override CommonTables.InvoiceDataTable GetInvoices(string filter, string filtervalue)
        {
            string[] filters = { filter };
            string[] filtervalues = { filtervalue };
            return GetInvoices(filters, filtervalues);
        }

        /// <summary>
        /// Builds the where clause, asks QuickBooks Online how many invoices match, then pages
        /// through the invoice query until results holds that many rows. Filter names are matched
        /// case-insensitively, and any name outside the five cases below is ignored.
        /// </summary>
        public override CommonTables.InvoiceDataTable GetInvoices(string[] filters, string[] filtervalues)
        {

            VelvoTix.CommonClasses.Logger.log.Debug("Getting Invoices");

            CommonTables.InvoiceDataTable results = new CommonTables.InvoiceDataTable();
           
            string lFilter = string.Empty;
            #region Assigning and Parsing filters
            for (int i = 0; i < filters.Length; i++)
            {
                switch (filters[i].ToLower())
                {
                    case "startdate":
                        // Both date bounds are inclusive, so transactions dated on the start or
                        // end day itself are included.
                        lFilter += string.Format(" TxnDate >= '{0}' and ",DateTime.Parse(filtervalues[i]).ToString("yyyy-MM-dd"));
                        break;
                    case "enddate":
                        lFilter += string.Format(" TxnDate <= '{0}' and ", DateTime.Parse(filtervalues[i]).ToString("yyyy-MM-dd"));
                        break;
                    // Single quotes in the reference number get a backslash in front before the
                    // value goes between quotes in the clause.
                    case "refnumber":
                        lFilter += string.Format(" DocNumber like '{0}' and ", filtervalues[i].Replace("'", "\\'"));
                        break;
                    // Restricts the query to a balance above zero. The paired value is never read,
                    // so any value switches this filter on.
                    case "balance":
                        lFilter += string.Format(" Balance > '0' and ", new object[0]);
                        break;
                    case "customerref":
                        lFilter += string.Format(" CustomerRef like '{0}' and ", filtervalues[i]);
                        break;
                }
            }
            // Each clause ends in " and ", so cutting four characters removes "and " and leaves a
            // space. For example, " DocNumber like 'A1' and " becomes " DocNumber like 'A1' ". At
            // least one recognized filter is needed: on an empty lFilter the length passed to
            // Substring is negative and it throws ArgumentOutOfRangeException.
            lFilter = lFilter.Substring(0, lFilter.Length - 4);
            #endregion

            #region Get return count
    
            // The count query uses the same where clause as the paged query, so lRetCount is the
            // number of rows the loop below must collect.
            string lCountUrl = string.Format(INVOICEEQUERYCOUNT,_realmId, lFilter, "");
            
            var obj= this.QboApiCall(lCountUrl);
            var objs = obj.ToString();
            int lRetCount = GetReturnCount(objs);


            VelvoTix.CommonClasses.Logger.log.Info("Getting Invoices-Retrieving:" + lRetCount.ToString());
            #endregion
            #region  Perform Query
            int total = 1;
                //Get's updated in the loop
            while (results.Count < lRetCount)
            {

                // The start position is one past the rows already collected. If earlier pages
                // added 100 invoices, the next request starts at 101. The loop ends as soon as the
                // collected count reaches lRetCount.
                total = results.Count + 1;
                string lUrl = string.Format(INVOICEQUERY, _realmId, lFilter, "",  total);
                VelvoTix.CommonClasses.Logger.log.Debug("Getting GetInvoics-URL:" + lUrl);

                var response = (QboApiCall(lUrl)).ToString();

                // Keeps only characters that XmlConvert.IsXmlChar accepts. This drops control
                // characters other than tab, line feed and carriage return, so that loading the
                // response as XML does not fail on them.
                var resp = new string(response.Where(ch => XmlConvert.IsXmlChar(ch)).ToArray());
                
                VelvoTix.CommonClasses.Logger.log.Debug("Getting Invoices-Response:" + Environment.NewLine + resp);
                // Parsing appends to results, and that growing count is what moves the loop and
                // its start position forward.
                ParseInvoiceResponse(resp,results, "Invoice");
            }
            VelvoTix.CommonClasses.Logger.log.Info("Getting Invoices-Returned:" + results.Count.ToString());
            #endregion
            return results;
        }

        /// <summary>
        /// Loads invoices into a bank transactions table the caller supplies, appending after any
        /// rows it already holds, with each invoice shown as a customer payment. Besides the
        /// invoice filters it accepts startduedate and endduedate, which bound DueDate inclusively.
        /// </summary>
        public override void GetInvoicesAsReceivePayments(ref CommonTables.BankTransactionsDataTable invoices, string[] filters, string[] filtervalues)
        {

            VelvoTix.CommonClasses.Logger.log.Debug("Getting Invoices");
            // Rows already in the table on entry are subtracted from the count, so the loop test
            // and the start position both work only on rows added by this call.
            int preInvoicesCnt = invoices.Rows.Count;

            string lFilter = string.Empty;
            #region Assigning and Parsing filters
            for (int i = 0; i < filters.Length; i++)
            {
                switch (filters[i].ToLower())
                {
                    case "startdate":
                        lFilter += string.Format(" TxnDate >= '{0}' and ", DateTime.Parse(filtervalues[i]).ToString("yyyy-MM-dd"));
                        break;
                    case "enddate":
                        lFilter += string.Format(" TxnDate <= '{0}' and ", DateTime.Parse(filtervalues[i]).ToString("yyyy-MM-dd"));
                        break;
                     case "startduedate":
                        lFilter += string.Format(" DueDate >= '{0}' and ", DateTime.Parse(filtervalues[i]).ToString("yyyy-MM-dd"));
                        break;
                    case "endduedate":
                        lFilter += string.Format(" DueDate <= '{0}' and ", DateTime.Parse(filtervalues[i]).ToString("yyyy-MM-dd"));
                        break;
                    case "refnumber":
                        lFilter += string.Format(" DocNumber like '{0}' and ", filtervalues[i].Replace("'", "\\'"));
                        break;
                    case "balance":
                        lFilter += string.Format(" Balance > '0' and ", new object[0]);
                        break;
                    case "customerref":
                        lFilter += string.Format(" CustomerRef like '{0}' and ", filtervalues[i]);
                        break;
                }
            }
            lFilter = lFilter.Substring(0, lFilter.Length - 4);
            #endregion

            #region Get return count
            
            string lCountUrl = string.Format(INVOICEEQUERYCOUNT, _realmId, lFilter, "");
            
            var rtncount = this.QboApiCall(lCountUrl).ToString();
            int lRetCount = GetReturnCount(rtncount);


            VelvoTix.CommonClasses.Logger.log.Info("Getting Invoices-Retrieving:" + lRetCount.ToString());
            #endregion
            #region  Perform Query
            int total = 1;
            //Get's updated in the loop
            while (invoices.Count - preInvoicesCnt < lRetCount)
            {

                // Example: with 5 rows on entry and 20 expected, a first page that adds 10 leaves
                // 15 rows. 15 - 5 = 10 is below 20, so the next request starts at 15 + 1 - 5 = 11.
                total = (invoices.Count + 1) - preInvoicesCnt;

                string lUrl = string.Format(INVOICEQUERY, _realmId, lFilter, "", total);
                VelvoTix.CommonClasses.Logger.log.Debug("Getting GetInvoics-URL:" + lUrl);

                var response = (QboApiCall(lUrl)).ToString();

                var resp = new string(response.Where(ch => XmlConvert.IsXmlChar(ch)).ToArray());

                VelvoTix.CommonClasses.Logger.log.Debug("Getting Invoices-Response:" + Environment.NewLine + resp);
                ParseInvoiceResponseToBankTrans(resp, invoices, "Invoice");
            }
            // The logged count includes any rows the table held before this call.
            VelvoTix.CommonClasses.Logger.log.Info("Getting Invoices-Returned:" + invoices.Count.ToString());
            #endregion
  
        }


        /// <summary>
        /// Private convenience overload, since it has no access modifier. The dates leave as
        /// current-culture short date strings and are read back by DateTime.Parse in the same
        /// culture.
        /// </summary>
        CommonTables.InvoiceDataTable GetInvoices(DateTime iStartDate, DateTime iEndDate)
        {
            string[] filters = { "startdate", "enddate" };
            string[] filtervalues = { iStartDate.ToShortDateString(), iEndDate.ToShortDateString() };
            return GetInvoices(filters, filtervalues);
        }

        /// <summary>
        /// Maps each element named tablename in a query response to an InvoiceRow appended to
        /// table. It serves both Invoice and CreditMemo responses and reads the same columns for
        /// both.
        /// </summary>
        private static void ParseInvoiceResponse(String xmlResponse, CommonTables.InvoiceDataTable table, string tablename)
        {
            VelvoTix.CommonClasses.Logger.log.Debug("Enter Parse Bill Response");
            XmlTextReader lReader = new XmlTextReader(new System.IO.StringReader(xmlResponse));
            // With DtdProcessing.Prohibit the reader throws when the response contains a DTD
            // instead of processing it.
            lReader.DtdProcessing = DtdProcessing.Prohibit;
            DataSet ds = new DataSet();
            
            // ReadXml infers a table for each repeated or nested element and links nested ones
            // through relations named parent_child, such as Invoice_CustomerRef read below. This
            // call runs before the try, so a malformed response throws without the error log entry
            // below.
            ds.ReadXml(lReader);
            try
            {
                // A Fault element in the response becomes a Fault table, and its presence turns
                // the whole page into an exception instead of rows.
                if (!ds.Tables.Contains("Fault"))
                {
                    CommonTables.InvoiceRow lRow;

                    foreach (DataRow dr in ds.Tables[tablename].Rows)
                    {
                        lRow = table.NewInvoiceRow();
                        lRow.TxnID = dr["Id"].ToString();
                        lRow.TxnDate = DateTime.Parse(dr["TxnDate"].ToString());
                        lRow.RefNumber = dr["DocNumber"].ToString();
                        // OrigAmt is the total amount and DueAmt the open Balance. Both are parsed
                        // with decimal.Parse in the current culture.
                        lRow.OrigAmt = decimal.Parse(dr["TotalAmt"].ToString());
                        // DueDate and PONumber are optional. When no element on the page has them,
                        // ReadXml creates no column, so the column check guards the read.
                        if (dr.Table.Columns.Contains("DueDate"))
                            lRow.DueDate = DateTime.Parse(dr["DueDate"].ToString());
                        lRow.DueAmt = decimal.Parse(dr["Balance"].ToString());
                        lRow.PONumber = (dr.Table.Columns.Contains("PONumber")) ? dr["PONumber"].ToString() : string.Empty;
                        // The customer name comes from the Name column of the first CustomerRef
                        // child row. A row with no CustomerRef child leaves CustomerRef unset.
                        if (dr.GetChildRows(ds.Relations[tablename + "_CustomerRef"]).Length > 0)
                            lRow.CustomerRef = dr.GetChildRows(ds.Relations[tablename + "_CustomerRef"])[0]["Name"].ToString();
                        // A parse error on one row stops the loop. Rows added before it stay in
                        // the table, and the error is logged and rethrown.
                        table.Rows.Add(lRow);
                    }
                    // AcceptChanges marks the whole table as unchanged, including rows added from
                    // earlier pages.
                    table.AcceptChanges();
                }
                else
                {
                    VelvoTix.CommonClasses.Logger.log.Error("Fault found returned by QBO");
                    throw new Exception("Fault found returned by QBO");
                }
            }
            catch (Exception ex)
            {
                // Every error, including the Fault exception above, is logged once and rethrown
                // unchanged, so the calling query loop stops.
                VelvoTix.CommonClasses.Logger.log.Error("Error parsing result.", ex);
                throw;
            }
        }

        /// <summary>
        /// Maps each tablename element to a BankTransactionsRow of type Customer Payment, with the
        /// open balance as the amount and AcctSoftID equal to TxnID. Its lines are folded into the
        /// TranItems string as pipe-separated records.
        /// </summary>
        private static void ParseInvoiceResponseToBankTrans(String xmlResponse, CommonTables.BankTransactionsDataTable table, string tablename)
        {
            VelvoTix.CommonClasses.Logger.log.Debug("Enter Parse Invoice to Bank Response");
            XmlTextReader lReader = new XmlTextReader(new System.IO.StringReader(xmlResponse));
            lReader.DtdProcessing = DtdProcessing.Prohibit;
            DataSet ds = new DataSet();

            ds.ReadXml(lReader);
            try
            {
                if (!ds.Tables.Contains("Fault"))
                {
                    CommonTables.BankTransactionsRow lRow;
        
                    foreach (DataRow dr in ds.Tables[tablename].Rows)
                    {
                        lRow = table.NewBankTransactionsRow();
                        lRow.TxnID = dr["Id"].ToString();
                        lRow.AcctSoftID = lRow.TxnID;
                        lRow.RefNo = dr["DocNumber"].ToString();
                        lRow.TranType = "Customer Payment";

                        // The due date is preferred as the transaction date. It falls back to
                        // TxnDate when no element on the page has a DueDate column.
                        if (dr.Table.Columns.Contains("DueDate"))
                            lRow.TranDate = DateTime.Parse(dr["DueDate"].ToString());
                        else
                            lRow.TranDate = DateTime.Parse(dr["TxnDate"].ToString());

                        // Amount is the open Balance rather than the total, so an invoice with
                        // nothing left to pay gives zero.
                        lRow.Amount = decimal.Parse(dr["Balance"].ToString());
                        if (dr.GetChildRows(ds.Relations[tablename + "_CustomerRef"]).Length > 0)
                            lRow.Payee = dr.GetChildRows(ds.Relations[tablename + "_CustomerRef"])[0]["Name"].ToString();

                        #region Invoice Tran Items
                        string lAmt=string.Empty;
                        string lQty = string.Empty;
                        string ldesc = string.Empty;
                        string litem = string.Empty;
                        // Line children are reached through the relation named Invoice_Line, which
                        // is fixed rather than built from tablename.
                        for (int i = 0; i < dr.GetChildRows(ds.Relations["Invoice_Line"]).Length; i++)
                        {
                            // Resetting these per line keeps a value from an earlier line out of a
                            // line that lacks that field.
                            lAmt=string.Empty;
                            lQty = string.Empty;
                            ldesc = string.Empty;
                            litem=string.Empty;
                            // Only SalesItemLineDetail and DescriptionOnly lines are written. A
                            // line of any other DetailType adds nothing to TranItems.
                            if (dr.GetChildRows("Invoice_Line")[i]["DetailType"].ToString().Equals("SalesItemLineDetail"))
                            {
                                if (dr.GetChildRows("Invoice_Line")[i].Table.Columns.Contains("Amount"))
                                    lAmt = dr.GetChildRows("Invoice_Line")[i]["Amount"].ToString();
                                // The quantity carries its own ~Quantity: prefix, so a line
                                // without Qty adds no empty Quantity field.
                                if (dr.GetChildRows("Invoice_Line")[i].GetChildRows("Line_SalesItemLineDetail")[0].Table.Columns.Contains("Qty"))
                                    lQty = string.Format("~Quantity:{0}",dr.GetChildRows("Invoice_Line")[i].GetChildRows("Line_SalesItemLineDetail")[0]["Qty"].ToString());
                                // The item name from the ItemRef under the line's first
                                // SalesItemLineDetail fills the InvoiceNbr field.
                                litem = dr.GetChildRows("Invoice_Line")[i].GetChildRows("Line_SalesItemLineDetail")[0].GetChildRows("SalesItemLineDetail_ItemRef")[0]["Name"].ToString();
                                
                                if(dr.GetChildRows("Invoice_Line")[i].Table.Columns.Contains("Description"))
                                    ldesc = dr.GetChildRows("Invoice_Line")[i]["Description"].ToString();

                                // Each item line becomes one pipe-terminated record of
                                // tilde-separated fields. For example, a line for item Widget with
                                // Qty 2, Description Blue and Amount 40 adds
                                // LineType:Item~Date:<TranDate>~InvoiceNbr:Widget~Quantity:2~ItemMemo:Blue~Amount:40|,
                                // with the date in its current-culture string form.
                                lRow["TranItems"] += "LineType:Item" +
                                                     "~Date:" + lRow["TranDate"].ToString() +
                                                     "~InvoiceNbr:" + litem +
                                                     lQty +
                                                     "~ItemMemo:" + ldesc +
                                                     "~Amount:" + lAmt +
                                                     "|";
                            }
                            else if (dr.GetChildRows("Invoice_Line")[i]["DetailType"].ToString().Equals("DescriptionOnly"))
                            {
                                // A description-only line without a Description adds nothing. With
                                // one, its zero-based line index fills InvoiceNbr, and no Quantity
                                // or Amount field is written.
                                if (dr.GetChildRows("Invoice_Line")[i].Table.Columns.Contains("Description"))
                                {
                                    ldesc = dr.GetChildRows("Invoice_Line")[i]["Description"].ToString();

                                    lRow["TranItems"] += "LineType:Item" +
                                                         "~Date:" + lRow["TranDate"].ToString() +
                                                         "~InvoiceNbr:" + i.ToString() +
                                                         "~ItemMemo:" + ldesc + "|";
                                }
                            }


                        }
                        //We will have a trailing '|' which needs to be removed
                        if (lRow["TranItems"].ToString().Length > 1)
                        {
                            // For example, "A|B|" becomes "A|B". A row with no written lines keeps
                            // TranItems as it was.
                            lRow["TranItems"] = lRow["TranItems"].ToString().Substring(0, lRow["TranItems"].ToString().Length-1);
                        }
                        #endregion
        
                        table.Rows.Add(lRow);
                    }
                    table.AcceptChanges();
                }
                else
                {
                    VelvoTix.CommonClasses.Logger.log.Error("Fault found returned by QBO");
                    throw new Exception("Fault found returned by QBO");
                }
            }
            catch (Exception ex)
            {
                VelvoTix.CommonClasses.Logger.log.Error("Error parsing result.", ex);
                throw;
            }
           
            
        }

        #endregion


        #region abstract functions for creditmemo (CustomerCredit)

        /// <summary>
        /// Wraps the single filter pair into one-element arrays for the array overload.
        /// </summary>
        public override CommonTables.InvoiceDataTable GetCustomerCredits(string filter, string filtervalue)
        {
            string[] filters = { filter };
            string[] filtervalues = { filtervalue };
            return GetCustomerCredits(filters, filtervalues);
        }

        /// <summary>
        /// Follows the same filter, count and paging scheme as GetInvoices, but uses the credit
        /// memo queries and parses CreditMemo elements. Credits therefore come back in the invoice
        /// table's shape, with OrigAmt and DueAmt taken from the memo.
        /// </summary>
        public override CommonTables.InvoiceDataTable GetCustomerCredits(string[] filters, string[] filtervalues)
        {

            VelvoTix.CommonClasses.Logger.log.Debug("Getting CustomerCredits");

            CommonTables.InvoiceDataTable results = new CommonTables.InvoiceDataTable();
            
            
            string lFilter = string.Empty;
            #region Assigning and Parsing filters
            for (int i = 0; i < filters.Length; i++)
            {
                switch (filters[i].ToLower())
                {
                    case "startdate":
                        lFilter += string.Format(" TxnDate >= '{0}' and ", DateTime.Parse(filtervalues[i]).ToString("yyyy-MM-dd"));
                        break;
                    case "enddate":
                        lFilter += string.Format(" TxnDate <= '{0}' and ", DateTime.Parse(filtervalues[i]).ToString("yyyy-MM-dd"));
                        break;
                    case "refnumber":
                        lFilter += string.Format(" DocNumber like '{0}' and ", filtervalues[i].Replace("'", "\\'"));
                        break;
                    case "balance":
                        lFilter += string.Format(" Balance > '0' and ", new object[0]);
                        break;
                    case "customerref":
                        lFilter += string.Format(" CustomerRef like '{0}' and ", filtervalues[i]);
                        break;
                }
            }
            // As in GetInvoices, at least one recognized filter must be given before this trim, or
            // Substring throws.
            lFilter = lFilter.Substring(0, lFilter.Length - 4);
            #endregion

            #region Get return count
            
            string lCountUrl = string.Format(CUSTOMERCREDITQUERYCOUNT, _realmId, lFilter, "");
           
            var rtncount =  this.QboApiCall(lCountUrl).ToString();
            int lRetCount = GetReturnCount(rtncount);

            VelvoTix.CommonClasses.Logger.log.Info("Getting CustomerCredits-Retrieving:" + lRetCount.ToString());
            #endregion

            #region  Perform Query
            int total = 1;
            //Get's updated in the loop
            while (results.Count < lRetCount)
            {
                total = results.Count + 1;
                string lUrl = string.Format(CUSTOMERCREDITQUERY, _realmId, lFilter, "", total);
                VelvoTix.CommonClasses.Logger.log.Debug("Getting GetInvoics-URL:" + lUrl);

                var response = (QboApiCall(lUrl)).ToString();
             
                var resp = new string(response.Where(ch => XmlConvert.IsXmlChar(ch)).ToArray());

                VelvoTix.CommonClasses.Logger.log.Debug("Getting Invoices-Response:" + Environment.NewLine + resp);
                // The CreditMemo element name picks both the DataSet table and the
                // CreditMemo_CustomerRef relation inside the parser.
                ParseInvoiceResponse(resp, results, "CreditMemo");
            }
            VelvoTix.CommonClasses.Logger.log.Info("Getting CustomerCredits-Returned:" + results.Count.ToString());
            #endregion
            return results;
        }

        #endregion

        #region abstract functions for TimeTracking

        /// <summary>
        /// Builds a TimeActivity XML document from row, posts it to QuickBooks Online and records
        /// the outcome in row["Status"]. Failures after the opening log line are caught and turned
        /// into an error status, so the caller reads the result from the row rather than from an
        /// exception.
        /// </summary>
        public override void AddTimeTracking(ref DataRow row)
        {
   
            string lXmlTimeEntry = string.Empty;

            VelvoTix.CommonClasses.Logger.log.Info("Adding Time Entry:"+row["TransDate"].ToString()+"-"+row["Employee"].ToString());
            try
            {
                #region  Prepare XML
                
                lXmlTimeEntry = "<TimeActivity xmlns=\"http://schema.intuit.com/finance/v3\" Domain=\"QBO\" sparse=\"false\">" + Environment.NewLine;

                string lEmp;
                int lEmpId=0;
                // Employee, CustomerJobs, ClassRef and ServiceItem are optional columns. When
                // present, each name is resolved to a ListID through its shared view and written
                // as a reference element, with the HTML-encoded name as attribute and the ListID
                // as content.
                if (row.Table.Columns.Contains("Employee"))
                {
                    // The filter stays set on the shared view after this method. HasTimeEntry and
                    // the lookups below set their own filter before reading.
                    dvEmployees.RowFilter = "FullName like '" + VelvoTix.CommonClasses.CommonFucntions.CommonFunctions.FilterSafeString(row["Employee"].ToString()) + "'";
                    // The employee needs at least one match, and the first is used. The
                    // customer/job, class and item lookups below need exactly one match and throw
                    // otherwise.
                    if (dvEmployees.Count == 0)
                    {
                        throw new Exception("Employee is not in QuickBooks Online.");
                    }

                    lEmp = row["Employee"].ToString();
                    // The ListID must parse as an int. A non-numeric ID throws, and the row gets
                    // an error status.
                    lEmpId = int.Parse(dvEmployees[0]["ListID"].ToString());
                    lXmlTimeEntry += string.Format("<NameOf>Employee</NameOf><EmployeeRef name=\"{0}\">{1}</EmployeeRef>", HttpUtility.HtmlEncode(lEmp), lEmpId) + Environment.NewLine;
                }

                string lCustJob;
                int lCustJobId=0;
                if (row.Table.Columns.Contains("CustomerJobs"))
                {
                    dvCustomerJobs.RowFilter = "FullName like '" + VelvoTix.CommonClasses.CommonFucntions.CommonFunctions.FilterSafeString(row["CustomerJobs"].ToString()) + "'";
                  
                    if (dvCustomerJobs.Count == 1)
                    {
                        lCustJob = row["CustomerJobs"].ToString();
                        lCustJobId = int.Parse(dvCustomerJobs[0]["ListID"].ToString());
                        lXmlTimeEntry += string.Format("<CustomerRef name=\"{0}\">{1}</CustomerRef>",
                                                     HttpUtility.HtmlEncode(lCustJob),
                                                     lCustJobId) +
                                       Environment.NewLine;

                    }else
                    {
                        throw new Exception("Customer is not in QuickBooks Online.");
                    }
                }

                string lClass;int lClassId=0;
                if (row.Table.Columns.Contains("ClassRef"))
                {
                    dvClasses.RowFilter = "FullName like '" + VelvoTix.CommonClasses.CommonFucntions.CommonFunctions.FilterSafeString(row["ClassRef"].ToString()) + "'";

                    if (dvClasses.Count == 1)
                    {
                        lClass = row["ClassRef"].ToString();
                        lClassId = int.Parse(dvClasses[0]["ListID"].ToString());
                        lXmlTimeEntry += string.Format("<ClassRef name=\"{0}\">{1}</ClassRef>",
                                                     HttpUtility.HtmlEncode(lClass),
                                                     lClassId) +
                                       Environment.NewLine;
                    }else
                    {
                        throw new Exception("Class is not in QuickBooks Online.");
                    }
                }

                string lItem;int lItemId=0;
                string lPrice=string.Empty;
                if (row.Table.Columns.Contains("ServiceItem"))
                {
                    dvItems.RowFilter = "FullName like '" + VelvoTix.CommonClasses.CommonFucntions.CommonFunctions.FilterSafeString(row["ServiceItem"].ToString()) + "'";
                    if (dvItems.Count == 1)
                    {
                        // The item name written comes from the matched item's FullName, not from
                        // the row's text.
                        lItem = dvItems[0]["FullName"].ToString();
                        lItemId = int.Parse(dvItems[0]["ListID"].ToString());
                        lXmlTimeEntry += string.Format("<ItemRef name=\"{0}\">{1}</ItemRef>",HttpUtility.HtmlEncode(lItem), lItemId) +
                                       Environment.NewLine;
                        // The item's Price is kept as a fallback hourly rate for billable time.
                        if (!string.IsNullOrEmpty(dvItems[0]["Price"].ToString()))
                            lPrice = dvItems[0]["Price"].ToString();
                    }else
                    {
                        throw new Exception("Serivce Item is not in QuickBooks Online.");
                    }
                }

                // Billable is read only when the column is present and non-empty. Boolean.Parse
                // accepts only true or false, in any letter case, so other text fails the row.
                // Non-billable time writes neither HourlyRate nor BillableStatus.
                if (row.Table.Columns.Contains("Billable") && (!String.IsNullOrEmpty(row["Billable"].ToString())))
                {
                    if (Boolean.Parse(row["Billable"].ToString()))
                    {
                        // The row's own HourlyRate wins over the item's price. With neither
                        // available, billable time is rejected.
                        if (row.Table.Columns.Contains("HourlyRate") && (!String.IsNullOrEmpty(row["HourlyRate"].ToString())))
                        {
                            lXmlTimeEntry += string.Format("<HourlyRate>{0}</HourlyRate>",
                                                                  HttpUtility.HtmlEncode(
                                                                      row["HourlyRate"].ToString())) +
                                                    Environment.NewLine;

                            lXmlTimeEntry += "<BillableStatus>Billable</BillableStatus>" +
                                             Environment.NewLine;

                        }
                        else if (!String.IsNullOrEmpty(lPrice))
                        {
                            lXmlTimeEntry += string.Format("<HourlyRate>{0}</HourlyRate>",
                                                        HttpUtility.HtmlEncode(
                                                            lPrice)) +
                                          Environment.NewLine;

                            lXmlTimeEntry += "<BillableStatus>Billable</BillableStatus>" +
                                             Environment.NewLine;
                        }
                        else
                        {
                            throw new Exception("HourlyRate requried for billable time.");
                        }
                    }
                }

                if (row.Table.Columns.Contains("Notes") && (!String.IsNullOrEmpty(row["Notes"].ToString())))
                {
                    lXmlTimeEntry += string.Format("<Description>{0}</Description>",
                                                   HttpUtility.HtmlEncode(row["Notes"].ToString())) +
                                     Environment.NewLine;
                }
                // TransDate is required. It is parsed in the current culture and sent as
                // yyyy-MM-dd.
                lXmlTimeEntry += string.Format("<TxnDate>{0}</TxnDate>",
                                                   DateTime.Parse(row["TransDate"].ToString()).ToString("yyyy-MM-dd")) +
                                     Environment.NewLine;

                // Duration must parse as a TimeSpan, for example 1.02:44:30 for one day, two
                // hours, 44 minutes and 30 seconds.
                TimeSpan lDuration = TimeSpan.Parse(row["Duration"].ToString());

                
                // Whole days fold into hours, so the example gives 24 + 2 = 26 hours.
                lXmlTimeEntry += string.Format("<Hours>{0}</Hours>",
                                               lDuration.Hours + (lDuration.Days * 24)) +
                                 Environment.NewLine;

                // Seconds round the minutes half up. The 30 seconds in the example give Minutes
                // 45, while 29 seconds would keep 44.
                if(lDuration.Seconds >= 30)
                    lXmlTimeEntry += string.Format("<Minutes>{0}</Minutes>",
                                                lDuration.Minutes + 1) +
                              Environment.NewLine;
                else
                    lXmlTimeEntry += string.Format("<Minutes>{0}</Minutes>",
                                               lDuration.Minutes) +
                                 Environment.NewLine;

                lXmlTimeEntry += "</TimeActivity>" + Environment.NewLine;

                //Url to send our post over to
                string lUrl = string.Format(ADDTIMEACTIVITY, _realmId, CurrentRequestId.ToString(), "");
                #endregion

                #region Send to QBO and set the return value

                string resp = PostXML(lXmlTimeEntry, lUrl);


                // Status becomes Imported only when PostXML returns without throwing.
                row["Status"] = "Imported";
                #endregion
            }
            catch (Exception ex)
            {
                VelvoTix.CommonClasses.Logger.log.Error("Error adding Time Activtiy transaction.", ex);
                // The status holds the exception message after the Error: prefix and two spaces.
                row["Status"] = "Error:  " + ex.Message;
            }
        }

        /// <summary>
        /// Reports whether QuickBooks Online already holds a time activity matching row. It queries
        /// the first page of activities on the row's day, narrowed by customer/job and class when
        /// each resolves to exactly one ListID. TimeActivityMatch decides on the response, and any
        /// exception inside the try is logged at Info and yields false.
        /// </summary>
        public override bool HasTimeEntry(DataRow row)
        {
            DataTable lResults = new DataTable();
            // TransDate is parsed before the try, so an unparsable date throws out of the method
            // instead of returning false.
            DateTime dtNBTime = DateTime.Parse(row["TransDate"].ToString());
            DateTime dtFrom = new DateTime(dtNBTime.Year, dtNBTime.Month, dtNBTime.Day, 0, 0, 0);

            DateTime dtTo = new DateTime(dtNBTime.Year, dtNBTime.Month, dtNBTime.Day, 23, 59, 59);
            
            bool found=false;
            try
            {


                // The where clause compares the day only, formatted yyyy-MM-dd.
                string wc = string.Format("TxnDate='{0}' ", dtFrom.ToString("yyyy-MM-dd"));

                #region WhereCaluse String

                if (row.Table.Columns.Contains("CustomerJobs") && (!String.IsNullOrEmpty(row["CustomerJobs"].ToString())))
                {
                    dvCustomerJobs.RowFilter = string.Format("FullName like '{0}'",VelvoTix.CommonClasses.CommonFucntions.CommonFunctions.FilterSafeString(row["CustomerJobs"].ToString()));
                    // A name with zero or several matches adds no CustomerRef condition, so the
                    // query becomes broader instead of failing.
                    if (dvCustomerJobs.Count == 1)
                        wc = string.Format("{0} and CustomerRef='{1}' ", wc, dvCustomerJobs[0]["ListID"].ToString());
                }

                if (row.Table.Columns.Contains("ClassRef") && (!String.IsNullOrEmpty(row["ClassRef"].ToString())))
                {
                    dvClasses.RowFilter = string.Format("FullName like '{0}'",
                                                       VelvoTix.CommonClasses.CommonFucntions.CommonFunctions.FilterSafeString(row["ClassRef"].ToString()));
                    if (dvClasses.Count == 1)
                        wc = string.Format("{0} and ClassRef='{1}' ", wc, dvClasses[0]["ListID"].ToString());
                }

                #endregion

                // Start position 1 requests only the first page of matching activities.
                string lUrl = string.Format(TIMEACTIVITYQUERY, _realmId, wc, "", 1);

                var tmpresp = QboApiCall(lUrl).ToString();
                found = TimeActivityMatch(tmpresp, row);
                // The URL is logged after the call, so a call that throws leaves no query log
                // entry.
                VelvoTix.CommonClasses.Logger.log.Debug("Query for Has Time Entry:" + lUrl);
                VelvoTix.CommonClasses.Logger.log.Info(string.Format("Time Activity {0},{1},{2} matched: {3} ", row["Employee"], row["TransDate"],row["Duration"].ToString(), found));
            }
            catch (Exception ex)
            {
                VelvoTix.CommonClasses.Logger.log.Info("Error Checking for Time Entry", ex);
                return false;
            }
            return found;
        }

        #endregion

        #region Bill Queries

        /// <summary>
        /// The bills of the vendor whose full name is lPayee; none when no vendor has that name.
        /// </summary>
        public override CommonTables.BillsDataTable GetBills(string lPayee)
        {
            // Payee is matched case-insensitively by the filter switch and becomes a VendorRef
            // condition.
            string[] filters = { "Payee" };
            string[] filtervalues = { lPayee };
            return GetBills(filters, filtervalues);
        }

        public override CommonTables.BillsDataTable GetBills(string filter, string filtervalue)
        {
            string[] filters = { filter };
            string[] filtervalues = { filtervalue };
            return GetBills(filters, filtervalues);
        }

        /// <summary>
        /// Follows the same count and paging scheme as GetInvoices over the bill queries, with
        /// ParseBillResponse filling the BillsDataTable. It adds txnid and payee to the invoice
        /// filters.
        /// </summary>
        public CommonTables.BillsDataTable GetBills(string[] filters, string[] filtervalues)
        {

            VelvoTix.CommonClasses.Logger.log.Debug("Getting Invoices");

            CommonTables.BillsDataTable results = new CommonTables.BillsDataTable();

            string lFilter = string.Empty;
            #region Assigning and Parsing filters

            for (int i = 0; i < filters.Length; i++)
            {
                switch (filters[i].ToLower())
                {
                    case "startdate":
                        lFilter += string.Format(" TxnDate >= '{0}' and ", DateTime.Parse(filtervalues[i]).ToString("yyyy-MM-dd"));
                        break;
                    case "enddate":
                        lFilter += string.Format(" TxnDate <= '{0}' and ", DateTime.Parse(filtervalues[i]).ToString("yyyy-MM-dd"));
                        break;
                    case "refnumber":
                        lFilter += string.Format(" DocNumber like '{0}' and ", filtervalues[i].Replace("'", "\\'"));
                        break;
                    case "txnid":
                        // The transaction Id is matched with like, with single quotes prefixed by
                        // a backslash as for refnumber.
                        lFilter += string.Format(" Id like '{0}' and ", filtervalues[i].Replace("'", "\\'"));
                        break;
                    case "payee":
                        // The payee must equal a vendor's FullName in AllVendors exactly, and the
                        // first such vendor's ListID goes into VendorRef. With no match,
                        // FirstOrDefault returns null, which string.Format writes as an empty
                        // string, giving VendorRef = ''.
                        lFilter += string.Format(" VendorRef = '{0}' and ", AllVendors.Rows.Cast<DataRow>().Where(v => v["FullName"].ToString() == filtervalues[i]).Select(v => v["ListID"].ToString()).FirstOrDefault());
                        break;
                    case "balance":
                        lFilter += string.Format(" Balance > '0' and ", new object[0]);
                        break;
                    case "customerref":
                        lFilter += string.Format(" CustomerRef like '{0}' and ", filtervalues[i]);
                        break;
                }
            }
            // Unlike the invoice and credit memo queries, an empty filter is allowed here. It
            // becomes docnumber like '%', so both queries still get a condition.
            if (lFilter.Length > 0) lFilter = lFilter.Substring(0, lFilter.Length - 4);
            else
                lFilter = " docnumber like '%' ";
            #endregion

            #region Get return count
            string lCountUrl = string.Format(BILLQUERYCOUNT, _realmId, lFilter, "");

            var objs = this.QboApiCall(lCountUrl).ToString();
            int lRetCount = GetReturnCount(objs);

            VelvoTix.CommonClasses.Logger.log.Info("Getting Invoices-Retrieving:" + lRetCount.ToString());
            #endregion

            #region  Perform Query
            int total = 1;
            //Get's updated in the loop
            while (results.Count < lRetCount)
            {
                // As in GetInvoices, each request starts one past the bills already parsed, and
                // the loop ends once lRetCount rows are collected.
                total = results.Count + 1;
                string lUrl = string.Format(BILLQUERY, _realmId, lFilter, "", total);
                VelvoTix.CommonClasses.Logger.log.Debug("Getting GetBills-URL:" + lUrl);
                var response = (QboApiCall(lUrl)).ToString();

                var resp = new string(response.Where(ch => XmlConvert.IsXmlChar(ch)).ToArray());

                VelvoTix.CommonClasses.Logger.log.Debug("Getting Bills-Response:" + Environment.NewLine + resp);
                ParseBillResponse(resp, results);
            }
            VelvoTix.CommonClasses.Logger.log.Info("Getting Bills-Returned:" + results.Count.ToString());
            #endregion

            return results;
        }

        #endregion
    }
}

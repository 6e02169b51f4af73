/*
 * Connects the accounting base class to QuickBooks Online over an OAuth session: vendors,
 * customers and service items are created or updated by building XML bodies and posting them, and
 * purchases and bill payments are read back through paged query URLs into
 * BankTransactionsDataTable rows. Every request URL is built from a format constant, the realm
 * taken from the session's access token, and the production or sandbox base chosen by
 * isProduction. Created vendors and customers are appended to the in-memory caches _AllVendors and
 * _AllCustomerJobs. Account lookups share dvAccounts: each method sets its RowFilter before
 * reading matches, and fetched rows are kept only when their BankAcct equals the matched account's
 * FullName. Inserts normalise RefNo and then dispatch on TranType to AddCheckTransaction,
 * AddJounralEntry or AddCCTransaction.
 */
using System;
using System.ComponentModel;
using System.Linq;
using System.Web;
using System.Xml;
using DevDefined.OAuth.Consumer;
using DevDefined.OAuth.Framework;
using DevDefined.OAuth.Utility;
using AcctingBaseClass;
using System.Data;
using VelvoTix.CommonClasses.CommonTables;
using VelvoTix.CommonClasses.CommonFucntions;
using VelvoTix.CommonClasses.CommonExceptions;
using System.Windows.Forms;
using System.Diagnostics.Eventing.Reader;
using System.Security;
using System.Data.SqlTypes;
using System.Diagnostics;
using VelvoTix.CommonClasses;
using System.Reflection;


namespace QuickBooksOnline
{
    public partial class QBOProvider : AcctSoftBaseClass
    {
        /// <summary>
        /// OAuth session used for every GET and POST here; its AccessToken is cast to IConsumer for
        /// the realm and to GenericUriParts for the request id, so it must be set before any method
        /// in this file runs.
        /// </summary>
        protected IOAuthSession QBOSession;
        /// <summary>
        /// Base URLs for the v3 company endpoint; isProduction selects between them, and the chosen
        /// one fills the {2} slot of each format constant below.
        /// </summary>
        protected const String productionUrlBase = "https://qb.sbfinance.intuit.com/v3/company";
        protected const String sandboxUrlBase = "https://sandbox-quickbooks.api.intuit.com/v3/company";

        /// <summary>
        /// Caches shared with the rest of the class: ItemServiceAdd parses the created item into
        /// _Items, and AddVendor, UpdateVendor and AddCustomer append rows to the vendor and
        /// customer caches.
        /// </summary>
        private ComboDisplayDataTable _Items;
        private CustomersDataTable _AllCustomerJobs;
        private VendorsDataTable _AllVendors;

        /// <summary>
        /// In these templates {0} is the realm, {1} the request id, and {2} the base URL; the
        /// request id comes from CurrentRequestId.
        /// </summary>
        const string VENDORADD = "{2}/{0}/vendor?RequestID={1}";
        const string VENDORUPDATE = "{2}/{0}/vendor?operation=update&RequestID={1} sparse=\"true\" ";

        const string CUSTOMERADD = "{2}/{0}/customer?RequestID={1}";

        const string ITEMRADD = "{2}/{0}/item?RequestID={1}";

        /// <summary>
        /// Query templates: {1} is a WHERE clause built from the date range, {3} the 1-based start
        /// position, and each page holds at most 1000 rows. Each COUNT variant takes the same WHERE
        /// clause, so the row total it reports matches the rows the paged query can return.
        /// </summary>
        const string PURCHASEQUERY = "{2}/{0}/query?query=select  * from Purchase where {1} STARTPOSITION {3} MAXRESULTS 1000";
        const string PURCHASEQUERYCOUNT = "{2}/{0}/query?query=select  count(*) from Purchase where {1}";

        /// <summary>
        /// Restricts purchases to checks; GetPurchases uses this pair when PaymentType is "Check".
        /// </summary>
        const string CHECKQUERY = "{2}/{0}/query?query=select  * from Purchase where PaymentType='Check' and {1} STARTPOSITION {3} MAXRESULTS 1000";
        const string CHECKQUERYCOUNT = "{2}/{0}/query?query=select  count(*) from Purchase where PaymentType='Check' and {1}";

        /// <summary>
        /// A "CreditCard" request covers both the CreditCard and Expense payment types.
        /// </summary>
        const string CREDITCARDQUERY = "{2}/{0}/query?query=select  * from Purchase where PaymentType in ('CreditCard','Expense') and {1} STARTPOSITION {3} MAXRESULTS 1000";
        const string CREDITCARDQUERYCOUNT = "{2}/{0}/query?query=select  count(*) from Purchase where PaymentType in ('CreditCard','Expense') and {1}";

        /// <summary>
        /// Bill payments are queried on their own entity and are paged by GetBillPayments in fixed
        /// steps of 1000.
        /// </summary>
        const string BILLPAYMENTQUERY = "{2}/{0}/query?query=select  * from BillPayment where {1} STARTPOSITION {3} MAXRESULTS 1000";
        const string BILLPAYMENTQUERYCOUNT = "{2}/{0}/query?query=select  count(*) from BillPayment where {1}";

        /// <summary>
        /// When true, requests go to productionUrlBase; otherwise they go to sandboxUrlBase.
        /// </summary>
        protected bool isProduction;


        /// <summary>
        /// Read anew on each add or update call and sent as the RequestID query parameter.
        /// </summary>
        protected int CurrentRequestId
        {
            get
            {
                return ((GenericUriParts)QBOSession.AccessToken).GeneratedRequestId;
            }
        }

        /// <summary>
        /// Account list view shared by the lookups below; its RowFilter is changed in place, so a
        /// filter left set by one method stays applied until the next method sets its own.
        /// </summary>
        private DataView dvAccounts { get; set; }

        #region xmlMapping
        /// <summary>
        /// Each pair names a path in the response XML and then a column of the target table; a path
        /// listed more than once, such as Vendor.DisplayName, feeds several columns. The array is
        /// handed to ParseResponse together with the table.
        /// </summary>
        string[,] vendorRowMapper = {
            {"Id", "ListID"},
            {"SyncToken", "EditSequence"},            
            {"Vendor.DisplayName", "Name"},
            {"Vendor.DisplayName", "DisplayName"},
            {"Vendor.DisplayName", "FullName"},
            {"Vendor.PrintOnCheckName", "NameOnCheck"},
            {"Vendor.FamilyName", "LastName"},
            {"Vendor.GivenName", "FirstName"},
            {"Vendor.CompanyName", "Company"},
            {"Vendor.Mobile.FreeFormNumber", "MobilePhone"},
            {"Vendor.PrimaryEmailAddr.Address", "Email"},
            {"Vendor.AcctNum", "AccountNumber"},
            {"Vendor.BillAddr.Id", "BillAddrID"},
            {"Vendor.BillAddr.Line1", "BillAddr1"},
            {"Vendor.BillAddr.Line2", "BillAddr2"},
            {"Vendor.BillAddr.Line3", "BillAddr3"},
            {"Vendor.BillAddr.City", "BillCity"},
            {"Vendor.BillAddr.CountrySubDivisionCode", "BillState"},
            {"Vendor.BillAddr.PostalCode", "BillPostalCode"},
            {"Vendor.BillAddr.Country", "Country"}
        };


        /// <summary>
        /// Customer responses fill ListID, EditSequence and the three name columns, the last three
        /// all from DisplayName.
        /// </summary>
        string[,] customerRowMapper = {
            {"Id", "ListID"},
            {"SyncToken", "EditSequence"},
            {"DisplayName", "Name"},
            {"DisplayName", "FullName"},
            {"DisplayName", "DisplayName"}
        };


        /// <summary>
        /// Item responses are parsed with this mapping into _Items by ItemServiceAdd.
        /// </summary>
        string[,] itemRowMapper = {
            {"Id", "ListID"},
            {"DisplayName", "Name"},
            {"DisplayName", "Description"},
            {"Active", "IsActive"},
            {"TaxClassificationRef", "VatCode"}
        };

        /// <summary>
        /// Passed to ParsePurhcaseResponse. PaymentType fills both TranType and SubLevel, which
        /// lets GetChecksIssued keep only rows whose TranType is "Check".
        /// </summary>
        string[,] bankTransactionRowMapper = {
            {"Id", "TxnID"},
            {"PaymentType", "TranType"},
            {"PaymentType", "SubLevel"},
            {"AccountRef.name", "AccountName"}, //Bank Account Name
            {"DocNumber", "RefNo"},
            {"TxnDate", "TranDate"},
            {"Line.Description", "Memo"},
            {"EntityRef.name", "PayeeEntity"}
        };

        #endregion xmlMapping

        /// <summary>
        /// Creates a vendor by posting a full (non-sparse) Vendor body, then copies the returned Id
        /// and SyncToken back into the caller's row and appends a matching row to _AllVendors.
        /// </summary>
        public override bool AddVendor(ref VendorsRow vendor)
        {
            string xml = string.Empty;
            
            // Text values pass through HtmlEncode, so characters such as & and < cannot break the
            // XML body.
            xml = "<Vendor xmlns=\"http://schema.intuit.com/finance/v3\" sparse=\"false\">" + Environment.NewLine;
            xml += string.Format("<DisplayName>{0}</DisplayName>", HttpUtility.HtmlEncode(vendor.Name));
            // Optional fields are written only when they are non-empty, so blank values are left
            // out of the body instead of being sent as empty elements.
            if (!string.IsNullOrEmpty(vendor.Company))
                xml += string.Format("<CompanyName>{0}</CompanyName>", HttpUtility.HtmlEncode(vendor.Company));

            if (!string.IsNullOrEmpty(vendor.NameOnCheck))
                xml += string.Format("<PrintOnCheckName>{0}</PrintOnCheckName>", HttpUtility.HtmlEncode(vendor.NameOnCheck));

            if (!string.IsNullOrEmpty(vendor.Email))
                xml += string.Format("<PrimaryEmailAddr><Address>{0}</Address></PrimaryEmailAddr>", HttpUtility.HtmlEncode(vendor.Email));

            if (!string.IsNullOrEmpty(vendor.AccountNumber))
                xml += string.Format("<AcctNum>{0}</AcctNum>", HttpUtility.HtmlEncode(vendor.AccountNumber));

            // The billing address block is sent only when BillAddr1 has a value; in that case all
            // of its sub-elements are written, even empty ones.
            if (!string.IsNullOrEmpty(vendor.BillAddr1))
            {
                xml += string.Format("<BillAddr>");
                xml += string.Format("<Line1>{0}</Line1>", HttpUtility.HtmlEncode(vendor.BillAddr1));
                xml += string.Format("<Line2>{0}</Line2>", HttpUtility.HtmlEncode(vendor.BillAddr2));
                xml += string.Format("<Line3>{0}</Line3>", HttpUtility.HtmlEncode(vendor.BillAddr3));
                xml += string.Format("<City>{0}</City>", HttpUtility.HtmlEncode(vendor.BillCity));
                xml += string.Format("<CountrySubDivisionCode>{0}</CountrySubDivisionCode>", vendor.BillState);
                xml += string.Format("<PostalCode>{0}</PostalCode>", vendor.BillPostalCode);
                xml += string.Format("<Country>{0}</Country>", vendor.Country);
                xml += string.Format("</BillAddr>");
            }
		
            xml += "</Vendor>" + Environment.NewLine;
            
            // Example: for realm 123 and request id 7, the URL ends in "/123/vendor?RequestID=7".
            string url = string.Format(VENDORADD, ((IConsumer)QBOSession.AccessToken).Realm, CurrentRequestId.ToString(), isProduction ? productionUrlBase : sandboxUrlBase);
            
            // PostXML returns the response body as a string, and that body is parsed below.
            string xmlResponse = PostXML(xml, url);

            VendorsDataTable vendors = new VendorsDataTable();
            // The response must yield at least one Vendor row with a numeric Id; if it does not,
            // vendors[0] or int.Parse throws before the cache is touched.
            ParseResponse(xmlResponse, "Vendor", vendors, vendorRowMapper);

                vendor.SubLevel = "0";
                // ID takes the numeric form of the service's Id, and ListID keeps its string form;
                // EditSequence keeps the SyncToken, which UpdateVendor sends back later.
                vendor.ID = int.Parse(vendors[0].ListID);
                vendor.ListID = vendors[0].ListID;
                vendor.EditSequence = vendors[0].EditSequence;
                vendor.DisplayName = vendor.Name;

                // The cache row takes FullName from the parsed response rather than from the
                // caller's row.
                VendorsRow qvendor = _AllVendors.NewVendorsRow();
                qvendor.Name = vendor.Name;
                qvendor.ID = vendor.ID;
                qvendor.ListID = vendor.ListID;
                qvendor.FullName = vendors[0].FullName;

                qvendor.EditSequence = vendors[0].EditSequence;
                _AllVendors.AddVendorsRow(qvendor);
                // AcceptChanges marks the new cache row unchanged, so it is not reported as a
                // pending addition.
                _AllVendors.AcceptChanges();

            return true;
        }





        /// <summary>
        /// Sends a sparse update carrying the vendor's Id and SyncToken, then refreshes the
        /// caller's EditSequence from the response so that a later update sends the current token.
        /// </summary>
        public override bool UpdateVendor(ref VendorsRow vendor)
        {

            string xml = string.Empty;

            // With sparse="true", only the elements written here are changed on the service side.
            xml = "<Vendor xmlns=\"http://schema.intuit.com/finance/v3\" sparse=\"true\">" + Environment.NewLine;
            // ListID and EditSequence must hold the Id and SyncToken from a previous add or fetch;
            // the body is built from them as they stand.
            xml += string.Format("<Id>{0}</Id>",vendor.ListID);
            xml += string.Format("<SyncToken>{0}</SyncToken>", vendor.EditSequence);
            xml += string.Format("<DisplayName>{0}</DisplayName>", SecurityElement.Escape(vendor.Name));
            if (!string.IsNullOrEmpty(vendor.NameOnCheck))
                xml += string.Format("<PrintOnCheckName>{0}</PrintOnCheckName>", HttpUtility.HtmlEncode(vendor.NameOnCheck));

            if (!string.IsNullOrEmpty(vendor.Company))
                xml += string.Format("<CompanyName>{0}</CompanyName>", HttpUtility.HtmlEncode(vendor.Company));

            if (!string.IsNullOrEmpty(vendor.FirstName)) xml += string.Format("<GivenName>{0}</GivenName>", HttpUtility.HtmlEncode(vendor.FirstName));

            if (!string.IsNullOrEmpty(vendor.LastName)) xml += string.Format("<FamilyName>{0}</FamilyName>", HttpUtility.HtmlEncode(vendor.LastName));

            if (!string.IsNullOrEmpty(vendor.Email)) xml += string.Format("<PrimaryEmailAddr><Address>{0}</Address></PrimaryEmailAddr>", HttpUtility.HtmlEncode(vendor.Email));

            if (!string.IsNullOrEmpty(vendor.MobilePhone)) xml += string.Format("<Mobile><FreeFormNumber>{0}</FreeFormNumber></Mobile>", HttpUtility.HtmlEncode(vendor.MobilePhone));

            if (!string.IsNullOrEmpty(vendor.AccountNumber)) xml += string.Format("<AcctNum>{0}</AcctNum>", HttpUtility.HtmlEncode(vendor.AccountNumber));
            
            // Unlike AddVendor, the address block is always written here, and it includes the
            // existing address Id when BillAddrID has a value.
            xml += string.Format("<BillAddr>");
            if (!string.IsNullOrEmpty(vendor.BillAddrID)) xml += string.Format("<Id>{0}</Id>", vendor.BillAddrID);
            xml += string.Format("<Line1>{0}</Line1>", HttpUtility.HtmlEncode(vendor.BillAddr1));
            xml += string.Format("<Line2>{0}</Line2>", HttpUtility.HtmlEncode(vendor.BillAddr2));
            xml += string.Format("<Line3>{0}</Line3>", HttpUtility.HtmlEncode(vendor.BillAddr3));
            xml += string.Format("<City>{0}</City>", HttpUtility.HtmlEncode(vendor.BillCity));
            xml += string.Format("<CountrySubDivisionCode>{0}</CountrySubDivisionCode>", vendor.BillState);
            xml += string.Format("<PostalCode>{0}</PostalCode>", vendor.BillPostalCode);
            xml += string.Format("<Country>{0}</Country>", vendor.Country);
            xml += string.Format("</BillAddr>");
            
            xml += "</Vendor>" + Environment.NewLine;

            // VENDORUPDATE adds operation=update to the query string; the rest of the URL is built
            // the same way as in AddVendor.
            string url = string.Format(VENDORUPDATE, ((IConsumer)QBOSession.AccessToken).Realm, CurrentRequestId.ToString(), isProduction ? productionUrlBase : sandboxUrlBase);

            string xmlResponse = PostXML(xml, url);

            VendorsDataTable vendors = new VendorsDataTable();
                ParseResponse(xmlResponse, "Vendor", vendors, vendorRowMapper);

                // The same single-row and numeric-Id requirement as in AddVendor applies to the
                // parsed response.
                vendor.SubLevel = "0";
                vendor.ID = int.Parse(vendors[0].ListID);
                vendor.DisplayName = vendor.Name;
                vendor.EditSequence = vendors[0].EditSequence;

                // A new row is appended to _AllVendors for the updated vendor; existing cache rows
                // are not searched or changed.
                VendorsRow qvendor = _AllVendors.NewVendorsRow();
                qvendor.Name = vendor.Name;
                qvendor.ID = vendor.ID;
                qvendor.FullName = vendors[0].FullName;

                qvendor.EditSequence = vendors[0].EditSequence;
                _AllVendors.AddVendorsRow(qvendor);
                _AllVendors.AcceptChanges();


                return true;
       
        }


        /// <summary>
        /// Returns true without building or sending any request.
        /// </summary>
        public override bool UpdateCustomer(ref VendorsRow vendor)
        {
            return true;
        }

        /// <summary>
        /// Creates a customer whose CompanyName and DisplayName are both set to customer.Name, then
        /// records the returned Id on the caller's row and in _AllCustomerJobs.
        /// </summary>
        public override bool AddCustomer(ref CustomersRow customer)
        {
            string xml = string.Empty;

            xml = "<Customer xmlns=\"http://schema.intuit.com/finance/v3\" sparse=\"false\">" + Environment.NewLine;

            
            // Only the name is sent, and it fills both elements.
            xml += string.Format("<CompanyName>{0}</CompanyName>", HttpUtility.HtmlEncode(customer.Name));
            xml += string.Format("<DisplayName>{0}</DisplayName>", HttpUtility.HtmlEncode(customer.Name));

            xml += "</Customer>" + Environment.NewLine;

            string url = string.Format(CUSTOMERADD, ((IConsumer)QBOSession.AccessToken).Realm, CurrentRequestId.ToString(), isProduction ? productionUrlBase : sandboxUrlBase);

            string xmlResponse = PostXML(xml, url);

            CustomersDataTable customers = new CustomersDataTable();
            ParseResponse(xmlResponse, "Customer", customers, customerRowMapper);

            customer.SubLevel = "0";
            // Requires a numeric Id in the first parsed Customer row; the new cache row below is
            // added without AcceptChanges, so it stays in the Added state.
            customer.ID = int.Parse(customers[0].ListID);
            customer.DisplayName = customer.Name;

            CustomersRow c = _AllCustomerJobs.NewCustomersRow();
            c.Name = customer.Name;
            c.ID = customer.ID;
            c.FullName = customers[0].FullName;

            _AllCustomerJobs.AddCustomersRow(c);

            return true;

        }

        /// <summary>
        /// Creates a service item named after item.ItemRef and links it to an income account found
        /// in dvAccounts by item.AccountRef.
        /// </summary>
        public override void ItemServiceAdd(ItemLineRow item)
        {
            
            // The account name passes through CommonFunctions.FilterSafeString before it is placed
            // inside the quoted LIKE pattern. This filter is not cleared when the method returns.
            dvAccounts.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(item.AccountRef) + "'";

            string xml = string.Empty;
            xml = "<Item xmlns=\"http://schema.intuit.com/finance/v3\" sparse=\"false\">" + Environment.NewLine;

            xml += string.Format("<Name>{0}</Name>", HttpUtility.HtmlEncode(item.ItemRef));
            xml += string.Format("<DisplayName>{0}</DisplayName>", HttpUtility.HtmlEncode(item.ItemRef));
            // Uses the first matching account row for the reference's name and Id; if nothing
            // matches, dvAccounts[0] throws before any request is sent.
            xml += string.Format("<IncomeAccountRef name=\"{0}\">{1}</IncomeAccountRef>", HttpUtility.HtmlEncode(dvAccounts[0]["Name"].ToString()), dvAccounts[0]["Id"]);

            xml += "</Item>" + Environment.NewLine;
            

            string url = string.Format(ITEMRADD, ((IConsumer)QBOSession.AccessToken).Realm, CurrentRequestId.ToString(), isProduction ? productionUrlBase : sandboxUrlBase);

            string xmlResponse = PostXML(xml, url);



            ComboDisplayDataTable items = new ComboDisplayDataTable();
            // The created item is parsed straight into the shared _Items table.
            ParseResponse(xmlResponse, "Item", _Items, itemRowMapper);
            return;

        }



        /// <summary>
        /// Returns every purchase in the date range that belongs to the named account, followed by
        /// the deposits that GetDeposits returns for that account.
        /// </summary>
        public override BankTransactionsDataTable GetBankTrans(string iAcctName, DateTime iStartDate, DateTime iEndDate)
        {
            Logger.log.Debug("Getting BankTrans");
            BankTransactionsDataTable dataTable = new BankTransactionsDataTable();

            try
            {


                        // An empty PaymentType selects the unrestricted purchase queries, so every
                        // payment type is fetched and filtering by account happens afterward.
                        dataTable = GetPurchases(iStartDate, iEndDate,"");
                    
                        // The account must match exactly one row in dvAccounts; its FullName,
                        // trimmed, becomes the name that each fetched row's BankAcct is compared
                        // with.
                        dvAccounts.RowFilter = "Fullname like '" + CommonFunctions.FilterSafeString(iAcctName) + "'";
                        string acctName;
                        if (dvAccounts.Count == 1)
                        {
                            acctName = dvAccounts[0]["FullName"].ToString();
                        }
                        else
                        {
                            Logger.log.Error("Invalid Account passed for getting transactions. Account:" + iAcctName);
                            // With no single match, a fixed fallback string is used as the account
                            // name, and only rows whose BankAcct equals it are kept.
                            acctName = "adfasdfaasdf";
                        }
                        // The shared filter is cleared here, so later readers of dvAccounts see
                        // all accounts again.
                        dvAccounts.RowFilter = "";

                        acctName = acctName.Trim();


                        //If the bank transactions dont match - they were fetched by mistake(shldnt happen)
                        foreach (BankTransactionsRow tran in dataTable.Rows)
                        {
                            // The comparison is exact and case-sensitive against the trimmed
                            // FullName.
                            if (!tran.BankAcct.Equals(acctName))
                                tran.Delete();
                        }
                        // AcceptChanges makes the deletes final, so the rows are gone before
                        // deposits are appended.
                        dataTable.AcceptChanges();
                        // Deposits are queried by the account name as passed in, not by the
                        // resolved FullName, and ImportRow copies each one with its values and row
                        // state.
                        BankTransactionsDataTable deDataTable = GetDeposits(iStartDate, iEndDate, iAcctName);

                        foreach (BankTransactionsRow row1 in deDataTable)
                        {
                            dataTable.ImportRow(row1);
                        }
            }
            catch (Exception Ex)
            {
                Logger.log.Error("There was error getting bank Transacctions for account:" + iAcctName, Ex);
                throw;
            }
            return dataTable;

        }



        /// <summary>
        /// Appends the issued checks to the caller's list by adding each row's values as a new row,
        /// and also returns the fetched table itself.
        /// </summary>
        public override BankTransactionsDataTable GetChecks(ref BankTransactionsDataTable bankTranList, string iAcctName, DateTime iStartDate,
            DateTime iEndDate)
        {
            BankTransactionsDataTable datatable = GetChecksIssued(iAcctName, iStartDate, iEndDate);

            // Rows.Add with an ItemArray creates new rows in the Added state in bankTranList; the
            // caller's earlier rows are left as they were.
            for (int i=0;i<datatable.Rows.Count;i++)
                bankTranList.Rows.Add(datatable[i].ItemArray);
            
            return datatable;
        }

        /// <summary>
        /// Returns the check purchases for one account in the date range, together with that
        /// account's bill payments.
        /// </summary>
        public override BankTransactionsDataTable GetChecksIssued(string iAcctName, DateTime iStartDate, DateTime iEndDate)
        {
            Logger.log.Info("Getting Checks Issued for:" + iAcctName);

            BankTransactionsDataTable dataTable = new BankTransactionsDataTable();

            try
            {


                // Only the check queries run, so the counting and paging in GetPurchases cover
                // checks alone.
                dataTable = GetPurchases(iStartDate, iEndDate,"Check");
                Logger.log.Info(string.Format("GetChecksIssued-Got Purchases: {0}", dataTable.Rows.Count));

                // The account is resolved the same way as in GetBankTrans: one exact match gives
                // the FullName, and any other count falls back to the fixed string.
                dvAccounts.RowFilter = "Fullname like '" + CommonFunctions.FilterSafeString(iAcctName) + "'";
                string acctName;
                if (dvAccounts.Count == 1)
                {
                    acctName = dvAccounts[0]["FullName"].ToString();
                }
                else
                {
                    Logger.log.Error("Invalid Account passed for getting transactions. Account:" + iAcctName);
                    acctName = "adfasdfaasdf";
                }
                dvAccounts.RowFilter = "";

                acctName = acctName.Trim();

                foreach (BankTransactionsRow tran in dataTable.Rows)
                {
                    // A row is kept only if both its account and its TranType, which is mapped
                    // from PaymentType, match; each dropped row is logged first.
                    if (!tran.BankAcct.Equals(acctName) || !tran.TranType.Equals("Check"))
                    {
                        Logger.log.Debug(string.Format("Deleting transaction: {0} {1} {2} {3}", acctName, tran.TranType, tran.RefNo, tran.TranDate));
                        tran.Delete();
                    }                        
                }
                dataTable.AcceptChanges();

                // Bill payments are filtered by the same account inside GetBillPaymentsForAccount
                // before they are merged here.
                BankTransactionsDataTable billpaymentDataTable = GetBillPaymentsForAccount(iAcctName, iStartDate, iEndDate);

                foreach (DataRow row in billpaymentDataTable)
                {

                    dataTable.ImportRow(row);
                }
                // This second AcceptChanges marks the imported bill payment rows unchanged as
                // well.
                dataTable.AcceptChanges();
                Logger.log.Info(string.Format("GetChecksIssued-Returned Purchases: {0}", dataTable.Rows.Count));

            }            
            catch (Exception Ex)
            {
                Logger.log.Error("There was error getting Checks Issued for account:" + iAcctName, Ex);
                throw;
            }
            return dataTable;

        }


        /// <summary>
        /// Appends the named account's bill payments for the date range to the caller's table. It
        /// returns nothing; bankTranList is changed in place.
        /// </summary>
        public override void GetBillPayCreditCard(ref BankTransactionsDataTable bankTranList, string iAcctName, DateTime iStartDate, DateTime iEndDate)
        {

            Logger.log.Debug("Getting Credit Card Bill Payments for:" + iAcctName);

            try
            { 

                BankTransactionsDataTable billpaymentDataTable = GetBillPaymentsForAccount(iAcctName, iStartDate, iEndDate);

                foreach (DataRow row in billpaymentDataTable)
                {

                    // ImportRow copies each row's values and state into the caller's table.
                    bankTranList.ImportRow(row);
                }

                // This commits every pending change in bankTranList, including changes the caller
                // made before this call, and not only the imported rows.
                bankTranList.AcceptChanges();

            }
            catch (Exception Ex)
            {
                Logger.log.Error("There was error getting Checks Issued for account:" + iAcctName, Ex);
                throw;
            }

        }




        /// <summary>
        /// Counts the matching purchases, then pages through the full query until dataTable holds
        /// that many rows, and returns every payment type or only checks or credit-card expenses
        /// depending on PaymentType.
        /// </summary>
        private BankTransactionsDataTable GetPurchases(DateTime iStartDate, DateTime iEndDate,string PaymentType)
        {
            Logger.log.Debug("Getting Purhcases");

            // Both bounds are inclusive, so transactions dated exactly on the start or the end day
            // are returned. Dates are sent as yyyy-MM-dd, and any time part is dropped.
            String whereClause = String.Format(" TxnDate >= '{0}' and TxnDate <= '{1}' ", iStartDate.ToString("yyyy-MM-dd"), iEndDate.ToString("yyyy-MM-dd"));

            BankTransactionsDataTable dataTable = new BankTransactionsDataTable();


            // The unrestricted count URL is the default; the switch below replaces it for "Check"
            // and "CreditCard", and any other value, including "", keeps it.
            string xqbDate = String.Format(PURCHASEQUERYCOUNT, ((IConsumer)QBOSession.AccessToken).Realm, whereClause, isProduction ? productionUrlBase : sandboxUrlBase);
            switch(PaymentType)
            {
                case "Check":
                {
                    xqbDate = String.Format(CHECKQUERYCOUNT, ((IConsumer)QBOSession.AccessToken).Realm, whereClause, isProduction ? productionUrlBase : sandboxUrlBase);
                    break;
                }
                case "CreditCard":
                {
                    xqbDate = String.Format(CREDITCARDQUERYCOUNT, ((IConsumer)QBOSession.AccessToken).Realm, whereClause, isProduction ? productionUrlBase : sandboxUrlBase);
                    break;
                }
                default:
                {
                    break;
                }
            }
            // The count query is sent as a GET through the OAuth session, and its response body is
            // returned as a string.
            string xml = QBOSession.Request().Get().ForUrl(xqbDate).ToString();
            
            // GetReturnCount reads the row total from the count response; a total of 0 means the
            // paging loop below never runs.
            int iNrOfReturnRows = GetReturnCount(xml);
            Logger.log.Info("Getting Purhcases-Retrieving:" + iNrOfReturnRows);

            // Query positions are 1-based.
            int startPos = 1;

            string queryUrl = String.Format(PURCHASEQUERY, ((IConsumer)QBOSession.AccessToken).Realm, whereClause,  isProduction? productionUrlBase : sandboxUrlBase, startPos);

            // Paging is driven by the number of rows parsed so far. Example: for 2300 matches, the
            // requests start at 1, 1001 and 2001, and the loop ends once 2300 rows are held.
            while (dataTable.Count < iNrOfReturnRows)
            {
                // Each page starts one past the rows already held; the switch picks the same
                // payment-type filter that was used for the count.
                startPos = dataTable.Count + 1;
                switch(PaymentType)
                {
                    case "Check":
                    {
                        queryUrl = String.Format(CHECKQUERY, ((IConsumer)QBOSession.AccessToken).Realm, whereClause,  isProduction? productionUrlBase : sandboxUrlBase, startPos);
                        break;
                    }
                    case "CreditCard":
                    {
                        queryUrl = String.Format(CREDITCARDQUERY, ((IConsumer)QBOSession.AccessToken).Realm, whereClause,  isProduction? productionUrlBase : sandboxUrlBase, startPos);
                        break;
                    }
                    default:
                    {
                        queryUrl = String.Format(PURCHASEQUERY, ((IConsumer)QBOSession.AccessToken).Realm, whereClause,  isProduction? productionUrlBase : sandboxUrlBase, startPos);
                        break;
                    }
                }
                Logger.log.Debug("Getting Purchases-URL:" + queryUrl);
                
                string xResponse = QBOSession.Request().Get().ForUrl(queryUrl).ToString();
                // Drops every character that XmlConvert.IsXmlChar rejects, so parsing does not
                // fail on characters that are not valid in XML.
                string vxml = new string((from ch in xResponse
                                          where XmlConvert.IsXmlChar(ch)
                                          select ch).ToArray());
                Logger.log.Debug("Getting Purchases-Response:" + Environment.NewLine + vxml);
                // Each page is added to dataTable, and that growing row count is what the loop
                // condition checks.
                ParsePurhcaseResponse(vxml, "Purchase", dataTable, bankTransactionRowMapper);
            }

            Logger.log.Debug("Getting Purchases-Returned:" + dataTable.Count);

            return dataTable;
        }

        /// <summary>
        /// Returns every bill payment dated within the range, for all accounts; account filtering
        /// is done by GetBillPaymentsForAccount.
        /// </summary>
        private BankTransactionsDataTable GetBillPayments(DateTime iStartDate, DateTime iEndDate)
        {
            Logger.log.Debug("Getting Bill Payments");

            String whereClause = String.Format(" TxnDate >= '{0}' and TxnDate <= '{1}' ", iStartDate.ToString("yyyy-MM-dd"), iEndDate.ToString("yyyy-MM-dd"));

            BankTransactionsDataTable dataTable = new BankTransactionsDataTable();


            string xqbDate = String.Format(BILLPAYMENTQUERYCOUNT, ((IConsumer)QBOSession.AccessToken).Realm, whereClause, isProduction ? productionUrlBase : sandboxUrlBase);

            string xml = QBOSession.Request().Get().ForUrl(xqbDate).ToString();

            int iNrOfReturnRows = GetReturnCount(xml);
            Logger.log.Debug("Getting GetBillPayments-Retrieving:" + iNrOfReturnRows);

            int startPos = 1;

            // Here the step is fixed at 1000 and does not depend on rows parsed. Example: a count
            // of 2500 gives start positions 1, 1001 and 2001, which is three requests.
            for (int i = startPos; i <= iNrOfReturnRows; i += 1000)
            {
                string queryUrl = String.Format(BILLPAYMENTQUERY, ((IConsumer)QBOSession.AccessToken).Realm, whereClause, isProduction ? productionUrlBase : sandboxUrlBase, i);
                Logger.log.Debug("Getting BillPaymentChecks-URL:" + queryUrl);
                string xResponse = QBOSession.Request().Get().ForUrl(queryUrl).ToString();
                string vxml = new string((from ch in xResponse
                                          where XmlConvert.IsXmlChar(ch)
                                          select ch).ToArray());
                Logger.log.Debug("Getting Bill Payment-Response:" + Environment.NewLine + vxml);
                // Bill payments go through ParseBillPaymentResponse, which takes no row mapper,
                // unlike the purchase parse.
                ParseBillPaymentResponse(vxml, "BillPayment", dataTable);
            }

            Logger.log.Debug("Getting Bill Payments-Returned:" + dataTable.Count);
            return dataTable;
        }

        /// <summary>
        /// Returns the credit card and expense purchases in the date range whose BankAcct equals
        /// the FullName of the named credit card account.
        /// </summary>
        public override BankTransactionsDataTable GetCreditCardTransactions(String iAcctName, DateTime iStartDate,
        DateTime iEndDate)
        {
            Logger.log.Debug("Getting CCTrans");
            BankTransactionsDataTable dataTable = new BankTransactionsDataTable();

            try
            {


                dataTable =  GetPurchases(iStartDate, iEndDate,"CreditCard");

                // Uses a new view over GetCreditCardAccts, so the shared dvAccounts filter is not
                // touched here.
                DataView creditCardAccts = new DataView(GetCreditCardAccts());
                creditCardAccts.RowFilter = "Fullname like '" + CommonFunctions.FilterSafeString(iAcctName) + "'";

                string acctName;
                if (creditCardAccts.Count == 1)
                {
                    acctName = creditCardAccts[0]["FullName"].ToString();
                }
                else
                {
                    Logger.log.Error("Invalid Account passed for getting transactions. Account:" + iAcctName);
                    acctName = "adfasdfaasdf";
                }


                acctName = acctName.Trim();



                //Delete any transactions in the table that have a different account name than account requested - shouldnt happen but just a cross check
                for (int i=0; i<dataTable.Count;i++)
                {

                    // The BankAcct value is compared as a string with the trimmed FullName, and
                    // rows that do not match are deleted.
                    if (!dataTable.Rows[i]["BankAcct"].ToString().Equals(acctName))
                    {
                        dataTable.Rows[i].Delete();
                    }
                }
                // AcceptChanges removes the rows marked for deletion before the table is returned.
                dataTable.AcceptChanges();
            }
            catch (Exception Ex)
            {
                Logger.log.Error("There was error getting CC Transacctions for account:" + iAcctName, Ex);
                throw;
            }
            return dataTable;

        }


        /// <summary>
        /// Fetches all bill payments in the range and keeps those whose BankAcct equals the
        /// FullName of the account matched in dvAccounts.
        /// </summary>
        private BankTransactionsDataTable GetBillPaymentsForAccount(string accountName, DateTime startDate, DateTime endDate)
        {
            Logger.log.Debug("Getting Bill Payments for Account");
            BankTransactionsDataTable dataTable = new BankTransactionsDataTable();

            try
            {
                dataTable = GetBillPayments( startDate, endDate);
                // The filter is left applied after this method returns; callers that read
                // dvAccounts afterward set their own filter first.
                dvAccounts.RowFilter = "Fullname like '" + CommonFunctions.FilterSafeString(accountName) + "'";
                string acctName;
                if (dvAccounts.Count == 1)
                {
                    acctName = dvAccounts[0]["FullName"].ToString();
                }
                else
                {
                    Logger.log.Error("Invalid Account passed for getting transactions. Account:" + accountName);
                    acctName = "adfasdfaasdf";
                }

                // The FullName is compared as stored, without the Trim applied in the other
                // lookups.
                for (int i=0; i < dataTable.Count;i++)
                {

                    if (!dataTable.Rows[i]["BankAcct"].ToString().Equals(acctName))
                    {
                        dataTable.Rows[i].Delete();
                    }
                }
                dataTable.AcceptChanges();
            }
            catch (Exception Ex)
            {
                Logger.log.Error("There was error getting Bill Payments for account:" + accountName, Ex);
                throw;
            }
            return dataTable;

        }





        /// <summary>
        /// Normalises the reference number and then posts the transaction through the helper for
        /// its TranType: "Check" and "Deposit" are sent, while "Payment" and any other type return
        /// without a request.
        /// </summary>
        public override void InsertBankTransaction(ref BankTransactionsRow transaction, bool isVatIncluded)
        {
            // Example: " 00012345678901234" is trimmed, loses its leading zeros to become
            // "12345678901234" (14 characters), and keeps its last 11 characters, giving
            // "45678901234".
            if (transaction.RefNo!=null)
            {
                transaction.RefNo = transaction.RefNo.Trim();
                // A RefNo made only of zeros becomes an empty string here.
                transaction.RefNo = transaction.RefNo.TrimStart('0');
                if (transaction.RefNo.Length > 11)
                {
                    transaction.RefNo = transaction.RefNo.Substring(transaction.RefNo.Length - 11, 11);
                }
            };
            // A Deposit is posted as a journal entry rather than through the check path.
            switch (transaction.TranType)
            {
                case "Check":
                    AddCheckTransaction(transaction, isVatIncluded);
                    break;
                case "Deposit":
                    AddJounralEntry(transaction);
                    break;
                case "Payment":
                    break;
            }
        }

        /// <summary>
        /// Posts a credit card transaction by TranType, keeping only the last 11 characters of
        /// RefNo; unlike InsertBankTransaction, it does not trim spaces or strip leading zeros.
        /// </summary>
        public override void InsertCreditCardTransaction(ref BankTransactionsRow transaction, bool iIncludeVAT)
        {

            Logger.log.Debug("Enter:" + MethodBase.GetCurrentMethod().Name);
            try
            {
                    // Example: a 15-character RefNo keeps characters 5 to 15, and one of 11 or
                    // fewer characters is left as it is.
                    if (transaction.RefNo != null)
                    {
                        if (transaction.RefNo.Length > 11)
                        {
                            transaction.RefNo = transaction.RefNo.Substring(transaction.RefNo.Length - 11, 11);
                        }
                    };
                // "CC" and "CC Credit" share one path; the isVAT flag is passed on as it stands.
                switch (transaction.TranType)
                {

                    case "CC":
                    case "CC Credit":
                    {
                        AddCCTransaction(transaction, iIncludeVAT);
                        break;
                    }
                    case "Bill Payment":
                    {
                        break;
                    }
				    // Any type not listed, including null, raises an exception, which the catch
				    // below logs and throws again.
				    default:
                            throw new Exception("Invalid Transaction Type");

                }
                Logger.log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name);
            }
            catch (Exception Ex)
            {
                Logger.log.Error(MethodBase.GetCurrentMethod().Name, Ex);
                // Every failure, whether from the dispatch or from AddCCTransaction, is logged
                // under this method's name before it reaches the caller.
                throw Ex;
            }

            
        }

    }


	
}

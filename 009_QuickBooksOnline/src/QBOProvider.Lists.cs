/*
 * Fetches account and list records from QuickBooks Online and loads them into the program's typed
 * DataTables. Each fetcher first runs a count query to learn how many records to expect. It then
 * sends paged queries, each starting at the next unread position, through the signed QBOSession
 * request until the table holds that many rows. Characters invalid in XML are stripped from each
 * page before a Parse helper maps the entity elements into rows, and CreateDisplayName then
 * derives display names from full names. Every request uses the access token's Realm and picks the
 * production or sandbox base URL from isProduction. Vendor, class, customer-job and check-payee
 * results are also copied into the provider's _All fields.
 */
using System;
using System.Data;
using System.Linq;
using System.Xml;
using DevDefined.OAuth.Consumer;
using DevDefined.OAuth.Framework;
using DevDefined.OAuth.Storage.Basic;
using AcctingBaseClass;
using Microsoft.Web.WebView2.WinForms;
using VelvoTix.CommonClasses;
using VelvoTix.CommonClasses.CommonTables;

namespace QuickBooksOnline
{
    public partial class QBOProvider : AcctSoftBaseClass
    {
        #region Method for Accounting Tab
        /// <summary>
        /// Builds an account list for one account-type filter. The filter text is placed into the
        /// query by string.Format, so callers pass either an empty string or a clause beginning
        /// with " and ", as the wrappers below do. The same filter goes into both the count query
        /// and the page query, which keeps the expected total consistent with what the pages can
        /// return.
        /// </summary>
        protected virtual AccountsDataTable GetAccounts(string filter)
        {
            Logger.log.Debug("Getting Accounts");
            AccountsDataTable retval = new AccountsDataTable();
            string consoleText;
            // The count response is read raw, without the XML-character filtering applied to page
            // responses, and GetReturnCount turns it into the number of rows to expect.
            string getCount = string.Format(ACCOUNTQUERYCOUNT,
                    QBOSession.AccessToken.Realm, filter, isProduction ? productionUrlBase : sandboxUrlBase);
            consoleText = QBOSession.Request().Get().ForUrl(getCount).ToString();
            int returnCount = GetReturnCount(consoleText);
            Logger.log.Debug("Getting Accounts-Count:" + returnCount.ToString());

            string Query;
            // The loop runs until the table holds as many rows as the count query reported. Each
            // pass reads the page that starts after the rows already read; a count of zero skips
            // the loop and an empty table is returned.
            while (retval.Count < returnCount)
            {
                // Arguments go in as realm, filter, URL base, start position. The other list
                // queries in this file pass the start position before the URL base, so each format
                // constant's placeholders must match its own order. The start is one-based: if the
                // first page brings back 100 rows, the next request starts at 101.
                Query = string.Format(ACCOUNTQUERY,
                    QBOSession.AccessToken.Realm, filter, isProduction ? productionUrlBase : sandboxUrlBase, retval.Count + 1);
                Logger.log.Debug("Getting Accounts-URL:" + Environment.NewLine + Query);
                // Keeps only the characters XmlConvert.IsXmlChar accepts, so control characters in
                // the service's text cannot make the XML parse in ParseResponse throw.
                consoleText = string.Concat(QBOSession.Request().Get().ForUrl(Query).ToString().ToArray().Where((char ch) => XmlConvert.IsXmlChar(ch)));
                Logger.log.Debug("Getting Accounts-Response:" + consoleText);
                // Parsed rows are appended to retval, which raises retval.Count and so moves both
                // the loop condition and the next start position.
                ParseResponse(consoleText, "Account", retval, accountRowMapper);
                // Every row in the table, including rows from earlier pages, has its DisplayName
                // rebuilt from FullName on each pass.
                foreach (AccountsRow row in retval.Rows)
                {
                    row.DisplayName = CreateDisplayName(row.FullName);
                }
                // AcceptChanges marks all rows unchanged, so the returned table carries no pending
                // additions or edits.
                retval.AcceptChanges();
            }
            Logger.log.Debug("Getting Accounts-returned: " + retval.Count.ToString());
            return (retval);
        }


        /// <summary>
        /// Each wrapper in this region passes one AccountType clause to GetAccounts, and the
        /// leading " and " lets that clause join the conditions already in the query.
        /// </summary>
        public override AccountsDataTable GetAPAccts()
        {
            return GetAccounts(" and AccountType='Accounts Payable'");
        }

        public override AccountsDataTable GetARAccts()
        {
            return (GetAccounts(" and AccountType='Accounts Receivable'"));
        }

        /// <summary>
        /// An empty filter adds no type restriction, leaving only the conditions already in
        /// ACCOUNTQUERYCOUNT and ACCOUNTQUERY.
        /// </summary>
        public override AccountsDataTable GetAllAccounts()
        {
            return (GetAccounts(""));
        }

        public override AccountsDataTable GetBankAccts()
        {
            return (GetAccounts(" and AccountType='Bank'"));
        }

        public override AccountsDataTable GetCGSAccts()
        {
            return (GetAccounts(" and AccountType='Cost of Goods Sold'"));
        }

        public override AccountsDataTable GetCreditCardAccts()
        {
            return (GetAccounts(" and AccountType='Credit Card'"));
        }

        public override AccountsDataTable GetCurrentAssetAccts()
        {
            return (GetAccounts(" and AccountType='Bank'"));
        }

        public override AccountsDataTable GetEquityAccts()
        {
            return (GetAccounts(" and AccountType='Equity'"));
        }

        public override AccountsDataTable GetExpAccts()
        {
            return (GetAccounts(" and AccountType='Expense'"));
        }

        public override AccountsDataTable GetFixedAssetAccts()
        {
            return (GetAccounts(" and AccountType='Fixed Assets'"));
        }

        public override AccountsDataTable GetIncAccts()
        {
            return (GetAccounts(" and AccountType='Income'"));
        }

        public override AccountsDataTable GetLongLiabAccts()
        {
            return (GetAccounts(" and AccountType='Long Term Liabilities'"));
        }

        public override AccountsDataTable GetNonPostingAccts()
        {
            return (GetAccounts(" and AccountType='Bank'"));
        }

        public override AccountsDataTable GetOtherAssetsAccts()
        {
            return (GetAccounts(" and AccountType='Other Assets'"));
        }

        public override AccountsDataTable GetOtherCurrentAccts()
        {
            return (GetAccounts(" and AccountType='Other Current Asset'"));
        }

        public override AccountsDataTable GetOtherCurrentLiabAccts()
        {
            return (GetAccounts(" and AccountType='Other Current Liability'"));
        }

        public override AccountsDataTable GetOtherExpAccts()
        {
            return (GetAccounts(" and AccountType='Other Expense'"));
        }

        public override AccountsDataTable GetOtherIncAccts()
        {
            return (GetAccounts(" and AccountType='Other Income'"));
        }
        #endregion

        #region Method For Lists
        /// <summary>
        /// Reads entities whose XML element is "Department" and fills a ComboDisplayDataTable
        /// through itemRowMapper, the same mapper GetItems uses. Paging follows the
        /// count-then-pages loop of GetAccounts, with an empty filter.
        /// </summary>
        public override ComboDisplayDataTable GetLocations()
        {
            Logger.log.Debug("Getting Location");
            ComboDisplayDataTable retval = new ComboDisplayDataTable();
            string consoleText;
            string xfilter;
            string getCount = string.Format(LOCATIONCOUNTQUERY,
                    QBOSession.AccessToken.Realm, "", isProduction ? productionUrlBase : sandboxUrlBase);
            consoleText = QBOSession.Request().Get().ForUrl(getCount).ToString();
            int returnCount = GetReturnCount(consoleText);
            Logger.log.Debug("Getting Items-Retrieving:" + returnCount.ToString());
            int startPosition = 1;

            while (retval.Count < returnCount)
            {
                // startPosition is recomputed from the row count on every pass, and on the first
                // pass the empty table also gives 1.
                startPosition = (retval.Count) + 1;
                xfilter = string.Format(LOCATIONQUERY,
                    QBOSession.AccessToken.Realm, "", startPosition, isProduction ? productionUrlBase : sandboxUrlBase);
                Logger.log.Debug("Getting location-URL:" + xfilter);
                consoleText = string.Concat(QBOSession.Request().Get().ForUrl(xfilter).ToString().ToArray().Where(ch => XmlConvert.IsXmlChar(ch)));
                Logger.log.Debug("Getting Locations-Response:" + Environment.NewLine + consoleText);
                ParseResponse(consoleText, "Department", retval, itemRowMapper);
                foreach (ComboDisplayRow row in retval.Rows)
                {
                    // Rows with a FullName get a DisplayName built from it. Rows without one copy
                    // their DisplayName into FullName, so both columns end up filled.
                    if (!string.IsNullOrEmpty(row.FullName))
                    {
                        row.DisplayName = CreateDisplayName(row.FullName);
                    }
                    else
                    {
                        row.FullName = row.DisplayName;
                    }
                }
                retval.AcceptChanges();
            }

            Logger.log.Debug("Getting Locations-Returned:" + retval.Count.ToString());
            return (retval);

        }


        /// <summary>
        /// Runs the same count-then-pages loop as GetLocations, but reads "Item" elements through
        /// itemRowMapper.
        /// </summary>
        public override ComboDisplayDataTable GetItems()
        {
            Logger.log.Debug("Getting Items");
            ComboDisplayDataTable retval = new ComboDisplayDataTable();
            string consoleText;
            string xfilter;
            string getCount = string.Format(ITEMCOUNTQUERY,
                    QBOSession.AccessToken.Realm, "", isProduction ? productionUrlBase : sandboxUrlBase);
            consoleText = QBOSession.Request().Get().ForUrl(getCount).ToString();
            int returnCount = GetReturnCount(consoleText);
            Logger.log.Debug("Getting Items-Retrieving:" + returnCount.ToString());
            int startPosition = 1;

            while (retval.Count < returnCount)
            {
                startPosition = (retval.Count) + 1;
                xfilter = string.Format(ITEMQUERY,
                    QBOSession.AccessToken.Realm, "", startPosition, isProduction ? productionUrlBase : sandboxUrlBase);
                Logger.log.Debug("Getting items-URL:" + xfilter);
                consoleText = string.Concat(QBOSession.Request().Get().ForUrl(xfilter).ToString().ToArray().Where(ch => XmlConvert.IsXmlChar(ch)));
                Logger.log.Debug("Getting items-Response:" + Environment.NewLine + consoleText);
                ParseResponse(consoleText, "Item", retval, itemRowMapper);
                foreach (ComboDisplayRow row in retval.Rows)
                {
                    if (!string.IsNullOrEmpty(row.FullName))
                    {
                        row.DisplayName = CreateDisplayName(row.FullName);
                    }
                    else
                    {
                        row.FullName = row.DisplayName;
                    }
                }
                retval.AcceptChanges();
            }

            Logger.log.Debug("Getting items-Returned:" + retval.Count.ToString());
            return (retval);
        }

        /// <summary>
        /// Makes no service call and returns an empty table, so callers get zero payroll items.
        /// </summary>
        public override ComboDisplayDataTable GetPayrollItems()
        {
            Logger.log.Debug("Getting Payroll Items");
            ComboDisplayDataTable retval = new ComboDisplayDataTable();
            Logger.log.Debug("Getting Payroll items-Returned:" + retval.Count.ToString());
            return (retval);
        }

        /// <summary>
        /// Vendors are parsed by ParseVendorResponse. Unlike the lists above, name filling and ID
        /// numbering run once, after all pages are loaded.
        /// </summary>
        public override VendorsDataTable GetVendors()
        {
            Logger.log.Debug("Getting Vendors");
            VendorsDataTable retval = new VendorsDataTable();
            string consoleText;
            string xfilter;
            string getCount = string.Format(VENDORCOUNTQUERY,
                    QBOSession.AccessToken.Realm,"", isProduction ? productionUrlBase : sandboxUrlBase);
            consoleText = QBOSession.Request().Get().ForUrl(getCount).ToString();
            int returnCount = GetReturnCount(consoleText);
            Logger.log.Debug("Getting Vendors-Retrieving:" + returnCount.ToString());
            int startPosition = 1;
            int idstart = 1;

            while (retval.Count < returnCount)
            {
                startPosition = (retval.Count) + 1;
                xfilter = string.Format(VENDORQUERY,
                    QBOSession.AccessToken.Realm, "", startPosition, isProduction ? productionUrlBase : sandboxUrlBase);
                Logger.log.Debug("Getting Vendors-URL:" + xfilter);
                consoleText = string.Concat(QBOSession.Request().Get().ForUrl(xfilter).ToString().ToArray().Where(ch => XmlConvert.IsXmlChar(ch)));
                Logger.log.Debug("Getting Vendors-Response:" + Environment.NewLine + consoleText);
                // No AcceptChanges runs per page here. Rows stay in the Added state until the
                // single AcceptChanges after the loop.
                ParseVendorResponse(consoleText, "Vendor", retval, vendorRowMapper);
            }
            foreach (VendorsRow row in retval.Rows)
            {
                if (!string.IsNullOrEmpty(row.FullName))
                {
                    row.DisplayName = CreateDisplayName(row.FullName);
                }
                else
                {
                    row.FullName = row.DisplayName;
                }
                // Overwrites ID with a running number in table order, so three vendors get IDs 1,
                // 2 and 3 whatever vendorRowMapper put there.
                row.ID = idstart;
                idstart++;
            }
            retval.AcceptChanges();
            Logger.log.Debug("Getting Vendors-Returned:" + retval.Count.ToString());
            // Keeps a copy of the finished table in _AllVendors, so later changes to the returned
            // table do not reach the stored copy.
            _AllVendors = (VendorsDataTable)retval.Copy();
            return (retval);
        }

        /// <summary>
        /// Delegates to GetVendors, so it makes the same requests and also refreshes _AllVendors.
        /// </summary>
        public override VendorsDataTable GetVendorsWithFullInfo()
        {
            return GetVendors();
        }

        /// <summary>
        /// Classes are parsed with classRowMapper, and DisplayName is set from FullName once after
        /// all pages. No AcceptChanges is called here, so the rows are returned, and copied into
        /// _AllClasses, still in the Added state.
        /// </summary>
        public override ClassesDataTable GetClasses()
        {
            Logger.log.Debug("Getting Classes-");
            ClassesDataTable retval = new ClassesDataTable();
            string consoleText;
            string xfilter;
            string getCount = string.Format(CLASSCOUNTQUERY,
                    QBOSession.AccessToken.Realm, "", isProduction ? productionUrlBase : sandboxUrlBase);
            consoleText = QBOSession.Request().Get().ForUrl(getCount).ToString();
            int returnCount = GetReturnCount(consoleText);
            Logger.log.Debug("Getting Classes-Retrieving:" + returnCount.ToString());
            int startPosition = 1;

            while (retval.Count < returnCount)
            {
                startPosition = (retval.Count) + 1;
                xfilter = string.Format(CLASSQUERY,
                    QBOSession.AccessToken.Realm,"", startPosition, isProduction ? productionUrlBase : sandboxUrlBase);
                Logger.log.Debug("Getting Classes-URL:" + xfilter);
                consoleText = string.Concat(QBOSession.Request().Get().ForUrl(xfilter).ToString().ToArray().Where(ch => XmlConvert.IsXmlChar(ch)));
                Logger.log.Debug("Getting Classes-Response" + Environment.NewLine + consoleText);
                ParseResponse(consoleText, "Class", retval, classRowMapper);
            }
            foreach (ClassesRow row in retval.Rows)
            {
                row.DisplayName = CreateDisplayName(row.FullName);
            }
            Logger.log.Debug("Getting Classes-Returned:" + retval.Count.ToString());
            _AllClasses = (ClassesDataTable)retval.Copy();
            return (retval);
        }


        /// <summary>
        /// The count and page queries both get an empty filter, so customers and jobs alike are
        /// counted and read. ParseCustomerJobResponse maps them, and the final table is copied into
        /// _AllCustomerJobs.
        /// </summary>
        public override CustomersDataTable GetCustomerJobs(bool minimalresults)
        {
            Logger.log.Debug("Getting CustomerJobs");
            CustomersDataTable retval = new CustomersDataTable();
            string consoleText;
            string xfilter;
            string getCount = string.Format(CUSTOMERCOUNTQUERY,
                    QBOSession.AccessToken.Realm,"", isProduction ? productionUrlBase : sandboxUrlBase);
            consoleText = QBOSession.Request().Get().ForUrl(getCount).ToString();
            int returnCount = GetReturnCount(consoleText);
            Logger.log.Debug("Getting CustomerJobs-Retrieving:" + returnCount.ToString());
            int startPosition = 1;

            while (retval.Count < returnCount)
            {
                startPosition = (retval.Count) + 1;
                xfilter = string.Format(CUSTOMERQUERY,
                    QBOSession.AccessToken.Realm, "", startPosition, isProduction ? productionUrlBase : sandboxUrlBase);
                Logger.log.Debug("Getting CustomerJobs-URL:" + xfilter);
                consoleText = string.Concat(QBOSession.Request().Get().ForUrl(xfilter).ToString().ToArray().Where(ch => XmlConvert.IsXmlChar(ch)));
                Logger.log.Debug("Getting CustomerJobs-Response:" + Environment.NewLine + consoleText);
                // Uses ParseCustomerJobResponse, while GetCustomers uses ParseCustomerResponse,
                // with both passing customerRowMapper for "Customer" elements.
                ParseCustomerJobResponse(consoleText, "Customer", retval, customerRowMapper);
                foreach (CustomersRow row in retval.Rows)
                {
                    if (!string.IsNullOrEmpty(row.FullName))
                    {
                        row.DisplayName = CreateDisplayName(row.FullName);
                    }
                    else
                    {
                        row.FullName = row.DisplayName;
                    }
                }
                retval.AcceptChanges();
            }
            Logger.log.Debug("Getting CustomerJobs-Returned:" + retval.Count.ToString());
            _AllCustomerJobs = (CustomersDataTable)retval.Copy();
            return (retval);
        }

        /// <summary>
        /// Fetches customers with GetCustomers(false) and copies each row's shared fields into a
        /// new VendorsRow, so customers can be listed in a vendor-shaped table.
        /// </summary>
        public override VendorsDataTable GetCustomersAsVendors()
        {
            CustomersDataTable custRetVal = GetCustomers(false);
            VendorsDataTable retVal = new VendorsDataTable();
            VendorsRow vrow;
            foreach (CustomersRow row in custRetVal)
            {
                vrow = retVal.NewVendorsRow();
                vrow.ID = row.ID;
                vrow.Name = row.Name;
                vrow.FullName = row.FullName;
                vrow.DisplayName = row.DisplayName;
                vrow.SubLevel = row.SubLevel;
                vrow.AccountNumber = row.AccountNumber;
                vrow.Company = row.Company;
                vrow.Phone = row.Phone;
                vrow.Email = row.Email;
                vrow.BillAddr1 = row.BillAddr1;
                vrow.BillAddr2 = row.BillAddr2;
                vrow.BillAddr3 = row.BillAddr3;
                vrow.BillCity = row.BillCity;
                vrow.BillPostalCode = row.BillPostalCode;
                vrow.BillState = row.BillState;
                vrow.Country = row.Country;
                vrow.EditSequence = row.EditSequence;
                vrow.ListID = row.ListID;
                vrow.Contact = row.Contact;
                // Sets TypeOfQBObject to "Customer" to mark the row as coming from the customer
                // list, since its ID and ListID are the customer's own values.
                vrow.TypeOfQBObject = "Customer";
                retVal.AddVendorsRow(vrow);
            }
            // AcceptChanges leaves the returned vendor-shaped table with no pending additions.
            retVal.AcceptChanges();
            return retVal;
        }

        /// <summary>
        /// The " and Job=false" clause goes into both the count and page queries, keeping only
        /// non-job customers. The count must use the same filter as the pages, because the loop
        /// runs until the row count reaches the counted total.
        /// </summary>
        public override CustomersDataTable GetCustomers(bool minimalresults)
        {
            Logger.log.Debug("Getting CustomerJobs");
            CustomersDataTable retval = new CustomersDataTable();
            string consoleText;
            string xfilter;
            string getCount = string.Format(CUSTOMERCOUNTQUERY,
                    QBOSession.AccessToken.Realm, " and Job=false", isProduction ? productionUrlBase : sandboxUrlBase);
            consoleText = QBOSession.Request().Get().ForUrl(getCount).ToString();
            int returnCount = GetReturnCount(consoleText);
            Logger.log.Debug("Getting CustomerJobs-Retrieving:" + returnCount.ToString());
            int startPosition = 1;

            while (retval.Count < returnCount)
            {
                startPosition = (retval.Count) + 1;
                xfilter = string.Format(CUSTOMERQUERY,
                    QBOSession.AccessToken.Realm, " and Job=false", startPosition, isProduction ? productionUrlBase : sandboxUrlBase);
                Logger.log.Debug("Getting CustomerJobs-URL:" + xfilter);
                consoleText = string.Concat(QBOSession.Request().Get().ForUrl(xfilter).ToString().ToArray().Where(ch => XmlConvert.IsXmlChar(ch)));
                Logger.log.Debug("Getting CustomerJobs-Response:" + Environment.NewLine + consoleText);
                ParseCustomerResponse(consoleText, "Customer", retval, customerRowMapper);
                foreach (CustomersRow row in retval.Rows)
                {
                    if (!string.IsNullOrEmpty(row.FullName))
                    {
                        row.DisplayName = CreateDisplayName(row.FullName);
                    }
                    else
                    {
                        row.FullName = row.DisplayName;
                    }
                    // Overwrites Name with DisplayName, so afterwards Name holds either the name
                    // built by CreateDisplayName or the original display name when FullName was
                    // empty.
                    row.Name = row.DisplayName;
                }
                retval.AcceptChanges();
            }
            Logger.log.Debug("Getting CustomerJobs-Returned:" + retval.Count.ToString());
            return (retval);
        }



        /// <summary>
        /// Employees use ParseEmployeeResponse inside the count-then-pages loop. Names are filled
        /// once after all pages, and with no AcceptChanges call the rows are returned in the Added
        /// state.
        /// </summary>
        public override EmployeesDataTable GetEmployees()
        {
            Logger.log.Debug("Getting GetEmployees");
            EmployeesDataTable retval = new EmployeesDataTable();
            string consoleText;
            string xfilter;
            string getCount = string.Format(EMPLOYEECOUNTQUERY,
                    QBOSession.AccessToken.Realm,"", isProduction ? productionUrlBase : sandboxUrlBase);
            consoleText = QBOSession.Request().Get().ForUrl(getCount).ToString();
            int returnCount = GetReturnCount(consoleText);
            Logger.log.Debug("Getting Employees-Retrieving:" + returnCount.ToString());
            int startPosition = 1;

            while (retval.Count < returnCount)
            {
                startPosition = (retval.Count) + 1;
                xfilter = string.Format(EMPLOYEEQUERY,
                    QBOSession.AccessToken.Realm,  "", startPosition, isProduction ? productionUrlBase : sandboxUrlBase);
                Logger.log.Debug("Getting Employees-URL:" + xfilter);
                consoleText = string.Concat(QBOSession.Request().Get().ForUrl(xfilter).ToString().ToArray().Where(ch => XmlConvert.IsXmlChar(ch)));
                Logger.log.Debug("Getting Employees-Response:" + Environment.NewLine + consoleText);
                ParseEmployeeResponse(consoleText, "Employee", retval, employeeRowMapper);

            }
            foreach (EmployeesRow row in retval.Rows)
            {
                if (!string.IsNullOrEmpty(row.FullName))
                {
                    row.DisplayName = CreateDisplayName(row.FullName);
                }
                else
                {
                    row.FullName = row.DisplayName;
                }
            }
            Logger.log.Debug("Getting Employeees-Returned:" + retval.Count.ToString());
            return (retval);
        }


        /// <summary>
        /// Returns an empty table without making a service call.
        /// </summary>
        public override OtherNamesDataTable GetOtherNames()
        {
            return new OtherNamesDataTable();
        }

        /// <summary>
        /// Builds one combo list from three sources in this order: vendors, customers, employees.
        /// Each source is fetched again by its own method, so this makes all of their requests, and
        /// GetVendors also refreshes _AllVendors. The group label passed to CreateDisplayName and
        /// stored as the third column names the source, and the fifth argument is 1, 2 or 3
        /// depending on the source.
        /// </summary>
        public override ComboDisplayDataTable GetCheckPayees()
        {
            ComboDisplayDataTable retVal = new ComboDisplayDataTable();
            foreach (VendorsRow row in GetVendors())
            {
                // Vendor rows pass ListID in the sixth column and leave the date and later columns
                // empty. Customer rows pass ID there, followed by ListID and the dates, and
                // employee rows pass ListID in both places.
                retVal.AddComboDisplayRow(CreateDisplayName(row.Name.ToString(), 1, "Vendors"), row.FullName, "Vendors", row.SubLevel, 1, row.ListID, "", "", "", "", "");
            }
            foreach (CustomersRow row in GetCustomers(true))
            {
                retVal.AddComboDisplayRow(CreateDisplayName(row.FullName.ToString(), 1, "Customers"), row.FullName, "Customers", row.SubLevel, 2, row.ID.ToString(), row.ListID, row.CreationDate, row.ModificationDate, "", "");
            }
            foreach (EmployeesRow row in GetEmployees())
            {
                retVal.AddComboDisplayRow(CreateDisplayName(row.Name, 1, "Employees"), row.Name, "Employees", row.SubLevel.ToString(), 3, row.ListID.ToString(), row.ListID, row.CreationDate, row.ModificationDate, "", "");
            }
            // Keeps a copy of the combined list in _AllCheckPayees, separate from the table
            // returned to the caller.
            _AllCheckPayees = (ComboDisplayDataTable)retVal.Copy();
            return retVal;
        }
        #endregion
    }
}

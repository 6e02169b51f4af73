/*
 * Reads QuickBooks Online list data (vendors, classes, customers, employees), creates and updates
 * vendors, customers and service items, and gathers bank and check transactions for one account.
 * Each list getter first runs a count query, then repeats paged queries and parses each XML page
 * into a typed table until the table holds that many rows. Several getters store a copy of their
 * result in an _All* cache, and the add and update methods change that cache after a successful
 * post. Add and update methods build v3 XML by string concatenation, post it, parse the returned
 * entity, and copy its Id and SyncToken back into the caller's row. AddVendor and UpdateVendor
 * work on _AllVendors, which GetVendors fills.
 */
using System;
using System.Linq;
using VelvoTix.CommonClasses.CommonTables;
using System.Xml;
using System.Data;
using System.Web;
using System.Windows.Forms;
using DevDefined.OAuth.Consumer;
using DevDefined.OAuth.Framework;
using log4net;
using VelvoTix.CommonClasses;
using VelvoTix.CommonClasses.CommonFucntions;
using AcctingBaseClass;
using OAuth2Base;
using DevDefined.OAuth;

namespace QuickBooksOnline
{
    public partial class QBOProviderOAuth2 : AcctSoftBaseClass
    {
        public override VendorsDataTable GetVendors()
        {
            Logger.log.Debug("Getting Vendors");

            VendorsDataTable dt = new VendorsDataTable();
            // The count query sizes the paging loop, and the loop stops only once the table holds
            // this many rows. The empty format arguments leave the query unfiltered.
            string JobURL = string.Format(VENDORCOUNTQUERY, _realmId, "", "");
            string JobResponse = QboApiCall(JobURL).ToString();
            int returnCount = GetReturnCount(JobResponse);
            Logger.log.Debug("Getting Vendors-Retrieving:" + returnCount.ToString());

            int startPos = 1;
            int i = 1;
            while (dt.Count < returnCount)
            {
                // The next page starts after the rows already parsed: if the first page added 100
                // rows, the second request uses start position 101. This keeps working even when
                // the service returns pages of uneven size.
                startPos = dt.Count + 1;
                JobURL = string.Format(VENDORQUERY, _realmId, "", startPos, "");
                Logger.log.Debug("Getting Vendors-URL:" + JobURL);
                // Characters that XmlConvert.IsXmlChar rejects are removed from the response
                // before parsing, so that stray control characters in vendor data do not make the
                // XML load fail.
                string QboResponse = new string(QboApiCall(JobURL).ToString().Where(ch => XmlConvert.IsXmlChar(ch)).ToArray());
                Logger.log.Debug("Getting Vendors-Response:" + Environment.NewLine + QboResponse);
                ParseVendorResponse(QboResponse, "Vendor", dt, vendorRowMapper);
            }
            foreach (VendorsRow vendor in dt.Rows)
            {
                // After this step both name columns hold a value. A non-empty FullName produces
                // DisplayName through CreateDisplayName; otherwise FullName is copied from
                // DisplayName.
                if (!String.IsNullOrEmpty(vendor.FullName)) vendor.DisplayName = CreateDisplayName(vendor.FullName);
                else vendor.FullName = vendor.DisplayName;
                // The parser's ID values are replaced with a local sequence starting at 1 in table
                // order, so the first vendor gets 1, the second 2, and so on.
                vendor.ID = i;
                i++;
            }
            // AcceptChanges marks every row Unchanged, so the edits made above are not reported as
            // pending changes.
            dt.AcceptChanges();
            Logger.log.Debug("Getting Vendors-Returned:" + dt.Count.ToString());
            // The cache holds its own copy of the rows, so later edits to the returned table do
            // not reach _AllVendors. AddVendor and UpdateVendor read and extend this copy.
            _AllVendors = (VendorsDataTable)dt.Copy();
            return dt;

        }
        public override VendorsDataTable GetVendorsWithFullInfo()
        {
            // The vendor query already returns the full records, so this simply runs the normal
            // vendor fetch.
            return GetVendors();
        }

        public override ClassesDataTable GetClasses()
        {
            Logger.log.Debug("Getting Classes-");

            ClassesDataTable dt = new ClassesDataTable();
            string JobURL = string.Format(CLASSCOUNTQUERY, _realmId, "", "");
            string JobResponse = QboApiCall(JobURL).ToString();
            int returnCount = GetReturnCount(JobResponse);

            int startPos = 1;
            Logger.log.Debug("Getting Classes-Retrieving:" + returnCount.ToString());
            // Same count-then-page loop as GetVendors. Unlike vendors, the IDs keep the values the
            // parser assigned, and AcceptChanges is not called.
            while (dt.Count < returnCount)
            {
                startPos = dt.Count + 1;
                JobURL = string.Format(CLASSQUERY, _realmId, "", startPos, "");
                Logger.log.Debug("Getting Classes-URL:" + JobURL);
                string QboResponse = new string(QboApiCall(JobURL).ToString().Where(ch => XmlConvert.IsXmlChar(ch)).ToArray());
                Logger.log.Debug("Getting Classes-Response" + Environment.NewLine + QboResponse);
                ParseResponse(QboResponse, "Class", dt, classRowMapper);
            }
            foreach (ClassesRow cls in dt.Rows)
            {
                // Every class gets DisplayName from FullName with no fallback, so this relies on
                // the parser filling FullName.
                cls.DisplayName = CreateDisplayName(cls.FullName);

            }
            Logger.log.Debug("Getting Classes-Returned:" + dt.Count.ToString());
            _AllClasses = (ClassesDataTable)dt.Copy();
            return dt;
        }


        public override CustomersDataTable GetCustomerJobs(bool minimalresults)
        {
            Logger.log.Debug("Getting CustomerJobs");

            CustomersDataTable dt = new CustomersDataTable();
            // The query includes jobs as well as customers. GetCustomers reuses the same queries
            // but passes a Job=false filter.
            string JobURL = string.Format(CUSTOMERCOUNTQUERY, _realmId, "", "");
            string JobResponse = QboApiCall(JobURL).ToString();
            int returnCount = GetReturnCount(JobResponse);
            Logger.log.Debug("Getting CustomerJobs-Retrieving:" + returnCount.ToString());

            int startPos = 1;
            while (dt.Count < returnCount)
            {
                startPos = dt.Count + 1;
                JobURL = string.Format(CUSTOMERQUERY, _realmId, "", startPos, "");
                Logger.log.Debug("Getting CustomerJobs-URL:" + JobURL);
                string QboResponse = new string(QboApiCall(JobURL).ToString().Where(ch => XmlConvert.IsXmlChar(ch)).ToArray());
                Logger.log.Debug("Getting CustomerJobs-Response:" + Environment.NewLine + QboResponse);
                // This uses ParseCustomerJobResponse. GetCustomers uses ParseCustomerResponse
                // instead.
                ParseCustomerJobResponse(QboResponse, "Customer", dt, customerRowMapper);
                // The normalisation runs after every page over all rows parsed so far, so earlier
                // rows are processed again. The result does not change, because DisplayName is
                // always rebuilt from FullName.
                foreach (CustomersRow job in dt.Rows)
                {
                    if (!String.IsNullOrEmpty(job.FullName)) job.DisplayName = AcctSoftBaseClass.CreateDisplayName(job.FullName);
                    else job.FullName = job.DisplayName;
                    // An empty Contact is filled from the first and last names: "Ann" and "Lee"
                    // give "Ann Lee". When both names are empty the result is a single space.
                    if (String.IsNullOrEmpty(job.Contact)) job.Contact = job.FirstName + " " + job.LastName;
                }
                dt.AcceptChanges();
            }
            Logger.log.Debug("Getting CustomerJobs-Returned:" + dt.Count.ToString());
            // The cache is refreshed on every call, and AddCustomer depends on this to pick up a
            // newly created customer.
            _AllCustomerJobs = (CustomersDataTable)dt.Copy();
            return dt;
        }


        public override VendorsDataTable GetCustomersAsVendors()
        {
            // This fetches customers and jobs again, which also refreshes _AllCustomerJobs as a
            // side effect.
            CustomersDataTable dtCustomers = GetCustomerJobs(false);
            VendorsDataTable dt = new VendorsDataTable();
            foreach (CustomersRow CustomersRow in dtCustomers)
            {
                VendorsRow VendorsRow = dt.NewVendorsRow();

                // The ID, ListID and EditSequence are carried over from the customer row
                // unchanged, so the vendor-shaped row still points at the customer record in the
                // service.
                VendorsRow.ID            = CustomersRow.ID;
                VendorsRow.Name          = CustomersRow.Name;
                VendorsRow.FullName      = CustomersRow.FullName;
                VendorsRow.DisplayName   = CustomersRow.DisplayName;
                VendorsRow.SubLevel      = CustomersRow.SubLevel;
                VendorsRow.AccountNumber = CustomersRow.AccountNumber;
                VendorsRow.Company       = CustomersRow.Company;
                VendorsRow.Phone         =  CustomersRow.Phone;
                VendorsRow.Email          =  CustomersRow.Email      ;   
                VendorsRow.BillAddr1      =  CustomersRow.BillAddr1  ;                   
                VendorsRow.BillAddr2      =  CustomersRow.BillAddr2  ;                   
                VendorsRow.BillAddr3      =  CustomersRow.BillAddr3  ;                   
                VendorsRow.BillCity       =  CustomersRow.BillCity   ;                 
                VendorsRow.BillPostalCode =  CustomersRow.BillPostalCode;                     
                VendorsRow.BillState      =  CustomersRow.BillState  ;             
                VendorsRow.Country        =  CustomersRow.Country    ;          
                VendorsRow.EditSequence   =  CustomersRow.EditSequence;              
                VendorsRow.ListID         =  CustomersRow.ListID     ;
                                     
                VendorsRow.Contact        =  CustomersRow.Contact    ;            
                                           
                // The row is tagged with its source object type, so code that receives this vendor
                // table can tell these rows apart from real vendors.
                VendorsRow.TypeOfQBObject = "Customer";

                dt.AddVendorsRow(VendorsRow);
            }
            dt.AcceptChanges();
            return dt;
        }       
 

        public override CustomersDataTable GetCustomers(bool minimalresults)
        {
            Logger.log.Debug("Getting CustomerJobs");

            CustomersDataTable dt = new CustomersDataTable();
            // " and Job=false" is passed as the filter argument, so only top-level customers are
            // counted. The page query below must carry the same filter, or the loop target would
            // not match the rows returned.
            string JobURL = string.Format(CUSTOMERCOUNTQUERY, _realmId, " and Job=false", "");
            string JobResponse = QboApiCall(JobURL).ToString();
            int returnCount = GetReturnCount(JobResponse);

            Logger.log.Debug("Getting CustomerJobs-Retrieving:" + returnCount.ToString());

            int startPos = 1;
            while (dt.Count < returnCount)
            {
                startPos = dt.Count + 1;
                JobURL = string.Format(CUSTOMERQUERY, _realmId, " and Job=false", startPos, "");
                Logger.log.Debug("Getting CustomerJobs-URL:" + JobURL);
                string QboResponse = new string(QboApiCall(JobURL).ToString().Where(ch => XmlConvert.IsXmlChar(ch)).ToArray());
                Logger.log.Debug("Getting CustomerJobs-Response:" + Environment.NewLine + QboResponse);
                ParseCustomerResponse(QboResponse, "Customer", dt, customerRowMapper);
                foreach (CustomersRow job in dt.Rows)
                {
                    if (!String.IsNullOrEmpty(job.FullName)) job.DisplayName = CreateDisplayName(job.FullName);
                    else job.FullName = job.DisplayName;
                    // Name is overwritten with the display name, so Name and DisplayName are
                    // identical in the returned rows. This method does not update any cache.
                    job.Name = job.DisplayName;
                }
                dt.AcceptChanges();
            }
            Logger.log.Debug("Getting CustomerJobs-Returned:" + dt.Count.ToString());
            return dt;
        }


        public override EmployeesDataTable GetEmployees()
        {
            Logger.log.Debug("Getting GetEmployees");

            EmployeesDataTable dt = new EmployeesDataTable();

            string EmpURL = string.Format(EMPLOYEECOUNTQUERY, _realmId, "", "");
            string EmpResponse = QboApiCall(EmpURL).ToString();
            int returnCount = GetReturnCount(EmpResponse);
            Logger.log.Debug("Getting Employees-Retrieving:" + returnCount.ToString());

            int startPos = 1;
            // Same paging pattern as the other list getters. The table is neither cached nor
            // passed through AcceptChanges.
            while (dt.Count < returnCount)
            {
                startPos = dt.Count + 1;
                EmpURL = string.Format(EMPLOYEEQUERY, _realmId, "", startPos, "");
                Logger.log.Debug("Getting Employees-URL:" + EmpURL);
                string QboResponse = new string(QboApiCall(EmpURL).ToString().Where(ch => XmlConvert.IsXmlChar(ch)).ToArray());
                Logger.log.Debug("Getting Employees-Response:" + Environment.NewLine + QboResponse);
                ParseEmployeeResponse(QboResponse, "Employee", dt, employeeRowMapper);
            }
            foreach (EmployeesRow employee in dt.Rows)
            {
                if (!String.IsNullOrEmpty(employee.FullName)) employee.DisplayName = CreateDisplayName(employee.FullName);
                else employee.FullName = employee.DisplayName;
            }
            Logger.log.Debug("Getting Employeees-Returned:" + dt.Count.ToString());
            return dt;
        }

 
        public override OtherNamesDataTable GetOtherNames()
        {
            // Always returns an empty table, so this provider has no "other names" list.
            return new OtherNamesDataTable();
        }

        /// <summary>
        /// Builds a single payee list from three live queries: vendors, then customers, then
        /// employees. The numeric argument 1, 2 or 3 differs for each source. The vendor fetch also
        /// refreshes _AllVendors.
        /// </summary>
        public override ComboDisplayDataTable GetCheckPayees()
        {
            ComboDisplayDataTable dt = new ComboDisplayDataTable();
            VendorsDataTable dt1 = GetVendors();

            foreach (VelvoTix.CommonClasses.CommonTables.VendorsRow VendorRow in dt1)
            {
                // Vendor rows pass ListID in the slot where customer and employee rows pass their
                // ID string, and leave the next slot empty. Customer and employee rows put ListID
                // in that next slot.
                dt.AddComboDisplayRow(AcctSoftBaseClass.CreateDisplayName(VendorRow.Name.ToString(), 1, "Vendors"), VendorRow.FullName, "Vendors", VendorRow.SubLevel, 1, VendorRow.ListID, "","", "", "","");
            }
            // GetCustomers is called here rather than GetCustomerJobs, so jobs are not offered as
            // payees.
            CustomersDataTable dt3 = GetCustomers(true);
            foreach (VelvoTix.CommonClasses.CommonTables.CustomersRow CustomerRow in dt3)
            {
                dt.AddComboDisplayRow(AcctSoftBaseClass.CreateDisplayName(CustomerRow.FullName.ToString(), 1, "Customers"), CustomerRow.FullName, "Customers", CustomerRow.SubLevel, 2, CustomerRow.ID.ToString(),CustomerRow.ListID, CustomerRow.CreationDate,CustomerRow.ModificationDate, "","");
            }

            EmployeesDataTable dt4 = GetEmployees();
            foreach (VelvoTix.CommonClasses.CommonTables.EmployeesRow EmployeeRow in dt4)
            {
                // Employees are keyed by Name instead of FullName, and ListID is passed in two
                // slots.
                dt.AddComboDisplayRow(AcctSoftBaseClass.CreateDisplayName(EmployeeRow.Name, 1, "Employees"), EmployeeRow.Name, "Employees", EmployeeRow.SubLevel.ToString(), 3, EmployeeRow.ListID.ToString(), EmployeeRow.ListID, EmployeeRow.CreationDate, EmployeeRow.ModificationDate, "","");
            }

            // The combined table is copied into _AllCheckPayees, so the cache keeps its own rows
            // apart from the caller's.
            _AllCheckPayees = (ComboDisplayDataTable)dt.Copy();
            return dt;
        }
        

        public override bool AddVendor(ref VendorsRow vendor)
        {
            string vendorXml = String.Empty;
            // sparse="false" sends the whole entity as a create. DisplayName comes from the row's
            // Name column.
            vendorXml = "<Vendor xmlns=\"http://schema.intuit.com/finance/v3\" sparse=\"false\">" + Environment.NewLine;
            vendorXml += string.Format("<DisplayName>{0}</DisplayName>", HttpUtility.HtmlEncode( vendor.Name));
            // Optional elements are written only when their value is non-empty, so blank fields
            // are left out of the request.
            if(!String.IsNullOrEmpty(vendor.Company)) vendorXml += string.Format("<CompanyName>{0}</CompanyName>", HttpUtility.HtmlEncode( vendor.Company));
            if (!String.IsNullOrEmpty(vendor.NameOnCheck)) vendorXml += string.Format("<PrintOnCheckName>{0}</PrintOnCheckName>", HttpUtility.HtmlEncode(vendor.NameOnCheck));
            if (!String.IsNullOrEmpty(vendor.Email)) vendorXml += string.Format("<PrimaryEmailAddr><Address>{0}</Address></PrimaryEmailAddr>", HttpUtility.HtmlEncode(vendor.Email));
            if (!String.IsNullOrEmpty(vendor.AccountNumber)) vendorXml += string.Format("<AcctNum>{0}</AcctNum>", HttpUtility.HtmlEncode(vendor.AccountNumber));
            if (!String.IsNullOrEmpty(vendor.BillAddr1))
            {
                vendorXml += string.Format(@"<BillAddr>");
                vendorXml += string.Format(@"<Line1>{0}</Line1>",           HttpUtility.HtmlEncode(vendor.BillAddr1));
                vendorXml += string.Format(@"<Line2>{0}</Line2>",           HttpUtility.HtmlEncode(vendor.BillAddr2));
                vendorXml += string.Format(@"<Line3>{0}</Line3>",           HttpUtility.HtmlEncode(vendor.BillAddr3));
                vendorXml += string.Format(@"<City>{0}</City>",             HttpUtility.HtmlEncode(vendor.BillCity));
                vendorXml += string.Format(@"<CountrySubDivisionCode>{0}</CountrySubDivisionCode>", vendor.BillState);
                vendorXml += string.Format(@"<PostalCode>{0}</PostalCode>", vendor.BillPostalCode);
                vendorXml += string.Format(@"<Country>{0}</Country>", vendor.Country);
                vendorXml += string.Format(@"</BillAddr>");
            }
            vendorXml += "</Vendor>" + Environment.NewLine;

            // The request id from CurrentRequestId is placed in the URL along with the realm.
            string JobURL = string.Format(VENDORADD, _realmId, CurrentRequestId.ToString(),"");            
            string xmlResponse = PostXML(vendorXml, JobURL);

            VelvoTix.CommonClasses.CommonTables.VendorsDataTable dt3 = new VendorsDataTable();
            // The service returns the created Vendor. Its first parsed row supplies the
            // server-assigned Id (ListID), the SyncToken (EditSequence) and FullName.
            ParseResponse(xmlResponse, "Vendor", dt3, vendorRowMapper);

            vendor.SubLevel = "0";
            // The numeric Id becomes the local ID, so a ListID of "58" gives an ID of 58.
            // int.Parse throws if the Id is not a plain integer.
            vendor.ID = int.Parse(dt3[0].ListID);
            vendor.ListID = dt3[0].ListID;
            vendor.EditSequence = dt3[0].EditSequence;
            vendor.DisplayName = vendor.Name;

            // A new cache row is filled by copying each column by name from the caller's row, so
            // the caller's row needs every column that _AllVendors has.
            VendorsRow newVendorRow = _AllVendors.NewVendorsRow();
            foreach (DataColumn col in newVendorRow.Table.Columns)
            {
                newVendorRow[col.ColumnName] = vendor[col.ColumnName];
            }
            newVendorRow.Name = vendor.Name;
            newVendorRow.ID = vendor.ID;
            newVendorRow.ListID = vendor.ListID;
            // FullName and EditSequence come from the service response, not from the caller's row,
            // so the cache matches what the server stored.
            newVendorRow.FullName = dt3[0].FullName;
            newVendorRow.EditSequence = dt3[0].EditSequence; 
            _AllVendors.AddVendorsRow(newVendorRow);

            return true;
        }

        public override bool UpdateVendor(ref VendorsRow vendor)
        {

            string vendorXml = String.Empty;
            // sparse="true" makes this a partial update: only the elements sent are changed. Id
            // identifies the vendor, and SyncToken must be the EditSequence from the last read or
            // write.
            vendorXml = "<Vendor xmlns=\"http://schema.intuit.com/finance/v3\" sparse=\"true\">" + Environment.NewLine;
            vendorXml += string.Format("<Id>{0}</Id>", vendor.ListID);
            vendorXml += string.Format("<SyncToken>{0}</SyncToken>", vendor.EditSequence);
            // The display name is escaped with SecurityElement.Escape, while the other text fields
            // use HttpUtility.HtmlEncode.
            vendorXml += string.Format("<DisplayName>{0}</DisplayName>", System.Security.SecurityElement.Escape(vendor.Name));
            if (!String.IsNullOrEmpty(vendor.NameOnCheck)) vendorXml += string.Format("<PrintOnCheckName>{0}</PrintOnCheckName>", HttpUtility.HtmlEncode(vendor.NameOnCheck));
            if (!String.IsNullOrEmpty(vendor.Company)) vendorXml += string.Format("<CompanyName>{0}</CompanyName>", HttpUtility.HtmlEncode(vendor.Company));
            if (!String.IsNullOrEmpty(vendor.FirstName)) vendorXml += string.Format("<GivenName>{0}</GivenName>", HttpUtility.HtmlEncode(vendor.FirstName));
            if (!String.IsNullOrEmpty(vendor.LastName)) vendorXml += string.Format("<FamilyName>{0}</FamilyName>", HttpUtility.HtmlEncode(vendor.LastName));
            if (!String.IsNullOrEmpty(vendor.Email)) vendorXml += string.Format("<PrimaryEmailAddr><Address>{0}</Address></PrimaryEmailAddr>", HttpUtility.HtmlEncode(vendor.Email));
            if (!String.IsNullOrEmpty(vendor.MobilePhone))
                vendorXml += string.Format("<Mobile><FreeFormNumber>{0}</FreeFormNumber></Mobile>", HttpUtility.HtmlEncode(vendor.MobilePhone));
            if (!String.IsNullOrEmpty(vendor.AccountNumber)) vendorXml += string.Format("<AcctNum>{0}</AcctNum>", HttpUtility.HtmlEncode(vendor.AccountNumber));
            // The address block is always sent on update. When BillAddrID is known it is included,
            // so the existing address record is the one changed.
            vendorXml += string.Format("<BillAddr>");
            if (!String.IsNullOrEmpty(vendor.BillAddrID)) vendorXml += string.Format("<Id>{0}</Id>", vendor.BillAddrID);
            vendorXml += string.Format("<Line1>{0}</Line1>", HttpUtility.HtmlEncode(vendor.BillAddr1));
            vendorXml += string.Format("<Line2>{0}</Line2>", HttpUtility.HtmlEncode(vendor.BillAddr2));
            vendorXml += string.Format("<Line3>{0}</Line3>", HttpUtility.HtmlEncode(vendor.BillAddr3));
            vendorXml += string.Format("<City>{0}</City>", HttpUtility.HtmlEncode(vendor.BillCity));
            vendorXml += string.Format("<CountrySubDivisionCode>{0}</CountrySubDivisionCode>" , vendor.BillState);
            vendorXml += string.Format("<PostalCode>{0}</PostalCode>", vendor.BillPostalCode);
            vendorXml += string.Format("<Country>{0}</Country>", vendor.Country);
            vendorXml += string.Format("</BillAddr>");
            vendorXml += "</Vendor>" + Environment.NewLine;

            string JobURL = string.Format(VENDORUPDATE, _realmId, CurrentRequestId.ToString(), "");
            string xmlResponse = PostXML(vendorXml, JobURL);

            VelvoTix.CommonClasses.CommonTables.VendorsDataTable dt3 = new VendorsDataTable();
            ParseResponse(xmlResponse, "Vendor", dt3, vendorRowMapper);

            vendor.SubLevel = "0";
            vendor.ID = int.Parse(dt3[0].ListID);
            vendor.DisplayName = vendor.Name;
            // The new SyncToken is stored back on the caller's row, so the next update from this
            // row sends the current token.
            vendor.EditSequence = dt3[0].EditSequence;

            // The cached row with the same ListID is updated in place. A new row is appended to
            // _AllVendors only when no cached row matches.
            VendorsRow newVendorRow = _AllVendors.Rows.Cast<VendorsRow>().FirstOrDefault(v => v["ListID"].ToString() == vendor.ListID);
            // A cached row is updated in place only when one with the same ListID exists;
            // otherwise a new row is created here and appended below.
            bool isNewRow = newVendorRow == null;
            if (isNewRow) newVendorRow = _AllVendors.NewVendorsRow();
            newVendorRow.Name = vendor.Name;
            newVendorRow.ID = vendor.ID;
            newVendorRow.ListID = vendor.ListID;
            newVendorRow.FullName = dt3[0].FullName;
            newVendorRow.EditSequence = dt3[0].EditSequence;
            if (isNewRow) _AllVendors.AddVendorsRow(newVendorRow);
            return true;
        }
        public override bool UpdateCustomer(ref VendorsRow vendor)
        {

            // Returns success without sending any request to the service.
            return true;
        }

        public override bool AddCustomer(ref CustomersRow customer)
        {
            string CustomerXml = String.Empty;
            CustomerXml = "<Customer xmlns=\"http://schema.intuit.com/finance/v3\" sparse=\"false\">" + Environment.NewLine;
            // The same Name value is sent as both CompanyName and DisplayName. No other customer
            // fields are sent.
            CustomerXml += string.Format("<CompanyName>{0}</CompanyName>", HttpUtility.HtmlEncode(customer.Name));
            CustomerXml += string.Format("<DisplayName>{0}</DisplayName>", HttpUtility.HtmlEncode(customer.Name)); 
            CustomerXml += "</Customer>" + Environment.NewLine;

            string JobURL = string.Format(CUSTOMERADD, _realmId, CurrentRequestId.ToString(), "");
            string xmlResponse = PostXML(CustomerXml, JobURL);

            CustomersDataTable dt3 = new CustomersDataTable();
            ParseResponse(xmlResponse, "Customer", dt3, customerRowMapper);

            customer.SubLevel = "0";
            // The numeric Id from the response becomes the local ID. As in AddVendor, int.Parse
            // throws if the Id is not numeric.
            customer.ID = int.Parse(dt3[0].ListID);
            customer.DisplayName = customer.Name;

            CustomersRow newCustomerRow = _AllCustomerJobs.NewCustomersRow();
            newCustomerRow.Name = customer.Name;
            newCustomerRow.ID = customer.ID;
            newCustomerRow.FullName = dt3[0].FullName;
            // The customer cache is rebuilt by a full re-query, so it includes the new customer
            // with all the columns the service returned.
            _AllCustomerJobs = GetCustomerJobs(false);
            return true;
        }

        public override void ItemServiceAdd(ItemLineRow item)
        {
            // dvAccounts is a shared view, so the filter selects the account for the item and is
            // cleared again before posting. The first match supplies the Name and Id used for
            // IncomeAccountRef.
            dvAccounts.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(item.AccountRef) + "'";
            string ItemXml = String.Empty;
            ItemXml = "<Item xmlns=\"http://schema.intuit.com/finance/v3\" sparse=\"false\">" + Environment.NewLine;
            ItemXml += string.Format("<Name>{0}</Name>", HttpUtility.HtmlEncode(item.ItemRef));
            ItemXml += string.Format("<DisplayName>{0}</DisplayName>", HttpUtility.HtmlEncode(item.ItemRef));
            // The Name and Id are written without escaping. If no account matches the filter,
            // indexing [0] throws.
            ItemXml += string.Format("<IncomeAccountRef name=\"{0}\">{1}</IncomeAccountRef>", dvAccounts[0]["Name"],dvAccounts[0]["Id"]);
            dvAccounts.RowFilter = "";
            ItemXml += "</Item>" + Environment.NewLine;

            string JobURL = string.Format(ITEMRADD, _realmId, CurrentRequestId.ToString(), "");
            string xmlResponse = PostXML(ItemXml, JobURL);

            ComboDisplayDataTable dt3 = new ComboDisplayDataTable();
            // The created item is parsed straight into _Items, so it joins the cached item list
            // right away.
            ParseResponse(xmlResponse, "Item", _Items, itemRowMapper);
        }


        public override BankTransactionsDataTable GetBankTrans(String iAcctName, DateTime iStartDate, DateTime iEndDate)
        {
            Logger.log.Debug("Getting BankTrans");

            BankTransactionsDataTable dt = new BankTransactionsDataTable();
            try
            {
                // An empty type argument fetches purchases of every type in the date range. They
                // are narrowed to one bank account below.
                dt = GetPurchases(iStartDate,iEndDate,"");
                dvAccounts.RowFilter = "Fullname like '" + CommonFunctions.FilterSafeString(iAcctName) + "'";
                string acctName;
                // The account must resolve to exactly one row in dvAccounts. Otherwise the error
                // is logged and a fixed placeholder name is used, and every purchase whose
                // BankAcct differs from that placeholder is removed.
                if (dvAccounts.Count == 1)
                { acctName = dvAccounts[0]["FullName"].ToString(); }
                else
                {
                    Logger.log.Error("Invalid Account passed for getting transactions. Account:" + iAcctName);
                    acctName = "adfasdfaasdf";
                }
                dvAccounts.RowFilter = "";
                acctName = acctName.Trim();
                foreach (BankTransactionsRow tranRec in dt.Rows)
                {
                    if (!tranRec.BankAcct.Equals(acctName))
                    {
                        // Delete marks the row during the loop, and AcceptChanges below removes
                        // the marked rows from the table.
                        tranRec.Delete();
                    }
                }
                dt.AcceptChanges();
                // Deposits are looked up with the account name as passed in, not the resolved
                // FullName, and are added after the purchase filter so they are kept.
                foreach(BankTransactionsRow deptranRec in GetDeposits(iStartDate, iEndDate, iAcctName))
                {
                    dt.ImportRow(deptranRec);
                }
                
            }
            catch (Exception ex)
            {
                Logger.log.Error("There was error getting bank Transacctions for account:" + iAcctName, ex);
                // The error is logged with the account name and then rethrown with its original
                // stack, so callers still see the failure.
                throw;
            }

            return dt;
        }

        public override BankTransactionsDataTable GetChecks(ref BankTransactionsDataTable bankTranList, String iAcctName, DateTime iStartDate, DateTime iEndDate)
        {
            // Each check is appended to the caller's list as a new row built from its values. The
            // separate checks table is also returned.
            BankTransactionsDataTable checks = GetChecksIssued(iAcctName, iStartDate, iEndDate);
            for (int i = 0; i < checks.Rows.Count; i++)
                bankTranList.Rows.Add(checks[i].ItemArray);

            return checks;
        }
        public override BankTransactionsDataTable GetChecksIssued(String iAcctName, DateTime iStartDate, DateTime iEndDate)
        {
            Logger.log.Info("Getting Checks Issued for:" + iAcctName);
            BankTransactionsDataTable bankTranList = new BankTransactionsDataTable();
            try
            {
                // Only purchases of type "Check" are requested, and the filter below checks
                // TranType again alongside the account.
                bankTranList = GetPurchases(iStartDate,iEndDate,"Check");
                Logger.log.Info(string.Format("GetChecksIssued-Got Purchases: {0}", bankTranList.Rows.Count));
                dvAccounts.RowFilter = "Fullname like '" + CommonFunctions.FilterSafeString(iAcctName) + "'";
                string acctName;
                if (dvAccounts.Count == 1)
                { acctName = dvAccounts[0]["FullName"].ToString(); }
                else
                {
                    Logger.log.Error("Invalid Account passed for getting transactions. Account:" + iAcctName);
                    acctName = "adfasdfaasdf";
                }
                dvAccounts.RowFilter = "";
                acctName = acctName.Trim();
                foreach (BankTransactionsRow tranRec in bankTranList.Rows)
                {
                    if (!tranRec.BankAcct.Equals(acctName) || !tranRec.TranType.Equals("Check"))
                    {
                        // Each removed transaction is logged with the account, type, reference
                        // number and date, so rows dropped by the filter can be traced.
                        Logger.log.Debug(string.Format("Deleting transaction: {0} {1} {2} {3}", acctName, tranRec.TranType, tranRec.RefNo, tranRec.TranDate));
                        tranRec.Delete();
                    }
                }
                bankTranList.AcceptChanges();
                // Bill payments for the account are added after the purchase filter. ImportRow
                // keeps each row's state, and the AcceptChanges that follows marks every row
                // Unchanged.
                foreach (BankTransactionsRow billPaymentRow in GetBillPaymentsForAccount(iAcctName, iStartDate, iEndDate))
                {
                    bankTranList.ImportRow(billPaymentRow);
                }
                bankTranList.AcceptChanges();
                Logger.log.Info(string.Format("GetChecksIssued-Returned Purchases: {0}", bankTranList.Rows.Count));
            }
            catch (Exception ex)
            {
                Logger.log.Error("There was error getting Checks Issued for account:" + iAcctName, ex);
                throw;
            }

            return bankTranList;
        }
    }
}

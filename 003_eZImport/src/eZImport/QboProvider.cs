/*
 * Connects the import screens to a QBO company. The constructor gets OAuth2 tokens from a saved
 * file, a refresh or an interactive sign-in, then builds the SDK context that every query and add
 * uses. List readers page through each entity type and cache it as a DataTable with a DataView.
 * The Get*Reference helpers resolve names by setting RowFilter on those shared views, so a list
 * must be loaded before its lookup runs. Has* methods look for duplicates, and the Add and Mod
 * methods build SDK entities from rows and report the outcome in Status and StatusMessage instead
 * of throwing.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Data;
using System.IO;
using System.Linq;
using System.Net;
using System.Reflection;
using System.Windows.Forms;
using AcctingBaseClass;
using AcctingBaseClass.AcctSoftCommon;
using Intuit.Ipp.Core;
using QuickBooksOnline;
using Intuit.Ipp.DataService;
using Intuit.Ipp.QueryFilter;
using Intuit.Ipp.Security;
using log4net;
using Newtonsoft.Json;
using OAuth2Base;
using VelvoTix.CommonClasses;
using VelvoTix.CommonClasses.CommonFucntions;
using static VelvoTix.CommonClasses.CommonTables;
using Account = QuickBooksOnline.Account;
using AccountTypeEnum = QuickBooksOnline.AccountTypeEnum;
using ComboDisplayDataTable = VelvoTix.CommonClasses.CommonTables.ComboDisplayDataTable;
using Department = QuickBooksOnline.Department;
using Employee = QuickBooksOnline.Employee;
using Invoice = QuickBooksOnline.Invoice;
using Item = QuickBooksOnline.Item;
using Line = QuickBooksOnline.Line;
using OAuth2RequestValidator = Intuit.Ipp.Security.OAuth2RequestValidator;
using Payment = QuickBooksOnline.Payment;
using PaymentMethod = QuickBooksOnline.PaymentMethod;
using ServiceContext = Intuit.Ipp.Core.ServiceContext;
using Vendor = QuickBooksOnline.Vendor;
using VendorCredit = QuickBooksOnline.VendorCredit;

namespace eZImport
{

    public class QboProvider : AcctSoftBaseClass
    {
        /// <summary>
        /// The company id, read from the first line of the token file or taken from the sign-in
        /// form. It names the company in the service context and in every REST path QboApiCall
        /// builds.
        /// </summary>
        private string _realmId;
        /// <summary>
        /// The constructor sets this and _clientSecret from the provided keys or from the
        /// production or sandbox pair. Both go to the OAuth2 helper, to each refresh and to the
        /// sign-in form.
        /// </summary>
        private string _clientId;
        private string _clientSecret;
        /// <summary>
        /// Discovery document address handed to the OAuth2 helper; sandbox and production use
        /// different ones.
        /// </summary>
        private string _discoveryUri;
        /// <summary>
        /// Bearer token for calls, set by a refresh or by the sign-in form. QboApiCall clears it on
        /// a 401 and fills it again by refreshing.
        /// </summary>
        private string _accessToken;
        /// <summary>
        /// Long-lived token kept in the second line of the token file. It is passed by ref to each
        /// refresh, so a token the refresh hands back replaces it.
        /// </summary>
        private string _refreshToken;
        private string _qboBaseUrl;
        /// <summary>
        /// OAuth2 helper built once in the constructor and reused for every refresh, including the
        /// one QboApiCall makes after a 401.
        /// </summary>
        private OAuth2 _oAuth2Base;

        /// <summary>
        /// Keys used in place of the built-in ones when UseProvidedKeys is set. The constructor
        /// copies these statics when it runs, so they must be assigned before a provider is
        /// created.
        /// </summary>
        public static string ProvidedClientId = string.Empty;
        public static string ProvidedClientSecret = string.Empty;
        /// <summary>
        /// Host only, in the same form as _qboBaseUrl.
        /// </summary>
        public static string ProvidedBaseURL = "quickbooks.api.intuit.com";
        public static string ProvideOAuthSite = "https://www.oauth-portal.example/OAuth2/OAuth2Init";
        public static string ProvidedDiscoveryUri = "https://api.intuit.com/.well-known/openid_configuration/";



        private int _CurrentRequestId;

        /// <summary>
        /// Page size for every list query. Each page asks for at most this many rows through
        /// MAXRESULTS, and STARTPOSITION advances by the same amount.
        /// </summary>
        private const Int32 MAXRETURN = 1000;

        /// <summary>
        /// Created once in the constructor from the realm and the access token. Every QueryService
        /// in this class and the DataService are built on it.
        /// </summary>
        private ServiceContext _ServiceContext;
        /// <summary>
        /// Sends every add and every sparse update.
        /// </summary>
        private DataService _DataService;

        /// <summary>
        /// Cached lists and the DataViews that the name lookups filter. A lookup leaves the view's
        /// RowFilter at whatever it set last, so code that reads a view directly must set its own
        /// filter first.
        /// </summary>
        private EmployeesDataTable _Employees;
        DataView _dvEmployees;
        private ComboDisplayDataTable _CheckPayees;
        private static DataView _dvCheckPayees;
        private VendorsDataTable _Vendors;
        private static DataView _dvVendors;
        private AccountsDataTable _Accounts;
        private static DataView _dvAccounts;
        private CustomersDataTable _Customers;
        private static DataView _dvCustomers;
        private DataTable _Items;
        private static DataView _dvItems;
        private DataTable _ServiceItems;
        private static DataView _dvServiceItems;
        private DataTable _PayrollItems;
        private static DataView _dvPayrollItems;
        private DataTable _PaymentMethods;
        private static DataView _dvPaymentMethods;
        private ComboDisplayDataTable _Locations;
        private static DataView _dvLocations;
        private ClassesDataTable _Classes;
        private DataView _dvClasses;

        /// <summary>
        /// Lazy list. The first read calls GetEmployees and builds the view; later reads return the
        /// cached table until something assigns _Employees again. GetEmployees sets the table and
        /// the view itself as well, so a direct call also refreshes what this property returns.
        /// </summary>
        private EmployeesDataTable Employees
        {
            get
            {
                if (_Employees != null) return _Employees;
                else
                {
                    _Employees = GetEmployees();
                    _dvEmployees = new DataView(_Employees);
                    return _Employees;
                }
            }
        }

        /// <summary>
        /// The first read builds the combined payee list. That reads the Vendors, Customers and
        /// Employees properties, so it can load all three lists.
        /// </summary>
        private ComboDisplayDataTable CheckPayees
        {
            get
            {
                if (_CheckPayees != null) return _CheckPayees;
                else
                {
                    _CheckPayees = GetCheckPayees();
                    _dvCheckPayees = new DataView(_CheckPayees);
                    return _CheckPayees;
                }
            }
        }

        /// <summary>
        /// Same lazy pattern. Loading creates _dvVendors, which GetVendorReference filters.
        /// </summary>
        private VendorsDataTable Vendors
        {
            get
            {
                if (_Vendors != null) return _Vendors;
                else
                {
                    _Vendors = GetVendors();
                    _dvVendors = new DataView(_Vendors);
                    return _Vendors;
                }
            }
        }

        /// <summary>
        /// Loading creates _dvAccounts for GetAccountReference. Callers read this property before
        /// an account lookup so that the view exists.
        /// </summary>
        private AccountsDataTable Accounts
        {
            get
            {
                if (_Accounts != null) return _Accounts;
                else
                {
                    _Accounts = GetAllAccounts();
                    _dvAccounts = new DataView(_Accounts);
                    return _Accounts;
                }
            }
        }

        /// <summary>
        /// Loads through GetCustomerJobs, which sets _Customers and _dvCustomers itself as well.
        /// </summary>
        private CustomersDataTable Customers
        {
            get
            {
                if (_Customers != null) return _Customers;
                else
                {
                    _Customers = GetCustomerJobs(true);
                    _dvCustomers = new DataView(_Customers);
                    return _Customers;
                }
            }
        }

        /// <summary>
        /// Loads through GetItems. Its rows carry each item's full name and Id for
        /// GetItemReference.
        /// </summary>
        private DataTable Items
        {
            get
            {
                if (_Items != null) return _Items;
                else
                {
                    _Items = GetItems();
                    _dvItems = new DataView(_Items);
                    return _Items;
                }
            }
        }

        /// <summary>
        /// Filled by the same GetItems call as Items. GetItems also replaces _Items and _dvItems
        /// while it runs, so the first read here refreshes the item lookup view too.
        /// </summary>
        private DataTable ServiceItems
        {
            get
            {
                if (_ServiceItems != null) return _ServiceItems;
                else
                {
                    _ServiceItems = GetItems();
                    _dvServiceItems = new DataView(_ServiceItems);
                    return _ServiceItems;
                }
            }
        }

        /// <summary>
        /// Same as ServiceItems: GetItems fills it and refreshes _Items and _dvItems on the way.
        /// </summary>
        private DataTable PayrollItems
        {
            get
            {
                if (_PayrollItems != null) return _PayrollItems;
                else
                {
                    _PayrollItems = GetItems();
                    _dvPayrollItems = new DataView(_PayrollItems);
                    return _PayrollItems;
                }
            }
        }

        /// <summary>
        /// Loading creates _dvPaymentMethods, which GetPaymentMethodReference filters.
        /// </summary>
        private DataTable PaymentMethods
        {
            get
            {
                if (_PaymentMethods != null) return _PaymentMethods;
                else
                {
                    _PaymentMethods = GetPaymentMethods();
                    _dvPaymentMethods = new DataView(_PaymentMethods);
                    return _PaymentMethods;
                }
            }
        }

        /// <summary>
        /// Loading creates _dvLocations for GetLocationReference.
        /// </summary>
        private ComboDisplayDataTable Locations
        {
            get
            {
                if (_Locations != null) return _Locations;
                else
                {
                    _Locations = GetLocations();
                    _dvLocations = new DataView(_Locations);
                    return _Locations;
                }
            }
        }

        /// <summary>
        /// Loading creates _dvClasses for GetClassReference.
        /// </summary>
        private ClassesDataTable Classes
        {
            get
            {
                if (_Classes != null) return _Classes;
                else
                {
                    _Classes = GetClasses();
                    _dvClasses = new DataView(_Classes);
                    return _Classes;
                }
            }
        }
        /// <summary>
        /// The company id in use, once the constructor has read or obtained it.
        /// </summary>
        public string RealmId => _realmId;
        /// <summary>
        /// The page the sign-in form opens. The constructor replaces this value according to the
        /// key mode.
        /// </summary>
        private string OAuth2Website = "https://www.oauth-portal.example/OAuth2/OAuth2Init";

        /// <summary>
        /// Chooses the keys, then gets tokens in this order: read the saved realm and refresh
        /// token; with none saved, sign in interactively; otherwise refresh, saving the new pair on
        /// success and falling back to sign-in on failure. The service context is built only after
        /// that, since it needs both the realm and the access token. path becomes TokenLocation,
        /// which decides where the token file lives.
        /// </summary>
        public QboProvider(string path, string fileId)
        {
            try
            {
                Logger _Logger = new Logger();
                // Must be set before ReadOAuth2 runs, because the token file path is built from
                // it.
                TokenLocation = path;
                _CurrentRequestId = 1;
                // Provided keys take precedence over the production flag. Without them,
                // IsProduction picks either the production or the sandbox keys, discovery document
                // and host.
                if (UseProvidedKeys)
                {
                    _clientId = ProvidedClientId;
                    _clientSecret = ProvidedClientSecret;
                    _discoveryUri = ProvidedDiscoveryUri;
                    _qboBaseUrl = ProvidedBaseURL;
                    OAuth2Website = ProvideOAuthSite;
                }
                else if (IsProduction)
                {
                    _clientId = "YOUR_PRODUCTION_CLIENT_ID";
                    _clientSecret = "YOUR_PRODUCTION_CLIENT_SECRET";
                    _discoveryUri = "https://developer.api.intuit.com/.well-known/openid_configuration/";
                    _qboBaseUrl = "quickbooks.api.intuit.com";

                    OAuth2Website = "https://www.oauth-portal.example/OAuth2-MC/OAuth2Init";
                }
                else
                {

                    _clientId = "YOUR_SANDBOX_CLIENT_ID";
                    _clientSecret = "YOUR_SANDBOX_CLIENT_SECRET";
                    _discoveryUri = "https://developer.api.intuit.com/.well-known/openid_sandbox_configuration/";
                    _qboBaseUrl = "sandbox-quickbooks.api.intuit.com";

                    OAuth2Website = "https://www.oauth-portal.example/OAuth2-MC/OAuth2Init";
                }

                // Built after the keys are chosen, since it takes them as arguments.
                _oAuth2Base = new OAuth2(Logger.log, _discoveryUri, _clientId, _clientSecret);

                // Both outputs stay empty when the file is missing or cannot be read, and that
                // leads to the sign-in below.
                ReadOAuth2(fileId, out _realmId, out _refreshToken);
                if (string.IsNullOrEmpty(_refreshToken))
                {
                    // Sign-in sets _realmId, _accessToken and _refreshToken from the form. It
                    // saves them only when a test call succeeds.
                    GetOAuth2Tokens(fileId);
                }
                else
                {
                    // Both tokens go by ref so the helper can hand both back. On success the pair
                    // is written, so the next run starts from the refresh token this call left in
                    // _refreshToken.
                    if (_oAuth2Base.PerformRefreshToken(_clientId, _clientSecret, ref _refreshToken, ref _accessToken))
                        WriteOAuth2(fileId, _realmId, _refreshToken);
                    else
                        GetOAuth2Tokens(fileId);
                }

                // Wraps the access token obtained above; SDK calls through the context present it.
                OAuth2RequestValidator oauthValidator = new OAuth2RequestValidator(_accessToken);

                // The realm names the company that every query and add goes to.
                _ServiceContext = new ServiceContext(_realmId, IntuitServicesType.QBO, oauthValidator);
                // Sets the API minor version the SDK requests on each call.
                _ServiceContext.IppConfiguration.MinorVersion.Qbo = "23";
                // _qboBaseUrl is a bare host, so the scheme is added here.
                _ServiceContext.IppConfiguration.BaseUrl.Qbo = "https://" + _qboBaseUrl;
                _DataService = new DataService(_ServiceContext);
            }
            catch (WebException webEx)
            {
                // Only a WebException whose message contains "Unauthorized" leads to a new
                // interactive sign-in from here. Any other reaches the caller.
                if (webEx.Message.Contains("Unauthorized"))
                {
                    GetOAuth2Tokens(fileId);
                }
                else throw;

            }
            catch (Exception ex)
            {
                throw ex;
            }

        }

        /// <summary>
        /// Takes the first CompanyInfo the query returns. If the query returns none, company is
        /// null and reading CompanyName throws a NullReferenceException.
        /// </summary>
        public string GetQboCompanyName()
        {
            QueryService<CompanyInfo> companyInfoQueryService = new QueryService<CompanyInfo>(_ServiceContext);
            CompanyInfo company = companyInfoQueryService.ExecuteIdsQuery("SELECT * FROM CompanyInfo").FirstOrDefault();

            return company.CompanyName;
        }

        /// <summary>
        /// Runs the base class's session start, then CreateSession, which here only logs that the
        /// session opened.
        /// </summary>
        public override void BeginSession()
        {
            base.BeginSession();
            CreateSession(Program.ProductName);
        }

        /// <summary>
        /// No connection is made here; the service context already exists from the constructor. The
        /// catch shows an error box and rethrows, so a failure ends the caller's flow.
        /// </summary>
        public void CreateSession(string applicationName)
        {
            try
            {
                Program.Logger.Info("Opened a session with QuickBooksOnline.");
            }
            catch (Exception ex)
            {
                Program.Logger.Debug("Error opening session with QuickBooks.", ex);
                MessageBox.Show("Error connecting to QuickBooks.  Be sure QuickBooks is open with a company file.\n\n Application will close.", "Error",
                    MessageBoxButtons.OK, MessageBoxIcon.Error);

                throw;
            }
        }

        /// <summary>
        /// Maps the SDK account type to the base-class enum. Any value without a case falls back to
        /// OtherCurrentLiability.
        /// </summary>
        private AccountTypes GetAccountType(AccountTypeEnum acctType)
        {
            switch (acctType)
            {
                case AccountTypeEnum.Bank:
                    return AccountTypes.Bank;
                case AccountTypeEnum.AccountsPayable:
                    return AccountTypes.AccountsPayable;
                case AccountTypeEnum.AccountsReceivable:
                    return AccountTypes.AccountsReceivable;
                case AccountTypeEnum.CostofGoodsSold:
                    return AccountTypes.CostofGoodsSold;
                case AccountTypeEnum.CreditCard:
                    return AccountTypes.CreditCard;
                case AccountTypeEnum.Equity:
                    return AccountTypes.Equity;
                case AccountTypeEnum.Expense:
                    return AccountTypes.Expense;
                case AccountTypeEnum.FixedAsset:
                    return AccountTypes.FixedAsset;
                case AccountTypeEnum.Income:
                    return AccountTypes.Income;
                case AccountTypeEnum.OtherAsset:
                    return AccountTypes.OtherAsset;
                case AccountTypeEnum.OtherCurrentAsset:
                    return AccountTypes.OtherCurrentAsset;
                case AccountTypeEnum.OtherCurrentLiability:
                    return AccountTypes.OtherCurrentLiability;
                case AccountTypeEnum.OtherExpense:
                    return AccountTypes.OtherExpense;
                case AccountTypeEnum.OtherIncome:
                    return AccountTypes.OtherIncome;
                case AccountTypeEnum.LongTermLiability:
                    return AccountTypes.LongTermLiability;
                case AccountTypeEnum.NonPosting:
                    return AccountTypes.NonPosting;
                default:
                    return AccountTypes.OtherCurrentLiability;
            }

        }
        /// <summary>
        /// Inverse of the mapping above. GetAccounts filters on the name of its result as AcctType
        /// text, because GetAllAccounts stores AccountTypeEnum.ToString() in that column. A type
        /// without a case maps to OtherCurrentLiability.
        /// </summary>
        private AccountTypeEnum GetAccountType(AccountTypes accountType)
        {
            switch (accountType)
            {
                case AccountTypes.Bank:
                    return AccountTypeEnum.Bank;
                case AccountTypes.AccountsPayable:
                    return AccountTypeEnum.AccountsPayable;
                case AccountTypes.AccountsReceivable:
                    return AccountTypeEnum.AccountsReceivable;
                case AccountTypes.CostofGoodsSold:
                    return AccountTypeEnum.CostofGoodsSold;
                case AccountTypes.CreditCard:
                    return AccountTypeEnum.CreditCard;
                case AccountTypes.Equity:
                    return AccountTypeEnum.Equity;
                case AccountTypes.Expense:
                    return AccountTypeEnum.Expense;
                case AccountTypes.FixedAsset:
                    return AccountTypeEnum.FixedAsset;
                case AccountTypes.Income:
                    return AccountTypeEnum.Income;
                case AccountTypes.OtherAsset:
                    return AccountTypeEnum.OtherAsset;
                case AccountTypes.OtherCurrentAsset:
                    return AccountTypeEnum.OtherCurrentAsset;
                case AccountTypes.OtherCurrentLiability:
                    return AccountTypeEnum.OtherCurrentLiability;
                case AccountTypes.OtherExpense:
                    return AccountTypeEnum.OtherExpense;
                case AccountTypes.OtherIncome:
                    return AccountTypeEnum.OtherIncome;
                case AccountTypes.LongTermLiability:
                    return AccountTypeEnum.LongTermLiability;
                case AccountTypes.NonPosting:
                    return AccountTypeEnum.NonPosting;
                default:
                    return AccountTypeEnum.OtherCurrentLiability;
            }

        }
        /// <summary>
        /// Rebuilds the customer cache from QBO on each call and replaces _Customers and
        /// _dvCustomers. A filter that an earlier lookup left on the old view goes away with it.
        /// </summary>
        public override CustomersDataTable GetCustomerJobs(bool fullcustomer)
        {
            log.Debug("Enter GetCustomerJobs");
            _Customers = new CustomersDataTable();
            try
            {
                // Paging. The first page at position 0 is always read. More pages follow while the
                // next start position is below the Count of the collection the count query
                // returned, each page holding at most MAXRETURN rows. With a Count of 2500, the
                // starts would be 0, 1000 and 2000.
                Int32 StartPosition = 0;
                var querySvc = new QueryService<Customer>(_ServiceContext);
                var CountCustomers = querySvc.ExecuteIdsQuery("Select Count(*) from Customer");
                var targetEntities = new List<Customer>();

                targetEntities.AddRange(querySvc.ExecuteIdsQuery(
                    string.Format("select * from Customer  STARTPOSITION {0} MAXRESULTS {1}", StartPosition, MAXRETURN)));

                StartPosition += MAXRETURN;

                while (StartPosition < CountCustomers.Count)
                {
                    targetEntities.AddRange(querySvc.ExecuteIdsQuery(
                        string.Format("select * from Customer  STARTPOSITION {0} MAXRESULTS {1}", StartPosition, MAXRETURN)));

                    StartPosition += MAXRETURN;
                }

                log.Debug(string.Format("Query returned {0} object.", targetEntities.Count));
                // Sorting by full name puts a parent just before its sub-customers in the list the
                // screens show.
                foreach (Customer item in targetEntities.OrderBy(x => x.FullyQualifiedName))
                {
                    log.Debug("object " + Newtonsoft.Json.JsonConvert.SerializeObject(item));

                    // The depth column is the number of colon-separated segments:
                    // "Smith:Kitchen:Phase 1" gives 3. FullyQualifiedName must be present on every
                    // customer, or the Split throws and the catch below ends the fill. ListID and
                    // EditSequence carry the Id and SyncToken that CustomerMod sends.
                    DataRow dr = _Customers.NewRow();
                    dr["ID"] = item.Id;
                    dr["Name"] = item.DisplayName;
                    dr["FullName"] = item.FullyQualifiedName;
                    dr["DisplayName"] = item.DisplayName;
                    dr["SubLevel"] = item.FullyQualifiedName.Split(':').Length;
                    dr["AccountNumber"] = item.AcctNum;
                    dr["ListID"] = item.Id;
                    dr["EditSequence"] = item.SyncToken;
                    _Customers.Rows.Add(dr);
                }
            }
            catch (Exception ex)
            {
                log.Error("GetLocations threw exception", ex);
            }
            finally
            {
                log.Debug("Exit GetCustomerJobs");
            }

            _dvCustomers = new DataView(_Customers);
            return _Customers;

        }

        /// <summary>
        /// Works out the row's employee and the bounds of its transaction day, reloading the
        /// employee list when it is missing or empty.
        /// </summary>
        public override bool HasTimeEntry(DataRow row)
        {
            DataTable targetDataTable = new DataTable();
            bool isPresent = false;
            // Loads employees directly because the view built next needs rows; the Employees
            // property would not reload a cached table that is empty.
            if (_Employees == null || _Employees.Rows.Count == 0)
            {
                _Employees = GetEmployees();
            }
            var dataViewEmployee = new DataView(_Employees);
            string entity = string.Empty;
            // TxnDate must hold a DateTime. Any other type throws InvalidCastException, which this
            // method does not catch.
            DateTime transactionDate = (DateTime)row["TxnDate"];

            // The employee comes from the Employee column. Failing that, EmployeeNbr is matched
            // against AccountNumber, which GetEmployees fills with the employee number. Failing
            // that, EntityRef.FullName is used.
            if (row.Table.Columns.Contains("Employee")) entity = row["Employee"].ToString();
            else if (row.Table.Columns.Contains("EmployeeNbr")) {
                dataViewEmployee.RowFilter = "AccountNumber like '" + CommonFunctions.FilterSafeString(row["EmployeeNbr"].ToString()) + "'";
                if (dataViewEmployee.Count > 0) entity = dataViewEmployee[0]["FullName"].ToString();
            }
            else if (row.Table.Columns.Contains("EntityRef.FullName")) entity = row["EntityRef.FullName"].ToString(); ;

            // The day runs from 00:00:00 to 23:59:59 on the transaction date, so a TxnDate at
            // 14:30 gives that day's midnight and its last second, and the time of day is dropped.
            DateTime startDateTime = new DateTime(transactionDate.Year, transactionDate.Month, transactionDate.Day, 00, 00, 00);
            DateTime endDateTime = new DateTime(transactionDate.Year, transactionDate.Month, transactionDate.Day, 23, 59, 59);

            var _QueryService = new QueryService<TimeActivity>(_ServiceContext);
            try
            {
                isPresent = false;
            }
            catch (Exception ex)
            {
            }
            return isPresent;
        }

        /// <summary>
        /// Builds a TimeActivity from one row and adds it unless the row is already Imported, so a
        /// rerun skips rows sent before. Every name not found is collected in message. The activity
        /// is sent only when message is still empty; otherwise the row becomes Error with that
        /// text.
        /// </summary>
        public override void AddTimeTracking(ref DataRow row)
        {
            try
            {
                if (!row["Status"].ToString().Equals("Imported"))
                {
                    TimeActivity _TimeActivity = new TimeActivity();


                    string message = string.Empty;
                    // Parsed with the current culture. Text that does not parse throws, and the
                    // catch marks the row Error.
                    _TimeActivity.TxnDate = DateTime.Parse(row["TxnDate"].ToString());
                    _TimeActivity.TxnDateSpecified = true;
                    // Duration is TimeSpan text: "1:30" gives Hours 1 and Minutes 30, sent as two
                    // separate components.
                    TimeSpan durationTimeSpanAction = TimeSpan.Parse(row["Duration"].ToString());
                    _TimeActivity.Hours = durationTimeSpanAction.Hours;
                    _TimeActivity.HoursSpecified = true;
                    _TimeActivity.Minutes = durationTimeSpanAction.Minutes;
                    _TimeActivity.MinutesSpecified = true;
                    // The payroll item is sent only when the row names one.
                    if (row.Table.Columns.Contains("PayrollItem") && !string.IsNullOrEmpty(row["PayrollItem"].ToString()))
                        _TimeActivity.PayrollItemRef = new ReferenceType() {Value = row["PayrollItem"].ToString() };

                    if (row.Table.Columns.Contains("EntityRef.FullName") && !string.IsNullOrEmpty(row["EntityRef.FullName"].ToString()))
                    {
                        // An employee match is tried first. GetEmployeeReference filters
                        // _dvEmployees, so the employee list must already be loaded. The name is
                        // tried as a vendor only when no employee matches.
                        _TimeActivity.AnyIntuitObject = GetEmployeeReference(row);
                        if (_TimeActivity.AnyIntuitObject != null)
                        {
                            _TimeActivity.NameOf = TimeActivityTypeEnum.Employee;
                            _TimeActivity.AnyIntuitObject.type = "Employee";
                            _TimeActivity.NameOfSpecified = true;
                        }
                        else
                        {
                            _TimeActivity.AnyIntuitObject = GetVendorReference(row["EntityRef.FullName"].ToString());
                            if (_TimeActivity.AnyIntuitObject != null)
                            {
                                _TimeActivity.NameOf = TimeActivityTypeEnum.Vendor;
                                // The vendor branch sets ItemElementName to VendorRef as well as
                                // NameOf; the employee branch sets no element name.
                                _TimeActivity.ItemElementName = ItemChoiceType5.VendorRef;
                                _TimeActivity.AnyIntuitObject.type = "Vendor";
                                _TimeActivity.NameOfSpecified = true;
                            }
                            else
                            {
                                // Neither list holds the name, so the row will end as Error.
                                message = string.Format("{0}{1} not found in QBO.{2}", message, row["EntityRef.FullName"], System.Environment.NewLine);
                            }
                        }
                    }
                    if (row.Table.Columns.Contains("Notes") && !string.IsNullOrEmpty(row["Notes"].ToString()))
                    {
                        _TimeActivity.Description = row["Notes"].ToString();
                    }
                    if (row.Table.Columns.Contains("CustomerRef.FullName") && !string.IsNullOrEmpty(row["CustomerRef.FullName"].ToString()))
                    {
                        // GetCustomerReference filters _dvCustomers directly, so the customer list
                        // must have been loaded.
                        _TimeActivity.CustomerRef = GetCustomerReference(row["CustomerRef.FullName"].ToString());
                        if (_TimeActivity.CustomerRef == null) message = string.Format("{0};{1} not found in QBO.{2}", message, row["CustomerRef.FullName"], System.Environment.NewLine);
                    }

                    if (row.Table.Columns.Contains("LocationRef.FullName") && !string.IsNullOrEmpty(row["LocationRef.FullName"].ToString()))
                    {
                        // Locations are sent as DepartmentRef, as in every builder in this class.
                        _TimeActivity.DepartmentRef = GetLocationReference(row["LocationRef.FullName"].ToString());
                        if (_TimeActivity.DepartmentRef == null) message = string.Format("{0};{1} location not found in QBO.{2}", message, row["LocationRef.FullName"], System.Environment.NewLine);
                    }

                    if (row.Table.Columns.Contains("CustomerRef.FullName") && !string.IsNullOrEmpty(row["CustomerRef.FullName"].ToString()))
                    {
                        _TimeActivity.CustomerRef = GetCustomerReference(row["CustomerRef.FullName"].ToString());
                        if (_TimeActivity.CustomerRef == null) message = string.Format("{0};{1} not found in QBO.{2}", message, row["CustomerRef.FullName"], System.Environment.NewLine);
                    }
                    if (row.Table.Columns.Contains("ClassRef.FullName") && !string.IsNullOrEmpty(row["ClassRef.FullName"].ToString()))
                    {
                        // GetClassReference filters _dvClasses directly, so the class list must
                        // have been loaded.
                        _TimeActivity.ClassRef = GetClassReference(row["ClassRef.FullName"].ToString());
                        if (_TimeActivity.ClassRef == null) message = string.Format("{0};{1} not found in QBO.{2}", message, row["ClassRef.FullName"], System.Environment.NewLine);
                    }
                    if (row.Table.Columns.Contains("ItemServiceRef.FullName") && !string.IsNullOrEmpty(row["ItemServiceRef.FullName"].ToString()))
                    {
                        _TimeActivity.ItemRef = GetItemReference(row["ItemServiceRef.FullName"].ToString());
                        if (_TimeActivity.ItemRef == null) message = string.Format("{0};{1} not found in QBO.{2}", message, row["ItemServiceRef.FullName"], System.Environment.NewLine);
                    }
                    if (row.Table.Columns.Contains("IsBillable") && !string.IsNullOrEmpty(row["IsBillable"].ToString()))
                    {
                        // IsBillable must be a boolean column. True sets Billable; false leaves
                        // the status out of the request.
                        if ((bool)row["IsBillable"])
                        {
                            _TimeActivity.BillableStatusSpecified = true;
                            _TimeActivity.BillableStatus = BillableStatusEnum.Billable;
                        }
                    }
                    

                    

                    _TimeActivity.status = EntityStatusEnum.Active;
                    _TimeActivity.statusSpecified = true;

                    if (row.Table.Columns.Contains("HourlyRate") && !string.IsNullOrEmpty(row["HourlyRate"].ToString()))
                    {
                        // Parsed with the current culture; a value that does not parse throws into
                        // the catch.
                        _TimeActivity.HourlyRate = decimal.Parse(row["HourlyRate"].ToString());
                        _TimeActivity.HourlyRateSpecified = true;
                    }
                    
                    if (string.IsNullOrEmpty(message))
                    {
                        // Sent only when no names are missing. Imported then keeps a rerun from
                        // sending the row again.
                        TimeActivity newTimeActivity = _DataService.Add<TimeActivity>(_TimeActivity);
                        row["Status"] = "Imported";
                        row["StatusMessage"] = string.Empty;
                    }
                    else
                    {
                        row["Status"] = "Error";
                        row["StatusMessage"] = message;
                    }
                }
                
            }
            catch (Exception exceptionCertInfo)
            {
                log.Error("Error thrown on Time Activity Add", exceptionCertInfo);
                row["Status"] = "Error";
                // Uses the inner exception's message when there is one, else the exception's own
                // message.
                row["StatusMessage"] = (exceptionCertInfo.InnerException ?? exceptionCertInfo).Message;
            }
            finally
            {
                log.Debug("Exit Bill Add");
            }
        }

        /// <summary>
        /// Adds the one journal entry whose lines the view holds (the screen filters it to one
        /// RefNumber); its number and date come from the first line. A line with a debit amount
        /// posts as a debit, any other as a credit. False, with the names not found or the
        /// service's message, when the entry is not added.
        /// </summary>
        public override bool AddJournalEntry(ref DataView journalEntries, ref string message)
        {
            bool returnValue = false;
            message = string.Empty;
            try
            {
                // An empty view throws here. The catch reports the exception's message, and the
                // method returns false.
                DataRow first = journalEntries[0].Row;
                JournalEntry _JournalEntry = new JournalEntry();
                _JournalEntry.DocNumber = RowText(first, "RefNumber");
                SetTxnDate(_JournalEntry, first);
                // Always sent, as false: the file's entries are not adjusting entries.
                _JournalEntry.Adjustment = false;
                _JournalEntry.AdjustmentSpecified = true;

                List<Line> _Lines = new List<Line>();
                // GetJournalLine appends to message without clearing it, so after the loop message
                // lists every missing name across all lines.
                foreach (DataRowView row in journalEntries)
                    _Lines.Add(GetJournalLine(row.Row, ref message));
                _JournalEntry.Line = _Lines.ToArray();

                // A single missing name on any line keeps the whole entry from being sent.
                if (message.Length == 0)
                {
                    _DataService.Add<JournalEntry>(_JournalEntry);
                    returnValue = true;
                }
            }
            catch (Exception ex)
            {
                log.Error(MethodBase.GetCurrentMethod().Name, ex);
                message = ex.Message;
            }

            Program.Logger.Info("Qb Import Journal Entry.  Status: " + returnValue.ToString());
            return returnValue;
        }

        /// <summary>
        /// One journal line: the debit (or else the credit) amount, the memo, the account and, when
        /// given, the name (vendor, customer or employee), class, location and billable flag. Names
        /// not found are added to message.
        /// </summary>
        private Line GetJournalLine(DataRow lineItem, ref string message)
        {
            // A missing or empty amount column counts as 0. A value that does not parse throws,
            // and AddJournalEntry's catch reports it.
            decimal debit = RowDecimal(lineItem, "DebitAmount") ?? 0;
            decimal credit = RowDecimal(lineItem, "CreditAmount") ?? 0;
            // A nonzero debit makes the line a debit, even when a credit is also given; otherwise
            // the line is a credit, even when both amounts are 0. Debit 0 and Credit 125.455 give
            // a credit of 125.46 after rounding.
            var detail = new JournalEntryLineDetail { PostingType = debit != 0 ? PostingTypeEnum.Debit : PostingTypeEnum.Credit, PostingTypeSpecified = true };
            // Reading Accounts loads the account list and its view before the lookup. An empty
            // account column leaves AccountRef null and adds nothing to message.
            if (Accounts != null) detail.AccountRef = LineReference(lineItem, "AccountRef.FullName", GetAccountReference, ref message);
            ReferenceType entity = LineReference(lineItem, "EntityRef.FullName", GetPayeeReference, ref message);
            // The payee's type text (Vendor, Customer or Employee) is parsed into the entity type
            // enum, so it must match one of its member names.
            if (entity != null)
                detail.Entity = new EntityTypeRef { Type = (EntityTypeEnum)Enum.Parse(typeof(EntityTypeEnum), entity.type), TypeSpecified = true, EntityRef = entity };
            // The column is checked first so that the class list is loaded only when a line names
            // a class.
            if (RowText(lineItem, "ClassRef.FullName") != null && Classes != null)
                detail.ClassRef = LineReference(lineItem, "ClassRef.FullName", GetClassReference, ref message);
            if (RowText(lineItem, "Location") != null && Locations != null)
                detail.DepartmentRef = LineReference(lineItem, "Location", GetLocationReference, ref message);
            // Convert.ToBoolean accepts a boolean or the text "True"/"False". Other text throws
            // into AddJournalEntry's catch.
            if (RowText(lineItem, "IsBillable") != null && Convert.ToBoolean(lineItem["IsBillable"]))
            {
                detail.BillableStatus = BillableStatusEnum.Billable;
                detail.BillableStatusSpecified = true;
            }
            return new Line
            {
                Amount = Math.Round(debit != 0 ? debit : credit, 2), AmountSpecified = true, Description = RowText(lineItem, "Memo"),
                DetailType = LineDetailTypeEnum.JournalEntryLineDetail, DetailTypeSpecified = true, Item = detail,
            };
        }

        /// <summary>
        /// Looks for any journal entry whose DocNumber is the row's RefNumber. A failed query is
        /// logged and reported as not found, so the screen then treats the entry as new.
        /// </summary>
        public override bool HasJournalEntry(DataRow row)
        {
            bool returnValue = false;
            string refNumber = row["RefNumber"].ToString();
            try
            {
                returnValue = QueryByDocNumber<JournalEntry>(refNumber).Count > 0;
            }
            catch (Exception ex)
            {
                Program.Logger.Info("HasJournalEntry threw exception for " + refNumber, ex);
            }
            Program.Logger.Info("Qb Import Journal Entry.  Status: " + returnValue.ToString());
            return returnValue;
        }

        /// <summary>
        /// True when a bill or a vendor credit has the number (the screen imports both from one
        /// file); txnId and editSequence are then the Id and SyncToken of the one found.
        /// </summary>
        public override bool HasBill(string refno, ref string txnId, ref string editSequence)
        {
            bool returnValue = false;
            try
            {
                // Bills are checked before vendor credits, and the first match from either
                // supplies txnId and editSequence. Both stay unchanged when nothing matches.
                IntuitEntity found = QueryByDocNumber<Bill>(refno).Cast<IntuitEntity>().Concat(QueryByDocNumber<VendorCredit>(refno)).FirstOrDefault();
                if (found != null)
                {
                    txnId = found.Id;
                    editSequence = found.SyncToken;
                    returnValue = true;
                }
            }
            catch (Exception ex)
            {
                Program.Logger.Info("HasBill threw exception for " + refno, ex);
            }

            return returnValue;
        }

        /// <summary>The transactions of type T whose DocNumber is refno, and that meet the condition ("Field='value' AND ") given.</summary>
        private ReadOnlyCollection<T> QueryByDocNumber<T>(string refno, string condition = "") where T : IntuitEntity
        {
            // The condition goes in front of the DocNumber test, so it must end with " AND ". For
            // Purchase, refno 123 and the check condition, the query is SELECT * FROM Purchase
            // WHERE PaymentType='Check' AND DocNumber='123'. The table name is the SDK type's
            // name.
            return new QueryService<T>(_ServiceContext).ExecuteIdsQuery(string.Format("SELECT * FROM {0} WHERE {1}DocNumber='{2}'", typeof(T).Name, condition, EscapeQueryValue(refno)));
        }

        /// <summary>
        /// The checks or card transactions (paymentType) of the account whose number is refno, as
        /// the adds store it; a number may recur in other accounts. None when the account is
        /// unknown.
        /// </summary>
        private IEnumerable<Purchase> AccountPurchases(string refno, string account, PaymentTypeEnum paymentType)
        {
            // Reading Accounts loads the account list first. An account name that matches no
            // account, or several, yields no purchases, so the Has* callers answer false.
            ReferenceType accountRef = Accounts != null ? GetAccountReference(account) : null;
            if (accountRef == null) return Enumerable.Empty<Purchase>();
            // The number is shortened the same way the adds store it. The account is compared by
            // Id after the query, because the query itself filters only by payment type and
            // number.
            return QueryByDocNumber<Purchase>(PurchaseDocNumber(refno, paymentType == PaymentTypeEnum.Check), string.Format("PaymentType='{0}' AND ", paymentType))
                .Where(p => p.AccountRef != null && p.AccountRef.Value == accountRef.Value);
        }

        /// <summary>
        /// The number a check or card transaction is stored under: the service keeps at most 11
        /// characters, so a longer number keeps its rightmost 11, the part that varies between
        /// documents; a check's number first loses its spaces and leading zeros.
        /// </summary>
        private static string PurchaseDocNumber(string refno, bool check)
        {
            if (refno == null) return null;
            // For a check, "  000123 " becomes "123", and a number made only of zeros becomes
            // empty.
            if (check) refno = refno.Trim().TrimStart('0');
            // A 16-character number ABCDEFGHIJKLMNOP keeps FGHIJKLMNOP, its last 11 characters; a
            // number of 11 or fewer is kept whole.
            return refno.Length > 11 ? refno.Substring(refno.Length - 11, 11) : refno;
        }

        /// <summary>
        /// A check is present when a check purchase with the stored form of the number exists on
        /// that bank account. Exceptions are logged and read as not present.
        /// </summary>
        public override bool HasCheck(string refno, string bankAccount)
        {

            bool returnValue = false;
            try
            {
                returnValue = AccountPurchases(refno, bankAccount, PaymentTypeEnum.Check).Any();
            }
            catch (Exception ex)
            {
                Program.Logger.Info("HasCheck threw exception for " + refno, ex);
            }

            Program.Logger.Info("Qb Has Check.  Status: " + returnValue.ToString());
            
            return returnValue;
        }
        /// <summary>
        /// TransactionAdd clears the status, builds the check and sends it unless a name was not
        /// found.
        /// </summary>
        public override void CheckAdd(ref DataRow check)
        {
            TransactionAdd(check, CheckAddBuildRequest);
        }

        /// <summary>
        /// A check is a Purchase of payment type Check and is not flagged as a credit.
        /// </summary>
        public Purchase CheckAddBuildRequest(DataRow check)
        {
            return PurchaseBuildRequest(check, PaymentTypeEnum.Check, false);
        }

        /// <summary>
        /// A deposit has no number to find it by: it is matched by its date, account and total
        /// (amount).
        /// </summary>
        public override bool HasDeposit(double amount, string bankAccount, DateTime txnDate)
        {

            bool returnValue = false;
            try
            {
                // Loads the account list before the lookup. An unknown bank account leaves the
                // answer false and no query is made.
                ReferenceType accountRef = Accounts != null ? GetAccountReference(bankAccount) : null;
                if (accountRef != null)
                    returnValue = new QueryService<Deposit>(_ServiceContext).ExecuteIdsQuery(string.Format("SELECT * FROM Deposit WHERE TxnDate='{0:yyyy-MM-dd}'", txnDate))
                        .Any(d => d.DepositToAccountRef != null && d.DepositToAccountRef.Value == accountRef.Value && Math.Round(d.TotalAmt, 2) == Math.Round((decimal)amount, 2));
            }
            catch (Exception ex)
            {
                Program.Logger.Info("HasDeposit threw exception for " + bankAccount, ex);
            }

            Program.Logger.Info("Qb Has Deposit.  Status: " + returnValue.ToString());

            return returnValue;
        }
        /// <summary>
        /// Same flow as CheckAdd, with the deposit builder.
        /// </summary>
        public override void DepositAdd(ref DataRow deposit)
        {
            TransactionAdd(deposit, DepositAddBuildRequest);
        }

        /// <summary>
        /// The deposit of a statement row: into the bank account, its number, date, memo and total,
        /// and one line of the total on the row's account from the payee.
        /// </summary>
        private Deposit DepositAddBuildRequest(DataRow deposit)
        {
            // The sign of TotalAmount is dropped, so -250.00 is deposited as 250.00. A missing or
            // unparsable total throws into TransactionAdd's catch.
            decimal amount = Math.Abs(decimal.Parse(deposit["TotalAmount"].ToString()));
            Deposit _Deposit = new Deposit { TotalAmt = amount, TotalAmtSpecified = true, DocNumber = RowText(deposit, "RefNumber"), PrivateNote = RowText(deposit, "Memo") };
            // SalesReference marks the row Error for a name not found, and that stops
            // TransactionAdd from sending.
            if (Accounts != null) _Deposit.DepositToAccountRef = SalesReference(deposit, "BankAccountRef.FullName", GetAccountReference);
            if (RowText(deposit, "Location") != null && Locations != null) _Deposit.DepartmentRef = SalesReference(deposit, "Location", GetLocationReference);
            SetTxnDate(_Deposit, deposit);
            // A deposit carries a single line for its whole total.
            _Deposit.Line = new[] { StatementLine(deposit, amount, true) };
            return _Deposit;
        }

        /// <summary>
        /// The Purchase of a statement row, as checks and card transactions are posted: the bank or
        /// card account, the payee (vendor, customer or employee), location, number, date, memo and
        /// total (a card credit flagged Credit), and one line of the total.
        /// </summary>
        private Purchase PurchaseBuildRequest(DataRow row, PaymentTypeEnum paymentType, bool credit)
        {
            // As for deposits, the absolute total is used. The file's sign does not decide between
            // charge and credit; the credit argument does.
            decimal amount = Math.Abs(decimal.Parse(row["TotalAmount"].ToString()));
            // Credit is marked as specified only when it is true, so a check or charge is sent
            // without the flag.
            Purchase _Purchase = new Purchase { PaymentType = paymentType, PaymentTypeSpecified = true, TotalAmt = amount, TotalAmtSpecified = true, Credit = credit, CreditSpecified = credit };
            if (Accounts != null) _Purchase.AccountRef = SalesReference(row, "BankAccountRef.FullName", GetAccountReference);
            // Not gated by a list property, because GetPayeeReference loads the vendor, customer
            // and employee lists itself.
            _Purchase.EntityRef = SalesReference(row, "PayeeEntityRef.FullName", GetPayeeReference);
            if (RowText(row, "Location") != null && Locations != null) _Purchase.DepartmentRef = SalesReference(row, "Location", GetLocationReference);
            // Stored in the shortened form from PurchaseDocNumber, the same form that
            // AccountPurchases searches for.
            _Purchase.DocNumber = PurchaseDocNumber(RowText(row, "RefNumber"), paymentType == PaymentTypeEnum.Check);
            SetTxnDate(_Purchase, row);
            // A check carries the memo as its Memo, a card transaction as its PrivateNote.
            if (paymentType == PaymentTypeEnum.Check) _Purchase.Memo = RowText(row, "Memo");
            else _Purchase.PrivateNote = RowText(row, "Memo");
            _Purchase.Line = new[] { StatementLine(row, amount, false) };
            return _Purchase;
        }

        /// <summary>
        /// The one line of a statement row's total: for a deposit, on the row's account from the
        /// payee; otherwise item based when the row names an item (quantity 1 at the total as its
        /// price), else on the row's account, with the customer and billable flag. Both carry the
        /// memo and class. Names not found set the row to Error.
        /// </summary>
        private Line StatementLine(DataRow row, decimal amount, bool deposit)
        {
            // The line amount is the absolute total passed in, so the header total and the line
            // agree.
            var line = new Line { Amount = amount, AmountSpecified = true, Description = RowText(row, "Memo"), DetailTypeSpecified = true };
            // The class and customer columns are looked up only when given, and their lists are
            // loaded only then.
            ReferenceType classRef = RowText(row, "ClassRef.FullName") != null && Classes != null ? SalesReference(row, "ClassRef.FullName", GetClassReference) : null;
            ReferenceType customerRef = RowText(row, "CustomerRef.FullName") != null && Customers != null ? SalesReference(row, "CustomerRef.FullName", GetCustomerReference) : null;
            // Billable is read with Convert.ToBoolean. Text other than a boolean throws into
            // TransactionAdd's catch.
            bool billable = RowText(row, "Billable") != null && Convert.ToBoolean(row["Billable"]);
            if (deposit)
            {
                // A deposit line names the payee as its Entity and puts the row's
                // AccountRef.FullName account on the line.
                line.DetailType = LineDetailTypeEnum.DepositLineDetail;
                line.Item = new DepositLineDetail
                {
                    AccountRef = Accounts != null ? SalesReference(row, "AccountRef.FullName", GetAccountReference) : null,
                    Entity = SalesReference(row, "PayeeEntityRef.FullName", GetPayeeReference),
                    ClassRef = classRef,
                };
            }
            else if (RowText(row, "ItemRef.FullName") != null && Items != null)
            {
                line.DetailType = LineDetailTypeEnum.ItemBasedExpenseLineDetail;
                // BillableStatus is always set to Billable but is marked as specified only when
                // the row is billable; otherwise the flag is left out.
                line.Item = new ItemBasedExpenseLineDetail
                {
                    ItemRef = SalesReference(row, "ItemRef.FullName", GetItemReference), Qty = 1, QtySpecified = true,
                    Item = amount, ItemElementName = ItemChoiceType1.UnitPrice,
                    CustomerRef = customerRef, ClassRef = classRef, BillableStatus = BillableStatusEnum.Billable, BillableStatusSpecified = billable,
                };
            }
            else
            {
                // Without an item, the total posts to the row's account.
                line.DetailType = LineDetailTypeEnum.AccountBasedExpenseLineDetail;
                line.Item = new AccountBasedExpenseLineDetail
                {
                    AccountRef = Accounts != null ? SalesReference(row, "AccountRef.FullName", GetAccountReference) : null,
                    CustomerRef = customerRef, ClassRef = classRef, BillableStatus = BillableStatusEnum.Billable, BillableStatusSpecified = billable,
                };
            }
            return line;
        }

        /// <summary>
        /// Builds the transaction from the row and sends it when no name was missing (Status still
        /// empty). The row ends Imported, or Error with the names not found or the service's
        /// message.
        /// </summary>
        private void TransactionAdd<T>(DataRow row, Func<DataRow, T> build) where T : IntuitEntity
        {
            try
            {
                // Cleared so that only this build's lookups can set Error; an Error left from an
                // earlier attempt would otherwise block the send.
                row["Status"] = string.Empty;
                row["StatusMessage"] = string.Empty;
                T transaction = build(row);
                // Status is still empty only when no SalesReference lookup failed during the
                // build.
                if (string.IsNullOrEmpty(row["Status"].ToString()))
                {
                    _DataService.Add<T>(transaction);
                    // StatusMessage is already empty, because it was cleared above.
                    row["Status"] = "Imported";
                }
            }
            catch (Exception ex)
            {
                log.Error(typeof(T).Name + " Add", ex);
                row["Status"] = "Error";
                row["StatusMessage"] = ex.Message;
            }
        }

        /// <summary>The transaction date from the row's TxnDate, when given.</summary>
        private static void SetTxnDate(Transaction transaction, DataRow row)
        {
            if (RowText(row, "TxnDate") == null) return;
            // Parsed with the current culture. Text that does not parse throws to the caller's
            // catch.
            transaction.TxnDate = DateTime.Parse(RowText(row, "TxnDate"));
            transaction.TxnDateSpecified = true;
        }


        public override bool HasCreditCardCharge(string refno, string ccAccount)
        {

            bool returnValue = false;
            try
            {
                // A charge is a card purchase that is not flagged Credit. Flagged ones are card
                // credits, which HasCreditCardPayment counts instead.
                returnValue = AccountPurchases(refno, ccAccount, PaymentTypeEnum.CreditCard).Any(p => !p.Credit);
            }
            catch (Exception ex)
            {
                Program.Logger.Info("HasCreditCardCharge threw exception for " + refno, ex);
            }

            
            Program.Logger.Info("Qb Has CreditCardCharge.  Status: " + returnValue.ToString());
            return returnValue;
        }


        /// <summary>A payment to the card account is a card credit.</summary>
        public override bool HasCreditCardPayment(string refno, string ccAccount)
        {

            bool returnValue = false;
            try
            {
                // Only card purchases with Credit set count, which is the form CreditCardCreditAdd
                // writes.
                returnValue = AccountPurchases(refno, ccAccount, PaymentTypeEnum.CreditCard).Any(p => p.Credit);
            }
            catch (Exception ex)
            {
                Program.Logger.Info("HasCreditCardPayment threw exception for " + refno, ex);
            }

            Program.Logger.Info("Qb Has CreditCardPayment.  Status: " + returnValue.ToString());
            return returnValue;
        }

        /// <summary>
        /// A card charge is sent as a CreditCard Purchase with Credit false.
        /// </summary>
        public override void CreditCardChargeAdd(ref DataRow charge)
        {
            TransactionAdd(charge, CreditCardChargeBuild);
        }

        private Purchase CreditCardChargeBuild(DataRow charge)
        {
            return PurchaseBuildRequest(charge, PaymentTypeEnum.CreditCard, false);
        }
        private Purchase CreditCardCreditBuild(DataRow credit)
        {
            return PurchaseBuildRequest(credit, PaymentTypeEnum.CreditCard, true);
        }

        /// <summary>
        /// The payment row is posted as a card credit: a CreditCard Purchase with Credit set.
        /// </summary>
        public override void CreditCardCreditAdd(ref DataRow payment)
        {
            TransactionAdd(payment, CreditCardCreditBuild);
        }
        public override bool HasBillPaymentCheck(string refno)
        {
            bool returnValue = false;

            Program.Logger.Info("Qb Has Bill Payment.  Status: " + returnValue.ToString());
            return returnValue;
        }

        

        public bool AddBill(ref DataView lineItems, ref string message)
        {
            bool returnValue = false;
            
            Program.Logger.Info("Qb Add Bill.  Status: " + returnValue.ToString());
            return returnValue;
        }
        public override void EndSession()
        {
            
        }
        public override void Dispose()
        {
        }

        public override bool SetClearStatus(string iTranID, ClearStatus clearStat)
        {
            return false;
        }

        public override bool SupportsBillPayments()
        {
            return false;
        }

        public override bool SupportsPayments()
        {
            return false;
        }

        public override bool SupportsUndepositedFunds()
        {
            return false;
        }

        /// <summary>
        /// Same flow as CustomerAdd: Status is cleared, the vendor is built from the row and sent
        /// only if no field set Error. ListID and EditSequence receive the new vendor's Id and
        /// SyncToken.
        /// </summary>
        public override void VendorAdd(ref DataRow vendor)
        {
            try
            {
                vendor["Status"] = string.Empty;
                vendor["StatusMessage"] = string.Empty;

                Vendor _Vendor = VendorAddBuildRequest(vendor);
                // Status is empty only when VendorAddBuildRequest found a Name.
                if (string.IsNullOrEmpty(vendor["Status"].ToString()))
                {
                    Vendor newVendor = _DataService.Add<Vendor>(_Vendor);
                    vendor["Status"] = "Imported";
                    vendor["ListID"] = newVendor.Id;
                    vendor["EditSequence"] = newVendor.SyncToken;
                }
                log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name);
            }
            catch (Exception ex)
            {
                log.Error(MethodBase.GetCurrentMethod().Name, ex);
                vendor["Status"] = "Error";
                vendor["StatusMessage"] = ex.Message;
            }
        }

        /// <summary>
        /// Name becomes DisplayName and is required; the other name fields are sent when given.
        /// The model's Vendor holds no address, so the VendorAddress columns are not sent.
        /// </summary>
        private Vendor VendorAddBuildRequest(DataRow vendor)
        {
            Vendor _Vendor = new Vendor();
            _Vendor.DisplayName = RowText(vendor, "Name");
            if (_Vendor.DisplayName == null)
            {
                vendor["Status"] = "Error";
                vendor["StatusMessage"] = string.Format("{0}Name is a required field and is empty.{1}", vendor["StatusMessage"], System.Environment.NewLine);
            }
            SetNameFields(_Vendor, vendor);
            _Vendor.AcctNum = RowText(vendor, "AccountNumber");
            return _Vendor;
        }

        /// <summary>
        /// Sparse update of the vendor the screen matched (ListID, EditSequence): only the columns
        /// given change. Status becomes Updated; a failure leaves Status and fills StatusMessage.
        /// </summary>
        public override void VendorMod(ref DataRow vendor)
        {
            try
            {
                // Status is not cleared here, so the builder's missing-Name error is detected
                // through StatusMessage, which is cleared.
                vendor["StatusMessage"] = string.Empty;
                Vendor _Vendor = VendorAddBuildRequest(vendor);
                if (string.IsNullOrEmpty(vendor["StatusMessage"].ToString()))
                {
                    // ModRequest copies ListID and EditSequence onto the built vendor, so the
                    // update names the vendor and the version the screen matched.
                    Vendor updated = _DataService.Update<Vendor>(ModRequest(_Vendor, vendor));
                    vendor["Status"] = "Updated";
                    // Storing the new SyncToken lets a later update of the same row name the
                    // current version.
                    vendor["EditSequence"] = updated.SyncToken;
                }
                log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name);
            }
            catch (Exception ex)
            {
                vendor["StatusMessage"] = ex.Message;
                log.Error(MethodBase.GetCurrentMethod().Name, ex);
            }
        }

        private void VendorModBuildRequest(DataRow vendor)
        {
            
        }

        /// <summary>The column's text, or null when the row has no such column or it is empty.</summary>
        private static string RowText(DataRow row, string column)
        {
            return row.Table.Columns.Contains(column) && !string.IsNullOrEmpty(row[column].ToString()) ? row[column].ToString() : null;
        }

        /// <summary>The name, e-mail and phone columns that vendors and employees share.</summary>
        private static void SetNameFields(NameBase entity, DataRow row)
        {
            // Each field is null when its column is missing or empty. In a sparse update, such
            // fields keep their stored values.
            entity.CompanyName = RowText(row, "CompanyName");
            entity.Title = RowText(row, "Salutation");
            entity.GivenName = RowText(row, "FirstName");
            // A MiddleName column wins over MiddleInitial when both are given.
            entity.MiddleName = RowText(row, "MiddleName") ?? RowText(row, "MiddleInitial");
            entity.FamilyName = RowText(row, "LastName");
            if (RowText(row, "Email") != null) entity.PrimaryEmailAddr = new EmailAddress { Address = RowText(row, "Email") };
            if (RowText(row, "Phone") != null) entity.PrimaryPhone = new TelephoneNumber { FreeFormNumber = RowText(row, "Phone") };
        }

        /// <summary>
        /// Names the entity to update by the Id and SyncToken the screen matched it with (ListID,
        /// EditSequence) and makes the update sparse, so fields left out keep their values.
        /// </summary>
        private static T ModRequest<T>(T entity, DataRow row) where T : IntuitEntity
        {
            entity.Id = row["ListID"].ToString();
            entity.SyncToken = row["EditSequence"].ToString();
            entity.sparse = true;
            entity.sparseSpecified = true;
            return entity;
        }

        /// <summary>
        /// Status is cleared first. Each validation failure in CustomerAddBuildRequest sets Error,
        /// and the customer is sent only if Status is still empty at the end.
        /// </summary>
        public override void CustomerAdd(ref DataRow customer)
        {
            log.Debug("Enter Bill Add");
            try
            {
                customer["Status"] = string.Empty;
                customer["StatusMessage"] = string.Empty;

                Customer _Customer = CustomerAddBuildRequest(customer);

                // Status is empty only when CustomerAddBuildRequest found a Name.
                if (string.IsNullOrEmpty(customer["Status"].ToString()))
                {
                    Customer newCustomer = _DataService.Add<Customer>(_Customer);
                    customer["Status"] = "Imported";
                    customer["StatusMessage"] = string.Empty;
                    // The new customer's Id lets a later CustomerMod name it through ModRequest.
                    customer["ListID"] = newCustomer.Id;
                }
            }
            catch (Exception exceptionCertInfo)
            {
                log.Error("Error thrown on Bill Add", exceptionCertInfo);
                customer["Status"] = "Error";
                customer["StatusMessage"] = exceptionCertInfo.Message;
            }
            finally
            {
                log.Debug("Exit Bill Add");
            }           
        }

        /// <summary>
        /// Builds the customer from the row's columns, only those given. Without Name the row is set
        /// to Error. CustomerAdd and CustomerMod send what it builds.
        /// </summary>
        private Customer CustomerAddBuildRequest(DataRow customer)
        {
            Customer _Customer = new Customer();

            // A missing or empty Name sets Error, but the build goes on, so the other fields are
            // still filled even though nothing is sent.
            if (customer.Table.Columns.Contains("Name") && !string.IsNullOrEmpty(customer["Name"].ToString()))
                _Customer.DisplayName = customer["Name"].ToString();
            else
            {
                customer["Status"] = "Error";
                customer["StatusMessage"] = string.Format("{0}Name is a required field and is empty.{1}", customer["StatusMessage"], System.Environment.NewLine);
            }
            if (customer.Table.Columns.Contains("CompanyName") && !string.IsNullOrEmpty(customer["CompanyName"].ToString()))
                _Customer.CompanyName = customer["CompanyName"].ToString();
            if (customer.Table.Columns.Contains("Salutation") && !string.IsNullOrEmpty(customer["Salutation"].ToString()))
                _Customer.Title = customer["Salutation"].ToString();
            if (customer.Table.Columns.Contains("FirstName") && !string.IsNullOrEmpty(customer["FirstName"].ToString()))
                _Customer.GivenName = customer["FirstName"].ToString();
            if (customer.Table.Columns.Contains("MiddleName") && !string.IsNullOrEmpty(customer["MiddleName"].ToString()))
                _Customer.MiddleName = customer["MiddleName"].ToString();
            if (customer.Table.Columns.Contains("LastName") && !string.IsNullOrEmpty(customer["LastName"].ToString()))
                _Customer.FamilyName = customer["LastName"].ToString();
            // The billing address is attached only when at least one part is given, so a row
            // without address columns sends no BillAddr. With only BillAddress.City set, the
            // address carries just City.
            PhysicalAddress _QUickBooksAddress = new PhysicalAddress();
            bool addressRequired = false;
            if (customer.Table.Columns.Contains("BillAddress.Addr1") && !string.IsNullOrEmpty(customer["BillAddress.Addr1"].ToString()))
            {
                _QUickBooksAddress.Line1 = customer["BillAddress.Addr1"].ToString();
                addressRequired = true;
            }
            if (customer.Table.Columns.Contains("BillAddress.Addr2") && !string.IsNullOrEmpty(customer["BillAddress.Addr2"].ToString()))
            {
                _QUickBooksAddress.Line2 = customer["BillAddress.Addr2"].ToString();
                addressRequired = true;
            }
            if (customer.Table.Columns.Contains("BillAddress.Addr3") && !string.IsNullOrEmpty(customer["BillAddress.Addr3"].ToString()))
            {
                _QUickBooksAddress.Line3 = customer["BillAddress.Addr3"].ToString();
                addressRequired = true;
            }
            if (customer.Table.Columns.Contains("BillAddress.Addr4") && !string.IsNullOrEmpty(customer["BillAddress.Addr4"].ToString()))
            {
                _QUickBooksAddress.Line4 = customer["BillAddress.Addr4"].ToString();
                addressRequired = true;
            }
            if (customer.Table.Columns.Contains("BillAddress.City") && !string.IsNullOrEmpty(customer["BillAddress.City"].ToString()))
            {
                _QUickBooksAddress.City = customer["BillAddress.City"].ToString();
                addressRequired = true;
            }
            if (customer.Table.Columns.Contains("BillAddress.State") && !string.IsNullOrEmpty(customer["BillAddress.State"].ToString()))
            {
                // State is sent as CountrySubDivisionCode, the address field the SDK uses for it.
                _QUickBooksAddress.CountrySubDivisionCode = customer["BillAddress.State"].ToString();
                addressRequired = true;
            }
            if (customer.Table.Columns.Contains("BillAddress.PostalCode") && !string.IsNullOrEmpty(customer["BillAddress.PostalCode"].ToString()))
            {
                _QUickBooksAddress.PostalCode = customer["BillAddress.PostalCode"].ToString();
                addressRequired = true;
            }
            if (customer.Table.Columns.Contains("BillAddress.Country") && !string.IsNullOrEmpty(customer["BillAddress.Country"].ToString()))
            {
                _QUickBooksAddress.Country = customer["BillAddress.Country"].ToString();
                addressRequired = true;
            }
            if (customer.Table.Columns.Contains("BillAddress.Note") && !string.IsNullOrEmpty(customer["BillAddress.Note"].ToString()))
            {
                _QUickBooksAddress.Note = customer["BillAddress.Note"].ToString();
                addressRequired = true;
            }
            if (addressRequired)
            {
                _Customer.BillAddr = _QUickBooksAddress;
            }

            // The shipping address follows the same rule, using the ShipAddress columns.
            PhysicalAddress _QUickBooksShippingAddress = new PhysicalAddress();
            bool shippingAddressRequired = false;
            if (customer.Table.Columns.Contains("ShipAddress.Addr1") && !string.IsNullOrEmpty(customer["ShipAddress.Addr1"].ToString()))
            {
                _QUickBooksShippingAddress.Line1 = customer["ShipAddress.Addr1"].ToString();
                shippingAddressRequired = true;
            }
            if (customer.Table.Columns.Contains("ShipAddress.Addr2") && !string.IsNullOrEmpty(customer["ShipAddress.Addr2"].ToString()))
            {
                _QUickBooksShippingAddress.Line2 = customer["ShipAddress.Addr2"].ToString();
                shippingAddressRequired = true;
            }
            if (customer.Table.Columns.Contains("ShipAddress.Addr3") && !string.IsNullOrEmpty(customer["ShipAddress.Addr3"].ToString()))
            {
                _QUickBooksShippingAddress.Line3 = customer["ShipAddress.Addr3"].ToString();
                shippingAddressRequired = true;
            }
            if (customer.Table.Columns.Contains("ShipAddress.Addr4") && !string.IsNullOrEmpty(customer["ShipAddress.Addr4"].ToString()))
            {
                _QUickBooksShippingAddress.Line4 = customer["ShipAddress.Addr4"].ToString();
                shippingAddressRequired = true;
            }
            if (customer.Table.Columns.Contains("ShipAddress.City") && !string.IsNullOrEmpty(customer["ShipAddress.City"].ToString()))
            {
                _QUickBooksShippingAddress.City = customer["ShipAddress.City"].ToString();
                shippingAddressRequired = true;
            }
            if (customer.Table.Columns.Contains("ShipAddress.State") && !string.IsNullOrEmpty(customer["ShipAddress.State"].ToString()))
            {
                _QUickBooksShippingAddress.CountrySubDivisionCode = customer["ShipAddress.State"].ToString();
                shippingAddressRequired = true;
            }
            if (customer.Table.Columns.Contains("ShipAddress.PostalCode") && !string.IsNullOrEmpty(customer["ShipAddress.PostalCode"].ToString()))
            {
                _QUickBooksShippingAddress.PostalCode = customer["ShipAddress.PostalCode"].ToString();
                shippingAddressRequired = true;
            }
            if (customer.Table.Columns.Contains("ShipAddress.Country") && !string.IsNullOrEmpty(customer["ShipAddress.Country"].ToString()))
            {
                _QUickBooksShippingAddress.Country = customer["ShipAddress.Country"].ToString();
                shippingAddressRequired = true;
            }
            if (customer.Table.Columns.Contains("ShipAddress.Note") && !string.IsNullOrEmpty(customer["ShipAddress.Note"].ToString()))
            {
                _QUickBooksShippingAddress.Note = customer["ShipAddress.Note"].ToString();
                shippingAddressRequired = true;
            }
            if (shippingAddressRequired)
            {
                _Customer.ShipAddr = _QUickBooksShippingAddress;
            }

            if (customer.Table.Columns.Contains("Email") && !string.IsNullOrEmpty(customer["Email"].ToString()))
            {
                _Customer.PrimaryEmailAddr = new EmailAddress();
                _Customer.PrimaryEmailAddr.Address = customer["Email"].ToString();
            }

            if (customer.Table.Columns.Contains("Phone") && !string.IsNullOrEmpty(customer["Phone"].ToString()))
            {
                TelephoneNumber phone = new TelephoneNumber();
                phone.FreeFormNumber = customer["Phone"].ToString();
                _Customer.PrimaryPhone = phone;
            }
            return _Customer;
        }
        /// <summary>
        /// Sparse update of the customer the screen matched, built as CustomerAdd builds it. Status
        /// becomes Updated; a failure leaves Status and fills StatusMessage.
        /// </summary>
        public override void CustomerMod(ref DataRow customer)
        {
            try
            {
                // As in VendorMod, Status is kept and the builder's error is read from
                // StatusMessage.
                customer["StatusMessage"] = string.Empty;
                Customer _Customer = CustomerAddBuildRequest(customer);
                if (string.IsNullOrEmpty(customer["StatusMessage"].ToString()))
                {
                    Customer updated = _DataService.Update<Customer>(ModRequest(_Customer, customer));
                    customer["Status"] = "Updated";
                    // The new SyncToken is stored for any later update of this row.
                    customer["EditSequence"] = updated.SyncToken;
                }
                log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name);
            }
            catch (Exception ex)
            {
                customer["StatusMessage"] = ex.Message;
                log.Error(MethodBase.GetCurrentMethod().Name, ex);
            }
        }

        private void CustomerModBuildRequest(DataRow customer)
        {

            
        }

        public override void OtherNameAdd(ref DataRow otherName)
        {
            
            try
            {
                log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name);
            }
            catch (Exception ex)
            {
                log.Error(MethodBase.GetCurrentMethod().Name, ex);
                throw ex;
            }
        }

        private void OtherNameAddBuildRequest(DataRow otherName)
        {
            
        }
        public override void OtherNameMod(ref DataRow otherName)
        {
            
            try
            {
                log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name);
            }
            catch (Exception ex)
            {
                otherName["StatusMessage"] = ex.Message;
                log.Error(MethodBase.GetCurrentMethod().Name, ex);
            }
        }

        private void OtherNameModBuildRequest(DataRow otherName)
        {
        
        }

        /// <summary>
        /// Same flow as VendorAdd. The service names the employee from its first, middle and last
        /// names, as the employee list and the screen's matching read it.
        /// </summary>
        public override void EmployeeAdd(ref DataRow employee)
        {
            try
            {
                employee["Status"] = string.Empty;
                employee["StatusMessage"] = string.Empty;

                // The builder never sets Error, so the employee is sent without a status check. An
                // add the service rejects lands in the catch.
                Employee _Employee = EmployeeAddBuildRequest(employee);
                Employee newEmployee = _DataService.Add<Employee>(_Employee);
                employee["Status"] = "Imported";
                employee["ListID"] = newEmployee.Id;
                employee["EditSequence"] = newEmployee.SyncToken;
                log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name);
            }
            catch (Exception ex)
            {
                log.Error(MethodBase.GetCurrentMethod().Name, ex);
                employee["Status"] = "Error";
                employee["StatusMessage"] = ex.Message;
            }
        }

        /// <summary>
        /// Only the shared name, e-mail and phone fields are set; no other employee column is sent.
        /// </summary>
        private Employee EmployeeAddBuildRequest(DataRow employee)
        {
            Employee _Employee = new Employee();
            SetNameFields(_Employee, employee);
            return _Employee;
        }

        /// <summary>Sparse update of the employee the screen matched, as VendorMod.</summary>
        public override void EmployeeMod(ref DataRow employee)
        {

            try
            {
                employee["StatusMessage"] = string.Empty;
                // Built and sent in one step. The builder cannot mark the row, so only an
                // exception stops the update.
                Employee updated = _DataService.Update<Employee>(ModRequest(EmployeeAddBuildRequest(employee), employee));
                employee["Status"] = "Updated";
                employee["EditSequence"] = updated.SyncToken;
                log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name);
            }
            catch (Exception ex)
            {
                employee["StatusMessage"] = ex.Message;
                log.Error(MethodBase.GetCurrentMethod().Name, ex);
            }
        }

        private void EmployeeModBuildRequest(DataRow employee)
        {
            
        }
        private void AccountAddBuildRequest(DataRow account)
        {
   
        }

        public override void AccountMod(ref DataRow account)
        {
            
            try
            {
                log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name);
            }
            catch (Exception ex)
            {
                account["StatusMessage"] = ex.Message;
                log.Error(MethodBase.GetCurrentMethod().Name, ex);
            }
        }

        private void AccountModBuildRequest(DataRow account)
        {
            
        }
        public override void ItemAdd(ref DataRow item, AccountingDataTypes itemType)
        {
            
        }
        private void ItemServiceAddBuildRequest(DataRow item)
        {
            
        }
        private void ItemNonInventoryAddBuildRequest(DataRow item)
        {
          
        }

        private void ItemNonInventoryModBuildRequest(DataRow item)
        {
            
        }
        private void ItemInventoryAddBuildRequest(DataRow item)
        {
           
        }

        public override void ItemMod(ref DataRow item, AccountingDataTypes itemType)
        {
            
            try
            {
                log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name);
            }
            catch (Exception ex)
            {
                item["Status"] = "Update Error"; ;
                item["StatusMessage"] = ex.Message;
                log.Error(MethodBase.GetCurrentMethod().Name, ex);
            }
        }

        private void ItemServiceModBuildRequest(DataRow item)
        {
            
        }

        private void ItemInventoryModBuildRequest(DataRow item)
        {
            
        }

        public override bool HasInventoryAdjustment(string refno)
        {
            bool returnValue = false;
            

            Program.Logger.Info("Qb Has PO.  Status: " + returnValue.ToString());
            return returnValue;
        }

        public override void InventoryAdjustmentAdd(ref DataRow inventoryAdjustment, ref DataView lineItems)
        {
            try
            {
                log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name);
            }
            catch (Exception ex)
            {
                log.Error(string.Format("Error performing Inventory Adjustment TxnID:{0}", inventoryAdjustment["TxnID"].ToString()), ex);
                inventoryAdjustment["StatusMessage"] = ex.Message;
            }
        }

        private void InventoryAdjustmentAddBuildRequest(DataRow inventoryAdjustment, DataView lineitems)
        {
            
        }
        private void AddInventoryAdjustmentLineRequest(DataRow inventoryItem)
        {
            
        }
        /// <summary>
        /// Builds a bill from the header row and its expense and item line views. Every name not
        /// found goes into StatusMessage with Status Error, and the bill is sent only when Status
        /// stays empty.
        /// </summary>
        public override void BillAdd(ref DataRow bill, ref DataView itemLines, ref DataView expenseLines)
        {
            log.Debug("Enter Bill Add");
            try
            {
                Bill _Bill = new Bill();
                List<Line> _Lines = new List<Line>();

                bill["Status"] = string.Empty;
                bill["StatusMessage"] = string.Empty;

                // GetAccountReference filters _dvAccounts directly, so the account list must
                // already be loaded.
                if (bill.Table.Columns.Contains("APAccountRef.FullName") && !string.IsNullOrEmpty(bill["APAccountRef.FullName"].ToString()))
                {
                    _Bill.APAccountRef = GetAccountReference(bill["APAccountRef.FullName"].ToString());
                    if (_Bill.APAccountRef == null)
                    {
                        bill["Status"] = "Error";
                        bill["StatusMessage"] = string.Format("{0}{1} not found in QBO.{2}", bill["StatusMessage"], bill["APAccountRef.FullName"], System.Environment.NewLine);
                    }
                }
                // GetVendorReference filters _dvVendors directly, so the vendor list must already
                // be loaded.
                if (bill.Table.Columns.Contains("VendorRef.FullName") && !string.IsNullOrEmpty(bill["VendorRef.FullName"].ToString()))
                {
                    _Bill.VendorRef = GetVendorReference(bill["VendorRef.FullName"].ToString());
                    if (_Bill.VendorRef == null)
                    {
                        bill["Status"] = "Error";
                        bill["StatusMessage"] = string.Format("{0}{1} not found in QBO.{2}", bill["StatusMessage"], bill["VendorRef.FullName"], System.Environment.NewLine);
                    }
                }
                // Reading Locations loads the location list before the lookup.
                if (bill.Table.Columns.Contains("Location") && !string.IsNullOrEmpty(bill["Location"].ToString()) && Locations != null)
                {
                    _Bill.DepartmentRef = GetLocationReference(bill["Location"].ToString());
                    if (_Bill.DepartmentRef == null)
                    {
                        bill["Status"] = "Error";
                        bill["StatusMessage"] = string.Format("{0}{1} not found in QBO.{2}", bill["StatusMessage"], bill["Location"], System.Environment.NewLine);
                    }
                }
                if (bill.Table.Columns.Contains("TxnDate") && !string.IsNullOrEmpty(bill["TxnDate"].ToString()))
                {
                    // Parsed with the current culture; bad text throws into the catch and marks
                    // the bill Error.
                    _Bill.TxnDate = DateTime.Parse(bill["TxnDate"].ToString());
                    _Bill.TxnDateSpecified = true;
                }
                if (bill.Table.Columns.Contains("RefNumber") && !string.IsNullOrEmpty(bill["RefNumber"].ToString()))
                {
                    _Bill.DocNumber = bill["RefNumber"].ToString();
                }

                string message = string.Empty;
                // GetExpenseLine clears message for each line, so each error appended to
                // StatusMessage names only that line's problems.
                foreach (DataRowView row in expenseLines)
                {
                    // A file row gives an expense line and an item line; the part it leaves empty
                    // is not sent.
                    if (RowText(row.Row, "AccountRef.FullName") == null && RowText(row.Row, "Amount") == null) continue;
                    _Lines.Add(GetExpenseLine(row.Row, ref message));
                    if (message.Length > 0)
                    {
                        bill["Status"] = "Error";
                        bill["StatusMessage"] = string.Format("{0}Expense line has errors: {1}", bill["StatusMessage"], message);
                    }
                }
                // Item lines follow the expense lines, with sign 1 so their amounts are sent as
                // given.
                AddItemLines(bill, itemLines, 1, _Lines);
                _Bill.Line = _Lines.ToArray<Line>();

                // One failed lookup in the header or in any line keeps the whole bill from being
                // sent.
                if (string.IsNullOrEmpty(bill["Status"].ToString()))
                {
                    Bill newBill = _DataService.Add<Bill>(_Bill);
                    bill["Status"] = "Imported";
                    bill["StatusMessage"] = string.Empty;
                }
            }
            catch (Exception exceptionCertInfo)
            {
                log.Error("Error thrown on Bill Add", exceptionCertInfo);
                bill["Status"] = "Error";
                bill["StatusMessage"] = exceptionCertInfo.Message;
            }
            finally
            {
                log.Debug("Exit Bill Add");
            }
        }

        /// <summary>
        /// Same steps as BillAdd, for a vendor credit, with the sign handling described below.
        /// </summary>
        public override void VendorCreditAdd(ref DataRow credit, ref DataView lineitems, ref DataView expenselines)
        {
            log.Debug("Enter Vendor Credit Add");
            try
            {
                VendorCredit _VendorCredit = new VendorCredit();
                List<Line> _Lines = new List<Line>();

                credit["Status"] = string.Empty;
                credit["StatusMessage"] = string.Empty;

                if (credit.Table.Columns.Contains("APAccountRef.FullName") && !string.IsNullOrEmpty(credit["APAccountRef.FullName"].ToString()))
                {
                    _VendorCredit.APAccountRef = GetAccountReference(credit["APAccountRef.FullName"].ToString());
                    if (_VendorCredit.APAccountRef == null)
                    {
                        credit["Status"] = "Error";
                        credit["StatusMessage"] = string.Format("{0}{1} not found in QBO.{2}", credit["StatusMessage"], credit["APAccountRef.FullName"], System.Environment.NewLine);
                    }
                }
                if (credit.Table.Columns.Contains("VendorRef.FullName") && !string.IsNullOrEmpty(credit["VendorRef.FullName"].ToString()))
                {
                    _VendorCredit.VendorRef = GetVendorReference(credit["VendorRef.FullName"].ToString());
                    if (_VendorCredit.VendorRef == null)
                    {
                        credit["Status"] = "Error";
                        credit["StatusMessage"] = string.Format("{0}{1} not found in QBO.{2}", credit["StatusMessage"], credit["VendorRef.FullName"], System.Environment.NewLine);
                    }
                }
                if (credit.Table.Columns.Contains("Location") && !string.IsNullOrEmpty(credit["Location"].ToString()) && Locations != null)
                {
                    _VendorCredit.DepartmentRef = GetLocationReference(credit["Location"].ToString());
                    if (_VendorCredit.DepartmentRef == null)
                    {
                        credit["Status"] = "Error";
                        credit["StatusMessage"] = string.Format("{0}{1} not found in QBO.{2}", credit["StatusMessage"], credit["Location"], System.Environment.NewLine);
                    }
                }
                if (credit.Table.Columns.Contains("TxnDate") && !string.IsNullOrEmpty(credit["TxnDate"].ToString()))
                {
                    _VendorCredit.TxnDate = DateTime.Parse(credit["TxnDate"].ToString());
                    _VendorCredit.TxnDateSpecified = true;
                }
                // The number HasBill finds the credit by on the next import.
                _VendorCredit.DocNumber = RowText(credit, "RefNumber");

                string message = string.Empty;
                foreach (DataRowView row in expenselines)
                {
                    if (RowText(row.Row, "AccountRef.FullName") == null && RowText(row.Row, "Amount") == null) continue;
                    // Amount is negated in the line row itself before the line is built: 50.00
                    // becomes -50.00, and GetExpenseLine sends -50.00. The view's row keeps the
                    // negated value after the call.
                    if (RowText(row.Row, "Amount") != null) row["Amount"] = -decimal.Parse(row["Amount"].ToString());
                    _Lines.Add(GetExpenseLine(row.Row, ref message));
                    if (message.Length > 0)
                    {
                        credit["Status"] = "Error";
                        credit["StatusMessage"] = string.Format("{0}Expense line has errors: {1}", credit["StatusMessage"], message);
                    }
                }
                // Sign -1 makes GetItemExpenseLine send negative quantities, costs and amounts as
                // positive ones, so an Amount of -20.00 is sent as 20.00.
                AddItemLines(credit, lineitems, -1, _Lines);
                _VendorCredit.Line = _Lines.ToArray<Line>();

                if (string.IsNullOrEmpty(credit["Status"].ToString()))
                {
                    VendorCredit newBill = _DataService.Add<VendorCredit>(_VendorCredit);
                    credit["Status"] = "Imported";
                    credit["StatusMessage"] = string.Empty;
                }
            }
            catch (Exception exceptionCertInfo)
            {
                log.Error("Error thrown on Vendor Credit Add", exceptionCertInfo);
                credit["Status"] = "Error";
                credit["StatusMessage"] = exceptionCertInfo.Message;
            }
            finally
            {
                log.Debug("Exit Vendor Credit Add");
            }
        }

        public override bool HasPurchaseOrder(string refno)
        {
            bool returnValue = false;
            try
            {
                // Any purchase order with the number counts, whatever its vendor.
                returnValue = QueryByDocNumber<PurchaseOrder>(refno).Count > 0;
            }
            catch (Exception ex)
            {
                Program.Logger.Info("HasPurchaseOrder threw exception for " + refno, ex);
            }

            Program.Logger.Info("Qb Has PO.  Status: " + returnValue.ToString());
            return returnValue;
        }

        public override void PurchaseOrderAdd(ref DataRow purchaseOrder, ref DataView lineitems)
        {
            // C# lambdas cannot capture a ref parameter, so the view is copied into a local that
            // the builder lambda can use.
            DataView lines = lineitems;
            TransactionAdd(purchaseOrder, order => PurchaseOrderAddBuildRequest(order, lines));
        }

        /// <summary>
        /// The purchase order of the header row: vendor, number, dates, memo and class, and an item
        /// line for each of its line rows. Names not found set the row to Error.
        /// </summary>
        private PurchaseOrder PurchaseOrderAddBuildRequest(DataRow purchaseOrder, DataView lineitems)
        {
            PurchaseOrder _PurchaseOrder = new PurchaseOrder();
            List<Line> _Lines = new List<Line>();
            // Reading Vendors loads the vendor list before the lookup. A row without
            // VendorRef.FullName leaves VendorRef null and sets no error.
            if (Vendors != null) _PurchaseOrder.VendorRef = SalesReference(purchaseOrder, "VendorRef.FullName", GetVendorReference);
            if (RowText(purchaseOrder, "ClassRef.FullName") != null && Classes != null)
                _PurchaseOrder.ClassRef = SalesReference(purchaseOrder, "ClassRef.FullName", GetClassReference);
            _PurchaseOrder.DocNumber = RowText(purchaseOrder, "RefNumber");
            _PurchaseOrder.Memo = RowText(purchaseOrder, "Memo");
            SetTxnDate(_PurchaseOrder, purchaseOrder);
            if (RowText(purchaseOrder, "DueDate") != null)
            {
                _PurchaseOrder.DueDate = DateTime.Parse(RowText(purchaseOrder, "DueDate"));
                _PurchaseOrder.DueDateSpecified = true;
            }
            if (RowText(purchaseOrder, "ExpectedDate") != null)
            {
                _PurchaseOrder.ExpectedDate = DateTime.Parse(RowText(purchaseOrder, "ExpectedDate"));
                _PurchaseOrder.ExpectedDateSpecified = true;
            }
            // Sign 1, so line quantities and amounts are sent as given.
            AddItemLines(purchaseOrder, lineitems, 1, _Lines);
            _PurchaseOrder.Line = _Lines.ToArray();
            return _PurchaseOrder;
        }

        /// <summary>
        /// Adds an item line for each line row that names an item (bills, vendor credits, purchase
        /// orders); each line's names not found set the row to Error and go into its StatusMessage.
        /// </summary>
        private void AddItemLines(DataRow row, DataView lineitems, decimal sign, List<Line> lines)
        {
            string message = string.Empty;
            foreach (DataRowView line in lineitems)
            {
                // Rows without an item are skipped; for a bill or credit, those rows are its
                // expense lines.
                if (RowText(line.Row, "ItemRef.FullName") == null) continue;
                // GetItemExpenseLine clears message on entry, so each appended error holds only
                // the current line's names.
                lines.Add(GetItemExpenseLine(line.Row, sign, ref message));
                if (message.Length > 0)
                {
                    row["Status"] = "Error";
                    row["StatusMessage"] = string.Format("{0}Item line has errors: {1}", row["StatusMessage"], message);
                }
            }
        }

        /// <summary>
        /// One item-based expense line: item, description, quantity, unit price (the Cost column),
        /// amount (Amount, else quantity times cost), customer and class. A vendor credit (sign -1)
        /// sends its negative amounts as positive ones. errorMessage is cleared on entry and holds
        /// this line's names not found.
        /// </summary>
        private Line GetItemExpenseLine(DataRow lineItem, decimal sign, ref string errorMessage)
        {
            errorMessage = string.Empty;
            var detail = new ItemBasedExpenseLineDetail();
            // Reading Items loads the item list before the lookup.
            if (Items != null) detail.ItemRef = LineReference(lineItem, "ItemRef.FullName", GetItemReference, ref errorMessage);
            decimal? quantity = RowDecimal(lineItem, "Quantity"), cost = RowDecimal(lineItem, "Cost");
            // Amount wins when given; otherwise the amount is quantity times cost, which is null
            // when either is missing. Quantity 3 and Cost 12.50 give 37.50.
            decimal? amount = RowDecimal(lineItem, "Amount") ?? quantity * cost;
            if (quantity != null)
            {
                // With sign -1, a quantity of -3 is sent as 3; with sign 1, the quantity is sent
                // as given.
                detail.Qty = sign < 0 ? Math.Abs(quantity.Value) : quantity.Value;
                detail.QtySpecified = true;
            }
            if (cost != null)
            {
                // The cost goes into the detail's choice item, marked as UnitPrice.
                detail.Item = sign < 0 ? Math.Abs(cost.Value) : cost.Value;
                detail.ItemElementName = ItemChoiceType1.UnitPrice;
            }
            if (RowText(lineItem, "CustomerRef.FullName") != null && Customers != null)
                detail.CustomerRef = LineReference(lineItem, "CustomerRef.FullName", GetCustomerReference, ref errorMessage);
            if (RowText(lineItem, "ClassRef.FullName") != null && Classes != null)
                detail.ClassRef = LineReference(lineItem, "ClassRef.FullName", GetClassReference, ref errorMessage);
            // The amount is sign times amount, rounded to cents, and is marked as specified only
            // when an amount was found. With sign -1, -37.50 becomes 37.50.
            return new Line
            {
                Amount = Math.Round(sign * (amount ?? 0), 2), AmountSpecified = amount != null, Description = RowText(lineItem, "Desc"),
                DetailType = LineDetailTypeEnum.ItemBasedExpenseLineDetail, DetailTypeSpecified = true, Item = detail,
            };
        }

        /// <summary>The reference of the name in the column, when given; a name not found is added to message.</summary>
        private static ReferenceType LineReference(DataRow row, string column, Func<string, ReferenceType> lookup, ref string message)
        {
            string name = RowText(row, column);
            // An empty or missing column returns null without adding anything to message, so an
            // absent optional name is not an error.
            ReferenceType reference = name == null ? null : lookup(name);
            if (name != null && reference == null)
                message = string.Format("{0}{1} not found in QBO.{2}", message, name, System.Environment.NewLine);
            return reference;
        }

        /// <summary>The column's number, or null when the row has no such column or it is empty.</summary>
        private static decimal? RowDecimal(DataRow row, string column)
        {
            // decimal.Parse uses the current culture and throws on text that is not a number.
            return RowText(row, column) == null ? (decimal?)null : decimal.Parse(RowText(row, column));
        }
        public override void BillPaymentCheckAdd(ref DataRow billpayment)
        {
            
            try
            {
                log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name);
            }
            catch (Exception ex)
            {
                log.Error(MethodBase.GetCurrentMethod().Name, ex);
                billpayment["Status"] = "Error";
                billpayment["StatusMessage"] = ex.Message;
            }
        }
        
       

        

        /// <summary>
        /// Builds one account-based expense line. errorMessage is cleared on entry and holds only
        /// this line's lookup failures and, when a value does not parse, the exception's message.
        /// </summary>
        private Line GetExpenseLine(DataRow lineItem, ref string errorMessage)
        {
            Line _ExpenseLine = new Line();
            errorMessage = string.Empty;
            try
            {
                log.Debug("Enter createExpenseLine");
                // The detail is attached before any lookup, so even a line that fails part way is
                // returned with its type and whatever fields were set.
                _ExpenseLine.DetailType = LineDetailTypeEnum.AccountBasedExpenseLineDetail;
                var _AccountBasedLineDetail = new AccountBasedExpenseLineDetail();
                _ExpenseLine.DetailTypeSpecified = true;
                _ExpenseLine.Item = _AccountBasedLineDetail;

                if (lineItem.Table.Columns.Contains("AccountRef.FullName") && !string.IsNullOrEmpty(lineItem["AccountRef.FullName"].ToString()))
                {
                    // GetAccountReference filters _dvAccounts directly, so the account list must
                    // already be loaded.
                    _AccountBasedLineDetail.AccountRef = GetAccountReference(lineItem["AccountRef.FullName"].ToString());
                    if (_AccountBasedLineDetail.AccountRef == null) errorMessage = string.Format("{0}{1} not found in QBO.{2}", errorMessage, lineItem["AccountRef.FullName"], System.Environment.NewLine);
                }

                if (lineItem.Table.Columns.Contains("Amount") && !string.IsNullOrEmpty(lineItem["Amount"].ToString()))
                {
                    // Rounded to cents with round-half-to-even, the default for decimal: 2.345
                    // becomes 2.34 and 2.355 becomes 2.36.
                    _ExpenseLine.Amount = Math.Round(decimal.Parse(lineItem["Amount"].ToString()), 2);
                    _ExpenseLine.AmountSpecified = true;
                }
                if (lineItem.Table.Columns.Contains("Memo") && !string.IsNullOrEmpty(lineItem["Memo"].ToString()))
                {
                    _ExpenseLine.Description = lineItem["Memo"].ToString();
                }
                if (lineItem.Table.Columns.Contains("CustomerRef.FullName") && !string.IsNullOrEmpty(lineItem["CustomerRef.FullName"].ToString()))
                {
                    _AccountBasedLineDetail.CustomerRef = GetCustomerReference(lineItem["CustomerRef.FullName"].ToString());
                    if (_AccountBasedLineDetail.CustomerRef == null) errorMessage = string.Format("{0}{1} not found in QBO.{2}", errorMessage, lineItem["CustomerRef.FullName"], System.Environment.NewLine);
                }
                if (lineItem.Table.Columns.Contains("ClassRef.FullName") && !string.IsNullOrEmpty(lineItem["ClassRef.FullName"].ToString()))
                {
                    _AccountBasedLineDetail.ClassRef = GetClassReference(lineItem["ClassRef.FullName"].ToString());
                    if (_AccountBasedLineDetail.ClassRef == null) errorMessage = string.Format("{0}{1} not found in QBO.{2}", errorMessage, lineItem["ClassRef.FullName"], System.Environment.NewLine);
                }

                if (lineItem.Table.Columns.Contains("BillableStatus") && !string.IsNullOrEmpty(lineItem["BillableStatus"].ToString()))
                {
                    // BillableStatus must hold a boolean. Another type throws, and the catch adds
                    // the exception's message to errorMessage.
                    if ((bool)lineItem["BillableStatus"])
                    {
                        _AccountBasedLineDetail.BillableStatus = QuickBooksOnline.BillableStatusEnum.Billable;
                        _AccountBasedLineDetail.BillableStatusSpecified = true;
                    }
                }

            }
            catch (Exception ex)
            {
                // A parse or cast failure becomes part of errorMessage, so the caller marks its
                // document Error rather than losing the exception.
                log.Error("Error thrown in createExpenseLine");
                errorMessage = string.Format("{0}{1}{2}", errorMessage, ex.Message, System.Environment.NewLine);
            }
            finally
            {
                log.Debug("Exit createExpenseLine");
            }

            return _ExpenseLine;
        }

        /// <summary>
        /// Builds one invoice or sales receipt line from a row. The amount comes from UnitRate
        /// times Quantity, else from Amount. A line with no item or no amount is sent as
        /// description only. errorMessage is cleared on entry and holds this line's problems.
        /// </summary>
        private Line GetSalesItemLine(DataRow lineItem, ref string errorMessage)
        {
            Line _ExpenseLine = new Line();
            errorMessage = string.Empty;
            try
            {
                log.Debug("Enter GetSalesItemLine");
                _ExpenseLine.DetailType = LineDetailTypeEnum.SalesItemLineDetail;
                var _AccountBasedLineDetail = new SalesItemLineDetail();
                _ExpenseLine.DetailTypeSpecified = true;
                _ExpenseLine.Item = _AccountBasedLineDetail;

                if (lineItem.Table.Columns.Contains("ItemRef.FullName") && !string.IsNullOrEmpty(lineItem["ItemRef.FullName"].ToString()))
                {
                    _AccountBasedLineDetail.ItemRef = GetItemReference(lineItem["ItemRef.FullName"].ToString());
                    if (_AccountBasedLineDetail.ItemRef == null) errorMessage = string.Format("{0}{1} not found in QBO.{2}", errorMessage, lineItem["ItemRef.FullName"], System.Environment.NewLine);
                }
                else
                {
                    // With no item, the line is sent as a description-only line.
                    _ExpenseLine.DetailType = LineDetailTypeEnum.DescriptionOnly;
                }

                if (lineItem.Table.Columns.Contains("UnitRate") && !string.IsNullOrEmpty(lineItem["UnitRate"].ToString()))
                {
                    if (lineItem.Table.Columns.Contains("Quantity") && !string.IsNullOrEmpty(lineItem["Quantity"].ToString()))
                    {
                        // UnitRate 19.99 and Quantity 3 give 59.97.
                        decimal rate = decimal.Parse(lineItem["UnitRate"].ToString());
                        decimal qty = decimal.Parse(lineItem["Quantity"].ToString());
                        _ExpenseLine.Amount = _ExpenseLine.Amount = Math.Round(rate * qty, 2);
                        _ExpenseLine.AmountSpecified = true;
                    }
                    else
                    {
                        // A rate without a quantity is an error, and the caller marks its document
                        // Error.
                        errorMessage = errorMessage + "\nRate specificed but Quantity is not.";
                    }
                }
                else if (lineItem.Table.Columns.Contains("Amount") && !string.IsNullOrEmpty(lineItem["Amount"].ToString()))
                {
                    _ExpenseLine.Amount = Math.Round(decimal.Parse(lineItem["Amount"].ToString()), 2);
                    _ExpenseLine.AmountSpecified = true;
                }
                else
                {
                    // With neither a rate nor an amount, the amount is left unspecified and the
                    // line becomes description only further down.
                    _ExpenseLine.Amount = 0;
                    _ExpenseLine.AmountSpecified = false;
                }
                if (lineItem.Table.Columns.Contains("Quantity") && !string.IsNullOrEmpty(lineItem["Quantity"].ToString()))
                {
                    _AccountBasedLineDetail.Qty = decimal.Parse(lineItem["Quantity"].ToString());
                    _AccountBasedLineDetail.QtySpecified = true;
                }
                if (lineItem.Table.Columns.Contains("DiscountAmt") && !string.IsNullOrEmpty(lineItem["DiscountAmt"].ToString()))
                {
                    _AccountBasedLineDetail.DiscountAmt = decimal.Parse(lineItem["DiscountAmt"].ToString());
                    _AccountBasedLineDetail.DiscountAmtSpecified = true;
                }
                if (lineItem.Table.Columns.Contains("DiscountRate") && !string.IsNullOrEmpty(lineItem["DiscountRate"].ToString()))
                {
                    _AccountBasedLineDetail.DiscountRate = decimal.Parse(lineItem["DiscountRate"].ToString());
                    _AccountBasedLineDetail.DiscountRateSpecified = true;
                }
                if (lineItem.Table.Columns.Contains("ServiceDate") && !string.IsNullOrEmpty(lineItem["ServiceDate"].ToString()))
                {
                    _AccountBasedLineDetail.ServiceDate = DateTime.Parse(lineItem["ServiceDate"].ToString());
                    _AccountBasedLineDetail.ServiceDateSpecified = true;
                }

                if (lineItem.Table.Columns.Contains("Desc") && !string.IsNullOrEmpty(lineItem["Desc"].ToString()))
                {
                    _ExpenseLine.Description = lineItem["Desc"].ToString();
                }
                if (lineItem.Table.Columns.Contains("ClassRef.FullName") && !string.IsNullOrEmpty(lineItem["ClassRef.FullName"].ToString()))
                {
                    _AccountBasedLineDetail.ClassRef = GetClassReference(lineItem["ClassRef.FullName"].ToString());
                    if (_AccountBasedLineDetail.ClassRef == null) errorMessage = string.Format("{0}{1} not found in QBO.{2}", errorMessage, lineItem["ClassRef.FullName"], System.Environment.NewLine);
                }
                if (lineItem.Table.Columns.Contains("OverrideItemAccountRef.FullName") && !string.IsNullOrEmpty(lineItem["OverrideItemAccountRef.FullName"].ToString()))
                {
                    // OverrideItemAccountRef is sent as the line's ItemAccountRef.
                    _AccountBasedLineDetail.ItemAccountRef = GetAccountReference(lineItem["OverrideItemAccountRef.FullName"].ToString());
                    if (_AccountBasedLineDetail.ItemAccountRef == null) errorMessage = string.Format("{0}{1} not found in QBO.{2}", errorMessage, lineItem["OverrideItemAccountRef.FullName"], System.Environment.NewLine);
                }
                // This runs last, so it replaces the SalesItemLineDetail type set above whenever
                // no amount was found, even when an item matched.
                if (!_ExpenseLine.AmountSpecified) _ExpenseLine.DetailType = LineDetailTypeEnum.DescriptionOnly;

            }
            catch (Exception ex)
            {
                log.Error("Error thrown in GetSalesItemLine", ex);
                errorMessage = string.Format("{0}{1}{2}", errorMessage, ex.Message, System.Environment.NewLine);
            }
            finally
            {
                log.Debug("Exit GetSalesItemLine");
            }

            return _ExpenseLine;
        }

        

      

        private void AddItemLineRequest(DataRow item)
        {
            
        }

        private void AddGroupItemRequest(DataRow item)
        {
            
        }

        private void AddPOItemLineRequest(DataRow item)
        {
            
        }

        private void AddPOGroupItemRequest(DataRow item)
        {
        }
        /// <summary>
        /// Finds a received payment by its reference number. When one is found, the first match's
        /// customer name is written into customername. A failed query is logged and reported as not
        /// found.
        /// </summary>
        public override bool HasReceivePayment(string refno, ref string customername)
        {
            bool returnValue = false;
            Program.Logger.Info("Enter HasPayment for " + customername + ":" + refno);
            try
            {
                QueryService<Payment> payment = new QueryService<Payment>(_ServiceContext);
                // LIKE with no wildcard added matches the whole value, and the value is escaped
                // for quotes and backslashes.
                ReadOnlyCollection<Payment> coll = payment.ExecuteIdsQuery(string.Format("SELECT * FROM payment WHERE PaymentRefNum like '{0}'", EscapeQueryValue(refno)));

                returnValue = (coll.Count > 0);
                if (returnValue) customername = coll[0].CustomerRef.name;
            }
            catch (Exception ex)
            {
                Program.Logger.Info("HasPayment threw exception for " + customername + ":" + refno, ex);
            }

            Program.Logger.Info("Qb Has Received Payment.  Status: " + returnValue.ToString());
            return returnValue;
        }

        /// <summary>
        /// Builds a customer payment from one row. The A/R account, customer, payment method and
        /// deposit account are looked up first. Then either a single line applies the payment to
        /// one invoice, or AutoApply sends just the total; a row with neither is an error. The
        /// payment is sent only if Status stayed empty.
        /// </summary>
        public override void ReceivePaymentAdd(ref DataRow receivedPayment)
        {
            log.Debug("Enter Invoice Add");
            try
            {
                Payment _Payment = new Payment();
                List<Line> _Lines = new List<Line>();

                receivedPayment["Status"] = string.Empty;
                receivedPayment["StatusMessage"] = string.Empty;

                if (receivedPayment.Table.Columns.Contains("ARAccountRef.FullName") && !string.IsNullOrEmpty(receivedPayment["ARAccountRef.FullName"].ToString()))
                {
                    // GetAccountReference filters _dvAccounts directly, so the account list must
                    // already be loaded.
                    _Payment.ARAccountRef = GetAccountReference(receivedPayment["ARAccountRef.FullName"].ToString());
                    if (_Payment.ARAccountRef == null)
                    {
                        receivedPayment["Status"] = "Error";
                        receivedPayment["StatusMessage"] = string.Format("{0}{1} not found in QBO.{2}", receivedPayment["StatusMessage"], receivedPayment["ARAccountRef.FullName"], System.Environment.NewLine);
                    }
                }
                if (receivedPayment.Table.Columns.Contains("CustomerRef.FullName") && !string.IsNullOrEmpty(receivedPayment["CustomerRef.FullName"].ToString()))
                {
                    _Payment.CustomerRef = GetCustomerReference(receivedPayment["CustomerRef.FullName"].ToString());
                    if (_Payment.CustomerRef == null)
                    {
                        receivedPayment["Status"] = "Error";
                        receivedPayment["StatusMessage"] = string.Format("{0}{1} not found in QBO.{2}", receivedPayment["StatusMessage"], receivedPayment["CustomerRef.FullName"], System.Environment.NewLine);
                    }
                }
                if (receivedPayment.Table.Columns.Contains("PaymentMethodRef.FullName") && !string.IsNullOrEmpty(receivedPayment["PaymentMethodRef.FullName"].ToString()))
                {
                    // GetPaymentMethodReference filters _dvPaymentMethods directly, so the payment
                    // method list must already be loaded.
                    _Payment.PaymentMethodRef = GetPaymentMethodReference(receivedPayment["PaymentMethodRef.FullName"].ToString());
                    if (_Payment.PaymentMethodRef == null)
                    {
                        receivedPayment["Status"] = "Error";
                        receivedPayment["StatusMessage"] = string.Format("{0}{1} not found in QBO.{2}", receivedPayment["StatusMessage"], receivedPayment["PaymentMethodRef.FullName"], System.Environment.NewLine);
                    }
                }
                if (receivedPayment.Table.Columns.Contains("DepositToAccountRef.FullName") && !string.IsNullOrEmpty(receivedPayment["DepositToAccountRef.FullName"].ToString()))
                {
                    _Payment.DepositToAccountRef = GetAccountReference(receivedPayment["DepositToAccountRef.FullName"].ToString());
                    if (_Payment.DepositToAccountRef == null)
                    {
                        receivedPayment["Status"] = "Error";
                        receivedPayment["StatusMessage"] = string.Format("{0}{1} not found in QBO.{2}", receivedPayment["StatusMessage"], receivedPayment["DepositToAccountRef.FullName"], System.Environment.NewLine);
                    }
                }
               
                if (receivedPayment.Table.Columns.Contains("TxnDate") && !string.IsNullOrEmpty(receivedPayment["TxnDate"].ToString()))
                {
                    _Payment.TxnDate = DateTime.Parse(receivedPayment["TxnDate"].ToString());
                    _Payment.TxnDateSpecified = true;
                }
                if (receivedPayment.Table.Columns.Contains("RefNumber") && !string.IsNullOrEmpty(receivedPayment["RefNumber"].ToString()))
                {
                    _Payment.DocNumber = receivedPayment["RefNumber"].ToString();
                    // The reference goes into both DocNumber and PaymentRefNum; HasReceivePayment
                    // searches PaymentRefNum.
                    _Payment.PaymentRefNum = receivedPayment["RefNumber"].ToString();
                }
                if (receivedPayment.Table.Columns.Contains("Memo") && !string.IsNullOrEmpty(receivedPayment["Memo"].ToString()))
                {
                    _Payment.PrivateNote = receivedPayment["Memo"].ToString();
                }

                // InvoiceNumber only selects this branch. The invoice is linked through the
                // AppliedToTxnAddList.TxnID column, which must exist, or the indexer throws into
                // the catch.
                if (receivedPayment.Table.Columns.Contains("InvoiceNumber") && !string.IsNullOrEmpty(receivedPayment["InvoiceNumber"].ToString()))
                {
                    if (receivedPayment.Table.Columns.Contains("AppliedToTxnAddList.PaymentAmount") && !string.IsNullOrEmpty(receivedPayment["AppliedToTxnAddList.PaymentAmount"].ToString()))
                    {
                        // The whole payment goes to the one invoice, so nothing is left unapplied.
                        _Payment.TotalAmt = decimal.Parse(receivedPayment["AppliedToTxnAddList.PaymentAmount"].ToString());
                        _Payment.TotalAmtSpecified = true;
                        _Payment.UnappliedAmt = 0;
                        _Payment.UnappliedAmtSpecified = true;

                        
                        _Payment.ProcessPayment = false;
                        _Payment.ProcessPaymentSpecified = true;

                        Line line = new Line();
                        line.Amount = decimal.Parse(receivedPayment["AppliedToTxnAddList.PaymentAmount"].ToString());
                        line.AmountSpecified = true;
                        line.DetailType = LineDetailTypeEnum.PaymentLineDetail;
                        line.DetailTypeSpecified = true;
                        // The link carries the invoice Id from the row, of the kind the
                        // three-argument HasInvoice hands back as txnid.
                        line.LinkedTxn = new LinkedTxn[] { new LinkedTxn() { TxnId = receivedPayment["AppliedToTxnAddList.TxnID"].ToString(), TxnType = "Invoice" } };
                        _Lines.Add(line);
                    }
                    else
                    {
                        receivedPayment["Status"] = "Error";
                        receivedPayment["StatusMessage"] = string.Format("{0}Payment Amount required.", receivedPayment["StatusMessage"]);
                    }
                }
                else if (receivedPayment.Table.Columns.Contains("AutoApply") && !string.IsNullOrEmpty(receivedPayment["AutoApply"].ToString()))
                {
                    // AutoApply also reads the total from AppliedToTxnAddList.PaymentAmount. That
                    // column must exist, or the indexer throws into the catch. No lines are built
                    // on this path.
                    _Payment.TotalAmt = decimal.Parse(receivedPayment["AppliedToTxnAddList.PaymentAmount"].ToString());
                    _Payment.TotalAmtSpecified = true;
                }
                else
                {
                    receivedPayment["Status"] = "Error";
                    receivedPayment["StatusMessage"] = string.Format("{0}AutoApply or linked invoice required for payments.", receivedPayment["StatusMessage"]);
                }
                

                string message = string.Empty;
                _Payment.Line = _Lines.ToArray<Line>();

                if (string.IsNullOrEmpty(receivedPayment["Status"].ToString()))
                {
                    Payment newInvoice = _DataService.Add<Payment>(_Payment);
                    // The row's RefNumber takes the number the service stored.
                    if (receivedPayment.Table.Columns.Contains("RefNumber")) receivedPayment["RefNumber"] = newInvoice.DocNumber;
                    receivedPayment["Status"] = "Imported";
                    receivedPayment["StatusMessage"] = string.Empty;
                }
            }
            catch (Exception exceptionCertInfo)
            {
                log.Error("Error thrown on Received Payment Add", exceptionCertInfo);
                receivedPayment["Status"] = "Error";
                receivedPayment["StatusMessage"] = (exceptionCertInfo.InnerException ?? exceptionCertInfo).Message;
            }
            finally
            {
                log.Debug("Exit Invoice Add");
            }
        }

        public void ReceivePaymentAddBuildRequest(DataRow receivedPayment)
        {
            
        }

        /// <summary>
        /// Exact DocNumber match. A failed query is logged and reported as not found.
        /// </summary>
        public override bool HasInvoice(string refno)
        {
            bool returnValue = false;
            Program.Logger.Info("Enter HasInvoice for " + refno);

            try
            {
                DataTable dt = new DataTable();
                QueryService<Invoice> invoice = new QueryService<Invoice>(_ServiceContext);
                ReadOnlyCollection<Invoice> coll = invoice.ExecuteIdsQuery(string.Format("SELECT * FROM invoice WHERE DocNumber='{0}'", EscapeQueryValue(refno)));

                returnValue = (coll.Count > 0);
            }
            catch (Exception ex)
            {
                Program.Logger.Info("HasInvoice threw exception for " + refno, ex);


            }


            return returnValue;
        }

        /// <summary>
        /// Finds the first invoice whose DocNumber matches and hands back its Id and customer name;
        /// the Id is the kind ReceivePaymentAdd links through AppliedToTxnAddList.TxnID. txnid and
        /// customername stay unchanged when nothing matches.
        /// </summary>
        public override bool HasInvoice(string refno, ref string txnid, ref string customername)
        {
            bool returnValue = false;
            Program.Logger.Info("Enter HasInvoice for " + customername + ":" + refno);

            try
            {
                DataTable dt = new DataTable();
                QueryService<Invoice> invoice = new QueryService<Invoice>(_ServiceContext);
                // LIKE with no wildcard added, so the escaped number must match the whole
                // DocNumber.
                ReadOnlyCollection<Invoice> coll = invoice.ExecuteIdsQuery(string.Format("SELECT * FROM invoice WHERE DocNumber like '{0}'", EscapeQueryValue(refno)));

                returnValue = (coll.Count > 0);
                if (returnValue)
                {
                    txnid = coll[0].Id;
                    customername = coll[0].CustomerRef.name;
                }

            }
            catch (Exception ex)
            {
                Program.Logger.Info("HasInvoice threw exception for " + customername + ":"  + refno,ex);

                
            }

            return returnValue;
        }

        /// <summary>
        /// Escapes a value for a single-quoted query literal. Backslashes are doubled first, then
        /// each quote gets a backslash, so O'Brien becomes O\'Brien. Doing the quotes first would
        /// double the backslashes just added. Null becomes an empty string.
        /// </summary>
        private static string EscapeQueryValue(string value)
        {
            if (value == null) return string.Empty;
            return value.Replace("\\", "\\\\").Replace("'", "\\'");
        }

        /// <summary>
        /// Builds an invoice from the header row and every line row. Each name not found and each
        /// line error goes into StatusMessage with Status Error, and the invoice is sent only when
        /// Status stays empty; RefNumber then takes the number the service stored.
        /// </summary>
        public override void InvoiceAdd(ref DataRow invoice,ref DataView lineitems)
        {
            log.Debug("Enter Invoice Add");
            try
            {
                Invoice _Invoice = new Invoice();
                List<Line> _Lines = new List<Line>();

                invoice["Status"] = string.Empty;
                invoice["StatusMessage"] = string.Empty;

                if (invoice.Table.Columns.Contains("ARAccountRef.FullName") && !string.IsNullOrEmpty(invoice["ARAccountRef.FullName"].ToString()))
                {
                    // GetAccountReference filters _dvAccounts directly, so the account list must
                    // already be loaded.
                    _Invoice.ARAccountRef = GetAccountReference(invoice["ARAccountRef.FullName"].ToString());
                    if (_Invoice.ARAccountRef == null)
                    {
                        invoice["Status"] = "Error";
                        invoice["StatusMessage"] = string.Format("{0}{1} not found in QBO.{2}", invoice["StatusMessage"], invoice["ARAccountRef.FullName"], System.Environment.NewLine);
                    }
                }
                if (invoice.Table.Columns.Contains("CustomerRef.FullName") && !string.IsNullOrEmpty(invoice["CustomerRef.FullName"].ToString()))
                {
                    // GetCustomerReference filters _dvCustomers directly, so the customer list
                    // must already be loaded.
                    _Invoice.CustomerRef = GetCustomerReference(invoice["CustomerRef.FullName"].ToString());
                    if (_Invoice.CustomerRef == null)
                    {
                        invoice["Status"] = "Error";
                        invoice["StatusMessage"] = string.Format("{0}{1} not found in QBO.{2}", invoice["StatusMessage"], invoice["CustomerRef.FullName"], System.Environment.NewLine);
                    }
                }
                
                // The address object is created even when no part is given, so an empty billing
                // address is attached. SalesAddress, which sales receipts use, returns null
                // instead.
                _Invoice.BillAddr = new PhysicalAddress();
                if (invoice.Table.Columns.Contains("BillAddress.Addr1") && !string.IsNullOrEmpty(invoice["BillAddress.Addr1"].ToString()))
                {
                    _Invoice.BillAddr.Line1 = invoice["BillAddress.Addr1"].ToString();

                }
                if (invoice.Table.Columns.Contains("BillAddress.Addr2") && !string.IsNullOrEmpty(invoice["BillAddress.Addr2"].ToString()))
                {
                    _Invoice.BillAddr.Line2 = invoice["BillAddress.Addr2"].ToString();

                }
                if (invoice.Table.Columns.Contains("BillAddress.Addr3") && !string.IsNullOrEmpty(invoice["BillAddress.Addr3"].ToString()))
                {
                    _Invoice.BillAddr.Line3 = invoice["BillAddress.Addr3"].ToString();

                }
                if (invoice.Table.Columns.Contains("BillAddress.City") && !string.IsNullOrEmpty(invoice["BillAddress.City"].ToString()))
                {
                    _Invoice.BillAddr.City = invoice["BillAddress.City"].ToString();

                }
                if (invoice.Table.Columns.Contains("BillAddress.State") && !string.IsNullOrEmpty(invoice["BillAddress.State"].ToString()))
                {
                    _Invoice.BillAddr.CountrySubDivisionCode = invoice["BillAddress.State"].ToString();

                }
                if (invoice.Table.Columns.Contains("BillAddress.PostalCode") && !string.IsNullOrEmpty(invoice["BillAddress.PostalCode"].ToString()))
                {
                    _Invoice.BillAddr.PostalCode = invoice["BillAddress.PostalCode"].ToString();

                }
                if (invoice.Table.Columns.Contains("BillAddress.Country") && !string.IsNullOrEmpty(invoice["BillAddress.Country"].ToString()))
                {
                    _Invoice.BillAddr.Country = invoice["BillAddress.Country"].ToString();

                }
                if (invoice.Table.Columns.Contains("BillEmail") && !string.IsNullOrEmpty(invoice["BillEmail"].ToString()))
                {
                    _Invoice.BillEmail = new EmailAddress() { Address = invoice["BillEmail"].ToString() };                    
                }
                // Same for the shipping address, which is attached even when empty.
                _Invoice.ShipAddr = new PhysicalAddress();
                if (invoice.Table.Columns.Contains("ShipAddress.Addr1") && !string.IsNullOrEmpty(invoice["ShipAddress.Addr1"].ToString()))
                {
                    _Invoice.ShipAddr.Line1 = invoice["ShipAddress.Addr1"].ToString();

                }
                if (invoice.Table.Columns.Contains("ShipAddress.Addr2") && !string.IsNullOrEmpty(invoice["ShipAddress.Addr2"].ToString()))
                {
                    _Invoice.ShipAddr.Line2 = invoice["ShipAddress.Addr2"].ToString();

                }
                if (invoice.Table.Columns.Contains("ShipAddress.Addr3") && !string.IsNullOrEmpty(invoice["ShipAddress.Addr3"].ToString()))
                {
                    _Invoice.ShipAddr.Line3 = invoice["ShipAddress.Addr3"].ToString();

                }
                if (invoice.Table.Columns.Contains("ShipAddress.City") && !string.IsNullOrEmpty(invoice["ShipAddress.City"].ToString()))
                {
                    _Invoice.ShipAddr.City = invoice["ShipAddress.City"].ToString();

                }
                if (invoice.Table.Columns.Contains("ShipAddress.State") && !string.IsNullOrEmpty(invoice["ShipAddress.State"].ToString()))
                {
                    _Invoice.ShipAddr.CountrySubDivisionCode = invoice["ShipAddress.State"].ToString();

                }
                if (invoice.Table.Columns.Contains("ShipAddress.PostalCode") && !string.IsNullOrEmpty(invoice["ShipAddress.PostalCode"].ToString()))
                {
                    _Invoice.ShipAddr.PostalCode = invoice["ShipAddress.PostalCode"].ToString();

                }
                if (invoice.Table.Columns.Contains("ShipAddress.Country") && !string.IsNullOrEmpty(invoice["ShipAddress.Country"].ToString()))
                {
                    _Invoice.ShipAddr.Country = invoice["ShipAddress.Country"].ToString();

                }
                if (invoice.Table.Columns.Contains("Location") && !string.IsNullOrEmpty(invoice["Location"].ToString()))
                {
                    // The location list must already be loaded, because this reads _dvLocations
                    // without first reading the Locations property, as BillAdd does.
                    _Invoice.DepartmentRef = GetLocationReference(invoice["Location"].ToString());
                    if (_Invoice.DepartmentRef == null)
                    {
                        invoice["Status"] = "Error";
                        invoice["StatusMessage"] = string.Format("{0}{1} not found in QBO.{2}", invoice["StatusMessage"], invoice["Location"], System.Environment.NewLine);
                    }
                }
                if (invoice.Table.Columns.Contains("ClassRef.FullName") && !string.IsNullOrEmpty(invoice["ClassRef.FullName"].ToString()))
                {
                    _Invoice.ClassRef = GetClassReference(invoice["ClassRef.FullName"].ToString());
                    if (_Invoice.ClassRef == null)
                    {
                        invoice["Status"] = "Error";
                        invoice["StatusMessage"] = string.Format("{0}{1} not found in QBO.{2}", invoice["StatusMessage"], invoice["ClassRef.FullName"], System.Environment.NewLine);
                    }
                }
                if (invoice.Table.Columns.Contains("ShipDate") && !string.IsNullOrEmpty(invoice["ShipDate"].ToString()))
                {
                    _Invoice.ShipDate = DateTime.Parse(invoice["ShipDate"].ToString());
                    _Invoice.ShipDateSpecified = true;
                }
                if (invoice.Table.Columns.Contains("DueDate") && !string.IsNullOrEmpty(invoice["DueDate"].ToString()))
                {
                    _Invoice.DueDate = DateTime.Parse(invoice["DueDate"].ToString());
                    _Invoice.DueDateSpecified = true;
                }
                if (invoice.Table.Columns.Contains("TxnDate") && !string.IsNullOrEmpty(invoice["TxnDate"].ToString()))
                {
                    _Invoice.TxnDate = DateTime.Parse(invoice["TxnDate"].ToString());
                    _Invoice.TxnDateSpecified = true;
                }
                if (invoice.Table.Columns.Contains("RefNumber") && !string.IsNullOrEmpty(invoice["RefNumber"].ToString()))
                {
                    _Invoice.DocNumber = invoice["RefNumber"].ToString();
                }
                if (invoice.Table.Columns.Contains("PONumber") && !string.IsNullOrEmpty(invoice["PONumber"].ToString()))
                {
                    _Invoice.PONumber = invoice["PONumber"].ToString();
                }
                if (invoice.Table.Columns.Contains("CustomerMsgRef.FullName") && !string.IsNullOrEmpty(invoice["CustomerMsgRef.FullName"].ToString()))
                {
                    _Invoice.CustomerMemo = new MemoRef();
                    // The text of the customer message column becomes the memo's value.
                    _Invoice.CustomerMemo.Value =invoice["CustomerMsgRef.FullName"].ToString();
                }
                if (invoice.Table.Columns.Contains("TrackingNum") && !string.IsNullOrEmpty(invoice["TrackingNum"].ToString()))
                {
                    _Invoice.TrackingNum = invoice["TrackingNum"].ToString();
                }

                string message = string.Empty;
                // Every line row is sent, none skipped. GetSalesItemLine clears message for each
                // line, so each error names only that line.
                foreach (DataRowView row in lineitems)
                {
                    _Lines.Add(GetSalesItemLine(row.Row, ref message));
                    if (message.Length > 0)
                    {
                        invoice["Status"] = "Error";
                        invoice["StatusMessage"] = string.Format("{0}Invoice line has errors: {1}", invoice["StatusMessage"], message);
                    }
                }
                _Invoice.Line = _Lines.ToArray<Line>();

                if (string.IsNullOrEmpty(invoice["Status"].ToString()))
                {
                    Invoice newInvoice = _DataService.Add<Invoice>(_Invoice);
                    if (invoice.Table.Columns.Contains("RefNumber")) invoice["RefNumber"] = newInvoice.DocNumber;
                    invoice["Status"] = "Imported";
                    invoice["StatusMessage"] = string.Empty;
                }
            }
            catch (Exception exceptionCertInfo)
            {
                log.Error("Error thrown on Invoice Add", exceptionCertInfo);
                invoice["Status"] = "Error";
                invoice["StatusMessage"] = (exceptionCertInfo.InnerException ?? exceptionCertInfo).Message;
            }
            finally
            {
                log.Debug("Exit Invoice Add");
            }
        }

        private void InvoiceAddBuildRequest(DataRow invoice,DataView lineitems)
        {
            
        }

        public override bool HasSalesOrder(string refno)
        {
            bool returnValue = false;

            

            Program.Logger.Info("Qb Has Sales Order.  Status: " + returnValue.ToString());
            return returnValue;
        }

        public override void SalesOrderAdd(ref DataRow salesOrder, ref DataView lineitems)
        {
            
            try
            {
                log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name);
            }
            catch (Exception ex)
            {
                log.Error(MethodBase.GetCurrentMethod().Name, ex);
                salesOrder["StatusMessage"] = ex.Message;
            }
        }

        private void SalesOrderAddBuildRequest(DataRow salesOrder, DataView lineitems)
        {
            
        }

        /// <summary>
        /// Exact DocNumber match, as HasInvoice. A query failure is logged and reported as not
        /// found.
        /// </summary>
        public override bool HasSalesReceipt(string refno)
        {
            bool returnValue = false;
            try
            {
                QueryService<SalesReceipt> salesReceipt = new QueryService<SalesReceipt>(_ServiceContext);
                ReadOnlyCollection<SalesReceipt> coll = salesReceipt.ExecuteIdsQuery(string.Format("SELECT * FROM salesreceipt WHERE DocNumber='{0}'", EscapeQueryValue(refno)));
                returnValue = (coll.Count > 0);
            }
            catch (Exception ex)
            {
                Program.Logger.Info("HasSalesReceipt threw exception for " + refno, ex);
            }

            Program.Logger.Info("Qb Has Sales Receipt.  Status: " + returnValue.ToString());
            return returnValue;
        }

        /// <summary>
        /// Builds the sales receipt as InvoiceAdd builds an invoice, with the payment method and
        /// deposit account in place of the A/R account and due date. It is posted only if no lookup
        /// or line reported an error.
        /// </summary>
        public override void SalesReceiptAdd(ref DataRow salesReceipt, ref DataView lineitems)
        {
            try
            {
                SalesReceipt _SalesReceipt = new SalesReceipt();
                List<Line> _Lines = new List<Line>();

                salesReceipt["Status"] = string.Empty;
                salesReceipt["StatusMessage"] = string.Empty;

                // GetCustomerReference filters _dvCustomers directly, so the customer list must
                // already be loaded.
                _SalesReceipt.CustomerRef = SalesReference(salesReceipt, "CustomerRef.FullName", GetCustomerReference);
                // The payment method and deposit account lists are read on first use.
                if (RowText(salesReceipt, "PaymentMethodRef.FullName") != null && PaymentMethods != null)
                    _SalesReceipt.PaymentMethodRef = SalesReference(salesReceipt, "PaymentMethodRef.FullName", GetPaymentMethodReference);
                if (RowText(salesReceipt, "DepositToAccountRef.FullName") != null && Accounts != null)
                    _SalesReceipt.DepositToAccountRef = SalesReference(salesReceipt, "DepositToAccountRef.FullName", GetAccountReference);
                // The location and class lookups use their views directly; SalesReference skips
                // them when the column is empty.
                _SalesReceipt.DepartmentRef = SalesReference(salesReceipt, "Location", GetLocationReference);
                _SalesReceipt.ClassRef = SalesReference(salesReceipt, "ClassRef.FullName", GetClassReference);
                // SalesAddress returns null when no part is given, so no empty address is sent.
                _SalesReceipt.BillAddr = SalesAddress(salesReceipt, "BillAddress");
                _SalesReceipt.ShipAddr = SalesAddress(salesReceipt, "ShipAddress");
                if (RowText(salesReceipt, "BillEmail") != null)
                    _SalesReceipt.BillEmail = new EmailAddress() { Address = RowText(salesReceipt, "BillEmail") };
                if (RowText(salesReceipt, "TxnDate") != null)
                {
                    _SalesReceipt.TxnDate = DateTime.Parse(RowText(salesReceipt, "TxnDate"));
                    _SalesReceipt.TxnDateSpecified = true;
                }
                if (RowText(salesReceipt, "ShipDate") != null)
                {
                    _SalesReceipt.ShipDate = DateTime.Parse(RowText(salesReceipt, "ShipDate"));
                    _SalesReceipt.ShipDateSpecified = true;
                }
                // RowText gives null for a missing or empty column, which leaves the field unset.
                _SalesReceipt.DocNumber = RowText(salesReceipt, "RefNumber");
                _SalesReceipt.PONumber = RowText(salesReceipt, "PONumber");
                _SalesReceipt.TrackingNum = RowText(salesReceipt, "TrackingNum");
                if (RowText(salesReceipt, "CustomerMsgRef.FullName") != null)
                    _SalesReceipt.CustomerMemo = new MemoRef() { Value = RowText(salesReceipt, "CustomerMsgRef.FullName") };

                string message = string.Empty;
                foreach (DataRowView row in lineitems)
                {
                    _Lines.Add(GetSalesItemLine(row.Row, ref message));
                    if (message.Length > 0)
                    {
                        salesReceipt["Status"] = "Error";
                        salesReceipt["StatusMessage"] = string.Format("{0}Sales receipt line has errors: {1}", salesReceipt["StatusMessage"], message);
                    }
                }
                _SalesReceipt.Line = _Lines.ToArray<Line>();

                if (string.IsNullOrEmpty(salesReceipt["Status"].ToString()))
                {
                    SalesReceipt newSalesReceipt = _DataService.Add<SalesReceipt>(_SalesReceipt);
                    // The row's RefNumber takes the number the service stored.
                    if (salesReceipt.Table.Columns.Contains("RefNumber")) salesReceipt["RefNumber"] = newSalesReceipt.DocNumber;
                    salesReceipt["Status"] = "Imported";
                    salesReceipt["StatusMessage"] = string.Empty;
                }
            }
            catch (Exception ex)
            {
                log.Error(MethodBase.GetCurrentMethod().Name, ex);
                salesReceipt["Status"] = "Error";
                salesReceipt["StatusMessage"] = ex.Message;
            }
        }

        /// <summary>
        /// Looks up the name in the column, when given; a name not found sets the row to Error with
        /// the "not found in QBO" message the other adds use.
        /// </summary>
        private static ReferenceType SalesReference(DataRow row, string column, Func<string, ReferenceType> lookup)
        {
            string name = RowText(row, column);
            if (name == null) return null;
            ReferenceType reference = lookup(name);
            if (reference == null)
            {
                row["Status"] = "Error";
                row["StatusMessage"] = string.Format("{0}{1} not found in QBO.{2}", row["StatusMessage"], name, System.Environment.NewLine);
            }
            return reference;
        }

        /// <summary>The address whose parts the prefix.Addr1 ... prefix.Country columns hold; null when none is given.</summary>
        private static PhysicalAddress SalesAddress(DataRow row, string prefix)
        {
            var address = new PhysicalAddress
            {
                Line1 = RowText(row, prefix + ".Addr1"),
                Line2 = RowText(row, prefix + ".Addr2"),
                Line3 = RowText(row, prefix + ".Addr3"),
                City = RowText(row, prefix + ".City"),
                CountrySubDivisionCode = RowText(row, prefix + ".State"),
                PostalCode = RowText(row, prefix + ".PostalCode"),
                Country = RowText(row, prefix + ".Country"),
            };
            // Any part that is not null keeps the address, so only City set returns an address
            // with just City. Addr4 and Note are not read here.
            return new[] { address.Line1, address.Line2, address.Line3, address.City, address.CountrySubDivisionCode, address.PostalCode, address.Country }.Any(v => v != null) ? address : null;
        }

        private void SalesReceiptAddBuildRequest(DataRow salesReceipt, DataView lineitems)
        {
        
        }

        private void AddSalesOrderItemLineRequest(DataRow item)
        {
            
        }

        private void AddSalesOrderGroupItemRequest(DataRow item)
        {
            
        }

        private void AddInvoiceItemLineRequest(DataRow item)
        {
            
        }

        private void AddInvoiceGroupItemRequest(DataRow item)
        {
            
        }

        private void AddSalesReceiptItemLineRequest(DataRow item)
        {
            
        }

        private void AddSalesReceiptGroupItemRequest(DataRow item)
        {
            
        }
        /// <summary>
        /// Reads the realm id and refresh token from the first two lines of the token file. Without
        /// a TokenLocation, the file is QboOAuth2-&lt;fileId&gt;.config under the user's
        /// application data folder; with one, it is QBOToken-&lt;fileId&gt;.config in that folder.
        /// A missing file or a read error leaves both outputs empty.
        /// </summary>
        private void ReadOAuth2(string fileId, out string realmId, out string refreshToken)
        {
            realmId = string.Empty;
            refreshToken = string.Empty;
            string filepath = string.IsNullOrEmpty(TokenLocation) ? string.Format(Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) + @"\Zachary Systems Inc\QboOAuth2-{0}.config", fileId) : string.Format(TokenLocation + @"\QBOToken-{0}.config", fileId);

            try
            {
                if (File.Exists(filepath))
                {
                    TextReader file = File.OpenText(filepath);
                    realmId = file.ReadLine();
                    refreshToken = file.ReadLine();
                    file.Close();
                }

            }
            catch (Exception ex)
            {
                Logger.log.Error(string.Format("Error reading refreshtoken/realmid {0}", fileId), ex);
            }
        }
        /// <summary>
        /// Writes the realm id and refresh token as two lines, in the order ReadOAuth2 reads them,
        /// to the path chosen by the same rule. Any existing file is deleted first. A write failure
        /// is only logged, so the next run may find no token and ask the user to sign in again.
        /// </summary>
        private void WriteOAuth2(string fileId, string realmId, string refreshToken)
        {
            string filepath = string.IsNullOrEmpty(TokenLocation) ? string.Format(Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) + @"\Zachary Systems Inc\QboOAuth2-{0}.config", fileId) : string.Format(TokenLocation + @"\QBOToken-{0}.config", fileId);

            try
            {
                if (File.Exists(filepath))
                {
                    File.Delete(filepath);
                }
                TextWriter file = File.CreateText(filepath);
                file.WriteLine(realmId);
                file.WriteLine(refreshToken);
                file.Close();
            }
            catch (Exception ex)
            {
                Logger.log.Error(string.Format("Error writing refreshtoken/realmid {0}", fileId), ex);
            }

        }

        /// <summary>
        /// Interactive sign-in. The form opens the OAuth2 page with the keys and a sandbox flag,
        /// the negation of IsProduction, and on OK supplies the realm id, access token and refresh
        /// token. The tokens are saved only after a companyinfo query through QboApiCall returns
        /// text; otherwise the user sees a failure message, and the fields keep the form's values.
        /// </summary>
        private void GetOAuth2Tokens(string fileId)
        {
            try
            {
                wbGetAuthorization2 authForm = new wbGetAuthorization2();
                authForm.NavigatetoAuthorization(OAuth2Website, _clientId, _clientSecret, !IsProduction);
                if (authForm.ShowDialog() == DialogResult.OK)
                {
                    _realmId = authForm.RealmId;
                    _accessToken = authForm.O2Auth_AccessToken;
                    _refreshToken = authForm.O2Auth_RereshToken;

                    string qboCall = string.Format("query?query=select  * from companyinfo");
                    // QboApiCall returns null or empty text on failure, so a non-empty body is
                    // taken as a sign that the tokens work.
                    if (!string.IsNullOrEmpty(QboApiCall(qboCall)))
                    {
                        WriteOAuth2(fileId, _realmId, _refreshToken);
                        MessageBox.Show("eZ Import is now connected to QuickBooks Online.");

                    }
                    else
                    {
                        MessageBox.Show("Connection to QuickBooks Online failed.");

                    }
                }
                else
                {
                    MessageBox.Show("Connection to QuickBooks Online failed.");
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        /// <summary>
        /// Sends one GET to the company's v3 REST path with the bearer token and returns the
        /// response body. On a 401 it clears the access token, refreshes and retries once with
        /// retryOn401 false, so a second 401 ends with null. It returns null when the realm is
        /// empty or a WebException carries no HTTP status, and empty text for an HTTP error
        /// response, whose body is logged; other exceptions reach the caller.
        /// </summary>
        private string QboApiCall(string callString, bool retryOn401 = true)
        {
            string sOutput = null;

            try
            {
                if (_realmId != "")
                {
                    Uri webrequest = new Uri(string.Format("https://{0}/v3/company/{1}/{2}", _qboBaseUrl, _realmId, callString));
                    var oRequest = (HttpWebRequest)WebRequest.Create(webrequest);

                    oRequest.Method = "GET";
                    oRequest.Headers.Add(string.Format("Authorization: Bearer {0}", _accessToken));
                    oRequest.ContentType = "application/json;charset=UTF-8";
                    oRequest.Accept = "*/*";

                    HttpWebResponse oResponse;
                    // A 401 is taken from the exception's response so that it can trigger a
                    // refresh; any other failure is rethrown to the outer catch.
                    try
                    {
                        oResponse = (HttpWebResponse)oRequest.GetResponse();
                    }
                    catch (WebException wex)
                    {
                        oResponse = wex.Response as HttpWebResponse;
                        if (oResponse == null || oResponse.StatusCode != HttpStatusCode.Unauthorized)
                            throw;
                    }
                    if (oResponse.StatusCode == HttpStatusCode.Unauthorized)
                    {
                        log.Debug("Invalid/Expired Access Token.");
                        _accessToken = string.Empty;
                        // After this refresh the call is sent once more with the new access token.
                        _oAuth2Base.PerformRefreshToken(_clientId, _clientSecret, ref _refreshToken, ref _accessToken);

                        // The retry runs only when the refresh produced an access token, a refresh
                        // token is held and a realm is set; otherwise the method returns null.
                        if (retryOn401 && !(string.IsNullOrEmpty(_accessToken))  && !string.IsNullOrEmpty(_refreshToken) && !string.IsNullOrEmpty(_realmId))
                        {
                            sOutput = QboApiCall(callString, false);
                        }
                    }
                    else
                    {
                        using (var reader = new StreamReader(oResponse.GetResponseStream()))
                        {

                            sOutput = reader.ReadToEnd(); log.Debug("QBO call successful: " + sOutput);
                        }
                    }
                }
            }
            catch (WebException ex)
            {
                // Only HTTP status errors carry a response to log; other WebExceptions leave
                // sOutput null.
                if (ex.Status == WebExceptionStatus.ProtocolError)
                {
                    WebResponse errorResponse = ex.Response;
                    var response = errorResponse as HttpWebResponse;
                    if (response != null)
                    {
                        log.Error("HTTP Status: " + response.StatusCode.ToString());

                        string authHeader = response.GetResponseHeader("WWW-Authenticate");
                        if (authHeader != null && authHeader != "")
                        {
                            log.Error(authHeader);
                        }
                        using (StreamReader reader = new StreamReader(response.GetResponseStream()))
                        {
                            sOutput = reader.ReadToEnd();
                            if (sOutput != null && sOutput != "")
                            {
                                log.Error(sOutput);
                                sOutput = "";
                            }


                        }

                    }
                }
            }
            return sOutput;
        }


        /// <summary>
        /// Rebuilds the account cache from QBO. It pages through all accounts as GetCustomerJobs
        /// does, sorts them by type and then by full name, and adds one row for each. A failure is
        /// logged, not thrown, and the method returns whatever table _Accounts then holds.
        /// </summary>
        public override AccountsDataTable GetAllAccounts()
        {
            log.Debug("Enter GetAllAccounts");
            
            try
            {
                QueryService<Account> accountQueryService = new QueryService<Account>(_ServiceContext);
                ReadOnlyCollection<Account> CountAccounts = accountQueryService.ExecuteIdsQuery("Select Count(*) from Account");
                Int32 StartPosition = 0;
                var targetEntities = new List<Account>();

                targetEntities.AddRange(accountQueryService.ExecuteIdsQuery(
                    string.Format("select * from Account  STARTPOSITION {0} MAXRESULTS {1}", StartPosition, MAXRETURN)));

                StartPosition += MAXRETURN;

                while (StartPosition < CountAccounts.Count)
                {
                    targetEntities.AddRange(accountQueryService.ExecuteIdsQuery(
                        string.Format("select * from Account  STARTPOSITION {0} MAXRESULTS {1}", StartPosition, MAXRETURN)));

                    StartPosition += MAXRETURN;
                }

                log.Debug(string.Format("Query returned {0} entities.", targetEntities.Count));
                // The table is created after the queries, so a query failure leaves the previous
                // _Accounts in place.
                _Accounts = new AccountsDataTable();
                foreach (Account _Account in targetEntities.OrderBy(x => x.AccountType).ThenBy(y => y.FullyQualifiedName))
                {
                    log.Debug("object " + Newtonsoft.Json.JsonConvert.SerializeObject(_Account));
                    // Depth is the number of colon-separated segments of the full name, so
                    // Expenses:Office:Supplies gives 3. A missing account number is passed as
                    // empty text.
                    string displayName = CreateDisplayName(_Account.Name, _Account.FullyQualifiedName.Split(':').Length, _Account.AccountType.ToString(), _Account.AcctNum == null ? string.Empty : _Account.AcctNum);
                    
                    // The Id is stored twice, in the first and the eighth value. The account type
                    // is stored as the SDK enum's name, the text that GetAccounts filters AcctType
                    // on.
                    _Accounts.Rows.Add(_Account.Id, _Account.AcctNum == null ? string.Empty : _Account.AcctNum, _Account.Name, _Account.FullyQualifiedName, _Account.AccountType.ToString(), displayName, 0,_Account.Id, "");
                }
            }
            catch (Exception ex)
            {
                log.Error("GetAllAccounts through exception", ex);
            }
            finally
            {
                log.Debug("Exit GetAllAccounts");
            }
            _dvAccounts = new DataView(_Accounts);
            return _Accounts;
        }

        /// <summary>
        /// Reloads every account through GetAllAccounts and keeps the rows of one type.
        /// </summary>
        private AccountsDataTable GetAccounts(AccountTypes accountType)
        {
            AccountsDataTable _TypedAccounts = new AccountsDataTable();
            // Each call re-reads every account from QBO and replaces the account cache and
            // _dvAccounts.
            AccountsDataTable _AllAccounts = GetAllAccounts();
            if (_AllAccounts == null) return _TypedAccounts;
            // Bank becomes the filter AcctType = 'Bank'. ImportRow copies each matching row into
            // the new table, so the cached list is not changed.
            foreach (DataRow _Row in _AllAccounts.Select("AcctType = '" + GetAccountType(accountType).ToString() + "'"))
            {
                _TypedAccounts.ImportRow(_Row);
            }
            return _TypedAccounts;
        }
        /// <summary>
        /// Like every typed getter below, this re-reads all accounts through GetAccounts and
        /// replaces the account cache.
        /// </summary>
        public override AccountsDataTable GetAPAccts()
        {
            return GetAccounts(AccountTypes.AccountsPayable);
        }
        public override AccountsDataTable GetARAccts()
        {
            return GetAccounts(AccountTypes.AccountsReceivable);
        }
        public override AccountsDataTable GetBankAccts()
        {
            return GetAccounts(AccountTypes.Bank);
        }
        public override AccountsDataTable GetCGSAccts()
        {
            return GetAccounts(AccountTypes.CostofGoodsSold);
        }
        public override AccountsDataTable GetCreditCardAccts()
        {
            return GetAccounts(AccountTypes.CreditCard);
        }
        /// <summary>
        /// The same type as GetBankAccts.
        /// </summary>
        public override AccountsDataTable GetCurrentAssetAccts()
        {
            return GetAccounts(AccountTypes.Bank);
        }
        public override AccountsDataTable GetEquityAccts()
        {
            return GetAccounts(AccountTypes.Equity);
        }
        public override AccountsDataTable GetExpAccts()
        {
            return GetAccounts(AccountTypes.Expense);
        }
        public override AccountsDataTable GetFixedAssetAccts()
        {
            return GetAccounts(AccountTypes.FixedAsset);
        }
        public override AccountsDataTable GetIncAccts()
        {
            return GetAccounts(AccountTypes.Income);
        }
        public override AccountsDataTable GetLongLiabAccts()
        {
            return GetAccounts(AccountTypes.LongTermLiability);
        }
        public override AccountsDataTable GetNonPostingAccts()
        {
            return GetAccounts(AccountTypes.NonPosting);
        }
        public override AccountsDataTable GetOtherAssetsAccts()
        {
            return GetAccounts(AccountTypes.OtherAsset);
        }
        public override AccountsDataTable GetOtherCurrentAccts()
        {
            return GetAccounts(AccountTypes.OtherCurrentAsset);
        }
        public override AccountsDataTable GetOtherCurrentLiabAccts()
        {
            return GetAccounts(AccountTypes.OtherCurrentLiability);
        }
        public override AccountsDataTable GetOtherExpAccts()
        {
            return GetAccounts(AccountTypes.OtherExpense);
        }
        public override AccountsDataTable GetOtherIncAccts()
        {
            return GetAccounts(AccountTypes.OtherIncome);
        }
        /// <summary>
        /// Rebuilds the class cache by paging through all classes, sorted by full name. Each row
        /// holds the Id, the name, the full name, the depth and the full name again. Failures are
        /// logged, and the rows added so far are kept.
        /// </summary>
        public override ClassesDataTable GetClasses()
        {
            log.Debug("Enter GetClasses");
            _Classes = new ClassesDataTable();
            try
            {
                var dataService = new QueryService<Class>(_ServiceContext);
                var targetEntities = new List<Class>();
                Int32 StartPosition = 0;

                ReadOnlyCollection<Class> CountAccounts = dataService.ExecuteIdsQuery("select count(*) from Class ");
                targetEntities.AddRange(dataService.ExecuteIdsQuery(
                    string.Format("select * from Class  STARTPOSITION {0} MAXRESULTS {1}", StartPosition, MAXRETURN)));

                StartPosition += MAXRETURN;

                while (StartPosition < CountAccounts.Count)
                {
                    targetEntities.AddRange(dataService.ExecuteIdsQuery(
                        string.Format("select * from Class  STARTPOSITION {0} MAXRESULTS {1}", StartPosition, MAXRETURN)));

                    StartPosition += MAXRETURN;
                }

                log.Debug(string.Format("Query returned {0} entities.", targetEntities.Count));

                foreach (Class item in targetEntities.OrderBy(x => x.FullyQualifiedName))
                {
                    log.Debug("object " + Newtonsoft.Json.JsonConvert.SerializeObject(item));

                    _Classes.Rows.Add(item.Id, item.Name, item.FullyQualifiedName, item.FullyQualifiedName.Split(':').Length, item.FullyQualifiedName);
                }
            }
            catch (Exception ex)
            {
                log.Error("GetClasses threw exception", ex);
            }
            finally
            {
                log.Debug("Exit GetClasses");
            }

            // _Classes is already set at this point, so the Classes property returns it without
            // another query.
            _dvClasses = new DataView(Classes);
            return Classes;
        }

        /// <summary>
        /// Rebuilds the location cache from QBO departments, sorted by full name. Each row holds
        /// the full name twice, the text Location, the depth, 0 and the Id; GetLocationReference
        /// matches on FullName.
        /// </summary>
        public override ComboDisplayDataTable GetLocations()
        {
            log.Debug("Enter GetLocations");
            _Locations = new ComboDisplayDataTable();
            try
            {
                var dataService = new QueryService<Department>(_ServiceContext);
                var targetEntities = new List<Department>();
                Int32 StartPosition = 0;
                
                ReadOnlyCollection<Department> CountAccounts = dataService.ExecuteIdsQuery("select count(*) from Department ");
                targetEntities.AddRange(dataService.ExecuteIdsQuery(
                    string.Format("select * from Department  STARTPOSITION {0} MAXRESULTS {1}", StartPosition, MAXRETURN)));
                StartPosition += MAXRETURN;
                
                while (StartPosition < CountAccounts.Count)
                {
                    targetEntities.AddRange(dataService.ExecuteIdsQuery(
                        string.Format("select * from Department  STARTPOSITION {0} MAXRESULTS {1}", StartPosition, MAXRETURN)));

                    StartPosition += MAXRETURN;
                }

                log.Debug(string.Format("Query returned {0} entities.", targetEntities.Count));

                foreach (Department item in targetEntities.OrderBy(x => x.FullyQualifiedName))
                {
                    log.Debug("object " + Newtonsoft.Json.JsonConvert.SerializeObject(item));

                    // Depth counts colon-separated segments, so North:Store 2 gives 2.
                    _Locations.Rows.Add(item.FullyQualifiedName, item.FullyQualifiedName, "Location", item.FullyQualifiedName.Split(':').Length, 0, item.Id);
                }
            }
            catch (Exception ex)
            {
                log.Error("GetLocations threw exception", ex);
            }
            finally
            {
                log.Debug("Exit GetLocations");
            }

            _dvLocations = new DataView(_Locations);
            return _Locations;

        }

        public override ComboDisplayDataTable GetPayrollItems()
        {

            log.Debug("Enter Get Payroll Items");
            _PayrollItems = new ComboDisplayDataTable();
            try
            {
            }
            catch (Exception ex)
            {
                log.Error("GetLocations threw exception", ex);
            }
            finally
            {
                log.Debug("Exit GetLocations");
            }
            _dvPayrollItems = new DataView(_PayrollItems);
            return (ComboDisplayDataTable)_PayrollItems;
        }

        /// <summary>
        /// The online service keeps no other names: the list is empty, as 009's provider answers
        /// it.
        /// </summary>
        public override OtherNamesDataTable GetOtherNames()
        {
            return new OtherNamesDataTable();
        }

        /// <summary>
        /// Rebuilds the payment method cache, sorted by name. Each row holds the name twice, the
        /// method's type name, two zeros and the Id.
        /// </summary>
        public override ComboDisplayDataTable GetPaymentMethods()
        {
            log.Debug("Enter Get Items");
            _PaymentMethods = new ComboDisplayDataTable();
            try
            {
                var dataService = new QueryService<PaymentMethod>(_ServiceContext);
                var targetEntities = new List<PaymentMethod>();
                Int32 StartPosition = 0;

                ReadOnlyCollection<PaymentMethod> CountPaymentMethods = dataService.ExecuteIdsQuery("select count(*) from PaymentMethod ");
                targetEntities.AddRange(dataService.ExecuteIdsQuery(
                    string.Format("select * from PaymentMethod  STARTPOSITION {0} MAXRESULTS {1}", StartPosition, MAXRETURN)));

                StartPosition += MAXRETURN;

                while (StartPosition < CountPaymentMethods.Count)
                {
                    targetEntities.AddRange(dataService.ExecuteIdsQuery(
                        string.Format("select * from PaymentMethod  STARTPOSITION {0} MAXRESULTS {1}", StartPosition, MAXRETURN)));

                    StartPosition += MAXRETURN;
                }

                log.Debug(string.Format("Query returned {0} items.", targetEntities.Count));

                foreach (PaymentMethod item in targetEntities.OrderBy(x => x.Name))
                {
                    log.Debug("object " + Newtonsoft.Json.JsonConvert.SerializeObject(item));


                    _PaymentMethods.Rows.Add(item.Name, item.Name, item.Type.ToString(), 0, 0, item.Id);
                }
            }
            catch (Exception ex)
            {
                log.Error("GetLocations threw exception", ex);
            }
            finally
            {
                log.Debug("Exit GetLocations");
            }

            _dvPaymentMethods = new DataView(_PaymentMethods);
            return (ComboDisplayDataTable)_PaymentMethods;

        }

        /// <summary>
        /// Rebuilds the item cache, sorted by full name, replacing _Items and _dvItems, which
        /// GetItemReference filters. Each row holds the full name twice, the item type's name, the
        /// depth, 0 and the Id.
        /// </summary>
        public override ComboDisplayDataTable GetItems()
        {
            log.Debug("Enter Get Items");
            _Items = new ComboDisplayDataTable();
            try
            {
                var dataService = new QueryService<Item>(_ServiceContext);
                var targetEntities = new List<Item>();
                Int32 StartPosition = 0;

                ReadOnlyCollection<Item> CountAccounts = dataService.ExecuteIdsQuery("select count(*) from Item ");
                targetEntities.AddRange(dataService.ExecuteIdsQuery(
                    string.Format("select * from Item  STARTPOSITION {0} MAXRESULTS {1}", StartPosition, MAXRETURN)));

                StartPosition += MAXRETURN;

                while (StartPosition < CountAccounts.Count)
                {
                    targetEntities.AddRange(dataService.ExecuteIdsQuery(
                        string.Format("select * from Item  STARTPOSITION {0} MAXRESULTS {1}", StartPosition, MAXRETURN)));

                    StartPosition += MAXRETURN;
                }

                log.Debug(string.Format("Query returned {0} items.", targetEntities.Count));

                foreach (Item item in targetEntities.OrderBy(x => x.FullyQualifiedName))
                {
                    log.Debug("object " + Newtonsoft.Json.JsonConvert.SerializeObject(item));

                    _Items.Rows.Add(item.FullyQualifiedName, item.FullyQualifiedName, item.Type.ToString(), item.FullyQualifiedName.Split(':').Length, 0, item.Id);
                }
            }
            catch (Exception ex)
            {
                log.Error("GetLocations threw exception", ex);
            }
            finally
            {
                log.Debug("Exit GetLocations");
            }

            _dvItems = new DataView(_Items);
            return (ComboDisplayDataTable)_Items;
        }

        /// <summary>
        /// Rebuilds the vendor cache with the same paging as the other lists, but without a try. A
        /// query failure reaches the caller, so a lazy Vendors read inside an add lands in that
        /// add's catch.
        /// </summary>
        public override VendorsDataTable GetVendors()
        {
            log.Debug("Getting Vendors Start");
            var vendorQuerySvc = new QueryService<Vendor>(_ServiceContext);
            var Count = vendorQuerySvc.ExecuteIdsQuery("Select Count(*) from Vendor");

            Int32 StartPosition = 0;
            var targetEntities = new List<Vendor>();

            targetEntities.AddRange(vendorQuerySvc.ExecuteIdsQuery(
                string.Format("select * from Vendor  STARTPOSITION {0} MAXRESULTS {1}", StartPosition, MAXRETURN)));

            StartPosition += MAXRETURN;

            while (StartPosition < Count.Count)
            {
                targetEntities.AddRange(vendorQuerySvc.ExecuteIdsQuery(
                    string.Format("select * from Vendor  STARTPOSITION {0} MAXRESULTS {1}", StartPosition, MAXRETURN)));

                StartPosition += MAXRETURN;
            }

            _Vendors = new VendorsDataTable();
            foreach (Vendor item in targetEntities.OrderBy(x => x.FullyQualifiedName))
            {
                DataRow dr = _Vendors.NewRow();
                dr["ID"] = item.Id;
                dr["Name"] = item.DisplayName;
                // Vendors are read as a flat list here, so FullName is the display name, the text
                // GetVendorReference matches on.
                dr["FullName"] = item.DisplayName;
                dr["DisplayName"] = item.DisplayName;
                dr["AccountNumber"] = item.AcctNum;
                // DataRow column names match without regard to case when no exact match exists, so
                // ListId fills the ListID column that the lookups read.
                dr["ListId"] = item.Id;
                // The SyncToken a sparse update (VendorMod) must name.
                dr["EditSequence"] = item.SyncToken;
                _Vendors.Rows.Add(dr);
            }

            log.Debug("End GetVendors");
            _dvVendors = new DataView(_Vendors);
            return _Vendors;
        }

        /// <summary>
        /// Rebuilds the employee cache with the same paging and no try, so a query failure reaches
        /// the caller.
        /// </summary>
        public override EmployeesDataTable GetEmployees()
        {

            log.Debug("Getting Employees Start");
            var queryService = new QueryService<Employee>(_ServiceContext);
            var Count = queryService.ExecuteIdsQuery("Select Count(*) from Employee");

            Int32 StartPosition = 0;
            var targetEntities = new List<Employee>();

            targetEntities.AddRange(queryService.ExecuteIdsQuery(
                string.Format("select * from Employee  STARTPOSITION {0} MAXRESULTS {1}", StartPosition, MAXRETURN)));

            StartPosition += MAXRETURN;

            while (StartPosition < Count.Count)
            {
                targetEntities.AddRange(queryService.ExecuteIdsQuery(
                    string.Format("select * from Employee  STARTPOSITION {0} MAXRESULTS {1}", StartPosition, MAXRETURN)));

                StartPosition += MAXRETURN;
            }


            _Employees = new EmployeesDataTable();
            foreach (QuickBooksOnline.Employee item in targetEntities.OrderBy(x => x.FullyQualifiedName))
            {
                DataRow dr = _Employees.NewRow();
                dr["Name"] = item.DisplayName;
                // FullName is the display name, the text that GetPayeeReference and
                // GetEmployeeReference match.
                dr["FullName"] = item.DisplayName;
                dr["DisplayName"] = item.DisplayName;
                // EmployeeNumber goes into AccountNumber, where EmployeeNbr values from import
                // rows are matched.
                dr["AccountNumber"] = item.EmployeeNumber;
                dr["ListId"] = item.Id;
                dr["EditSequence"] = item.SyncToken;
                _Employees.Rows.Add(dr);
            }

            log.Debug("End Get Employees");
            _dvEmployees = new DataView(_Employees);
            return _Employees;
        }

        /// <summary>
        /// Builds the payee pick list from three lists, in the order vendors, customers, employees;
        /// reading the properties loads any list not yet loaded. Each row carries a display name
        /// from CreateDisplayName, the full name, the list's name and the number 1, 2 or 3 for its
        /// list. The cache receives a copy of the table built here.
        /// </summary>
        public override ComboDisplayDataTable GetCheckPayees()
        {


            ComboDisplayDataTable checkPayees = new ComboDisplayDataTable();
            foreach (VendorsRow _Item in Vendors)
                checkPayees.AddComboDisplayRow(CreateDisplayName(_Item.Name.ToString(), 1, "Vendors"), _Item.FullName, "Vendors", "0", 1, _Item.ListID, "", "", "", "", "");
            foreach (CustomersRow _Item in Customers)
                checkPayees.AddComboDisplayRow(CreateDisplayName(_Item.FullName.ToString(), 1, "Customers"), _Item.FullName, "Customers", "0", 2, _Item.ID.ToString(), _Item.ListID, _Item.CreationDate, _Item.ModificationDate, "", "");
            foreach (EmployeesRow _Item in Employees)
                checkPayees.AddComboDisplayRow(CreateDisplayName(_Item.Name, 1, "Employees"), _Item.Name, "Employees", "0", 3, _Item.ListID.ToString(), _Item.ListID, _Item.CreationDate, _Item.ModificationDate, "", "");
            _CheckPayees = (ComboDisplayDataTable)checkPayees.Copy();


            return _CheckPayees;
        }
    
        /// <summary>
        /// Matches the vendor by full name, then by account number. Each step needs exactly one
        /// row; zero or several end in null, which callers report as not found. The Id comes from
        /// ListID, where the vendor list and the screens that add a vendor put it.
        /// </summary>
        private ReferenceType GetVendorReference(string vendorName)
        {
            ReferenceType returnValue = null;
            // LIKE with no wildcard matches the whole name. DataView comparisons ignore case
            // unless the table is set to be case-sensitive, so acme and ACME find the same vendor.
            _dvVendors.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(vendorName) + "'";
            if (_dvVendors.Count == 1)
                returnValue = new ReferenceType { name = _dvVendors[0]["FullName"].ToString(), Value = _dvVendors[0]["ListID"].ToString() };
            else
            {
                // The text is tried again as an account number, so a file may give the vendor's
                // number instead of its name.
                _dvVendors.RowFilter = "AccountNumber like '" + CommonFunctions.FilterSafeString(vendorName) + "'";
                if (_dvVendors.Count == 1)
                    returnValue = new ReferenceType { name = _dvVendors[0]["FullName"].ToString(), Value = _dvVendors[0]["ListID"].ToString() };
                else
                    log.Info((string.Format("VendorRef not found {0} or multiple {1}", CommonFunctions.FilterSafeString(vendorName), _dvVendors.Count)));
            }
            return returnValue;

        }
        /// <summary>
        /// Matches the item by full name, and, when that fails and the item table has a SKU column,
        /// by SKU. Each step needs exactly one row; zero or several give null.
        /// </summary>
        private ReferenceType GetItemReference(string itemName)
        {
            ReferenceType returnValue = null;
            _dvItems.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(itemName) + "'";
            if (_dvItems.Count == 1)
                returnValue = new ReferenceType { name = _dvItems[0]["FullName"].ToString(), Value = _dvItems[0]["ListID"].ToString() };
            else if (_dvItems.Table.Columns.Contains("SKU"))
            {
                _dvItems.RowFilter = "SKU like '" + CommonFunctions.FilterSafeString(itemName) + "'";
                if (_dvItems.Count == 1)
                    returnValue = new ReferenceType { name = _dvItems[0]["FullName"].ToString(), Value = _dvItems[0]["ListID"].ToString() };
                else
                {
                    
                    log.Info((string.Format("ItemREf not found {0} or multiple {1}", CommonFunctions.FilterSafeString(itemName), _dvItems.Count)));
                }
            }

                return returnValue;

        }
             
        /// <summary>
        /// Tries three matches in turn, each needing exactly one row: full name, then account
        /// number, then a full name ending in a colon plus the text. With accounts
        /// Expenses:Utilities and Income:Fees, Utilities resolves to Expenses:Utilities at the
        /// third step; if two accounts ended in :Utilities, it would resolve to none. The Id comes
        /// from the ID column.
        /// </summary>
        private ReferenceType GetAccountReference(string accountName)
        {
            ReferenceType returnValue = null;
            _dvAccounts.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(accountName) + "'";
            if ( _dvAccounts.Count == 1)
                returnValue = new ReferenceType { name = _dvAccounts[0]["FullName"].ToString(), Value = _dvAccounts[0]["ID"].ToString() };
            else
            {
                _dvAccounts.RowFilter = "AccountNumber like '" + CommonFunctions.FilterSafeString(accountName) + "'";
                if (_dvAccounts.Count == 1)
                    returnValue = new ReferenceType { name = _dvAccounts[0]["FullName"].ToString(), Value = _dvAccounts[0]["ID"].ToString() };
                else
                {
                    // The leading %: ties the text to a whole last segment, so Fees matches
                    // Income:Fees but not Income:ServiceFees.
                    _dvAccounts.RowFilter = "FullName like '%:" + CommonFunctions.FilterSafeString(accountName) + "'";
                    if (_dvAccounts.Count == 1)
                        returnValue = new ReferenceType { name = _dvAccounts[0]["FullName"].ToString(), Value = _dvAccounts[0]["ID"].ToString() };
                    else
                        log.Info((string.Format("AccountRef not found {0} or multiple {1}", CommonFunctions.FilterSafeString(accountName), _dvAccounts.Count)));
                }
            }

            return returnValue;
        }

        /// <summary>
        /// Same three-step order as GetAccountReference: full name, account number, then last path
        /// segment. The Id comes from ListID, where the customer list and the screens that add a
        /// customer put it. _dvCustomers must exist before this is called.
        /// </summary>
        private ReferenceType GetCustomerReference(string customerName)
        {
            ReferenceType returnValue = null;
            _dvCustomers.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(customerName) + "'";
            if (_dvCustomers.Count == 1)
                returnValue = new ReferenceType { name = _dvCustomers[0]["FullName"].ToString(), Value = _dvCustomers[0]["ListID"].ToString() };
            else
            {
                _dvCustomers.RowFilter = "AccountNumber like '" + CommonFunctions.FilterSafeString(customerName) + "'";
                if (_dvCustomers.Count == 1)
                    returnValue = new ReferenceType { name = _dvCustomers[0]["FullName"].ToString(), Value = _dvCustomers[0]["ListID"].ToString() };
                else
                {
                    _dvCustomers.RowFilter = "FullName like '%:" + CommonFunctions.FilterSafeString(customerName) + "'";
                    if (_dvCustomers.Count == 1)
                        returnValue = new ReferenceType { name = _dvCustomers[0]["FullName"].ToString(), Value = _dvCustomers[0]["ListID"].ToString() };
                    else
                        log.Info((string.Format("CustomerRef not found {0} or multiple {1}", CommonFunctions.FilterSafeString(customerName), _dvCustomers.Count)));
                }
            }
            return returnValue;
        }

        /// <summary>
        /// The vendor, customer or employee of that name, in the order the check payee list holds
        /// them, with type naming its list; null when none has it. The lists are read on first use.
        /// </summary>
        private ReferenceType GetPayeeReference(string payeeName)
        {
            ReferenceType returnValue = Vendors != null ? GetVendorReference(payeeName) : null;
            if (returnValue != null)
            {
                returnValue.type = "Vendor";
                return returnValue;
            }
            returnValue = Customers != null ? GetCustomerReference(payeeName) : null;
            if (returnValue != null)
            {
                returnValue.type = "Customer";
                return returnValue;
            }
            if (Employees == null) return null;
            // Employees are matched by full name only and need exactly one row.
            _dvEmployees.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(payeeName) + "'";
            if (_dvEmployees.Count == 1)
                return new ReferenceType { name = _dvEmployees[0]["FullName"].ToString(), Value = _dvEmployees[0]["ListID"].ToString(), type = "Employee" };
            log.Info(string.Format("Payee not found {0} or multiple {1}", CommonFunctions.FilterSafeString(payeeName), _dvEmployees.Count));
            return null;
        }

        /// <summary>
        /// Exact full-name match on the payment method list; zero or several matches give null.
        /// _dvPaymentMethods must exist, so the list must have been loaded. The Id comes from the
        /// ID column.
        /// </summary>
        private ReferenceType GetPaymentMethodReference(string paymentMethod)
        {
            ReferenceType returnValue = null;
            _dvPaymentMethods.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(paymentMethod) + "'";
            if (_dvPaymentMethods.Count == 1)
                returnValue = new ReferenceType { name = _dvPaymentMethods[0]["FullName"].ToString(), Value = _dvPaymentMethods[0]["ID"].ToString() };
            else
            {
                log.Info((string.Format("CustomerRef not found {0} or multiple {1}", CommonFunctions.FilterSafeString(paymentMethod), _dvPaymentMethods.Count)));
            }

            return returnValue;
        }

        /// <summary>
        /// Tries the full name in EntityRef.Fullname first (column names match without regard to
        /// case), then EmployeeNbr against the employee number kept in AccountNumber, then SSN. The
        /// name step needs exactly one row; the number and SSN steps take the first of any matches.
        /// Null when all fail, and callers then try another list or report the name.
        /// </summary>
        private ReferenceType GetEmployeeReference(DataRow row)
        {
            ReferenceType returnValue = null;
            string message = string.Empty;

            if (row.Table.Columns.Contains("Employee") || row.Table.Columns.Contains("EntityRef.Fullname"))
            {
                _dvEmployees.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(row["EntityRef.Fullname"].ToString()) + "'";
                if (_dvEmployees.Count == 1)
                {
                    return new ReferenceType { name = _dvEmployees[0]["FullName"].ToString(), Value = _dvEmployees[0]["ListID"].ToString() };
                }
            }
            if (row.Table.Columns.Contains("EmployeeNbr") && !string.IsNullOrEmpty(row["EmployeeNbr"].ToString()))
            {
                _dvEmployees.RowFilter = "AccountNumber like '" + CommonFunctions.FilterSafeString(row["EmployeeNbr"].ToString()) + "'";
                if (_dvEmployees.Count > 0) return new ReferenceType { name = _dvEmployees[0]["FullName"].ToString(), Value = _dvEmployees[0]["ListID"].ToString() };
            }
            if (row.Table.Columns.Contains("SSN"))
            {
                _dvEmployees.RowFilter = "SSN like '" + CommonFunctions.FilterSafeString(row["SSN"].ToString()) + "'";
                if (_dvEmployees.Count > 0) return new ReferenceType { name = _dvEmployees[0]["FullName"].ToString(), Value = _dvEmployees[0]["ListID"].ToString() };
                log.Info((string.Format("Employee not found {0} or multiple {1}", CommonFunctions.FilterSafeString(message), _dvEmployees.Count)));
            }
            
            
            return returnValue;
        }

        /// <summary>
        /// Full name first, then last segment through the '%:' prefix, each needing exactly one
        /// row. The Id comes from ListID.
        /// </summary>
        private ReferenceType GetLocationReference(string locationName)
        {
            ReferenceType returnValue = null;
            _dvLocations.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(locationName) + "'";
            if (_dvLocations.Count == 1)
                returnValue = new ReferenceType { name = _dvLocations[0]["FullName"].ToString(), Value = _dvLocations[0]["ListID"].ToString() };
            else
            {
                _dvLocations.RowFilter = "FullName like '%:" + CommonFunctions.FilterSafeString(locationName) + "'";
                if (_dvLocations.Count == 1)
                    returnValue = new ReferenceType { name = _dvLocations[0]["FullName"].ToString(), Value = _dvLocations[0]["ListID"].ToString() };
                else
                {
                    
                    log.Info((string.Format("LocationRef not found {0} or multiple {1}", CommonFunctions.FilterSafeString(locationName), _dvLocations.Count)));
                }
            }

            return returnValue;

        }

        /// <summary>
        /// Same two steps as GetLocationReference, with the Id taken from the ID column.
        /// </summary>
        private ReferenceType GetClassReference(string className)
        {
            ReferenceType returnValue = null;
            _dvClasses.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(className) + "'";
            if (_dvClasses.Count == 1)
                returnValue = new ReferenceType { name = _dvClasses[0]["FullName"].ToString(), Value = _dvClasses[0]["ID"].ToString() };
            else
            {
                _dvClasses.RowFilter = "FullName like '%:" + CommonFunctions.FilterSafeString(className) + "'";
                if (_dvClasses.Count == 1)
                    returnValue = new ReferenceType { name = _dvClasses[0]["FullName"].ToString(), Value = _dvClasses[0]["ID"].ToString() };
                else
                {
                    
                    log.Info((string.Format("ClassRef not found {0} or multiple {1}", CommonFunctions.FilterSafeString(className), _dvClasses.Count)));
                }
            }

            return returnValue;
        }


    }
}

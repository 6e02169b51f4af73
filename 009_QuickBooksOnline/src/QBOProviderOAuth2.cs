/*
 * Connects one stored configuration to the QuickBooks Online accounting API over OAuth2 and loads
 * its lists into local data tables. The constructor picks the client credentials and host, reads
 * the saved realm and refresh token, refreshes or re-acquires tokens, and checks the link with a
 * company-info query before any getter runs. The list getters share one paging pattern: a count
 * query, then pages of up to 1000 rows fetched by start position, parsed through the row-mapper
 * arrays and given display names. Lazy properties cache each table, and DataViews over those
 * tables cache their first result until a setter replaces it.
 */
using System;
using System.Linq;
using System.Xml;
using AcctingBaseClass;
using OAuth2Base;
using System.Data;
using VelvoTix.CommonClasses;
using VelvoTix.CommonClasses.CommonTables;
using System.IO;
using System.Security.Cryptography;
using System.Net;
namespace QuickBooksOnline
{
    public partial class QBOProviderOAuth2 : AcctSoftBaseClass
    {
        #region MemberVariables
        /// <summary>
        /// Realm (company) id read from the token store by ReadOAuth2 or ReadEOAuth2 in the
        /// constructor; DisconnectFromQBO does not clear it.
        /// </summary>
        private string _realmId;
        private string _clientId;
        private string _clientSecret;
        private string _discoveryUri;
        /// <summary>
        /// Access token filled by PerformRefreshToken or the token acquisition path, and later
        /// passed to PerformRevokeToken on disconnect.
        /// </summary>
        private string _accessToken;
        /// <summary>
        /// Refresh token passed by ref to PerformRefreshToken, which may replace it; the
        /// constructor writes it back to the store only after a successful refresh.
        /// </summary>
        private string _refreshToken;
        private string _qboBaseUrl;
        private OAuth2 _oAuth2Base;
        /// <summary>
        /// Counter read through CurrentRequestId; the constructor starts it at 1.
        /// </summary>
        private int _CurrentRequestId;
        private DataView _dvLocations = null;
        private DataView _dvAccounts = null;
        private DataView _dvItems = null;
        private DataView _dvClasses = null;
        private DataView _dvCheckPayees = null;
        private DataView _dvCustomerJobs = null;
        private DataView _dvEmployees = null;
        private DataView _dvPayrollItems = null;
        private ComboDisplayDataTable _Items = null;
        private ComboDisplayDataTable _PayrollItems = null;
        private AccountsDataTable _AllAccounts = null;
        private EmployeesDataTable _Employees = null;
        private ComboDisplayDataTable _AllCheckPayees = null;
        private ClassesDataTable _AllClasses = null;
        private CustomersDataTable _AllCustomerJobs = null;
        private VendorsDataTable _AllVendors = null;
        /// <summary>
        /// Replaced in every branch of the constructor, so this initial value applies only until
        /// the constructor runs.
        /// </summary>
        private string OAuth2Website = "https://auth.example/OAuth2/OAuth2Init";
        public int GConfigId;
        #endregion

        #region Queries
        /// <summary>
        /// Account templates use {0} for the extra filter clause and {1} for the 1-based start
        /// position, unlike the other list templates, which use {1} and {2}.
        /// </summary>
        private const string ACCOUNTQUERY = "query?query=select  FullyQualifiedName,Name,AcctNum,AccountType from Account where Active=True {0} STARTPOSITION {1} MAXRESULTS 1000";
        private const string ACCOUNTQUERYCOUNT = "query?query=select  count(*) from Account where Active=True {0}";
        /// <summary>
        /// List templates leave {0} out, so a string.Format call must still pass an argument for
        /// it; GetLocations passes three empty strings for {0}, {1} and {2}.
        /// </summary>
        private const string VENDORQUERY = "query?query=select * from Vendor where Active=True {1} STARTPOSITION {2} MAXRESULTS 1000";
        private const string VENDORCOUNTQUERY = "query?query=select count(*) from Vendor where Active=True {1} ";
        /// <summary>
        /// Add and update templates carry a RequestID={1} slot for a per-request number such as the
        /// one CurrentRequestId hands out.
        /// </summary>
        private const string VENDORADD = "vendor?RequestID={1}";
        private const string VENDORUPDATE = "vendor?operation=update&RequestID={1} sparse=\"true\" ";
        private const string CLASSQUERY = "query?query=select ID,FullyQualifiedName,SyncToken from Class where Active=True {1} STARTPOSITION {2} MAXRESULTS 1000";
        private const string CLASSCOUNTQUERY = "query?query=select count(*) from Class where Active=True {1} ";
        private const string CUSTOMERQUERY = "query?query=select * from Customer where Active=True {1} STARTPOSITION {2} MAXRESULTS 1000";
        private const string CUSTOMERCOUNTQUERY = "query?query=select count(*) from Customer where Active=True {1} ";
        private const string CUSTOMERADD = "customer?RequestID={1}";
        private const string CUSTOMERUPDATE = "customer?operation=update&RequestID={1} sparse=\"true\"";
        private const string EMPLOYEEQUERY = "query?query=select * from Employee where Active=True {1} STARTPOSITION {2} MAXRESULTS 1000";
        private const string EMPLOYEECOUNTQUERY = "query?query=select count(*) from employee where Active=True {1} ";
        private const string ITEMQUERY = "query?query=select * from Item where Active=True {1} STARTPOSITION {2} MAXRESULTS 1000";
        private const string ITEMCOUNTQUERY = "query?query=select count(*) from Item where Active=True {1} ";
        private const string ITEMRADD = "item?RequestID={1}";
        private const string LOCATIONQUERY = "query?query=select * from Department where Active=True {1} STARTPOSITION {2} MAXRESULTS 1000";
        private const string LOCATIONCOUNTQUERY = "query?query=select count(*) from Department where Active=True {1} ";
        /// <summary>
        /// Transaction templates take the WHERE condition as {1} and the start position as {3}; {0}
        /// and {2} are not used in the text.
        /// </summary>
        private const string PURCHASEQUERY = "query?query=select  * from Purchase where {1} STARTPOSITION {3} MAXRESULTS 1000";
        private const string PURCHASEQUERYCOUNT = "/query?query=select  count(*) from Purchase where {1}";
        private const string CHECKQUERY = "query?query=select  * from Purchase where PaymentType='Check' and {1} STARTPOSITION {3} MAXRESULTS 1000";
        private const string CHECKQUERYCOUNT = "query?query=select  count(*) from Purchase where PaymentType='Check' and {1}";
        private const string CREDITCARDQUERY = "query?query=select  * from Purchase where PaymentType in ('CreditCard','Expense') and {1} STARTPOSITION {3} MAXRESULTS 1000";
        private const string CREDITCARDQUERYCOUNT = "query?query=select  count(*) from Purchase where PaymentType in ('CreditCard','Expense') and {1}";
        private const string ADDPURCHASE = "purchase?RequestID={1}";
        private const string BILLPAYMENTQUERY = "query?query=select  * from BillPayment where {1} STARTPOSITION {3} MAXRESULTS 1000";
        private const string BILLPAYMENTQUERYCOUNT = "query?query=select  count(*) from BillPayment where {1}";
        private const string JOURNALQUERY = "query?query=select  * from JournalEntry where {1} STARTPOSITION {3} MAXRESULTS 1000";
        private const string JOURNALEQUERYCOUNT = "query?query=select  count(*) from JournalEntry where {1}";
        private const string ADDJOURNAL = "journalentry?RequestID={1}";
        private const string DEPOSITQUERY = "query?query=select  * from Deposit where {1} STARTPOSITION {3} MAXRESULTS 1000";
        private const string DEPOSITQUERYCOUNT = "query?query=select  count(*) from Deposit where {1}";
        private const string ADDDEPOSIT = "deposit?RequestID={1}";
        private const string TIMEACTIVITYQUERY = "query?query=select  * from timeactivity where {1} STARTPOSITION {3} MAXRESULTS 1000";
        private const string TIMEACTIVITYQUERYCOUNT = "query?query=select  count(*) from timeactivity where {1}";
        private const string ADDTIMEACTIVITY = "timeactivity?RequestID={1}";
        private const string INVOICEQUERY = "query?query=select  * from Invoice where {1} STARTPOSITION {3} MAXRESULTS 1000";
        private const string INVOICEEQUERYCOUNT = "query?query=select  count(*) from Invoice where {1}";
        private const string ADDINVOICE = "invoice?RequestID={1}";
        private const string CUSTOMERCREDITQUERY = "query?query=select  * from creditmemo where {1} STARTPOSITION {3} MAXRESULTS 1000";
        private const string CUSTOMERCREDITQUERYCOUNT = "query?query=select  count(*) from creditmemo where {1}";
        private const string ADDCUSTOMERCREDIT = "creditmemo?RequestID={1}";
        /// <summary>
        /// Bill and vendor credit queries take the 1-based STARTPOSITION as {3}. Each call returns
        /// at most 1000 matching rows.
        /// </summary>
        private const string BILLQUERY = "query?query=select  * from bill where {1} STARTPOSITION {3} MAXRESULTS 1000";
        private const string BILLQUERYCOUNT = "query?query=select  count(*) from bill where {1}";
        private const string VENDORCREDITQUERY = "query?query=select  * from vendorcredit where {1} STARTPOSITION {3} MAXRESULTS 1000";
        private const string VENDORCREDITQUERYCOUNT = "query?query=select  count(*) from vendorcredit where {1}";
        #endregion

        #region Properties
        /// <summary>
        /// Each read returns the current value and then advances it, so reads yield 1, 2, 3 and so
        /// on; a read only to inspect the value also consumes a number.
        /// </summary>
        protected int CurrentRequestId
        {
            get
            {
                int result = _CurrentRequestId;
                _CurrentRequestId++;
                return result;
            }
        }

        /// <summary>
        /// Built on first read from GetLocations, which calls the API; setting null makes the next
        /// read fetch again.
        /// </summary>
        private DataView dvLocations {
            get
            {
                if (_dvLocations == null)
                    _dvLocations = new DataView(GetLocations());
                return _dvLocations;
            }
            set { _dvLocations = value; }
        }
        /// <summary>
        /// Wraps the cached AllAccounts table, so a DataView and the table share rows until either
        /// is replaced.
        /// </summary>
        private DataView dvAccounts
        {
            get
            {
                if (_dvAccounts == null)
                    _dvAccounts = new DataView(AllAccounts);
                return _dvAccounts;
            }
            set { _dvAccounts = value; }
        }
        private DataView dvItems
        {
            get
            {
                if (_dvItems == null)
                    _dvItems = new DataView(Items);
                return _dvItems;
            }
            set { _dvItems = value; }
        }
        private DataView dvClasses
        {
            get
            {
                if (_dvClasses == null)
                    _dvClasses = new DataView(AllClasses);
                return _dvClasses;
            }
            set { _dvClasses = value; }
        }
        private DataView dvCheckPayees
        {
            get
            {
                if (_dvCheckPayees == null)
                    _dvCheckPayees = new DataView(AllCheckPayees);
                return _dvCheckPayees;
            }
            set { _dvCheckPayees = value; }
        }
        private DataView dvCustomerJobs
        {
            get
            {
                if (_dvCustomerJobs == null)
                    _dvCustomerJobs = new DataView(AllCustomerJobs);
                return _dvCustomerJobs;
            }
            set { _dvCustomerJobs = value; }
        }
        private DataView dvEmployees
        {
            get
            {
                if (_dvEmployees == null)
                    _dvEmployees = new DataView(Employees);
                return _dvEmployees;
            }
            set { _dvEmployees = value; }
        }
        private DataView dvPayrollItems
        {
            get
            {
                if (_dvPayrollItems == null)
                    _dvPayrollItems = new DataView(PayrollItems);
                return _dvPayrollItems;
            }
            set { _dvPayrollItems = value; }
        }
        /// <summary>
        /// Cached on first read; GetItems calls the API only when the backing field is null.
        /// </summary>
        public ComboDisplayDataTable Items { get {
            if (_Items == null)
                _Items = GetItems();
            return _Items;
            } set { _Items = value; } }
        /// <summary>
        /// GetPayrollItems returns an empty, non-null table, so after the first read this stays
        /// empty and is not fetched again.
        /// </summary>
        public ComboDisplayDataTable PayrollItems
        {
            get
            {
                if (_PayrollItems == null)
                    _PayrollItems = GetPayrollItems();
                return _PayrollItems;
            }
            set { _PayrollItems = value; }
        }
        public AccountsDataTable AllAccounts { get {
                if (_AllAccounts == null)
                    _AllAccounts = GetAllAccounts();
                return _AllAccounts;
            } set { _AllAccounts = value; } }
        public EmployeesDataTable Employees { get {
                if (_Employees == null)
                    _Employees = GetEmployees();
                return _Employees;
            }
            set { _Employees = value; }
        }
        public ComboDisplayDataTable AllCheckPayees { get
            {
                if (_AllCheckPayees == null)
                    _AllCheckPayees = GetCheckPayees();
                return _AllCheckPayees;
            } set { _AllCheckPayees = GetCheckPayees(); } }
        public ClassesDataTable AllClasses
        {
            get
            {
                if (_AllClasses == null)
                    _AllClasses = GetClasses();
                return _AllClasses;
            }
            set { _AllClasses = value; }
        }
        /// <summary>
        /// Loads with GetCustomerJobs(true) on first read; assigning null forces a reload.
        /// </summary>
        private CustomersDataTable AllCustomerJobs
        {
            get
            {
                if (_AllCustomerJobs == null)
                    _AllCustomerJobs = GetCustomerJobs(true);
                return _AllCustomerJobs;
            }
            set { _AllCustomerJobs = value; }
        }
        public VendorsDataTable AllVendors {
            get {
                if (_AllVendors == null)
                    _AllVendors = GetVendors();
                return _AllVendors;
            }
            set { _AllVendors = value; }
        }
        #endregion

        #region Row mappers
        /// <summary>
        /// Each pair names a local column first and a response field second, as FullName and
        /// FullyQualifiedName show in GetAccounts; the array is handed to ParseResponse with the
        /// entity name.
        /// </summary>
        private readonly string[,] accountRowMapper = new[,] {
                                                                   { "FullName", "FullyQualifiedName" }, { "Name","Name" }, {"AccountNumber","AcctNum"},
                                                                   {"AcctType","AccountType" },{"ID","ID" }
                                                          };
        /// <summary>
        /// Name and DisplayName both take the vendor's DisplayName, and EditSequence takes
        /// SyncToken.
        /// </summary>
        private readonly string[,] vendorRowMapper = new[,] {
                                                                   { "ListID", "ID" }, { "FullName","FullyQualifiedName" }, { "DisplayName","DisplayName"},{"Name","DisplayName" }, 
                                                                   {"AccountNumber","AcctNum" },{"EditSequence","SyncToken" }
                                                                };
        private readonly string[,] classRowMapper = new[,] {
                                                                   { "ID", "ID" }, { "FullName","FullyQualifiedName" }, { "Name","FullyQualifiedName"},
                                                                   {"DisplayName","Name"}
                                                                };
        /// <summary>
        /// ID and ListID both take the customer's ID.
        /// </summary>
        private readonly string[,] customerRowMapper = new[,] {
                                                                   { "ID", "ID" }, { "ListID","ID" }, { "FullName","FullyQualifiedName"},
                                                                   {"Name","DisplayName" },{"FirstName","GivenName" }, {"LastName","FamilyName" }
                                                                };
        private readonly string[,] employeeRowMapper = new[,] {
                                                                   { "ListID", "ID" }, { "FullName","DisplayName" }, { "Name","DisplayName"},
                                                                   {"DisplayName","DisplayName" }, {"FirstName","GivenName" }, {"LastName","FamilyName" }};
        private readonly string[,] itemRowMapper = new[,] {
                                                                   { "ListID", "ID" }, { "FullName","Name" }, { "DisplayName","Name"},
                                                                   {"Desc","Description" }, {"DataType","Type" }, {"Price","UnitPrice" }
                                                                };
        private readonly string[,] locationRowMapper = new[,] {
                                                                   { "ListID", "ID" }, { "FullName","FullyQualifiedName" }, { "Name","FullyQualifiedName"},
                                                                   {"DisplayName","Name" },{"Desc","Description" }
                                                                };
        /// <summary>
        /// TxnId and AcctSoftID both read the same Id field, so both columns hold the transaction
        /// id.
        /// </summary>
        private readonly string[,] bankTransactionRowMapper = new[,] {
            {"TxnId","Id" },
            {"RefNo","DocNumber" },{"Memo","PrivateNote" }, {"Payee","EntityRef" }, {"TranType","PaymentType" },{"BankAcct","AccountRef" },
            {"TranDate","TxnDate" },{"Amount","TotalAmt" },{"AcctSoftID","Id" },{"TranClass","ClassRef" },{"CustomerJob","CustomrJob" }
        };
        private readonly string[,] journalRowMapper = new[,] {
            {"TxnId","Id" },
            {"RefNo","DocNumber" },{"Adjustment","Adjustment" }
        };
        private readonly string[,] depositRowMapper = new[,] {
            {"TxnId","Id" },
            {"TranDate","TxnDate" }
        };
        private readonly string[,] timeActivityRowMapper = new[,] {
            {"TxnId","Id" }
        };
        #endregion

        /// <summary>
        /// Sets up credentials, restores or obtains tokens, and confirms the connection;
        /// QBConnected is set to true only after the company-info query returns.
        /// </summary>
        public QBOProviderOAuth2(int configId)
        {
            try
            {
                var logger = new Logger();
                GConfigId = configId;
                _CurrentRequestId = 1;
                // Provided keys override both built-in credential sets, including the
                // authorization site address.
                if (UseProvidedKeys)
                {
                    _clientId = ProvidedClientId;
                    _clientSecret = ProvidedClientSecret;
                    _discoveryUri = ProvidedDiscoveryUri;
                    _qboBaseUrl = ProvidedBaseURL;
                    OAuth2Website = ProvideOAuthSite;
                }
                else
                {
                    // Production and sandbox differ in client id, secret, discovery document and
                    // API host; both use the same authorization site.
                    if (IsProduction)
                    {
                        _clientId = "YOUR_PRODUCTION_CLIENT_ID";
                        _clientSecret = "YOUR_PRODUCTION_CLIENT_SECRET";
                        _discoveryUri = "https://developer.api.intuit.com/.well-known/openid_configuration/";
                        _qboBaseUrl = "quickbooks.api.intuit.com";

                        OAuth2Website = "https://auth.example/OAuth2-MC/OAuth2Init";
                    }
                    else
                    {
                        _clientId = "YOUR_SANDBOX_CLIENT_ID";
                        _clientSecret = "YOUR_SANDBOX_CLIENT_SECRET";
                        _discoveryUri = "https://developer.api.intuit.com/.well-known/openid_sandbox_configuration/";
                        _qboBaseUrl = "sandbox-quickbooks.api.intuit.com";
                        OAuth2Website = "https://auth.example/OAuth2-MC/OAuth2Init";
                    }
                }
                // Built before the token store is read, because the refresh step below goes
                // through this object.
                _oAuth2Base = new OAuth2(Logger.log, _discoveryUri, _clientId, _clientSecret);
                // When SoftwareKey is empty the plain token store is used, otherwise the E
                // variant; the same choice is made again when writing, so a token is written back
                // to the store it came from.
                if (string.IsNullOrEmpty(SoftwareKey))
                {
                    ReadOAuth2(configId, ref _realmId, ref _refreshToken);
                }
                else
                {
                    ReadEOAuth2(configId, ref _realmId, ref _refreshToken);
                }
                // No saved refresh token means no prior authorization, so the full token
                // acquisition runs instead of a refresh.
                if (string.IsNullOrEmpty(_refreshToken))
                {
                    GetOAuth2Tokens();
                }
                else {
                    // The refresh token is passed by ref and may come back changed, so it is
                    // persisted right after a successful refresh to keep the stored copy usable.
                    if (_oAuth2Base.PerformRefreshToken(_clientId, _clientSecret, ref _refreshToken, ref _accessToken))
                    {
                        if (string.IsNullOrEmpty(SoftwareKey))
                        {
                            WriteOAuth2(configId, _realmId, _refreshToken);
                        }
                        else
                        {
                            WriteEOAuth2(configId, _realmId, _refreshToken);
                        }
                    }
                    else
                    {
                        // On a failed refresh, the user is asked to reconnect only when
                        // retryConnection is set; cancelling the dialog throws, which the general
                        // catch below logs and rethrows.
                        if (retryConnection)
                        {
                            var dlg = new dlgConnectToQB();
                            if (dlg.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                            {
                                GetOAuth2Tokens();
                            }
                            else
                            {
                                throw new Exception("Connection to QuickBooks canceled. ");
                            }
                        }
                    }
                }
                // A single company-info query serves as the connection check; its result is only
                // used to confirm the call succeeds.
                var qboBaseQuery = $"query?query=select  * from companyinfo";
                var responseXmlStr = QboApiCall(qboBaseQuery);
                QBConnected = true;
            }
            catch (WebException dex)
            {
                // An Unauthorized response from the check or from token handling leads to a fresh
                // token acquisition; other web errors end here without rethrowing.
                if (dex.Message.Contains("Unauthorized"))
                {
                    GetOAuth2Tokens();
                }
            }
            catch (Exception ex)
            {
                Logger.log.Error("Error peforming OAuth ", ex);
                // Errors whose message mentions an ActiveX control are rethrown with a message
                // asking the user to retry with a single account.
                if (ex.Message.Contains("ActiveX control")) {
                    throw new Exception("Connection to QuickBooks failed.  Please retry review as a single account instead of all.");
                }
                throw ex;
            }
        }
        /// <summary>
        /// this is a method that sees if there is already a file for this configuration id
        /// </summary>
        public static bool HasTokenFile(int configId)
        {
            // With no TokenLocation the token folder is a fixed subfolder of the user's roaming
            // application data folder; otherwise TokenLocation is used as given.
            string TokenFolderLocation = string.Empty;
            if (string.IsNullOrEmpty(TokenLocation))
            {
                if (!Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\\Selbemex Systems Inc\\"))
                    Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + @"\Zachary Systems Inc");
                TokenFolderLocation = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + @"\Zachary Systems Inc";
            }
            else
            {
                TokenFolderLocation = TokenLocation;
            }
            // The file name carries the configuration id, for example eQBOToken-7.config for
            // config 7.
            return File.Exists(string.Format(@"{0}\eQBOToken-{1}.config", TokenFolderLocation, configId));
        }
        /// <summary>
        /// Uses the same folder and file name rules as HasTokenFile and deletes the file only if it
        /// exists.
        /// </summary>
        public static void DeleteTokenFile(int configId)
        {
            string TokenFolderLocation = string.Empty;
            if (string.IsNullOrEmpty(TokenLocation))
            {
                if (!Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\\Selbemex Systems Inc\\"))
                    Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + @"\Zachary Systems Inc");
                TokenFolderLocation = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + @"\Zachary Systems Inc";
            }
            else
            {
                TokenFolderLocation = TokenLocation;
            }
            var tokenFile = string.Format(@"{0}\eQBOToken-{1}.config", TokenFolderLocation, configId);
            if (File.Exists(tokenFile))
            {
                File.Delete(tokenFile);
            }
        }
        /// <summary>
        /// QBConnected is cleared only when DisconnectFromQBO returns normally; if it throws, the
        /// flag keeps its value.
        /// </summary>
        public override void Disconnect()
        {
            DisconnectFromQBO();
            QBConnected = false;
        }
        /// <summary>
        /// this will disconnect the application from the quickbooks login
        /// </summary>
        public void DisconnectFromQBO()
        {
            Logger.log.Info("Enter disconnect application from QuickBooks Online for config:" + GConfigId.ToString());

            // Starts empty so the finally block can still run File.Exists; an empty path returns
            // false, so nothing is deleted if the path was never built.
            string tokenFile = string.Empty;
            try
            {
                // Without TokenLocation the path points to a QboOAuth2-{id}.config file in the
                // application data subfolder; with it, to eQBOToken-{id}.config in that folder.
                if (string.IsNullOrEmpty(TokenLocation))
                {
                    tokenFile = string.Format(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) +
                                            @"\Zachary Systems Inc\QboOAuth2-{0}.config", GConfigId.ToString());
                }
                else
                {
                    tokenFile = string.Format(TokenLocation + @"\eQBOToken-{0}.config", GConfigId.ToString());
                }
                // A new OAuth2 object is built from the credentials chosen in the constructor
                // before revoking both tokens.
                _oAuth2Base = new OAuth2(Logger.log, _discoveryUri, _clientId, _clientSecret);
                _oAuth2Base.PerformRevokeToken(_clientId, _clientSecret, _accessToken, _refreshToken);
                Logger.log.Info("Disconnected application from QuickBooks Online for config:" + GConfigId.ToString());
            }
            catch (Exception ex)
            {
                // Logged at Info level, then rethrown unchanged so callers see the revoke failure.
                Logger.log.Info("Error occurred disconnecting application from QuickBooks Online for config:" + GConfigId.ToString(), ex);
                throw;
            }
            finally {
                // Runs whether or not the revoke succeeded, so the local token file is removed
                // either way.
                if (System.IO.File.Exists(tokenFile))
                {
                    System.IO.File.Delete(tokenFile);
                }
            }
        }
        public override void Dispose()  {
        }
        #region GETTERS
        /// <summary>
        /// The filter is appended after Active=True and so must start with " and ", as the account
        /// getters below pass it; an empty filter returns every active account.
        /// </summary>
        protected virtual AccountsDataTable GetAccounts(string filter)
        {
            Logger.log.Debug("Getting Accounts");

            var myDataTable = new AccountsDataTable();
            var qboBaseCountQuery = $"query?query=select  count(*) from Account where Active=True {filter}";
            // Count first, so the loop knows when all rows are loaded.
            var responseXmlStr = QboApiCall(qboBaseCountQuery).ToString();
            int returnedCount = GetReturnCount(responseXmlStr);
            Logger.log.Debug("Getting Accounts-Count:" +returnedCount.ToString());
            // Caps page requests at count/1000 + 1; for 2500 accounts the cap is 3 and pages start
            // at 1, 1001 and 2001, and a count of 0 skips the loop.
            int Threshold = (returnedCount / 1000) + 1;
            int iterator = 0;
            int ordinalPosition = 1;
            while ((myDataTable.Count < returnedCount) && (iterator < Threshold))
            {
                iterator++;
                // The next start position follows the rows already loaded; if a page adds no rows,
                // the same position is asked for again until the cap stops the loop.
                ordinalPosition = myDataTable.Count + 1;
                var qboBaseQuery = $"query?query=select  FullyQualifiedName,Name,AcctNum,AccountType from Account where Active=True {filter} STARTPOSITION {ordinalPosition} MAXRESULTS 1000";
                Logger.log.Debug("Getting Accounts-URL:" + System.Environment.NewLine + qboBaseQuery);
                var responseStr = QboApiCall(qboBaseQuery);
                Logger.log.Debug("Getting Accounts-Response:" + responseStr);
                ParseResponse(responseStr, "Account", myDataTable, accountRowMapper);
                // DisplayName is recomputed for every row after each page, including rows from
                // earlier pages.
                foreach (AccountsRow row in myDataTable.Rows)
                {
                    row.DisplayName = CreateDisplayName(row.FullName);
                }
                // Marks the rows unchanged so the table holds no pending edits when returned.
                myDataTable.AcceptChanges();
            }
            Logger.log.Debug("Getting Accounts-returned: " + myDataTable.Count.ToString());
            return myDataTable;
        }
        /// <summary>
        /// Each account getter sends one AccountType clause into GetAccounts, so every call makes a
        /// count request plus one or more page requests.
        /// </summary>
        public override AccountsDataTable GetAPAccts()
        {
            return GetAccounts(" and AccountType='Accounts Payable'");
        }
        public override AccountsDataTable GetARAccts()
        {
            return GetAccounts(" and AccountType='Accounts Receivable'");
        }
        /// <summary>
        /// The empty filter leaves only Active=True in the query.
        /// </summary>
        public override AccountsDataTable GetAllAccounts()
        {
            return GetAccounts("");
        }
        public override AccountsDataTable GetBankAccts()
        {
            return GetAccounts(" and AccountType='Bank'");
        }
        public override AccountsDataTable GetCGSAccts()
        {
            return GetAccounts(" and AccountType='Cost of Goods Sold'");
        }
        public override AccountsDataTable GetCreditCardAccts()
        {
            return GetAccounts(" and AccountType='Credit Card'");
        }
        public override AccountsDataTable GetCurrentAssetAccts()
        {
            return GetAccounts(" and AccountType='Bank'");
        }
        public override AccountsDataTable GetEquityAccts()
        {
            return GetAccounts(" and AccountType='Equity'");
        }
        public override AccountsDataTable GetExpAccts()
        {
            return GetAccounts(" and AccountType='Expense'");
        }
        public override AccountsDataTable GetFixedAssetAccts()
        {
            return GetAccounts(" and AccountType='Fixed Assets'");
        }
        public override AccountsDataTable GetIncAccts()
        {
            return GetAccounts(" and AccountType='Income'");
        }
        public override AccountsDataTable GetLongLiabAccts()
        {
            return GetAccounts(" and AccountType='Long Term Liabilities'");
        }
        public override AccountsDataTable GetNonPostingAccts()
        {
            return GetAccounts(" and AccountType='Bank'");
        }
        public override AccountsDataTable GetOtherAssetsAccts()
        {
            return GetAccounts(" and AccountType='Other Assets'");
        }
        public override AccountsDataTable GetOtherCurrentAccts()
        {
            return GetAccounts(" and AccountType='Other Current Asset'");
        }
        public override AccountsDataTable GetOtherCurrentLiabAccts()
        {
            return GetAccounts(" and AccountType='Other Current Liability'");
        }
        public override AccountsDataTable GetOtherExpAccts()
        {
            return GetAccounts(" and AccountType='Other Expense'");
        }
        public override AccountsDataTable GetOtherIncAccts()
        {
            return GetAccounts(" and AccountType='Other Income'");
        }

        
        public override ComboDisplayDataTable GetLocations()
        {
            Logger.log.Debug("Getting Location");
            var myDataTable = new ComboDisplayDataTable();
            // All three placeholders are filled with empty strings, giving a count of active
            // Department records with no extra filter.
            var qboBaseCountQuery = string.Format(LOCATIONCOUNTQUERY, "", "", "");
            var responseXmlStr = QboApiCall(qboBaseCountQuery);
            int returnedCount = GetReturnCount(responseXmlStr);
            Logger.log.Debug("Getting Items-Retrieving:" + returnedCount.ToString());
            int Threshold = (returnedCount / 1000) + 1;
            int iterator = 0;
            int ordinalPosition = 1;
            // Page requests are capped. The loop stops once the loaded rows reach the reported count
            // or the cap is reached.
            while ((myDataTable.Count < returnedCount) && (iterator < Threshold))
            {
                iterator++;
                ordinalPosition = myDataTable.Count + 1;
                // Locations are read from the Department entity, starting at the current row count
                // plus one.
                var qboBaseQuery = $"query?query=select * from Department where Active=True {"" } STARTPOSITION {ordinalPosition} MAXRESULTS 1000";
                Logger.log.Debug("Getting location-URL:" + qboBaseQuery);
                var responseStr = QboApiCall(qboBaseQuery);
                Logger.log.Debug("Getting Locations-Response:" + System.Environment.NewLine + responseStr);
                ParseResponse(responseStr, "Department", myDataTable, locationRowMapper);
                foreach (ComboDisplayRow row in myDataTable.Rows)
                {
                    // Rows with a FullName get a built display name; rows without one copy
                    // DisplayName into FullName, so both columns end up set.
                    if (!string.IsNullOrEmpty(row.FullName))
                        row.DisplayName = CreateDisplayName(row.FullName);
                    else
                        row.FullName = row.DisplayName;
                }
                myDataTable.AcceptChanges();
            }
            Logger.log.Debug("Getting Locations-Returned:" + myDataTable.Count.ToString());

            return myDataTable;
        }

        public override ComboDisplayDataTable GetItems()
        {
            Logger.log.Debug("Getting Items");
            var myDataTable = new ComboDisplayDataTable();

            // The realm id fills {0}, which the item template does not use, so only {1} (empty)
            // affects the query text.
            var qboBaseCountQuery = string.Format(ITEMCOUNTQUERY, _realmId, "", "");
            var responseXmlStr = QboApiCall(qboBaseCountQuery);
            int returnedCount = GetReturnCount(responseXmlStr);
            Logger.log.Debug("Getting Items-Retrieving:" + returnedCount.ToString());
            int Threshold = (returnedCount / 1000) + 1;
            int iterator = 0;
            int ordinalPosition = 1;
            while ((myDataTable.Count < returnedCount) && (iterator < Threshold))
            {
                iterator++;
                ordinalPosition = myDataTable.Count + 1;
                var qboBaseQuery = $"query?query=select * from Item where Active=True {""} STARTPOSITION {ordinalPosition} MAXRESULTS 1000";
                Logger.log.Debug("Getting items-URL:" + qboBaseQuery);
                string itemResponseStr = QboApiCall(qboBaseQuery).ToString();
                // Drops characters that XmlConvert.IsXmlChar rejects, such as most control
                // characters, before parsing; since surrogate halves also fail that test,
                // characters outside the Basic Multilingual Plane are removed too.
                string cleanedResponseStr = new string(itemResponseStr.Where(ch => XmlConvert.IsXmlChar(ch)).ToArray());
                Logger.log.Debug("Getting items-Response:" + System.Environment.NewLine + cleanedResponseStr);
                ParseResponse(cleanedResponseStr, "Item", myDataTable, itemRowMapper);
                foreach (ComboDisplayRow row in myDataTable.Rows)
                {
                    if (!string.IsNullOrEmpty(row.FullName))
                        row.DisplayName = CreateDisplayName(row.FullName);
                    else
                        row.FullName = row.DisplayName;
                }
                myDataTable.AcceptChanges();
            }
            Logger.log.Debug("Getting items-Returned:" + myDataTable.Count.ToString());
            return myDataTable;
        }
        /// <summary>
        /// No API call is made; the method always returns an empty table.
        /// </summary>
        public override ComboDisplayDataTable GetPayrollItems()
        {
            Logger.log.Debug("Getting Payroll Items");
            var myDataTable = new ComboDisplayDataTable();

            Logger.log.Debug("Getting Payroll items-Returned:" + myDataTable.Count.ToString());
            return myDataTable;
        }
        #endregion GETTERS
    }
}

/*
 * Connects to QuickBooks Online over OAuth 1.0a with HMAC-SHA1 signing, keeps one access token per
 * configuration on disk, and holds the lazily loaded lookup tables and query URL templates that
 * other parts of this partial class use. The constructor builds a session and loads a stored token
 * through GetAuthorizeToken, which falls back to the interactive getAccessToken flow. It then
 * checks the token with a companyinfo request; an Unauthorized web error deletes the stored token
 * files and runs authorization again. Tokens live in two files: one named by config id that holds
 * the realm id, and one named by realm id that holds the serialized token. The token file is
 * encrypted with DPAPI for the current Windows user when no shared TokenLocation is set. Each row
 * of a row mapper pairs two names, and the right-hand names match QuickBooks fields used in the
 * query templates, such as FullyQualifiedName and AcctNum.
 */
using System;
using System.Xml;
using DevDefined.OAuth.Consumer;
using DevDefined.OAuth.Framework;
using System.Linq;
using VelvoTix.CommonClasses;
using VelvoTix.CommonClasses.CommonEnums;
using VelvoTix.CommonClasses.CommonTables;
using System.Data;
using System.Windows.Forms;
using System.Xml.Serialization;
using System.IO;
using System.Text;
using System.Security.Cryptography;
using AcctingBaseClass;

namespace QuickBooksOnline
{
    public partial class QBOProvider : AcctSoftBaseClass
    {
        /// <summary>
        /// Built in the constructor. Its AccessToken carries the Realm that the constructor's
        /// companyinfo URL uses after the base URL, the same position the templates below give to
        /// {0}.
        /// </summary>
        protected IOAuthSession QBOSession;
        /// <summary>
        /// Starts as true, so the production consumer credentials and productionUrlBase are chosen
        /// unless this is changed before those choices are made.
        /// </summary>
        protected bool isProduction = true;
        private int _CurrentRequestId = 0;

        /// <summary>
        /// Post-increment: each read returns the current value and then advances it. The
        /// constructor sets the backing field to 1, so the first read yields 1, the next 2, and so
        /// on.
        /// </summary>
        protected int CurrentRequestId { get { _CurrentRequestId++; return _CurrentRequestId - 1; } }

        /// <summary>
        /// The base URL goes in front of the realm id when request URLs are built; isProduction
        /// picks between this and the sandbox base.
        /// </summary>
        protected const string productionUrlBase = "https://qb.sbfinance.intuit.com/v3/company";
        protected const string sandboxUrlBase = "https://sandbox-quickbooks.api.intuit.com/v3/company";
        /// <summary>
        /// The request-token, user-authorization and access-token endpoints are passed together to
        /// every OAuthSession built in this file; userAuthorizeUrl also starts the browser URL in
        /// getAccessToken.
        /// </summary>
        private string requestUrl = "https://oauth.intuit.com/oauth/v1/get_request_token";
        private string userAuthorizeUrl = "https://appcenter.intuit.com/Connect/Begin";
        private string accessUrl = "https://oauth.intuit.com/oauth/v1/get_access_token";

        /// <summary>
        /// ID appears on both sides, so that column keeps the same name under either naming.
        /// </summary>
        private string[,] accountRowMapper = {{ "FullName",   "FullyQualifiedName"},
                                              { "Name",       "Name"              },
                                              { "AccountNumber", "AcctNum"},
                                              { "AcctType",  "AccountType"  },
                                              { "ID",  "ID"  }};
        /// <summary>
        /// Two left-hand names, DisplayName and Name, both read the QuickBooks DisplayName field,
        /// and EditSequence carries the SyncToken value.
        /// </summary>
        private string[,] vendorRowMapper = { { "ListID","ID"},
                                              { "FullName","FullyQualifiedName"},
                                              {"DisplayName", "DisplayName" },
                                              {"Name","DisplayName"},
                                              { "AccountNumber", "AcctNum"},
                                              { "EditSequence", "SyncToken" } };

        /// <summary>
        /// Name maps to FullyQualifiedName here, not to a short name, so nested classes show their
        /// full path under both FullName and Name.
        /// </summary>
        private string[,] classRowMapper = {  { "ID", "ID"},
                                            {"FullName", "FullyQualifiedName"},
                                            {"Name", "FullyQualifiedName"},
                                            { "DisplayName", "Name"} };

        private string[,] customerRowMapper = {    { "ID", "ID"},
                                                { "ListID", "ID"},
                                                {"FullName","FullyQualifiedName"},
                                                {"Name","DisplayName"},
                                                { "FirstName", "GivenName"},
                                                {"LastName", "FamilyName"} };

        /// <summary>
        /// FullName, Name and DisplayName all take the employee's DisplayName, because this mapper
        /// has no FullyQualifiedName entry.
        /// </summary>
        private string[,] employeeRowMapper = { {"ListID","ID"},
                                                {"FullName","DisplayName"},
                                                {"Name","DisplayName"},
                                                {"DisplayName", "DisplayName" },
                                                { "FirstName", "GivenName"},
                                                {"LastName", "FamilyName"}
                                               };

        private string[,] itemRowMapper = { {"ListID","ID"},
                                            {"FullName","Name"},
                                            {"DisplayName","Name"},
                                            {"Desc", "Description" },
                                            { "DataType", "Type"},
                                            {"Price","UnitPrice"} };

        private string[,] locationRowMapper = {{"ListID","ID"},
                                               {"FullName","Name"},
                                               {"DisplayName","Name"},
                                               {"Desc", "Description" } };

        /// <summary>
        /// Both TxnId and AcctSoftID map to Id, so one QuickBooks id fills two local columns.
        /// </summary>
        private string[,] bankTransactionRowMapper = {{"TxnId", "Id"},
                                                        {"RefNo", "DocNumber"},
                                                        {"Memo", "PrivateNote"},
                                                        {"Payee", "EntityRef"},
                                                       {"TranType", "PaymentType" },
                                                        {"BankAcct", "AccountRef"},
                                                       {"TranDate", "TxnDate" },
                                                       {"Amount", "TotalAmt" },
                                                        {"AcctSoftID", "Id" },
                                                        { "TranClass", "ClassRef" },
                                                        { "CustomerJob", "CustomrJob"} };

        private string[,] journalRowMapper = {{"TxnId", "Id"},
                                                        {"RefNo", "DocNumber"},
                                                        { "Adjustment", "Adjustment" }};

        private string[,] depositRowMapper = {{"TxnId", "Id"},
                                               { "TranDate", "TxnDate" }};

        private string[,] timeActivityRowMapper = { { "TxnId", "Id" } };

        /// <summary>
        /// Each cached DataView below wraps its table on first read, and assigning null makes the
        /// next read build a new view. This one calls GetLocations directly, so a rebuild
        /// refetches. The other views wrap cached table properties and only see fresh data if that
        /// property was also reset.
        /// </summary>
        private DataView _dvLocations;
        private DataView dvLocations
        {
            get
            {
                if (_dvLocations == null)
                    _dvLocations = new DataView(GetLocations());
                return _dvLocations;
            }

            set
            {
                _dvLocations = value;
            }
        }

        private DataView _dvAccounts;
        private DataView dvAccounts
        {
            get
            {
                if (_dvAccounts == null)
                    _dvAccounts = new DataView(this.AllAccounts);
                return _dvAccounts;
            }

            set
            {
                _dvAccounts = value;
            }
        }

        private DataView _dvItems;
        private DataView dvItems
        {
            get
            {
                if (_dvItems == null)
                    _dvItems = new DataView(this.Items);
                return _dvItems;
            }

            set
            {
                _dvItems = value;
            }
        }

        private DataView _dvClasses;
        private DataView dvClasses
        {
            get
            {
                if (_dvClasses == null)
                    _dvClasses = new DataView(this.AllClasses);
                return _dvClasses;
            }

            set
            {
                _dvClasses = value;
            }
        }

        private DataView _dvCheckPayees;
        private DataView dvCheckPayees
        {
            get
            {
                if (_dvCheckPayees == null)
                    _dvCheckPayees = new DataView(this.AllCheckPayees);
                return _dvCheckPayees;
            }

            set
            {
                _dvCheckPayees = value;
            }
        }

        private DataView _dvCustomerJobs;
        private DataView dvCustomerJobs
        {
            get
            {
                if (_dvCustomerJobs == null)
                    _dvCustomerJobs = new DataView(this.AllCustomerJobs);

                return _dvCustomerJobs;
            }

            set
            {
                _dvCustomerJobs = value;
            }
        }

        private DataView _dvEmployees;
        private DataView dvEmployees
        {
            get
            {
                if (_dvEmployees == null)
                    _dvEmployees = new DataView(Employees);
                return _dvEmployees;
            }

            set
            {
                _dvEmployees = value;
            }
        }
        
        private DataView _dvPayrollItems;
        private DataView dvPayrollItems
        {
            get
            {
                if (_dvPayrollItems == null)
                    _dvPayrollItems = new DataView(this.PayrollItems);
                return _dvPayrollItems;
            }

            set
            {
                _dvPayrollItems = value;
            }
        }

        /// <summary>
        /// Filled by GetItems on first read. Assigning null makes the next read fetch again, and
        /// dvItems wraps whatever table this returns when the view is first built.
        /// </summary>
        private ComboDisplayDataTable _Items;
        public ComboDisplayDataTable Items
        {
            get
            {
                if (_Items == null)
                    _Items = GetItems();
                return _Items;
            }

            set
            {
                _Items = value;
            }
        }

        /// <summary>
        /// Same lazy pattern as Items: filled by GetPayrollItems on first read and refetched after
        /// null is assigned.
        /// </summary>
        private ComboDisplayDataTable _PayrollItems;
        public ComboDisplayDataTable PayrollItems
        {
            get
            {
                if (_PayrollItems == null)
                    _PayrollItems = GetPayrollItems();
                return _PayrollItems;

            }
            set
            {
                _PayrollItems = value;
            }
        }

        /// <summary>
        /// Lazily filled by GetAllAccounts; dvAccounts builds its view over this table.
        /// </summary>
        private AccountsDataTable _AllAccounts;
        public AccountsDataTable AllAccounts
        {
            get
            {
                if (_AllAccounts == null)
                    _AllAccounts = GetAllAccounts();

                return _AllAccounts;
            }

            set
            {
                _AllAccounts = value;
            }
        }

        /// <summary>
        /// Lazily filled by GetEmployees; dvEmployees wraps this table.
        /// </summary>
        private EmployeesDataTable _Employees;
        public EmployeesDataTable Employees
        {
            get
            {
                if (_Employees == null)
                    _Employees = GetEmployees();
                return _Employees;
            }

            set
            {
                _Employees = value;
            }
        }

        /// <summary>
        /// The getter fills this from GetCheckPayees on first read.
        /// </summary>
        private ComboDisplayDataTable _AllCheckPayees;
        public ComboDisplayDataTable AllCheckPayees
        {
            get
            {
                if (_AllCheckPayees == null)
                    _AllCheckPayees = GetCheckPayees();

                return _AllCheckPayees;
            }

            // The assigned value is not stored: any assignment, null included, calls
            // GetCheckPayees again right away and caches that result.
            set
            {
                _AllCheckPayees = GetCheckPayees();
            }
        }

        /// <summary>
        /// Lazily filled by GetClasses; dvClasses wraps this table.
        /// </summary>
        private ClassesDataTable _AllClasses;
        public ClassesDataTable AllClasses
        {
            get
            {
                if (_AllClasses == null)
                    _AllClasses = GetClasses();

                return _AllClasses;
            }

            set
            {
                _AllClasses = value;
            }
        }

        /// <summary>
        /// Private, unlike the other cached tables. It is filled by GetCustomerJobs(true) on first
        /// read and wrapped by dvCustomerJobs.
        /// </summary>
        private CustomersDataTable _AllCustomerJobs;
        private CustomersDataTable AllCustomerJobs
        {
            get
            {
                if (_AllCustomerJobs == null)
                    _AllCustomerJobs = GetCustomerJobs(true);

                return _AllCustomerJobs;
            }

            set
            {
                _AllCustomerJobs = value;
            }
        }

        /// <summary>
        /// Lazily filled by GetVendors and replaced by whatever is assigned.
        /// </summary>
        private VendorsDataTable _AllVendors;
        public VendorsDataTable AllVendors
        {
            get
            {
                if (_AllVendors == null)
                    _AllVendors = GetVendors();

                return _AllVendors;
            }

            set
            {
                _AllVendors = value;
            }
        }

        /// <summary>
        /// {0} is the realm id, {1} is an extra filter, {2} is the base URL and {3} is the 1-based
        /// start position. Each page holds up to 1000 active accounts.
        /// </summary>
        private const string ACCOUNTQUERY = "{2}/{0}/query?query=select  FullyQualifiedName,Name,AcctNum,AccountType from Account where Active=True {1} STARTPOSITION {3} MAXRESULTS 1000";
        /// <summary>
        /// Uses the same {0}, {1} and {2} as ACCOUNTQUERY, with no paging, so it returns one count
        /// for the whole filtered set.
        /// </summary>
        private const string ACCOUNTQUERYCOUNT = "{2}/{0}/query?query=select  count(*) from Account where Active=True {1}";

        /// <summary>
        /// The placeholder order differs from ACCOUNTQUERY: here {3} is the base URL and {2} the
        /// start position. {1} follows "Active=True" directly, so a filter must begin with its own
        /// connector, such as "and".
        /// </summary>
        private const string VENDORQUERY = "{3}/{0}/query?query=select * from Vendor where Active=True {1} STARTPOSITION {2} MAXRESULTS 1000";
        private const string VENDORCOUNTQUERY = "{2}/{0}/query?query=select count(*) from Vendor where Active=True {1} ";
        /// <summary>
        /// {1} becomes the RequestID query parameter; CurrentRequestId gives a new number on each
        /// read.
        /// </summary>
        private const string VENDORADD = "{2}/{0}/vendor?RequestID={1}";
        /// <summary>
        /// Same placeholders as VENDORADD, with operation=update added for changing an existing
        /// vendor.
        /// </summary>
        private const string VENDORUPDATE = "{2}/{0}/vendor?operation=update&RequestID={1} sparse=\"true\" ";

        /// <summary>
        /// Selects only ID, FullyQualifiedName and SyncToken, so other Class fields are not in the
        /// result.
        /// </summary>
        private const string CLASSQUERY = "{3}/{0}/query?query=select ID,FullyQualifiedName,SyncToken from Class where Active=True {1} STARTPOSITION {2} MAXRESULTS 1000";
        private const string CLASSCOUNTQUERY = "{2}/{0}/query?query=select count(*) from Class where Active=True {1} ";

        /// <summary>
        /// Same {3}-base, {2}-start order as VENDORQUERY, over active customers only.
        /// </summary>
        private const string CUSTOMERQUERY = "{3}/{0}/query?query=select * from Customer where Active=True {1} STARTPOSITION {2} MAXRESULTS 1000";
        private const string CUSTOMERCOUNTQUERY = "{2}/{0}/query?query=select count(*) from Customer where Active=True {1} ";
        /// <summary>
        /// The add and update URLs for customers share the layout of the vendor ones: {0} realm,
        /// {1} request id, {2} base.
        /// </summary>
        private const string CUSTOMERADD = "{2}/{0}/customer?RequestID={1}";
        private const string CUSTOMERUPDATE = "{2}/{0}/customer?operation=update&RequestID={1} sparse=\"true\"";

        /// <summary>
        /// Active employees, paged 1000 at a time, with {3} as base and {2} as start like the other
        /// list queries.
        /// </summary>
        private const string EMPLOYEEQUERY = "{3}/{0}/query?query=select * from Employee where Active=True {1} STARTPOSITION {2} MAXRESULTS 1000";
        private const string EMPLOYEECOUNTQUERY = "{2}/{0}/query?query=select count(*) from employee where Active=True {1} ";

        /// <summary>
        /// Item and Department queries use the same {3}-base, {2}-start layout; Department is the
        /// entity behind the locations table.
        /// </summary>
        private const string ITEMQUERY = "{3}/{0}/query?query=select * from Item where Active=True {1} STARTPOSITION {2} MAXRESULTS 1000";
        private const string ITEMCOUNTQUERY = "{2}/{0}/query?query=select count(*) from Item where Active=True {1} ";
        /// <summary>
        /// {1} is the request id and {2} the base URL, as in the other add URLs.
        /// </summary>
        private const string ITEMRADD = "{2}/{0}/item?RequestID={1}";

        private const string LOCATIONQUERY = "{3}/{0}/query?query=select * from Department where Active=True {1} STARTPOSITION {2} MAXRESULTS 1000";
        private const string LOCATIONCOUNTQUERY = "{2}/{0}/query?query=select count(*) from Department where Active=True {1} ";

        /// <summary>
        /// From here on, {1} comes right after "where", so it must be a full condition, not one
        /// that starts with "and". {2} is the base and {3} the start position, as in ACCOUNTQUERY.
        /// </summary>
        private const string PURCHASEQUERY = "{2}/{0}/query?query=select  * from Purchase where {1} STARTPOSITION {3} MAXRESULTS 1000";
        private const string PURCHASEQUERYCOUNT = "{2}/{0}/query?query=select  count(*) from Purchase where {1}";
        
        /// <summary>
        /// The filter is joined with "and" to PaymentType='Check', so {1} must be a complete
        /// condition that can stand after it.
        /// </summary>
        private const string CHECKQUERY = "{2}/{0}/query?query=select  * from Purchase where PaymentType='Check' and {1} STARTPOSITION {3} MAXRESULTS 1000";
        private const string CHECKQUERYCOUNT = "{2}/{0}/query?query=select  count(*) from Purchase where PaymentType='Check' and {1}";
        
        /// <summary>
        /// Matches both the CreditCard and Expense payment types, so expense-type purchases fall
        /// into this set too.
        /// </summary>
        private const string CREDITCARDQUERY = "{2}/{0}/query?query=select  * from Purchase where PaymentType in ('CreditCard','Expense') and {1} STARTPOSITION {3} MAXRESULTS 1000";
        private const string CREDITCARDQUERYCOUNT = "{2}/{0}/query?query=select  count(*) from Purchase where PaymentType in ('CreditCard','Expense') and {1}";
        
        /// <summary>
        /// Posts a new Purchase; checks and card charges share this endpoint.
        /// </summary>
        private const string ADDPURCHASE = "{2}/{0}/purchase?RequestID={1}";

        /// <summary>
        /// Bill payments use the same where-condition layout as purchases.
        /// </summary>
        private const string BILLPAYMENTQUERY = "{2}/{0}/query?query=select  * from BillPayment where {1} STARTPOSITION {3} MAXRESULTS 1000";
        private const string BILLPAYMENTQUERYCOUNT = "{2}/{0}/query?query=select  count(*) from BillPayment where {1}";

        /// <summary>
        /// JournalEntry queries, count and add follow the purchase layout; journalRowMapper maps
        /// their Id and DocNumber.
        /// </summary>
        private const string JOURNALQUERY = "{2}/{0}/query?query=select  * from JournalEntry where {1} STARTPOSITION {3} MAXRESULTS 1000";
        private const string JOURNALEQUERYCOUNT = "{2}/{0}/query?query=select  count(*) from JournalEntry where {1}";
        private const string ADDJOURNAL = "{2}/{0}/journalentry?RequestID={1}";
        
        /// <summary>
        /// Deposit query, count and add; depositRowMapper maps Id and TxnDate.
        /// </summary>
        private const string DEPOSITQUERY = "{2}/{0}/query?query=select  * from Deposit where {1} STARTPOSITION {3} MAXRESULTS 1000";
        private const string DEPOSITQUERYCOUNT = "{2}/{0}/query?query=select  count(*) from Deposit where {1}";
        private const string ADDDEPOSIT = "{2}/{0}/deposit?RequestID={1}";

        /// <summary>
        /// Time activity query, count and add, in the same layout.
        /// </summary>
        private const string TIMEACTIVITYQUERY = "{2}/{0}/query?query=select  * from timeactivity where {1} STARTPOSITION {3} MAXRESULTS 1000";
        private const string TIMEACTIVITYQUERYCOUNT = "{2}/{0}/query?query=select  count(*) from timeactivity where {1}";
        private const string ADDTIMEACTIVITY = "{2}/{0}/timeactivity?RequestID={1}";

        /// <summary>
        /// Invoice and credit memo queries below take a full where-condition in {1}.
        /// </summary>
        private const string INVOICEQUERY = "{2}/{0}/query?query=select  * from Invoice where {1} STARTPOSITION {3} MAXRESULTS 1000";
        private const string INVOICEEQUERYCOUNT = "{2}/{0}/query?query=select  count(*) from Invoice where {1}";
        private const string ADDINVOICE = "{2}/{0}/invoice?RequestID={1}";

        private const string CUSTOMERCREDITQUERY = "{2}/{0}/query?query=select  * from creditmemo where {1} STARTPOSITION {3} MAXRESULTS 1000";
        private const string CUSTOMERCREDITQUERYCOUNT = "{2}/{0}/query?query=select  count(*) from creditmemo where {1}";
        private const string ADDCUSTOMERCREDIT = "{2}/{0}/creditmemo?RequestID={1}";

        /// <summary>
        /// {3} is the STARTPOSITION the caller passes, and each call returns at most 1000 bills. The
        /// vendor credit query below works the same way.
        /// </summary>
        private const string BILLQUERY = "{2}/{0}/query?query=select  * from bill where {1} STARTPOSITION {3} MAXRESULTS 1000";
        /// <summary>
        /// Counts bills matching the same {1} condition, with no paging.
        /// </summary>
        private const string BILLQUERYCOUNT = "{2}/{0}/query?query=select  count(*) from bill where {1}";

        private const string VENDORCREDITQUERY = "{2}/{0}/query?query=select  * from vendorcredit where {1} STARTPOSITION {3} MAXRESULTS 1000";
        private const string VENDORCREDITQUERYCOUNT = "{2}/{0}/query?query=select  count(*) from vendorcredit where {1}";

        /// <summary>
        /// Names the pointer token file and appears in the log messages; set first in the
        /// constructor.
        /// </summary>
        public int GConfigId;
        private IOAuthSession ClientSession;
        
        /// <summary>
        /// Sets up the signed session and loads a token. If the companyinfo probe fails with
        /// Unauthorized, stored token files are deleted and authorization runs again. Other
        /// exceptions are rethrown to the caller.
        /// </summary>
        public QBOProvider(int configId)
        {
            try
            {
                Logger log = new Logger();
                this.GConfigId = configId;
                // Resets the request counter, so the first CurrentRequestId read after
                // construction returns 1.
                this._CurrentRequestId = 1;

                // HMAC-SHA1 is the signature method of OAuth 1.0a; every session in this file uses
                // it.
                var ctx = new OAuthConsumerContext
                {
                    SignatureMethod = SignatureMethod.HmacSha1
                };
                if (isProduction)
                {
                    ctx.ConsumerKey = "YOUR_PRODUCTION_CONSUMER_KEY";
                    ctx.ConsumerSecret = "YOUR_PRODUCTION_CONSUMER_SECRET";
                }
                else
                {
                    ctx.ConsumerKey = "YOUR_SANDBOX_CONSUMER_KEY";
                    ctx.ConsumerSecret = "YOUR_SANDBOX_CONSUMER_SECRET";
                }
                this.QBOSession = new OAuthSession(ctx, requestUrl, userAuthorizeUrl, accessUrl, callBackUrl);

                // May open the authorization dialog when no usable token is stored. If the user
                // cancels, the token is null and the constructor returns early without the probe
                // request.
                this.QBOSession.AccessToken = GetAuthorizeToken();
                if (this.QBOSession.AccessToken == null)
                    return;


                // Builds the companyinfo URL from the base and the token's realm. A rejected token
                // surfaces here as a WebException, which the catch below handles.
                string strURL = string.Format("{0}/{1}/query?query=select  * from companyinfo", (isProduction ? productionUrlBase : sandboxUrlBase), this.QBOSession.AccessToken.Realm);
                // Keeps only characters that XmlConvert.IsXmlChar accepts, so the text can be
                // parsed as XML.
                string strResponse = new string(this.QBOSession.Request().Get().ForUrl(strURL).ToString().Where(ch => System.Xml.XmlConvert.IsXmlChar(ch)).ToArray());

            }
            catch (System.Net.WebException ex)
            {
                // Detects a rejected token by the message text only; other web errors drop out of
                // the catch without a second attempt.
                if (ex.Message.Contains("Unauthorized"))
                {
                    MessageBox.Show("QuickBooks Online needs to authorize the application.  Please ok button and follow QuickBooks Online prompts to authorize.", "Information", MessageBoxButtons.OKCancel);
                    // With no shared TokenLocation, only the config-id pointer file is deleted.
                    // That is enough to make GetAuthorizeToken take the interactive path.
                    if (string.IsNullOrEmpty(AcctingBaseClass.AcctSoftBaseClass.TokenLocation))
                    {
                        if (File.Exists(string.Format(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + @"\Zachary Systems Inc\QBOToken-{0}.config", this.GConfigId.ToString())))
                            File.Delete(string.Format(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + @"\Zachary Systems Inc\QBOToken-{0}.config", this.GConfigId.ToString()));
                    }
                    else
                    {
                        try
                        {
                            if (File.Exists(string.Format(AcctingBaseClass.AcctSoftBaseClass.TokenLocation + @"\QBOToken-{0}.config", configId.ToString())))
                            {
                                // Reads the realm id from the pointer file before deleting the
                                // file, so the realm-named token file can be found and deleted as
                                // well.
                                StreamReader sr = new StreamReader(string.Format(AcctingBaseClass.AcctSoftBaseClass.TokenLocation + @"\QBOToken-{0}.config", configId.ToString()));
                                string realmId = sr.ReadToEnd();
                                sr.Close();
                                File.Delete(string.Format(AcctingBaseClass.AcctSoftBaseClass.TokenLocation + @"\QBOToken-{0}.config", configId.ToString()));
                                if (File.Exists(string.Format(AcctingBaseClass.AcctSoftBaseClass.TokenLocation + @"\QBOToken-{0}.config", realmId)))
                                    File.Delete(string.Format(AcctingBaseClass.AcctSoftBaseClass.TokenLocation + @"\QBOToken-{0}.config", realmId));
                            }
                        }
                        catch (Exception)
                        {
                            // Failures while deleting are logged and swallowed, so the
                            // re-authorization below still runs.
                            Logger.log.Error(string.Format("Error deleting token {0}, realmid {1}", this.GConfigId, this.QBOSession.AccessToken.Realm));
                        }
                    }

                    // With the pointer file gone, this call normally reaches getAccessToken and
                    // asks the user to authorize again.
                    this.QBOSession.AccessToken = GetAuthorizeToken();
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Builds a separate session with the same credentials and loads the token through
        /// GetAuthorizeToken, which can prompt the user if no token is stored. It then sends a
        /// signed GET to the disconnect endpoint. The token files on disk are left in place.
        /// </summary>
        public void DisconnectFromQBO()
        {
            Logger.log.Info("Enter disconnect application from QuickBooks Online for config:" + GConfigId.ToString());
            string QBOConnectdisconnectUrl = "https://appcenter.intuit.com/api/v3/Connection/Disconnect";
            var ctx = new OAuthConsumerContext
            {
                SignatureMethod = SignatureMethod.HmacSha1
            };
            if (isProduction)
            {
                ctx.ConsumerKey = "YOUR_PRODUCTION_CONSUMER_KEY";
                ctx.ConsumerSecret = "YOUR_PRODUCTION_CONSUMER_SECRET";
            }
            else
            {
                ctx.ConsumerKey = "YOUR_SANDBOX_CONSUMER_KEY";
                ctx.ConsumerSecret = "YOUR_SANDBOX_CONSUMER_SECRET";
            }
            var session = new OAuthSession(ctx, requestUrl, userAuthorizeUrl, accessUrl, callBackUrl);


            try
            {
                session.AccessToken = GetAuthorizeToken();
                string strResponse = session.Request().Get().ForUrl(QBOConnectdisconnectUrl).ToString();
                Logger.log.Info("Disconnected application from QuickBooks Online for config:" + GConfigId.ToString());

            }
            catch (Exception ex)
            {
                // Failures are logged at Info level with the exception, then rethrown unchanged
                // with throw.
                Logger.log.Info("Error occurred disconnecting application from QuickBooks Online for config:" + GConfigId.ToString(), ex);
                throw;
            }
        }

        /// <summary>
        /// Runs the three-legged OAuth 1.0a flow: get a request token, show the authorize page in
        /// webviewAuthorization, then trade the verifier for an access token. The token is saved
        /// only after a companyinfo request succeeds with it, so a token the server rejects throws
        /// before anything is written. Returns null if the dialog is not closed with OK.
        /// </summary>
        private IToken getAccessToken()
        {
            try
            {
                IOAuthSession session = CreateSession();
                IToken requestToken = session.GetRequestToken();
                // The callback URL is URL-encoded because it travels as a query parameter of the
                // authorize URL.
                string strAuthURL = userAuthorizeUrl + "?oauth_token=" + requestToken.Token + "&oauth_callback=" +
                               UriUtility.UrlEncode(callBackUrl);

                webviewAuthorization wvAuthorization = new webviewAuthorization();
                wvAuthorization.NavigatetoAuthorization(strAuthURL);
                if (wvAuthorization.ShowDialog() == DialogResult.OK)
                {
                    // The verifier and realm id come from the web view after the user approves.
                    IToken accessToken = session.ExchangeRequestTokenForAccessToken(requestToken,wvAuthorization.OAuthVerifier);

                    // The realm is copied from the web view, not from the access token, and
                    // AuthorizedDate is stamped with the local time.
                    QBOTokenBase tokenBase = new QBOTokenBase()
                    {
                        Realm = wvAuthorization.RealmId,
                        ConsumerKey = accessToken.ConsumerKey,
                        Token = accessToken.Token,
                        TokenSecret = accessToken.TokenSecret,
                        AuthorizedDate = DateTime.Now
                    };
                    session.AccessToken = tokenBase;
                    string strURL = string.Format("{0}/{1}/query?query=select  * from companyinfo", (isProduction ? productionUrlBase : sandboxUrlBase), session.AccessToken.Realm);
                    string strResponse = session.Request().Get().ForUrl(strURL).ToString();

                    // Writes both the pointer file and the token file for GConfigId.
                    SaveAuthorizeToken(tokenBase, GConfigId);
                    MessageBox.Show("eZ Import is now connected to QuickBooks Online.");
                    return tokenBase;
                }
                else
                {
                    MessageBox.Show("Connection to QuickBooks Online failed.");
                    return null;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Builds a fresh session with the same credential choice as the constructor and
        /// DisconnectFromQBO.
        /// </summary>
        private IOAuthSession CreateSession()
        {
            var ctx = new OAuthConsumerContext
            {
                SignatureMethod = SignatureMethod.HmacSha1
            };
            if (isProduction)
            {
                ctx.ConsumerKey = "YOUR_PRODUCTION_CONSUMER_KEY";
                ctx.ConsumerSecret = "YOUR_PRODUCTION_CONSUMER_SECRET";
            }
            else
            {
                ctx.ConsumerKey = "YOUR_SANDBOX_CONSUMER_KEY";
                ctx.ConsumerSecret = "YOUR_SANDBOX_CONSUMER_SECRET";
            }
            return new OAuthSession(ctx, requestUrl, userAuthorizeUrl, accessUrl, callBackUrl);
        }

        /// <summary>
        /// Writes the config-id pointer file holding the realm id, then the realm-named token file.
        /// Several configurations pointing at one company share that token file, and the latest
        /// save wins. Without a TokenLocation, the AppData folder is created if needed and the
        /// token is DPAPI-encrypted.
        /// </summary>
        private void SaveAuthorizeToken(QBOTokenBase token, int configuration)
        {
            string tokenStr = "";
            string encResult = "";
            string strRootPath = "";

            if (string.IsNullOrEmpty(AcctingBaseClass.AcctSoftBaseClass.TokenLocation))
            {
                if (!Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + @"\Zachary Systems Inc\"))
                    Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + @"\Zachary Systems Inc");

                strRootPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + @"\Zachary Systems Inc";
            }
            else
            {
                strRootPath = AcctingBaseClass.AcctSoftBaseClass.TokenLocation;
            }



            // The pointer file contains only the realm text, which GetAuthorizeToken reads back to
            // find the token file.
            string strCompanyTokenPath = string.Format(strRootPath + @"\QBOToken-{0}.config", configuration.ToString());
            TextWriter writeFilecompany = new StreamWriter(strCompanyTokenPath);
            writeFilecompany.Write(token.Realm);
            writeFilecompany.Close();

            strCompanyTokenPath = string.Format(strRootPath + @"\QBOToken-{0}.config", token.Realm);
            TextWriter writeFilecompanyrealm = new StreamWriter(strCompanyTokenPath);


            // Serializes using the token's runtime type; GetAuthorizeToken deserializes with
            // typeof(QBOTokenBase).
            XmlSerializer serializer = new XmlSerializer(token.GetType());
            using (StringWriter writer = new StringWriter())
            {
                serializer.Serialize(writer, token);
                tokenStr = writer.ToString();
            }
            try
            {
                //Write it to a file                
                if (string.IsNullOrEmpty(AcctingBaseClass.AcctSoftBaseClass.TokenLocation))
                {
                    // UTF-16 bytes are encrypted with DPAPI in CurrentUser scope and stored as
                    // Base64. Only the same Windows user can decrypt them, and GetAuthorizeToken
                    // reverses these steps in the same order.
                    byte[] tokenArr = Encoding.Unicode.GetBytes(tokenStr);
                    byte[] encArr = ProtectedData.Protect(tokenArr, null, DataProtectionScope.CurrentUser);
                    encResult = Convert.ToBase64String(encArr);
                    writeFilecompanyrealm.Write(encResult);
                }
                else
                {
                    // With a TokenLocation set, the XML is written as plain text, which matches
                    // the plain read in GetAuthorizeToken's TokenLocation branch.
                    writeFilecompanyrealm.Write(tokenStr);
                }
            }
            catch (Exception ex)
            {
                // Write failures are only logged at Debug level and not rethrown, so the caller
                // carries on as if the save worked.
                Logger.log.Debug("Error writing the Authorization token for QBO Provider.", ex);

            }
            finally
            {
                // Both writers are closed here, so the pointer file is flushed even when writing
                // the token fails.
                writeFilecompanyrealm.Close();
                writeFilecompany.Close();
            }
        }
        /// <summary>
        /// Follows the pointer file to the realm-named token file. The two storage branches fail
        /// differently. With a TokenLocation, a missing or unreadable token file falls back to
        /// interactive authorization. In AppData, any read, decrypt or deserialize failure is
        /// logged and rethrown, and only a missing pointer file leads to the prompt.
        /// </summary>
        private IToken GetAuthorizeToken()
        {
            QBOTokenBase token = null;
            string file;
            Logger.log.Info("Getting authorization token for configuration: " + GConfigId.ToString());

            if (!string.IsNullOrEmpty(AcctingBaseClass.AcctSoftBaseClass.TokenLocation))
            {
                file = string.Format(AcctingBaseClass.AcctSoftBaseClass.TokenLocation + @"\QBOToken-{0}.config", GConfigId.ToString());
                if (File.Exists(file))
                {
                    StreamReader cfgStreamReader = null;
                    StreamReader tokenStreamReader = null;
                    try
                    {
                        cfgStreamReader = new StreamReader(file);
                        //convert to real file
                        string realmId = cfgStreamReader.ReadToEnd();
                        // Closed early so the token file can be opened; the second Close in
                        // finally does no harm.
                        if (cfgStreamReader != null)
                            cfgStreamReader.Close();

                        file = string.Format(AcctingBaseClass.AcctSoftBaseClass.TokenLocation + @"\QBOToken-{0}.config", realmId);

                        if (File.Exists(file))
                        {
                            try
                            {
                                tokenStreamReader = new StreamReader(file);
                                string tokenStr = tokenStreamReader.ReadToEnd();

                                //Deseriailze it back to a token base
                                XmlSerializer serializer = new XmlSerializer(typeof(QBOTokenBase));
                                // A token file that cannot be deserialized lands in the catch
                                // below and triggers a new interactive authorization instead of an
                                // error.
                                token = (QBOTokenBase)serializer.Deserialize(new StringReader(tokenStr));

                                if (tokenStreamReader != null)
                                    tokenStreamReader.Close();
                            }
                            catch (Exception)
                            {
                                if (tokenStreamReader != null)
                                    tokenStreamReader.Close();

                                // getAccessToken returns null when the user cancels, so token can
                                // end up null here.
                                token = (QBOTokenBase)getAccessToken();
                            }

                        }
                        else
                        {
                            token = (QBOTokenBase)getAccessToken();
                        }
                    }
                    catch (Exception ex)
                    {
                        Logger.log.Info("Error getting stored authorized token for QuickBooks Online. Config:" + GConfigId.ToString(), ex);
                        throw;
                    }
                    finally
                    {
                        if (cfgStreamReader != null)
                            cfgStreamReader.Close();

                        if (tokenStreamReader != null)
                            tokenStreamReader.Close();
                    }
                }
                else
                {
                    token = (QBOTokenBase)getAccessToken();
                }
            }
            else
            {

                // {0} is filled first with the config id for the pointer file, then with the realm
                // id for the token file.
                string chgFilepath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + @"\Zachary Systems Inc\QBOToken-{0}.config";
                // using stored token
                file = string.Format(chgFilepath, GConfigId);
                if (File.Exists(file))
                {
                    StreamReader cfgStreamReader = null;
                    StreamReader tokenStreamReader = null;
                    try
                    {
                        cfgStreamReader = new StreamReader(file);
                        //convert to real file
                        string realmId = cfgStreamReader.ReadToEnd();

                        file = string.Format(chgFilepath, realmId);
                        // A missing realm-named token file throws here, and the error is logged
                        // and rethrown with no fallback to authorization.
                        tokenStreamReader = new StreamReader(file);
                        string encryptedToken = tokenStreamReader.ReadToEnd();
                        byte[] encArr = Convert.FromBase64String(encryptedToken);
                        // DPAPI decryption fails if the file was written under a different Windows
                        // user; that error is also logged and rethrown.
                        byte[] decArr = ProtectedData.Unprotect(encArr, null, DataProtectionScope.CurrentUser);
                        string tokenStr = Encoding.Unicode.GetString(decArr);
                        //Deseriailze it back to a token base
                        XmlSerializer serializer = new XmlSerializer(typeof(QBOTokenBase));
                        token = (QBOTokenBase)serializer.Deserialize(new StringReader(tokenStr));
                    }
                    catch (Exception ex)
                    {
                        Logger.log.Info("Error getting stored authorized token for QuickBooks Online. Config:" + GConfigId.ToString(), ex);
                        throw;
                    }
                    finally
                    {
                        if (cfgStreamReader != null)
                            cfgStreamReader.Close();

                        if (tokenStreamReader != null)
                            tokenStreamReader.Close();
                    }
                }
                else
                {
                    token = (QBOTokenBase)getAccessToken();
                }
            }
            // Null means the user cancelled authorization; the constructor stops early in that
            // case.
            return token;
        }

        /// <summary>
        /// Releases nothing: the session and cached tables stay referenced until the object is
        /// collected.
        /// </summary>
        public override void Dispose()
        {
        }
    }
}

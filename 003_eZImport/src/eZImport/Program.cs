/*
 * Starts the import tool and holds the state the rest of it shares. Main sets up logging and
 * settings, picks production or sandbox mode from a marker file, and either finds a valid software
 * key or walks the user through registration and activation dialogs. For a valid key it checks the
 * subscription, then runs the import-type dialog, and its finally block calls CloseApplication on
 * every way out. QBData keeps one provider session plus lazily filled DataTables of accounting
 * lists, which are dropped whenever a connection opens or closes, and GetQBDataList maps a field
 * code to one of those tables or to a combo table built from it. QboCompanies keeps a key-to-value
 * map as semicolon-separated lines in a config file.
 */
using System;
using System.Reflection;
using System.Collections;
using System.Collections.Generic;
using System.Diagnostics;
using System.Runtime.InteropServices;
using System.IO;
using System.Windows.Forms;
using System.Threading;
using RegCommon;
using System.Linq;
using System.Data;
using System.Configuration;
using QuickBooksOnline;
using Intuit.Ipp.Core;
using Intuit.Ipp.QueryFilter;
using Intuit.Ipp.DataService;
using Intuit.Ipp.Security;
using AcctingBaseClass;
using VelvoTix.CommonClasses;

using log4net;
using log4net.Repository.Hierarchy;
using log4net.Config;

using TelleRex;

using Microsoft.Win32;

namespace eZImport
{
    /// <summary>
    /// Process-wide state that Main fills in step by step and forms elsewhere read. Each field
    /// keeps its initial value until Main reaches the step that sets it.
    /// </summary>
    static class Program
    {
        #region Members
        /// <summary>
        /// Built once from the product name and data folder before the key check, and built again
        /// with the same arguments after an activation that leaves IsDemo false, so the new object
        /// reads the key as it stands after activation.
        /// </summary>
        public static SoftwareKey _SoftwareKey;
        /// <summary>
        /// Stays null until one of the registration branches reads it from the file in the log
        /// folder. The subscription check, the getting-started URL and PurchaseNow all read
        /// BusinessID from it.
        /// </summary>
        public static RegConfiguration.RegistrationConfig GRegConfig = null;
        /// <summary>
        /// Starts true. A valid key sets it false; after activation it copies the dialog's IsDemo;
        /// if the user leaves registration it stays true.
        /// </summary>
        public static bool IsDemo = true;
        public static int DemoImports = 0;

        /// <summary>
        /// Fetched at the start of Main under ProductName, before any handler or step that logs can
        /// run.
        /// </summary>
        public static ILog Logger;

        /// <summary>
        /// Only assigned when the showGettingStarted setting is on; otherwise it stays null.
        /// </summary>
        public static fmWebWindow WebWindowFm;

        #endregion

        /// <summary>
        /// Wraps the Win32 calls that set how the process reacts to critical errors and fault
        /// dialogs.
        /// </summary>
        public sealed class evretixErrorMode
        {
            /// <summary>
            /// Flags, so modes combine bitwise; passing one value replaces the whole process mode
            /// with just that bit.
            /// </summary>
            [Flags]
            public enum ErrorModes : uint
            {
                SYSTEM_DEFAULT = 0x0,
                /// <summary>
                /// The system does not show the critical-error message box and hands the error to
                /// the calling process.
                /// </summary>
                SEM_FAILCRITICALERRORS = 0x0001,
                /// <summary>
                /// The system fixes memory alignment faults itself instead of raising them.
                /// </summary>
                SEM_NOALIGNMENTFAULTEXCEPT = 0x0004,
                /// <summary>
                /// Suppresses the system fault-reporting dialog.
                /// </summary>
                SEM_NOGPFAULTERRORBOX = 0x0002,
                /// <summary>
                /// Suppresses the message box shown when a file cannot be found.
                /// </summary>
                SEM_NOOPENFILEERRORBOX = 0x8000
            }

            /// <summary>
            /// Returns the previous mode; the only caller here discards it.
            /// </summary>
            [DllImport("kernel32.dll")]
            static extern ErrorModes SetErrorMode(ErrorModes uMode);

            [DllImport("kernel32.dll")]
            static extern ErrorModes GetErrorMode();

            /// <summary>
            /// Private constructor; the class is used only through its static member.
            /// </summary>
            evretixErrorMode()
            {
            }

            /// <summary>
            /// Sets the whole process mode to SEM_FAILCRITICALERRORS alone, which clears any other
            /// flags set before. Main runs it once during startup and only shows a message if it
            /// throws.
            /// </summary>
            public static void SetError()
            {
                SetErrorMode(ErrorModes.SEM_FAILCRITICALERRORS);
            }
        }


        /// <summary>
        /// The main entry point for the application.
        /// </summary>
        [STAThread]
        static void Main()

        {
            // The shared logger is set up first. The log4net logger is then taken by ProductName,
            // which is the assembly's product attribute or an empty string.
            VelvoTix.CommonClasses.Logger objCommonLogger = new VelvoTix.CommonClasses.Logger();
            objCommonLogger.Setlogger("eZImport-Log");
            Logger = LogManager.GetLogger(Program.ProductName);

            #region Logging Initialization
            // In debug mode the root level of the whole repository drops to Debug;
            // RaiseConfigurationChanged tells listeners so the lower level takes effect.
            if (Properties.Settings.Default.gSetDebug)
            {
                Hierarchy hierarchy = (Hierarchy)LogManager.GetRepository();
                hierarchy.Root.Level = log4net.Core.Level.Debug;
                hierarchy.RaiseConfigurationChanged(EventArgs.Empty);
            }
            #endregion
            Logger.Info("Lauched eZ Import");

            // The browser runtime license is registered before any form that could host the
            // browser is created.
            EO.WebBrowser.Runtime.AddLicense("YOUR-EO-WEBBROWSER-LICENSE-KEY");

            #region Upgrade Setting
            // Upgraded is false in fresh settings, so Upgrade copies values from a prior version's
            // settings once. Saving the flag stops the copy from repeating on later launches.
            if (!Properties.Settings.Default.Upgraded)
            {
                Properties.Settings.Default.Upgrade();
                Properties.Settings.Default.Upgraded = true;
                Properties.Settings.Default.Save();
            }
            #endregion

            // Both handlers are attached before any form or dialog. ThreadException catches
            // Windows Forms UI-thread exceptions, and UnhandledException catches those from other
            // threads.
            AppDomain currentDomain = AppDomain.CurrentDomain;

            // handle unhandled exceptions
            currentDomain.UnhandledException += new UnhandledExceptionEventHandler(MYExceptionHandler);
            Application.ThreadException += new ThreadExceptionEventHandler(MYThreadHandler);

            //Setting initializations
            string oWEBSite = string.Empty;
            // oWEBSite and oWebRegF are only filled by reference by HasRegistered.
            string oWebRegF = string.Empty;
            // True only when a valid key is found. It later forces the subscription check and lets
            // the product run whatever activationForm.ExitApp holds.
            bool oIsRegistered = false;
            // Parent of the per-user app data folder. Key, registration config and logs are all
            // looked up there.
            string logFolder = string.Empty;

            //Initialize Configuration Data
            Configuration.ProductConfig.Initialize(ProductName);
            // ProductConfig must be initialized here because every later step reads FSPID,
            // ServiceName or PartnerConfig from it.
            Logger.Info("Initialzied Product Details");
            #region QBO Sandbox Check
            // Only the presence of IsQboSandbox.txt in the parent of the user app data folder
            // matters; its contents are never read. When it is missing the base class runs in
            // production mode.
            if (File.Exists(Directory.GetParent(Application.UserAppDataPath).ToString() + "//IsQboSandbox.txt"))
                AcctSoftBaseClass.IsProduction = false;
            else
                AcctSoftBaseClass.IsProduction = true;
            #endregion



            #region Prep data store
            // The first run defaults DataLocation to the same parent folder and saves it. A value
            // already saved, such as one a user chose, is left alone.
            if (string.IsNullOrEmpty(Properties.Settings.Default.DataLocation))
            {
                Properties.Settings.Default.DataLocation = Directory.GetParent(Application.UserAppDataPath).ToString();
                Properties.Settings.Default.Save();
            }
            

            // For FSPID 14 or 16 the user data store flag is set. It is passed to SoftwareKey and
            // to the activation form, so it must be decided before either is created.
            if (Configuration.ProductConfig.ApplicationConfig.FSPID == 14 || Configuration.ProductConfig.ApplicationConfig.FSPID == 16)
            {
                Configuration.ProductConfig.PartnerConfig.IsUserDataStore = true;
                Logger.Info("Set User Data Store to true");
            }
            #endregion
            logFolder = Directory.GetParent(Application.UserAppDataPath).ToString();

            // Both calls must come before the first window is created.
            // SetCompatibleTextRenderingDefault throws once any window exists, so the splash
            // screen comes after them.
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);

            #region Splash Process
            // No message loop runs yet, so Refresh forces the splash to paint. The sleep then
            // blocks the UI thread for 2.5 seconds while it stays on screen.
            SplashScreen frmSplash = new SplashScreen();
            frmSplash.Show();
            frmSplash.Refresh();
            Thread.Sleep(2500);

            webSoftwareKey activationForm;

            #endregion

            // A failure to set the error mode is only shown to the user; startup goes on.
            try
            {
                evretixErrorMode.SetError();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
            }


            // DoEvents lets the closed splash finish tearing down before the next modal dialog
            // appears.
            frmSplash.Close();
            Application.DoEvents();

            #region Software Key Validation and Registration
            _SoftwareKey = new SoftwareKey(Application.ProductName, logFolder, Configuration.ProductConfig.PartnerConfig.IsUserDataStore);

            // Created up front because ExitApp is read after all three branches, even on the
            // branch that never shows this form.
            activationForm = new webSoftwareKey();

            Logger.Info("Read Software Key");

            try
            {

                #region Software Key Check
                // Three paths: a valid key runs without dialogs; an earlier registration goes
                // straight to activation; otherwise the user registers and then activates.
                if (_SoftwareKey.IsValidSoftwareKey(Application.ProductName))
                {
                    Logger.Info("Has Valid Software Key");
                    GRegConfig = RegConfiguration.ReadRegistrationConfigFromFile(Application.ProductName, logFolder);
                    // Clearing ExitApp keeps the later gate open for a keyed install.
                    activationForm.ExitApp = false;
                    IsDemo = false;
                    oIsRegistered = true;
               }
                #endregion

                #region If Not Registered
                else if (RegConfiguration.HasRegistered(Application.ProductName, logFolder ,ref oWEBSite, ref oWebRegF))
                {
                    // The registration config must be read before SetData, which takes BusinessID
                    // from it.
                    GRegConfig = RegConfiguration.ReadRegistrationConfigFromFile(Application.ProductName, logFolder);
                    Logger.Info("Has Registered. Showing Activation Page");
                    activationForm.SetData(Configuration.ProductConfig.ApplicationConfig.ServiceName
                                                                        ,logFolder
                                                                        , GRegConfig.BusinessID 
                                                                        ,Configuration.ProductConfig.PartnerConfig.Partner_CS_URL 
                                                                        ,Configuration.ProductConfig.ApplicationConfig.FSPID);
                    activationForm.TopLevel = true;
                    // ShowDialog blocks until the user closes activation; its outcome is read from
                    // IsDemo afterwards.
                    activationForm.ShowDialog();
                    activationForm.IsUserStore = Configuration.ProductConfig.PartnerConfig.IsUserDataStore;
                    // The key object is rebuilt only when activation ended outside demo mode, so
                    // it reads the newly stored key. In demo the old object is kept.
                    if (!activationForm.IsDemo)
                        _SoftwareKey = new SoftwareKey(Application.ProductName, logFolder, Configuration.ProductConfig.PartnerConfig.IsUserDataStore);

                    IsDemo = activationForm.IsDemo;
                }
                #endregion

                #region Register Now
                else
                {

                    // Registration path: the registration dialog runs first, then activation,
                    // unless the user leaves registration.
                    webRegistration regForm = new webRegistration();

                    try
                    {
                        frmSplash.Hide();
                        Application.DoEvents();
                        regForm.SetData(Configuration.ProductConfig.ApplicationConfig.ServiceName
                                                                        , logFolder 
                                                                        , Configuration.ProductConfig.PartnerConfig.Partner_CS_URL 
                                                                        , Configuration.ProductConfig.ApplicationConfig.FSPID);
                        regForm.TopLevel = true;
                        Logger.Info("Hasn't Registered. Showing Registration Page");
                        regForm.ShowDialog();
                    }
                    catch (Exception ex)
                    {
                        // The error is logged, then rethrown to Main's outer catch, which shows it
                        // and exits.
                        Logger.Error("Error registering application.", ex);
                        throw ex;
                    }

                    try
                    {
                        // When the user leaves registration, activation is skipped and IsDemo
                        // stays true.
                        if (!regForm.ExitApp)
                        {
                            // Registration has just written the config, so it is read now to get
                            // the new BusinessID for activation.
                            GRegConfig = RegConfiguration.ReadRegistrationConfigFromFile(Application.ProductName, logFolder);

                            Logger.Info("Just Registered. Showing Activation Page");
                            activationForm.SetData(Configuration.ProductConfig.ApplicationConfig.ServiceName
                                                                        , logFolder
                                                                        , GRegConfig.BusinessID 
                                                                        , Configuration.ProductConfig.PartnerConfig.Partner_CS_URL 
                                                                        , Configuration.ProductConfig.ApplicationConfig.FSPID);

                            activationForm.IsUserStore = Configuration.ProductConfig.PartnerConfig.IsUserDataStore;
                            activationForm.TopLevel = true;
                            activationForm.ShowDialog();
                            activationForm.IsUserStore = Configuration.ProductConfig.PartnerConfig.IsUserDataStore;
                            if (!activationForm.IsDemo)
                                _SoftwareKey = new SoftwareKey(Application.ProductName, logFolder, Configuration.ProductConfig.PartnerConfig.IsUserDataStore);

                            IsDemo = activationForm.IsDemo;
                        }
                    }
                    catch (Exception ex)
                    {
                        // Activation failures are logged, then rethrown to the outer catch like
                        // registration ones.
                        Logger.Error("Error activating application.", ex);
                        throw ex;
                    }
                }
                #endregion

                // The non-short-circuit OR runs when activation did not ask to exit or a valid key
                // was found. A keyed install (oIsRegistered true) always passes; an activation
                // that ends in demo with ExitApp false also runs, as a demo.
                if (!activationForm.ExitApp | oIsRegistered)
                {
                    // Set by the subscription check; when true, Application.Run is skipped and the
                    // finally block still closes.
                    bool exitApplication = false;
                    #region Check Subscription
                    // Only keyed installs are checked; an install activated during this launch is
                    // not checked until a later launch finds its key.
                    if (oIsRegistered)
                    {
                        // The status comes from FSPID and BusinessID in the registration config;
                        // DoEvents then handles UI messages that queued during the call.
                        RegCommon.wsEVRETIX.SubscriptionStatus ss = _SoftwareKey.VerifySubscription(GRegConfig.FSPID, Application.ProductName, GRegConfig.BusinessID);
                        Application.DoEvents();

                        // Expired, GraceExpired, InstallInactive and Invalid each stop the product after showing a
                        // message. Unknown and ActiveWarn are only logged and let it run. Any status
                        // not listed falls to default and also lets it run.
                        switch (ss)
                        {
                            case RegCommon.wsEVRETIX.SubscriptionStatus.Expired:
                                Logger.Info("Subsription has expired.");
                                Microsoft.VisualBasic.Interaction.MsgBox("Your subscription has expired. Please contact Selbemex Systems, support@vendor.example,  to renew your subsription."
                                                                            , Microsoft.VisualBasic.MsgBoxStyle.Information
                                                                            , "Subscription Validation");
                                exitApplication = true;
                                break;
                            case RegCommon.wsEVRETIX.SubscriptionStatus.GraceExpired:
                                Logger.Info("Subsription Grace period ended.");
                                Microsoft.VisualBasic.Interaction.MsgBox("Your subscription has expired. Please visit Selbemex Systems, support@vendor.example, , " +
                                                                             " to renew your subsription."
                                                                            , Microsoft.VisualBasic.MsgBoxStyle.Information
                                                                            , "Subscription Verification");
                                exitApplication = true;
                                break;
                            case RegCommon.wsEVRETIX.SubscriptionStatus.InstallInactive:
                                Logger.Info("Subsription is invalid");
                                Microsoft.VisualBasic.Interaction.MsgBox("Subscription Validation Error.  Please contact support for assistance."
                                                                            , Microsoft.VisualBasic.MsgBoxStyle.Information
                                                                            , "Subscription Validation");
                                exitApplication = true;
                                break;
                            case RegCommon.wsEVRETIX.SubscriptionStatus.Unknown:
                                Logger.Info("Subsription has unknown status");
                                break;
                            case RegCommon.wsEVRETIX.SubscriptionStatus.Invalid:
                                Logger.Info("Subsription is invalid");
                                // The Invalid message includes the Business ID so support can
                                // identify the install.
                                Microsoft.VisualBasic.Interaction.MsgBox("This installation has been deactivated.  Please contact support and provide your " +
                                                                             "Business ID: " + GRegConfig.BusinessID.ToString() + "."
                                                                            , Microsoft.VisualBasic.MsgBoxStyle.Information
                                                                            , "Subscription Validation");
                                exitApplication = true;
                                break;
                            case RegCommon.wsEVRETIX.SubscriptionStatus.ActiveWarn:
                                Logger.Info("Subsription is expiring");
                                break;
                            default:
                                break;

                        }


                    }
                    #endregion
                    if (!exitApplication)
                    {
                        #region Run Product
                        // Spaces are removed from the service name only in the path part. FSPID is
                        // padded to four digits and BusinessID to six, so FSPID 14 gives 0014 and
                        // BusinessID 42 gives 000042.
                        if (Properties.Settings.Default.showGettingStarted)
                        {
                            string gettingStartedURL = Configuration.ProductConfig.PartnerConfig.Partner_CS_URL +
                                                            Configuration.ProductConfig.ApplicationConfig.ServiceName.Replace(" ","") 
                                                                            + "/GettingStarted.aspx?FSPID="
                                                        + Configuration.ProductConfig.ApplicationConfig.FSPID.ToString("0000")
                                                        + "&ProductName=" + Configuration.ProductConfig.ApplicationConfig.ServiceName
                                                        + "&BusinessID=" + GRegConfig.BusinessID.ToString("000000");

                            // The window is only constructed here, with the URL; this file does
                            // not show it.
                            WebWindowFm = new fmWebWindow(gettingStartedURL);
                        }
                        #endregion


                        // Blocks until the import-type dialog closes and its message loop ends,
                        // then control falls to the finally block.
                        Application.Run(new dlgSelectImportType());

                    }
                }
            }
            catch (Exception ex)
            {
                // Any exception from the branches above ends here, including those rethrown from
                // registration and activation. Exit is requested and the finally block still runs.
                Logger.Error("Error in application.", ex);
                MessageBox.Show("Error staring eZ Import.  Error: " + ex.Message);
                Application.Exit();
            }
            finally
            {
                // Runs on every path out of the try, including a stopped subscription and a user
                // who quit registration.
                CloseApplication();
            }
            #endregion

        }

        /// <summary>
        /// Ends the provider session and logs the exit. Any failure, including one from the logger,
        /// still leads to Application.Exit. Main's finally block and both exception handlers call
        /// it, and because QbProvider is not reset to null, a second call calls EndSession again.
        /// </summary>
        public static void CloseApplication()
        {
            try
            {
                QBData.CloseConnection();
                Logger.Info("Exited eZ Import");
                Application.Exit();
            }
            catch (Exception Fault)
            {
                Application.Exit();
            }
        }

        #region Event Handlers
        /// <summary>
        /// Only NotSupportedException from closing the connection is swallowed; any other exception
        /// propagates.
        /// </summary>
        public static void OnApplicationExit(object sender, EventArgs e)
        {
            try
            {
                QBData.CloseConnection();
            }
            catch (NotSupportedException NotSupported)
            {
            }
        }

        /// <summary>
        /// Handler for exceptions on non-UI threads. It casts ExceptionObject to Exception and
        /// builds the prompt with carriage returns between message and stack trace.
        /// </summary>
        private static void MYExceptionHandler(object sender, UnhandledExceptionEventArgs e)
        {
            Exception unhandledException = (Exception)e.ExceptionObject;
            string exceptionMessage = null;

            exceptionMessage = "There was an unhandled exception. Would you like to quit?\r\r" +
                "Exception:\r" + unhandledException.Message + "\r\r" +
                "Call Stack:\r" + unhandledException.StackTrace + "\r\r";

            try
            {
                // The error is logged before the prompt, so it is recorded even if the user quits.
                Logger.Error("Unhandled Exception occured in application.", unhandledException);

                // Yes closes the session and exits; No returns without further action.
                if (MessageBox.Show(exceptionMessage, "Unhandled Exception", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) == DialogResult.Yes)
                {
                    CloseApplication();
                    Application.Exit();
                }
            }
            catch (Exception executionFault)
            {
                // If logging or the prompt fails, a fixed message is shown, the second error is
                // logged and the application exits.
                MessageBox.Show("Application could not recover.", "Unhandled Exception", MessageBoxButtons.OK);
                Logger.Error("Unhandled Exception occured in when handling exception.", executionFault);
                Application.Exit();
            }
        }

        /// <summary>
        /// Handler for Windows Forms UI-thread exceptions. Answering No returns, and the message
        /// loop keeps running.
        /// </summary>
        private static void MYThreadHandler(object sender, ThreadExceptionEventArgs e)
        {
            Exception unhandledException = e.Exception;
            string exceptionMessage = null;

            exceptionMessage = "There was an unhandled exception. Would you like to quit?\r\r" +
                "Exception:\r" + unhandledException.Message + "\r\r" +
                "Call Stack:\r" + unhandledException.StackTrace + "\r\r";

            try
            {
                Logger.Error("Unhandled Exception occured in application.", unhandledException);

                if (MessageBox.Show(exceptionMessage, "Unhandled Exception", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) == DialogResult.Yes)
                {
                    CloseApplication();
                    Application.Exit();
                }
            }
            catch (Exception executionFault)
            {
                MessageBox.Show("Application could not recover.", "Unhandled Exception", MessageBoxButtons.OK);
                Logger.Error("Unhandled Exception occured in when handling exception.", executionFault);
                Application.Exit();
            }
        }
        #endregion

        #region Get Product Information
        /// <summary>
        /// Gets the Product Name from Resource
        /// </summary>
        public static string ProductName
        {
            // Reads AssemblyProductAttribute by reflection on each access and returns an empty
            // string when the attribute is missing. The result names the logger, the software key
            // and the registration files, and is used in URLs with spaces removed.
            get
            {
                object[] attribute =
                    (Assembly.GetExecutingAssembly()).GetCustomAttributes(
                        typeof(AssemblyProductAttribute), false);

                if (attribute.Length == 0)
                {
                    return "";
                }
                else
                {
                    return ((AssemblyProductAttribute)attribute[0]).Product;
                }
            }
        }
        #endregion

        /// <summary>
        /// Builds the purchase URL from the partner purchase address. A product named "eZ Import"
        /// gives item=eZImport, and FSPID and BusinessID go in unpadded, so 14 stays 14. The URL is
        /// then opened through the shell.
        /// </summary>
        public static void PurchaseNow()
        {
            // Initialized empty so the error message can still format it. If GRegConfig is null,
            // formatting throws before assignment, and the message shows an empty URL.
            string purchaseURL = string.Empty;
            try
            {
                purchaseURL = string.Format("{0}?item={1}&fspid={2}&businessid={3}", Configuration.ProductConfig.PartnerConfig.PartnerPurchaseURL,
                    Program.ProductName.Replace(" ",""), Configuration.ProductConfig.ApplicationConfig.FSPID,
                    Program.GRegConfig.BusinessID);
                ProcessStartInfo sInfo = new ProcessStartInfo(purchaseURL);
                Process.Start(sInfo);
            }
            catch (Exception ex)
            {
                Logger.Error("Error Creating Help Web Browser", ex);

                MessageBox.Show(string.Format("Error Opening Browser for help. Use this URL to access purchasing page: \n {0}", purchaseURL), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

        }
    }



    /// <summary>
    /// A static cache of accounting lists read through one provider. Each list property calls the
    /// provider on its first read and keeps the table until ClearQBData. InitializeConnection must
    /// have set QbProvider before any property is read.
    /// </summary>
    public static class QBData
    {
        #region  Class Member Declarations

        private static DataTable _Employees = null;
        private static DataTable _Accounts = null;
        private static DataTable _CustomerJobs = null;
        private static DataTable _Items = null;
        private static DataTable _PayrollItems = null;
        private static DataTable _OtherNames = null;
        private static DataTable _Classes = null;
        private static DataTable _Vendors = null;
        private static DataTable _Location = null;

        private static DataTable _JournalEntryPayees = null;
        private static DataTable _TimesheetPayees = null;
        private static DataTable _CheckPayees = null;

        /// <summary>
        /// Holds either a QboProvider or a QBClass.QBProvider, depending on IsQbo when
        /// InitializeConnection runs.
        /// </summary>
        public static AcctSoftBaseClass QbProvider = null;

        /// <summary>
        /// QboFileId and IsQbo must both be set before InitializeConnection, which builds the Qbo
        /// provider from them.
        /// </summary>
        public static string QboFileId = string.Empty;
        public static bool IsQbo = false;

        #endregion
        /// <summary>
        /// Drops every cached table so the next read of each property calls the provider again; the
        /// provider itself is kept.
        /// </summary>
        public static void ClearQBData()
        {
            _Employees = null;
            _Accounts = null;
            _CustomerJobs = null;
            _Items = null;
            _PayrollItems = null;
            _OtherNames = null;
            _Classes = null;
            _Vendors = null;
            _Location = null;

            _JournalEntryPayees = null;
            _TimesheetPayees = null;
            _CheckPayees = null;
        }
        /// <summary>
        /// Cached lists are cleared first so tables from an earlier company are not reused. The Qbo
        /// branch builds and begins a new session on every call. The other branch creates one only
        /// when none exists, so repeated calls reuse the open session.
        /// </summary>
        public static void InitializeConnection()
        {
            //Before we start clear any prior read data
            ClearQBData();
            if (IsQbo)
            {
                QbProvider = new QboProvider(Properties.Settings.Default.DataLocation, QboFileId);
                QbProvider.BeginSession();
            }
            else
            {
                if (QbProvider == null)
                {
                    // The desktop provider is created with fixed edition, version and country
                    // arguments.
                    QbProvider = new QBClass.QBProvider(Program.ProductName, "QuickBooks Pro", "2017", "US");
                    QbProvider.BeginSession();
                }
            }
        }

        /// <summary>
        /// Clears the cached tables, then ends the session if a provider exists; QbProvider keeps
        /// its reference.
        /// </summary>
        public static void CloseConnection()
        {
            //Clear any prior read data
            ClearQBData();
            if (QbProvider != null)
                QbProvider.EndSession();
        }

        #region Define QB Data Items
        /// <summary>
        /// On the first read it calls the provider and keeps the result; later reads return the
        /// same table until ClearQBData. An empty table is kept too, since only null triggers a
        /// fetch. If no provider is set, the read throws NullReferenceException.
        /// </summary>
        public static DataTable PayrollItems
        {
            get
            {
                //If already have the information, return it
                if (_PayrollItems == null)
                {
                    _PayrollItems = QbProvider.GetPayrollItems();
                }
                return _PayrollItems;
            }

        }
        public static DataTable Employees
        {
            get
            {
                //If already have the information, return it
                if (_Employees == null)
                {
                    _Employees = QbProvider.GetEmployees();
                }
                return _Employees;
            }

        }
        public static DataTable JournalEntryPayees
        {
            get
            {
                //If already have the information, return it
                if (_JournalEntryPayees == null)
                {
                    _JournalEntryPayees = QbProvider.GetJournalEntryPayees();
                }
                return _JournalEntryPayees;
            }

        }
        public static DataTable CheckPayees
        {
            get
            {
                //If already have the information, return it
                if (_CheckPayees == null)
                {
                    _CheckPayees = QbProvider.GetCheckPayees();
                }
                return _CheckPayees;
            }

        }
        public static DataTable TimeSheetPayees
        {
            get
            {
                //If already have the information, return it
                if (_TimesheetPayees == null)
                {
                    _TimesheetPayees = QbProvider.GetTimeSheetPayees();
                }
                return _TimesheetPayees;
            }

        }
        public static DataTable CustomersJobs
        {
            get
            {
                //If already have the information, return it
                if (_CustomerJobs == null)
                {
                    // The provider is asked with true for customer jobs; the result is cached like
                    // the other lists.
                    _CustomerJobs = QbProvider.GetCustomerJobs(true);
                }
                return _CustomerJobs;
            }

        }
        public static DataTable Accounts
        {
            get
            {
                //If already have the information, return it
                if (_Accounts == null)
                {
                    _Accounts = QbProvider.GetAllAccounts();
                }
                return _Accounts;
            }

            // Lets a caller replace the cached accounts; assigning null makes the next read fetch
            // again.
            set { _Accounts = value; }
        }
        public static DataTable Vendors
        {
            get
            {
                //If already have the information, return it
                if (_Vendors == null)
                {
                    _Vendors = QbProvider.GetVendors();
                }
                return _Vendors;
            }

            // Same pattern as Accounts: the assigned table is served until cleared.
            set { _Vendors = value; }
        }
        public static DataTable OtherNames
        {
            get
            {
                //If already have the information, return it
                if (_OtherNames == null)
                {
                    _OtherNames = QbProvider.GetOtherNames();
                }
                return _OtherNames;
            }

            set { _OtherNames = value; }
        }
        public static DataTable Items
        {
            get
            {
                //If already have the information, return it
                if (_Items == null)
                {
                    _Items = QbProvider.GetItems();
                }
                return _Items;
            }

            set { _Items = null; }
        }
        public static DataTable Classes
        {
            get
            {
                if (_Classes == null)
                {
                    _Classes = QbProvider.GetClasses();
                }
                return _Classes;
            }

        }
        public static DataTable Location
        {
            get
            {
                if (_Location == null)
                {
                    _Location = QbProvider.GetLocations();
                }
                return _Location;
            }

        }

        #endregion

        /// <summary>
        /// Maps a field code to a DataTable. Vendor, payroll item, customer, class, location and
        /// payee codes return provider tables directly. Item and account codes build a combo table
        /// of FullName, DisplayName, ListID and EditSequence; AccountType lists enum members; an
        /// unknown code returns the empty combo table. Callers get different schemas depending on
        /// the code.
        /// </summary>
        public static DataTable GetQBDataList(string qbDataItem)
        {
            // Returned for every code that does not return early, so an unknown code yields an
            // empty table, not null.
            VelvoTix.CommonClasses.CommonTables.ComboDisplayDataTable _ComboDisplayDataTable = new VelvoTix.CommonClasses.CommonTables.ComboDisplayDataTable();
            try
            {
                VelvoTix.CommonClasses.CommonTables.ComboDisplayRow comboRow;

                switch (qbDataItem)
                {
                    case "VendorRef":
                        return Vendors;
                       
                    case "PayrollItem":
                        return PayrollItems;
                      

                    case "ItemRef":
                    case "ItemService":
                    case "ItemInventory":
                        // Each item code copies every cached item row into the combo table,
                        // whatever the item's type.
                        foreach (DataRow item in Items.Rows)
                        {
                            switch (qbDataItem)
                            {
                                case "ItemNonInventory":
                                    comboRow = _ComboDisplayDataTable.NewComboDisplayRow();
                                    comboRow.FullName = item["FullName"].ToString();
                                    comboRow.DisplayName = item["DisplayName"].ToString();
                                    comboRow.ListID = item["ListID"].ToString();
                                    comboRow.EditSequence = item["EditSequence"].ToString();
                                    _ComboDisplayDataTable.AddComboDisplayRow(comboRow);
                                    break;


                                case "ItemService":
                                    comboRow = _ComboDisplayDataTable.NewComboDisplayRow();
                                    comboRow.FullName = item["FullName"].ToString();
                                    comboRow.DisplayName = item["DisplayName"].ToString();
                                    comboRow.ListID = item["ListID"].ToString();
                                    comboRow.EditSequence = item["EditSequence"].ToString();
                                    _ComboDisplayDataTable.AddComboDisplayRow(comboRow);
                                    break;


                                case "ItemInventory":
                                    comboRow = _ComboDisplayDataTable.NewComboDisplayRow();
                                    comboRow.FullName = item["FullName"].ToString();
                                    comboRow.DisplayName = item["DisplayName"].ToString();
                                    comboRow.ListID = item["ListID"].ToString();
                                    comboRow.EditSequence = item["EditSequence"].ToString();
                                    _ComboDisplayDataTable.AddComboDisplayRow(comboRow);
                                    break;

                                default:
                                    comboRow = _ComboDisplayDataTable.NewComboDisplayRow();
                                    comboRow.FullName = item["FullName"].ToString();
                                    comboRow.DisplayName = item["DisplayName"].ToString();
                                    comboRow.ListID = item["ListID"].ToString();
                                    comboRow.EditSequence = item["EditSequence"].ToString();
                                    _ComboDisplayDataTable.AddComboDisplayRow(comboRow);
                                    break;

                            }
                        }
                        break;

                    // Customer and CustomerRef share the cached customer-job table.
                    case "Customer":
                    case "CustomerRef":

                        return CustomersJobs;
                            
                    case "ClassRef":

                        return Classes;
                   
                    case "Location":

                        return Location;
                   

                    case "Payee":

                        // The provider is called directly, not through the cached TimeSheetPayees
                        // property, so each call fetches afresh.
                        return QbProvider.GetTimeSheetPayees();
                      

                    case "Account":
                    case "AccountExpense":
                    case "AccountIncome":
                    case "AccountCOGS":
                    case "AccountAsset":
                        foreach (DataRow acct in Accounts.Rows)
                        {

                            // Every branch copies the same four columns, so each account code
                            // returns all accounts without filtering by type.
                            switch (qbDataItem)
                            {
                                case "AccountIncome":
                                    comboRow = _ComboDisplayDataTable.NewComboDisplayRow();
                                    comboRow.FullName = acct["FullName"].ToString();
                                    comboRow.DisplayName = acct["DisplayName"].ToString();
                                    comboRow.ListID = acct["ListID"].ToString();
                                    comboRow.EditSequence = acct["EditSequence"].ToString();
                                    _ComboDisplayDataTable.AddComboDisplayRow(comboRow);
                                    break;
                                case "AccountExpense":
                                    comboRow = _ComboDisplayDataTable.NewComboDisplayRow();
                                    comboRow.FullName = acct["FullName"].ToString();
                                    comboRow.DisplayName = acct["DisplayName"].ToString();
                                    comboRow.ListID = acct["ListID"].ToString();
                                    comboRow.EditSequence = acct["EditSequence"].ToString();
                                    _ComboDisplayDataTable.AddComboDisplayRow(comboRow);
                                    break;
                                case "AccountCOGS":
                                    comboRow = _ComboDisplayDataTable.NewComboDisplayRow();
                                    comboRow.FullName = acct["FullName"].ToString();
                                    comboRow.DisplayName = acct["DisplayName"].ToString();
                                    comboRow.ListID = acct["ListID"].ToString();
                                    comboRow.EditSequence = acct["EditSequence"].ToString();
                                    _ComboDisplayDataTable.AddComboDisplayRow(comboRow);
                                    break;

                                case "AccountAsset":
                                    comboRow = _ComboDisplayDataTable.NewComboDisplayRow();
                                    comboRow.FullName = acct["FullName"].ToString();
                                    comboRow.DisplayName = acct["DisplayName"].ToString();
                                    comboRow.ListID = acct["ListID"].ToString();
                                    comboRow.EditSequence = acct["EditSequence"].ToString();
                                    _ComboDisplayDataTable.AddComboDisplayRow(comboRow);
                                    break;
                                default:
                                    comboRow = _ComboDisplayDataTable.NewComboDisplayRow();
                                    comboRow.FullName = acct["FullName"].ToString();
                                    comboRow.DisplayName = acct["DisplayName"].ToString();
                                    comboRow.ListID = acct["ListID"].ToString();
                                    comboRow.EditSequence = acct["EditSequence"].ToString();
                                    _ComboDisplayDataTable.AddComboDisplayRow(comboRow);
                                    break;


                            }


                        }

                        break;

                    case "AccountType":

                        // One row per AccountTypes member: FullName is the member name and
                        // DisplayName its description from EnumHelper. ListID and EditSequence are
                        // left unset.
                        foreach (AcctSoftCommon.AccountTypes item in Enum.GetValues(typeof(AcctSoftCommon.AccountTypes)))
                        {
                            comboRow = _ComboDisplayDataTable.NewComboDisplayRow();
                            comboRow.FullName = item.ToString();
                            comboRow.DisplayName = EnumHelper<AcctSoftCommon.AccountTypes>.GetListDescription(item.ToString());
                            _ComboDisplayDataTable.AddComboDisplayRow(comboRow);
                        }
                        break;

                    default:
                        break;
                }


            }
            catch (Exception ex)
            {
                // Errors are logged only at Debug and not rethrown; the caller gets whatever rows
                // were added before the failure.
                Program.Logger.Debug(string.Format("Error in GetDataList for {0}.", qbDataItem), ex);
            }
            // Logged only for codes that reach the end; codes that return a cached table early
            // skip this line.
            Program.Logger.Debug(string.Format("Exited GetDataList for {0}.", qbDataItem));

            return _ComboDisplayDataTable;


        }
    }

    /// <summary>
    /// Stores a string-to-string map of companies in qboCompanies.config under a caller-supplied
    /// folder.
    /// </summary>
    public class QboCompanies
    {
        private static string _fileName = "qboCompanies.config";
        /// <summary>
        /// When the file is missing it creates an empty one and returns an empty map. Otherwise
        /// each line with exactly one semicolon becomes an entry: "abc;Books" gives key abc and
        /// value Books, while "a;b;c" and blank lines are skipped.
        /// </summary>
        public static Dictionary<string, string> GetQboCompanies(string path)
        {
            Dictionary<string, string> _qboCompanies = new Dictionary<string, string>();
            if (! File.Exists(path + "\\" + _fileName))
                File.Create(path + "\\" + _fileName).Dispose();
            else
            {
                using (StreamReader sr = File.OpenText(path + "\\" + _fileName))
                {
                    string line;
                    while ((line = sr.ReadLine()) != null)
                    {
                        string[] parts = line.Split(';');
                        if (parts.Length == 2)
                        {
                            // Add throws ArgumentException on a duplicate key; the using block
                            // still closes the reader, and the exception reaches the caller.
                            _qboCompanies.Add(parts[0], parts[1]);
                        }
                    }
                }
            }
            return _qboCompanies;
        }

        /// <summary>
        /// Overwrites the whole file with one key;value line per entry. A key or value containing a
        /// semicolon is written as is and then skipped by the next GetQboCompanies, since its line
        /// splits into more than two parts.
        /// </summary>
        public static void SaveQboCompanies(Dictionary<string, string> qboCompanies, string path)
        {
            File.WriteAllLines(path + "\\" + _fileName, qboCompanies.Select(kvp => kvp.Key + ";" + kvp.Value));
        }

    }
}

using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using System.Threading.Tasks;
using System.Windows.Forms;
using AcctingBaseClass;
using log4net;

[assembly: Xunit.CollectionBehavior(DisableTestParallelization = true)]

namespace eZImport.Tests
{
    /// <summary>
    /// What Program.Main has done before the main window when the licence check has passed: the
    /// logger, the shipped configuration, the data folder; plus a copy of the desktop stand-in
    /// company (QBFC_COMPANY) for this test run.
    /// </summary>
    public static class Setup
    {
        public static readonly string Folder = Path.Combine(Path.GetTempPath(), "eZImportTests" + Guid.NewGuid().ToString("N"));

        public static void InstallConfig()
        {
            string data = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData);
            string config = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "config");
            Directory.CreateDirectory(Path.Combine(data, "Selbemex Systems Inc", "eZ Import"));
            Directory.CreateDirectory(Path.Combine(data, "Zachary Systems Inc"));
            File.Copy(Path.Combine(config, "eZImportConfig.xml"), Path.Combine(data, "Selbemex Systems Inc", "eZ Import", "eZImportConfig.xml"), true);
            File.Copy(Path.Combine(config, "PartnerConfig.xml"), Path.Combine(data, "Zachary Systems Inc", "PartnerConfig.xml"), true);
        }

        public static void Program(bool demo = false)
        {
            Directory.CreateDirectory(Folder);
            eZImport.Program.Logger = LogManager.GetLogger("eZImport.Tests");
            new VelvoTix.CommonClasses.Logger().Setlogger("eZImport.Tests");   // the bank file readers' log
            InstallConfig();
            Configuration.ProductConfig.Initialize(eZImport.Program.ProductName);
            Properties.Settings.Default.DataLocation = Folder;
            Properties.Settings.Default.showGettingStarted = false;
            eZImport.Program.IsDemo = demo;
            eZImport.Program.DemoImports = 0;
        }

        /// <summary>Connects QBData to a fresh copy of the desktop stand-in's sample company.</summary>
        public static void DesktopCompany(bool demo = false)
        {
            Program(demo);
            Environment.SetEnvironmentVariable("QBFC_COMPANY", Path.Combine(Folder, "company" + Guid.NewGuid().ToString("N") + ".xml"));
            QBData.IsQbo = false;
            QBData.QbProvider = null;
            QBData.InitializeConnection();
        }
    }

    /// <summary>
    /// The online stand-in (stubs/QboServer) on a free loopback port with a data folder of its own,
    /// the provider pointed at it (its settings: the provided keys); stopped at the end.
    /// </summary>
    public sealed class QboServerFixture : IDisposable
    {
        static readonly string Root = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", ".."));
        public readonly string DataFolder = Path.Combine(Setup.Folder, "qboserver");
        readonly Process _server;

        public QboServerFixture()
        {
            string stub = Path.Combine(Root, "stubs", "QboServer");
            string cert = Path.Combine(stub, "cert", "qboserver.pfx");
            // make-cert.sh makes the certificate and has Mono trust it (test.sh runs it first).
            if (!File.Exists(cert)) Process.Start("bash", "\"" + Path.Combine(stub, "make-cert.sh") + "\"").WaitForExit();
            _server = new Process
            {
                StartInfo = new ProcessStartInfo("mono", string.Format("\"{0}\" --port 0 --data \"{1}\" --cert \"{2}\"",
                    Path.Combine(stub, "bin", "Debug", "net48", "QboServer.exe"), DataFolder, cert))
                { UseShellExecute = false, RedirectStandardOutput = true },
            };
            var listening = new TaskCompletionSource<string>();
            _server.OutputDataReceived += (s, e) => listening.TrySetResult(e.Data);
            _server.Start();
            _server.BeginOutputReadLine();
            if (!listening.Task.Wait(30000)) throw new TimeoutException("QboServer did not start.");
            string port = Regex.Match(listening.Task.Result ?? "", @"127\.0\.0\.1:(\d+)").Groups[1].Value;
            // The program's settings, which the main window hands on to the provider, and the
            // provider's own for those created here.
            var settings = Properties.Settings.Default;
            settings.QboBaseUrl = "127.0.0.1:" + port;
            settings.QboOAuthSite = "https://127.0.0.1:" + port + "/OAuth2/OAuth2Init";
            settings.QboDiscoveryUri = "https://127.0.0.1:" + port + "/.well-known/openid_configuration/";
            settings.QboClientId = "eZImportTests";
            settings.QboClientSecret = "secret";
            AcctSoftBaseClass.UseProvidedKeys = true;
            QboProvider.ProvidedBaseURL = settings.QboBaseUrl;
            QboProvider.ProvideOAuthSite = settings.QboOAuthSite;
            QboProvider.ProvidedDiscoveryUri = settings.QboDiscoveryUri;
            QboProvider.ProvidedClientId = settings.QboClientId;
            QboProvider.ProvidedClientSecret = settings.QboClientSecret;
        }

        /// <summary>The realm and refresh token the provider keeps in QBOToken-{fileId}.config.</summary>
        public static string[] TokenFile(string fileId) =>
            File.ReadAllLines(Path.Combine(Properties.Settings.Default.DataLocation, "QBOToken-" + fileId + ".config"));

        /// <summary>The company the stand-in keeps for the realm of that token file.</summary>
        public System.Xml.Linq.XElement Company(string fileId) =>
            System.Xml.Linq.XDocument.Load(Path.Combine(DataFolder, TokenFile(fileId)[0] + ".xml")).Root;

        /// <summary>
        /// Opens the main window, adds a new online company there (the portal authorises it, the
        /// connected message is answered) and leaves it chosen; returns the window and the
        /// company's file id. Its data location (company list, token file) is a folder of its own.
        /// </summary>
        public dlgSelectImportType OnlineCompany(out string fileId)
        {
            Setup.Program();
            Properties.Settings.Default.DataLocation = Directory.CreateDirectory(Path.Combine(Setup.Folder, "online" + Guid.NewGuid().ToString("N"))).FullName;
            var hub = new dlgSelectImportType();
            hub.Show();
            ((RadioButton)hub.Controls.Find("rbOnline", true)[0]).Checked = true;
            Messages(() => ((Button)hub.Controls.Find("btnAddCompany", true)[0]).PerformClick());
            fileId = (string)((ComboBox)hub.Controls.Find("cboCompany", true)[0]).SelectedValue;
            return hub;
        }

        /// <summary>Runs the action, answering each message box it shows; returns their texts.</summary>
        public static List<string> Messages(Action action)
        {
            var texts = new List<string>();
            var answer = new System.Windows.Forms.Timer { Interval = 100 };
            answer.Tick += (s, e) =>
            {
                foreach (Form box in Application.OpenForms.Cast<Form>().Where(f => f.GetType().Name == "MessageBoxForm").ToList())
                {
                    texts.Add((string)box.GetType().GetField("msgbox_text", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance)?.GetValue(box) ?? box.Text);
                    box.Close();
                }
            };
            answer.Start();
            try { action(); }
            finally { answer.Stop(); }
            return texts;
        }

        public void Dispose()
        {
            _server.Kill();
            _server.WaitForExit();
        }
    }
}

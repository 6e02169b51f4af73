using System;
using System.IO;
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
            InstallConfig();
            Configuration.ProductConfig.Initialize(eZImport.Program.ProductName);
            Properties.Settings.Default.DataLocation = Folder;
            Properties.Settings.Default.showGettingStarted = false;
            eZImport.Program.IsDemo = demo;
            eZImport.Program.DemoImports = 0;
        }

        /// <summary>Connects QBData to a fresh copy of the desktop stand-in's sample company.</summary>
        public static void DesktopCompany()
        {
            Program();
            Environment.SetEnvironmentVariable("QBFC_COMPANY", Path.Combine(Folder, "company" + Guid.NewGuid().ToString("N") + ".xml"));
            QBData.IsQbo = false;
            QBData.QbProvider = null;
            QBData.InitializeConnection();
        }
    }
}

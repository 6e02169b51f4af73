/*
 * Runs modally, and its DialogResult tells the calling screen whether to go on. The purchase
 * handler first calls Program.PurchaseNow. If that leaves a registration config, it builds the
 * activation form from Configuration values and the config's business id, then waits for it. Only
 * a non-demo result replaces the program's key and sets OK.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using RegCommon;

namespace eZImport
{
    /// <summary>
    /// Shown by the review screens when a demo has made five imports. Only a licence lifts the
    /// limit: Purchase Now opens the purchase page (Program.PurchaseNow) and then the activation
    /// page, as Program.Main does; the dialog answers OK only when that activation left the demo.
    /// Close answers Cancel, which stops the import.
    /// </summary>
    public class dlgDemoImportLimit : Form
    {
        /// <summary>Set by the screens before ShowDialog.</summary>
        public string something;

        private Label lblMessage;
        private Button btnPurchase;
        private Button btnClose;

        public dlgDemoImportLimit()
        {
            InitializeComponent();
        }

        private void btnPurchase_Click(object sender, EventArgs e)
        {
            Program.PurchaseNow();
            // With no registration config there is no business id to pass on, so the dialog stays
            // open and no result is set.
            if (Program.GRegConfig == null)
                return;
            // Application.UserAppDataPath ends in a version folder, so its parent is shared by
            // every version.
            string logFolder = System.IO.Directory.GetParent(Application.UserAppDataPath).ToString();
            webSoftwareKey activationForm = new webSoftwareKey();
            activationForm.IsUserStore = Configuration.ProductConfig.PartnerConfig.IsUserDataStore;
            activationForm.SetData(Configuration.ProductConfig.ApplicationConfig.ServiceName, logFolder,
                                   Program.GRegConfig.BusinessID,
                                   Configuration.ProductConfig.PartnerConfig.Partner_CS_URL,
                                   Configuration.ProductConfig.ApplicationConfig.FSPID);
            activationForm.ShowDialog(this);
            if (!activationForm.IsDemo)
            {
                // A new SoftwareKey is built so the program reads the key just entered. Setting
                // DialogResult then closes this modal dialog with OK.
                Program._SoftwareKey = new SoftwareKey(Application.ProductName, logFolder, Configuration.ProductConfig.PartnerConfig.IsUserDataStore);
                DialogResult = DialogResult.OK;
            }
        }

        private void InitializeComponent()
        {
            this.lblMessage = new Label();
            this.btnPurchase = new Button();
            this.btnClose = new Button();
            this.SuspendLayout();
            // 
            // lblMessage
            // 
            this.lblMessage.Location = new Point(12, 12);
            this.lblMessage.Size = new Size(356, 70);
            this.lblMessage.Name = "lblMessage";
            this.lblMessage.Text = "The demo version imports up to five transactions.  " +
                                   "To import more, purchase a subscription and enter your software key.";
            // 
            // btnPurchase
            // 
            this.btnPurchase.Location = new Point(152, 90);
            this.btnPurchase.Size = new Size(110, 28);
            this.btnPurchase.Name = "btnPurchase";
            this.btnPurchase.Text = "Purchase Now";
            this.btnPurchase.Click += new EventHandler(this.btnPurchase_Click);
            // 
            // btnClose
            // 
            this.btnClose.Location = new Point(268, 90);
            this.btnClose.Size = new Size(100, 28);
            this.btnClose.Name = "btnClose";
            this.btnClose.Text = "Close";
            this.btnClose.DialogResult = DialogResult.Cancel;
            // 
            // dlgDemoImportLimit
            // 
            this.AcceptButton = this.btnPurchase;
            this.CancelButton = this.btnClose;
            this.ClientSize = new Size(380, 130);
            this.Controls.Add(this.lblMessage);
            this.Controls.Add(this.btnPurchase);
            this.Controls.Add(this.btnClose);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterScreen;
            this.Name = "dlgDemoImportLimit";
            this.Text = "Demo Import Limit";
            this.ResumeLayout(false);
        }
    }
}

/*
 * Shows an embedded EO.WebBrowser view that runs an OAuth 2.0 flow through a page the caller
 * supplies, then reads the realm and tokens from the final redirect URL. NavigatetoAuthorization
 * clears earlier results and loads the link with the client credentials and the sandbox flag added
 * as query parameters. webView1_LoadCompleted then checks every finished load. A URL containing
 * OAuth2Complete with status 200 fills the public fields and sets the result to OK. The same URL
 * with any other status sets Cancel, and closing the window early keeps the constructor's Cancel.
 */
using System;
using System.Collections.Specialized;
using System.Windows.Forms;
using System.Web;

namespace QuickBooksOnline
{
    public class wbGetAuthorization2 : Form
    {
        public string RealmId;
        public string O2Auth_RereshToken;
        public string O2Auth_AccessToken;

        private System.Windows.Forms.WebBrowser wbBackground;
        private EO.WinForm.WebControl eoWebControl;
        private EO.WebBrowser.WebView webView1;

        private static string[] SetBodyOverFlowHiddenString = {
            "function SetBodyOverFlowHidden() { document.body.style.overflow = 'scroll'; } SetBodyOverFlowHidden();"
        };

        private System.ComponentModel.IContainer components = null;

        public wbGetAuthorization2()
        {
            InitializeComponent();

            //Initialize the Dialog Result incase the user closes the form without completing the Authorization
            DialogResult = DialogResult.Cancel;
        }

        public void NavigatetoAuthorization(string oAuthLink, string clientId, string clientSecret, bool isSandbox)
        {
            RealmId = string.Empty;
            O2Auth_RereshToken = string.Empty;
            O2Auth_AccessToken = string.Empty;

            // Each credential is escaped, so an & or = inside it cannot split the query. The bool
            // is written as True or False, for example isSandbox=True.
            string oAuthLinkUrl = string.Format("{0}?clientid={1}&&clientsecret={2}&&isSandbox={3}", oAuthLink, Uri.EscapeDataString(clientId), Uri.EscapeDataString(clientSecret), isSandbox);
            // Setting Url only starts the load. The results arrive later in
            // webView1_LoadCompleted.
            webView1.Url = oAuthLinkUrl;
        }

        private void webView1_LoadCompleted(object sender, EO.WebBrowser.LoadCompletedEventArgs e)
        {
            // The status check separates a successful completion page from an error response at
            // the same URL.
            if (e.Url.Contains("OAuth2Complete") && e.HttpStatusCode == 200)
            {
                //QBOAuth2.0 redirects to an intermediate page prior to showing the oAuth code so we need to ignore it and only act when the oAuth code is shown
                NameValueCollection nv = HttpUtility.ParseQueryString(e.Url.Substring(e.Url.IndexOf("?")));
                // The query is parsed from the ? onward. A key that is missing leaves its field
                // null.
                RealmId = nv["RealmId"];
                O2Auth_AccessToken = nv["accessToken"];
                O2Auth_RereshToken = nv["refreshToken"];
                this.Hide();
                DialogResult = DialogResult.OK;
            }
            else if (e.Url.Contains("OAuth2Complete") )
            {
                this.Hide();
                DialogResult = DialogResult.Cancel;
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(wbGetAuthorization2));
            this.wbBackground = new System.Windows.Forms.WebBrowser();
            this.eoWebControl = new EO.WinForm.WebControl();
            this.webView1 = new EO.WebBrowser.WebView();
            this.SuspendLayout();
            // 
            // wbBackground
            // 
            this.wbBackground.Location = new System.Drawing.Point(216, 345);
            this.wbBackground.Margin = new System.Windows.Forms.Padding(4);
            this.wbBackground.MinimumSize = new System.Drawing.Size(27, 25);
            this.wbBackground.Name = "wbBackground";
            this.wbBackground.Size = new System.Drawing.Size(333, 182);
            this.wbBackground.TabIndex = 2;
            // 
            // eoWebControl
            // 
            this.eoWebControl.BackColor = System.Drawing.Color.White;
            this.eoWebControl.Dock = System.Windows.Forms.DockStyle.Fill;
            this.eoWebControl.Location = new System.Drawing.Point(0, 0);
            this.eoWebControl.Margin = new System.Windows.Forms.Padding(4);
            this.eoWebControl.Name = "eoWebControl";
            this.eoWebControl.Size = new System.Drawing.Size(979, 850);
            this.eoWebControl.TabIndex = 4;
            this.eoWebControl.Text = "webControl1";
            this.eoWebControl.WebView = this.webView1;
            // 
            // webView
            // 
            this.webView1.InputMsgFilter = null;
            this.webView1.ObjectForScripting = null;
            this.webView1.Title = null;
            this.webView1.LoadCompleted += new EO.WebBrowser.LoadCompletedEventHandler(this.webView1_LoadCompleted);

            // 
            // wbGetAuthorization
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.Control;
            this.ClientSize = new System.Drawing.Size(979, 850);
            this.Controls.Add(this.eoWebControl);
            this.Controls.Add(this.wbBackground);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Margin = new System.Windows.Forms.Padding(4);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.MinimumSize = new System.Drawing.Size(965, 552);
            this.Name = "wbGetAuthorization2";
            this.Text = "QuickBooks Online Authorization 2.0";
            this.ResumeLayout(false);

        }
    }
}

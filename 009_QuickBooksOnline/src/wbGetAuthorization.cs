/*
 * Shows a web browser dialog for an OAuth 1 style authorization and reads the result from a
 * redirect. The caller passes the authorization link to NavigatetoAuthorization. Each finished
 * page load then goes to wbConnect_DocumentCompleted. When the page path matches the authorization
 * landing page, the realm, verifier and token are copied from its query string into the public
 * fields and the result becomes OK. If the form closes before that, the result stays Cancel.
 */
using System.Collections.Specialized;
using System.Windows.Forms;
using System.Web;

namespace QuickBooksOnline
{
    public class wbGetAuthorization : Form
    {
        public string RealmId;
        public string OAuthVerifier;
        public string OAuthToken;

        private System.Windows.Forms.WebBrowser wbConnect;
        private System.Windows.Forms.WebBrowser wbBackground;

        private System.ComponentModel.IContainer components = null;

        public wbGetAuthorization()
        {
            InitializeComponent();

            //Initialize the Dialog Result incase the user closes the form without completing the Authorization
            DialogResult = DialogResult.Cancel;
        }

        public void NavigatetoAuthorization(string oAuthLink)
        {
            // Clearing the results first means a repeated navigation cannot leave values from an
            // earlier authorization in the fields.
            RealmId = string.Empty;
            OAuthVerifier = string.Empty;
            OAuthToken = string.Empty;
            wbConnect.Navigate(oAuthLink);
        }

        private void wbConnect_DocumentCompleted(object sender, WebBrowserDocumentCompletedEventArgs e)
        {
            HtmlDocument hd = ((System.Windows.Forms.WebBrowser)sender).Document;
            // Only this exact path triggers capture, so every other page load along the way, such
            // as login pages, is ignored.
            if (wbConnect.Url.AbsolutePath == "/WebSite/applications/AuthorizeQBO.aspx")
            {
                // A key missing from the query sets its field to null rather than an empty string.
                NameValueCollection nv = HttpUtility.ParseQueryString(wbConnect.Url.Query);
                RealmId = nv["realmId"];
                OAuthVerifier = nv["oauth_verifier"];
                OAuthToken = nv["oauth_token"];
                this.Hide();
                DialogResult = DialogResult.OK;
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(wbGetAuthorization));
            this.wbConnect = new System.Windows.Forms.WebBrowser();
            this.wbBackground = new System.Windows.Forms.WebBrowser();
            this.SuspendLayout();
            // 
            // wbConnect
            // 
            this.wbConnect.Dock = System.Windows.Forms.DockStyle.Fill;
            this.wbConnect.Location = new System.Drawing.Point(0, 0);
            this.wbConnect.MinimumSize = new System.Drawing.Size(20, 20);
            this.wbConnect.Name = "wbConnect";
            this.wbConnect.Size = new System.Drawing.Size(934, 561);
            this.wbConnect.TabIndex = 1;
            this.wbConnect.DocumentCompleted += new System.Windows.Forms.WebBrowserDocumentCompletedEventHandler(this.wbConnect_DocumentCompleted);
            // 
            // wbBackground
            // 
            this.wbBackground.Location = new System.Drawing.Point(162, 280);
            this.wbBackground.MinimumSize = new System.Drawing.Size(20, 20);
            this.wbBackground.Name = "wbBackground";
            this.wbBackground.Size = new System.Drawing.Size(250, 148);
            this.wbBackground.TabIndex = 2;
            // 
            // wbGetAuthorization
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(934, 561);
            this.Controls.Add(this.wbConnect);
            this.Controls.Add(this.wbBackground);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.MinimumSize = new System.Drawing.Size(800, 600);
            this.Name = "wbGetAuthorization";
            this.Text = "QuickBooks Online Authorization";
            this.ResumeLayout(false);

        }
    }
}

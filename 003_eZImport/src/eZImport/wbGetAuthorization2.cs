/*
 * Runs an OAuth 2.0 sign-in inside an embedded web view and hands the outcome back through public
 * fields and DialogResult. NavigatetoAuthorization clears the fields and loads the start page, and
 * the load-completed handler then waits for a page whose URL contains OAuth2Complete. With HTTP
 * 200 it copies RealmId, accessToken and refreshToken from that URL's query string and reports OK,
 * and with any other status it reports Cancel.
 */
using System;
using System.Windows.Forms;
using System.Collections.Specialized;

namespace eZImport
{
    public class wbGetAuthorization2 : Form
    {
        public string RealmId;
        public string O2Auth_RereshToken;
        public string O2Auth_AccessToken;
        private System.Windows.Forms.WebBrowser wbBackground;
        private EO.WebBrowser.WebView webView1;
        private EO.WinForm.WebControl eoWebControl;
        private System.ComponentModel.IContainer components = null;

        public wbGetAuthorization2()
        {
            InitializeComponent();
            // Cancel stays the result if the window closes before the completion page arrives.
            DialogResult = DialogResult.Cancel;

        }

        public void NavigatetoAuthorization(string oAuthLink, string clientId, string clientSecret,bool isSandbox)
        {
            // Clearing means a cancelled attempt leaves empty strings, not values from an earlier
            // run.
            RealmId = String.Empty;
            O2Auth_RereshToken = String.Empty;
            O2Auth_AccessToken = String.Empty;
            // The bool is written into the URL as True or False.
            string url = $"{oAuthLink}?clientid={Uri.EscapeDataString(clientId)}&&clientsecret={Uri.EscapeDataString(clientSecret)}&&isSandbox={isSandbox}";
            eoWebControl.WebView.Url = url;
        }
        private static String[] SetBodyOverFlowHiddenString =
        { "function SetBodyOverFlowHidden() { document.body.style.overflow = 'scroll'; } SetBodyOverFlowHidden();"
        };

        private void webView1_LoadCompleted(object sender, EO.WebBrowser.LoadCompletedEventArgs e)
        {
            if (e.Url.Contains("OAuth2Complete") && e.HttpStatusCode==200)
            {
                NameValueCollection outgoingQueryString = System.Web.HttpUtility.ParseQueryString(e.Url.Substring(e.Url.IndexOf("?")));

                // Absent keys come back as null.
                RealmId = outgoingQueryString["RealmId"];
                O2Auth_AccessToken = outgoingQueryString["accessToken"];
                O2Auth_RereshToken = outgoingQueryString["refreshToken"];

                // Setting DialogResult on a modally shown form ends ShowDialog with that value.
                this.Hide();
                DialogResult = DialogResult.OK;
            }
            else if (e.Url.Contains("OAuth2Complete"))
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
            this.webView1 = new EO.WebBrowser.WebView();
            this.eoWebControl = new EO.WinForm.WebControl();
            this.SuspendLayout();
            // 
            // wbBackground
            // 
            this.wbBackground.Location = new System.Drawing.Point(219, 341);
            this.wbBackground.Margin = new System.Windows.Forms.Padding(4);
            this.wbBackground.MinimumSize = new System.Drawing.Size(27, 25);
            this.wbBackground.Name = "wbBackground";
            this.wbBackground.Size = new System.Drawing.Size(333, 182);
            this.wbBackground.TabIndex = 2;
            // 
            // webView1
            // 
            this.webView1.InputMsgFilter = null;
            this.webView1.ObjectForScripting = null;
            this.webView1.Title = null;
            this.webView1.LoadCompleted += new EO.WebBrowser.LoadCompletedEventHandler(this.webView1_LoadCompleted);
            // 
            // eoWebControl
            // 
            this.eoWebControl.BackColor = System.Drawing.Color.White;
            this.eoWebControl.Dock = System.Windows.Forms.DockStyle.Fill;
            this.eoWebControl.Location = new System.Drawing.Point(0, 0);
            this.eoWebControl.Name = "eoWebControl";
            this.eoWebControl.Size = new System.Drawing.Size(1224, 1063);
            this.eoWebControl.TabIndex = 3;
            this.eoWebControl.Text = "webControl1";
            this.eoWebControl.WebView = this.webView1;
            // 
            // wbGetAuthorization2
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

/*
 * Hosts a WebView2 browser for an OAuth2 authorization page and captures what it returns. A caller
 * uses one of the NavigatetoAuthorization overloads, each of which prepares the browser with a
 * user data folder under roaming application data and then navigates. Every completed navigation
 * is checked. Once the URL contains "OAuth2Complete", the form hides itself and sets DialogResult,
 * which is OK only on HTTP 200 after the realm id and tokens are read.
 */
using Microsoft.Web.WebView2.Core;
using System;
using System.Web;
using System.Windows.Forms;

namespace QuickBooksOnline
{
    public partial class webviewAuthorization : Form
    {
        private static string[] SetBodyOverFlowHiddenString = new string[]
        {
            "function SetBodyOverFlowHidden() { document.body.style.overflow = 'scroll'; } SetBodyOverFlowHidden();",
        };

        public string RealmId;
        public string OAuthVerifier;
        public string O2Auth_RereshToken;
        public string O2Auth_AccessToken;

        public webviewAuthorization()
        {
            InitializeComponent();
            // Defaults to Cancel, so closing the window before completion reports no
            // authorization.
            DialogResult = DialogResult.Cancel;
        }

        public async void NavigatetoAuthorization(string oAuthLink, string clientId, string clientSecret, bool isSandbox)
        {
            string UserDataFolder = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
                                                                                       + @"\Selbemex Systems Inc";

            // The browser must be initialized with this environment before Source is set.
            CoreWebView2Environment env = await CoreWebView2Environment.CreateAsync(null, UserDataFolder);
            await wbvQBOAuth.EnsureCoreWebView2Async(env);

            RealmId = string.Empty; ;
            O2Auth_RereshToken = string.Empty;
            O2Auth_AccessToken = string.Empty;
            

            var url = string.Format("{0}?clientid={1}&&clientsecret={2}&&isSandbox={3}", oAuthLink, Uri.EscapeDataString(clientId), Uri.EscapeDataString(clientSecret), isSandbox);

            wbvQBOAuth.Source = new Uri(url);
        }

        public async void NavigatetoAuthorization(string urlString)
        {
            string UserDataFolder = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
                                                           + @"\Selbemex Systems Inc";

            var env = await CoreWebView2Environment.CreateAsync(null, UserDataFolder, null);
            await wbvQBOAuth.EnsureCoreWebView2Async(env);

            wbvQBOAuth.Source = new Uri(urlString);
        }

        private void wbvQBOAuth_NavigationCompleted(object sender, Microsoft.Web.WebView2.Core.CoreWebView2NavigationCompletedEventArgs e)
        {

            if (wbvQBOAuth.CoreWebView2.Source.Contains("OAuth2Complete") && e.HttpStatusCode == 200)
            {
                // The substring keeps the leading '?', which ParseQueryString skips. A key that is
                // absent yields null.
                var oAuthReponse = HttpUtility.ParseQueryString(wbvQBOAuth.CoreWebView2.Source.Substring(wbvQBOAuth.CoreWebView2.Source.IndexOf("?")));
                RealmId = oAuthReponse["RealmId"];
                O2Auth_AccessToken = oAuthReponse["accessToken"];

                O2Auth_RereshToken = oAuthReponse["refreshToken"];

                Hide();
                DialogResult = DialogResult.OK;
            }
            else if(wbvQBOAuth.CoreWebView2.Source.Contains("OAuth2Complete"))
            {
                Hide();
                DialogResult = DialogResult.Cancel;
            }
        }
    }
}

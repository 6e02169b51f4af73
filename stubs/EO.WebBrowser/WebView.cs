// Stand-in for the embedded browser control (EO.WebBrowser.Runtime, EO.WebBrowser.WebView,
// EO.WinForm.WebControl) that the online sign-in dialog (wbGetAuthorization2) hosts. Only the
// members the project calls: setting Url fetches the page over HTTP(S) with HttpWebRequest,
// follows redirects, shows the page's text in the hosting control and raises LoadCompleted with
// the final address and HTTP status on the control's thread. It runs no script.
using System;
using System.IO;
using System.Net;
using System.Text.RegularExpressions;
using System.Threading;
using System.Windows.Forms;

namespace EO.WebBrowser
{
    public static class Runtime
    {
        /// <summary>The stand-in has no licence of its own to unlock; the key is not used.</summary>
        public static void AddLicense(string license) { }
    }

    public delegate void LoadCompletedEventHandler(object sender, LoadCompletedEventArgs e);

    public class LoadCompletedEventArgs : EventArgs
    {
        public LoadCompletedEventArgs(string url, int httpStatusCode)
        {
            Url = url;
            HttpStatusCode = httpStatusCode;
        }

        public string Url { get; }
        public int HttpStatusCode { get; }
    }

    public class WebView
    {
        private string _url;

        public event LoadCompletedEventHandler LoadCompleted;

        public object InputMsgFilter { get; set; }
        public object ObjectForScripting { get; set; }
        public string Title { get; set; }
        /// <summary>Text of the last page loaded, without its markup.</summary>
        public string Text { get; private set; }

        internal EO.WinForm.WebControl Host { get; set; }

        public string Url
        {
            get { return _url; }
            set
            {
                _url = value;
                SynchronizationContext context = SynchronizationContext.Current;
                var worker = new Thread(() => Load(value, context)) { IsBackground = true };
                worker.Start();
            }
        }

        private void Load(string url, SynchronizationContext context)
        {
            string finalUrl = url;
            int status;
            string html;
            try
            {
                var request = (HttpWebRequest)WebRequest.Create(url);
                request.AllowAutoRedirect = true;
                request.Accept = "text/html,*/*";
                HttpWebResponse response;
                try
                {
                    response = (HttpWebResponse)request.GetResponse();
                }
                catch (WebException ex) when (ex.Response is HttpWebResponse)
                {
                    response = (HttpWebResponse)ex.Response;
                }
                using (response)
                using (var reader = new StreamReader(response.GetResponseStream()))
                {
                    finalUrl = response.ResponseUri.ToString();
                    status = (int)response.StatusCode;
                    html = reader.ReadToEnd();
                }
            }
            catch (Exception ex)
            {
                // As a browser does, a page that cannot be reached completes no load.
                Deliver(() => Show(url, "Cannot display the page: " + ex.Message), context);
                return;
            }
            _url = finalUrl;
            Deliver(() =>
            {
                Match title = Regex.Match(html, "<title>(.*?)</title>", RegexOptions.IgnoreCase | RegexOptions.Singleline);
                Title = title.Success ? WebUtility.HtmlDecode(title.Groups[1].Value.Trim()) : finalUrl;
                string text = Regex.Replace(html, "<(script|style)[^>]*>.*?</\\1>", "", RegexOptions.IgnoreCase | RegexOptions.Singleline);
                Show(finalUrl, WebUtility.HtmlDecode(Regex.Replace(text, "<[^>]+>", " ")).Trim());
                LoadCompleted?.Invoke(this, new LoadCompletedEventArgs(finalUrl, status));
            }, context);
        }

        private void Show(string url, string text)
        {
            Text = text;
            Host?.ShowPage(url, text);
        }

        /// <summary>
        /// Runs the action on the hosting control's thread once its window exists (for a dialog,
        /// inside its modal loop), else through the caller's synchronization context.
        /// </summary>
        private void Deliver(Action action, SynchronizationContext context)
        {
            EO.WinForm.WebControl host = Host;
            if (host != null)
                host.RunWhenCreated(action);
            else if (context != null)
                context.Post(_ => action(), null);
            else
                action();
        }
    }
}

namespace EO.WinForm
{
    /// <summary>The WinForms control that hosts a WebView and shows the page it loaded.</summary>
    public class WebControl : Control
    {
        private readonly TextBox _page = new TextBox
        {
            Multiline = true, ReadOnly = true, Dock = DockStyle.Fill, ScrollBars = ScrollBars.Vertical
        };
        private EO.WebBrowser.WebView _webView;
        private Action _pending;

        public WebControl()
        {
            Controls.Add(_page);
        }

        public EO.WebBrowser.WebView WebView
        {
            get { return _webView; }
            set
            {
                if (_webView != null) _webView.Host = null;
                _webView = value;
                if (value != null) value.Host = this;
            }
        }

        internal void ShowPage(string url, string text)
        {
            _page.Text = url + Environment.NewLine + Environment.NewLine + text;
        }

        internal void RunWhenCreated(Action action)
        {
            lock (this)
            {
                if (!IsHandleCreated)
                {
                    _pending += action;
                    return;
                }
            }
            BeginInvoke(action);
        }

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            Action pending;
            lock (this)
            {
                pending = _pending;
                _pending = null;
            }
            if (pending != null) BeginInvoke(pending);
        }
    }
}

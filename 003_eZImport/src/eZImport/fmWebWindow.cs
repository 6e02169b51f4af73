using System;
using System.Drawing;
using System.Windows.Forms;

namespace eZImport
{
    /// <summary>
    /// The getting-started and help window. Program keeps one instance that the review screens
    /// point at a new page, so closing it only hides it.
    /// </summary>
    public class fmWebWindow : Form
    {
        private EO.WinForm.WebControl webControl;

        public fmWebWindow(string url)
        {
            this.Text = Program.ProductName;
            this.ClientSize = new Size(800, 600);
            this.webControl = new EO.WinForm.WebControl();
            this.webControl.Dock = DockStyle.Fill;
            this.webControl.WebView = new EO.WebBrowser.WebView();
            this.Controls.Add(this.webControl);
            this.FormClosing += new FormClosingEventHandler(this.fmWebWindow_FormClosing);
            SetUrl(url);
        }

        public void SetUrl(string url)
        {
            this.webControl.WebView.Url = url;
        }

        private void fmWebWindow_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (e.CloseReason == CloseReason.UserClosing)
            {
                e.Cancel = true;
                this.Hide();
            }
        }
    }
}

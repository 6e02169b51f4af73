using System;
using System.Drawing;
using System.Windows.Forms;

namespace eZImport
{
    /// <summary>
    /// The start-up window that Program.Main shows while it reads the configuration and the key.
    /// </summary>
    public class SplashScreen : Form
    {
        public SplashScreen()
        {
            this.FormBorderStyle = FormBorderStyle.None;
            this.StartPosition = FormStartPosition.CenterScreen;
            this.ShowInTaskbar = false;
            this.BackColor = Color.White;
            this.ClientSize = new Size(420, 200);
            Label title = new Label();
            title.Text = Program.ProductName;
            title.Font = new Font(FontFamily.GenericSansSerif, 24F, FontStyle.Bold);
            title.TextAlign = ContentAlignment.MiddleCenter;
            title.Dock = DockStyle.Fill;
            Label version = new Label();
            version.Text = "Version " + Application.ProductVersion;
            version.TextAlign = ContentAlignment.MiddleCenter;
            version.Dock = DockStyle.Bottom;
            this.Controls.Add(title);
            this.Controls.Add(version);
        }

        /// <summary>
        /// Program shows the splash, refreshes it and then blocks the UI thread; the pending
        /// window messages are handled first so that the window is drawn before that.
        /// </summary>
        public override void Refresh()
        {
            Application.DoEvents();
            base.Refresh();
        }
    }
}

namespace QuickBooksOnline
{
    partial class webviewAuthorization
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(webviewAuthorization));
            this.wbvQBOAuth = new Microsoft.Web.WebView2.WinForms.WebView2();
            ((System.ComponentModel.ISupportInitialize)(this.wbvQBOAuth)).BeginInit();
            this.SuspendLayout();
            // 
            // wbvQBOAuth
            // 
            this.wbvQBOAuth.AllowExternalDrop = true;
            this.wbvQBOAuth.CreationProperties = null;
            this.wbvQBOAuth.DefaultBackgroundColor = System.Drawing.Color.White;
            this.wbvQBOAuth.Dock = System.Windows.Forms.DockStyle.Fill;
            this.wbvQBOAuth.Location = new System.Drawing.Point(0, 0);
            this.wbvQBOAuth.Name = "wbvQBOAuth";
            this.wbvQBOAuth.Size = new System.Drawing.Size(818, 691);
            this.wbvQBOAuth.TabIndex = 0;
            this.wbvQBOAuth.ZoomFactor = 1D;
            this.wbvQBOAuth.NavigationCompleted += new System.EventHandler<Microsoft.Web.WebView2.Core.CoreWebView2NavigationCompletedEventArgs>(this.wbvQBOAuth_NavigationCompleted);
            // 
            // webviewAuthorization
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.Control;
            this.ClientSize = new System.Drawing.Size(818, 691);
            this.Controls.Add(this.wbvQBOAuth);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.MinimumSize = new System.Drawing.Size(728, 456);
            this.Name = "webviewAuthorization";
            this.Text = "QuickBooks Online Authorization 2.0";
            ((System.ComponentModel.ISupportInitialize)(this.wbvQBOAuth)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
        private Microsoft.Web.WebView2.WinForms.WebView2 wbvQBOAuth;
    }
}

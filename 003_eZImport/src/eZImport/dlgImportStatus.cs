/*
 * Keeps no counts of its own. The three numbers go into label text, and the only state a caller
 * can read back is DialogResult.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace eZImport
{
    /// <summary>
    /// The progress box the review screens show while they import. The screens write the counts
    /// into the three labels (or call SetStatus) between rows and poll DialogResult: Cancel stops
    /// the run after the row in progress. The box is shown modeless, so Cancel only hides it.
    /// </summary>
    public class dlgImportStatus : Form
    {
        public Label AttemptLbl;
        public Label ErrLbl;
        public Label ImportLbl;
        private Button btnCancel;

        public dlgImportStatus(int attempted, int errors, int imported)
        {
            InitializeComponent();
            // The starting counts are written before the first show, so the labels are never
            // blank.
            SetStatus(attempted, errors, imported);
        }

        public void SetStatus(int attempted, int errors, int imported)
        {
            AttemptLbl.Text = attempted.ToString();
            ErrLbl.Text = errors.ToString();
            ImportLbl.Text = imported.ToString();
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            // The form is hidden, not closed or disposed, so the screens can still read
            // DialogResult afterwards.
            Hide();
        }

        private void InitializeComponent()
        {
            TableLayoutPanel table = new TableLayoutPanel();
            this.AttemptLbl = new Label();
            this.ErrLbl = new Label();
            this.ImportLbl = new Label();
            this.btnCancel = new Button();
            table.SuspendLayout();
            this.SuspendLayout();
            // 
            // table
            // 
            table.ColumnCount = 2;
            table.RowCount = 4;
            table.Dock = DockStyle.Fill;
            table.Padding = new Padding(10);
            table.Controls.Add(new Label { Text = "Attempted:", AutoSize = true }, 0, 0);
            table.Controls.Add(this.AttemptLbl, 1, 0);
            table.Controls.Add(new Label { Text = "Errors:", AutoSize = true }, 0, 1);
            table.Controls.Add(this.ErrLbl, 1, 1);
            table.Controls.Add(new Label { Text = "Imported:", AutoSize = true }, 0, 2);
            table.Controls.Add(this.ImportLbl, 1, 2);
            table.Controls.Add(this.btnCancel, 1, 3);
            // 
            // AttemptLbl, ErrLbl, ImportLbl
            // 
            this.AttemptLbl.Name = "AttemptLbl";
            this.AttemptLbl.AutoSize = true;
            this.ErrLbl.Name = "ErrLbl";
            this.ErrLbl.AutoSize = true;
            this.ImportLbl.Name = "ImportLbl";
            this.ImportLbl.AutoSize = true;
            // 
            // btnCancel
            // 
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Text = "Cancel";
            this.btnCancel.Click += new EventHandler(this.btnCancel_Click);
            // 
            // dlgImportStatus
            // 
            this.ClientSize = new Size(260, 150);
            this.Controls.Add(table);
            this.ControlBox = false;
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterScreen;
            this.Name = "dlgImportStatus";
            this.Text = "Import Status";
            table.ResumeLayout(false);
            table.PerformLayout();
            this.ResumeLayout(false);
        }
    }
}

/*
 * Previews a DataSet as header rows with their lines and saves it to an .xlsx file. SetData must
 * run before the grids show anything: it binds the first table to the upper grid and chains a
 * second BindingSource to the first, so the lower grid shows only the child rows of the current
 * header. Save writes the first two tables, one sheet each, through ClosedXML.
 */
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using ClosedXML.Excel;

namespace eZImport
{
    /// <summary>
    /// The export preview: the header table on top and, below it, the lines of the selected
    /// header through the DataSet's "InvoiceNbr" relation. Save writes both tables to a workbook,
    /// one sheet each.
    /// </summary>
    public class fmSavePreview : Form
    {
        private DataSet _data;
        private BindingSource _headers;
        private BindingSource _lines;
        private DataGridView dgvHeaders;
        private DataGridView dgvLines;
        private Button btnSave;
        private Button btnClose;

        public fmSavePreview()
        {
            InitializeComponent();
        }

        public void SetData(DataSet data)
        {
            _data = data;
            _headers.DataSource = data;
            _headers.DataMember = data.Tables[0].TableName;
            _lines.DataSource = _headers;
            // This is a relation name, not a table name, so the DataSet must define a relation
            // called "InvoiceNbr" on its first table.
            _lines.DataMember = "InvoiceNbr";
            dgvHeaders.DataSource = _headers;
            dgvLines.DataSource = _lines;
        }

        private void btnSave_Click(object sender, EventArgs e)
        {
            SaveFileDialog sfd = new SaveFileDialog();
            sfd.Filter = "Excel|*.xlsx";
            sfd.Title = "Save Export File";
            if (sfd.ShowDialog() == DialogResult.OK)
            {
                using (XLWorkbook book = new XLWorkbook())
                {
                    book.Worksheets.Add(_data.Tables[0], "Transactions");
                    book.Worksheets.Add(_data.Tables[1], "Lines");
                    book.SaveAs(sfd.FileName);
                }
            }
        }

        private void InitializeComponent()
        {
            SplitContainer split = new SplitContainer();
            FlowLayoutPanel buttons = new FlowLayoutPanel();
            this._headers = new BindingSource();
            this._lines = new BindingSource();
            this.dgvHeaders = new DataGridView();
            this.dgvLines = new DataGridView();
            this.btnSave = new Button();
            this.btnClose = new Button();
            this.SuspendLayout();
            // 
            // split
            // 
            split.Dock = DockStyle.Fill;
            split.Orientation = Orientation.Horizontal;
            split.Panel1.Controls.Add(this.dgvHeaders);
            split.Panel2.Controls.Add(this.dgvLines);
            // 
            // dgvHeaders, dgvLines
            // 
            foreach (DataGridView grid in new[] { this.dgvHeaders, this.dgvLines })
            {
                grid.Dock = DockStyle.Fill;
                grid.ReadOnly = true;
                grid.AllowUserToAddRows = false;
                grid.AllowUserToDeleteRows = false;
                grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            }
            this.dgvHeaders.Name = "dgvHeaders";
            this.dgvLines.Name = "dgvLines";
            // 
            // buttons
            // 
            buttons.Dock = DockStyle.Bottom;
            buttons.FlowDirection = FlowDirection.RightToLeft;
            buttons.Height = 36;
            buttons.Controls.Add(this.btnClose);
            buttons.Controls.Add(this.btnSave);
            this.btnSave.Name = "btnSave";
            this.btnSave.Text = "Save";
            this.btnSave.Click += new EventHandler(this.btnSave_Click);
            this.btnClose.Name = "btnClose";
            this.btnClose.Text = "Close";
            this.btnClose.DialogResult = DialogResult.Cancel;
            // 
            // fmSavePreview
            // 
            this.CancelButton = this.btnClose;
            this.ClientSize = new Size(900, 600);
            this.Controls.Add(split);
            this.Controls.Add(buttons);
            this.StartPosition = FormStartPosition.CenterParent;
            this.Name = "fmSavePreview";
            this.Text = "Export Preview";
            this.ResumeLayout(false);
        }
    }
}

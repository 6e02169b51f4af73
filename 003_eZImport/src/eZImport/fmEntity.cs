/*
 * Loads a file of customer, employee, other-name or vendor records into a grid, marks each row as
 * new or already present, and sends the checked rows to the provider as adds or updates. After
 * construction, InitializeData must run: it opens the connection, reads the file through the file
 * mapping, and matches every row by name against the provider's list for that type. It then binds
 * the table to the grid. The DataTable _transactions and the grid hold the same rows. The Status,
 * ListID and EditSequence values written during matching decide whether btnImport_Click calls an
 * Add or a Mod method. The Update Matched radio buttons, the Select All button and SetImportStatus
 * use one rule for which rows are eligible.
 */
namespace eZImport
{
    using AcctingBaseClass.AcctSoftCommon;
    using Infragistics.Win;
    using Infragistics.Win.UltraWinGrid;
    using System;
    using System.ComponentModel;
    using System.Data;
    using System.Drawing;
    using System.IO;
    using System.Windows.Forms;
    using static TelleRex.TranMappings;
    using Appearance = Infragistics.Win.Appearance;
    using ColumnStyle = System.Windows.Forms.ColumnStyle;

    public class fmEntity : ReviewForm
    {
        /// <summary>
        /// Created on first use by the mappings menu item and reused after that, so the dialog
        /// keeps its state between openings.
        /// </summary>
        private fmDataMappings _fmMappings;
        /// <summary>
        /// Rows read from the file, plus four leading bookkeeping columns. It is the grid's data
        /// source, so edits in the grid land in these DataRows.
        /// </summary>
        private DataTable _transactions;
        public bool isHiding;
        /// <summary>
        /// Status text for rows that matched an existing record, e.g. "Existing Vendors" for the
        /// Vendors type. The import and selection code compares rows against it by exact string.
        /// </summary>
        private string _matchedString;
        /// <summary>
        /// Status text for rows with no match, e.g. "New Vendors". A row with this status is always
        /// sent as an add.
        /// </summary>
        private string _unMatchedString;
        private TableLayoutPanel tableLayoutPanel3;
        private Label label1;
        private Label lblTransactionNumber;
        private TableLayoutPanel tableLayoutPanel4;
        private UltraGrid ugReport;
        private ToolStrip toolStrip1;
        private ToolStripLabel tsTitleLabel;
        private Label label2;
        private Label lblFileName;
        private ToolStripButton btnExit;
        private TableLayoutPanel tableLayoutPanel1;
        private Button button1;
        private ToolStripDropDownButton toolStripDropDownButton1;
        private ToolStripMenuItem tsmiHelp;
        private ToolStripSeparator toolStripSeparator1;
        private ToolStripMenuItem tmsiAliases;
        private ToolStripMenuItem tsmiPreferences;
        private Button btnImport;
        private ToolStripButton tsbSelectNew;
        private Label label7;
        private TableLayoutPanel tableLayoutPanel2;
        private RadioButton rbUpdateNo;
        private RadioButton rbUpdateYes;
        private Button btnValidateItems;
        private Button btnExport;
        private ToolStripSeparator toolStripSeparator2;
        private ToolStripSeparator toolStripSeparator3;
        private ToolStripSeparator toolStripSeparator4;

        /// <summary>
        /// _entityType must be set before the status strings are built, because GetDataType reads
        /// that field. The title uses the enum's list description rather than its raw name.
        /// </summary>
        public fmEntity(AccountingDataTypes entityType)
        {
            this.InitializeComponent();
            this._entityType = entityType;
            this._matchedString = $"Existing {GetDataType().ToString()}";
            this._unMatchedString = $"New {GetDataType().ToString()}";
            this.tsTitleLabel.Text = $"{TelleRex.EnumHelper<AccountingDataTypes>.GetListDescription(this.GetDataType().ToString())} Import";
        }

        public override AccountingDataTypes GetDataType()
        {
            return this._entityType;
        }

        public override UltraGrid GetGrid()
        {
            return this.ugReport;
        }

        /// <summary>
        /// Pushes the current table into the optional data mappings. When no data-mapping file was
        /// given, _dataMappings stays null and nothing happens.
        /// </summary>
        public override void MapData()
        {
            if (this._dataMappings != null)
            {
                this._dataMappings.SetDataForMappings(this._transactions);
            }
        }

        /// <summary>
        /// Returns false only when the file yields no rows, after telling the user so. In every
        /// other case it fills and binds the grid and returns true. The connection is opened first
        /// because the matching below reads the provider's lists.
        /// </summary>
        public bool InitializeData(string filename, string csvMappingFile, string dataMappingFile)
        {
            bool result = false;
            this.isHiding = false;
            QBData.InitializeConnection();
            this.CloseApp = true;
            // The file mapping has to be set before the grid is bound: the InitializeLayout
            // handler reads it as soon as DataSource is assigned.
            this._fileDataMappings = new FileDataMapping(csvMappingFile);
            if (!string.IsNullOrEmpty(dataMappingFile))
            {
                this._dataMappingFile = dataMappingFile;
                this._dataMappings = new DataMappings(dataMappingFile);
            }

            // Item types only pick a saved window size here. The name-list types pick theirs in
            // the switch after the file is read.
            switch (this.GetDataType())
            {
                case AccountingDataTypes.Items:
                    break;

                case AccountingDataTypes.ItemInventory:
                    this.Size = eZImport.Properties.Settings.Default.in_Size;
                    break;

                case AccountingDataTypes.ItemService:
                    this.Size = eZImport.Properties.Settings.Default.is_Size;
                    break;
            }

            this._fileSelected = filename;
            // The bookkeeping columns are added before reading, so every row has Status, ListID
            // and EditSequence for the matching loop. The grid hides all of them except Status.
            this._transactions = new DataTable();
            this._transactions.Columns.Add("Status");
            this._transactions.Columns.Add("StatusMessage");
            this._transactions.Columns.Add("ListID");
            this._transactions.Columns.Add("EditSequence");

            FileReaderBase.ReadDataFile(filename, ref this._transactions, this._fileDataMappings.FileMappings);
            if (this._transactions.Rows.Count == 0)
            {
                // The user is told to check the mapping, because an empty result can come from a
                // mapping that fits none of the file's columns.
                MessageBox.Show($"The file selected does not contain any transactions.  Please verify your File Mapping and data.  If you need assistance contact support at {Configuration.ProductConfig.ApplicationConfig.ContactEmail}");
                return result;
            }

            // existingView is created only for the four name-list types. The matching loop below
            // sets its RowFilter for every row, so it depends on the entity type being one of
            // those four.
            DataView existingView = null;
            string nameColumn;
            switch (this._entityType)
            {
                case AccountingDataTypes.Customers:
                    nameColumn = "Name";
                    existingView = new DataView(QBData.CustomersJobs);
                    this.Size = eZImport.Properties.Settings.Default.cu_Size;
                    break;

                case AccountingDataTypes.Employees:
                    nameColumn = "Name";
                    this.Size = eZImport.Properties.Settings.Default.em_Size;
                    existingView = new DataView(QBData.Employees);
                    break;

                case AccountingDataTypes.OtherNames:
                    nameColumn = "Name";
                    this.Size = eZImport.Properties.Settings.Default.on_Size;
                    existingView = new DataView(QBData.OtherNames);
                    break;

                case AccountingDataTypes.Vendors:
                    nameColumn = "Name";
                    this.Size = eZImport.Properties.Settings.Default.ve_Size;
                    existingView = new DataView(QBData.Vendors);
                    break;

                default:
                    nameColumn = "Name";
                    break;
            }

            // Commits the rows read from the file, so they start in the Unchanged state before the
            // mappings work on them.
            this._transactions.AcceptChanges();
            if (this._dataMappings != null)
            {
                this._dataMappings.SetDataForMappings(this._transactions);
            }

            foreach (DataRow row in this._transactions.Rows)
            {
                if (this._entityType == AccountingDataTypes.Employees)
                {
                    string firstName = this._transactions.Columns.Contains("FirstName") ? row["FirstName"].ToString() : string.Empty;
                    string middleInitial = this._transactions.Columns.Contains("MiddleInitial") ? row["MiddleInitial"].ToString() : string.Empty;
                    string lastName = this._transactions.Columns.Contains("LastName") ? row["LastName"].ToString() : string.Empty;
                    // Employees are matched on FullName: the names given, joined with single
                    // spaces, as the provider's employee list builds it ("Ann Lee", "Ann B Lee").
                    string fullName = string.Join(" ", Array.FindAll(new[] { firstName, middleInitial, lastName }, n => n.Length > 0));
                    existingView.RowFilter = $"FullName like '{VelvoTix.CommonClasses.CommonFucntions.CommonFunctions.FilterSafeString(fullName)}'";
                }
                else
                {
                    // FilterSafeString prepares the name for use inside the quoted filter literal.
                    // A "like" pattern without wildcards matches the whole name, not a part of it.
                    existingView.RowFilter = $"{nameColumn} like '{VelvoTix.CommonClasses.CommonFucntions.CommonFunctions.FilterSafeString(row["Name"].ToString())}'";
                }

                // When several records match, the first one in the view supplies ListID and
                // EditSequence. The column lookup "ListId" reaches the "ListID" column because
                // DataTable falls back to a case-insensitive name match.
                if (existingView.Count > 0)
                {
                    row["Status"] = this._matchedString;
                    row["ListId"] = existingView[0]["ListId"].ToString();
                    row["EditSequence"] = existingView[0]["EditSequence"].ToString();
                }
                else
                {
                    row["Status"] = this._unMatchedString;
                }
            }

            this.NumberOfTransactions = this._transactions.Rows.Count;
            this.lblTransactionNumber.Text = this.NumberOfTransactions.ToString();
            this.lblFileName.Text = Path.GetFileName(filename);
            this.ugReport.DataSource = this._transactions;
            this.ugReport.DisplayLayout.Override.RowSelectorHeaderStyle = RowSelectorHeaderStyle.Default;
            this.ugReport.DisplayLayout.Override.RowSelectors = DefaultableBoolean.True;

            // The designer already declares an Import column on the band, so this insert runs only
            // when the bound layout lacks one. New cells default to checked, and the column is 25
            // pixels wide.
            if (!this.ugReport.DisplayLayout.Bands[0].Columns.Exists("Import"))
            {
                UltraGridColumn importColumn = this.ugReport.DisplayLayout.Bands[0].Columns.Insert(0, "Import");
                importColumn.DefaultCellValue = true;
                importColumn.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox;
                importColumn.Width = 0x19;
                importColumn.Header.Caption = "Import";
            }
            this.ugReport.DisplayLayout.Bands[0].Columns["StatusMessage"].Hidden = true;
            this.ugReport.DisplayLayout.Bands[0].Columns["ListID"].Hidden = true;
            this.ugReport.DisplayLayout.Bands[0].Columns["EditSequence"].Hidden = true;
            // Mapping rows that have a column heading and no MappingName rename their grid column
            // and set whether it is hidden. IsVisible must parse as "True" or "False", or
            // bool.Parse throws.
            int mappedColumnCount = 1;
            for (int i = 0; i < (this._fileDataMappings.FileMappings.Rows.Count - 1); i++)
            {
                if (!string.IsNullOrEmpty(this._fileDataMappings.FileMappings.Rows[i]["ColumnHeading"].ToString()) && string.IsNullOrEmpty(this._fileDataMappings.FileMappings.Rows[i]["MappingName"].ToString()))
                {
                    this.ugReport.DisplayLayout.Bands[0].Columns[this._fileDataMappings.FileMappings.Rows[i]["DataItemName"].ToString()].Header.Caption = this._fileDataMappings.FileMappings.Rows[i]["ColumnHeading"].ToString();
                    this.ugReport.DisplayLayout.Bands[0].Columns[this._fileDataMappings.FileMappings.Rows[i]["DataItemName"].ToString()].Hidden = !bool.Parse(this._fileDataMappings.FileMappings.Rows[i]["IsVisible"].ToString());
                    mappedColumnCount++;
                }
            }
            // SetImportStatus overwrites the Import defaults. New rows are checked, and matched
            // rows are checked only when Update Matched is Yes.
            this.SetImportStatus();
            // Preferences is hidden in the designer already; this keeps it hidden for these two
            // types.
            if ((this._entityType == AccountingDataTypes.OtherNames) || (this._entityType == AccountingDataTypes.Vendors))
            {
                this.tsmiPreferences.Visible = false;
            }
            result = true;
            this.MapData();
            return result;
        }

        private void btnExit_Click(object sender, EventArgs e)
        {
            this.CloseApp = true;
            base.Close();
        }

        /// <summary>
        /// Runs when the grid's DataSource is set. It applies the mapping's captions, visibility,
        /// display format and, for list columns, a drop-down. A row gets a drop-down only when
        /// IsList parses true and a ListName is given. An empty IsList skips the check, but any
        /// other text that is not a boolean makes bool.Parse throw.
        /// </summary>
        private void ugReport_InitializeLayout(object sender, InitializeLayoutEventArgs e)
        {
            e.Layout.Override.HeaderClickAction = HeaderClickAction.SortSingle;
            for (int i = 0; i < this._fileDataMappings.FileMappings.Rows.Count; i++)
            {
                if (!string.IsNullOrEmpty(this._fileDataMappings.FileMappings.Rows[i]["ColumnHeading"].ToString()) && string.IsNullOrEmpty(this._fileDataMappings.FileMappings.Rows[i]["MappingName"].ToString()))
                {
                    this.ugReport.DisplayLayout.Bands[0].Columns[this._fileDataMappings.FileMappings.Rows[i]["DataItemName"].ToString()].Header.Caption = this._fileDataMappings.FileMappings.Rows[i]["ColumnHeading"].ToString();
                    this.ugReport.DisplayLayout.Bands[0].Columns[this._fileDataMappings.FileMappings.Rows[i]["DataItemName"].ToString()].Hidden = !bool.Parse(this._fileDataMappings.FileMappings.Rows[i]["IsVisible"].ToString());
                    if (!string.IsNullOrEmpty(this._fileDataMappings.FileMappings.Rows[i]["ColumnFormat"].ToString()))
                    {
                        this.ugReport.DisplayLayout.Bands[0].Columns[this._fileDataMappings.FileMappings.Rows[i]["DataItemName"].ToString()].Format = this._fileDataMappings.FileMappings.Rows[i]["ColumnFormat"].ToString();
                    }
                    if (!string.IsNullOrEmpty(this._fileDataMappings.FileMappings.Rows[i]["IsList"].ToString()))
                    {
                        if (bool.Parse(this._fileDataMappings.FileMappings.Rows[i]["IsList"].ToString()))
                        {
                            if (!string.IsNullOrEmpty(this._fileDataMappings.FileMappings.Rows[i]["ListName"].ToString()))
                            {
                                base.SetDropDownList(this._fileDataMappings.FileMappings.Rows[i]["DataItemName"].ToString(), this._fileDataMappings.FileMappings.Rows[i]["ListName"].ToString(), e);
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Toggles between two states. When the caption reads "Select All", eligible rows are
        /// checked and the caption flips to "Deselect All". Otherwise eligible rows are unchecked.
        /// Rows that are not eligible keep their current value. The caption starts as "Deselect
        /// All", which fits the state SetImportStatus leaves after loading.
        /// </summary>
        private void SelectTransactions_Click(object sender, EventArgs e)
        {
            foreach (UltraGridRow row in this.ugReport.Rows)
            {
                if (row.Cells["Status"].Value.ToString().Equals(this._unMatchedString) || ((this.rbUpdateYes.Checked && (row.Cells["Status"].Value.ToString() == this._matchedString))))
                {
                    row.Cells["Import"].Value = this.button1.Text.Equals("Select All");
                }
                // Update commits the cell edit to the bound DataRow, so the import loop reads the
                // new value.
                row.Update();
            }
            this.button1.Text = this.button1.Text.Equals("Select All") ? "Deselect All" : "Select All";
        }

        private void ugReport_AfterPerformAction(object sender, AfterUltraGridPerformActionEventArgs e)
        {
            IDataObject dataObject = Clipboard.GetDataObject();
            if (e.UltraGridAction == UltraGridAction.Paste)
            {
                UltraGrid grid = (UltraGrid)sender;
                // A single clipboard value goes into every selected cell. A block of cells (tabs
                // or line breaks) is left as the grid pasted it, cell by cell.
                foreach (UltraGridCell cell in this.ugReport.Selected.Cells)
                {
                    if (dataObject.GetDataPresent(DataFormats.Text) && ((string)dataObject.GetData(DataFormats.Text)).TrimEnd('\r', '\n').IndexOfAny(new[] { '\t', '\n' }) < 0)
                    {
                        cell.Value = (string)dataObject.GetData(DataFormats.Text);
                    }
                }
            }
            // Runs after every grid action, not only paste, and marks all pending row changes in
            // the table as accepted.
            this._transactions.AcceptChanges();
        }

        private void ugReport_ClickCell(object sender, ClickCellEventArgs e)
        {
            // StatusMessage is hidden, so clicking a non-empty Status cell is the way the user
            // sees the provider's error for that row.
            if ((e.Cell.Column.Key.ToString() == "Status") && !string.IsNullOrEmpty(e.Cell.Row.Cells["StatusMessage"].Value.ToString()))
            {
                MessageBox.Show(e.Cell.Row.Cells["StatusMessage"].Value.ToString(), "Error in Import", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }
        }

        private void tmsiAliases_Click(object sender, EventArgs e)
        {
            if (this._fmMappings == null)
            {
                this._fmMappings = new fmDataMappings();
            }
            // _dataMappings is passed by ref, so the dialog can replace the mappings object this
            // form uses in MapData.
            this._fmMappings.ShowDialog(this._fileDataMappings.FileMappings, this, ref this._dataMappings);
        }

        /// <summary>
        /// Walks the grid rows in display order and sends each checked row to the provider one at a
        /// time. A progress dialog shows counts of attempted, failed and imported rows. The cancel
        /// check runs after every row, checked or not.
        /// </summary>
        private void btnImport_Click(object sender, EventArgs e)
        {
            var list = new System.Collections.Generic.List<string>();

            int errorCount = 0;
            int attemptedCount = 0;
            int importedCount = 0;
            DataView vendorView = new DataView(QBData.Vendors);
            // Commits any edit still open in the active row, so its DataRow holds the value the
            // user typed before it is read.
            this.ugReport.ActiveRow?.Update();

            // The dialog is shown non-modally and on top. DoEvents lets it paint and take clicks
            // while this loop runs on the UI thread.
            var isFileStatusDlg = new dlgImportStatus(0, 0, 0);

            isFileStatusDlg.Show();
            isFileStatusDlg.TopMost = true;

            Application.DoEvents();

            for (int i = 0; i < this.ugReport.Rows.Count; i++)
            {
                // The Import cell holds a bool, so its string form is compared with "True".
                if (this.ugReport.Rows[i].Cells["Import"].Value.ToString() == "True")
                {
                    DataRow dataRow;

                    attemptedCount++;
                    // The DataRow behind the grid row is the one passed by ref to the provider,
                    // and its Status is read back afterwards.
                    dataRow = ((DataRowView)this.ugReport.Rows[i].ListObject).Row;
                    // A row whose Status is "Error" is sent again as it was first matched: as an
                    // update when it holds the matched record's ListID, else as an add.
                    if (((dataRow["Status"].ToString() == this._unMatchedString) || (dataRow["Status"].ToString() == "Error" && string.IsNullOrEmpty(dataRow["ListID"].ToString()))))
                    {
                        switch (this._entityType)
                        {
                            case AccountingDataTypes.Customers:
                                QBData.QbProvider.CustomerAdd(ref dataRow);
                                break;

                            case AccountingDataTypes.Employees:
                                QBData.QbProvider.EmployeeAdd(ref dataRow);
                                break;

                            case AccountingDataTypes.OtherNames:
                                QBData.QbProvider.OtherNameAdd(ref dataRow);
                                break;

                            case AccountingDataTypes.Vendors:
                                QBData.QbProvider.VendorAdd(ref dataRow);
                                break;
                        }
                    }
                    else if (((dataRow["Status"].ToString() == this._matchedString || dataRow["Status"].ToString() == "Error") && this.rbUpdateYes.Checked))
                    {
                        switch (this._entityType)
                        {
                            case AccountingDataTypes.Customers:
                                QBData.QbProvider.CustomerMod(ref dataRow);
                                break;

                            case AccountingDataTypes.Employees:
                                QBData.QbProvider.EmployeeMod(ref dataRow);
                                break;

                            case AccountingDataTypes.OtherNames:
                                QBData.QbProvider.OtherNameMod(ref dataRow);
                                break;

                            case AccountingDataTypes.Vendors:
                                QBData.QbProvider.VendorMod(ref dataRow);
                                break;
                        }
                    }

                    // Only the Status strings "Imported" and "Updated" count as success. A
                    // successful row is unchecked and disabled, so a second click of Import does
                    // not send it again.
                    if ((dataRow["Status"].ToString() == "Imported") || (dataRow["Status"].ToString() == "Updated"))
                    {
                        this.ugReport.Rows[i].Cells["Import"].Value = false;
                        this.ugReport.Rows[i].Activation = Activation.Disabled;
                        this.ugReport.Rows[i].Appearance.BackColor2 = Color.White;
                        this.ugReport.Rows[i].Appearance.BackGradientStyle = GradientStyle.None;
                        this.ugReport.Rows[i].ResetToolTipText();
                        importedCount++;
                    }
                    else
                    {
                        this.ugReport.Rows[i].Appearance.BackColor2 = Color.Salmon;
                        this.ugReport.Rows[i].Appearance.BackGradientStyle = GradientStyle.Vertical;
                        // The error Status is copied to the grid cell so the row shows it. The
                        // details stay in StatusMessage for ugReport_ClickCell.
                        this.ugReport.Rows[i].Cells["Status"].Value = dataRow["Status"];
                        this.ugReport.Rows[i].ToolTipText = "Click 'Status' Cell to See Details.";
                        errorCount++;
                    }

                    this._transactions.AcceptChanges();
                    this.ugReport.Rows[i].Update();

                    isFileStatusDlg.AttemptLbl.Text = attemptedCount.ToString();
                    isFileStatusDlg.ErrLbl.Text     = errorCount.ToString();
                    isFileStatusDlg.ImportLbl.Text  = importedCount.ToString();
                    isFileStatusDlg.Refresh();
                    Application.DoEvents();
                }

                // Setting i to 0x7ffffffe ends the loop. The loop's i++ makes it 2147483647, and
                // that is never less than the row count.
                if (isFileStatusDlg.DialogResult == DialogResult.Cancel)
                {
                    i = 0x7ffffffe;
                }
            }
        }

        private void preferencesToolStripMenuItem_Click(object sender, EventArgs e)
        {
        }

        private void helpToolStripMenuItem_Click(object sender, EventArgs e)
        {
            this.ShowHelp();
        }

        /// <summary>
        /// Clears the vendor list held in QBData, shows the owner form again and closes this one.
        /// It needs Owner to be set. CloseApp is set to false here, while Exit sets it to true.
        /// </summary>
        private void tsbSelectNew_Click(object sender, EventArgs e)
        {
            QBData.Vendors = null;
            this.CloseApp = false;
            this.Owner.Show();
            this.Close();
        }

        private void rbUpdateYes_CheckedChanged(object sender, EventArgs e)
        {
            this.SetImportStatus();
        }

        /// <summary>
        /// Rows whose Status is the new-record text are always checked. Rows with the matched text
        /// are checked only while Update Matched is Yes. Every other status, including "Error",
        /// "Imported" and "Updated", is unchecked. The same rule runs again each time the Yes
        /// button's checked state changes.
        /// </summary>
        private void SetImportStatus()
        {
            foreach (UltraGridRow row in this.ugReport.Rows)
            {
                if ((row.Cells["Status"].Value.ToString() == this._unMatchedString) || (this.rbUpdateYes.Checked && (row.Cells["Status"].Value.ToString() == this._matchedString)))
                {
                    row.Cells["Import"].Value = true;
                }
                else
                {
                    row.Cells["Import"].Value = false;
                }
                row.Update();
            }
        }

        /// <summary>
        /// Clears any error highlighting, then validates each grid column whose mapping row, found
        /// by DataItemName, is marked as a list or required. The column list is taken from the
        /// first grid row, so at least one row must exist. IsList and IsRequired are cast straight
        /// to bool, so those mapping values must be non-null booleans.
        /// </summary>
        private void btnValidateItems_Click(object sender, EventArgs e)
        {
            DataView mappingView = new DataView(this._fileDataMappings.FileMappings);
            foreach (UltraGridRow row in this.ugReport.Rows)
            {
                row.Appearance.BackColor2 = Color.White;
                row.Appearance.BackGradientStyle = GradientStyle.None;
            }

            for (int i = 0; i < this.ugReport.Rows[0].Cells.Count; i++)
            {
                UltraGridCell cell = this.ugReport.Rows[0].Cells[i];
                string key = cell.Column.Key;
                string caption = cell.Column.Header.Caption;
                mappingView.RowFilter = $"DataItemName like '{VelvoTix.CommonClasses.CommonFucntions.CommonFunctions.FilterSafeString(key)}'";
                if (mappingView.Count > 0)
                {
                    if (((bool)mappingView[0]["IsList"]) || ((bool)mappingView[0]["IsRequired"]))
                    {
                        ValidateDataInColumn(this.ugReport, i, (ExcelCSVMappingRow)mappingView[0].Row);
                    }
                }
            }
        }

        private void btnExport_Click(object sender, EventArgs e)
        {
            base.ExportGrid(this.ugReport);
        }

        /// <summary>
        /// Saves the window size for the four name-list types only and then writes the settings.
        /// Item types read their size in InitializeData, but nothing stores it here.
        /// </summary>
        private void fmEntity_FormClosed(object sender, FormClosedEventArgs e)
        {
            switch (this.GetDataType())
            {
                case AccountingDataTypes.Customers:
                    eZImport.Properties.Settings.Default.cu_Size = this.Size;
                    break;

                case AccountingDataTypes.Employees:
                    eZImport.Properties.Settings.Default.em_Size = this.Size;
                    break;

                case AccountingDataTypes.OtherNames:
                    eZImport.Properties.Settings.Default.on_Size = this.Size;
                    break;

                case AccountingDataTypes.Vendors:
                    eZImport.Properties.Settings.Default.ve_Size = this.Size;
                    break;
            }
            eZImport.Properties.Settings.Default.Save();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the toolbar, the header strip with file name, item count, Update Matched radio
        /// buttons, Validate and Export, then the grid and the bottom buttons. The grid band
        /// declares the Import column in advance and allows multi-cell copy, cut, paste, delete,
        /// undo and redo, which the paste handler depends on. Update Matched starts on No. The
        /// constructor replaces the title label's text.
        /// </summary>
        private void InitializeComponent()
        {
            UltraGridBand ultraGridBand1 = new UltraGridBand("Band 0", -1);
            UltraGridColumn ultraGridColumn1 = new UltraGridColumn("Import");
            Appearance appearance1 = new Appearance();
            ComponentResourceManager resources = new ComponentResourceManager(typeof(fmEntity));
            this.tableLayoutPanel3 = new TableLayoutPanel();
            this.label2 = new Label();
            this.lblFileName = new Label();
            this.label1 = new Label();
            this.label7 = new Label();
            this.lblTransactionNumber = new Label();
            this.tableLayoutPanel2 = new TableLayoutPanel();
            this.rbUpdateNo = new RadioButton();
            this.rbUpdateYes = new RadioButton();
            this.btnExport = new Button();
            this.btnValidateItems = new Button();
            this.tableLayoutPanel4 = new TableLayoutPanel();
            this.ugReport = new UltraGrid();
            this.toolStrip1 = new ToolStrip();
            this.tsTitleLabel = new ToolStripLabel();
            this.btnExit = new ToolStripButton();
            this.toolStripSeparator2 = new ToolStripSeparator();
            this.toolStripDropDownButton1 = new ToolStripDropDownButton();
            this.tmsiAliases = new ToolStripMenuItem();
            this.tsmiPreferences = new ToolStripMenuItem();
            this.toolStripSeparator1 = new ToolStripSeparator();
            this.tsmiHelp = new ToolStripMenuItem();
            this.toolStripSeparator3 = new ToolStripSeparator();
            this.tsbSelectNew = new ToolStripButton();
            this.toolStripSeparator4 = new ToolStripSeparator();
            this.tableLayoutPanel1 = new TableLayoutPanel();
            this.btnImport = new Button();
            this.button1 = new Button();
            this.tableLayoutPanel3.SuspendLayout();
            this.tableLayoutPanel2.SuspendLayout();
            this.tableLayoutPanel4.SuspendLayout();
            ((ISupportInitialize)this.ugReport).BeginInit();
            this.toolStrip1.SuspendLayout();
            this.tableLayoutPanel1.SuspendLayout();
            base.SuspendLayout();
            this.tableLayoutPanel3.BackColor = SystemColors.ControlLightLight;
            this.tableLayoutPanel3.ColumnCount = 9;
            this.tableLayoutPanel3.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 65f));
            this.tableLayoutPanel3.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 185f));
            this.tableLayoutPanel3.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 79f));
            this.tableLayoutPanel3.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 95f));
            this.tableLayoutPanel3.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 54f));
            this.tableLayoutPanel3.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 76f));
            this.tableLayoutPanel3.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100f));
            this.tableLayoutPanel3.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 113f));
            this.tableLayoutPanel3.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 121f));
            this.tableLayoutPanel3.Controls.Add(this.label2, 0, 0);
            this.tableLayoutPanel3.Controls.Add(this.lblFileName, 1, 0);
            this.tableLayoutPanel3.Controls.Add(this.label1, 3, 0);
            this.tableLayoutPanel3.Controls.Add(this.label7, 5, 0);
            this.tableLayoutPanel3.Controls.Add(this.lblTransactionNumber, 4, 0);
            this.tableLayoutPanel3.Controls.Add(this.tableLayoutPanel2, 6, 0);
            this.tableLayoutPanel3.Controls.Add(this.btnExport, 8, 0);
            this.tableLayoutPanel3.Controls.Add(this.btnValidateItems, 7, 0);
            this.tableLayoutPanel3.Dock = DockStyle.Fill;
            this.tableLayoutPanel3.Location = new Point(1, 0x24);
            this.tableLayoutPanel3.Margin = new Padding(1);
            this.tableLayoutPanel3.Name = "tableLayoutPanel3";
            this.tableLayoutPanel3.RowCount = 1;
            this.tableLayoutPanel3.RowStyles.Add(new RowStyle(SizeType.Percent, 50f));
            this.tableLayoutPanel3.RowStyles.Add(new RowStyle(SizeType.Absolute, 33f));
            this.tableLayoutPanel3.Size = new Size(0x380, 0x21);
            this.tableLayoutPanel3.TabIndex = 4;
            this.label2.Anchor = AnchorStyles.Left;
            this.label2.AutoSize = true;
            this.label2.ForeColor = Color.DimGray;
            this.label2.Location = new Point(3, 10);
            this.label2.Name = "label2";
            this.label2.Size = new Size(0x39, 13);
            this.label2.TabIndex = 8;
            this.label2.Text = "File Name:";
            this.lblFileName.Anchor = AnchorStyles.Left;
            this.lblFileName.AutoSize = true;
            this.tableLayoutPanel3.SetColumnSpan(this.lblFileName, 2);
            this.lblFileName.Location = new Point(0x44, 10);
            this.lblFileName.Name = "lblFileName";
            this.lblFileName.Size = new Size(10, 13);
            this.lblFileName.TabIndex = 9;
            this.lblFileName.Text = "-";
            this.label1.Anchor = AnchorStyles.Left;
            this.label1.AutoSize = true;
            this.label1.ForeColor = Color.DimGray;
            this.label1.Location = new Point(0x14c, 10);
            this.label1.Name = "label1";
            this.label1.Size = new Size(0x57, 13);
            this.label1.TabIndex = 0;
            this.label1.Text = "Number of Items:";
            this.label7.Anchor = AnchorStyles.Left;
            this.label7.AutoSize = true;
            this.label7.ForeColor = Color.DimGray;
            this.label7.Location = new Point(0x1e1, 3);
            this.label7.Name = "label7";
            this.label7.Size = new Size(0x34, 0x1a);
            this.label7.TabIndex = 15;
            this.label7.Text = "Update Matched:";
            this.lblTransactionNumber.Anchor = AnchorStyles.Left;
            this.lblTransactionNumber.AutoSize = true;
            this.lblTransactionNumber.Location = new Point(0x1ab, 10);
            this.lblTransactionNumber.Name = "lblTransactionNumber";
            this.lblTransactionNumber.Size = new Size(10, 13);
            this.lblTransactionNumber.TabIndex = 1;
            this.lblTransactionNumber.Text = "-";
            this.tableLayoutPanel2.ColumnCount = 2;
            this.tableLayoutPanel2.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 50.50505f));
            this.tableLayoutPanel2.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 49.49495f));
            this.tableLayoutPanel2.Controls.Add(this.rbUpdateNo, 1, 0);
            this.tableLayoutPanel2.Controls.Add(this.rbUpdateYes, 0, 0);
            this.tableLayoutPanel2.Location = new Point(0x22d, 3);
            this.tableLayoutPanel2.Name = "tableLayoutPanel2";
            this.tableLayoutPanel2.RowCount = 1;
            this.tableLayoutPanel2.RowStyles.Add(new RowStyle(SizeType.Percent, 50f));
            this.tableLayoutPanel2.Size = new Size(0x65, 0x1b);
            this.tableLayoutPanel2.TabIndex = 0x11;
            this.rbUpdateNo.Anchor = AnchorStyles.Left;
            this.rbUpdateNo.AutoSize = true;
            this.rbUpdateNo.Checked = true;
            this.rbUpdateNo.Location = new Point(0x36, 5);
            this.rbUpdateNo.Name = "rbUpdateNo";
            this.rbUpdateNo.Size = new Size(0x27, 0x11);
            this.rbUpdateNo.TabIndex = 1;
            this.rbUpdateNo.TabStop = true;
            this.rbUpdateNo.Text = "No";
            this.rbUpdateNo.UseVisualStyleBackColor = true;
            this.rbUpdateYes.Anchor = AnchorStyles.Left;
            this.rbUpdateYes.AutoSize = true;
            this.rbUpdateYes.Location = new Point(3, 5);
            this.rbUpdateYes.Name = "rbUpdateYes";
            this.rbUpdateYes.Size = new Size(0x2b, 0x11);
            this.rbUpdateYes.TabIndex = 0;
            this.rbUpdateYes.Text = "Yes";
            this.rbUpdateYes.UseVisualStyleBackColor = true;
            this.rbUpdateYes.CheckedChanged += new EventHandler(this.rbUpdateYes_CheckedChanged);
            this.btnExport.Anchor = AnchorStyles.None;
            this.btnExport.Location = new Point(0x31e, 5);
            this.btnExport.Name = "btnExport";
            this.btnExport.Size = new Size(0x4b, 0x17);
            this.btnExport.TabIndex = 20;
            this.btnExport.Text = "Export";
            this.btnExport.UseVisualStyleBackColor = true;
            this.btnExport.Click += new EventHandler(this.btnExport_Click);
            this.btnValidateItems.Anchor = AnchorStyles.None;
            this.btnValidateItems.Location = new Point(0x2ac, 5);
            this.btnValidateItems.Margin = new Padding(15, 3, 3, 3);
            this.btnValidateItems.Name = "btnValidateItems";
            this.btnValidateItems.Size = new Size(0x51, 0x17);
            this.btnValidateItems.TabIndex = 0x13;
            this.btnValidateItems.Text = "Validate";
            this.btnValidateItems.UseVisualStyleBackColor = true;
            this.btnValidateItems.Click += new EventHandler(this.btnValidateItems_Click);
            this.tableLayoutPanel4.ColumnCount = 1;
            this.tableLayoutPanel4.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100f));
            this.tableLayoutPanel4.Controls.Add(this.tableLayoutPanel3, 0, 1);
            this.tableLayoutPanel4.Controls.Add(this.ugReport, 0, 2);
            this.tableLayoutPanel4.Controls.Add(this.toolStrip1, 0, 0);
            this.tableLayoutPanel4.Controls.Add(this.tableLayoutPanel1, 0, 3);
            this.tableLayoutPanel4.Dock = DockStyle.Fill;
            this.tableLayoutPanel4.Location = new Point(0, 0);
            this.tableLayoutPanel4.Margin = new Padding(1);
            this.tableLayoutPanel4.Name = "tableLayoutPanel4";
            this.tableLayoutPanel4.RowCount = 4;
            this.tableLayoutPanel4.RowStyles.Add(new RowStyle(SizeType.Absolute, 35f));
            this.tableLayoutPanel4.RowStyles.Add(new RowStyle(SizeType.Absolute, 35f));
            this.tableLayoutPanel4.RowStyles.Add(new RowStyle(SizeType.Percent, 100f));
            this.tableLayoutPanel4.RowStyles.Add(new RowStyle(SizeType.Absolute, 35f));
            this.tableLayoutPanel4.Size = new Size(0x382, 0x141);
            this.tableLayoutPanel4.TabIndex = 1;
            this.ugReport.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns;
            ultraGridColumn1.Header.VisiblePosition = 0;
            ultraGridColumn1.Width = 0x356;
            ultraGridBand1.Columns.AddRange(new object[] { ultraGridColumn1 });
            ultraGridBand1.Override.AllowMultiCellOperations = AllowMultiCellOperation.Copy | AllowMultiCellOperation.Cut | AllowMultiCellOperation.Delete | AllowMultiCellOperation.Paste | AllowMultiCellOperation.Undo | AllowMultiCellOperation.Redo;
            this.ugReport.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.ugReport.DisplayLayout.Override.AllowAddNew = AllowAddNew.No;
            appearance1.BackColor = Color.White;
            appearance1.BackColor2 = Color.LightSteelBlue;
            appearance1.BackGradientStyle = GradientStyle.Vertical;
            this.ugReport.DisplayLayout.Override.RowAlternateAppearance = appearance1;
            this.ugReport.Dock = DockStyle.Fill;
            this.ugReport.Font = new Font("Tahoma", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
            this.ugReport.Location = new Point(3, 0x49);
            this.ugReport.Name = "ugReport";
            this.ugReport.Size = new Size(0x37c, 210);
            this.ugReport.TabIndex = 6;
            this.ugReport.InitializeLayout += new InitializeLayoutEventHandler(this.ugReport_InitializeLayout);
            this.ugReport.AfterPerformAction += new AfterUltraGridPerformActionEventHandler(this.ugReport_AfterPerformAction);
            this.ugReport.ClickCell += new ClickCellEventHandler(this.ugReport_ClickCell);
            this.toolStrip1.BackColor = Color.FromArgb(0, 0x66, 0xae);
            this.toolStrip1.Dock = DockStyle.Fill;
            this.toolStrip1.Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Regular, GraphicsUnit.Point, 0);
            this.toolStrip1.GripStyle = ToolStripGripStyle.Hidden;
            this.toolStrip1.Items.AddRange(new ToolStripItem[] { this.tsTitleLabel, this.btnExit, this.toolStripSeparator2, this.toolStripDropDownButton1, this.toolStripSeparator3, this.tsbSelectNew, this.toolStripSeparator4 });
            this.toolStrip1.Location = new Point(0, 0);
            this.toolStrip1.Name = "toolStrip1";
            this.toolStrip1.Padding = new Padding(0);
            this.toolStrip1.Size = new Size(0x382, 0x23);
            this.toolStrip1.TabIndex = 7;
            this.toolStrip1.Text = "toolStrip1";
            this.tsTitleLabel.DisplayStyle = ToolStripItemDisplayStyle.Text;
            this.tsTitleLabel.Font = new Font("Microsoft Sans Serif", 12f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.tsTitleLabel.ForeColor = Color.White;
            this.tsTitleLabel.Name = "tsTitleLabel";
            this.tsTitleLabel.Padding = new Padding(5, 0, 0, 0);
            this.tsTitleLabel.Size = new Size(0x81, 0x20);
            this.tsTitleLabel.Text = "Vendor Import";
            this.btnExit.Alignment = ToolStripItemAlignment.Right;
            this.btnExit.AutoSize = false;
            this.btnExit.DisplayStyle = ToolStripItemDisplayStyle.Text;
            this.btnExit.ForeColor = SystemColors.ControlLightLight;
            this.btnExit.Image = (Image)resources.GetObject("btnExit.Image");
            this.btnExit.ImageTransparentColor = Color.Magenta;
            this.btnExit.Name = "btnExit";
            this.btnExit.Size = new Size(100, 0x20);
            this.btnExit.Text = "Exit";
            this.btnExit.Click += new EventHandler(this.btnExit_Click);
            this.toolStripSeparator2.Alignment = ToolStripItemAlignment.Right;
            this.toolStripSeparator2.Name = "toolStripSeparator2";
            this.toolStripSeparator2.Size = new Size(6, 0x23);
            this.toolStripDropDownButton1.Alignment = ToolStripItemAlignment.Right;
            this.toolStripDropDownButton1.AutoSize = false;
            this.toolStripDropDownButton1.DisplayStyle = ToolStripItemDisplayStyle.Text;
            this.toolStripDropDownButton1.DropDownItems.AddRange(new ToolStripItem[] { this.tmsiAliases, this.tsmiPreferences, this.toolStripSeparator1, this.tsmiHelp });
            this.toolStripDropDownButton1.ForeColor = Color.White;
            this.toolStripDropDownButton1.Image = (Image)resources.GetObject("toolStripDropDownButton1.Image");
            this.toolStripDropDownButton1.ImageTransparentColor = Color.Magenta;
            this.toolStripDropDownButton1.Name = "toolStripDropDownButton1";
            this.toolStripDropDownButton1.Size = new Size(100, 0x20);
            this.toolStripDropDownButton1.Text = "Tools";
            this.toolStripDropDownButton1.ToolTipText = "Tools";
            this.tmsiAliases.Name = "tmsiAliases";
            this.tmsiAliases.Size = new Size(0xc0, 0x16);
            this.tmsiAliases.Text = "Create/Edit Mappings";
            this.tmsiAliases.Click += new EventHandler(this.tmsiAliases_Click);
            this.tsmiPreferences.Name = "tsmiPreferences";
            this.tsmiPreferences.Size = new Size(0xc0, 0x16);
            this.tsmiPreferences.Text = "Preferences";
            this.tsmiPreferences.Visible = false;
            this.tsmiPreferences.Click += new EventHandler(this.preferencesToolStripMenuItem_Click);
            this.toolStripSeparator1.Name = "toolStripSeparator1";
            this.toolStripSeparator1.Size = new Size(0xbd, 6);
            this.tsmiHelp.Name = "tsmiHelp";
            this.tsmiHelp.Size = new Size(0xc0, 0x16);
            this.tsmiHelp.Text = "Help";
            this.tsmiHelp.Click += new EventHandler(this.helpToolStripMenuItem_Click);
            this.toolStripSeparator3.Alignment = ToolStripItemAlignment.Right;
            this.toolStripSeparator3.Name = "toolStripSeparator3";
            this.toolStripSeparator3.Size = new Size(6, 0x23);
            this.tsbSelectNew.Alignment = ToolStripItemAlignment.Right;
            this.tsbSelectNew.AutoSize = false;
            this.tsbSelectNew.DisplayStyle = ToolStripItemDisplayStyle.Text;
            this.tsbSelectNew.ForeColor = Color.White;
            this.tsbSelectNew.Image = (Image)resources.GetObject("tsbSelectNew.Image");
            this.tsbSelectNew.ImageTransparentColor = Color.Magenta;
            this.tsbSelectNew.Name = "tsbSelectNew";
            this.tsbSelectNew.Size = new Size(100, 0x20);
            this.tsbSelectNew.Text = "Select New File";
            this.tsbSelectNew.Click += new EventHandler(this.tsbSelectNew_Click);
            this.toolStripSeparator4.Alignment = ToolStripItemAlignment.Right;
            this.toolStripSeparator4.Name = "toolStripSeparator4";
            this.toolStripSeparator4.Size = new Size(6, 0x23);
            this.tableLayoutPanel1.ColumnCount = 2;
            this.tableLayoutPanel1.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 50f));
            this.tableLayoutPanel1.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 50f));
            this.tableLayoutPanel1.Controls.Add(this.btnImport, 0, 0);
            this.tableLayoutPanel1.Controls.Add(this.button1, 0, 0);
            this.tableLayoutPanel1.Dock = DockStyle.Fill;
            this.tableLayoutPanel1.Location = new Point(3, 0x121);
            this.tableLayoutPanel1.Name = "tableLayoutPanel1";
            this.tableLayoutPanel1.RowCount = 1;
            this.tableLayoutPanel1.RowStyles.Add(new RowStyle(SizeType.Percent, 50f));
            this.tableLayoutPanel1.Size = new Size(0x37c, 0x1d);
            this.tableLayoutPanel1.TabIndex = 8;
            this.btnImport.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.btnImport.Location = new Point(0x2d3, 3);
            this.btnImport.Margin = new Padding(3, 3, 15, 3);
            this.btnImport.Name = "btnImport";
            this.btnImport.Size = new Size(0x9a, 0x17);
            this.btnImport.TabIndex = 2;
            this.btnImport.Text = "Import Into QuickBooks";
            this.btnImport.UseVisualStyleBackColor = true;
            this.btnImport.Click += new EventHandler(this.btnImport_Click);
            this.button1.Location = new Point(15, 3);
            this.button1.Margin = new Padding(15, 3, 3, 3);
            this.button1.Name = "button1";
            this.button1.Size = new Size(0x51, 0x17);
            this.button1.TabIndex = 1;
            this.button1.Text = "Deselect All";
            this.button1.UseVisualStyleBackColor = true;
            this.button1.Click += new EventHandler(this.SelectTransactions_Click);
            base.AutoScaleDimensions = new SizeF(6f, 13f);
            base.AutoScaleMode = AutoScaleMode.Font;
            base.ClientSize = new Size(0x382, 0x141);
            base.Controls.Add(this.tableLayoutPanel4);
            base.Icon = (Icon)resources.GetObject("$this.Icon");
            base.Name = "fmEntity";
            this.Text = "Vendor Import - powered Northwind Labs";
            base.FormClosed += new FormClosedEventHandler(this.fmEntity_FormClosed);
            this.tableLayoutPanel3.ResumeLayout(false);
            this.tableLayoutPanel3.PerformLayout();
            this.tableLayoutPanel2.ResumeLayout(false);
            this.tableLayoutPanel2.PerformLayout();
            this.tableLayoutPanel4.ResumeLayout(false);
            this.tableLayoutPanel4.PerformLayout();
            ((ISupportInitialize)this.ugReport).EndInit();
            this.toolStrip1.ResumeLayout(false);
            this.toolStrip1.PerformLayout();
            this.tableLayoutPanel1.ResumeLayout(false);
            base.ResumeLayout(false);
        }

        private string _fileSelected = "";
        public int TotalDuration = 0;
        public int NumberOfTransactions = 0;
        private System.Collections.Generic.List<UltraGridCell> _SelectedCells = new System.Collections.Generic.List<UltraGridCell>();
        /// <summary>
        /// Null unless InitializeData received a data-mapping file. MapData and InitializeData
        /// check it before use, and the mappings dialog can replace it through its ref parameter.
        /// </summary>
        private DataMappings _dataMappings = null;
        /// <summary>
        /// Read by the InitializeLayout handler, the column-caption loop and Validate, so it must
        /// be set before the grid is bound.
        /// </summary>
        private FileDataMapping _fileDataMappings = null;
        private string _dataMappingFile = string.Empty;
        private System.ComponentModel.IContainer components = null;
    }
}

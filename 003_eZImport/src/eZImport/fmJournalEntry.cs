/*
 * Loads a journal entry file into a grid, lets the user check and edit its lines, and posts them
 * to QuickBooks one journal entry at a time. InitializeData reads the file through the column
 * mappings into _transactions. It splits each line into a debit line and a credit line when the
 * file has no account column, and resolves account, payee and class names against QuickBooks
 * lists. It then drops empty lines and records the first line of each RefNumber in _journalNbrs,
 * with a New or Existing status. Binding the table fires ugReport_InitializeLayout, which applies
 * captions, formats and drop-down lists from the same mappings and groups lines by RefNumber.
 * Validation and import then work on the bound table, and import reads and writes status on the
 * first line of each entry, so InitializeData must run before any handler.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using VelvoTix.CommonClasses.CommonFucntions;
using AcctingBaseClass.AcctSoftCommon;
using Configuration;
using TelleRex;

namespace eZImport
{
    /// <summary>
    /// Utility class for moving journal entry data between File (CSV or Excel) and QuickBooks.
    /// </summary>
    public partial class fmJournalEntry : ReviewForm
    {
        #region Fields

        /// <summary>
        /// Mappings dialog, created on the first Create/Edit Mappings click and reused on later
        /// clicks.
        /// </summary>
        private fmDataMappings _fmMappings;
        /// <summary>
        /// Path of the data file handed to InitializeData.
        /// </summary>
        String _fileSelected = "";
        /// <summary>
        /// Working table bound to ugReport. It holds the file's mapped columns plus Status,
        /// StatusMessage, ListID and EditSequence, with lines already split, name-resolved and
        /// cleaned. Import reads it through DataViews.
        /// </summary>
        private DataTable _transactions;
        /// <summary>
        /// Reset to false by InitializeData.
        /// </summary>
        public bool isHiding = false;
        public int TotalDuration = 0;
        public int NumberOfItems = 0;
        List<UltraGridCell> _SelectedCells = new List<UltraGridCell>();
        /// <summary>
        /// Status for the first line of an entry whose RefNumber HasJournalEntry found in
        /// QuickBooks; import asks before posting such an entry.
        /// </summary>
        private string _matchedString;
        /// <summary>
        /// Status for lines waiting to be posted, built as New plus the type's list description.
        /// Deselect All, SetImportStatus and import all compare Status against this exact text.
        /// </summary>
        private string _unMatchedString;
        /// <summary>
        /// Type passed to InitializeData; GetDataType returns it, and it supplies the window title
        /// and both status texts.
        /// </summary>
        private AccountingDataTypes _itemType;
        /// <summary>
        /// Maps each distinct RefNumber to the table index of its first kept line, e.g. RefNumbers
        /// J1, J1, J2 give {J1: 0, J2: 2}. It is empty when the file has no RefNumber column, and
        /// then the whole file is posted as one entry.
        /// </summary>
        private Dictionary<string, int> _journalNbrs;

        /// <summary>
        /// Optional value mappings, null unless InitializeData got a data mapping file; MapData
        /// does nothing while it is null. The mappings dialog receives it by ref and may replace
        /// it.
        /// </summary>
        private DataMappings _dataMappings = null;
        /// <summary>
        /// Column mappings from the CSV mapping file. They name grid columns, set visibility,
        /// format and drop-down lists, and tell validation which columns are list or required
        /// columns.
        /// </summary>
        private FileDataMapping _fileDataMappings = null;
        private string _dataMappingFile = string.Empty;

        #endregion
        #region Constructors

        /// <summary>
        /// Constructor initializes the form and restores its size from the last use of this utility.
        /// </summary>
        public fmJournalEntry()
        {
            // InitializeComponent sets ClientSize to 898 x 321, so the saved size has to be
            // applied after it or it would be overwritten.
            InitializeComponent();
            // je_Size is written back by the FormClosing and FormClosed handlers.
            this.Size = Properties.Settings.Default.je_Size;
        }

        #endregion // constructor

        /// <summary>
        /// Overrides ReviewForm and returns the type given to InitializeData, or the enum's default
        /// before that call.
        /// </summary>
        public override AccountingDataTypes GetDataType()
        {
            return _itemType;
        }

        /// <summary>
        /// Exposes the grid to the ReviewForm base class.
        /// </summary>
        public override UltraGrid GetGrid()
        {
            return ugReport;
        }

        /// <summary>
        /// The grid row that shows the given row of the bound table, wherever the sort puts it.
        /// </summary>
        private UltraGridRow GetGridRow(int listIndex)
        {
            // With grouping by RefNumber the top level of Rows holds group rows, so every data row
            // is scanned for a matching ListIndex, which is the row's index in _transactions.
            // Returns null when no row has that index.
            foreach (UltraGridRow row in ugReport.Rows.GetAllNonGroupByRows())
            {
                if (row.ListIndex == listIndex)
                    return row;
            }
            return null;
        }

        /// <summary>
        /// True only when exactly one account has this number or full name; no match and several
        /// matches both give false. Without wildcards LIKE compares the whole value. The filter
        /// stays set on dvAccounts, and InitializeData sets its own filter before it reads the view
        /// again.
        /// </summary>
        private bool IsValidAccount(string account, DataView dvAccounts)
        {
            bool bRet = false;

            dvAccounts.RowFilter = String.Format("AccountNumber like '{0}' or FullName like '{0}'",
                CommonFunctions.FilterSafeString(account));
            bRet = dvAccounts.Count == 1;

            return bRet;
        }

        /// <summary>
        /// Reads the data file, matches its lines against the QuickBooks lists and shows them in the grid.
        /// </summary>
        /// <returns>Returns false when the selected file does not contain any transactions.</returns>
        public bool InitializeData(string filename, string csvMappingFile, string dataMappingFile, AccountingDataTypes itemType)
        {
            // Returns false only when the file yields no rows; once past that check it ends by
            // returning true.
            bool bRet = false;
            this.isHiding = false;
            _itemType = itemType;
            DateTime minDate = new DateTime(1900, 1, 1);
            DateTime maxDate = new DateTime(2200, 1, 1);

            ugReport.DisplayLayout.Override.SelectTypeCol = SelectType.None;
            // Builds the Existing and New texts from the type's list description; every later
            // Status comparison expects these exact strings.
            this._matchedString = String.Format("Existing {0}", EnumHelper<AccountingDataTypes>.GetListDescription(this.GetDataType().ToString()));
            this._unMatchedString = String.Format("New {0}", EnumHelper<AccountingDataTypes>.GetListDescription(this.GetDataType().ToString()));
            
            // The connection is opened before the Accounts, Classes and payee lists are read
            // below.
            QBData.InitializeConnection();

            this.Text = EnumHelper<AccountingDataTypes>.GetListDescription(this.GetDataType().ToString());
            this.Size = Properties.Settings.Default.je_Size;

            // Column mappings are read fresh on each call, so a mapping row inserted at the end of
            // an earlier call does not carry over.
            this._fileDataMappings = new FileDataMapping(csvMappingFile);
            if (!string.IsNullOrEmpty(dataMappingFile))
            {
                this._dataMappingFile = dataMappingFile;
                this._dataMappings = new DataMappings(dataMappingFile);
                Program.Logger.Debug("Retrieved Data Mappings File: " + dataMappingFile);
            }
        
            this._fileSelected = filename;
            // Each call builds a new table, and the four bookkeeping columns exist in it whatever
            // the mapping contains.
            this._transactions = new DataTable();
            this._transactions.Columns.Add("Status");
            this._transactions.Columns.Add("StatusMessage");
            this._transactions.Columns.Add("ListID");
            this._transactions.Columns.Add("EditSequence");
            FileReaderBase.ReadDataFile(filename, ref this._transactions, this._fileDataMappings.FileMappings);
            Program.Logger.Debug(string.Format("Read Data File-{0}, line count-{1}", filename,_transactions.Rows.Count));
            // An empty read stops here and leaves the grid unbound.
            if (this._transactions.Rows.Count == 0)
            {
                MessageBox.Show(string.Format("The file selected does not contain any transactions.  Please verify your File Mapping and data.  If you need assistance contact support at {0}",
                    ProductConfig.ApplicationConfig.ContactEmail));
                Program.Logger.Info(@"The file does not contain transactions:" + filename);
                return bRet;


            }

            //Add account. payee and class validation
            DataView dvAccounts = new DataView(QBData.Accounts);
            // Three views over the QuickBooks lists, reused for every line by resetting RowFilter.
            DataView dvPayees = new DataView(QBData.QbProvider.GetJournalEntryPayees());
            DataView dvClasses = new DataView(QBData.Classes);

            // Amounts are stored as decimal. A file that does not map them gets empty columns, so
            // the split and the Amount step below have somewhere to write.
            if (!this._transactions.Columns.Contains("CreditAmount"))
                this._transactions.Columns.Add("CreditAmount", typeof(decimal));
            
            if (!this._transactions.Columns.Contains("DebitAmount"))
                this._transactions.Columns.Add("DebitAmount", typeof(decimal));
            
            // With no account column, each line carries a CreditAccount and a DebitAccount and is
            // split into two lines, one for each account.
            if (!this._transactions.Columns.Contains("AccountRef.FullName"))
            {
                this._transactions.Columns.Add("AccountRef.FullName", typeof(string));
               //Create extra line entries to replace Debit/Credit amounts.
                int rowCount = this._transactions.Rows.Count;
                // rowNumber follows the original line, because each insert pushes it down one
                // place. For lines A, B: A's copy goes in at 0, giving A', A, B; rowNumber becomes
                // 2 and points at B; B' goes in at 2, giving A', A, B', B. Each copy holds the
                // debit side and sits just above its credit line.
                int rowNumber = 0;
                for (int row = 0; row < rowCount; row++)
                {
                    DataRow newRow = this._transactions.Rows[rowNumber];
                    DataRow extraRow = this._transactions.NewRow();
                    // The copy is taken before the original's DebitAmount is zeroed, so the copy
                    // keeps the debit amount and the original keeps the credit amount.
                    extraRow.ItemArray = newRow.ItemArray.Clone() as object[];

                    // An account that IsValidAccount cannot resolve to exactly one QuickBooks
                    // account is kept with a C- (credit) or D- (debit) prefix, showing which side
                    // failed.
                    newRow["AccountRef.FullName"] = this.IsValidAccount(newRow["CreditAccount"].ToString(), dvAccounts) ? 
                        newRow["CreditAccount"] : string.Format("C-{0}", newRow["CreditAccount"]);
                    newRow["DebitAmount"] = 0d;

                    extraRow["AccountRef.FullName"] = this.IsValidAccount(newRow["DebitAccount"].ToString(), dvAccounts) ? 
                        extraRow["DebitAccount"] : string.Format("D-{0}", newRow["DebitAccount"]);
                    extraRow["CreditAmount"] = 0d;
                    this._transactions.Rows.InsertAt(extraRow, rowNumber);
                    rowNumber += 2;
                }
            }

            // Commits the split, so the inserted rows count as unchanged before the mappings run.
            this._transactions.AcceptChanges();
           
            // Value mappings are applied here, before the account, payee and class lookups, and
            // again by MapData after empty lines are removed.
            if (this._dataMappings != null)
                this._dataMappings.SetDataForMappings(this._transactions);

            this._journalNbrs = new Dictionary<string, int>();

            int count = 0;
            
            // Per-line pass: derive debit and credit from a signed Amount, then resolve the
            // account, payee and class names.
            foreach (DataRow transactionRow in this._transactions.Rows)
            {
                if (this._transactions.Columns.Contains("Amount") && !string.IsNullOrEmpty(transactionRow["Amount"].ToString()))
                {
                    // A positive Amount is a debit; zero or a negative Amount goes to CreditAmount
                    // as its absolute value. For example, -250.00 gives Debit 0 and Credit 250.00,
                    // and 0 gives both 0. decimal.Parse throws on a non-numeric Amount.
                    decimal amount = decimal.Parse(transactionRow["Amount"].ToString());
                    if (amount > 0)
                    {
                        transactionRow["DebitAmount"] = amount;
                        transactionRow["CreditAmount"] = 0.0M;
                    }
                    else
                    {
                        transactionRow["DebitAmount"] = 0.0M;
                        transactionRow["CreditAmount"] = -amount;
                        // Credit lines are marked not billable when the file maps IsBillable.
                        if (this._transactions.Columns.Contains("IsBillable"))
                            transactionRow["IsBillable"] = false;
                  
                    }
                }

                // The first line is marked New here. Without a RefNumber column no other step sets
                // a status, and the single-entry import path reads this line's status.
                if (count == 0)
                {
                    transactionRow["Status"] = this._unMatchedString;
                }
                
                count++;

                // An account number is replaced by the QuickBooks full name when exactly one
                // account has it. Otherwise the text stays as it is, including C-/D- prefixed
                // values.
                dvAccounts.RowFilter = String.Format("AccountNumber like '{0}'",
                    CommonFunctions.FilterSafeString(transactionRow["AccountRef.FullName"].ToString()));
                
                if (dvAccounts.Count == 1)
                {
                    transactionRow["AccountRef.FullName"] = dvAccounts[0]["FullName"];
                }

                if (this._transactions.Columns.Contains("EntityRef.FullName") && !string.IsNullOrEmpty(transactionRow["EntityRef.FullName"].ToString()))
                {
                    // Payees and classes match on text after a ":" in the full name, so only
                    // sub-entries can be resolved. The value is replaced only when exactly one
                    // name matches; an empty cell is left empty.
                    dvPayees.RowFilter = String.Format("FullName like '%:{0}%'",
                        CommonFunctions.FilterSafeString(transactionRow["EntityRef.FullName"].ToString()));
                    
                    if (dvPayees.Count == 1)
                    {
                        transactionRow["EntityRef.FullName"] = dvPayees[0]["FullName"];
                    }
                }

                if (this._transactions.Columns.Contains("ClassRef.FullName") && !string.IsNullOrEmpty(transactionRow["ClassRef.FullName"].ToString()))
                {
                    dvClasses.RowFilter = String.Format("FullName like '%:{0}%'",
                        CommonFunctions.FilterSafeString(transactionRow["ClassRef.FullName"].ToString()));
                    if (dvClasses.Count == 1)
                    {
                        transactionRow["ClassRef.FullName"] = dvClasses[0]["FullName"];
                    }
                }
            }

            // Removal pass: row counts the original lines, while row2 advances only past kept
            // lines, because RemoveAt shifts the next line into the same index.
            int rowsCount = this._transactions.Rows.Count;
            int row2 = 0;

            for (int row = 0; row < rowsCount; row++)
            {
                // An empty amount cell counts as zero.
                decimal credit = 0.0M;
                if (!string.IsNullOrEmpty(this._transactions.Rows[row2]["DebitAmount"].ToString()))
                    credit = decimal.Parse(this._transactions.Rows[row2]["DebitAmount"].ToString());

                decimal debit = 0.0M;
                if (!string.IsNullOrEmpty(this._transactions.Rows[row2]["CreditAmount"].ToString()))
                    debit = decimal.Parse(this._transactions.Rows[row2]["CreditAmount"].ToString());
                

                // Without a Memo column the memo counts as empty, so the two amounts alone decide
                // whether the line is dropped.
                string memo = this._transactions.Columns.Contains("Memo") ? 
                    this._transactions.Rows[row2]["Memo"].ToString() : string.Empty;
                //Requirement to remove lines that have no amounts or memos.
                if (debit == 0.0M && credit == 0.0M && string.IsNullOrEmpty(memo))
                {
                    this._transactions.Rows.RemoveAt(row2);
                }
                else
                {
                    // Only the first kept line of each RefNumber gets a Status here; later lines
                    // of the same entry keep what the file gave them.
                    if (this._transactions.Columns.Contains("RefNumber"))
                    {
                        if (!this._journalNbrs.ContainsKey(this._transactions.Rows[row2]["RefNumber"].ToString()))
                        {
                            // row2 is already this line's final index, since only later lines can
                            // still be removed.
                            this._journalNbrs.Add(this._transactions.Rows[row2]["RefNumber"].ToString(), row2);

                            // With gCheckHasItem off, every entry is New. With it on, an entry is
                            // looked up in QuickBooks, and an empty RefNumber is never looked up
                            // and becomes New.
                            if (Properties.Settings.Default.gCheckHasItem)
                            {
                                if (_transactions.Columns.Contains("RefNumber") && 
                                     !string.IsNullOrEmpty(this._transactions.Rows[row2]["RefNumber"].ToString())
                                    && QBData.QbProvider.HasJournalEntry(this._transactions.Rows[row2]))
                                {
                                    this._transactions.Rows[row2]["Status"] = this._matchedString;
                                    this._transactions.Rows[row2]["StatusMessage"] = "Reference Number already exists in QuickBooks.";
                                    Program.Logger.Info(string.Format(@"JE already exists-{0}", this._transactions.Rows[row2]["RefNumber"].ToString()));
                                }
                                else
                                {
                                    this._transactions.Rows[row2]["Status"] = this._unMatchedString;
                                }
                            }
                            else
                                this._transactions.Rows[row2]["Status"] = this._unMatchedString;
                        }
                    }
                    row2++;
                }

            }
            this._transactions.AcceptChanges();

            // Shows the number of distinct RefNumbers, or 1 when there are none, because the file
            // is then posted as one entry.
            lblTransactionNumber.Text = this._journalNbrs.Count > 0 ? this._journalNbrs.Count.ToString() : "1";
            lblFileName.Text = System.IO.Path.GetFileName(filename);
           
            Program.Logger.Info("Journal Entry - Before Map file");
            // Value mappings run again on the cleaned table before it is bound.
            this.MapData();
            // Binding fires ugReport_InitializeLayout, which relies on the _fileDataMappings and
            // _journalNbrs set above.
            ugReport.DataSource = this._transactions;
            ugReport.DisplayLayout.Override.RowSelectorHeaderStyle = RowSelectorHeaderStyle.Default;
            ugReport.DisplayLayout.Override.RowSelectors = DefaultableBoolean.True;
            int i = 1;
            if(_fileDataMappings!=null)
            {
                // Mapping rows that have a heading and no MappingName rename their grid column and
                // show or hide it; bool.Parse needs IsVisible to read True or False.
                for (int r1 = 0; r1 < _fileDataMappings.FileMappings.Rows.Count - 1; r1++)
                {
                    if (!string.IsNullOrEmpty(_fileDataMappings.FileMappings.Rows[r1]["ColumnHeading"].ToString()) &&
                        string.IsNullOrEmpty(_fileDataMappings.FileMappings.Rows[r1]["MappingName"].ToString()))
                    {
                        ugReport.DisplayLayout.Bands[0].Columns[_fileDataMappings.FileMappings.Rows[r1]["DataItemName"].ToString()].Header.Caption = _fileDataMappings.FileMappings.Rows[r1]["ColumnHeading"].ToString();
                        ugReport.DisplayLayout.Bands[0].Columns[_fileDataMappings.FileMappings.Rows[r1]["DataItemName"].ToString()].Hidden = !bool.Parse(_fileDataMappings.FileMappings.Rows[r1]["IsVisible"].ToString());
                        i++;
                    }
                }
            }
            // Hides the status details, the QuickBooks IDs, the signed Amount and the pre-split
            // account columns.
            if (ugReport.DisplayLayout.Bands[0].Columns.Exists("StatusMessage"))
                ugReport.DisplayLayout.Bands[0].Columns["StatusMessage"].Hidden = true;
            if (ugReport.DisplayLayout.Bands[0].Columns.Exists("ListID"))
                ugReport.DisplayLayout.Bands[0].Columns["ListID"].Hidden = true;
            if (ugReport.DisplayLayout.Bands[0].Columns.Exists("EditSequence"))
                ugReport.DisplayLayout.Bands[0].Columns["EditSequence"].Hidden = true;
            if (ugReport.DisplayLayout.Bands[0].Columns.Exists("Amount"))
                ugReport.DisplayLayout.Bands[0].Columns["Amount"].Hidden = true;
            if (ugReport.DisplayLayout.Bands[0].Columns.Exists("CreditAccount"))
                ugReport.DisplayLayout.Bands[0].Columns["CreditAccount"].Hidden = true;
            if (ugReport.DisplayLayout.Bands[0].Columns.Exists("DebitAccount"))
                ugReport.DisplayLayout.Bands[0].Columns["DebitAccount"].Hidden = true;

            // AccountRef.FullName exists at this point, either from the file or from the split
            // above.
            ugReport.DisplayLayout.Bands[0].Columns["AccountRef.FullName"].Header.Caption = "Account";

            // With no Account column in the file, a mapping row for AccountRef.FullName is put
            // first in FileMappings as a list column on AccountRef. It is added after binding, so
            // it serves later readers of FileMappings such as validation and the mappings dialog.
            if (!this._transactions.Columns.Contains("Account"))
            {
                TranMappings.ExcelCSVMappingRow newrw = _fileDataMappings.FileMappings.NewExcelCSVMappingRow();
                newrw.DataItemName = "AccountRef.FullName";
                newrw.ColumnHeading = "Account";
                newrw.ColumnName = "-1";
                newrw.DataType = "string";
                newrw.IsList = true;
                newrw.ListName = "AccountRef";
                _fileDataMappings.FileMappings.Rows.InsertAt(newrw, 0);
                _fileDataMappings.FileMappings.AcceptChanges();
            }
            bRet= true;
            Program.Logger.Info("Journal Entry - Exiting Initialize Data");
            return bRet;
        }
      

        /// <summary>
        /// Overrides ReviewForm; it applies the value mappings to the current table and does
        /// nothing without a data mapping file.
        /// </summary>
        public override void MapData()
        {
            if (this._dataMappings != null)
                this._dataMappings.SetDataForMappings(this._transactions);
        }
              
        /// <summary>
        /// Ends the whole application, not just this form; tsbSelectNew_Click sets CloseApp to
        /// false instead.
        /// </summary>
        private void btnExit_Click(object sender, EventArgs e)
        {
            CloseApp = true;
            Program.CloseApplication();
        }

        /// <summary>
        /// Runs when the table is bound. For each mapping row with a heading and no MappingName it
        /// sets caption, visibility and an optional format. It also adds a drop-down through
        /// SetDropDownList when the row is a list column with a ListName.
        /// </summary>
        private void ugReport_InitializeLayout(object sender, InitializeLayoutEventArgs e)
        {
            e.Layout.Override.HeaderClickAction = HeaderClickAction.Select;
            for (int r1=0; r1<_fileDataMappings.FileMappings.Rows.Count;r1++)
            {
                if (!string.IsNullOrEmpty(_fileDataMappings.FileMappings.Rows[r1]["ColumnHeading"].ToString()) &&
                    string.IsNullOrEmpty(_fileDataMappings.FileMappings.Rows[r1]["MappingName"].ToString()))
                {
                    ugReport.DisplayLayout.Bands[0].Columns[_fileDataMappings.FileMappings.Rows[r1]["DataItemName"].ToString()].Header.Caption = _fileDataMappings.FileMappings.Rows[r1]["ColumnHeading"].ToString();
                    ugReport.DisplayLayout.Bands[0].Columns[_fileDataMappings.FileMappings.Rows[r1]["DataItemName"].ToString()].Hidden = !bool.Parse(_fileDataMappings.FileMappings.Rows[r1]["IsVisible"].ToString());
                    if (!string.IsNullOrEmpty(_fileDataMappings.FileMappings.Rows[r1]["ColumnFormat"].ToString()))
                        ugReport.DisplayLayout.Bands[0].Columns[_fileDataMappings.FileMappings.Rows[r1]["DataItemName"].ToString()].Format = _fileDataMappings.FileMappings.Rows[r1]["ColumnFormat"].ToString();
                    if (!string.IsNullOrEmpty(_fileDataMappings.FileMappings.Rows[r1]["IsList"].ToString()))
                    {
                        if (bool.Parse(_fileDataMappings.FileMappings.Rows[r1]["IsList"].ToString()))
                        {
                            if (!string.IsNullOrEmpty(_fileDataMappings.FileMappings.Rows[r1]["ListName"].ToString()))
                            {
                                SetDropDownList(_fileDataMappings.FileMappings.Rows[r1]["DataItemName"].ToString(),
                                    _fileDataMappings.FileMappings.Rows[r1]["ListName"].ToString(), e);
                            }
                        }
                    }
                }
            }
            // Debit and credit show as currency with two decimals. Status is activate-only, so the
            // user can click it for its message but cannot edit it.
            ugReport.DisplayLayout.Bands[0].Columns["CreditAmount"].Format = "C2";
            ugReport.DisplayLayout.Bands[0].Columns["DebitAmount"].Format = "C2";

            ugReport.DisplayLayout.Bands[0].Columns["Status"].CellActivation = Activation.ActivateOnly;
            if (ugReport.DisplayLayout.Bands[0].Columns.IndexOf("Amount") != -1)
                ugReport.DisplayLayout.Bands[0].Columns["Amount"].Hidden = true;
            if (ugReport.DisplayLayout.Bands[0].Columns.IndexOf("ListID") != -1)
                ugReport.DisplayLayout.Bands[0].Columns["ListID"].Hidden = true;
            if (ugReport.DisplayLayout.Bands[0].Columns.IndexOf("EditSequence") != -1)
                ugReport.DisplayLayout.Bands[0].Columns["EditSequence"].Hidden = true;
            // Lines are grouped by RefNumber, ascending, so each journal entry appears as one
            // group; this is why the other handlers walk GetAllNonGroupByRows.
            if (this._journalNbrs.Count > 0)
            {
                e.Layout.Override.AllowGroupBy = DefaultableBoolean.True;
                e.Layout.Override.AllowGroupMoving = AllowGroupMoving.NotAllowed;
                e.Layout.Bands[0].SortedColumns.Add("RefNumber", false, true);
            }
        }

        /// <summary>
        /// Flips Import only on New lines and leaves every other status as it is. The caption
        /// starts as Deselect All, so the first click clears Import and the caption then reads
        /// Select All; Update commits each row.
        /// </summary>
        private void button1_Click(object sender, EventArgs e)
        {
            foreach (UltraGridRow d1 in ugReport.Rows.GetAllNonGroupByRows())
            {

                if (d1.Cells["Status"].Value.ToString().Equals(this._unMatchedString))
                {
                    d1.Cells["Import"].Value = button1.Text.Equals("Select All");
                }
                d1.Update();
            }
            button1.Text = (button1.Text.Equals("Select All")) ? "Deselect All" : "Select All";
        }

        private void ugReport_AfterPerformAction(object sender, AfterUltraGridPerformActionEventArgs e)
        {

            IDataObject objData = Clipboard.GetDataObject();

            // On a paste a single clipboard value is written into every selected cell. A block of
            // cells (tabs or line breaks) is left as the grid pasted it, cell by cell.
            if (e.UltraGridAction == UltraGridAction.Paste)
            {
                UltraGrid grid = (UltraGrid)sender;
                foreach (UltraGridCell cell in ugReport.Selected.Cells)
                {
                    if (objData.GetDataPresent(DataFormats.Text) && ((string)objData.GetData(DataFormats.Text)).TrimEnd('\r', '\n').IndexOfAny(new[] { '\t', '\n' }) < 0)
                        cell.Value = (string)objData.GetData(DataFormats.Text);
                }
            }
            // Every grid action ends by committing the table's changes, so edited rows return to
            // the Unchanged state.
            this._transactions.AcceptChanges();
        }

        private void ugReport_ClickCell(object sender, ClickCellEventArgs e)
        {
            // Import errors are stored in the hidden StatusMessage column; clicking the Status
            // cell is how the user reads them, as the error tooltip says.
            if (e.Cell.Column.Key.ToString() == "Status" && !string.IsNullOrEmpty(e.Cell.Row.Cells["StatusMessage"].Value.ToString()))
            {
                MessageBox.Show(e.Cell.Row.Cells["StatusMessage"].Value.ToString(), "Error in Import", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void tmsiAliases_Click(object sender, EventArgs e)
        {
           // The dialog is created once and reused. _dataMappings goes by ref so the dialog can
           // set or replace the value mappings this form uses.
           if (_fmMappings == null)
               _fmMappings = new fmDataMappings();
           _fmMappings.Show(this._fileDataMappings.FileMappings, this,ref this._dataMappings);
        }

        private void btnImport_Click(object sender, EventArgs e)
        {
            
            // Posts journal entries and shows tried, error and imported counts in a status dialog.
            // With RefNumbers, each entry is filtered out of _transactions and posted as a whole;
            // without them the whole table is posted as one entry.
            List<string> ErrorList = new List<string>();
            int errorCount = 0;
            int tried = 0;
            int imported = 0;
            DataView dv = new DataView(this._transactions);
            // Commits a pending edit in the active row, so the table holds it before anything is
            // posted.
            ugReport.ActiveRow?.Update();
            dlgImportStatus dlg = new dlgImportStatus(0, 0, 0);
            dlg.Show();
            dlg.TopMost = true;
            // DoEvents lets the status dialog paint before the first post.
            Application.DoEvents();
            string errorMessage = "";
            bool bStatus = false;
            if (this._journalNbrs.Count > 0)
            {
                bool bConfirm = false;
                foreach (string journalEntry in this._journalNbrs.Keys)
                {
                    // dv now holds every line of this entry, and its first line carries the
                    // entry's status.
                    dv.RowFilter = string.Format("RefNumber like '{0}'", CommonFunctions.FilterSafeString(journalEntry));
                    // _journalNbrs stores a table index, so the grid row is found by ListIndex
                    // rather than by position, which grouping and sorting change.
                    UltraGridRow jeRow = this.GetGridRow(this._journalNbrs[journalEntry]);
                    // Entries already Imported are skipped, so pressing Import again resends only
                    // New, Error or confirmed entries.
                    if (dv.Count > 0 && dv[0]["Status"].ToString() != @"Imported")
                    {
                        // An Existing entry is posted only after the user answers Yes.
                        if (dv[0]["Status"].ToString() == this._matchedString)
                            bConfirm = MessageBox.Show(string.Format("Do you want to Import Matched Journal Entry: {0}?", journalEntry),
                                "Question", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes;

                        if ((dv[0]["Status"].ToString() == this._unMatchedString 
                            || dv[0]["Status"].ToString() == "Error") |
                            bConfirm)
                            
                        {
                            // The whole filtered view goes to AddJournalEntry, which fills
                            // errorMessage when it fails.
                            bStatus = QBData.QbProvider.AddJournalEntry(ref dv, ref errorMessage);
                            tried++;
                            if (bStatus)
                            {
                                imported++;
                                // A posted entry's row becomes activate-only and its highlight is
                                // cleared; a failed one is shaded salmon with a tooltip pointing
                                // to the Status cell.
                                jeRow.Activation = Activation.ActivateOnly;
                                jeRow.Appearance.BackColor2 = System.Drawing.Color.White;
                                jeRow.Appearance.BackGradientStyle = GradientStyle.None;
                                jeRow.ResetToolTipText();
                                dv[0]["Status"] = @"Imported";
                                dv[0]["StatusMessage"] = "";
                                Program.Logger.Info(string.Format("Imported journal entry - {0}", journalEntry));
                            }
                            else
                            {
                                errorCount++;
                                jeRow.Appearance.BackColor2 = Color.Salmon;
                                jeRow.Appearance.BackGradientStyle = GradientStyle.Vertical;
                                jeRow.ToolTipText = "Click 'Status' Cell to See Details.";
                                dv[0]["Status"] = @"Error";
                                dv[0]["StatusMessage"] = errorMessage;
                                Program.Logger.Info(string.Format("Error importing journal entry - {0}-{1}", journalEntry,errorMessage));
                            }
                            this._transactions.AcceptChanges();

                            dlg.AttemptLbl.Text = tried.ToString();
                            dlg.ErrLbl.Text = errorCount.ToString();
                            dlg.ImportLbl.Text = imported.ToString();
                            dlg.Refresh();
                            // DoEvents lets a Cancel click on the status dialog register; the loop
                            // then stops before the next entry.
                            Application.DoEvents();
                            if (dlg.DialogResult == DialogResult.Cancel)
                            {
                                break;
                            }
                        }
                    }
                }
            }
            else
            {
                // Without RefNumbers the whole table is one entry, read from dv[0] and the first
                // grid row. Rows[0] is a data row here because InitializeLayout groups only when
                // _journalNbrs has entries.
                if (dv[0]["Status"].ToString() != @"Imported")
                {
                    tried++;
                    if (dv[0]["Status"].ToString() == this._unMatchedString
                        || dv[0]["Status"].ToString() == "Error")
                        bStatus = QBData.QbProvider.AddJournalEntry(ref dv, ref errorMessage);
                    if (bStatus)
                    {
                        imported++;
                        ugReport.Rows[0].Activation = Activation.ActivateOnly;
                        ugReport.Rows[0].Appearance.BackColor2 = System.Drawing.Color.White;
                        ugReport.Rows[0].Appearance.BackGradientStyle = GradientStyle.None;
                        ugReport.Rows[0].ResetToolTipText();
                        dv[0]["Status"] = @"Imported";
                        dv[0]["StatusMessage"] = "";
                        Program.Logger.Info("JE imported");
                    }
                    else
                    {
                        errorCount++;
                        dv[0]["Status"] = @"Error";
                        ugReport.Rows[0].Appearance.BackColor2 = Color.Salmon;
                        ugReport.Rows[0].Appearance.BackGradientStyle = GradientStyle.Vertical;
                        ugReport.Rows[0].ToolTipText = "Click 'Status' Cell to See Details.";
                        dv[0]["StatusMessage"] = errorMessage;
                        Program.Logger.Info(string.Format("Error importing journal entry - {0}", errorMessage));
                    }
                    this._transactions.AcceptChanges();

                    dlg.AttemptLbl.Text = tried.ToString();
                    dlg.ErrLbl.Text = errorCount.ToString();
                    dlg.ImportLbl.Text = imported.ToString();
                    dlg.Refresh();
                    Application.DoEvents();
                }
            }
        }

        private void helpToolStripMenuItem_Click(object sender, EventArgs e)
        {
            ShowHelp();
        }
               
        private void tsbSelectNew_Click(object sender, EventArgs e)
        {
            // Clears the cached QuickBooks items and shows the owning form again. CloseApp is set
            // to false here, unlike btnExit_Click, which sets it true and calls
            // Program.CloseApplication.
            QBData.Items = null;
            CloseApp = false;
            Owner.Show();
            this.Close();
        }

        private void rbUpdateYes_CheckedChanged(object sender, EventArgs e)
        {
           SetImportStatus();
        }

        private void SetImportStatus()
        {
            // Import becomes true exactly for New lines and false for every other status,
            // including an empty one; Update commits each row.
            foreach (UltraGridRow d1 in ugReport.Rows.GetAllNonGroupByRows())
            {
                if (d1.Cells["Status"].Value.ToString() == this._unMatchedString)
                    d1.Cells["Import"].Value = true;
                else
                    d1.Cells["Import"].Value = false;
                d1.Update();
            }
   
        }

        private void btnValidateItems_Click(object sender, EventArgs e)
        {
            // Runs two checks: lines with both a debit and a credit above zero, then list and
            // required columns through ValidateDataInColumn. The two results are kept in flags
            // that pick one of four messages.
            DataView dvMaps = new DataView(this._fileDataMappings.FileMappings);
            UltraGridCell cell;
            bool debitCreditError = false;
            bool allColumnsValid;

            foreach (UltraGridRow row in ugReport.Rows.GetAllNonGroupByRows()) 
            {
                // Row shading left by an earlier validation or import is cleared first.
                row.Appearance.BackColor2 = System.Drawing.Color.White;
                row.Appearance.BackGradientStyle = GradientStyle.None;
                if (this._transactions.Columns.Contains("CreditAmount") &&
                    this._transactions.Columns.Contains("DebitAmount"))
                {
                    // A line is flagged only when both cells are filled and both are above zero.
                    // For example, Debit 100 with Credit 0 passes, while Debit 100 with Credit 50
                    // is marked.
                    if (!string.IsNullOrEmpty(row.Cells["CreditAmount"].Value.ToString()) &&
                        !string.IsNullOrEmpty(row.Cells["DebitAmount"].Value.ToString()))
                    {
                        decimal debit = decimal.Parse(row.Cells["DebitAmount"].Value.ToString());
                        decimal credit = decimal.Parse(row.Cells["CreditAmount"].Value.ToString());
                        if (debit > 0 && credit > 0)
                        {
                            row.Cells["CreditAmount"].Appearance.BackColor2 = System.Drawing.Color.Salmon;
                            row.Cells["CreditAmount"].Appearance.BackGradientStyle = GradientStyle.Vertical;
                            row.Cells["DebitAmount"].Appearance.BackColor2 = System.Drawing.Color.Salmon;
                            row.Cells["DebitAmount"].Appearance.BackGradientStyle = GradientStyle.Vertical;
                            debitCreditError = true;
                        }
                    }
                }
            }

            // allColumnsValid stays true only while every list or required column passes
            // ValidateDataInColumn. Columns are taken from the first grid row.
            allColumnsValid = true;
            UltraGridRow firstRow = this.ugReport.Rows.GetAllNonGroupByRows()[0];
            for (int col = 0; col < firstRow.Cells.Count; col++)
            {
                cell = firstRow.Cells[col];
                string dataItemName = cell.Column.Key;
                string header = cell.Column.Header.Caption;

                // Each grid column is matched to its mapping row by DataItemName; a column with no
                // mapping row is not checked.
                dvMaps.RowFilter = string.Format("DataItemName like '{0}'", CommonFunctions.FilterSafeString(dataItemName));

                if (dvMaps.Count > 0)
                {
                    if (Convert.ToBoolean(dvMaps[0]["IsList"]) || Convert.ToBoolean(dvMaps[0]["IsRequired"]))
                    {
                        // ValidateDataInColumn belongs to ReviewForm and receives the column index
                        // and that column's mapping row.
                        if (!this.ValidateDataInColumn(this.ugReport, col, (TranMappings.ExcelCSVMappingRow)dvMaps[0].Row))
                            allColumnsValid = false;
                    }
                }
            } 


            // When both flags are set the combined message is shown; otherwise the message for
            // whichever flag is set, or Data is valid when neither is.
            if (!allColumnsValid && debitCreditError)
            {
                MessageBox.Show("There is invalid data and a line which had a debit and credit amount.  A line can only have a debit or credit amount not both. Errors are marked in red. Please correct.",
                    "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            else if (!allColumnsValid)
            {
                MessageBox.Show("There was invalid data. Errors are marked in red. Please correct.",
                    "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            else if (debitCreditError)
            {
                MessageBox.Show("There is a line which had a debit and credit amount.  A line can only have a debit or credit amount not both. Errors are marked in red. Please correct.",
                    "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            else
            {
                MessageBox.Show("Data is valid.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
        }

        private void btnExport_Click(object sender, EventArgs e)
        {
            // Exports through the ReviewForm helper.
            this.ExportGrid(ugReport);
        }

        private void fmJournalEntry_FormClosing(object sender, FormClosingEventArgs e)
        {
   
            // The saved size is restored by the constructor and by InitializeData.
            Properties.Settings.Default.je_Size = this.Size;
            Properties.Settings.Default.Save();
        }

        private void ugReport_BeforeMultiCellOperation(object sender, BeforeMultiCellOperationEventArgs e)
        {
            // Only the grid's own multi-cell paste is cancelled; copy, cut, delete, undo and redo,
            // which the designer also enables, go through.
            if (e.Operation == MultiCellOperation.Paste)
            {
                e.Cancel = true;
                return;
            }
          
        }

        private void fmJournalEntry_FormClosed(object sender, FormClosedEventArgs e)
        {
            // Size is saved on FormClosed as well as on FormClosing.
            Properties.Settings.Default.je_Size = this.Size;
            Properties.Settings.Default.Save();
        }
    }
}

/*
 * Loads a bank or credit-card statement file into a review grid, resolves its names against the
 * cached QuickBooks lists, and posts the checked rows to QuickBooks. InitializeData or
 * InitializeBankFileData must run first. Each reads the file through several mapping files into
 * _transactions, _lineItems, _expenseLines and _payeesToAdd, fills TotalAmount and the debit and
 * credit totals, marks rows already found in QuickBooks, and applies saved data mappings. The grid
 * is bound to _transactions, so row edits and the Import checkbox flow back into the DataRows that
 * btnImport_Click hands to QBData.QbProvider. The line-items form and the views _dvLineItems,
 * _dvExpenseLines and _dvPayeeToAdd are shared by the details, selection and validate handlers,
 * and each of those handlers re-filters them to one TxnID.
 */
using System;
using System.IO;
using System.Data;
using System.Windows.Forms;
using System.Collections.Generic;
using Infragistics.Win.UltraWinGrid;
using ColumnStyle = Infragistics.Win.UltraWinGrid.ColumnStyle;
using VelvoTix.CommonClasses.CommonFucntions;

namespace eZImport
{
    public partial class fmStatement : eZImport.ReviewForm
    {
        /// <summary>
        /// Created on the first click of the mappings menu item and reused on later clicks, so
        /// whatever state the mappings form holds carries over between openings.
        /// </summary>
        private fmDataMappings _fmMappings;

        /// <summary>
        /// Rows read from the statement file through the expense-line mapping. When that mapping is
        /// not read, this stays a new DataTable with no columns, and the Contains("TxnID") checks
        /// on its view are then false.
        /// </summary>
        private DataTable _expenseLines;
        /// <summary>
        /// Rows read through the deposit-line mapping, filled in InitializeData only when that
        /// mapping has more than one row.
        /// </summary>
        private DataTable _depositLines;
        /// <summary>
        /// Payees from the file, reduced during loading to one row per distinct Name, each with
        /// Status set to "Existing Payee" or "New Payee". When btnImport_Click must create a payee,
        /// it takes that payee's data from the first row here that has the transaction's TxnID.
        /// </summary>
        private DataTable _payeesToAdd;
        /// <summary>
        /// Replaced by a new instance near the end of each Initialize method. The show-details,
        /// selection and validate handlers load it with the three filtered views and the mappings
        /// for lines, expense lines and payees.
        /// </summary>
        private fmLineItems _lineItemsForm = new fmLineItems();
        /// <summary>
        /// Set by whichever Initialize method runs. It picks the saved window-size setting, the
        /// import type passed to ReadBankDataFile, the QuickBooks lookup in HasTransaction and the
        /// QuickBooks call made for each row in btnImport_Click.
        /// </summary>
        private AcctingBaseClass.AcctSoftCommon.AccountingDataTypes _dataType;
        /// <summary>
        /// Status texts written into the grid during loading. btnSelect_Click compares Status
        /// against _unMatchedString, so the text written for new rows and the text it tests must
        /// stay the same value.
        /// </summary>
        private string _matchedString, _unMatchedString;
        /// <summary>
        /// Path of the loaded statement file, assigned by both Initialize methods.
        /// </summary>
        private string _fileSelected = "";

        public int NumberOfAccounts = 0;
        /// <summary>
        /// Row count of _transactions after a successful load. An empty file leaves it at its
        /// previous value, which is 0 on a new form.
        /// </summary>
        public int NumberOfTransactions = 0;

        /// <summary>
        /// Sum of line amounts per TxnID, built while reading item lines. A line adds its Amount,
        /// or Quantity times Cost when the Amount column is absent or that cell is empty and both
        /// Quantity and Cost columns exist. For example, two lines for TxnID 7, one with Amount 10
        /// and one with Quantity 2 and Cost 2.5, give 15.
        /// </summary>
        private Dictionary<string, decimal> _transactionNbrs = new Dictionary<string, decimal>();

        /// <summary>
        /// Statement rows bound to ugReport. The grid's Import, Status and amount cells read and
        /// write these same DataRows, and they are also the rows posted to QuickBooks.
        /// </summary>
        private DataTable _transactions = null;
        /// <summary>
        /// Item lines from the file, linked to their transaction through a TxnID column.
        /// </summary>
        private DataTable _lineItems = null;
        /// <summary>
        /// Saved value mappings loaded from dataMappingFileName. While it is null, MapData and the
        /// predefined-mapping step do nothing. tsmMappings_Click passes it by ref, so the mappings
        /// form can assign a different object to it.
        /// </summary>
        private DataMappings _dataMappings = null;
        /// <summary>
        /// Mapping rows for the main statement columns. ugReport_InitializeLayout reads
        /// DataItemName, MappingName, ColumnHeading, IsVisible, ColumnFormat, IsList and ListName
        /// from them, and btnValidateItems_Click reads IsList and IsRequired.
        /// </summary>
        private FileDataMapping _transactionFileMapping = null;
        /// <summary>
        /// Item-line mapping. In InitializeData it is loaded from the transaction mapping name plus
        /// an underscore and the Item file abbreviation, and the deposit, expense and payee
        /// mappings are named the same way with their own abbreviations.
        /// </summary>
        private FileDataMapping _lineItemFileMapping = null;
        private FileDataMapping _expenseLineFileMapping = null;
        private FileDataMapping _depositLineFileMapping = null;
        /// <summary>
        /// Payee mapping. In InitializeData, when the payee mapping has one row or fewer, the
        /// customer mapping is loaded into this field instead. btnImport_Click creates a missing
        /// payee only when this field holds more than one row.
        /// </summary>
        private FileDataMapping _payeeFileMapping = null;

        
        /// <summary>
        /// Cells that were selected at the last cell click; each click replaces the list with a new
        /// one.
        /// </summary>
        private List<UltraGridCell> _SelectedCells = new List<UltraGridCell>();
        //Data views for the grids
        private DataView _dvLineItems = null, _dvExpenseLines = null, _dvPayeeToAdd=null,_dvPayees=null;


        //main Excel CSV mapping table in memory
        private TranMappings.ExcelCSVMappingDataTable _mergedMappingTable = null;
        /// <summary>
        /// Decide which QuickBooks list receives a missing payee in btnImport_Click. Vendors are
        /// used when the payee mapping has more than one row. Customers are used otherwise, and
        /// only when the customer mapping has more than one row.
        /// </summary>
        private bool hasVendorAdd = false, hasCustomerAdd = false;


        public fmStatement()
        {
            InitializeComponent();
            // Starts true, the same value btnExit_Click sets; btnHome_Click sets it false before
            // closing so it can return to the owner form.
            CloseApp = true;
        }

        /// <summary>
        /// Returns the type stored by the last Initialize call. Both Initialize methods also read
        /// it back to build the toolbar label and the window caption.
        /// </summary>
        public override AcctingBaseClass.AcctSoftCommon.AccountingDataTypes GetDataType()
        {
            return _dataType;
        }

        /// <summary>
        /// Hands the review grid to the ReviewForm base class.
        /// </summary>
        public override UltraGrid GetGrid()
        {
            return this.ugReport;
        }

        /// <summary>
        /// Loads a general statement file. Each section (transactions, deposit lines, expense
        /// lines, item lines and payees) is read from the same file through its own mapping, and a
        /// section is read only when its mapping has more than one row. Returns true when at least
        /// one transaction was read. On an empty file it shows a message and returns false, but
        /// MapData still runs. A non-numeric amount makes decimal.Parse throw out of this method.
        /// </summary>
        public bool InitializeData(string filename, string fileMappingFileName, string dataMappingFileName, AcctingBaseClass.AcctSoftCommon.AccountingDataTypes dataType)
        {
            _dataType = dataType;

            bool results = false;

            bool hasLines, hasExLines, hasSoLines;

            // The Show Details button is hidden for files loaded through this method.
            btnLines.Visible = false;

            // Texts that later go into the Status column. Rows already found in QuickBooks get the
            // first text and new rows get the second.
            _matchedString = "Existing Transaction";
            _unMatchedString = "New Transaction";

            // The toolbar label and the window caption both come from the list description of the
            // current data type; the label adds " Import" to it.
            tspLabel.Text = $"{TelleRex.EnumHelper<AcctingBaseClass.AcctSoftCommon.AccountingDataTypes>.GetListDescription(GetDataType().ToString())} Import";
            Text = TelleRex.EnumHelper<AcctingBaseClass.AcctSoftCommon.AccountingDataTypes>.GetListDescription(GetDataType().ToString());

            // Restores the saved window size for bank and credit-card imports; OnFormClosed writes
            // these settings back. Every other data type keeps the size set in the designer.
            if (_dataType == AcctingBaseClass.AcctSoftCommon.AccountingDataTypes.BankAccount)
                Size = eZImport.Properties.Settings.Default.ba_Size;
            else if (_dataType == AcctingBaseClass.AcctSoftCommon.AccountingDataTypes.CreditCard)
                Size = eZImport.Properties.Settings.Default.cc_Size;

            // Lookup views over the cached QuickBooks lists. Items, classes and companies are
            // created only when a column needs them, while dv always covers the accounts list.
            DataView items = null, classes = null, companies = null;
            DataView dv = new DataView(QBData.Accounts);


            // The main statement mapping uses fileMappingFileName exactly as given; the section
            // mappings below add a suffix to it.
            _transactionFileMapping = new FileDataMapping(fileMappingFileName);

            // File name is the base mapping name, an underscore and the DepositLine file
            // abbreviation.
            _depositLineFileMapping = new FileDataMapping(fileMappingFileName + "_" +
                                            TelleRex.EnumHelper<AcctingBaseClass.AcctSoftCommon.AccountingDataTypes>.
                                            GetFileAbbreviation(AcctingBaseClass.AcctSoftCommon.AccountingDataTypes.DepositLine.ToString()));
            // A section is read only when its mapping has more than one row, so a mapping with a
            // single row counts as missing.
            hasSoLines = _depositLineFileMapping.FileMappings.Rows.Count > 1;

            _expenseLineFileMapping = new FileDataMapping(fileMappingFileName + "_" +
                                            TelleRex.EnumHelper<AcctingBaseClass.AcctSoftCommon.AccountingDataTypes>.
                                            GetFileAbbreviation(AcctingBaseClass.AcctSoftCommon.AccountingDataTypes.ExpenseLine.ToString()));
            hasExLines = _expenseLineFileMapping.FileMappings.Rows.Count > 1;

            _lineItemFileMapping = new FileDataMapping(fileMappingFileName + "_" +
                                TelleRex.EnumHelper<AcctingBaseClass.AcctSoftCommon.AccountingDataTypes>.
                                GetFileAbbreviation(AcctingBaseClass.AcctSoftCommon.AccountingDataTypes.Item.ToString()));
            // hasLines also controls the item lookups and the per-TxnID sums further down.
            hasLines = _lineItemFileMapping.FileMappings.Rows.Count > 1;


            _payeeFileMapping = new FileDataMapping(fileMappingFileName + "_" +
                                TelleRex.EnumHelper<AcctingBaseClass.AcctSoftCommon.AccountingDataTypes>.
                                GetFileAbbreviation(AcctingBaseClass.AcctSoftCommon.AccountingDataTypes
                                    .Payee.ToString()));
            // Payee mode. With a payee mapping present, payee names are checked against
            // QBData.Vendors, and missing payees are added as vendors.
            hasVendorAdd = _payeeFileMapping.FileMappings.Rows.Count > 1;
            if (hasVendorAdd) { _dvPayees = new DataView(QBData.Vendors); }
            else
            {
                // Without a usable payee mapping, the customer mapping takes its place, and payee
                // names are checked against customers and jobs.
                _payeeFileMapping = new FileDataMapping(fileMappingFileName + "_" +
                                TelleRex.EnumHelper<AcctingBaseClass.AcctSoftCommon.AccountingDataTypes>.
                                GetFileAbbreviation(AcctingBaseClass.AcctSoftCommon.AccountingDataTypes
                                    .Customer.ToString()));
                _dvPayees = new DataView(QBData.CustomersJobs);
                hasCustomerAdd = _payeeFileMapping.FileMappings.Rows.Count > 1;
            }

            // A null or empty name leaves _dataMappings holding whatever it held before.
            if (!string.IsNullOrEmpty(dataMappingFileName))
            {
                _dataMappings = new DataMappings(dataMappingFileName);
            }

            _fileSelected = filename;

            // These columns exist before the reader runs, so the grid, HasTransaction and the
            // import code can count on Status, StatusMessage, ListID, EditSequence and a decimal
            // TotalAmount column being present.
            _transactions = new DataTable();
            _transactions.Columns.Add("Status");
            _transactions.Columns.Add("StatusMessage");
            _transactions.Columns.Add("ListID");
            _transactions.Columns.Add("EditSequence");

            _transactions.Columns.Add("TotalAmount", typeof(decimal));
            // The reader adds and fills the mapped columns. TxnID is added afterwards when the
            // mapping produced none, because the line views and the import filters look rows up by
            // TxnID.
            FileReaderBase.ReadDataFile(filename, ref _transactions, _transactionFileMapping.FileMappings);
            if (!_transactions.Columns.Contains("TxnID")) { _transactions.Columns.Add("TxnID"); }

            // build out transaction id list for faster searching by TxnID or RefNumber
            string transByCol = _transactions.Columns.Contains("RefNumber") ? "RefNumber" : "TxnID";

            // Fresh tables for each load. A section whose mapping is not read stays a table with
            // no columns, and the later Contains checks depend on that.
            _lineItems = new DataTable();
            _expenseLines = new DataTable();
            _payeesToAdd = new DataTable(); // TxnID, Name
            _depositLines = new DataTable();
            if (hasExLines) FileReaderBase.ReadDataFile(filename, ref _expenseLines, _expenseLineFileMapping.FileMappings);
            if (hasLines) FileReaderBase.ReadDataFile(filename, ref _lineItems, _lineItemFileMapping.FileMappings);
            if (hasSoLines) FileReaderBase.ReadDataFile(filename, ref _depositLines, _depositLineFileMapping.FileMappings);
            // The payee table gets the same status columns as transactions before reading, because
            // Status is written on every kept payee row.
            if ((hasVendorAdd)||(hasCustomerAdd))
            {
                if (!_payeesToAdd.Columns.Contains("Status")) _payeesToAdd.Columns.Add("Status");
                if (!_payeesToAdd.Columns.Contains("StatusMessage")) _payeesToAdd.Columns.Add("StatusMessage");
                if (!_payeesToAdd.Columns.Contains("ListID")) _payeesToAdd.Columns.Add("ListID");
                if (!_payeesToAdd.Columns.Contains("EditSequence")) _payeesToAdd.Columns.Add("EditSequence");
                FileReaderBase.ReadDataFile(filename, ref _payeesToAdd, _payeeFileMapping.FileMappings);
            }
            
            _fileSelected = filename;

            // With no transaction rows, the user is warned and all grid setup is skipped, so
            // results stays false.
            if (_transactions.Rows.Count == 0)
            {
                MessageBox.Show($@"The file selected does not contain any transactions.  Please verify your File Mapping and data.  If you need assistance contact support at {
                        Configuration.ProductConfig.ApplicationConfig.ContactEmail}");
            }
            else
            {

                int j = 0;
                int x = _transactions.Rows.Count;

                Dictionary<string, string> myList = new Dictionary<string, string>();

                #region get Payee put in the list to maintain indexing
                
                // Removes repeated payee names in place. The loop runs once per original row, but
                // j moves forward only when a row is kept, because RemoveAt shifts the later rows
                // down. For names A, A, B: the first A is kept and j becomes 1; the second A is
                // removed, so B moves to index 1; B is then kept.
                x = _payeesToAdd.Rows.Count; j = 0;
                for (int i = 0; i<x; i++)
                {
                    
                    // remove duplicate
                    if (myList.ContainsKey(_payeesToAdd.Rows[j]["Name"].ToString()))
                        _payeesToAdd.Rows.RemoveAt(j);
                    else
                    {
                        // Exact full-name match with no wildcard, so a payee counts as existing
                        // only when a whole FullName in the list equals the name from the file.
                        _dvPayees.RowFilter = $"FullName like '{CommonFunctions.FilterSafeString(_payeesToAdd.Rows[j]["Name"].ToString())}'";

                        _payeesToAdd.Rows[j]["Status"] = _dvPayees.Count > 0 ? "Existing Payee" : "New Payee";
                        // Records the name so that later rows with the same Name are removed.
                        myList.Add(_payeesToAdd.Rows[j]["Name"].ToString(), _payeesToAdd.Rows[j]["Name"].ToString());
                        j += 1;
                    }
                }

                #endregion
                
                #region Handle transaction imports


                // Commits the loaded rows so that their row state starts out as Unchanged.
                _transactions.AcceptChanges();
                NumberOfTransactions = _transactions.Rows.Count;
                // The header shows only the file name, without its folder, next to the transaction
                // count.
                lblFileName.Text = Path.GetFileName(filename);
                lblTransactionNumber.Text = _transactions.Rows.Count.ToString();



                DataView transactions = new DataView(_transactions);
                decimal debitTotal = 0,
                        creditTotal = 0;


                // Flags for which line columns exist. When item lines were not read, _lineItems
                // has no columns, so every flag that checks only _lineItems is false.
                bool hasLineAmount = _lineItems.Columns.Contains("Amount");
                bool hasLineQtyCost = _lineItems.Columns.Contains("Quantity") && _lineItems.Columns.Contains("Cost");
                // The customer and class lookups are needed when either the lines or the
                // transactions carry the column. Because of this, companies and classes already
                // exist when the transaction loop below uses them.
                bool hasLineCustomer = _lineItems.Columns.Contains("CustomerRef.FullName") || _transactions.Columns.Contains("CustomerRef.FullName");
                if (hasLineCustomer) companies = new DataView(QBData.CustomersJobs);

                bool hasLineClass = _lineItems.Columns.Contains("ClassRef.FullName") || _transactions.Columns.Contains("ClassRef.FullName");
                if (hasLineClass) classes = new DataView(QBData.Classes);


                bool hasLineItem = _lineItems.Columns.Contains("ItemRef.FullName") || _transactions.Columns.Contains("ItemRef.FullName");
                // Item lines: adds each line's amount to the per-TxnID totals and turns customer
                // and item names into QuickBooks full names.
                if (hasLines)
                {

                    items = new DataView(QBData.Items);

                    decimal lineAmountTotal = 0;
                    foreach (DataRow item in _lineItems.Rows)
                    {
                        // Amount is used when its column exists and the cell is not empty.
                        // Otherwise Quantity times Cost is used when both columns exist. A line
                        // with neither adds nothing.
                        if (hasLineAmount && !string.IsNullOrEmpty(item["Amount"].ToString()))
                        {
                            lineAmountTotal += decimal.Parse(item["Amount"].ToString());
                            // Creates the key with a value of 0 the first time a TxnID appears, so
                            // the += below always has an entry to add to.
                            if (!_transactionNbrs.ContainsKey(item["TxnID"].ToString())) _transactionNbrs[item["TxnID"].ToString()] = 0;
                            _transactionNbrs[item["TxnID"].ToString()] += decimal.Parse(item["Amount"].ToString());
                        }
                        else if (hasLineQtyCost)
                        {
                            lineAmountTotal += decimal.Parse(item["Quantity"].ToString()) * decimal.Parse(item["Cost"].ToString());
                            if (!_transactionNbrs.ContainsKey(item["TxnID"].ToString())) _transactionNbrs[item["TxnID"].ToString()] = 0;
                            _transactionNbrs[item["TxnID"].ToString()] += decimal.Parse(item["Quantity"].ToString()) * decimal.Parse(item["Cost"].ToString());
                        }


                        if (hasLineCustomer)
                        {
                            // Resolves the value to a QuickBooks full name in two steps: first a
                            // full name ending in ':' plus the value, then an exact account
                            // number. Each step changes the cell only when exactly one row
                            // matches; for example, "Lot 4" becomes "Builders:Lot 4" when that is
                            // the only full name ending in ":Lot 4". A top-level name with no
                            // colon cannot match the first pattern.
                            companies.RowFilter = $"FullName like '%:{
                                    CommonFunctions.FilterSafeString(item["CustomerRef.FullName"].ToString())}'";
                            if (companies.Count == 1)
                            {
                                item["CustomerRef.FullName"] = companies[0]["FullName"];
                            }
                            else
                            {
                                companies.RowFilter = $"AccountNumber like '{
                                        CommonFunctions.FilterSafeString(item["CustomerRef.FullName"].ToString())}'";
                                if (companies.Count == 1)
                                {
                                    item["CustomerRef.FullName"] = companies[0]["FullName"];
                                }
                            }
                        }

                        if (hasLineItem)
                        {
                            // Items are matched only by the ':' suffix. With zero or several
                            // matches, the value stays as it was read.
                            items.RowFilter = $"FullName like '%:{
                                    CommonFunctions.FilterSafeString(item["ItemRef.FullName"].ToString())}'";
                            if (items.Count == 1)
                            {
                                item["ItemRef.FullName"] = items[0]["FullName"];
                            }
                        }
                        
                    }

                }


                // A DebitAmount column switches the amounts to the split debit/credit layout, and
                // each row's CreditAmount is then read as well.
                bool hasDepositAmount = _transactions.Columns.Contains("DebitAmount");
                decimal debitAmount = 0, creditAmount=0;


                // For each transaction: set the signed TotalAmount, add to the debit and credit
                // totals, then resolve the payee, account, customer and class names.
                foreach (DataRow row in _transactions.Rows)
                {
                    if (hasDepositAmount)
                    {
                        if (row["CreditAmount"] != null && !string.IsNullOrEmpty(row["CreditAmount"].ToString()))
                            creditAmount = decimal.Parse(row["CreditAmount"].ToString());
                        else creditAmount = 0;

                        if (row["DebitAmount"] != null && !string.IsNullOrEmpty(row["DebitAmount"].ToString()))
                            debitAmount = decimal.Parse(row["DebitAmount"].ToString());
                        else debitAmount = 0;

                        // TotalAmount is credit minus debit, and an empty cell counts as 0.
                        // CreditAmount 100 with an empty DebitAmount gives 100. DebitAmount 40 on
                        // its own gives -40 and adds 40 to debitTotal.
                        row["TotalAmount"] = (creditAmount - debitAmount);
                        
                        debitTotal += debitAmount;
                        creditTotal += creditAmount;
                    }
                    else if (_transactions.Columns.Contains("Amount"))
                    {
                        // With a single signed Amount column, a positive value goes to
                        // creditTotal. Zero and negative values go to debitTotal as their
                        // magnitude, so Amount -25 adds 25 to debitTotal and keeps TotalAmount at
                        // -25.
                        decimal amount = string.IsNullOrEmpty(row["Amount"].ToString())?0: decimal.Parse(row["Amount"].ToString());
                        
                        if (amount > 0) // debit
                        {
                            creditTotal += amount;
                            row["TotalAmount"] = amount;
                        }

                        else
                        {
                            debitTotal += -amount;
                            row["TotalAmount"] = amount;
                        }

                    }
                    
                    // Payee names are resolved against _dvPayees, which holds vendors or customers
                    // depending on the payee mode chosen above.
                    if (_transactions.Columns.Contains("PayeeEntityRef.FullName"))
                    {
                        _dvPayees.RowFilter = $"FullName like '%:{
                                CommonFunctions.FilterSafeString(row["PayeeEntityRef.FullName"].ToString())}'";
                        if (_dvPayees.Count == 1)
                        {
                            row["PayeeEntityRef.FullName"] = _dvPayees[0]["FullName"];
                        }
                        else
                        {
                            _dvPayees.RowFilter = $"AccountNumber like '{
                                    CommonFunctions.FilterSafeString(row["PayeeEntityRef.FullName"].ToString())}'";
                            if (_dvPayees.Count == 1)
                            {
                                row["PayeeEntityRef.FullName"] = _dvPayees[0]["FullName"];
                            }
                        }
                    }


                    // Accounts are resolved the same way against QBData.Accounts. "Rent" becomes
                    // "Expenses:Rent" when that is the only account ending in ":Rent"; otherwise
                    // an exact account-number match is tried.
                    if (_transactions.Columns.Contains("AccountRef.FullName"))
                    {
                        dv.RowFilter = $"FullName like '%:{
                            CommonFunctions.FilterSafeString(row["AccountRef.FullName"].ToString())}'";
                        if (dv.Count == 1)
                        {
                            row["AccountRef.FullName"] = dv[0]["FullName"];
                        }
                        else
                        {
                            dv.RowFilter = $"AccountNumber like '" + CommonFunctions.FilterSafeString(row["AccountRef.FullName"].ToString()) + "'";
                            if (dv.Count == 1)
                            {
                                row["AccountRef.FullName"] = dv[0]["FullName"];
                            }
                        }
                    }

                    // companies is not null here, because hasLineCustomer is true whenever the
                    // transactions carry this column.
                    if (_transactions.Columns.Contains("CustomerRef.FullName"))
                    {
                        companies.RowFilter = $"FullName like '%:{
                            CommonFunctions.FilterSafeString(row["CustomerRef.FullName"].ToString())}'";
                        if (companies.Count == 1)
                        {
                            row["CustomerRef.FullName"] = companies[0]["FullName"];
                        }
                        else
                        {
                            companies.RowFilter = $"AccountNumber like '" +
                                                  CommonFunctions.FilterSafeString(row["CustomerRef.FullName"]
                                                      .ToString()) + "'";
                            if (companies.Count == 1)
                            {
                                row["CustomerRef.FullName"] = companies[0]["FullName"];
                            }
                        }
                    }

                    // Classes are matched only by the ':' suffix. classes exists here for the same
                    // reason that companies does.
                    if (_transactions.Columns.Contains("ClassRef.FullName"))
                    {
                        classes.RowFilter = $"FullName like '%:{
                            CommonFunctions.FilterSafeString(row["ClassRef.FullName"].ToString())}'";
                        if (classes.Count == 1)
                        {
                            row["ClassRef.FullName"] = classes[0]["FullName"];
                        }
                        
                    }
                }

                // Both totals are shown in the current culture's currency format with two
                // decimals.
                lbDebitTotal.Text = string.Format("{0:C2}", debitTotal);
                lblCreditTotal.Text = string.Format("{0:C2}", creditTotal);

                // Binding raises ugReport_InitializeLayout, which applies the captions,
                // visibility, formats and drop-down lists from the transaction mapping.
                ugReport.DataSource = _transactions;
                ugReport.DisplayLayout.Override.RowSelectorHeaderStyle = Infragistics.Win.UltraWinGrid.RowSelectorHeaderStyle.Default;
                // Puts an unbound checkbox column at the front, checked by default. It is added
                // only when the band does not already have an Import column.
                if (!ugReport.DisplayLayout.Bands[0].Columns.Exists("Import"))
                {
                    ugReport.DisplayLayout.Bands[0].Columns.Insert(0, "Import");
                    ugReport.DisplayLayout.Bands[0].Columns["Import"].DefaultCellValue = true;
                    ugReport.DisplayLayout.Bands[0].Columns["Import"].Style = ColumnStyle.CheckBox;
                    ugReport.DisplayLayout.Bands[0].Columns["Import"].Width = 25;
                    ugReport.DisplayLayout.Bands[0].Columns["Import"].Header.Caption = "Import";
                }

                // Status is read-only. The helper columns stay in the table but are hidden from
                // the grid.
                ugReport.DisplayLayout.Bands[0].Columns["Status"].CellActivation = Activation.NoEdit;
                ugReport.DisplayLayout.Bands[0].Columns["StatusMessage"].Hidden = true;
                ugReport.DisplayLayout.Bands[0].Columns["ListID"].Hidden = true;
                ugReport.DisplayLayout.Bands[0].Columns["EditSequence"].Hidden = true;

                // Duplicate check for each row. Rows that HasTransaction finds in QuickBooks are
                // marked as existing and unchecked; all other rows are marked as new and checked.
                // row.Update writes the cell values back to the DataRow.
                foreach (UltraGridRow row in ugReport.Rows)
                {
                    if (HasTransaction(((DataRowView) row.ListObject).Row))
                    {
                        row.Cells["Status"].Value = _matchedString;
                        row.Cells["StatusMessage"].Value = "Reference Number already exists in QuickBooks.";
                        row.ToolTipText = "Reference Number already exists in QuickBooks.";
                        row.Cells["Import"].Value = false;
                    }
                    else
                    {
                        row.Cells["Status"].Value = _unMatchedString;
                        row.Cells["Import"].Value = true;
                        row.ToolTipText = "";
                    }

                    row.Update();
                }

                #endregion

                #region Load Predefined mappings (if any) 1.0.1.9
                // Applies the saved value mappings to the transactions and the item lines.
                if (_dataMappings != null)
                {
                    _dataMappings.SetDataForMappings(_transactions);
                    _dataMappings.SetDataForMappings(_lineItems);
                }
                #endregion






                #region prepare data for Line Items, Expense Lines, and Payee form csv files

                // A new line-items form for this file; the details, selection and validate
                // handlers fill it later.
                _lineItemsForm = new fmLineItems();


                // The views start out filtered on a fixed TxnID literal, so they show only rows
                // whose TxnID equals it. btnLines_Click and ugReport_AfterSelectChange later set
                // the filter to the selected transaction's TxnID.
                _dvLineItems = new DataView(_lineItems);
                _dvPayeeToAdd = new DataView(_payeesToAdd);

                if (_lineItems.Columns.Contains("TxnID")) _dvLineItems.RowFilter = $"TxnID like '{"111aaabbb"}'";

                _dvExpenseLines = new DataView(_expenseLines);
                if (_expenseLines.Columns.Contains("TxnID"))
                    _dvExpenseLines.RowFilter = $"TxnID like '{"111aaabbb"}'";


                if (_payeesToAdd.Columns.Contains("TxnID"))
                    _dvPayeeToAdd.RowFilter = $"TxnID like '{"111aaabbb"}'";

                #endregion


                results = true;
            }

            // MapData runs on both paths, including the empty-file one.
            MapData();
            return results;
        }

        /// <summary>
        /// Loads a bank or credit-card download through ReadBankDataFile. It reads no item, expense
        /// or deposit lines, checks payees against vendors only, skips empty cells in the name
        /// lookups, and resolves payee names before building the payee list. Returns true when at
        /// least one transaction was read, and shows a message and returns false on an empty file.
        /// </summary>
        public bool InitializeBankFileData(string filename, string fileMappingFileName, string dataMappingFileName, AcctingBaseClass.AcctSoftCommon.AccountingDataTypes dataType)
        {

            bool results = false,

                // see if transactions (line and payee) exists
                hasLines = false, hasSoLines = false;

            _dataType = dataType;

            _matchedString = "Existing Transaction";
            _unMatchedString = "New Transaction";

            tspLabel.Text = $"{TelleRex.EnumHelper<AcctingBaseClass.AcctSoftCommon.AccountingDataTypes>.GetListDescription(this.GetDataType().ToString())} Import";
            Text = TelleRex.EnumHelper<AcctingBaseClass.AcctSoftCommon.AccountingDataTypes>.GetListDescription(this.GetDataType().ToString());

            if (_dataType == AcctingBaseClass.AcctSoftCommon.AccountingDataTypes.BankAccount)
                Size = eZImport.Properties.Settings.Default.ba_Size;
            else if (_dataType == AcctingBaseClass.AcctSoftCommon.AccountingDataTypes.CreditCard)
                Size = eZImport.Properties.Settings.Default.cc_Size;

            DataView classes=null, items=null, companies = null;


            // Account lookups use dv, and payee lookups in this method always use the vendors
            // list.
            DataView dv = new DataView(QBData.Accounts);

            _dvPayees = new DataView(QBData.Vendors);

            _transactionFileMapping = new FileDataMapping(fileMappingFileName);

            _payeeFileMapping = new FileDataMapping(fileMappingFileName + "_" +
                                            TelleRex.EnumHelper<AcctingBaseClass.AcctSoftCommon.AccountingDataTypes>.
                                            GetFileAbbreviation(AcctingBaseClass.AcctSoftCommon.AccountingDataTypes.Payee.ToString()));
            // Here hasLines means a payee mapping file with more than one row exists. It has
            // nothing to do with item lines. New payees are then added as vendors.
            hasVendorAdd = hasLines = _payeeFileMapping.FileMappings.Rows.Count > 1;
          
            if (!string.IsNullOrEmpty(dataMappingFileName))
            {
                _dataMappings = new DataMappings(dataMappingFileName);
            }

            _fileSelected = filename;

            // The same pre-added columns as in InitializeData, for the same consumers.
            _transactions = new DataTable();
            _transactions.Columns.Add("Status");
            _transactions.Columns.Add("StatusMessage");
            _transactions.Columns.Add("ListID");
            _transactions.Columns.Add("EditSequence");

            _transactions.Columns.Add("TotalAmount", typeof(decimal));

            // BankAccount is read with the bank-account import type, and every other data type is
            // read as a credit card.
            if (dataType == AcctingBaseClass.AcctSoftCommon.AccountingDataTypes.BankAccount)
                FileReaderBase.ReadBankDataFile(filename, ref _transactions, _transactionFileMapping.FileMappings, VelvoTix.CommonClasses.CommonStructs.ImportType.BankAccount);
            else
                FileReaderBase.ReadBankDataFile(filename, ref _transactions, _transactionFileMapping.FileMappings, VelvoTix.CommonClasses.CommonStructs.ImportType.CreditCard);
            // TxnID is added when the reader produced none, because the line views and the import
            // filters key on it.
            if (!_transactions.Columns.Contains("TxnID")) { _transactions.Columns.Add("TxnID"); }

            // build out transaction id list for faster searching by TxnID or RefNumber
            string transByCol = _transactions.Columns.Contains("RefNumber") ? "RefNumber" : "TxnID";

            // The line tables stay empty here; only payees may be read from the file.
            _lineItems = new DataTable();
            _expenseLines = new DataTable();
            _payeesToAdd = new DataTable(); // TxnID, Name
            _depositLines = new DataTable();
            if (hasLines)
            {
                if (!_payeesToAdd.Columns.Contains("Status")) _payeesToAdd.Columns.Add("Status");
                if (!_payeesToAdd.Columns.Contains("StatusMessage")) _payeesToAdd.Columns.Add("StatusMessage");
                if (!_payeesToAdd.Columns.Contains("ListID")) _payeesToAdd.Columns.Add("ListID");
                if (!_payeesToAdd.Columns.Contains("EditSequence")) _payeesToAdd.Columns.Add("EditSequence");
                FileReaderBase.ReadDataFile(filename, ref _payeesToAdd, _payeeFileMapping.FileMappings);
            }

            _fileSelected = filename;

            // With no transaction rows, the user is warned and the method returns false after
            // MapData.
            if (_transactions.Rows.Count == 0)
            {
                MessageBox.Show($@"The file selected does not contain any transactions.  Please verify your File Mapping and data.  If you need assistance contact support at {
                        Configuration.ProductConfig.ApplicationConfig.ContactEmail}");
            }
            else
            {

                int j = 0;
                int x = _transactions.Rows.Count;

                #region cross cache the payee from bank data to

                // Before the payee list is built, each non-empty payee cell is replaced by the
                // matching vendor's full name when exactly one vendor matches by the ":name"
                // suffix or by account number.
                for (int i = 0; i < x; i++)
                {
                    // Only non-empty payee cells are looked up. The cell changes only when exactly
                    // one vendor matches by the ':' suffix, or else by an exact account number.
                    if (_transactions.Columns.Contains("PayeeEntityRef.FullName") && !string.IsNullOrEmpty(_transactions.Rows[j]["PayeeEntityRef.FullName"].ToString())) 
                    {
                        _dvPayees.RowFilter = $"FullName like '%:{
                                CommonFunctions.FilterSafeString(_transactions.Rows[j]["PayeeEntityRef.FullName"].ToString())}'";
                        if (_dvPayees.Count == 1)
                        {
                            _transactions.Rows[j]["PayeeEntityRef.FullName"] = _dvPayees[0]["FullName"];
                        }
                        else
                        {
                            _dvPayees.RowFilter = $"AccountNumber like '{
                                    CommonFunctions.FilterSafeString(_transactions.Rows[j]["PayeeEntityRef.FullName"].ToString())}'";
                            if (_dvPayees.Count == 1)
                            {
                                _transactions.Rows[j]["PayeeEntityRef.FullName"] = _dvPayees[0]["FullName"];
                            }
                        }
                    }
                    // No rows are removed in this loop, so j moves forward together with i.
                    j += 1;
                }

                #endregion

                #region Payee put in the list to maintain indexing

                // Same duplicate removal as in InitializeData: j moves forward only past kept
                // rows. A kept name is marked "Existing Payee" when a vendor's full name equals it
                // exactly.
                Dictionary<string, string> myList = new Dictionary<string, string>();
                x = _payeesToAdd.Rows.Count; j = 0;
                for (int i = 0; i < x; i++)
                {

                    // remove duplicate
                    if (myList.ContainsKey(_payeesToAdd.Rows[j]["Name"].ToString()))
                        _payeesToAdd.Rows.RemoveAt(j);
                    else
                    {
                        _dvPayees.RowFilter = $"FullName like '{CommonFunctions.FilterSafeString(_payeesToAdd.Rows[j]["Name"].ToString())}'";

                        _payeesToAdd.Rows[j]["Status"] = _dvPayees.Count > 0 ? "Existing Payee" : "New Payee";
                        myList.Add(_payeesToAdd.Rows[j]["Name"].ToString(), _payeesToAdd.Rows[j]["Name"].ToString());
                        j += 1;
                    }
                }

                #endregion

                #region Handle transaction imports


                // Commits the loaded and resolved rows, then fills the header labels.
                _transactions.AcceptChanges();
                NumberOfTransactions = _transactions.Rows.Count;
                lblFileName.Text = Path.GetFileName(filename);
                lblTransactionNumber.Text = _transactions.Rows.Count.ToString();



                DataView transactions = new DataView(_transactions);
                decimal debitTotal = 0,
                        creditTotal = 0;


                // _lineItems has no columns in this method, so these flags are false and
                // companies, classes and items stay null.
                bool hasLineAmount = _lineItems.Columns.Contains("Amount");
                bool hasLineQtyCost = _lineItems.Columns.Contains("Quantity") && _lineItems.Columns.Contains("Cost");
                bool hasLineCustomer = _lineItems.Columns.Contains("CustomerRef.FullName");
                if (hasLineCustomer) companies = new DataView(QBData.CustomersJobs);

                bool hasLineClass = _lineItems.Columns.Contains("ClassRef.FullName");
                if (hasLineClass) classes = new DataView(QBData.Classes);


                bool hasLineItem = _lineItems.Columns.Contains("ItemRef.FullName");
                if (hasSoLines)
                {

                    items = new DataView(QBData.Items);

                    decimal lineAmountTotal = 0;
                    foreach (DataRow item in _lineItems.Rows)
                    {
                        if (hasLineAmount && !string.IsNullOrEmpty(item["Amount"].ToString()))
                        {
                            lineAmountTotal += decimal.Parse(item["Amount"].ToString());
                            if (!_transactionNbrs.ContainsKey(item["TxnID"].ToString())) _transactionNbrs[item["TxnID"].ToString()] = 0;
                            _transactionNbrs[item["TxnID"].ToString()] += decimal.Parse(item["Amount"].ToString());
                        }
                        else if (hasLineQtyCost)
                        {
                            lineAmountTotal += decimal.Parse(item["Quantity"].ToString()) * decimal.Parse(item["Cost"].ToString());
                            if (!_transactionNbrs.ContainsKey(item["TxnID"].ToString())) _transactionNbrs[item["TxnID"].ToString()] = 0;
                            _transactionNbrs[item["TxnID"].ToString()] += decimal.Parse(item["Quantity"].ToString()) * decimal.Parse(item["Cost"].ToString());
                        }
                        
                        // assign default values if available
                        if (hasLineCustomer && !string.IsNullOrEmpty(item["CustomerRef.FullName"].ToString()))
                        {
                            // Same resolution as in InitializeData: a single ':' suffix match
                            // first, then an exact account number, with empty cells skipped.
                            companies.RowFilter = $"FullName like '%:{
                                    CommonFunctions.FilterSafeString(item["CustomerRef.FullName"].ToString())}'";
                            if (companies.Count == 1)
                            {
                                item["CustomerRef.FullName"] = companies[0]["FullName"];
                            }
                            else
                            {
                                companies.RowFilter = $"AccountNumber like '{
                                        CommonFunctions.FilterSafeString(item["CustomerRef.FullName"].ToString())}'";
                                if (companies.Count == 1)
                                {
                                    item["CustomerRef.FullName"] = companies[0]["FullName"];
                                }
                            }
                        }

                        if (hasLineItem && !string.IsNullOrEmpty(item["ItemRef.FullName"].ToString()))
                        {
                            items.RowFilter = $"FullName like '%:{
                                    CommonFunctions.FilterSafeString(item["ItemRef.FullName"].ToString())}'";
                            if (items.Count == 1)
                            {
                                item["ItemRef.FullName"] = items[0]["FullName"];
                            }
                        }

                    }

                }


                // DebitAmount selects the split layout. CreditAmount is read as well, and empty
                // cells count as 0.
                bool hasDepositAmount = _transactions.Columns.Contains("DebitAmount");
                decimal debitAmount = 0, creditAmount = 0;


                foreach (DataRow row in _transactions.Rows)
                {
                    if (hasDepositAmount)
                    {
                        if (!string.IsNullOrEmpty(row["CreditAmount"].ToString()))
                            creditAmount = decimal.Parse(row["CreditAmount"].ToString());
                        else creditAmount = 0;

                        if (!string.IsNullOrEmpty(row["DebitAmount"].ToString()))
                            debitAmount = decimal.Parse(row["DebitAmount"].ToString());
                        else debitAmount = 0;

                        // TotalAmount is credit minus debit, so DebitAmount 12.50 on its own gives
                        // -12.50 and adds 12.50 to debitTotal.
                        row["TotalAmount"] = (creditAmount - debitAmount);

                        debitTotal += debitAmount;
                        creditTotal += creditAmount;
                    }
                    else if (_transactions.Columns.Contains("Amount"))
                    {
                        // Signed Amount: positive values go to creditTotal; zero and negative
                        // values go to debitTotal as their magnitude, and TotalAmount keeps the
                        // sign.
                        decimal amount = string.IsNullOrEmpty(row["Amount"].ToString()) ? 0 : decimal.Parse(row["Amount"].ToString());

                        if (amount > 0) // debit
                        {
                            creditTotal += amount;
                            row["TotalAmount"] = amount;
                        }

                        else
                        {
                            debitTotal += -amount;
                            row["TotalAmount"] = amount;
                        }

                    }


                    // Payee names are looked up again with the same two-step rule, for non-empty
                    // cells only.
                    if (_transactions.Columns.Contains("PayeeEntityRef.FullName") && !string.IsNullOrEmpty(row["PayeeEntityRef.FullName"].ToString()))
                    {
                        _dvPayees.RowFilter = $"FullName like '%:{
                                CommonFunctions.FilterSafeString(row["PayeeEntityRef.FullName"].ToString())}'";
                        if (_dvPayees.Count == 1)
                        {
                            row["PayeeEntityRef.FullName"] = _dvPayees[0]["FullName"];
                        }
                        else
                        {
                            _dvPayees.RowFilter = $"AccountNumber like '{
                                    CommonFunctions.FilterSafeString(row["PayeeEntityRef.FullName"].ToString())}'";
                            if (_dvPayees.Count == 1)
                            {
                                row["PayeeEntityRef.FullName"] = _dvPayees[0]["FullName"];
                            }
                        }
                    }

                    
                    // Accounts: a ':' suffix match first, then an exact account number. The cell
                    // changes only when exactly one account matches, and empty cells are skipped.
                    if (_transactions.Columns.Contains("AccountRef.FullName") &&
                        !string.IsNullOrEmpty(row["AccountRef.FullName"].ToString()))
                    {
                        dv.RowFilter = $"FullName like '%:{
                            CommonFunctions.FilterSafeString(row["AccountRef.FullName"].ToString())}'";
                        if (dv.Count == 1)
                        {
                            row["AccountRef.FullName"] = dv[0]["FullName"];
                        }
                        else
                        {
                            dv.RowFilter = $"AccountNumber like '" +
                                           CommonFunctions.FilterSafeString(row["AccountRef.FullName"].ToString()) +
                                           "'";
                            if (dv.Count == 1)
                            {
                                row["AccountRef.FullName"] = dv[0]["FullName"];
                            }
                        }
                    }

                }
                
                lbDebitTotal.Text = string.Format("{0:C2}", debitTotal);
                lblCreditTotal.Text = string.Format("{0:C2}", creditTotal);

                // Binding raises ugReport_InitializeLayout. The Import column and the duplicate
                // marking below work as in InitializeData.
                ugReport.DataSource = _transactions;
                ugReport.DisplayLayout.Override.RowSelectorHeaderStyle = Infragistics.Win.UltraWinGrid.RowSelectorHeaderStyle.Default;
                if (!ugReport.DisplayLayout.Bands[0].Columns.Exists("Import"))
                {
                    ugReport.DisplayLayout.Bands[0].Columns.Insert(0, "Import");
                    ugReport.DisplayLayout.Bands[0].Columns["Import"].DefaultCellValue = true;
                    ugReport.DisplayLayout.Bands[0].Columns["Import"].Style = ColumnStyle.CheckBox;
                    ugReport.DisplayLayout.Bands[0].Columns["Import"].Width = 25;
                    ugReport.DisplayLayout.Bands[0].Columns["Import"].Header.Caption = "Import";
                }

                ugReport.DisplayLayout.Bands[0].Columns["Status"].CellActivation = Activation.NoEdit;
                ugReport.DisplayLayout.Bands[0].Columns["StatusMessage"].Hidden = true;
                 ugReport.DisplayLayout.Bands[0].Columns["ListID"].Hidden = true;
                ugReport.DisplayLayout.Bands[0].Columns["EditSequence"].Hidden = true;

                foreach (UltraGridRow row in ugReport.Rows)
                {
                    if (HasTransaction(((DataRowView)row.ListObject).Row))
                    {
                        row.Cells["Status"].Value = _matchedString;
                        row.Cells["StatusMessage"].Value = "Reference Number already exists in QuickBooks.";
                        row.ToolTipText = "Reference Number already exists in QuickBooks.";
                        row.Cells["Import"].Value = false;
                    }
                    else
                    {
                        row.Cells["Status"].Value = _unMatchedString;
                        row.Cells["Import"].Value = true;
                        row.ToolTipText = "";
                    }
                    // Writes the Status and Import values back to the bound DataRow.
                    row.Update();
                }

                #endregion

                #region Load Predefined mappings (if any) 1.0.1.9
                if (_dataMappings != null)
                {
                    _dataMappings.SetDataForMappings(_transactions);
                    _dataMappings.SetDataForMappings(_lineItems);
                }
                #endregion


                #region prepare data for Line Items, Expense Lines, and Payee form csv files

                // The views start out on the fixed TxnID literal, as in InitializeData.
                _lineItemsForm = new fmLineItems();
                _dvLineItems = new DataView(_lineItems);
                _dvPayeeToAdd = new DataView(_payeesToAdd);

                if (_lineItems.Columns.Contains("TxnID")) _dvLineItems.RowFilter = $"TxnID like '{"111aaabbb"}'";

                _dvExpenseLines = new DataView(_expenseLines);
                if (_expenseLines.Columns.Contains("TxnID"))
                    _dvExpenseLines.RowFilter = $"TxnID like '{"111aaabbb"}'";



                if (_payeesToAdd.Columns.Contains("TxnID")) 
                    _dvPayeeToAdd.RowFilter = $"TxnID like '{"111aaabbb"}'";

                #endregion


                results = true;
            }

            // The saved mappings and the memo-based mappings run on both paths.
            MapData();

            return results;
        }


        /// <summary>
        /// Goes back to the owner form so the user can pick another file. The line-items form is
        /// closed first, and CloseApp is cleared before Close; the Exit button sets it true
        /// instead. The form needs an Owner for Show to succeed.
        /// </summary>
        private void btnHome_Click(object sender, EventArgs e)
        {
            _lineItemsForm.Close();
            Owner.Show();
            CloseApp = false;
            Close();
        }

        /// <summary>
        /// Applies the transaction mapping to the grid columns, then sets the amount formats. It
        /// runs when the grid binds to _transactions, so every DataItemName it uses must name a
        /// column of that table.
        /// </summary>
        private void ugReport_InitializeLayout(object sender, Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs e)
        {

            for (int i = 0; i < _transactionFileMapping.FileMappings.Rows.Count; i++)
            {
                // A mapping row with a MappingName hides the grid column named by DataItemName,
                // but only when the mapping table itself has a column with that name.
                if (!string.IsNullOrEmpty(_transactionFileMapping.FileMappings.Rows[i]["MappingName"].ToString()))
                {
                    if(_transactionFileMapping.FileMappings.Columns.Contains(_transactionFileMapping.FileMappings.Rows[i]["DataItemName"].ToString()))
                        ugReport.DisplayLayout.Bands[0].Columns[_transactionFileMapping.FileMappings.Rows[i]["DataItemName"].ToString()].Hidden = true;
                }
                else if (!string.IsNullOrEmpty(_transactionFileMapping.FileMappings.Rows[i]["ColumnHeading"].ToString()))
                {
                    // A mapping row with a heading sets the caption and sets visibility from
                    // IsVisible, which must parse as a bool. It also applies an optional format
                    // and, when IsList is true and ListName is set, a drop-down list.
                    ugReport.DisplayLayout.Bands[0].Columns[_transactionFileMapping.FileMappings.Rows[i]["DataItemName"].ToString()].Header.Caption = _transactionFileMapping.FileMappings.Rows[i]["ColumnHeading"].ToString();
                    ugReport.DisplayLayout.Bands[0].Columns[_transactionFileMapping.FileMappings.Rows[i]["DataItemName"].ToString()].Hidden = !bool.Parse(_transactionFileMapping.FileMappings.Rows[i]["IsVisible"].ToString());
                    if (!string.IsNullOrEmpty(_transactionFileMapping.FileMappings.Rows[i]["ColumnFormat"].ToString()))
                        ugReport.DisplayLayout.Bands[0].Columns[_transactionFileMapping.FileMappings.Rows[i]["DataItemName"].ToString()].Format = _transactionFileMapping.FileMappings.Rows[i]["ColumnFormat"].ToString();
                    if (!string.IsNullOrEmpty(_transactionFileMapping.FileMappings.Rows[i]["IsList"].ToString()) && bool.Parse(_transactionFileMapping.FileMappings.Rows[i]["IsList"].ToString()) && !string.IsNullOrEmpty(_transactionFileMapping.FileMappings.Rows[i]["ListName"].ToString()))
                    {
                        SetDropDownList(_transactionFileMapping.FileMappings.Rows[i]["DataItemName"].ToString(), _transactionFileMapping.FileMappings.Rows[i]["ListName"].ToString(), e);
                    }
                }
            }

            if (ugReport.DisplayLayout.Bands[0].Columns.Exists("HasHeader"))
            {
                ugReport.DisplayLayout.Bands[0].Columns["HasHeader"].Hidden = true;
            }

            // Each amount column that exists is shown as currency and made read-only, and TxnID
            // and TotalAmount are then hidden. TotalAmount itself is formatted and locked only
            // when none of the three amount columns exist.
            if (ugReport.DisplayLayout.Bands[0].Columns.Exists("Amount"))
            {
                ugReport.DisplayLayout.Bands[0].Columns["Amount"].Format = "C2";
                ugReport.DisplayLayout.Bands[0].Columns["Amount"].CellActivation = Activation.NoEdit;
                ugReport.DisplayLayout.Bands[0].Columns["TxnID"].Hidden = true;
                ugReport.DisplayLayout.Bands[0].Columns["TotalAmount"].Hidden = true;
            }

            if (ugReport.DisplayLayout.Bands[0].Columns.Exists("DebitAmount"))
            {
                ugReport.DisplayLayout.Bands[0].Columns["DebitAmount"].Format = "C2";
                ugReport.DisplayLayout.Bands[0].Columns["DebitAmount"].CellActivation = Activation.NoEdit;
                ugReport.DisplayLayout.Bands[0].Columns["TxnID"].Hidden = true;
                ugReport.DisplayLayout.Bands[0].Columns["TotalAmount"].Hidden = true;
            }

            if (ugReport.DisplayLayout.Bands[0].Columns.Exists("CreditAmount"))
            {
                ugReport.DisplayLayout.Bands[0].Columns["CreditAmount"].Format = "C2";
                ugReport.DisplayLayout.Bands[0].Columns["CreditAmount"].CellActivation = Activation.NoEdit;
                ugReport.DisplayLayout.Bands[0].Columns["TxnID"].Hidden = true;
                ugReport.DisplayLayout.Bands[0].Columns["TotalAmount"].Hidden = true;
            }

            if (ugReport.DisplayLayout.Bands[0].Columns.Exists("TotalAmount") 
                && !ugReport.DisplayLayout.Bands[0].Columns.Exists("Amount")
                && !ugReport.DisplayLayout.Bands[0].Columns.Exists("DebitAmount")
                && !ugReport.DisplayLayout.Bands[0].Columns.Exists("CreditAmount"))
            {
                ugReport.DisplayLayout.Bands[0].Columns["TotalAmount"].Format = "C2";
                ugReport.DisplayLayout.Bands[0].Columns["TotalAmount"].CellActivation = Activation.NoEdit;
            }

            // Every loaded file is expected to have a TxnDate column; its cells are read-only.
            ugReport.DisplayLayout.Bands[0].Columns["TxnDate"].CellActivation = Activation.NoEdit;
        }

        /// <summary>
        /// Posts each checked row to QuickBooks in grid order, creating a missing payee first when
        /// payee creation is mapped. A row with TotalAmount below 0 becomes a check (bank) or a
        /// card charge (other types); a row at 0 or above becomes a deposit or a card credit. The
        /// status dialog shows processed, failed and imported counts and can cancel between rows.
        /// </summary>
        private void btnImport_Click(object sender, EventArgs e)
        {
            var importErrors = new List<string>();
            int row = 0, errCnt = 0, okCnt = 0;
            
            // Commits any pending cell edit so that the Import checkbox and edited values reach
            // the DataRow before posting.
            ugReport.ActiveRow?.Update();


            #region Demo
            
            // The status dialog stays on top. DoEvents lets it paint before the loop takes over
            // the UI thread.
            dlgImportStatus importStatus = new dlgImportStatus(0, 0, 0);
            importStatus.Show();
            importStatus.TopMost = true;
            Application.DoEvents();

            DataView filter = new DataView(_transactions);
            string lsRefNumber = string.Empty;
            // expItems is a view over _lineItems, and lineItems is a view over _expenseLines.
            DataView expItems = new DataView(_lineItems);
            DataView lineItems = new DataView(_expenseLines);
            foreach (UltraGridRow transaction in ugReport.Rows)
            {
                // The Import cell must hold text that parses as a bool. Unchecked rows only get
                // the status refresh at the bottom of the loop.
                if (bool.Parse(transaction.Cells["Import"].Value.ToString()))
                {
                    // Demo limit: once five or more demo imports have been counted, the limit
                    // dialog appears. OK clears Program.IsDemo and the import goes on; any other
                    // answer stops the loop.
                    if (Program.IsDemo && Program.DemoImports > 4)
                    {
                        importStatus.Hide();
                        dlgDemoImportLimit dlgDemo = new dlgDemoImportLimit();
                        dlgDemo.TopMost = true;
                        importStatus.Show();
                        dlgDemo.something = "1231";
                        if (dlgDemo.ShowDialog() == DialogResult.OK)
                            Program.IsDemo = false;
                        else
                            break;
                    }

                    // row counts the processed transactions for the status dialog.
                    row += 1;
                    DataRow tran = ((DataRowView)transaction.ListObject).Row;

                    // set up the line items for this transaction. If required.
                    if (expItems.Count > 0)
                        expItems.RowFilter = "TxnID like '" + CommonFunctions.FilterSafeString(transaction.Cells["TxnID"].Value.ToString()) + "'";
                    if (lineItems.Count > 0)
                        lineItems.RowFilter = "TxnID like '" + CommonFunctions.FilterSafeString(transaction.Cells["TxnID"].Value.ToString()) + "'";


                    // check if the payee exists if not create it.
                    if (tran.Table.Columns.Contains("PayeeEntityRef.FullName"))
                        _dvPayees.RowFilter = $"FullName like '{CommonFunctions.FilterSafeString(tran["PayeeEntityRef.FullName"].ToString())}'";
                    else _dvPayees.RowFilter = $"FullName like '1232138zdd'";

                    // A payee is created only when the payee mapping has more than one row and
                    // _dvPayees, filtered on the exact payee name, is empty. The payee data comes
                    // from _payeesToAdd filtered to this transaction's TxnID.
                    if (_payeeFileMapping.FileMappings.Rows.Count > 1 && _dvPayees.Count == 0)
                    {
                        _dvPayeeToAdd.RowFilter = $"TxnID like '{CommonFunctions.FilterSafeString(transaction.Cells["TxnID"].Value.ToString())}'";
                        // Takes the first matching row, so the view must hold at least one row for
                        // this TxnID.
                        DataRow row1 = _dvPayeeToAdd[0].Row;
                        if (hasVendorAdd) QBData.QbProvider.VendorAdd(ref row1);
                        else if (hasCustomerAdd) QBData.QbProvider.CustomerAdd(ref row1);

                        // On success, the new payee is added to the cached list with its FullName
                        // and its new ListID, so later rows that name it find it and skip
                        // creation. The transaction is then posted.
                        if (row1["Status"].ToString()=="Imported")
                        {
                            if (hasVendorAdd)
                            {
                                DataRow newPayee = QBData.Vendors.NewRow();
                                newPayee["FullName"] = tran["PayeeEntityRef.FullName"];
                                newPayee["ListID"] = row1["ListID"];
                                QBData.Vendors.Rows.Add(newPayee);

                            }
                            else if (hasCustomerAdd)
                            {
                                DataRow newPayee = QBData.CustomersJobs.NewRow();
                                newPayee["FullName"] = tran["PayeeEntityRef.FullName"];
                                newPayee["ListID"] = row1["ListID"];
                                QBData.CustomersJobs.Rows.Add(newPayee);
                            }

                            // The sign of TotalAmount picks the call: -50 posts a check, while 50
                            // or 0 posts a deposit.
                            if (_dataType == AcctingBaseClass.AcctSoftCommon.AccountingDataTypes.BankAccount)
                            {
                                if (double.Parse(tran["TotalAmount"].ToString()) < 0)
                                    QBData.QbProvider.CheckAdd(ref tran);
                                else 
                                    QBData.QbProvider.DepositAdd(ref tran);
                            }
                            else
                            {
                                if (double.Parse(tran["TotalAmount"].ToString()) < 0)
                                    QBData.QbProvider.CreditCardChargeAdd(ref tran);
                                else 
                                    QBData.QbProvider.CreditCardCreditAdd(ref tran);
                            }
                        }
                        else
                        {
                            // When adding the payee fails, the transaction is marked as an error
                            // with the payee's message and is not posted.
                            tran["Status"] = "Error";
                            tran["StatusMessage"] = row1["StatusMessage"];
                        }

                    }
                    else
                    {

                        // The payee already exists or creation is not mapped, so the row is posted
                        // directly with the same sign rule.
                        if (_dataType == AcctingBaseClass.AcctSoftCommon.AccountingDataTypes.BankAccount)
                        {
                            if (double.Parse(tran["TotalAmount"].ToString()) < 0)
                                QBData.QbProvider.CheckAdd(ref tran);
                            else 
                                QBData.QbProvider.DepositAdd(ref tran);
                        }
                        else
                        {
                            if (double.Parse(tran["TotalAmount"].ToString()) < 0)
                                QBData.QbProvider.CreditCardChargeAdd(ref tran);
                            else 
                                QBData.QbProvider.CreditCardCreditAdd(ref tran);
                        }
                    }

                    // The provider writes Status on the DataRow, and success is recognised only by
                    // the value "Imported".
                    if (tran["Status"].ToString() == "Imported")
                    {
                        okCnt++;
                        // Imported rows are unchecked and locked, so a later click on Import skips
                        // them.
                        transaction.Cells["Import"].Value = false;
                        transaction.Activation = Activation.NoEdit;
                        transaction.Appearance.BackColor2 = System.Drawing.Color.White;
                        transaction.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.None;
                        if (Program.IsDemo) Program.DemoImports++;


                    }
                    else
                    {
                        // Failed rows get a salmon gradient, and clicking their Status cell shows
                        // StatusMessage.
                        transaction.Appearance.BackColor2 = System.Drawing.Color.Salmon;
                        transaction.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
                        transaction.Cells["Status"].Value = tran["Status"];
                        transaction.ToolTipText = "Click on Status for Details.";
                        errCnt++;
                    }
                }
                // Runs for every grid row, whether it is checked or not, and refreshes the dialog
                // counts.
                _transactions.AcceptChanges();
                importStatus.SetStatus(row, errCnt, okCnt);
                importStatus.Refresh();
                Application.DoEvents();
                // Cancel on the dialog stops the loop before this row's Update.
                if (importStatus.DialogResult == DialogResult.Cancel)
                {
                    break;
                }
                transaction.Update();
            }

            #endregion
            

        }

        /// <summary>
        /// Hides both forms, sets CloseApp and ends the program through Program.CloseApplication.
        /// </summary>
        private void btnExit_Click(object sender, EventArgs e)
        {
            Hide();
            _lineItemsForm.Hide();
            CloseApp = true;
            Program.CloseApplication();
        }

        /// <summary>
        /// After a paste action, a single clipboard value (no tab or line break once the trailing
        /// CR/LF are trimmed) is written into every selected cell, so one value fills the whole
        /// selection. AcceptChanges then runs after every grid action, not only after pastes.
        /// </summary>
        private void ugReport_AfterPerformAction(object sender, Infragistics.Win.UltraWinGrid.AfterUltraGridPerformActionEventArgs e)
        {
            IDataObject objData = Clipboard.GetDataObject();
            if (e.UltraGridAction == Infragistics.Win.UltraWinGrid.UltraGridAction.Paste)
            {
                var activeGrid = ((UltraGrid)sender);
                foreach (UltraGridCell cell in ugReport.Selected.Cells)
                {
                    // A block of cells (tabs or line breaks) is left as the grid pasted it.
                    if (objData.GetDataPresent(DataFormats.Text) && ((string)objData.GetData(DataFormats.Text)).TrimEnd('\r', '\n').IndexOfAny(new[] { '\t', '\n' }) < 0)
                        cell.Value = (string)objData.GetData(DataFormats.Text);
                }
            }

            _transactions.AcceptChanges();
        }
        
        /// <summary>
        /// Keeps a snapshot of the selected cells, and shows a row's StatusMessage when its Status
        /// cell is clicked. This covers import errors and also the message set during loading for
        /// rows already in QuickBooks, all under the title "Error in Import".
        /// </summary>
        private void ugReport_ClickCell(object sender, Infragistics.Win.UltraWinGrid.ClickCellEventArgs e)
        {

            _SelectedCells = new List<UltraGridCell>();
            foreach (UltraGridCell cell in ugReport.Selected.Cells)
                _SelectedCells.Add(cell);

            // An empty StatusMessage shows nothing.
            if (e.Cell.Column.Key.ToString() == "Status" && !string.IsNullOrEmpty(e.Cell.Row.Cells["StatusMessage"].Value.ToString()))
            {
                MessageBox.Show(e.Cell.Row.Cells["StatusMessage"].Value.ToString(), "Error in Import", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }



        }
        
        /// <summary>
        /// The toggle applies to rows whose Status is "New Transaction" or "Error". When the
        /// button reads "Select All", the user is asked first, and a Yes sets every row.
        /// </summary>
        private void btnSelect_Click(object sender, EventArgs e)
        {
            // Worked case with New, Existing and Error rows. "Select All" answered with No checks
            // New and Error and leaves Existing as it was. "Deselect All" asks nothing and clears
            // all three, the Existing row through the else branch.
            bool confirmResult = false;
            if (btnSelect.Text.Equals("Select All"))
                confirmResult = MessageBox.Show("Do you want to select all transactions?", "Question", MessageBoxButtons.YesNo) ==
                    DialogResult.Yes;

            foreach (UltraGridRow r in ugReport.Rows)
            {
                // With confirmResult true this condition holds for every row, so a Yes checks
                // every row regardless of Status.
                if ((r.Cells["Status"].Value.ToString().Equals(_unMatchedString) || r.Cells["Status"].Value.ToString().Equals("Error")) | confirmResult)
                {
                    r.Cells["Import"].Value = btnSelect.Text.Equals("Select All");
                }
                else if (btnSelect.Text.Equals("Deselect All"))
                    r.Cells["Import"].Value = false;

                r.Update();
            }

            // The label flips after the rows are set; the designer starts it at "Deselect All".
            btnSelect.Text = btnSelect.Text.Equals("Select All") ? "Deselect All" : "Select All";
        }
        
        
        /// <summary>
        /// Opens the mappings form with the transaction mapping and the item-line mapping merged
        /// into one table. The merged table is built on the first click and reused afterwards, so
        /// it keeps the mappings from the time of that first merge.
        /// </summary>
        private void tsmMappings_Click(object sender, EventArgs e)
        {
            if (_fmMappings == null)
                _fmMappings = new fmDataMappings();

            // pass csv maps to front end
            if (_mergedMappingTable == null)
            {
                _mergedMappingTable = new TranMappings.ExcelCSVMappingDataTable();
                _mergedMappingTable.Merge(_transactionFileMapping.FileMappings);
                if (_lineItemFileMapping != null) _mergedMappingTable.Merge(_lineItemFileMapping.FileMappings);
            }
            
            // Passing by ref lets the mappings form replace this form's _dataMappings.
            _fmMappings.Show(_mergedMappingTable, this, ref _dataMappings);
        }

        private void tsmPreferences_Click(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Applies the saved mappings and then the memo-based mappings to the transactions and the
        /// item lines. It does nothing while _dataMappings is null, and both Initialize methods
        /// call it last.
        /// </summary>
        public override void MapData()
        {
            if (_dataMappings != null)
            {
                _dataMappings.SetDataForMappings(_transactions);
                _dataMappings.SetDataForMappings(_lineItems);

                _dataMappings.SetDataForMappingsBasedUponMemo(_transactions);
                _dataMappings.SetDataForMappingsBasedUponMemo(_lineItems);
            }
        }

        /// <summary>
        /// Shows the lines of the first selected row. Each view that has a TxnID column is filtered
        /// to that row's TxnID, and the row counts as imported when its Status text is "Imported".
        /// The payee slot receives _dvPayees.
        /// </summary>
        private void btnLines_Click(object sender, EventArgs e)
        {
            if (ugReport.Selected.Rows.Count > 0)
            {
                if (_dvLineItems.Table.Columns.Contains("TxnID"))
                    _dvLineItems.RowFilter = $"TxnID like '{CommonFunctions.FilterSafeString(ugReport.Selected.Rows[0].Cells["TxnID"].Value.ToString())}'";
                if (_dvExpenseLines.Table.Columns.Contains("TxnID"))
                    _dvExpenseLines.RowFilter = $"TxnID like '{CommonFunctions.FilterSafeString(ugReport.Selected.Rows[0].Cells["TxnID"].Value.ToString())}'";

                if (_dvPayeeToAdd.Table.Columns.Contains("TxnID"))
                    _dvPayeeToAdd.RowFilter = $"TxnID like '{CommonFunctions.FilterSafeString(ugReport.Selected.Rows[0].Cells["TxnID"].Value.ToString())}'";

                bool isImported = ugReport.Selected.Rows[0].Cells["Status"].Text == "Imported";
                _lineItemsForm.InitializeData(_dvLineItems, _lineItemFileMapping, 
                    _dvExpenseLines, _expenseLineFileMapping, 
                    _dvPayees, _payeeFileMapping,
                    null,null, AcctingBaseClass.AcctSoftCommon.AccountingDataTypes.Item,
                    isImported);

                _lineItemsForm.Show();

            }
            else
            {
                MessageBox.Show("Select row to display lines.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
        }

        /// <summary>
        /// Saves the window size for bank and credit-card data types and closes the line-items
        /// form.
        /// </summary>
        private void fmReviewBill_FormClosed(object sender, FormClosedEventArgs e)
        {
            if (_dataType == AcctingBaseClass.AcctSoftCommon.AccountingDataTypes.BankAccount)
                eZImport.Properties.Settings.Default.ba_Size = this.Size;
            else if (_dataType == AcctingBaseClass.AcctSoftCommon.AccountingDataTypes.CreditCard)
                eZImport.Properties.Settings.Default.cc_Size = this.Size;

            eZImport.Properties.Settings.Default.Save();
            // close line item form
            _lineItemsForm.Close();
        }

        /// <summary>
        /// Keeps an open line-items form in step with the grid selection. A selection without a
        /// row leaves the form as it is.
        /// </summary>
        private void ugReport_AfterSelectChange(object sender, AfterSelectChangeEventArgs e)
        {

            // Uses the first selected row's TxnID and Status, as btnLines_Click does, and passes
            // _dvPayeeToAdd in the payee slot.
            if(_lineItemsForm.Visible && ugReport.Selected.Rows.Count > 0)
            {
                if (_dvLineItems.Table.Columns.Contains("TxnID"))
                    _dvLineItems.RowFilter = $"TxnID like '{CommonFunctions.FilterSafeString(ugReport.Selected.Rows[0].Cells["TxnID"].Value.ToString())}'";
                if (_dvExpenseLines.Table.Columns.Contains("TxnID"))
                    _dvExpenseLines.RowFilter = $"TxnID like '{CommonFunctions.FilterSafeString(ugReport.Selected.Rows[0].Cells["TxnID"].Value.ToString())}'";


                if (_dvPayeeToAdd.Table.Columns.Contains("TxnID"))
                    _dvPayeeToAdd.RowFilter = $"TxnID like '{CommonFunctions.FilterSafeString(ugReport.Selected.Rows[0].Cells["TxnID"].Value.ToString())}'";

                bool isImported = ugReport.Selected.Rows[0].Cells["Status"].Text == "Imported";
                _lineItemsForm.InitializeData(_dvLineItems, _lineItemFileMapping,
                    _dvExpenseLines, _expenseLineFileMapping,
                    _dvPayeeToAdd, _payeeFileMapping,
                    null, null, AcctingBaseClass.AcctSoftCommon.AccountingDataTypes.Item,
                    isImported);

            }

        }

        /// <summary>
        /// Opens help through the ReviewForm base class.
        /// </summary>
        private void tsmHelp_Click(object sender, EventArgs e)
        {
            ShowHelp();
        }

        /// <summary>
        /// Asks QuickBooks whether a row already exists; it returns false unless RefNumber and
        /// BankAccountRef.FullName are non-empty. The sign comes from Amount, or from TotalAmount
        /// when Amount is missing or empty. For a bank account, a positive amount looks up deposits
        /// by TotalAmount, account and TxnDate, while zero or below looks up checks by RefNumber
        /// and account. For other types, a positive amount looks up card payments, otherwise
        /// charges. Any exception gives false.
        /// </summary>
        private bool HasTransaction(DataRow row)
        {
            bool results = false;
            try
            {
                if ((row.Table.Columns.Contains("RefNumber")) && (!string.IsNullOrEmpty(row["RefNumber"].ToString())) &&
                    (row.Table.Columns.Contains("BankAccountRef.FullName")) && (!string.IsNullOrEmpty(row["BankAccountRef.FullName"].ToString())))
                {
                    decimal amount=0;
                    if (row.Table.Columns.Contains("Amount") && !string.IsNullOrEmpty(row["Amount"].ToString()))
                   
                        amount = decimal.Parse(row["Amount"].ToString());
                    else if (row.Table.Columns.Contains("TotalAmount") && !string.IsNullOrEmpty(row["TotalAmount"].ToString()))
                        amount = decimal.Parse(row["TotalAmount"].ToString());

                    // A TxnDate that does not parse throws into the catch, so the row is treated
                    // as new.
                    DateTime transactionDate = DateTime.Parse(row["TxnDate"].ToString());

                    if (_dataType == AcctingBaseClass.AcctSoftCommon.AccountingDataTypes.BankAccount)
                        results = amount>0? QBData.QbProvider.HasDeposit(double.Parse(row["TotalAmount"].ToString()), row["BankAccountRef.FullName"].ToString(), transactionDate): 
                            QBData.QbProvider.HasCheck(row["RefNumber"].ToString(), row["BankAccountRef.FullName"].ToString());
                    else
                        results = amount>0? QBData.QbProvider.HasCreditCardPayment(row["RefNumber"].ToString(), row["BankAccountRef.FullName"].ToString()):
                            QBData.QbProvider.HasCreditCardCharge(row["RefNumber"].ToString(), row["BankAccountRef.FullName"].ToString());
                }

            }
            catch (Exception)
            {
                results = false;
            }

            return results;
        }

        /// <summary>
        /// Stores the window size under ba_Size or cc_Size so the Initialize methods can restore it
        /// next time. Save runs for every data type.
        /// </summary>
        protected override void OnFormClosed(FormClosedEventArgs e)
        {
            if (_dataType == AcctingBaseClass.AcctSoftCommon.AccountingDataTypes.BankAccount)
                eZImport.Properties.Settings.Default.ba_Size = this.Size;
            else if (_dataType == AcctingBaseClass.AcctSoftCommon.AccountingDataTypes.CreditCard)
                eZImport.Properties.Settings.Default.cc_Size = this.Size;
            eZImport.Properties.Settings.Default.Save();
            base.OnFormClosed(e);
        }

        /// <summary>
        /// Cancels every multi-cell paste. The other operations the band allows (copy, cut, delete,
        /// undo and redo) go ahead.
        /// </summary>
        private void ugReport_BeforeMultiCellOperation(object sender, Infragistics.Win.UltraWinGrid.BeforeMultiCellOperationEventArgs e)
        {
            if (e.Operation == MultiCellOperation.Paste)
            {
                e.Cancel = true;
            }
        }

        /// <summary>
        /// Checks the list and required columns of the grid, then each transaction's lines and
        /// payee data, and highlights failures. There must be at least one grid row, because the
        /// columns are reached through the first row. A message appears only when every check
        /// passed.
        /// </summary>
        private void btnValidateItems_Click(object sender, EventArgs e)
        {
            DataView dvMappings = new DataView(_transactionFileMapping.FileMappings);

            UltraGridCell cell;
            
            //reset the colors to white for both grids
            foreach (UltraGridRow row in ugReport.Rows)
            {
                // Clears earlier highlights on rows and Status cells before checking again.
                row.Appearance.BackColor2 = System.Drawing.Color.White;
                row.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.None;
                row.Cells["Status"].Appearance.BackColor2 = System.Drawing.Color.White;
                row.Cells["Status"].Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.None;
            }

            bool allValid = true;
            // One pass per grid column. The first row's cells are used only to reach each column's
            // key and index, and ValidateDataInColumn receives the grid, the column index and the
            // mapping row.
            for (int i = 0; i < ugReport.Rows[0].Cells.Count; i++)
            {
                cell = ugReport.Rows[0].Cells[i];
                string cellColKey = cell.Column.Key, uColHeader = cell.Column.Header.Caption;
                // Exact DataItemName match, so columns with no mapping row, such as Import, are
                // skipped.
                dvMappings.RowFilter = $"DataItemName like '{CommonFunctions.FilterSafeString(cellColKey)}'";
                if (dvMappings.Count > 0)
                {
                    // IsList and IsRequired are cast directly to bool, so both must hold non-null
                    // boolean values.
                    if ((bool)dvMappings[0]["IsList"] || (bool)dvMappings[0]["IsRequired"])
                    {
                        // A failing column clears allValid. A passing column leaves the
                        // earlier result in place.
                        allValid = ValidateDataInColumn(ugReport, i, (TranMappings.ExcelCSVMappingRow)dvMappings[0].Row) ? allValid : false;
                    }
                }
            }


            //check the line items of each transaction.
            bool hasLineErrors = true;
            // For each row, the three views are filtered to its TxnID and handed to the line-items
            // form as imported data. ValidateLines returns true when the lines or the payee data
            // are invalid.
            foreach (UltraGridRow row in ugReport.Rows)
            {
                // set the correct line items, expenseitems, and payees based upon the transaction;
                _dvLineItems.RowFilter = "";
                // With the filter cleared, Count covers the whole table, so the TxnID filter is
                // applied whenever the table has rows. An empty table stays unfiltered.
                if(_dvLineItems.Count > 0)
                    _dvLineItems.RowFilter = $"TxnID like '{CommonFunctions.FilterSafeString(row.Cells["TxnID"].Value.ToString())}'";
                _dvExpenseLines.RowFilter = "";
                if(_dvExpenseLines.Count>0)
                    _dvExpenseLines.RowFilter = $"TxnID like '{CommonFunctions.FilterSafeString(row.Cells["TxnID"].Value.ToString())}'";
                _dvPayeeToAdd.RowFilter = "";
                if(_dvPayeeToAdd.Count>0)
                    _dvPayeeToAdd.RowFilter = $"TxnID like '{CommonFunctions.FilterSafeString(row.Cells["TxnID"].Value.ToString())}'";
                _lineItemsForm.InitializeData(_dvLineItems, _lineItemFileMapping, _dvExpenseLines, _expenseLineFileMapping,_dvPayeeToAdd,
                    _payeeFileMapping, null, null, AcctingBaseClass.AcctSoftCommon.AccountingDataTypes.Item, true);

                hasLineErrors = _lineItemsForm.ValidateLines();
                // An invalid row gets a salmon Status cell and a message that appears when its
                // Status cell is clicked.
                if(hasLineErrors)
                {
                    row.Cells["Status"].Appearance.BackColor2 = System.Drawing.Color.Salmon;
                    row.Cells["Status"].Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
                    row.Cells["StatusMessage"].Value = "Invalid Lines or Vendor Information";
                    row.ToolTipText = "Click on Status for Details.";
                }
                // Any line error clears allValid.
                allValid = hasLineErrors ? false : allValid;
                row.Update();
            }

            
            // Nothing is shown when a check failed; the highlighted rows show where.
            if (allValid ) MessageBox.Show("QuickBooks List data is valid.");
        }
    }
}

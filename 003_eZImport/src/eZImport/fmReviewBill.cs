/*
 * Loads one import file into a transactions table plus optional line-item, expense-line and vendor
 * tables, and shows the transactions in ugReport for review before each ticked row is sent to
 * QuickBooks as a bill or vendor credit. InitializeData must run first: it reads the file through
 * the file mappings, drops repeated TxnID rows, resolves short names against the cached QuickBooks
 * lists, and totals the lines per TxnID. The grid events and buttons then work on the shared
 * tables through DataViews filtered by TxnID. The line-item form gets those same views, so
 * refiltering them changes what it shows. Import, validation and selection results are written
 * back into the Status, StatusMessage and Import cells.
 */
using System;
using System.IO;
using System.Data;
using System.Drawing;
using System.Collections.Generic;
using System.Windows.Forms;
using AcctingBaseClass;
using QBClass;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using Configuration;
using VelvoTix.CommonClasses.CommonFucntions;
using TelleRex;
using AcctingBaseClass.AcctSoftCommon;
using Infragistics.Shared;
using Infragistics.Win.UltraWinEditors;

namespace eZImport
{
    public partial class fmReviewBill : ReviewForm
    {
        /// <summary>
        /// Created on first use by tsmMappings_Click and reused after that.
        /// </summary>
        private fmDataMappings _fmMappings;
        /// <summary>
        /// Shares the _dv* views below. It is replaced in InitializeData and closed by
        /// btnHome_Click, btnExit_Click and fmReviewBill_FormClosed.
        /// </summary>
        fmLineItems _lineItemsForm = new fmLineItems();
        /// <summary>
        /// Full path of the file passed to InitializeData.
        /// </summary>
        private string _fileSelected = "";

        public int NumberOfAccounts = 0;
        /// <summary>
        /// Set to the transaction count once repeated TxnIDs have been removed.
        /// </summary>
        public int NumberOfTransactions = 0;

        /// <summary>
        /// Keyed by TxnID. The value is the sum of that transaction's line and expense amounts, and
        /// it is later copied into the TotalAmount cell. Every line's TxnID must match a
        /// transaction kept during loading, because the sums are added through the dictionary
        /// indexer.
        /// </summary>
        System.Collections.Generic.Dictionary<string, decimal> _BillRefNos = new System.Collections.Generic.Dictionary<string, decimal>();

        /// <summary>
        /// Holds one row per TxnID after loading. The Status, StatusMessage, ListID, EditSequence
        /// and TotalAmount columns are added here, not read from the file.
        /// </summary>
        System.Data.DataTable _transactions = null;   // gets set at the form level in the InitializeData routine.
        System.Data.DataTable _lineItems = null;
        System.Data.DataTable _expenseLines = null;

        System.Data.DataTable _vendorsToAdd = null;

        DataMappings _dataMappings = null;

        FileDataMapping _transactionFileMapping = null;     // Used by the show/hide report columns
        FileDataMapping _lineItemFileMapping = null;        // Used by the line items form
        FileDataMapping _expenseLineFileMapping = null;     // Used by the line items form
        FileDataMapping _vendorFileMapping = null;          // Used by the line items form

        /// <summary>
        /// Union of all four file mappings. It is built once and handed to the mappings form each
        /// time it opens.
        /// </summary>
        TranMappings.ExcelCSVMappingDataTable _mergedMappingTable = null;

        List<UltraGridCell> _SelectedCells = new List<UltraGridCell>();

        /// <summary>
        /// Filtered by TxnID so they show only the lines and vendors of one transaction at a time.
        /// </summary>
        DataView _dvLineItems = null;
        DataView _dvExpenseLines = null;
        DataView _dvVendorsToAdd = null;
        /// <summary>
        /// A view over the cached QuickBooks vendor list. It is refiltered by each vendor lookup
        /// while loading and importing.
        /// </summary>
        DataView _dvVendors = null;

        public fmReviewBill()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Reports the data kind this review form handles.
        /// </summary>
        public override AccountingDataTypes GetDataType()
        {
            return AccountingDataTypes.BillsChecksCardChgs;
        }

        /// <summary>
        /// Exposes the grid to the ReviewForm base class.
        /// </summary>
        public override UltraGrid GetGrid()
        {
            return ugReport;
        }

        /// <summary>
        /// Returns true only when the file yields at least one transaction. Even when it does not,
        /// the data mappings are still applied and all four tables are accepted. The order of steps
        /// matters: the file mappings are read, then the data, then rows are de-duplicated, names
        /// resolved, totals computed, and only then is the grid bound.
        /// </summary>
        public bool InitializeData(string filename, string fileMappingFileName, string dataMappingFileName)
        {
            bool result = false;
            bool vendorMapping = false;
            bool lineMapping = false;
            bool expenseMapping = false;

            // The default. btnHome_Click sets it to false before closing.
            CloseApp = true;


            // Restores the size saved in fmReviewBill_FormClosed.
            this.Size = Properties.Settings.Default.bill_Size;

            DataView dvVendors = null;
            DataView dvItems = null;
            DataView dvClasses = null;
            DataView dvCustomers = null;
            DataView dvAccount = null;
            _dvVendors = new DataView(QBData.Vendors);

            _transactionFileMapping = new FileDataMapping(fileMappingFileName);
            // Each secondary mapping file is named after the main one with "_" and the type
            // abbreviation appended. A section counts as mapped only when its mapping has more
            // than one row.
            _expenseLineFileMapping = new FileDataMapping(fileMappingFileName + "_" + EnumHelper<AccountingDataTypes>.GetFileAbbreviation(AccountingDataTypes.BillItemLinesCardChgs.ToString()));
            expenseMapping = (_expenseLineFileMapping.FileMappings.Rows.Count > 1);
            _lineItemFileMapping = new FileDataMapping(fileMappingFileName + "_" + EnumHelper<AccountingDataTypes>.GetFileAbbreviation(AccountingDataTypes.BillItemLinesCardChgsNoLinks.ToString()));
            lineMapping = (_lineItemFileMapping.FileMappings.Rows.Count > 1);
            _vendorFileMapping = new FileDataMapping(fileMappingFileName + "_" + EnumHelper<AccountingDataTypes>.GetFileAbbreviation(AccountingDataTypes.Vendors.ToString()));
            vendorMapping = (_vendorFileMapping.FileMappings.Rows.Count > 1);

            // With no data mapping file, _dataMappings stays null and MapData does nothing.
            if (!string.IsNullOrEmpty(dataMappingFileName))
            {
                _dataMappings = new DataMappings(dataMappingFileName);
            }

            _fileSelected = filename;

            // NOTE: ReadDataFile puts all the rows from the external file into a new data set
            _transactions = new DataTable();

            // The status columns exist before the read, so the grid and the import can write to
            // them for every row.
            _transactions.Columns.Add("Status");
            _transactions.Columns.Add("StatusMessage");
            _transactions.Columns.Add("ListID");
            _transactions.Columns.Add("EditSequence");

            // Rows the reader rejects are reported once and skipped, and loading carries on.
            FileReaderBase.ReadDataFile(filename, ref _transactions, _transactionFileMapping.FileMappings);
            if (FileReaderBase.HasErrors)
                MessageBox.Show(($"There were errors reading some of the data.  Error Messages:\n\n{FileReaderBase.ErrorMessage}\n\n These lines were ignored."));

            // Added after the read and typed decimal, so the grid can format it as currency.
            _transactions.Columns.Add("TotalAmount", typeof(decimal));

            // The column that ties transactions, lines and vendors together.
            string strFilter = "TxnID";

            _lineItems = new DataTable();
            _expenseLines = new DataTable();
            _vendorsToAdd = new DataTable();

            // Unmapped sections stay as empty tables with no columns. The TxnID column checks
            // further down guard against that case.
            if (expenseMapping)
                FileReaderBase.ReadDataFile(filename, ref _expenseLines, _expenseLineFileMapping.FileMappings);
            if (lineMapping)
                FileReaderBase.ReadDataFile(filename, ref _lineItems, _lineItemFileMapping.FileMappings);
            if (vendorMapping)
            {
                // Each status column is added only when missing, so a mapped column with the same
                // name is never added twice.
                if (!_vendorsToAdd.Columns.Contains("Status"))
                    _vendorsToAdd.Columns.Add("Status");
                if (!_vendorsToAdd.Columns.Contains("StatusMessage"))
                    _vendorsToAdd.Columns.Add("StatusMessage");
                if (!_vendorsToAdd.Columns.Contains("ListID"))
                    _vendorsToAdd.Columns.Add("ListID");
                if (!_vendorsToAdd.Columns.Contains("EditSequence"))
                    _vendorsToAdd.Columns.Add("EditSequence");

                FileReaderBase.ReadDataFile(filename, ref _vendorsToAdd, _vendorFileMapping.FileMappings);
            }
            _fileSelected = filename;

            string strRefNumber = string.Empty;
            if (_transactions.Rows.Count == 0)
            {
                MessageBox.Show(string.Format("The file selected does not contain any transactions.  Please verify your File Mapping and data.  If you need assistance contact support at {0}", Configuration.ProductConfig.ApplicationConfig.ContactEmail));
            }
            else
            {
                //Remove Duplicates ( One Check with multi line entries)
                int i = 0;
                // The row count is captured first because rows are removed during the loop. i
                // moves forward only on a kept row, since RemoveAt shifts the next row into slot
                // i. Example with TxnIDs A, A, B: A is kept (i=1), the second A is removed, then
                // B, now at index 1, is kept.
                int iTotal = _transactions.Rows.Count;
                for (int j = 0; j < iTotal; j++)
                {
                    strRefNumber = string.Empty;
                    strRefNumber = _transactions.Rows[i][strFilter].ToString();

                    //Remove Duplicate References Due to Splits
                    if (_BillRefNos.ContainsKey(strRefNumber))
                        _transactions.Rows.RemoveAt(i);
                    else
                    {
                        // Starts the total at zero. The line loops below add to it.
                        _BillRefNos.Add(strRefNumber, 0);
                        if (_transactions.Columns.Contains("VendorRef.FullName"))
                        {
                            // Matches a vendor whose full name ends with ":" plus the file value,
                            // so "Acme" resolves to "Parent:Acme". A value is replaced only when
                            // exactly one vendor matches. Otherwise the account number is tried
                            // the same way, and if that also fails the value is left unchanged.
                            _dvVendors.RowFilter = "FullName like '%:" + CommonFunctions.FilterSafeString(_transactions.Rows[i]["VendorRef.FullName"].ToString()) + "'";
                            if (_dvVendors.Count == 1)
                            {
                                _transactions.Rows[i]["VendorRef.FullName"] = _dvVendors[0]["FullName"];
                            }
                            else
                            {
                                _dvVendors.RowFilter = "AccountNumber like '" + CommonFunctions.FilterSafeString(_transactions.Rows[i]["VendorRef.FullName"].ToString()) + "'";
                                if (_dvVendors.Count == 1)
                                {
                                    _transactions.Rows[i]["VendorRef.FullName"] = _dvVendors[0]["FullName"];
                                }
                            }
                        }
                        i++;
                    }
                }

                DataView dvTran = new DataView();

                //Remove Duplicate Vendors in Vendor File
                System.Collections.Generic.Dictionary<string, string> hashVendors = new System.Collections.Generic.Dictionary<string, string>();

                // The same in-place removal as above, keyed by vendor Name. Only the first row for
                // each name is kept.
                iTotal = _vendorsToAdd.Rows.Count;
                i = 0;

                for (int j = 0; j < iTotal; j++)
                {
                    if (hashVendors.ContainsKey(_vendorsToAdd.Rows[i]["Name"].ToString()))
                        _vendorsToAdd.Rows.RemoveAt(i);
                    else
                    {
                        // mark vendor as new or existing
                        _dvVendors.RowFilter = string.Format("FullName like '{0}'", CommonFunctions.FilterSafeString(_vendorsToAdd.Rows[i]["Name"].ToString()));
                        // An exact FullName match in the cached QuickBooks vendors marks the
                        // vendor as existing.
                        _vendorsToAdd.Rows[i]["Status"] = (_dvVendors.Count > 0) ? "Existing Vendor" : "New Vendor";
                        hashVendors.Add(_vendorsToAdd.Rows[i]["Name"].ToString(), _vendorsToAdd.Rows[i]["Name"].ToString());
                        i++;
                    }
                }

                // Commits the removals and name changes, so later row states start from here.
                _transactions.AcceptChanges();

                NumberOfTransactions = _transactions.Rows.Count;
                lblFileName.Text = System.IO.Path.GetFileName(filename);
                lblTransactionNumber.Text = _transactions.Rows.Count.ToString();

                dvTran = new DataView(_transactions);

                decimal totalamount = 0;
                // These flags record which optional columns the line files supplied. A lookup list
                // is wrapped in a view only when its link column exists.
                bool itemHasAmt = _lineItems.Columns.Contains("Amount");
                bool expenseHasAmt = _expenseLines.Columns.Contains("Amount");
                bool itemHasPrice = (_lineItems.Columns.Contains("Quantity") && _lineItems.Columns.Contains("Cost"));
                bool hasCustomerLink = (_lineItems.Columns.Contains("CustomerRef.FullName") || _expenseLines.Columns.Contains("CustomerRef.FullName"));
                bool hasAccountLink = _expenseLines.Columns.Contains("AccountRef.FullName");

                if (hasCustomerLink)
                    dvCustomers = new DataView(QBData.CustomersJobs);
                bool hasClassLink = _lineItems.Columns.Contains("ClassRef.FullName");
                if (hasClassLink)
                    dvClasses = new DataView(QBData.Classes);
                bool hasItemLink = _lineItems.Columns.Contains("ItemRef.FullName");
                if (hasItemLink)
                    dvItems = new DataView(QBData.Items);
                if (hasAccountLink)
                {
                    dvAccount = new DataView(QBData.Accounts);
                }

                foreach (DataRow dr in _lineItems.Rows)
                {
                    // A non-empty Amount wins. Otherwise, if both Quantity and Cost columns exist,
                    // their product is used: Quantity 2 and Cost 3.50 add 7.00. decimal.Parse
                    // throws on a value that is not a number.
                    if (itemHasAmt && !string.IsNullOrEmpty(dr["Amount"].ToString()))
                    {
                        totalamount = totalamount + decimal.Parse(dr["Amount"].ToString());
                        _BillRefNos[dr["TxnID"].ToString()] = _BillRefNos[dr["TxnID"].ToString()] + decimal.Parse(dr["Amount"].ToString());
                    }
                    else if (itemHasPrice)
                    {
                        totalamount = totalamount + (decimal.Parse(dr["Quantity"].ToString()) * decimal.Parse(dr["Cost"].ToString()));
                        _BillRefNos[dr["TxnID"].ToString()] = _BillRefNos[dr["TxnID"].ToString()] + (decimal.Parse(dr["Quantity"].ToString()) * decimal.Parse(dr["Cost"].ToString()));
                    }
                    if (hasCustomerLink)
                    {
                        // Customers resolve like vendors: first the ":name" suffix match, then the
                        // account number, and each needs exactly one hit.
                        dvCustomers.RowFilter = "FullName like '%:" + CommonFunctions.FilterSafeString(dr["CustomerRef.FullName"].ToString()) + "'";
                        if (dvCustomers.Count == 1)
                        {
                            dr["CustomerRef.FullName"] = dvCustomers[0]["FullName"];
                        }
                        else
                        {
                            dvCustomers.RowFilter = "AccountNumber like '" + CommonFunctions.FilterSafeString(dr["CustomerRef.FullName"].ToString()) + "'";
                            if (dvCustomers.Count == 1)
                            {
                                dr["CustomerRef.FullName"] = dvCustomers[0]["FullName"];
                            }
                        }
                    }
                    if (hasItemLink)
                    {
                        // Items and classes are resolved only by the ":name" suffix match.
                        dvItems.RowFilter = "FullName like '%:" + CommonFunctions.FilterSafeString(dr["ItemRef.FullName"].ToString()) + "'";
                        if (dvItems.Count == 1)
                        {
                            dr["ItemRef.FullName"] = dvItems[0]["FullName"];
                        }
                    }
                    if (hasClassLink)
                    {
                        dvClasses.RowFilter = "FullName like '%:" + CommonFunctions.FilterSafeString(dr["ClassRef.FullName"].ToString()) + "'";
                        if (dvClasses.Count == 1)
                        {
                            dr["ClassRef.FullName"] = dvClasses[0]["FullName"];
                        }
                    }
                }
                foreach (DataRow dr in _expenseLines.Rows)
                {
                    // Expense lines add only their Amount. They have no quantity-and-cost
                    // fallback.
                    if (expenseHasAmt && !string.IsNullOrEmpty(dr["Amount"].ToString()))
                    {
                        totalamount = totalamount + decimal.Parse(dr["Amount"].ToString());
                        _BillRefNos[dr["TxnID"].ToString()] = _BillRefNos[dr["TxnID"].ToString()] + decimal.Parse(dr["Amount"].ToString());
                    }

                    if (hasCustomerLink)
                    {
                        dvCustomers.RowFilter = "FullName like '%:" + CommonFunctions.FilterSafeString(dr["CustomerRef.FullName"].ToString()) + "'";
                        if (dvCustomers.Count == 1)
                        {
                            dr["CustomerRef.FullName"] = dvCustomers[0]["FullName"];
                        }
                        else
                        {
                            dvCustomers.RowFilter = "AccountNumber like '" + CommonFunctions.FilterSafeString(dr["CustomerRef.FullName"].ToString()) + "'";
                            if (dvCustomers.Count == 1)
                            {
                                dr["CustomerRef.FullName"] = dvCustomers[0]["FullName"];
                            }
                        }
                    }
                    if (hasAccountLink)
                    {
                        // Accounts resolve like customers: the suffix match first, then the
                        // account number.
                        dvAccount.RowFilter = "FullName like '%:" + CommonFunctions.FilterSafeString(dr["AccountRef.FullName"].ToString()) + "'";
                        if (dvAccount.Count == 1)
                        {
                            dr["AccountRef.FullName"] = dvAccount[0]["FullName"];
                        }
                        else
                        {
                            dvAccount.RowFilter = "AccountNumber like '" + CommonFunctions.FilterSafeString(dr["AccountRef.FullName"].ToString()) + "'";
                            if (dvAccount.Count == 1)
                            {
                                dr["AccountRef.FullName"] = dvAccount[0]["FullName"];
                            }
                        }
                    }
                    if (hasClassLink)
                    {
                        dvClasses.RowFilter = "FullName like '%:" + CommonFunctions.FilterSafeString(dr["ClassRef.FullName"].ToString()) + "'";
                        if (dvClasses.Count == 1)
                        {
                            dr["ClassRef.FullName"] = dvClasses[0]["FullName"];
                        }
                    }
                }
                // The grand total over all item and expense lines, shown as currency.
                lblTotalAmount.Text = string.Format("{0:C2}", totalamount);

                ugReport.DataSource = _transactions;
                ugReport.DisplayLayout.Override.RowSelectorHeaderStyle = RowSelectorHeaderStyle.Default;

                // The checkbox column is inserted only when the band does not already define it.
                if (!ugReport.DisplayLayout.Bands[0].Columns.Exists("Import"))
                {
                    ugReport.DisplayLayout.Bands[0].Columns.Insert(0, "Import");
                    ugReport.DisplayLayout.Bands[0].Columns["Import"].DefaultCellValue = true;
                    ugReport.DisplayLayout.Bands[0].Columns["Import"].Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox;
                    ugReport.DisplayLayout.Bands[0].Columns["Import"].Width = 25;
                    ugReport.DisplayLayout.Bands[0].Columns["Import"].Header.Caption = "Import";
                }

                // Status can be read but not edited. The bookkeeping columns are hidden.
                ugReport.DisplayLayout.Bands[0].Columns["Status"].CellActivation = Activation.NoEdit;
                ugReport.DisplayLayout.Bands[0].Columns["StatusMessage"].Hidden = true;
                ugReport.DisplayLayout.Bands[0].Columns["ListID"].Hidden = true;
                ugReport.DisplayLayout.Bands[0].Columns["EditSequence"].Hidden = true;
                ugReport.DisplayLayout.Bands[0].Columns["TxnID"].Hidden = true;
                ugReport.DisplayLayout.Bands[0].Columns["TotalAmount"].Format = "C2";
                ugReport.DisplayLayout.Bands[0].Columns["TotalAmount"].CellActivation = Activation.NoEdit;

                string strList = string.Empty;
                string strTxnID = string.Empty;
                foreach (UltraGridRow dr in ugReport.Rows)
                {
                    // A reference number that already exists in QuickBooks marks the row "Exists"
                    // and unticks it. Every other row starts "Ready for Import" and ticked.
                    if (dr.Cells.Exists("RefNumber") && (QBData.QbProvider.HasBill(dr.Cells["refNumber"].Value.ToString(), ref strTxnID, ref strList)))
                    {
                        dr.Cells["Status"].Value = "Exists";
                        dr.Cells["StatusMessage"].Value = "Reference Number already exists in QuickBooks.";
                        dr.ToolTipText = "Reference Number already exists in QuickBooks.";
                        dr.Cells["Import"].Value = false;
                    }
                    else
                    {
                        dr.Cells["Status"].Value = "Ready for Import";
                        dr.Cells["Import"].Value = true;
                        dr.ToolTipText = "";
                    }
                    // Copies the per-TxnID sum built above into the row's TotalAmount.
                    dr.Cells["TotalAmount"].Value = _BillRefNos[dr.Cells["TxnID"].Value.ToString()];

                    // Commits the cell edits to the bound DataRow.
                    dr.Update();
                }

                if (_dataMappings != null)
                {
                    // Mappings are applied here to transactions and lines. MapData below applies
                    // them to all four tables.
                    _dataMappings.SetDataForMappings(_transactions);
                    _dataMappings.SetDataForMappings(_lineItems);
                }

                _lineItemsForm = new fmLineItems();
                // btnLines_Click and ugReport_AfterSelectChange replace this TxnID filter with the
                // selected row's TxnID.
                _dvLineItems = new DataView(_lineItems);
                _dvVendorsToAdd = new DataView(_vendorsToAdd);

                if (_lineItems.Columns.Contains("TxnID"))
                    _dvLineItems.RowFilter = $"TxnID like '{"111aaabbb"}'";
                _dvExpenseLines = new DataView(_expenseLines);
                if (_expenseLines.Columns.Contains("TxnID"))
                    _dvExpenseLines.RowFilter = $"TxnID like '{"111aaabbb"}'";
                if (_vendorsToAdd.Columns.Contains("TxnID"))
                    _dvVendorsToAdd.RowFilter = $"TxnID like '{"111aaabbb"}'";
                result = true;
            }

            // Runs whether or not transactions were found.
            MapData();

            // Marks every row unchanged, so later AcceptChanges calls only commit edits made after
            // loading.
            _transactions.AcceptChanges();
            _lineItems.AcceptChanges();
            _expenseLines.AcceptChanges();
            _vendorsToAdd.AcceptChanges();

            return result;
        }

        #region Events
        /// <summary>
        /// Closes the line-item form and shows the owner form again. Owner must be set, or this
        /// throws.
        /// </summary>
        private void btnHome_Click(object sender, EventArgs e)
        {
            _lineItemsForm.Close();
            // Differs from btnExit_Click, which leaves CloseApp true.
            CloseApp = false;
            Owner.Show();
            this.Close();
        }

        private void ugReport_InitializeLayout(object sender, Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs e)
        {
            // The Summaries count guard keeps a repeated layout init from adding a second
            // GrandTotal sum on Amount.
            if (e.Layout.Bands[0].Summaries.Count == 0 && _transactions.Columns.Contains("Amount"))
            {

                UltraGridColumn amountColumn = e.Layout.Bands[0].Columns["Amount"];
                SummarySettings settings = e.Layout.Bands[0].Summaries.Add("GrandTotal", SummaryType.Sum, amountColumn);

                settings.DisplayFormat = "Total = {0:c}";
                settings.Appearance.TextHAlign = Infragistics.Win.HAlign.Right;
            }

            string mappingName = string.Empty;
            string dataItemName = string.Empty;

            // For each transaction mapping row: a row with a MappingName hides its column. A row
            // with a ColumnHeading sets the caption, visibility, format and an optional dropdown
            // list. IsVisible must parse as a bool. The ColumnHeading branch expects the grid to
            // have a column named DataItemName.
            for (int index = 0; index < _transactionFileMapping.FileMappings.Rows.Count; index++)
            {
                mappingName = _transactionFileMapping.FileMappings.Rows[index]["MappingName"].ToString();
                dataItemName = _transactionFileMapping.FileMappings.Rows[index]["DataItemName"].ToString();

                if (!string.IsNullOrEmpty(mappingName))
                {
                    if (ugReport.DisplayLayout.Bands[0].Columns.Contains(dataItemName))
                        ugReport.DisplayLayout.Bands[0].Columns[dataItemName].Hidden = true;
                }
                else if (!string.IsNullOrEmpty(_transactionFileMapping.FileMappings.Rows[index]["ColumnHeading"].ToString()))
                {
                    ugReport.DisplayLayout.Bands[0].Columns[dataItemName].Header.Caption = _transactionFileMapping.FileMappings.Rows[index]["ColumnHeading"].ToString();
                    ugReport.DisplayLayout.Bands[0].Columns[dataItemName].Hidden = !bool.Parse(_transactionFileMapping.FileMappings.Rows[index]["IsVisible"].ToString());

                    if (!string.IsNullOrEmpty(_transactionFileMapping.FileMappings.Rows[index]["ColumnFormat"].ToString()))
                        ugReport.DisplayLayout.Bands[0].Columns[dataItemName].Format = _transactionFileMapping.FileMappings.Rows[index]["ColumnFormat"].ToString();

                    // A dropdown is added only when IsList is non-empty, parses as true, and a
                    // ListName is given.
                    if (!string.IsNullOrEmpty(_transactionFileMapping.FileMappings.Rows[index]["IsList"].ToString()) && bool.Parse(_transactionFileMapping.FileMappings.Rows[index]["IsList"].ToString()) && !string.IsNullOrEmpty(_transactionFileMapping.FileMappings.Rows[index]["ListName"].ToString()))
                    {
                        SetDropDownList(dataItemName, _transactionFileMapping.FileMappings.Rows[index]["ListName"].ToString(), e);
                    }
                }
            }
        }

        /// <summary>
        /// Imports every ticked row in grid order and counts attempts, successes and errors in a
        /// status dialog. Cancelling the dialog stops the run after the current row.
        /// </summary>
        private void btnImport_Click(object sender, EventArgs e)
        {
            List<string> strMessage = new List<string>();
            int intErrorCounter = 0;
            int intyCount = 0;
            int intAttemptCntr = 0;

            // Commits any pending edit in the active row first, so a checkbox just clicked counts.
            ugReport.ActiveRow?.Update();

            dlgImportStatus dImp = new dlgImportStatus(0, 0, 0);
            dImp.Show();
            dImp.TopMost = true;
            // Lets the status dialog paint before the long-running provider calls start.
            Application.DoEvents();
            DataView dv = new DataView(_transactions);
            string RefNum = string.Empty;
            DataView dvLines = new DataView(_lineItems);
            DataView dvExpenseLines = new DataView(_expenseLines);
            foreach (UltraGridRow dr in ugReport.Rows)
            {
                // The Import cell must hold a value bool.Parse accepts.
                if (bool.Parse(dr.Cells["Import"].Value.ToString()))
                {
                    #region Demo
                    // Once more than four demo imports are counted, the limit dialog is shown. OK
                    // ends demo mode, and any other result stops the loop.
                    if (Program.IsDemo && (Program.DemoImports > 4))
                    {
                        dImp.Hide();

                        dlgDemoImportLimit fmDemo = new dlgDemoImportLimit();
                        fmDemo.TopMost = true;
                        dImp.Show();
                        fmDemo.something = "1231";
                        if (fmDemo.ShowDialog() == DialogResult.OK)
                            Program.IsDemo = false;
                        else
                            break;
                    }
                    #endregion Demo

                    intAttemptCntr++;

                    // The DataRow behind the grid row. Provider calls write Status and
                    // StatusMessage into it.
                    DataRow drRow = ((DataRowView)dr.ListObject).Row;

                    // A filter is set only when the table has rows. An unmapped table has no TxnID
                    // column, and filtering on a missing column throws.
                    if (dvLines.Table.Rows.Count > 0)
                        dvLines.RowFilter = "TxnID like '" + CommonFunctions.FilterSafeString(dr.Cells["TxnID"].Value.ToString()) + "'";
                    if (dvExpenseLines.Table.Rows.Count > 0)
                        dvExpenseLines.RowFilter = "TxnID like '" + CommonFunctions.FilterSafeString(dr.Cells["TxnID"].Value.ToString()) + "'";

                    // An exact FullName lookup decides whether the vendor must be created first.
                    // That only happens when a vendor mapping exists.
                    _dvVendors.RowFilter = string.Format("FullName like '{0}'", CommonFunctions.FilterSafeString(drRow["VendorRef.FullName"].ToString()));
                    if ((_vendorFileMapping.FileMappings.Rows.Count > 1) && (_dvVendors.Count == 0))
                    {
                        _dvVendorsToAdd.RowFilter = "TxnID like '" + CommonFunctions.FilterSafeString(dr.Cells["TxnID"].Value.ToString()) + "'";
                        // Takes the first vendor row for this TxnID, so that row must exist.
                        DataRow drVendor = _dvVendorsToAdd[0].Row;

                        QBData.QbProvider.VendorAdd(ref drVendor);
                        if (drVendor["Status"].ToString() == "Imported")
                        {
                            // Adds the new vendor to the cached list. Later transactions for the
                            // same vendor then find it and skip creating it again.
                            DataRow drNewRow = QBData.Vendors.NewRow();
                            drNewRow["FullName"] = drRow["VendorRef.FullName"];
                            drNewRow["ListID"] = drVendor["ListID"];
                            QBData.Vendors.Rows.Add(drNewRow);

                            // The sign of the total picks the transaction type. A total of -25.00
                            // becomes a vendor credit, while 0 or more becomes a bill.
                            if (double.Parse(drRow["totalAmount"].ToString()) < 0)
                                QBData.QbProvider.VendorCreditAdd(ref drRow, ref dvLines, ref dvExpenseLines);
                            else
                                QBData.QbProvider.BillAdd(ref drRow, ref dvLines, ref dvExpenseLines);
                        }
                        else
                        {
                            // A failed vendor creation skips the transaction and copies the
                            // vendor's message for display.
                            drRow["Status"] = "Error";
                            drRow["StatusMessage"] = drVendor["StatusMessage"];
                        }

                    }
                    else
                    {
                        if (double.Parse(drRow["totalAmount"].ToString()) < 0)
                            QBData.QbProvider.VendorCreditAdd(ref drRow, ref dvLines, ref dvExpenseLines);
                        else
                            QBData.QbProvider.BillAdd(ref drRow, ref dvLines, ref dvExpenseLines);
                    }

                    // An imported row is unticked and locked, so a second import run skips it. A
                    // failed row is tinted and keeps its tick.
                    if (drRow["Status"].ToString() == "Imported")
                    {
                        intyCount++;
                        dr.Cells["Import"].Value = false;
                        dr.Activation = Activation.NoEdit;
                        dr.Appearance.BackColor2 = Color.White;
                        dr.Appearance.BackGradientStyle = GradientStyle.None;
                        if (Program.IsDemo)
                            Program.DemoImports++;
                    }
                    else
                    {
                        dr.Appearance.BackColor2 = Color.Salmon;
                        dr.Appearance.BackGradientStyle = GradientStyle.Vertical;
                        dr.Cells["Status"].Value = drRow["Status"];
                        dr.ToolTipText = "Click on Status for Details.";
                        intErrorCounter++;
                    }

                }
                // Runs for every grid row, ticked or not, before the counters are refreshed.
                _transactions.AcceptChanges(); //StatusMessage needs to be posted to _transactions, so the report exporter can grab the value
                dImp.AttemptLbl.Text = intAttemptCntr.ToString();
                dImp.ErrLbl.Text = intErrorCounter.ToString();
                dImp.ImportLbl.Text = intyCount.ToString();
                dImp.Refresh();
                // Lets a Cancel click on the dialog register between rows.
                Application.DoEvents();
                if (dImp.DialogResult == DialogResult.Cancel)
                    break;

                dr.Update();
            }
        }

        /// <summary>
        /// Closes the line-item form and this form with CloseApp set to true.
        /// </summary>
        private void btnExit_Click(object sender, EventArgs e)
        {
            _lineItemsForm.Close();
            CloseApp = true;
            this.Close();
        }

        /// <summary>
        /// After any grid action, pending edits in _transactions are accepted.
        /// </summary>
        private void ugReport_AfterPerformAction(object sender, Infragistics.Win.UltraWinGrid.AfterUltraGridPerformActionEventArgs e)
        {
            IDataObject da = Clipboard.GetDataObject();

            // A paste of a single value writes it into every selected cell. A block of cells
            // (tabs or line breaks) is left as the grid pasted it, cell by cell.
            if (e.UltraGridAction == Infragistics.Win.UltraWinGrid.UltraGridAction.Paste)
            {
                var grid = (UltraGrid)sender;
                foreach (UltraGridCell c in ugReport.Selected.Cells)
                {
                    // The tab and line-break test runs on the text with trailing line breaks
                    // removed. So "Net 30\r\n" counts as a single value, while "A\tB" is left to
                    // the grid. The value written is the clipboard text as returned.
                    if (da.GetDataPresent(DataFormats.Text) && ((string)da.GetData(DataFormats.Text)).TrimEnd('\r', '\n').IndexOfAny(new[] { '\t', '\n' }) < 0)
                        c.Value = (string)da.GetData(DataFormats.Text);
                }
            }
            _transactions.AcceptChanges();
        }

        private void ugReport_ClickCell(object sender, Infragistics.Win.UltraWinGrid.ClickCellEventArgs e)
        {
            // Shows a message only for the Status column of a row that has a StatusMessage.
            if (e.Cell.Column.Key.ToString() == "Status" && !string.IsNullOrEmpty(e.Cell.Row.Cells["StatusMessage"].Value.ToString()))
            {
                MessageBox.Show(e.Cell.Row.Cells["StatusMessage"].Value.ToString(), "Error in Import", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// Toggles between the two captions. With "Select All", a Yes answer ticks every row, and
        /// No ticks only rows whose status is "Ready for Import" or "Error". With "Deselect All",
        /// every row is unticked.
        /// </summary>
        private void btnSelect_Click(object sender, EventArgs e)
        {
            bool answer = false;
            if (btnSelect.Text.Equals("Select All"))
                answer = (MessageBox.Show("Do you want to select all transactions?", "Question", MessageBoxButtons.YesNo) == DialogResult.Yes);

            foreach (UltraGridRow r in ugReport.Rows)
            {
                // The non-short-circuit "|" still gives the plain or-result here, because both
                // operands are bool values with no side effects.
                if ((r.Cells["Status"].Value.ToString().Equals("Ready for Import") || r.Cells["Status"].Value.ToString().Equals("Error")) | answer)
                {
                    r.Cells["Import"].Value = btnSelect.Text.Equals("Select All");
                }
                else
                {
                    if (btnSelect.Text.Equals("Deselect All"))
                        r.Cells["Import"].Value = false;
                }
                r.Update();
            }
            btnSelect.Text = btnSelect.Text.Equals("Select All") ? "Deselect All" : "Select All";
        }

        /// <summary>
        /// The form and the merged table are created once. _dataMappings goes by ref so the
        /// mappings form can replace it.
        /// </summary>
        private void tsmMappings_Click(object sender, EventArgs e)
        {
            if (_fmMappings == null)
                _fmMappings = new fmDataMappings();

            if (_mergedMappingTable == null)
            {
                _mergedMappingTable = new TranMappings.ExcelCSVMappingDataTable();
                _mergedMappingTable.Merge(_transactionFileMapping.FileMappings);
                _mergedMappingTable.Merge(_lineItemFileMapping.FileMappings);
                _mergedMappingTable.Merge(_expenseLineFileMapping.FileMappings);
                _mergedMappingTable.Merge(_vendorFileMapping.FileMappings);
            }
            _fmMappings.Show(_mergedMappingTable, this, ref _dataMappings);
        }

        /// <summary>
        /// Applies the loaded data mappings to all four tables. It does nothing when no data
        /// mapping file was given.
        /// </summary>
        public override void MapData()
        {
            if (_dataMappings != null)
            {
                _dataMappings.SetDataForMappings(_transactions);
                _dataMappings.SetDataForMappings(_lineItems);
                _dataMappings.SetDataForMappings(_expenseLines);
                _dataMappings.SetDataForMappings(_vendorsToAdd);
            }
        }

        private void tsmPreferences_Click(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Refilters the shared views to the first selected row's TxnID and opens the line-item
        /// form. Each view is filtered only if its table has a TxnID column.
        /// </summary>
        private void btnLines_Click(object sender, EventArgs e)
        {
            bool isExisting = false;
            if (ugReport.Selected.Rows.Count > 0)
            {
                if (_dvLineItems.Table.Columns.Contains("TxnID"))
                    _dvLineItems.RowFilter = string.Format("TxnID like '{0}'", CommonFunctions.FilterSafeString(ugReport.Selected.Rows[0].Cells["TxnID"].Value.ToString()));
                if (_dvExpenseLines.Table.Columns.Contains("TxnID"))
                    _dvExpenseLines.RowFilter = string.Format("TxnID like '{0}'", CommonFunctions.FilterSafeString(ugReport.Selected.Rows[0].Cells["TxnID"].Value.ToString()));
                if (_dvVendorsToAdd.Table.Columns.Contains("TxnID"))
                    _dvVendorsToAdd.RowFilter = string.Format("TxnID like '{0}'", CommonFunctions.FilterSafeString(ugReport.Selected.Rows[0].Cells["TxnID"].Value.ToString()));

                // Lines of an already imported row are passed in as existing.
                isExisting = ugReport.Selected.Rows[0].Cells["Status"].Text == "Imported";
                _lineItemsForm.InitializeData(_dvLineItems, _lineItemFileMapping
                    , _dvExpenseLines, _expenseLineFileMapping
                    , _dvVendorsToAdd, _vendorFileMapping, null, null, AccountingDataTypes.BillItemLinesCardChgsNoLinks, isExisting);
                _lineItemsForm.Show();
            }
            else
            {
                MessageBox.Show(@"Select row to display lines.", @"Information", MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
        }

        /// <summary>
        /// Saves the window size that InitializeData restores.
        /// </summary>
        private void fmReviewBill_FormClosed(object sender, FormClosedEventArgs e)
        {
            _lineItemsForm.Close();
            Properties.Settings.Default.bill_Size = this.Size;
            Properties.Settings.Default.Save();
        }

        /// <summary>
        /// Keeps an open line-item form in step with the selection. When the form is hidden,
        /// nothing changes.
        /// </summary>
        private void ugReport_AfterSelectChange(object sender, AfterSelectChangeEventArgs e)
        {
            bool isExisting = false;

            if (_lineItemsForm.Visible && ugReport.Selected.Rows.Count > 0)
            {
                if (_dvLineItems.Table.Columns.Contains("TxnID"))
                    _dvLineItems.RowFilter = string.Format("TxnID like '{0}'", CommonFunctions.FilterSafeString(ugReport.Selected.Rows[0].Cells["TxnID"].Value.ToString()));
                if (_dvExpenseLines.Table.Columns.Contains("TxnID"))
                    _dvExpenseLines.RowFilter = string.Format("TxnID like '{0}'", CommonFunctions.FilterSafeString(ugReport.Selected.Rows[0].Cells["TxnID"].Value.ToString()));
                if (_dvVendorsToAdd.Table.Columns.Contains("TxnID"))
                    _dvVendorsToAdd.RowFilter = string.Format("TxnID like '{0}'", CommonFunctions.FilterSafeString(ugReport.Selected.Rows[0].Cells["TxnID"].Value.ToString()));
                isExisting = ugReport.Selected.Rows[0].Cells["Status"].Text == "Imported";
                _lineItemsForm.InitializeData(_dvLineItems, _lineItemFileMapping
                    , _dvExpenseLines, _expenseLineFileMapping
                    , _dvVendorsToAdd, _vendorFileMapping, null, null, AccountingDataTypes.BillItemLinesCardChgsNoLinks, isExisting);
            }
        }

        private void tsmHelp_Click(object sender, EventArgs e)
        {
            ShowHelp();
        }

        /// <summary>
        /// First checks each mapped list or required column through ValidateDataInColumn, then
        /// checks each row's lines and vendor through the line-item form. The success message
        /// appears only when no check failed.
        /// </summary>
        private void btnValidateItems_Click(object sender, EventArgs e)
        {
            DataView dvFileMap = new DataView(_transactionFileMapping.FileMappings);

            //NOTE: When a user picks a data map, the mapping is on the fileMappingsDataTable.  
            foreach (UltraGridRow dr in ugReport.Rows)
            {
                // Clears the tints left by an earlier import or validation run.
                dr.Appearance.BackColor2 = Color.White;
                dr.Appearance.BackGradientStyle = GradientStyle.None;
                dr.Cells["Status"].Appearance.BackColor2 = Color.White;
                dr.Cells["Status"].Appearance.BackGradientStyle = GradientStyle.None;
            }

            bool allValid = true;
            // Columns are taken from the first row's cells, so at least one row must exist. The
            // IsList and IsRequired values must be bools, not DBNull.
            for (int i = 0; i < ugReport.Rows[0].Cells.Count; i++)
            {
                UltraGridCell dc = ugReport.Rows[0].Cells[i];
                string columnName = dc.Column.Key;
                string headerCaption = dc.Column.Header.Caption;

                dvFileMap.RowFilter = string.Format("DataItemName like '{0}'", CommonFunctions.FilterSafeString(columnName));
                if (dvFileMap.Count > 0)
                {
                    if ((bool)dvFileMap[0]["IsList"] || (bool)dvFileMap[0]["IsRequired"])
                    {
                        // Once any column fails, allValid stays false. Every column is still
                        // checked.
                        allValid = (ValidateDataInColumn(ugReport, i, (TranMappings.ExcelCSVMappingRow)dvFileMap[0].Row) ? allValid : false);
                    }
                }
            }

            bool hasLineErrors = true;
            foreach (var ugr in ugReport.Rows)
            {
                // The filter is cleared first so Count reflects the whole table. A TxnID filter is
                // then applied only to a view with rows.
                _dvLineItems.RowFilter = "";
                if (_dvLineItems.Count > 0)
                    _dvLineItems.RowFilter = $"TxnID like '{CommonFunctions.FilterSafeString(ugr.Cells["TxnID"].Value.ToString())}'";

                _dvExpenseLines.RowFilter = "";
                if (_dvExpenseLines.Count > 0)
                    _dvExpenseLines.RowFilter = $"TxnID like '{CommonFunctions.FilterSafeString(ugr.Cells["TxnID"].Value.ToString())}'";

                _dvVendorsToAdd.RowFilter = "";
                if (_dvVendorsToAdd.Count > 0)
                    _dvVendorsToAdd.RowFilter = "TxnID like '" + CommonFunctions.FilterSafeString(ugr.Cells["TxnID"].Value.ToString()) + "'";

                // Loads this row's lines into the line-item form without showing it. They are
                // passed as existing.
                _lineItemsForm.InitializeData(_dvLineItems, _lineItemFileMapping
                       , _dvExpenseLines, _expenseLineFileMapping
                       , _dvVendorsToAdd, _vendorFileMapping, null, null, AccountingDataTypes.BillItemLinesCardChgsNoLinks, true);
                // A true result is treated as a failure. It tints the Status cell and sets the
                // message that ugReport_ClickCell shows.
                hasLineErrors = _lineItemsForm.ValidateLines();

                if (hasLineErrors)
                {
                    ugr.Cells["Status"].Appearance.BackColor2 = Color.Salmon;
                    ugr.Cells["Status"].Appearance.BackGradientStyle = GradientStyle.Vertical;
                    ugr.Cells["StatusMessage"].Value = "Invalid Lines or Vendor Information";
                    ugr.ToolTipText = "Click on Status for Details.";
                }
                allValid = (hasLineErrors ? false : allValid);
                ugr.Update();
            }
            if (allValid)
                MessageBox.Show("QuickBooks List data is valid.");
        }
        #endregion

    }
}

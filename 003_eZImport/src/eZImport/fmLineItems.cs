/*
 * Shows the rows being imported in four editable grids (expense lines, item lines, vendors and
 * customers) and lets the user check them, keep the edits or throw them away. InitializeData must
 * run first: it stores each DataView with its FileDataMapping, shows a tab only when its mapping
 * has more than one row, and binds that tab's grid. Binding a grid raises its InitializeLayout
 * handler, which reads the stored mapping to set captions, visibility, formats and drop-down
 * lists. ValidateLines uses the same mappings to find list or required columns and passes them to
 * ValidateDataInColumn, recording the result in _HasInvalidData. Save or discard commits or rolls
 * back the underlying DataTables and then only hides the form, and user closing is turned into a
 * hide as well, so the same instance can be reloaded by calling InitializeData again.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win;
using Infragistics.Win.UltraWinTabControl;
using System.Drawing;
using VelvoTix.CommonClasses.CommonFucntions;
using TelleRex;
using AcctingBaseClass.AcctSoftCommon;

namespace eZImport
{
    public partial class fmLineItems : ReviewForm
    {
        /// <summary>
        /// Set by InitializeData; GetDataType returns it and the window title is built from it.
        /// </summary>
        AccountingDataTypes _mappingType;
        /// <summary>
        /// Cells that the Ctrl-Enter handlers fill with clipboard text; nothing in this class adds
        /// to the list.
        /// </summary>
        private List<UltraGridCell> _SelectedCells = new List<UltraGridCell>();

        /// <summary>
        /// The views shown in the grids; saving or discarding acts on each view's Table, so it
        /// affects every row of that table, including rows a view filter hides.
        /// </summary>
        private DataView _lineItems;
        private DataView _expenseLines;
        private DataView _vendors;
        private DataView _customers;

        /// <summary>
        /// Column mappings, one per grid. A mapping counts as present only when it has more than
        /// one row; the InitializeLayout handlers and ValidateLines all read these fields.
        /// </summary>
        FileDataMapping _lineItemFileMapping = null;
        FileDataMapping _expenseLinesFileMapping = null;
        FileDataMapping _vendorsFileMapping = null;
        FileDataMapping _customersFileMapping = null;

        /// <summary>
        /// Result of the most recent ValidateLines call; it stays false until validation runs, and
        /// InitializeData also resets it to false.
        /// </summary>
        public bool HasInvalidData { get { return this._HasInvalidData; } }

        private bool _HasInvalidData;

        /// <summary>
        /// Becomes true after the first ValidateLines call, so any later InitializeData call checks
        /// the new data straight away.
        /// </summary>
        private bool _isValidated = false;

        public fmLineItems()
        {
            this.InitializeComponent();

            // Set default close app value
            CloseApp = false;
        }

        /// <summary>
        /// Returns whatever mapping type the last InitializeData call stored, or the enum default
        /// before that call.
        /// </summary>
        public override AccountingDataTypes GetDataType()
        {
            return _mappingType;
        }

        /// <summary>
        /// The tab key must be one of "Expenses", "Items", "Vendors" or "Customers", the keys the
        /// designer assigns; any other key fails in the Tabs indexer.
        /// </summary>
        public void HideTab(string tab)
        {
            utcItems.Tabs[tab].Visible = false;
        }

        public void ShowTab(string tab)
        {
            utcItems.Tabs[tab].Visible = true;
        }

        /// <summary>
        /// Always returns the item-lines grid, whichever tab is currently selected.
        /// </summary>
        public override UltraGrid GetGrid()
        {
            return ugItems;
        }

        /// <summary>
        /// lineItems must not be null, because its Count is read with no check. The other three
        /// views may be null only when their mapping is null or has one row or fewer, so their
        /// grids are never bound. The mapping fields are assigned before any DataSource, which
        /// matters because binding raises the InitializeLayout handlers that read those fields.
        /// </summary>
        public void InitializeData(DataView lineItems, FileDataMapping lineItemFileMapping,
            DataView expenseLines, FileDataMapping expenseLinesFileMapping, DataView vendors, 
            FileDataMapping vendorsFileMapping, DataView customers, FileDataMapping customersFileMapping,
            AccountingDataTypes mappingType, bool IsReadOnly)
        {
            this._mappingType = mappingType;

            this._lineItems = lineItems;
            this._lineItemFileMapping = lineItemFileMapping;

            this._expenseLines = expenseLines;
            this._expenseLinesFileMapping = expenseLinesFileMapping;

            this._vendors = vendors;
            this._vendorsFileMapping = vendorsFileMapping;

            this._customers = customers;
            this._customersFileMapping = customersFileMapping;


            _HasInvalidData = false;

            // The title is the description EnumHelper<LineType> returns for the mapping type's
            // name, followed by " Importer".
            this.Text = $"{EnumHelper<LineType>.GetDescription(this._mappingType.ToString())} Importer";

            // Every line is assumed to share a transaction, so the header reads the TxnID of the
            // first row only; with no rows the label keeps its previous text.
            if (_lineItems.Count > 0)
                lblLineItemType.Text = $"Lines for Txn ID: {this._lineItems[0]["TxnID"]}";

            // A mapping with one row or fewer counts as none: for example, a mapping of 1 row
            // hides the Items tab and leaves ugItems unbound.
            if (lineItemFileMapping != null && lineItemFileMapping.FileMappings.Rows.Count > 1)
            {

                ugItems.DataSource = this._lineItems;
                utcItems.SelectedTab = utcItems.Tabs["Items"];
                utcItems.Tabs["Items"].Visible = true;
                // Read-only mode switches off editing for each grid that gets bound; grids that
                // are not bound keep whatever setting they had.
                ugItems.DisplayLayout.Override.AllowUpdate = IsReadOnly ? DefaultableBoolean.False : DefaultableBoolean.True;
            }
            else
            {
                utcItems.Tabs["Items"].Visible = false;
            }

            // Customers and Vendors never change the selected tab, so the selection comes from
            // Items or Expenses.
            if (this._customersFileMapping != null && this._customersFileMapping.FileMappings.Rows.Count > 1)
            {

                ugCustomers.DataSource = this._customers;
                utcItems.Tabs["Customers"].Visible = true;
                ugCustomers.DisplayLayout.Override.AllowUpdate = IsReadOnly ? DefaultableBoolean.False : DefaultableBoolean.True;
            }
            else
            {
                utcItems.Tabs["Customers"].Visible = false;
            }

            if (this._vendorsFileMapping != null && this._vendorsFileMapping.FileMappings.Rows.Count > 1)
            {

                ugVendors.DataSource = this._vendors;
                utcItems.Tabs["Vendors"].Visible = true;
                ugVendors.DisplayLayout.Override.AllowUpdate = IsReadOnly ? DefaultableBoolean.False : DefaultableBoolean.True;
            }
            else
            {
                utcItems.Tabs["Vendors"].Visible = false;
            }

            // Expenses is checked last, so when both Items and Expenses have mappings, the
            // Expenses tab ends up selected.
            if (expenseLinesFileMapping != null && expenseLinesFileMapping.FileMappings.Rows.Count > 1)
            {

                ugExpenses.DataSource = this._expenseLines;
                utcItems.SelectedTab = utcItems.Tabs["Expenses"];
                utcItems.Tabs["Expenses"].Visible = true;
                ugExpenses.DisplayLayout.Override.AllowUpdate = IsReadOnly ? DefaultableBoolean.False : DefaultableBoolean.True;
            }
            else
            {
                utcItems.Tabs["Expenses"].Visible = false;
            }
            
            // In read-only mode there is nothing to keep, so Save is hidden and Cancel is
            // relabelled, though it still rejects changes before hiding.
            if (IsReadOnly)
            {
                btnCancel.Text = "Close";
                btnSave.Visible = false;
            }
            else
            {
                btnCancel.Text = "Discard Changes";
                btnSave.Visible = true;
            }

            // If the user validated an earlier data set, the new data is validated straight away
            // and its rows are reset the same way.
            if (this._isValidated)
                ValidateLines();
        }

        /// <summary>
        /// Rolls back every edit made since the last AcceptChanges in each table, then hides the
        /// form so the caller can reuse it.
        /// </summary>
        private void btnCancel_Click(object sender, EventArgs e)
        {
            // Only the line-items view is read with no null check, matching the precondition of
            // InitializeData.
            this._lineItems.Table.RejectChanges();
            if (this._expenseLines != null)
                this._expenseLines.Table.RejectChanges();
            if (this._vendors != null)
                this._vendors.Table.RejectChanges();
            if (this._customers != null)
                this._customers.Table.RejectChanges();
            Hide();
        }

        /// <summary>
        /// AcceptChanges marks every edited row as Unchanged in memory; it writes nothing to any
        /// external store. After that, a later discard can no longer undo these edits.
        /// </summary>
        private void btnSave_Click(object sender, EventArgs e)
        {
            this._lineItems.Table.AcceptChanges();
            if (this._expenseLines != null)
                this._expenseLines.Table.AcceptChanges();
            if (this._vendors != null)
                this._vendors.Table.AcceptChanges();
            if (this._customers != null)
                this._customers.Table.AcceptChanges();
            Hide();
        }

        /// <summary>
        /// A user close (title-bar X, Alt-F4) is cancelled and turned into a hide, so the form and
        /// its data stay alive; closes for any other reason, such as application exit, go ahead.
        /// </summary>
        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            if (e.CloseReason == CloseReason.UserClosing)
            {
                e.Cancel = true;
                Hide();
            }
        }

        /// <summary>
        /// Runs when ugExpenses is bound to a data source and applies the expense-lines mapping to
        /// the grid's single band.
        /// </summary>
        private void ugExpenses_InitializeLayout(object sender, InitializeLayoutEventArgs e)
        {
            // tweek the column widths so the grids are pretty
            ugExpenses.Width = 350;

            // Loop through columns
            for (int i = 0; i < _expenseLinesFileMapping.FileMappings.Rows.Count; i++)
            {
                // Only mapping rows with a heading and an empty MappingName are applied; rows that
                // fail this test leave their columns with the default caption and visibility.
                if (!string.IsNullOrEmpty(_expenseLinesFileMapping.FileMappings.Rows[i]["ColumnHeading"].ToString()) &&
                    string.IsNullOrEmpty(_expenseLinesFileMapping.FileMappings.Rows[i]["MappingName"].ToString()))
                {
                    // DataItemName must name a column that exists in the band; the indexer is used
                    // here with no Exists check, unlike the fixed columns below.
                    ugExpenses.DisplayLayout.Bands[0].Columns[_expenseLinesFileMapping.FileMappings.Rows[i]["DataItemName"].ToString()].Header.Caption =
                        _expenseLinesFileMapping.FileMappings.Rows[i]["ColumnHeading"].ToString();

                    // IsVisible has to hold text that bool.Parse accepts ("True" or "False", in
                    // any case); an empty value makes Parse throw.
                    ugExpenses.DisplayLayout.Bands[0].Columns[_expenseLinesFileMapping.FileMappings.Rows[i]["DataItemName"].ToString()].Hidden =
                        !bool.Parse(_expenseLinesFileMapping.FileMappings.Rows[i]["IsVisible"].ToString());

                    // An empty ColumnFormat leaves the grid's default display for the column.
                    if (!string.IsNullOrEmpty(_expenseLinesFileMapping.FileMappings.Rows[i]["ColumnFormat"].ToString()))
                        ugExpenses.DisplayLayout.Bands[0].Columns[_expenseLinesFileMapping.FileMappings.Rows[i]["DataItemName"].ToString()].Format =
                            _expenseLinesFileMapping.FileMappings.Rows[i]["ColumnFormat"].ToString();

                    // Drop Down List for values
                    if (!string.IsNullOrEmpty(_expenseLinesFileMapping.FileMappings.Rows[i]["IsList"].ToString()) &&
                        bool.Parse(_expenseLinesFileMapping.FileMappings.Rows[i]["IsList"].ToString()) &&
                        !string.IsNullOrEmpty(_expenseLinesFileMapping.FileMappings.Rows[i]["ListName"].ToString()))
                    {
                        // A drop-down is attached only when IsList parses as true and a ListName
                        // is given; SetDropDownList receives the column key, the list name and the
                        // layout event args.
                        SetDropDownList(_expenseLinesFileMapping.FileMappings.Rows[i]["DataItemName"].ToString(),
                            _expenseLinesFileMapping.FileMappings.Rows[i]["ListName"].ToString(), e);

                    }
                }
            }

            // format some things
            if (ugExpenses.DisplayLayout.Bands[0].Columns.Exists("Amount"))
                ugExpenses.DisplayLayout.Bands[0].Columns["Amount"].Format = "C2";

            // These fixed settings run after the mapping loop, so they override the mapping:
            // Amount always shows as two-decimal currency, and TxnID stays hidden even if the
            // mapping marks it visible.
            if (ugExpenses.DisplayLayout.Bands[0].Columns.Exists("TxnID"))
                ugExpenses.DisplayLayout.Bands[0].Columns["TxnID"].Hidden = true;

        }


        /// <summary>
        /// Same mapping pass as for expenses, applied to the item-lines grid, followed by a longer
        /// set of fixed formats and hidden columns.
        /// </summary>
        private void ugItems_InitializeLayout(object sender, InitializeLayoutEventArgs e)
        {
            // Loop through columns
            for (int i = 0; i < _lineItemFileMapping.FileMappings.Rows.Count; i++)
            {
                if (!string.IsNullOrEmpty(_lineItemFileMapping.FileMappings.Rows[i]["ColumnHeading"].ToString()) &&
                    string.IsNullOrEmpty(_lineItemFileMapping.FileMappings.Rows[i]["MappingName"].ToString()))
                {
                    ugItems.DisplayLayout.Bands[0].Columns[_lineItemFileMapping.FileMappings.Rows[i]["DataItemName"].ToString()].Header.Caption =
                        _lineItemFileMapping.FileMappings.Rows[i]["ColumnHeading"].ToString();

                    ugItems.DisplayLayout.Bands[0].Columns[_lineItemFileMapping.FileMappings.Rows[i]["DataItemName"].ToString()].Hidden =
                        !bool.Parse(_lineItemFileMapping.FileMappings.Rows[i]["IsVisible"].ToString());

                    if (!string.IsNullOrEmpty(_lineItemFileMapping.FileMappings.Rows[i]["ColumnFormat"].ToString()))
                        ugItems.DisplayLayout.Bands[0].Columns[_lineItemFileMapping.FileMappings.Rows[i]["DataItemName"].ToString()].Format =
                            _lineItemFileMapping.FileMappings.Rows[i]["ColumnFormat"].ToString();

                    // Drop Down List for values
                    if (!string.IsNullOrEmpty(_lineItemFileMapping.FileMappings.Rows[i]["IsList"].ToString()) &&
                        bool.Parse(_lineItemFileMapping.FileMappings.Rows[i]["IsList"].ToString()) &&
                        !string.IsNullOrEmpty(_lineItemFileMapping.FileMappings.Rows[i]["ListName"].ToString()))
                    {
                        SetDropDownList(_lineItemFileMapping.FileMappings.Rows[i]["DataItemName"].ToString(),
                            _lineItemFileMapping.FileMappings.Rows[i]["ListName"].ToString(), e);

                    }
                }
            }

            // format some things
            if (ugItems.DisplayLayout.Bands[0].Columns.Exists("Amount"))
                ugItems.DisplayLayout.Bands[0].Columns["Amount"].Format = "C2";

            // Cost gets the same two-decimal currency format as Amount; the following checks hide
            // discount, tax, shipping and header-flag columns whenever the data has them, whatever
            // the mapping says.
            if (ugItems.DisplayLayout.Bands[0].Columns.Exists("Cost"))
                ugItems.DisplayLayout.Bands[0].Columns["Cost"].Format = "C2";

            if (ugItems.DisplayLayout.Bands[0].Columns.Exists("TxnID"))
                ugItems.DisplayLayout.Bands[0].Columns["TxnID"].Hidden = true;

            if (ugItems.DisplayLayout.Bands[0].Columns.Exists("SingleShippingLine"))
                ugItems.DisplayLayout.Bands[0].Columns["SingleShippingLine"].Hidden = true;

            if (ugItems.DisplayLayout.Bands[0].Columns.Exists("SingleTaxLine"))
                ugItems.DisplayLayout.Bands[0].Columns["SingleTaxLine"].Hidden = true;

            if (ugItems.DisplayLayout.Bands[0].Columns.Exists("LineDiscountItemRef"))
                ugItems.DisplayLayout.Bands[0].Columns["LineDiscountItemRef"].Hidden = true;

            if (ugItems.DisplayLayout.Bands[0].Columns.Exists("LineDiscountAmount"))
                ugItems.DisplayLayout.Bands[0].Columns["LineDiscountAmount"].Hidden = true;

            if (ugItems.DisplayLayout.Bands[0].Columns.Exists("LineTaxItemRef"))
                ugItems.DisplayLayout.Bands[0].Columns["LineTaxItemRef"].Hidden = true;

            if (ugItems.DisplayLayout.Bands[0].Columns.Exists("LineTaxAmount"))
                ugItems.DisplayLayout.Bands[0].Columns["LineTaxAmount"].Hidden = true;

            if (ugItems.DisplayLayout.Bands[0].Columns.Exists("LineTaxItemRef"))
                ugItems.DisplayLayout.Bands[0].Columns["LineTaxItemRef"].Hidden = true;

            if (ugItems.DisplayLayout.Bands[0].Columns.Exists("LineShippingItemRef"))
                ugItems.DisplayLayout.Bands[0].Columns["LineShippingItemRef"].Hidden = true;

            if (ugItems.DisplayLayout.Bands[0].Columns.Exists("IsHeader"))
                ugItems.DisplayLayout.Bands[0].Columns["IsHeader"].Hidden = true;

            if (ugItems.DisplayLayout.Bands[0].Columns.Exists("LineShippingAmount"))
                ugItems.DisplayLayout.Bands[0].Columns["LineShippingAmount"].Hidden = true;


        }

        /// <summary>
        /// After the grid applies an edit with ApplyAndUpdate (Ctrl-Enter), the clipboard's text is
        /// copied into every cell held in _SelectedCells.
        /// </summary>
        private void ugItems_AfterPerformAction(object sender, AfterUltraGridPerformActionEventArgs e)
        {
            IDataObject dataObject = Clipboard.GetDataObject();

            // Ctrl-Enter = Update Cells
            if (e.UltraGridAction == UltraGridAction.ApplyAndUpdate)
            {

                // Update all selected cells using same value
                UltraGrid grid = (UltraGrid)sender;
                // Each cell receives the same string, so one value can be spread across many
                // cells; if the clipboard holds no text, no cell changes.
                foreach (UltraGridCell cell in _SelectedCells)
                {
                    if (dataObject.GetDataPresent(System.Windows.Forms.DataFormats.Text))
                        cell.Value = (string)dataObject.GetData(DataFormats.Text);
                }

            }
        }
        /// <summary>
        /// Same Ctrl-Enter behaviour for the expenses grid, using the same shared _SelectedCells
        /// list.
        /// </summary>
        private void ugExpenses_AfterPerformAction(object sender, AfterUltraGridPerformActionEventArgs e)
        {
            // Ctrl-Enter = Update Cells

            IDataObject dataObject = Clipboard.GetDataObject();

            if (e.UltraGridAction == UltraGridAction.ApplyAndUpdate)
            {

                // Update all selected cells using same value
                UltraGrid grid = (UltraGrid)sender;
                foreach (UltraGridCell cell in _SelectedCells)
                {
                    if (dataObject.GetDataPresent(System.Windows.Forms.DataFormats.Text))
                        cell.Value = (string)dataObject.GetData(DataFormats.Text);
                }

            }
        }

        /// <summary>
        /// Applies the vendor mapping as the other grids do, then hides the vendor bookkeeping
        /// columns.
        /// </summary>
        private void ugVendors_InitializeLayout(object sender, InitializeLayoutEventArgs e)
        {
            // Loop through columns
            for (int i = 0; i < _vendorsFileMapping.FileMappings.Rows.Count; i++)
            {
                if (!string.IsNullOrEmpty(_vendorsFileMapping.FileMappings.Rows[i]["ColumnHeading"].ToString()) &&
                    string.IsNullOrEmpty(_vendorsFileMapping.FileMappings.Rows[i]["MappingName"].ToString()))
                {
                    ugVendors.DisplayLayout.Bands[0].Columns[_vendorsFileMapping.FileMappings.Rows[i]["DataItemName"].ToString()].Header.Caption =
                        _vendorsFileMapping.FileMappings.Rows[i]["ColumnHeading"].ToString();

                    ugVendors.DisplayLayout.Bands[0].Columns[_vendorsFileMapping.FileMappings.Rows[i]["DataItemName"].ToString()].Hidden =
                        !bool.Parse(_vendorsFileMapping.FileMappings.Rows[i]["IsVisible"].ToString());

                    if (!string.IsNullOrEmpty(_vendorsFileMapping.FileMappings.Rows[i]["ColumnFormat"].ToString()))
                        ugVendors.DisplayLayout.Bands[0].Columns[_vendorsFileMapping.FileMappings.Rows[i]["DataItemName"].ToString()].Format =
                            _vendorsFileMapping.FileMappings.Rows[i]["ColumnFormat"].ToString();

                    // Drop Down List for values
                    if (!string.IsNullOrEmpty(_vendorsFileMapping.FileMappings.Rows[i]["IsList"].ToString()) &&
                        bool.Parse(_vendorsFileMapping.FileMappings.Rows[i]["IsList"].ToString()) &&
                        !string.IsNullOrEmpty(_vendorsFileMapping.FileMappings.Rows[i]["ListName"].ToString()))
                    {
                        SetDropDownList(_vendorsFileMapping.FileMappings.Rows[i]["DataItemName"].ToString(),
                            _vendorsFileMapping.FileMappings.Rows[i]["ListName"].ToString(), e);

                    }
                }
            }

            // ListID, EditSequence, StatusMessage and TxnID are hidden after the loop, so they
            // stay hidden even when the mapping marks them visible.
            if (ugVendors.DisplayLayout.Bands[0].Columns.Exists("ListID"))
                ugVendors.DisplayLayout.Bands[0].Columns["ListID"].Hidden = true;

            if (ugVendors.DisplayLayout.Bands[0].Columns.Exists("EditSequence"))
                ugVendors.DisplayLayout.Bands[0].Columns["EditSequence"].Hidden = true;

            if (ugVendors.DisplayLayout.Bands[0].Columns.Exists("StatusMessage"))
                ugVendors.DisplayLayout.Bands[0].Columns["StatusMessage"].Hidden = true;

            if (ugVendors.DisplayLayout.Bands[0].Columns.Exists("TxnID"))
                ugVendors.DisplayLayout.Bands[0].Columns["TxnID"].Hidden = true;
        }

        /// <summary>
        /// Customer version of the vendor layout: the same mapping loop, with the same four columns
        /// forced hidden afterwards.
        /// </summary>
        private void ugCustomers_InitializeLayout(object sender, InitializeLayoutEventArgs e)
        {
            // Loop through columns
            for (int i = 0; i < this._customersFileMapping.FileMappings.Rows.Count; i++)
            {
                if (!string.IsNullOrEmpty(this._customersFileMapping.FileMappings.Rows[i]["ColumnHeading"].ToString()) &&
                    string.IsNullOrEmpty(this._customersFileMapping.FileMappings.Rows[i]["MappingName"].ToString()))
                {
                    ugCustomers.DisplayLayout.Bands[0].Columns[_customersFileMapping.FileMappings.Rows[i]["DataItemName"].ToString()].Header.Caption =
                        _customersFileMapping.FileMappings.Rows[i]["ColumnHeading"].ToString();

                    ugCustomers.DisplayLayout.Bands[0].Columns[_customersFileMapping.FileMappings.Rows[i]["DataItemName"].ToString()].Hidden =
                        !bool.Parse(_customersFileMapping.FileMappings.Rows[i]["IsVisible"].ToString());

                    if (!string.IsNullOrEmpty(_customersFileMapping.FileMappings.Rows[i]["ColumnFormat"].ToString()))
                        ugCustomers.DisplayLayout.Bands[0].Columns[_customersFileMapping.FileMappings.Rows[i]["DataItemName"].ToString()].Format =
                            _customersFileMapping.FileMappings.Rows[i]["ColumnFormat"].ToString();

                    // Drop Down List for values
                    if (!string.IsNullOrEmpty(_customersFileMapping.FileMappings.Rows[i]["IsList"].ToString()) &&
                        bool.Parse(_customersFileMapping.FileMappings.Rows[i]["IsList"].ToString()) &&
                        !string.IsNullOrEmpty(_customersFileMapping.FileMappings.Rows[i]["ListName"].ToString()))
                    {
                        SetDropDownList(_customersFileMapping.FileMappings.Rows[i]["DataItemName"].ToString(),
                            _customersFileMapping.FileMappings.Rows[i]["ListName"].ToString(), e);

                    }
                }
            }

            if (ugCustomers.DisplayLayout.Bands[0].Columns.Exists("ListID"))
                ugCustomers.DisplayLayout.Bands[0].Columns["ListID"].Hidden = true;

            if (ugCustomers.DisplayLayout.Bands[0].Columns.Exists("EditSequence"))
                ugCustomers.DisplayLayout.Bands[0].Columns["EditSequence"].Hidden = true;

            if (ugCustomers.DisplayLayout.Bands[0].Columns.Exists("StatusMessage"))
                ugCustomers.DisplayLayout.Bands[0].Columns["StatusMessage"].Hidden = true;

            if (ugCustomers.DisplayLayout.Bands[0].Columns.Exists("TxnID"))
                ugCustomers.DisplayLayout.Bands[0].Columns["TxnID"].Hidden = true;
        }

        /// <summary>
        /// Checks each bound section in the order items, vendors, expenses, customers, and returns
        /// true when any checked column fails. A section is skipped when its view is null or empty,
        /// or its mapping is missing or has one row or fewer.
        /// </summary>
        public bool ValidateLines()
        {

            // Cleared at the start so each call reports only the current data.
            _HasInvalidData = false;

            // The column loop reads Rows[0], so this guard against an empty view is what keeps
            // that index valid.
            if (this._lineItems != null && this._lineItems.Count > 0 &&
                this._lineItemFileMapping != null && this._lineItemFileMapping.FileMappings.Rows.Count > 1)
            {

                // A separate view over the mapping table, so the row filter set below does not
                // change any other view of the same table.
                DataView viewMappings = new DataView(this._lineItemFileMapping.FileMappings);
                UltraGridCell cell;
                // Resets each row's appearance to plain white with no gradient before the columns
                // are checked, so every run starts from the same look.
                foreach (UltraGridRow row in ugItems.Rows)
                {
                    row.Appearance.BackColor2 = Color.White;
                    row.Appearance.BackGradientStyle = GradientStyle.None;
                }

                // Columns are found through the first row's cells, and the index i is passed to
                // ValidateDataInColumn as the column position. For example, a grid with 5 columns
                // makes 5 lookups.
                for (int i = 0; i < ugItems.Rows[0].Cells.Count; i++)
                {
                    cell = ugItems.Rows[0].Cells[i];
                    string dataItemName = cell.Column.Key;
                    string colCaption = cell.Column.Header.Caption;

                    // With no wildcard in the pattern, LIKE matches the whole name: a column keyed
                    // "Amount" picks the mapping row whose DataItemName is Amount. The name goes
                    // through CommonFunctions.FilterSafeString before it is placed inside the
                    // quotes.
                    viewMappings.RowFilter = $"DataItemName like '{CommonFunctions.FilterSafeString(dataItemName)}'";
                    if (viewMappings.Count > 0)
                    {
                        // Only list or required columns are checked. Both fields are cast straight
                        // to bool, so they must hold values and not DBNull; other columns, and
                        // columns with no mapping row, are skipped.
                        if ((bool)viewMappings[0]["IsList"] || (bool)viewMappings[0]["IsRequired"])
                        {
                            // A failing column sets the flag; a passing one leaves it unchanged,
                            // so one failure anywhere makes the whole call return true.
                            if (!ValidateDataInColumn(ugItems, i, (TranMappings.ExcelCSVMappingRow)viewMappings[0].Row))
                                _HasInvalidData = true;
                            else
                                continue;
                        }
                        else
                            continue;
                    }
                    else
                        continue;
                }
            }

            // The vendor section works like the items section, with the flag written through a
            // conditional instead of an if.
            if (this._vendors != null && this._vendors.Count > 0 &&
                this._vendorsFileMapping != null && this._vendorsFileMapping.FileMappings.Rows.Count > 1)
            {
                DataView viewMappings = new DataView(this._vendorsFileMapping.FileMappings);
                UltraGridCell cell;
                foreach (UltraGridRow row in ugVendors.Rows)
                {
                    row.Appearance.BackColor2 = Color.White;
                    row.Appearance.BackGradientStyle = GradientStyle.None;
                }
                for (int i = 0; i < ugVendors.Rows[0].Cells.Count; i++)
                {
                    cell = ugVendors.Rows[0].Cells[i];
                    string dataItemName = cell.Column.Key;
                    string colCaption = cell.Column.Header.Caption;

                    viewMappings.RowFilter = $"DataItemName like '{CommonFunctions.FilterSafeString(dataItemName)}'";
                    if (viewMappings.Count > 0)
                    {
                        if ((bool)viewMappings[0]["IsList"] || (bool)viewMappings[0]["IsRequired"])
                        {
                            // A passing column writes the flag's current value back and a failing
                            // one writes true, so the flag can only go from false to true during a
                            // run.
                            _HasInvalidData = ValidateDataInColumn(ugVendors, i, (TranMappings.ExcelCSVMappingRow)viewMappings[0].Row) 
                                ? _HasInvalidData : true;
                        }
                        else
                            continue;
                    }
                    else
                        continue;
                }
            }


            // The expense section checks the expense mapping against ugExpenses in the same way.
            if (this._expenseLines != null && this._expenseLines.Count > 0 &&
                this._expenseLinesFileMapping != null && this._expenseLinesFileMapping.FileMappings.Rows.Count > 1)
            {
                DataView viewMappings = new DataView(this._expenseLinesFileMapping.FileMappings);
                UltraGridCell cell;
                foreach (UltraGridRow row in ugExpenses.Rows)
                {
                    row.Appearance.BackColor2 = Color.White;
                    row.Appearance.BackGradientStyle = GradientStyle.None;
                }

                for (int i = 0; i < ugExpenses.Rows[0].Cells.Count; i++)
                {
                    cell = ugExpenses.Rows[0].Cells[i];
                    string dataItemName = cell.Column.Key;
                    string colCaption = cell.Column.Header.Caption;

                    viewMappings.RowFilter = $"DataItemName like '{CommonFunctions.FilterSafeString(dataItemName)}'";
                    if (viewMappings.Count > 0)
                    {
                        if ((bool)viewMappings[0]["IsList"] || (bool)viewMappings[0]["IsRequired"])
                        {
                            // Same only-upward update of the flag as the vendor section.
                            _HasInvalidData = ValidateDataInColumn(ugExpenses, i, (TranMappings.ExcelCSVMappingRow)viewMappings[0].Row) ?
                                _HasInvalidData : true;
                        }
                        else
                            continue;
                    }
                    else
                        continue;
                }

            }

            // The customer section comes last, with the same guards and the same checks.
            if (this._customers != null && this._customers.Count > 0 &&
                this._customersFileMapping != null && this._customersFileMapping.FileMappings.Rows.Count > 1)
            {
                DataView viewMappings = new DataView(this._customersFileMapping.FileMappings);
                UltraGridCell cell;
                foreach (UltraGridRow row in ugCustomers.Rows)
                {
                    row.Appearance.BackColor2 = Color.White;
                    row.Appearance.BackGradientStyle = GradientStyle.None;
                }

                for (int i = 0; i < this.ugCustomers.Rows[0].Cells.Count; i++)
                {
                    cell = this.ugCustomers.Rows[0].Cells[i];
                    string dataItemName = cell.Column.Key;
                    string colCaption = cell.Column.Header.Caption;

                    viewMappings.RowFilter = $"DataItemName like '{CommonFunctions.FilterSafeString(dataItemName)}'";
                    if (viewMappings.Count > 0)
                    {
                        if ((bool)viewMappings[0]["IsList"] || (bool)viewMappings[0]["IsRequired"])
                        {
                            _HasInvalidData = ValidateDataInColumn(this.ugCustomers, i, (TranMappings.ExcelCSVMappingRow)viewMappings[0].Row) ?
                                _HasInvalidData : true;
                        }
                        else
                            continue;
                    }
                    else
                        continue;
                }
            }

            // Recorded so that later InitializeData calls validate the new data automatically.
            this._isValidated = true;
            return _HasInvalidData;
        }

        /// <summary>
        /// Runs ValidateLines and reports the combined result over all tabs in one message box,
        /// without saying which tab failed.
        /// </summary>
        private void btnValidate_Click(object sender, EventArgs e)
        {
            if (ValidateLines())
                MessageBox.Show("There was invalid data in the details.  Please check tabs for issues.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
            else
                MessageBox.Show("QuickBooks List data is valid.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information);
        }
    }
}

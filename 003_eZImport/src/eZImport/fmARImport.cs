/*
 * Loads one data file as sales transactions (invoice, sales order or sales receipt), shows them in
 * a review grid, and sends the checked ones to the accounting system through QBData.QbProvider.
 * InitializeData must run first. It reads the header rows, the optional line-item rows and the
 * optional customer rows from the same file, each through its own FileDataMapping. It removes
 * duplicates, resolves names against the cached QBData lists, derives shipping, tax and discount
 * lines, and totals every transaction. The grid, the detail form fmLineItems and the import,
 * validate and export handlers then share _transactions, _lineItems, _CustomersToAdd and the
 * DataViews over them, matching rows by their TxnID column.
 */
using VelvoTix.CommonClasses.CommonFucntions;
using AcctingBaseClass;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using ColumnStyle = Infragistics.Win.UltraWinGrid.ColumnStyle;
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

namespace eZImport
{
    public partial class fmARImport : ReviewForm
    {
        #region Private  Members
        /// <summary>
        /// Created on the first use of the mappings menu and reused after that.
        /// </summary>
        private fmDataMappings _fmMappings;
        /// <summary>
        /// Customer rows read from the file through the customer mapping; after InitializeData,
        /// each distinct Name appears once, with Status set to "Existing Customer" or "New
        /// Customer".
        /// </summary>
        private DataTable _CustomersToAdd;
        /// <summary>
        /// Set by InitializeData; until then GetDataType returns the enum's default value.
        /// </summary>
        private AcctSoftCommon.AccountingDataTypes _acccountingDataType;
        /// <summary>
        /// Status text for rows whose RefNumber already exists, e.g. "Existing Invoice" for the
        /// Invoice type; btnSelect_Click compares against the unmatched text to decide which rows
        /// Select All checks.
        /// </summary>
        private string _matchedString;
        private string _unMatchedString;
        #endregion
        #region Public  Members
         
        /// <summary>
        /// Replaced by a new instance in InitializeData; the handlers reuse the same instance to
        /// show or validate the lines of one transaction at a time.
        /// </summary>
        fmLineItems _lineItemsForm = new fmLineItems();
      
        private string _fileSelected = "";
        /// <summary>
        /// Public counters; NumberOfTransactions is set after duplicates are removed, so it matches
        /// the grid row count.
        /// </summary>
        public int NumberOfAccounts = 0;
        public int NumberOfTransactions = 0;
        #endregion

        public fmARImport()
        {
            InitializeComponent();
              
        }

        public override AcctSoftCommon.AccountingDataTypes GetDataType()
        {
            // Returns the type passed to InitializeData, which picks the window size setting, the
            // status texts and the provider call used for import.
            return _acccountingDataType;
        }

        public override UltraGrid GetGrid()
        {
            return ugReport;
        }

        /// <summary>
        /// Maps each kept TxnID to its running total: it is seeded with 0 when the header row is
        /// kept, grows by every line and generated line amount, and feeds the grid's TotalAmount
        /// cell.
        /// </summary>
        Dictionary<string, decimal> _InvRefNos = new Dictionary<string, decimal>();
        DataTable _transactions = null;
        DataTable _lineItems = null;
        DataMappings _dataMappings = null;
        FileDataMapping _transactionFileMapping = null;
        FileDataMapping _lineItemFileMapping = null;
        FileDataMapping _customerFileMapping = null;
        /// <summary>
        /// Union of the three file mappings, built once for the mappings dialog and cached
        /// afterwards.
        /// </summary>
        TranMappings.ExcelCSVMappingDataTable _mergedMappingTable = null;
        List<UltraGridCell> _SelectedCells = new List<UltraGridCell>();

        /// <summary>
        /// Returns true only when at least one transaction was read; on an empty file it shows a
        /// message, leaves the grid unbound and returns false. MapData and AcceptChanges still run
        /// on both paths.
        /// </summary>
        public bool InitializeData(string filename, string fileMappingFileName, string dataMappingFileName, AcctSoftCommon.AccountingDataTypes accountingDataType)
        {
            bool isDataValid = false;
            bool ChkCustomersFile = false;
            bool ChkLinesFile = false;
            DataView dvItems = new DataView(QBData.Items);
            DataView dvClasses = null;
            DataView dvLinesTaxAndDiscounts = null;

            // Shared view of the cached customer list; its RowFilter is rewritten for every lookup
            // here and in btnImport_Click.
            _dvCustomers = new DataView(QBData.CustomersJobs);

            _acccountingDataType = accountingDataType;

            CloseApp = true;
            switch (GetDataType())
            {

                case AcctSoftCommon.AccountingDataTypes.Invoice:
                    this.Size = eZImport.Properties.Settings.Default.inv_Size;
                    break;
                case AcctSoftCommon.AccountingDataTypes.SalesOrder:
                    this.Size = eZImport.Properties.Settings.Default.so_Size;
                    break;
                case AcctSoftCommon.AccountingDataTypes.SalesReceipt:
                    this.Size = eZImport.Properties.Settings.Default.sr_Size;
                    break;
            }
            // For example, SalesOrder gives "Existing SalesOrder" and "New SalesOrder", because
            // these use the enum's ToString and not its description.
            _matchedString = $"Existing {GetDataType().ToString()}";
            _unMatchedString = $"New {GetDataType().ToString()}";
            this.Text = TelleRex.EnumHelper<AcctSoftCommon.AccountingDataTypes>.GetListDescription(_acccountingDataType.ToString());
            tspLabel.Text = $"{TelleRex.EnumHelper<AcctSoftCommon.AccountingDataTypes>.GetListDescription(_acccountingDataType.ToString())}s for Import";
            _transactionFileMapping = new FileDataMapping(fileMappingFileName);

            // determine if the tax and discount line should be reversed in calc
            DataRow[] reverseTaxRows = _transactionFileMapping.FileMappings.Select("DataItemName like 'SingleLineTaxAmount'");
            // The reverse setting turns the sign of a single-line tax: a mapping Value of
            // "Reverse" in any case gives -1, so a tax of 8.25 becomes a line of -8.25; any other
            // value or a missing mapping row keeps the sign.
            bool ReverseTax = false;
            if (reverseTaxRows.Length == 0)
                ReverseTax = false;
            else
                ReverseTax = reverseTaxRows[0]["Value"].ToString().ToLower() == "reverse";

            DataRow[] reverseDiscRows = _transactionFileMapping.FileMappings.Select("DataItemName like 'SingleLineDiscountAmount'");
            bool ReverseDiscount = false;
            if (reverseDiscRows.Length == 0)
                ReverseDiscount = false;
            else
                ReverseDiscount = reverseDiscRows[0]["Value"].ToString().ToLower() == "reverse";

            // The line and customer mapping files are named after the base mapping file plus "_"
            // and the file abbreviation of InvoiceLine or Customer.
            _lineItemFileMapping = new FileDataMapping($"{fileMappingFileName}_{TelleRex.EnumHelper<AcctSoftCommon.AccountingDataTypes>.GetFileAbbreviation(AcctSoftCommon.AccountingDataTypes.InvoiceLine.ToString())}");
            // A mapping with zero or one row counts as absent, so its rows are not read from the
            // file.
            ChkLinesFile = _lineItemFileMapping.FileMappings.Rows.Count > 1;
            _customerFileMapping = new FileDataMapping($"{fileMappingFileName}_{TelleRex.EnumHelper<AcctSoftCommon.AccountingDataTypes>.GetFileAbbreviation(AcctSoftCommon.AccountingDataTypes.Customer.ToString())}");
            ChkCustomersFile = _customerFileMapping.FileMappings.Rows.Count > 1;
            if (!string.IsNullOrEmpty(dataMappingFileName))
            {
                _dataMappings = new DataMappings(dataMappingFileName);
            }
            _fileSelected = filename;
            // The four bookkeeping columns are added before the read, so they exist whatever
            // columns the file supplies.
            _transactions = new DataTable();

            _transactions.Columns.Add("Status");
            _transactions.Columns.Add("StatusMessage");
            _transactions.Columns.Add("ListID");
            _transactions.Columns.Add("EditSequence");

            // Passed by ref, so the reader may fill this table or replace it.
            FileReaderBase.ReadDataFile(filename, ref _transactions, _transactionFileMapping.FileMappings);
            // have to add this column after reading 
            _transactions.Columns.Add("TotalAmount", typeof(decimal));
            _lineItems = new DataTable();
            _CustomersToAdd = new DataTable();

            if (ChkLinesFile)
                FileReaderBase.ReadDataFile(filename, ref _lineItems, _lineItemFileMapping.FileMappings);
            // Guarantees an Amount column even when no line file was read, because the generated
            // shipping, tax and discount rows below write to it.
            if (!_lineItems.Columns.Contains("Amount"))
                _lineItems.Columns.Add("Amount", typeof(decimal));
            if (ChkCustomersFile)
            {
                // Each bookkeeping column is added only if missing, so a file column of the same
                // name is kept.
                if (!_CustomersToAdd.Columns.Contains("Status"))
                    _CustomersToAdd.Columns.Add("Status");
                if (!_CustomersToAdd.Columns.Contains("StatusMessage"))
                    _CustomersToAdd.Columns.Add("StatusMessage");
                if (!_CustomersToAdd.Columns.Contains("ListID"))
                    _CustomersToAdd.Columns.Add("ListID");
                if (!_CustomersToAdd.Columns.Contains("EditSequence"))
                    _CustomersToAdd.Columns.Add("EditSequence");
                FileReaderBase.ReadDataFile(filename, ref _CustomersToAdd, _customerFileMapping.FileMappings);
                Program.Logger.Debug($"Read Customer from file.  CustomersToAdd: {_CustomersToAdd.Rows.Count}");
            }
            _fileSelected = filename;
            if (_transactions.Rows.Count == 0)
            {

                MessageBox.Show($"The file selected does not contain any transactions.  Please verify your File Mapping and data.  If you need assistance contact support at { Configuration.ProductConfig.ApplicationConfig.ContactEmail }");
            }
            else
            {
                // Removes duplicates in place. Row advances only when a row is kept, because
                // RemoveAt shifts the later rows up. For example, TxnIDs A, B, A and blank (K = 4)
                // leave A and B: the second A and the blank one are removed at index 2 without
                // moving the index.
                int K = _transactions.Rows.Count;
                // remove duplicates
                int Row = 0;
                for (int J = 0; J < K; J++)
                {
                    if (_InvRefNos.ContainsKey(_transactions.Rows[Row]["TxnID"].ToString()) || string.IsNullOrEmpty(_transactions.Rows[Row]["TxnID"].ToString()))
                        _transactions.Rows.RemoveAt(Row);
                    else
                    {
                        // Runs only for the first occurrence of a TxnID. Each later occurrence and
                        // each blank TxnID was removed above, so no generated lines are made for
                        // them.
                        _InvRefNos.Add(_transactions.Rows[Row]["TxnID"].ToString(), 0);
                        //Add Shipping line.
                        if (_transactions.Columns.Contains("SingleLineShippingItemRef"))
                        {
                            // The transaction-level shipping amount is copied as text, without the
                            // reverse rule applied to tax and discount.
                            DataRow NewRow = _lineItems.NewRow();
                            NewRow["ItemRef.FullName"] = _transactions.Rows[Row]["SingleLineShippingItemRef"];
                            NewRow["Amount"] = _transactions.Rows[Row]["SingleLineShippingAmount"];
                            NewRow["TxnID"] = _transactions.Rows[Row]["TxnID"];
                            _lineItems.Rows.Add(NewRow);
                        }
                        if (_transactions.Columns.Contains("SingleLineTaxItemRef"))
                        {
                            DataRow NewRow = _lineItems.NewRow();
                            NewRow["ItemRef.FullName"] = _transactions.Rows[Row]["SingleLineTaxItemRef"];
                            // apply the user's selection to make the tax amount 
                            // positive or negative
                            int reverse = ReverseTax ? -1 : 1;                              
                            // decimal.Parse throws when the tax text is empty or not a number, so
                            // a mapped SingleLineTaxItemRef needs an amount on every row.
                            NewRow["Amount"] =  reverse * decimal.Parse(_transactions.Rows[Row]["SingleLineTaxAmount"].ToString());
                            NewRow["TxnID"] = _transactions.Rows[Row]["TxnID"];
                            _lineItems.Rows.Add(NewRow);
                        }
                        if (_transactions.Columns.Contains("SingleLineDiscountItemRef"))
                        {
                            DataRow NewRow = _lineItems.NewRow();
                            NewRow["ItemRef.FullName"] = _transactions.Rows[Row]["SingleLineDiscountItemRef"];
                            // apply the user's selection to make the discount amount 
                            // positive or negative
                            int reverse = ReverseDiscount ? -1 : 1;
                            NewRow["Amount"] = reverse * decimal.Parse(_transactions.Rows[Row]["SingleLineDiscountAmount"].ToString());
                            NewRow["TxnID"] = _transactions.Rows[Row]["TxnID"];
                            _lineItems.Rows.Add(NewRow);
                        }
                        //Find Customer. If a correct CustomerRef.FullName is not found, check if its an Accountnumber
                        if (_transactions.Columns.Contains("CustomerRef.FullName"))
                        {
                            // The pattern matches a customer whose full name ends in ":" plus the
                            // file value, i.e. a sub-entry such as "Parent:Child" for "Child".
                            // Exactly one match replaces the value with the full name. Otherwise
                            // the value is tried as an account number, and zero or several matches
                            // leave it unchanged.
                            _dvCustomers.RowFilter = "FullName like '%:" + CommonFunctions.FilterSafeString(_transactions.Rows[Row]["CustomerRef.FullName"].ToString()) + "'";
                            if (_dvCustomers.Count == 1)
                            {
                                _transactions.Rows[Row]["CustomerRef.FullName"] = _dvCustomers[0]["FullName"];
                            }
                            else
                            {
                                _dvCustomers.RowFilter = "AccountNumber like '" + CommonFunctions.FilterSafeString( _transactions.Rows[Row]["CustomerRef.FullName"].ToString())  +"'";
                                if (_dvCustomers.Count == 1)
                                {
                                    _transactions.Rows[Row]["CustomerRef.FullName"] = _dvCustomers[0]["FullName"];
                                }
                            }
                        }

                        Row++;
                    }
                }

                // Check nonexisting customers. 
                var _CustomersFound = new Dictionary<string, string>(); //Like Collection
                // Same remove-in-place pattern as the transaction loop, keyed on Name; the first
                // row for a name wins.
                K = _CustomersToAdd.Rows.Count;
                Row = 0;
                for (int J = 0; J < K; J++)
                {
                    if (_CustomersFound.ContainsKey(_CustomersToAdd.Rows[Row]["Name"].ToString()))
                        _CustomersToAdd.Rows.RemoveAt(Row);
                    else
                    {
                        // The filter has no wildcards, so unless the name itself contains one,
                        // only an exact full name counts as an existing customer.
                        _dvCustomers.RowFilter = $"FullName like '{ CommonFunctions.FilterSafeString( _CustomersToAdd.Rows[Row]["Name"].ToString()) }'";
                        _CustomersToAdd.Rows[Row]["Status"] = _dvCustomers.Count > 0 ? "Existing Customer" : "New Customer";
                        _CustomersFound.Add(_CustomersToAdd.Rows[Row]["Name"].ToString(), _CustomersToAdd.Rows[Row]["Name"].ToString());
                        Row++;
                    }
                }
                // Marks the edits so far as unchanged; AcceptChanges commits the removed rows as
                // well.
                _transactions.AcceptChanges();
                _lineItems.AcceptChanges();

                NumberOfTransactions = _transactions.Rows.Count;
                lblFileName.Text = System.IO.Path.GetFileName(filename);
                lblTransactionNumber.Text = _transactions.Rows.Count.ToString();
                DataView dvTransactions = new DataView(_transactions);
                // Grand total over all kept transactions; _InvRefNos keeps the same sums split by
                // TxnID.
                decimal totalAmount = 0;
                // Calc Total
                bool TotalAmountExists = _lineItems.Columns.Contains("Amount");
                bool TotalAmountCalculatorExists = ((_lineItems.Columns.Contains("Quantity")) && (_lineItems.Columns.Contains("ORRatePriceLevel.Rate")));
                bool CustomerFullNameExists = _lineItems.Columns.Contains("CustomerRef.FullName");
                // A separate view keeps the line-level customer lookups from disturbing the filter
                // on _dvCustomers.
                if (CustomerFullNameExists)
                    dvLinesTaxAndDiscounts = new DataView(QBData.CustomersJobs);
                bool ClassExists = _lineItems.Columns.Contains("ClassRef.FullName");
                if (ClassExists)
                    dvClasses = new DataView(QBData.Classes);
                // Line-level reverse flags come from the line mapping and work like the
                // single-line ones above.
                DataRow[] LineTaxReverse = _lineItemFileMapping.FileMappings.Select("DataItemName like 'LineTaxAmount'");
                bool LinesReverseTaxAmount = false;
                if (LineTaxReverse.Length == 0)
                    LinesReverseTaxAmount = false;
                else
                    LinesReverseTaxAmount = LineTaxReverse[0]["Value"].ToString().ToLower() == "reverse";

                DataRow[] LineDiscountReverse = _lineItemFileMapping.FileMappings.Select("DataItemName like 'LineDiscountAmount'");
                bool LineReverseDiscount = false;
                if (LineDiscountReverse.Length == 0)
                    LineReverseDiscount = false;
                else
                    LineReverseDiscount = LineDiscountReverse[0]["Value"].ToString().ToLower() == "reverse";

                // K is taken after the single-line rows were appended, so they are totalled too.
                // It counts only the rows that exist now: each generated row is inserted right
                // after its source, and Row steps past it, so every original row is visited once.
                // For example, with L1 (tax 5) and L2, J = 0 handles L1, inserts the tax row at 1
                // and ends at Row 2, and J = 1 handles L2.
                K = _lineItems.Rows.Count;
                Row = 0;
                for (int J = 0; J < K; J++)
                {
                    DataRow Line = _lineItems.Rows[Row];
                    // A line with no TxnID adds nothing to the totals and gets no customer or item
                    // lookup, but its class is still resolved and its generated lines are still
                    // added.
                    if (!string.IsNullOrEmpty(Line["TxnID"].ToString()))
                    {
                        if (TotalAmountExists && !string.IsNullOrEmpty(Line["Amount"].ToString()))
                        {
                            totalAmount = totalAmount + decimal.Parse(Line["Amount"].ToString());
                            // The indexer throws for a TxnID that no kept header row has, so every
                            // line must belong to a transaction in the file.
                            _InvRefNos[Line["TxnID"].ToString()] = _InvRefNos[Line["TxnID"].ToString()] + decimal.Parse(Line["Amount"].ToString());
                        }
                        else
                            if (TotalAmountCalculatorExists)
                        {
                            // When Amount is empty, the line value is Quantity times Rate, e.g. 3
                            // × 2.50 adds 7.50; both must parse as decimals.
                            totalAmount = totalAmount + (decimal.Parse(Line["Quantity"].ToString()) * decimal.Parse(Line["ORRatePriceLevel.Rate"].ToString()));
                            _InvRefNos[Line["TxnID"].ToString()] = _InvRefNos[Line["TxnID"].ToString()] + (decimal.Parse(Line["Quantity"].ToString()) * decimal.Parse(Line["ORRatePriceLevel.Rate"].ToString()));
                        }
                        //Find Customer. If a correct CustomerRef.FullName is not found, check if its an Accountnumber
                        if (CustomerFullNameExists)
                        {
                            dvLinesTaxAndDiscounts.RowFilter = "FullName like '%:" + CommonFunctions.FilterSafeString( Line["CustomerRef.FullName"].ToString() ) +"'";
                            if (dvLinesTaxAndDiscounts.Count == 1)
                            {
                                Line["CustomerRef.FullName"] = dvLinesTaxAndDiscounts[0]["FullName"];
                            }
                            else
                            {
                                dvLinesTaxAndDiscounts.RowFilter = "AccountNumber like '" + CommonFunctions.FilterSafeString( Line["CustomerRef.FullName"].ToString())  +"'";
                                if (dvLinesTaxAndDiscounts.Count == 1)
                                {
                                    Line["CustomerRef.FullName"] = dvLinesTaxAndDiscounts[0]["FullName"];
                                }
                            }
                        }
                        // Items and classes use the same ":"-suffix lookup as customers, with no
                        // account-number fallback.
                        dvItems.RowFilter = "FullName like '%:" + CommonFunctions.FilterSafeString( Line["ItemRef.FullName"].ToString() ) + "'";
                        if (dvItems.Count == 1)
                        {
                            Line["ItemRef.FullName"] = dvItems[0]["FullName"];
                        }
                    }
                    if (ClassExists)
                    {
                        dvClasses.RowFilter = "FullName like '%:" + CommonFunctions.FilterSafeString( Line["ClassRef.FullName"].ToString() ) +"'";
                        if (dvClasses.Count == 1)
                        {
                            Line["ClassRef.FullName"] = dvClasses[0]["FullName"];
                        }
                    }

                    // Add the lines for TAXES DISCOUNTS AND SHIPPING. 

                    //Add SHIPPING Line
                    if (_lineItems.Columns.Contains("LineShippingItemRef") && !string.IsNullOrEmpty(Line["LineShippingItemRef"].ToString()))
                    {
                         // Generated rows copy the source line's TxnID and class, so they follow
                         // it into the detail view and the import.
                         DataRow NewRow = _lineItems.NewRow();
                        NewRow["ItemRef.FullName"] = Line["LineShippingItemRef"];
                        NewRow["TxnID"] = Line["TxnID"];
                        if (ClassExists)
                            NewRow["ClassRef.FullName"] = Line["ClassRef.FullName"];

                        int sign = LinesReverseTaxAmount ? -1 : 1;
                        // A blank shipping amount stays 0, and a zero amount adds no row; only a
                        // nonzero amount is inserted and totalled.
                        decimal amount = 0;
                        // credit memos could have negative amounts
                        if (!string.IsNullOrWhiteSpace(Line["LineShippingAmount"].ToString() ))
                             amount = sign * decimal.Parse(Line["LineShippingAmount"].ToString());
                            if (amount != decimal.Zero)
                        {
                            NewRow["Amount"] = amount;
                            totalAmount = totalAmount + amount;
                            _lineItems.Rows.InsertAt(NewRow, Row + 1);
                            _InvRefNos[Line["TxnID"].ToString()] = _InvRefNos[Line["TxnID"].ToString()] + amount;
                            Row++;
                        }
                    }
                    //Add TAX Line
                    if (_lineItems.Columns.Contains("LineTaxItemRef") && !string.IsNullOrEmpty(Line["LineTaxItemRef"].ToString()))
                    {
                        DataRow NewRow = _lineItems.NewRow();
                        NewRow["ItemRef.FullName"] = Line["LineTaxItemRef"];
                        int sign = LinesReverseTaxAmount ? -1 : 1;
                        // Unlike shipping, a blank tax amount is parsed directly and throws.
                        decimal amount = sign * decimal.Parse(Line["LineTaxAmount"].ToString());
                        if (amount != decimal.Zero)
                        {
                            NewRow["Amount"] = amount;
                            NewRow["TxnID"] = Line["TxnID"];
                            if (ClassExists)
                                NewRow["ClassRef.FullName"] = Line["ClassRef.FullName"];
                            totalAmount = totalAmount + amount;
                            _lineItems.Rows.InsertAt(NewRow, Row + 1);
                            _InvRefNos[Line["TxnID"].ToString()] = _InvRefNos[Line["TxnID"].ToString()] + amount;
                            Row++;
                        }
                    }
                    //Add DISCOUNTS Line
                    if (_lineItems.Columns.Contains("LineDiscountItemRef") && !string.IsNullOrEmpty(Line["LineDiscountItemRef"].ToString()))
                    {
                        DataRow NewRow = _lineItems.NewRow();
                        NewRow["ItemRef.FullName"] = Line["LineDiscountItemRef"];
                        int sign = LineReverseDiscount ? -1 : 1;
                        decimal amount = sign * decimal.Parse(Line["LineDiscountAmount"].ToString());
                        if (amount != decimal.Zero)
                        {
                            NewRow["Amount"] = amount;
                            NewRow["TxnID"] = Line["TxnID"];
                            if (ClassExists)
                                NewRow["ClassRef.FullName"] = Line["ClassRef.FullName"];
                            totalAmount = totalAmount + amount;
                            _lineItems.Rows.InsertAt(NewRow, Row + 1);
                            _InvRefNos[Line["TxnID"].ToString()] = _InvRefNos[Line["TxnID"].ToString()] + amount;
                            Row++;
                        }
                    }
                    // end add Tax and discounts
                    Row++;
                    // Commits after every line so that the inserted rows are unchanged too.
                    _lineItems.AcceptChanges();
                }
                // Formatted as currency with two decimals in the current culture.
                lblTotalAmount.Text = string.Format("{0:C2}", totalAmount);
                // Binding the table raises the grid's InitializeLayout, which reads _transactions
                // and _transactionFileMapping, so both are set before this line.
                ugReport.DataSource = _transactions;
                 ugReport.DisplayLayout.Override.RowSelectorHeaderStyle = RowSelectorHeaderStyle.Default;
                // An unbound checkbox column that marks the rows to import; it is added only when
                // the layout does not already have it.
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
                ugReport.DisplayLayout.Bands[0].Columns["TxnID"].Hidden = true;
                ugReport.DisplayLayout.Bands[0].Columns["EditSequence"].Hidden = true;
                ugReport.DisplayLayout.Bands[0].Columns["TotalAmount"].Format = "C2";
                ugReport.DisplayLayout.Bands[0].Columns["TotalAmount"].CellActivation = Activation.NoEdit;

                // A RefNumber that HasTransaction finds makes the row "existing" and unchecks it;
                // every other row is checked as new. Without a RefNumber column, all rows are new.
                foreach (UltraGridRow r in ugReport.Rows)
                {
                    if (_transactions.Columns.Contains("RefNumber") && HasTransaction(r.Cells["RefNumber"].Value.ToString()))
                    {
                        r.Cells["Status"].Value = _matchedString;
                        r.Cells["StatusMessage"].Value = "Reference Number already exists in QuickBooks.";
                        r.ToolTipText = "Reference Number already exists in QuickBooks.";
                        r.Cells["Import"].Value = false;
                    }
                    else
                    {
                        r.Cells["Status"].Value = _unMatchedString;
                        r.Cells["Import"].Value = true;
                        r.ToolTipText = "";
                    }
                    // show the total amount of the transaction - the line amounts 
                    // plus the line tax and line discount
                    r.Cells["TotalAmount"].Value = _InvRefNos[r.Cells["TxnID"].Value.ToString()]; 

                    // the above calc is the same as the totalAmount value but per transaction 
                    r.Update();
                }

                if (_dataMappings != null)
                {
                    _dataMappings.SetDataForMappings(_transactions);
                    _dataMappings.SetDataForMappings(_lineItems);
                }
                _lineItemsForm = new fmLineItems();
                // Views over the line and customer tables that the detail form, validation and
                // import filter to one transaction.
                _dvLineItems = new DataView(_lineItems);
                _dvCustomersToAdd = new DataView(_CustomersToAdd);
                // Starts both views on a fixed literal TxnID until a row is chosen; btnLines_Click
                // and ugReport_AfterSelectChange replace it with the selected row's TxnID.
                if (_lineItems.Columns.Contains("TxnID"))
                    _dvLineItems.RowFilter = $"TxnID like '{"111aaabbb"}'";
                if (_CustomersToAdd.Columns.Contains("TxnID"))
                    _dvCustomersToAdd.RowFilter = $"TxnID like '{"111aaabbb"}'";
                isDataValid = true;
            }
            // Runs on both paths, so the data mappings are applied to all three tables even when
            // the file was empty.
            MapData();
            _transactions.AcceptChanges();
            _lineItems.AcceptChanges();
            _CustomersToAdd.AcceptChanges();
            return isDataValid;
        }

        private void btnHome_Click(object sender, EventArgs e)
        {
            // Closes the detail form and clears CloseApp before the owner is shown, then closes
            // this form; Owner must be set by the code that opened this form.
            _lineItemsForm.Close();
            CloseApp = false;
            this.Owner.Show();
            this.Close();
        }

        /// <summary>
        /// Returns false without a query when the gCheckHasItem setting is off, when the reference
        /// number is blank, or when the type is not one of the three sales types.
        /// </summary>
        private bool HasTransaction(string refno)
        {
            bool hasTransaction = false;
            if (eZImport.Properties.Settings.Default.gCheckHasItem && !string.IsNullOrWhiteSpace(refno))
            {
                switch (_acccountingDataType)
                {

                    case AcctSoftCommon.AccountingDataTypes.Invoice:
                        hasTransaction = QBData.QbProvider.HasInvoice(refno);
                        break;
                    case AcctSoftCommon.AccountingDataTypes.SalesOrder:
                        hasTransaction = QBData.QbProvider.HasSalesOrder(refno);
                        break;
                    case AcctSoftCommon.AccountingDataTypes.SalesReceipt:
                        hasTransaction = QBData.QbProvider.HasSalesReceipt(refno);
                        break;
                }
            }
            return hasTransaction;
        }

        /// <summary>
        /// Sends one header row with its filtered lines through the provider method for the current
        /// type; any other type sends nothing. Callers judge the result only by the Status value
        /// left on the row, which they compare with "Imported".
        /// </summary>
        private void ImportTransaction(ref DataRow Invoice, ref DataView dvLineItems)
        {
            
            switch (_acccountingDataType)
            {

                case AcctSoftCommon.AccountingDataTypes.Invoice:
                    QBData.QbProvider.InvoiceAdd(ref Invoice, ref dvLineItems);
                    break;
                case AcctSoftCommon.AccountingDataTypes.SalesOrder:
                    QBData.QbProvider.SalesOrderAdd(ref Invoice, ref dvLineItems);
                    break;
                case AcctSoftCommon.AccountingDataTypes.SalesReceipt:
                    QBData.QbProvider.SalesReceiptAdd(ref Invoice, ref dvLineItems);
                    break;
            }
        }
       
        /// <summary>
        /// Adds a grand-total summary for an Amount column once, then styles each column from the
        /// transaction mapping. Columns with a MappingName are hidden; columns with a heading get
        /// its caption, visibility, format, length and optional drop-down list. The single-line
        /// shipping, tax and discount source columns are hidden last, because their values were
        /// already turned into line items.
        /// </summary>
        private void ugReport_InitializeLayout(object sender, InitializeLayoutEventArgs e)
        {
            if (e.Layout.Bands[0].Summaries.Count == 0)
            {
                if ( _transactions.Columns.Contains("Amount"))
                {
                    UltraGridColumn column = e.Layout.Bands[0].Columns["Amount"];
                    SummarySettings s = e.Layout.Bands[0].Summaries.Add("GrandTotal", SummaryType.Sum, column);
                    s.DisplayFormat = "Total = {0:c}";
                    s.Appearance.TextHAlign = HAlign.Right;
                }
            }

            for (int I = 0; I < _transactionFileMapping.FileMappings.Rows.Count; I++)
            {
                if (!string.IsNullOrEmpty(_transactionFileMapping.FileMappings.Rows[I]["MappingName"].ToString()))
                {
                    ugReport.DisplayLayout.Bands[0].Columns[_transactionFileMapping.FileMappings.Rows[I]["DataItemName"].ToString()].Hidden = true;
                }
                else
                    if (!string.IsNullOrEmpty(_transactionFileMapping.FileMappings.Rows[I]["ColumnHeading"].ToString()))
                {
                    ugReport.DisplayLayout.Bands[0].Columns[_transactionFileMapping.FileMappings.Rows[I]["DataItemName"].ToString()].Header.Caption = _transactionFileMapping.FileMappings.Rows[I]["ColumnHeading"].ToString();
                    // IsVisible must hold "True" or "False", because bool.Parse throws on any
                    // other text, including an empty one.
                    ugReport.DisplayLayout.Bands[0].Columns[_transactionFileMapping.FileMappings.Rows[I]["DataItemName"].ToString()].Hidden = !bool.Parse(_transactionFileMapping.FileMappings.Rows[I]["IsVisible"].ToString());
                    if (!string.IsNullOrEmpty(_transactionFileMapping.FileMappings.Rows[I]["ColumnFormat"].ToString()))
                        ugReport.DisplayLayout.Bands[0].Columns[_transactionFileMapping.FileMappings.Rows[I]["DataItemName"].ToString()].Format = _transactionFileMapping.FileMappings.Rows[I]["ColumnFormat"].ToString();
                    if (!string.IsNullOrEmpty(_transactionFileMapping.FileMappings.Rows[I]["MaxLength"].ToString()))
                        ugReport.DisplayLayout.Bands[0].Columns[_transactionFileMapping.FileMappings.Rows[I]["DataItemName"].ToString()].MaxLength = int.Parse(_transactionFileMapping.FileMappings.Rows[I]["MaxLength"].ToString());
                    if ((!string.IsNullOrEmpty(_transactionFileMapping.FileMappings.Rows[I]["IsList"].ToString())) && bool.Parse(_transactionFileMapping.FileMappings.Rows[I]["IsList"].ToString()) && !string.IsNullOrEmpty(_transactionFileMapping.FileMappings.Rows[I]["ListName"].ToString()))
                    {
                        SetDropDownList(_transactionFileMapping.FileMappings.Rows[I]["DataItemName"].ToString(), _transactionFileMapping.FileMappings.Rows[I]["ListName"].ToString(), e);
                    }
                }
            }
            if (_transactions.Columns.Contains("SingleLineShippingAmount")) ugReport.DisplayLayout.Bands[0].Columns["SingleLineShippingAmount"].Hidden = true;
            if (_transactions.Columns.Contains("SingleLineShippingItemRef")) ugReport.DisplayLayout.Bands[0].Columns["SingleLineShippingItemRef"].Hidden = true;
            if (_transactions.Columns.Contains("SingleLineTaxAmount")) ugReport.DisplayLayout.Bands[0].Columns["SingleLineTaxAmount"].Hidden = true;
            if (_transactions.Columns.Contains("SingleLineTaxItemRef")) ugReport.DisplayLayout.Bands[0].Columns["SingleLineTaxItemRef"].Hidden = true;
            if (_transactions.Columns.Contains("SingleLineDiscountItemRef")) ugReport.DisplayLayout.Bands[0].Columns["SingleLineDiscountItemRef"].Hidden = true;
            if (_transactions.Columns.Contains("SingleLineDiscountAmount")) ugReport.DisplayLayout.Bands[0].Columns["SingleLineDiscountAmount"].Hidden = true;
        }

        /// <summary>
        /// Imports each checked grid row in order and updates the status dialog after every row,
        /// checked or not. Pending grid edits are committed first, so values typed in the grid are
        /// read.
        /// </summary>
        private void btnImport_Click(object sender, EventArgs e)
        {
            List<string> tranWithImportErrors = new List<string>();
            int ImportErrors = 0;
            int ImportAttempts = 0;
            int ImportImported = 0;
            ugReport.ActiveRow?.Update();
            // The dialog stays responsive through DoEvents calls; a Cancel result on it stops the
            // loop after the current row.
            dlgImportStatus importStatus = new dlgImportStatus(0, 0, 0);
            importStatus.Show();
            importStatus.TopMost = true;
            Application.DoEvents();
            DataView dvInvToImport = new DataView(_transactions);
            string LastCustomer = string.Empty;
            DataView dvAllLines = new DataView(_lineItems);
            ugReport.PerformAction(UltraGridAction.CommitRowChanges);
            ugReport.UpdateData();
            foreach (UltraGridRow r in ugReport.Rows)
            {
                if (bool.Parse(r.Cells["Import"].Value.ToString()))
                {
                    // In demo mode, once DemoImports is above 4, a limit dialog appears before
                    // each import. OK turns demo mode off for the rest of the run, and any other
                    // answer stops the loop.
                    if (Program.IsDemo && (Program.DemoImports > 4))
                    {
                        importStatus.Hide();
                        dlgDemoImportLimit frmLimitDemo = new dlgDemoImportLimit();
                        frmLimitDemo.TopMost = true;
                        importStatus.Show();
                        frmLimitDemo.something = "1231";
                        if (frmLimitDemo.ShowDialog() == DialogResult.OK)
                        {
                            Program.IsDemo = false;
                        }
                        else
                            break;
                    }

                    ImportAttempts++;
                    DataRow TransactionRow = ((DataRowView)r.ListObject).Row;
                    // The filter is cleared first, so Count sees all lines; when there are none,
                    // the view is left unfiltered and empty.
                    dvAllLines.RowFilter = "";
                    if (dvAllLines.Count > 0)
                        dvAllLines.RowFilter = "TxnID like '" +  CommonFunctions.FilterSafeString( r.Cells["TxnID"].Value.ToString()  ) +"'";
                    //Lets check if we need to add a Customer first
                    _dvCustomers.RowFilter = $"FullName like '{CommonFunctions.FilterSafeString(TransactionRow["CustomerRef.FullName"].ToString()  ) }'";
                    // A customer is added first only when a customer mapping exists and no cached
                    // customer has exactly this full name. If no customer row has this TxnID, the
                    // transaction is not sent and the row is counted as an error.
                    if (_customerFileMapping.FileMappings.Rows.Count > 1 && _dvCustomers.Count == 0)
                    {
                        _dvCustomersToAdd.RowFilter = "TxnID like '" + CommonFunctions.FilterSafeString(  r.Cells["TxnID"].Value.ToString())  +"'";
                        if (_dvCustomersToAdd.Count > 0)
                        {

                            DataRow Customer = _dvCustomersToAdd[0].Row;
                            QBData.QbProvider.CustomerAdd(ref Customer);
                            if (Customer["Status"].ToString() == "Imported")
                            {
                                //Add it to the customers in QB since it is a new Customer
                                DataRow CustInQB = QBData.CustomersJobs.NewRow();
                                CustInQB["ListID"] = Customer["ListID"];
                                CustInQB["FullName"] = TransactionRow["CustomerRef.FullName"];
                                QBData.CustomersJobs.Rows.Add(CustInQB);
                                ImportTransaction(ref TransactionRow, ref dvAllLines);
                            }
                            else
                            {
                                TransactionRow["Status"] = "Error";
                                TransactionRow["StatusMessage"] = Customer["StatusMessage"];
                            }
                        }
                    }
                    else
                    {

                        ImportTransaction(ref TransactionRow, ref dvAllLines);
                    }


                    // A success unchecks the row and locks it, so importing again skips it. A
                    // failure tints the row and copies the status, and ClickCell then shows the
                    // message.
                    if (TransactionRow["Status"].ToString() == "Imported")
                    {
                        ImportImported++;
                        r.Cells["Import"].Value = false;
                        if (Program.IsDemo)
                            Program.DemoImports++;
                        r.Activation = Activation.NoEdit;
                        r.Appearance.BackColor2 = Color.White;
                        r.Appearance.BackGradientStyle = GradientStyle.None;

                    }
                    else
                    {
                        r.Appearance.BackColor2 = Color.Salmon;
                        r.Appearance.BackGradientStyle = GradientStyle.Vertical;
                        r.Cells["Status"].Value = TransactionRow["Status"];
                        r.ToolTipText = "Click on Status for Details.";
                        ImportErrors++;
                    }
                }
                // Commits the whole table after each row, so the provider's Status and ListID
                // edits count as unchanged.
                _transactions.AcceptChanges();
                importStatus.AttemptLbl.Text = ImportAttempts.ToString();
                importStatus.ErrLbl.Text = ImportErrors.ToString();
                importStatus.ImportLbl.Text = ImportImported.ToString();
                importStatus.Refresh();
                Application.DoEvents();
                Application.DoEvents();
                r.Update();
                if (importStatus.DialogResult == DialogResult.Cancel)
                {

                    break;
                }
                Application.DoEvents();
            }
        }

        private void btnExit_Click(object sender, EventArgs e)
        {
            // Sets CloseApp to true and hides both forms before the application shutdown call.
            this.Hide();
            CloseApp = true;
            _lineItemsForm.Hide();
            Program.CloseApplication();
        }


        /// <summary>
        /// Runs after every grid action. A paste is checked so a single value can be spread over
        /// the selection, and the table's changes are committed afterwards.
        /// </summary>
        private void ugReport_AfterPerformAction(object sender, AfterUltraGridPerformActionEventArgs e)
        {
            IDataObject ido = Clipboard.GetDataObject();
            if (e.UltraGridAction == UltraGridAction.Paste)
            {
                UltraGrid grid = (UltraGrid)sender;
                // A single clipboard value is written into every selected cell. A block of cells
                // (tabs or line breaks) is left as the grid pasted it, cell by cell.
                foreach (UltraGridCell c in ugReport.Selected.Cells)
                {


                    // Trailing line breaks are trimmed only for the test, so one copied cell still
                    // counts as a single value even though the clipboard text ends in a newline.
                    if (ido.GetDataPresent(DataFormats.Text) && ((string)ido.GetData(DataFormats.Text)).TrimEnd('\r', '\n').IndexOfAny(new[] { '\t', '\n' }) < 0)
                        c.Value = (string)ido.GetData(DataFormats.Text);
                }
            }
            _transactions.AcceptChanges();
        }

        private void ugReport_ClickCell(object sender, ClickCellEventArgs e)
        {
            // Only the Status column opens the message, and only when the hidden StatusMessage
            // cell has text.
            if (e.Cell.Column.Key.ToString() == "Status" && ! string.IsNullOrEmpty(e.Cell.Row.Cells["StatusMessage"].Value.ToString() ))
            {
               MessageBox.Show(e.Cell.Row.Cells["StatusMessage"].Value.ToString(), "Error in Import", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void btnSelect_Click(object sender, EventArgs e)
        {
            bool answerYes = false;
            if (btnSelect.Text.Equals("Select All"))
                answerYes = MessageBox.Show("Do you want to select all transactions?", "Question", MessageBoxButtons.YesNo) == DialogResult.Yes;
            // Under Select All with No, rows in other statuses, such as existing ones, keep their
            // current check. The caption flips after the pass, so the next click does the
            // opposite.
            foreach (UltraGridRow r in ugReport.Rows)
            {
                // For Select All, a Yes checks every row, and a No checks only rows that are
                // new ("New Invoice" etc.) or "Error". For Deselect All, every row ends unchecked.
                if ((r.Cells["Status"].Value.ToString().Equals(_unMatchedString) || r.Cells["Status"].Value.ToString().Equals("Error")) | answerYes)
                {
                    r.Cells["Import"].Value = btnSelect.Text.Equals("Select All");
                }
                else
                    if (btnSelect.Text.Equals("Deselect All"))
                    r.Cells["Import"].Value = false;
                r.Update();
            }
            btnSelect.Text = ((btnSelect.Text.Equals("Select All")) ? "Deselect All" : "Select All");
        }

        /// <summary>
        /// The merged table is built on first use only, and later changes to the three file
        /// mappings are not merged in. _dataMappings goes by ref, so the dialog can replace it.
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
                _mergedMappingTable.Merge(_customerFileMapping.FileMappings);
            }
            _fmMappings.Show(_mergedMappingTable, this, ref _dataMappings);
        }

        /// <summary>
        /// Applies the current data mappings to the transaction, line and customer tables; it does
        /// nothing until a data mapping file or the mappings dialog supplies _dataMappings.
        /// </summary>
        public override void MapData()
        {
            if (_dataMappings != null)
            {
                _dataMappings.SetDataForMappings(_transactions);
                _dataMappings.SetDataForMappings(_lineItems);
                _dataMappings.SetDataForMappings(_CustomersToAdd);
            }
        }

        private void tsmPreferences_Click(object sender, EventArgs e)
        {

        }

        DataView _dvLineItems = null;
        DataView _dvCustomersToAdd = null;
        DataView _dvCustomers = null;

        /// <summary>
        /// Only the first selected row is used. The detail form is told whether that row's Status
        /// reads "Imported".
        /// </summary>
        private void btnLines_Click(object sender, EventArgs e)
        {
            if (ugReport.Selected.Rows.Count > 0)
            {
                if (_dvLineItems.Table.Columns.Contains("TxnID"))
                    _dvLineItems.RowFilter = $"TxnID like '{CommonFunctions.FilterSafeString( ugReport.Selected.Rows[0].Cells["TxnID"].Value.ToString() )}'";
                if (_dvCustomersToAdd.Table.Columns.Contains("TxnID"))
                    _dvCustomersToAdd.RowFilter = $"TxnID like '{ CommonFunctions.FilterSafeString( ugReport.Selected.Rows[0].Cells["TxnID"].Value.ToString() )}'";

                bool isImported = ugReport.Selected.Rows[0].Cells["Status"].Text == "Imported";
                _lineItemsForm.InitializeData( _dvLineItems, _lineItemFileMapping, null, null, null, null, _dvCustomersToAdd, _customerFileMapping, AcctSoftCommon.AccountingDataTypes.InvoiceLine, isImported );
                _lineItemsForm.Show();
            }
            else
            {
                MessageBox.Show("Select row to display lines.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
        }
              /// <summary>
              /// Saves the window size under the setting for the current type; for any other type
              /// no size is stored, but the settings are still saved.
              /// </summary>
              private void fmReviewBill_FormClosed(object sender, FormClosedEventArgs e)
        {
            _lineItemsForm.Close();
            switch (GetDataType())
            {

                case AcctSoftCommon.AccountingDataTypes.Invoice:
                    eZImport.Properties.Settings.Default.inv_Size = this.Size;
                    break;
                case AcctSoftCommon.AccountingDataTypes.SalesOrder:
                    eZImport.Properties.Settings.Default.so_Size = this.Size;
                    break;
                case AcctSoftCommon.AccountingDataTypes.SalesReceipt:
                    eZImport.Properties.Settings.Default.sr_Size = this.Size;
                    break;
            }
            eZImport.Properties.Settings.Default.Save();
        }

        /// <summary>
        /// Keeps an open detail form in step with the selection; when the form is hidden, nothing
        /// is refiltered.
        /// </summary>
        private void ugReport_AfterSelectChange(object sender, AfterSelectChangeEventArgs e)
        {
            if (_lineItemsForm.Visible && ugReport.Selected.Rows.Count > 0)
            {
                if (_dvLineItems.Table.Columns.Contains("TxnID"))
                    _dvLineItems.RowFilter = $"TxnID like '{CommonFunctions.FilterSafeString( ugReport.Selected.Rows[0].Cells["TxnID"].Value.ToString() )}'";
                if (_dvCustomersToAdd.Table.Columns.Contains("TxnID"))
                    _dvCustomersToAdd.RowFilter = $"TxnID like '{ CommonFunctions.FilterSafeString( ugReport.Selected.Rows[0].Cells["TxnID"].Value.ToString() )}'";

                bool isImported = ugReport.Selected.Rows[0].Cells["Status"].Text == "Imported";
                _lineItemsForm.InitializeData(_dvLineItems, _lineItemFileMapping, null, null, null, null, _dvCustomersToAdd, _customerFileMapping, AcctSoftCommon.AccountingDataTypes.InvoiceLine, isImported);
            }
        }

        private void tsmHelp_Click(object sender, EventArgs e)
        {
            ShowHelp();
        }

        /// <summary>
        /// Validation has two passes. The first checks each column of the first row that the
        /// mapping marks as a list or as required, so the grid must have at least one row. The
        /// second loads each row's lines and customers into the detail form and marks rows whose
        /// lines fail. A single failure in either pass suppresses the success message.
        /// </summary>
        private void btnValidateItems_Click(object sender, EventArgs e)
        {
            //Validation Process. 
            DataView MappingView = new DataView(_transactionFileMapping.FileMappings);
            foreach (UltraGridRow r in ugReport.Rows)
            {
                r.Appearance.BackColor2 = Color.White;
                r.Appearance.BackGradientStyle = GradientStyle.None;
                r.Cells["Status"].Appearance.BackColor2 = Color.White;
                r.Cells["Status"].Appearance.BackGradientStyle = GradientStyle.None;
            }
            // Valid only goes from true to false; a column that passes never resets an earlier
            // failure.
            bool Valid = true; ;
            for (int I = 0; I < ugReport.Rows[0].Cells.Count; I++)
            {
                UltraGridCell c = ugReport.Rows[0].Cells[I];
                string key = c.Column.Key;
                string caption = c.Column.Header.Caption;
                MappingView.RowFilter = $"DataItemName like '{ CommonFunctions.FilterSafeString(key)}'";
                if (MappingView.Count > 0)
                {
                    if ((bool)MappingView[0]["IsList"] || (bool)MappingView[0]["IsRequired"])
                    {
                        Valid = ValidateDataInColumn(ugReport, I, (TranMappings.ExcelCSVMappingRow)MappingView[0].Row) ? Valid : false;
                    }
                }
            }
            bool hasLineErrors = true;
            foreach (UltraGridRow r in ugReport.Rows)
            {
                // Same clear-then-filter step as the import loop; after the loop, the views stay
                // filtered on the last row's TxnID.
                _dvLineItems.RowFilter = "";
                if (_dvLineItems.Count > 0)
                    _dvLineItems.RowFilter = $"TxnID like '{ CommonFunctions.FilterSafeString(r.Cells["TxnID"].Value.ToString()) }'";
                _dvCustomersToAdd.RowFilter = "";
                if (_dvCustomersToAdd.Count > 0)
                    _dvCustomersToAdd.RowFilter = $"TxnID like '{ CommonFunctions.FilterSafeString(r.Cells["TxnID"].Value.ToString())}'";

                _lineItemsForm.InitializeData(_dvLineItems, _lineItemFileMapping, null, null, null, null, _dvCustomersToAdd, _customerFileMapping, AcctSoftCommon.AccountingDataTypes.InvoiceLine, true);

                // A true result means the lines failed; the row is tinted and given a message that
                // ClickCell shows.
                hasLineErrors = _lineItemsForm.ValidateLines();
                if (hasLineErrors)
                {
                    r.Cells["Status"].Appearance.BackColor2 = Color.Salmon;
                    r.Cells["Status"].Appearance.BackGradientStyle = GradientStyle.Vertical;
                    r.Cells["StatusMessage"].Value = "Invalid Lines or Customer Information";
                    r.ToolTipText = "Click on Status for Details.";

                }
                Valid = hasLineErrors ? false : Valid;
                r.Update();
            }
            if (Valid)
                MessageBox.Show("QuickBooks List data is valid.");
        }

        /// <summary>
        /// Builds a two-table DataSet for the preview dialog: visible grid columns plus TxnID,
        /// named by caption, and one table of line items. The two tables are related through their
        /// group columns.
        /// </summary>
        private void CreateExport()
        {
            DataTable dtExport = new DataTable();
            DataTable dtExportLines = new DataTable();
            // Add columns from the current grid.
            Dictionary<string, string> mapColumns = new Dictionary<string, string>();
            foreach (Infragistics.Win.UltraWinGrid.UltraGridColumn col in ugReport.DisplayLayout.Bands[0].Columns)
            {
                // TxnID is kept even though it is hidden. When two columns share a caption, only
                // the first is exported.
                if (!col.Hidden || (col.Key.Equals("TxnID")))
                {
                    if (!dtExport.Columns.Contains(col.Header.Caption))
                    {
                        dtExport.Columns.Add(col.Header.Caption);
                        mapColumns.Add(col.Key, col.Header.Caption);
                    }
                }
            }
            dtExport.Columns.Add("StatusMessage");
            foreach (UltraGridRow r in ugReport.Rows)
            {
                DataRow row = dtExport.NewRow();
                foreach (var c in mapColumns)
                {
                    row[c.Value] = r.Cells[c.Key].Text;
                }
                row["StatusMessage"] = r.Cells["StatusMessage"].Text;
                dtExport.Rows.Add(row);

            }
            DataSet ds = new DataSet();
            ds.Tables.Add(dtExport);
            DataTable dtLines = CreateLineItemTable();
            ds.Tables.Add(dtLines);
            ds.AcceptChanges();
            // The header table keeps captions as they are, while CreateLineItemTable removes
            // spaces, so a heading "Group By" becomes "Group By" in one table and "GroupBy" in the
            // other.
            DataRelation drRef = new DataRelation("InvoiceNbr", dtExport.Columns["Group By"], dtLines.Columns["GroupBy"]);
            ds.Relations.Add(drRef);
            ds.AcceptChanges();
            Infragistics.Win.UltraWinGrid.UltraGrid ugdDestination = new UltraGrid();
            ugdDestination.DataSource = ds;
            ugReport.PerformLayout();
            fmSavePreview frmPreview = new fmSavePreview();
            frmPreview.SetData(ds);
            frmPreview.ShowDialog();
        }


        /// <summary>
        /// Columns come from line mapping rows that have a heading and no MappingName, minus the
        /// shipping, tax and discount source fields. Names are the heading with spaces removed, and
        /// the first row wins for a repeated name. Every line row is copied, including generated
        /// ones, and each mapped DataItemName must exist as a column in _lineItems.
        /// </summary>
        private DataTable CreateLineItemTable()
        {
            DataTable dtLines = new DataTable();
            Dictionary<string, string> mapColumns = new Dictionary<string, string>();
            foreach (DataRow r in _lineItemFileMapping.FileMappings.Rows)
            {
                if (!string.IsNullOrEmpty(r["ColumnHeading"].ToString()) && string.IsNullOrEmpty(r["MappingName"].ToString()))
                {
                    if (r["DataItemName"].ToString() != "SingleShippingLine" && r["DataItemName"].ToString() != "SingleTaxLine" && r["DataItemName"].ToString() != "LineDiscountItemRef" && r["DataItemName"].ToString() != "LineDiscountAmount" && r["DataItemName"].ToString() != "LineTaxItemRef" && r["DataItemName"].ToString() != "LineTaxAmount" && r["DataItemName"].ToString() != "LineTaxItemRef" && r["DataItemName"].ToString() != "LineShippingItemRef")
                    {
                        if (!dtLines.Columns.Contains(r["ColumnHeading"].ToString().Replace(" ", string.Empty)))
                        {
                            dtLines.Columns.Add(r["ColumnHeading"].ToString().Replace(" ", string.Empty));
                            mapColumns.Add(r["DataItemName"].ToString(), r["ColumnHeading"].ToString().Replace(" ", string.Empty));
                        }
                    }
                }

            }
            foreach (DataRow r in _lineItems.Rows)
            {
                DataRow row = dtLines.NewRow();
                foreach (var c in mapColumns.Keys)
                    row[mapColumns[c]] = r[c];
                dtLines.Rows.Add(row);
            }
            return dtLines;
        }

        /// <summary>
        /// Opens the export preview built from the grid's current state.
        /// </summary>
        private void btnExport_Click(object sender, EventArgs e)
        {
            CreateExport();
        }
    }
}

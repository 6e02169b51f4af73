/*
 * A form for editing value mappings, where each grid row pairs a file value for an output item
 * with an output value. ShowDialog (modal) and Show (modeless) prepare the form the same way. If
 * no DataMappings is passed, they ask for a name and create one. They build a value list of the
 * string-typed items in the CSV mapping table, create a dropdown per item from the cached lists in
 * QBData, and filter the grid to those items. Grid events then swap the OutputValue column's
 * editor to match the active row's item. Save persists the mappings and calls the review form's
 * MapData.
 */
namespace eZImport {
    using System;
    using System.Collections.Generic;
    using System.Data;
    using System.Windows.Forms;
    using Infragistics.Win.UltraWinGrid;
    using static TelleRex.TranMappings;
    using VelvoTix.CommonClasses.CommonFucntions;

    /// <summary>
    /// The same instance can be prepared again for later calls: each call rebuilds the value list
    /// and the dropdown dictionary, and the buttons only hide the form.
    /// </summary>
    public class fmDataMappings : Form {
        /// <summary>
        /// Keyed by DataItemName. It holds an entry only for items whose list produced at least one
        /// row, so any other item edits its value as plain text.
        /// </summary>
        private Dictionary<string, UltraCombo> qbDropdown;
        /// <summary>
        /// May be null; btnSave_Click checks it before calling MapData.
        /// </summary>
        private IReviewForm _reviewForm;
        /// <summary>
        /// Set by Show or ShowDialog before the form appears, and read by btnSave_Click when
        /// saving.
        /// </summary>
        private DataMappings _dataMappings;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanel1;
        private System.Windows.Forms.Button btnSave;
        private System.Windows.Forms.Button btnCancel;
        private System.Windows.Forms.TabControl tabControl1;
        private System.Windows.Forms.TabPage tabPage1;
        private Infragistics.Win.UltraWinGrid.UltraGrid ugMappings;
        private System.Windows.Forms.BindingSource mappingsBindingSource;
        private System.ComponentModel.IContainer components = null;

        public fmDataMappings() {
            this.InitializeComponent();
        }

        /// <summary>
        /// The mapping set is passed by ref so that a set created here reaches the caller. If the
        /// name prompt is cancelled or left empty, the method returns without showing the form, and
        /// dataMappings stays null.
        /// </summary>
        public void ShowDialog(ExcelCSVMappingDataTable csvMappingFile, IReviewForm reviewForm, ref DataMappings dataMappings) {
            // Keyed by list name, so items that share a ListName produce only one entry: the first
            // in ColumnHeading order.
            Dictionary<string, ExcelCSVMappingRow> usedList = new Dictionary<string, ExcelCSVMappingRow>();
            string qbMapFolder = QBData.IsQbo ? "qboDataMappings" : "DataMappings";
            if (dataMappings == null) {
                string dataMap = Microsoft.VisualBasic.Interaction.InputBox("Data Mapping Name", "Enter Data Mapping Name", "", 0, 0);

                if (string.IsNullOrEmpty(dataMap)) {
                    return;
                }

                // Path is DataLocation\<folder>\<name>.evretix_d_<abbreviation>. The folder
                // differs between QBO and desktop, and the abbreviation comes from the review
                // form's data type. Example: name "Vendors" with the desktop folder gives
                // DataLocation\DataMappings\Vendors.evretix_d_ followed by the abbreviation.
                string mapFile = Properties.Settings.Default.DataLocation + "\\" + qbMapFolder +
                                 "\\" + dataMap + ".evretix_d_" +
                                 TelleRex.EnumHelper<AcctingBaseClass.AcctSoftCommon.AccountingDataTypes>.GetFileAbbreviation(
                                     reviewForm.GetDataType().ToString());
                // Assigning to the ref parameter hands the new mapping set back to the caller.
                dataMappings = new DataMappings(mapFile);
            }

            this._dataMappings = dataMappings;

            // The view covers the whole table; the RowFilter set below decides which rows are
            // shown.
            DataView dv = new DataView(this._dataMappings.DataMappingsTable);
            string qbOutputItems = string.Empty;

            this._reviewForm = reviewForm;
            // Removes the value list left by an earlier call on this instance, so the new "VL1"
            // list starts empty.
            if (this.ugMappings.DisplayLayout.ValueLists.Count == 1) { this.ugMappings.DisplayLayout.ValueLists.Remove(0); }

            Infragistics.Win.ValueList qbItemsVl = this.ugMappings.DisplayLayout.ValueLists.Add("VL1");
            this.qbDropdown = new Dictionary<string, UltraCombo>();

            // Sorting by heading orders the value list items and decides which item wins when two
            // share a list name.
            DataView csvItems = new DataView(csvMappingFile);
            csvItems.Sort = "ColumnHeading asc";

            foreach (DataRowView csvRow in csvItems) {
                ExcelCSVMappingRow eRow = (ExcelCSVMappingRow) csvRow.Row;

                // Only string items get a value mapping; the comparison ignores case here, and
                // txnid is always left out.
                if (eRow.DataType.ToLower() == "string" && eRow.DataItemName.ToLower() != "txnid") {
                    // Chooses the source list: ListName if it is set, otherwise the item's own
                    // name. Example: an item "VendorRef" with no ListName uses the vendor list,
                    // while an item with ListName "AccountBank" gets bank accounts only.
                    string listName = string.IsNullOrEmpty(eRow.ListName) ? eRow.DataItemName : eRow.ListName;

                    if (!usedList.ContainsKey(listName)) {
                        usedList.Add(listName, eRow);
                        // The cell stores DataItemName but displays ColumnHeading, so users pick
                        // by file heading.
                        qbItemsVl.ValueListItems.Add(eRow.DataItemName, eRow.ColumnHeading);
                        qbOutputItems = qbOutputItems + "'" + CommonFunctions.FilterSafeString(eRow.DataItemName) + "',";

                        // The combo is built from listName but stored under DataItemName, which is
                        // the value the OutputColumn cells hold.
                        UltraCombo temp = this.CreateCombo(listName);
                        if (temp != null) {
                            this.qbDropdown.Add(eRow.DataItemName, temp);
                        }
                    }
                }
            }

            // The list ends with NULL, which matches no row, so it is never empty. Example: items
            // VendorRef and ClassRef give "OutputColumn in ('VendorRef','ClassRef',NULL)". Mapping
            // rows for other items stay in DataMappingsTable but are not shown.
            dv.RowFilter = "OutputColumn in (" + qbOutputItems + "NULL)";
            // Replaces the designer's binding source, so grid edits go straight into
            // DataMappingsTable through the view.
            this.ugMappings.DataSource = dv;
            // The value list makes OutputColumn a dropdown of the items collected above.
            this.ugMappings.DisplayLayout.Bands[0].Columns["OutputColumn"].ValueList = qbItemsVl;
            this.ugMappings.DisplayLayout.Bands[0].Columns["OutputColumn"].Header.Caption = "QuickBooks Item";
            this.ugMappings.DisplayLayout.Bands[0].Columns["OutputColumn"].Width = 250;

            this.ugMappings.DisplayLayout.Bands[0].Columns["InputValue"].Header.Caption = "File Value";
            this.ugMappings.DisplayLayout.Bands[0].Columns["InputValue"].Width = 250;

            this.ugMappings.DisplayLayout.Bands[0].Columns["OutputValue"].Header.Caption = "QuickBooks Value";
            this.ugMappings.DisplayLayout.Bands[0].Columns["OutputValue"].Width = 250;

            base.ShowDialog();
        }

        /// <summary>
        /// Does the same preparation as ShowDialog, but returns straight after showing the form, so
        /// the caller gets dataMappings back before any save. Two differences: the DataType test is
        /// case-sensitive, and the form is centred on the screen that contains the cursor.
        /// </summary>
        public void Show(ExcelCSVMappingDataTable csvMappingFile, IReviewForm reviewForm, ref DataMappings dataMappings) {
            // Deduplicates by list name, as in ShowDialog.
            Dictionary<string, ExcelCSVMappingRow> usedList = new Dictionary<string, ExcelCSVMappingRow>();

            if (dataMappings == null) {
                string dataMap = Microsoft.VisualBasic.Interaction.InputBox("Data Mapping Name", "Enter Data Mapping Name", "", 0, 0);

                if (string.IsNullOrEmpty(dataMap)) {
                    return;
                }

                // The folder is chosen only when a new mapping set is created; the file name is
                // built the same way as in ShowDialog.
                string qbMapFolder = QBData.IsQbo ? "qboDataMappings" : "DataMappings";
                string mapFile = Properties.Settings.Default.DataLocation + "\\" + qbMapFolder +
                                 "\\" + dataMap + ".evretix_d_" +
                                 TelleRex.EnumHelper<AcctingBaseClass.AcctSoftCommon.AccountingDataTypes>.GetFileAbbreviation(
                                     reviewForm.GetDataType().ToString());
                // A new set created from the name flows back to the caller through the ref
                // parameter.
                dataMappings = new DataMappings(mapFile);
            }

            this._dataMappings = dataMappings;

            DataView dv = new DataView(this._dataMappings.DataMappingsTable);
            string qbOutputItems = string.Empty;

            this._reviewForm = reviewForm;
            // Clears the value list left by an earlier call, as ShowDialog does.
            if (this.ugMappings.DisplayLayout.ValueLists.Count == 1) { this.ugMappings.DisplayLayout.ValueLists.Remove(0); }

            Infragistics.Win.ValueList qbItemsVl = this.ugMappings.DisplayLayout.ValueLists.Add("VL1");
            this.qbDropdown = new Dictionary<string, UltraCombo>();

            DataView csvItems = new DataView(csvMappingFile);
            // The default sort direction is ascending, so the order matches ShowDialog.
            csvItems.Sort = "ColumnHeading";

            foreach (DataRowView csvRow in csvItems) {
                ExcelCSVMappingRow eRow = (ExcelCSVMappingRow) csvRow.Row;

                // Exact match: a DataType of "string" in lower case is skipped here, although
                // ShowDialog accepts it.
                if (eRow.DataType == "String" && eRow.DataItemName.ToLower() != "txnid") {
                    string listName = string.IsNullOrEmpty(eRow.ListName) ? eRow.DataItemName : eRow.ListName;

                    if (!usedList.ContainsKey(listName)) {
                        usedList.Add(listName, eRow);
                        qbItemsVl.ValueListItems.Add(eRow.DataItemName, eRow.ColumnHeading);
                        qbOutputItems = qbOutputItems + "'" + CommonFunctions.FilterSafeString(eRow.DataItemName) + "',";

                        // A null result means the list is unknown or empty; that item then gets no
                        // dropdown entry.
                        UltraCombo temp = this.CreateCombo(listName);
                        if (temp != null) {
                            this.qbDropdown.Add(eRow.DataItemName, temp);
                        }
                    }
                }
            }

            // Ends with NULL, so the IN list is valid even when no item qualified.
            dv.RowFilter = "OutputColumn in (" + qbOutputItems + "NULL)";
            this.ugMappings.DataSource = dv;
            this.ugMappings.DisplayLayout.Bands[0].Columns["OutputColumn"].ValueList = qbItemsVl;
            this.ugMappings.DisplayLayout.Bands[0].Columns["OutputColumn"].Header.Caption = "QuickBooks Item";
            this.ugMappings.DisplayLayout.Bands[0].Columns["OutputColumn"].Width = 250;

            this.ugMappings.DisplayLayout.Bands[0].Columns["InputValue"].Header.Caption = "File Value";
            this.ugMappings.DisplayLayout.Bands[0].Columns["InputValue"].Width = 250;

            this.ugMappings.DisplayLayout.Bands[0].Columns["OutputValue"].Header.Caption = "QuickBooks Value";
            this.ugMappings.DisplayLayout.Bands[0].Columns["OutputValue"].Width = 250;

            // Manual placement stops the CenterParent setting from InitializeComponent from
            // overriding the position computed below.
            var currentScreen = Screen.FromPoint(Cursor.Position);
            this.StartPosition = FormStartPosition.Manual;
            // Centres horizontally on that screen. Example: bounds Left 1920 and Width 1920 with a
            // form 600 wide give 1920 + 960 − 300 = 2580.
            this.Left = currentScreen.Bounds.Left + (currentScreen.Bounds.Width / 2) -
                           (this.Width / 2);
            // The same centring applies vertically, using the screen's Top and Height.
            this.Top = currentScreen.Bounds.Top + (currentScreen.Bounds.Height / 2) -
                          (this.Height / 2);

            base.Show();
        }

        /// <summary>
        /// Returns null when CreateComboTable gives null or an empty table. Otherwise it returns a
        /// combo that displays FullName and auto-completes. The column layout depends on the list
        /// name, and only the branches shown here change it.
        /// </summary>
        private UltraCombo CreateCombo(string qbDataItem) {
            UltraCombo dd = null;
            DataTable ddSource = this.CreateComboTable(qbDataItem);

            // Every table from CreateComboTable has a FullName column, which DisplayMember relies
            // on.
            if (ddSource != null && ddSource.Rows.Count > 0) {
                dd = new UltraCombo();
                dd.DataSource = ddSource;
                dd.DisplayMember = "FullName";
                dd.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend;

                // Only the exact name "AccountRef" gets the multi-column layout. The "Account"
                // list uses the same three-column table but falls to the default branch below.
                if (qbDataItem.Equals("AccountRef")) {
                    // All columns are hidden first; the chosen ones are then shown by position: 0
                    // account number, 1 name, 2 type, in CreateComboTable's order.
                    for (int i = 0; i < dd.DisplayLayout.Bands[0].Columns.Count; i++) {
                        dd.DisplayLayout.Bands[0].Columns[i].Hidden = true;
                    }

                    dd.DisplayLayout.Bands[0].ColHeadersVisible = false;
                    dd.DisplayLayout.Bands[0].Columns[0].Width = 75;
                    // The number column is hidden when no row has a number. Example: 10 rows, all
                    // null → Select returns 10 → 10 == 10 → hidden.
                    dd.DisplayLayout.Bands[0].Columns[0].Hidden = ddSource.Select("AccountNumber is null").Length == ddSource.Rows.Count;
                    dd.DisplayLayout.Bands[0].Columns[1].Width = 200;
                    dd.DisplayLayout.Bands[0].Columns[1].Hidden = false;
                    dd.DisplayLayout.Bands[0].Columns[2].Width = 100;
                    // The type column follows the same rule, using the AccountType column.
                    dd.DisplayLayout.Bands[0].Columns[2].Hidden = ddSource.Select("AccountType is null").Length == ddSource.Rows.Count;
                    dd.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None;
                    dd.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None;
                } else if (qbDataItem.Equals("Payee")) {
                    dd.DisplayLayout.Bands[0].ColHeadersVisible = false;

                    for (int i = 0; i < dd.DisplayLayout.Bands[0].Columns.Count; i++) {
                        dd.DisplayLayout.Bands[0].Columns[i].Hidden = true;
                    }

                    dd.DisplayLayout.Bands[0].Columns["FullName"].Hidden = false;
                    dd.DisplayLayout.Bands[0].Columns["FullName"].Width = 250;
                    dd.DisplayLayout.Bands[0].Columns["DataType"].Hidden = false;
                    dd.DisplayLayout.Bands[0].Columns["DataType"].Width = 100;
                    dd.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None;
                    dd.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None;
                } else if (qbDataItem.Equals("JournalEntity")) {
                    for (int i = 0; i < dd.DisplayLayout.Bands[0].Columns.Count; i++) {
                        dd.DisplayLayout.Bands[0].Columns[i].Hidden = true;
                    }

                    dd.DisplayLayout.Bands[0].Columns["FullName"].Hidden = false;
                    dd.DisplayLayout.Bands[0].Columns["FullName"].Width = 250;
                    dd.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None;
                    dd.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None;
                } else {
                    dd.DisplayLayout.Bands[0].ColHeadersVisible = false;

                    for (int i = 0; i < dd.DisplayLayout.Bands[0].Columns.Count; i++) {
                        dd.DisplayLayout.Bands[0].Columns[i].Hidden = true;
                    }

                    dd.DisplayLayout.Bands[0].Columns["FullName"].Hidden = false;
                    dd.DisplayLayout.Bands[0].Columns["FullName"].Width = 250;
                    dd.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None;
                    dd.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None;
                }
            }

            return (dd);
        }

        /// <summary>
        /// Builds a new table from the cached QBData list that matches the exact, case-sensitive
        /// list name, and returns null for any name not listed. The caller only binds the table to
        /// a combo, so the cached lists themselves are left unchanged.
        /// </summary>
        protected DataTable CreateComboTable(string listName) {
            DataTable dt = null;

            switch (listName) {
                case "VendorRef":
                    dt = new DataTable();
                    dt.Columns.Add("FullName", typeof (string));

                    foreach (DataRow row in QBData.Vendors.Rows) {
                        dt.Rows.Add(new object[] {row["FullName"]});
                    }

                    break;
                case "PayrollItem":
                    dt = new DataTable();
                    dt.Columns.Add("FullName", typeof (string));

                    foreach (DataRow row in QBData.PayrollItems.Rows) {
                        dt.Rows.Add(new object[] {row["FullName"]});
                    }

                    break;
                case "ItemRef":
                    dt = new DataTable();
                    dt.Columns.Add("FullName", typeof (string));
                    dt.Columns.Add("DataType", typeof (string));

                    foreach (DataRow row in QBData.Items.Rows) {
                        dt.Rows.Add(new object[] {row["FullName"], row["DataType"]});
                    }

                    break;
                case "ItemService":
                case "ItemInventory":
                case "ItemNonInventory":
                    dt = new DataTable();
                    dt.Columns.Add("FullName", typeof (string));

                    // One pass over the items; the inner switch applies the filter for the
                    // requested list.
                    foreach (DataRow row in QBData.Items.Rows) {
                        switch (listName) {
                            // Non-inventory keeps only items whose AcctType is "Income"; the
                            // service and inventory cases add every item row.
                            case "ItemNonInventory":
                                if (row["AcctType"].ToString().Equals("Income")) {
                                    dt.Rows.Add(new object[] {row["FullName"]});
                                }

                                break;
                            case "ItemService":
                                dt.Rows.Add(new object[] {row["FullName"]});
                                break;
                            case "ItemInventory":
                                dt.Rows.Add(new object[] {row["FullName"]});
                                break;
                        }
                    }

                    break;
                case "Customer":
                case "CustomerRef":
                    dt = new DataTable();
                    dt.Columns.Add("FullName", typeof (string));

                    foreach (DataRow row in QBData.CustomersJobs.Rows) {
                        dt.Rows.Add(new object[] {row["FullName"]});
                    }

                    break;
                case "ClassRef":
                    dt = new DataTable();
                    dt.Columns.Add("FullName", typeof (string));

                    foreach (DataRow row in QBData.Classes.Rows) {
                        dt.Rows.Add(new object[] {row["FullName"]});
                    }

                    break;
                // These three list names share the same payee table of names and kinds.
                case "TimeSheetEntity":
                case "EntityRef.FullName":
                case "Payee":
                    dt = new DataTable();
                    dt.Columns.Add("FullName", typeof (string));
                    dt.Columns.Add("DataType", typeof (string));

                    foreach (DataRow row in QBData.TimeSheetPayees.Rows) {
                        dt.Rows.Add(new object[] {row["FullName"], row["DataType"]});
                    }

                    break;
                case "JournalEntity":
                    dt = new DataTable();
                    dt.Columns.Add("FullName", typeof (string));
                    dt.Columns.Add("DataType", typeof (string));

                    foreach (DataRow row in QBData.JournalEntryPayees.Rows) {
                        dt.Rows.Add(new object[] { row["FullName"], row["DataType"] });
                    }

                    break;
                // The source column AcctType is copied into a column named AccountType, the name
                // CreateCombo checks for nulls.
                case "Account":
                case "AccountRef":
                    dt = new DataTable();
                    dt.Columns.Add("AccountNumber", typeof (string));
                    dt.Columns.Add("FullName", typeof (string));
                    dt.Columns.Add("AccountType", typeof (string));

                    foreach (DataRow row in QBData.Accounts.Rows) {
                        dt.Rows.Add(new object[] {row["AccountNumber"], row["FullName"], row["AcctType"]});
                    }

                    break;
                case "AccountExpense":
                case "AccountIncome":
                case "AccountCOGS":
                case "AccountAsset":
                case "AccountBank":
                case "AccountsReceivable":
                case "AccountCreditCard":
                case "AccountAP":
                    // These lists keep only accounts whose AcctType matches the case. Example:
                    // AccountBank keeps rows with AcctType "Bank", and AccountAP keeps
                    // "AccountsPayable".
                    dt = new DataTable();
                    dt.Columns.Add("Account Number", typeof (string));
                    dt.Columns.Add("FullName", typeof (string));

                    // Each row is checked once against the filter selected by listName.
                    foreach (DataRow row in QBData.Accounts.Rows) {
                        switch (listName) {
                            case "AccountIncome":
                                if (row["AcctType"].ToString().Equals("Income")) {
                                dt.Rows.Add(new object[] {row["AccountNumber"], row["FullName"]});
                            }

                                break;
                            case "AccountExpense":
                                if (row["AcctType"].ToString().Equals("Expense")) {
                                    dt.Rows.Add(new object[] { row["AccountNumber"], row["FullName"] });
                                }

                                break;
                            case "AccountCOGS":
                                if (row["AcctType"].ToString().Equals("CostOfGoodsSold")) {
                                    dt.Rows.Add(new object[] { row["AccountNumber"], row["FullName"] });
                                }

                                break;
                            case "AccountAsset":
                                if (row["AcctType"].ToString().Equals("Asset")) {
                                dt.Rows.Add(new object[] {row["AccountNumber"], row["FullName"]});
                            }

                                break;
                            case "AccountsReceivable":
                                if (row["AcctType"].ToString().Equals("AccountsReceivable")) {
                                    dt.Rows.Add(new object[] { row["AccountNumber"], row["FullName"] });
                                }

                                break;
                            case "AccountBank":
                                if (row["AcctType"].ToString().Equals("Bank")) {
                                dt.Rows.Add(new object[] {row["AccountNumber"], row["FullName"]});
                            }

                                break;
                            case "AccountCreditCard":
                                if (row["AcctType"].ToString().Equals("CreditCard")) {
                                dt.Rows.Add(new object[] {row["AccountNumber"], row["FullName"]});
                            }

                                break;
                            case "AccountAP":
                                if (row["AcctType"].ToString().Equals("AccountsPayable")) {
                                    dt.Rows.Add(new object[] { row["AccountNumber"], row["FullName"] });
                                }

                                break;
                        }
                    }

                    break;
                // This list is built from the enum itself, not from QBData.
                case "AccountType":
                    dt = new DataTable();
                    dt.Columns.Add("Account Type", typeof (string));
                    dt.Columns.Add("FullName", typeof (string));

                    // One row per AccountTypes value, paired with its list description.
                    foreach (AcctingBaseClass.AcctSoftCommon.AccountTypes at in Enum.GetValues(typeof (AcctingBaseClass.AcctSoftCommon.AccountTypes))) {
                        dt.Rows.Add(new object[] {at, TelleRex.EnumHelper<AcctingBaseClass.AcctSoftCommon.AccountTypes>.GetListDescription(at.ToString())});
                    }

                    break;
            }

            return (dt);
        }

        /// <summary>
        /// Only hides the form. Edits already typed stay in the in-memory table because the grid
        /// writes through the view, but SaveMappings is not called.
        /// </summary>
        private void btnCancel_Click(object sender, EventArgs e) {
            this.Hide();
        }

        /// <summary>
        /// Saves first, then calls the review form's MapData if one was supplied, then hides the
        /// form so it can be reused.
        /// </summary>
        private void btnSave_Click(object sender, EventArgs e) {
            this._dataMappings.SaveMappings();

            if (this._reviewForm != null) {
                this._reviewForm.MapData();
            }

            this.Hide();
        }

        /// <summary>
        /// The editor is set on the whole OutputValue column, so it has to follow whichever item
        /// was edited or activated last. Row-activation events are turned off while the editor is
        /// swapped and are always turned back on in the finally block.
        /// </summary>
        private void ugMappings_AfterCellUpdate(object sender, CellEventArgs e) {
            this.ugMappings.EventManager.SetEnabled(GridEventIds.BeforeRowActivate, false);
            try {
                if (e.Cell.Column.Key == "OutPutColumn") {
                    string qbOutputItem = (string)e.Cell.Value;

                    // An item with no dropdown clears the editor, so its value is typed freely.
                    if (this.qbDropdown.ContainsKey(e.Cell.Value.ToString())) {
                        this.ugMappings.DisplayLayout.Bands[0].Columns["OutPutValue"].EditorComponent =
                            this.qbDropdown[(string) e.Cell.Value];
                    } else {
                        this.ugMappings.DisplayLayout.Bands[0].Columns["OutPutValue"].EditorComponent =
                            null;
                    }
                }
            } finally {
                this.ugMappings.EventManager.SetEnabled(GridEventIds.BeforeRowActivate, true);
            }
        }

        /// <summary>
        /// Handles BeforeRowActivate. Unlike the other handlers, it leaves the previous editor in
        /// place when the row's item has no dropdown.
        /// </summary>
        private void SetDropdown(object sender, RowEventArgs e) {
            // Cell-activation events are paused so the handler below does not run during this
            // swap; the finally block turns them back on.
            this.ugMappings.EventManager.SetEnabled(GridEventIds.BeforeCellActivate, false);

            try {
                if (this.qbDropdown.ContainsKey(e.Row.Cells["OutPutColumn"].Value.ToString())) {
                    this.ugMappings.DisplayLayout.Bands[0].Columns["OutPutValue"].EditorComponent =
                        this.qbDropdown[e.Row.Cells["OutPutColumn"].Value.ToString()];
                }
            } finally {
                this.ugMappings.EventManager.SetEnabled(GridEventIds.BeforeCellActivate, true);
            }
        }

        /// <summary>
        /// Skips the blank template row at the bottom of the grid (AllowAddNew is TemplateOnBottom)
        /// until the user changes it.
        /// </summary>
        private void ugMappings_BeforeCellActivate(object sender, CancelableCellEventArgs e) {
            if (!e.Cell.Row.IsUnmodifiedTemplateAddRow) {
                this.ugMappings.EventManager.SetEnabled(GridEventIds.BeforeCellActivate, false);
                try {
                    // Picks the combo for the row's item, or null when the item has no dropdown.
                    if (this.qbDropdown.ContainsKey(e.Cell.Row.Cells["OutPutColumn"].Value.ToString())) {
                        this.ugMappings.DisplayLayout.Bands[0].Columns["OutPutValue"].EditorComponent =
                            this.qbDropdown[e.Cell.Row.Cells["OutPutColumn"].Value.ToString()];
                    } else {
                        this.ugMappings.DisplayLayout.Bands[0].Columns["OutPutValue"].EditorComponent =
                            null;
                    }
                } finally {
                    this.ugMappings.EventManager.SetEnabled(GridEventIds.BeforeCellActivate, true);
                }
            }
        }

        /// <summary>
        /// Disposes the designer-created components before the base form.
        /// </summary>
        protected override void Dispose(bool disposing) {
            if (disposing && (this.components != null)) {
                this.components.Dispose();
            }

            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout with two button columns, a tab holding the grid, and three grid events
        /// wired to the handlers above. The grid's initial binding source and the CenterParent
        /// start position are both replaced by Show and ShowDialog.
        /// </summary>
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(fmDataMappings));
            this.tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
            this.btnSave = new System.Windows.Forms.Button();
            this.btnCancel = new System.Windows.Forms.Button();
            this.tabControl1 = new System.Windows.Forms.TabControl();
            this.tabPage1 = new System.Windows.Forms.TabPage();
            this.ugMappings = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.mappingsBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.tableLayoutPanel1.SuspendLayout();
            this.tabControl1.SuspendLayout();
            this.tabPage1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ugMappings)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.mappingsBindingSource)).BeginInit();
            this.SuspendLayout();
            // 
            // tableLayoutPanel1
            // 
            this.tableLayoutPanel1.ColumnCount = 2;
            this.tableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel1.Controls.Add(this.btnSave, 0, 1);
            this.tableLayoutPanel1.Controls.Add(this.btnCancel, 1, 1);
            this.tableLayoutPanel1.Controls.Add(this.tabControl1, 0, 0);
            this.tableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanel1.Location = new System.Drawing.Point(0, 0);
            this.tableLayoutPanel1.Name = "tableLayoutPanel1";
            this.tableLayoutPanel1.RowCount = 2;
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tableLayoutPanel1.Size = new System.Drawing.Size(598, 349);
            this.tableLayoutPanel1.TabIndex = 0;
            // 
            // btnSave
            // 
            this.btnSave.Anchor = System.Windows.Forms.AnchorStyles.None;
            this.btnSave.Location = new System.Drawing.Point(112, 317);
            this.btnSave.Name = "btnSave";
            this.btnSave.Size = new System.Drawing.Size(75, 23);
            this.btnSave.TabIndex = 1;
            this.btnSave.Text = "Save";
            this.btnSave.UseVisualStyleBackColor = true;
            this.btnSave.Click += new System.EventHandler(this.btnSave_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.None;
            this.btnCancel.Location = new System.Drawing.Point(411, 317);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(75, 23);
            this.btnCancel.TabIndex = 0;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.UseVisualStyleBackColor = true;
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // tabControl1
            // 
            this.tableLayoutPanel1.SetColumnSpan(this.tabControl1, 2);
            this.tabControl1.Controls.Add(this.tabPage1);
            this.tabControl1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tabControl1.Location = new System.Drawing.Point(3, 3);
            this.tabControl1.Name = "tabControl1";
            this.tabControl1.SelectedIndex = 0;
            this.tabControl1.Size = new System.Drawing.Size(592, 303);
            this.tabControl1.TabIndex = 2;
            // 
            // tabPage1
            // 
            this.tabPage1.Controls.Add(this.ugMappings);
            this.tabPage1.Location = new System.Drawing.Point(4, 22);
            this.tabPage1.Name = "tabPage1";
            this.tabPage1.Padding = new System.Windows.Forms.Padding(3);
            this.tabPage1.Size = new System.Drawing.Size(584, 277);
            this.tabPage1.TabIndex = 0;
            this.tabPage1.Text = "Data Mappings";
            this.tabPage1.UseVisualStyleBackColor = true;
            // 
            // ugMappings
            // 
            this.ugMappings.DataSource = this.mappingsBindingSource;
            appearance1.BackColor = System.Drawing.SystemColors.Window;
            appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.ugMappings.DisplayLayout.Appearance = appearance1;
            this.ugMappings.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns;
            this.ugMappings.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.ugMappings.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance2.BorderColor = System.Drawing.SystemColors.Window;
            this.ugMappings.DisplayLayout.GroupByBox.Appearance = appearance2;
            appearance3.ForeColor = System.Drawing.SystemColors.GrayText;
            this.ugMappings.DisplayLayout.GroupByBox.BandLabelAppearance = appearance3;
            this.ugMappings.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.ugMappings.DisplayLayout.GroupByBox.Hidden = true;
            appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance4.BackColor2 = System.Drawing.SystemColors.Control;
            appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance4.ForeColor = System.Drawing.SystemColors.GrayText;
            this.ugMappings.DisplayLayout.GroupByBox.PromptAppearance = appearance4;
            this.ugMappings.DisplayLayout.MaxColScrollRegions = 1;
            this.ugMappings.DisplayLayout.MaxRowScrollRegions = 1;
            appearance5.BackColor = System.Drawing.SystemColors.Window;
            appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
            this.ugMappings.DisplayLayout.Override.ActiveCellAppearance = appearance5;
            appearance6.BackColor = System.Drawing.SystemColors.Highlight;
            appearance6.ForeColor = System.Drawing.SystemColors.HighlightText;
            this.ugMappings.DisplayLayout.Override.ActiveRowAppearance = appearance6;
            this.ugMappings.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.TemplateOnBottom;
            this.ugMappings.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.True;
            this.ugMappings.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.ugMappings.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance7.BackColor = System.Drawing.SystemColors.Window;
            this.ugMappings.DisplayLayout.Override.CardAreaAppearance = appearance7;
            appearance8.BorderColor = System.Drawing.Color.Silver;
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.ugMappings.DisplayLayout.Override.CellAppearance = appearance8;
            this.ugMappings.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.ugMappings.DisplayLayout.Override.CellPadding = 0;
            appearance9.BackColor = System.Drawing.SystemColors.Control;
            appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance9.BorderColor = System.Drawing.SystemColors.Window;
            this.ugMappings.DisplayLayout.Override.GroupByRowAppearance = appearance9;
            appearance10.TextHAlignAsString = "Left";
            this.ugMappings.DisplayLayout.Override.HeaderAppearance = appearance10;
            this.ugMappings.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.ugMappings.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            appearance11.BackColor = System.Drawing.Color.LightSteelBlue;
            appearance11.BackColor2 = System.Drawing.Color.LightSteelBlue;
            this.ugMappings.DisplayLayout.Override.RowAlternateAppearance = appearance11;
            appearance12.BackColor = System.Drawing.SystemColors.Window;
            appearance12.BorderColor = System.Drawing.Color.Silver;
            this.ugMappings.DisplayLayout.Override.RowAppearance = appearance12;
            this.ugMappings.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.True;
            appearance13.BackColor = System.Drawing.SystemColors.ControlLight;
            this.ugMappings.DisplayLayout.Override.TemplateAddRowAppearance = appearance13;
            this.ugMappings.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.ugMappings.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.ugMappings.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ugMappings.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.ugMappings.Location = new System.Drawing.Point(3, 3);
            this.ugMappings.Name = "ugMappings";
            this.ugMappings.Size = new System.Drawing.Size(578, 271);
            this.ugMappings.TabIndex = 0;
            this.ugMappings.Text = "ultraGrid1";
            this.ugMappings.AfterCellUpdate += new Infragistics.Win.UltraWinGrid.CellEventHandler(this.ugMappings_AfterCellUpdate);
            this.ugMappings.BeforeRowActivate += new Infragistics.Win.UltraWinGrid.RowEventHandler(this.SetDropdown);
            this.ugMappings.BeforeCellActivate += new Infragistics.Win.UltraWinGrid.CancelableCellEventHandler(this.ugMappings_BeforeCellActivate);
            // 
            // mappingsBindingSource
            // 
            this.mappingsBindingSource.DataMember = "Mappings";
            // 
            // fmDataMappings
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(598, 349);
            this.Controls.Add(this.tableLayoutPanel1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "fmDataMappings";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "eZ Import - Data Mappings";
            this.tableLayoutPanel1.ResumeLayout(false);
            this.tabControl1.ResumeLayout(false);
            this.tabPage1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ugMappings)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.mappingsBindingSource)).EndInit();
            this.ResumeLayout(false);

        }
    }
}

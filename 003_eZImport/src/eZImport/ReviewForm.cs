/*
 * Base Windows Forms window for reviewing imported rows in an Infragistics grid before they go to
 * the accounting software; concrete review forms override GetDataType, GetGrid and MapData, which
 * only throw here. Grid setup calls SetDropDownList from an InitializeLayout handler to turn a
 * column into a drop-down fed from a QBData table, and the same call caches a lookup table under
 * the list name in formLists. ValidateDataInColumn later reads that cache to check each cell, so a
 * column's list must be set up before that column is validated. ExportGrid saves the grid to an
 * Excel file, and ShowHelp and the VisibleChanged handler build a help address from partner
 * configuration and the form's data type. Closing the form shuts down the whole application unless
 * CloseApp has been cleared.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Diagnostics;
using System.Drawing;
using System.Collections.Generic;
using System.Windows.Forms;
using AcctingBaseClass.AcctSoftCommon;
using VelvoTix.CommonClasses.CommonFucntions;
using eZImport.Properties;
using TelleRex;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinGrid.ExcelExport;
using Infragistics.Win;
using ColumnStyle = Infragistics.Win.UltraWinGrid.ColumnStyle;
using AutoCompleteMode = Infragistics.Win.AutoCompleteMode;
using Ipp = Intuit.Ipp;
using Configuration;
using System.ComponentModel;

namespace eZImport
{
    /// <summary>
    /// Shared base for the review windows; it supplies the drop-down, validation, export and help
    /// plumbing, while each derived form supplies its own grid, data type and mapping.
    /// </summary>
    public class ReviewForm : Form, IReviewForm
    {
        protected AccountingDataTypes _entityType;
        /// <summary>
        /// When true, closing this form ends the whole application through
        /// Program.CloseApplication; a derived form can set it to false so that closing it only
        /// closes the window.
        /// </summary>
        protected bool CloseApp;
        /// <summary>
        /// Lookup tables keyed by list name (for example "VendorRef" or "AccountIncome"), filled by
        /// SetDropDownList and read by ValidateDataInColumn. The first table stored for a name
        /// stays; later calls with that name never replace it.
        /// </summary>
        private Dictionary<string, DataTable> formLists = new Dictionary<string, DataTable>();

        public ReviewForm()
        {
            InitializeComponent();
            // Set after InitializeComponent, so every review form quits the application on close
            // by default.
            CloseApp = true;
        }

        #region Abstract Methods Implementation

        //
        // Functions to implement the abstract functions of the Model Class
        //

        public virtual AccountingDataTypes GetDataType()
        {
            // ShowHelp and ReviewForm_VisibleChanged both put this value into the help address, so
            // a derived form that does not override it makes those paths throw
            // NotImplementedException.
            throw new NotImplementedException();
        }

        //Gets the Review window grid - used for determining validity of data
        public virtual UltraGrid GetGrid()
        {
            // Derived forms return the grid whose cells are checked with ValidateDataInColumn.
            throw new NotImplementedException();
        }

        //Builds a collection of data to the export to accounting software
        public virtual void MapData()
        {
            // Derived forms turn the reviewed grid rows into the data that is sent to the
            // accounting software.
            throw new System.NotImplementedException();
        }	// MapData()

        #endregion //Abstract Methods Implementation

        #region Protected Methods

        // Close the Applciation on close
        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            // Both OnFormClosing and OnClosed call Program.CloseApplication when CloseApp is set,
            // so that method runs twice on one close. The closing that Application.Exit itself
            // raises is not answered with another exit.
            if (CloseApp && e.CloseReason != CloseReason.ApplicationExitCall) Program.CloseApplication();
        }

        protected override void OnClosed(EventArgs e)
        {
            base.OnClosed(e);
            // The base handler runs first, so Closed subscribers see the event before the
            // application is asked to close.
            if (CloseApp) Program.CloseApplication();
        }

        //method to create a combo box dropdown
        protected void SetDropDownList(string dataItemName, string listName, InitializeLayoutEventArgs e)
        {
            // The grid is taken from the layout event, so this method must be called from within
            // an InitializeLayout handler for that grid.
            UltraGrid grid = (UltraGrid)e.Layout.Grid;

            // Runs on every call, whatever the list name, so a bound "HasHeader" column never
            // shows in the review grid.
            if (e.Layout.Bands[0].Columns.Exists("HasHeader"))
                e.Layout.Bands[0].Columns["HasHeader"].Hidden = true;

            // listName picks the source table and any filter; dataItemName is the column key and
            // also the key of the grid value list. A list name not matched below leaves the column
            // as a plain editor.
            switch (listName)
            {
                case "VendorRef":
                    // The value list is built once per column key; if InitializeLayout fires
                    // again, the existing list is reused and only the column settings below are
                    // applied again.
                    if (!e.Layout.ValueLists.Exists(dataItemName))
                    {
                        // Each entry uses FullName as both the stored value and the shown text, so
                        // the cell holds the name itself, which is what ValidateDataInColumn later
                        // matches.
                        Infragistics.Win.ValueList myList = grid.DisplayLayout.ValueLists.Add(dataItemName);
                        foreach (DataRow dr in QBData.Vendors.Rows)
                            myList.ValueListItems.Add(dr["FullName"].ToString(), dr["FullName"].ToString());

                        // The unfiltered Vendors table is cached, so validation accepts any vendor
                        // FullName.
                        if (!formLists.ContainsKey(listName)) formLists.Add(listName, QBData.Vendors);
                    }
                    e.Layout.Bands[0].Columns[dataItemName].ValueList = grid.DisplayLayout.ValueLists[dataItemName];
                    // DropDownValidate ties the cell to the attached list, and Append
                    // auto-complete fills in the rest of a matching name as the user types.
                    e.Layout.Bands[0].Columns[dataItemName].Style = ColumnStyle.DropDownValidate;
                    e.Layout.Bands[0].Columns[dataItemName].AutoCompleteMode = AutoCompleteMode.Append;
                    break;
                case "PayrollItem":
                    if (!e.Layout.ValueLists.Exists(dataItemName))
                    {
                        Infragistics.Win.ValueList myList = grid.DisplayLayout.ValueLists.Add(dataItemName);
                        // Payroll items come from their own QBData table rather than from the
                        // Items table used by the ItemPayroll case.
                        foreach (DataRow dr in QBData.PayrollItems.Rows)
                        {
                            myList.ValueListItems.Add(dr["FullName"].ToString(), dr["FullName"].ToString());
                        }
                        if (!formLists.ContainsKey(listName)) formLists.Add(listName, QBData.PayrollItems);
                    }
                    e.Layout.Bands[0].Columns[dataItemName].ValueList = grid.DisplayLayout.ValueLists[dataItemName];
                    e.Layout.Bands[0].Columns[dataItemName].Style = ColumnStyle.DropDownValidate;
                    e.Layout.Bands[0].Columns[dataItemName].AutoCompleteMode = AutoCompleteMode.Append;

                    break;
                case "ItemRef":
                case "ItemService":
                case "ItemInventory":
                case "ItemNonInventory":
                case "ItemPayroll":
                    if (!e.Layout.ValueLists.Exists(dataItemName))
                    {
                        Infragistics.Win.ValueList myList = grid.DisplayLayout.ValueLists.Add(dataItemName);
                        // A one-column FullName table is built alongside the value list so that
                        // validation checks only against the same filtered names the drop-down
                        // offers.
                        DataTable filteredItems = new DataTable();
                        filteredItems.Columns.Add("FullName");
                        foreach (DataRow dr in QBData.Items.Rows)
                        {

                            // The inner switch on the same listName picks the filter for each
                            // Items row; the outer case has already limited listName to the five
                            // item names.
                            switch (listName)
                            {
                                case "ItemNonInventory":
                                    {
                                        // Matching is exact on DataType, so a row only qualifies
                                        // when its text is exactly "Non-Inventory Part".
                                        if (dr["DataType"].ToString().Equals("Non-Inventory Part"))
                                        {
                                            myList.ValueListItems.Add(dr["FullName"].ToString(), dr["FullName"].ToString());
                                            filteredItems.Rows.Add(dr["FullName"].ToString());
                                        }
                                        break;
                                    }

                                case "ItemService":
                                    {
                                        if (dr["DataType"].ToString().Equals("Service"))
                                        { 
                                            myList.ValueListItems.Add(dr["FullName"].ToString(), dr["FullName"].ToString());
                                            filteredItems.Rows.Add(dr["FullName"].ToString());
                                        }
                                        break;
                                    }
                                case "ItemInventory":
                                    {
                                        // Inventory lists take two DataType values, so both parts
                                        // and assemblies appear; for example a row with DataType
                                        // "Inventory Assembly" is added, while "Service" is not.
                                        if (dr["DataType"].ToString().Equals("Inventory Part") ||
                                            dr["DataType"].ToString().Equals("Inventory Assembly"))
                                        {
                                            myList.ValueListItems.Add(dr["FullName"].ToString(), dr["FullName"].ToString());
                                            filteredItems.Rows.Add(dr["FullName"].ToString());
                                        }
                                        break;
                                    }
                                case "ItemPayroll":
                                    {
                                        if (dr["DataType"].ToString().Equals("Payroll Item"))
                                        {
                                            myList.ValueListItems.Add(dr["FullName"].ToString(), dr["FullName"].ToString());
                                            filteredItems.Rows.Add(dr["FullName"].ToString());
                                        }
                                        break;
                                    }
                                // Only "ItemRef" reaches this branch, so that list holds every
                                // item whatever its DataType.
                                default:
                                    {
                                        myList.ValueListItems.Add(dr["FullName"].ToString(), dr["FullName"].ToString());
                                        filteredItems.Rows.Add(dr["FullName"].ToString());
                                        break;
                                    }
                            }
                        }
                        // The filtered table, not QBData.Items, is cached, so a service name typed
                        // into an "ItemInventory" column fails validation.
                        if (!formLists.ContainsKey(listName)) formLists.Add(listName, filteredItems);
                    }
                    e.Layout.Bands[0].Columns[dataItemName].ValueList = grid.DisplayLayout.ValueLists[dataItemName];
                    e.Layout.Bands[0].Columns[dataItemName].Style = ColumnStyle.DropDownValidate;
                    e.Layout.Bands[0].Columns[dataItemName].AutoCompleteMode = AutoCompleteMode.Append;
                    break;
                case "Customer":
                case "CustomerRef":
                    if (!e.Layout.ValueLists.Exists(dataItemName))
                    {
                        Infragistics.Win.ValueList myList = grid.DisplayLayout.ValueLists.Add(dataItemName);

                        foreach (DataRow dr in QBData.CustomersJobs.Rows)
                            myList.ValueListItems.Add(dr["FullName"].ToString(), dr["FullName"].ToString());
                    }
                    // Unlike the other cases, this registration sits outside the guard, so the
                    // cache gets the table even when the value list already existed.
                    if (!formLists.ContainsKey(listName)) formLists.Add(listName, QBData.CustomersJobs);
                    e.Layout.Bands[0].Columns[dataItemName].ValueList = grid.DisplayLayout.ValueLists[dataItemName];
                    e.Layout.Bands[0].Columns[dataItemName].Style = ColumnStyle.DropDownValidate;
                    e.Layout.Bands[0].Columns[dataItemName].AutoCompleteMode = AutoCompleteMode.Append;
                    break;
                case "ClassRef":
                    if (!e.Layout.ValueLists.Exists(dataItemName))
                    {
                        Infragistics.Win.ValueList myList = grid.DisplayLayout.ValueLists.Add(dataItemName);

                        foreach (DataRow dr in QBData.Classes.Rows)
                            myList.ValueListItems.Add(dr["FullName"].ToString(), dr["FullName"].ToString());

                        if (!formLists.ContainsKey(listName)) formLists.Add(listName, QBData.Classes);
                    }
                    e.Layout.Bands[0].Columns[dataItemName].ValueList = grid.DisplayLayout.ValueLists[dataItemName];
                    e.Layout.Bands[0].Columns[dataItemName].Style = ColumnStyle.DropDownValidate;
                    e.Layout.Bands[0].Columns[dataItemName].AutoCompleteMode = AutoCompleteMode.Append;
                    break;
                case "Location":
                    if (!e.Layout.ValueLists.Exists(dataItemName))
                    {
                        Infragistics.Win.ValueList myList = grid.DisplayLayout.ValueLists.Add(dataItemName);

                        // Location names come from QBData.Location and are cached unfiltered.
                        foreach (DataRow dr in QBData.Location.Rows)
                            myList.ValueListItems.Add(dr["FullName"].ToString(), dr["FullName"].ToString());

                        if (!formLists.ContainsKey(listName)) formLists.Add(listName, QBData.Location);
                    }
                    e.Layout.Bands[0].Columns[dataItemName].ValueList = grid.DisplayLayout.ValueLists[dataItemName];
                    e.Layout.Bands[0].Columns[dataItemName].Style = ColumnStyle.DropDownValidate;
                    e.Layout.Bands[0].Columns[dataItemName].AutoCompleteMode = AutoCompleteMode.Append;
                    break;
                case "TimeSheetEntity":
                    if (!e.Layout.ValueLists.Exists(dataItemName))
                    {
                        Infragistics.Win.ValueList myList = grid.DisplayLayout.ValueLists.Add(dataItemName);

                        // Time sheet columns draw their names from the TimeSheetPayees table.
                        foreach (DataRow dr in QBData.TimeSheetPayees.Rows)
                            myList.ValueListItems.Add(dr["FullName"].ToString(), dr["FullName"].ToString());

                        if (!formLists.ContainsKey(listName)) formLists.Add(listName, QBData.TimeSheetPayees);
                    }
                    e.Layout.Bands[0].Columns[dataItemName].ValueList = grid.DisplayLayout.ValueLists[dataItemName];
                    e.Layout.Bands[0].Columns[dataItemName].Style = ColumnStyle.DropDownValidate;
                    e.Layout.Bands[0].Columns[dataItemName].AutoCompleteMode = AutoCompleteMode.Append;

                    break;
                case "Payee":
                    if (!e.Layout.ValueLists.Exists(dataItemName))
                    {
                        // Payees use a multi-column UltraCombo as the cell editor instead of a
                        // simple value list, so the drop-down can show the payee type beside the
                        // name.
                        UltraCombo ultraCombo = new UltraCombo();
                        ultraCombo.DataSource = QBData.CheckPayees;
                        ultraCombo.DisplayMember =  "FullName";

                        ultraCombo.AutoCompleteMode = AutoCompleteMode.Append;
                        // The whole CheckPayees table is cached, so validation matches on its
                        // FullName column.
                        if (!formLists.ContainsKey(listName)) formLists.Add(listName, QBData.CheckPayees);

                        ultraCombo.DisplayLayout.Bands[0].ColHeadersVisible = false;
                        // Every bound column is hidden first and then only FullName (250 wide) and
                        // DataType (100 wide) are shown again, so extra columns in the payee table
                        // never reach the drop-down.
                        for(int col=0; col< ultraCombo.DisplayLayout.Bands[0].Columns.Count; col++)
                        {
                            ultraCombo.DisplayLayout.Bands[0].Columns[col].Hidden=true;
                        }
                        ultraCombo.DisplayLayout.Bands[0].Columns["FullName"].Hidden=false;
                        ultraCombo.DisplayLayout.Bands[0].Columns["FullName"].Width = 250;
                        ultraCombo.DisplayLayout.Bands[0].Columns["DataType"].Hidden = false;
                        ultraCombo.DisplayLayout.Bands[0].Columns["DataType"].Width = 100;

                        ultraCombo.DisplayLayout.Override.BorderStyleRow = UIElementBorderStyle.None;
                        ultraCombo.DisplayLayout.Override.BorderStyleCell = UIElementBorderStyle.None;
                        // Setting EditorComponent makes the grid use this combo for the column's
                        // cells.
                        e.Layout.Bands[0].Columns[dataItemName].EditorComponent = ultraCombo;
                    }
                    e.Layout.Bands[0].Columns[dataItemName].Style = ColumnStyle.DropDownValidate;
                    e.Layout.Bands[0].Columns[dataItemName].AutoCompleteMode = AutoCompleteMode.Append;
                    break;
                case "JournalEntity":
                    if (!e.Layout.ValueLists.Exists(dataItemName))
                    {
                        UltraCombo ultraCombo = new UltraCombo();
                        // Journal entry entities use the same two-column combo layout as payees,
                        // fed from the JournalEntryPayees table.
                        ultraCombo.DataSource = QBData.JournalEntryPayees;
                        ultraCombo.DisplayMember = "FullName";

                        ultraCombo.AutoCompleteMode = AutoCompleteMode.Append;
                        if (!formLists.ContainsKey(listName)) formLists.Add(listName, QBData.JournalEntryPayees);

                        ultraCombo.DisplayLayout.Bands[0].ColHeadersVisible = false;
                        for (int col = 0; col < ultraCombo.DisplayLayout.Bands[0].Columns.Count; col++)
                        {
                            ultraCombo.DisplayLayout.Bands[0].Columns[col].Hidden = true;
                        }
                        ultraCombo.DisplayLayout.Bands[0].Columns["FullName"].Hidden = false;
                        ultraCombo.DisplayLayout.Bands[0].Columns["FullName"].Width = 250;
                        ultraCombo.DisplayLayout.Bands[0].Columns["DataType"].Hidden = false;
                        ultraCombo.DisplayLayout.Bands[0].Columns["DataType"].Width = 100;

                        ultraCombo.DisplayLayout.Override.BorderStyleRow = UIElementBorderStyle.None;
                        ultraCombo.DisplayLayout.Override.BorderStyleCell = UIElementBorderStyle.None;
                        e.Layout.Bands[0].Columns[dataItemName].EditorComponent = ultraCombo;
                    }
                    e.Layout.Bands[0].Columns[dataItemName].Style = ColumnStyle.DropDownValidate;
                    e.Layout.Bands[0].Columns[dataItemName].AutoCompleteMode = AutoCompleteMode.Append;
                    break;
                case "Account":
                case "AccountRef":
                    if (!e.Layout.ValueLists.Exists(dataItemName))
                    {
                        UltraCombo ultraCombo = new UltraCombo();
                        // The Accounts table feeds the combo and is also checked below to decide
                        // which optional columns to show.
                        DataTable myData = QBData.Accounts;
                        ultraCombo.DataSource = myData;
                        ultraCombo.DisplayMember = "FullName";

                        ultraCombo.AutoCompleteMode = AutoCompleteMode.Append;
                        ultraCombo.DisplayLayout.Bands[0].ColHeadersVisible = false;
                        for (int col = 0; col < ultraCombo.DisplayLayout.Bands[0].Columns.Count; col++)
                        {
                            ultraCombo.DisplayLayout.Bands[0].Columns[col].Hidden = true;
                        }
                        ultraCombo.DisplayLayout.Bands[0].ColHeadersVisible = false;

                        ultraCombo.DisplayLayout.Bands[0].Columns["AccountNumber"].Width = 75;
                        // The number column is hidden only when every row has a null
                        // AccountNumber: with 5 rows and 5 null numbers, 5 == 5 hides it; with 1
                        // numbered row, 4 != 5 shows it. An empty table gives 0 == 0, so it is
                        // hidden.
                        ultraCombo.DisplayLayout.Bands[0].Columns["AccountNumber"].Hidden = myData.Select("AccountNumber is null").Length == myData.Rows.Count;
                        ultraCombo.DisplayLayout.Bands[0].Columns["FullName"].Width = 200;
                        ultraCombo.DisplayLayout.Bands[0].Columns["FullName"].Hidden = false;
                        ultraCombo.DisplayLayout.Bands[0].Columns["AcctType"].Width = 100;
                        // Same rule for the account type column: it shows as soon as at least one
                        // row has an AcctType.
                        ultraCombo.DisplayLayout.Bands[0].Columns["AcctType"].Hidden = myData.Select("AcctType is null").Length == myData.Rows.Count;

                        ultraCombo.DisplayLayout.Override.BorderStyleRow = UIElementBorderStyle.None;
                        ultraCombo.DisplayLayout.Override.BorderStyleCell = UIElementBorderStyle.None;
                        e.Layout.Bands[0].Columns[dataItemName].EditorComponent = ultraCombo;
                        // The full Accounts table is cached, and it carries an AccountNumber
                        // column, which lets validation also accept an account number for these
                        // lists.
                        if (!formLists.ContainsKey(listName)) formLists.Add(listName, QBData.Accounts);
                    }
                    e.Layout.Bands[0].Columns[dataItemName].Style = ColumnStyle.DropDownValidate;
                    e.Layout.Bands[0].Columns[dataItemName].AutoCompleteMode = AutoCompleteMode.Append;
                    break;
                case "AccountExpense":
                case "AccountIncome":
                case "AccountCOGS":
                case "AccountAsset":
                case "AccountBank":
                case "AccountCreditCard":
                case "AccountAP":
                case "APAccount":
                case "AccountDeposit":
                case "AccountAR":
                    if (!e.Layout.ValueLists.Exists(dataItemName))
                    {
                        Infragistics.Win.ValueList myList = grid.DisplayLayout.ValueLists.Add(dataItemName);
                        DataTable filteredAccts = new DataTable();
                        filteredAccts.Columns.Add("FullName");

                        // The inner switch below picks the AcctType filter for each account row
                        // from listName.
                        foreach (DataRow dr in QBData.Accounts.Rows)
                        {
                            switch (listName)
                            {
                                // Income, Expense and COGS use exact matches, so an account of
                                // type "OtherIncome" is left out of "AccountIncome".
                                case "AccountIncome":
                                    {
                                        if (dr["AcctType"].ToString().Equals("Income"))
                                        {
                                            myList.ValueListItems.Add(dr["FullName"].ToString(), dr["FullName"].ToString());
                                            filteredAccts.Rows.Add(dr["FullName"].ToString());
                                        }
                                        break;
                                    }
                                case "AccountExpense":
                                    {
                                        if (dr["AcctType"].ToString().Equals("Expense"))
                                        {
                                            myList.ValueListItems.Add(dr["FullName"].ToString(), dr["FullName"].ToString());
                                            filteredAccts.Rows.Add(dr["FullName"].ToString());
                                        }
                                        break;
                                    }
                                case "AccountCOGS":
                                    {
                                        if (dr["AcctType"].ToString().Equals("CostOfGoodsSold"))
                                        {
                                            myList.ValueListItems.Add(dr["FullName"].ToString(), dr["FullName"].ToString());
                                            filteredAccts.Rows.Add(dr["FullName"].ToString());
                                        }
                                        break;
                                    }
                                case "AccountAsset":
                                    {
                                        // Asset uses a substring test, so any AcctType containing
                                        // "Asset" qualifies; for example "FixedAsset" and
                                        // "OtherCurrentAsset" both match.
                                        if (dr["AcctType"].ToString().Contains("Asset"))
                                        {
                                            myList.ValueListItems.Add(dr["FullName"].ToString(), dr["FullName"].ToString());
                                            filteredAccts.Rows.Add(dr["FullName"].ToString());
                                        }
                                        break;
                                    }
                                case "AccountDeposit":
                                    {
                                        // Deposit targets accept three kinds of account: a row
                                        // matches if its AcctType contains "Bank",
                                        // "AccountsReceivable" or "OtherCurrentAsset".
                                        if (dr["AcctType"].ToString().Contains("Bank") ||
                                            dr["AcctType"].ToString().Contains("AccountsReceivable") ||
                                            dr["AcctType"].ToString().Contains("OtherCurrentAsset"))
                                        {
                                            myList.ValueListItems.Add(dr["FullName"].ToString(), dr["FullName"].ToString());
                                            filteredAccts.Rows.Add(dr["FullName"].ToString());
                                        }
                                        break;
                                    }
                                case "AccountBank":
                                    {
                                        if (dr["AcctType"].ToString().Contains("Bank"))
                                        {
                                            myList.ValueListItems.Add(dr["FullName"].ToString(), dr["FullName"].ToString());
                                            filteredAccts.Rows.Add(dr["FullName"].ToString());
                                        }
                                        break;
                                    }
                                case "AccountCreditCard":
                                    {
                                        // Credit card, AP and AR lists also use substring tests on
                                        // AcctType.
                                        if (dr["AcctType"].ToString().Contains("CreditCard"))
                                        {
                                            myList.ValueListItems.Add(dr["FullName"].ToString(), dr["FullName"].ToString());
                                            filteredAccts.Rows.Add(dr["FullName"].ToString());
                                        }
                                        break;
                                    }
                                case "AccountAP":
                                    {
                                        if (dr["AcctType"].ToString().Contains("AccountsPayable"))
                                        {
                                            myList.ValueListItems.Add(dr["FullName"].ToString(), dr["FullName"].ToString());
                                            filteredAccts.Rows.Add(dr["FullName"].ToString());
                                        }
                                        break;
                                    }
                                case "AccountAR":
                                    {
                                        if (dr["AcctType"].ToString().Contains("AccountsReceivable"))
                                        {
                                            myList.ValueListItems.Add(dr["FullName"].ToString(), dr["FullName"].ToString());
                                            filteredAccts.Rows.Add(dr["FullName"].ToString());
                                        }
                                        break;
                                    }
                                // Only "APAccount" reaches this branch, so that list offers every
                                // account with no type filter.
                                default:
                                    {
                                        myList.ValueListItems.Add(dr["FullName"].ToString(), dr["FullName"].ToString());
                                        filteredAccts.Rows.Add(dr["FullName"].ToString());
                                        break;
                                    }
                            }
                        }
                    }
                    e.Layout.Bands[0].Columns[dataItemName].ValueList = grid.DisplayLayout.ValueLists[dataItemName];
                    e.Layout.Bands[0].Columns[dataItemName].Style = ColumnStyle.DropDownValidate;
                    e.Layout.Bands[0].Columns[dataItemName].AutoCompleteMode = AutoCompleteMode.Append;
                    // Registered after the guard, so the cache gets the Accounts table under this
                    // list name the first time any of these columns is set up.
                    if (!formLists.ContainsKey(listName)) formLists.Add(listName, QBData.Accounts);
                    break;
                case "AccountType":
                    if (!e.Layout.ValueLists.Exists(dataItemName))
                    {
                        DataTable filteredAcctTypes = new DataTable();
                        filteredAcctTypes.Columns.Add("FullName");

                        Infragistics.Win.ValueList myList = grid.DisplayLayout.ValueLists.Add(dataItemName);
                        // Each account type enum member becomes one entry: the stored value is the
                        // enum member and the shown text is its list description from EnumHelper;
                        // the same description goes into the cached table for validation.
                        foreach (AccountTypes item in Enum.GetValues(typeof(AccountTypes)))
                        {
                            myList.ValueListItems.Add(item, EnumHelper<AccountTypes>.GetListDescription(item.ToString()));
                            filteredAcctTypes.Rows.Add(EnumHelper<AccountTypes>.GetListDescription(item.ToString()));
                        }
                        if (!formLists.ContainsKey(listName)) formLists.Add(listName, filteredAcctTypes);
                    }
                    // Reached with the key still absent only when the value list already existed
                    // but this list name was never cached, in which case the Accounts table is
                    // cached instead.
                    if (!formLists.ContainsKey(listName)) formLists.Add(listName, QBData.Accounts);
                    e.Layout.Bands[0].Columns[dataItemName].ValueList = grid.DisplayLayout.ValueLists[dataItemName];
                    e.Layout.Bands[0].Columns[dataItemName].Style = ColumnStyle.DropDownValidate;
                    e.Layout.Bands[0].Columns[dataItemName].AutoCompleteMode = AutoCompleteMode.Append;
                    break;
            }
        }

        // method used to validated the data for a particular column contains a valid entry to match to a comboindex
        protected bool ValidateDataInColumn(UltraGrid grid, int columnNbr, TranMappings.ExcelCSVMappingRow mapping)
        {
            // Starts true and is only ever set to false, so one bad cell makes the whole column
            // invalid while the loop still goes on to colour every other bad cell.
            bool valid = true;
            DataView view = null;
            // Reading the dictionary by ListName throws KeyNotFoundException unless
            // SetDropDownList has already run for that list name; a mapping with no ListName skips
            // the lookup check and only tests required cells.
            if (!string.IsNullOrEmpty(mapping.ListName))
                view = new DataView(formLists[mapping.ListName]);
            // GetAllNonGroupByRows visits the data rows even when the grid is grouped, so grouping
            // does not hide rows from validation.
            foreach (UltraGridRow row in grid.Rows.GetAllNonGroupByRows())
            {
                // A required cell that is empty, including a DBNull value, whose ToString is an
                // empty string, gets a salmon gradient and fails the column.
                if (mapping.IsRequired && string.IsNullOrEmpty(row.Cells[columnNbr].Value.ToString()))
                {
                    row.Cells[columnNbr].Appearance.BackColor2 = Color.Salmon;
                    row.Cells[columnNbr].Appearance.BackGradientStyle = GradientStyle.Vertical;
                    valid = false;
                }
                else
                {
                    // Non-empty or optional cells are reset to white first, so marks from an
                    // earlier validation pass are cleared before the list check below.
                    row.Cells[columnNbr].Appearance.BackColor2 = Color.White;
                    row.Cells[columnNbr].Appearance.BackGradientStyle = GradientStyle.None;
                }
                // Empty cells are not checked against the list, so an optional blank cell stays
                // valid.
                if (view != null && !string.IsNullOrEmpty(row.Cells[columnNbr].Value.ToString()))
                {
                    // The cell text goes through CommonFunctions.FilterSafeString before it is
                    // placed in the row filter. With no wildcards in the text, LIKE matches the
                    // whole name: cell "Office Supplies" passes when the cached table has a
                    // FullName of "Office Supplies".
                    view.RowFilter = String.Format("FullName like '{0}'", CommonFunctions.FilterSafeString(row.Cells[columnNbr].Value.ToString()));
                    if (view.Count > 0)
                    {
                        row.Cells[columnNbr].Appearance.BackColor2 = Color.White;
                        row.Cells[columnNbr].Appearance.BackGradientStyle = GradientStyle.None;
                    }
                    else
                    {
                        //try account number
                        if (view.Table.Columns.Contains("AccountNumber"))
                        {
                            // Only tables that have an AccountNumber column get this second try;
                            // for example cell "1200" fails the FullName match but passes if an
                            // account has number 1200.
                            view.RowFilter = String.Format("AccountNumber like '{0}'", CommonFunctions.FilterSafeString(row.Cells[columnNbr].Value.ToString()));
                            if (view.Count > 0)
                            {
                                row.Cells[columnNbr].Appearance.BackColor2 = Color.White;
                                row.Cells[columnNbr].Appearance.BackGradientStyle = GradientStyle.None;
                            }
                            else
                            {
                                // Neither the name nor the number matched, so the cell is marked
                                // and the column fails.
                                row.Cells[columnNbr].Appearance.BackColor2 = Color.Salmon;
                                row.Cells[columnNbr].Appearance.BackGradientStyle = GradientStyle.Vertical;
                                valid = false;
                            }
                        }
                        else
                        {
                            // Tables without account numbers have no fallback, so a name that does
                            // not match fails straight away.
                            row.Cells[columnNbr].Appearance.BackColor2 = Color.Salmon;
                            row.Cells[columnNbr].Appearance.BackGradientStyle = GradientStyle.Vertical;
                            valid = false;
                        }
                    }
                }
            }
            // True only if every visited row passed both the required check and the list check.
            return valid;
        }

        protected void ExportGrid(UltraGrid grid)
        {
            // The filter offers only the .xls extension; cancelling the dialog writes nothing.
            SaveFileDialog sfd = new SaveFileDialog();
            sfd.Filter = "Excel|*.xls";
            sfd.Title = "Save Export File";
            if (sfd.ShowDialog() == DialogResult.OK)
            {
                UltraGridExcelExporter excelExporter = new UltraGridExcelExporter();
                // The exporter writes the grid as it is laid out, so hidden columns and grid
                // formatting follow the grid's current settings.
                excelExporter.Export(grid, sfd.FileName);
            }

        }

        protected void ShowHelp()
        {
            // Kept outside the try block so the error message can show whatever address was built.
            string url = string.Empty;
            try
            {
                // The address joins the partner base URL, the product name with spaces removed,
                // the form's data type and the configured FSPID; a ReviewForm_VisibleChanged
                // address uses the same pattern and should be changed along with it.
                url = string.Format("{0}/{1}/Help.aspx?item={2}&fspid={3}&businessid={4}",
                    ProductConfig.PartnerConfig.Partner_CS_URL,
                    this.ProductName.Replace(" ", ""),
                    GetDataType(),
                    ProductConfig.ApplicationConfig.FSPID,
                    1);

                ProcessStartInfo sInfo = new ProcessStartInfo(url);
                // The address is passed to Process.Start, which hands it to the system to open.
                Process.Start(sInfo);
            }
            catch (Exception ex)
            {
                // If building the address itself failed, such as GetDataType not being overridden,
                // url is still empty and the message shows no address.
                Program.Logger.Error(@"Error Creating Help Web Browser", ex);
                MessageBox.Show(string.Format("Error Opening Browser for help. Use this URL to access Help: \n {0}", url),
                                    "Error",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Error);
            }
        }

        #endregion //Protected Methods

        #region Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.SuspendLayout();
            // 
            // ReviewForm
            // 
            this.ClientSize = new System.Drawing.Size(284, 261);
            this.Name = "ReviewForm";
            this.VisibleChanged += new System.EventHandler(this.ReviewForm_VisibleChanged);
            this.ResumeLayout(false);

        }


        #endregion //Designer generated code

        #region Protected Event Handlers
        /// <summary>
        /// On a visible change of a review form, launch the getting started web browser window if enabled
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ReviewForm_VisibleChanged(object sender, EventArgs e)
        {
            // VisibleChanged fires on both show and hide; only becoming visible opens the getting
            // started page.
            if (Visible)
            {
                // A user setting decides whether the getting started page opens each time a review
                // form appears.
                if (Settings.Default.showGettingStarted)
                {
                    // Built outside any try block, so a GetDataType that is not overridden throws
                    // out of this handler when the setting is on.
                    string uri = string.Format("{0}/{1}/Help.aspx?item={2}&fspid={3}&businessid={4}",
                                               ProductConfig.PartnerConfig.Partner_CS_URL,
                                               ProductName.Replace(" ", ""),
                                               GetDataType(),
                                               ProductConfig.ApplicationConfig.FSPID,
                                               1);
                    // The page loads in the shared web window held by Program rather than in a new
                    // browser, and Show brings that window up.
                    Program.WebWindowFm.SetUrl(uri);
                    Program.WebWindowFm.Show();
                }
            }
        }

        #endregion // Protected Event Handlers  
    }   // class ReviewForm
}	// namespace eZImport

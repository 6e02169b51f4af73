/*
 * Loads a purchase order file into three tables, one each for order headers, order lines and
 * vendors to add, each read through its own file mapping. Duplicate headers are dropped by their
 * reference key, vendor, customer, item and class names are matched against the QBData lists, and
 * each order's total is summed from its lines before the headers are bound to the grid with an
 * Import checkbox. InitializeData must run before any other handler, because they all use the
 * tables, mappings and views it builds. Import then walks the checked rows, adds a missing vendor
 * first when a vendor mapping exists, and sends each order to QuickBooks. The line items form
 * works on shared DataViews that are refiltered by TxnID as the selection changes.
 */
using System;
using System.Data;
using System.IO;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;
using Infragistics;
using System.Collections.Generic;
using System.Drawing;
using AcctingBaseClass;
using System.Linq;
using VelvoTix.CommonClasses.CommonFucntions;

namespace eZImport
{
	public partial class fmPurchaseOrder : ReviewForm
	{
		/// <summary>
		/// Replaced by a fresh instance in InitializeData; exit, home and form close all close it
		/// so it does not outlive this form.
		/// </summary>
		private fmLineItems _lineItemsForm = new fmLineItems();
		private string _fileSelected = "";

		/// <summary>
		/// Created on the first click of the mappings menu item and kept after that.
		/// </summary>
		private fmDataMappings _fmMappings = null;
        public int NumberOfAccounts = 0;
		/// <summary>
		/// Header count after duplicates are removed, set in InitializeData.
		/// </summary>
		public int NumberOfTransactions = 0;


		/// <summary>
		/// Vendor rows read from the same file through the vendor mapping; each kept row gets a
		/// Status of "Existing Vendor" or "New Vendor".
		/// </summary>
		private System.Data.DataTable _vendorsToAdd = null;

		#region Data Member Variables
		/// <summary>
		/// Keyed by RefNumber, or by TxnID when no RefNumber column is mapped; holds each kept
		/// header's summed line amount, starting at zero. The keys also serve to find duplicate
		/// headers.
		/// </summary>
		private Dictionary<string, decimal> _PORefNos = new Dictionary<string, decimal>();
		private DataTable _transactions = null;
		private DataTable _lineItems = null;
		/// <summary>
		/// Stays null unless a data mapping file name is given, and then MapData does nothing.
		/// </summary>
		private DataMappings _dataMappings = null;
		private FileDataMapping _transactionFileMapping = null;
		private FileDataMapping _lineItemFileMapping = null;
		private FileDataMapping _vendorFileMapping = null;
		//list of GridCell objects to be selected
		private List<UltraGridCell> _SelectedCells = new List<UltraGridCell>();

		/// <summary>
		/// Shared with the line items form and refiltered to the selected header's TxnID by several
		/// handlers.
		/// </summary>
		System.Data.DataView _dvLineItems = null;
		System.Data.DataView _dvVendorsToAdd = null;

		/// <summary>
		/// View over QBData.Vendors whose RowFilter is reset by InitializeData and btnImport_Click,
		/// so each use sets its own filter first.
		/// </summary>
		System.Data.DataView _dvVendors = null;

		#endregion

		public fmPurchaseOrder()
		{
			InitializeComponent();
		}

		/// <summary>
		/// Tells the base review form which accounting data type this form handles.
		/// </summary>
		public override AcctingBaseClass.AcctSoftCommon.AccountingDataTypes GetDataType()
		{
			return AcctSoftCommon.AccountingDataTypes.PurchaseOrder;
		}
		public override UltraGrid GetGrid() 
		{ 
			return ugReport;
		}
		/// <summary>
		/// Returns true only when the file holds at least one header; on an empty file a message is
		/// shown and false is returned, but MapData and AcceptChanges still run at the end.
		/// </summary>
		public bool InitializeData(string filename, string fileMappingFileName, string dataMappingFileName)
		{
			bool retval = false;

			bool hasLines = false;
			bool hasVendors = false;
			DataView dvCustomer = null;
			DataView dvItems = null;
            DataView dvClasses = null;

			_dvVendors = new System.Data.DataView(QBData.Vendors);

			// btnHome_Click clears this flag before going back to the owner form, and
			// btnExit_Click sets it again.
			CloseApp = true;

			// Restores the size that the FormClosed handler saves.
			this.Size = Properties.Settings.Default.po_Size;
			

			_transactionFileMapping = new FileDataMapping(fileMappingFileName);
			// The line and vendor mapping names are the base mapping name, an underscore and the
			// type's file abbreviation. A mapping counts as present only when it has more than one
			// row.
			_lineItemFileMapping = new FileDataMapping(fileMappingFileName + "_" + TelleRex.EnumHelper<AcctingBaseClass.AcctSoftCommon.AccountingDataTypes>.GetFileAbbreviation(AcctSoftCommon.AccountingDataTypes.PurchaseOrderLine.ToString()));
			hasLines = _lineItemFileMapping.FileMappings.Rows.Count > 1;
			_vendorFileMapping = new FileDataMapping(fileMappingFileName + "_" + TelleRex.EnumHelper<AcctingBaseClass.AcctSoftCommon.AccountingDataTypes>.GetFileAbbreviation(AcctSoftCommon.AccountingDataTypes.Vendor.ToString()));
			hasVendors = _vendorFileMapping.FileMappings.Rows.Count > 1;


			// A null or empty name leaves _dataMappings null.
			if (dataMappingFileName != null)
			{
				if (dataMappingFileName != "")
					_dataMappings = new DataMappings(dataMappingFileName);
			}
			_fileSelected = filename;
			_transactions = new DataTable();
			// The four status columns are added before the file is read, and TotalAmount, plus
			// TxnID if the mapping lacks it, afterwards.
			_transactions.Columns.Add("Status");
			_transactions.Columns.Add("StatusMessage");
			_transactions.Columns.Add("ListID");
			_transactions.Columns.Add("EditSequence");
			FileReaderBase.ReadDataFile(filename, ref _transactions, _transactionFileMapping.FileMappings);
			_transactions.Columns.Add("TotalAmount", typeof(decimal));
			// TxnID is guaranteed here because the grid handlers and the line filters look rows up
			// by that column.
			if (!_transactions.Columns.Contains("TxnID"))
			{
				_transactions.Columns.Add("TxnID");
			}

			string refNumberOrTxnID = _transactions.Columns.Contains("RefNumber") ? "RefNumber" : "TxnID";

			_lineItems = new DataTable();

			_vendorsToAdd = new System.Data.DataTable();
			// Without a line mapping, _lineItems stays a table with no columns, so every column
			// check below is false and no totals are summed.
			if (hasLines) FileReaderBase.ReadDataFile(filename, ref _lineItems, _lineItemFileMapping.FileMappings);
			if (hasVendors)
			{
				if (!_vendorsToAdd.Columns.Contains("Status")) _vendorsToAdd.Columns.Add("Status");
				if (!_vendorsToAdd.Columns.Contains("StatusMessage")) _vendorsToAdd.Columns.Add("StatusMessage");
				if (!_vendorsToAdd.Columns.Contains("ListID")) _vendorsToAdd.Columns.Add("ListID");
				if (!_vendorsToAdd.Columns.Contains("EditSequence")) _vendorsToAdd.Columns.Add("EditSequence");
				FileReaderBase.ReadDataFile(filename, ref _vendorsToAdd, _vendorFileMapping.FileMappings);
			}


			_fileSelected = filename;

			if (_transactions.Rows.Count == 0)
			{
				MessageBox.Show("The file selected does not contain any transactions.  Please verify your File Mapping and data.  If you need assistance contact support at " + Configuration.ProductConfig.ApplicationConfig.ContactEmail);
			}
			else
			{
				// x counts the original rows while i points at the current row; a removed row lets
				// the next one shift into index i, so i is not advanced. Example: keys A, A, B
				// give row 0 kept (i=1), row 1 removed (i stays 1), then B at index 1 kept; the
				// first copy of a key wins.
				int i = 0;
				int rowCnt = _transactions.Rows.Count;
				for (int x = 0; x < rowCnt; ++x)
				{
					if (_PORefNos.ContainsKey(_transactions.Rows[i][refNumberOrTxnID].ToString()))
					{
						_transactions.Rows.RemoveAt(i);
					}
					else
					{
						_PORefNos.Add(_transactions.Rows[i][refNumberOrTxnID].ToString(), 0.0M);

						if (_transactions.Columns.Contains("VendorRef.FullName"))
						{
							// First looks for exactly one FullName ending in a colon and the
							// file's value, which only matches a name nested under a parent;
							// failing that, for exactly one AccountNumber equal to it. With no
							// match or several matches the file's value is left as it is.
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
						++i;
					}
				}

				Dictionary<string, string> _vendorList = new Dictionary<string, string>();

				// Same index scheme as the header loop, deduplicating vendors by Name; the LIKE
				// pattern has no wildcard, so Status reflects a match on the whole FullName.
				rowCnt = _vendorsToAdd.Rows.Count;
                i = 0;
				for (int x = 0; x < rowCnt; ++x)
				{
					if (_vendorList.ContainsKey(_vendorsToAdd.Rows[i]["Name"].ToString()))
					{
						_vendorsToAdd.Rows.RemoveAt(i);
					}
					else
					{
						
						_dvVendors.RowFilter = string.Format("FullName like '{0}'", CommonFunctions.FilterSafeString(_vendorsToAdd.Rows[i]["Name"].ToString()));
						
						_vendorsToAdd.Rows[i]["Status"] = _dvVendors.Count > 0 ? "Existing Vendor" : "New Vendor";

						_vendorList.Add(_vendorsToAdd.Rows[i]["Name"].ToString(), _vendorsToAdd.Rows[i]["Name"].ToString());
						++i;
					}
				}

				_transactions.AcceptChanges();

				NumberOfTransactions = _transactions.Rows.Count;
				lblFileName.Text = Path.GetFileName(filename);
				lblTransactionNumber.Text = _transactions.Rows.Count.ToString();

				DataView dvTrans = new System.Data.DataView(_transactions);


				decimal totalAmount = 0.00M;

				// Each line adds to the grand total and to its order's entry: Amount when that
				// cell is not empty, else Quantity times Cost when both columns exist. Example:
				// Quantity 3 and Cost 2.50 add 7.50 to both. decimal.Parse throws on text that is
				// not a number.
				bool isAmountColumn = _lineItems.Columns.Contains("Amount");
				bool isCalculationColumns = _lineItems.Columns.Contains("Quantity") && _lineItems.Columns.Contains("Cost");

				// Lookup views are built only for the columns the line mapping supplies.
				bool hasCustomer = _lineItems.Columns.Contains("CustomerRef.FullName");
				if (hasCustomer) dvCustomer = new System.Data.DataView(QBData.CustomersJobs);
				
				bool hasClass = _lineItems.Columns.Contains("ClassRef.FullName");
				if (hasClass) dvClasses = new System.Data.DataView(QBData.Classes);
				
				bool hasItem = _lineItems.Columns.Contains("ItemRef.FullName");
				if (hasItem) dvItems = new System.Data.DataView(QBData.Items);

				foreach (DataRow iRow in _lineItems.Rows)
				{
					if (isAmountColumn && !string.IsNullOrEmpty(iRow["Amount"].ToString()))
					{
						totalAmount += decimal.Parse(iRow["Amount"].ToString());
						// Every line's key must already be in _PORefNos, or the dictionary indexer
						// throws. Both branches key by the line's TxnID.
						_PORefNos[iRow["TxnID"].ToString()] += decimal.Parse(iRow["Amount"].ToString());
					}
					else if (isCalculationColumns)
					{
						totalAmount += decimal.Parse(iRow["Quantity"].ToString()) * decimal.Parse(iRow["Cost"].ToString());
						_PORefNos[iRow["TxnID"].ToString()] += decimal.Parse(iRow["Quantity"].ToString()) * decimal.Parse(iRow["Cost"].ToString());
					}

					if (hasCustomer)
					{
						dvCustomer.RowFilter = "FullName like '%:" + CommonFunctions.FilterSafeString(iRow["CustomerRef.FullName"].ToString()) + "'";
						if (dvCustomer.Count == 1)
						{
							iRow["CustomerRef.FullName"] = dvCustomer[0]["FullName"];
						}
						else
						{
							dvCustomer.RowFilter = "AccountNumber like '" + CommonFunctions.FilterSafeString(iRow["CustomerRef.FullName"].ToString()) + "'";
							if (dvCustomer.Count == 1)
							{
								iRow["CustomerRef.FullName"] = dvCustomer[0]["FullName"];
							}
						}
					}

					// Items and classes are matched only by the nested-name pattern, with no
					// account number fallback.
					if (hasItem)
					{
						dvItems.RowFilter = "FullName like '%:" + CommonFunctions.FilterSafeString(iRow["ItemRef.FullName"].ToString()) + "'";
						if (dvItems.Count == 1)
						{
							iRow["ItemRef.FullName"] = dvItems[0]["FullName"];
						}
					}

					if (hasClass)
					{
						dvClasses.RowFilter = "FullName like '%:" + CommonFunctions.FilterSafeString(iRow["ClassRef.FullName"].ToString()) + "'";
						if (dvClasses.Count == 1)
						{
							iRow["ClassRef.FullName"] = dvClasses[0]["FullName"];
						}
					}

				}

				// Formatted as currency in the current culture.
				lblTotalAmount.Text = string.Format("{0:C2}", totalAmount);

				ugReport.DataSource = _transactions;
				ugReport.DisplayLayout.Override.RowSelectorHeaderStyle = RowSelectorHeaderStyle.Default;

				// The unbound Import column is inserted at position 0 only when the layout does
				// not already have it.
				if (!ugReport.DisplayLayout.Bands[0].Columns.Exists("Import"))
				{
					ugReport.DisplayLayout.Bands[0].Columns.Insert(0, "Import");
					ugReport.DisplayLayout.Bands[0].Columns["Import"].DefaultCellValue = true;
					ugReport.DisplayLayout.Bands[0].Columns["Import"].Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox;
					ugReport.DisplayLayout.Bands[0].Columns["Import"].Width = 25;
					ugReport.DisplayLayout.Bands[0].Columns["Import"].Header.Caption = "Import";
				}

				ugReport.DisplayLayout.Bands[0].Columns["Status"].CellActivation = Activation.NoEdit;
				ugReport.DisplayLayout.Bands[0].Columns["StatusMessage"].Hidden = true;
				ugReport.DisplayLayout.Bands[0].Columns["ListID"].Hidden = true;
				ugReport.DisplayLayout.Bands[0].Columns["EditSequence"].Hidden = true;
				ugReport.DisplayLayout.Bands[0].Columns["TotalAmount"].Format = "C2";
				ugReport.DisplayLayout.Bands[0].Columns["TotalAmount"].CellActivation = Activation.NoEdit;

                // Orders already in QuickBooks are unchecked and marked "Exists"; all others are
                // checked and marked "Ready for Import".
                foreach (UltraGridRow iRow in ugReport.Rows)
                {
                    if (QBData.QbProvider.HasPurchaseOrder(iRow.Cells[refNumberOrTxnID].Value.ToString()))
                    {
                        iRow.Cells["Status"].Value = "Exists";
                        iRow.Cells["StatusMessage"].Value = "Reference Number already exists in QuickBooks.";
                        iRow.ToolTipText = "Reference Number already exists in QuickBooks.";
                        iRow.Cells["Import"].Value = false;
                    }
                    else
                    {
                        iRow.Cells["Status"].Value = "Ready for Import";
                        iRow.Cells["Import"].Value = true;
                        iRow.ToolTipText = "";
                    }

                    // Each grid row's key was added to _PORefNos when its header was kept, so this
                    // lookup finds it.
                    iRow.Cells["TotalAmount"].Value = _PORefNos[iRow.Cells[refNumberOrTxnID].Value.ToString()];
                    iRow.Update();
                }

				// The mappings are applied to headers and lines here; MapData below applies them
				// to the headers a second time.
				if (_dataMappings != null)
				{
					_dataMappings.SetDataForMappings(_transactions);
					_dataMappings.SetDataForMappings(_lineItems);
				}
				_lineItemsForm = new fmLineItems();
				_dvLineItems = new System.Data.DataView(_lineItems);
				_dvVendorsToAdd = new System.Data.DataView(_vendorsToAdd);

				// Until a selection refilters them, these views show only rows whose TxnID matches
				// this literal.
				if (_lineItems.Columns.Contains("TxnID")) _dvLineItems.RowFilter = string.Format("TxnID like '{0}'", "111aaabbb");
				if (_vendorsToAdd.Columns.Contains("TxnID")) _dvVendorsToAdd.RowFilter = string.Format("TxnID like '{0}'", "111aaabbb");

				retval = true;

			}
			// Runs on both the empty and the loaded path, after which every table is committed.
			MapData();
			_transactions.AcceptChanges();
			_lineItems.AcceptChanges();
			_vendorsToAdd.AcceptChanges();
			return retval;
		}

		/// <summary>
		/// Applies the data mappings to the header table only; line items are mapped only inside
		/// InitializeData.
		/// </summary>
		public override void MapData()
		{
			if (_dataMappings != null)
				_dataMappings.SetDataForMappings(_transactions);
		}

		/// <summary>
		/// Owner must have been set by the form that opened this one, since it is shown again here.
		/// </summary>
		private void btnHome_Click(object sender, EventArgs e)
		{
			_lineItemsForm.Close();
			CloseApp = false;
			Owner.Show();
			Close();
		}

		/// <summary>
		/// The Amount summary is added only on the first layout pass, when the band has no
		/// summaries yet. Then each mapping row whose MappingName is set hides its column, and any
		/// other row with a ColumnHeading sets caption, visibility, format and, for list items, a
		/// dropdown. IsVisible and IsList are read with bool.Parse, so they must hold "True" or
		/// "False".
		/// </summary>
		private void ugReport_InitializeLayout(object sender, InitializeLayoutEventArgs e)
		{
			if (e.Layout.Bands[0].Summaries.Count == 0)
			{
				if (_transactions.Columns.Contains("Amount"))
				{
					UltraGridColumn amtColumn = e.Layout.Bands[0].Columns["Amount"];
					SummarySettings ss = e.Layout.Bands[0].Summaries.Add("GrandTotal",
						SummaryType.Sum, amtColumn);
					ss.DisplayFormat = "Total = {0:c}";
					// Align the text to the right inside each summary cell by
					// setting the TextHAlign property of the Appearance object.
					ss.Appearance.TextHAlign = Infragistics.Win.HAlign.Right;
				}
			}
			for (int i = 0; i < _transactionFileMapping.FileMappings.Rows.Count; ++i)
			{
				if (!string.IsNullOrEmpty(_transactionFileMapping.FileMappings.Rows[i]["MappingName"].ToString()))
				{
					ugReport.DisplayLayout.Bands[0].Columns[_transactionFileMapping.FileMappings.Rows[i]["DataItemName"].ToString()].Hidden = true;
				}
				else
				{
					if (!string.IsNullOrEmpty(_transactionFileMapping.FileMappings.Rows[i]["ColumnHeading"].ToString()))
					{
						ugReport.DisplayLayout.Bands[0].Columns[_transactionFileMapping.FileMappings.Rows[i]["DataItemName"].ToString()].Header.Caption = _transactionFileMapping.FileMappings.Rows[i]["ColumnHeading"].ToString();
						ugReport.DisplayLayout.Bands[0].Columns[_transactionFileMapping.FileMappings.Rows[i]["DataItemName"].ToString()].Hidden = !bool.Parse(_transactionFileMapping.FileMappings.Rows[i]["IsVisible"].ToString());
						if (!string.IsNullOrEmpty(_transactionFileMapping.FileMappings.Rows[i]["ColumnFormat"].ToString()))
							ugReport.DisplayLayout.Bands[0].Columns[_transactionFileMapping.FileMappings.Rows[i]["DataItemName"].ToString()].Format = _transactionFileMapping.FileMappings.Rows[i]["ColumnFormat"].ToString();
						if (!string.IsNullOrEmpty(_transactionFileMapping.FileMappings.Rows[i]["IsList"].ToString()))
						{
							if (bool.Parse(_transactionFileMapping.FileMappings.Rows[i]["IsList"].ToString()))
							{
								if (!string.IsNullOrEmpty(_transactionFileMapping.FileMappings.Rows[i]["ListName"].ToString()))
								{
									SetDropDownList(_transactionFileMapping.FileMappings.Rows[i]["DataItemName"].ToString(), _transactionFileMapping.FileMappings.Rows[i]["ListName"].ToString(), e);
								}
							}
						}
					}
				}
			}

		}
		/// <summary>
		/// Commits a pending edit in the active row first, so a just-clicked Import checkbox is
		/// counted.
		/// </summary>
		private void btnImport_Click(object sender, EventArgs e)
		{
			List<string> messagesToDisplay = new List<string>();
			int errorCount = 0;
			int attemptedCount = 0;
			int importedCount = 0;
			ugReport.ActiveRow?.Update();

			dlgImportStatus statusDialog = new dlgImportStatus(0, 0, 0);
			statusDialog.Show();
			statusDialog.TopMost = true;
			// Lets the status dialog paint before the loop takes over the UI thread.
			Application.DoEvents();


			DataView dv = new System.Data.DataView(_transactions);
			string refNumberColumn = string.Empty;


			DataView dvLines = new System.Data.DataView(_lineItems);

			foreach (UltraGridRow iRow in ugReport.Rows)
			{

				if (bool.Parse(iRow.Cells["Import"].Value.ToString()))
				{
                    // Once the demo count passes 4, the demo dialog appears before each further
                    // import; any result other than OK stops the loop, and OK clears the demo
                    // flag.
                    if (Program.IsDemo && Program.DemoImports > 4)
                    {
                        statusDialog.Hide();
                        dlgDemoImportLimit frmDemo = new dlgDemoImportLimit();
                        frmDemo.TopMost = true;
                        statusDialog.Show();

                        frmDemo.something = "1231";

                        if (frmDemo.ShowDialog() != DialogResult.OK)
                        {
                            break;
                        }
                        else { Program.IsDemo = false; }
                    }

					++attemptedCount;

					DataRow dr = ((DataRowView)iRow.ListObject).Row;
					// The line view is refiltered to this order's TxnID only while it still shows
					// rows.
					if (dvLines.Count > 0) dvLines.RowFilter = "TxnID like '" + CommonFunctions.FilterSafeString(iRow.Cells["TxnID"].Value.ToString()) + "'";

					// A vendor is added first only when a vendor mapping exists and the name is
					// not in QBData.Vendors; that needs at least one vendor row with this TxnID,
					// since the first one is used.
					_dvVendors.RowFilter = string.Format("FullName like '{0}'", CommonFunctions.FilterSafeString(dr["VendorRef.FullName"].ToString()));
					if (_vendorFileMapping.FileMappings.Rows.Count > 1 && _dvVendors.Count == 0)
					{
						_dvVendorsToAdd.RowFilter = "TxnID like '" + CommonFunctions.FilterSafeString(iRow.Cells["TxnID"].Value.ToString()) + "'";
						DataRow vendorRow = _dvVendorsToAdd[0].Row;
						QBData.QbProvider.VendorAdd(ref vendorRow);
						if (vendorRow["Status"].ToString() == "Imported")
						{
							// A successful vendor add is written into the cached vendor list, so
							// later orders for the same vendor find it and skip the add; the order
							// itself is sent only after the vendor is in.
							DataRow newVendorRow = QBData.Vendors.NewRow();
							newVendorRow["FullName"] = dr["VendorRef.FullName"];
							newVendorRow["ListID"] = vendorRow["ListID"];
							QBData.Vendors.Rows.Add(newVendorRow);
							QBData.QbProvider.PurchaseOrderAdd(ref dr, ref dvLines);
						}
						else
						{
							dr["Status"] = "Error";
							dr["StatusMessage"] = vendorRow["StatusMessage"];
						}
					}
					else
					{
						QBData.QbProvider.PurchaseOrderAdd(ref dr, ref dvLines);
					}

					// Imported rows are unchecked and locked, so a second Import click does not
					// send them again.
					if (dr["Status"].ToString() == "Imported")
					{
						++importedCount;
						iRow.Cells["Import"].Value = false;
						iRow.Activation = Activation.NoEdit;
						iRow.Appearance.BackColor2 = Color.White;
						iRow.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.None;
                        if (Program.IsDemo) Program.DemoImports++;
                    }
					else
					{
						// Failed rows get a salmon gradient and the status from the provider; the
						// message stays in StatusMessage for the Status cell click.
						iRow.Appearance.BackColor2 = Color.Salmon;
						iRow.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
						iRow.Cells["Status"].Value = dr["Status"];
						iRow.ToolTipText = "Click on Status for Details.";
						++errorCount;
					}
				}
				// The counters and the Cancel check run after every grid row, checked or not.
				_transactions.AcceptChanges();
				statusDialog.AttemptLbl.Text = attemptedCount.ToString();
				statusDialog.ErrLbl.Text = errorCount.ToString();
				statusDialog.ImportLbl.Text = importedCount.ToString();
				statusDialog.Refresh();
				System.Windows.Forms.Application.DoEvents();

				if (statusDialog.DialogResult == DialogResult.Cancel)
				{
					break;
				}
				iRow.Update();
			}
		}

		private void btnExit_Click(object sender, EventArgs e)
		{
			_lineItemsForm.Close();
            CloseApp = true;
            Close();
		}

		/// <summary>
		/// Commits the table after every grid action, not only after a paste.
		/// </summary>
		private void ugReport_AfterPerformAction(object sender, AfterUltraGridPerformActionEventArgs e)
		{
			IDataObject clipboard = Clipboard.GetDataObject();
			if (e.UltraGridAction == UltraGridAction.Paste)
			{
				UltraGrid grid = (UltraGrid)sender;

				//loop through current selected cells and assign value
				foreach (UltraGridCell cell in ugReport.Selected.Cells)
				{
					// A single clipboard value goes into every selected cell. A block of cells
					// (tabs or line breaks) is left as the grid pasted it, cell by cell.
					if (clipboard.GetDataPresent(DataFormats.Text) && ((string)clipboard.GetData(DataFormats.Text)).TrimEnd('\r', '\n').IndexOfAny(new[] { '\t', '\n' }) < 0)
						cell.Value = (string)clipboard.GetData(DataFormats.Text);
				}

			}
			_transactions.AcceptChanges();

		}

		private void ugReport_ClickCell(object sender, ClickCellEventArgs e)
		{
			// A message box appears only when the row holds a StatusMessage.
			if (e.Cell.Column.Key.ToString() == "Status"
				&& !string.IsNullOrEmpty(e.Cell.Row.Cells["StatusMessage"].Value.ToString()))
			{
				MessageBox.Show(e.Cell.Row.Cells["StatusMessage"].Value.ToString(), "Error in Import", MessageBoxButtons.OK, MessageBoxIcon.Error);
			}
		}

		/// <summary>
		/// The button text holds the state. With "Select All" the user is asked; Yes checks every
		/// row, while No checks only "Ready for Import" and "Error" rows and leaves the rest as
		/// they are. With "Deselect All" every row is unchecked. The text then flips.
		/// </summary>
		private void btnSelect_Click(object sender, EventArgs e)
		{
			bool resp = false;
			if (btnSelect.Text.Equals("Select All")) resp = (MessageBox.Show("Do you want to select all transactions?", "Question", MessageBoxButtons.YesNo) == DialogResult.Yes);
			foreach (UltraGridRow iRow in ugReport.Rows)
			{
				if ((iRow.Cells["Status"].Value.ToString().Equals("Ready for Import") ||
					iRow.Cells["Status"].Value.ToString().Equals("Error")) || resp)
				{
					iRow.Cells["Import"].Value = (bool)btnSelect.Text.Equals("Select All");
				}
				else
				{
					if (btnSelect.Text.Equals("Deselect All")) iRow.Cells["Import"].Value = false;
				}
				iRow.Update();
			}
			btnSelect.Text = btnSelect.Text.Equals("Select All") ? "Deselect All" : "Select All";
		}

		private void tsmMappings_Click(object sender, EventArgs e)
		{


			if (_fmMappings == null)
				_fmMappings = new fmDataMappings();
		}

		private void tsmPreferences_Click(object sender, EventArgs e)
		{


		}

		/// <summary>
		/// Uses the first selected row; unlike the selection handler, it does not refilter the
		/// vendor view.
		/// </summary>
		private void btnLines_Click(object sender, EventArgs e)
		{
			if (ugReport.Selected.Rows.Count > 0)
			{
				if (_dvLineItems.Table.Columns.Contains("TxnID")) _dvLineItems.RowFilter = string.Format("TxnID like '{0}'", CommonFunctions.FilterSafeString(ugReport.Selected.Rows[0].Cells["TxnID"].Value.ToString()));
				// The line items form receives whether this order was already imported.
				bool isImported = (ugReport.Selected.Rows[0].Cells["Status"].Text == "Imported");

				_lineItemsForm.InitializeData(_dvLineItems, _lineItemFileMapping, null, null,
					_dvVendorsToAdd, _vendorFileMapping, null, null,
					AcctSoftCommon.AccountingDataTypes.PurchaseOrderLine, isImported);
				_lineItemsForm.Show();


			}
			else
			{
				MessageBox.Show("Select row to display lines.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information);
			}
		}

		private void fmReviewBill_FormClosed(object sender, FormClosedEventArgs e)
		{
			_lineItemsForm.Close();
			// Saved so InitializeData can restore the size next time.
			Properties.Settings.Default.po_Size = this.Size;
			Properties.Settings.Default.Save();
		}

		/// <summary>
		/// Keeps the open line items form following the first selected row; nothing happens while
		/// it is hidden.
		/// </summary>
		private void ugReport_AfterSelectChange(object sender, AfterSelectChangeEventArgs e)
		{
			if (_lineItemsForm.Visible && ugReport.Selected.Rows.Count > 0)
			{
				if (_dvLineItems.Table.Columns.Contains("TxnID")) _dvLineItems.RowFilter = string.Format("TxnID like '{0}'", CommonFunctions.FilterSafeString(ugReport.Selected.Rows[0].Cells["TxnID"].Value.ToString()));
				if (_dvVendorsToAdd.Table.Columns.Contains("TxnID")) _dvVendorsToAdd.RowFilter = string.Format("TxnID like '{0}'", CommonFunctions.FilterSafeString(ugReport.Selected.Rows[0].Cells["TxnID"].Value.ToString()));

				bool isImported = (ugReport.Selected.Rows[0].Cells["Status"].Text == "Imported");
				_lineItemsForm.InitializeData(_dvLineItems, _lineItemFileMapping, null, null,
					_dvVendorsToAdd, _vendorFileMapping, null, null,
					AcctSoftCommon.AccountingDataTypes.PurchaseOrderLine, isImported);
			}
		}

		private void tsmHelp_Click(object sender, EventArgs e)
		{
			ShowHelp();
		}
		/// <summary>
		/// Needs at least one grid row, as column checks read row 0's cells. Row colors are reset
		/// first, then each mapped column that is a list item or required is checked over all rows,
		/// with IsList and IsRequired read as bool.
		/// </summary>
		private void btnValidateItems_Click(object sender, EventArgs e)
		{
			DataView dv = new System.Data.DataView(_transactionFileMapping.FileMappings);
			foreach (UltraGridRow iRow in ugReport.Rows)
			{
				iRow.Appearance.BackColor2 = Color.White;
				iRow.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.None;
				iRow.Cells["Status"].Appearance.BackColor2 = Color.White;
				iRow.Cells["Status"].Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			}

			bool showMsg = true;
			for (int colCnt = 0; colCnt < ugReport.Rows[0].Cells.Count; colCnt++)
			{
				UltraGridCell iCell = ugReport.Rows[0].Cells[colCnt];
				string key = iCell.Column.Key;
				string caption = iCell.Column.Header.Caption;

				dv.RowFilter = string.Format("DataItemName like '{0}'", CommonFunctions.FilterSafeString(key));
				if (dv.Count > 0)
				{
					if ((bool)dv[0]["IsList"] || (bool)dv[0]["IsRequired"])
					{
						showMsg = (ValidateDataInColumn(ugReport, colCnt, (TranMappings.ExcelCSVMappingRow)dv[0].Row) ? showMsg : false);
					}
				}
			}

			// ValidateLines returning true counts as line errors here; such orders get a salmon
			// Status cell and a StatusMessage.
			bool hasLineErrors = true;
			foreach (UltraGridRow transaction in ugReport.Rows)
			{
				_dvLineItems.RowFilter = string.Format("TxnID like '{0}'", CommonFunctions.FilterSafeString(transaction.Cells["TxnID"].Value.ToString()));
				// The vendor filter is cleared first so Count covers all vendor rows; the TxnID
				// filter is applied only if any exist.
				_dvVendorsToAdd.RowFilter = "";
				if (_dvVendorsToAdd.Count > 0) _dvVendorsToAdd.RowFilter = "TxnID like '" + CommonFunctions.FilterSafeString(transaction.Cells["TxnID"].Value.ToString()) + "'";

				_lineItemsForm.InitializeData(_dvLineItems, _lineItemFileMapping, null, null,
						_dvVendorsToAdd, _vendorFileMapping, null, null,
						AcctSoftCommon.AccountingDataTypes.PurchaseOrderLine, true);

				hasLineErrors = _lineItemsForm.ValidateLines();

				if (hasLineErrors)
				{
					transaction.Cells["Status"].Appearance.BackColor2 = Color.Salmon;
					transaction.Cells["Status"].Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
					transaction.Cells["StatusMessage"].Value = "Invalid Lines or Vendor Information";
					transaction.ToolTipText = "Click on Status for Details.";
				}
				showMsg = hasLineErrors ? false : showMsg;
				transaction.Update();
			}

			// The success message shows only when no column and no order's lines failed.
			if (showMsg)
				MessageBox.Show("QuickBooks List data is valid.");
		}


	}
}

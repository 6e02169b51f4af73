/*
 * Gathers the import settings and turns them into a connected review screen. The static Choices
 * table feeds the type list, which LoadImportTypes filters for the company kind. Each change of
 * type or kind rebuilds the value mapping list from the files in the data folder. OK validates the
 * input, then Connect sets the shared QBData state for the chosen kind and company, and OpenScreen
 * picks and loads a screen by the choice's screen type. Add Company takes the lowest free numeric
 * file id, signs in through a new provider, then saves and rebinds the company list.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using AcctingBaseClass;
using AcctingBaseClass.AcctSoftCommon;
using TelleRex;
using eZImport.Properties;

namespace eZImport
{
    /// <summary>
    /// The main window. The user picks what to import, the file, its mapping file (and a saved
    /// value mapping, if any) and the company: desktop, or an online company from
    /// qboCompanies.config. OK connects, loads the review screen for the type and shows it owned by
    /// this form, which hides until the screen's "Select New File" shows it again. Closing this
    /// form ends the program.
    /// </summary>
    public class dlgSelectImportType : Form
    {
        /// <summary>
        /// One entry of the import type list: its text, the type the review screen reports (its
        /// GetDataType), and whether the file is a bank file read through the bank reader.
        /// </summary>
        private class ImportChoice
        {
            public string Text;
            public AccountingDataTypes ScreenType;
            public bool BankFile;
            /// <summary>
            /// Items are added to the combo as objects, so this text is what the list shows.
            /// </summary>
            public override string ToString() { return Text; }
        }

        private static ImportChoice Choice(AccountingDataTypes listType, AccountingDataTypes screenType, bool bankFile = false)
        {
            // The text comes from the list type, while the screen is chosen by ScreenType. For
            // example, BillImport names the entry but BillsChecksCardChgs picks the bill screen.
            // Bank-file entries share the plain entry's text and add a suffix.
            string text = EnumHelper<AccountingDataTypes>.GetListDescription(listType.ToString());
            return new ImportChoice { Text = bankFile ? text + " from a bank file" : text, ScreenType = screenType, BankFile = bankFile };
        }

        /// <summary>
        /// The order here is the order in the combo, and the first entry (Invoice) is the fallback
        /// selection in LoadImportTypes. Each bank and credit card pair differs only in BankFile.
        /// </summary>
        private static readonly ImportChoice[] Choices =
        {
            Choice(AccountingDataTypes.Invoice, AccountingDataTypes.Invoice),
            Choice(AccountingDataTypes.SalesOrder, AccountingDataTypes.SalesOrder),
            Choice(AccountingDataTypes.SalesReceipt, AccountingDataTypes.SalesReceipt),
            Choice(AccountingDataTypes.JournalEntry, AccountingDataTypes.JournalEntry),
            Choice(AccountingDataTypes.PurchaseOrder, AccountingDataTypes.PurchaseOrder),
            Choice(AccountingDataTypes.BillImport, AccountingDataTypes.BillsChecksCardChgs),
            Choice(AccountingDataTypes.BankImport, AccountingDataTypes.BankAccount),
            Choice(AccountingDataTypes.BankImport, AccountingDataTypes.BankAccount, true),
            Choice(AccountingDataTypes.CreditCardImport, AccountingDataTypes.CreditCard),
            Choice(AccountingDataTypes.CreditCardImport, AccountingDataTypes.CreditCard, true),
            Choice(AccountingDataTypes.Customer, AccountingDataTypes.Customers),
            Choice(AccountingDataTypes.Vendor, AccountingDataTypes.Vendors),
            Choice(AccountingDataTypes.Employee, AccountingDataTypes.Employees),
            Choice(AccountingDataTypes.OtherName, AccountingDataTypes.OtherNames),
        };

        /// <summary>
        /// Maps a file id to a company name, as read from qboCompanies.config under DataLocation.
        /// The company combo shows Value and returns Key. Ids added by btnAddCompany are numbers
        /// written as strings.
        /// </summary>
        private Dictionary<string, string> _companies;

        private ComboBox cboImportType;
        private TextBox txtFile;
        private Button btnBrowseFile;
        private TextBox txtMapping;
        private Button btnBrowseMapping;
        private ComboBox cboDataMapping;
        private RadioButton rbDesktop;
        private RadioButton rbOnline;
        private ComboBox cboCompany;
        private Button btnAddCompany;
        private Button btnOK;
        private Button btnExit;

        public dlgSelectImportType()
        {
            InitializeComponent();
            _companies = QboCompanies.GetQboCompanies(Settings.Default.DataLocation);
            LoadCompanies(null);
            // rbOnline starts unchecked, so checking rbDesktop raises no CheckedChanged on it. The
            // handler is therefore called directly to fill the type and value mapping lists.
            rbDesktop.Checked = true;
            rbOnline_CheckedChanged(this, EventArgs.Empty);
        }

        private void LoadCompanies(string selectedFileId)
        {
            // ToList copies the dictionary. The combo is unbound and given a new copy here, so any
            // later change to _companies needs another call, as btnAddCompany makes.
            cboCompany.DataSource = null;
            cboCompany.DisplayMember = "Value";
            cboCompany.ValueMember = "Key";
            cboCompany.DataSource = _companies.ToList();
            // With no id given, the combo keeps the first company that binding selects.
            if (selectedFileId != null) cboCompany.SelectedValue = selectedFileId;
        }

        /// <summary>
        /// Lists the value mappings that fmDataMappings saved for the chosen type and kind of
        /// company (DataLocation\DataMappings or qboDataMappings, name.evretix_d_abbreviation).
        /// </summary>
        private void LoadDataMappings()
        {
            // "(none)" is always the first entry, so the list is never empty, even with no type
            // chosen or no folder present.
            var items = new List<KeyValuePair<string, string>> { new KeyValuePair<string, string>(string.Empty, "(none)") };
            ImportChoice choice = cboImportType.SelectedItem as ImportChoice;
            string folder = Path.Combine(Settings.Default.DataLocation, rbOnline.Checked ? "qboDataMappings" : "DataMappings");
            if (choice != null && Directory.Exists(folder))
            {
                // For a screen type with abbreviation A, the pattern is *.evretix_d_A. Because the
                // screen type, not the list type, picks A, both bank entries list the same files.
                string pattern = "*.evretix_d_" + EnumHelper<AccountingDataTypes>.GetFileAbbreviation(choice.ScreenType.ToString());
                foreach (string file in Directory.GetFiles(folder, pattern))
                    items.Add(new KeyValuePair<string, string>(file, Path.GetFileNameWithoutExtension(file)));
            }
            cboDataMapping.DataSource = null;
            cboDataMapping.DisplayMember = "Value";
            cboDataMapping.ValueMember = "Key";
            cboDataMapping.DataSource = items;
        }

        /// <summary>Points the online provider at the configured host, when one is set.</summary>
        private static void SetOnlineHost()
        {
            // With no base URL, the method returns before touching any provider setting, so the
            // other four Qbo settings take no effect.
            if (string.IsNullOrEmpty(Settings.Default.QboBaseUrl)) return;
            AcctSoftBaseClass.UseProvidedKeys = true;
            QboProvider.ProvidedBaseURL = Settings.Default.QboBaseUrl;
            QboProvider.ProvideOAuthSite = Settings.Default.QboOAuthSite;
            QboProvider.ProvidedDiscoveryUri = Settings.Default.QboDiscoveryUri;
            QboProvider.ProvidedClientId = Settings.Default.QboClientId;
            QboProvider.ProvidedClientSecret = Settings.Default.QboClientSecret;
        }

        private void Connect()
        {
            bool online = rbOnline.Checked;
            // The desktop branch of InitializeConnection keeps any provider it finds, so one of the
            // other kind is closed and dropped first.
            if (QBData.IsQbo != online && QBData.QbProvider != null)
            {
                QBData.CloseConnection();
                QBData.QbProvider = null;
            }
            // IsQbo is set only after the check above, because that check compares the old kind
            // with the new one.
            QBData.IsQbo = online;
            if (online)
            {
                SetOnlineHost();
                // SelectedValue is the company's file id key; btnOK has already refused a null
                // one.
                QBData.QboFileId = (string)cboCompany.SelectedValue;
            }
            QBData.InitializeConnection();
        }

        /// <summary>Creates the review screen for the choice and loads the file; null when it holds nothing to import.</summary>
        private ReviewForm OpenScreen(ImportChoice choice, string file, string mapping, string dataMapping)
        {
            ReviewForm screen;
            bool loaded;
            switch (choice.ScreenType)
            {
                case AccountingDataTypes.Invoice:
                case AccountingDataTypes.SalesOrder:
                case AccountingDataTypes.SalesReceipt:
                    // The three sales types share one screen, told apart by the type passed to
                    // InitializeData.
                    fmARImport arImport = new fmARImport();
                    screen = arImport;
                    loaded = arImport.InitializeData(file, mapping, dataMapping, choice.ScreenType);
                    break;
                case AccountingDataTypes.JournalEntry:
                    fmJournalEntry journalEntry = new fmJournalEntry();
                    screen = journalEntry;
                    loaded = journalEntry.InitializeData(file, mapping, dataMapping, choice.ScreenType);
                    break;
                case AccountingDataTypes.PurchaseOrder:
                    fmPurchaseOrder purchaseOrder = new fmPurchaseOrder();
                    screen = purchaseOrder;
                    loaded = purchaseOrder.InitializeData(file, mapping, dataMapping);
                    break;
                case AccountingDataTypes.BillsChecksCardChgs:
                    fmReviewBill bill = new fmReviewBill();
                    screen = bill;
                    loaded = bill.InitializeData(file, mapping, dataMapping);
                    break;
                case AccountingDataTypes.BankAccount:
                case AccountingDataTypes.CreditCard:
                    fmStatement statement = new fmStatement();
                    screen = statement;
                    // A bank-file choice loads through the bank reader; the plain choice of the
                    // same type uses the mapped file reader.
                    loaded = choice.BankFile
                        ? statement.InitializeBankFileData(file, mapping, dataMapping, choice.ScreenType)
                        : statement.InitializeData(file, mapping, dataMapping, choice.ScreenType);
                    break;
                // From Choices, this branch gets Customers, Vendors, Employees and OtherNames,
                // each handed to fmEntity with its type.
                default:
                    fmEntity entity = new fmEntity(choice.ScreenType);
                    screen = entity;
                    loaded = entity.InitializeData(file, mapping, dataMapping);
                    break;
            }
            // A screen that loaded nothing is disposed without being shown, and the null return
            // keeps this form on screen.
            if (loaded) return screen;
            screen.Dispose();
            return null;
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            ImportChoice choice = cboImportType.SelectedItem as ImportChoice;
            // Only existence on disk is checked, so a path typed by hand is accepted too.
            if (choice == null || !File.Exists(txtFile.Text) || !File.Exists(txtMapping.Text))
            {
                MessageBox.Show("Select the import type, the file to import and its mapping file.", Text);
                return;
            }
            // SelectedValue is null when no online company has been added yet.
            if (rbOnline.Checked && cboCompany.SelectedValue == null)
            {
                MessageBox.Show("Select an online company, or add one.", Text);
                return;
            }
            Cursor = Cursors.WaitCursor;
            try
            {
                // Connect runs before the screen is built, so QBData already matches the chosen
                // kind and company when the screen loads.
                Connect();
                ReviewForm screen = OpenScreen(choice, txtFile.Text, txtMapping.Text, (string)cboDataMapping.SelectedValue);
                // Returning here still runs the finally block, which restores the cursor.
                if (screen == null) return;
                Hide();
                // The screen is owned by this form, which stays hidden until the screen shows it
                // again.
                screen.Show(this);
            }
            catch (Exception ex)
            {
                // Failures in Connect or loading are logged and reported, and this form stays
                // visible for another try.
                Program.Logger.Error("Error opening the import screen.", ex);
                MessageBox.Show("Error opening the import screen.  Error: " + ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                Cursor = Cursors.Default;
            }
        }

        /// <summary>
        /// Adds an online company: a new file id, whose provider runs the sign-in and stores the
        /// token file; the company's name is then read and saved with the id in qboCompanies.config.
        /// </summary>
        private void btnAddCompany_Click(object sender, EventArgs e)
        {
            // Finds the lowest unused id. For example, with ids "1", "2" and "4" the loop stops at
            // 3. This also means Add below never meets a duplicate key.
            int id = 1;
            while (_companies.ContainsKey(id.ToString())) id++;
            string fileId = id.ToString();
            Cursor = Cursors.WaitCursor;
            try
            {
                SetOnlineHost();
                QboProvider provider = new QboProvider(Settings.Default.DataLocation, fileId);
                // An empty RealmId means no company was linked; nothing is added or saved, and the
                // cursor is still restored.
                if (string.IsNullOrEmpty(provider.RealmId)) return;
                _companies.Add(fileId, provider.GetQboCompanyName());
                QboCompanies.SaveQboCompanies(_companies, Settings.Default.DataLocation);
                // Rebinds the copied list and selects the company just added.
                LoadCompanies(fileId);
            }
            catch (Exception ex)
            {
                Program.Logger.Error("Error adding an online company.", ex);
                MessageBox.Show("Error adding the company.  Error: " + ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                Cursor = Cursors.Default;
            }
        }

        private void btnBrowseFile_Click(object sender, EventArgs e)
        {
            OpenFileDialog ofd = new OpenFileDialog();
            ofd.Filter = "Import files|*.csv;*.etx;*.xls;*.xlsx;*.qif;*.qfx;*.ofx;*.qbo|All files|*.*";
            ofd.Title = "Select File to Import";
            if (ofd.ShowDialog(this) == DialogResult.OK) txtFile.Text = ofd.FileName;
        }

        private void btnBrowseMapping_Click(object sender, EventArgs e)
        {
            OpenFileDialog ofd = new OpenFileDialog();
            ofd.Filter = "All files|*.*";
            ofd.Title = "Select Mapping File";
            if (ofd.ShowDialog(this) == DialogResult.OK) txtMapping.Text = ofd.FileName;
        }

        private void rbOnline_CheckedChanged(object sender, EventArgs e)
        {
            // The company controls only apply to online. Types are reloaded before value mappings
            // because LoadDataMappings reads the selected type.
            cboCompany.Enabled = rbOnline.Checked;
            btnAddCompany.Enabled = rbOnline.Checked;
            LoadImportTypes();
            LoadDataMappings();
        }

        /// <summary>
        /// Lists the import types the chosen kind of company takes: the online one keeps no sales
        /// orders and no other names. The chosen type stays chosen where it is still listed.
        /// </summary>
        private void LoadImportTypes()
        {
            object chosen = cboImportType.SelectedItem;
            cboImportType.Items.Clear();
            cboImportType.Items.AddRange(Choices.Where(c => !rbOnline.Checked ||
                (c.ScreenType != AccountingDataTypes.SalesOrder && c.ScreenType != AccountingDataTypes.OtherNames)).ToArray());
            // Contains compares references, and the items are the same objects from the static
            // Choices, so a still-listed choice is found again. For example, SalesOrder falls back
            // to Invoice on a switch to online.
            cboImportType.SelectedItem = chosen != null && cboImportType.Items.Contains(chosen) ? chosen : cboImportType.Items[0];
        }

        private void dlgSelectImportType_Shown(object sender, EventArgs e)
        {
            // Shows Program's web window, when one exists, once this form has appeared.
            if (Program.WebWindowFm != null) Program.WebWindowFm.Show();
        }

        protected override void OnFormClosed(FormClosedEventArgs e)
        {
            base.OnFormClosed(e);
            // Exit or the close box ends the program through CloseApplication; the call is skipped
            // when the close comes from Application.Exit itself.
            if (e.CloseReason != CloseReason.ApplicationExitCall) Program.CloseApplication();
        }

        /// <summary>
        /// The six captions fill rows 0 to 5 of column 0. Row 6 holds the OK and Exit buttons
        /// across columns 1 and 2, and type changes rebuild the value mapping list.
        /// </summary>
        private void InitializeComponent()
        {
            TableLayoutPanel table = new TableLayoutPanel();
            FlowLayoutPanel companyKind = new FlowLayoutPanel();
            FlowLayoutPanel buttons = new FlowLayoutPanel();
            this.cboImportType = new ComboBox();
            this.txtFile = new TextBox();
            this.btnBrowseFile = new Button();
            this.txtMapping = new TextBox();
            this.btnBrowseMapping = new Button();
            this.cboDataMapping = new ComboBox();
            this.rbDesktop = new RadioButton();
            this.rbOnline = new RadioButton();
            this.cboCompany = new ComboBox();
            this.btnAddCompany = new Button();
            this.btnOK = new Button();
            this.btnExit = new Button();
            table.SuspendLayout();
            this.SuspendLayout();
            // 
            // table
            // 
            table.ColumnCount = 3;
            table.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(SizeType.Absolute, 120F));
            table.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(SizeType.Percent, 100F));
            table.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(SizeType.Absolute, 110F));
            table.Dock = DockStyle.Fill;
            table.Padding = new Padding(8);
            table.RowCount = 7;
            string[] captions = { "Import type:", "File to import:", "Mapping file:", "Value mapping:", "Company:", "Online company:" };
            for (int i = 0; i < captions.Length; i++)
                table.Controls.Add(new Label { Text = captions[i], AutoSize = true, Anchor = AnchorStyles.Left }, 0, i);
            table.Controls.Add(this.cboImportType, 1, 0);
            table.Controls.Add(this.txtFile, 1, 1);
            table.Controls.Add(this.btnBrowseFile, 2, 1);
            table.Controls.Add(this.txtMapping, 1, 2);
            table.Controls.Add(this.btnBrowseMapping, 2, 2);
            table.Controls.Add(this.cboDataMapping, 1, 3);
            table.Controls.Add(companyKind, 1, 4);
            table.Controls.Add(this.cboCompany, 1, 5);
            table.Controls.Add(this.btnAddCompany, 2, 5);
            table.Controls.Add(buttons, 1, 6);
            table.SetColumnSpan(buttons, 2);
            // 
            // cboImportType, cboDataMapping, cboCompany
            // 
            foreach (ComboBox combo in new[] { this.cboImportType, this.cboDataMapping, this.cboCompany })
            {
                combo.DropDownStyle = ComboBoxStyle.DropDownList;
                combo.Dock = DockStyle.Fill;
            }
            this.cboImportType.Name = "cboImportType";
            this.cboImportType.SelectedIndexChanged += (s, e) => LoadDataMappings();
            this.cboDataMapping.Name = "cboDataMapping";
            this.cboCompany.Name = "cboCompany";
            // 
            // txtFile, txtMapping
            // 
            this.txtFile.Name = "txtFile";
            this.txtFile.Dock = DockStyle.Fill;
            this.txtMapping.Name = "txtMapping";
            this.txtMapping.Dock = DockStyle.Fill;
            // 
            // btnBrowseFile, btnBrowseMapping, btnAddCompany
            // 
            this.btnBrowseFile.Name = "btnBrowseFile";
            this.btnBrowseFile.Text = "Browse...";
            this.btnBrowseFile.Click += new EventHandler(this.btnBrowseFile_Click);
            this.btnBrowseMapping.Name = "btnBrowseMapping";
            this.btnBrowseMapping.Text = "Browse...";
            this.btnBrowseMapping.Click += new EventHandler(this.btnBrowseMapping_Click);
            this.btnAddCompany.Name = "btnAddCompany";
            this.btnAddCompany.Text = "Add Company";
            this.btnAddCompany.AutoSize = true;
            this.btnAddCompany.Click += new EventHandler(this.btnAddCompany_Click);
            // 
            // companyKind: rbDesktop, rbOnline
            // 
            companyKind.AutoSize = true;
            companyKind.Controls.Add(this.rbDesktop);
            companyKind.Controls.Add(this.rbOnline);
            this.rbDesktop.Name = "rbDesktop";
            this.rbDesktop.Text = "Desktop";
            this.rbDesktop.AutoSize = true;
            this.rbOnline.Name = "rbOnline";
            this.rbOnline.Text = "Online";
            this.rbOnline.AutoSize = true;
            this.rbOnline.CheckedChanged += new EventHandler(this.rbOnline_CheckedChanged);
            // 
            // buttons: btnOK, btnExit
            // 
            buttons.Dock = DockStyle.Fill;
            buttons.FlowDirection = FlowDirection.RightToLeft;
            buttons.Controls.Add(this.btnExit);
            buttons.Controls.Add(this.btnOK);
            this.btnOK.Name = "btnOK";
            this.btnOK.Text = "OK";
            this.btnOK.Click += new EventHandler(this.btnOK_Click);
            this.btnExit.Name = "btnExit";
            this.btnExit.Text = "Exit";
            this.btnExit.Click += (s, e) => Close();
            // 
            // dlgSelectImportType
            // 
            this.AcceptButton = this.btnOK;
            this.ClientSize = new Size(560, 215);
            this.Controls.Add(table);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.StartPosition = FormStartPosition.CenterScreen;
            this.Name = "dlgSelectImportType";
            this.Text = Program.ProductName;
            this.Shown += new EventHandler(this.dlgSelectImportType_Shown);
            table.ResumeLayout(false);
            table.PerformLayout();
            this.ResumeLayout(false);
        }
    }
}

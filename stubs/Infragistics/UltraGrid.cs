// Stand-in for the vendor's grid/tab controls (namespace Infragistics.Win.UltraWinGrid).
// This file: the grid control - a WinForms DataGridView in virtual mode showing the bound list
// (DataTable, DataView, DataSet + DataMember, BindingSource) through the layout model - its rows
// and cells, and the drop-down combo that a column can use as its editor.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinGrid
{
    /// <summary>What the grid and the combo share: the data source, the bound list and the layout.</summary>
    public abstract class UltraGridBase : Control, ISupportInitialize
    {
        private object dataSource;
        private string dataMember = "";
        private bool initializing, bindPending;
        internal IList List;
        internal PropertyDescriptorCollection Fields = new PropertyDescriptorCollection(null);

        protected UltraGridBase() { DisplayLayout = new UltraGridLayout(this); }

        public UltraGridLayout DisplayLayout { get; }
        public object DataSource { get => dataSource; set { dataSource = value; Bind(); } }
        public string DataMember { get => dataMember; set { dataMember = value ?? ""; Bind(); } }

        public void BeginInit() => initializing = true;

        public void EndInit()
        {
            initializing = false;
            if (bindPending) Bind(); else OnLayoutChanged();
        }

        private void Bind()
        {
            if (initializing) { bindPending = true; return; }
            bindPending = false;
            if (List is IBindingList old) old.ListChanged -= ListChanged;
            List = ResolveList(dataSource, dataMember);
            if (List is IBindingList bl) bl.ListChanged += ListChanged;
            Fields = List is ITypedList typed ? typed.GetItemProperties(null)
                   : List != null && List.Count > 0 ? TypeDescriptor.GetProperties(List[0])
                   : new PropertyDescriptorCollection(null);
            DisplayLayout.Bands[0].Columns.Bind(Fields);
            OnBound();
        }

        private static IList ResolveList(object source, string member)
        {
            if (source is DataSet ds)
            {
                var table = string.IsNullOrEmpty(member) ? (ds.Tables.Count > 0 ? ds.Tables[0] : null) : ds.Tables[member];
                return table?.DefaultView;
            }
            if (source is IListSource ls) return ls.GetList();
            return source as IList;
        }

        private void ListChanged(object sender, ListChangedEventArgs e)
        {
            if (e.ListChangedType == ListChangedType.PropertyDescriptorAdded ||
                e.ListChangedType == ListChangedType.PropertyDescriptorDeleted ||
                e.ListChangedType == ListChangedType.PropertyDescriptorChanged)
            {
                Fields = ((ITypedList)List).GetItemProperties(null);
                DisplayLayout.Bands[0].Columns.Bind(Fields);
            }
            OnListChanged(e);
        }

        protected virtual void OnBound() { }
        protected virtual void OnListChanged(ListChangedEventArgs e) { }
        internal virtual void OnLayoutChanged() { }
    }

    /// <summary>A drop-down list of the rows of its data source, used as a column's editor.</summary>
    public class UltraCombo : UltraGridBase
    {
        public string DisplayMember { get; set; }
        public string ValueMember { get; set; }
        public AutoCompleteMode AutoCompleteMode { get; set; }

        internal IEnumerable<string> Texts()
        {
            if (List == null) yield break;
            var field = string.IsNullOrEmpty(DisplayMember) ? null : Fields.Find(DisplayMember, true);
            foreach (var item in List)
                yield return Convert.ToString(field != null ? field.GetValue(item) : item);
        }
    }

    public class UltraGrid : UltraGridBase
    {
        private readonly GridView view;
        private readonly Label footer;
        private readonly Dictionary<object, UltraGridRow> rows = new Dictionary<object, UltraGridRow>(RefComparer.Instance);
        private UltraGridRow templateRow;
        private int[] order;                 // display position -> list index, while sorted
        private bool sortDescending, syncPosted;
        internal UltraGridColumn SortColumn;
        internal object PendingNew;          // item added from the template row, not yet committed

        public UltraGrid()
        {
            view = new GridView(this)
            {
                Dock = DockStyle.Fill, VirtualMode = true, AutoGenerateColumns = false,
                AllowUserToAddRows = false, AllowUserToDeleteRows = false, AllowUserToResizeRows = false,
                SelectionMode = DataGridViewSelectionMode.RowHeaderSelect, MultiSelect = true,
                EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2, RowHeadersWidth = 24,
                BackgroundColor = SystemColors.Window, ShowCellToolTips = true,
            };
            footer = new Label { Dock = DockStyle.Bottom, Height = 20, Visible = false, TextAlign = ContentAlignment.MiddleRight };
            Controls.Add(view);
            Controls.Add(footer);
            Rows = new RowsCollection(this);
            Selected = new SelectedItems(this);

            view.HandleCreated += (s, e) => SyncView();
            view.CellValueNeeded += (s, e) => e.Value = ViewValue(e.RowIndex, e.ColumnIndex);
            view.CellValuePushed += OnCellValuePushed;
            view.CellFormatting += OnCellFormatting;
            view.CellToolTipTextNeeded += (s, e) => { if (e.RowIndex >= 0 && e.RowIndex < Count) e.ToolTipText = RowAt(e.RowIndex).ToolTipText; };
            // Editing is refused for any row activation but AllowEdit, yet a Disabled row can
            // still take the current cell. The real grid does not activate a Disabled row.
            view.CellBeginEdit += (s, e) => e.Cancel = e.RowIndex < Count && RowAt(e.RowIndex).Activation != Activation.AllowEdit;
            view.CurrentCellDirtyStateChanged += (s, e) =>
            {
                if (view.IsCurrentCellDirty && view.CurrentCell is DataGridViewCheckBoxCell) view.CommitEdit(DataGridViewDataErrorContexts.Commit);
            };
            view.DataError += (s, e) => { e.ThrowException = false; e.Cancel = true; };
            view.CellClick += OnCellClick;
            view.CellEnter += (s, e) =>
            {
                // The handler's Cancel is never read, so it cannot stop the cell from becoming
                // current as it can in the real grid.
                if (EventManager.IsEnabled(GridEventIds.BeforeCellActivate) && ModelColumn(e.ColumnIndex) is UltraGridColumn c)
                    BeforeCellActivate?.Invoke(this, new CancelableCellEventArgs(RowAt(e.RowIndex).Cells.Get(c)));
            };
            view.RowEnter += (s, e) =>
            {
                if (EventManager.IsEnabled(GridEventIds.BeforeRowActivate)) BeforeRowActivate?.Invoke(this, new RowEventArgs(RowAt(e.RowIndex)));
            };
            // Raised with the row type for every selection change, cell selections included. The
            // real grid passes the type of item whose selection changed.
            view.SelectionChanged += (s, e) => AfterSelectChange?.Invoke(this, new AfterSelectChangeEventArgs(typeof(UltraGridRow)));
            view.ColumnHeaderMouseClick += OnHeaderClick;
            view.RowValidated += (s, e) => { if (PendingNew != null) CommitNewRow(); };
            view.CurrentCellChanged += (s, e) =>
            {
                if (PendingNew != null && view.CurrentCell?.RowIndex != Count - 1) CommitNewRow();
            };
            view.CancelRowEdit += (s, e) =>
            {
                var item = PendingNew;
                PendingNew = null;
                (item as IEditableObject)?.CancelEdit();
                MarkDirty();
            };
        }

        public event InitializeLayoutEventHandler InitializeLayout;
        public event AfterSelectChangeEventHandler AfterSelectChange;
        public event ClickCellEventHandler ClickCell;
        public event CellEventHandler AfterCellUpdate;
        public event CancelableCellEventHandler BeforeCellActivate;
        public event RowEventHandler BeforeRowActivate;
        public event AfterUltraGridPerformActionEventHandler AfterPerformAction;
        public event BeforeMultiCellOperationEventHandler BeforeMultiCellOperation;

        public RowsCollection Rows { get; }
        public SelectedItems Selected { get; }
        public GridEventManager EventManager { get; } = new GridEventManager();
        public DefaultableBoolean UseOsThemes { get; set; }

        /// <summary>The row of the current cell; the first row while no cell is current.</summary>
        public UltraGridRow ActiveRow
        {
            get
            {
                var cell = view.CurrentCell;
                if (cell != null && cell.RowIndex >= 0) return RowAt(cell.RowIndex);
                return Count > 0 ? RowAt(0) : null;
            }
        }

        /// <summary>Commits the edit in progress to the bound list.</summary>
        public void UpdateData()
        {
            if (view.IsCurrentCellInEditMode) view.EndEdit();
            if (PendingNew != null) CommitNewRow();
        }

        public bool PerformAction(UltraGridAction action)
        {
            switch (action)
            {
                case UltraGridAction.Paste:
                    var before = new BeforeMultiCellOperationEventArgs(MultiCellOperation.Paste);
                    BeforeMultiCellOperation?.Invoke(this, before);
                    if (!before.Cancel && Allows(AllowMultiCellOperation.Paste)) PasteClipboard();
                    break;
                case UltraGridAction.CommitRowChanges:
                case UltraGridAction.ApplyAndUpdate:
                    UpdateData();
                    break;
            }
            AfterPerformAction?.Invoke(this, new AfterUltraGridPerformActionEventArgs(action));
            // Returns true for every action, even AboveCell, which this grid leaves undone. The
            // real grid moves the active cell up one row for AboveCell and reports whether the
            // action was performed.
            return true;
        }

        // ---- rows of the bound list, in display order ----

        internal int Count => List?.Count ?? 0;

        internal UltraGridRow RowAt(int position)
        {
            if (position < 0 || position >= Count)
                return templateRow ?? (templateRow = new UltraGridRow(this, null));
            var item = List[order != null && position < order.Length ? order[position] : position];
            var key = item is DataRowView drv ? drv.Row : item;
            if (!rows.TryGetValue(key, out var row)) rows[key] = row = new UltraGridRow(this, item);
            return row;
        }

        internal void SortBy(UltraGridColumn column, bool descending)
        {
            SortColumn = column;
            sortDescending = descending;
            Resort();
            MarkDirty();
        }

        private void Resort()
        {
            order = null;
            if (SortColumn == null || Count == 0) return;
            var pending = PendingNew != null ? List.IndexOf(PendingNew) : -1;
            var cells = Enumerable.Range(0, Count).Where(i => i != pending)
                .Select(i => new { i, v = RowAt(i).Cells.Get(SortColumn).Value }).ToList();
            var sorted = sortDescending ? cells.OrderByDescending(x => x.v, ValueComparer.Instance) : cells.OrderBy(x => x.v, ValueComparer.Instance);
            order = sorted.Select(x => x.i).Concat(pending >= 0 ? new[] { pending } : new int[0]).ToArray();
        }

        private void CommitNewRow()
        {
            var item = PendingNew;
            PendingNew = null;
            (item as IEditableObject)?.EndEdit();
            MarkDirty();
        }

        protected override void OnBound()
        {
            rows.Clear();
            PendingNew = null;
            SortColumn = null;
            order = null;
            InitializeLayout?.Invoke(this, new InitializeLayoutEventArgs(DisplayLayout));
            MarkDirty();
        }

        protected override void OnListChanged(ListChangedEventArgs e)
        {
            if (e.ListChangedType != ListChangedType.ItemChanged) Resort();
            MarkDirty();
        }

        internal override void OnLayoutChanged() => MarkDirty();

        internal void RaiseAfterCellUpdate(UltraGridCell cell)
        {
            MarkDirty();
            AfterCellUpdate?.Invoke(this, new CellEventArgs(cell));
        }

        // ---- the view ----

        /// <summary>Brings the view up to date with the model once the current message is done.</summary>
        internal void MarkDirty()
        {
            if (syncPosted || !view.IsHandleCreated) return;
            syncPosted = true;
            view.BeginInvoke((MethodInvoker)SyncView);
        }

        private void SyncView()
        {
            syncPosted = false;
            var band = DisplayLayout.Bands[0];
            var ov = DisplayLayout.Override;
            if (view.IsCurrentCellInEditMode && view.Columns.Count != band.Columns.Count) view.EndEdit();
            for (int i = 0; i < band.Columns.Count; i++)
            {
                var c = band.Columns[i];
                var v = i < view.Columns.Count ? view.Columns[i] : null;
                if (v == null || v.Tag != c || v is DataGridViewCheckBoxColumn != c.IsCheckBox)
                {
                    if (v != null && v.Tag == c) view.Columns.RemoveAt(i);
                    v = c.IsCheckBox ? new DataGridViewCheckBoxColumn() : (DataGridViewColumn)new GridTextColumn();
                    v.Tag = c;
                    v.SortMode = DataGridViewColumnSortMode.Programmatic;
                    view.Columns.Insert(i, v);
                }
                v.Name = c.Key;
                v.HeaderText = c.Header.Caption;
                v.Visible = !c.Hidden;
                v.ReadOnly = c.CellActivation != Activation.AllowEdit;
                v.ValueType = c.IsCheckBox ? typeof(bool) : c.DataType;
                v.DefaultCellStyle.Format = c.Format ?? "";
                if (v is DataGridViewTextBoxColumn text) text.MaxInputLength = c.MaxLength > 0 ? c.MaxLength : 32767;
                if (DisplayLayout.AutoFitStyle == AutoFitStyle.ResizeAllColumns)
                {
                    v.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                    v.FillWeight = c.IsCheckBox ? 25 : c.Width > 0 ? c.Width : 100;   // a tick needs little room
                }
                else
                {
                    v.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet;
                    if (c.Width > 0) v.Width = c.Width;
                }
                v.HeaderCell.SortGlyphDirection = c != SortColumn ? SortOrder.None
                    : sortDescending ? SortOrder.Descending : SortOrder.Ascending;
            }
            while (view.Columns.Count > band.Columns.Count) view.Columns.RemoveAt(view.Columns.Count - 1);

            view.ReadOnly = ov.AllowUpdate == DefaultableBoolean.False;
            view.RowHeadersVisible = ov.RowSelectors != DefaultableBoolean.False;
            view.ColumnHeadersDefaultCellStyle.WrapMode = ov.WrapHeaderText == DefaultableBoolean.True ? DataGridViewTriState.True : DataGridViewTriState.False;
            // AllowAddNew.Yes gives the same template add-row at the bottom as TemplateOnBottom.
            // In the real grid, Yes allows adding rows without showing a template row.
            bool canAdd = (ov.AllowAddNew == AllowAddNew.Yes || ov.AllowAddNew == AllowAddNew.TemplateOnBottom)
                          && !view.ReadOnly && List is IBindingList bl && bl.AllowNew && view.Columns.Count > 0;
            if (view.AllowUserToAddRows != canAdd) view.AllowUserToAddRows = canAdd;
            int want = Count + (canAdd ? 1 : 0);
            if (view.RowCount != want)
            {
                if (want == 0) view.Rows.Clear(); else view.RowCount = want;
            }
            UpdateFooter(band);
            view.Invalidate();
        }

        private void UpdateFooter(UltraGridBand band)
        {
            var sums = band.Summaries.ToList();
            footer.Visible = sums.Count > 0 && DisplayLayout.Override.SummaryDisplayArea != SummaryDisplayAreas.None;
            if (!footer.Visible) return;
            // All summaries are joined on one footer line under the grid, aligned by the first
            // one's TextHAlign. The real grid shows each summary under its own column.
            footer.Text = string.Join("    ", sums.Select(s => string.Format(s.DisplayFormat ?? "{0}", Sum(s.SourceColumn))));
            footer.TextAlign = sums[0].Appearance.TextHAlign == HAlign.Left ? ContentAlignment.MiddleLeft : ContentAlignment.MiddleRight;
        }

        private decimal Sum(UltraGridColumn column)
        {
            decimal total = 0;
            foreach (var row in Rows)
            {
                var v = row.Cells.Get(column).Value;
                if (v is DBNull || v == null || (v is string s && s.Trim().Length == 0)) continue;
                try { total += Convert.ToDecimal(v); } catch (FormatException) { } catch (InvalidCastException) { }
            }
            return total;
        }

        private UltraGridColumn ModelColumn(int viewIndex) =>
            viewIndex >= 0 && viewIndex < view.Columns.Count ? view.Columns[viewIndex].Tag as UltraGridColumn : null;

        private object ViewValue(int rowIndex, int columnIndex)
        {
            var c = ModelColumn(columnIndex);
            if (c == null || rowIndex >= Count) return null;
            var v = RowAt(rowIndex).Cells.Get(c).Value;
            return c.IsCheckBox ? (object)UltraGridCell.IsTrue(v) : v;
        }

        private void OnCellValuePushed(object sender, DataGridViewCellValueEventArgs e)
        {
            var c = ModelColumn(e.ColumnIndex);
            if (c == null) return;
            if (e.RowIndex >= Count && PendingNew == null && List is IBindingList bl)
                PendingNew = bl.AddNew();   // the first value typed in the template row adds the item
            if (e.RowIndex >= Count) return;
            RowAt(e.RowIndex).Cells.Get(c).Value = e.Value is string s && s.Length == 0 ? DBNull.Value : e.Value ?? DBNull.Value;
        }

        private void OnCellFormatting(object sender, DataGridViewCellFormattingEventArgs e)
        {
            var c = ModelColumn(e.ColumnIndex);
            if (c == null || e.RowIndex < 0 || e.RowIndex >= Count) return;
            var row = RowAt(e.RowIndex);
            var ov = DisplayLayout.Override;
            var back = new[] { row.Cells.Find(c)?.AppearanceOrNull, row.AppearanceOrNull,
                               e.RowIndex % 2 == 1 ? ov.RowAlternateAppearance : null, ov.RowAppearance }
                .Where(a => a != null).Select(a => a.Fill).FirstOrDefault(f => !f.IsEmpty);
            if (!back.IsEmpty) e.CellStyle.BackColor = back;
            // A Disabled row is only greyed here. The real grid also keeps its cells from being
            // activated.
            if (row.Activation == Activation.Disabled) e.CellStyle.ForeColor = SystemColors.GrayText;
            if (c.HasList) { e.Value = c.TextOf(e.Value); e.FormattingApplied = true; }
        }

        private void OnCellClick(object sender, DataGridViewCellEventArgs e)
        {
            var c = ModelColumn(e.ColumnIndex);
            if (c == null || e.RowIndex < 0 || e.RowIndex >= Count) return;
            ClickCell?.Invoke(this, new ClickCellEventArgs(RowAt(e.RowIndex).Cells.Get(c)));
            var current = view.CurrentCell;
            if (ModifierKeys == Keys.None && current != null && !current.ReadOnly && !(current is DataGridViewCheckBoxCell)
                && current.RowIndex == e.RowIndex && current.ColumnIndex == e.ColumnIndex)
                view.BeginEdit(true);
        }

        private void OnHeaderClick(object sender, DataGridViewCellMouseEventArgs e)
        {
            var c = ModelColumn(e.ColumnIndex);
            var action = DisplayLayout.Override.HeaderClickAction;
            // Any HeaderClickAction other than Select sorts by this one column, toggling ascending
            // and descending, with SortMulti and Default included. The real grid's SortMulti can
            // keep several sort columns.
            if (c == null || action == HeaderClickAction.Select) return;
            if (view.IsCurrentCellInEditMode) view.EndEdit();
            SortBy(c, c == SortColumn && !sortDescending);
        }

        /// <summary>
        /// Only the Paste flag is ever checked. Cut, Delete, Undo and Redo are not offered, and
        /// Ctrl+C is the DataGridView's own copy, which works whatever the Copy flag says.
        /// </summary>
        private bool Allows(AllowMultiCellOperation op) =>
            ((DisplayLayout.Override.AllowMultiCellOperations | DisplayLayout.Bands[0].Override.AllowMultiCellOperations) & op) != 0;

        /// <summary>Pastes tab- and line-separated clipboard text, starting at the first selected cell.</summary>
        private void PasteClipboard()
        {
            if (!Clipboard.ContainsText() || view.SelectedCells.Count == 0) return;
            var cells = view.SelectedCells.Cast<DataGridViewCell>().ToList();
            int top = cells.Min(x => x.RowIndex), left = cells.Min(x => x.ColumnIndex);
            var lines = Clipboard.GetText().TrimEnd('\r', '\n').Split('\n');
            for (int i = 0; i < lines.Length && top + i < Count; i++)
            {
                var parts = lines[i].TrimEnd('\r').Split('\t');
                for (int j = 0; j < parts.Length && left + j < view.Columns.Count; j++)
                    if (!view.Columns[left + j].ReadOnly && ModelColumn(left + j) is UltraGridColumn c)
                        RowAt(top + i).Cells.Get(c).Value = parts[j];
            }
        }

        internal List<UltraGridRow> SelectedRows() =>
            view.Rows.Cast<DataGridViewRow>().Where(r => r.Selected && r.Index < Count).Select(r => RowAt(r.Index)).ToList();

        internal List<UltraGridCell> SelectedCells() =>
            view.SelectedCells.Cast<DataGridViewCell>().Where(x => x.RowIndex < Count && ModelColumn(x.ColumnIndex) != null)
                .OrderBy(x => x.RowIndex).ThenBy(x => x.ColumnIndex)
                .Select(x => RowAt(x.RowIndex).Cells.Get(ModelColumn(x.ColumnIndex))).ToList();

        internal void DeleteSelectedRows()
        {
            // The selected rows are removed with no confirmation. The real grid asks the user
            // first by default.
            if (DisplayLayout.Override.AllowDelete != DefaultableBoolean.True || !(List is IBindingList bl) || !bl.AllowRemove) return;
            foreach (var row in SelectedRows()) List.Remove(row.ListObject);
        }

        /// <summary>The DataGridView inside the grid; it hands grid keys to the grid.</summary>
        private class GridView : DataGridView
        {
            private readonly UltraGrid grid;
            public GridView(UltraGrid grid) { this.grid = grid; }

            protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
            {
                if (keyData == (Keys.Control | Keys.V) && !IsCurrentCellInEditMode) { grid.PerformAction(UltraGridAction.Paste); return true; }
                if (keyData == (Keys.Control | Keys.Enter)) { grid.PerformAction(UltraGridAction.ApplyAndUpdate); return true; }
                if (keyData == Keys.Delete && !IsCurrentCellInEditMode && SelectedRows.Count > 0) { grid.DeleteSelectedRows(); return true; }
                return base.ProcessCmdKey(ref msg, keyData);
            }
        }

        private class RefComparer : IEqualityComparer<object>
        {
            public static readonly RefComparer Instance = new RefComparer();
            public new bool Equals(object a, object b) => ReferenceEquals(a, b);
            public int GetHashCode(object o) => RuntimeHelpers.GetHashCode(o);
        }

        private class ValueComparer : IComparer<object>
        {
            public static readonly ValueComparer Instance = new ValueComparer();
            public int Compare(object a, object b)
            {
                bool na = a == null || a is DBNull, nb = b == null || b is DBNull;
                if (na || nb) return na == nb ? 0 : na ? -1 : 1;
                if (a.GetType() == b.GetType() && a is IComparable ca) return ca.CompareTo(b);
                return string.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCultureIgnoreCase);
            }
        }
    }

    public class RowsCollection : IEnumerable<UltraGridRow>
    {
        private readonly UltraGrid grid;
        internal RowsCollection(UltraGrid grid) { this.grid = grid; }
        public int Count => grid.Count;
        public UltraGridRow this[int index] =>
            index >= 0 && index < grid.Count ? grid.RowAt(index) : throw new ArgumentOutOfRangeException(nameof(index));

        public IEnumerator<UltraGridRow> GetEnumerator()
        {
            for (int i = 0; i < grid.Count; i++) yield return grid.RowAt(i);
        }

        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();

        /// <summary>The data rows; this grid shows no group-by rows, so that is every row.</summary>
        public UltraGridRow[] GetAllNonGroupByRows() => this.ToArray();
    }

    /// <summary>The rows (picked by their row selectors) and cells the user has selected.</summary>
    public class SelectedItems
    {
        private readonly UltraGrid grid;
        internal SelectedItems(UltraGrid grid) { this.grid = grid; }
        public List<UltraGridRow> Rows => grid.SelectedRows();
        public List<UltraGridCell> Cells => grid.SelectedCells();
    }

    public class UltraGridRow
    {
        private Appearance appearance;
        private Activation activation;
        internal readonly UltraGrid Grid;

        internal UltraGridRow(UltraGrid grid, object item)
        {
            Grid = grid;
            ListObject = item;
            Cells = new CellsCollection(this);
        }

        /// <summary>The bound list's item, e.g. a DataRowView.</summary>
        public object ListObject { get; }
        /// <summary>The position of the row's item in the bound list, whatever the sort.</summary>
        public int ListIndex => Grid.List?.IndexOf(ListObject) ?? -1;
        internal UltraGridBand Band => Grid.DisplayLayout.Bands[0];
        public CellsCollection Cells { get; }
        public Appearance Appearance => appearance ?? (appearance = new Appearance { Changed = Grid.MarkDirty });
        internal Appearance AppearanceOrNull => appearance;
        public Activation Activation { get => activation; set { activation = value; Grid.MarkDirty(); } }
        public string ToolTipText { get; set; }
        public bool IsUnmodifiedTemplateAddRow => ListObject == null;
        public void ResetToolTipText() => ToolTipText = null;

        /// <summary>Commits the row's pending edit to the bound list.</summary>
        public bool Update()
        {
            Grid.UpdateData();
            if (ListObject != Grid.PendingNew) (ListObject as IEditableObject)?.EndEdit();
            return true;
        }
    }

    public class CellsCollection : IEnumerable<UltraGridCell>
    {
        private readonly UltraGridRow row;
        private readonly Dictionary<UltraGridColumn, UltraGridCell> cells = new Dictionary<UltraGridColumn, UltraGridCell>();
        internal CellsCollection(UltraGridRow row) { this.row = row; }

        private ColumnsCollection Columns => row.Band.Columns;
        public int Count => Columns.Count;
        public UltraGridCell this[int index] => Get(Columns[index]);
        public UltraGridCell this[string key] => Get(Columns[key]);
        public bool Exists(string key) => Columns.Exists(key);

        internal UltraGridCell Find(UltraGridColumn column) => cells.TryGetValue(column, out var cell) ? cell : null;

        internal UltraGridCell Get(UltraGridColumn column) =>
            Find(column) ?? (cells[column] = new UltraGridCell(row, column));

        public IEnumerator<UltraGridCell> GetEnumerator() => Columns.Select(Get).GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public class UltraGridCell
    {
        private object stored;
        private bool hasStored;
        private Appearance appearance;

        internal UltraGridCell(UltraGridRow row, UltraGridColumn column) { Row = row; Column = column; }

        public UltraGridRow Row { get; }
        public UltraGridColumn Column { get; }
        public Appearance Appearance => appearance ?? (appearance = new Appearance { Changed = Row.Grid.MarkDirty });
        internal Appearance AppearanceOrNull => appearance;

        /// <summary>The text the cell shows.</summary>
        public string Text => Column.TextOf(Value);

        /// <summary>The list item's field for a bound column; the grid's own store for an unbound one.</summary>
        public object Value
        {
            get
            {
                if (Row.ListObject == null) return DBNull.Value;
                if (Column.Property != null) return Column.Property.GetValue(Row.ListObject) ?? DBNull.Value;
                return hasStored ? stored : Column.DefaultCellValue ?? (Column.IsCheckBox ? (object)false : DBNull.Value);   // an unset tick reads as shown
            }
            set
            {
                if (Row.ListObject == null) return;
                if (Column.Property != null)
                {
                    object v = value ?? DBNull.Value;
                    if (v is string s && s.Length == 0 && Column.DataType != typeof(string)) v = DBNull.Value;
                    Column.Property.SetValue(Row.ListObject, v);
                    // Ending the item's edit after each value commits every cell change to the
                    // list at once. The real grid by default holds a row's changes until the row
                    // is left.
                    if (Row.ListObject != Row.Grid.PendingNew) (Row.ListObject as IEditableObject)?.EndEdit();
                }
                else
                {
                    stored = value;
                    hasStored = true;
                }
                Row.Grid.RaiseAfterCellUpdate(this);
            }
        }

        internal static bool IsTrue(object v) => v is bool b ? b : v != null && !(v is DBNull) && bool.TryParse(v.ToString(), out var p) && p;
    }
}

// Stand-in for the vendor's grid/tab controls (namespace Infragistics.Win.UltraWinGrid).
// This file: the grid's layout model - bands, columns, headers, overrides, summaries - the
// enums the screens set, and the event arguments the grid raises.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Globalization;
using System.Linq;
using Infragistics.Shared;

namespace Infragistics.Win.UltraWinGrid
{
    public enum Activation { AllowEdit, ActivateOnly, NoEdit, Disabled }
    public enum ColumnStyle { Default, CheckBox, DropDownList, DropDownValidate }
    public enum SelectType { Default, None, Extended }
    public enum AllowAddNew { Default, No, Yes, TemplateOnBottom }
    public enum AutoFitStyle { None, ResizeAllColumns }
    public enum ViewStyle { Default, SingleBand }
    public enum HeaderClickAction { Default, Select, SortSingle, SortMulti }
    public enum ColumnAutoSizeMode { Default, VisibleRows }
    public enum SummaryDisplayAreas { Default, None }
    public enum AllowRowSummaries { Default, True }
    public enum RowSelectorHeaderStyle { Default }
    public enum ScrollStyle { Default, Immediate }
    public enum ScrollBounds { Default, ScrollToFill }
    public enum CellClickAction { Default, EditAndSelectText }
    public enum AllowGroupMoving { Default, NotAllowed }
    public enum SummaryType { Sum }
    public enum MultiCellOperation { Copy, Paste }
    public enum UltraGridAction { CommitRowChanges, Paste, AboveCell, ApplyAndUpdate }
    public enum GridEventIds { BeforeCellActivate, BeforeRowActivate }

    [Flags]
    public enum AllowMultiCellOperation
    {
        Default = 0, Copy = 1, CopyWithHeaders = 2, Cut = 4, Delete = 8, Paste = 16, Undo = 32, Redo = 64, All = 127
    }

    /// <summary>Settings for the whole grid and its bands.</summary>
    public class UltraGridLayout
    {
        private AutoFitStyle autoFit;

        internal UltraGridLayout(UltraGridBase grid)
        {
            Grid = grid;
            Bands = new BandsCollection(this);
            Override = new UltraGridOverride { Changed = Refresh };
        }

        public UltraGridBase Grid { get; }
        public BandsCollection Bands { get; }
        /// <summary>The designer adds its bands here.</summary>
        public BandsCollection BandsSerializer => Bands;
        public UltraGridOverride Override { get; }
        public ValueListsCollection ValueLists { get; } = new ValueListsCollection();
        public GroupByBox GroupByBox { get; } = new GroupByBox();
        public AutoFitStyle AutoFitStyle { get => autoFit; set { autoFit = value; Refresh(); } }
        /// <summary>
        /// From here to ScrollStyle the settings are only stored, and the view never reads them.
        /// The real grid applies view style, scroll regions, appearance, border, caption and
        /// scrolling.
        /// </summary>
        public ViewStyle ViewStyle { get; set; }
        public int MaxRowScrollRegions { get; set; }
        public int MaxColScrollRegions { get; set; }
        public Appearance Appearance { get; set; }
        public UIElementBorderStyle BorderStyle { get; set; }
        public DefaultableBoolean CaptionVisible { get; set; }
        public ScrollBounds ScrollBounds { get; set; }
        public ScrollStyle ScrollStyle { get; set; }

        internal void Refresh() => Grid?.OnLayoutChanged();
    }

    public class GroupByBox
    {
        /// <summary>
        /// The group-by box settings are only kept. This grid draws no group-by box, while the real
        /// grid shows one unless it is hidden.
        /// </summary>
        public bool Hidden { get; set; }
        public Appearance Appearance { get; set; }
        public Appearance BandLabelAppearance { get; set; }
        public Appearance PromptAppearance { get; set; }
        public UIElementBorderStyle BorderStyle { get; set; }
    }

    /// <summary>Behaviour settings; a band's own override adds to the layout's.</summary>
    public class UltraGridOverride
    {
        private AllowAddNew allowAddNew;
        private DefaultableBoolean allowDelete, allowUpdate, rowSelectors, wrapHeaderText;
        private SummaryDisplayAreas summaryDisplayArea;
        internal Action Changed;

        public AllowAddNew AllowAddNew { get => allowAddNew; set { allowAddNew = value; Changed?.Invoke(); } }
        public DefaultableBoolean AllowDelete { get => allowDelete; set { allowDelete = value; Changed?.Invoke(); } }
        public DefaultableBoolean AllowUpdate { get => allowUpdate; set { allowUpdate = value; Changed?.Invoke(); } }
        public DefaultableBoolean RowSelectors { get => rowSelectors; set { rowSelectors = value; Changed?.Invoke(); } }
        public DefaultableBoolean WrapHeaderText { get => wrapHeaderText; set { wrapHeaderText = value; Changed?.Invoke(); } }
        public SummaryDisplayAreas SummaryDisplayArea { get => summaryDisplayArea; set { summaryDisplayArea = value; Changed?.Invoke(); } }
        public AllowMultiCellOperation AllowMultiCellOperations { get; set; }
        public HeaderClickAction HeaderClickAction { get; set; }
        public Appearance RowAppearance { get; set; }
        public Appearance RowAlternateAppearance { get; set; }
        /// <summary>
        /// AllowRowSummaries, AllowGroupBy and AllowGroupMoving are only stored. The view offers no
        /// user summaries, grouping or group moving, unlike the real grid.
        /// </summary>
        public AllowRowSummaries AllowRowSummaries { get; set; }
        public DefaultableBoolean AllowGroupBy { get; set; }
        public AllowGroupMoving AllowGroupMoving { get; set; }
        public Appearance ActiveCellAppearance { get; set; }
        public Appearance ActiveRowAppearance { get; set; }
        public Appearance CardAreaAppearance { get; set; }
        public Appearance CellAppearance { get; set; }
        public Appearance GroupByRowAppearance { get; set; }
        public Appearance HeaderAppearance { get; set; }
        public Appearance TemplateAddRowAppearance { get; set; }
        public UIElementBorderStyle BorderStyleCell { get; set; }
        public UIElementBorderStyle BorderStyleRow { get; set; }
        public CellClickAction CellClickAction { get; set; }
        public int CellPadding { get; set; }
        public ColumnAutoSizeMode ColumnAutoSizeMode { get; set; }
        public HeaderStyle HeaderStyle { get; set; }
        public RowSelectorHeaderStyle RowSelectorHeaderStyle { get; set; }
        public SelectType SelectTypeCell { get; set; }
        public SelectType SelectTypeCol { get; set; }
    }

    public class BandsCollection : KeyedList<UltraGridBand>
    {
        private readonly UltraGridLayout layout;
        internal BandsCollection(UltraGridLayout layout) { this.layout = layout; }

        private UltraGridBand madeOnUse;

        /// <summary>Band 0 always exists: it is made on first use when no band was added.</summary>
        public new UltraGridBand this[int index]
        {
            get
            {
                if (index == 0 && Items.Count == 0) Add(madeOnUse = new UltraGridBand("Band 0", -1));
                return Items[index];
            }
        }

        /// <summary>Adds a band; a band made on first use that holds no columns yet gives way to it.</summary>
        public void Add(UltraGridBand band)
        {
            if (Items.Count == 1 && Items[0] == madeOnUse && madeOnUse.Columns.Count == 0) Items.Clear();
            madeOnUse = null;
            band.Layout = layout;
            Items.Add(band);
        }
    }

    /// <summary>The rows' schema: one column for each field of the bound list, plus unbound columns.</summary>
    public class UltraGridBand : KeyedObject
    {
        public UltraGridBand(string key, int parentIndex)
        {
            Key = key;
            Columns = new ColumnsCollection(this);
            Summaries = new SummariesCollection(this);
            SortedColumns = new SortedColumnsCollection(this);
            Override = new UltraGridOverride { Changed = Changed };
        }

        internal UltraGridLayout Layout;
        public ColumnsCollection Columns { get; }
        /// <summary>
        /// Only this override's AllowMultiCellOperations is read, merged with the layout's. Every
        /// other behaviour setting comes from the layout's override alone, whereas in the real grid
        /// a band's setting takes precedence over the layout's.
        /// </summary>
        public UltraGridOverride Override { get; }
        public SummariesCollection Summaries { get; }
        public SortedColumnsCollection SortedColumns { get; }
        /// <summary>
        /// Only stored: the view always shows column headers. The real grid hides them when this is
        /// false.
        /// </summary>
        public bool ColHeadersVisible { get; set; } = true;

        internal void Changed() => Layout?.Refresh();
    }

    public class ColumnsCollection : KeyedList<UltraGridColumn>
    {
        private readonly UltraGridBand band;
        internal ColumnsCollection(UltraGridBand band) { this.band = band; }

        public void AddRange(object[] columns)
        {
            foreach (UltraGridColumn c in columns) { c.Band = band; c.Declared = true; Items.Add(c); }
            band.Changed();
        }

        /// <summary>Adds an unbound column, whose cell values the grid keeps itself.</summary>
        public UltraGridColumn Insert(int index, string key)
        {
            var c = new UltraGridColumn(key) { Band = band, IsBound = false };
            Items.Insert(Math.Min(index, Items.Count), c);
            band.Changed();
            return c;
        }

        internal int IndexOf(UltraGridColumn column) => Items.IndexOf(column);

        /// <summary>Makes the columns match the list's fields. Settings of a column whose key stays are kept;
        /// unbound columns, and columns the designer declared that the list lacks, stay where they were
        /// as unbound columns.</summary>
        internal void Bind(PropertyDescriptorCollection fields)
        {
            var old = Items.ToList();
            Items.Clear();
            foreach (PropertyDescriptor pd in fields)
            {
                if (typeof(System.Collections.IList).IsAssignableFrom(pd.PropertyType)) continue;   // child lists
                var c = old.FirstOrDefault(o => (o.IsBound || o.Declared) && string.Equals(o.Key, pd.Name, StringComparison.OrdinalIgnoreCase))
                        ?? new UltraGridColumn(pd.Name) { Band = band };
                c.Key = pd.Name;
                c.Property = pd;
                c.IsBound = true;
                Items.Add(c);
            }
            for (int i = 0; i < old.Count; i++)
                if (!Items.Contains(old[i]) && (!old[i].IsBound || old[i].Declared))
                {
                    old[i].IsBound = false;
                    old[i].Property = null;
                    Items.Insert(Math.Min(i, Items.Count), old[i]);
                }
        }
    }

    public class GridColumnHeader
    {
        private readonly UltraGridColumn column;
        private string caption;
        internal GridColumnHeader(UltraGridColumn column) { this.column = column; }
        public string Caption { get => caption ?? column.Key; set { caption = value; column.Changed(); } }
        /// <summary>
        /// Only stored: columns appear in collection order. The real grid orders them by this
        /// position.
        /// </summary>
        public int VisiblePosition { get; set; }
    }

    public class UltraGridColumn : KeyedObject
    {
        private bool hidden;
        private int width, maxLength;
        private string format;
        private ValueList valueList;
        private ColumnStyle style;
        private object editor;
        private Activation activation;

        public UltraGridColumn(string key)
        {
            Key = key;
            Header = new GridColumnHeader(this);
        }

        internal UltraGridBand Band;
        internal PropertyDescriptor Property;   // the list field; null for an unbound column
        internal bool IsBound = true;
        internal bool Declared;                 // added by the designer (AddRange)

        public GridColumnHeader Header { get; }
        internal int Index => Band?.Columns.IndexOf(this) ?? -1;
        public bool Hidden { get => hidden; set { hidden = value; Changed(); } }
        /// <summary>
        /// Gives back the value last set, which is 0 until set. The real grid reports the column's
        /// actual drawn width.
        /// </summary>
        public int Width { get => width; set { width = value; Changed(); } }
        public string Format { get => format; set { format = value; Changed(); } }
        public int MaxLength { get => maxLength; set { maxLength = value; Changed(); } }
        public ValueList ValueList { get => valueList; set { valueList = value; Changed(); } }
        public ColumnStyle Style { get => style; set { style = value; Changed(); } }
        /// <summary>An <see cref="UltraCombo"/> whose rows are the column's drop-down choices.</summary>
        public object EditorComponent { get => editor; set { editor = value; Changed(); } }
        public Activation CellActivation { get => activation; set { activation = value; Changed(); } }
        public AutoCompleteMode AutoCompleteMode { get; set; }
        public object DefaultCellValue { get; set; }

        /// <summary>
        /// An unbound column with no DefaultCellValue reports bool here. The real grid treats such
        /// a column as string.
        /// </summary>
        public Type DataType
        {
            get
            {
                // The screens' unbound columns hold the rows' Import ticks.
                var t = Property?.PropertyType ?? DefaultCellValue?.GetType() ?? (IsBound ? typeof(string) : typeof(bool));
                return Nullable.GetUnderlyingType(t) ?? t;
            }
        }

        internal bool IsCheckBox => Style == ColumnStyle.CheckBox || (Style == ColumnStyle.Default && DataType == typeof(bool));
        internal bool HasList => !IsCheckBox && (ValueList != null || EditorComponent is UltraCombo);
        internal void Changed() => Band?.Changed();

        /// <summary>The drop-down's texts.</summary>
        internal IEnumerable<string> ListTexts() =>
            EditorComponent is UltraCombo combo ? combo.Texts()
            : ValueList?.ValueListItems.Select(i => i.DisplayText) ?? Enumerable.Empty<string>();

        /// <summary>The value stored for a text picked or typed in the drop-down; false when the list lacks it.</summary>
        internal bool TryParseListText(string text, out object value)
        {
            value = null;
            // With a combo editor the value kept is the matching display text, because ValueMember
            // is never read. The real grid stores the chosen row's ValueMember field.
            if (EditorComponent is UltraCombo combo)
                value = combo.Texts().FirstOrDefault(t => string.Equals(t, text, StringComparison.CurrentCultureIgnoreCase));
            else if (ValueList != null)
                value = ValueList.ItemOfText(text)?.DataValue
                        ?? ValueList.ValueListItems.FirstOrDefault(i => ValueList.Same(i.DataValue, text))?.DataValue;
            return value != null;
        }

        /// <summary>A value as the cell shows it: list text, or formatted with <see cref="Format"/>.</summary>
        internal string TextOf(object value)
        {
            if (value == null || value is DBNull) return "";
            if (ValueList != null && !(EditorComponent is UltraCombo)) return ValueList.TextOf(value);
            if (!string.IsNullOrEmpty(Format) && value is IFormattable f) return f.ToString(Format, CultureInfo.CurrentCulture);
            return Convert.ToString(value, CultureInfo.CurrentCulture);
        }
    }

    /// <summary>A total shown under the grid, e.g. the sum of the Amount column.</summary>
    public class SummarySettings : KeyedObject
    {
        public SummaryType SummaryType { get; set; }
        internal UltraGridColumn SourceColumn;
        public string DisplayFormat { get; set; }
        public Appearance Appearance { get; } = new Appearance();
    }

    public class SummariesCollection : KeyedList<SummarySettings>
    {
        private readonly UltraGridBand band;
        internal SummariesCollection(UltraGridBand band) { this.band = band; }

        public SummarySettings Add(string key, SummaryType type, UltraGridColumn column)
        {
            var s = new SummarySettings { Key = key, SummaryType = type, SourceColumn = column };
            Items.Add(s);
            band.Changed();
            return s;
        }
    }

    /// <summary>The column the rows are sorted by (the grid keeps one).</summary>
    public class SortedColumnsCollection
    {
        private readonly UltraGridBand band;
        internal SortedColumnsCollection(UltraGridBand band) { this.band = band; }

        /// <summary>
        /// Holds at most one column, so Count is 0 or 1, and the groupBy argument of Add is
        /// ignored, making no group-by rows. The real collection can hold several sort columns and
        /// groups rows when groupBy is true.
        /// </summary>
        public int Count => (band.Layout?.Grid as UltraGrid)?.SortColumn != null ? 1 : 0;

        /// <summary>Sorts the rows by the column; with groupBy the rows of one value end up together.</summary>
        public void Add(string key, bool descending, bool groupBy) =>
            (band.Layout?.Grid as UltraGrid)?.SortBy(band.Columns[key], descending);
    }

    public class GridEventManager
    {
        private readonly HashSet<GridEventIds> disabled = new HashSet<GridEventIds>();
        public void SetEnabled(GridEventIds id, bool enabled) { if (enabled) disabled.Remove(id); else disabled.Add(id); }
        internal bool IsEnabled(GridEventIds id) => !disabled.Contains(id);
    }

    public delegate void InitializeLayoutEventHandler(object sender, InitializeLayoutEventArgs e);
    public delegate void AfterSelectChangeEventHandler(object sender, AfterSelectChangeEventArgs e);
    public delegate void ClickCellEventHandler(object sender, ClickCellEventArgs e);
    public delegate void CellEventHandler(object sender, CellEventArgs e);
    public delegate void CancelableCellEventHandler(object sender, CancelableCellEventArgs e);
    public delegate void RowEventHandler(object sender, RowEventArgs e);
    public delegate void AfterUltraGridPerformActionEventHandler(object sender, AfterUltraGridPerformActionEventArgs e);
    public delegate void BeforeMultiCellOperationEventHandler(object sender, BeforeMultiCellOperationEventArgs e);

    public class InitializeLayoutEventArgs : EventArgs
    {
        public InitializeLayoutEventArgs(UltraGridLayout layout) { Layout = layout; }
        public UltraGridLayout Layout { get; }
    }

    public class AfterSelectChangeEventArgs : EventArgs
    {
        public AfterSelectChangeEventArgs(Type type) { Type = type; }
        public Type Type { get; }
    }

    public class CellEventArgs : EventArgs
    {
        public CellEventArgs(UltraGridCell cell) { Cell = cell; }
        public UltraGridCell Cell { get; }
    }

    public class ClickCellEventArgs : CellEventArgs
    {
        public ClickCellEventArgs(UltraGridCell cell) : base(cell) { }
    }

    public class CancelableCellEventArgs : CancelEventArgs
    {
        public CancelableCellEventArgs(UltraGridCell cell) { Cell = cell; }
        public UltraGridCell Cell { get; }
    }

    public class RowEventArgs : EventArgs
    {
        public RowEventArgs(UltraGridRow row) { Row = row; }
        public UltraGridRow Row { get; }
    }

    public class AfterUltraGridPerformActionEventArgs : EventArgs
    {
        public AfterUltraGridPerformActionEventArgs(UltraGridAction action) { UltraGridAction = action; }
        public UltraGridAction UltraGridAction { get; }
    }

    public class BeforeMultiCellOperationEventArgs : CancelEventArgs
    {
        public BeforeMultiCellOperationEventArgs(MultiCellOperation operation) { Operation = operation; }
        public MultiCellOperation Operation { get; }
    }
}

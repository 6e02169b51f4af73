// Stand-in for the vendor's grid/tab controls (namespaces Infragistics.Win.UltraWinGrid and
// Infragistics.Win.UltraWinEditors). This file: the grid's text column, whose cells edit in a
// drop-down when the column has a value list or a combo, and that drop-down editing control.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Win.UltraWinEditors;

namespace Infragistics.Win.UltraWinGrid
{
    internal class GridTextColumn : DataGridViewTextBoxColumn
    {
        public GridTextColumn() { CellTemplate = new GridTextCell(); }
    }

    internal class GridTextCell : DataGridViewTextBoxCell
    {
        private UltraGridColumn Model => OwningColumn?.Tag as UltraGridColumn;

        public override Type EditType => Model?.HasList == true ? typeof(ValueListEditor) : base.EditType;

        // Mono's text box cell puts its own text box in place of the drop-down, so the base is skipped
        // there; .NET's base is what places the editing control and leaves other controls alone.
        private static readonly bool OnMono = Type.GetType("Mono.Runtime") != null;

        public override void InitializeEditingControl(int rowIndex, object initialFormattedValue, DataGridViewCellStyle style)
        {
            var box = DataGridView.EditingControl as ValueListEditor;
            if (box == null || !OnMono) base.InitializeEditingControl(rowIndex, initialFormattedValue, style);
            if (box != null)
            {
                var mode = Model.AutoCompleteMode == AutoCompleteMode.Default && Model.EditorComponent is UltraCombo combo
                    ? combo.AutoCompleteMode : Model.AutoCompleteMode;
                box.Fill(Model.ListTexts(), mode, Convert.ToString(initialFormattedValue));
            }
        }

        /// <summary>Turns the picked text into the list's stored value. A DropDownValidate or
        /// DropDownList column refuses text the list lacks.</summary>
        public override object ParseFormattedValue(object formattedValue, DataGridViewCellStyle style,
            TypeConverter formattedValueConverter, TypeConverter valueConverter)
        {
            var m = Model;
            if (m == null || !m.HasList) return base.ParseFormattedValue(formattedValue, style, formattedValueConverter, valueConverter);
            var text = Convert.ToString(formattedValue);
            if (text.Length == 0) return DBNull.Value;
            if (m.TryParseListText(text, out var value)) return value;
            if (m.Style == ColumnStyle.DropDownValidate || m.Style == ColumnStyle.DropDownList)
                throw new FormatException("'" + text + "' is not in the list.");
            return text;
        }
    }
}

namespace Infragistics.Win.UltraWinEditors
{
    /// <summary>The drop-down a grid cell edits in: the list's texts, typed text completed from them.</summary>
    public class ValueListEditor : ComboBox, IDataGridViewEditingControl
    {
        public ValueListEditor() { DropDownStyle = ComboBoxStyle.DropDown; }

        internal void Fill(IEnumerable<string> texts, Win.AutoCompleteMode mode, string text)
        {
            BeginUpdate();
            Items.Clear();
            Items.AddRange(texts.Cast<object>().ToArray());
            EndUpdate();
            AutoCompleteMode = mode == Win.AutoCompleteMode.Append ? System.Windows.Forms.AutoCompleteMode.Append
                : mode == Win.AutoCompleteMode.Suggest ? System.Windows.Forms.AutoCompleteMode.Suggest
                : mode == Win.AutoCompleteMode.SuggestAppend ? System.Windows.Forms.AutoCompleteMode.SuggestAppend
                : System.Windows.Forms.AutoCompleteMode.None;
            AutoCompleteSource = AutoCompleteSource.ListItems;
            Text = text;
            EditingControlValueChanged = false;
        }

        public DataGridView EditingControlDataGridView { get; set; }
        public object EditingControlFormattedValue { get => Text; set => Text = Convert.ToString(value); }
        public int EditingControlRowIndex { get; set; }
        public bool EditingControlValueChanged { get; set; }
        public Cursor EditingPanelCursor => Cursors.Default;
        public bool RepositionEditingControlOnValueChange => false;

        public void ApplyCellStyleToEditingControl(DataGridViewCellStyle style)
        {
            Font = style.Font;
            ForeColor = style.ForeColor;
            BackColor = style.BackColor.A < 255 ? System.Drawing.SystemColors.Window : style.BackColor;
        }

        public bool EditingControlWantsInputKey(Keys keyData, bool dataGridViewWantsInputKey)
        {
            switch (keyData & Keys.KeyCode)
            {
                case Keys.Up: case Keys.Down: case Keys.PageUp: case Keys.PageDown:
                    return DroppedDown;
                case Keys.Left: case Keys.Right: case Keys.Home: case Keys.End: case Keys.Delete:
                    return true;
                case Keys.F4:
                    return true;
            }
            return !dataGridViewWantsInputKey;
        }

        public object GetEditingControlFormattedValue(DataGridViewDataErrorContexts context) => Text;
        public void PrepareEditingControlForEdit(bool selectAll) { if (selectAll) SelectAll(); }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            EditingControlValueChanged = true;
            EditingControlDataGridView?.NotifyCurrentCellDirty(true);
        }
    }
}

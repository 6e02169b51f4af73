// Stand-in for the vendor's grid/tab controls (namespaces Infragistics.*), built on WinForms.
// This file: the keyed collection that columns, bands, value lists and tabs share, the appearance
// object, the value lists that drop-down columns offer, the shared enums and the touch provider.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Shared;

namespace Infragistics.Shared
{
    /// <summary>A part that its collection finds by key (columns, bands, value lists, tabs).</summary>
    public abstract class KeyedObject
    {
        public string Key { get; set; }
    }
}

namespace Infragistics
{
    /// <summary>List of keyed parts; a key is looked up exactly first, then without regard to case.</summary>
    public class KeyedList<T> : IEnumerable<T> where T : KeyedObject
    {
        protected readonly List<T> Items = new List<T>();

        public int Count => Items.Count;
        public T this[int index] => Items[index];
        public T this[string key]
        {
            get
            {
                int i = IndexOf(key);
                if (i < 0) throw new KeyNotFoundException("Key not found: " + key);
                return Items[i];
            }
        }

        public int IndexOf(string key)
        {
            int i = Items.FindIndex(x => x.Key == key);
            return i >= 0 ? i : Items.FindIndex(x => string.Equals(x.Key, key, StringComparison.OrdinalIgnoreCase));
        }

        public bool Exists(string key) => IndexOf(key) >= 0;
        public bool Contains(string key) => IndexOf(key) >= 0;
        public IEnumerator<T> GetEnumerator() => Items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => Items.GetEnumerator();
    }
}

namespace Infragistics.Win
{
    public enum DefaultableBoolean { Default, True, False }
    public enum GradientStyle { Default, None, Vertical, Horizontal }
    public enum GradientAlignment { Default, Element }
    public enum UIElementBorderStyle { Default, None, Solid, Dotted }
    public enum HAlign { Default, Left, Right }
    public enum TextTrimming { Default, EllipsisCharacter }
    public enum HeaderStyle { Default, WindowsXPCommand }
    public enum AutoCompleteMode { Default, None, Append, Suggest, SuggestAppend }

    /// <summary>Colours and alignment of a grid part. A gradient shows as its second colour.</summary>
    public class Appearance
    {
        private Color backColor, backColor2, foreColor;
        private GradientStyle gradient;
        internal Action Changed;

        public Color BackColor { get => backColor; set { backColor = value; Changed?.Invoke(); } }
        public Color BackColor2 { get => backColor2; set { backColor2 = value; Changed?.Invoke(); } }
        public GradientStyle BackGradientStyle { get => gradient; set { gradient = value; Changed?.Invoke(); } }
        public Color ForeColor { get => foreColor; set { foreColor = value; Changed?.Invoke(); } }
        public Color BorderColor { get; set; }
        public GradientAlignment BackGradientAlignment { get; set; }
        public TextTrimming TextTrimming { get; set; }
        public HAlign TextHAlign { get; set; }
        public string TextHAlignAsString
        {
            get => TextHAlign.ToString();
            set => TextHAlign = (HAlign)Enum.Parse(typeof(HAlign), value, true);
        }

        /// <summary>The colour a cell is filled with, or Empty when this appearance sets none.</summary>
        internal Color Fill
        {
            get
            {
                bool gradientOn = gradient != GradientStyle.Default && gradient != GradientStyle.None;
                return gradientOn && !backColor2.IsEmpty ? backColor2 : backColor;
            }
        }
    }

    public class ValueListItem
    {
        public ValueListItem(object dataValue, string displayText) { DataValue = dataValue; DisplayText = displayText; }
        internal readonly object DataValue;
        internal readonly string DisplayText;
    }

    public class ValueListItemsCollection : IEnumerable<ValueListItem>
    {
        private readonly List<ValueListItem> items = new List<ValueListItem>();

        public ValueListItem Add(object dataValue, string displayText)
        {
            var item = new ValueListItem(dataValue, displayText);
            items.Add(item);
            return item;
        }

        public IEnumerator<ValueListItem> GetEnumerator() => items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => items.GetEnumerator();
    }

    /// <summary>The choices of a drop-down column: a stored value and the text shown for it.</summary>
    public class ValueList : KeyedObject
    {
        public ValueList(string key) { Key = key; }
        public ValueListItemsCollection ValueListItems { get; } = new ValueListItemsCollection();

        internal static bool Same(object a, object b) =>
            Equals(a, b) || (a != null && b != null && a.ToString() == b.ToString());

        /// <summary>Text shown for a stored value; the value itself when the list lacks it.</summary>
        internal string TextOf(object value)
        {
            var item = ValueListItems.FirstOrDefault(i => Same(i.DataValue, value));
            return item != null ? item.DisplayText : Convert.ToString(value);
        }

        internal ValueListItem ItemOfText(string text) =>
            ValueListItems.FirstOrDefault(i => string.Equals(i.DisplayText, text, StringComparison.CurrentCultureIgnoreCase));
    }

    public class ValueListsCollection : KeyedList<ValueList>
    {
        public ValueList Add(string key)
        {
            var list = new ValueList(key);
            Items.Add(list);
            return list;
        }

        public void Remove(int index) => Items.RemoveAt(index);
    }
}

namespace Infragistics.Win.Touch
{
    /// <summary>Touch-friendly sizing for a form's controls; WinForms here draws them as they are.</summary>
    public class UltraTouchProvider : Component, ISupportInitialize
    {
        public UltraTouchProvider() { }
        public UltraTouchProvider(IContainer container) { container?.Add(this); }
        public ContainerControl ContainingControl { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }
}

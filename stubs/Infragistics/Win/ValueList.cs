// Stands in for the Infragistics control library (Infragistics.Win): value lists mapping DataValue to DisplayText.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;

namespace Infragistics.Win
{
    /// <summary>A list a cell or column shows its value through (DataValue -> DisplayText).</summary>
    public interface IValueList
    {
        ValueListItemsCollection ValueListItems { get; }
        /// <summary>Display text of the item holding dataValue, or null when none does.</summary>
        string GetText(object dataValue);
        /// <summary>Data value of the item showing text, or text itself when none does.</summary>
        object GetValue(string text);
    }

    public class ValueListItem
    {
        string displayText;
        public ValueListItem() { }
        public ValueListItem(object dataValue, string displayText) { DataValue = dataValue; this.displayText = displayText; }
        public object DataValue { get; set; }
        public string DisplayText { get { return displayText ?? (DataValue == null ? "" : DataValue.ToString()); } set { displayText = value; } }
        public CheckState CheckState { get; set; }
        public override string ToString() { return DisplayText; }
        /// <summary>True when v is this item's DataValue (also when both read the same as text, e.g. 3 and "3").</summary>
        public bool Matches(object v)
        {
            if (v == DBNull.Value) v = null;
            return Equals(DataValue, v) || (v != null && DataValue != null && Convert.ToString(DataValue) == Convert.ToString(v));
        }
    }

    public class ValueListItemsCollection : IEnumerable<ValueListItem>
    {
        readonly List<ValueListItem> items = new List<ValueListItem>();
        /// <summary>Raised after the items change.</summary>
        public event EventHandler Changed;
        void OnChanged() { if (Changed != null) Changed(this, EventArgs.Empty); }
        public int Count { get { return items.Count; } }
        public ValueListItem this[int i] { get { return items[i]; } }
        public ValueListItem Add(object dataValue, string displayText) { return Add(new ValueListItem(dataValue, displayText)); }
        public ValueListItem Add(ValueListItem item) { items.Add(item); OnChanged(); return item; }
        public void AddRange(ValueListItem[] range) { items.AddRange(range); OnChanged(); }
        public void RemoveAt(int i) { items.RemoveAt(i); OnChanged(); }
        public void Clear() { items.Clear(); OnChanged(); }
        public int IndexOf(ValueListItem item) { return items.IndexOf(item); }
        public ValueListItem[] All { get { return items.ToArray(); } }
        public IEnumerator<ValueListItem> GetEnumerator() { return items.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return items.GetEnumerator(); }
    }

    public class ValueList : IValueList
    {
        readonly ValueListItemsCollection items = new ValueListItemsCollection();
        public ValueList() { }
        public ValueListItemsCollection ValueListItems { get { return items; } }
        /// <summary>Index of the first item whose DisplayText starts with s (case-insensitive), -1 if none.</summary>
        public int FindString(string s)
        {
            for (int i = 0; i < items.Count; i++)
                if (items[i].DisplayText.StartsWith(s ?? "", StringComparison.OrdinalIgnoreCase)) return i;
            return -1;
        }
        public ValueListItem FindByDataValue(object v) { foreach (var it in items) if (it.Matches(v)) return it; return null; }
        public string GetText(object dataValue) { var it = FindByDataValue(dataValue); return it == null ? null : it.DisplayText; }
        public object GetValue(string text)
        {
            foreach (var it in items) if (string.Equals(it.DisplayText, text, StringComparison.OrdinalIgnoreCase)) return it.DataValue;
            return text;
        }
    }
}

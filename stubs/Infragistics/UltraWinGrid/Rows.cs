// Stands in for the Infragistics control library (Infragistics.Win.UltraWinGrid): the grid's rows, cells and their enumerators.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Linq;

namespace Infragistics.Win.UltraWinGrid
{
    /// <summary>The rows of one band under one parent row (or the root rows).</summary>
    public class RowsCollection : IEnumerable
    {
        internal readonly UltraGridLayout layout;
        internal readonly UltraGridBand band;
        internal readonly List<UltraGridRow> list = new List<UltraGridRow>();
        internal RowsCollection(UltraGridLayout layout, UltraGridBand band) { this.layout = layout; this.band = band; }
        public int Count { get { return list.Count; } }
        public UltraGridRow this[int index] { get { return list[index]; } }
        public UltraGridBand Band { get { return band ?? (layout.bands.Count > 0 ? layout.bands[0] : null); } }
        public void ExpandAll(bool recursive) { foreach (var r in recursive ? AllRows() : list) r.expanded = true; layout.Changed(); }
        public void CollapseAll(bool recursive) { foreach (var r in recursive ? AllRows() : list) r.expanded = false; layout.Changed(); }
        public RowEnumerator GetEnumerator() { return new RowEnumerator(list); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
        /// <summary>These rows and all their descendants (only bandToIterate's rows when it is given).</summary>
        public RowEnumerator GetRowEnumerator(GridRowType rowType, UltraGridBand bandToIterate, UltraGridBand bandToIterateChildren)
        {
            // rowType and bandToIterateChildren are ignored here, and every descendant row is
            // walked. In Infragistics, rowType selects data rows, group-by rows or both.
            return new RowEnumerator(AllRows().Where(r => bandToIterate == null || r.Band == bandToIterate));
        }
        internal IEnumerable<UltraGridRow> AllRows()
        {
            foreach (var r in list.ToList())
            {
                yield return r;
                foreach (var c in r.children) foreach (var x in c.AllRows()) yield return x;
            }
        }
        /// <summary>Orders the rows by the band's sort column (stable) and renumbers them.</summary>
        internal void Sort()
        {
            var b = Band; var col = b == null ? null : b.sortColumn;
            if (col != null)
            {
                var sorted = list.Select((r, i) => new { r, i }).OrderBy(x => x.r.Cell(col), Comparer<UltraGridCell>.Create(UltraGridCell.Compare)).ThenBy(x => x.i).Select(x => x.r).ToList();
                if (b.sortDescending) sorted.Reverse();
                list.Clear(); list.AddRange(sorted);
            }
            for (int i = 0; i < list.Count; i++) list[i].index = i;
        }
    }

    public class UltraGridRow
    {
        internal readonly RowsCollection owner;
        internal readonly DataRow data;
        internal readonly List<RowsCollection> children = new List<RowsCollection>();
        readonly Dictionary<UltraGridColumn, UltraGridCell> cells = new Dictionary<UltraGridColumn, UltraGridCell>();
        internal bool expanded, inInit;
        internal int index;
        Activation activation; string toolTip; Appearance appearance;
        internal UltraGridRow(RowsCollection owner, DataRow data) { this.owner = owner; this.data = data; }
        internal UltraGridLayout Layout { get { return owner.layout; } }
        internal void Changed() { if (Layout.Grid != null) Layout.Grid.Changed(false, this); }
        internal UltraGridCell Cell(UltraGridColumn c)
        {
            UltraGridCell x;
            if (!cells.TryGetValue(c, out x)) cells[c] = x = new UltraGridCell(this, c);
            return x;
        }
        internal bool FilteredOut { get { return Band.filters.Any(f => !f.Value(Cell(f.Key))); } }
        public UltraGridBand Band { get { return owner.Band; } }
        public CellsCollection Cells { get { return new CellsCollection(this); } }
        public int Index { get { return index; } }
        public string ToolTipText { get { return toolTip; } set { toolTip = value; Changed(); } }
        public Activation Activation { get { return activation; } set { activation = value; Changed(); } }
        public bool Activated { get { return Layout.active == this; } }
        public Appearance Appearance { get { return appearance ?? (appearance = new Appearance()); } set { appearance = value; Changed(); } }
        internal Appearance AppearanceIfSet { get { return appearance; } }
    }

    public class CellsCollection : IEnumerable
    {
        readonly UltraGridRow row;
        internal CellsCollection(UltraGridRow row) { this.row = row; }
        public int Count { get { return row.Band.cols.Count; } }
        public UltraGridCell this[int index] { get { return row.Cell(row.Band.cols[index]); } }
        public UltraGridCell this[string key] { get { return row.Cell(row.Band.Columns[key]); } }
        public UltraGridCell GetItem(int index) { return this[index]; }
        internal UltraGridCell Get(UltraGridColumn column) { return row.Cell(column); }
        public CellEnumerator GetEnumerator() { return new CellEnumerator(row.Band.cols.Select(row.Cell)); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    /// <summary>A cell: its value lives in the bound DataRow, or in the cell for an unbound column.</summary>
    public class UltraGridCell
    {
        object unboundValue; Activation activation; IValueList valueList; ColumnStyle style; Appearance appearance, activeAppearance;
        internal UltraGridCell(UltraGridRow row, UltraGridColumn column) { Row = row; Column = column; }
        public UltraGridRow Row { get; private set; }
        public UltraGridColumn Column { get; private set; }
        public UltraGridBand Band { get { return Row.Band; } }
        bool Bound { get { return Column.dataColumn != null && Row.data != null && Column.dataColumn.Table == Row.data.Table; } }
        public object Value
        {
            get
            {
                if (!Bound) return unboundValue;
                return (Row.data.RowState & (DataRowState.Deleted | DataRowState.Detached)) != 0 ? DBNull.Value : Row.data[Column.dataColumn];
            }
            set
            {
                object old = Value;
                if (!Bound) unboundValue = value;
                else if (value == null || (value as string == "" && Column.dataColumn.DataType != typeof(string))) Row.data[Column.dataColumn] = DBNull.Value;
                else Row.data[Column.dataColumn] = value;
                if (!Equals(old, Value) && Row.Layout.Grid != null) Row.Layout.Grid.CellUpdated(this);
            }
        }
        /// <summary>
        /// storeInUndoStack is ignored in this stub, and the value is simply assigned. In
        /// Infragistics, passing true records the change on the grid's undo stack.
        /// </summary>
        public void SetValue(object value, bool storeInUndoStack) { Value = value; }
        /// <summary>The text shown: while the cell is edited, the editor's text.</summary>
        public string Text { get { return (Row.Layout.Grid == null ? null : Row.Layout.Grid.EditTextOf(this)) ?? Column.FormatValue(Value, Values); } }
        public Activation Activation { get { return activation; } set { activation = value; Row.Changed(); } }
        public IValueList ValueList { get { return valueList; } set { valueList = value; Row.Changed(); } }
        public ColumnStyle Style { get { return style; } set { style = value; Row.Changed(); } }
        public bool Hidden { get { return Column.Hidden; } }
        public Appearance Appearance { get { return appearance ?? (appearance = new Appearance()); } set { appearance = value; Row.Changed(); } }
        public Appearance ActiveAppearance { get { return activeAppearance ?? (activeAppearance = new Appearance()); } set { activeAppearance = value; Row.Changed(); } }
        internal Appearance AppearanceIfSet { get { return appearance; } }
        internal Appearance ActiveAppearanceIfSet { get { return activeAppearance; } }

        internal IValueList Values { get { return valueList ?? Column.ValueList; } }
        internal ColumnStyle StyleResolved
        {
            get
            {
                var s = style != ColumnStyle.Default ? style : Column.Style;
                if (s != ColumnStyle.Default) return s;
                var t = Column.DataType ?? typeof(object);
                if (t == typeof(bool)) return ColumnStyle.CheckBox;
                if (typeof(Image).IsAssignableFrom(t) || Value is Image) return ColumnStyle.Image;
                return Values != null ? ColumnStyle.DropDownList : s;
            }
        }
        /// <summary>The strictest of the cell's, row's and column's activation (AllowUpdate False means NoEdit).</summary>
        internal Activation ActivationResolved
        {
            get
            {
                var a = (Activation)Math.Max(Math.Max((int)activation, (int)Row.Activation), (int)Column.CellActivation);
                return a == Activation.AllowEdit && Row.Layout.Override.AllowUpdate == DefaultableBoolean.False ? Activation.NoEdit : a;
            }
        }
        internal static bool IsTrue(object v)
        {
            if (v is bool) return (bool)v;
            bool b; double d;
            return v is string ? bool.TryParse((string)v, out b) && b : v is IConvertible && !(v is DBNull) && double.TryParse(Convert.ToString(v), out d) && d != 0;
        }
        internal static int Compare(UltraGridCell a, UltraGridCell b)
        {
            object x = a.Value, y = b.Value;
            bool nx = x == null || x is DBNull, ny = y == null || y is DBNull;
            if (nx || ny) return nx == ny ? 0 : nx ? -1 : 1;
            if (x.GetType() == y.GetType() && x is IComparable) return ((IComparable)x).CompareTo(y);
            return string.Compare(a.Text, b.Text, StringComparison.CurrentCultureIgnoreCase);
        }
    }

    /// <summary>Walks a fixed list (MoveNext/Current), and can itself be walked with For Each.</summary>
    public class GridEnumerator<T> : IEnumerable, IEnumerator
    {
        readonly List<T> items; int i = -1;
        internal GridEnumerator(IEnumerable<T> items) { this.items = items.ToList(); }
        public T Current { get { return items[i]; } }
        object IEnumerator.Current { get { return Current; } }
        public bool MoveNext() { return ++i < items.Count; }
        public void Reset() { i = -1; }
        IEnumerator IEnumerable.GetEnumerator() { return this; }
    }
    public class RowEnumerator : GridEnumerator<UltraGridRow> { internal RowEnumerator(IEnumerable<UltraGridRow> rows) : base(rows) { } }
    public class CellEnumerator : GridEnumerator<UltraGridCell> { internal CellEnumerator(IEnumerable<UltraGridCell> cells) : base(cells) { } }
}

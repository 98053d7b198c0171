// Stands in for the Infragistics control library (Infragistics.Win.UltraWinGrid): the grid's layout, override settings, bands and columns.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Win.UltraWinMaskedEdit;
using Infragistics.Win.UltraWinScrollBar;

namespace Infragistics.Win.UltraWinGrid
{
    /// <summary>The grid's bands, root rows and settings; changes to behavioural settings redraw the grid.</summary>
    public class UltraGridLayout
    {
        internal readonly UltraGrid Grid;
        internal readonly List<UltraGridBand> bands = new List<UltraGridBand>();
        internal readonly RowsCollection rows;
        internal UltraGridRow active;
        AutoFitStyle autoFit; Scrollbars scrollbars = Scrollbars.Default;
        internal UltraGridLayout(UltraGrid grid) { Grid = grid; rows = new RowsCollection(this, null); Override = new UltraGridOverride(this); }
        internal void Changed() { if (Grid != null) Grid.Changed(true, null); }
        public BandsCollection Bands { get { Grid.EnsureBound(); return new BandsCollection(this); } }
        public RowsCollection Rows { get { Grid.EnsureBound(); return rows; } }
        public UltraGridOverride Override { get; private set; }
        public BandsSerializer BandsSerializer { get { return new BandsSerializer(this); } }
        public AutoFitStyle AutoFitStyle { get { return autoFit; } set { autoFit = value; Changed(); } }
        public Scrollbars Scrollbars { get { return scrollbars; } set { scrollbars = value; Changed(); } }
        Appearance appearance;
        public Appearance Appearance { get { return appearance ?? (appearance = new Appearance()); } set { appearance = value; Changed(); } }
        // appearance-only
        public GroupByBox GroupByBox { get; } = new GroupByBox();
        public Appearance CaptionAppearance { get; set; }
        public UIElementBorderStyle BorderStyle { get; set; }
        public UIElementBorderStyle BorderStyleCaption { get; set; }
        public DefaultableBoolean CaptionVisible { get; set; }
        public DefaultableBoolean ColumnChooserEnabled { get; set; }
        public ScrollStyle ScrollStyle { get; set; }
        public ScrollBounds ScrollBounds { get; set; }
        public ScrollBarLook ScrollBarLook { get; set; }
        public int MaxColScrollRegions { get; set; }
        public int MaxRowScrollRegions { get; set; }
        public ViewStyleBand ViewStyleBand { get; set; }
        public int InterBandSpacing { get; set; }
        public Color RowConnectorColor { get; set; }
        public RowConnectorStyle RowConnectorStyle { get; set; }
        public bool UseFixedHeaders { get; set; }
        public Color DefaultSelectedBackColor { get; set; }
    }

    public class GroupByBox
    {
        public Appearance Appearance { get; set; }
        public Appearance BandLabelAppearance { get; set; }
        public Appearance PromptAppearance { get; set; }
        public UIElementBorderStyle BorderStyle { get; set; }
        public bool Hidden { get; set; }
        public ShowBandLabels ShowBandLabels { get; set; }
    }

    public class UltraGridOverride
    {
        readonly UltraGridLayout layout;
        CellClickAction cellClick; HeaderClickAction headerClick; int rowHeight;
        DefaultableBoolean allowUpdate, allowFilter, wrapHeader; Appearance header, row, cell, activeRow;
        internal UltraGridOverride(UltraGridLayout layout) { this.layout = layout; }
        T Set<T>(T v) { layout.Changed(); return v; }
        public CellClickAction CellClickAction { get { return cellClick; } set { cellClick = Set(value); } }
        public HeaderClickAction HeaderClickAction { get { return headerClick; } set { headerClick = Set(value); } }
        public int DefaultRowHeight { get { return rowHeight; } set { rowHeight = Set(value); } }
        public DefaultableBoolean AllowUpdate { get { return allowUpdate; } set { allowUpdate = Set(value); } }
        public DefaultableBoolean AllowRowFiltering { get { return allowFilter; } set { allowFilter = Set(value); } }
        public DefaultableBoolean WrapHeaderText { get { return wrapHeader; } set { wrapHeader = Set(value); } }
        public Appearance HeaderAppearance { get { return header ?? (header = new Appearance()); } set { header = Set(value); } }
        public Appearance RowAppearance { get { return row ?? (row = new Appearance()); } set { row = Set(value); } }
        public Appearance CellAppearance { get { return cell ?? (cell = new Appearance()); } set { cell = Set(value); } }
        public Appearance ActiveRowAppearance { get { return activeRow ?? (activeRow = new Appearance()); } set { activeRow = Set(value); } }
        public RowFilterAction RowFilterAction { get; set; }
        public ColumnAutoSizeMode ColumnAutoSizeMode { get; set; }
        public SelectType SelectTypeCell { get; set; }
        public SelectType SelectTypeRow { get; set; }
        public ShowExpansionIndicator ExpansionIndicator { get; set; }
        // appearance-only
        public UIElementBorderStyle BorderStyleRow { get; set; }
        public UIElementBorderStyle BorderStyleCell { get; set; }
        public Appearance CardAreaAppearance { get; set; }
        public Appearance ActiveCellAppearance { get; set; }
        public Appearance GroupByRowAppearance { get; set; }
        public Appearance TemplateAddRowAppearance { get; set; }
        public Appearance SelectedRowAppearance { get; set; }
        public Appearance RowSelectorAppearance { get; set; }
        public DefaultableBoolean RowSelectors { get; set; }
        public int CellPadding { get; set; }
        public HeaderStyle HeaderStyle { get; set; }
        public int RowSelectorWidth { get; set; }
        public int RowSpacingBefore { get; set; }
        public AllowColSwapping AllowColSwapping { get; set; }
        public ColumnSizingArea ColumnSizingArea { get; set; }
        public RowSelectorHeaderStyle RowSelectorHeaderStyle { get; set; }
    }

    /// <summary>Takes the bands the Designer defines; binding merges them with the data's bands by position.</summary>
    public class BandsSerializer
    {
        readonly UltraGridLayout layout;
        internal BandsSerializer(UltraGridLayout layout) { this.layout = layout; }
        public void Add(UltraGridBand band) { band.layout = layout; layout.bands.Add(band); layout.Changed(); }
    }

    public class BandsCollection : IEnumerable<UltraGridBand>
    {
        readonly UltraGridLayout layout;
        internal BandsCollection(UltraGridLayout layout) { this.layout = layout; }
        public int Count { get { return layout.bands.Count; } }
        public UltraGridBand this[int index] { get { return layout.bands[index]; } }
        public UltraGridBand this[string key]
        {
            get
            {
                var b = layout.bands.FirstOrDefault(x => string.Equals(x.Key, key, StringComparison.OrdinalIgnoreCase));
                if (b == null) throw new ArgumentException("Key not found: " + key, "key");
                return b;
            }
        }
        public IEnumerator<UltraGridBand> GetEnumerator() { return layout.bands.ToList().GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class BandHeader
    {
        readonly UltraGridBand band; string caption; Appearance appearance;
        internal BandHeader(UltraGridBand band) { this.band = band; }
        public string Caption { get { return caption ?? band.Key; } set { caption = value; band.Changed(); } }
        public Appearance Appearance { get { return appearance ?? (appearance = new Appearance()); } set { appearance = value; } }
    }

    /// <summary>One level of the data: the root table or the rows of one relation; ToString gives its key.</summary>
    public class UltraGridBand
    {
        internal UltraGridLayout layout;
        internal string key;
        internal int parentIndex;
        internal DataRelation relation;
        internal readonly List<UltraGridColumn> cols = new List<UltraGridColumn>();
        internal UltraGridColumn sortColumn;
        internal bool sortDescending;
        internal readonly Dictionary<UltraGridColumn, Func<UltraGridCell, bool>> filters = new Dictionary<UltraGridColumn, Func<UltraGridCell, bool>>();
        bool headerVisible;
        public UltraGridBand(string key, int parentIndex) { this.key = key; this.parentIndex = parentIndex; Header = new BandHeader(this); }
        internal void Changed() { if (layout != null) layout.Changed(); }
        public string Key { get { return key; } }
        public int Index { get { return layout == null ? 0 : layout.bands.IndexOf(this); } }
        public ColumnsCollection Columns { get { return new ColumnsCollection(this); } }
        public BandHeader Header { get; private set; }
        public bool HeaderVisible { get { return headerVisible; } set { headerVisible = value; Changed(); } }
        public UltraGridBand ParentBand { get { return layout != null && parentIndex >= 0 && parentIndex < layout.bands.Count ? layout.bands[parentIndex] : null; } }
        public RowEnumerator GetRowEnumerator(GridRowType rowType)
        {
            // The rowType argument is ignored, so every row of this band under the root rows is
            // returned. The library gives only rows of the requested type, data rows or group-by
            // rows.
            return new RowEnumerator(layout == null ? new UltraGridRow[0] : layout.Rows.AllRows().Where(r => r.Band == this));
        }
        public override string ToString() { return key; }
        internal UltraGridColumn Find(string k) { return cols.FirstOrDefault(c => string.Equals(c.Key, k, StringComparison.OrdinalIgnoreCase)); }
        /// <summary>Columns in display order (VisiblePosition, then index).</summary>
        internal List<UltraGridColumn> Ordered() { return cols.OrderBy(c => c.pos).ToList(); }
        internal List<UltraGridColumn> Visible() { return Ordered().Where(c => !c.Hidden).ToList(); }
        internal void Renumber(List<UltraGridColumn> order) { for (int i = 0; i < order.Count; i++) order[i].pos = i; Changed(); }
        internal void AddColumn(UltraGridColumn c)
        {
            c.band = this; cols.Add(c); Renumber(Ordered());
            // rows already there get the new cell: they are initialized again
            if (c.userAdded && layout != null && layout.Grid != null)
                foreach (var r in layout.rows.AllRows().Where(r => r.Band == this).ToList()) layout.Grid.FireInitializeRow(r, true);
        }
    }

    public class ColumnsCollection : IEnumerable<UltraGridColumn>
    {
        readonly UltraGridBand band;
        internal ColumnsCollection(UltraGridBand band) { this.band = band; }
        public int Count { get { return band.cols.Count; } }
        public UltraGridColumn this[int index] { get { return band.cols[index]; } }
        public UltraGridColumn this[string key]
        {
            get
            {
                var c = band.Find(key);
                if (c == null) throw new ArgumentException("Key not found: " + key, "key");
                return c;
            }
        }
        public UltraGridColumn Add(string key) { return Add(key, key); }
        public UltraGridColumn Add(string key, string caption)
        {
            var c = new UltraGridColumn(key) { userAdded = true };
            c.Header.Caption = caption; band.AddColumn(c); return c;
        }
        public void AddRange(object[] columns) { foreach (UltraGridColumn c in columns) band.AddColumn(c); }
        public IEnumerator<UltraGridColumn> GetEnumerator() { return band.cols.ToList().GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class ColumnHeader
    {
        readonly UltraGridColumn column; string caption; Appearance appearance;
        internal ColumnHeader(UltraGridColumn column) { this.column = column; }
        public string Caption { get { return caption ?? (column.dataColumn != null ? column.dataColumn.Caption : column.Key); } set { caption = value; column.Changed(); } }
        public int VisiblePosition
        {
            get { return column.band == null ? column.pos : column.band.Ordered().IndexOf(column); }
            set
            {
                column.pos = value;
                if (column.band == null) return;
                var order = column.band.Ordered(); order.Remove(column);
                order.Insert(Math.Max(0, Math.Min(value, order.Count)), column);
                column.band.Renumber(order);
            }
        }
        /// <summary>
        /// This stub uses fixed sizes: 100 pixels wide when the column has no width, and 20 high
        /// when the column is not in a grid's layout. The library reports the header's size as it
        /// is laid out.
        /// </summary>
        public Size SizeResolved { get { return new Size(column.Width > 0 ? column.Width : 100, column.band != null && column.band.layout != null ? column.band.layout.Grid.HeaderHeight : 20); } }
        public Appearance Appearance { get { return appearance ?? (appearance = new Appearance()); } set { appearance = value; } }
    }

    /// <summary>A column of a band, bound to the DataColumn of the same key or unbound (added in code).</summary>
    public class UltraGridColumn
    {
        internal UltraGridBand band;
        internal DataColumn dataColumn;
        internal bool userAdded;
        internal int pos = 1000000;
        internal SortIndicator sortIndicator;
        bool hidden; ColumnStyle style; Activation activation; int width; IValueList valueList; Type dataType;
        Appearance cellAppearance, buttonAppearance;
        public UltraGridColumn(string key) { Key = key; Header = new ColumnHeader(this); }
        public UltraGridColumn(string key, int index) : this(key) { }
        public UltraGridColumn(string key, int index, object valueList, int sortIndex, SortIndicator sortIndicator, bool hidden) : this(key)
        { this.valueList = valueList as IValueList; this.sortIndicator = sortIndicator; this.hidden = hidden; }
        internal void Changed() { if (band != null) band.Changed(); }
        public string Key { get; private set; }
        public int Index { get { return band == null ? -1 : band.cols.IndexOf(this); } }
        public UltraGridBand Band { get { return band; } }
        public ColumnHeader Header { get; private set; }
        public bool Hidden { get { return hidden; } set { hidden = value; Changed(); } }
        public ColumnStyle Style { get { return style; } set { style = value; Changed(); } }
        public Activation CellActivation { get { return activation; } set { activation = value; Changed(); } }
        public int Width { get { return width; } set { width = value; Changed(); } }
        public IValueList ValueList { get { return valueList; } set { valueList = value; Changed(); } }
        public ButtonDisplayStyle ButtonDisplayStyle { get; set; }
        public string MaskInput { get; set; }
        public MaskMode MaskDisplayMode { get; set; }
        public MaskMode MaskDataMode { get; set; }
        public MaskMode MaskClipMode { get; set; }
        public Type DataType { get { return dataColumn != null ? dataColumn.DataType : dataType; } set { dataType = value; } }
        public bool IsReadOnly
        {
            get
            {
                return activation != Activation.AllowEdit || (dataColumn != null && dataColumn.ReadOnly)
                    || (band != null && band.layout != null && band.layout.Override.AllowUpdate == DefaultableBoolean.False);
            }
        }
        /// <summary>The editor of the cell being edited in this column; CurrentEditText is null when none is.</summary>
        public EmbeddableEditorBase Editor { get { return new EmbeddableEditorBase(() => band == null || band.layout == null ? null : band.layout.Grid.EditTextOf(this)); } }
        public Appearance CellAppearance { get { return cellAppearance ?? (cellAppearance = new Appearance()); } set { cellAppearance = value; Changed(); } }
        public Appearance CellButtonAppearance { get { return buttonAppearance ?? (buttonAppearance = new Appearance()); } set { buttonAppearance = value; Changed(); } }
        /// <summary>Widens or narrows the column to its caption and the text of its cells.</summary>
        public void PerformAutoResize()
        {
            if (band == null || band.layout == null) return;
            var rows = band.layout.rows.AllRows().Where(r => r.Band == band).ToList();
            var texts = rows.Count > 0 ? rows.Select(r => r.Cell(this).Text)
                : dataColumn == null ? Enumerable.Empty<string>() : dataColumn.Table.Rows.Cast<DataRow>().Where(d => d.RowState != DataRowState.Deleted).Select(d => FormatValue(d[dataColumn], valueList));
            var font = band.layout.Grid.Font;
            Width = texts.Take(500).Distinct().Concat(new[] { Header.Caption }).Max(t => TextRenderer.MeasureText(t, font).Width) + 12;
        }
        public override string ToString() { return Key; }

        /// <summary>The text a value shows: the value list's DisplayText, the mask, or the plain value.</summary>
        internal string FormatValue(object v, IValueList list)
        {
            if (list != null) { var t = list.GetText(v); if (t != null) return t; }
            if (v == null || v is DBNull) return "";
            if (!string.IsNullOrEmpty(MaskInput)) return ApplyMask(MaskInput, v);
            if (v is DateTime) { var d = (DateTime)v; return d.TimeOfDay == TimeSpan.Zero ? d.ToShortDateString() : d.ToString(); }
            return Convert.ToString(v);
        }

        static string ApplyMask(string mask, object v)
        {
            string s = Convert.ToString(v);
            // Only #, n and 9 are slots here, and every other mask character is copied as it
            // stands; the library's mask language has more, such as letter slots and tokens like
            // {date}. Example: mask ###-#### with value 5551234 has no '.', so its digits fill the
            // slots in turn and the result is 555-1234.
            bool IsSlot(char ch) { return ch == '#' || ch == 'n' || ch == '9'; }
            double d;
            int dot = mask.IndexOf('.');
            if (dot >= 0 && double.TryParse(s.Replace("%", "").Replace("$", "").Trim(), out d))
            {
                int decimals = mask.Skip(dot + 1).Count(IsSlot);
                string before = new string(mask.TakeWhile(ch => !IsSlot(ch) && ch != '-').ToArray());
                string after = new string(mask.Reverse().TakeWhile(ch => !IsSlot(ch)).Reverse().ToArray());
                return before + d.ToString(decimals == 0 ? "0" : "0." + new string('0', decimals)) + after;
            }
            var digits = new Queue<char>(s.Where(char.IsDigit));
            if (dot >= 0 || digits.Count == 0) return s;
            var sb = new System.Text.StringBuilder();
            foreach (var ch in mask) { if (!IsSlot(ch)) sb.Append(ch); else if (digits.Count > 0) sb.Append(digits.Dequeue()); else break; }
            return sb.ToString();
        }

        /// <summary>Turns text typed into a cell of this column into the value stored.</summary>
        internal object ParseText(string t, IValueList list)
        {
            if (list != null) return list.GetValue(t);
            var type = DataType ?? typeof(string);
            if (type == typeof(object)) type = typeof(string);
            if (type == typeof(string))
                return MaskDataMode == MaskMode.Raw && !string.IsNullOrEmpty(MaskInput) ? new string(t.Where(ch => char.IsLetterOrDigit(ch) || ch == '.' || ch == '-').ToArray()) : t;
            if (string.IsNullOrWhiteSpace(t)) return DBNull.Value;
            if (type == typeof(DateTime)) return DateTime.Parse(t);
            if (type == typeof(bool)) return bool.Parse(t);
            if (type.IsPrimitive || type == typeof(decimal)) t = new string(t.Where(ch => char.IsDigit(ch) || ch == '.' || ch == '-').ToArray());
            return Convert.ChangeType(t, type);
        }
    }
}

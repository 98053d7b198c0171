// Stands in for the Infragistics control library (Infragistics.Win.UltraWinGrid.UltraGrid): binds DataTables/DataSets, shows the bands through a DataGridView, edits cells and raises the grid's events.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinGrid
{
    public class UltraGrid : Control, ISupportInitialize
    {
        static readonly Bitmap NoImage = new Bitmap(1, 1);
        readonly DataGridView view = new DataGridView();
        readonly TextBox textEditor = new TextBox();
        readonly ComboBox listEditor = new ComboBox();
        readonly DateTimePicker dateEditor = new DateTimePicker();
        readonly Label caption = new Label { Dock = DockStyle.Top, Height = 22, TextAlign = ContentAlignment.MiddleLeft, Visible = false };
        readonly HashSet<UltraGridRow> dirtyRows = new HashSet<UltraGridRow>();
        readonly Dictionary<UltraGridRow, DataGridViewRow> shown = new Dictionary<UltraGridRow, DataGridViewRow>();
        readonly Dictionary<UltraGridBand, List<UltraGridColumn>> shownColumns = new Dictionary<UltraGridBand, List<UltraGridColumn>>();
        object dataSource;
        bool bindPending, dirtyAll, flushQueued, loadingEditor;
        UltraGridCell editCell, lastClicked;
        string editText, editOrig;
        ValueListItem editItem;
        DateTime lastClickTime;
        int offset; // 1 when view column 0 holds the expansion indicators

        public UltraGrid()
        {
            DisplayLayout = new UltraGridLayout(this);
            UseAppStyling = true;
            view.Dock = DockStyle.Fill; view.ReadOnly = true; view.AllowUserToAddRows = false; view.AllowUserToDeleteRows = false;
            view.AllowUserToResizeRows = false; view.RowHeadersVisible = false; view.MultiSelect = false; view.EnableHeadersVisualStyles = false;
            view.BorderStyle = BorderStyle.FixedSingle;
            listEditor.DropDownStyle = ComboBoxStyle.DropDownList;
            dateEditor.Format = DateTimePickerFormat.Short;
            foreach (Control ed in new Control[] { textEditor, listEditor, dateEditor })
            {
                ed.Visible = false; ed.Leave += (s, e) => EndEdit(true); Controls.Add(ed);
                ed.MouseDown += (s, e) => { if (editCell != null && editCell == lastClicked && (DateTime.Now - lastClickTime).TotalMilliseconds <= SystemInformation.DoubleClickTime) RaiseDoubleClick(editCell); };
            }
            Controls.Add(view); Controls.Add(caption); view.BringToFront();
            textEditor.TextChanged += (s, e) => EditorChanged(textEditor.Text);
            listEditor.SelectionChangeCommitted += (s, e) => { editItem = listEditor.SelectedItem as ValueListItem; EditorChanged(editItem == null ? "" : editItem.DisplayText); EndEdit(true); };
            dateEditor.ValueChanged += (s, e) => EditorChanged(dateEditor.Value.ToShortDateString());
            dateEditor.CloseUp += (s, e) => { if (editText == "") EditorChanged(dateEditor.Value.ToShortDateString()); EndEdit(true); };
            view.CellMouseClick += ViewCellClick;
            view.CellMouseDoubleClick += (s, e) => { var c = CellAt(e.RowIndex, e.ColumnIndex); if (c != null) RaiseDoubleClick(c); };
            view.ColumnHeaderMouseClick += (s, e) => { if (e.Button == MouseButtons.Left && DisplayLayout.bands.Count > 0) HeaderClicked(DisplayLayout.bands[0], e.ColumnIndex, e.X); };
            view.CellPainting += PaintFilterGlyph;
            view.CellMouseEnter += (s, e) =>
            {
                var r = e.RowIndex < 0 ? null : view.Rows[e.RowIndex].Tag as UltraGridRow;
                var c = CellAt(e.RowIndex, e.ColumnIndex);
                if (r != null && MouseEnterElement != null)
                    MouseEnterElement(this, new UIElementEventArgs(new UIElement(null, this, view.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, false), c, r, c == null ? null : c.Column)));
            };
            view.CurrentCellChanged += (s, e) => { var r = view.CurrentRow == null ? null : view.CurrentRow.Tag as UltraGridRow; if (r != null) DisplayLayout.active = r; };
            view.KeyDown += DeleteRows;
            view.Scroll += (s, e) => EndEdit(true);
            view.Leave += (s, e) => OnLostFocus(e);
        }

        public UltraGridLayout DisplayLayout { get; private set; }
        public RowsCollection Rows { get { return DisplayLayout.Rows; } }
        public object DataSource { get { return dataSource; } set { dataSource = value; bindPending = true; Changed(true, null); } }
        public void DataBind() { bindPending = true; EnsureBound(); }
        /// <summary>Back to a default layout: captions, settings and columns added in code are dropped.</summary>
        public void ResetDisplayLayout() { EndEdit(false); DisplayLayout = new UltraGridLayout(this); bindPending = dataSource != null; Changed(true, null); }
        /// <summary>
        /// The stub only stores this flag, and no drawing code reads it. In Infragistics, it
        /// decides whether application styling is applied to the grid.
        /// </summary>
        public bool UseAppStyling { get; set; }
        /// <summary>
        /// The stub only stores this value, and the view is always drawn by the DataGridView. In
        /// Infragistics, it controls whether operating-system themes are used to draw the grid.
        /// </summary>
        public DefaultableBoolean UseOsThemes { get; set; }

        public event InitializeLayoutEventHandler InitializeLayout;
        public event InitializeRowEventHandler InitializeRow;
        public event CellEventHandler CellChange;
        public event CellEventHandler AfterCellUpdate;
        public event CancelableCellEventHandler BeforeCellActivate;
        public event ClickCellEventHandler ClickCell;
        public event DoubleClickCellEventHandler DoubleClickCell;
        public event CellEventHandler ClickCellButton;
        public event BeforeRowFilterDropDownEventHandler BeforeRowFilterDropDown;
        public event BeforeRowsDeletedEventHandler BeforeRowsDeleted;
        public event UIElementEventHandler MouseEnterElement;

        /// <summary>Text is the grid's caption, shown above it unless CaptionVisible is False.</summary>
        protected override void OnTextChanged(EventArgs e) { base.OnTextChanged(e); caption.Text = Text; Changed(true, null); }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }

        #region binding
        internal void EnsureBound() { if (bindPending) Bind(); }

        /// <summary>Builds the bands (root table, then each relation by name), merges the columns by key and makes the rows.</summary>
        void Bind()
        {
            bindPending = false; EndEdit(false);
            var L = DisplayLayout; L.rows.list.Clear(); L.active = null;
            var set = dataSource as DataSet; var dv = dataSource as DataView;
            // Only a DataTable, a DataView or the first table of a DataSet is bound here, and any
            // other source leaves the grid without rows. Infragistics binds any IList or
            // IListSource.
            var root = dataSource as DataTable ?? (dv != null ? dv.Table : set != null && set.Tables.Count > 0 ? set.Tables[0] : null);
            if (root != null)
            {
                var shape = new List<UltraGridBand>();
                AddBand(shape, root, null, -1);
                L.bands.Clear(); L.bands.AddRange(shape);
                foreach (var b in shape)
                {
                    foreach (var c in b.filters.Keys.Where(c => !b.cols.Contains(c)).ToList()) b.filters.Remove(c);
                    if (b.sortColumn != null && !b.cols.Contains(b.sortColumn)) b.sortColumn = null;
                    var s = b.sortColumn ?? b.cols.FirstOrDefault(c => c.sortIndicator == SortIndicator.Ascending || c.sortIndicator == SortIndicator.Descending);
                    if (b.sortColumn == null && s != null) { b.sortColumn = s; b.sortDescending = s.sortIndicator == SortIndicator.Descending; }
                }
                if (InitializeLayout != null) InitializeLayout(this, new InitializeLayoutEventArgs(L));
                Fill(L.rows, (dv ?? root.DefaultView).Cast<DataRowView>().Select(r => r.Row));
                foreach (var r in L.rows.AllRows().ToList()) FireInitializeRow(r, false);
            }
            Changed(true, null);
        }

        void AddBand(List<UltraGridBand> shape, DataTable t, DataRelation rel, int parent)
        {
            var L = DisplayLayout; int i = shape.Count;
            var b = i < L.bands.Count ? L.bands[i] : new UltraGridBand(null, parent);
            b.layout = L; b.key = rel != null ? rel.RelationName : t.TableName; b.parentIndex = parent; b.relation = rel;
            var old = b.cols.ToList(); b.cols.Clear();
            foreach (DataColumn dc in t.Columns)
            {
                var c = old.FirstOrDefault(o => string.Equals(o.Key, dc.ColumnName, StringComparison.OrdinalIgnoreCase)) ?? new UltraGridColumn(dc.ColumnName);
                old.Remove(c); c.dataColumn = dc; c.band = b; b.cols.Add(c);
            }
            foreach (var c in old.Where(o => o.userAdded)) { c.dataColumn = null; b.cols.Add(c); }
            b.Renumber(b.Ordered());
            shape.Add(b);
            foreach (DataRelation r in t.ChildRelations) AddBand(shape, r.ChildTable, r, i);
        }

        void Fill(RowsCollection rows, IEnumerable<DataRow> data)
        {
            var childBands = DisplayLayout.bands.Where(x => x.relation != null && x.ParentBand == rows.Band).ToList();
            foreach (var d in data)
            {
                if (d.RowState == DataRowState.Deleted || d.RowState == DataRowState.Detached) continue;
                var r = new UltraGridRow(rows, d); rows.list.Add(r);
                foreach (var b in childBands)
                {
                    var sub = new RowsCollection(DisplayLayout, b); r.children.Add(sub);
                    Fill(sub, d.GetChildRows(b.relation));
                }
            }
            rows.Sort();
        }

        internal void FireInitializeRow(UltraGridRow r, bool reInitialize)
        {
            if (r.inInit) return;
            r.inInit = true;
            try { if (InitializeRow != null) InitializeRow(this, new InitializeRowEventArgs(r, reInitialize)); }
            finally { r.inInit = false; }
            Changed(false, r);
        }

        internal void CellUpdated(UltraGridCell c)
        {
            if (AfterCellUpdate != null) AfterCellUpdate(this, new CellEventArgs(c));
            FireInitializeRow(c.Row, true);
        }
        #endregion

        #region view
        internal int HeaderHeight { get { return view.ColumnHeadersHeight; } }

        /// <summary>Marks the whole view or one row out of date; the view is redrawn once the current message is done.</summary>
        internal void Changed(bool all, UltraGridRow row)
        {
            if (all) dirtyAll = true; else if (row != null) lock (dirtyRows) dirtyRows.Add(row);
            if (IsHandleCreated && !flushQueued) { flushQueued = true; BeginInvoke((MethodInvoker)Flush); }
        }

        protected override void OnHandleCreated(EventArgs e) { base.OnHandleCreated(e); dirtyAll = true; Flush(); }

        void Flush()
        {
            flushQueued = false;
            if (IsDisposed) return;
            EnsureBound();
            List<UltraGridRow> rows;
            lock (dirtyRows) { rows = dirtyRows.ToList(); dirtyRows.Clear(); }
            if (dirtyAll) Rebuild();
            else foreach (var r in rows) { DataGridViewRow g; if (shown.TryGetValue(r, out g) && g.Index >= 0) FillRow(g, r); }
        }

        static void Apply(DataGridViewCellStyle s, Appearance a, Font font)
        {
            if (a == null) return;
            if (!a.BackColor.IsEmpty) s.BackColor = a.BackColor;
            if (!a.ForeColor.IsEmpty) s.ForeColor = a.ForeColor;
            var f = a.FontData.Apply(s.Font ?? font); if (f != (s.Font ?? font)) s.Font = f;
        }

        void Rebuild()
        {
            dirtyAll = false;
            if (textEditor.Visible || listEditor.Visible || dateEditor.Visible) EndEdit(true);
            var L = DisplayLayout; var O = L.Override;
            var keepRow = view.CurrentRow == null ? null : view.CurrentRow.Tag as UltraGridRow;
            int keepCol = view.CurrentCell == null ? 0 : view.CurrentCell.ColumnIndex, top = view.FirstDisplayedScrollingRowIndex;
            view.SuspendLayout();
            view.Rows.Clear(); view.Columns.Clear(); shown.Clear(); shownColumns.Clear();
            if (L.bands.Count == 0) { view.ResumeLayout(); return; }
            foreach (var b in L.bands) shownColumns[b] = b.Visible();
            offset = L.bands.Count > 1 ? 1 : 0;
            var first = shownColumns[L.bands[0]];
            int n = Math.Max(1, shownColumns.Values.Max(c => c.Count));
            if (offset == 1) view.Columns.Add(new DataGridViewTextBoxColumn { Width = 20, Resizable = DataGridViewTriState.False, SortMode = DataGridViewColumnSortMode.NotSortable });
            for (int i = 0; i < n; i++)
            {
                var c = i < first.Count ? first[i] : null;
                var vc = new DataGridViewTextBoxColumn { HeaderText = c == null ? "" : c.Header.Caption, SortMode = DataGridViewColumnSortMode.Programmatic, Width = c != null && c.Width > 0 ? c.Width : 100 };
                if (L.AutoFitStyle == AutoFitStyle.ResizeAllColumns) { vc.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill; vc.FillWeight = Math.Max(1, Math.Min(vc.Width, 60000 / n)); }
                else if (L.AutoFitStyle == AutoFitStyle.ExtendLastColumn && i == n - 1) vc.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                if (c != null && c == L.bands[0].sortColumn) vc.HeaderCell.SortGlyphDirection = L.bands[0].sortDescending ? SortOrder.Descending : SortOrder.Ascending;
                view.Columns.Add(vc);
            }
            view.ColumnHeadersDefaultCellStyle.WrapMode = O.WrapHeaderText == DefaultableBoolean.True ? DataGridViewTriState.True : DataGridViewTriState.False;
            Apply(view.ColumnHeadersDefaultCellStyle, O.HeaderAppearance, Font);
            Apply(view.DefaultCellStyle, O.RowAppearance, Font);
            Apply(view.DefaultCellStyle, O.CellAppearance, Font);
            if (!O.ActiveRowAppearance.BackColor.IsEmpty) { view.DefaultCellStyle.SelectionBackColor = O.ActiveRowAppearance.BackColor; view.DefaultCellStyle.SelectionForeColor = O.ActiveRowAppearance.ForeColor.IsEmpty ? ForeColor : O.ActiveRowAppearance.ForeColor; }
            view.BackgroundColor = L.Appearance.BackColor.IsEmpty ? SystemColors.Window : L.Appearance.BackColor;
            caption.Visible = L.CaptionVisible != DefaultableBoolean.False && !string.IsNullOrEmpty(Text);
            caption.BackColor = SystemColors.ControlDark; caption.ForeColor = SystemColors.ControlLightLight; caption.Font = new Font(Font, FontStyle.Bold);
            if (L.CaptionAppearance != null) L.CaptionAppearance.ApplyTo(caption);
            view.RowTemplate.Height = O.DefaultRowHeight > 0 ? O.DefaultRowHeight : Font.Height + 9;
            view.ScrollBars = L.Scrollbars == Scrollbars.None ? ScrollBars.None : L.Scrollbars == Scrollbars.Vertical ? ScrollBars.Vertical : L.Scrollbars == Scrollbars.Horizontal ? ScrollBars.Horizontal : ScrollBars.Both;
            view.SelectionMode = O.CellClickAction == CellClickAction.RowSelect ? DataGridViewSelectionMode.FullRowSelect : DataGridViewSelectionMode.CellSelect;
            var list = new List<DataGridViewRow>();
            if (L.bands[0].HeaderVisible) list.Add(BandRow(L.bands[0], true));
            foreach (var r in L.rows.list) AddRows(list, r);
            view.Rows.AddRange(list.ToArray());
            DataGridViewRow kept;
            try
            {
                if (keepRow != null && shown.TryGetValue(keepRow, out kept) && keepCol < view.ColumnCount) view.CurrentCell = kept.Cells[keepCol];
                else { view.CurrentCell = null; view.ClearSelection(); }
                if (top >= 0 && top < view.RowCount) view.FirstDisplayedScrollingRowIndex = top;
            }
            catch (InvalidOperationException) { }
            view.ResumeLayout();
        }

        static int Depth(UltraGridBand b) { int d = 0; for (var p = b.ParentBand; p != null; p = p.ParentBand) d++; return d; }

        void AddRows(List<DataGridViewRow> list, UltraGridRow r)
        {
            if (r.FilteredOut) return;
            var g = new DataGridViewRow { Tag = r, Height = view.RowTemplate.Height };
            FillRow(g, r); list.Add(g); shown[r] = g;
            if (!r.expanded) return;
            foreach (var rc in r.children.Where(x => x.Count > 0))
            {
                if (rc.Band.HeaderVisible) list.Add(BandRow(rc.Band, true));
                list.Add(BandRow(rc.Band, false));
                foreach (var c in rc.list) AddRows(list, c);
            }
        }

        /// <summary>A child band's caption line (caption) or column header line, set in the view as a row.</summary>
        DataGridViewRow BandRow(UltraGridBand b, bool caption)
        {
            var g = new DataGridViewRow { Tag = caption ? (object)b.Header : b };
            var cols = shownColumns[b];
            for (int i = 0; i < view.ColumnCount; i++)
            {
                int k = i - offset;
                g.Cells.Add(new DataGridViewTextBoxCell { Value = caption ? (k == 0 ? b.Header.Caption : "") : k >= 0 && k < cols.Count ? cols[k].Header.Caption : "" });
            }
            var s = g.DefaultCellStyle;
            s.BackColor = caption ? SystemColors.ControlDark : SystemColors.Control; s.Font = new Font(Font, FontStyle.Bold);
            s.SelectionBackColor = s.BackColor; s.SelectionForeColor = ForeColor;
            if (caption) { s.ForeColor = SystemColors.ControlLightLight; Apply(s, b.Header.Appearance, Font); } else Apply(s, DisplayLayout.Override.HeaderAppearance, Font);
            if (g.Cells.Count > offset) g.Cells[offset].Style.Padding = new Padding(Depth(b) * 14, 0, 0, 0);
            return g;
        }

        void FillRow(DataGridViewRow g, UltraGridRow r)
        {
            List<UltraGridColumn> cols;
            if (!shownColumns.TryGetValue(r.Band, out cols)) return;
            var cells = new List<DataGridViewCell>();
            if (offset == 1) cells.Add(new DataGridViewTextBoxCell { Value = r.children.Any(c => c.Count > 0) ? (r.expanded ? "\u2212" : "+") : "" });
            for (int i = 0; i < view.ColumnCount - offset; i++) cells.Add(i < cols.Count ? MakeCell(r.Cell(cols[i])) : new DataGridViewTextBoxCell());
            if (cells.Count > offset) cells[offset].Style.Padding = new Padding(Depth(r.Band) * 14, 0, 0, 0);
            if (g.Cells.Count == 0) g.Cells.AddRange(cells.ToArray());
            else
                for (int i = 0; i < cells.Count && i < g.Cells.Count; i++)
                    if (g.Cells[i].GetType() == cells[i].GetType()) { g.Cells[i].Value = cells[i].Value; g.Cells[i].Style = cells[i].Style; g.Cells[i].ToolTipText = cells[i].ToolTipText; }
                    else g.Cells[i] = cells[i];
            var ra = r.AppearanceIfSet;
            if (ra != null) Apply(g.DefaultCellStyle, ra, Font);
        }

        DataGridViewCell MakeCell(UltraGridCell c)
        {
            DataGridViewCell x;
            var st = c.StyleResolved;
            if (st == ColumnStyle.CheckBox) x = new DataGridViewCheckBoxCell { Value = UltraGridCell.IsTrue(c.Value) };
            else if (st == ColumnStyle.Button) x = new DataGridViewButtonCell { Value = c.Text };
            else if (st == ColumnStyle.Image) x = new DataGridViewImageCell { Value = c.Value as Image ?? NoImage };
            else x = new DataGridViewTextBoxCell { Value = c.Text };
            var s = x.Style;
            Apply(s, c.Column.CellAppearance, Font);
            if (st == ColumnStyle.Button) Apply(s, c.Column.CellButtonAppearance, Font);
            Apply(s, c.AppearanceIfSet, Font);
            if (c.ActivationResolved == Activation.Disabled) s.ForeColor = SystemColors.GrayText;
            var aa = c.ActiveAppearanceIfSet;
            if (aa != null && !aa.BackColor.IsEmpty) { s.SelectionBackColor = aa.BackColor; s.SelectionForeColor = aa.ForeColor.IsEmpty ? ForeColor : aa.ForeColor; }
            x.ToolTipText = c.Row.ToolTipText ?? "";
            return x;
        }

        UltraGridCell CellAt(int row, int col)
        {
            var r = row < 0 || row >= view.RowCount ? null : view.Rows[row].Tag as UltraGridRow;
            List<UltraGridColumn> cols; int i = col - offset;
            return r != null && shownColumns.TryGetValue(r.Band, out cols) && i >= 0 && i < cols.Count ? r.Cell(cols[i]) : null;
        }

        void PaintFilterGlyph(object sender, DataGridViewCellPaintingEventArgs e)
        {
            if (DisplayLayout.Override.AllowRowFiltering != DefaultableBoolean.True || e.ColumnIndex < offset) return;
            var b = e.RowIndex < 0 ? DisplayLayout.bands.FirstOrDefault() : view.Rows[e.RowIndex].Tag as UltraGridBand;
            List<UltraGridColumn> cols;
            if (b == null || !shownColumns.TryGetValue(b, out cols) || e.ColumnIndex - offset >= cols.Count) return;
            e.Paint(e.CellBounds, DataGridViewPaintParts.All);
            int x = e.CellBounds.Right - 11, y = e.CellBounds.Top + e.CellBounds.Height / 2 - 2;
            bool on = b.filters.ContainsKey(cols[e.ColumnIndex - offset]);
            e.Graphics.FillPolygon(on ? Brushes.Blue : Brushes.DimGray, new[] { new Point(x, y), new Point(x + 7, y), new Point(x + 3, y + 4) });
            e.Handled = true;
        }
        #endregion

        #region user actions
        void ViewCellClick(object sender, DataGridViewCellMouseEventArgs e)
        {
            if (e.RowIndex < 0 || e.Button != MouseButtons.Left) return;
            var tag = view.Rows[e.RowIndex].Tag;
            if (tag is UltraGridBand) { HeaderClicked((UltraGridBand)tag, e.ColumnIndex, e.X); return; }
            var r = tag as UltraGridRow;
            if (r == null) return;
            if (e.ColumnIndex < offset) { r.expanded = !r.expanded; Changed(true, null); return; }
            var c = CellAt(e.RowIndex, e.ColumnIndex);
            if (c == null) return;
            DisplayLayout.active = r; lastClicked = c; lastClickTime = DateTime.Now;
            if (ClickCell != null) ClickCell(this, new ClickCellEventArgs(c));
            view.Focus();
            Activate(c);
            Changed(false, r);
        }

        void RaiseDoubleClick(UltraGridCell c) { EndEdit(true); if (DoubleClickCell != null) DoubleClickCell(this, new DoubleClickCellEventArgs(c)); }

        /// <summary>What a click on a cell does after ClickCell: press its button, tick its box or open its editor.</summary>
        void Activate(UltraGridCell c)
        {
            var act = c.ActivationResolved; var st = c.StyleResolved; var click = DisplayLayout.Override.CellClickAction;
            if (act == Activation.Disabled) return;
            if (st == ColumnStyle.Button) { if (ClickCellButton != null) ClickCellButton(this, new CellEventArgs(c)); return; }
            if (act != Activation.AllowEdit || st != ColumnStyle.CheckBox && (click == CellClickAction.RowSelect || click == CellClickAction.CellSelect) || st == ColumnStyle.Image) return;
            var a = new CancelableCellEventArgs(c);
            if (BeforeCellActivate != null) BeforeCellActivate(this, a);
            DataGridViewRow g;
            if (a.Cancel || !shown.TryGetValue(c.Row, out g) || g.Index < 0) return;
            if (st == ColumnStyle.CheckBox)
            {
                bool v = !UltraGridCell.IsTrue(c.Value);
                editCell = c; editText = editOrig = v.ToString();
                try { if (CellChange != null) CellChange(this, new CellEventArgs(c)); }
                finally { editCell = null; editText = null; }
                Commit(c, v);
                return;
            }
            int col = offset + shownColumns[c.Row.Band].IndexOf(c.Column);
            var rect = view.GetCellDisplayRectangle(col, g.Index, false);
            if (rect.Width <= 0) return;
            loadingEditor = true; editOrig = c.Text; editItem = null;
            Control ed = textEditor;
            var list = c.Values;
            if (list != null && (st == ColumnStyle.DropDownList || st == ColumnStyle.Default))
            {
                listEditor.Items.Clear();
                foreach (var it in list.ValueListItems) listEditor.Items.Add(it);
                listEditor.SelectedItem = list.ValueListItems.FirstOrDefault(it => it.Matches(c.Value));
                ed = listEditor;
            }
            else if (st == ColumnStyle.Date || st == ColumnStyle.DropDownCalendar)
            {
                DateTime d;
                if (!(c.Value is DateTime ? (d = (DateTime)c.Value) > DateTime.MinValue : DateTime.TryParse(editOrig, out d)) || d < dateEditor.MinDate) d = DateTime.Today;
                dateEditor.Value = d; ed = dateEditor;
            }
            else textEditor.Text = editOrig;
            editCell = c; editText = editOrig;
            rect.Offset(view.Location); ed.Bounds = rect; ed.Visible = true; ed.BringToFront(); ed.Focus();
            loadingEditor = false;
            if (ed == textEditor) textEditor.SelectAll();
            else if (ed == listEditor) listEditor.DroppedDown = true;
        }

        void EditorChanged(string text)
        {
            if (loadingEditor || editCell == null) return;
            editText = text;
            if (CellChange != null) CellChange(this, new CellEventArgs(editCell));
        }

        internal string EditTextOf(UltraGridColumn column) { return editCell != null && editCell.Column == column ? editText : null; }
        internal string EditTextOf(UltraGridCell cell) { return editCell == cell ? editText : null; }

        void EndEdit(bool commit)
        {
            var c = editCell;
            if (c == null) return;
            string t = editText; var item = editItem;
            editCell = null; editText = null; editItem = null;
            if (textEditor.Focused || listEditor.Focused || dateEditor.ContainsFocus) view.Focus();
            textEditor.Visible = listEditor.Visible = dateEditor.Visible = false;
            if (commit && (item != null ? !item.Matches(c.Value) : t != editOrig))
            {
                object v;
                try { v = item != null ? item.DataValue : c.Column.ParseText(t, c.Values); }
                catch (Exception ex) { MessageBox.Show(this, ex.Message, "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Error); return; }
                Commit(c, v);
            }
            Changed(false, c.Row);
        }

        void Commit(UltraGridCell c, object v)
        {
            try { c.Value = v; }
            catch (Exception ex) { MessageBox.Show(this, ex.Message, "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Error); }
            Changed(false, c.Row);
        }

        protected override bool ProcessDialogKey(Keys keyData)
        {
            if (editCell != null && (keyData == Keys.Enter || keyData == Keys.Tab || keyData == Keys.Escape)) { EndEdit(keyData != Keys.Escape); view.Focus(); return true; }
            return base.ProcessDialogKey(keyData);
        }

        /// <summary>Header click: the glyph at the right opens the filter list, elsewhere it sorts when HeaderClickAction says so.</summary>
        void HeaderClicked(UltraGridBand b, int viewColumn, int x)
        {
            List<UltraGridColumn> cols; int i = viewColumn - offset;
            if (!shownColumns.TryGetValue(b, out cols) || i < 0 || i >= cols.Count) return;
            var col = cols[i]; var O = DisplayLayout.Override;
            if (O.AllowRowFiltering == DefaultableBoolean.True && x >= view.Columns[viewColumn].Width - 14) { ShowFilter(col); return; }
            if (O.HeaderClickAction != HeaderClickAction.SortSingle && O.HeaderClickAction != HeaderClickAction.SortMulti) return;
            // The stub keeps a single sort column per band, so SortMulti sorts exactly like
            // SortSingle. In Infragistics, SortMulti lets the user add more sort columns by
            // holding Ctrl while clicking headers.
            b.sortDescending = b.sortColumn == col && !b.sortDescending; b.sortColumn = col;
            var L = DisplayLayout;
            foreach (var rc in L.rows.AllRows().SelectMany(r => r.children).Concat(new[] { L.rows }).Where(rc => rc.Band == b)) rc.Sort();
            Changed(true, null);
        }

        void ShowFilter(UltraGridColumn col)
        {
            var vl = new ValueList();
            foreach (var k in new[] { "(All)", "(Custom)", "(Blanks)", "(NonBlanks)" }) vl.ValueListItems.Add(k, k);
            foreach (var t in DisplayLayout.rows.AllRows().Where(r => r.Band == col.band).Select(r => r.Cell(col).Text).Where(t => t.Trim().Length > 0).Distinct().OrderBy(t => t))
                vl.ValueListItems.Add(t, t);
            var a = new BeforeRowFilterDropDownEventArgs(col, vl);
            if (BeforeRowFilterDropDown != null) BeforeRowFilterDropDown(this, a);
            if (a.Cancel) return;
            var menu = new ContextMenuStrip();
            foreach (var it in vl.ValueListItems) { var item = it; menu.Items.Add(item.DisplayText, null, (s, e) => Filter(col, item)); }
            menu.Show(Cursor.Position);
        }

        void Filter(UltraGridColumn col, ValueListItem item)
        {
            string k = Convert.ToString(item.DataValue), text = item.DisplayText;
            Func<UltraGridCell, bool> f;
            if (k == "(All)") f = null;
            else if (k == "(Blanks)") f = c => c.Text.Trim().Length == 0;
            else if (k == "(NonBlanks)") f = c => c.Text.Trim().Length > 0;
            else if (k == "(Custom)")
            {
                text = Prompt("Show rows whose " + col.Header.Caption + " contains:");
                if (text == null) return;
                f = c => c.Text.IndexOf(text, StringComparison.CurrentCultureIgnoreCase) >= 0;
            }
            else f = c => c.Text == text;
            if (f == null) col.band.filters.Remove(col); else col.band.filters[col] = f;
            Changed(true, null);
        }

        string Prompt(string question)
        {
            using (var f = new Form { Text = question, FormBorderStyle = FormBorderStyle.FixedDialog, StartPosition = FormStartPosition.CenterParent, ClientSize = new Size(320, 64), MinimizeBox = false, MaximizeBox = false, ShowInTaskbar = false })
            {
                var t = new TextBox { Left = 8, Top = 8, Width = 304 };
                var ok = new Button { Text = "OK", DialogResult = DialogResult.OK, Left = 152, Top = 34 };
                var cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Left = 234, Top = 34 };
                f.Controls.AddRange(new Control[] { t, ok, cancel }); f.AcceptButton = ok; f.CancelButton = cancel;
                return f.ShowDialog(this) == DialogResult.OK ? t.Text : null;
            }
        }

        /// <summary>Delete on selected rows: BeforeRowsDeleted, the prompt unless turned off, then the data rows go.</summary>
        void DeleteRows(object sender, KeyEventArgs e)
        {
            if (e.KeyCode != Keys.Delete || editCell != null || DisplayLayout.Override.AllowUpdate == DefaultableBoolean.False) return;
            var rows = view.SelectedRows.Cast<DataGridViewRow>().Select(g => g.Tag as UltraGridRow).Where(r => r != null).ToArray();
            if (rows.Length == 0) return;
            var a = new BeforeRowsDeletedEventArgs(rows);
            if (BeforeRowsDeleted != null) BeforeRowsDeleted(this, a);
            if (a.Cancel || (a.DisplayPromptMsg && MessageBox.Show(this, "You have selected " + rows.Length + " row(s) for deletion.\nChoose Yes to delete the row(s) or No to exit.", "Delete Rows", MessageBoxButtons.YesNo, MessageBoxIcon.Question) != DialogResult.Yes)) return;
            foreach (var r in rows)
            {
                r.owner.list.Remove(r);
                if (r.data != null && r.data.RowState != DataRowState.Deleted) r.data.Delete();
            }
            foreach (var rc in rows.Select(r => r.owner).Distinct()) rc.Sort();
            e.Handled = true;
            Changed(true, null);
        }
        #endregion
    }
}

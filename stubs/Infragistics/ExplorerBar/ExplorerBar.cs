// Stands in for the Infragistics control library (Infragistics.Win.UltraWinExplorerBar): groups of clickable items.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinExplorerBar
{
    public class UltraExplorerBarItem
    {
        public string Key { get; set; }
        public string Text { get; set; }
    }

    public class UltraExplorerBarGroup
    {
        bool expanded = true;
        public UltraExplorerBarGroup() { Items = new UltraExplorerBarItemsCollection(this); }
        public string Key { get; set; }
        public string Text { get; set; }
        public UltraExplorerBarItemsCollection Items { get; private set; }
        public bool Expanded { get { return expanded; } set { expanded = value; if (Bar != null) Bar.Rebuild(); } }
        internal UltraExplorerBar Bar { get; set; }
    }

    public class UltraExplorerBarItemsCollection : IEnumerable<UltraExplorerBarItem>
    {
        readonly List<UltraExplorerBarItem> list = new List<UltraExplorerBarItem>();
        readonly UltraExplorerBarGroup group;
        internal UltraExplorerBarItemsCollection(UltraExplorerBarGroup g) { group = g; }
        public UltraExplorerBarItem Add(UltraExplorerBarItem item) { list.Add(item); if (group.Bar != null) group.Bar.Rebuild(); return item; }
        public void AddRange(UltraExplorerBarItem[] items) { foreach (var i in items) Add(i); }
        public int Count { get { return list.Count; } }
        public UltraExplorerBarItem this[int i] { get { return list[i]; } }
        /// <summary>
        /// A key that no item has gives null in this stub, while the library's keyed collections
        /// throw for an unknown key; a duplicate key is also accepted here, and the first item with
        /// it is returned.
        /// </summary>
        public UltraExplorerBarItem this[string key] { get { return list.Find(i => i.Key == key); } }
        public IEnumerator<UltraExplorerBarItem> GetEnumerator() { return list.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return list.GetEnumerator(); }
    }

    public class UltraExplorerBarGroupsCollection : IEnumerable<UltraExplorerBarGroup>
    {
        readonly List<UltraExplorerBarGroup> list = new List<UltraExplorerBarGroup>();
        readonly UltraExplorerBar bar;
        internal UltraExplorerBarGroupsCollection(UltraExplorerBar bar) { this.bar = bar; }
        public UltraExplorerBarGroup Add(UltraExplorerBarGroup g) { g.Bar = bar; list.Add(g); bar.Rebuild(); return g; }
        public void AddRange(UltraExplorerBarGroup[] groups) { foreach (var g in groups) Add(g); }
        public int Count { get { return list.Count; } }
        public UltraExplorerBarGroup this[int i] { get { return list[i]; } }
        /// <summary>
        /// As with items, an unknown group key gives null here instead of the exception the library
        /// throws.
        /// </summary>
        public UltraExplorerBarGroup this[string key] { get { return list.Find(g => g.Key == key); } }
        public IEnumerator<UltraExplorerBarGroup> GetEnumerator() { return list.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return list.GetEnumerator(); }
    }

    public class ItemEventArgs : EventArgs
    {
        public ItemEventArgs(UltraExplorerBarItem item) { Item = item; }
        public UltraExplorerBarItem Item { get; private set; }
    }
    public delegate void ItemClickEventHandler(object sender, ItemEventArgs e);

    /// <summary>Shows each group as a header (a click expands or collapses it) over links for its items; a link click raises ItemClick.</summary>
    public class UltraExplorerBar : Panel, ISupportInitialize
    {
        bool initializing;
        public event ItemClickEventHandler ItemClick;
        public UltraExplorerBar() { Groups = new UltraExplorerBarGroupsCollection(this); AutoScroll = true; BackColor = SystemColors.Window; }
        public UltraExplorerBarGroupsCollection Groups { get; private set; }
        public void BeginInit() { initializing = true; }
        public void EndInit() { initializing = false; Rebuild(); }
        public void PerformClick(UltraExplorerBarItem item) { if (ItemClick != null) ItemClick(this, new ItemEventArgs(item)); }

        internal void Rebuild()
        {
            if (initializing) return;
            SuspendLayout();
            while (Controls.Count > 0) Controls[0].Dispose();
            int y = 4, w = ClientSize.Width - 8;
            foreach (var g in Groups)
            {
                var grp = g;
                var header = new Label { Text = (g.Expanded ? "▾ " : "▸ ") + g.Text, Font = new Font(Font, FontStyle.Bold), BackColor = SystemColors.ActiveCaption, ForeColor = SystemColors.ActiveCaptionText, Location = new Point(4, y), Size = new Size(w, 22), TextAlign = ContentAlignment.MiddleLeft, Anchor = AnchorStyles.Left | AnchorStyles.Right | AnchorStyles.Top, Cursor = Cursors.Hand, UseMnemonic = false };
                header.Click += delegate { grp.Expanded = !grp.Expanded; };
                Controls.Add(header);
                y += 24;
                if (g.Expanded)
                    foreach (var i in g.Items)
                    {
                        var item = i;
                        var link = new LinkLabel { Text = i.Text, UseMnemonic = false, Location = new Point(16, y), Size = new Size(w - 12, 20), Anchor = AnchorStyles.Left | AnchorStyles.Right | AnchorStyles.Top };
                        link.LinkClicked += delegate { PerformClick(item); };
                        Controls.Add(link);
                        y += 22;
                    }
                y += 6;
            }
            ResumeLayout();
        }
    }
}

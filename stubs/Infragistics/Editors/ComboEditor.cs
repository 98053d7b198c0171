// Stands in for the Infragistics control library (Infragistics.Win.UltraWinEditors): the combo editor.
using System;
using System.Collections;
using System.ComponentModel;
using System.Reflection;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinEditors
{
    /// <summary>A combo box whose items are ValueListItems (DataValue/DisplayText), filled by the Designer or bound to a list.</summary>
    public class UltraComboEditor : ComboBox, ISupportInitialize
    {
        readonly ValueListItemsCollection items = new ValueListItemsCollection();
        object dataSource;
        string displayMember = "", valueMember = "";
        bool syncing, ownWheel;
        public event EventHandler ValueChanged, SelectionChanged;

        public UltraComboEditor()
        {
            items.Changed += delegate { Sync(); };
            base.DropDownStyle = ComboBoxStyle.DropDown;
            // Mono steps the selection in its own MouseWheel handler; here the wheel steps it only when no handler set Handled
            var cb = typeof(ComboBox).GetMethod("OnMouseWheelCB", BindingFlags.NonPublic | BindingFlags.Instance);
            if (cb != null) { MouseWheel -= (MouseEventHandler)Delegate.CreateDelegate(typeof(MouseEventHandler), this, cb); ownWheel = true; }
        }
        public void BeginInit() { }
        public void EndInit() { }

        public new ValueListItemsCollection Items { get { return items; } }
        public new ValueListItem SelectedItem
        {
            get { return SelectedIndex >= 0 && SelectedIndex < items.Count ? items[SelectedIndex] : null; }
            set { SelectedIndex = value == null ? -1 : items.IndexOf(value); }
        }

        public new DropDownStyle DropDownStyle
        {
            get { return base.DropDownStyle == ComboBoxStyle.DropDownList ? Win.DropDownStyle.DropDownList : Win.DropDownStyle.DropDown; }
            set { base.DropDownStyle = value == Win.DropDownStyle.DropDownList ? ComboBoxStyle.DropDownList : ComboBoxStyle.DropDown; }
        }

        public new object DataSource { get { return dataSource; } set { dataSource = value; Bind(); } }
        public new string DisplayMember { get { return displayMember; } set { displayMember = value ?? ""; Bind(); } }
        public new string ValueMember { get { return valueMember; } set { valueMember = value ?? ""; Bind(); } }

        /// <summary>Refills the items from DataSource: DisplayText from DisplayMember, DataValue from ValueMember.</summary>
        void Bind()
        {
            if (dataSource == null) { items.Clear(); return; }
            var list = dataSource is IListSource ? ((IListSource)dataSource).GetList() : dataSource as IEnumerable;
            var range = new System.Collections.Generic.List<ValueListItem>();
            if (list != null)
                foreach (var o in list)
                {
                    var d = Member(o, displayMember);
                    range.Add(new ValueListItem(Member(o, valueMember), d == null ? "" : d.ToString()));
                }
            syncing = true; items.Clear(); syncing = false;
            items.AddRange(range.ToArray());
        }
        static object Member(object o, string name)
        {
            if (string.IsNullOrEmpty(name) || o == null) return o;
            var p = TypeDescriptor.GetProperties(o).Find(name, true);
            if (p != null) return p.GetValue(o);
            // A public field is read when no property has the name, whereas data binding in
            // WinForms and in the library reads properties only, so a field name named here as
            // DisplayMember or ValueMember fills values that the library would not find.
            var f = o.GetType().GetField(name, BindingFlags.Public | BindingFlags.Instance | BindingFlags.IgnoreCase);
            return f != null ? f.GetValue(o) : null;
        }

        void Sync()
        {
            if (syncing) return;
            syncing = true;
            try
            {
                var sel = SelectedItem;
                base.Items.Clear();
                base.Items.AddRange(items.All);
                int i = sel == null ? -1 : items.IndexOf(sel);
                if (i >= 0) base.SelectedIndex = i;
            }
            finally { syncing = false; }
        }

        public override string Text
        {
            get { return base.Text; }
            set
            {
                int i = -1;
                for (int k = 0; k < items.Count && i < 0; k++) if (string.Equals(items[k].DisplayText, value, StringComparison.OrdinalIgnoreCase)) i = k;
                if (i >= 0) SelectedIndex = i;
                else { if (SelectedIndex >= 0) SelectedIndex = -1; base.Text = value; }
            }
        }

        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            if (syncing) return;
            if (SelectionChanged != null) SelectionChanged(this, e);
            if (ValueChanged != null) ValueChanged(this, e);
        }
        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            if (!syncing && SelectedIndex < 0 && ValueChanged != null) ValueChanged(this, e);
        }
        protected override void OnMouseWheel(MouseEventArgs e)
        {
            var h = EditorUtil.Handled(e);
            base.OnMouseWheel(h);
            if (ownWheel && !h.Handled && !DroppedDown && items.Count > 0)
                SelectedIndex = Math.Max(0, Math.Min(items.Count - 1, SelectedIndex - Math.Sign(h.Delta)));
        }
    }
}

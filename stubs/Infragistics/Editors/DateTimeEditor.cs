// Stands in for the Infragistics control library (Infragistics.Win.UltraWinEditors): the masked date editor with a drop-down calendar.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinEditors
{
    /// <summary>
    /// A masked date box. Value is Nothing or a Date (a date text or String.Empty may be assigned); Text is "" when empty
    /// and not being edited, else the masked text with '_' in unfilled places ("__/__/____" when cleared while editing).
    /// </summary>
    public class UltraDateTimeEditor : MaskedTextBox, ISupportInitialize
    {
        const string Format = "MM/dd/yyyy";
        object value;
        DateTime dateTime = DateTime.Today;
        string maskInput = "mm/dd/yyyy";
        readonly Button dropButton = new Button { TabStop = false, Cursor = Cursors.Default, Anchor = AnchorStyles.Top | AnchorStyles.Right | AnchorStyles.Bottom };
        public event EventHandler ValueChanged;

        public UltraDateTimeEditor()
        {
            PromptChar = '_';
            Mask = "00/00/0000";
            MinDate = new DateTime(1753, 1, 1);
            MaxDate = new DateTime(9998, 12, 31);
            dropButton.Bounds = new Rectangle(ClientSize.Width - 17, 0, 17, ClientSize.Height);
            dropButton.Click += delegate { ShowCalendar(); };
            dropButton.Paint += (o, e) => { int x = dropButton.Width / 2 - 4, y = dropButton.Height / 2 - 2; e.Graphics.FillPolygon(Brushes.Black, new[] { new Point(x, y), new Point(x + 8, y), new Point(x + 4, y + 4) }); };
            Controls.Add(dropButton);
        }
        public void BeginInit() { }
        public void EndInit() { }

        /// <summary>Infragistics mask such as "{LOC}mm/dd/yyyy": each date letter becomes a digit place.</summary>
        public string MaskInput
        {
            get { return maskInput; }
            set { maskInput = value; Mask = Regex.Replace(Regex.Replace(value ?? "", @"\{[^}]*\}", ""), "[mdyMDY]", "0"); }
        }
        public string FormatString { get; set; }
        public DateTime MinDate { get; set; }
        public DateTime MaxDate { get; set; }
        public bool IsInEditMode { get { return ContainsFocus; } }

        public object Value
        {
            get { return value; }
            set { var d = ToDate(value); base.Text = d.HasValue ? d.Value.ToString(Format, CultureInfo.InvariantCulture) : ""; }
        }
        /// <summary>The Value's date, or the date last set here when Value is Nothing.</summary>
        public DateTime DateTime
        {
            get { return value is DateTime ? (DateTime)value : dateTime; }
            set { dateTime = value; }
        }
        public new string Text
        {
            get { var m = MaskedTextProvider; return value == null && !ContainsFocus && m.AssignedEditPositionCount == 0 ? "" : m.ToString(true, true); }
            set { Value = value; }
        }

        static DateTime? ToDate(object v)
        {
            if (v is DateTime) return (DateTime)v;
            var s = v == null || v == DBNull.Value ? "" : v.ToString().Trim();
            DateTime d;
            if (s.Replace("_", "").Replace("/", "").Trim() == "") return null;
            if (DateTime.TryParseExact(s, Format, CultureInfo.InvariantCulture, DateTimeStyles.None, out d)
                || DateTime.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, out d)
                || DateTime.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.None, out d)) return d;
            return null;
        }
        /// <summary>Each change of the text, typed or set, updates Value and raises ValueChanged (also while partly typed).</summary>
        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            var d = MaskCompleted ? ToDate(MaskedTextProvider.ToString(false, true)) : null;
            value = d.HasValue ? (object)d.Value : null;
            if (ValueChanged != null) ValueChanged(this, EventArgs.Empty);
        }
        protected override void OnMouseWheel(MouseEventArgs e) { base.OnMouseWheel(EditorUtil.Handled(e)); }
        protected override void OnMouseUp(MouseEventArgs e) { base.OnMouseUp(e); if (MaskedTextProvider.AssignedEditPositionCount == 0 && SelectionLength == 0) SelectionStart = 0; }
        protected override void OnKeyDown(KeyEventArgs e)
        {
            if (e.KeyCode == Keys.F4 || (e.Alt && e.KeyCode == Keys.Down)) { ShowCalendar(); e.Handled = true; }
            base.OnKeyDown(e);
        }

        /// <summary>Drops down a month calendar; picking a day sets Value.</summary>
        public void ShowCalendar()
        {
            var cal = new MonthCalendar { MaxSelectionCount = 1, MinDate = MinDate, MaxDate = MaxDate };
            cal.SetDate(DateTime < MinDate || DateTime > MaxDate ? DateTime.Today : DateTime);
            var drop = new ToolStripDropDown { Padding = Padding.Empty };
            drop.Items.Add(new ToolStripControlHost(cal) { Padding = Padding.Empty, Margin = Padding.Empty });
            cal.DateSelected += delegate { drop.Close(); Value = cal.SelectionStart; Focus(); };
            // Mono's drop-down keeps the keyboard after a Close by code (only its internal Dismiss lets it go), so the next key went to the disposed drop-down
            drop.Closed += delegate { var k = typeof(ToolStrip).GetProperty("KeyboardActive", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance); if (k != null) k.SetValue(drop, false, null); drop.Dispose(); };
            drop.Show(this, new Point(0, Height));
        }
    }
}

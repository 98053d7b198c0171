// Stands in for the Infragistics control library (Infragistics.Win.UltraWinEditors): check, text, picture, currency editors.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinEditors
{
    public class UltraCheckEditor : CheckBox, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class UltraTextEditor : TextBox, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class UltraPictureBox : PictureBox
    {
        public UltraPictureBox() { SizeMode = PictureBoxSizeMode.Zoom; }
        /// <summary>An Image, or image file bytes; anything else shows nothing.</summary>
        public new object Image
        {
            get { return base.Image; }
            set
            {
                var bytes = value as byte[];
                base.Image = bytes != null ? System.Drawing.Image.FromStream(new System.IO.MemoryStream(bytes)) : value as Image;
            }
        }
        public Color BorderShadowColor { get; set; }
        public Color ImageTransparentColor { get; set; }
    }

    /// <summary>Helpers shared by the editors.</summary>
    static class EditorUtil
    {
        /// <summary>Makes the MouseWheel event carry HandledMouseEventArgs as the handlers expect.</summary>
        public static HandledMouseEventArgs Handled(MouseEventArgs e)
        {
            return e as HandledMouseEventArgs ?? new HandledMouseEventArgs(e.Button, e.Clicks, e.X, e.Y, e.Delta);
        }
    }

    /// <summary>A numeric text box holding a Decimal Value, shown with group separators (1,234.50) when not being edited, so the code's CDbl(Text) reads it in any culture.</summary>
    public class UltraCurrencyEditor : TextBox, ISupportInitialize
    {
        decimal value;
        bool formatting, editing;
        public event EventHandler ValueChanged;
        public UltraCurrencyEditor() { TextAlign = HorizontalAlignment.Right; ShowValue(); }
        public void BeginInit() { }
        public void EndInit() { }
        public char PromptChar { get; set; }
        public bool SpinWrap { get; set; }
        public decimal Value
        {
            get { return value; }
            // Text shows the new value before ValueChanged is raised, as in the real editor (the handlers read Text)
            set { bool changed = value != this.value; this.value = value; ShowValue(); if (changed && ValueChanged != null) ValueChanged(this, EventArgs.Empty); }
        }
        void SetValue(decimal v)
        {
            if (v == value) return;
            value = v;
            if (ValueChanged != null) ValueChanged(this, EventArgs.Empty);
        }
        void ShowValue()
        {
            formatting = true;
            base.Text = value.ToString(editing ? "F2" : "N2");
            formatting = false;
        }
        static decimal? Parse(string s)
        {
            decimal d;
            s = (s ?? "").Replace(NumberFormatInfo.CurrentInfo.CurrencySymbol, "").Replace("$", "").Trim();
            if (s == "") return 0m;
            return decimal.TryParse(s, NumberStyles.Number, CultureInfo.CurrentCulture, out d) ? d : (decimal?)null;
        }
        public override string Text
        {
            get { return base.Text; }
            set { var d = Parse(value); if (d.HasValue) Value = d.Value; else base.Text = value; }
        }
        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            if (formatting) return;
            var d = Parse(base.Text);
            if (d.HasValue) SetValue(d.Value);
        }
        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            if (!char.IsControl(e.KeyChar) && !char.IsDigit(e.KeyChar) && ".,-$".IndexOf(e.KeyChar) < 0) e.Handled = true;
            base.OnKeyPress(e);
        }
        protected override void OnEnter(EventArgs e) { editing = true; ShowValue(); base.OnEnter(e); }
        protected override void OnLeave(EventArgs e) { base.OnLeave(e); editing = false; ShowValue(); }
        protected override void OnMouseWheel(MouseEventArgs e) { base.OnMouseWheel(EditorUtil.Handled(e)); }
    }
}

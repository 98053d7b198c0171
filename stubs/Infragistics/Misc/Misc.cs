// Stands in for the Infragistics control library (Infragistics.Win.Misc): buttons, labels, group boxes, panels.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.Misc
{
    public enum SplitButtonDisplayStyle { Split, DropDownButtonOnly }

    public class UltraButton : Button
    {
        Appearance appearance;
        public Appearance Appearance { get { return appearance ?? (appearance = new Appearance()); } set { appearance = value; if (value != null) value.ApplyTo(this); } }
        /// <summary>Size the appearance image is drawn at.</summary>
        public Size ImageSize { get; set; }
        public bool UseAppStyling { get; set; }
        public bool ShowFocusRect { get; set; }
        public bool ShowOutline { get; set; }
        public Color ImageTransparentColor { get; set; }
        public UIElementButtonStyle ButtonStyle { get; set; }
        protected override void OnPaint(PaintEventArgs e)
        {
            var img = Image;
            if (img != null && !ImageSize.IsEmpty && img.Size != ImageSize) Image = new Bitmap(img, ImageSize);
            base.OnPaint(e);
        }
    }

    /// <summary>A button that drops down a popup of its PopupItemProvider (the whole button, or its arrow part when Split).</summary>
    public class UltraDropDownButton : UltraButton
    {
        const int ArrowWidth = 16;
        public UltraDropDownButton() { Padding = new Padding(0, 0, ArrowWidth, 0); }
        public string PopupItemKey { get; set; }
        public IPopupItemProvider PopupItemProvider { get; set; }
        public SplitButtonDisplayStyle Style { get; set; }
        public bool DropDown()
        {
            return PopupItemProvider != null && PopupItemProvider.ShowPopup(PopupItemKey, this, PointToScreen(new Point(0, Height)));
        }
        protected override void OnClick(EventArgs e)
        {
            if (Style == SplitButtonDisplayStyle.DropDownButtonOnly || PointToClient(Cursor.Position).X >= Width - ArrowWidth) DropDown();
            else base.OnClick(e);
        }
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            int x = Width - ArrowWidth / 2 - 4, y = Height / 2 - 2;
            e.Graphics.FillPolygon(Enabled ? Brushes.Black : Brushes.Gray, new[] { new Point(x, y), new Point(x + 8, y), new Point(x + 4, y + 4) });
            if (Style == SplitButtonDisplayStyle.Split) e.Graphics.DrawLine(SystemPens.ControlDark, Width - ArrowWidth - 2, 4, Width - ArrowWidth - 2, Height - 5);
        }
    }

    public class UltraGroupBox : GroupBox, ISupportInitialize
    {
        public void BeginInit() { SuspendLayout(); }
        public void EndInit() { ResumeLayout(); }
    }

    public class UltraLabel : Label
    {
        Appearance appearance;
        public Appearance Appearance { get { return appearance ?? (appearance = new Appearance()); } set { appearance = value; if (value != null) value.ApplyTo(this); } }
        // A docked label wraps its text to its width (the library's WrapText) instead of growing to one long line.
        public override Size GetPreferredSize(Size proposedSize)
        {
            if (Dock == DockStyle.None) return base.GetPreferredSize(proposedSize);
            return new Size(Width, TextRenderer.MeasureText(Text, Font, new Size(Width, 0), TextFormatFlags.WordBreak).Height);
        }
    }

    /// <summary>The inner area of an UltraPanel that holds its child controls.</summary>
    public class UltraPanelClientArea : Panel
    {
        public UltraPanelClientArea() { Dock = DockStyle.Fill; }
    }

    public class UltraPanel : Panel
    {
        readonly UltraPanelClientArea clientArea = new UltraPanelClientArea();
        Appearance appearance;
        UIElementBorderStyle borderStyle;
        public UltraPanel() { Controls.Add(clientArea); }
        public UltraPanelClientArea ClientArea { get { return clientArea; } }
        // Sized with the panel at once (not at the next layout), so anchored children keep their designed distances.
        protected override void OnSizeChanged(EventArgs e) { clientArea.Size = ClientSize; base.OnSizeChanged(e); }
        public Appearance Appearance { get { return appearance ?? (appearance = new Appearance()); } set { appearance = value; if (value != null) value.ApplyTo(this); } }
        public new UIElementBorderStyle BorderStyle
        {
            get { return borderStyle; }
            set { borderStyle = value; base.BorderStyle = value == UIElementBorderStyle.None || value == UIElementBorderStyle.Default ? System.Windows.Forms.BorderStyle.None : System.Windows.Forms.BorderStyle.FixedSingle; }
        }
    }
}

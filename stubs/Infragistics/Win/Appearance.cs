// Stands in for the Infragistics control library (Infragistics.Win): appearance objects and the shared enums.
using System;
using System.Drawing;

namespace Infragistics.Win
{
    public enum DefaultableBoolean { Default, True, False }
    public enum DropDownStyle { Default, DropDown, DropDownList }
    public enum HAlign { Default, Left, Center, Right }
    public enum VAlign { Default, Top, Middle, Bottom }
    public enum Alpha { Default, Opaque, Transparent, UseAlphaLevel }
    public enum GradientAlignment { Default, Element, Client, Container, Form }
    public enum GradientStyle { Default, None, Vertical, Horizontal, BackwardDiagonal, ForwardDiagonal, Elliptical, Rectangular, Circular, VerticalBump, HorizontalBump, GlassTop37, GlassTop50 }
    public enum HeaderStyle { Default, Standard, XPThemed, WindowsXPCommand, WindowsVista }
    public enum ImageBackgroundStyle { Default, Centered, Stretched, Tiled }
    public enum TextTrimming { Default, None, Character, Word, EllipsisCharacter, EllipsisWord, EllipsisPath }
    public enum ToolTipImage { Default, None, Error, Info, Warning, Custom }
    public enum UIElementBorderStyle { Default, None, NotSet, Dotted, Dashed, Solid, Inset, Raised, InsetSoft, RaisedSoft, Rounded1, Rounded4, TwoColor, WindowsVista }
    public enum UIElementButtonStyle { Default, Button, Button3D, Flat, Borderless, FlatBorderless, PopupBorderless, ScenicRibbonButton, WindowsXPCommandButton, Office2007ScrollbarButton }

    /// <summary>Font settings of an appearance; Bold/Italic/Underline apply to a base font.</summary>
    public class FontData
    {
        public DefaultableBoolean Bold { get; set; }
        public DefaultableBoolean Italic { get; set; }
        public DefaultableBoolean Underline { get; set; }
        public string BoldAsString { get { return Bold.ToString(); } set { Bold = Parse(value); } }
        static DefaultableBoolean Parse(string s) { DefaultableBoolean b; return Enum.TryParse(s, true, out b) ? b : DefaultableBoolean.Default; }
        public Font Apply(Font f)
        {
            FontStyle st = f.Style;
            if (Bold != DefaultableBoolean.Default) st = Bold == DefaultableBoolean.True ? st | FontStyle.Bold : st & ~FontStyle.Bold;
            if (Italic != DefaultableBoolean.Default) st = Italic == DefaultableBoolean.True ? st | FontStyle.Italic : st & ~FontStyle.Italic;
            if (Underline != DefaultableBoolean.Default) st = Underline == DefaultableBoolean.True ? st | FontStyle.Underline : st & ~FontStyle.Underline;
            return st == f.Style ? f : new Font(f, st);
        }
    }

    /// <summary>Colours, alignment, font and image of an element. Empty colours mean "not set".</summary>
    public class Appearance
    {
        public Color BackColor { get; set; }
        public Color BackColor2 { get; set; }
        public Color ForeColor { get; set; }
        public Color BorderColor { get; set; }
        public GradientStyle BackGradientStyle { get; set; }
        public GradientAlignment BackGradientAlignment { get; set; }
        public HAlign TextHAlign { get; set; }
        public VAlign TextVAlign { get; set; }
        public string TextHAlignAsString { get { return TextHAlign.ToString(); } set { TextHAlign = (HAlign)Enum.Parse(typeof(HAlign), value, true); } }
        public string TextVAlignAsString { get { return TextVAlign.ToString(); } set { TextVAlign = (VAlign)Enum.Parse(typeof(VAlign), value, true); } }
        public TextTrimming TextTrimming { get; set; }
        public object Image { get; set; }
        public Image ImageBackground { get; set; }
        public ImageBackgroundStyle ImageBackgroundStyle { get; set; }
        public HAlign ImageHAlign { get; set; }
        public VAlign ImageVAlign { get; set; }
        public Alpha ThemedElementAlpha { get; set; }
        readonly FontData fontData = new FontData();
        public FontData FontData { get { return fontData; } }
        /// <summary>TextHAlign/TextVAlign as a ContentAlignment, unset parts taken from dflt.</summary>
        public ContentAlignment ContentAlignment(ContentAlignment dflt)
        {
            int h = TextHAlign == HAlign.Left ? 0 : TextHAlign == HAlign.Center ? 1 : TextHAlign == HAlign.Right ? 2 : -1;
            int v = TextVAlign == VAlign.Top ? 0 : TextVAlign == VAlign.Middle ? 1 : TextVAlign == VAlign.Bottom ? 2 : -1;
            int d = (int)Math.Log((int)dflt, 2), dh = d % 4, dv = d / 4;
            return (ContentAlignment)(1 << ((v < 0 ? dv : v) * 4 + (h < 0 ? dh : h)));
        }
        /// <summary>Applies the simple members (colours, font) to a WinForms control.</summary>
        public void ApplyTo(System.Windows.Forms.Control c)
        {
            if (!BackColor.IsEmpty) c.BackColor = BackColor;
            if (!ForeColor.IsEmpty) c.ForeColor = ForeColor;
            Font f = FontData.Apply(c.Font); if (f != c.Font) c.Font = f;
            var b = c as System.Windows.Forms.ButtonBase; var l = c as System.Windows.Forms.Label;
            if (b != null) { if (Image is Image) b.Image = (Image)Image; b.TextAlign = ContentAlignment(b.TextAlign); }
            if (l != null) { if (Image is Image) l.Image = (Image)Image; l.TextAlign = ContentAlignment(l.TextAlign); }
        }
    }

    /// <summary>Holds one appearance (tool and settings appearances).</summary>
    public class AppearancesHolder
    {
        Appearance appearance;
        public Appearance Appearance { get { return appearance ?? (appearance = new Appearance()); } set { appearance = value; } }
    }
}

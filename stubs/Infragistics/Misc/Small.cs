// Stands in for the Infragistics control library: masked-edit modes, scroll bar look, progress bar, application styling.
using System;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinMaskedEdit
{
    /// <summary>Which parts of a masked text a value, display or clipboard copy holds.</summary>
    public enum MaskMode { Raw, IncludeLiterals, IncludePromptChars, IncludeBoth, IncludeLiteralsWithPadding }
}

namespace Infragistics.Win.UltraWinScrollBar
{
    /// <summary>Look of scroll bars (appearance only).</summary>
    public class ScrollBarLook
    {
        Appearance buttonAppearance, appearance;
        public Appearance ButtonAppearance { get { return buttonAppearance ?? (buttonAppearance = new Appearance()); } set { buttonAppearance = value; } }
        public Appearance Appearance { get { return appearance ?? (appearance = new Appearance()); } set { appearance = value; } }
    }
}

namespace Infragistics.Win.UltraWinProgressBar
{
    public class UltraProgressBar : ProgressBar
    {
        /// <summary>The position, kept within Minimum..Maximum.</summary>
        public new int Value { get { return base.Value; } set { base.Value = Math.Max(Minimum, Math.Min(Maximum, value)); } }
        public void IncrementValue(int v) { Value += v; }
    }
}

namespace Infragistics.Win.AppStyling
{
    /// <summary>The styling renderer: this stand-in draws with the plain WinForms look, so a style library is only recorded.</summary>
    public static class StyleManager
    {
        public static string FileName { get; private set; }
        public static bool Load(string fileName)
        {
            if (!System.IO.File.Exists(fileName)) return false;
            FileName = fileName;
            return true;
        }
    }
}

// Stands in for the Infragistics control library (Infragistics.Win.UltraWinToolTip): a tool-tip manager over WinForms' ToolTip.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinToolTip
{
    public class UltraToolTipInfo
    {
        public UltraToolTipInfo(string toolTipText, ToolTipImage toolTipImage, string toolTipTitle, DefaultableBoolean enabled)
        { ToolTipText = toolTipText; ToolTipImage = toolTipImage; ToolTipTitle = toolTipTitle; Enabled = enabled; }
        public string ToolTipText { get; set; }
        public string ToolTipTitle { get; set; }
        /// <summary>
        /// The image is only stored: ShowToolTip draws text and title alone, unlike the library,
        /// which shows the image in the tip.
        /// </summary>
        public ToolTipImage ToolTipImage { get; set; }
        public DefaultableBoolean Enabled { get; set; }
    }

    /// <summary>
    /// Shows a control's tip when the mouse rests on it: the info's text under its title, or the manager's ToolTipTitle.
    /// A tip showing follows later changes of ToolTipTitle and Enabled.
    /// </summary>
    public class UltraToolTipManager : Component
    {
        readonly ToolTip tip = new ToolTip();
        readonly Dictionary<Control, UltraToolTipInfo> infos = new Dictionary<Control, UltraToolTipInfo>();
        string title;
        bool enabled = true;
        Control shownOn;
        public UltraToolTipManager() { }
        public UltraToolTipManager(IContainer container) { if (container != null) container.Add(this); }
        public ContainerControl ContainingControl { get; set; }
        public string ToolTipTitle { get { return title; } set { title = value; Refresh(); } }
        public bool Enabled { get { return enabled; } set { enabled = value; Refresh(); } }

        public void SetUltraToolTip(Control c, UltraToolTipInfo info)
        {
            if (!infos.ContainsKey(c)) { c.MouseHover += delegate { ShowToolTip(c); }; c.MouseLeave += delegate { HideToolTip(); }; }
            infos[c] = info;
        }
        public void ShowToolTip(Control c)
        {
            UltraToolTipInfo info;
            if (!infos.TryGetValue(c, out info)) return;
            string head = info.ToolTipTitle ?? title ?? "", text = info.ToolTipText ?? "";
            if (!enabled || info.Enabled == DefaultableBoolean.False || (head == "" && text == "")) { HideToolTip(); return; }
            tip.ToolTipTitle = text == "" ? "" : head;
            tip.Show(text == "" ? head : text, c, c.PointToClient(Cursor.Position) + new Size(12, 20), 5000);
            shownOn = c;
        }
        void HideToolTip() { if (shownOn != null) tip.Hide(shownOn); shownOn = null; }
        void Refresh() { if (shownOn != null) ShowToolTip(shownOn); }
        protected override void Dispose(bool disposing) { if (disposing) tip.Dispose(); base.Dispose(disposing); }
    }
}

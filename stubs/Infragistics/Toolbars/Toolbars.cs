// Stands in for the Infragistics control library (Infragistics.Win.UltraWinToolbars): the toolbars manager as a provider of popup menus.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinToolbars
{
    public enum DockedPosition { Left, Right, Top, Bottom }
    public enum MenuAnimationStyle { Default, None, Random, Unfold, Slide, FadeInFadeOut }

    /// <summary>Caption, width and images of a tool, shared by every instance of the same key.</summary>
    public class SharedProps
    {
        readonly AppearancesHolder small = new AppearancesHolder(), large = new AppearancesHolder();
        public string Caption { get; set; }
        public string Category { get; set; }
        public int Width { get; set; }
        public AppearancesHolder AppearancesSmall { get { return small; } }
        public AppearancesHolder AppearancesLarge { get { return large; } }
    }

    public abstract class ToolBase
    {
        readonly SharedProps props = new SharedProps();
        protected ToolBase(string key) { Key = key; }
        public string Key { get; private set; }
        internal UltraToolbarsManager Manager { get; set; }
        /// <summary>The root tool of this key in the manager (itself when it is the root or has no manager).</summary>
        public ToolBase Root { get { var r = Manager == null ? null : Manager.Tools[Key]; return r ?? this; } }
        public SharedProps SharedProps { get { return Root == this ? props : Root.SharedProps; } }
        public SharedProps SharedPropsInternal { get { return SharedProps; } }
        public override string ToString() { return Key; }
    }

    public class ButtonTool : ToolBase { public ButtonTool(string key) : base(key) { } }

    public class PopupMenuSettings
    {
        Appearance side;
        public Appearance SideStripAppearance { get { return side ?? (side = new Appearance()); } set { side = value; } }
    }

    public class PopupMenuTool : ToolBase
    {
        readonly ToolsCollection tools;
        readonly PopupMenuSettings settings = new PopupMenuSettings();
        public PopupMenuTool(string key) : base(key) { tools = new ToolsCollection(this); }
        public ToolsCollection Tools { get { return tools; } }
        public PopupMenuSettings Settings { get { return settings; } }
    }

    public class ToolsCollection : IEnumerable<ToolBase>
    {
        readonly List<ToolBase> list = new List<ToolBase>();
        readonly object owner;
        internal ToolsCollection(object owner) { this.owner = owner; }
        UltraToolbarsManager Manager { get { return owner as UltraToolbarsManager ?? ((ToolBase)owner).Manager; } }
        internal void SetManager(ToolBase t, UltraToolbarsManager m)
        {
            t.Manager = m;
            var p = t as PopupMenuTool;
            if (p != null) foreach (var c in p.Tools) SetManager(c, m);
        }
        public ToolBase Add(ToolBase t) { list.Add(t); SetManager(t, Manager); return t; }
        public void AddRange(ToolBase[] tools) { foreach (var t in tools) Add(t); }
        public int Count { get { return list.Count; } }
        public ToolBase this[int i] { get { return list[i]; } }
        /// <summary>
        /// A key that no tool has gives null here, and ShowPopup depends on that null check. The
        /// library's keyed indexer throws instead.
        /// </summary>
        public ToolBase this[string key] { get { return list.Find(t => string.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase)); } }
        public IEnumerator<ToolBase> GetEnumerator() { return list.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return list.GetEnumerator(); }
    }

    public class ToolClickEventArgs : EventArgs
    {
        public ToolClickEventArgs(ToolBase tool) { Tool = tool; }
        public ToolBase Tool { get; private set; }
    }
    public delegate void ToolClickEventHandler(object sender, ToolClickEventArgs e);

    /// <summary>Holds the tools; shows a PopupMenuTool as a context menu whose button tools raise ToolClick.</summary>
    public class UltraToolbarsManager : Component, ISupportInitialize, IPopupItemProvider
    {
        readonly ToolsCollection tools;
        public event ToolClickEventHandler ToolClick;
        public UltraToolbarsManager() { tools = new ToolsCollection(this); }
        public UltraToolbarsManager(IContainer container) : this() { if (container != null) container.Add(this); }
        public void BeginInit() { }
        public void EndInit() { }
        public ToolsCollection Tools { get { return tools; } }
        /// <summary>
        /// These six settings are only stored, and nothing here reads them. The library acts on
        /// settings such as MenuAnimationStyle and ShowFullMenusDelay when it shows menus.
        /// </summary>
        public ContainerControl DockWithinContainer { get; set; }
        public Type DockWithinContainerBaseType { get; set; }
        public int DesignerFlags { get; set; }
        public int ShowFullMenusDelay { get; set; }
        public int FloatingToolbarFadeDelay { get; set; }
        public MenuAnimationStyle MenuAnimationStyle { get; set; }

        public void OnToolClick(ToolBase tool) { if (ToolClick != null) ToolClick(this, new ToolClickEventArgs(tool)); }

        public bool ShowPopup(string key, Control owner, Point screenLocation)
        {
            var popup = tools[key] as PopupMenuTool;
            if (popup == null) return false;
            // The popup is a plain ContextMenuStrip that opens without animation and never draws
            // the popup's Settings, such as SideStripAppearance. The library draws its own popup
            // menus and shows the side strip.
            var menu = new ContextMenuStrip();
            Fill(menu.Items, popup);
            if (popup.SharedProps.Width > 0) menu.MinimumSize = new Size(popup.SharedProps.Width, 0);
            menu.Closed += delegate { owner.BeginInvoke((MethodInvoker)menu.Dispose); };
            menu.Show(screenLocation);
            return true;
        }
        void Fill(ToolStripItemCollection items, PopupMenuTool popup)
        {
            foreach (var t in popup.Tools)
            {
                var p = t.SharedProps;
                var item = new ToolStripMenuItem(p.Caption ?? t.Key) { Image = p.AppearancesSmall.Appearance.Image as Image };
                var sub = t.Root as PopupMenuTool;
                if (sub != null) Fill(item.DropDownItems, sub);
                else { var tool = t; item.Click += delegate { OnToolClick(tool); }; }
                items.Add(item);
            }
        }
    }

    /// <summary>An edge of the form where toolbars dock; this code defines none, so it stays empty.</summary>
    public class UltraToolbarsDockArea : Control
    {
        DockedPosition position;
        public UltraToolbarsManager ToolbarsManager { get; set; }
        public DockedPosition DockedPosition
        {
            get { return position; }
            set { position = value; Dock = value == DockedPosition.Left ? DockStyle.Left : value == DockedPosition.Right ? DockStyle.Right : value == DockedPosition.Top ? DockStyle.Top : DockStyle.Bottom; }
        }
    }
}

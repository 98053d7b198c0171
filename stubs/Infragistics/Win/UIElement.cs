// Stands in for the Infragistics control library (Infragistics.Win): UI elements, embeddable editors.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win
{
    /// <summary>A visual part of a control (a cell, a header...), carrying the objects it shows as contexts.</summary>
    public class UIElement
    {
        readonly object[] contexts;
        public UIElement(UIElement parent, Control control, Rectangle rect, params object[] contexts)
        { Parent = parent; Control = control; Rect = rect; this.contexts = contexts ?? new object[0]; }
        public UIElement Parent { get; private set; }
        public Control Control { get; private set; }
        public Rectangle Rect { get; private set; }
        /// <summary>The first context of the given type, here or in a parent element; null when none.</summary>
        public object GetContext(Type type)
        {
            foreach (var c in contexts) if (c != null && type.IsInstanceOfType(c)) return c;
            return Parent == null ? null : Parent.GetContext(type);
        }
    }

    public class UIElementEventArgs : EventArgs
    {
        public UIElementEventArgs(UIElement element) { Element = element; }
        public UIElement Element { get; private set; }
    }
    public delegate void UIElementEventHandler(object sender, UIElementEventArgs e);

    /// <summary>The editor a grid column edits its cells with; CurrentEditText is the text being typed.</summary>
    public class EmbeddableEditorBase
    {
        readonly Func<object> currentEditText;
        public EmbeddableEditorBase(Func<object> currentEditText) { this.currentEditText = currentEditText; }
        public object CurrentEditText { get { return currentEditText(); } }
    }
}

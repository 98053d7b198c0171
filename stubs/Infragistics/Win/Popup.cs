// Stands in for the Infragistics control library (Infragistics.Win): the provider of drop-down popups.
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win
{
    /// <summary>Something that shows the popup named key (e.g. a toolbars manager's popup menu tool).</summary>
    public interface IPopupItemProvider
    {
        bool ShowPopup(string key, Control owner, Point screenLocation);
    }
}

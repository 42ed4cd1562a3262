// Plain stand-in for the DevExpress.Utils.Win namespace (DevExpress WinForms suite, not served): a
// control with a popup window.
using System.Windows.Forms;

namespace DevExpress.Utils.Win
{
    public interface IPopupControl
    {
        Control PopupWindow { get; }
    }
}

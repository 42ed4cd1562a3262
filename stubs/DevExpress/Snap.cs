// Plain stand-in for the DevExpress.Snap namespace (DevExpress WinForms suite, not served): the
// report document editor is a RichTextBox.
using System.Windows.Forms;

namespace DevExpress.Snap
{
    public class SnapControl : RichTextBox
    {
    }
}

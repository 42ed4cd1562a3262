using System;
using System.Drawing;
using System.Windows.Forms;

namespace CynoLor
{
    /// <summary>
    /// Helpers of the ActiveX user controls: OLE colours, and focus/validation for a control hosted
    /// by an ActiveX container.
    /// </summary>
    static class ActiveXControlHelpers
    {
        public static int GetOleColorFromColor(Color color)
        {
            return ColorTranslator.ToOle(color);
        }

        public static Color GetColorFromOleColor(int oleColor)
        {
            return ColorTranslator.FromOle(oleColor);
        }

        /// <summary>When focus has left the control, validates the controls it contains.</summary>
        public static void HandleFocus(UserControl control)
        {
            if (!control.ContainsFocus)
                control.ValidateChildren();
        }

        /// <summary>Runs the handler when focus leaves the control or any control added inside it.</summary>
        public static void WireUpHandlers(Control control, EventHandler handler)
        {
            control.LostFocus += handler;
            control.ControlAdded += (sender, e) => WireUpHandlers(e.Control, handler);
            foreach (Control child in control.Controls)
                WireUpHandlers(child, handler);
        }
    }
}

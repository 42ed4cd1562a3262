// Plain stand-in for the DevExpress.LookAndFeel namespace (DevExpress WinForms suite, not served):
// skin settings are held, Windows Forms draws the controls as usual.
using System;
using System.ComponentModel;

namespace DevExpress.LookAndFeel
{
    public enum LookAndFeelStyle { Flat, UltraFlat, Style3D, Office2003, WindowsXP, Skin }

    public class UserLookAndFeel
    {
        public static UserLookAndFeel Default { get; } = new UserLookAndFeel();
        public string SkinName { get; set; }
        public LookAndFeelStyle Style { get; set; } = LookAndFeelStyle.Skin;
        public bool UseDefaultLookAndFeel { get; set; } = true;
        public void SetSkinStyle(string skinName) { SkinName = skinName; }
        public string ActiveSkinName => string.IsNullOrEmpty(SkinName) ? "DevExpress Style" : SkinName;
        public string ActiveSvgPaletteName { get; set; } = "";
        public void SetDefaultStyle() { SkinName = null; Style = LookAndFeelStyle.Skin; }
    }

    public class DefaultLookAndFeel : Component
    {
        public DefaultLookAndFeel() { }
        public DefaultLookAndFeel(IContainer container) { container?.Add(this); }
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
    }
}

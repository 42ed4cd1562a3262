using System;
using Microsoft.Win32;

namespace CynoLor
{
    /// <summary>
    /// What regasm's register/unregister functions of the controls add to the class's CLSID key so
    /// that ActiveX hosts list it as a control.
    /// </summary>
    static class ComRegistration
    {
        public static void RegisterControl(Type t)
        {
            using (RegistryKey clsid = Registry.ClassesRoot.CreateSubKey(@"CLSID\" + t.GUID.ToString("B")))
            {
                clsid.CreateSubKey("Control").Close();
                using (RegistryKey misc = clsid.CreateSubKey("MiscStatus"))
                    misc.SetValue("", "131457");
                using (RegistryKey version = clsid.CreateSubKey("Version"))
                    version.SetValue("", t.Assembly.GetName().Version.Major + "." + t.Assembly.GetName().Version.Minor);
            }
        }

        public static void UnregisterControl(Type t)
        {
            using (RegistryKey clsid = Registry.ClassesRoot.OpenSubKey(@"CLSID\" + t.GUID.ToString("B"), true))
            {
                if (clsid == null) return;
                clsid.DeleteSubKey("Control", false);
                clsid.DeleteSubKey("MiscStatus", false);
                clsid.DeleteSubKey("Version", false);
            }
        }
    }
}

namespace CynoLor.Properties
{
    /// <summary>
    /// The library's settings. The licence web service's address is the proxy's URL setting; its
    /// default points at this machine (127.0.0.1), and CynoLor.dll.config may set another.
    /// </summary>
    internal sealed partial class Settings : System.Configuration.ApplicationSettingsBase
    {
        private static Settings defaultInstance = ((Settings)(System.Configuration.ApplicationSettingsBase.Synchronized(new Settings())));

        public static Settings Default
        {
            get { return defaultInstance; }
        }

        [System.Configuration.ApplicationScopedSettingAttribute()]
        [System.Configuration.SpecialSettingAttribute(System.Configuration.SpecialSetting.WebServiceUrl)]
        [System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8765/cadLicServices.asmx")]
        public string CynoLor_br_com_garridex_cadn1_cadLicServices
        {
            get { return ((string)(this["CynoLor_br_com_garridex_cadn1_cadLicServices"])); }
        }
    }
}

// Plain stand-in for the DevExpress.UserSkins namespace (DevExpress WinForms suite, not served):
// the extra skin assemblies; registering them adds nothing here.
namespace DevExpress.UserSkins
{
    public class OfficeSkins
    {
        public static void Register() { }
    }

    public class BonusSkins
    {
        public static void Register() { }
    }
}

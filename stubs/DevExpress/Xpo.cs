// Plain stand-in for the DevExpress.Xpo namespace (DevExpress WinForms suite, not served): XPO's
// data layers are not to be had here, so asking for one fails as an unknown provider does.
using System;

namespace DevExpress.Xpo.DB
{
    public enum AutoCreateOption { DatabaseAndSchema, SchemaOnly, None, SchemaAlreadyExists }
}

namespace DevExpress.Xpo
{
    public static class XpoDefault
    {
        public static object GetDataLayer(string connectionString, DevExpress.Xpo.DB.AutoCreateOption autoCreateOption)
        {
            throw new NotSupportedException("XPO provider not available: " + connectionString);
        }
    }
}

// Plain stand-in for the DevExpress.Data namespace (DevExpress WinForms suite, not served):
// the column description interface the code keeps lists of.
using System;

namespace DevExpress.Data
{
    public interface IDataColumnInfo
    {
        string FieldName { get; }
        string Caption { get; }
        Type FieldType { get; }
    }
}

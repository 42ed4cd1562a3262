// Plain stand-in for the DevExpress.XtraEditors.Mask and DevExpress.Data.Mask.Internal namespaces
// (DevExpress WinForms suite, not served): an editor's input mask, held as set.
namespace DevExpress.XtraEditors.Mask
{
    public enum MaskType { None, DateTime, DateTimeAdvancingCaret, Numeric, RegEx, Regular, Simple, Custom }
}

namespace DevExpress.Data.Mask.Internal
{
    public class MaskSettings<T>
    {
        public T MaskType { get; set; }
        public string MaskExpression { get; set; }
    }
}

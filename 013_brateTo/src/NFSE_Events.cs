using System.Runtime.InteropServices;

namespace brateTo
{
    /// <summary>
    /// The COM event source interface that NFSe names in ComSourceInterfaces. NFSe raises no events,
    /// so the dispinterface has no members.
    /// </summary>
    [ComVisible(true)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface NFSE_Events
    {
    }
}

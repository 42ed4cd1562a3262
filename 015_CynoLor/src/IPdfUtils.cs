using System.Runtime.InteropServices;

namespace CynoLor
{
    /// <summary>The COM interface of the PdfUtils control (its public operations).</summary>
    [Guid(PdfUtils.InterfaceId), InterfaceType(ComInterfaceType.InterfaceIsDual), ComVisible(true)]
    public interface IPdfUtils
    {
        [DispId(1)] bool Visible { get; set; }
        [DispId(2)] bool Enabled { get; set; }
        [DispId(3)] int ForegroundColor { get; set; }
        [DispId(4)] int BackgroundColor { get; set; }
        [DispId(5)] void Une(string arq_1, string arq_2, string arq_resultado);
    }

    /// <summary>The COM event interface of the PdfUtils control.</summary>
    [Guid(PdfUtils.EventsId), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComVisible(true)]
    public interface IPdfUtilsEvents
    {
        [DispId(1)] void Click();
        [DispId(2)] void DblClick();
        [DispId(3)] void UniaoConcluida();
        [DispId(4)] void ErroUniao(string erro);
    }
}

/*
 * Defines the Licenca control's COM contract: a dual interface that hosts can call through the
 * vtable or IDispatch, and a dispinterface naming the events the control raises to its host.
 */
using System.Runtime.InteropServices;

namespace CynoLor
{
    /// <summary>The COM interface of the Licenca control (its public operations).</summary>
    [Guid(Licenca.InterfaceId), InterfaceType(ComInterfaceType.InterfaceIsDual), ComVisible(true)]
    public interface ILicenca
    {
        /// <summary>
        /// Late-bound hosts call these by DispId, so renumbering or reusing an id breaks compiled
        /// host code even if the names stay the same.
        /// </summary>
        [DispId(1)] string EmpSerieEmp { get; set; }
        [DispId(2)] string EndPointWS { get; set; }
        [DispId(3)] void IniciarOperacao(int intervaloTimerEmSegundos);
        [DispId(4)] void PararTimer();
        [DispId(5)] void MudarIntervaloTimer(int segundos);
        [DispId(6)] string[] LoginsCadN1(string token);
    }

    /// <summary>The COM event interface of the Licenca control.</summary>
    [Guid(Licenca.EventsId), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComVisible(true)]
    public interface ILicencaEvents
    {
        [DispId(1)] void cad_NovaMensagem();
        [DispId(2)] void cad_LicencaExpirada();
        [DispId(3)] void cad_ErroLicenca(string erro);
        [DispId(4)] void cad_DepoisCarga();
    }
}

/*
 * Wraps an external NFS-e integrator object behind a COM-callable class so late-bound clients can
 * send an RPS batch, cancel an NF-e service invoice or query one. Each operation calls the
 * integrator, copies the returned interface into one of three result objects held on the NFSe
 * instance, and reports success as a bool. The result objects replace null or empty strings with a
 * single space while copying. On any exception the operation writes only the exception message
 * into the result's Status and returns false. Results persist between calls, so clients read the
 * matching result property after each call.
 */
using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using NFeIntegratorInterOp = Vinco.iContNFe.NFeIntegratorInterOp;

namespace brateTo
{
    #region Classe de Implementação
    //Guid do COM NF-e Servico
    [ComVisible(true)]
    [Guid("76CC4837-8F47-44A9-8D2F-C355503E0431")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces(typeof(NFSE_Events))]
    public class NFSe : INFSe
    {
        #region Atributos
        /// <summary>
        /// Created with the NFSe instance, so the three operations work without setup; the
        /// interface setter can swap in another integrator, which every later call then uses.
        /// </summary>
        private NFeIntegratorInterOp.NFeIntegrator _oNFe = new NFeIntegratorInterOp.NFeIntegrator();
        public NFeIntegratorInterOp.NFeIntegrator ONFe
        {
            get { return _oNFe; }
            set { _oNFe = value; }
        }
        #endregion

        #region Retornos
        /// <summary>
        /// Each result object lives as long as the NFSe instance and is reloaded in place by its
        /// operation rather than replaced, so a reference a client keeps stays current.
        /// </summary>
        public RetornoEnvioRPS RetornoEnvio = new RetornoEnvioRPS();

        public RetornoCancelamentoNFSe RetornoCancelamento = new RetornoCancelamentoNFSe();

        public RetornoConsultaNFSe RetornoConsulta = new RetornoConsultaNFSe();

        /// <summary>
        /// The explicit INFSe members read and write the same public fields, so COM clients going
        /// through the interface and .NET code using the fields see the same object; assigning
        /// through the interface replaces the field for later calls too.
        /// </summary>
        RetornoEnvioRPS INFSe.RetornoEnvio
        { get { return RetornoEnvio; } set { RetornoEnvio = value; } }

        RetornoCancelamentoNFSe INFSe.RetornoCancelamento
        { get { return RetornoCancelamento; } set { RetornoCancelamento = value; } }

        RetornoConsultaNFSe INFSe.RetornoConsulta
        { get { return RetornoConsulta; } set { RetornoConsulta = value; } }
        #endregion

        #region Métodos 
        /// <summary>
        /// Cancels the invoice identified by nrnfs and returns true only when both the integrator
        /// call and the copy into RetornoCancelamento finish without throwing.
        /// </summary>
        public bool cancelarNFSe(string nrnfs)
        {
            try
            {
                // If the integrator returns null, Load throws a NullReferenceException on its
                // first property read, which the catch turns into a false result.
                RetornoCancelamento.Load(ONFe.CancelarNFSe(nrnfs));
                return true;
            }
            catch (Exception ex)
            {
                // Only Status changes on failure, so the other fields keep whatever the last
                // successful cancellation loaded; Status holds either the integrator's status or
                // an exception message, and the bool tells which.
                RetornoCancelamento.Status = ex.Message;
                return false;
            }

        }
        /// <summary>
        /// Same pattern as cancelarNFSe, with the query result copied into RetornoConsulta.
        /// </summary>
        public bool consultarNFSe(string nrnfs)
        {
            try
            {
                // The integrator result is read once, field by field, inside Load; an exception
                // thrown by one of its getters partway through leaves RetornoConsulta partly
                // overwritten before Status is set.
                RetornoConsulta.Load(ONFe.ConsultarNFSe(nrnfs));
                return true;
            }
            catch (Exception ex)
            {
                RetornoConsulta.Status = ex.Message;
                return false;
            }
        }

        /// <summary>
        /// Takes no arguments: what gets sent is decided entirely by the state of the integrator
        /// object, so callers prepare ONFe before calling this.
        /// </summary>
        public bool enviarRps()
        {
            try
            {
                // A successful load overwrites every field RetornoEnvio's Load assigns, clearing
                // any exception message left in Status by an earlier failed send.
                RetornoEnvio.Load(ONFe.EnviarRps());
                return true;
            }
            catch (Exception ex)
            {
                RetornoEnvio.Status = ex.Message;
                return false;
            }

        }
        #endregion
    }


    /// <summary>
    /// Holds the outcome of a cancellation as plain settable properties, filled by Load from the
    /// integrator's own result object.
    /// </summary>
    public class RetornoCancelamentoNFSe : NFeIntegratorInterOp.Interface.IRetornoCancelamentoNFSe
    {
        private string _ListaMensagemRetorno;
        public string ListaMensagemRetorno
        { get { return _ListaMensagemRetorno; } set { _ListaMensagemRetorno = value; } }

        private string _NumeroNFse;
        public string NumeroNFse
        { get { return _NumeroNFse; } set { _NumeroNFse = value; } }

        private string _CodigoMunicipio;
        public string CodigoMunicipio
        { get { return _CodigoMunicipio; } set { _CodigoMunicipio = value; } }

        private string _CodigoCancelamento;
        public string CodigoCancelamento
        { get { return _CodigoCancelamento; } set { _CodigoCancelamento = value; } }

        private long _Cnpj;
        public long Cnpj
        { get { return _Cnpj; } set { _Cnpj = value; } }

        private DateTime _DataHoraCancelamento;
        public DateTime DataHoraCancelamento
        { get { return _DataHoraCancelamento; } set { _DataHoraCancelamento = value; } }

        private string _Id;
        public string Id
        { get { return _Id; } set { _Id = value; } }

        private string _XMLBruto;
        public string XMLBruto
        { get { return _XMLBruto; } set { _XMLBruto = value; } }

        private string _Status;
        public string Status
        {
            get { return _Status; }
            set { _Status = value; }
        }

        /// <summary>
        /// Copies each property from r; strings that are null or empty become a single space, while
        /// Cnpj and DataHoraCancelamento are taken as they are.
        /// </summary>
        public void Load(NFeIntegratorInterOp.Interface.IRetornoCancelamentoNFSe r)
        {
            Cnpj = r.Cnpj;
            // Example: a null or "" code becomes " ", while "123" is kept unchanged. After a
            // successful load none of these string properties is empty, so callers checking for a
            // missing value must trim first.
            CodigoCancelamento = string.IsNullOrEmpty(r.CodigoCancelamento) ? " " : r.CodigoCancelamento;
            CodigoMunicipio = string.IsNullOrEmpty(r.CodigoMunicipio) ? " " : r.CodigoMunicipio;
            // DateTime cannot be null, so no substitution applies; whatever value the integrator
            // reports is copied as is.
            DataHoraCancelamento = r.DataHoraCancelamento;
            Id = string.IsNullOrEmpty(r.Id) ? " " : r.Id;
            ListaMensagemRetorno = string.IsNullOrEmpty(r.ListaMensagemRetorno) ? " " : r.ListaMensagemRetorno;
            NumeroNFse = string.IsNullOrEmpty(r.NumeroNFse) ? " " : r.NumeroNFse;
            Status = string.IsNullOrEmpty(r.Status) ? " " : r.Status;
            XMLBruto = string.IsNullOrEmpty(r.XMLBruto) ? " " : r.XMLBruto;
        }
    }

    /// <summary>
    /// Holds the outcome of a query, mirroring the integrator's query result interface.
    /// </summary>
    public class RetornoConsultaNFSe : NFeIntegratorInterOp.Interface.IRetornoConsultaNFSe
    {
        private string _ListaMensagemRetorno;
        public string ListaMensagemRetorno
        { get { return _ListaMensagemRetorno; } set { _ListaMensagemRetorno = value; } }

        private byte[] _Pdf;
        public byte[] Pdf
        { get { return _Pdf; } set { _Pdf = value; } }

        private string _LinkNFse;
        public string LinkNFse
        { get { return _LinkNFse; } set { _LinkNFse = value; } }

        private string _XMLRetornoPadrao;
        public string XMLRetornoPadrao
        { get { return _XMLRetornoPadrao; } set { _XMLRetornoPadrao = value; } }

        private string _XMLNFSe;
        public string XMLNFSe
        { get { return _XMLNFSe; } set { _XMLNFSe = value; } }

        private string _CodigoStatus;
        public string CodigoStatus
        { get { return _CodigoStatus; } set { _CodigoStatus = value; } }

        private string _CodigoVerificacao;
        public string CodigoVerificacao
        { get { return _CodigoVerificacao; } set { _CodigoVerificacao = value; } }

        /// <summary>
        /// Load does not assign this list, so it only holds what is set on it directly.
        /// </summary>
        private NFeIntegratorInterOp.Interface.IRetornoConsultaNFSe[] _ListaNFSe;
        public NFeIntegratorInterOp.Interface.IRetornoConsultaNFSe[] ListaNFSe
        { get { return _ListaNFSe; } set { _ListaNFSe = value; } }

        private string _NumeroNFSe;
        public string NumeroNFSe
        { get { return _NumeroNFSe; } set { _NumeroNFSe = value; } }

        private string _Status;
        public string Status
        { get { return _Status; } set { _Status = value; } }

        private DateTime _DataCancelamentoNFSe;
        public DateTime DataCancelamentoNFSe
        { get { return _DataCancelamentoNFSe; } set { _DataCancelamentoNFSe = value; } }

        private DateTime _DataEmissaoNFSe;
        public DateTime DataEmissaoNFSe
        { get { return _DataEmissaoNFSe; } set { _DataEmissaoNFSe = value; } }

        private string _Protocolo;
        public string Protocolo
        { get { return _Protocolo; } set { _Protocolo = value; } }

        private DateTime _DataRecebimento;
        public DateTime DataRecebimento
        { get { return _DataRecebimento; } set { _DataRecebimento = value; } }

        private string _XMLBruto;
        public string XMLBruto
        { get { return _XMLBruto; } set { _XMLBruto = value; } }

        private string _NumeroLote;
        public string NumeroLote
        { get { return _NumeroLote; } set { _NumeroLote = value; } }

        private int _QuantidadeNFSe;
        public int QuantidadeNFSe
        { get { return _QuantidadeNFSe; } set { _QuantidadeNFSe = value; } }


        /// <summary>
        /// Normalizes every string the same way as the cancellation Load, turning null or empty
        /// into " ", and copies the dates, the count and Pdf without substitution.
        /// </summary>
        public void Load(NFeIntegratorInterOp.Interface.IRetornoConsultaNFSe r)
        {
            CodigoStatus = string.IsNullOrEmpty(r.CodigoStatus) ? " " : r.CodigoStatus;
            CodigoVerificacao = string.IsNullOrEmpty(r.CodigoVerificacao) ? " " : r.CodigoVerificacao;
            DataCancelamentoNFSe = r.DataCancelamentoNFSe;
            DataEmissaoNFSe = r.DataEmissaoNFSe;
            DataRecebimento = r.DataRecebimento;
            LinkNFse = string.IsNullOrEmpty(r.LinkNFse) ? " " : r.LinkNFse;
            ListaMensagemRetorno = string.IsNullOrEmpty(r.ListaMensagemRetorno) ? " " : r.ListaMensagemRetorno;
            NumeroLote = string.IsNullOrEmpty(r.NumeroLote) ? " " : r.NumeroLote;
            NumeroNFSe = string.IsNullOrEmpty(r.NumeroNFSe) ? " " : r.NumeroNFSe;
            // Pdf is copied without a null check, so a missing document leaves Pdf null rather
            // than an empty array.
            Pdf = r.Pdf;
            Protocolo = string.IsNullOrEmpty(r.Protocolo) ? " " : r.Protocolo;
            // A count of zero is kept as zero; only strings get the placeholder.
            QuantidadeNFSe = r.QuantidadeNFSe;
            Status = string.IsNullOrEmpty(r.Status) ? " " : r.Status;
            XMLBruto = string.IsNullOrEmpty(r.XMLBruto) ? " " : r.XMLBruto;
            XMLNFSe = string.IsNullOrEmpty(r.XMLNFSe) ? " " : r.XMLNFSe;
            XMLRetornoPadrao = string.IsNullOrEmpty(r.XMLRetornoPadrao) ? " " : r.XMLRetornoPadrao;
        }
    }

    /// <summary>
    /// Exposed to COM with its own GUID and no generated class interface, so its members must stay
    /// individually ComVisible for clients to reach them.
    /// </summary>
    [ComVisible(true)]
    [Guid("35401777-FD82-4347-8E82-62122B43F076")]
    [ClassInterface(ClassInterfaceType.None)]
    public class RetornoEnvioRPS : NFeIntegratorInterOp.Interface.IRetornoEnvioRPS
    {
        private string _ListaMensagemRetorno;
        [ComVisible(true)]
        public string ListaMensagemRetorno
        { get { return _ListaMensagemRetorno; } set { _ListaMensagemRetorno = value; } }

        private string _XMLBruto;
        [ComVisible(true)]
        public string XMLBruto
        { get { return _XMLBruto; } set { _XMLBruto = value; } }

        private string _NumeroLote;
        [ComVisible(true)]
        public string NumeroLote
        { get { return _NumeroLote; } set { _NumeroLote = value; } }

        private string _NumeroNFSe;
        [ComVisible(true)]
        public string NumeroNFSe
        { get { return _NumeroNFSe; } set { _NumeroNFSe = value; } }

        private DateTime _DataRecebimento;
        [ComVisible(true)]
        public DateTime DataRecebimento
        { get { return _DataRecebimento; } set { _DataRecebimento = value; } }

        private string _Protocolo;
        [ComVisible(true)]
        public string Protocolo
        { get { return _Protocolo; } set { _Protocolo = value; } }

        private string _Status;
        [ComVisible(true)]
        public string Status
        { get { return _Status; } set { _Status = value; } }

        private string _CodigoVerificacao;
        [ComVisible(true)]
        public string CodigoVerificacao
        { get { return _CodigoVerificacao; } set { _CodigoVerificacao = value; } }

        private string _NumeroConsulta;
        [ComVisible(true)]
        public string NumeroConsulta
        { get { return _NumeroConsulta; } set { _NumeroConsulta = value; } }

        private string _CodigoStatus;
        [ComVisible(true)]
        public string CodigoStatus
        { get { return _CodigoStatus; } set { _CodigoStatus = value; } }

        private string _XMLNFSe;
        [ComVisible(true)]
        public string XMLNFSe
        { get { return _XMLNFSe; } set { _XMLNFSe = value; } }

        private string _XMLRetornoPadrao;
        [ComVisible(true)]
        public string XMLRetornoPadrao
        { get { return _XMLRetornoPadrao; } set { _XMLRetornoPadrao = value; } }

        private string _LinkNFse;
        [ComVisible(true)]
        public string LinkNFse
        { get { return _LinkNFse; } set { _LinkNFse = value; } }

        private byte[] _Pdf;
        [ComVisible(true)]
        public byte[] Pdf
        { get { return _Pdf; } set { _Pdf = value; } }

        /// <summary>
        /// Like ListaNFSe on the query result, this list is left untouched by Load.
        /// </summary>
        private NFeIntegratorInterOp.Interface.IRetornoEnvioRPS[] _ListaNFSe;
        [ComVisible(true)]
        public NFeIntegratorInterOp.Interface.IRetornoEnvioRPS[] ListaNFSe
        { get { return _ListaNFSe; } set { _ListaNFSe = value; } }

        private int _QuantidadeNFSe;
        [ComVisible(true)]
        public int QuantidadeNFSe { get { return _QuantidadeNFSe; } set { _QuantidadeNFSe = value; } }

        /// <summary>
        /// Callable from COM as well as from NFSe.enviarRps; it copies r into this object with the
        /// same placeholder rule for strings.
        /// </summary>
        [ComVisible(true)]
        public void Load(NFeIntegratorInterOp.Interface.IRetornoEnvioRPS r)
        {
            // CodigoStatus and Status are copied independently, and either can end up as " " when
            // the integrator reports nothing for it.
            CodigoStatus = string.IsNullOrEmpty(r.CodigoStatus) ? " " : r.CodigoStatus;
            CodigoVerificacao = string.IsNullOrEmpty(r.CodigoVerificacao) ? " " : r.CodigoVerificacao;
            DataRecebimento = r.DataRecebimento;
            LinkNFse = string.IsNullOrEmpty(r.LinkNFse) ? " " : r.LinkNFse;
            NumeroConsulta = string.IsNullOrEmpty(r.NumeroConsulta) ? " " : r.NumeroConsulta;
            NumeroLote = string.IsNullOrEmpty(r.NumeroLote) ? " " : r.NumeroLote;
            NumeroNFSe = string.IsNullOrEmpty(r.NumeroNFSe) ? " " : r.NumeroNFSe;
            // Pdf is assigned as returned, including null.
            Pdf = r.Pdf;
            Protocolo = string.IsNullOrEmpty(r.Protocolo) ? " " : r.Protocolo;
            QuantidadeNFSe = r.QuantidadeNFSe;
            Status = string.IsNullOrEmpty(r.Status) ? " " : r.Status;
            XMLBruto = string.IsNullOrEmpty(r.XMLBruto) ? " " : r.XMLBruto;
            XMLNFSe = string.IsNullOrEmpty(r.XMLNFSe) ? " " : r.XMLNFSe;
            XMLRetornoPadrao = string.IsNullOrEmpty(r.XMLRetornoPadrao) ? " " : r.XMLRetornoPadrao;
            ListaMensagemRetorno = string.IsNullOrEmpty(r.ListaMensagemRetorno) ? " " : r.ListaMensagemRetorno;
        }


    }

    #endregion

    #region Interface
    /// <summary>
    /// The COM contract of NFSe; this GUID and the dispatch IDs below are what registered clients
    /// bind to, so changing them breaks existing callers.
    /// </summary>
    [GuidAttribute("E39BFCCC-703D-4199-942C-D54A1D2D2212")]
    public interface INFSe
    {
        /// <summary>
        /// Late-bound clients call by these DispIds, so a new member needs a new ID rather than
        /// reusing an existing one.
        /// </summary>
        [DispId(1)]
        NFeIntegratorInterOp.NFeIntegrator ONFe { get; set; }

        [DispId(2)]
        RetornoCancelamentoNFSe RetornoCancelamento { get; set; }

        [DispId(3)]
        RetornoConsultaNFSe RetornoConsulta { get; set; }

        /// <summary>
        /// The result properties hold the concrete result classes rather than the integrator
        /// interfaces.
        /// </summary>
        [DispId(4)]
        RetornoEnvioRPS RetornoEnvio { get; set; }


        /// <summary>
        /// Each of the three operations returns false rather than throwing; callers learn the
        /// reason from the matching result's Status.
        /// </summary>
        [DispId(5)]
        bool cancelarNFSe(string nrnfs);

        [DispId(6)]
        bool consultarNFSe(string nrnfs);

        [DispId(7)]
        bool enviarRps();
    }
    #endregion
}

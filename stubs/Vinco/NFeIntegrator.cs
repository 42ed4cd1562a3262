// Stand-in for the third-party library Vinco.iContNFe.NFeIntegratorInterOp, the NFS-e integrator
// that 013 brateTo wraps. The municipal NFS-e web service it talks to is not to be had here, so
// this integrator keeps the notes it issues in memory: EnviarRps issues the next number,
// CancelarNFSe cancels an issued note, ConsultarNFSe reports one; an unknown number throws, as a
// service reply of "not found" would. Only the members that brateTo calls are here.
using System;
using System.Collections.Generic;

namespace Vinco.iContNFe.NFeIntegratorInterOp.Interface
{
    public interface IRetornoEnvioRPS
    {
        string CodigoStatus { get; }
        string CodigoVerificacao { get; }
        DateTime DataRecebimento { get; }
        string LinkNFse { get; }
        string NumeroConsulta { get; }
        string NumeroLote { get; }
        string NumeroNFSe { get; }
        byte[] Pdf { get; }
        string Protocolo { get; }
        int QuantidadeNFSe { get; }
        string Status { get; }
        string XMLBruto { get; }
        string XMLNFSe { get; }
        string XMLRetornoPadrao { get; }
        string ListaMensagemRetorno { get; }
    }

    public interface IRetornoCancelamentoNFSe
    {
        long Cnpj { get; }
        string CodigoCancelamento { get; }
        string CodigoMunicipio { get; }
        DateTime DataHoraCancelamento { get; }
        string Id { get; }
        string ListaMensagemRetorno { get; }
        string NumeroNFse { get; }
        string Status { get; }
        string XMLBruto { get; }
    }

    public interface IRetornoConsultaNFSe
    {
        string CodigoStatus { get; }
        string CodigoVerificacao { get; }
        DateTime DataCancelamentoNFSe { get; }
        DateTime DataEmissaoNFSe { get; }
        DateTime DataRecebimento { get; }
        string LinkNFse { get; }
        string ListaMensagemRetorno { get; }
        string NumeroLote { get; }
        string NumeroNFSe { get; }
        byte[] Pdf { get; }
        string Protocolo { get; }
        int QuantidadeNFSe { get; }
        string Status { get; }
        string XMLBruto { get; }
        string XMLNFSe { get; }
        string XMLRetornoPadrao { get; }
    }
}

namespace Vinco.iContNFe.NFeIntegratorInterOp
{
    using Interface;

    public class NFeIntegrator
    {
        class Nota
        {
            public string Numero, Protocolo;
            public DateTime Emissao, Cancelamento;
        }

        class Retorno : IRetornoEnvioRPS, IRetornoCancelamentoNFSe, IRetornoConsultaNFSe
        {
            public long Cnpj { get; set; }
            public string CodigoCancelamento { get; set; }
            public string CodigoMunicipio { get; set; }
            public string CodigoStatus { get; set; }
            public string CodigoVerificacao { get; set; }
            public DateTime DataCancelamentoNFSe { get; set; }
            public DateTime DataEmissaoNFSe { get; set; }
            public DateTime DataHoraCancelamento { get; set; }
            public DateTime DataRecebimento { get; set; }
            public string Id { get; set; }
            public string LinkNFse { get; set; }
            public string ListaMensagemRetorno { get; set; }
            public string NumeroConsulta { get; set; }
            public string NumeroLote { get; set; }
            public string NumeroNFSe { get; set; }
            public string NumeroNFse { get; set; }
            public byte[] Pdf { get; set; }
            public string Protocolo { get; set; }
            public int QuantidadeNFSe { get; set; }
            public string Status { get; set; }
            public string XMLBruto { get; set; }
            public string XMLNFSe { get; set; }
            public string XMLRetornoPadrao { get; set; }
        }

        readonly Dictionary<string, Nota> notas = new Dictionary<string, Nota>();

        Nota Achar(string numero)
        {
            Nota nota;
            if (numero == null || !notas.TryGetValue(numero, out nota))
                throw new InvalidOperationException("NFS-e " + numero + " não encontrada");
            return nota;
        }

        public IRetornoEnvioRPS EnviarRps()
        {
            var nota = new Nota { Numero = (notas.Count + 1).ToString(), Emissao = DateTime.Now };
            nota.Protocolo = nota.Emissao.ToString("yyyyMMddHHmmss") + nota.Numero;
            notas.Add(nota.Numero, nota);
            return new Retorno
            {
                NumeroNFSe = nota.Numero, NumeroLote = nota.Numero, Protocolo = nota.Protocolo,
                DataRecebimento = nota.Emissao, QuantidadeNFSe = 1, Status = "Autorizada"
            };
        }

        public IRetornoCancelamentoNFSe CancelarNFSe(string numero)
        {
            Nota nota = Achar(numero);
            if (nota.Cancelamento == default(DateTime)) nota.Cancelamento = DateTime.Now;
            return new Retorno { NumeroNFse = nota.Numero, DataHoraCancelamento = nota.Cancelamento, Status = "Cancelada" };
        }

        public IRetornoConsultaNFSe ConsultarNFSe(string numero)
        {
            Nota nota = Achar(numero);
            return new Retorno
            {
                NumeroNFSe = nota.Numero, NumeroLote = nota.Numero, Protocolo = nota.Protocolo,
                DataEmissaoNFSe = nota.Emissao, DataRecebimento = nota.Emissao, DataCancelamentoNFSe = nota.Cancelamento,
                QuantidadeNFSe = 1, Status = nota.Cancelamento == default(DateTime) ? "Autorizada" : "Cancelada"
            };
        }
    }
}

/*
 * Runs brateTo.NFSe against the in-memory integrator stub: one test issues, cancels and queries a
 * note in turn, each step using the number the first reply gave, and the other cancels a number
 * never issued.
 */
using System;
using Xunit;

namespace CSharpLibraries.Tests
{
    public class BrateToTests
    {
        [Fact]
        public void SendQueryCancel_RunThroughTheIntegrator()
        {
            var nfse = new brateTo.NFSe();

            Assert.True(nfse.enviarRps());
            string numero = nfse.RetornoEnvio.NumeroNFSe;
            // EnviarRps numbers notes by its count plus one, so a fresh NFSe's first note is 1.
            Assert.Equal("1", numero);
            Assert.Equal(" ", nfse.RetornoEnvio.LinkNFse); // empty reply fields read as one space

            Assert.True(nfse.cancelarNFSe(numero));
            Assert.Equal(numero, nfse.RetornoCancelamento.NumeroNFse);

            Assert.True(nfse.consultarNFSe(numero));
            Assert.Equal("Cancelada", nfse.RetornoConsulta.Status);
            Assert.Equal(nfse.RetornoCancelamento.DataHoraCancelamento, nfse.RetornoConsulta.DataCancelamentoNFSe);
        }

        [Fact]
        public void Cancel_UnknownNote_ReturnsFalseWithTheMessageAndKeepsTheLastReply()
        {
            var nfse = new brateTo.NFSe();
            nfse.enviarRps();
            Assert.True(nfse.cancelarNFSe("1"));

            // No note 77 was issued, so the integrator throws its not-found message.
            Assert.False(nfse.cancelarNFSe("77"));
            Assert.Equal("NFS-e 77 não encontrada", nfse.RetornoCancelamento.Status);
            Assert.Equal("1", nfse.RetornoCancelamento.NumeroNFse);
        }
    }
}

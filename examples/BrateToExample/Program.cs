using System;

// Example caller of brateTo.NFSe: issues an NFS-e from an RPS, queries it, cancels it and queries
// it again (against the integrator stand-in in stubs/Vinco).
static class Program
{
    static int Main()
    {
        var nfse = new brateTo.NFSe();
        if (!nfse.enviarRps())
        {
            Console.WriteLine("envio: erro " + nfse.RetornoEnvio.Status);
            return 1;
        }
        string numero = nfse.RetornoEnvio.NumeroNFSe;
        Console.WriteLine("envio: NFS-e " + numero + ", protocolo " + nfse.RetornoEnvio.Protocolo + ", " + nfse.RetornoEnvio.Status);
        Consultar(nfse, numero);
        Console.WriteLine("cancelamento: " + (nfse.cancelarNFSe(numero) ? "ok em " + nfse.RetornoCancelamento.DataHoraCancelamento : "erro") + ", " + nfse.RetornoCancelamento.Status);
        Consultar(nfse, numero);
        Consultar(nfse, "999");
        return 0;
    }

    static void Consultar(brateTo.NFSe nfse, string numero)
    {
        Console.WriteLine("consulta " + numero + ": " + (nfse.consultarNFSe(numero) ? "ok, emitida em " + nfse.RetornoConsulta.DataEmissaoNFSe + ", " : "erro, ") + nfse.RetornoConsulta.Status);
    }
}

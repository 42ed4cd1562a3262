using System;

// Example caller of the validacao library: a program checks its licence before it starts.
// Usage: ValidacaoExample [projeto]. The check reads Configs/config1.ini beside the exe and tells
// its verdict in a message box.
static class Program
{
    [STAThread]
    static int Main(string[] args)
    {
        string projeto = args.Length > 0 ? args[0] : "demo";
        bool ok = new validacao.validacao().result(projeto);
        Console.WriteLine("validacao.result(\"" + projeto + "\") = " + ok);
        return ok ? 0 : 1;
    }
}

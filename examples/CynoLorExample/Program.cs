/*
 * Drives the two CynoLor controls from a console program, the way an ActiveX host would. In pdf
 * mode it subscribes to the merge events, calls Une once and exits with 0 only if UniaoConcluida
 * fired. In licenca mode it sets the company and optional endpoint, subscribes to all four licence
 * events, starts the timer, pumps messages for 15 seconds and stops it.
 */
using System;
using System.Windows.Forms;

// Example caller of the CynoLor controls, as a host program would use them.
// Usage: CynoLorExample pdf <pdf1> <pdf2> <resultado>   (PdfUtils.Une)
//        CynoLorExample licenca <empresa> [url]         (Licenca polls the licence service for 15 s)
static class Program
{
    /// <summary>
    /// Windows Forms controls and their message pumping need a single-threaded apartment on the
    /// calling thread.
    /// </summary>
    [STAThread]
    static int Main(string[] args)
    {
        if (args.Length == 4 && args[0] == "pdf")
        {
            var pdf = new CynoLor.PdfUtils();
            int rc = 1;
            // rc is read straight after Une returns, so the exit code is 0 only if UniaoConcluida
            // is raised before Une comes back.
            pdf.UniaoConcluida += () => { Console.WriteLine("UniaoConcluida: " + args[3]); rc = 0; };
            pdf.ErroUniao += erro => Console.WriteLine("ErroUniao: " + erro);
            pdf.Une(args[1], args[2], args[3]);
            return rc;
        }
        if ((args.Length == 2 || args.Length == 3) && args[0] == "licenca")
        {
            var licenca = new CynoLor.Licenca();
            licenca.EmpSerieEmp = args[1];
            if (args.Length == 3) licenca.EndPointWS = args[2];
            licenca.cad_NovaMensagem += () => Console.WriteLine("cad_NovaMensagem");
            licenca.cad_LicencaExpirada += () => Console.WriteLine("cad_LicencaExpirada");
            licenca.cad_ErroLicenca += erro => Console.WriteLine("cad_ErroLicenca: " + erro);
            licenca.cad_DepoisCarga += () => Console.WriteLine("cad_DepoisCarga");
            // Starts the control's timer with a 5-second interval, so the 15-second wait below
            // gives room for about three ticks.
            licenca.IniciarOperacao(5);
            DateTime fim = DateTime.Now.AddSeconds(15);
            while (DateTime.Now < fim)
            {
                // Pumping the message queue lets events delivered through the message loop reach
                // the handlers while the main thread waits; the 50 ms sleep keeps the loop from
                // spinning the CPU.
                Application.DoEvents();
                System.Threading.Thread.Sleep(50);
            }
            licenca.PararTimer();
            return 0;
        }
        Console.WriteLine("uso: CynoLorExample pdf <pdf1> <pdf2> <resultado> | licenca <empresa> [url]");
        return 2;
    }
}

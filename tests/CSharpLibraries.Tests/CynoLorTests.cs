/*
 * Tests two components of the CynoLor library through their events: PdfUtils merging PDFs made by
 * Pdfs, and Licenca checking a licence against a local Python server. Each test hooks every event
 * it cares about to a handler that appends a tag to one list, then asserts on the whole list, so a
 * missing event and an extra one both fail the test. The licence test first writes a past expiry
 * date into the current user's registry, starts the server, then processes window messages until
 * the first event arrives or 30 seconds pass.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using Microsoft.Win32;
using Xunit;

namespace CSharpLibraries.Tests
{
    public class CynoLorTests
    {
        [Fact]
        public void PdfUtils_Une_MergesBothFilesInOrder()
        {
            string dir = Path.Combine(Path.GetTempPath(), "cynolor-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            // Every handler appends to this list, so the single-element assertion below also
            // proves that no error event fired.
            var events = new List<string>();
            using (var pdf = new CynoLor.PdfUtils())
            {
                pdf.UniaoConcluida += () => events.Add("concluida");
                pdf.ErroUniao += erro => events.Add(erro);
                string result = Path.Combine(dir, "r.pdf");

                // Pdfs.Make returns its path, so both inputs are built inline; the widths 300 and
                // 500 let the merged page order be read back.
                pdf.Une(Pdfs.Make(Path.Combine(dir, "a.pdf"), 300), Pdfs.Make(Path.Combine(dir, "b.pdf"), 500), result);

                Assert.Equal(new[] { "concluida" }, events);
                Assert.Equal(new double[] { 300, 500 }, Pdfs.PageWidths(result));
            }
            Directory.Delete(dir, true);
        }

        [Fact]
        public void PdfUtils_Une_MissingFile_RaisesErroUniao()
        {
            var events = new List<string>();
            using (var pdf = new CynoLor.PdfUtils())
            {
                pdf.UniaoConcluida += () => events.Add("concluida");
                pdf.ErroUniao += erro => events.Add(erro);
                // A fresh GUID name under the temp folder, so the file cannot exist; it serves as
                // both inputs and as the base of the output name.
                string falta = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") + ".pdf");

                pdf.Une(falta, falta, falta + ".r.pdf");

                // Expected: one error naming the first input, and no completion event.
                Assert.Equal(new[] { "Erro: PDF 1 não encontrado: " + falta }, events);
            }
        }

        /// <summary>
        /// The licence server stand-in refuses the call; the control then reads its cached expiry date
        /// (Mono's registry) and, as that date is past, raises cad_LicencaExpirada.
        /// </summary>
        [Fact]
        public void Licenca_ServerRefusesAndCachedDateIsPast_RaisesLicencaExpirada()
        {
            const string key = @"Software\GarriDex\PB\Licensing";
            using (RegistryKey k = Registry.CurrentUser.CreateSubKey(key))
                k.SetValue("data_expira", Convert.ToBase64String(Encoding.ASCII.GetBytes("2020-01-01")));
            var psi = new ProcessStartInfo("/usr/bin/python3", "\"" + Path.Combine(AppContext.BaseDirectory, "licserver.py") + "\"")
            { UseShellExecute = false, RedirectStandardOutput = true };
            using (Process server = Process.Start(psi))
            using (var licenca = new CynoLor.Licenca())
            {
                try
                {
                    var events = new List<string>();
                    licenca.cad_LicencaExpirada += () => events.Add("expirada");
                    licenca.cad_NovaMensagem += () => events.Add("mensagem");
                    licenca.cad_DepoisCarga += () => events.Add("carga");
                    licenca.cad_ErroLicenca += erro => events.Add("erro: " + erro);
                    licenca.EmpSerieEmp = "EMP-0001";
                    // The server writes its port as its first output line, and that port is built
                    // into the service address.
                    licenca.EndPointWS = "http://127.0.0.1:" + server.StandardOutput.ReadLine().Trim() + "/cadLicServices.asmx";

                    licenca.IniciarOperacao(3600);
                    // Polls every 20 ms for up to 30 s, processing pending window messages on this
                    // thread each time, and stops as soon as any event is recorded.
                    for (DateTime end = DateTime.Now.AddSeconds(30); events.Count == 0 && DateTime.Now < end; Thread.Sleep(20))
                        Application.DoEvents();
                    // Stopped before the assertion, and before the finally block kills the server.
                    licenca.PararTimer();

                    Assert.Equal(new[] { "expirada" }, events);
                }
                finally
                {
                    server.Kill();
                    // The false argument means no exception is thrown if the subtree is already
                    // gone.
                    Registry.CurrentUser.DeleteSubKeyTree(@"Software\GarriDex", false);
                }
            }
        }
    }
}

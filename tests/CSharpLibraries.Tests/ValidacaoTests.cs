/*
 * Tests the validacao library's licence check, its INI helpers and its accent stripping under a
 * pt-BR culture. xUnit makes a fresh instance per test; its constructor creates the Configs folder
 * beside the executable and switches both thread cultures, and its Dispose restores the cultures
 * and deletes the folder. Result writes the check's config1.ini, calls result while MessageBoxes
 * closes every message box the call shows, and hands back the return value together with the texts
 * of those boxes.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace CSharpLibraries.Tests
{
    /// <summary>Closes each message box that the code under test shows, and keeps its text.</summary>
    sealed class MessageBoxes : IDisposable
    {
        public readonly List<string> Shown = new List<string>();
        /// <summary>
        /// A Windows Forms timer ticks through this thread's message loop; a modal message box runs
        /// such a loop, so ticks fire while result is blocked inside the box.
        /// </summary>
        readonly System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer { Interval = 100 };

        public MessageBoxes()
        {
            timer.Tick += (s, e) =>
            {
                // Copied to a list first because closing a form changes Application.OpenForms
                // during the loop.
                foreach (Form f in Application.OpenForms.Cast<Form>().ToList())
                {
                    // Mono's message box keeps its text in a field of its own.
                    FieldInfo text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                    // Falls back to the form's caption when the field is missing or holds null.
                    Shown.Add((string)text?.GetValue(f) ?? f.Text);
                    f.Close();
                }
            };
            timer.Start();
        }

        public void Dispose() => timer.Dispose();
    }

    public class ValidacaoTests : IDisposable
    {
        static readonly string Configs = Path.Combine(Application.StartupPath, "Configs");
        /// <summary>
        /// Captured when the instance is created, before the constructor body switches to pt-BR, so
        /// Dispose can put the originals back.
        /// </summary>
        readonly CultureInfo culture = Thread.CurrentThread.CurrentCulture, uiCulture = Thread.CurrentThread.CurrentUICulture;

        public ValidacaoTests()
        {
            Directory.CreateDirectory(Configs);
            Thread.CurrentThread.CurrentCulture = Thread.CurrentThread.CurrentUICulture = new CultureInfo("pt-BR");
        }

        public void Dispose()
        {
            Thread.CurrentThread.CurrentCulture = culture;
            Thread.CurrentThread.CurrentUICulture = uiCulture;
            Directory.Delete(Configs, true);
        }

        static bool Result(string config1, out List<string> shown)
        {
            // The body follows a section header with CRLF line ends, and each test passes its keys
            // already CRLF-terminated.
            File.WriteAllText(Path.Combine(Configs, "config1.ini"), "[section]\r\n" + config1);
            using (var boxes = new MessageBoxes())
            {
                bool ok = new validacao.validacao().result("demo");
                // Taken while the timer still runs; disposing the helper afterwards only stops
                // further ticks.
                shown = boxes.Shown;
                return ok;
            }
        }

        [Fact]
        public void Result_AfterTheFixedEndDate_IsRefused()
        {
            Assert.False(Result("tipo=\r\n", out var shown));
            Assert.Equal(new[] { "Renove o licenciamento, contate o seu distribuidor!" }, shown);
        }

        [Fact]
        public void Result_TrialCopy_IsExpired()
        {
            Assert.False(Result("tipo=dt\r\n", out var shown));
            Assert.Equal(new[] { "Cópia expirada, contate o seu distribuidor!" }, shown);
        }

        [Fact]
        public void Result_LicenceDateInTheFuture_StillRefusedByTheFixedEndDate()
        {
            Assert.False(Result("dte=31/12/2099\r\n", out var shown));
            Assert.Single(shown);
            // The expected text has a minus sign right after the phrase, a negative day count,
            // even though the configured date is 2099.
            Assert.StartsWith("Seu licenciamento vai vencer em -", shown[0]);
        }

        [Fact]
        public void Result_DateTheCultureCannotRead_ReturnsTrue()
        {
            // Switched after the constructor set pt-BR; Dispose still restores the originals
            // captured at construction.
            Thread.CurrentThread.CurrentCulture = Thread.CurrentThread.CurrentUICulture = new CultureInfo("en-US");
            Assert.True(Result("tipo=dt\r\n", out var shown));
            Assert.Single(shown);
            Assert.StartsWith("Erro ao validar", shown[0]);
        }

        [Fact]
        public void Ini_WritesAndReadsBackThroughKernel32()
        {
            string ini = Path.Combine(Configs, "teste.ini");
            validacao.INI.INIWrite(ini, "geral", "cidade", "São Paulo");
            Assert.Equal("São Paulo", validacao.INI.INIRead(ini, "geral", "cidade"));
            Assert.Contains("cidade=São Paulo", File.ReadAllText(ini));
        }

        [Fact]
        public void Ini_StringOdbcOfAConfigFile_IsReadFromItsConexaoFile()
        {
            string config = Path.Combine(Configs, "config_demo.ini");
            File.WriteAllText(config, "[conexao]\r\nstringodbc=da config\r\noutra=x\r\n");
            File.WriteAllText(Path.Combine(Configs, "config_demo_conexao.ini"), "[conexao]\r\nstringodbc=da conexao\r\n");

            // The stringodbc key is expected from the matching _conexao file, while another key of
            // the same section still comes from the named file.
            Assert.Equal("da conexao", validacao.INI.INIRead(config, "conexao", "stringodbc"));
            Assert.Equal("x", validacao.INI.INIRead(config, "conexao", "outra"));
        }

        [Fact]
        public void RetiraAcentos_ReplacesAccentedLetters()
        {
            Assert.Equal("Acao Sao Paulo", validacao.Module1.fnc_RetiraAcentos("Ação São Paulo"));
        }
    }
}

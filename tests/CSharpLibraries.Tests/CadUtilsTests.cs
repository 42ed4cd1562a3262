using System;
using System.Diagnostics;
using System.IO;
using Xunit;

namespace CSharpLibraries.Tests
{
    public class CadUtilsTests
    {
        /// <summary>
        /// CadCypher carries its ciphertext as text in Encoding.Default, the ANSI code page: on Windows
        /// that is a one-byte code page, under Mono the locale's charset. The example caller runs in a
        /// pt_BR.ISO-8859-1 locale (Mono: Windows-1252), which the test compiles into a folder of its own.
        /// </summary>
        [Fact]
        public void CifraThenDecifra_GivesTheTextBack()
        {
            string dir = Path.Combine(Path.GetTempPath(), "cadutils-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            try
            {
                Run("localedef", $"-i pt_BR -f ISO-8859-1 \"{dir}/pt_BR.ISO-8859-1\"", null);
                string exe = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..",
                    "examples", "CadUtilsExample", "bin", "Debug", "CadUtilsExample.exe"));
                string output = Run("mono", $"\"{exe}\" \"Relatorio de vendas 2026\" \"senha secreta\"", dir);

                Assert.Contains("decifrado: Relatorio de vendas 2026" + Environment.NewLine, output);
                Assert.DoesNotContain("52656C61746F72696F", output); // "Relato" in the clear
            }
            finally
            {
                Directory.Delete(dir, true);
            }
        }

        static string Run(string file, string args, string locales)
        {
            var psi = new ProcessStartInfo(file, args) { UseShellExecute = false, RedirectStandardOutput = true };
            if (locales != null)
            {
                psi.EnvironmentVariables["LOCPATH"] = locales;
                psi.EnvironmentVariables["LC_ALL"] = "pt_BR.ISO-8859-1";
            }
            using (var p = Process.Start(psi))
            {
                string output = p.StandardOutput.ReadToEnd();
                p.WaitForExit();
                Assert.True(p.ExitCode == 0, file + " exited " + p.ExitCode);
                return output;
            }
        }
    }
}

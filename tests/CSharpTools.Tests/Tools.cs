/*
 * Helpers for the console tool tests: Tools finds each built exe, runs it under mono with a
 * timeout and extra environment, and writes the PDFs and the mail parameter XML the tools read.
 * SmtpServer sets up a receiving mail server: it makes a self-signed localhost certificate with
 * openssl, puts it into a Mono trust store inside its own folder, starts smtpserver.py and reads
 * the port it reports. MailXml takes its login from SmtpServer's constants, and SmtpServer's
 * Dispose stops the server and removes the folder along with every file a test made there.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using PdfSharp.Drawing;
using PdfSharp.Pdf;
using PdfSharp.Pdf.IO;

namespace CSharpTools.Tests
{
    /// <summary>Runs the built console programs under Mono and makes their input files.</summary>
    static class Tools
    {
        /// <summary>
        /// Four levels above the test output folder; Exe resolves each tool's src/bin/Debug build
        /// from here.
        /// </summary>
        static readonly string Root = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", ".."));

        public static string Exe(string part, string name) =>
            Path.Combine(Root, part, "src", "bin", "Debug", name + ".exe");

        public static string NewDir()
        {
            string dir = Path.Combine(Path.GetTempPath(), "cstools-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            return dir;
        }

        /// <summary>Runs an exe with mono in workDir and returns its exit code.</summary>
        public static int Run(string exe, string workDir, IDictionary<string, string> env, params string[] args)
        {
            var psi = new ProcessStartInfo("mono") { WorkingDirectory = workDir, UseShellExecute = false };
            psi.Arguments = Quote(exe);
            // Each argument is quoted on its own so a path with spaces stays one argument.
            foreach (string a in args) psi.Arguments += " " + Quote(a);
            if (env != null)
                foreach (var kv in env) psi.EnvironmentVariables[kv.Key] = kv.Value;
            using (var p = Process.Start(psi))
            {
                // Standard output is not redirected, so the child never waits on a full pipe; a
                // run longer than 60 s is killed and reported as a TimeoutException naming the
                // exe.
                if (!p.WaitForExit(60000)) { p.Kill(); throw new TimeoutException(exe); }
                return p.ExitCode;
            }
        }

        /// <summary>
        /// Wraps the text in double quotes and backslash-escapes inner quotes, so say "hi" becomes
        /// "say \"hi\"".
        /// </summary>
        public static string Quote(string s) => "\"" + s.Replace("\"", "\\\"") + "\"";

        /// <summary>A one-page PDF whose page has the given width (points), so pages can be told apart.</summary>
        public static string MakePdf(string path, double width)
        {
            using (var doc = new PdfDocument())
            {
                PdfPage page = doc.AddPage();
                page.Width = XUnit.FromPoint(width);
                using (XGraphics g = XGraphics.FromPdfPage(page))
                    g.DrawRectangle(XBrushes.SteelBlue, 20, 20, 100, 60);
                doc.Save(path);
            }
            return path;
        }

        /// <summary>The page widths (points) of a PDF, in page order.</summary>
        public static List<double> PageWidths(string path)
        {
            var widths = new List<double>();
            using (PdfDocument doc = PdfReader.Open(path, PdfDocumentOpenMode.Import))
                foreach (PdfPage page in doc.Pages)
                    widths.Add(Math.Round(page.Width.Point));
            return widths;
        }

        /// <summary>The mail's parameter file; an empty subject is written as a self-closing element.</summary>
        public static string MailXml(string path, string host, int port, string anexos, string imagens = "", string assunto = "Relatorio de vendas") =>
            WriteXml(path, "<?xml version=\"1.0\" encoding=\"utf-8\"?>\n<email>" +
                "<para>cliente@example.com</para><de>bi@example.com</de>" + (assunto == "" ? "<assunto/>" : $"<assunto>{assunto}</assunto>") +
                "<corpo>&lt;p&gt;Segue o relatorio.&lt;/p&gt;&lt;img src=\"cid:i1\"&gt;</corpo>" +
                $"<servidor>{host}</servidor><porta>{port}</porta>" +
                $"<usuario>{SmtpServer.User}</usuario><senha>{SmtpServer.Password}</senha>" +
                $"<confirmacao>0</confirmacao><listaarquivos>{anexos}</listaarquivos><listaimagens>{imagens}</listaimagens></email>");

        /// <summary>
        /// Returns the path so MailXml hands the file name straight back to its caller.
        /// </summary>
        static string WriteXml(string path, string text) { File.WriteAllText(path, text); return path; }
    }

    /// <summary>
    /// A local SMTP server (smtpserver.py, Debian's python3-aiosmtpd) on 127.0.0.1 with STARTTLS under a
    /// certificate made for it, and AUTH. <see cref="ClientEnv"/> makes a Mono process trust that
    /// certificate (a user store of its own under XDG_CONFIG_HOME).
    /// </summary>
    sealed class SmtpServer : IDisposable
    {
        /// <summary>
        /// MailXml writes these into the usuario and senha elements, and the server is started with
        /// them as its AUTH login.
        /// </summary>
        public const string User = "bi", Password = "segredo";
        public readonly string Dir, Inbox;
        public readonly int Port;
        /// <summary>
        /// Holds only XDG_CONFIG_HOME, pointing at this server's config folder, so a Mono child
        /// reads the trust store built in the constructor instead of the user's own.
        /// </summary>
        public readonly Dictionary<string, string> ClientEnv;
        readonly Process server;

        public SmtpServer()
        {
            Dir = Tools.NewDir();
            Inbox = Path.Combine(Dir, "inbox");
            Directory.CreateDirectory(Inbox);
            string cert = Path.Combine(Dir, "cert.pem"), key = Path.Combine(Dir, "key.pem");
            // Self-signed, valid two days, with an unencrypted key (-nodes); the CN and
            // subjectAltName are localhost, the host name the mail tests put in the XML.
            Shell("openssl", $"req -x509 -newkey rsa:2048 -nodes -days 2 -subj /CN=localhost -addext subjectAltName=DNS:localhost -keyout {Tools.Quote(key)} -out {Tools.Quote(cert)}");
            // The certificate's subject hash becomes the file name, hash.0, in Mono's Trust
            // folder.
            string hash = Shell("openssl", $"x509 -hash -noout -in {Tools.Quote(cert)}").Trim();
            string trust = Path.Combine(Dir, "config", ".mono", "new-certs", "Trust");
            Directory.CreateDirectory(trust);
            File.Copy(cert, Path.Combine(trust, hash + ".0"));
            ClientEnv = new Dictionary<string, string> { ["XDG_CONFIG_HOME"] = Path.Combine(Dir, "config") };

            var psi = new ProcessStartInfo("/usr/bin/python3",
                string.Join(" ", Tools.Quote(Path.Combine(AppContext.BaseDirectory, "smtpserver.py")),
                    Tools.Quote(cert), Tools.Quote(key), User, Password, Tools.Quote(Inbox)))
            { UseShellExecute = false, RedirectStandardInput = true, RedirectStandardOutput = true };
            server = Process.Start(psi);
            // The server's first output line must be the port; int.Parse throws if anything else
            // comes first.
            Port = int.Parse(server.StandardOutput.ReadLine());
        }

        public string[] Messages()
        {
            // Sorted by file name so the order does not depend on how the file system lists the
            // folder.
            string[] files = Directory.GetFiles(Inbox, "*.eml");
            Array.Sort(files);
            return Array.ConvertAll(files, File.ReadAllText);
        }

        static string Shell(string file, string args)
        {
            var psi = new ProcessStartInfo(file, args) { UseShellExecute = false, RedirectStandardOutput = true, RedirectStandardError = true };
            using (var p = Process.Start(psi))
            {
                string output = p.StandardOutput.ReadToEnd();
                // Standard error is read to the end and dropped; only standard output is returned.
                p.StandardError.ReadToEnd();
                p.WaitForExit();
                // A failed openssl step aborts the constructor with the command line in the
                // message.
                if (p.ExitCode != 0) throw new InvalidOperationException(file + " " + args);
                return output;
            }
        }

        public void Dispose()
        {
            // Closing the server's standard input comes first; if the process has not ended 10 s
            // later it is killed.
            server.StandardInput.Close();
            if (!server.WaitForExit(10000)) server.Kill();
            // An IOException while deleting the folder is swallowed so cleanup never fails a test.
            try { Directory.Delete(Dir, true); } catch (IOException) { }
        }
    }
}

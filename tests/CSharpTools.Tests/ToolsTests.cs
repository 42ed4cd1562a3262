/*
 * End-to-end tests that run the built console tools under mono and judge them by exit code, stored
 * mail, output files and logs; 77 is the exit code expected on success and 99 on failure.
 * EmailTests sends mail through a fresh SmtpServer and inspects the stored messages; PdfTests
 * merges PDFs made by Tools.MakePdf and checks page order through page widths. Each test works in
 * a folder of its own under the temp path.
 */
using System;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using Xunit;

namespace CSharpTools.Tests
{
    public class EmailTests
    {
        /// <summary>
        /// 22 ASCII bytes whose 32-character Base64 form must appear in the received mail exactly
        /// when the attachment is sent.
        /// </summary>
        const string Anexo = "vendas de dezembro: 42";

        /// <summary>
        /// Sends the mail (HTML body with the inline image cid:i1, the attachment or none) with the
        /// program and checks what arrives: the body in a MIME part of its own (not the preamble
        /// before the first boundary) and the image as the part with Content-ID &lt;i1&gt;.
        /// </summary>
        static void SendAndCheck(bool comAnexo, string assunto, string part, string name, params string[] args)
        {
            using (var smtp = new SmtpServer())
            {
                // Without an attachment the listaarquivos element is left empty; the image is
                // always written because the body refers to cid:i1.
                string anexo = comAnexo ? Path.Combine(smtp.Dir, "relatorio.txt") : "", imagem = Path.Combine(smtp.Dir, "logo.jpg");
                if (comAnexo) File.WriteAllText(anexo, Anexo);
                // The image file holds the four ASCII bytes of the text logo, so its Base64 form
                // can be matched below.
                File.WriteAllText(imagem, "logo");
                string xml = Tools.MailXml(Path.Combine(smtp.Dir, "mail.xml"), "localhost", smtp.Port, anexo, imagem, assunto);

                // Runs with ClientEnv so the tool trusts the server's certificate; the XML path is
                // always the last argument, after any command word such as email.
                Assert.Equal(77, Tools.Run(Tools.Exe(part, name), smtp.Dir, smtp.ClientEnv, args.Concat(new[] { xml }).ToArray()));
                string[] msgs = smtp.Messages();
                Assert.Single(msgs);
                // The subject line is expected exactly when a subject was given; an empty subject
                // reaches the tool as <assunto/>.
                Assert.Equal(assunto != "", msgs[0].Contains("Subject: Relatorio de vendas"));
                Assert.Contains("To: cliente@example.com", msgs[0]);
                Assert.Equal(comAnexo, msgs[0].Contains("filename=relatorio.txt"));
                Assert.Equal(comAnexo, msgs[0].Contains(Convert.ToBase64String(Encoding.ASCII.GetBytes(Anexo))));
                // Matches a boundary line, then a text/html Content-Type header, any further
                // header lines, a blank line and the body, so a body sitting in the preamble
                // before the first boundary does not match.
                Assert.Matches(new Regex(@"\n--.+\r?\ncontent-type: text/html.*\r?\n(.+\r?\n)*\r?\n<p>Segue o relatorio.</p>", RegexOptions.IgnoreCase), msgs[0]);
                // With Multiline, ^ anchors the Content-ID header at a line start; the blank line
                // and the Base64 of logo must follow it directly.
                Assert.Matches(new Regex(@"^content-id: <i1>\r?\n\r?\n" + Regex.Escape(Convert.ToBase64String(Encoding.ASCII.GetBytes("logo"))), RegexOptions.IgnoreCase | RegexOptions.Multiline), msgs[0]);
            }
        }

        [Theory]
        [InlineData(true, "Relatorio de vendas")]
        [InlineData(false, "Relatorio de vendas")]
        [InlineData(false, "")]
        public void Emailsender_SendsHtmlMailWithInlineImageOverStartTls(bool comAnexo, string assunto) =>
            SendAndCheck(comAnexo, assunto, "002_emailsender", "emailsender");

        [Theory]
        [InlineData(true, "Relatorio de vendas")]
        [InlineData(false, "Relatorio de vendas")]
        [InlineData(false, "")]
        public void CadUtil_Email_SendsHtmlMailWithInlineImage(bool comAnexo, string assunto) =>
            SendAndCheck(comAnexo, assunto, "017_CadUtil", "CadUtil", "email");

        [Fact]
        public void CadUtil_Email_MissingAttachment_Exits99AndSendsNothing()
        {
            using (var smtp = new SmtpServer())
            {
                string xml = Tools.MailXml(Path.Combine(smtp.Dir, "mail.xml"), "localhost", smtp.Port,
                    Path.Combine(smtp.Dir, "naoexiste.pdf"));

                // Expected: exit code 99, an empty inbox, and the reason written to CadMail.log in
                // the working folder.
                Assert.Equal(99, Tools.Run(Tools.Exe("017_CadUtil", "CadUtil"), smtp.Dir, smtp.ClientEnv, "EMAIL", xml));
                Assert.Empty(smtp.Messages());
                Assert.Contains("Arquivo anexo inexistente", File.ReadAllText(Path.Combine(smtp.Dir, "CadMail.log")));
            }
        }

        [Fact]
        public void Emailsender_UnreachableHost_Exits99()
        {
            string dir = Tools.NewDir();
            // The .invalid name never resolves, so no server is started and no extra environment
            // is passed.
            string xml = Tools.MailXml(Path.Combine(dir, "mail.xml"), "semhost.invalid", 25, "");

            Assert.Equal(99, Tools.Run(Tools.Exe("002_emailsender", "emailsender"), dir, null, xml));
            Assert.Contains("semhost.invalid", File.ReadAllText(Path.Combine(dir, "emailsender.exe.log")));
            Directory.Delete(dir, true);
        }
    }

    public class PdfTests
    {
        [Fact]
        public void Mesclarpdf_MergesBothFilesInOrder()
        {
            string dir = Tools.NewDir();
            string a = Tools.MakePdf(Path.Combine(dir, "a.pdf"), 300), b = Tools.MakePdf(Path.Combine(dir, "b.pdf"), 500);
            string result = Path.Combine(dir, "a+b.pdf");

            Assert.Equal(77, Tools.Run(Tools.Exe("006_mesclarpdf", "mesclarpdf"), dir, null, a, b, result));
            Assert.Equal(new double[] { 300, 500 }, Tools.PageWidths(result));
            Directory.Delete(dir, true);
        }

        [Fact]
        public void CadUtil_Pdf_MergesBothFilesInOrder()
        {
            string dir = Tools.NewDir();
            string a = Tools.MakePdf(Path.Combine(dir, "a.pdf"), 300), b = Tools.MakePdf(Path.Combine(dir, "b.pdf"), 500);
            string result = Path.Combine(dir, "a+b.pdf");

            // The inputs are given as b then a, so widths of 500 then 300 show that the output
            // follows argument order.
            Assert.Equal(77, Tools.Run(Tools.Exe("017_CadUtil", "CadUtil"), dir, null, "PDF", b, a, result));
            Assert.Equal(new double[] { 500, 300 }, Tools.PageWidths(result));
            Directory.Delete(dir, true);
        }

        [Fact]
        public void Mesclarpdf_MissingInput_Exits99WithoutResult()
        {
            string dir = Tools.NewDir();
            string a = Tools.MakePdf(Path.Combine(dir, "a.pdf"), 300);
            string result = Path.Combine(dir, "r.pdf");

            // Second input missing: exit 99, no output file, and a log that names PDF 2.
            Assert.Equal(99, Tools.Run(Tools.Exe("006_mesclarpdf", "mesclarpdf"), dir, null, a, Path.Combine(dir, "falta.pdf"), result));
            Assert.False(File.Exists(result));
            Assert.Contains("PDF 2", File.ReadAllText(Path.Combine(dir, "mesclarpdf.exe.log")));
            Directory.Delete(dir, true);
        }
    }
}

/*
 * Reads an XML parameter file named by the second argument, checks its fields, pings the mail
 * server and sends an HTML message over SMTP with SSL, then ends the process. Email collects the
 * values into locals and passes them to EnviarHTML. EnviarHTML builds the MailMessage, with file
 * attachments and inline images tied to generated content ids. gravaLog appends timestamped lines
 * to CadMail.log in the working directory. Detected errors log a line and exit with 99, and a
 * completed call to EnviarHTML exits with 77.
 */
using System;
using System.IO;
using System.Net.Mail;
using System.Net;
using System.Text;
using System.Xml;
using System.Net.NetworkInformation;

namespace CadUtil.email
{
    class Mail
    {
        static public void Email(string[] args)
        {
            string pathParam;
            string para = "";
            string de = "";
            string assunto = "";
            string corpo = "";
            string host = "";
            int porta = 0;
            string usuario = "";
            string senha = "";
            string[] arqs = null;
            string[] imgs = null;
            string[] imgsIds = null;
            bool avisoLeitura = false;

            // Separator shared by the attachment and image lists read from listaarquivos and
            // listaimagens.
            char[] arraySplitPonteEVirgula = { ';' };

            // args[0] is the EMAIL command itself, so exactly one more argument, the XML path, is
            // expected.
            if (args.Length != 2)
            {
                Console.WriteLine("CadMail\n\n\tformato: cadUtil EMAIL <arqEmail.xml>\n\n");
                gravaLog($"Erro: número incorreto de parâmetros");
                Environment.Exit(99);
                return;
            }

            try
            {
                if (!File.Exists(args[1]))
                {
                    gravaLog($"Erro: arquivo de parâmetros inexistente: {args[1]}");
                    Environment.Exit(99);
                    return;
                }
                pathParam = args[1];

                XmlTextReader reader = new XmlTextReader(pathParam);
                // With DTDs prohibited, a file that contains a DOCTYPE makes Read throw an
                // XmlException, which ends in the general catch below.
                reader.DtdProcessing = DtdProcessing.Prohibit;
                while (reader.Read())
                {
                    // Element names match case-sensitively and unknown elements are ignored; when
                    // an element repeats, the last occurrence wins.
                    if (reader.NodeType == XmlNodeType.Element && !reader.IsEmptyElement)
                    {
                        switch (reader.Name)
                        {
                            case "para":
                                {
                                    // Each field takes the value of the node right after its start
                                    // tag; a self-closing empty element is skipped and keeps its initial value.
                                    reader.Read();
                                    para = reader.Value;
                                    break;
                                }
                            case "de":
                                {
                                    reader.Read();
                                    de = reader.Value;
                                    break;
                                }
                            case "assunto":
                                {
                                    reader.Read();
                                    assunto = reader.Value;
                                    break;
                                }
                            case "corpo":
                                {
                                    reader.Read();
                                    corpo = reader.Value;
                                    break;
                                }
                            case "servidor":
                                {
                                    reader.Read();
                                    host = reader.Value;
                                    break;
                                }
                            case "porta":
                                {
                                    reader.Read();
                                    // A missing porta element leaves 0, which is rejected further
                                    // down; non-numeric text makes Parse throw, and the general
                                    // catch logs the exception message.
                                    porta = Int32.Parse(reader.Value);
                                    break;
                                }
                            case "usuario":
                                {
                                    reader.Read();
                                    usuario = reader.Value;
                                    break;
                                }
                            case "confirmacao":
                                {
                                    reader.Read();
                                    // Only the exact text "1" turns on the read receipt; "true" or
                                    // " 1" leaves it off.
                                    avisoLeitura = (reader.Value == "1");
                                    break;
                                }
                            case "senha":
                                {
                                    reader.Read();
                                    senha = reader.Value;
                                    break;
                                }
                            case "listaarquivos":
                                {
                                    reader.Read();
                                    // Empty entries are dropped but entries are not trimmed:
                                    // "a.pdf;;b.pdf;" gives ["a.pdf", "b.pdf"], while "a.pdf;
                                    // b.pdf" keeps the leading space in " b.pdf".
                                    arqs = reader.Value.Split(arraySplitPonteEVirgula, StringSplitOptions.RemoveEmptyEntries);
                                    break;
                                }
                            case "listaimagens":
                                {
                                    reader.Read();
                                    imgs = reader.Value.Split(arraySplitPonteEVirgula, StringSplitOptions.RemoveEmptyEntries);
                                    // Content ids are numbered from 1 in list order, so
                                    // "x.jpg;y.jpg" gives ids "i1" and "i2", which the HTML body
                                    // refers to as cid:i1 and cid:i2.
                                    var j = 0;
                                    imgsIds = new string[imgs.Length];
                                    foreach (var item in imgs)
                                    {
                                        j += 1;
                                        imgsIds[j - 1] = "i" + j;
                                    }
                                    break;
                                }
                        }
                    }
                }

                // Only the presence of "@" is checked here; a ';'-separated list passes as long as
                // some part contains it, and full address parsing happens later in MailAddress.
                if (String.IsNullOrEmpty(para) || !para.Contains("@"))
                {
                    gravaLog($"Erro no conteúdo do arq de parâm: campo [Para] inválido: {para}");
                    Environment.Exit(99);
                    return;
                }
                if (String.IsNullOrEmpty(de) || !de.Contains("@"))
                {
                    gravaLog($"Erro no conteúdo do arq de parâm: campo [De] inválido: {de}");
                    Environment.Exit(99);
                    return;
                }
                // An empty subject is only logged as an alert, and the message is still sent.
                if (String.IsNullOrEmpty(assunto))
                {
                    gravaLog($"Alerta no conteúdo do arq de parâm: campo [Assunto] vazio");
                }
                if (String.IsNullOrEmpty(corpo))
                {
                    gravaLog($"Erro no conteúdo do arq de parâm: campo [Corpo] vazio");
                    Environment.Exit(99);
                    return;
                }
                if (String.IsNullOrEmpty(host))
                {
                    gravaLog($"Erro no conteúdo do arq de parâm: campo [Host] vazio");
                    Environment.Exit(99);
                    return;
                }

                // Waits up to 10000 ms for an ICMP echo reply. A server that doesn't answer echo
                // requests is rejected here, even when its SMTP port would accept the connection.
                var pinger = new Ping();
                var reply = pinger.Send(host, 10000);
                if (reply.Status != IPStatus.Success)
                {
                    gravaLog($"Erro no conteúdo de configuração ou rede: [Host] não encontrado: {host}");
                    Environment.Exit(99);
                    return;
                }

                // The port and credentials are checked only after the ping, so on a bad host the
                // host error is the one logged.
                if (porta == 0)
                {
                    gravaLog($"Erro no conteúdo do arq de parâm: campo [Porta] zerado");
                    Environment.Exit(99);
                    return;
                }
                if (String.IsNullOrEmpty(usuario))
                {
                    gravaLog($"Erro no conteúdo do arq de parâm: campo [Usuario] vazio");
                    Environment.Exit(99);
                    return;
                }
                if (String.IsNullOrEmpty(senha))
                {
                    gravaLog($"Erro no conteúdo do arq de parâm: campo [Senha] vazio");
                    Environment.Exit(99);
                    return;
                }

                // Exit code 77 follows whenever EnviarHTML returns, whether it returns true or
                // false; an exception from it goes to the catch blocks below instead.
                EnviarHTML(para, de, assunto, corpo, host, porta, usuario, senha, arqs, imgs, imgsIds, avisoLeitura);
                Environment.Exit(77);
            }
            catch (PingException)
            {
                // Thrown by Ping.Send itself, for example when the host name cannot be resolved;
                // an unsuccessful reply is handled above.
                gravaLog("Host não encontrado");
                Environment.Exit(99);
            }
            catch (Exception ex)
            {
                // Catches parse errors, invalid addresses, attachment and SMTP failures; only the
                // message text is logged.
                gravaLog("Exceção não tratada");
                gravaLog(ex.Message);
                Environment.Exit(99);
            }
        }


        /// <summary>
        /// Returns true once the message has been handed to SmtpClient.Send, and false only when
        /// imgs and imgids differ in length; other failures propagate to the caller.
        /// </summary>
        public static bool EnviarHTML(string Para, string De, string Assunto, string Corpo,
              string Host, int Porta, string Usuario, string Senha, string[] anexos, string[] imgs, string[] imgids, bool avisoLeitura)
        {

            try
            {
                MailMessage email = new MailMessage();
                SmtpClient servidor_email = new SmtpClient(Host);
                email.From = new MailAddress(De);

                if (Para.Contains(";"))
                {
                    char[] arraySplitPonteEVirgula = { ';' };
                    string[] arrEmails = Para.Split(arraySplitPonteEVirgula, StringSplitOptions.RemoveEmptyEntries);
                    foreach (var email1 in arrEmails)
                        email.To.Add(email1);
                }
                else
                {
                    email.To.Add(Para);
                }

                email.Subject = Assunto;
                email.IsBodyHtml = true;

                // OnSuccess asks the SMTP server for a delivery status notice. The
                // Disposition-Notification-To header asks the recipient's client to send a read
                // notice back to the sender.
                if (avisoLeitura)
                {
                    email.DeliveryNotificationOptions = DeliveryNotificationOptions.OnSuccess;
                    email.Headers.Add("Disposition-Notification-To", De);
                }
                // The body goes into an HTML view encoded as UTF-8, so the inline images can be
                // attached to that view as linked resources.
                AlternateView htmlView =
                    AlternateView.CreateAlternateViewFromString(Corpo, Encoding.UTF8, "text/html");

                if (anexos != null && anexos.Length > 0)
                {
                    foreach (var arq in anexos)
                    {
                        // A missing attachment ends the process before anything is sent.
                        if (!File.Exists(arq))
                        {
                            gravaLog($"Arquivo anexo inexistente: {arq}");
                            Environment.Exit(99);
                        }
                        Attachment att = new Attachment(arq);
                        // Only the file name is shown to the recipient, not the local directory.
                        att.Name = Path.GetFileName(arq);
                        email.Attachments.Add(att);
                    }
                }

                if (imgs != null && imgs.Length > 0)
                {
                    // Email builds imgids with exactly imgs' length, so this branch is reached
                    // only with inputs prepared elsewhere.
                    if (imgs.Length != imgids.Length)
                    {
                        return false;
                    }

                    //Adiciona imagem no email
                    for (int j = 0; j < imgs.Length; j++)
                    {
                        if (!File.Exists(imgs[j]))
                        {
                            gravaLog($"Arquivo de imagem inexistente: {imgs[j]}");
                            Environment.Exit(99);
                        }
                        // Every image is declared as image/jpeg, whatever its file extension.
                        LinkedResource img = new LinkedResource(imgs[j], "image/jpeg");
                        img.ContentId = imgids[j];

                        htmlView.LinkedResources.Add(img);
                    }
                }

                email.AlternateViews.Add(htmlView);
                email.Body = ""; // Mono: with a null Body the HTML view goes alone, without its images
                servidor_email.Port = Porta;
                servidor_email.Credentials = new NetworkCredential(Usuario, Senha);
                // SSL is always on, so the server must accept a secured connection on the
                // configured port before the credentials are used.
                servidor_email.EnableSsl = true;
                servidor_email.Send(email);

                return true;
            }
            catch (Exception ex)
            {
                // Passes the exception on to the catch in Email, which logs it and exits with 99.
                throw ex;
            }
        }

        /// <summary>
        /// Opens, writes and closes the log on each call, so every line reaches disk before a
        /// following Environment.Exit. Encoding.Default is the system's default encoding. If
        /// logging itself fails, a Windows Forms message box shows the exception and the process
        /// exits with 99.
        /// </summary>
        static void gravaLog(string mensagem)
        {
            try
            {
                StreamWriter sw = new StreamWriter("CadMail.log", true, Encoding.Default);
                // The timestamp uses the current culture's default date and time format.
                var dataHora = DateTime.Now.ToString();
                sw.WriteLine(String.Format("CadMail: {0} - {1}", dataHora, mensagem));
                sw.Flush();
                sw.Close();
            }
            catch (Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(ex.ToString());
                Environment.Exit(99);
            }
        }
    }
}

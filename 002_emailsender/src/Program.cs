using System;
using System.Net;
using System.Net.Mail;
using System.Net.NetworkInformation;
using System.IO;

using System.Xml;                       // biblioteca XML
using System.Text;                      // biblioteca UTF8

namespace emailsender {

    class Program {

		static void Main(string[] args) {

			if (args.Length != 1) {
                    Console.WriteLine(AppDomain.CurrentDomain.FriendlyName + "\n\n\tformato: " + AppDomain.CurrentDomain.FriendlyName + " <arq-parametros>.xml\n\n");
				gravaLog("Erro: número incorreto de parâmetros");
				System.Environment.Exit(99);
			} else {

				try {
					// argumento informado é o caminho e nome do arquivo XML com os parâmetros para envio do e-mail

					if (!File.Exists(args[0])) {
						gravaLog("Erro: arquivo de parâmetros inexistente: " + args[0]);
						System.Environment.Exit(99);
						return;
					}

					string arqparam = args[0];
					// expressamente declarada a lista de todos os parâmetros do envio mesmo que venham vazias
					string para = "", de = "", assunto = "", corpo = "", host = "";
					int porta = 0;
					string usuario = "", senha = "";
					string[] anexos = null, imgs = null, imgids = null;
					bool avisoleitura = false;

                    char[] Separadores = { ';' };

					XmlTextReader reader = new XmlTextReader(arqparam);
					// With the resolver set to null, external entities and DTDs named in the
					// parameter file are not fetched while reading.
					reader.XmlResolver = null;
					while (reader.Read()) {
						if (reader.NodeType == XmlNodeType.Element && !reader.IsEmptyElement) {
							switch (reader.Name) {
								// Each field reads the next node and takes its value; a self-closing
								// empty element is skipped and its field keeps its initial value.
								case "para": reader.Read(); para = reader.Value; break;
								case "de": reader.Read(); de = reader.Value; break;
								case "assunto": reader.Read(); assunto = reader.Value; break;
								case "corpo": reader.Read(); corpo = reader.Value; break;
								case "servidor": reader.Read(); host = reader.Value; break;
								// A non-numeric or out-of-range port throws here and ends in the
								// generic handler with exit 99, not in the zero-port check below.
								case "porta": reader.Read(); porta = int.Parse(reader.Value); break;
								case "usuario": reader.Read(); usuario = reader.Value; break;
								case "confirmacao": reader.Read(); avisoleitura = reader.Value == "1"; break;
								case "senha": reader.Read(); senha = reader.Value; break;
								// Separators are ';' only and empty entries are dropped, so
								// "a.pdf;;b.pdf;" yields two files.
								case "listaarquivos": reader.Read(); anexos = reader.Value.Split(Separadores, StringSplitOptions.RemoveEmptyEntries); break;
								case "listaimagens":
									reader.Read();
									imgs = reader.Value.Split(Separadores, StringSplitOptions.RemoveEmptyEntries);
									// Ids follow list order starting at 1, so the first image gets
									// "i1", the second "i2"; the HTML body must reference them as
									// cid:i1, cid:i2 to show the images inline.
									int j = 0;
									imgids = new string[imgs.Length];
									foreach (string st in imgs) {
										j++;
										imgids[j-1] = "i"+ j.ToString();
									}
									break;
							}
						}
					}

					// tratamento no conteúdo do arquivo XML com erros de estrutura
					if (string.IsNullOrEmpty(para) || !para.Contains("@")) {
						gravaLog("Erro no conteúdo do arq de parâm: campo [Para] inválido: " + para);
						System.Environment.Exit(99);
						return;
					}

					if (string.IsNullOrEmpty(de) || !de.Contains ("@")) {
						gravaLog("Erro no conteúdo do arq de parâm: campo [De] inválido: " + de);
						System.Environment.Exit(99);
						return;
					}

					if (string.IsNullOrEmpty(assunto)) {
						gravaLog("Alerta no conteúdo do arq de parâm: campo [Assunto] vazio");
					}

					if (string.IsNullOrEmpty(corpo)) {
						gravaLog("Erro no conteúdo do arq de parâm: campo [Corpo] vazio");
						System.Environment.Exit(99);
						return;
					}

					if (string.IsNullOrEmpty(host)) {
						gravaLog("Erro no conteúdo do arq de parâm: campo [Host] vazio");
						System.Environment.Exit(99);
						return;
					}

					Ping ping = new Ping();
					// Ten-second timeout; a host that answers SMTP but blocks ICMP is rejected
					// here even though the send could succeed.
					PingReply pingReply = ping.Send(host, 10 * 1000);
					if (pingReply.Status != IPStatus.Success) {
						gravaLog("Erro no conteúdo de configuração ou rede: [Host] não encontrado: " + host);
						System.Environment.Exit(99);
						return;
					}

					// Zero is both the initial value and an explicit "0" in the file, so a missing
					// porta element is caught here.
					if (porta == 0) {
						gravaLog("Erro no conteúdo do arq de parâm: campo [Porta] zerado");
						System.Environment.Exit(99);
						return;
					}

					if (string.IsNullOrEmpty(usuario)) {
						gravaLog("Erro no conteúdo do arq de parâm: campo [Usuario] vazio");
						System.Environment.Exit(99);
						return;
					}

					if (string.IsNullOrEmpty(senha)) {
						gravaLog("Erro no conteúdo do arq de parâm: campo [Senha] vazio");
						System.Environment.Exit(99);
						return;
					}

					EnviarHTML(para, de, assunto, corpo, host, porta, usuario, senha, anexos, imgs, imgids, avisoleitura);

					// Exit code 77 marks a completed send; every failure path, including a failed
					// log write, exits with 99, so callers can tell the two apart by code alone.
					System.Environment.Exit(77);
				} catch (PingException) {
					gravaLog("Host não encontrado");
					System.Environment.Exit(99);
				} catch (Exception ex) {
					gravaLog("Exceção não tratada");
					gravaLog(ex.Message);
					System.Environment.Exit(99);
				}
			}
		}

        // FUNÇÃO PARA ENVIAR EMAIL COM CONTEUDO HTML
        public static bool EnviarHTML(string Para, string De, string Assunto, string Corpo, string Host, int Porta, string Usuario, string Senha, string[] anexos, string[] imgs, string[] imgids, bool avisoLeitura)
        {
            try
            {
                MailMessage EmailMessage = new MailMessage(); // Objeto para criar a mensagem
                SmtpClient SmtpServer = new SmtpClient(Host); // Criar objeto para conectar ao servidor SMTP

                EmailMessage.From = new MailAddress(De);      // Endereço do Remetente
                // Several recipients are separated by ';'; a single address is added as given.
                if (Para.Contains (";")) {
                    char[] Separadores = { ';' };
                    string[] emails = Para.Split(Separadores, StringSplitOptions.RemoveEmptyEntries);
                    foreach(string email in emails)
                        EmailMessage.To.Add(email);          // Email para onde a mensagem será enviada
                } else
                    EmailMessage.To.Add(Para);              // Email para onde a mensagem será enviada
                
                EmailMessage.Subject = Assunto;             // Asssunto do email que será enviado
                EmailMessage.IsBodyHtml = true;             // Habilita o corpo do E-mail para receber o conteúdo HTML 

                // Solicita a confirmaçao do E-mail
                if (avisoLeitura)
                {
                    // Delivery notification is the SMTP DSN request; the
                    // Disposition-Notification-To header separately asks the recipient's client
                    // for a read receipt, sent back to the sender address.
                    EmailMessage.DeliveryNotificationOptions = DeliveryNotificationOptions.OnSuccess;
                    EmailMessage.Headers.Add("Disposition-Notification-To", De);
                }

                // Cria a visualização HTML do corpo do E-mail, onde as imagens serão inseridas

                AlternateView avHtml = AlternateView.CreateAlternateViewFromString(Corpo, Encoding.UTF8, "text/html");

                // Verifica se tem anexos e anexa os mesmos
                if (anexos != null && anexos.Length > 0)
                {
                    foreach (string arqanexo in anexos)
                    {
                        // A missing attachment ends the process at once with exit 99, so nothing
                        // is sent.
                        if (!File.Exists(arqanexo))
                        {
                            gravaLog("Arquivo anexo inexistente: " + arqanexo);
                            System.Environment.Exit(99);
                        }
                        Attachment at = new Attachment(arqanexo);
                        at.Name = Path.GetFileName(arqanexo);
                        EmailMessage.Attachments.Add(at);
                    }
                }

                if (imgs != null && imgs.Length > 0)
                {
                    // Main always builds imgids with the same length as imgs, so this only returns
                    // false when called from elsewhere with mismatched arrays.
                    if (imgs.Length != imgids.Length)
                        return false;
                    for (int i = 0; i < imgs.Length; i++) {
                        if (!File.Exists(imgs[i])) {
                            gravaLog("Arquivo de imagem inexistente: " + imgs[i]);
                            System.Environment.Exit(99);
                        }

                        // cria o linked resource com a imagem, não tem necessidade de anexar
                        LinkedResource logo = new LinkedResource(imgs[i], "image/jpeg");
                        logo.ContentId = imgids[i];
                        avHtml.LinkedResources.Add(logo);
                    }
	            }

	            // adiciona a visualização HTML com as imagens associadas na mensagem
	            EmailMessage.AlternateViews.Add(avHtml);
	            EmailMessage.Body = ""; // Mono: with a null Body the HTML view goes alone, without its images

                SmtpServer.Port = Porta;            // Porta do Servidor SMTP
                // Realiza a autenticação na conta que será utilizada para enviar o email, somente no caso de autenticação com e-mail do smtp
                SmtpServer.Credentials = new NetworkCredential(Usuario, Senha);
                // SSL is always on, so the port must accept STARTTLS-style SMTP as SmtpClient uses
                // it.
                SmtpServer.EnableSsl = true;                 // Habilita SSL
                SmtpServer.Send(EmailMessage);               // Envia o email que está na variável Email
                
                return true;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

		static void gravaLog(String mensagem) {
			try {
				// The log sits in the current working directory, not next to the executable, and
				// is named after the program, e.g. "emailsender.exe.log".
				string path = Path.Combine(Directory.GetCurrentDirectory(), AppDomain.CurrentDomain.FriendlyName + ".log");
                StreamWriter sw = new StreamWriter(path, true, Encoding.Default);

                string tm = DateTime.Now.ToString();
                sw.WriteLine(string.Format(AppDomain.CurrentDomain.FriendlyName + ": {0} - {1}", tm, mensagem));

                sw.Flush();
				sw.Close();
			} catch(Exception) {
				// A log that cannot be written also ends the process with 99, even when called
				// just before another exit.
				System.Environment.Exit(99);
			}
		}
	}
}

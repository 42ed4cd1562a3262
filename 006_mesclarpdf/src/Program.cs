/*
 * Merges two PDF files into a new one, with all pages of the first input followed by those of the
 * second, saved to the third path. Bad argument counts or missing inputs are logged and end the
 * process with code 99; a finished merge exits with 77.
 */
using System;
using System.IO;
using System.Text;
using PdfSharp.Pdf;
using PdfSharp.Pdf.IO;


namespace mesclarpdf
{
	class Program
	{
		static void Main(string[] args)
		{
			if (args.Length != 3)
			{
				Console.WriteLine(AppDomain.CurrentDomain.FriendlyName + "\n\n\tformato: " +
				                  AppDomain.CurrentDomain.FriendlyName + " <pdf1> <pdf2> <pdf-resultado>\n\n");
				gravaLog("Erro: número incorreto de parâmetros");
				Environment.Exit(99);
				return;
			}
			
			string arquivoPDF1 = args[0];
			string arquivoPDF2 = args[1];
			string arquivoPDFResultado = args[2];
			
			// controle
			if (!File.Exists(arquivoPDF1))
			{
				gravaLog("Erro: PDF 1 não encontrado: " + arquivoPDF1);
				Environment.Exit(99);
			}
			if (!File.Exists(arquivoPDF2))
			{
				gravaLog("Erro: PDF 2 não encontrado: " + arquivoPDF2);
				Environment.Exit(99);
			}
			
			// Import mode lets these pages be added to another document.
			using (PdfDocument pdf1 = PdfReader.Open(arquivoPDF1, PdfDocumentOpenMode.Import))
			{
				using (PdfDocument pdf2 = PdfReader.Open(arquivoPDF2, PdfDocumentOpenMode.Import))
				{
					using (PdfDocument pdfResultado = new PdfDocument())
					{
						CopyPages(pdf1, pdfResultado);
						CopyPages(pdf2, pdfResultado);
						pdfResultado.Save(arquivoPDFResultado);
					}
				}
			}
			
			Environment.Exit(77);
		}
		
		static void CopyPages(PdfDocument from, PdfDocument to)
		{
			for (int i = 0; i < from.PageCount; i++)
			{
				// Pages go after those already in the target, so calling this for the first input
				// and then the second keeps that order.
				to.AddPage(from.Pages[i]);
			}
		}
		
		static void gravaLog(String mensagem)
		{
			try {
				String nome = Path.Combine(Directory.GetCurrentDirectory(),
				                           AppDomain.CurrentDomain.FriendlyName + ".log");
				// Appends to a log named after the executable in the current directory; any
				// logging failure also exits with 99.
				StreamWriter logFile = new StreamWriter(nome, true, Encoding.Default);
				String dia = DateTime.Now.ToString();
				logFile.WriteLine(String.Format(AppDomain.CurrentDomain.FriendlyName + ": {0} - {1}", dia, mensagem));
				logFile.Flush();
				logFile.Close();
			} catch (Exception) {
				Environment.Exit(99);
			}
		}
	}
}

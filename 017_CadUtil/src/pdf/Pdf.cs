/*
 * Joins two PDF files into a new one, with every page of the first file followed by every page of
 * the second, and saves it under the third path. Both inputs are opened in import mode so their
 * pages can be copied into a fresh document. Errors are logged to CadMergeRTF.log with exit code
 * 99, and success exits with 77.
 */
using PdfSharp.Pdf.IO;
using PdfSharp.Pdf;
using System;
using System.IO;
using System.Text;

namespace CadUtil.pdf
{
    class Pdf
    {

        public static void UnePDF(string[] args)
        {
            // args[0] is the PDF command, so three paths must follow.
            if (args.Length != 4)
            {
                Console.WriteLine("CadMergeRTF\n\n\tformato: CadUtil PDF <pdf1> <pdf2> <pdf1+pdf2>\n\n");
                gravaLog($"Erro: número incorreto de parâmetros");
                Environment.Exit(99);
                return;
            }
            string arqParaMerge = args[1];
            string arqBase = args[2];
            string arqNovo = args[3];

            // Environment.Exit ends the process here, so the open below is never reached with a
            // missing input.
            if (!File.Exists(arqParaMerge))
            {
                gravaLog($"Erro: PDF 1 não encontrado: {arqParaMerge}");
                Environment.Exit(99);
            }

            if (!File.Exists(arqBase))
            {
                gravaLog($"Erro: PDF 2 não encontrado: {arqBase}");
                Environment.Exit(99);
            }

            using (PdfDocument pdfParaMerge = PdfReader.Open(arqParaMerge, PdfDocumentOpenMode.Import))
            {
                using (PdfDocument pdfBase = PdfReader.Open(arqBase, PdfDocumentOpenMode.Import))
                {
                    using (PdfDocument novoPdf = new PdfDocument())
                    {
                        // The order of the two calls sets the page order in the result: the first
                        // argument's pages come first.
                        CopyPages(pdfParaMerge, novoPdf);
                        CopyPages(pdfBase, novoPdf);
                        novoPdf.Save(arqNovo);
                    }
                }
            }
            Environment.Exit(77);
        }

        /// <summary>
        /// Appends the pages in source order; a document with no pages adds nothing. Import mode on
        /// the source lets AddPage copy each page into the target.
        /// </summary>
        static void CopyPages(PdfDocument from, PdfDocument to)
        {
            for (int i = 0; i < from.PageCount; i++)
            {
                to.AddPage(from.Pages[i]);
            }
        }


        /// <summary>
        /// Same log format as the mail logger, but a logging failure exits with 99 without showing
        /// anything.
        /// </summary>
        private static void gravaLog(string mensagem)
        {
            try
            {
                StreamWriter sw = new StreamWriter("CadMergeRTF.log", true, Encoding.Default);
                var dataHora = DateTime.Now.ToString();
                sw.WriteLine(String.Format("CadMergeRTF: {0} - {1}", dataHora, mensagem));
                sw.Flush();
                sw.Close();
            }
            catch 
            {
                Environment.Exit(99);
            }
        }

    }
}

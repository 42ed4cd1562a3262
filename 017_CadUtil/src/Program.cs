/*
 * Dispatches a command line by its first argument, case-insensitively: EMAIL sends mail described
 * by an XML file and PDF joins two PDFs. Fewer than two arguments exits with 99.
 */
using System;

namespace CadUtil
{
    class Program
    {
        static void Main(string[] args)
        {
            if (args.Length < 2)
            {
                Console.WriteLine("Parâmetros incorretos");
                Environment.Exit(99);
                return;
            }

            // An unrecognised first argument matches no case, so Main returns without output.
            switch (args[0].ToUpper())
            {
                case "EMAIL":
                    {
                        email.Mail.Email(args);
                        break;
                    }
                case "PDF":
                    {
                        pdf.Pdf.UnePDF(args);
                        break;
                    }
            }
        }
    }

}

/*
 * Holds application-wide state as public static fields, visible to any code in the namespace, plus
 * two text helpers. snull turns any object into a string without throwing, and fnc_RetiraAcentos
 * replaces accented letters with plain ones.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace validacao
{
    [StandardModule]
    sealed class Module1
    {
        public static string vgauge;
        public static bool vcarrega;
        public static string memoria;
        public static string memoria1;
        public static string vpath;
        public static string projeto;
        public static string modo;
        public static string pasta;
        public static Label vlabel;
        public static string namePanel;
        public static string parceiro;
        [DllImport("kernel32", EntryPoint = "GetVolumeInformationA", ExactSpelling = true, SetLastError = true, CharSet = CharSet.Ansi)]
        static extern long GetVolumeInformation([MarshalAs(UnmanagedType.VBByRefStr)] ref string lpRootPathName, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpVolumeNameBuffer, long nVolumeNameSize, long lpVolumeSerialNumber, long lpMaximumComponentLength, long lpFileSystemFlags, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpFileSystemNameBuffer, long nFileSystemNameSize);
        public static bool ingrav = false;
        public static string vcolumn = "";
        public static string vcolumn1 = "";
        public static string vrow = "";
        public static string vdata = "";
        public static string sq = "";

        /// <summary>
        /// Conversion failures, such as an object type with no string conversion, are swallowed and
        /// give an empty string instead of an exception.
        /// </summary>
        public static string snull(object txt)
        {
            string functionReturnValue;
            try
            {
                functionReturnValue = Conversions.ToString(txt);
            }
            catch (Exception ex)
            {
                functionReturnValue = "";
            }
            return functionReturnValue;
        }

        /// <summary>
        /// Maps by position: the character at position j of c becomes the character at position j
        /// of c1, and both strings hold 49 characters. For each input character found in c, every
        /// occurrence in the working copy is replaced. So "ação" becomes "acao": ç at position 1
        /// maps to c, and ã at position 6 maps to a. The binary compare keeps case, so Ç becomes C.
        /// Characters not in c pass through, and a repeated letter only repeats a replace that
        /// finds nothing more.
        /// </summary>
        public static object fnc_RetiraAcentos(object s)
        {
            object functionReturnValue;
            int i;
            int j;
            object c, c1;
            string vtrans;
            c1 = "cCaaaaaäAAAAAeeeeEEEEiiiiiIIIIooooooOOOOOuuuuUUUU";
            c = "çÇáàâãaªÁÀÂÃÄëéèêËÉÈÊiíïîìÍÏÌÎöóòôõºÖÓÒÔÕüúùûÜÚÙÛ";
            vtrans = Conversions.ToString(s);
            // The bounds use 1-based VB string positions, matching Strings.Mid.
            var loopTo = Strings.Len(RuntimeHelpers.GetObjectValue(s));
            for (i = 1; i <= loopTo; i++)
            {
                var loopTo1 = Strings.Len(RuntimeHelpers.GetObjectValue(c));
                for (j = 1; j <= loopTo1; j++)
                {
                    if (Operators.CompareString(Strings.Mid(Conversions.ToString(s), i, 1), Strings.Mid(Conversions.ToString(c), j, 1), false) == 0)
                    {
                        vtrans = Strings.Replace(vtrans, Strings.Mid(Conversions.ToString(c), j, 1), Strings.Mid(Conversions.ToString(c1), j, 1), 1, -1, CompareMethod.Binary);
                    }
                }
            }
            functionReturnValue = vtrans;
            return functionReturnValue;
        }
    }
}

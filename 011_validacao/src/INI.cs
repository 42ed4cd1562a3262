/*
 * Reads, writes and deletes INI keys through the Win32 private-profile functions, and separately
 * checks a form's inputs. INIRead picks one of three paths from the lowercased file path:
 * layout.ini files, config_ files, and all others. A config_ file can send connection-string keys
 * to a sibling _conexao.ini file. INIWrite runs similar path and key tests before deciding whether
 * to pass the value through cifrar. Values read outside layout.ini go through decifrar, which,
 * like cifrar, returns its input unchanged. GetIntegerFromIni builds on INIRead, while isok works
 * only on form controls.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace validacao
{
    [StandardModule]
    sealed class INI
    {
        /// <summary>
        /// Strings are marshaled as VB by-reference strings, so every argument must be a variable
        /// passed with ref. That is why the delete methods below copy null into locals before the
        /// call.
        /// </summary>
        [DllImport("kernel32", EntryPoint = "WritePrivateProfileStringW", ExactSpelling = true, SetLastError = true, CharSet = CharSet.Unicode)]
        static extern int WritePrivateProfileString([MarshalAs(UnmanagedType.VBByRefStr)] ref string lpApplicationName, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpKeyName, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpString, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpFileName);
        /// <summary>
        /// Copies the stored value, or lpDefault when the key is absent, into lpReturnedString. It
        /// returns the number of characters copied, not counting the terminator. nSize caps that
        /// count, so values longer than the 1024-character buffers used below are cut short.
        /// </summary>
        [DllImport("kernel32", EntryPoint = "GetPrivateProfileStringW", ExactSpelling = true, SetLastError = true, CharSet = CharSet.Unicode)]
        static extern int GetPrivateProfileString([MarshalAs(UnmanagedType.VBByRefStr)] ref string lpApplicationName, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpKeyName, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpDefault, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpReturnedString, int nSize, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpFileName);
        /// <summary>
        /// The branch is chosen by substring of the lowercased path, so C:\App\Layout.INI takes the
        /// first branch and C:\App\config_a.ini the second. When a path contains both markers, the
        /// layout.ini test wins.
        /// </summary>
        public static string INIRead(string INIPath, string SectionName, string KeyName, string DefaultValue, bool tp = false, bool utf = false)
        {
            string functionReturnValue;
            if (Strings.InStr(Strings.LCase(INIPath), "layout.ini", CompareMethod.Binary) > 0)
            {
                // Only this branch checks that the file exists. The others rely on the API handing
                // back DefaultValue when the file or key is missing.
                if (!System.IO.File.Exists(INIPath))
                {
                    return DefaultValue;
                }
                int ret;
                var returnString = Strings.Space(1024);
                // ret is the count of characters actually written, so Substring(0, ret) drops the
                // space padding that Strings.Space put in the buffer.
                ret = GetPrivateProfileString(ref SectionName, ref KeyName, ref DefaultValue, ref returnString, returnString.Length, ref INIPath);
                // ret is 0 only when the stored value, or the default used in its place, is empty.
                if (ret > 0)
                {
                    functionReturnValue = returnString.Substring(0, ret);
                }
                else
                {
                    functionReturnValue = "";
                }
            }
            else if ((Strings.InStr(Strings.LCase(INIPath), "config_", CompareMethod.Binary) > 0))
            {
                int ret;
                string returnString;
                // Redirect example: C:\App\config_a.ini with key StringODBC becomes
                // C:\App\config_a_conexao.ini. The last four characters (the extension) are
                // dropped and _conexao.ini is appended. The path holds "config_", so it always has
                // more than four characters. If the sibling file does not exist, the read falls
                // through to the config_ file itself.
                if ((Strings.InStr(Strings.LCase(KeyName), "stringodbc", CompareMethod.Binary) > 0) && System.IO.File.Exists(Strings.Mid(INIPath, 1, Strings.Len(INIPath) - 4) + "_conexao.ini"))
                {
                    INIPath = Strings.Mid(INIPath, 1, Strings.Len(INIPath) - 4) + "_conexao.ini";
                    returnString = Strings.Space(1024);
                    ret = GetPrivateProfileString(ref SectionName, ref KeyName, ref DefaultValue, ref returnString, returnString.Length, ref INIPath);
                    if (ret > 0)
                    {
                        functionReturnValue = Conversions.ToString(returnString.Substring(0, ret));
                        functionReturnValue = Conversions.ToString(decifrar(functionReturnValue));
                    }
                    else
                    {
                        functionReturnValue = "";
                    }
                    // Returns here so the plain read below cannot overwrite the sibling-file
                    // result.
                    return functionReturnValue;
                }
                string returnString1 = Strings.Space(1024);
                ret = GetPrivateProfileString(ref SectionName, ref KeyName, ref DefaultValue, ref returnString1, returnString1.Length, ref INIPath);
                if (ret > 0)
                {
                    functionReturnValue = returnString1.Substring(0, ret);
                    functionReturnValue = Conversions.ToString(decifrar(functionReturnValue));
                }
                else
                {
                    functionReturnValue = "";
                }
            }
            else
            {
                // Any other path is read like a config_ file, including decifrar, but without the
                // connection-string redirect.
                var returnString = Strings.Space(1024);
                int ret = GetPrivateProfileString(ref SectionName, ref KeyName, ref DefaultValue, ref returnString, returnString.Length, ref INIPath);
                if (ret > 0)
                {
                    functionReturnValue = returnString.Substring(0, ret);
                    functionReturnValue = Conversions.ToString(decifrar(functionReturnValue));
                }
                else
                {
                    functionReturnValue = "";
                }
                return functionReturnValue;
            }
            return functionReturnValue;
        }

        public static string INIRead(string INIPath, string SectionName, string KeyName)
        {
            // Empty default, so a missing key yields an empty string.
            return INIRead(INIPath, SectionName, KeyName, "");
        }

        public static string INIRead(string INIPath, string SectionName)
        {
            // The named argument routes to the three-argument overload, which supplies the empty
            // default.
            return INIRead(INIPath, SectionName, KeyName: null);
        }

        /// <summary>
        /// Returns txt unchanged, typed as object; callers convert it back with
        /// Conversions.ToString.
        /// </summary>
        public static object cifrar(string txt)
        {
            object functionReturnValue;
            functionReturnValue = txt;
            return functionReturnValue;
        }

        public static object decifrar(string txt)
        {
            object functionReturnValue;
            functionReturnValue = txt;
            return functionReturnValue;
        }

        /// <summary>
        /// Checked case by case, cifrar is applied exactly when cif is true, whatever the path or
        /// key. A StringODBC key in a config_ file with cif false is written raw. Since cifrar
        /// returns its input, every branch stores TheValue as given.
        /// </summary>
        public static void INIWrite(string INIPath, string SectionName, string KeyName, string TheValue, bool cif = false)
        {
            string TV;
            // The & is not short-circuit, so both InStr tests always run. Any layout.ini path
            // skips this first branch and falls to the cif test below.
            if ((cif || (Strings.InStr(Strings.LCase(KeyName), "stringodbc", CompareMethod.Binary) > 0) & (Strings.InStr(Strings.LCase(INIPath), "config_", CompareMethod.Binary) > 0)) && Strings.InStr(Strings.LCase(INIPath), "layout.ini", CompareMethod.Binary) == 0)
            {
                if (Strings.InStr(Strings.LCase(KeyName), "stringodbc", CompareMethod.Binary) > 0)
                {
                    if (cif)
                    {
                        TV = Conversions.ToString(cifrar(TheValue));
                        WritePrivateProfileString(ref SectionName, ref KeyName, ref TV, ref INIPath);
                    }
                    else
                    {
                        WritePrivateProfileString(ref SectionName, ref KeyName, ref TheValue, ref INIPath);
                    }
                }
                else
                {
                    TV = Conversions.ToString(cifrar(TheValue));
                    WritePrivateProfileString(ref SectionName, ref KeyName, ref TV, ref INIPath);
                }
            }
            else if (cif)
            {
                TV = Conversions.ToString(cifrar(TheValue));
                WritePrivateProfileString(ref SectionName, ref KeyName, ref TV, ref INIPath);
            }
            else
            {
                TV = TheValue;
                WritePrivateProfileString(ref SectionName, ref KeyName, ref TV, ref INIPath);
            }
        }

        /// <summary>
        /// A null value makes WritePrivateProfileString remove the key. z must be a local because
        /// the parameter is passed by ref.
        /// </summary>
        public static void INIDelete(string INIPath, string SectionName, string KeyName)
        {
            string z = null;
            WritePrivateProfileString(ref SectionName, ref KeyName, ref z, ref INIPath);
        }

        /// <summary>
        /// With both key and value null, the whole section is removed.
        /// </summary>
        public static void INIDeleteSec(string INIPath, string SectionName)
        {
            string z = null;
            string tz = null;
            WritePrivateProfileString(ref SectionName, ref z, ref tz, ref INIPath);
        }

        /// <summary>
        /// Returns the text of the first control tagged "N" whose text is non-empty and not
        /// numeric, or "" when none is found. It checks top-level controls first, then the controls
        /// on each TabControl page, then controls inside GroupBoxes on those pages. A GroupBox
        /// placed directly on the form, or any deeper nesting, is not searched. Example: a TextBox
        /// tagged N holding "12a" returns "12a", while "12" or "" is skipped.
        /// </summary>
        public static string isok(Form obj)
        {
            string VR = "";
            foreach (Control c in obj.Controls)
            {
                if (Operators.ConditionalCompareObjectEqual(c.Tag, "N", false) && Operators.ConditionalCompareObjectNotEqual(c.Text, "", false) && !Information.IsNumeric(c.Text))
                {
                    VR = c.Text;
                    // break ends the scan, so the top-level match is returned at the end. That
                    // gives the same result as the direct returns in the nested loops.
                    break;
                }
                if (c is TabControl)
                {
                    var tc = (TabControl)c;
                    int TP;
                    var loopTo = tc.TabPages.Count - 1;
                    for (TP = 0; TP <= loopTo; TP++)
                    {
                        var tp = tc.TabPages[TP];
                        foreach (Control cc in tp.Controls)
                        {
                            if (Operators.ConditionalCompareObjectEqual(cc.Tag, "N", false) && Operators.ConditionalCompareObjectNotEqual(cc.Text, "", false) && !Information.IsNumeric(cc.Text))
                            {
                                VR = cc.Text;
                                return VR;
                            }
                            if (cc is GroupBox)
                            {
                                var gp = (GroupBox)cc;
                                foreach (Control ccc in gp.Controls)
                                {
                                    if (Operators.ConditionalCompareObjectEqual(ccc.Tag, "N", false) && Operators.ConditionalCompareObjectNotEqual(ccc.Text, "", false) && !Information.IsNumeric(ccc.Text))
                                    {
                                        VR = ccc.Text;
                                        return VR;
                                    }
                                }
                            }
                        }
                    }
                }
            }
            return VR;
        }

        public static int GetIntegerFromIni(string iniPath, string section, string key, int returnIfError)
        {
            // The fallback is passed in as the INI default, so a missing key comes back as that
            // number's text and parses back to it. A stored "42" gives 42, while "abc" fails
            // TryParse and gives returnIfError.
            var valueString = INIRead(iniPath, section, key, returnIfError.ToString());
            int val = 0;
            if (int.TryParse(valueString, out val))
            {
                return val;
            }
            return returnIfError;
        }
    }
}

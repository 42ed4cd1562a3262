/*
 * Decides whether the application may keep running under a date-based license, showing a message
 * box for each expiry or warning. result chooses built-in start and end dates and reads a license
 * type and an optional expiry date from Configs\config1.ini beside the executable. It returns
 * false at the first expired or nearly expired condition. Passing /serial=nao on the command line
 * skips every check.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Threading;
using System.Windows.Forms;

namespace validacao
{
    public class validacao
    {
        private string idiomas;

        public validacao()
        {
            idiomas = "PT-BR";
            dtult = Conversions.ToString(DateAndTime.Now);
            dtorig = "";
        }

        private string dtult;
        private string dtorig;

        /// <summary>
        /// Starts from true, so the caller proceeds on any path that hits no expiry check,
        /// including an exception caught below.
        /// </summary>
        public bool result(string projeto)
        {
            bool functionReturnValue = false;
            string dti;
            string dtf;
            string tp;
            try
            {
                functionReturnValue = true;
                dti = "";
                dtf = "";
                // The culture name is trimmed and uppercased, and only the exact names PT-BR and
                // EN pick an order. EN-US and every other name take the day-first default. Each
                // branch holds the same two dates; only the day/month order differs.
                string v = Strings.UCase(Strings.Trim(Thread.CurrentThread.CurrentUICulture.ToString()));
                if (Operators.CompareString(v, "PT-BR", false) == 0)
                {
                    dti = "30/03/2018";
                    dtf = "15/08/2018";
                }
                else if (Operators.CompareString(v, "EN", false) == 0)
                {
                    dti = "03/30/2018";
                    dtf = "08/15/2018";
                }
                else
                {
                    dti = "30/03/2018";
                    dtf = "15/08/2018";
                }
                // /serial=nao anywhere in the lowercased command line bypasses all checks and
                // leaves the result true.
                if (!(Strings.InStr(Strings.LCase(Interaction.Command()), "/serial=nao", CompareMethod.Binary) > 0))
                {

                    tp = System.Windows.Forms.Application.StartupPath + @"\Configs\config1.ini";
                    // Past the start date, a tipo of "dt" means the copy has expired. The &
                    // evaluates both sides, so the INI is read even before that date.
                    if (DateTime.Compare(DateAndTime.Now, Conversions.ToDate(dti)) > 0 & Operators.CompareString(INI.INIRead(tp, "section", "tipo", "", false, false), "dt", false) == 0)
                    {
                        MessageBox.Show(Form.ActiveForm, "Cópia expirada, contate o seu distribuidor!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error);
                        functionReturnValue = false;
                        return functionReturnValue;
                    }
                    // A non-empty dte that IsDate accepts replaces the built-in end date for the
                    // checks in this if/else.
                    var lic = Strings.Trim(INI.INIRead(tp, "section", "dte", "", false, false));
                    if (!(Operators.CompareString(Strings.Trim(lic), "", false) == 0) & Information.IsDate(lic))
                    {
                        if (DateTime.Compare(DateAndTime.Now, Conversions.ToDate(lic)) > 0)
                        {
                            MessageBox.Show(Form.ActiveForm, "Renove o licenciamento, contate o seu distribuidor!!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error);
                            functionReturnValue = false;
                            return functionReturnValue;
                        }
                        else
                        {
                            // VENCE EM menos de 20 DIAS
                            if (DateAndTime.DateDiff("d", DateAndTime.Now, Conversions.ToDate(lic), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 20L)
                            {
                                MessageBox.Show(Form.ActiveForm, "Atenção, realize uma atualização do sistema em até 20 dias, contate o seu distribuidor!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information);
                            }
                        }
                    }
                    else if (DateTime.Compare(DateAndTime.Now, Conversions.ToDate(dtf)) > 0)
                    {
                        MessageBox.Show(Form.ActiveForm, "Renove o licenciamento, contate o seu distribuidor!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error);
                        functionReturnValue = false;
                        return functionReturnValue;
                    }
                    else
                    {
                        // VENCE EM menos de 20 DIAS
                        if (DateAndTime.DateDiff("d", DateAndTime.Now, Conversions.ToDate(dtf), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 20L)
                        {
                            MessageBox.Show(Form.ActiveForm, "Atenção, realize uma atualização do sistema em até 20 dias, contate o seu distribuidor!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information);
                        }
                    }
                    // This runs after either branch, so being within 20 days of dtf stops the
                    // program even when a later dte is set. With 15 days left and no dte, the user
                    // first sees the information warning above, then this error quoting 15 days,
                    // and result returns false. A passed dtf gives a negative count, which also
                    // stops here.
                    if (DateAndTime.DateDiff(DateInterval.Day, DateAndTime.Now, Conversions.ToDate(dtf), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) <= 20L)
                    {
                        MessageBox.Show(Form.ActiveForm, "Seu licenciamento vai vencer em " + Conversions.ToString(DateAndTime.DateDiff(DateInterval.Day, DateAndTime.Now, Conversions.ToDate(dtf), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) + " dias, contate o seu distribuidor!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error);
                        functionReturnValue = false;
                        return functionReturnValue;
                    }
                }
            }
            catch (Exception e)
            {
                // The exception is only reported, and result still returns true, because
                // functionReturnValue was set to true before anything in the try could fail.
                Interaction.MsgBox("Erro ao validar: " + e.Message, MsgBoxStyle.OkOnly);
            }
            return functionReturnValue;
        }
    }
}

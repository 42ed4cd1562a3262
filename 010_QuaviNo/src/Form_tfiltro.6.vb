Imports System.Linq
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports ActiveQueryBuilder.Core
Imports DevExpress.XtraCharts
Imports DevExpress.XtraPolarChart
Imports DevExpress.XtraNavBar
Imports Newtonsoft.Json
Partial Public Class Form_tfiltro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refills listbox3j from a query built on the values chosen in listbox3a to listbox3e and
    ''' listbox3i. It does nothing while Form1.emcarga is set or vtem("filtroj") is false. The query
    ''' comes from the project's INI entry, or from le, and runs only when it contains a #tfiltro
    ''' placeholder.
    ''' </summary>
    Sub verifica_filtro_j()
        If Form1.emcarga = True Then Exit Sub
        Dim sql As String
        Dim item0 As String = ""

        If vtem("filtroj") = True Then

            sql = INI.INIRead(Form1.sPath, projeto, "query_filtroj", "", False, False)

            If Trim(sql) = "" Then
                sql = le("filtroj")
            End If

            If Trim(sql) <> "" Then
                ' The test lowercases the query, but each Replace below matches its placeholder
                ' text exactly.
                If InStr(LCase(sql), "#tfiltro") > 0 Then
                    sql = Replace(sql, "#tfiltroi#", listbox3i.EditValue)
                    sql = Replace(sql, "#tfiltroe#", listbox3e.EditValue)
                    sql = Replace(sql, "#tfiltrod#", listbox3d.EditValue)
                    sql = Replace(sql, "#tfiltroc#", listbox3c.EditValue)
                    sql = Replace(sql, "#tfiltrob#", listbox3b.EditValue)
                    sql = Replace(sql, "#tfiltroa#", listbox3a.EditValue)
                    item0 = listbox3.EditValue


                    ' repq and repc run after substitution, so they see the filled-in values.
                    sql = Form1.repc(Form1.repq(sql), "", Nothing, Nothing)

                    If Trim(sql) <> "" Then
                        listbox3j.Enabled = True
                        ' Clearing first drops any value picked under an earlier query.
                        listbox3j.EditValue = ""


                        monta_list(listbox3j, sql, "", "j", "", tfiltroj)

                        tfiltroj.Text = INI.INIRead(Form1.sPath, projeto, "nome_filtroj", "", False, False)

                        ' Counts the rows in listbox3j's data source after monta_list. An empty
                        ' result only disables the list and leaves its visibility as it was.
                        If CType(listbox3j.Properties.DataSource, System.ComponentModel.IListSource).GetList().Count > 0 Then
                            tfiltroj.Visible = True
                            listbox3j.Visible = True
                        Else
                            listbox3j.Enabled = False
                        End If

                    End If

                End If
            End If
        End If
    End Sub
End Class

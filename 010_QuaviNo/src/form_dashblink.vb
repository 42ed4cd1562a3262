''' <summary>
''' Sets up how one dashboard, whose datasource name is in Label2, links to another datasource and
''' which of its fields are split into columns. On Load, the form collects datasource names from the
''' project INI file (sPath) and restores the saved settings. Every setting key is Label2.Text plus
''' a suffix, so Label2 must hold the name before Load runs. For the selected datasource (ComboBox3)
''' and for the dashboard's own datasource (popula), the form resolves a connection and runs the
''' datasource's stored query. It lists only the result's column names, reselects the saved choices,
''' and the Salvar/Remover items write or delete those keys as comma-separated INI values.
''' </summary>
Public Class form_dashblink
    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        ' Closes without writing anything, so list selections made since the last Salvar are lost.
        Me.Close()
    End Sub

    Private Sub form_dashblink_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Copies the main form's icon.
        Me.Icon = form1.Icon
        Me.Text = "Combinar Datasources"
        ' Cleared first so the list only holds names found in this read of the file.
        ComboBox3.Items.Clear()

        ' Reads sPath as plain text instead of through INIRead, because datasource names are
        ' stored under keys that INIRead cannot list; the system default encoding is used.
        Dim reader As New System.IO.StreamReader(sPath, System.Text.Encoding.Default)
        Dim strLine As String = ""
        Dim linhaatual As String
        Do While reader.Peek <> -1
            linhaatual = reader.ReadLine

            ' InStr is 1-based and matches anywhere in the line. Example: "nomedatasource1=Vendas"
            ' has "=" at position 16, so Mid from 17 yields "Vendas". A line without "=" is
            ' skipped by the Pos check.
            If InStr(linhaatual, "nomedatasource") > 0 Then
                Dim Pos As Integer
                Pos = InStr(linhaatual, "=")
                If Pos >= 1 Then
                    Dim nomeds As String = Trim(Mid(linhaatual, Pos + 1))
                    ComboBox3.Items.Add(nomeds)
                End If

            End If

            strLine = linhaatual
        Loop
        reader.Close()
        ' Restores the datasource this dashboard was last linked to.
        ComboBox3.Text = INIRead(sPath, projeto, Label2.Text & "_link")
        ' INIRead returns text, which VB converts to Boolean; the default "False" leaves the box
        ' unchecked when the key is missing. This key is written as CStr(Boolean) by the link
        ' save.
        CheckBox1.Checked = INIRead(sPath, projeto, Label2.Text & "_linkchave", "False", False, False)

        Dim strserial = INIRead(sPath, projeto, Label2.Text & "_linkdashb")
        ' The same comma list that the ListBox5 save writes. When the key is empty, Split returns
        ' a single empty element, so one blank entry is added.
        Dim arrItens() As String = Split(strserial, ",")
        ListBox5.Items.Clear()
        Dim y As Integer

        For y = 0 To UBound(arrItens)
            ListBox5.Items.Add(Trim(arrItens(y)))
        Next

        ' Runs last so the split lists for Label2's own datasource are filled after the link
        ' settings are read.
        popula()
    End Sub
    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        ' A blank selection skips both the query and the restore of saved selections, so the three
        ' field lists keep their previous contents.
        If Trim(ComboBox3.Text) <> "" Then
            Try
                ' ******************* popula o 1. campo q pode ser unido
                Dim datasource As String = ComboBox3.Text


                Dim strstring As String = ""
                Dim arquivo_config As String
                ' Drops the last four characters (the extension) and appends a suffix. Example:
                ' "C:\p\proj.ini" becomes "C:\p\proj_conexao.ini".
                arquivo_config = Mid(sPath, 1, Len(sPath) - 4) & "_conexao.ini"
                ' The connection name stored for the chosen datasource; the value is passed
                ' through decifrar before comparison.
                Dim nomeconexao As String = decifrar(INIRead(sPath, projeto, datasource & "_nomeconexao", String.Empty, False, False))
                Dim tipocon As String


                ' "Conexão do Projeto" means the project-wide stringODBC. When dconexao is set,
                ' the string comes from the _conexao.ini file instead of sPath.
                If nomeconexao = "Conexão do Projeto" Then
                    strstring = INIRead(sPath, projeto, "stringODBC")
                    tipocon = acha_conexao("")
                    If dconexao Then
                        strstring = INIRead(arquivo_config, projeto, "stringODBC")
                        tipocon = acha_conexao("")
                    End If
                Else
                    ' A named connection reads its string and type from a section named after the
                    ' connection.
                    strstring = decifrar(INIRead(sPath, nomeconexao, "nome_stringODBC", String.Empty, False, False))
                    tipocon = decifrar(INIRead(sPath, nomeconexao, "tipo_stringODBC", String.Empty, False, False))
                    If dconexao Then
                        strstring = decifrar(INIRead(arquivo_config, nomeconexao, "nome_stringODBC", String.Empty, False, False))
                        ' With dconexao set, the type comes from acha_conexao rather than from the
                        ' side file.
                        tipocon = acha_conexao("")
                    End If
                End If


                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '' acerta o caminho do odbc quando é local, para funcionar no form teste query
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                If Trim(INIRead(spathg, "geral", "conexgeral", "", False, False)) = "True" Then
                    ' When the global file's conexgeral is "True", this overrides whichever branch
                    ' ran above, using the same connection name under spathg.
                    strstring = decifrar(INIRead(spathg, nomeconexao, "nome_stringODBC", String.Empty, False, False))
                    tipocon = decifrar(INIRead(spathg, nomeconexao, "tipo_stringODBC", String.Empty, False, False))
                End If


                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                If Trim(strstring) = "" Then
                    ' Falls back to connstring() only when every source above produced a blank
                    ' string.
                    strstring = connstring()
                End If
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

                Dim strtipo As String
                strtipo = tipocon
                ' acha_tipoc turns the stored type text into the value that ExecutaSQLDataTable
                ' expects.
                Dim tipoc As String = acha_tipoc(strtipo)

                ' Replace is case-sensitive here and changes every occurrence of "path" in the
                ' connection string, not only a placeholder.
                strstring = Replace(strstring, "path", pparceiro(pastaprojeto, ""))
                Dim arquivo As String
                ' The query for a datasource lives in a .memo file, e.g.
                ' pastaprojeto\datasources\proj\Vendas.memo.
                arquivo = pastaprojeto & "\datasources\" & projeto & "\" & datasource & ".memo"

                Dim dados_arquivo As String = ""
                Dim linhaatual As String

                ' A missing file leaves the query empty, which ExecutaSQLDataTable is then asked
                ' to run.
                If System.IO.File.Exists(arquivo) = True Then
                    Dim reader As New System.IO.StreamReader(arquivo)
                    Do While reader.Peek <> -1
                        linhaatual = reader.ReadLine
                        ' Lines are joined with a leading space so words on adjacent lines stay
                        ' apart. Example: "SELECT a" and "FROM t" become " SELECT a FROM t" before
                        ' the Trim below.
                        dados_arquivo = dados_arquivo & " " & linhaatual
                    Loop
                    reader.Close()

                End If

                ' Any remaining CR/LF characters are removed and the result is trimmed before
                ' decifrar sees the whole text at once.
                dados_arquivo = decifrar(Trim(Replace(Replace(dados_arquivo, vbLf, ""), vbCr, "")))
                '*******************************************************************************************
                ' não usar daset.FillSchema , pois desse jeito o dataset traz a coluna com tamnho fixo

                dados_arquivo = form1.repc(form1.repq(dados_arquivo), "", Nothing, Nothing)



                ' ExecutaSQLDataTable takes a TextBox, so a throwaway one carries the query text;
                ' it is never added to the form.
                Dim strsqlcript As System.Windows.Forms.TextBox = New System.Windows.Forms.TextBox
                strsqlcript.Text = dados_arquivo
                Dim dt = form1.ExecutaSQLDataTable(strsqlcript, strstring, tipoc, False, "")

                ListBox1.Items.Clear()
                ListBox2.Items.Clear()
                ListBox6.Items.Clear()
                ' The same column names go to three lists. ListBox1 is saved as _linklink,
                ' ListBox2 as _linkcampos and ListBox6 as _linksomar.
                For i As Integer = 0 To dt.Columns.Count - 1
                    ListBox1.Items.Add(dt.Columns(i).ColumnName)
                    ListBox2.Items.Add(dt.Columns(i).ColumnName)
                    ListBox6.Items.Add(dt.Columns(i).ColumnName)
                Next
            Catch ex As Exception
                ' After an error the lists are emptied, but the restore below still runs and
                ' simply finds nothing to select.
                MsgBox(acha_idioma("Erro ao executar query: ", Nothing, 0) & ex.Message)
                ListBox1.Items.Clear()
                ListBox2.Items.Clear()
                ListBox6.Items.Clear()


            End Try
            Dim linklink = INIRead(sPath, projeto, Label2.Text & "_linklink")
            Dim linkcampos = INIRead(sPath, projeto, Label2.Text & "_linkcampos")
            If Trim(linkcampos) <> "" Then

                Dim arr() As String = Split(linkcampos, ",")

                For i As Integer = 0 To ListBox2.Items.Count - 1
                    For x As Integer = 0 To UBound(arr)

                        ' Only the list item is trimmed, and the comparison is exact and
                        ' case-sensitive; the save handlers join names without spaces, so saved
                        ' values match. Exit For stops checking once one saved name matches.
                        If Trim(CStr(ListBox2.Items(i))) = arr(x) Then
                            ListBox2.SetSelected(i, True)
                            Exit For
                        End If
                    Next
                Next

            End If

            Dim linksomar = INIRead(sPath, projeto, Label2.Text & "_linksomar")
            If Trim(linksomar) <> "" Then
                Dim arr() As String = Split(linksomar, ",")

                For i As Integer = 0 To ListBox6.Items.Count - 1
                    For x As Integer = 0 To UBound(arr)

                        If Trim(CStr(ListBox6.Items(i))) = arr(x) Then
                            ListBox6.SetSelected(i, True)
                            Exit For
                        End If
                    Next
                Next

            End If


            If Trim(linklink) <> "" Then
                Dim arr() As String = Split(linklink, ",")

                For i As Integer = 0 To ListBox1.Items.Count - 1
                    For x As Integer = 0 To UBound(arr)

                        If Trim(CStr(ListBox1.Items(i))) = arr(x) Then
                            ListBox1.SetSelected(i, True)
                            Exit For
                        End If
                    Next
                Next
            End If

        End If
    End Sub
    ''' <summary>
    ''' Resolves the connection and runs the query for the dashboard's own datasource (Label2.Text),
    ''' using the same steps as the ComboBox3 handler. It fills the split lists and reselects the
    ''' saved _separarcampos and _separarvalor entries.
    ''' </summary>
    Sub popula()

        Try
            Dim datasource As String = Label2.Text

            Dim strstring As String = ""
            Dim arquivo_config As String
            arquivo_config = Mid(sPath, 1, Len(sPath) - 4) & "_conexao.ini"
            ' The stored connection type is read first, with a fallback to vpathf(0) under a
            ' section named after this form. Both branches of the nomeconexao test below then
            ' overwrite it.
            Dim tipocon As String = INIRead(sPath, projeto, datasource & "_tpconexao", String.Empty, False, False)
            If Trim(tipocon) = "" Then
                tipocon = INIRead(vpathf(0), Me.Name, datasource & "_tpconexao", String.Empty, False, False)
            End If

            Dim nomeconexao As String = decifrar(INIRead(sPath, projeto, datasource & "_nomeconexao", String.Empty, False, False))


            If nomeconexao = "Conexão do Projeto" Then
                strstring = INIRead(sPath, projeto, "stringODBC")
                tipocon = acha_conexao("")
                If dconexao Then
                    strstring = INIRead(arquivo_config, projeto, "stringODBC")
                    tipocon = acha_conexao("")
                End If
            Else
                strstring = decifrar(INIRead(sPath, nomeconexao, "nome_stringODBC", String.Empty, False, False))
                tipocon = decifrar(INIRead(sPath, nomeconexao, "tipo_stringODBC", String.Empty, False, False))
                If dconexao Then
                    strstring = decifrar(INIRead(arquivo_config, nomeconexao, "nome_stringODBC", String.Empty, False, False))
                    tipocon = acha_conexao("")
                End If
            End If


            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '' acerta o caminho do odbc quando é local, para funcionar no form teste query
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            If Trim(INIRead(spathg, "geral", "conexgeral", "", False, False)) = "True" Then
                ' The same global override as in the link handler, so a local ODBC path also works
                ' here.
                strstring = decifrar(INIRead(spathg, nomeconexao, "nome_stringODBC", String.Empty, False, False))
                tipocon = decifrar(INIRead(spathg, nomeconexao, "tipo_stringODBC", String.Empty, False, False))
            End If


            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            If Trim(strstring) = "" Then
                strstring = connstring()
            End If
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            Dim strtipo As String
            strtipo = tipocon
            Dim tipoc As String = acha_tipoc(strtipo)

            strstring = Replace(strstring, "path", pparceiro(pastaprojeto, ""))
            Dim arquivo As String
            arquivo = pastaprojeto & "\datasources\" & projeto & "\" & datasource & ".memo"

            Dim dados_arquivo As String = ""
            Dim linhaatual As String

            If System.IO.File.Exists(arquivo) = True Then
                Dim reader As New System.IO.StreamReader(arquivo)
                Do While reader.Peek <> -1
                    linhaatual = reader.ReadLine
                    dados_arquivo = dados_arquivo & " " & linhaatual
                Loop
                reader.Close()

            End If

            dados_arquivo = decifrar(Trim(Replace(Replace(dados_arquivo, vbLf, ""), vbCr, "")))
            '*******************************************************************************************
            ' não usar daset.FillSchema , pois desse jeito o dataset traz a coluna com tamnho fixo

            dados_arquivo = form1.repc(form1.repq(dados_arquivo), "", Nothing, Nothing)
            ' Logs the resolved connection type and datasource before the query runs, so a failing
            ' query can be traced.
            grava_log("popula", "tipo de conexão: ", tipoc, "")
            grava_log("popula", "datasource: ", datasource, "")

            Dim strsqlcript As System.Windows.Forms.TextBox = New System.Windows.Forms.TextBox
            strsqlcript.Text = dados_arquivo
            Dim dt = form1.ExecutaSQLDataTable(strsqlcript, strstring, tipoc, False, "")

            ' ListBox4 holds the fields saved as _separarcampos and ListBox3 holds the values
            ' saved as _separarvalor.
            ListBox4.Items.Clear()
            ListBox3.Items.Clear()
            For i As Integer = 0 To dt.Columns.Count - 1
                ListBox4.Items.Add(dt.Columns(i).ColumnName)
                ListBox3.Items.Add(dt.Columns(i).ColumnName)
            Next
        Catch ex As Exception
            MsgBox(acha_idioma("Erro ao executar query: ", Nothing, 0) & ex.Message)
            ' Only ListBox4 is cleared on error; ListBox3 keeps whatever it held before.
            ListBox4.Items.Clear()

        End Try

        ' Read outside the Try block, so saved selections are reapplied even after a failed query,
        ' against whatever items the lists still hold.
        Dim linklink = INIRead(sPath, projeto, Label2.Text & "_separarvalor")
        Dim linkcampos = INIRead(sPath, projeto, Label2.Text & "_separarcampos")


        If Trim(linkcampos) <> "" Then
            Dim arr() As String = Split(linkcampos, ",")

            For i As Integer = 0 To ListBox4.Items.Count - 1
                For x As Integer = 0 To UBound(arr)

                    If Trim(CStr(ListBox4.Items(i))) = arr(x) Then
                        ListBox4.SetSelected(i, True)
                        Exit For
                    End If
                Next
            Next
        End If

        If Trim(linklink) <> "" Then
            Dim arr() As String = Split(linklink, ",")

            For i As Integer = 0 To ListBox3.Items.Count - 1
                For x As Integer = 0 To UBound(arr)

                    If Trim(CStr(ListBox3.Items(i))) = arr(x) Then
                        ListBox3.SetSelected(i, True)
                        Exit For
                    End If

                Next
            Next
        End If
    End Sub


    ''' <summary>
    ''' Joins the selected names of each list into comma lists in selection order and stores them
    ''' under this dashboard's keys; the load handlers read these keys back.
    ''' </summary>
    Private Sub SalvarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem1.Click
        Dim linkline As String = ""
        For i As Integer = 0 To ListBox2.SelectedItems.Count - 1
            ' A comma is added only once the string is non-blank. Example: selecting "id" then
            ' "nome" gives "id,nome".
            If Trim(linkline) <> "" Then
                linkline = linkline & ","
            End If
            linkline = linkline & ListBox2.SelectedItems(i)
        Next
        Dim campossomar As String = ""
        For i As Integer = 0 To ListBox6.SelectedItems.Count - 1
            If Trim(campossomar) <> "" Then
                campossomar = campossomar & ","
            End If
            campossomar = campossomar & ListBox6.SelectedItems(i)
        Next

        Dim linklink As String = ""
        For i As Integer = 0 To ListBox1.SelectedItems.Count - 1
            If Trim(linklink) <> "" Then
                linklink = linklink & ","
            End If
            linklink = linklink & ListBox1.SelectedItems(i)
        Next
        ' CStr(Boolean) writes "True"/"False", the form that Load converts back.
        INIWrite(sPath, projeto, Label2.Text & "_linkchave", CStr(CheckBox1.Checked), False)
        INIWrite(sPath, projeto, Label2.Text & "_link", ComboBox3.Text, False)
        INIWrite(sPath, projeto, Label2.Text & "_linklink", linklink, False)
        INIWrite(sPath, projeto, Label2.Text & "_linkcampos", linkline, False)
        INIWrite(sPath, projeto, Label2.Text & "_linksomar", campossomar, False)
        ' Only confirms the save; the INI writes have already happened.
        MsgBox("Dashboard: " & ComboBox3.Text & ", com acesso externo ao dashboard: " & Label2.Text)
    End Sub


    ''' <summary>
    ''' Deletes the five keys written by the link save; _linkdashb and the split keys are left in
    ''' place.
    ''' </summary>
    Private Sub RemoverToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoverToolStripMenuItem.Click
        INIDelete(sPath, projeto, Label2.Text & "_link")
        INIDelete(sPath, projeto, Label2.Text & "_linkchave")
        INIDelete(sPath, projeto, Label2.Text & "_linklink")
        INIDelete(sPath, projeto, Label2.Text & "_linkcampos")
        INIDelete(sPath, projeto, Label2.Text & "_linksomar")
        MsgBox("Link externo desfeito!")

    End Sub

    ''' <summary>
    ''' Stores the split settings from ListBox4 and ListBox3 as comma lists, using the same joining
    ''' rule as the link save.
    ''' </summary>
    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        Dim linkecampos As String = ""
        For i As Integer = 0 To ListBox4.SelectedItems.Count - 1
            If Trim(linkecampos) <> "" Then
                linkecampos = linkecampos & ","
            End If
            linkecampos = linkecampos & ListBox4.SelectedItems(i)
        Next
        Dim linkevalor As String = ""
        For i As Integer = 0 To ListBox3.SelectedItems.Count - 1
            If Trim(linkevalor) <> "" Then
                linkevalor = linkevalor & ","
            End If
            linkevalor = linkevalor & ListBox3.SelectedItems(i)
        Next
        ' popula reads these two keys back into ListBox3 and ListBox4 selections.
        INIWrite(sPath, projeto, Label2.Text & "_separarvalor", linkevalor, False)
        INIWrite(sPath, projeto, Label2.Text & "_separarcampos", linkecampos, False)
        MsgBox("Linhas: " & linkecampos & ", serão geradas em campos!")
    End Sub

    ''' <summary>
    ''' Deletes only the two split keys; the link settings are untouched.
    ''' </summary>
    Private Sub RemoverToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles RemoverToolStripMenuItem1.Click
        INIDelete(sPath, projeto, Label2.Text & "_separarvalor")
        INIDelete(sPath, projeto, Label2.Text & "_separarcampos")
        MsgBox("Separação removida!")
    End Sub


    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' SelectedIndex is -1 when nothing is selected, so the removal is skipped.
        If ListBox5.SelectedIndex >= 0 Then
            ListBox5.Items.RemoveAt(ListBox5.SelectedIndex)
        End If
    End Sub


    Private Sub AdicionarToolStripMenuItem_Click(sender As Object, e As EventArgs)

        ' Changes the list in memory only; nothing is stored until the ListBox5 list is saved.
        ListBox5.Items.Add(ComboBox3.SelectedItem)

    End Sub

    ''' <summary>
    ''' Writes every ListBox5 entry, not only selected ones, into _linkdashb, the list that Load
    ''' splits back.
    ''' </summary>
    Private Sub SalvarToolStripMenuItem2_Click(sender As Object, e As EventArgs)
        Dim unirdash As String = ""

        For i As Integer = 0 To ListBox5.Items.Count - 1
            ' Same joining rule: with entries "A" and "B" the stored value is "A,B".
            If Trim(unirdash) <> "" Then
                unirdash = unirdash & ","
            End If
            unirdash = unirdash & ListBox5.Items(i)

        Next
        INIWrite(sPath, projeto, Label2.Text & "_linkdashb", unirdash, False)
        MsgBox("Dashboards unidos salvos: " & unirdash)

    End Sub


    Private Sub UnirToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub


    Private Sub UniãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UniãoToolStripMenuItem.Click

    End Sub
End Class

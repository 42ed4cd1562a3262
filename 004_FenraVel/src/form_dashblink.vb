' Lets the user link one datasource, named by Label2.Text, to another datasource chosen from those
' listed in the project settings file, and pick which columns of each take part. Every choice is
' stored as a key that starts with Label2.Text, under the projeto section of sPath. Load lists the
' datasource names, restores the saved values and calls popula. Choosing a name in ComboBox3 runs
' the same connection and query steps on the chosen datasource. Both paths build a connection
' string, read the stored query from a .memo file, open a reader only to take its schema, fill the
' column lists, then reselect the saved column names. The save and remove menu items write or
' delete the keys that those restore steps read back.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Net.Mail
Imports System.Text
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic
Imports DevExpress.Spreadsheet
Imports DevExpress.Dashboard.Designer
Imports DevExpress.DashboardWin
Imports Ionic.Zip
Imports Newtonsoft

''' <summary>
''' Label2.Text must hold the datasource name before the form loads, because every key read or
''' written here is built from it. sPath, spathg, projeto, pastaprojeto and dconexao are read here
''' but never set here.
''' </summary>
Public Class form_dashblink


    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub form_dashblink_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = nform.Icon
        Me.Text = "Combinar Datasources"
        ComboBox3.Items.Clear()
        ' Reads sPath as plain text rather than through INIRead. Each line containing
        ' "nomedatasource" adds the trimmed text after its first "=", so "nomedatasource3 =
        ' Vendas" adds "Vendas". A name that appears twice is added twice.
        Dim reader As New StreamReader(sPath, System.Text.Encoding.Default)
        While reader.Peek <> -1
            Dim linha As String
            linha = reader.ReadLine()
            If InStr(linha, "nomedatasource") > 0 Then
                Dim posi As Integer = InStr(linha, "=")
                If posi >= 1 Then
                    Dim nomeds As String = Mid(linha, posi + 1)
                    nomeds = Trim(nomeds)
                    ComboBox3.Items.Add(nomeds)
                End If
            End If
        End While
        reader.Close()
        ' When the saved name matches a list item, assigning it selects that item, which raises
        ' SelectedIndexChanged. That loads and reselects the linked datasource's columns before
        ' popula runs.
        ComboBox3.Text = INIRead(sPath, projeto, Label2.Text & "_link")
        ' The stored values must be text that CBool accepts, such as "True" or "False". The
        ' default covers only a missing key.
        CheckBox1.Checked = CBool(INIRead(sPath, projeto, Label2.Text & "_linkchave", "False"))
        CheckBox2.Checked = CBool(INIRead(sPath, projeto, Label2.Text & "_inner", "False"))
        Dim vui As String = INIRead(sPath, projeto, Label2.Text & "_linkdashb")
        ' Split of an empty string gives one empty element, so when no "_linkdashb" is saved,
        ' ListBox5 starts with a single blank entry.
        Dim ui() As String = Split(vui, ",")
        ListBox5.Items.Clear()
        For ik = 0 To UBound(ui)
            ListBox5.Items.Add(Trim(ui(ik)))
        Next
        popula()
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        ' Blank text means no datasource is chosen, so nothing is loaded or reselected.
        If Trim(ComboBox3.Text) <> "" Then
            Try
                Dim oa As String = ComboBox3.Text
                Dim sconn As String = ""
                Dim tpc As String
                ' Builds the companion file name by dropping the last four characters of sPath, so
                ' "C:\x\proj.ini" becomes "C:\x\proj_conexao.ini".
                Dim npathw As String = Mid(sPath, 1, Len(sPath) - 4) & "_conexao.ini"
                Dim tipo As String = decifrar(INIRead(sPath, projeto, oa & "_nomeconexao", String.Empty))
                ' The connection comes from the project connection or from the named connection
                ' section in sPath. The companion file replaces it when dconexao is set, spathg
                ' replaces both when its conexgeral is "True", and connstring() is used if the
                ' result is empty. In the named branch with dconexao set, the type comes from
                ' acha_conexao() rather than tipo_stringODBC.
                If tipo = "Conexão do Projeto" Then
                    sconn = INIRead(sPath, projeto, "stringODBC")
                    tpc = acha_conexao()
                    If dconexao = True Then
                        sconn = INIRead(npathw, projeto, "stringODBC")
                        tpc = acha_conexao()
                    End If
                Else
                    sconn = decifrar(INIRead(sPath, tipo, "nome_stringODBC", String.Empty))
                    tpc = decifrar(INIRead(sPath, tipo, "tipo_stringODBC", String.Empty))
                    If dconexao = True Then
                        sconn = decifrar(INIRead(npathw, tipo, "nome_stringODBC", String.Empty))
                        tpc = acha_conexao()
                    End If
                End If
                If Trim(INIRead(spathg, "geral", "conexgeral", "")) = "True" Then
                    sconn = decifrar(INIRead(spathg, tipo, "nome_stringODBC", String.Empty))
                    tpc = decifrar(INIRead(spathg, tipo, "tipo_stringODBC", String.Empty))
                End If
                If Trim(sconn) = "" Then
                    sconn = connstring()
                End If
                Dim tpconex = acha_tipoc(tpc)
                sconn = Replace(sconn, "path", pparceiro(pastaprojeto))
                Dim nqy As String = pastaprojeto & "\datasources\" & projeto & "\" & oa & ".memo"
                Dim qy As String = ""
                ' The query's lines are joined with single spaces, so words on separate lines stay
                ' apart after CR and LF are removed.
                If System.IO.File.Exists(nqy) = True Then
                    Dim reader As New StreamReader(nqy)
                    While reader.Peek <> -1
                        qy = qy & " " & reader.ReadLine()
                    End While
                    reader.Close()
                End If
                ' CR and LF are removed after the join, so decifrar works on the whole trimmed
                ' text as one line.
                qy = decifrar(Trim(Replace(Replace(qy, ControlChars.Lf, ""), ControlChars.Cr, "")))
                qy = nform.repc(nform.repq(qy), "", Nothing, Nothing)
                Dim data1 As New TextBox
                data1.Text = qy
                Dim conn1 = oconexao(sconn, tpconex)
                Dim cmd = ocommand(data1.Text, conn1, tpconex)
                ' CommandTimeout is in seconds, so 5000 allows about 83 minutes.
                cmd.CommandTimeout = 5000
                cmd.Connection.Open()
                Dim rs = odatareader(cmd, tpconex)
                Dim dt As DataTable
                ' Only the schema is used. GetSchemaTable returns one row per result column, its
                ' "columnname" value is the name each list shows, and no data rows are read.
                dt = rs.GetSchemaTable
                rs.close()
                ListBox1.Items.Clear()
                ListBox2.Items.Clear()
                ListBox6.Items.Clear()
                ' The same column names go into all three lists, so each list can hold its own
                ' selection for a different saved key.
                For Each row As DataRow In dt.Rows
                    ListBox1.Items.Add(row("columnname"))
                    ListBox2.Items.Add(row("columnname"))
                    ListBox6.Items.Add(row("columnname"))
                Next
            Catch ex As Exception
                ' After a failure the three lists are empty, so the reselection below finds
                ' nothing to select.
                MsgBox(acha_idioma("Erro ao executar query: ") & ex.Message)
                ListBox1.Items.Clear()
                ListBox2.Items.Clear()
                ListBox6.Items.Clear()
            End Try
            ' ListBox1 is restored from _linklink, ListBox2 from _linkcampos and ListBox6 from
            ' _linksomar. Each key holds names joined by commas, as the save handler writes them.
            ' An item is selected when its trimmed text equals one piece exactly, so "id,total"
            ' selects "id" and "total" but not "Total". Exit For stops the inner loop at the first
            ' match.
            Dim usarlink As String = INIRead(sPath, projeto, Label2.Text & "_linklink")
            Dim campos As String = INIRead(sPath, projeto, Label2.Text & "_linkcampos")
            Dim somar As String
            If Trim(campos) <> "" Then
                Dim mt() As String = Split(campos, ",")
                For ik = 0 To ListBox2.Items.Count - 1
                    For jk = 0 To UBound(mt)
                        If Trim(ListBox2.Items(ik)) = mt(jk) Then
                            ListBox2.SetSelected(ik, True)
                            Exit For
                        End If
                    Next
                Next
            End If
            somar = INIRead(sPath, projeto, Label2.Text & "_linksomar")
            If Trim(somar) <> "" Then
                Dim mt() As String = Split(somar, ",")
                For ik = 0 To ListBox6.Items.Count - 1
                    For jk = 0 To UBound(mt)
                        If Trim(ListBox6.Items(ik)) = mt(jk) Then
                            ListBox6.SetSelected(ik, True)
                            Exit For
                        End If
                    Next
                Next
            End If
            If Trim(usarlink) <> "" Then
                Dim mt() As String = Split(usarlink, ",")
                For ik = 0 To ListBox1.Items.Count - 1
                    For jk = 0 To UBound(mt)
                        If Trim(ListBox1.Items(ik)) = mt(jk) Then
                            ListBox1.SetSelected(ik, True)
                            Exit For
                        End If
                    Next
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the same connection and query steps for this form's own datasource, Label2.Text. It
    ''' fills ListBox4, ListBox7 and ListBox3 and restores their saved selections; Load calls it
    ''' after setting ComboBox3.
    ''' </summary>
    Sub popula()
        Try
            Dim oa As String = Label2.Text
            Dim sconn As String = ""
            Dim npathw As String = Mid(sPath, 1, Len(sPath) - 4) & "_conexao.ini"
            ' Both branches below assign tpc again, so the type passed to acha_tipoc comes from
            ' those branches or from spathg.
            Dim tpc As String = INIRead(sPath, projeto, oa & "_tpconexao", String.Empty)
            If Trim(tpc) = "" Then
                tpc = INIRead(vpathf(0), Me.Name, oa & "_tpconexao", String.Empty)
            End If
            Dim tipo As String = decifrar(INIRead(sPath, projeto, oa & "_nomeconexao", String.Empty))
            If tipo = "Conexão do Projeto" Then
                sconn = INIRead(sPath, projeto, "stringODBC")
                tpc = acha_conexao()
                If dconexao = True Then
                    sconn = INIRead(npathw, projeto, "stringODBC")
                    tpc = acha_conexao()
                End If
            Else
                sconn = decifrar(INIRead(sPath, tipo, "nome_stringODBC", String.Empty))
                tpc = decifrar(INIRead(sPath, tipo, "tipo_stringODBC", String.Empty))
                If dconexao = True Then
                    sconn = decifrar(INIRead(npathw, tipo, "nome_stringODBC", String.Empty))
                    tpc = acha_conexao()
                End If
            End If
            If Trim(INIRead(spathg, "geral", "conexgeral", "")) = "True" Then
                sconn = decifrar(INIRead(spathg, tipo, "nome_stringODBC", String.Empty))
                tpc = decifrar(INIRead(spathg, tipo, "tipo_stringODBC", String.Empty))
            End If
            If Trim(sconn) = "" Then
                sconn = connstring()
            End If
            Dim tpconex = acha_tipoc(tpc)
            sconn = Replace(sconn, "path", pparceiro(pastaprojeto))
            Dim nqy As String = pastaprojeto & "\datasources\" & projeto & "\" & oa & ".memo"
            Dim qy As String = ""
            If System.IO.File.Exists(nqy) = True Then
                Dim reader As New StreamReader(nqy)
                While reader.Peek <> -1
                    qy = qy & " " & reader.ReadLine()
                End While
                reader.Close()
            End If
            qy = decifrar(Trim(Replace(Replace(qy, ControlChars.Lf, ""), ControlChars.Cr, "")))
            qy = nform.repc(nform.repq(qy), "", Nothing, Nothing)
            ' Logs the resolved connection type and datasource name before the connection is
            ' opened.
            grava_log("popula", "conexao: ", tpconex)
            grava_log("popula", "datasource: ", oa)
            Dim data1 As New TextBox
            data1.Text = qy
            ' These clears run only once the connection details are resolved. If an exception is
            ' thrown earlier, ListBox3 keeps its previous items, because the Catch clears only
            ' ListBox4 and ListBox7.
            ListBox4.Items.Clear()
            ListBox7.Items.Clear()
            ListBox3.Items.Clear()
            Dim conn1 = oconexao(sconn, tpconex)
            Dim cmd = ocommand(data1.Text, conn1, tpconex)
            cmd.CommandTimeout = 5000
            cmd.Connection.Open()
            Dim rs = odatareader(cmd, tpconex)
            Dim dt As DataTable
            dt = rs.GetSchemaTable
            rs.close()
            For Each row As DataRow In dt.Rows
                ListBox4.Items.Add(row("columnname"))
                ListBox7.Items.Add(row("columnname"))
                ListBox3.Items.Add(row("columnname"))
            Next
        Catch ex As Exception
            MsgBox(acha_idioma("Erro ao executar query: ") & ex.Message)
            ListBox4.Items.Clear()
            ListBox7.Items.Clear()
        End Try
        ' Restores selections by the same exact-match rule as the linked lists: ListBox4 from
        ' _separarcampos, ListBox3 from _separarvalor and ListBox7 from _linklink1.
        Dim separarvalor As String = INIRead(sPath, projeto, Label2.Text & "_separarvalor")
        Dim usarlink As String = INIRead(sPath, projeto, Label2.Text & "_linklink1")
        Dim separarcampos As String = INIRead(sPath, projeto, Label2.Text & "_separarcampos")
        If Trim(separarcampos) <> "" Then
            Dim mt() As String = Split(separarcampos, ",")
            For ik = 0 To ListBox4.Items.Count - 1
                For jk = 0 To UBound(mt)
                    If Trim(ListBox4.Items(ik)) = mt(jk) Then
                        ListBox4.SetSelected(ik, True)
                        Exit For
                    End If
                Next
            Next
        End If
        If Trim(separarvalor) <> "" Then
            Dim mt() As String = Split(separarvalor, ",")
            For ik = 0 To ListBox3.Items.Count - 1
                For jk = 0 To UBound(mt)
                    If Trim(ListBox3.Items(ik)) = mt(jk) Then
                        ListBox3.SetSelected(ik, True)
                        Exit For
                    End If
                Next
            Next
        End If
        If Trim(usarlink) <> "" Then
            Dim mt() As String = Split(usarlink, ",")
            For ik = 0 To ListBox7.Items.Count - 1
                For jk = 0 To UBound(mt)
                    If Trim(ListBox7.Items(ik)) = mt(jk) Then
                        ListBox7.SetSelected(ik, True)
                        Exit For
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Saves the link. Each list's selected names are joined with commas in selection order, so
    ''' selecting "id" and "total" gives "id,total". ListBox1 goes to _linklink while ListBox7, from
    ''' the own-datasource side, goes to _linklink1.
    ''' </summary>
    Private Sub SalvarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem1.Click
        Dim ui As String = ""
        For ik = 0 To ListBox2.SelectedItems.Count - 1
            ' A comma is added only once the text is non-blank, which prevents a leading comma; an
            ' empty selection writes an empty value.
            If Trim(ui) <> "" Then ui = ui & ","
            ui = ui & ListBox2.SelectedItems(ik)
        Next
        Dim uis As String = ""
        For ik = 0 To ListBox6.SelectedItems.Count - 1
            If Trim(uis) <> "" Then uis = uis & ","
            uis = uis & ListBox6.SelectedItems(ik)
        Next
        Dim us As String = ""
        For ik = 0 To ListBox1.SelectedItems.Count - 1
            If Trim(us) <> "" Then us = us & ","
            us = us & ListBox1.SelectedItems(ik)
        Next
        Dim uss As String = ""
        For ik = 0 To ListBox7.SelectedItems.Count - 1
            If Trim(uss) <> "" Then uss = uss & ","
            uss = uss & ListBox7.SelectedItems(ik)
        Next

        ' The checkbox states are stored through ToString as "True" or "False", the form that
        ' CBool reads back in Load.
        INIWrite(sPath, projeto, Label2.Text & "_inner", CheckBox2.Checked.ToString)
        INIWrite(sPath, projeto, Label2.Text & "_linkchave", CheckBox1.Checked.ToString)
        INIWrite(sPath, projeto, Label2.Text & "_link", ComboBox3.Text)
        INIWrite(sPath, projeto, Label2.Text & "_linklink", us)
        INIWrite(sPath, projeto, Label2.Text & "_linklink1", uss)
        INIWrite(sPath, projeto, Label2.Text & "_linkcampos", ui)
        INIWrite(sPath, projeto, Label2.Text & "_linksomar", uis)

        MsgBox("Dashboard: " & ComboBox3.Text & ", com acesso externo ao dashboard: " & Label2.Text)

    End Sub

    ''' <summary>
    ''' ComboBox3's text and ListBox5's items stay on screen, so saving again right after this
    ''' writes the same link name back.
    ''' </summary>
    Private Sub RemoverToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoverToolStripMenuItem.Click
        ' Only these five keys are deleted. The clears below affect the screen until the form
        ' reloads from the file.
        INIDelete(sPath, projeto, Label2.Text & "_link")
        INIDelete(sPath, projeto, Label2.Text & "_linkchave")
        INIDelete(sPath, projeto, Label2.Text & "_linklink")
        INIDelete(sPath, projeto, Label2.Text & "_linkcampos")
        INIDelete(sPath, projeto, Label2.Text & "_linksomar")
        ListBox1.ClearSelected()
        ListBox2.ClearSelected()
        ListBox3.ClearSelected()
        ListBox4.ClearSelected()
        ListBox5.ClearSelected()
        ListBox6.ClearSelected()
        ListBox7.ClearSelected()
        CheckBox1.Checked = False
        CheckBox2.Checked = False
        MsgBox("Link externo desfeito!")
    End Sub

    ''' <summary>
    ''' Saves the separation setting, comma-joined like the link save. ListBox4's selection goes to
    ''' _separarcampos and ListBox3's to _separarvalor, and popula reads both back.
    ''' </summary>
    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        Dim ui As String = ""
        For ik = 0 To ListBox4.SelectedItems.Count - 1
            If Trim(ui) <> "" Then ui = ui & ","
            ui = ui & ListBox4.SelectedItems(ik)
        Next
        Dim uis As String = ""
        For ik = 0 To ListBox3.SelectedItems.Count - 1
            If Trim(uis) <> "" Then uis = uis & ","
            uis = uis & ListBox3.SelectedItems(ik)
        Next
        INIWrite(sPath, projeto, Label2.Text & "_separarvalor", uis, False)
        INIWrite(sPath, projeto, Label2.Text & "_separarcampos", ui, False)
        MsgBox("Linhas: " & ui & ", serão geradas em campos!")
    End Sub

    ''' <summary>
    ''' Only these two keys are deleted; ListBox4 and ListBox3 keep their selections until the form
    ''' is opened again.
    ''' </summary>
    Private Sub RemoverToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles RemoverToolStripMenuItem1.Click
        INIDelete(sPath, projeto, Label2.Text & "_separarvalor")
        INIDelete(sPath, projeto, Label2.Text & "_separarcampos")
        MsgBox("Separação removida!")
    End Sub

    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' SelectedIndex is -1 when nothing is selected, and the check keeps RemoveAt from getting
        ' that invalid index.
        If ListBox5.SelectedIndex >= 0 Then
            ListBox5.Items.RemoveAt(ListBox5.SelectedIndex)
        End If
    End Sub

    Private Sub AdicionarToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Needs an item selected in ComboBox3, because Items.Add rejects Nothing. The same name
        ' can be added more than once.
        ListBox5.Items.Add(ComboBox3.SelectedItem)
    End Sub
    ''' <summary>
    ''' Joins all ListBox5 items, not only the selected ones, into _linkdashb, which Load splits
    ''' back. Leading blank items disappear: items "", "A", "B" give "A,B", which also drops the
    ''' blank entry Load adds for an empty key.
    ''' </summary>
    Private Sub SalvarToolStripMenuItem2_Click(sender As Object, e As EventArgs)
        Dim od As String = ""
        For jk = 0 To ListBox5.Items.Count - 1
            If Trim(od) <> "" Then od = od & ","
            od = od & ListBox5.Items(jk)
        Next
        INIWrite(sPath, projeto, Label2.Text & "_linkdashb", od)
        MsgBox("Dashboards unidos salvos: " & od)
    End Sub

    Private Sub UnirToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub UniãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UniãoToolStripMenuItem.Click

    End Sub
End Class

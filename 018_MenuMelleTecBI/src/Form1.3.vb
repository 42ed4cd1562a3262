' Builds the widget menu form: it reads which panels the signed-in user may see, turns each
' allowed panel of the project INI into a picture tile and spreads the tiles over stack-group
' columns. layouts is the entry point and calls AddDocumentManager to tear down and recreate the
' DocumentManager, WidgetView and column groups before any tile is added. autorizado filters
' panels by the user's module list, view_drag and editar write the layout XML, and editar re-runs
' layouts after the panel dialog closes. The view, group1 to group5, colunas, emcarga and
' rightcontrol fields are shared between these methods.
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.Data.Browsing
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Drawing.Text
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.ListBox
Imports System.Runtime.InteropServices.Marshal
Imports System.Text
Imports Microsoft.Win32
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets emcarga while the tiles are rebuilt; it is cleared only at the end of the Try, so an
    ''' exception leaves it True.
    ''' </summary>
    Sub layouts(Optional nn As Integer = 0)
        emcarga = True

        Try
            form_exportar.ListBox1.Items.Clear()
            Dim linhastxt As Integer
            Dim xxmodulo As String = ""
            Dim xtodos As String
            Dim xlinha As String
            Dim xxmaster As String = ""
            Dim xxadm As String = ""
            Dim nomeconfig As String
            Dim conexao, sql As String
            Dim odr, ordcons
            Dim linha, linhas() As String
            Dim linha1 As String
            Dim sigrupos As String
            Dim strconexao As String
            Dim nologin As String
            Dim nopath As String
            ' Single quotes in the typed user name are doubled so the name stays inside the SQL
            ' string literal.
            sql = "Select potimizacao, variavel1 from " + sqlu + " where usuario='" + Replace(splash.TextBox1.Text, "'", "''") + "'"
            nologin = Trim(INIRead(sPath, projeto, "nologin", "True"))
            If nologin <> "True" Then
                ' Column 0 (potimizacao) becomes the admin flag and column 1 (variavel1) the
                ' master name; with no matching row both stay empty.
                ordcons = odatareader1(sql, conexaou, 1)
                If ordcons.Read Then
                    xxadm = [null](ordcons(0))
                    xxmaster = [null](ordcons(1))

                End If

                ' Without a master name the allowed modules come from the user's projetos rows;
                ' with one they come from the master's groups file, one module per line.
                If Trim(xxmaster) = "" Then
                    sql = "Select nomeprojeto from projetos where usuario='" + Replace(splash.TextBox1.Text, "'", "''") + "'"
                    odr = odatareader1(sql, menuu, 1)
                    While odr.read
                        ' A comma goes only between entries, so rows Vendas and Compras give
                        ' "Vendas,Compras", the format autorizado splits.
                        If Trim(xxmodulo) <> "" Then xxmodulo = xxmodulo + ","
                        xxmodulo = xxmodulo & odr(0)
                    End While

                Else
                    nopath = pastaprojeto + "\configs\" + projeto + "_" + xxmaster + "_grupos.ini"


                    If File.Exists(nopath) Then
                        sigrupos = ""
                        linhas = System.IO.File.ReadAllLines(nopath, System.Text.Encoding.Default)
                        For k1 As Integer = 0 To linhas.Length - 1
                            If Trim(sigrupos) <> "" Then
                                sigrupos = sigrupos + ","
                            End If
                            sigrupos = sigrupos + linhas(k1)
                        Next
                        xxmodulo = sigrupos
                    End If
                End If
            End If
            ' CInt throws on a non-numeric value, which the outer Catch reports as a message box.
            colunas = CInt(INIRead(sPath, projeto, "colunas", "3"))
            Dim alturadocks As String
            alturadocks = INIRead(sPath, projeto, "altura", "")
            Dim sscriar As String
            Dim vscriar() As String
            Dim sspanel As String
            Dim ssproduto As String
            sscriar = INIRead(sPath, projeto, "criar", "")
            vscriar = Split(sscriar, ",")
            ' Each name in the criar list gets a panel from its MenuBI _nome and _produto keys;
            ' entries with a blank _nome are skipped.
            For i As Integer = 0 To vscriar.Length - 1
                If Trim(vscriar(i)) <> "" Then
                    sspanel = INIRead(sPath, "MenuBI", Trim(vscriar(i)) + "_nome", "")
                    ssproduto = INIRead(sPath, "MenuBI", Trim(vscriar(i)) + "_produto", "")
                    If Trim(sspanel) <> "" Then
                        novopanel(sspanel, sspanel, ssproduto)
                    End If
                End If
            Next

            ' The criar key is emptied after use so the same panels are not created again on the
            ' next load.
            If Trim(sscriar) <> "" Then
                INIWrite(sPath, projeto, "criar", "", False)
            End If


            ' The view must be rebuilt before the drag handler is attached, because
            ' AddDocumentManager replaces the view object.
            AddDocumentManager()

            AddHandler view.EndDragging, AddressOf view_drag


            nomeconfig = pastaprojeto + "\TXTs\" + projeto + ".menu"
            Dim transacao As String = ""
            linha1 = ""

            Dim k As Integer = 0
            Dim grupoini As String = ""


            Dim indcol As Integer = 0
            ' Groups are collected into the combo only when it starts empty; later reloads keep
            ' the existing entries and the current selection.
            If igrupo.Items.Count = 0 Then
                igrupo.Items.Add("Todos")
                indcol = 1
            End If
            Dim dscnn As New DataTable
            dscnn.Columns.Add("modulo", GetType(String))
            dscnn.Columns.Add("grupo", GetType(String))


            ' Scans sections panel0 through panel200, 201 in all; a section with a blank modulo
            ' key is skipped.
            For i As Integer = 0 To 200
                sspanel = INIRead(sPath, "panel" + Trim(i), "modulo", "")
                ' A panel shows if it is in the module list, if the user is an admin ("S") and not
                ' master, if the module list is empty and not master, or if login is off. For
                ' example an admin with master False sees every named panel.
                If ((autorizado(sspanel, xxmodulo) Or (xxadm = "S" And Not master) Or (Trim(xxmodulo) = "" And Not master) Or nologin = "True") And (Trim(sspanel) <> "")) Then
                    form_exportar.ListBox1.Items.Add(sspanel)
                    grupoini = INIRead(sPath, "panel" + Trim(i), "grupo", "")
                    If Trim(grupoini) <> "" And indcol = 1 Then
                        Dim incluirgrupo As Boolean = True
                        ' Linear scan so each group name is added to the combo only once.
                        For w As Integer = 0 To igrupo.Items.Count - 1
                            If igrupo.Items(w) = grupoini Then
                                incluirgrupo = False
                                Exit For
                            End If
                        Next
                        If incluirgrupo = True Then igrupo.Items.Add(grupoini)
                    End If

                    If igrupo.Text = "Todos" Or igrupo.Text = grupoini Then

                        If Trim(sspanel) <> "" Then
                            ultimo = i
                        End If
                        Dim drcnn As DataRow = dscnn.NewRow
                        drcnn("modulo") = "panel" + Trim(i)
                        drcnn("grupo") = grupoini
                        dscnn.Rows.Add(drcnn)
                    End If
                End If
            Next
            If linha1 <> "" Then igrupo.Text = linha1

            Dim imgconfig As String
            Dim imgpadrao As String

            imgconfig = pastaprojeto + "\configs\config1.ini"

            imgpadrao = INIRead(imgconfig, "Section", "imagem_padrao", "logonovo.bmp")
            Dim ncontols As Integer = 0
            Dim pimagem As String

            Dim cont As Integer = 0
            ' Rows are in ascending panel index, so tiles are created and docked in that order.
            For cont = 0 To dscnn.Rows.Count - 1
                sspanel = dscnn.Rows(cont)("modulo")


                ' Falls back to the default image when the panel has no image key or its file does
                ' not exist; a bare name (as Form3_panels saves a picked image) is looked up in the images
                ' folder. If imagem_padrao is also blank, img1 stays Nothing.
                pimagem = INIRead(sPath, sspanel, "image", "")
                If pimagem = "" Then pimagem = Application.StartupPath + "\images\" + imgpadrao
                If Not File.Exists(pimagem) AndAlso File.Exists(Application.StartupPath + "\images\" + pimagem) Then pimagem = Application.StartupPath + "\images\" + pimagem
                Dim img1 As Image
                If File.Exists(pimagem) Then
                    img1 = Image.FromFile(pimagem)
                Else
                    ' Second attempt with the default image when the resolved path does not exist.
                    If Trim(imgpadrao) <> "" AndAlso File.Exists(Application.StartupPath + "\images\" + imgpadrao) Then img1 = Image.FromFile(Application.StartupPath + "\images\" + imgpadrao)
                End If

                Dim ncontrol As New PictureEdit
                ncontrol.Name = sspanel
                ncontrol.Image = img1

                ' Stretch size mode is applied unless the project's stretch key reads True.
                If Trim(INIRead(sPath, projeto, "stretch", "")) <> "True" Then
                    ncontrol.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
                End If

                ' Mouse tracking and the context menu are wired only in desenv mode.
                If modo = "desenv" Then AddHandler ncontrol.MouseMove, AddressOf CNupp_Mousemove

                Dim fileName As String
                Dim html As StreamReader
                Dim toolTipItem1 As New DevExpress.Utils.ToolTipItem()

                fileName = Application.StartupPath + "\txts\" + projeto + "\" + sspanel + "_tooltip.memo"
                Dim ttip As String = ""
                ' Each memo line is prefixed with a space and ended with a carriage return, and
                ' any <BR> in the text also becomes a carriage return.
                If File.Exists(fileName) Then
                    html = New StreamReader(fileName)
                    While html.Peek() <> -1
                        ttip += " " + html.ReadLine + ControlChars.Cr
                    End While
                    html.Close()


                    ttip = ttip.Replace("<BR>", ControlChars.Cr)

                    toolTipItem1.Text = ttip

                    Dim toolTip1 As New ToolTip
                    toolTip1.SetToolTip(ncontrol, ttip)

                End If

                view.AddDocument(ncontrol)
                ' The document just added is the last one, so Count - 1 addresses it for the name,
                ' caption and height settings.
                view.Documents(view.Documents.Count - 1).ControlName = sspanel
                view.Documents(view.Documents.Count - 1).Caption = INIRead(sPath, sspanel, "titulo", "")
                ' The altura key applies one height to every tile, and only when it is numeric.
                If IsNumeric(alturadocks) Then
                    TryCast(view.Documents(view.Documents.Count - 1), Document).Height = CInt(alturadocks)
                End If

                AddHandler ncontrol.Click, AddressOf dock_click
                If modo = "desenv" Then ncontrol.ContextMenuStrip = Me.ContextMenuStrip1

                Dim pal As UserLookAndFeel = UserLookAndFeel.Default
                pal.SkinName = "Office 2010 Blue"
                ' Round-robin over the columns: with colunas = 3, tiles go to group1, group2,
                ' group3, group1 and so on. A k of 5 or more matches no case, so no Dock call is
                ' made for that tile.
                Select Case k
                    Case 0
                        view.Controller.Dock(TryCast(view.Documents(view.Documents.Count - 1), Document), group1)
                    Case 1
                        view.Controller.Dock(TryCast(view.Documents(view.Documents.Count - 1), Document), group2)
                    Case 2
                        view.Controller.Dock(TryCast(view.Documents(view.Documents.Count - 1), Document), group3)
                    Case 3
                        view.Controller.Dock(TryCast(view.Documents(view.Documents.Count - 1), Document), group4)
                    Case 4
                        view.Controller.Dock(TryCast(view.Documents(view.Documents.Count - 1), Document), group5)

                End Select
                k = k + 1
                If k > colunas - 1 Then k = 0
                ncontols = ncontols + 1
            Next

            If File.Exists(nomeconfig) Then
            End If
            emcarga = False
        Catch ex As Exception
            ' Any failure in the load ends here with the full exception text, and the remaining
            ' tiles are not built.
            MsgBox("sub layouts: " + ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' Runs after each drag ends and writes the current tile arrangement to the project's .menu
    ''' file.
    ''' </summary>
    Sub view_drag()
        Dim nomeconfig As String

        nomeconfig = pastaprojeto + "\TXTs\" + projeto + ".menu"
        view.SaveLayoutToXml(nomeconfig)

    End Sub

    Private Sub AddDocumentManager()
        ' Controls are gathered from the old documents first and disposed after the old manager.
        ' Their images are disposed too, since Image.FromFile keeps the file locked until the
        ' image is disposed.
        If view IsNot Nothing Then
            Dim antigos As New System.Collections.Generic.List(Of Control)
            For Each d As DevExpress.XtraBars.Docking2010.Views.BaseDocument In view.Documents
                If d.Control IsNot Nothing Then antigos.Add(d.Control)
            Next
            If view.Manager IsNot Nothing Then view.Manager.Dispose()
            For Each c As Control In antigos
                Dim pe As PictureEdit = TryCast(c, PictureEdit)
                Dim imgant As Image = Nothing
                If pe IsNot Nothing Then imgant = pe.Image
                c.Dispose()
                If imgant IsNot Nothing Then imgant.Dispose()
            Next
        End If
        ' A fresh manager and view are made on every call, so handlers attached to the old view do
        ' not carry over.
        Dim Manager As DevExpress.XtraBars.Docking2010.DocumentManager = New DevExpress.XtraBars.Docking2010.DocumentManager()
        view = New WidgetView()
        Manager.View = view
        view.AllowDocumentStateChangeAnimation = DefaultBoolean.True
        ' Groups are created only up to colunas and at most five; higher-numbered group fields
        ' keep whatever object they held before.
        If colunas >= 1 Then
            group1 = New StackGroup
        End If
        If colunas >= 2 Then
            group2 = New StackGroup
        End If
        If colunas >= 3 Then
            group3 = New StackGroup
        End If
        If colunas >= 4 Then
            group4 = New StackGroup
        End If
        If colunas >= 5 Then
            group5 = New StackGroup
        End If

        ' All groups get the same star value, so the columns share the width equally. For example,
        ' with a width of 920 and three columns each gets 900 / 3 = 300.
        Dim largura = Me.Width - 20
        If colunas >= 1 Then
            group1.Length.UnitType = LengthUnitType.Star
            group1.Length.UnitValue = largura / colunas
        End If
        If colunas >= 2 Then
            group2.Length.UnitType = LengthUnitType.Star
            group2.Length.UnitValue = largura / colunas
        End If
        If colunas >= 3 Then
            group3.Length.UnitType = LengthUnitType.Star
            group3.Length.UnitValue = largura / colunas
        End If
        If colunas >= 4 Then
            group4.Length.UnitType = LengthUnitType.Star
            group4.Length.UnitValue = largura / colunas
        End If
        If colunas >= 5 Then
            group5.Length.UnitType = LengthUnitType.Star
            group5.Length.UnitValue = largura / colunas
        End If

        ' A colunas value outside 1 to 5 adds no groups to the view.
        Select Case colunas
            Case 1
                view.StackGroups.AddRange(New StackGroup() {group1})
            Case 2
                view.StackGroups.AddRange(New StackGroup() {group1, group2})
            Case 3
                view.StackGroups.AddRange(New StackGroup() {group1, group2, group3})
            Case 4
                view.StackGroups.AddRange(New StackGroup() {group1, group2, group3, group4})
            Case 5
                view.StackGroups.AddRange(New StackGroup() {group1, group2, group3, group4, group5})
        End Select

        ' The container is set last, after the view and its groups are configured.
        Manager.ContainerControl = Me

    End Sub
    ''' <summary>
    ''' Returns True when nomep matches an entry of the comma list, ignoring case and surrounding
    ''' spaces. For example "Estoque" matches "Vendas, estoque", and an empty list always gives
    ''' False.
    ''' </summary>
    Function autorizado(nomep As String, modulos As String) As Boolean
        autorizado = False
        Dim vmodulos()

        If Trim(modulos) = "" Then
            Return False

        End If
        vmodulos = Split(modulos, ",")


        For i As Integer = 0 To UBound(vmodulos)
            If Trim(LCase(vmodulos(i))) = Trim(LCase(nomep)) Then
                Return True
            End If


        Next
    End Function

    Sub editar()
        ' Works only in desenv mode on the control that was last right-clicked.
        If modo = "desenv" And rightcontrol IsNot Nothing Then


            Dim p1 As DevExpress.XtraEditors.PictureEdit


            ' The control is assigned by implicit conversion, so rightcontrol has to hold a
            ' PictureEdit here.
            p1 = rightcontrol

            If p1 IsNot Nothing Then
                Dim nomepanel As String
                Dim nopath As String
                Dim ix As Integer


                nomepanel = p1.Name
                If Trim(nomepanel) = "" Then Exit Sub

                Form3_panels.Label3.Text = nomepanel


                ' The panel name is passed through Label3 before the modal dialog, and the menu is
                ' rebuilt only after the dialog closes.
                Form3_panels.ShowDialog()

                rightcontrol = Nothing


                ' The rebuild disposes every tile, including the one just edited, before
                ' recreating them from the INI.
                layouts(1)
                nopath = pastaprojeto + "\TXTs\" + projeto + ".menu"
                view.SaveLayoutToXml(nopath)


                If File.Exists(nopath) Then
                End If
            End If

        End If

    End Sub


    ''' <summary>
    ''' Returns its argument unchanged.
    ''' </summary>
    Function repq(str As String) As String
        repq = str

    End Function


    Private Sub LinkLabel6_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        Dim aProcess As New Process
        ' The process is started with a web address as its file name, so the shell opens it with
        ' the default handler.
        aProcess.StartInfo.FileName = "www.produto.example/QuaviNo/QuaviNo.html"
        aProcess.Start()

    End Sub

    ''' <summary>
    ''' The connection is opened here and never closed in this function. It stays open while the
    ''' returned reader is used, and closing the reader also closes it.
    ''' </summary>
    Function ExecutaSQLDataReadero(sql As String, constring As String) As System.Data.OleDb.OleDbDataReader
        '02/09/2010
        Dim cnn As New Data.OleDb.OleDbConnection(constring)
        Dim scm As New Data.OleDb.OleDbCommand(sql, cnn)
        ' OleDb command timeouts are in seconds, so this allows 5000 seconds.
        scm.CommandTimeout = 5000
        cnn.Open()
        ExecutaSQLDataReadero = scm.ExecuteReader(Data.CommandBehavior.CloseConnection)

    End Function

End Class

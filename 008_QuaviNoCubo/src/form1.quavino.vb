Imports DevExpress.XtraCharts
Imports System.Globalization
Imports System.Threading

' The members of form1 that quavinoapp.exe (010) and quavinocubo.exe (008) call and that no copy of
' form1 holds, written from their callers. Module globals that the callers reach as form1.X are
' handed through to Module1.
Partial Public Class form1

    Public Property sPath As String
        Get
            Return Module1.sPath
        End Get
        Set(value As String)
            Module1.sPath = value
        End Set
    End Property

    Public Property sPath1 As String
        Get
            Return Module1.sPath1
        End Get
        Set(value As String)
            Module1.sPath1 = value
        End Set
    End Property

    Public Property pastaprojeto As String
        Get
            Return Module1.pastaprojeto
        End Get
        Set(value As String)
            Module1.pastaprojeto = value
        End Set
    End Property

    Public ReadOnly Property spathg As String
        Get
            Return Module1.spathg
        End Get
    End Property

    Public Property conexaou As String
        Get
            Return Module1.conexaou
        End Get
        Set(value As String)
            Module1.conexaou = value
        End Set
    End Property

    Public Property sqlu As String
        Get
            Return Module1.sqlu
        End Get
        Set(value As String)
            Module1.sqlu = value
        End Set
    End Property

    Public Property commandline As String
        Get
            Return Module1.commandline
        End Get
        Set(value As String)
            Module1.commandline = value
        End Set
    End Property

    ''' <summary>Shows in the status bar the dimensions filtered in the cube grid of the current tab.</summary>
    Sub mostra_filtro()
        Dim filtrados As New List(Of String)
        Dim f As Form_ccubex = TryCast(tabp.Controls("form_ccubex"), Form_ccubex)
        If f IsNot Nothing Then
            For Each d As CCubeX4.CubeDim In f.dcube1n(f).Cube.Dims
                If d.HasFilter Then filtrados.Add(d.Caption)
            Next
        End If
        statusfiltros.Text = acha_idioma("Filtros: ", Nothing) & String.Join(", ", filtrados)
    End Sub

    ''' <summary>After a cube is (re)opened on the current tab.</summary>
    Sub afteropen()
        mostra_filtro()
    End Sub

    ''' <summary>Puts the outside (filter) dimensions of the current tab's cube grids in caption order.</summary>
    Sub reordena()
        Dim f As Form_ccubex = TryCast(tabp.Controls("form_ccubex"), Form_ccubex)
        If f Is Nothing Then Exit Sub
        For Each grade As AxCCubeX4.AxContourCubeX In {f.dcube1, f.dcube1a, f.dcube1b, f.dcube1c}
            Dim dims = grade.Cube.GetAxisDims(CCubeX4.TxDimAxis.xda_outside)
            Dim nomes As New List(Of String)
            For Each d As CCubeX4.CubeDim In dims
                nomes.Add(d.Caption & vbTab & d.Name)
            Next
            nomes.Sort()
            For Each n In nomes
                grade.Cube.Dims(Split(n, vbTab)(1)).MoveTo(CCubeX4.TxDimAxis.xda_outside, -1)
            Next
        Next
    End Sub

    ''' <summary>The control named nome on the tab page (searched in its children too), or Nothing.</summary>
    Function acha_controle(nome As String, pagina As Control) As Control
        Dim achados = pagina.Controls.Find(nome, True)
        If achados.Length > 0 Then Return achados(0)
        Return Nothing
    End Function

    ''' <summary>Opens the chart editor for the chart tile under the mouse, without reloading its data.</summary>
    Sub editar1()
        If TypeOf rightcontrol Is ChartControl And modo = "desenv" Then
            vgauge = CType(rightcontrol, ChartControl).Name
            Timer1.Enabled = False
            Timer2.Enabled = False
            form9_chart.Close()
            form9_chart.ShowDialog()
            le_timer()
        End If
    End Sub

    ''' <summary>False until Form_tfiltro has loaded the filters once (it reloads only then).</summary>
    Public primeiravez As Boolean = False

    ' Menu items and the group that the dashboard forms of 010 show or hide.
    Friend WithEvents IdiomaToolStripMenuItem As New ToolStripMenuItem
    Friend WithEvents EditarManualOnlineToolStripMenuItem As New ToolStripMenuItem
    Friend WithEvents PowerPointToolStripMenuItem As New ToolStripMenuItem
    Friend WithEvents PdfToolStripMenuItem1 As New ToolStripMenuItem
    Friend WithEvents ZoomToolStripMenuItem24 As New ToolStripMenuItem
    Friend WithEvents NavBarGroup2 As New DevExpress.XtraNavBar.NavBarGroup

    Public Function connstring() As String
        Return Module1.connstring()
    End Function

    Public Function oconexao(Optional conexao As String = "", Optional tipo As String = "", Optional tipo1 As String = "", Optional etl As String = "") As Object
        Return Module1.oconexao(conexao, tipo, tipo1, etl)
    End Function

    Public Function ocommand(Optional query1 As String = "", Optional connx As Object = Nothing, Optional tipo As String = "", Optional strin As String = "", Optional tipo2 As String = "", Optional etl As String = "") As Object
        Return Module1.ocommand(query1, connx, tipo, strin, tipo2, etl)
    End Function

    Public Function odatareader(commandx As Object, Optional tipo2 As String = "") As Object
        Return Module1.odatareader(commandx, tipo2)
    End Function

    ''' <summary>Runs sql on conn (a new connection to constring when none is given) and returns the open reader.</summary>
    Public Function ExecutaSQLDataReader(sql As String, constring As String, Optional tipo2 As String = "", Optional mostra As Boolean = True, Optional conn As Object = Nothing) As Object
        If conn Is Nothing Then conn = oconexao(constring, "", tipo2)
        Return Module1.ExecutaSQLDataReader(sql, constring, tipo2, mostra, conn)
    End Function

    ''' <summary>As ExecutaSQLDataReader, on conexaou when conex is empty.</summary>
    Public Function odatareader1(query As String, Optional conex As String = "", Optional tipo As String = "", Optional mostra As Boolean = True) As Object
        If Trim(conex) = "" Then conex = conexaou
        Return ExecutaSQLDataReader(query, conex, tipo, mostra)
    End Function

    ''' <summary>The connection string saved under a connection name (nome_stringODBC), else constr.</summary>
    Public Function conexao_nome(constr As String) As String
        Dim s As String = INIRead(spath, constr, "nome_stringODBC", "", True, False)
        If Trim(s) = "" Then Return constr
        Return s
    End Function

    ''' <summary>Sets the thread's culture from the project's "culture" key (PT-BR, EN, ES ...).</summary>
    Sub idiomam()
        Dim local As String = UCase(Trim(INIRead(spath, projeto, "culture", "PT-BR", False, False)))
        If local = "CN" Then local = "zh-CN"
        Dim c As New CultureInfo(local)
        Thread.CurrentThread.CurrentCulture = c
        Thread.CurrentThread.CurrentUICulture = c
    End Sub

    ''' <summary>Opens the tab editor (Form5_abas) with the timers stopped.</summary>
    Sub editaabas()
        Timer1.Stop()
        Timer2.Stop()
#If FENRAVEL Then
        form5n_abas.ShowDialog()
#Else
        Form5_abas.ShowDialog()
#End If
        le_timer()
    End Sub

    ''' <summary>
    ''' Copies Src into Dest recursively, overwriting files; with aaba, folders whose path holds
    ''' "tabpage" are skipped (as Form_exportar.CopyDirectory of 018).
    ''' </summary>
    Function CopyDirectory(ByVal Src As String, ByVal Dest As String, Optional ByVal bQuiet As Boolean = False, Optional aaba As Boolean = False) As Boolean
        Try
            If Not IO.Directory.Exists(Dest) Then IO.Directory.CreateDirectory(Dest)
            If Dest.Substring(Dest.Length - 1, 1) <> IO.Path.DirectorySeparatorChar Then Dest = Dest + IO.Path.DirectorySeparatorChar
            For Each File As String In IO.Directory.GetFileSystemEntries(Src)
                If IO.Directory.Exists(File) Then
                    If aaba And InStr(LCase(File), "tabpage") > 0 Then Continue For
                    CopyDirectory(File, Dest & IO.Path.GetFileName(File), True, aaba)
                Else
                    IO.File.Copy(File, Dest & IO.Path.GetFileName(File), True)
                End If
            Next
            Return True
        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
            Return False
        End Try
    End Function
    ' ---- handlers that nothing wired ----

    ''' <summary>Sizes the tabs and panels to the window as Form1_shown does, then places the navbar.</summary>
    Private Sub form1_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If TabControl1 Is Nothing Then Exit Sub
        TabControl1.Height = Me.Height - 100
        TabControl1.Width = Me.Width - 20
        Panel1.Width = TabControl1.Width
        TableLayoutPanel1.Width = TabControl1.Width
        MenuStrip1.Width = Me.Width
        CorrectNavbarPosition()
    End Sub

    ''' <summary>A refresh interval typed in the combo (minutes or hh:mm) is kept, as a picked one is.</summary>
    Private Sub ToolStripComboBox1_LostFocus(sender As Object, e As EventArgs) Handles ToolStripComboBox1.LostFocus
        INIWrite(pastaprojeto & "\Configs\config_" & projeto & ".ini", projeto, "rtimer", ToolStripComboBox1.Text, False)
        le_timer()
    End Sub

    ''' <summary>"Sincronizar WEB" of the tab menu: publishes the project (Publicar).</summary>
    Private Sub SincronizarWEBToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SincronizarWEBToolStripMenuItem.Click
        Publicar.ShowDialog()
    End Sub
End Class

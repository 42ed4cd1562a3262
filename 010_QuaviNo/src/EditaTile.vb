''' <summary>
''' Dialog that edits one tile's title, font name, font size and vertical and horizontal text
''' position, all stored in the layout.ini of the currently selected tab page under the entry for
''' the control name given to the constructor. Load builds the file path, fills the font list and
''' reads the saved values into the controls. OK writes every value back and closes the dialog,
''' while Cancel closes it without writing. OK uses the path built in Load, so Load must run first.
''' </summary>
Public Class EditaTile
    Private controlName As String = ""
    Private iniPath As String = ""
    Sub New(ByVal _controlName As String)
        MyBase.New()
        InitializeComponent()
        controlName = _controlName
    End Sub

    Private Sub EditaTile_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If String.IsNullOrWhiteSpace(controlName) Then
            MessageBox.Show("Erro: Nome do controle não repassado no construtor do Form")
            Me.Close()
        End If

        For Each _Fonte As FontFamily In FontFamily.Families
            Me.cbNomeFonte.Items.Add(_Fonte.Name)
        Next

        ' The folder number is one more than the zero-based selected tab index, so index 0 gives
        ' "Tabpage1" and a path ending in "\ini\Tabpage1\layout.ini".
        Dim sPasta As String = "Tabpage" & Trim(CStr(form1.TabControl1.SelectedTabPageIndex + 1))
        Me.iniPath = pastaprojeto & "\" & pasta & "\ini\" & sPasta & "\layout.ini"

        Me.tbTitulo.Text = INI.INIRead(iniPath, controlName, TileProperties.Titulo, "", False, False)
        Me.cbNomeFonte.Text = INI.INIRead(iniPath, controlName, TileProperties.NomeFonte, "", False, False)
        Me.cbTamanhoFonte.Text = INI.INIRead(iniPath, controlName, TileProperties.TamanhoFonte, "", False, False)

        Dim posicaoVertical As Object = INI.INIRead(iniPath, controlName, TileProperties.PosicaoVertical, "", False, False)
        Dim posicaoHorizontal As Object = INI.INIRead(iniPath, controlName, TileProperties.PosicaoHorizontal, "", False, False)

        ' Any stored value other than Fundo, including an empty or missing one, selects Topo.
        If posicaoVertical = Posicao.Fundo Then
            rbFundo.Checked = True
        Else
            rbTopo.Checked = True
        End If

        ' Anything other than Direita or Centro, including an empty or missing value, falls back
        ' to Esquerda.
        If posicaoHorizontal = Posicao.Direita Then
            rbDireita.Checked = True
        ElseIf posicaoHorizontal = Posicao.Centro Then
            rbCentro.Checked = True
        Else
            rbEsquerda.Checked = True
        End If


    End Sub

    Private Sub btOk_Click(sender As Object, e As EventArgs) Handles btOk.Click

        INI.INIWrite(iniPath, controlName, TileProperties.Titulo, Me.tbTitulo.Text, False)
        INI.INIWrite(iniPath, controlName, TileProperties.NomeFonte, Me.cbNomeFonte.Text, False)
        INI.INIWrite(iniPath, controlName, TileProperties.TamanhoFonte, Me.cbTamanhoFonte.Text, False)

        ' The same Posicao strings that Load compares against are written here, so a saved choice
        ' is restored exactly when the dialog is reopened.
        If rbFundo.Checked Then
            INI.INIWrite(iniPath, controlName, TileProperties.PosicaoVertical, Posicao.Fundo, False)
        Else
            INI.INIWrite(iniPath, controlName, TileProperties.PosicaoVertical, Posicao.Topo, False)
        End If

        If rbDireita.Checked Then
            INI.INIWrite(iniPath, controlName, TileProperties.PosicaoHorizontal, Posicao.Direita, False)
        ElseIf rbCentro.Checked Then
            INI.INIWrite(iniPath, controlName, TileProperties.PosicaoHorizontal, Posicao.Centro, False)
        Else
            INI.INIWrite(iniPath, controlName, TileProperties.PosicaoHorizontal, Posicao.Esquerda, False)
        End If


        Me.Close()
    End Sub

    Private Sub btCancela_Click(sender As Object, e As EventArgs) Handles btCancela.Click
        Me.Close()
    End Sub
End Class

''' <summary>
''' Key names under which each tile setting is stored in layout.ini.
''' </summary>
Class TileProperties
    Public Shared ReadOnly Titulo As String = "tileTitulo"
    Public Shared ReadOnly NomeFonte As String = "tileNomeFonte"
    Public Shared ReadOnly TamanhoFonte As String = "tileTamanhoFonte"
    Public Shared Property PosicaoVertical As String = "posVertical"
    Public Shared Property PosicaoHorizontal As String = "posHorizontal"
End Class

''' <summary>
''' Text values stored for the position keys and compared on load.
''' </summary>
Class Posicao
    Public Shared ReadOnly Centro As String = "Centro"
    Public Shared ReadOnly Direita As String = "Direita"
    Public Shared ReadOnly Esquerda As String = "Esquerda"
    Public Shared ReadOnly Topo As String = "Topo"
    Public Shared ReadOnly Fundo As String = "Fundo"
End Class

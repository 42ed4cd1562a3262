''' <summary>
''' A dialog that edits one tile's title, font name, font size and vertical and horizontal position,
''' all stored in a layout.ini section named after the control passed to the constructor. On load it
''' fills the font list, builds the ini path from the selected tab page, and copies the saved values
''' into the controls. OK writes every value back to the same path and section, then closes. Cancel
''' closes without writing. Keys come from TileProperties and values from Posicao.
''' </summary>
Public Class EditaTile
    Private controlName As String = ""
    Private iniPath As String = ""

    Public Sub New(_controlName As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' The name becomes the ini section for every read and write, so it must be set before Load
        ' runs.
        controlName = _controlName

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub EditaTile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim abaativa As String
        If String.IsNullOrWhiteSpace(controlName) Then
            MessageBox.Show("Erro: Nome do controle não repassado no construtor do Form")
            Me.Close()
        End If

        For Each fontFamily In System.Drawing.FontFamily.Families
            cbNomeFonte.Items.Add(fontFamily.Name)
        Next

        ' The tab index is zero-based, so index 0 gives "Tabpage1" and the file
        ' ...\ini\Tabpage1\layout.ini.
        abaativa = "Tabpage" & Trim(nform.TabControl1.SelectedTabPageIndex + 1)
        iniPath = pastaprojeto & "\" & pasta & "\ini\" & abaativa & "\layout.ini"

        tbTitulo.Text = INIRead(iniPath, controlName, TileProperties.Titulo, "", False, False)
        cbNomeFonte.Text = INIRead(iniPath, controlName, TileProperties.NomeFonte, "", False, False)
        cbTamanhoFonte.Text = INIRead(iniPath, controlName, TileProperties.TamanhoFonte, "", False, False)

        Dim posVertical, posHorizontal
        posVertical = INIRead(iniPath, controlName, TileProperties.PosicaoVertical, "", False, False)
        posHorizontal = INIRead(iniPath, controlName, TileProperties.PosicaoHorizontal, "", False, False)

        ' Any stored value other than "Fundo", such as an empty one, selects Topo.
        If posVertical = Posicao.Fundo Then
            rbFundo.Checked = True
        Else
            rbTopo.Checked = True
        End If
        ' Values other than "Direita" or "Centro" fall back to Esquerda.
        If posHorizontal = Posicao.Direita Then
            rbDireita.Checked = True
        ElseIf posHorizontal = Posicao.Centro Then
            rbCentro.Checked = True
        Else
            rbEsquerda.Checked = True
        End If
    End Sub

    Private Sub btOk_Click(sender As Object, e As EventArgs) Handles btOk.Click
        INIWrite(iniPath, controlName, TileProperties.Titulo, tbTitulo.Text, False)
        INIWrite(iniPath, controlName, TileProperties.NomeFonte, cbNomeFonte.Text, False)
        INIWrite(iniPath, controlName, TileProperties.TamanhoFonte, cbTamanhoFonte.Text, False)

        ' Only the fixed Posicao strings are written, so the comparisons made on load will match
        ' them.
        If rbFundo.Checked Then
            INIWrite(iniPath, controlName, TileProperties.PosicaoVertical, Posicao.Fundo, False)
        Else
            INIWrite(iniPath, controlName, TileProperties.PosicaoVertical, Posicao.Topo, False)
        End If

        If rbDireita.Checked Then
            INIWrite(iniPath, controlName, TileProperties.PosicaoHorizontal, Posicao.Direita, False)
        ElseIf rbCentro.Checked Then
            INIWrite(iniPath, controlName, TileProperties.PosicaoHorizontal, Posicao.Centro, False)
        Else
            INIWrite(iniPath, controlName, TileProperties.PosicaoHorizontal, Posicao.Esquerda, False)
        End If

        Me.Close()
    End Sub

    Private Sub btCancela_Click(sender As Object, e As EventArgs) Handles btCancela.Click
        Me.Close()
    End Sub
End Class

''' <summary>
''' Key names used inside the control's section of layout.ini.
''' </summary>
Class TileProperties
    Public Shared ReadOnly Titulo As String = "tileTitulo"
    Public Shared ReadOnly NomeFonte As String = "tileNomeFonte"
    Public Shared ReadOnly TamanhoFonte As String = "tileTamanhoFonte"
    Public Shared Property PosicaoVertical As String = "posVertical"
    Public Shared Property PosicaoHorizontal As String = "posHorizontal"
End Class

''' <summary>
''' Position values stored under the two position keys and compared against them exactly on load.
''' </summary>
Class Posicao
    Public Shared ReadOnly Centro As String = "Centro"
    Public Shared ReadOnly Direita As String = "Direita"
    Public Shared ReadOnly Esquerda As String = "Esquerda"
    Public Shared ReadOnly Topo As String = "Topo"
    Public Shared ReadOnly Fundo As String = "Fundo"
End Class

' Holds application-wide state in public module fields, chooses a window icon from the project
' folder, and wraps ClsCrypto so that the INI module can encrypt and decrypt values.
Imports MenuMelleTecBI.Form1

Module Module1

    Public asistema As String

    Public vlabel As Label

    Public Clabel As ComboBox
    Public vgauge As String
    Public vpic As PictureBox
    Public vcarrega As Boolean
    Public sPath1 As String
    Public projeto, projeto1 As String
    Public modo As String
    Public pasta As String
    Public sqlu As String
    Public conexaou As String
    Public free As Boolean = False
    Public xadm As String = ""
    Public xger As String = ""
    Public perfildesenv As String = ""
    Public master As Boolean = False
    Public menuu As String

    Public vdoub As Boolean = False

    Public tabp As TabPage
    Public Function fico() As Icon
        Dim fic As Icon
        Dim nomefic As String
        Dim ficini1 As String
        ficini1 = Form1.pastaprojeto & "\configs\config1.ini"
        nomefic = INIRead(ficini1, "Section", "icone_padrao", "")

        ' The icon named by icone_padrao in configs\config1.ini comes first, and <projeto>.ico in
        ' the project folder is the fallback. projeto must therefore be set before this is called.
        If System.IO.File.Exists(Form1.pastaprojeto & "\images\" & nomefic) Then
            Return New Icon(Form1.pastaprojeto & "\images\" & nomefic)
        ElseIf System.IO.File.Exists(Form1.pastaprojeto & "\" & projeto & ".ico") Then
            Return New Icon(Form1.pastaprojeto & "\" & projeto & ".ico")
        Else
            ' When neither file exists, the unassigned fic is returned, which is Nothing.
            Return fic
        End If

    End Function

    Public Function cifrar(ByVal txt As String) As String
        Dim j As New ClsCrypto
        Return j.clsCrypto(txt, True)
    End Function
    Public Function decifrar(ByVal txt As String) As String
        Try
            Dim j As New ClsCrypto
            Return j.clsCrypto(txt, False)
        Catch ex As Exception
            Return txt
        End Try

    End Function
End Module

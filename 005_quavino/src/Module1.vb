''' <summary>
''' quavino.exe's part of 010's Module1: the globals that SplashScreen and the linked INI module
''' (010_QuaviNo/src/INI.vb) use, with the same declarations, and cifrar/decifrar/pconfig as there.
''' </summary>
Module Module1
    Public clines As String() = Nothing
    Public cclines As String = ""
    Public slines As String = ""
    Public lines As String() = Nothing
    Public dconexao As Boolean = False
    Public pastaprojeto As String = Application.StartupPath
    Public spathg As String = pastaprojeto & "\configs\config_geral.ini"
    Public projeto As String, modo As String, pasta As String

    Public Function cifrar(ByVal txt As String) As String
        Dim cr As New ClsCrypto
        Return cr.clsCrypto(txt, True)
    End Function

    Function decifrar(ByVal txt As String) As String
        Try
            Dim cr As New ClsCrypto
            Return cr.clsCrypto(txt, False)
        Catch ex As Exception
            Return txt
        End Try
    End Function

    Public Function pconfig() As String
        pconfig = pastaprojeto & "\Configs\config_" & projeto & ".ini"
    End Function
End Module

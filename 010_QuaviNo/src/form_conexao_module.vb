''' <summary>
''' Records which database client the current project uses, as flags in the INI file sPath under the
''' section Module1.projeto. The sub first sets every client flag to False, then sets only the flag
''' matching the requested type to True, so at most one flag ends up True.
''' </summary>
Module form_conexao_module
    Public Sub grava_tipobanco(ByVal tipo As String)
        ' All flags are cleared before the Select so the choice stays exclusive; otherwise a flag
        ' set by an earlier call would stay True next to the new one.
        INI.INIWrite(sPath, Module1.projeto, "sqlclient", False, False)
        INI.INIWrite(sPath, Module1.projeto, "mysqlclient", False, False)
        INI.INIWrite(sPath, Module1.projeto, "oracleclient", False, False)
        INI.INIWrite(sPath, Module1.projeto, "postgreclient", False, False)
        INI.INIWrite(sPath, Module1.projeto, "firebirdclient", False, False)
        INI.INIWrite(sPath, Module1.projeto, "Sybase", False, False)
        INI.INIWrite(sPath, Module1.projeto, "advantageclient", False, False)
        INI.INIWrite(sPath, Module1.projeto, "oledb", False, False)
        INI.INIWrite(sPath, Module1.projeto, "odbc", False, False)
        INI.INIWrite(sPath, Module1.projeto, "sqlite", False, False)

        ' The match ignores case because of LCase, so "MySQL" sets mysqlclient. A short name is
        ' mapped to a longer key, as "postgre" becomes postgreclient. An unmatched or empty tipo
        ' leaves every flag False.
        Select Case LCase(tipo)
            Case "odbc"
                INI.INIWrite(sPath, Module1.projeto, "odbc", True, False)
            Case "oledb"
                INI.INIWrite(sPath, Module1.projeto, "oledb", True, False)
            Case "sql"
                INI.INIWrite(sPath, Module1.projeto, "sqlclient", True, False)
            Case "sqlite"
                INI.INIWrite(sPath, Module1.projeto, "sqlite", True, False)
            Case "mysql"
                INI.INIWrite(sPath, Module1.projeto, "mysqlclient", True, False)
            Case "postgre"
                INI.INIWrite(sPath, Module1.projeto, "postgreclient", True, False)
            Case "firebird"
                INI.INIWrite(sPath, Module1.projeto, "firebirdclient", True, False)
            Case "sybase"
                INI.INIWrite(sPath, Module1.projeto, "Sybase", True, False)
            Case "oracle"
                INI.INIWrite(sPath, Module1.projeto, "oracleclient", True, False)
        End Select

    End Sub
End Module

''' <summary>
''' Records which database client a project uses as boolean flags in the project's section of the
''' INI file at sPath. Every known flag is first written as False, and then the one matching tipo,
''' compared case-insensitively, is set True, so at most one flag stays set. The tipo names differ
''' from the keys: for example, "sql" sets sqlclient. Any unmatched tipo, including "advantage",
''' leaves every flag False.
''' </summary>
Module form_conexao_module
  Public Sub grava_tipobanco(tipo As String)
    INI.INIWrite(sPath, projeto, "sqlclient", False, False)
    INI.INIWrite(sPath, projeto, "mysqlclient", False, False)
    INI.INIWrite(sPath, projeto, "oracleclient", False, False)
    INI.INIWrite(sPath, projeto, "postgreclient", False, False)
    INI.INIWrite(sPath, projeto, "firebirdclient", False, False)
    INI.INIWrite(sPath, projeto, "Sybase", False, False)
    INI.INIWrite(sPath, projeto, "advantageclient", False, False)
    INI.INIWrite(sPath, projeto, "oledb", False, False)
    INI.INIWrite(sPath, projeto, "odbc", False, False)
    INI.INIWrite(sPath, projeto, "sqlite", False, False)
    Select Case LCase(tipo)
      Case "odbc"
        INI.INIWrite(sPath, projeto, "odbc", True, False)
      Case "oledb"
        INI.INIWrite(sPath, projeto, "oledb", True, False)
      Case "sql"
        INI.INIWrite(sPath, projeto, "sqlclient", True, False)
      Case "sqlite"
        INI.INIWrite(sPath, projeto, "sqlite", True, False)
      Case "mysql"
        INI.INIWrite(sPath, projeto, "mysqlclient", True, False)
      Case "postgre"
        INI.INIWrite(sPath, projeto, "postgreclient", True, False)
      Case "firebird"
        INI.INIWrite(sPath, projeto, "firebirdclient", True, False)
      Case "sybase"
        INI.INIWrite(sPath, projeto, "Sybase", True, False)
      Case "oracle"
        INI.INIWrite(sPath, projeto, "oracleclient", True, False)
    End Select
  End Sub

End Module

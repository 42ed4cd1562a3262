' Reads a per-tab options file and returns the value stored for a given key, or a fixed marker
' when the caller is outside the cube.
Partial Public Class form1
    Inherits System.Windows.Forms.Form

    Public Function temdata(tipo As String, str As String, xbi As String) As String

        Dim retorno As String = ""
        ' SelectedTabPageIndex is zero-based, so index 0 yields "Tabpage1"; a positive result from
        ' acha_tabn replaces it.
        Dim tabpagem As String = "Tabpage" & Trim(Me.TabControl1.SelectedTabPageIndex + 1)

        Try
            Dim itabpage As Integer = Trim(acha_tabn(tabp.Text))
            If itabpage > 0 Then
                tabpagem = "Tabpage" & Trim(itabpage)
            End If
        Catch ex As Exception

        End Try

        ' Example: tab "Tabpage1" with str "x" gives ...\ini\Tabpage1\<vgauge>_x_dataopcoes.ini.
        Dim enderecoopcoes As String = pastaprojeto & "\" & pasta & "\ini\" & tabpagem & "\" & vgauge & "_" & str & "_dataopcoes.ini"

        If System.IO.File.Exists(enderecoopcoes) Then

            Using arquivo As System.IO.StreamReader = New System.IO.StreamReader(enderecoopcoes, System.Text.Encoding.Default)

            While arquivo.Peek() <> -1

                Dim str1 As String = arquivo.ReadLine()

                If Trim(str1) <> "" Then

                    Dim strspl() As String = Split(str1, "|")

                    ' The first line whose key matches decides the result; any later duplicates
                    ' are never read.
                    If Trim(LCase(strspl(0))) = Trim(LCase(tipo)) Then
                        ' This match is case-sensitive, so a flag such as "true" leaves the result
                        ' empty.
                        If Trim(strspl(1)) = "True" Then
                            If xbi = "cubo" Then
                                retorno = Trim(strspl(2))
                            Else
                                retorno = "fora do cubo"
                            End If
                        End If

                        arquivo.Close()
                        Return retorno
                    End If

                End If

            End While

            End Using

        Else
            retorno = ""
        End If

        ' Reached with "" when the file is missing or no key matched.
        Return retorno

    End Function

End Class

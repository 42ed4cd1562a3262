' Looks up a record line by key in a text file and returns the whole line. Both functions share
' the same logic and differ only in the file they open. When TextBox7 is blank, they read a
' semicolon-separated ini for a tab page under the startup folder. Otherwise they read a
' comma-separated file in the cube folder named by TextBox7.
Imports System.IO
Imports System.Text

Partial Public Class Form_bi
	Inherits System.Windows.Forms.Form

	Function acha_valor(ByVal txt As String, ByVal tabpn As String) As String
		Dim achei As String = ""
		Dim caminho As String = ""

		If Trim(TextBox7.Text) = "" Then
			' A blank tabpn falls back to the selected tab index plus one, so index 0 gives
			' Tabpage1.
			caminho = Application.StartupPath & "\" & pasta & "\ini\Tabpage" & IIf(Trim(tabpn) = "", Trim(CStr(form1.TabControl1.SelectedTabPageIndex + 1)), tabpn) & "\" & vgauge & "_valores.ini"
		Else
			caminho = form1.caminhocubo & "\" & TextBox7.Text & "\facts.txt"
		End If
		If File.Exists(caminho) Then		'VERIFICA SE O ARQUIVO TEXTO EXISTE 
			Dim linhaLeitura As String
			Dim quebra() As String
			Dim sr As StreamReader = New StreamReader(caminho, Encoding.Default)
			While sr.Peek <> -1
				linhaLeitura = sr.ReadLine()
				If Trim(TextBox7.Text) = "" Then
					quebra = Split(linhaLeitura, ";")
				Else
					quebra = Split(linhaLeitura, ",")
				End If
				' The first matching line wins; later duplicates are never read.
				If Trim(quebra(0)) = Trim(txt) Then   ' a primeira coluna e o col_id
					achei = linhaLeitura
					sr.Close()
					Return achei
				End If
			End While
			sr.Close()
		End If
		' An empty result means a missing file or no match.
		Return achei

	End Function

	Function acha_dim(ByVal txt As String, ByVal tabpn As String) As String
		Dim achei As String = ""
		Dim caminho As String = ""

		If Trim(TextBox7.Text) = "" Then
			caminho = Application.StartupPath & "\" & pasta & "\ini\Tabpage" & IIf(Trim(tabpn) = "", Trim(CStr(form1.TabControl1.SelectedTabPageIndex + 1)), tabpn) & "\" & vgauge & "_dimension.ini"
		Else
			' Same lookup as acha_valor, but on the dimension file.
			caminho = form1.caminhocubo & "\" & TextBox7.Text & "\dimension.txt"
		End If
		If File.Exists(caminho) Then		'VERIFICA SE O ARQUIVO TEXTO EXISTE 
			Dim linhaLeitura As String
			Dim quebra() As String
			Dim sr As StreamReader = New StreamReader(caminho, Encoding.Default)
			While sr.Peek <> -1
				linhaLeitura = sr.ReadLine()
				If Trim(TextBox7.Text) = "" Then
					quebra = Split(linhaLeitura, ";")
				Else
					quebra = Split(linhaLeitura, ",")
				End If
				If Trim(quebra(0)) = Trim(txt) Then   ' a primeira coluna e o col_id
					achei = linhaLeitura
					sr.Close()
					Return achei
				End If
			End While
			sr.Close()
		End If
		Return achei

	End Function

End Class

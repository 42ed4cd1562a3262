Imports System.IO
Imports DevExpress.Utils.Drawing

''' <summary>
''' Borderless login window with rounded corners that shows a project logo, can take credentials
''' from the command line, and checks them against a user table before publishing the login through
''' shared variables and closing.
''' </summary>
Public Class LoginForm

    ''' <summary>
    ''' Win32 GDI call that builds a rounded-rectangle region and returns its handle; the last two
    ''' arguments set the corner ellipse size, 20 by 20 pixels here.
    ''' </summary>
    Private Declare Function CreateRoundRectRgn Lib "Gdi32" (ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer, ByVal X3 As Integer, ByVal Y3 As Integer) As Integer
    Private Sub LoginForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim local_O As String = ""

        Me.FormBorderStyle = FormBorderStyle.None

        ' Deixa os cantos fomarndo ângulo'
        Dim R As IntPtr = New IntPtr(CreateRoundRectRgn(0, 0, Me.Width, Me.Height, 20, 20))
        Me.Region = Region.FromHrgn(R)
        Me.Region.ReleaseHrgn(R)

        ' Uses the config file in the Configs subfolder when it exists, otherwise the one directly
        ' in the startup folder.
        If Not File.Exists(Application.StartupPath & "\Configs\config_" & projeto & ".ini") Then
            local_O = Application.StartupPath & "\config_" & projeto & ".ini"
        Else
            local_O = Application.StartupPath & "\Configs\config_" & projeto & ".ini"
        End If

        Dim logo2 As String = INIRead(local_O, projeto, "logo2", "")
        Dim logo1 = INIRead(local_O, projeto, "logo1", "")

        ' Logo lookup order: logo2, then logo1 under images, then the same two names in the
        ' project folder, then the default icon in the project subfolder and then in the project
        ' folder; if none exists the PictureBox keeps its design-time image.
        If File.Exists(pastaprojeto & "\images\" & logo2) Then
            PictureBox.Load(pastaprojeto & "\images\" & logo2)
        ElseIf File.Exists(pastaprojeto & "\images\" & logo1) Then
            PictureBox.Load(pastaprojeto & "\images\" & logo1)
        ElseIf File.Exists(pastaprojeto & "\" & logo2) Then
            PictureBox.Load(pastaprojeto & "\" & logo2)
        ElseIf File.Exists(pastaprojeto & "\" & logo1) Then
            PictureBox.Load(pastaprojeto & "\" & logo1)
        ElseIf File.Exists(pastaprojeto & "\" & projeto & "\logotipo_icone.png") Then
            PictureBox.Load(pastaprojeto & "\" & projeto & "\logotipo_icone.png")
        ElseIf File.Exists(pastaprojeto & "\logotipo_icone.png") Then
            PictureBox.Load(pastaprojeto & "\logotipo_icone.png")
        End If

        ' Example: "app.exe /x /login=ana /pass=123" splits into "app.exe ", "x ", "login=ana ",
        ' "pass=123"; the loop starts at index 2, so the first two pieces are ignored.
        Dim ci() As String = Split(commandline, "/")

        For i = 2 To UBound(ci)
            ' Matching is a case-insensitive substring test, and the value is the trimmed text
            ' after the first "=".
            If InStr(LCase(ci(i)), "login") > 0 Then
                Dim posicao As Integer = InStr(ci(i), "=")
                If posicao > 0 Then
                    UsernameTextBox.Text = Trim(Mid(ci(i), posicao + 1))
                End If
            End If

            If InStr(LCase(ci(i)), "pass") > 0 Then
                Dim posicao As Integer = InStr(ci(i), "=")
                If posicao > 0 Then
                    PasswordTextBox.Text = Trim(Mid(ci(i), posicao + 1))
                    ' Login is attempted as soon as a password argument is seen, so a login
                    ' argument must come earlier or the empty-field message appears.
                    ok_Click(Nothing, Nothing)
                End If
            End If
        Next

    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles Button3.Click

        Try
            If String.IsNullOrWhiteSpace(UsernameTextBox.Text) Or String.IsNullOrWhiteSpace(PasswordTextBox.Text) Then
                MessageBox.Show("Faltou algum dado!")
                PasswordTextBox.Text = String.Empty
                UsernameTextBox.SelectAll()
                Exit Sub
            End If

            Dim local_O As String = ""
            Dim banco As String = ""

            If Not File.Exists(Application.StartupPath & "\Configs\config_" & projeto & ".ini") Then
                local_O = Application.StartupPath & "\config_" & projeto & ".ini"
            Else
                local_O = Application.StartupPath & "\Configs\config_" & projeto & ".ini"
            End If

            banco = Application.StartupPath & "\user.mdb"

            Dim validado As Boolean = False
            ' The user table name comes from config1.ini, defaulting to "user".
            sqlu = INIRead(pastaprojeto & "\Configs\config1.ini", "section", "sqlu", "user")
            ' Single quotes are doubled, and the trimmed password is accepted either encrypted by
            ' cifrar or as typed; the username is not trimmed.
            Dim sql = "Select usuario, potimizacao, lerbase, somenteorca" +
                    " from " & sqlu & " where usuario='" & Replace(UsernameTextBox.Text, "'", "''") & "'" +
                    " and (senha='" & Replace(cifrar(Trim(PasswordTextBox.Text)), "'", "''") & "' or senha='" & Replace(Trim(PasswordTextBox.Text), "'", "''") & "')"

            Dim dt As DataTable = form1.ExecutaSQLDataTable(sql, conexaou, tipou)

            ' A Nothing result or zero rows leaves validado False and shows the
            ' invalid-credentials message.
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    validado = True
                    lerbase = IIf(IsDBNull(dt.Rows(0).Item("lerbase")), "", dt.Rows(0).Item("lerbase"))
                    somenteorca = IIf(IsDBNull(dt.Rows(0).Item("somenteorca").ToString), "", dt.Rows(0).Item("somenteorca").ToString)
                    If somenteorca = "S" Then
                        perfildesenvuser = True
                    End If
                    ' Column 1 is potimizacao, following the SELECT order.
                    pot = IIf(IsDBNull(dt.Rows(0).Item(1)), "", dt.Rows(0).Item(1))
                End If
            End If

            If validado Then
                ' In desenv mode only users whose potimizacao is "S" get in; both fields are
                ' cleared.
                If modo = "desenv" And pot <> "S" Then
                    MessageBox.Show("Usuário deve ser administrador!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    UsernameTextBox.Text = String.Empty
                    PasswordTextBox.Text = String.Empty
                    UsernameTextBox.Focus()
                Else
                    ' On success the shared login state is set before the form closes.
                    Logged = True
                    LoginName = UsernameTextBox.Text
                    form1.xlogin = UsernameTextBox.Text
                    Me.Close()
                End If
            Else
                MessageBox.Show("Usuário ou Senha inválidos!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                PasswordTextBox.Text = String.Empty
                UsernameTextBox.SelectAll()
            End If
        Catch ex As Exception
            ' Any failure, including a query error, is reported and the form stays open.
            MessageBox.Show("Erro ao abrir: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Closes without setting Logged.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class

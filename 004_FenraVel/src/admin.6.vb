' Handles menu actions of the admin form: switching the interface language, opening components,
' launching the AI dialog and changing the logged-in user's password. The language handlers write
' a culture code to the project's INI section and offer to restart. idiomam reads that key back
' and applies the matching culture to the current thread. The password handler points the shared
' conexaou and tipou values at the project's SQLite user database before running its update.
Imports System.Threading
Imports System.Globalization

Partial Public Class admin
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    ''' <summary>
    ''' Stores "EN" under the culture key; declining the prompt leaves this session's culture
    ''' unchanged, since only idiomam applies the stored value to a thread.
    ''' </summary>
    Private Sub AccordionControlElement33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccordionControlElement33.Click

        INIWrite(sPath, projeto, "culture", "EN", False)

        Dim escolha As MsgBoxResult = MsgBox("Idioma alterado para inglês. Deseja reiniciar o sistema agora?", MsgBoxStyle.YesNo)
        If escolha = MsgBoxResult.Yes Then
            ' Starts a new instance from the startup folder, then End stops this process at once
            ' without raising form closing events, so only the new instance remains.
            Dim p As Process
            p = New Diagnostics.Process
            p.StartInfo.WorkingDirectory = Application.StartupPath
            p.StartInfo.FileName = fenravel
            p.Start()
            End
        End If
    End Sub

    Private Sub AccordionControlElement34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccordionControlElement34.Click

        ' Writes lowercase "es"; idiomam upper-cases the stored value, so it still matches the
        ' "ES" case.
        INIWrite(sPath, projeto, "culture", "es", False)

        Dim escolha As MsgBoxResult = MsgBox("Idioma alterado para espanhol. Deseja reiniciar o sistema agora?", MsgBoxStyle.YesNo)
        If escolha = MsgBoxResult.Yes Then
            Dim p As Process
            p = New Diagnostics.Process
            p.StartInfo.WorkingDirectory = Application.StartupPath
            p.StartInfo.FileName = fenravel
            p.Start()
            End
        End If
    End Sub

    Private Sub AccordionControlElement35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccordionControlElement35.Click
        INIWrite(sPath, projeto, "culture", "CN", False)

        Dim escolha As MsgBoxResult = MsgBox("Idioma alterado para chinês. Deseja reiniciar o sistema agora?", MsgBoxStyle.YesNo)
        If escolha = MsgBoxResult.Yes Then
            Dim p As Process
            p = New Diagnostics.Process
            p.StartInfo.WorkingDirectory = Application.StartupPath
            p.StartInfo.FileName = fenravel
            p.Start()
            End
        End If

    End Sub

    ''' <summary>
    ''' Reads the culture key with "PT-BR" as the default, trims and upper-cases it, and sets
    ''' CurrentCulture and CurrentUICulture on the calling thread only. Example: a stored " es "
    ''' becomes "ES" and selects es; an unknown value such as "FR" falls to Case Else and gets
    ''' pt-BR.
    ''' </summary>
    Sub idiomam()


        Dim idiom As String = ""
        Dim local As String = UCase(Trim(INIRead(sPath, projeto, "culture", "PT-BR", False, False)))
        Select Case local
            Case "PT-BR"
                Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("pt-BR")
                Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("pt-BR")

                idiom = "pt-BR"

                ' A newly constructed CultureInfo is writable, and the thread holds this same
                ' object, so replacing MonthNames below still affects it after assignment.
                Dim cultureInfo As New CultureInfo(idiom)

                Thread.CurrentThread.CurrentCulture = cultureInfo
                Thread.CurrentThread.CurrentUICulture = cultureInfo

                Dim monthNames As String() = cultureInfo.DateTimeFormat.MonthNames
                ' MonthNames has thirteen entries, the last empty for twelve-month calendars,
                ' hence the empty check; every other name gets its first letter upper-cased, e.g.
                ' "janeiro" becomes "Janeiro".
                For i As Integer = 0 To monthNames.Length - 1
                    Dim month As String = monthNames(i)
                    If Not String.IsNullOrEmpty(month) Then
                        Dim firstChar As Char = month.First()
                        month = firstChar.ToString().ToUpper() + month.Substring(1)
                    End If
                    monthNames(i) = month
                Next

                If monthNames.Length > 0 Then
                    cultureInfo.DateTimeFormat.MonthNames = monthNames
                End If

            Case "EN"
                Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("EN")
                Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("EN")
                idiom = "EN"
            Case "PT"
                Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("PT")
                Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("PT")
                idiom = "PT"

            Case "CN"
                Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("zh-CN")
                Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("zh-CN")
                idiom = "zh-CN"

            Case "ES"
                Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("es")
                Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es")
                idiom = "es"
            ' Gives the same capitalised pt-BR culture as the PT-BR case, edited here before it is
            ' assigned to the thread.
            Case Else
                Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("pt-BR")
                Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("pt-BR")

                idiom = "pt-BR"

                Dim cultureInfo As New CultureInfo(idiom)
                Dim monthNames As String() = cultureInfo.DateTimeFormat.MonthNames
                For i As Integer = 0 To monthNames.Length - 1
                    Dim month As String = monthNames(i)
                    If Not String.IsNullOrEmpty(month) Then
                        Dim firstChar As Char = month.First()
                        month = firstChar.ToString().ToUpper() + month.Substring(1)
                    End If
                    monthNames(i) = month
                Next

                cultureInfo.DateTimeFormat.MonthNames = monthNames


                Thread.CurrentThread.CurrentCulture = cultureInfo
                Thread.CurrentThread.CurrentUICulture = cultureInfo

        End Select
    End Sub

    Private Sub AccordionControlElement24_Click_2(sender As Object, e As EventArgs) Handles AccordionControlElement24.Click
        cria_comp("linhadotempo")
    End Sub

    Private Sub AccordionControlElement26_Click_2(sender As Object, e As EventArgs) Handles AccordionControlElement26.Click
        cria_comp("webbrowser")

    End Sub

    Private Sub IA_Click(sender As Object, e As EventArgs) Handles IA.Click
        If form_ia.fgptkey() = "" Then
            MsgBox("Chave chatgpt requerida! (por projeto ou por usuário)")
            Exit Sub
        End If
        If MsgBox("Deseja atualizar a IA com os dados atuais? (consome tempo e créditos, ou responda não caso queira utilizar com dados carregados previamente em: " & farquivo() & ")", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Only the first control in the container is checked; if it is missing or not a form1,
            ' the refresh is skipped without notice and the dialog still opens.
            Dim formulario = If(FluentDesignFormContainer1.Controls.Count > 0, TryCast(FluentDesignFormContainer1.Controls(0), form1), Nothing)
            If formulario IsNot Nothing Then
                formulario.iniciando = False
                formulario.gerardados()
            End If
        End If
        form_ia.ShowDialog()
    End Sub

    Private Sub AccordionControlElement37_Click(sender As Object, e As EventArgs) Handles AccordionControlElement37.Click
        ' Whitespace-only input is rejected; otherwise the trimmed text is encrypted with cifrar,
        ' and doubled single quotes keep it inside the SQL literal.
        Dim str As String = InputBox("Nova senha:", "Alteração de Senha")
        If Trim(str) <> "" Then
            Dim sql As String = "Update " & sqlu & " set senha='" & Replace(cifrar(Trim(str)), "'", "''") & "'"

            ' conexaou and tipou are shared, so after this handler they keep pointing at user.db
            ' for any later code that reads them.
            Dim pastauser As String = pastaprojeto & "\user.db"
            conexaou = "Provider=SQLite; Data Source =" & pastauser & ";Version=3;"
            tipou = "sqlite"

            ' Matches rows whose usuario holds either the encrypted or the plain login name, so
            ' both stored forms get the new password.
            sql &= " where usuario='" & Replace(Trim(cifrar(LoginName)), "'", "''") & "' or usuario='" & Replace(LoginName, "'", "''") & "'"
            ' ExecutaSQLScalar reads the statement from a TextBox, so the SQL is wrapped in one
            ' that is never shown.
            Dim textBox As New TextBox()
            textBox.Text = sql
            nform.ExecutaSQLScalar(textBox, conexaou, "", tipou, Nothing, "")

            ' The update's result is not checked before the audit entry and the confirmation
            ' message.
            grava_auditoria("", "", LoginName, "Alteração de senha pelo usuário: " & LoginName)

            MsgBox("Senha alterada!")
        Else
            MsgBox("Digite uma senha!")
        End If
    End Sub
End Class

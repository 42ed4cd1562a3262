Imports FenraVel

''' <summary>What the FenraVel tests share: the program's first start and the answering of the dialogs its jobs open.</summary>
Module Dialogos

    ''' <summary>As splash's first start (fm_main_Load): the shipped *_novo templates put in place beside the program.</summary>
    Sub PoeModelos(pasta As String)
        For Each db In {"user", "menu", "favoritos", "auditoria"}
            File.Copy(Path.Combine(pasta, db & "_novo.db"), Path.Combine(pasta, db & ".db"), True)
        Next
        For Each ini In {"config1", "config_geral", "MenuBI_config"}
            File.Copy(Path.Combine(pasta, "configs", ini & "_novo.ini"), Path.Combine(pasta, "configs", ini & ".ini"), True)
        Next
        Module1.pastaprojeto = pasta
    End Sub

    ''' <summary>The dialogs the jobs opened and the forms a test puts here; Descarta disposes them (Mono's finalizer of a form left undisposed fails).</summary>
    Friend ReadOnly vistos As New List(Of Form)

    Sub Descarta()
        For Each f In vistos
            If TypeOf f Is form1 Then CType(f, form1).Timer1.Stop() : CType(f, form1).Timer2.Stop()
            f.Dispose()
        Next
        vistos.Clear()
    End Sub

    ''' <summary>After a job on a project that admin opened: no login, no splash, no current tab page; the dialogs disposed.</summary>
    Sub Fecha()
        GlobalVariables.LoginName = ""
        DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm()
        Module1.tabp = Nothing
        Descarta()
    End Sub

    ''' <summary>
    ''' Runs a job, answering each modal dialog it opens with result; fill, when given, sees the dialog
    ''' first (True: fill keeps it open and closes it itself). Returns the texts the dialogs showed.
    ''' </summary>
    Function Answer(result As DialogResult, job As Action, Optional fill As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Dim texts As New List(Of String)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.Modal AndAlso f.Visible AndAlso f.DialogResult = DialogResult.None Then
                                       If Not vistos.Contains(f) Then vistos.Add(f)
                                       ' Mono's message box draws its text itself: it is in a field of the form.
                                       Dim fields = f.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(f)))
                                       texts.Add(String.Join(" ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text).Concat(fields)) & " " & f.Text)
                                       If (fill Is Nothing OrElse Not fill(f)) AndAlso f.Visible AndAlso f.DialogResult = DialogResult.None Then f.DialogResult = result
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            job()
        Finally
            t.Stop()
        End Try
        Return texts
    End Function

    ''' <summary>admin with the demo project opened from its menu (the form1 docked), in the developer's mode.</summary>
    Function AbreDemo() As admin
        Dim a As New admin
        vistos.Add(a)
        DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm()
        Answer(DialogResult.No, Sub() a.abre("demo", "Demo"))
        vistos.Add(Assert.IsType(Of form1)(a.FluentDesignFormContainer1.Controls(0)))
        ' form1 took modo from the command line, here the test runner's: the developer's mode back.
        Module1.modo = "desenv"
        Return a
    End Function

    ''' <summary>Runs a form's event handler (a menu element's Click) as the click does.</summary>
    Sub Aciona(target As Object, handler As String)
        target.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(target, {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>As Answer, with a fill that never keeps the dialog open.</summary>
    Function Answer(result As DialogResult, job As Action, fill As Action(Of Form)) As List(Of String)
        Return Answer(result, job, Function(f)
                                       fill(f)
                                       Return False
                                   End Function)
    End Function
End Module

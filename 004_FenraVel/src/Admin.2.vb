' Sets up the admin shell form when it loads and supplies helpers for module checks, splash images
' and image scaling. On load it reads the caption, skin and icon names from INI files and gives
' accordion elements tooltips holding their own text. It then branches on the command line. With
' arguments, it takes the mode and project from them, hides menu items outside "desenv" mode,
' shows a splash and embeds a borderless form1 in the container; with none it calls monta. The
' skin is applied after that branch, and applied again after form_ambiente is shown and closed.
Imports System.Data.OleDb
Imports System.IO
Imports System.Drawing.Imaging
Imports Ionic.Zip
Imports DevExpress.LookAndFeel
Imports DevExpress.Spreadsheet
Imports DevExpress.Utils.Animation
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSplashScreen

Imports Microsoft.CSharp


Imports DevExpress.XtraBars
Imports System.ComponentModel.Design
Imports DevExpress.XtraBars.FluentDesignSystem
Imports DevExpress.XtraBars.Navigation


Imports DevExpress.XtraBars.Docking.Helpers

Imports DevExpress.XtraEditors.Mask.Design
Imports DevExpress.XtraBars.Helpers
Imports System.Linq

Imports System.Net.Mail
Imports DevExpress.XtraBars.Docking


Partial Public Class admin

    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Private Sub admin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection string points at favoritos.db inside pastaprojeto, so pastaprojeto must
        ' already be set when the form loads.
        xxstring = "Provider=SQLite; Data Source =" & pastaprojeto & "\favoritos.db;Version=3;"

        ' Whether this raw command line is empty decides below between embedding a project and
        ' calling monta.
        commandline = Command()
        ' ---------------------------------------------------
        spathadm = pastaprojeto & "\configs\menuBI_config.ini"
        ' The caption is trimmed. It is replaced later when a project is embedded and fenravel exists.
        Me.Text = Trim(INIRead(spathadm, "MenuBI", "caption", "", False, False))
        mlogado.Text = "Usuário logado: " & LoginName
        ' -----------------------------------------------------
        Dim icone_padrao As String = INIRead(sPath1, "Section", "icone_padrao", "", False, False)

        ' -----------------------------------------------------
        If System.IO.File.Exists(Application.StartupPath & "\images\" & icone_padrao) Then
            ' One Icon instance is shared by nform, its tray icon and this form; if the file is
            ' missing, all three keep their current icons.
            Dim mico As Icon = New Icon(Application.StartupPath & "\images\" & icone_padrao)
            nform.Icon = mico
            nform.NotifyIcon1.Icon = mico
            Me.Icon = mico
        End If

        For i As Integer = 0 To Me.AccordionControl1.Elements.Count - 1

            Dim s_tooltip As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
            s_tooltip.Items.Add(Me.AccordionControl1.Elements(i).Text)
            Me.AccordionControl1.Elements(i).SuperTip = s_tooltip
        Next

        For i As Integer = 0 To mprojetos.Elements.Count - 1

            Dim s_tooltip As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
            s_tooltip.Items.Add(mprojetos.Elements(i).Text)
            mprojetos.Elements(i).SuperTip = s_tooltip

            ' Only the two levels under mprojetos get tooltips; any deeper elements are left
            ' without one.
            For t As Integer = 0 To mprojetos.Elements(i).Elements.Count - 1


                Dim s_tooltip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
                s_tooltip2.Items.Add(mprojetos.Elements(i).Elements(t).Text)

                mprojetos.Elements(i).Elements(t).SuperTip = s_tooltip2
            Next
        Next

        FluentDesignFormContainer1.Dock = DockStyle.Fill

        If commandline <> "" Then
            Dim sPath123 As String = Application.StartupPath & "\configs\config1.ini"
            ' The argument is split on "/": the first piece becomes the mode and the second the
            ' project, so "prod/vendas" gives modo "prod" and pprojeto "vendas". With no "/",
            ' neither variable is changed here.
            Dim x2 As Object = Split(commandline, "/")
            If UBound(x2) >= 1 And Command() <> "" Then
                '-------' 0='command
                '------' 1=projeto 
                pprojeto = x2(1)
                modo = x2(0)

            End If
            visivel()
            ' An empty mode falls back to "desenv", which leaves mfavoritos, mprojetos and
            ' AccordionControlElement28 visible; mfechar is hidden a few lines down in every case
            ' of this branch.
            If modo = "" Then modo = "desenv"

            If modo <> "desenv" Then
                Me.mfavoritos.Visible = False
                mprojetos.Visible = False
                AccordionControlElement28.Visible = False
                mfechar.Visible = False

                ' Outside desenv, the logged-in label is also hidden when LoginName is empty.
                If LoginName = "" Then Me.mlogado.Visible = False
                AccordionControl1.OptionsMinimizing.State = AccordionControlState.Normal
            End If


            opcoes(pprojeto)

            Me.mfechar.Visible = False
            Dim frm2 As New form1
            nform = frm2

            frm2.ControlBox = False
            ' TopLevel must be False before frm2 is added to the container's Controls at the end
            ' of this branch, because WinForms rejects adding a top-level form as a child control.
            frm2.TopLevel = False
            frm2.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            frm2.Dock = DockStyle.Fill
            frm2.Visible = True
            Dim sPathx As String
            sPathx = pastaprojeto & "\Configs\config_" & pprojeto & ".ini"
            Dim cversao As String = INIRead(sPathx, pprojeto, "caption", "", False, False)
            ' The splash is skipped only when the trimmed nserp setting reads exactly "True"; its
            ' image comes from mostrasplash and its caption from the project INI.
            If Trim(INIRead(spathg, "geral", "nserp", "", False, False)) <> "True" Then
                SplashScreenManager.ShowSkinSplashScreen(mostrasplash(pprojeto), cversao, "", "", "Iniciando...", frm2, True, True, True, DevExpress.XtraSplashScreen.SplashFormStartPosition.Default, Nothing)
            End If
            Me.Icon = fico(pprojeto)
            splash.Icon = Me.Icon


            If File.Exists(pastaprojeto & "\" & fenravel) Then
                Dim dataBr As Date = My.Computer.FileSystem.GetFileInfo(pastaprojeto & "\" & fenravel).LastWriteTime.ToShortDateString

                ' The version is the last two digits of the year, then the month and day of fenravel's
                ' last write time, with no zero padding. Month 3, day 5 of a year ending in 24
                ' gives "24.3.5".
                Me.Text = INIRead(sPathx, pprojeto, "caption", "", False, False) & " " & acha_idioma("Versão") & " " & Mid(CStr(dataBr.Year), 3, 2) & "." & CStr(dataBr.Month) & "." & CStr(dataBr.Day)
                ' When it is not blank, cversao from config1.ini is appended to the versioned
                ' caption after " - ".
                sPath1 = pastaprojeto & "\Configs\config1.ini"
                Dim cversaoinfo As String = INIRead(sPath1, "section", "cversao", "", False, False)
                If Trim(cversaoinfo) <> "" Then Me.Text = Me.Text & " - " & cversaoinfo
            End If

            Me.AccordionControl1.OptionsMinimizing.State = AccordionControlState.Normal

            Me.FluentDesignFormContainer1.Controls.Add(frm2)
            Me.FluentDesignFormContainer1.Controls(0).Dock = DockStyle.Fill
        Else
            monta()
        End If

        Me.LookAndFeel.UseDefaultLookAndFeel = False


        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Dim tipotema As String = INIRead(spathadm, "MenuBI", "skin", String.Empty, False, False)
        ' An empty skin setting falls back to "DevExpress Style" for both the form and the
        ' accordion.
        If tipotema <> "" Then
            Me.LookAndFeel.SetSkinStyle(tipotema)
            Me.AccordionControl1.LookAndFeel.SetSkinStyle(tipotema)
            Me.LookAndFeel.SetDefaultStyle()

        Else
            Me.LookAndFeel.SetSkinStyle("DevExpress Style")
            Me.AccordionControl1.LookAndFeel.SetSkinStyle("DevExpress Style")
        End If

        ' After form_ambiente is shown and closed, a non-empty skin setting is set again on this
        ' form and the accordion; with no setting, nothing is reapplied.
        Dim fmabiente As New form_ambiente

        fmabiente.Show()
        fmabiente.Close()



        If tipotema <> "" Then
            Me.LookAndFeel.SetSkinStyle(tipotema)

            Me.AccordionControl1.LookAndFeel.SetSkinStyle(tipotema)
        End If

    End Sub


    ''' <summary>
    ''' admin_Load builds the same file path in spathadm, but with different letter case.
    ''' </summary>
    Public Function pconfig() As String
        Return pastaprojeto & "\Configs\MenuBI_config.ini"
    End Function

    ''' <summary>
    ''' Returns True when nomep equals any comma-separated entry of modulos, comparing trimmed
    ''' lower-case text, so "Vendas, Compras" authorizes "compras". Blank modulos returns False at
    ''' once. A blank nomep matches only an empty entry, such as the one between ",,".
    ''' </summary>
    Function autorizado(nomep As String, modulos As String) As Boolean
        If Trim(modulos) = "" Then Return False
        autorizado = False
        Dim x3 As Object() = Split(modulos, ",")
        For i As Integer = 0 To UBound(x3)
            If Trim(CStr(LCase(x3(i)))) = Trim(LCase(nomep)) Then
                autorizado = True
                Exit For
            End If
        Next
    End Function


    ''' <summary>
    ''' Returns the first existing file in this order: logo1, then logo2 under images; logo2, then
    ''' logo1 directly in pastaprojeto; then logotipo_icone.png in the projeto folder and then in
    ''' pastaprojeto. Returns Nothing when none exists. As a side effect it sets the shared sPath to
    ''' the project's INI path.
    ''' </summary>
    Function mostrasplash(txt As String) As Image
        Dim calcImage As String = ""
        Dim antiga As Image = Nothing
        sPath = pastaprojeto & "\Configs\config_" & txt & ".ini"
        Dim calcImage2 As String = INIRead(sPath, txt, "logo2", "", False, False)
        Dim calcImage1 As Object = INIRead(sPath, txt, "logo1", "", False, False)

        If System.IO.File.Exists(pastaprojeto & "\images\" & calcImage1) Then
            calcImage = pastaprojeto & "\images\" & calcImage1
        ElseIf System.IO.File.Exists(pastaprojeto & "\images\" & calcImage2) Then
            calcImage = pastaprojeto & "\images\" & calcImage2
        ElseIf System.IO.File.Exists(pastaprojeto & "\" & calcImage2) Then
            calcImage = pastaprojeto & "\" & calcImage2
        ElseIf System.IO.File.Exists(pastaprojeto & "\" & calcImage1) Then
            calcImage = pastaprojeto & "\" & calcImage1
        ElseIf System.IO.File.Exists(pastaprojeto & "\" & projeto & "\logotipo_icone.png") Then
            calcImage = pastaprojeto & "\" & projeto & "\logotipo_icone.png"
        ElseIf System.IO.File.Exists(pastaprojeto & "\logotipo_icone.png") Then
            calcImage = pastaprojeto & "\logotipo_icone.png"
        End If
        If System.IO.File.Exists(calcImage) Then
            ' Image.FromFile keeps the file locked for as long as the returned image is alive.
            antiga = Image.FromFile(calcImage)
        End If
        Return antiga
    End Function
    ''' <summary>
    ''' With preserveAspectRatio, both sides are scaled by the smaller of the two ratios so the
    ''' result fits inside size. For example, 400x200 into 100x100 gives ratios 0.25 and 0.5, so
    ''' 0.25 is used and the result is 100x50. Without it, the image is stretched to size exactly.
    ''' Any exception, such as a zero size making the Bitmap constructor fail, returns the original
    ''' image instead of a new one.
    ''' </summary>
    Public Function ResizeImage(ByVal image As Image, ByVal size As Size, Optional ByVal preserveAspectRatio As Boolean = True) As Image
        Try
            Dim newWidth As Integer
            Dim newHeight As Integer
            Dim newImage As Image

            If preserveAspectRatio Then
                Dim originalWidth As Integer = image.Width
                Dim originalHeight As Integer = image.Height
                Dim percentWidth As Single = CSng(size.Width) / CSng(originalWidth)
                Dim percentHeight As Single = CSng(size.Height) / CSng(originalHeight)
                Dim percent As Single = IIf(percentHeight < percentWidth, percentHeight, percentWidth)
                newWidth = CInt(originalWidth * percent)
                newHeight = CInt(originalHeight * percent)
            Else
                newWidth = size.Width
                newHeight = size.Height
            End If

            newImage = New Bitmap(newWidth, newHeight)

            Using graphicsHandle As Graphics = Graphics.FromImage(newImage)
                graphicsHandle.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                graphicsHandle.DrawImage(image, 0, 0, newWidth, newHeight)
            End Using

            Return newImage
        Catch ex As Exception
            Return image
        End Try
    End Function

End Class

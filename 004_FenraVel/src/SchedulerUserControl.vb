' Hosts a DevExpress scheduler in a user control and lets the user change the Gantt view's time
' scales and add or remove scheduler resources. HideWeekends rebuilds the Gantt scale collection
' and, only when the Gantt view is active, passes the same flag on to muda. AddResourceHandler
' asks for a name and an image file, then calls adicionares, which builds, decorates and stores
' the resource. Resource IDs come from the shared counter lastInsertedResID, which moves forward
' only after a resource has been added to storage.
Imports DevExpress.XtraScheduler

Partial Public Class SchedulerUserControl
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents SchedulerStorage1 As DevExpress.XtraScheduler.SchedulerStorage
    Friend WithEvents SchedulerBarController1 As DevExpress.XtraScheduler.UI.SchedulerBarController
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem4 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents Datasource As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem5 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem9 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem6 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem7 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem8 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ResourcesPopupCheckedListBoxControl1 As DevExpress.XtraScheduler.UI.ResourcesPopupCheckedListBoxControl
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarEditItem1 As DevExpress.XtraBars.BarEditItem
    Friend WithEvents BarEditItemResource As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents BarEditItem2 As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents barx As DevExpress.XtraBars.BarEditItem
    Friend WithEvents xx As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTextEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemButtonEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents BarEditItemAppointmentFilter As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemCheckedComboBoxEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit
    Friend WithEvents BarEditLocalizacao As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemCheckedComboBoxEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit
    Friend WithEvents RepositoryItemCheckedComboBoxEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit

#Region "Suas propriedades"
    Friend WithEvents BarButtonItem10 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarEditItemFilterResourcee As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemCheckedComboBoxEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit
    Friend WithEvents BarEditItemFilterResource As DevExpress.XtraBars.BarEditItem
    Friend WithEvents BarEditItem3 As DevExpress.XtraBars.BarEditItem
    Friend WithEvents BarButtonItem11 As DevExpress.XtraBars.BarButtonItem
#End Region

    ''' <summary>
    ''' Rebuilds the Gantt scales as a month row over a day row 125 wide. When hide is True, the day
    ''' row is TimeScaleWorkWeekDay, so weekend columns are dropped; otherwise it is TimeScaleDay.
    ''' </summary>
    Private Sub HideWeekends(ByVal hide As Boolean)
        Dim scales As DevExpress.XtraScheduler.TimeScaleCollection = Me.SchedulerControl1.GanttView.Scales
        If hide = True Then
            ' BeginUpdate and EndUpdate in Try/Finally apply the change as one batch and release
            ' the lock even if an Add throws.
            scales.BeginUpdate()
            Try
                ' Clearing first stops repeated calls from piling up scales.
                scales.Clear()
                scales.Add(New DevExpress.XtraScheduler.TimeScaleMonth())
                Dim scaleWorkWeekDay As New TimeScaleWorkWeekDay()
                scaleWorkWeekDay.Width = 125
                scales.Add(scaleWorkWeekDay)
            Finally
                scales.EndUpdate()
            End Try

            ' In any other view the scales are still rebuilt, but muda is not called.
            If SchedulerControl1.ActiveViewType = DevExpress.XtraScheduler.SchedulerViewType.Gantt Then
                muda(True)
            End If

        Else
            scales.BeginUpdate()
            Try
                scales.Clear()
                scales.Add(New DevExpress.XtraScheduler.TimeScaleMonth())
                Dim scaleDay As New DevExpress.XtraScheduler.TimeScaleDay()
                scaleDay.Width = 125
                scales.Add(scaleDay)
            Finally
                scales.EndUpdate()
            End Try


            If SchedulerControl1.ActiveViewType = DevExpress.XtraScheduler.SchedulerViewType.Gantt Then
                muda(False)
            End If

        End If
    End Sub




#Region "Resources"

    ''' <summary>
    ''' The handler is empty, so the scheduler shows its popup menu unchanged.
    ''' </summary>
    Private Sub SchedulerControl1_PopupMenuShowing(sender As Object, e As DevExpress.XtraScheduler.PopupMenuShowingEventArgs) Handles SchedulerControl1.PopupMenuShowing
    End Sub

    ''' <summary>
    ''' The default name uses the next ID, so with lastInsertedResID at 3 the prompt offers "Recurso
    ''' 3". A blank or whitespace-only answer stops here, and so does Cancel, which makes InputBox
    ''' return an empty string.
    ''' </summary>
    Public Sub AddResourceHandler(sender As Object, e As EventArgs)
        Dim nome As String
        nome = InputBox("Nome do recurso: ", , "Recurso " & lastInsertedResID.ToString)
        If Trim(nome) <> "" Then
            Try
                Dim NewFileDialog As New OpenFileDialog()
                NewFileDialog.FileName = "*.bmp; *.jpg; *.png"
                If NewFileDialog.ShowDialog() = DialogResult.OK Then
                    ' The dialog returns a full path, and Path.Combine keeps a rooted second
                    ' argument as it is, so the image is read from that path and not from
                    ' ./images/. The empty color argument means no color is set.
                    adicionares(nome, NewFileDialog.FileName, "")
                End If

            Catch exc As Exception
                ' Errors from the dialog or from adicionares, such as a bad image file, are shown
                ' over the active form.
                MessageBox.Show(Form.ActiveForm, exc.Message)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Creates a resource whose ID is the current counter value, then optionally sets its image and
    ''' color. It returns that ID after the resource is stored. If Add throws, the return value
    ''' stays 0 and the counter does not move.
    ''' </summary>
    Public Function adicionares(nome As String, img As String, cor As String) As Integer
        Dim r As Resource = SchedulerControl1.Storage.Resources.CreateResource(lastInsertedResID, nome)

        If Trim(img) <> "" Then
            ' A relative name is looked up under ./images/, for example "a.png" becomes
            ' "./images/a.png".
            Dim imageStream As System.IO.FileStream = New System.IO.FileStream(System.IO.Path.Combine("./images/", img), IO.FileMode.Open, IO.FileAccess.Read)
            r.SetImage(Image.FromStream(imageStream))
        End If

        If Trim(cor) <> "" Then
            Try

                ' FromName never fails on an unknown name; it returns a color whose IsKnownColor
                ' is False. The throw sends such text to the catch, where it is read as an integer
                ' ARGB value. For example, "-65536" is 0xFFFF0000, which is opaque red. If CInt
                ' also fails, that exception leaves this function.
                Dim namedColor As Color = Color.FromName(cor)
                If Not namedColor.IsKnownColor Then Throw New ArgumentException(cor)
                r.SetColor(namedColor)

            Catch ex As Exception

                r.SetColor(Color.FromArgb(CInt(cor)))

            End Try
        End If

        Try
            SchedulerControl1.Storage.Resources.Add(r)
            ' The return value is set before the increment, so a counter of 5 returns 5 and leaves
            ' the counter at 6.
            adicionares = lastInsertedResID
            lastInsertedResID += 1
        Catch ex As Exception

        End Try

    End Function
    Public Sub DeleteResourceHandler(sender As Object, e As EventArgs)
        ' Removes whichever resource the scheduler currently has selected.
        SchedulerControl1.Storage.Resources.Remove(SchedulerControl1.SelectedResource)
    End Sub


#End Region


End Class

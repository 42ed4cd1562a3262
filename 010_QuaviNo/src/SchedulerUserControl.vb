' Adds behaviour to the scheduler control: switching the Gantt view's timeline scale between
' work-week days and all days, and adding or removing resources in the scheduler storage. New
' resources take their id from lastInsertedResID, which adicionares advances only after the
' storage accepts the resource. AddResourceHandler asks for a name and an image file, then passes
' them to adicionares. HideWeekends rebuilds the scale collection first and then calls muda, but
' only while the Gantt view is active.
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraScheduler
Imports System.IO

Partial Public Class SchedulerUserControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' These components are declared WithEvents, so methods of the class can attach to their events
    ''' with Handles clauses.
    ''' </summary>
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
    Friend WithEvents BarButtonItem10 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarEditItemFilterResourcee As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemCheckedComboBoxEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit
    Friend WithEvents BarEditItemFilterResource As DevExpress.XtraBars.BarEditItem
    Friend WithEvents BarEditItem3 As DevExpress.XtraBars.BarEditItem
    Friend WithEvents BarButtonItem11 As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' Both branches leave exactly two scales, a month scale and a day-level scale of width 125.
    ''' Only the day scale's type and the flag passed to muda differ.
    ''' </summary>
    Private Sub HideWeekends(ByVal hide As Boolean)
        Dim scales As TimeScaleCollection = SchedulerControl1.GanttView.Scales
        If hide Then
            ' BeginUpdate and EndUpdate in Try/Finally group the clear and the adds into one
            ' update. EndUpdate still runs if an add throws, so the collection is never left in
            ' update mode.
            scales.BeginUpdate()

            Try
                scales.Clear()
                scales.Add(New TimeScaleMonth())

                Dim ts As New TimelineTimeScales.TimeScaleWorkWeekDay
                ts.Width = 125
                scales.Add(ts)

            Finally
                scales.EndUpdate()
            End Try
            ' When another view is active, the scales still change, but muda is not called.
            If SchedulerControl1.ActiveViewType = SchedulerViewType.Gantt Then
                muda(True)
            End If
        Else
            scales.BeginUpdate()

            Try
                scales.Clear()
                scales.Add(New TimeScaleMonth())

                Dim ts As New TimeScaleDay
                ts.Width = 125
                scales.Add(ts)

            Finally
                scales.EndUpdate()
            End Try
            If SchedulerControl1.ActiveViewType = SchedulerViewType.Gantt Then
                muda(False)
            End If

        End If
    End Sub

    Private Sub SchedulerControl1_PopupMenuShowing(ByVal sender As Object, ByVal e As DevExpress.XtraScheduler.PopupMenuShowingEventArgs) Handles SchedulerControl1.PopupMenuShowing

    End Sub

    Public Sub AddResourceHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The default name shows the id the resource will get. For example, it reads "Recurso 5"
        ' when lastInsertedResID is 5. InputBox returns an empty string on Cancel, so the Trim
        ' test skips both Cancel and blank names.
        Dim nomes = InputBox("Nome do recurso: ", "", "Recurso " + lastInsertedResID.ToString)

        If Trim(nomes) <> "" Then
            Try
                Dim getFile = New OpenFileDialog()
                getFile.FileName = "*.bmp; *.jpg; *.png"

                If getFile.ShowDialog() = DialogResult.OK Then
                    adicionares(nomes, getFile.FileName, "")
                End If
            Catch ex As Exception
                ' If loading the image fails in adicionares, for example because the file is
                ' missing or not a readable image, the message is shown and no resource is added.
                MessageBox.Show(Form.ActiveForm, ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Returns the id assigned to the new resource, or 0 when the storage rejects it. An empty img
    ''' or cor skips the image or colour step.
    ''' </summary>
    Public Function adicionares(ByVal nome As String, ByVal img As String, ByVal cor As String) As Integer
        Dim newres As DevExpress.XtraScheduler.Resource = SchedulerControl1.Storage.Resources.CreateResource(lastInsertedResID, nome)

        If Trim(img) <> "" Then
            Dim imgPath As String = img
            ' A relative name is looked up under ./images, relative to the current directory. For
            ' example, "a.png" becomes "./images/a.png".
            If Not Path.IsPathRooted(imgPath) Then
                imgPath = "./images/" + img
            End If
            ' Image.FromStream needs its stream to stay open for the image's lifetime. Copying
            ' into a new Bitmap lets both the stream and the loaded image be disposed here.
            Using fs = New FileStream(imgPath, FileMode.Open, FileAccess.Read)
                Using loaded = Image.FromStream(fs)
                    newres.SetImage(New System.Drawing.Bitmap(loaded))
                End Using
            End Using
        End If

        ' cor may be a colour name, or an integer ARGB value used when it is not a known colour name. For
        ' example, "-65536" is 0xFFFF0000, which is opaque red.
        If Trim(cor) <> "" Then
            Try
                ' Color.FromName does not throw on an unknown name; it returns a colour whose
                ' IsKnownColor is False. A non-numeric unknown name is therefore passed to
                ' SetColor unchanged.
                Dim namedColor = System.Drawing.Color.FromName(cor)
                If Not namedColor.IsKnownColor AndAlso IsNumeric(cor) Then namedColor = System.Drawing.Color.FromArgb(CInt(cor))
                newres.SetColor(namedColor)
            Catch ex As Exception
                ' This retry repeats the same CInt conversion. An input such as "99999999999",
                ' which overflows Integer, throws again here, and that exception reaches the
                ' caller.
                newres.SetColor(System.Drawing.Color.FromArgb(CInt(cor)))
            End Try
        End If

        Dim IRES As Integer
        Try
            ' The id is used up only when Add succeeds. On failure, the exception is swallowed,
            ' IRES keeps its default of 0 and the counter is not advanced, so the next call reuses
            ' the same id.
            SchedulerControl1.Storage.Resources.Add(newres)
            IRES = lastInsertedResID
            lastInsertedResID += 1
        Catch ex As Exception

        End Try
        Return IRES
    End Function

    Public Sub DeleteResourceHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Removes whichever resource the control currently has selected.
        SchedulerControl1.Storage.Resources.Remove(SchedulerControl1.SelectedResource)

    End Sub
End Class

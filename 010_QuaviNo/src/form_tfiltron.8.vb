' Turns popup checked lists on this filter form into single-choice lists, and copies lookup-edit
' text into filter variables. Each Popup handler finds the CheckedListBoxControl inside the opened
' popup. It then attaches or detaches list_ItemCheck, based on a per-control flag or on
' ComboBox4's text. The EditValueChanged handlers store the edited text in a matching vtfiltro
' field and may ask form1 to reload its data. A helper returns the first day of a date's week.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports Devart.Data.SqlServer
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils.Win
Partial Public Class form_tfiltron
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The popup window holds a PopupContainerControl that holds the checked list, and First throws
    ''' if either is absent. The handler is attached only while listbox3bool is True, so with it
    ''' False the list accepts several checks. Each listbox3 variant below follows the same pattern
    ''' with its own flag.
    ''' </summary>
    Private Sub listbox3_Popup(sender As Object, e As EventArgs) Handles listbox3.Popup
        If listbox3bool Then
            Dim list As CheckedListBoxControl = (TryCast(sender, IPopupControl)).PopupWindow.Controls.OfType(Of PopupContainerControl)().First().Controls.OfType(Of CheckedListBoxControl)().First()
            AddHandler list.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub
    Private Sub listbox3_Popupa(sender As Object, e As EventArgs) Handles listbox3a.Popup
        If listbox3boola Then
            Dim list As CheckedListBoxControl = (TryCast(sender, IPopupControl)).PopupWindow.Controls.OfType(Of PopupContainerControl)().First().Controls.OfType(Of CheckedListBoxControl)().First()
            AddHandler list.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub
    Private Sub listbox3_Popupb(sender As Object, e As EventArgs) Handles listbox3b.Popup
        If listbox3boolb Then
            Dim list As CheckedListBoxControl = (TryCast(sender, IPopupControl)).PopupWindow.Controls.OfType(Of PopupContainerControl)().First().Controls.OfType(Of CheckedListBoxControl)().First()
            AddHandler list.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub
    Private Sub listbox3_Popupc(sender As Object, e As EventArgs) Handles listbox3c.Popup
        If listbox3boolc Then
            Dim list As CheckedListBoxControl = (TryCast(sender, IPopupControl)).PopupWindow.Controls.OfType(Of PopupContainerControl)().First().Controls.OfType(Of CheckedListBoxControl)().First()
            AddHandler list.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub
    Private Sub listbox3_Popupd(sender As Object, e As EventArgs) Handles listbox3d.Popup
        If listbox3boold Then
            Dim list As CheckedListBoxControl = (TryCast(sender, IPopupControl)).PopupWindow.Controls.OfType(Of PopupContainerControl)().First().Controls.OfType(Of CheckedListBoxControl)().First()
            AddHandler list.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub
    Private Sub listbox3_Popupe(sender As Object, e As EventArgs) Handles listbox3e.Popup
        If listbox3boole Then
            Dim list As CheckedListBoxControl = (TryCast(sender, IPopupControl)).PopupWindow.Controls.OfType(Of PopupContainerControl)().First().Controls.OfType(Of CheckedListBoxControl)().First()
            AddHandler list.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub
    Private Sub listbox3_Popuph(sender As Object, e As EventArgs) Handles listbox3f.Popup
        If listbox3boolf Then
            Dim list As CheckedListBoxControl = (TryCast(sender, IPopupControl)).PopupWindow.Controls.OfType(Of PopupContainerControl)().First().Controls.OfType(Of CheckedListBoxControl)().First()
            AddHandler list.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub
    Private Sub listbox3_Popupi(sender As Object, e As EventArgs) Handles listbox3i.Popup
        If listbox3booli Then
            Dim list As CheckedListBoxControl = (TryCast(sender, IPopupControl)).PopupWindow.Controls.OfType(Of PopupContainerControl)().First().Controls.OfType(Of CheckedListBoxControl)().First()
            AddHandler list.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub
    Private Sub listbox3_Popupj(sender As Object, e As EventArgs) Handles listbox3j.Popup
        If listbox3boolj Then
            Dim list As CheckedListBoxControl = (TryCast(sender, IPopupControl)).PopupWindow.Controls.OfType(Of PopupContainerControl)().First().Controls.OfType(Of CheckedListBoxControl)().First()
            AddHandler list.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub
    ''' <summary>
    ''' When ComboBox4 reads exactly "Contém" the list stays multi-choice, and any other text makes
    ''' it single-choice.
    ''' </summary>
    Private Sub checked1_Popupa(sender As Object, e As EventArgs) Handles Checked1.Popup
        If ComboBox4.Text <> "Contém" Then
            Dim list As CheckedListBoxControl = (TryCast(sender, IPopupControl)).PopupWindow.Controls.OfType(Of PopupContainerControl)().First().Controls.OfType(Of CheckedListBoxControl)().First()
            ' Removing before adding keeps exactly one subscription however often the popup opens,
            ' since RemoveHandler does nothing when the handler isn't attached.
            RemoveHandler list.ItemCheck, AddressOf list_ItemCheck
            AddHandler list.ItemCheck, AddressOf list_ItemCheck
        Else
            Dim list As CheckedListBoxControl = (TryCast(sender, IPopupControl)).PopupWindow.Controls.OfType(Of PopupContainerControl)().First().Controls.OfType(Of CheckedListBoxControl)().First()
            RemoveHandler list.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub

    ''' <summary>
    ''' Acts only when an item becomes Checked. The other checked indices are gathered first and
    ''' unchecked afterwards, so CheckedIndices is not changed while it is being enumerated. If an
    ''' uncheck raises ItemCheck again, its state is Unchecked and nothing more happens. Example:
    ''' items 0 and 2 are checked and the user checks 4, so 0 and 2 are cleared and only 4 stays.
    ''' </summary>
    Private Sub list_ItemCheck(sender As Object, e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs)
        If (e.State = CheckState.Checked) Then
            Dim clb As CheckedListBoxControl = TryCast(sender, CheckedListBoxControl)
            Dim checkedItems As New List(Of CheckedListBoxItem)()
            For Each idx As Integer In clb.CheckedIndices
                If idx <> e.Index Then
                    checkedItems.Add(clb.Items(idx))
                End If
            Next
            For Each item As CheckedListBoxItem In checkedItems
                item.CheckState = CheckState.Unchecked
            Next
        End If
    End Sub
    ''' <summary>
    ''' Changes made while form1.emcarga or emcancela is True are ignored, so no filter is stored
    ''' and no reload starts.
    ''' </summary>
    Private Sub listbox3e_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3e.EditValueChanged
        If form1.emcarga = True Or emcancela = True Then
            Exit Sub
        End If
        Try
            ' The text is stored before the refresh test, so vtfiltroe keeps it even when no
            ' reload follows.
            vtfiltroe = listbox3e.Text
            ' The reload needs the trimmed INI entry to equal "True" and rightcontrol to be this
            ' control. And evaluates both sides. If rightcontrol isn't a LookUpEdit, TryCast
            ' yields Nothing and reading Name throws, and the empty Catch swallows it, so no
            ' reload happens.
            If Trim(INIRead(sPath, projeto, "refreshe", "", False, False)) = "True" And TryCast(rightcontrol, DevExpress.XtraEditors.LookUpEdit).Name = "listbox3e" Then
                form1.atualiza_dados()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub listbox3f_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3f.EditValueChanged
        If form1.emcarga = True Or emcancela = True Then
            Exit Sub
        End If
        Try
            vtfiltrof = listbox3f.Text
            ' For this control the INI key read is refreshh.
            If Trim(INIRead(sPath, projeto, "refreshh", "", False, False)) = "True" And TryCast(rightcontrol, DevExpress.XtraEditors.LookUpEdit).Name = "listbox3f" Then
                form1.atualiza_dados()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as listbox3e, storing into vtfiltroi and testing the refreshi key.
    ''' </summary>
    Private Sub listbox3i_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3i.EditValueChanged
        If form1.emcarga = True Or emcancela = True Then
            Exit Sub
        End If
        Try
            vtfiltroi = listbox3i.Text
            If Trim(INIRead(sPath, projeto, "refreshi", "", False, False)) = "True" And TryCast(rightcontrol, DevExpress.XtraEditors.LookUpEdit).Name = "listbox3i" Then
                form1.atualiza_dados()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub listbox3j_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3j.EditValueChanged
        If form1.emcarga = True Or emcancela = True Then
            Exit Sub
        End If
        Try
            vtfiltroj = listbox3j.Text
            If Trim(INIRead(sPath, projeto, "refreshj", "", False, False)) = "True" And TryCast(rightcontrol, DevExpress.XtraEditors.LookUpEdit).Name = "listbox3j" Then
                form1.atualiza_dados()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Weekday gives D's 1-based position in a week starting at FirstWeekday, and the default 0
    ''' uses the system setting. Stepping back position minus one days reaches that week's first
    ''' day. Example: with FirstWeekday 1 (Sunday), a Wednesday is position 4, so AddDays(-3)
    ''' returns the preceding Sunday. The time of day carries over, and D must convert through
    ''' CDate.
    ''' </summary>
    Public Function PrimeiroDiaDaSemana(D As Object, Optional FirstWeekday As Integer = 0) As Object
        PrimeiroDiaDaSemana = CDate(D).AddDays(1 - Weekday(CDate(D), FirstWeekday))
    End Function
End Class

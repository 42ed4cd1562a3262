' Makes the form's checked-list popups allow only one ticked item, and passes filter edits on to a
' data refresh. Each Popup handler takes the CheckedListBoxControl from the popup window and, when
' that control's flag is True, attaches list_ItemCheck, which unticks every other item whenever
' one is ticked. Checked1 attaches or detaches the same handler depending on ComboBox4's text. The
' EditValueChanged handlers copy the edited text into a filter variable and may call
' form1.atualiza_dados. A helper returns the first day of a date's week.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class Form_tfiltro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The popup window contains a PopupContainerControl whose first CheckedListBoxControl is the
    ''' list the user sees. First() throws if either control is absent. The same steps repeat in
    ''' each Popup handler below, and each one is gated by its own Boolean flag.
    ''' </summary>
    Private Sub listbox3_Popup(ByVal sender As Object, e As EventArgs) Handles listbox3.Popup
        If listbox3bool Then
            ' TryCast gives Nothing if sender does not implement IPopupControl, and the chained
            ' .PopupWindow call then throws a NullReferenceException.
            Dim box = CType(TryCast(sender, DevExpress.Utils.Win.IPopupControl).PopupWindow.Controls.OfType(Of PopupContainerControl).First().Controls.OfType(Of CheckedListBoxControl).First(), CheckedListBoxControl)
            ' AddHandler runs on every popup while the flag is True. Each extra subscription only
            ' makes list_ItemCheck run again on items that are already unticked.
            AddHandler box.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub

    Private Sub listbox3_Popupa(ByVal sender As Object, e As EventArgs) Handles listbox3a.Popup
        If listbox3boola Then
            Dim box = CType(TryCast(sender, DevExpress.Utils.Win.IPopupControl).PopupWindow.Controls.OfType(Of PopupContainerControl).First().Controls.OfType(Of CheckedListBoxControl).First(), CheckedListBoxControl)
            AddHandler box.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub

    Private Sub listbox3_Popupb(ByVal sender As Object, e As EventArgs) Handles listbox3b.Popup
        If listbox3boolb Then
            Dim box = CType(TryCast(sender, DevExpress.Utils.Win.IPopupControl).PopupWindow.Controls.OfType(Of PopupContainerControl).First().Controls.OfType(Of CheckedListBoxControl).First(), CheckedListBoxControl)
            AddHandler box.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub

    Private Sub listbox3_Popupc(ByVal sender As Object, e As EventArgs) Handles listbox3c.Popup
        If listbox3boolc Then
            Dim box = CType(TryCast(sender, DevExpress.Utils.Win.IPopupControl).PopupWindow.Controls.OfType(Of PopupContainerControl).First().Controls.OfType(Of CheckedListBoxControl).First(), CheckedListBoxControl)
            AddHandler box.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub
    Private Sub listbox3_Popupd(ByVal sender As Object, e As EventArgs) Handles listbox3d.Popup
        If listbox3boold Then
            Dim box = CType(TryCast(sender, DevExpress.Utils.Win.IPopupControl).PopupWindow.Controls.OfType(Of PopupContainerControl).First().Controls.OfType(Of CheckedListBoxControl).First(), CheckedListBoxControl)
            AddHandler box.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub

    Private Sub listbox3_Popupe(ByVal sender As Object, e As EventArgs) Handles listbox3e.Popup
        If listbox3boole Then
            Dim box = CType(TryCast(sender, DevExpress.Utils.Win.IPopupControl).PopupWindow.Controls.OfType(Of PopupContainerControl).First().Controls.OfType(Of CheckedListBoxControl).First(), CheckedListBoxControl)
            AddHandler box.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub
    Private Sub listbox3_Popuph(ByVal sender As Object, e As EventArgs) Handles listbox3f.Popup
        If listbox3boolf Then
            Dim box = CType(TryCast(sender, DevExpress.Utils.Win.IPopupControl).PopupWindow.Controls.OfType(Of PopupContainerControl).First().Controls.OfType(Of CheckedListBoxControl).First(), CheckedListBoxControl)
            AddHandler box.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub


    Private Sub listbox3_Popupi(ByVal sender As Object, e As EventArgs) Handles listbox3i.Popup
        If listbox3booli Then
            Dim box = CType(TryCast(sender, DevExpress.Utils.Win.IPopupControl).PopupWindow.Controls.OfType(Of PopupContainerControl).First().Controls.OfType(Of CheckedListBoxControl).First(), CheckedListBoxControl)
            AddHandler box.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub


    Private Sub listbox3_Popupj(ByVal sender As Object, e As EventArgs) Handles listbox3j.Popup
        If listbox3boolj Then
            Dim box = CType(TryCast(sender, DevExpress.Utils.Win.IPopupControl).PopupWindow.Controls.OfType(Of PopupContainerControl).First().Controls.OfType(Of CheckedListBoxControl).First(), CheckedListBoxControl)
            AddHandler box.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub


    Private Sub checked1_Popupa(ByVal sender As Object, e As EventArgs) Handles Checked1.Popup
        ' Any mode other than "Contém" limits Checked1 to one ticked value. "Contém" detaches the
        ' handler so several values can be ticked. Removing a handler that was never attached does
        ' nothing; it is removed before each attach, so one popup after many still detaches it.
        If ComboBox4.Text <> "Contém" Then
            Dim box = CType(TryCast(sender, DevExpress.Utils.Win.IPopupControl).PopupWindow.Controls.OfType(Of PopupContainerControl).First().Controls.OfType(Of CheckedListBoxControl).First(), CheckedListBoxControl)
            RemoveHandler box.ItemCheck, AddressOf list_ItemCheck
            AddHandler box.ItemCheck, AddressOf list_ItemCheck
        Else
            Dim box = CType(TryCast(sender, DevExpress.Utils.Win.IPopupControl).PopupWindow.Controls.OfType(Of PopupContainerControl).First().Controls.OfType(Of CheckedListBoxControl).First(), CheckedListBoxControl)
            RemoveHandler box.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub

    ''' <summary>
    ''' Runs once a tick has changed the item, so e.Index is already in CheckedIndices and must be
    ''' skipped. The other items are collected first and unticked afterwards, so that CheckedIndices
    ''' is not changed while it is being enumerated. Example: items 0 and 2 are ticked and the user
    ''' ticks 4. CheckedIndices is {0,2,4}, the list receives items 0 and 2, and both are unticked,
    ''' so only 4 stays ticked.
    ''' </summary>
    Private Sub list_ItemCheck(ByVal sender As Object, e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs)
        ' Each untick below raises ItemCheck again with State Unchecked. This test ignores those
        ' events, so the handler does not recurse.
        If e.State = CheckState.Checked Then
            Dim box = TryCast(sender, CheckedListBoxControl)
            Dim indices As New List(Of CheckedListBoxItem)()
            For Each index As Integer In box.CheckedIndices
                If index <> e.Index Then indices.Add(box.Items(index))
            Next index
            For Each indexItem In indices
                indexItem.CheckState = CheckState.Unchecked
            Next indexItem
        End If
    End Sub

    Private Sub listbox3e_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3e.EditValueChanged
        ' While form1.emcarga is True, the filter variable is not updated and no refresh happens.
        If form1.emcarga Then Exit Sub

        Try

            ' The filter value is stored before the refresh test, so it is kept even when no
            ' refresh follows.
            vtfiltroe = listbox3e.Text
            ' The INI key "refreshe" must read "True" after trimming. "And" evaluates both sides.
            ' If rightcontrol is not a LookUpEdit, TryCast yields Nothing and .Name throws. The
            ' empty Catch then swallows the error, so no refresh runs.
            If Trim(INIRead(form1.sPath, projeto, "refreshe", "", False, False)) = "True" And TryCast(rightcontrol, DevExpress.XtraEditors.LookUpEdit).Name = "listbox3e" Then

                ' A refresh needs both conditions: the INI setting is on, and the edited control
                ' is the one held in rightcontrol.
                form1.atualiza_dados()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub listbox3f_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3f.EditValueChanged
        If form1.emcarga Then Exit Sub

        Try

            vtfiltrof = listbox3f.Text
            ' For listbox3f the setting is read from the key "refreshh". Otherwise this handler
            ' follows the same rules as listbox3e.
            If Trim(INIRead(form1.sPath, projeto, "refreshh", "", False, False)) = "True" And TryCast(rightcontrol, DevExpress.XtraEditors.LookUpEdit).Name = "listbox3f" Then

                form1.atualiza_dados()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub listbox3i_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3i.EditValueChanged
        If form1.emcarga Then Exit Sub

        Try

            vtfiltroi = listbox3i.Text
            ' Same test as above, using the key "refreshi" and the name "listbox3i".
            If Trim(INIRead(form1.sPath, projeto, "refreshi", "", False, False)) = "True" And TryCast(rightcontrol, DevExpress.XtraEditors.LookUpEdit).Name = "listbox3i" Then

                form1.atualiza_dados()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub listbox3j_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3j.EditValueChanged
        If form1.emcarga Then Exit Sub

        Try

            vtfiltroj = listbox3j.Text
            ' Same test as above, using the key "refreshj" and the name "listbox3j".
            If Trim(INIRead(form1.sPath, projeto, "refreshj", "", False, False)) = "True" And TryCast(rightcontrol, DevExpress.XtraEditors.LookUpEdit).Name = "listbox3j" Then

                form1.atualiza_dados()
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' When True, the Popup handlers for listbox3i and listbox3j attach single-tick behaviour.
    ''' These fields default to False.
    ''' </summary>
    Private listbox3booli As Boolean
    Private listbox3boolj As Boolean


    ''' <summary>
    ''' Returns an Object holding a Date. FirstWeekday takes the same values as the Weekday
    ''' function, and the default uses the system's first day of the week.
    ''' </summary>
    Function PrimeiroDiaDaSemana(D As Object, Optional FirstWeekday As Integer = vbUseSystemDayOfWeek)

        Dim a As Object

        ' Weekday returns 1 to 7, counted from FirstWeekday, so subtracting Weekday minus 1 days
        ' steps back to the week's first day. Example: with FirstWeekday set to Monday and D a
        ' Wednesday, Weekday is 3, so AddDays(-2) gives the Monday. A D that is already the first
        ' day gives Weekday 1 and AddDays(0).
        a = CDate(D).AddDays(1 - Weekday(CDate(D), FirstWeekday))

        PrimeiroDiaDaSemana = a

    End Function

End Class

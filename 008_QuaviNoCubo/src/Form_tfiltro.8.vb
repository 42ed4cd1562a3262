' Wires up the filter drop-downs so their checked lists act as single-selection, and keeps the
' chosen filter text for later use. Each Popup handler finds the first PopupContainerControl in
' the popup window, takes the first CheckedListBoxControl inside it, and hooks list_ItemCheck to
' that list. For listbox3 to listbox3f this happens only when the matching listbox3bool flag is
' True, while Checked1 adds or removes the hook depending on ComboBox4's text. The
' EditValueChanged handlers copy the selected text into shared filter variables and may ask Form1
' to reload its data. A helper returns the first day of a date's week.
Imports DevExpress.Utils.Win
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class Form_tfiltro
    Inherits System.Windows.Forms.Form

    Private Sub listbox3_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles listbox3.Popup
        ' The list is reached through the popup's control tree, so First() throws if the popup
        ' holds no PopupContainerControl or no CheckedListBoxControl.
        If listbox3bool = True Then
            AddHandler CType(TryCast(TryCast(sender, IPopupControl).PopupWindow.Controls.OfType(Of PopupContainerControl).First().Controls.OfType(Of CheckedListBoxControl).First(), CheckedListBoxControl), CheckedListBoxControl).ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub
    Private Sub listbox3_Popupa(ByVal sender As Object, ByVal e As System.EventArgs) Handles listbox3a.Popup
        If listbox3boola = True Then
            AddHandler CType(TryCast(TryCast(sender, IPopupControl).PopupWindow.Controls.OfType(Of PopupContainerControl).First().Controls.OfType(Of CheckedListBoxControl).First(), CheckedListBoxControl), CheckedListBoxControl).ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub
    Private Sub listbox3_Popupb(ByVal sender As Object, ByVal e As System.EventArgs) Handles listbox3b.Popup
        If listbox3boolb = True Then
            AddHandler CType(TryCast(TryCast(sender, IPopupControl).PopupWindow.Controls.OfType(Of PopupContainerControl).First().Controls.OfType(Of CheckedListBoxControl).First(), CheckedListBoxControl), CheckedListBoxControl).ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub
    Private Sub listbox3_Popupc(ByVal sender As Object, ByVal e As System.EventArgs) Handles listbox3c.Popup
        If listbox3boolc = True Then
            AddHandler CType(TryCast(TryCast(sender, IPopupControl).PopupWindow.Controls.OfType(Of PopupContainerControl).First().Controls.OfType(Of CheckedListBoxControl).First(), CheckedListBoxControl), CheckedListBoxControl).ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub
    Private Sub listbox3_Popupd(ByVal sender As Object, ByVal e As System.EventArgs) Handles listbox3d.Popup
        If listbox3boold = True Then
            AddHandler CType(TryCast(TryCast(sender, IPopupControl).PopupWindow.Controls.OfType(Of PopupContainerControl).First().Controls.OfType(Of CheckedListBoxControl).First(), CheckedListBoxControl), CheckedListBoxControl).ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub
    Private Sub listbox3_Popupe(ByVal sender As Object, ByVal e As System.EventArgs) Handles listbox3e.Popup
        If listbox3boole = True Then
            AddHandler CType(TryCast(TryCast(sender, IPopupControl).PopupWindow.Controls.OfType(Of PopupContainerControl).First().Controls.OfType(Of CheckedListBoxControl).First(), CheckedListBoxControl), CheckedListBoxControl).ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub
    ''' <summary>
    ''' Despite its name, this handler serves listbox3f and is gated by listbox3boolf.
    ''' </summary>
    Private Sub listbox3_Popuph(ByVal sender As Object, ByVal e As System.EventArgs) Handles listbox3f.Popup
        If listbox3boolf = True Then
            AddHandler CType(TryCast(TryCast(sender, IPopupControl).PopupWindow.Controls.OfType(Of PopupContainerControl).First().Controls.OfType(Of CheckedListBoxControl).First(), CheckedListBoxControl), CheckedListBoxControl).ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub
    Private Sub checked1_Popupa(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Checked1.Popup
        ' The comparison is on exact text, so any other ComboBox4 text, including an empty one,
        ' takes the single-selection branch.
        If ComboBox4.Text <> "Contém" Then
            ' Outside "Contém" mode the list allows only one selection. In "Contém" mode the
            ' handler is removed so several items can be checked; it is removed before each
            ' attach, so one popup after many still detaches it.
            RemoveHandler CType(TryCast(TryCast(sender, IPopupControl).PopupWindow.Controls.OfType(Of PopupContainerControl).First().Controls.OfType(Of CheckedListBoxControl).First(), CheckedListBoxControl), CheckedListBoxControl).ItemCheck, AddressOf list_ItemCheck
            AddHandler CType(TryCast(TryCast(sender, IPopupControl).PopupWindow.Controls.OfType(Of PopupContainerControl).First().Controls.OfType(Of CheckedListBoxControl).First(), CheckedListBoxControl), CheckedListBoxControl).ItemCheck, AddressOf list_ItemCheck
        Else
            RemoveHandler CType(TryCast(TryCast(sender, IPopupControl).PopupWindow.Controls.OfType(Of PopupContainerControl).First().Controls.OfType(Of CheckedListBoxControl).First(), CheckedListBoxControl), CheckedListBoxControl).ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub

    ''' <summary>
    ''' Enforces a single checked item: when an item becomes checked, every other checked item is
    ''' cleared. Unchecking an item does nothing here.
    ''' </summary>
    Private Sub list_ItemCheck(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs)
        If e.State = CheckState.Checked Then
            Dim lb As CheckedListBoxControl = TryCast(sender, CheckedListBoxControl)
            Dim persistentChecked As New List(Of CheckedListBoxItem)()
            ' Items are gathered first and unchecked in a second loop, because unchecking changes
            ' CheckedIndices and would alter the collection while it is being enumerated.
            For Each index As Integer In lb.CheckedIndices
                ' The item being checked is skipped whether or not CheckedIndices already includes
                ' it.
                If index <> e.Index Then
                    persistentChecked.Add(lb.Items(index))
                End If
            Next index
            ' For example, with items 0 and 2 checked, checking item 4 collects items 0 and 2 and
            ' clears them, so only item 4 stays checked. Any ItemCheck these unchecks raise has
            ' the Unchecked state and does not re-enter this branch.
            For Each item As CheckedListBoxItem In persistentChecked
                item.CheckState = CheckState.Unchecked
            Next item
        End If
    End Sub

    ''' <summary>
    ''' Nothing happens while Form1.emcarga is True. Otherwise the text is always stored, and a
    ''' reload happens only if the INI setting "refreshe" reads True.
    ''' </summary>
    Private Sub listbox3e_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles listbox3e.EditValueChanged
        If Not Form1.emcarga Then
            Try
                vtfiltroe$ = listbox3e.Text
                ' VB's And does not short-circuit, so the rightcontrol cast is evaluated even when
                ' the setting is not True. If rightcontrol is not a LookUpEdit, .Name throws and
                ' the empty Catch skips the reload.
                If Trim(INI.INIRead(spath$, projeto, "refreshe", "", False, False)) = "True" And TryCast(rightcontrol, LookUpEdit).Name = "listbox3e" Then
                    form1.atualiza_dados()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub listbox3f_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles listbox3f.EditValueChanged
        If Not Form1.emcarga Then
            Try
                vtfiltrof$ = listbox3f.Text
                ' Uses the key "refreshh" and the name "listbox3f", and is otherwise the same as
                ' the listbox3e handler above.
                If Trim(INI.INIRead(spath$, projeto, "refreshh", "", False, False)) = "True" And TryCast(rightcontrol, LookUpEdit).Name = "listbox3f" Then
                    form1.atualiza_dados()

                End If
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Returns an untyped result. D goes through CDate, so any value CDate accepts works. The
    ''' default FirstDayOfWeek.System takes the week start from the system setting.
    ''' </summary>
    Function PrimeiroDiaDaSemana(ByVal D As Object, Optional ByVal FirstWeekday As FirstDayOfWeek = FirstDayOfWeek.System)
        ' Steps back Weekday minus one days. For example, a Wednesday with FirstDayOfWeek.Monday
        ' has Weekday 3, so AddDays(-2) gives Monday. The time of day is kept.
        PrimeiroDiaDaSemana = CDate(D).AddDays(1 - Weekday(CDate(D), FirstWeekday))
    End Function

End Class

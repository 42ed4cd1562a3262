' Lets the user pick only one item at a time in the filter lists, stores each filter's text for
' later use, and asks the main form to reload its data when a filter changes. Each Popup handler
' looks through the opened popup window for the first PopupContainerControl, then for the first
' CheckedListBoxControl inside it, and attaches list_ItemCheck to that list, which unchecks every
' other item. The EditValueChanged handlers do nothing while nform.emcarga or emcancela is set.
' Otherwise they copy the control's Text into its own vtfiltro field. They call
' nform.atualiza_dados only when an INI flag is "True" and rightcontrol is that same control.
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DevExpress.Utils.Win
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Native
Imports System.Linq
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports System.Xml.Serialization
Imports System.Drawing.Imaging

Partial Class form_tfiltron
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Acts only when listbox3bool is True. First throws if the popup has no PopupContainerControl
    ''' or the container has no CheckedListBoxControl, so this code needs that control tree to exist
    ''' at popup time. The seven handlers below follow the same pattern, each with its own flag.
    ''' </summary>
    Private Sub listbox3_Popup(sender As Object, e As EventArgs) Handles listbox3.Popup
        If listbox3bool = True Then
            Dim b = TryCast(sender, DevExpress.Utils.Win.IPopupControl)
            Dim pop = b.PopupWindow
            Dim pcc = pop.Controls.OfType(Of DevExpress.XtraEditors.PopupContainerControl).First
            Dim lista = pcc.Controls.OfType(Of DevExpress.XtraEditors.CheckedListBoxControl).First
            AddHandler lista.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub
    Private Sub listbox3_Popupa(sender As Object, e As EventArgs) Handles listbox3a.Popup
        If listbox3boola = True Then
            Dim b = TryCast(sender, DevExpress.Utils.Win.IPopupControl)
            Dim pop = b.PopupWindow
            Dim pcc = pop.Controls.OfType(Of DevExpress.XtraEditors.PopupContainerControl).First
            Dim lista = pcc.Controls.OfType(Of DevExpress.XtraEditors.CheckedListBoxControl).First
            AddHandler lista.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub

    Private Sub listbox3_Popupb(sender As Object, e As EventArgs) Handles listbox3b.Popup
        If listbox3boolb = True Then
            Dim b = TryCast(sender, DevExpress.Utils.Win.IPopupControl)
            Dim pop = b.PopupWindow
            Dim pcc = pop.Controls.OfType(Of DevExpress.XtraEditors.PopupContainerControl).First
            Dim lista = pcc.Controls.OfType(Of DevExpress.XtraEditors.CheckedListBoxControl).First
            AddHandler lista.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub

    Private Sub listbox3_Popupc(sender As Object, e As EventArgs) Handles listbox3c.Popup
        If listbox3boolc = True Then
            Dim b = TryCast(sender, DevExpress.Utils.Win.IPopupControl)
            Dim pop = b.PopupWindow
            Dim pcc = pop.Controls.OfType(Of DevExpress.XtraEditors.PopupContainerControl).First
            Dim lista = pcc.Controls.OfType(Of DevExpress.XtraEditors.CheckedListBoxControl).First
            AddHandler lista.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub
    Private Sub listbox3_Popupd(sender As Object, e As EventArgs) Handles listbox3d.Popup
        If listbox3boold = True Then
            Dim b = TryCast(sender, DevExpress.Utils.Win.IPopupControl)
            Dim pop = b.PopupWindow
            Dim pcc = pop.Controls.OfType(Of DevExpress.XtraEditors.PopupContainerControl).First
            Dim lista = pcc.Controls.OfType(Of DevExpress.XtraEditors.CheckedListBoxControl).First
            AddHandler lista.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub
    Private Sub listbox3_Popupe(sender As Object, e As EventArgs) Handles listbox3e.Popup
        If listbox3boole = True Then
            Dim b = TryCast(sender, DevExpress.Utils.Win.IPopupControl)
            Dim pop = b.PopupWindow
            Dim pcc = pop.Controls.OfType(Of DevExpress.XtraEditors.PopupContainerControl).First
            Dim lista = pcc.Controls.OfType(Of DevExpress.XtraEditors.CheckedListBoxControl).First
            AddHandler lista.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub
    ''' <summary>
    ''' Despite its suffix, this handler is wired to listbox3f and checks listbox3boolf.
    ''' </summary>
    Private Sub listbox3_Popuph(sender As Object, e As EventArgs) Handles listbox3f.Popup
        If listbox3boolf = True Then
            Dim b = TryCast(sender, DevExpress.Utils.Win.IPopupControl)
            Dim pop = b.PopupWindow
            Dim pcc = pop.Controls.OfType(Of DevExpress.XtraEditors.PopupContainerControl).First
            Dim lista = pcc.Controls.OfType(Of DevExpress.XtraEditors.CheckedListBoxControl).First
            AddHandler lista.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub
    Private Sub listbox3_Popupi(sender As Object, e As EventArgs) Handles listbox3i.Popup
        If listbox3booli = True Then
            Dim b = TryCast(sender, DevExpress.Utils.Win.IPopupControl)
            Dim pop = b.PopupWindow
            Dim pcc = pop.Controls.OfType(Of DevExpress.XtraEditors.PopupContainerControl).First
            Dim lista = pcc.Controls.OfType(Of DevExpress.XtraEditors.CheckedListBoxControl).First
            AddHandler lista.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub
    Private Sub listbox3_Popupj(sender As Object, e As EventArgs) Handles listbox3j.Popup
        If listbox3boolj = True Then
            Dim b = TryCast(sender, DevExpress.Utils.Win.IPopupControl)
            Dim pop = b.PopupWindow
            Dim pcc = pop.Controls.OfType(Of DevExpress.XtraEditors.PopupContainerControl).First
            Dim lista = pcc.Controls.OfType(Of DevExpress.XtraEditors.CheckedListBoxControl).First
            AddHandler lista.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub

    ''' <summary>
    ''' Makes the list single-choice unless ComboBox4 shows "Contém", in which case more than one
    ''' item can be checked.
    ''' </summary>
    Private Sub checked1_Popupa(sender As Object, e As EventArgs) Handles Checked1.Popup
        If (ComboBox4.Text <> "Contém") Then
            Dim b = TryCast(sender, DevExpress.Utils.Win.IPopupControl)
            Dim pop = b.PopupWindow
            Dim pcc = pop.Controls.OfType(Of DevExpress.XtraEditors.PopupContainerControl).First
            Dim lista = pcc.Controls.OfType(Of DevExpress.XtraEditors.CheckedListBoxControl).First
            ' Removing the handler before adding it leaves exactly one subscription, so
            ' list_ItemCheck does not run several times when the popup opens again.
            RemoveHandler lista.ItemCheck, AddressOf list_ItemCheck
            AddHandler lista.ItemCheck, AddressOf list_ItemCheck
        Else
            Dim b = TryCast(sender, DevExpress.Utils.Win.IPopupControl)
            Dim pop = b.PopupWindow
            Dim pcc = pop.Controls.OfType(Of DevExpress.XtraEditors.PopupContainerControl).First
            Dim lista = pcc.Controls.OfType(Of DevExpress.XtraEditors.CheckedListBoxControl).First
            ' Removing the handler here turns single-choice off again for this list.
            RemoveHandler lista.ItemCheck, AddressOf list_ItemCheck
        End If
    End Sub
    ''' <summary>
    ''' Gives a checked list radio-button behaviour, and only reacts to an item becoming checked.
    ''' Example: items 0 and 2 are checked and the user checks item 4 (e.Index = 4). Then others =
    ''' {0, 2}, both are unchecked, and only 4 stays checked.
    ''' </summary>
    Private Sub list_ItemCheck(sender As Object, e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs)
        If e.State = CheckState.Checked Then
            Dim checkedList = TryCast(sender, DevExpress.XtraEditors.CheckedListBoxControl)
            Dim others As New List(Of DevExpress.XtraEditors.Controls.CheckedListBoxItem)
            ' Other items are collected first and unchecked afterwards, because changing
            ' CheckState inside this loop would change CheckedIndices while it is being
            ' enumerated.
            For Each index In checkedList.CheckedIndices
                If index <> e.Index Then
                    others.Add(checkedList.Items(index))
                End If
            Next
            ' Unchecking raises ItemCheck again with state Unchecked, which the guard above
            ' ignores, so there is no recursion.
            For Each other As DevExpress.XtraEditors.Controls.CheckedListBoxItem In others
                other.CheckState = CheckState.Unchecked
            Next
        End If
    End Sub

    ''' <summary>
    ''' The filter text is saved before any refresh check, so vtfiltroe keeps the new value even if
    ''' the refresh is skipped or throws.
    ''' </summary>
    Private Sub listbox3e_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3e.EditValueChanged
        If nform.emcarga = False And emcancela = False Then
            Try
                vtfiltroe = listbox3e.Text
                ' VB's And does not short-circuit, so the cast is evaluated even when the INI flag
                ' is not "True". If rightcontrol is not a LookUpEdit, TryCast returns Nothing and
                ' .Name throws. The empty Catch absorbs that and no refresh happens.
                If Trim(INIRead(sPath, projeto, "refreshe", "", False, False)) = "True" And TryCast(rightcontrol, DevExpress.XtraEditors.LookUpEdit).Name = "listbox3e" Then
                    nform.atualiza_dados()
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub listbox3f_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3f.EditValueChanged
        If nform.emcarga = False And emcancela = False Then
            Try
                vtfiltrof = listbox3f.Text
                ' The refresh flag for listbox3f is read from the key "refreshh", not "refreshf".
                ' Changing either the key or the INI file alone will stop the refresh.
                If Trim(INIRead(sPath, projeto, "refreshh", "", False, False)) = "True" And TryCast(rightcontrol, DevExpress.XtraEditors.LookUpEdit).Name = "listbox3f" Then
                    nform.atualiza_dados()
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub listbox3i_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3i.EditValueChanged
        If nform.emcarga = False And emcancela = False Then
            Try
                vtfiltroi = listbox3i.Text
                ' Refreshes only when rightcontrol is this same listbox3i, so changing a different
                ' control does not reload the data through this handler.
                If Trim(INIRead(sPath, projeto, "refreshi", "", False, False)) = "True" And TryCast(rightcontrol, DevExpress.XtraEditors.LookUpEdit).Name = "listbox3i" Then
                    nform.atualiza_dados()
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub listbox3j_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3j.EditValueChanged
        If nform.emcarga = False And emcancela = False Then
            Try
                vtfiltroj = listbox3j.Text
                ' Any exception in the INI read or in atualiza_dados is swallowed, so a failed
                ' refresh leaves no visible sign apart from stale data.
                If Trim(INIRead(sPath, projeto, "refreshj", "", False, False)) = "True" And TryCast(rightcontrol, DevExpress.XtraEditors.LookUpEdit).Name = "listbox3j" Then
                    nform.atualiza_dados()
                End If
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' The return type is left untyped, so callers get a Date boxed as Object. D must be
    ''' convertible by CDate, otherwise the conversion throws.
    ''' </summary>
    Public Function PrimeiroDiaDaSemana(D As Object, Optional FirstWeekday As Integer = 0)
        ' Weekday gives 1 to 7, counted from FirstWeekday, and 0 means the system setting, so
        ' subtracting (Weekday - 1) days lands on the first day of that week. Example: with
        ' FirstWeekday = 1 (Sunday), a Wednesday gives 4, and AddDays(-3) returns the Sunday
        ' before. The time of day in D is kept.
        PrimeiroDiaDaSemana = CDate(D).AddDays(1 - Weekday(CDate(D), FirstWeekday))
    End Function

End Class

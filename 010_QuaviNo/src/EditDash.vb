' Runs the dashboard designer as a reduced editor and saves the layout to a per-project XML file
' when the form closes. Load hides the side panels and removes the save and history ribbon items.
' The closing handler then offers the only save path.
Imports DevExpress.DashboardCommon
Imports DevExpress.DashboardWin
Imports DevExpress.DataAccess.Sql
Imports System.IO
Imports DevExpress.Utils.Svg
Imports DevExpress.Utils
Imports DevExpress.DataAccess
Imports DevExpress.DataAccess.Excel
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.DashboardWin.Bars
Imports System.ComponentModel.Design
Imports DevExpress.XtraEditors.Design

Partial Public Class EditDash
    Inherits System.Windows.Forms.Form

    Private Sub EditDash_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' With Discard, the designer drops its own changes on close and asks nothing, so the
        ' prompt in EditDash_FormClosing is the single save question.
        DashboardDesigner1.ActionOnClose = DashboardActionOnClose.Discard

        ' Oculta o painel do grid
        Dim split1 As SplitContainerControl = DashboardDesigner1.Controls(0)
        ' Showing only Panel2 hides Panel1. This relies on Controls(0) being a
        ' SplitContainerControl, because the assignment casts and fails otherwise.
        split1.PanelVisibility = SplitPanelVisibility.Panel2

        ' Oculta o painel de propiedades
        Dim split2 As SplitContainerControl = split1.Panel2.Controls(0)
        split2.PanelVisibility = SplitPanelVisibility.Panel2


        'ocultando botões do menu ribbon
        Dim ribbonControl1 As RibbonControl = DashboardDesigner1.MenuManager

        ' Items are collected first and removed afterwards, since removing from
        ' ribbonControl1.Items inside its own For Each would invalidate the enumerator.
        Dim itemsToRemove As New List(Of BarItem)
        For Each item As BarItem In ribbonControl1.Items
            If TypeOf item Is FileSaveAsBarItem Then
                itemsToRemove.Add(item)
            End If
            If TypeOf item Is FileSaveBarItem Then
                itemsToRemove.Add(item)
            End If
            If TypeOf item Is HistoryBarItem Then
                itemsToRemove.Add(item)
            End If
        Next

        For Each item As BarItem In itemsToRemove
            ribbonControl1.Items.Remove(item)
        Next

        ' Hide Button Menu File 
        ribbonControl1.ShowApplicationButton = DefaultBoolean.False
    End Sub

    ''' <summary>
    ''' Answering No closes without writing anything, and with the Discard setting the edits are
    ''' lost.
    ''' </summary>
    Private Sub EditDash_FormClosing(sender As Object, e As FormClosingEventArgs)
        If MsgBox("Deseja salvar as alterações?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim xml As String
            Dim path As String
            path = pastaprojeto & "\" & pasta & "\ini\" & tabpag
            ' The folder is created when missing, so the layout can be written.
            Directory.CreateDirectory(path)
            ' For example, pastaprojeto "C:\p", pasta "a", tabpag "t" and projeto "x" give
            ' C:\p\a\ini\t\x.xml, which SaveToXml overwrites.
            xml = path & "\" & projeto & ".xml"
            Me.DashboardDesigner1.Dashboard.SaveToXml(xml)
        End If

    End Sub

End Class

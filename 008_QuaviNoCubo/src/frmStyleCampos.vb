Imports System.IO
Public Class frmStyleCampos
    ''' <summary>
    ''' Field name given to the constructor; it becomes the prefix of the ini file name that the
    ''' load and save handlers read and write.
    ''' </summary>
    Dim campo As String
    Public Sub New(campo1 As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        campo = campo1
    End Sub

    Private Sub frmStyleCampos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Selecione os campos para replicar a formataçao condicional..."
        Me.Icon = form1.Icon
        ' The default folder number is one-based, so a selected page index of 0 gives "Tabpage1".
        Dim tabn As String = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)
        Dim arquivoini As String
        Try
            ' A positive result from acha_tabn replaces the default folder number; any exception
            ' here is ignored and the default is kept.
            Dim ntab As Integer = Trim(form1.acha_tabn(tabp.Text))
            If ntab > 0 Then
                tabn = "Tabpage" & Trim(ntab)
            End If
        Catch ex As Exception
        End Try
        ' The path is the startup folder, then pasta\ini\TabpageN\, then
        ' campo_formatconditioncampos.ini; the save handler builds the same path, so the two must
        ' stay in step.
        arquivoini = Application.StartupPath & "\" & pasta & "\ini\" & tabn & "\" & campo & "_formatconditioncampos.ini"
        If File.Exists(arquivoini) Then
            Dim stream As StreamReader
            stream = New StreamReader(arquivoini)
            Do While stream.Peek() <> -1
                Dim linhaIni As String = stream.ReadLine
                If Trim(linhaIni) <> "" Then
                    ' Each nonblank line selects every list item whose trimmed text matches it;
                    ' lines that match nothing are ignored.
                    For i = 0 To listbox1.Items.Count - 1
                        If Trim(listbox1.Items(i)) = Trim(linhaIni) Then
                            listbox1.SetSelected(i, True)
                        End If
                    Next
                End If
            Loop
            stream.Close()
        End If


    End Sub

    Private Sub CancelarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelarToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Dim tabn As String = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)
        Dim arquivoini As String
        Dim stream As StreamWriter
        Try
            Dim ntab As Integer = Trim(form1.acha_tabn(tabp.Text))
            If ntab > 0 Then
                tabn = "Tabpage" & Trim(ntab)
            End If
        Catch ex As Exception
        End Try
        arquivoini = Application.StartupPath & "\" & pasta & "\ini\" & tabn & "\" & campo & "_formatconditioncampos.ini"


        ' False overwrites the file, so only the current selection is stored.
        stream = New StreamWriter(arquivoini, False)
        ' Each selected item is written on its own line, which is the format the Load handler
        ' reads back.
        For t = 0 To Me.ListBox1.SelectedItems.Count - 1
            stream.WriteLine(ListBox1.SelectedItems(t))
        Next
        stream.Close()
        Me.Close()
    End Sub
End Class

' imag of the project settings form: here, not in form4_projeton.7.vb, so that quavinoapp's copy
' of the form (010), which calls it too, builds this one.
Partial Class form4_projeton
    ''' <summary>
    ''' Maps the selected ComboBox8 index to an icon from the project resources; any index whose
    ''' case has no Return leaves the Select and gets Nothing, so callers must handle a missing
    ''' image.
    ''' </summary>
    Function imag() As Image

        ' When nothing is selected, SelectedIndex is -1, which matches no case and yields Nothing.
        Select Case ComboBox8.SelectedIndex
            Case 0 'sair
                Return My.Resources.sair1


            Case 1
                Return My.Resources.Help

            Case 2
                Return My.Resources.exportar

            Case 3

            Case 4
                Return My.Resources.exportar_html

            Case 5

            Case 6

            Case 7 'ppt

            ' VB cases do not fall through: index 8 has an empty body and returns Nothing, while
            ' only 9 gets the reload icon.
            Case 8
            Case 9
                Return My.Resources.recarregar

            Case 10 'data

            Case 11

            Case 12 'oculta desenvolvimento

            Case 13 'funcionalidades

            Case 14
                Return My.Resources.exportar
            Case 15
                Return My.Resources.reg_salvar
            Case 16
                Return My.Resources.OPEN

            Case 17
                Return My.Resources.favoritos_2

            Case 18
                Return My.Resources.Grid_swap

            Case 19
                Return My.Resources.Grid_collapse

            Case 20
                Return My.Resources.Grid_expand

            ' Likewise index 21 returns Nothing; only 22 gets the row-sort icon.
            Case 21
            Case 22
                Return My.Resources.SortByFact_row

            Case 23
                Return My.Resources.SortByFact_col

            Case 24
                Return My.Resources.Printer

            Case 25 'word
                Return My.Resources.exportar_word

            Case 26 'excel
                Return My.Resources.exportar_excel

            ' Indices 26, 27 and 28 all share the Excel export icon.
            Case 27 'excel
                Return My.Resources.exportar_excel
            Case 28 'excel
                Return My.Resources.exportar_excel
            Case 29 'pdf

            Case 30
                Return My.Resources.auto_analise_2

            Case 31 'correla
                Return My.Resources.correlacionar
            Case 32 'readme
                Return My.Resources.video1

            Case 33 'noticia

            Case 34 'kddfig

            Case 35 'kdddfoco

            Case 36
                Return My.Resources.filtro

            Case 37
                Return My.Resources.informacao

            ' Indices 38 to 42 have no image and reach the final Return Nothing.
            Case 38
            Case 39
            Case 40
            Case 41
            Case 42

        End Select
        ' Reached by every index without its own Return, including indices above 42.
        Return Nothing
    End Function
End Class

' Persists dashboard component settings to INI files and refreshes a grid on request. Each control
' handler writes or deletes one key in the file at vpath and reports the result in the status
' label. The section comes from the shared values itemName, projeto or compname, depending on the
' handler. SalvarComponenteFormatacao writes a fixed set of formatting keys for one component into
' formatacao.ini under the project's TXTs folder, and LimparComponenteFormatacao rewrites most of
' those keys to False or empty. Both build that folder from the shared pastaprojeto and projeto
' values, so these must hold the current project before either is called.
Imports DevExpress.Charts
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors

Partial Public Class form_prop_dashb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the current item's minimum scale under section itemName of the vpath file. The event
    ''' fires on every value change, including each spin step and changes made from code, so the key
    ''' is rewritten each time.
    ''' </summary>
    Private Sub SpinEdit10_EditValueChanged(sender As Object, e As EventArgs) Handles SpinEdit10.EditValueChanged

        ' Only strictly positive values are kept. For example, 5 is written as the flescala_min
        ' value, while 0 or a negative number removes the key, so a zero setting is represented by
        ' the key being absent rather than by a stored 0.
        If SpinEdit10.Value > 0 Then
            ' The decimal Value is handed to INIWrite as is, and its text form in the file is
            ' decided there.
            INI.INIWrite(vpath, itemName, "flescala_min", SpinEdit10.Value, False)
            Me.status.Text = "Escala min salva."
        Else
            ' Deleting the key means a later read of this item finds no flescala_min entry at all,
            ' not an empty one.
            INI.INIDelete(vpath, itemName, "flescala_min")
            Me.status.Text = "Escala min removida."
        End If

    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this option goes under the section named by projeto, so one value
    ''' covers the whole project rather than the item in itemName or the component in compname.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged

        ' Checked is passed as a Boolean, so the stored value follows the checkbox state exactly,
        ' and the status text is set only after the write returns.
        INI.INIWrite(vpath, projeto, "nparametro", CheckBox1.Checked, False)
        Me.status.Text = "Opção de parâmetro salvo."

    End Sub

    ''' <summary>
    ''' Carries no Handles clause, so it runs only when attached elsewhere with AddHandler. It
    ''' writes no setting and only sets the status text.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs)

        Me.status.Text = "Opção de formatação salva."

    End Sub

    ''' <summary>
    ''' CheckBox3 and CheckBox5 through CheckBox9 all write the same transparente key under the
    ''' compname section. Whichever of them changed last decides the stored value, and nothing here
    ''' keeps the other boxes in step.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged

        ' The key is written before the message is chosen, so the status text reports the state
        ' just saved. If INIWrite throws, the status is not updated.
        INI.INIWrite(vpath, compname, "transparente", CheckBox3.Checked, False)
        If CheckBox3.Checked Then
            Me.status.Text = "Transparência ativada."
        Else
            Me.status.Text = "Transparência desativada."
        End If

    End Sub

    ''' <summary>
    ''' Same key and section as CheckBox3. The handler also runs when the box is changed from code,
    ''' so setting it programmatically rewrites transparente too.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox5.CheckedChanged

        INI.INIWrite(vpath, compname, "transparente", CheckBox5.Checked, False)
        If CheckBox5.Checked Then
            Me.status.Text = "Transparência ativada."
        Else
            Me.status.Text = "Transparência desativada."
        End If

    End Sub

    ''' <summary>
    ''' Writes the shared transparente key under compname, overwriting any value left by the other
    ''' transparency boxes.
    ''' </summary>
    Private Sub CheckBox6_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox6.CheckedChanged

        INI.INIWrite(vpath, compname, "transparente", CheckBox6.Checked, False)
        If CheckBox6.Checked Then
            Me.status.Text = "Transparência ativada."
        Else
            Me.status.Text = "Transparência desativada."
        End If

    End Sub

    ''' <summary>
    ''' Another writer of the same transparente key. The value in the file is whatever this box or
    ''' one of its siblings set most recently.
    ''' </summary>
    Private Sub CheckBox7_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox7.CheckedChanged

        INI.INIWrite(vpath, compname, "transparente", CheckBox7.Checked, False)
        If CheckBox7.Checked Then
            Me.status.Text = "Transparência ativada."
        Else
            Me.status.Text = "Transparência desativada."
        End If

    End Sub

    ''' <summary>
    ''' Same behaviour as the other transparency boxes: save first, then report the checked state in
    ''' the status label.
    ''' </summary>
    Private Sub CheckBox8_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox8.CheckedChanged

        INI.INIWrite(vpath, compname, "transparente", CheckBox8.Checked, False)
        If CheckBox8.Checked Then
            Me.status.Text = "Transparência ativada."
        Else
            Me.status.Text = "Transparência desativada."
        End If

    End Sub

    ''' <summary>
    ''' Last of the transparency boxes sharing the transparente key under compname. Renaming the key
    ''' here alone would split the setting between boxes.
    ''' </summary>
    Private Sub CheckBox9_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox9.CheckedChanged

        INI.INIWrite(vpath, compname, "transparente", CheckBox9.Checked, False)
        If CheckBox9.Checked Then
            Me.status.Text = "Transparência ativada."
        Else
            Me.status.Text = "Transparência desativada."
        End If

    End Sub

    ''' <summary>
    ''' Writes every formatting option of one component to formatacao.ini. All arguments arrive as
    ''' strings: flags are parsed with Boolean.Parse, and other values are copied as text. An empty
    ''' or Nothing argument is written as empty, or as False for the parsed flags. Each call
    ''' therefore overwrites every key it covers rather than merging with what is stored. The path
    ''' and dashboard arguments are replaced inside, so the file and section depend only on the
    ''' shared pastaprojeto, projeto and the given componenteId.
    ''' </summary>
    Public Function SalvarComponenteFormatacao(path As String,
                                           componenteId As String,
                                           dashboard As String,
                                           bold As String,
                                           italic As String,
                                           underline As String,
                                           fontColor As String,
                                           fontSize As String,
                                           fontColorBackground As String,
                                           boldConteudo As String,
                                           italicConteudo As String,
                                           underlineConteudo As String,
                                           fontColorConteudo As String,
                                           fontSizeConteudo As String,
                                           fontColorBackgroundConteudo As String,
                                           boldTituloTabela As String,
                                           italicTituloTabela As String,
                                           underlineTituloTabela As String,
                                           fontColorTituloTabela As String,
                                           fontSizeTituloTabela As String,
                                           fontColorBackgroundTituloTabela As String,
                                           fontAlignConteudo As String,
                                           fontAlignTituloTabela As String,
                                           aplicarFundoTransparente As String,
                                           mostrarTotalGeralGrafico As String,
                                           sufixoTotalGeralChart As String,
                                           mostrarTotalGeralPieChart As String,
                                           sufixoTotalGeralPieChart As String,
                                           colorBackground As String,
                                           colorBackgroundMarcador As String,
                                           mostrarLegendaPieChart As String,
                                           formatacaoLegendaPieChart As String,
                                           componenteColorIconTitle As String,
                                           modoTamanhoImagemFundo As String,
                                           aplicarImagemTitulo As String,
analiseTendenciaPeriodo As String,
analiseTendenciaValor As String,
analiseTendenciaAnalise As String,
analiseTendenciaSegundoCampoValorCorrelacao As String,
                                               colorBackgroundMolduraChart As String,
                                               centralizarTituloComponente As String,
                                               tempoRolagemScrollGrid As String,
                                               aplicarRodizioScrollGrid As String,
                                               aplicarCorFundoTitulo As String) As String
        ' Any exception stops the sequence midway, including a FormatException from Boolean.Parse
        ' on text other than True or False. Keys written before the failure keep their new values
        ' and later keys keep their old ones, so a bad flag argument leaves the section partly
        ' updated.
        Try

            ' An empty or Nothing componenteId skips every write. The function then ends without
            ' logging or showing any message.
            If Not String.IsNullOrEmpty(componenteId) Then

                ' Example: with pastaprojeto D:\Dados and projeto Vendas, the file becomes
                ' D:\Dados\TXTs\Vendas\formatacao.ini, whatever path the caller passed in.
                path = pastaprojeto & "\TXTs\" & projeto
                ' The section is projeto & "_" & componenteId, for example Vendas_7 for component
                ' 7. LimparComponenteFormatacao uses the caller's dashboard instead, so the two
                ' target the same section only when callers pass projeto there.
                dashboard = projeto

                ' Boolean.Parse accepts True or False in any letter case, with surrounding spaces.
                ' AndAlso keeps it from running on an empty or Nothing string, which it would
                ' reject with an exception.
                If Not String.IsNullOrEmpty(centralizarTituloComponente) AndAlso Boolean.Parse(centralizarTituloComponente) Then
                    ' Flags are written as Boolean values, not as the caller's text, so inputs
                    ' such as "true" and " TRUE " end up stored the same way.
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-center", True, False)
                Else
                    ' Absent and false flags both land in the else branch, so the file cannot tell
                    ' an unset option from one switched off.
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-center", False, False)
                End If
                ' Se "bold" estiver presente e for verdadeiro, grava o valor correspondente
                If Not String.IsNullOrEmpty(bold) AndAlso Boolean.Parse(bold) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-bold", True, False)
                Else
                    ' Same True/False rule as the centring flag. A value such as "1" or "sim"
                    ' throws here and aborts the remaining writes.
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-bold", False, False)
                End If

                ' Se "italic" estiver presente e for verdadeiro, grava o valor correspondente
                If Not String.IsNullOrEmpty(italic) AndAlso Boolean.Parse(italic) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-italic", True, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-italic", False, False)
                End If

                ' Se "underline" estiver presente e for verdadeiro, grava o valor correspondente
                If Not String.IsNullOrEmpty(underline) AndAlso Boolean.Parse(underline) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-underline", True, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-underline", False, False)
                End If

                ' Se "fontColor" estiver presente, grava o valor correspondente
                If Not String.IsNullOrEmpty(fontColor) Then
                    ' Colour text is stored exactly as received. No parsing or range check happens
                    ' at this point.
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-color", fontColor, False)
                Else
                    ' Writing an empty value, instead of skipping the key, clears any colour saved
                    ' by an earlier call for this component.
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-color", String.Empty, False)
                End If

                ' Se "fontSize" estiver presente, grava o valor correspondente
                If Not String.IsNullOrEmpty(fontSize) Then
                    ' The font size is kept as text. A value like "12" and one like "abc" are
                    ' stored alike, because no numeric conversion is done here.
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-size", fontSize, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-size", String.Empty, False)
                End If

                ' Se "fontColorBackground" estiver presente, grava o valor correspondente
                If Not String.IsNullOrEmpty(fontColorBackground) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-color-background", fontColorBackground, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-color-background", String.Empty, False)
                End If

                ' Verifica e grava as propriedades relacionadas ao conteúdo
                If Not String.IsNullOrEmpty(boldConteudo) AndAlso Boolean.Parse(boldConteudo) Then
                    ' The -conteudo keys repeat the title set for the component's content. Despite
                    ' the title-font prefix, they are filled from the *Conteudo arguments.
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-bold-conteudo", True, False)
                Else
                    ' As with the title flags, an absent boldConteudo and an explicit False both
                    ' store False.
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-bold-conteudo", False, False)
                End If

                If Not String.IsNullOrEmpty(italicConteudo) AndAlso Boolean.Parse(italicConteudo) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-italic-conteudo", True, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-italic-conteudo", False, False)
                End If

                If Not String.IsNullOrEmpty(underlineConteudo) AndAlso Boolean.Parse(underlineConteudo) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-underline-conteudo", True, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-underline-conteudo", False, False)
                End If

                ' Se "fontColorConteudo" estiver presente, grava o valor correspondente
                If Not String.IsNullOrEmpty(fontColorConteudo) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-color-conteudo", fontColorConteudo, False)
                Else
                    ' Clearing on empty keeps the content colour from lingering after the user
                    ' removes it.
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-color-conteudo", String.Empty, False)
                End If

                ' Se "fontSizeConteudo" estiver presente, grava o valor correspondente
                If Not String.IsNullOrEmpty(fontSizeConteudo) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-size-conteudo", fontSizeConteudo, False)
                Else
                    ' Same rule as the title size: text stored verbatim, empty clears the key's
                    ' value.
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-size-conteudo", String.Empty, False)
                End If

                ' Se "fontColorBackgroundConteudo" estiver presente, grava o valor correspondente
                If Not String.IsNullOrEmpty(fontColorBackgroundConteudo) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-color-background-conteudo", fontColorBackgroundConteudo, False)
                Else
                    ' Background colour for content follows the same present-or-clear rule as the
                    ' other colour keys.
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-color-background-conteudo", String.Empty, False)
                End If

                ' Se "fontAlignConteudo" estiver presente, grava o valor correspondente
                If Not String.IsNullOrEmpty(fontAlignConteudo) Then
                    ' Alignment text is stored as given, and the empty case clears a previous
                    ' alignment.
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-align-conteudo", fontAlignConteudo, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-align-conteudo", String.Empty, False)
                End If

                ' Verifica e grava as propriedades relacionadas ao título da tabela
                If Not String.IsNullOrEmpty(boldTituloTabela) AndAlso Boolean.Parse(boldTituloTabela) Then
                    ' The -titulo-tabela keys hold the table header formatting. They are filled
                    ' from the *TituloTabela arguments in the same order used for the title and
                    ' content: bold, italic, underline, colour, size, background, alignment.
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-bold-titulo-tabela", True, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-bold-titulo-tabela", False, False)
                End If

                If Not String.IsNullOrEmpty(italicTituloTabela) AndAlso Boolean.Parse(italicTituloTabela) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-italic-titulo-tabela", True, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-italic-titulo-tabela", False, False)
                End If

                If Not String.IsNullOrEmpty(underlineTituloTabela) AndAlso Boolean.Parse(underlineTituloTabela) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-underline-titulo-tabela", True, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-underline-titulo-tabela", False, False)
                End If

                ' Se "fontColorTituloTabela" estiver presente, grava o valor correspondente
                If Not String.IsNullOrEmpty(fontColorTituloTabela) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-color-titulo-tabela", fontColorTituloTabela, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-color-titulo-tabela", String.Empty, False)
                End If

                ' Se "fontSizeTituloTabela" estiver presente, grava o valor correspondente
                If Not String.IsNullOrEmpty(fontSizeTituloTabela) Then
                    ' Header size is kept as text, exactly like the title and content sizes.
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-size-titulo-tabela", fontSizeTituloTabela, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-size-titulo-tabela", String.Empty, False)
                End If

                ' Se "fontColorBackgroundTituloTabela" estiver presente, grava o valor correspondente
                If Not String.IsNullOrEmpty(fontColorBackgroundTituloTabela) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-color-background-titulo-tabela", fontColorBackgroundTituloTabela, False)
                Else
                    ' Empty header background is written as an empty value, overwriting any
                    ' earlier colour.
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-color-background-titulo-tabela", String.Empty, False)
                End If

                ' Se "fontAlignTituloTabela" estiver presente, grava o valor correspondente
                If Not String.IsNullOrEmpty(fontAlignTituloTabela) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-align-titulo-tabela", fontAlignTituloTabela, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-align-titulo-tabela", String.Empty, False)
                End If

                ' Se "componenteColorIconTitle" estiver presente, grava o valor correspondente
                If Not String.IsNullOrEmpty(componenteColorIconTitle) Then
                    ' title-icon-color is not rewritten by LimparComponenteFormatacao, so a saved
                    ' icon colour survives a clear.
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-icon-color", componenteColorIconTitle, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-icon-color", componenteColorIconTitle, False)
                End If

                ' From here on, values are stored as raw text rather than parsed, so strings such
                ' as "1" or "sim" are kept verbatim. No FormatException can arise from these keys.
                If Not String.IsNullOrEmpty(aplicarFundoTransparente) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "background-transparency", aplicarFundoTransparente, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "background-transparency", String.Empty, False)
                End If

                ' extend-background-color-to-title is written here but is not reset by
                ' LimparComponenteFormatacao.
                If Not String.IsNullOrEmpty(aplicarCorFundoTitulo) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "extend-background-color-to-title", aplicarCorFundoTitulo, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "extend-background-color-to-title", String.Empty, False)
                End If

                ' Chart totals come in pairs, a show value and a suffix, each stored
                ' independently. A suffix is therefore kept even when the matching total is
                ' switched off.
                If Not String.IsNullOrEmpty(mostrarTotalGeralGrafico) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "total-geral-grafico", mostrarTotalGeralGrafico, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "total-geral-grafico", String.Empty, False)
                End If

                If Not String.IsNullOrEmpty(sufixoTotalGeralChart) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "sufixo-total-geral-grafico", sufixoTotalGeralChart, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "sufixo-total-geral-grafico", String.Empty, False)
                End If

                ' The pie chart has its own total and suffix keys, separate from the general chart
                ' pair above.
                If Not String.IsNullOrEmpty(mostrarTotalGeralPieChart) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "total-geral-pie-chart", mostrarTotalGeralPieChart, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "total-geral-pie-chart", String.Empty, False)
                End If

                ' legenda-pie-chart and legenda-formato-pie-chart are saved here but left
                ' untouched by the clear routine.
                If Not String.IsNullOrEmpty(mostrarLegendaPieChart) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "legenda-pie-chart", mostrarLegendaPieChart, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "legenda-pie-chart", String.Empty, False)
                End If

                If Not String.IsNullOrEmpty(formatacaoLegendaPieChart) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "legenda-formato-pie-chart", formatacaoLegendaPieChart, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "legenda-formato-pie-chart", String.Empty, False)
                End If

                ' Written after the legend keys although it belongs to the pie total pair. The key
                ' order in the file has no effect on lookups by name.
                If Not String.IsNullOrEmpty(sufixoTotalGeralPieChart) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "sufixo-total-geral-pie-chart", sufixoTotalGeralPieChart, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "sufixo-total-geral-pie-chart", String.Empty, False)
                End If

                ' Three colours are kept apart: color-background for the component,
                ' color-marcador-background from colorBackgroundMarcador, and color-moldura-chart
                ' for the chart frame. Only color-background is reset by the clear routine.
                If Not String.IsNullOrEmpty(colorBackground) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "color-background", colorBackground, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "color-background", String.Empty, False)
                End If

                If Not String.IsNullOrEmpty(colorBackgroundMarcador) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "color-marcador-background", colorBackgroundMarcador, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "color-marcador-background", String.Empty, False)
                End If

                If Not String.IsNullOrEmpty(colorBackgroundMolduraChart) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "color-moldura-chart", colorBackgroundMolduraChart, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "color-moldura-chart", String.Empty, False)
                End If

                ' componente-modo-image-background receives modoTamanhoImagemFundo unchanged. The
                ' clear routine does not reset it, while it does reset
                ' apply-background-image-title.
                If Not String.IsNullOrEmpty(modoTamanhoImagemFundo) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "componente-modo-image-background", modoTamanhoImagemFundo, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "componente-modo-image-background", String.Empty, False)
                End If

                If Not String.IsNullOrEmpty(aplicarImagemTitulo) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "apply-background-image-title", aplicarImagemTitulo, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "apply-background-image-title", String.Empty, False)
                End If

                ' The grid scroll pair, rodizio and tempo, is plain text as well, and neither key
                ' is reset by the clear routine.
                If Not String.IsNullOrEmpty(aplicarRodizioScrollGrid) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "rodizio-scroll-grid", aplicarRodizioScrollGrid, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "rodizio-scroll-grid", String.Empty, False)
                End If

                ' tempoRolagemScrollGrid is stored without any numeric check, so its unit and
                ' valid range are not enforced here.
                If Not String.IsNullOrEmpty(tempoRolagemScrollGrid) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "tempo-rolagem-scroll-grid", tempoRolagemScrollGrid, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "tempo-rolagem-scroll-grid", String.Empty, False)
                End If

                ' The four analise-tendencia keys are written last, in parameter order, and all
                ' four are reset on clear.
                If Not String.IsNullOrEmpty(analiseTendenciaPeriodo) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "analise-tendencia-periodo", analiseTendenciaPeriodo, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "analise-tendencia-periodo", String.Empty, False)
                End If

                If Not String.IsNullOrEmpty(analiseTendenciaValor) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "analise-tendencia-valor", analiseTendenciaValor, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "analise-tendencia-valor", String.Empty, False)
                End If

                If Not String.IsNullOrEmpty(analiseTendenciaAnalise) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "analise-tendencia-analise", analiseTendenciaAnalise, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "analise-tendencia-analise", String.Empty, False)
                End If

                ' The key name analise-tendencia-segundo-valor differs from its argument
                ' analiseTendenciaSegundoCampoValorCorrelacao, so search by the key text when
                ' tracing where it is read.
                If Not String.IsNullOrEmpty(analiseTendenciaSegundoCampoValorCorrelacao) Then
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "analise-tendencia-segundo-valor", analiseTendenciaSegundoCampoValorCorrelacao, False)
                Else
                    INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "analise-tendencia-segundo-valor", String.Empty, False)
                End If
            End If

        Catch ex As Exception
            ' The error is logged, then shown to the user in a message box. The function still
            ' returns normally to its caller afterwards.
            grava_log("Erro ao salvar", ex.Message, "", "")
            MsgBox("Erro ao salvar: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Resets a component's formatting section to defaults: flags to False and text values to
    ''' empty. Being Shared, it uses only shared state and its arguments. Only path is replaced, so
    ''' the section is dashboard &amp; "_" &amp; componenteId. Some keys keep whatever was saved:
    ''' title-icon-color, extend-background-color-to-title, the pie legend keys,
    ''' color-marcador-background, color-moldura-chart, componente-modo-image-background and the
    ''' grid scroll keys.
    ''' </summary>
    Public Shared Function LimparComponenteFormatacao(path As String,
                                                  componenteId As String,
                                                  dashboard As String) As String
        ' Unlike the save routine, a failure here is only logged, with no message box, so a
        ' partial reset is not shown to the user.
        Try

            ' An empty componenteId touches nothing, matching the guard in the save routine.
            If Not String.IsNullOrEmpty(componenteId) Then

                ' Same folder rule as saving: projeto Vendas gives the file
                ' ...\TXTs\Vendas\formatacao.ini.
                path = pastaprojeto & "\TXTs\" & projeto

                ' Each reset value matches what the save routine writes for an absent argument.
                ' For the keys covered, a cleared component reads back the same as one saved with
                ' all arguments empty.
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-center", False, False)

                ' Limpar as propriedades como falso
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-bold", False, False)
                ' Italic and underline are reset to False, like bold, matching the save routine's
                ' else branches.
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-italic", False, False)
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-underline", False, False)

                ' Limpar as propriedades relacionadas ao componente
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-color", String.Empty, False)
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-size", String.Empty, False)
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-color-background", String.Empty, False)

                ' Limpar as propriedades relacionadas ao conteúdo
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-bold-conteudo", False, False)
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-italic-conteudo", False, False)
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-underline-conteudo", False, False)

                ' Content colour, size and background become empty, the same as saving with those
                ' arguments empty.
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-color-conteudo", String.Empty, False)
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-size-conteudo", String.Empty, False)
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-color-background-conteudo", String.Empty, False)

                ' Definir valor padrão para title-font-align-conteudo (vazio)
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-align-conteudo", String.Empty, False)

                ' Limpar as propriedades relacionadas ao título da tabela
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-bold-titulo-tabela", False, False)
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-italic-titulo-tabela", False, False)
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-underline-titulo-tabela", False, False)

                ' Limpar as propriedades relacionadas ao título da tabela
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-color-titulo-tabela", String.Empty, False)
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-size-titulo-tabela", String.Empty, False)
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-color-background-titulo-tabela", String.Empty, False)

                ' Definir valor padrão para title-font-align-titulo-tabela (vazio)
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "title-font-align-titulo-tabela", String.Empty, False)

                ' Definir valor padrão para background-transparency (vazio)
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "background-transparency", String.Empty, False)


                ' Definir valor padrão para total-geral-grafico (vazio)
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "total-geral-grafico", String.Empty, False)

                ' Definir valor padrão para sufixo-total-geral-grafico (vazio)
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "sufixo-total-geral-grafico", String.Empty, False)


                ' Definir valor padrão para total-geral-pie-chart (vazio)
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "total-geral-pie-chart", String.Empty, False)

                ' Definir valor padrão para sufixo-total-geral-pie-chart (vazio)
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "sufixo-total-geral-pie-chart", String.Empty, False)

                ' Definir valor padrão para color-background (vazio)
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "color-background", String.Empty, False)

                ' Definir valor padrão para apply-background-image-title (vazio)
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "apply-background-image-title", String.Empty, False)

                ' Definir valor padrão para analise-tendencia-periodo (vazio)
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "analise-tendencia-periodo", String.Empty, False)

                ' Definir valor padrão para analise-tendencia-valor (vazio)
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "analise-tendencia-valor", String.Empty, False)

                ' Definir valor padrão para analise-tendencia-analise (vazio)
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "analise-tendencia-analise", String.Empty, False)

                ' Definir valor padrão para analise-tendencia-segundo-valor (vazio)
                INI.INIWrite(path & "\formatacao.ini", dashboard & "_" & componenteId, "analise-tendencia-segundo-valor", String.Empty, False)
            End If

        Catch ex As Exception
            ' Only the exception message goes to the log, and the function returns normally.
            grava_log("Erro ao salvar", ex.Message, "", "")
        End Try
    End Function

    ''' <summary>
    ''' Button trigger for fonte_grid. It has the same effect as selecting the third tab.
    ''' </summary>
    Private Sub SimpleButton21_Click(sender As Object, e As EventArgs) Handles SimpleButton21.Click

        fonte_grid()

    End Sub

    Private Sub XtraTabControl1_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles XtraTabControl1.SelectedPageChanged

        ' SelectedTabPageIndex is zero-based, so 2 is the third page. fonte_grid runs each time
        ' that page becomes selected, including repeat visits and selection changes made from
        ' code.
        If XtraTabControl1.SelectedTabPageIndex = 2 Then
            fonte_grid()
        End If

    End Sub

End Class

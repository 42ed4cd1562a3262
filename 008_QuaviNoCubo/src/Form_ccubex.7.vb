' Applies configurable icons to this form's toolbar buttons and menu items by reading image file
' names from an INI source and loading each file from disk. load_images walks a fixed list of
' keys, one per action such as saving, sorting, printing, each export format, trend and tab
' handling, calling INI.INIRead with spath and projeto each time. For every non-blank value it
' builds a path into the images folder under pastaprojeto and gives each control for that action
' its own freshly loaded Image. All keys are handled in order inside a single Try, so the first
' file that cannot be read ends the run with a message box and leaves earlier icons applied.
Imports DevExpress.XtraEditors
Imports Devart.Data.Universal
Imports System.Web

Partial Public Class Form_ccubex
    Inherits Form

    ''' <summary>
    ''' Takes no arguments and returns nothing; its only effect is to replace the Image property of
    ''' buttons and menu items on this form. Every block follows one pattern: read a key, skip if
    ''' blank, then load the named file once per control. Calling it again repeats every disk read,
    ''' so it picks up icon names changed in the INI since the previous call.
    ''' </summary>
    Public Sub load_images()

        ' One Try covers every block, so the blocks are not independent: if the file for, say, the
        ' fifth key is missing, the first four keys' images are already applied and no later key
        ' is read at all.
        Try

            ' Shared scratch variable for every block; each INIRead call below overwrites it, so a
            ' value never carries over from one key to the next.
            Dim icone = ""

            ' Reads the save icon name. Every key uses the same call shape: spath and projeto
            ' first, then the key name, then the same three trailing arguments.
            icone = INI.INIRead(spath, projeto, "imcubosalvar", "", False, False)
            ' Trim is applied only to this test. A value of only spaces skips the block, but a
            ' value with surrounding spaces goes untrimmed into the path below, so "  a.png" looks
            ' for a file name that begins with two spaces.
            If Trim(icone) <> "" Then
                ' The file is expected in an images subfolder of pastaprojeto: with pastaprojeto =
                ' "D:\app" and icone = "salvar.png" the path is "D:\app\images\salvar.png".
                ' Image.FromFile throws FileNotFoundException for a missing file and
                ' OutOfMemoryException for a file it cannot decode, and either one jumps straight
                ' to the Catch.
                ToolStripButton2.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ' Each control gets its own Image from a separate FromFile call rather than one
                ' shared object, so disposing one control's image leaves the others intact.
                ToolStripButton18.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton34.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ' The four save buttons are numbered 2, 18, 34 and 50, a step of 16. Most
                ' four-button groups below keep that step (4, 20, 36, 52 and so on up to 16, 32,
                ' 48, 64), which helps locate the matching buttons when adding an icon.
                ToolStripButton50.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' The scenario icon reaches four buttons and three menu items, with
            ' FavoritosToolStripMenuItem loaded twice as shown further down.
            icone = INI.INIRead(spath, projeto, "imcubocenario", "", False, False)
            If Trim(icone) <> "" Then
                ToolStripButton4.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton20.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton36.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton52.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu principal
                FavoritosToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu aba
                ToolStripMenuItem15.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem70.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu dentro do grid
                FavoritosToolStripMenuItem.Image.Dispose()
                ' The Image that FavoritosToolStripMenuItem received a few lines earlier is
                ' disposed first, which releases its resources and its hold on the file, and then
                ' a fresh one is loaded, so the item ends up holding the second instance. The
                ' Dispose has to come before this assignment, because afterwards the old reference
                ' is gone and cannot be disposed here.
                FavoritosToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' Invert icon: same layout as the scenario block, with inverteToolStripMenuItem taking
            ' the dispose-and-reload role.
            icone = INI.INIRead(spath, projeto, "imcuboinverte", "", False, False)
            If Trim(icone) <> "" Then
                ToolStripButton5.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton21.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton37.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton53.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu principal
                inverteToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu aba
                ToolStripMenuItem10.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem65.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                inverteToolStripMenuItem.Image.Dispose()
                ' The Dispose just above cannot meet a Nothing image, because the earlier
                ' assignment to inverteToolStripMenuItem either succeeded or had already sent
                ' control to the Catch.
                inverteToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' Collapse icon for the four buttons and three menu items, ending with
            ' AgregaToolStripMenuItem disposed and reloaded.
            icone = INI.INIRead(spath, projeto, "imcubogridcollapse", "", False, False)
            If Trim(icone) <> "" Then
                ToolStripButton6.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton22.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton38.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton54.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu principal
                AgregaToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu aba
                ToolStripMenuItem11.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem66.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                AgregaToolStripMenuItem.Image.Dispose()
                AgregaToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' Expand icon. Unlike the blocks around it, nothing here is disposed, and the block
            ' ends with ExpandeToolStripMenuItem receiving its single load.
            icone = INI.INIRead(spath, projeto, "imcubogridexpand", "", False, False)
            If Trim(icone) <> "" Then
                ToolStripButton7.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton23.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton39.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton55.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu principal
                AgregaToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu aba
                ToolStripMenuItem11.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem66.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ExpandeToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' Percent icon. PercentualToolStripMenuItem takes the dispose-and-reload step at the
            ' end of the block.
            icone = INI.INIRead(spath, projeto, "imcubopercent", "", False, False)
            If Trim(icone) <> "" Then
                ToolStripButton8.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton24.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton40.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton56.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu principal
                PercentualToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu aba
                ToolStripMenuItem13.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem68.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                PercentualToolStripMenuItem.Image.Dispose()
                PercentualToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' The key is read exactly as spelled, imcuboolinha, so the INI entry must use the same
            ' spelling, as must imcuboocoluna below.
            icone = INI.INIRead(spath, projeto, "imcuboolinha", "", False, False)
            If Trim(icone) <> "" Then
                ToolStripButton9.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton25.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton41.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton57.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu principal
                OrdenarporLinhaToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu aba
                ToolStripMenuItem18.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem73.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                OrdenarporLinhaToolStripMenuItem.Image.Dispose()
                OrdenarporLinhaToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' Column-sort counterpart of the previous block. Each of its controls is numbered one
            ' higher than the row-sort one (10 after 9, 19 after 18, 74 after 73), so the two
            ' blocks are easy to confuse when editing.
            icone = INI.INIRead(spath, projeto, "imcuboocoluna", "", False, False)
            If Trim(icone) <> "" Then
                ToolStripButton10.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton26.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton42.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton58.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu principal
                OrdenarporColunaToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu aba
                ToolStripMenuItem19.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem74.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                OrdenarporColunaToolStripMenuItem.Image.Dispose()
                OrdenarporColunaToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' Print icon. ImprimirToolStripMenuItem is reloaded after disposal, and the other
            ' controls keep their first load.
            icone = INI.INIRead(spath, projeto, "imcuboimprimir", "", False, False)
            If Trim(icone) <> "" Then
                ToolStripButton11.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton27.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton43.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton59.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu principal
                ImprimirToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu aba
                ToolStripMenuItem14.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem69.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ImprimirToolStripMenuItem.Image.Dispose()
                ImprimirToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' The general export icon goes to four drop-down buttons, numbered 1 to 4 rather than
            ' in the step-16 pattern, and to three menu items, of which ExportarToolStripMenuItem
            ' is loaded twice.
            icone = INI.INIRead(spath, projeto, "imexportar", "", False, False)
            If Trim(icone) <> "" Then
                ToolStripDropDownButton1.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu principal
                ToolStripDropDownButton2.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu aba
                ToolStripDropDownButton3.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripDropDownButton4.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ExportarToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu dentro do grid
                ToolStripMenuItem22.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem77.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu dentro do grid
                ExportarToolStripMenuItem.Image.Dispose()
                ExportarToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' The HTML and PDF keys start with imexportar_, while the Word, Excel, CSV and text
            ' keys start with imcuboexportar_. Each key must match its INI entry exactly.
            icone = INI.INIRead(spath, projeto, "imexportar_html", "", False, False)
            If Trim(icone) <> "" Then
                ' Each export format fills seven menu items in the same slot order. For HTML the
                ' numbers are 106, 54, 2 and 119, then the named item, then 23 and 78.
                ToolStripMenuItem106.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu principal
                ToolStripMenuItem54.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu aba
                ToolStripMenuItem2.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem119.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                HTMLToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu dentro do grid
                ToolStripMenuItem23.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem78.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu dentro do grid
                HTMLToolStripMenuItem.Image.Dispose()
                HTMLToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' Same seven-slot layout, but the first slot is 121 here against 106 for HTML. The
            ' numbering is not uniform across formats, so each control name has to be checked
            ' rather than computed.
            icone = INI.INIRead(spath, projeto, "imexportar_pdf", "", False, False)
            If Trim(icone) <> "" Then
                ToolStripMenuItem121.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu principal
                ToolStripMenuItem56.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu aba
                ToolStripMenuItem4.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem108.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                PDFToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu dentro do grid
                ToolStripMenuItem25.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem80.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu dentro do grid
                PDFToolStripMenuItem.Image.Dispose()
                PDFToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' Word takes the numbers between HTML and PDF in most slots (55 between 54 and 56, 3
            ' between 2 and 4), so the order of these blocks does not follow the control
            ' numbering.
            icone = INI.INIRead(spath, projeto, "imcuboexportar_word", "", False, False)
            If Trim(icone) <> "" Then
                ToolStripMenuItem120.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu principal
                ToolStripMenuItem55.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu aba
                ToolStripMenuItem3.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem107.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                WordToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu dentro do grid
                ToolStripMenuItem24.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem79.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu dentro do grid
                WordToolStripMenuItem.Image.Dispose()
                WordToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' From Excel on, every slot's number rises by one per format: 122, 57, 5, 109, 26 and
            ' 81 here, then 123, 58, 6, 110, 27 and 82 for the next block, and so on through CSV
            ' and text.
            icone = INI.INIRead(spath, projeto, "imcuboexportar_excel", "", False, False)
            If Trim(icone) <> "" Then
                ToolStripMenuItem122.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu principal
                ToolStripMenuItem57.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu aba
                ToolStripMenuItem5.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem109.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ExcelToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu dentro do grid
                ToolStripMenuItem26.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem81.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu dentro do grid
                ExcelToolStripMenuItem.Image.Dispose()
                ExcelToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' Second Excel key, ending in excelm. Its named item is ExcelmanualToolStripMenuItem,
            ' and every numbered control is one above its counterpart in the Excel block.
            icone = INI.INIRead(spath, projeto, "imcuboexportar_excelm", "", False, False)
            If Trim(icone) <> "" Then
                ToolStripMenuItem123.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu principal
                ToolStripMenuItem58.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu aba
                ToolStripMenuItem6.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem110.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ExcelmanualToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu dentro do grid
                ToolStripMenuItem27.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem82.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu dentro do grid
                ExcelmanualToolStripMenuItem.Image.Dispose()
                ExcelmanualToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' CSV icon. CSVToolStripMenuItem is disposed and reloaded at the end, like the other
            ' named export items.
            icone = INI.INIRead(spath, projeto, "imcuboexportar_csv", "", False, False)
            If Trim(icone) <> "" Then
                ToolStripMenuItem124.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu principal
                ToolStripMenuItem59.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu aba
                ToolStripMenuItem7.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem111.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                CSVToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu dentro do grid
                ToolStripMenuItem28.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem83.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu dentro do grid
                CSVToolStripMenuItem.Image.Dispose()
                CSVToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' Last export format. Its numbers 125, 60, 8, 112, 29 and 84 are the highest in each
            ' slot.
            icone = INI.INIRead(spath, projeto, "imcuboexportar_texto", "", False, False)
            If Trim(icone) <> "" Then
                ToolStripMenuItem125.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu principal
                ToolStripMenuItem60.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu aba
                ToolStripMenuItem8.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem112.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                TextoToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu dentro do grid
                ToolStripMenuItem29.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem84.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu dentro do grid
                TextoToolStripMenuItem.Image.Dispose()
                TextoToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' Trend icon for four buttons and four menu items. Unlike the export blocks, there is
            ' no dispose-and-reload step, and the item under the 'Menu Para' note is numbered 169.
            icone = INI.INIRead(spath, projeto, "imcubotendencia", "", False, False)
            If Trim(icone) <> "" Then
                ToolStripButton12.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton28.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton44.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton60.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'Menu Para
                ToolStripMenuItem169.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu aba
                ToolStripMenuItem20.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem75.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu dentro do grid
                AnálisedetendênciaToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' Same shape as the trend block with every numbered control one higher: 13, 29, 45 and
            ' 61 for the buttons, and 170, 21 and 76 for the menu items.
            icone = INI.INIRead(spath, projeto, "imcubocorrelacao", "", False, False)
            If Trim(icone) <> "" Then
                ToolStripButton13.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton29.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton45.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton61.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'Menu Para
                ToolStripMenuItem170.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu aba
                ToolStripMenuItem21.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem76.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu dentro do grid
                CorrelaçãoToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' From here through the two tree keys, only the four toolbar buttons change, and no
            ' menu item carries these icons.
            icone = INI.INIRead(spath, projeto, "imcubovideo", "", False, False)
            If Trim(icone) <> "" Then
                ToolStripButton14.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton30.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton46.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton62.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' The treeh and treev keys are read separately, so the two button sets can show
            ' different icons: 15 to 63 here and 16 to 64 below.
            icone = INI.INIRead(spath, projeto, "imcubotreeh", "", False, False)
            If Trim(icone) <> "" Then
                ToolStripButton15.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton31.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton47.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton63.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            icone = INI.INIRead(spath, projeto, "imcubotreev", "", False, False)
            If Trim(icone) <> "" Then
                ToolStripButton16.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton32.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton48.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton64.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' The step-16 numbering ends here: these buttons are 65, 66, 69 and 72.
            icone = INI.INIRead(spath, projeto, "imcubovergraf", "", False, False)
            If Trim(icone) <> "" Then
                ToolStripButton65.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton66.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton69.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton72.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' The buttons 67, 68, 71 and 70 are set in that order. The order has no effect,
            ' because each gets its own load of the same file.
            icone = INI.INIRead(spath, projeto, "imcubofiltrorank", "", False, False)
            If Trim(icone) <> "" Then
                ToolStripButton67.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton68.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton71.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripButton70.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' Options icon for four menu items only. No toolbar button is set and no dispose step
            ' is used.
            icone = INI.INIRead(spath, projeto, "imcuboopcoes", "", False, False)
            If Trim(icone) <> "" Then
                'menu principal
                InformaçõesToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu aba
                ToolStripMenuItem158.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu de grid
                ToolStripMenuItem9.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                'menu dentro do grid
                ToolStripMenuItem64.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' This key's icon goes to four menu items, including sairtoolStripMenuItem. The
            ' assignments are independent of one another and can be reordered.
            icone = INI.INIRead(spath, projeto, "imcuboatualizar", "", False, False)
            If Trim(icone) <> "" Then
                sairtoolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripMenuItem155.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripMenuItem103.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripMenuItem51.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' Appearance icon for four menu items, each with a single load.
            icone = INI.INIRead(spath, projeto, "imcuboaparencia", "", False, False)
            If Trim(icone) <> "" Then
                AparênciaToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripMenuItem179.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripMenuItem30.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripMenuItem85.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' Tabs icon for AbasToolStripMenuItem and three numbered menu items.
            icone = INI.INIRead(spath, projeto, "imcuboabas", "", False, False)
            If Trim(icone) <> "" Then
                AbasToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripMenuItem200.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripMenuItem61.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripMenuItem116.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' Here the dispose-and-reload pair follows directly after the first load of
            ' NovaToolStripMenuItem instead of coming at the end of the block. The item still ends
            ' up holding the second instance.
            icone = INI.INIRead(spath, projeto, "imcuboabasnova", "", False, False)
            If Trim(icone) <> "" Then
                NovaToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ' Releases the image loaded on the previous line. It cannot be Nothing, since a
                ' failed load would already have left the Try.
                NovaToolStripMenuItem.Image.Dispose()
                NovaToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripMenuItem62.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripMenuItem117.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

            ' Last block: the remove-tab icon for four menu items. A failure here leaves the icons
            ' from every earlier block in place.
            icone = INI.INIRead(spath, projeto, "imcuboabasremover", "", False, False)
            If Trim(icone) <> "" Then
                removerToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripMenuItem202.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripMenuItem63.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
                ToolStripMenuItem118.Image = Image.FromFile(pastaprojeto + "\images\" + icone)
            End If

        Catch ex As Exception
            ' Any exception raised in the blocks, for example from Image.FromFile, ends up here.
            ' The modal message shows the exception text after a fixed prefix, nothing is
            ' rethrown, and the caller gets no sign of failure other than the dialog. Controls not
            ' yet reached keep whatever image they had before the call.
            MsgBox("Erro ao ler imagens: " + ex.Message)

        End Try

    End Sub

End Class

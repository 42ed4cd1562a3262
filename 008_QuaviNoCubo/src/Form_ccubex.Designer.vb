Partial Class Form_ccubex
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_ccubex))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.InformaçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem42 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem89 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem97 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem126 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem127 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem128 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem129 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem130 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem131 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.AnálisedetendênciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorrelaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem134 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem135 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem136 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem137 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem138 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem139 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem140 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem141 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AparênciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem143 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem144 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem145 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem146 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem147 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem148 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValoresToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem149 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem150 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem151 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem152 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem153 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem154 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem183 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem191 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem203 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem204 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem205 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem206 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValoresToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem208 = New System.Windows.Forms.ToolStripMenuItem()
        Me.removerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CriarScriptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LimparTodosFiltrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LocalizarCampoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sairtoolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem211 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem212 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.dcube1 = New AxCCubeX4.AxContourCubeX()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem119 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem120 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem121 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem122 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem123 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem124 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem125 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton16 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton65 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton66 = New System.Windows.Forms.ToolStripButton()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.dcube1a = New AxCCubeX4.AxContourCubeX()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton20 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton18 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton21 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton22 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton23 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton24 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton25 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton26 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton27 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton28 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton29 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton30 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton31 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton32 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton67 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton68 = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem158 = New System.Windows.Forms.ToolStripMenuItem()
        Me.inverteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgregaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpandeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PercentualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FavoritosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem165 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem166 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.OrdenarporLinhaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrdenarporColunaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem169 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem170 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HTMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcelmanualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CSVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem179 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem180 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem181 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem182 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem184 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem185 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem186 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValoresToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem187 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem188 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem189 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem190 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem192 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem193 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValoresToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem194 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem195 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem196 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem197 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem198 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem199 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem200 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NovaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem202 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LimparTodosFiltrosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem51 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem52 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem53 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem132 = New System.Windows.Forms.ToolStripMenuItem()
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Me.dcube1b = New AxCCubeX4.AxContourCubeX()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton36 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton34 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton37 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton38 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton39 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton40 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton41 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton42 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton43 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButton3 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem54 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem55 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem56 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem57 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem58 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem59 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem60 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton44 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton45 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton46 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton47 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton48 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton69 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton70 = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip3 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem35 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem36 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem37 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValoresToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem38 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem39 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem40 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem41 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem43 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem44 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValoresToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem45 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem46 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem47 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem48 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem49 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem50 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem61 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem62 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem63 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LimparTodosFiltrosToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem103 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem104 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem105 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem133 = New System.Windows.Forms.ToolStripMenuItem()
        Me.XtraTabPage4 = New DevExpress.XtraTab.XtraTabPage()
        Me.dcube1c = New AxCCubeX4.AxContourCubeX()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton52 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton50 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton53 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton54 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton55 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton56 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton57 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton58 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton59 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButton4 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem106 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem107 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem108 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem109 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem110 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem111 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem112 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton60 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton61 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton62 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton63 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton64 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton72 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton71 = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip4 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem64 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem65 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem66 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem67 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem68 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem69 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem70 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem71 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem72 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem73 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem74 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem75 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem76 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem77 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem78 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem79 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem80 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem81 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem82 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem83 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem84 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem85 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem86 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem87 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem88 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem90 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem91 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem92 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValoresToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem93 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem94 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem95 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem96 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem98 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem99 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValoresToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem101 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem102 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem113 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem114 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem115 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem116 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem117 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem118 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LimparTodosFiltrosToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem155 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem156 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem157 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem142 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miniToolStrip = New System.Windows.Forms.MenuStrip()
        Me.Save1 = New System.Windows.Forms.SaveFileDialog()
        Me.Panel2.SuspendLayout()
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.dcube1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.dcube1a, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.MenuStrip2.SuspendLayout()
        Me.XtraTabPage3.SuspendLayout()
        CType(Me.dcube1b, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.MenuStrip3.SuspendLayout()
        Me.XtraTabPage4.SuspendLayout()
        CType(Me.dcube1c, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip4.SuspendLayout()
        Me.MenuStrip4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TabControl1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1081, 475)
        Me.Panel2.TabIndex = 5
        '
        'TabControl1
        '
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.TabControl1.Size = New System.Drawing.Size(1081, 475)
        Me.TabControl1.TabIndex = 1
        Me.TabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2, Me.XtraTabPage3, Me.XtraTabPage4})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.Label2)
        Me.XtraTabPage1.Controls.Add(Me.Label1)
        Me.XtraTabPage1.Controls.Add(Me.MenuStrip1)
        Me.XtraTabPage1.Controls.Add(Me.dcube1)
        Me.XtraTabPage1.Controls.Add(Me.ToolStrip1)
        Me.XtraTabPage1.Margin = New System.Windows.Forms.Padding(2)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(1079, 461)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(291, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 13)
        Me.Label2.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(947, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 13)
        Me.Label1.TabIndex = 15
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InformaçõesToolStripMenuItem, Me.sairtoolStripMenuItem, Me.ToolStripMenuItem211, Me.ToolStripMenuItem212, Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 43)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1079, 24)
        Me.MenuStrip1.TabIndex = 14
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'InformaçõesToolStripMenuItem
        '
        Me.InformaçõesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem34, Me.ToolStripMenuItem42, Me.ToolStripMenuItem89, Me.ToolStripMenuItem97, Me.ToolStripSeparator1, Me.ToolStripMenuItem126, Me.ToolStripMenuItem127, Me.ToolStripSeparator2, Me.ToolStripMenuItem130, Me.ToolStripMenuItem131, Me.ToolStripSeparator3, Me.AnálisedetendênciaToolStripMenuItem, Me.CorrelaçãoToolStripMenuItem, Me.ToolStripMenuItem134, Me.AparênciaToolStripMenuItem, Me.AbasToolStripMenuItem, Me.CriarScriptToolStripMenuItem, Me.LimparTodosFiltrosToolStripMenuItem, Me.LocalizarCampoToolStripMenuItem})
        Me.InformaçõesToolStripMenuItem.Image = My.Resources.Resources.informacao
        Me.InformaçõesToolStripMenuItem.Name = "InformaçõesToolStripMenuItem"
        Me.InformaçõesToolStripMenuItem.Size = New System.Drawing.Size(75, 20)
        Me.InformaçõesToolStripMenuItem.Text = "Opções"
        '
        'ToolStripMenuItem34
        '
        Me.ToolStripMenuItem34.Image = My.Resources.Resources.Grid_swap
        Me.ToolStripMenuItem34.Name = "ToolStripMenuItem34"
        Me.ToolStripMenuItem34.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem34.Text = "Inverte"
        '
        'ToolStripMenuItem42
        '
        Me.ToolStripMenuItem42.Image = My.Resources.Resources.Grid_collapse
        Me.ToolStripMenuItem42.Name = "ToolStripMenuItem42"
        Me.ToolStripMenuItem42.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem42.Text = "Agrega"
        '
        'ToolStripMenuItem89
        '
        Me.ToolStripMenuItem89.Image = My.Resources.Resources.Grid_expand
        Me.ToolStripMenuItem89.Name = "ToolStripMenuItem89"
        Me.ToolStripMenuItem89.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem89.Text = "Expande"
        '
        'ToolStripMenuItem97
        '
        Me.ToolStripMenuItem97.Image = CType(resources.GetObject("ToolStripMenuItem97.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem97.Name = "ToolStripMenuItem97"
        Me.ToolStripMenuItem97.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem97.Text = "Percentual"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(174, 6)
        '
        'ToolStripMenuItem126
        '
        Me.ToolStripMenuItem126.Image = My.Resources.Resources.Printer
        Me.ToolStripMenuItem126.Name = "ToolStripMenuItem126"
        Me.ToolStripMenuItem126.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem126.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem126.Text = "Imprimir"
        '
        'ToolStripMenuItem127
        '
        Me.ToolStripMenuItem127.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem128, Me.ToolStripMenuItem129})
        Me.ToolStripMenuItem127.Image = My.Resources.Resources.favoritos_2
        Me.ToolStripMenuItem127.Name = "ToolStripMenuItem127"
        Me.ToolStripMenuItem127.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem127.Text = "Cenários"
        '
        'ToolStripMenuItem128
        '
        Me.ToolStripMenuItem128.Name = "ToolStripMenuItem128"
        Me.ToolStripMenuItem128.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem128.Text = "Salvar"
        '
        'ToolStripMenuItem129
        '
        Me.ToolStripMenuItem129.Name = "ToolStripMenuItem129"
        Me.ToolStripMenuItem129.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem129.Text = "Abrir/Excluir"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(174, 6)
        '
        'ToolStripMenuItem130
        '
        Me.ToolStripMenuItem130.Image = My.Resources.Resources.SortByFact_row
        Me.ToolStripMenuItem130.Name = "ToolStripMenuItem130"
        Me.ToolStripMenuItem130.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem130.Text = "Ordenar por linha"
        '
        'ToolStripMenuItem131
        '
        Me.ToolStripMenuItem131.Image = My.Resources.Resources.SortByFact_col
        Me.ToolStripMenuItem131.Name = "ToolStripMenuItem131"
        Me.ToolStripMenuItem131.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem131.Text = "Ordenar por coluna"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(174, 6)
        '
        'AnálisedetendênciaToolStripMenuItem
        '
        Me.AnálisedetendênciaToolStripMenuItem.Image = My.Resources.Resources.auto_analise_2
        Me.AnálisedetendênciaToolStripMenuItem.Name = "AnálisedetendênciaToolStripMenuItem"
        Me.AnálisedetendênciaToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.AnálisedetendênciaToolStripMenuItem.Text = "Auto-Análise"
        '
        'CorrelaçãoToolStripMenuItem
        '
        Me.CorrelaçãoToolStripMenuItem.Image = My.Resources.Resources.correlacionar
        Me.CorrelaçãoToolStripMenuItem.Name = "CorrelaçãoToolStripMenuItem"
        Me.CorrelaçãoToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.CorrelaçãoToolStripMenuItem.Text = "Correlação"
        '
        'ToolStripMenuItem134
        '
        Me.ToolStripMenuItem134.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem135, Me.ToolStripMenuItem136, Me.ToolStripMenuItem137, Me.ToolStripMenuItem138, Me.ToolStripMenuItem139, Me.ToolStripMenuItem140, Me.ToolStripMenuItem141})
        Me.ToolStripMenuItem134.Image = My.Resources.Resources.exportar
        Me.ToolStripMenuItem134.Name = "ToolStripMenuItem134"
        Me.ToolStripMenuItem134.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem134.Text = "Exportar"
        '
        'ToolStripMenuItem135
        '
        Me.ToolStripMenuItem135.Image = My.Resources.Resources.exportar_html
        Me.ToolStripMenuItem135.Name = "ToolStripMenuItem135"
        Me.ToolStripMenuItem135.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem135.Text = "HTML"
        '
        'ToolStripMenuItem136
        '
        Me.ToolStripMenuItem136.Image = My.Resources.Resources.exportar_word
        Me.ToolStripMenuItem136.Name = "ToolStripMenuItem136"
        Me.ToolStripMenuItem136.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem136.Text = "Word"
        '
        'ToolStripMenuItem137
        '
        Me.ToolStripMenuItem137.Image = CType(resources.GetObject("ToolStripMenuItem137.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem137.Name = "ToolStripMenuItem137"
        Me.ToolStripMenuItem137.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem137.Text = "PDF"
        '
        'ToolStripMenuItem138
        '
        Me.ToolStripMenuItem138.Image = My.Resources.Resources.exportar_excel
        Me.ToolStripMenuItem138.Name = "ToolStripMenuItem138"
        Me.ToolStripMenuItem138.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem138.Text = "Excel"
        '
        'ToolStripMenuItem139
        '
        Me.ToolStripMenuItem139.Image = My.Resources.Resources.exportar_excel
        Me.ToolStripMenuItem139.Name = "ToolStripMenuItem139"
        Me.ToolStripMenuItem139.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem139.Text = "Excel-manual"
        '
        'ToolStripMenuItem140
        '
        Me.ToolStripMenuItem140.Image = My.Resources.Resources.exportar_excel
        Me.ToolStripMenuItem140.Name = "ToolStripMenuItem140"
        Me.ToolStripMenuItem140.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem140.Text = "CSV"
        '
        'ToolStripMenuItem141
        '
        Me.ToolStripMenuItem141.Image = CType(resources.GetObject("ToolStripMenuItem141.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem141.Name = "ToolStripMenuItem141"
        Me.ToolStripMenuItem141.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem141.Text = "Texto"
        '
        'AparênciaToolStripMenuItem
        '
        Me.AparênciaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem143, Me.ToolStripMenuItem149, Me.ToolStripMenuItem183})
        Me.AparênciaToolStripMenuItem.Name = "AparênciaToolStripMenuItem"
        Me.AparênciaToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.AparênciaToolStripMenuItem.Text = "Aparência"
        '
        'ToolStripMenuItem143
        '
        Me.ToolStripMenuItem143.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem144, Me.ToolStripMenuItem145, Me.ToolStripMenuItem146, Me.ToolStripMenuItem147, Me.ToolStripMenuItem148, Me.ValoresToolStripMenuItem7})
        Me.ToolStripMenuItem143.Name = "ToolStripMenuItem143"
        Me.ToolStripMenuItem143.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItem143.Text = "Cor Letras"
        '
        'ToolStripMenuItem144
        '
        Me.ToolStripMenuItem144.Name = "ToolStripMenuItem144"
        Me.ToolStripMenuItem144.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem144.Text = "Dimensões Ativas"
        '
        'ToolStripMenuItem145
        '
        Me.ToolStripMenuItem145.Name = "ToolStripMenuItem145"
        Me.ToolStripMenuItem145.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem145.Text = "Dimensões Inativas"
        '
        'ToolStripMenuItem146
        '
        Me.ToolStripMenuItem146.Name = "ToolStripMenuItem146"
        Me.ToolStripMenuItem146.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem146.Text = "Titulo"
        '
        'ToolStripMenuItem147
        '
        Me.ToolStripMenuItem147.Name = "ToolStripMenuItem147"
        Me.ToolStripMenuItem147.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem147.Text = "Filtro Valores"
        '
        'ToolStripMenuItem148
        '
        Me.ToolStripMenuItem148.Name = "ToolStripMenuItem148"
        Me.ToolStripMenuItem148.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem148.Text = "Filtro Conteúdo"
        '
        'ValoresToolStripMenuItem7
        '
        Me.ValoresToolStripMenuItem7.Name = "ValoresToolStripMenuItem7"
        Me.ValoresToolStripMenuItem7.Size = New System.Drawing.Size(175, 22)
        Me.ValoresToolStripMenuItem7.Text = "Valores"
        '
        'ToolStripMenuItem149
        '
        Me.ToolStripMenuItem149.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem150, Me.ToolStripMenuItem151, Me.ToolStripMenuItem152, Me.ToolStripMenuItem153, Me.ToolStripMenuItem154, Me.ValoresToolStripMenuItem})
        Me.ToolStripMenuItem149.Name = "ToolStripMenuItem149"
        Me.ToolStripMenuItem149.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItem149.Text = "Cor Fundo"
        '
        'ToolStripMenuItem150
        '
        Me.ToolStripMenuItem150.Name = "ToolStripMenuItem150"
        Me.ToolStripMenuItem150.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem150.Text = "Dimensões Ativas"
        '
        'ToolStripMenuItem151
        '
        Me.ToolStripMenuItem151.Name = "ToolStripMenuItem151"
        Me.ToolStripMenuItem151.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem151.Text = "Dimensões Inativas"
        '
        'ToolStripMenuItem152
        '
        Me.ToolStripMenuItem152.Name = "ToolStripMenuItem152"
        Me.ToolStripMenuItem152.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem152.Text = "Titulo"
        '
        'ToolStripMenuItem153
        '
        Me.ToolStripMenuItem153.Name = "ToolStripMenuItem153"
        Me.ToolStripMenuItem153.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem153.Text = "Filtro Valores"
        '
        'ToolStripMenuItem154
        '
        Me.ToolStripMenuItem154.Name = "ToolStripMenuItem154"
        Me.ToolStripMenuItem154.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem154.Text = "Filtro Conteúdo"
        '
        'ValoresToolStripMenuItem
        '
        Me.ValoresToolStripMenuItem.Name = "ValoresToolStripMenuItem"
        Me.ValoresToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.ValoresToolStripMenuItem.Text = "Valores"
        '
        'ToolStripMenuItem183
        '
        Me.ToolStripMenuItem183.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem191, Me.ToolStripMenuItem203, Me.ToolStripMenuItem204, Me.ToolStripMenuItem205, Me.ToolStripMenuItem206, Me.ValoresToolStripMenuItem8})
        Me.ToolStripMenuItem183.Name = "ToolStripMenuItem183"
        Me.ToolStripMenuItem183.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItem183.Text = "Fonte"
        '
        'ToolStripMenuItem191
        '
        Me.ToolStripMenuItem191.Name = "ToolStripMenuItem191"
        Me.ToolStripMenuItem191.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem191.Text = "Lista de Valores"
        '
        'ToolStripMenuItem203
        '
        Me.ToolStripMenuItem203.Name = "ToolStripMenuItem203"
        Me.ToolStripMenuItem203.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem203.Text = "Titulo Lista de Valores"
        '
        'ToolStripMenuItem204
        '
        Me.ToolStripMenuItem204.Name = "ToolStripMenuItem204"
        Me.ToolStripMenuItem204.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem204.Text = "Filtro de conteudo"
        '
        'ToolStripMenuItem205
        '
        Me.ToolStripMenuItem205.Name = "ToolStripMenuItem205"
        Me.ToolStripMenuItem205.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem205.Text = "Dimensões Ativas"
        '
        'ToolStripMenuItem206
        '
        Me.ToolStripMenuItem206.Name = "ToolStripMenuItem206"
        Me.ToolStripMenuItem206.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem206.Text = "Dimensões Inativas"
        '
        'ValoresToolStripMenuItem8
        '
        Me.ValoresToolStripMenuItem8.Name = "ValoresToolStripMenuItem8"
        Me.ValoresToolStripMenuItem8.Size = New System.Drawing.Size(187, 22)
        Me.ValoresToolStripMenuItem8.Text = "Valores"
        '
        'AbasToolStripMenuItem
        '
        Me.AbasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem208, Me.removerToolStripMenuItem})
        Me.AbasToolStripMenuItem.Name = "AbasToolStripMenuItem"
        Me.AbasToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.AbasToolStripMenuItem.Text = "Abas"
        '
        'ToolStripMenuItem208
        '
        Me.ToolStripMenuItem208.Name = "ToolStripMenuItem208"
        Me.ToolStripMenuItem208.Size = New System.Drawing.Size(121, 22)
        Me.ToolStripMenuItem208.Text = "Nova"
        '
        'removerToolStripMenuItem
        '
        Me.removerToolStripMenuItem.Name = "removerToolStripMenuItem"
        Me.removerToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.removerToolStripMenuItem.Text = "Remover"
        '
        'CriarScriptToolStripMenuItem
        '
        Me.CriarScriptToolStripMenuItem.Name = "CriarScriptToolStripMenuItem"
        Me.CriarScriptToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.CriarScriptToolStripMenuItem.Text = "Criar script"
        '
        'LimparTodosFiltrosToolStripMenuItem
        '
        Me.LimparTodosFiltrosToolStripMenuItem.Name = "LimparTodosFiltrosToolStripMenuItem"
        Me.LimparTodosFiltrosToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.LimparTodosFiltrosToolStripMenuItem.Text = "Limpar todos filtros"
        '
        'LocalizarCampoToolStripMenuItem
        '
        Me.LocalizarCampoToolStripMenuItem.Name = "LocalizarCampoToolStripMenuItem"
        Me.LocalizarCampoToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.LocalizarCampoToolStripMenuItem.Text = "Localizar Campo"
        '
        'sairtoolStripMenuItem
        '
        Me.sairtoolStripMenuItem.Image = CType(resources.GetObject("sairtoolStripMenuItem.Image"), System.Drawing.Image)
        Me.sairtoolStripMenuItem.Name = "sairtoolStripMenuItem"
        Me.sairtoolStripMenuItem.Size = New System.Drawing.Size(116, 20)
        Me.sairtoolStripMenuItem.Text = "Atualizar CUBO"
        Me.sairtoolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem211
        '
        Me.ToolStripMenuItem211.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripMenuItem211.ForeColor = System.Drawing.Color.Maroon
        Me.ToolStripMenuItem211.Name = "ToolStripMenuItem211"
        Me.ToolStripMenuItem211.Size = New System.Drawing.Size(12, 20)
        '
        'ToolStripMenuItem212
        '
        Me.ToolStripMenuItem212.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripMenuItem212.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem212.Name = "ToolStripMenuItem212"
        Me.ToolStripMenuItem212.Size = New System.Drawing.Size(12, 20)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(105, 20)
        Me.ToolStripMenuItem1.Text = "Copiar CUBO"
        Me.ToolStripMenuItem1.Visible = False
        '
        'dcube1
        '
        Me.dcube1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dcube1.Location = New System.Drawing.Point(0, 43)
        Me.dcube1.Margin = New System.Windows.Forms.Padding(2)
        Me.dcube1.Name = "dcube1"
        Me.dcube1.OcxState = CType(resources.GetObject("dcube1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.dcube1.Size = New System.Drawing.Size(1079, 418)
        Me.dcube1.TabIndex = 13
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Silver
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton4, Me.ToolStripButton2, Me.ToolStripButton5, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripButton8, Me.ToolStripButton9, Me.ToolStripButton10, Me.ToolStripSeparator4, Me.ToolStripButton11, Me.ToolStripDropDownButton1, Me.ToolStripButton12, Me.ToolStripButton13, Me.ToolStripButton14, Me.ToolStripButton15, Me.ToolStripButton16, Me.ToolStripButton65, Me.ToolStripButton66})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1079, 43)
        Me.ToolStrip1.TabIndex = 12
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.AutoSize = False
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = My.Resources.Resources.favoritos_2
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton4.Text = "Favoritos"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = My.Resources.Resources.reg_salvar
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton2.Text = "ToolStripButton15"
        Me.ToolStripButton2.ToolTipText = "Salvar cenário"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.AutoSize = False
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = My.Resources.Resources.Grid_swap
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton5.Text = "Inverte"
        Me.ToolStripButton5.ToolTipText = "Inverte"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.AutoSize = False
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = My.Resources.Resources.Grid_collapse
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton6.Text = "Agrega"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.AutoSize = False
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = My.Resources.Resources.Grid_expand
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton7.Text = "Expande"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.AutoSize = False
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton8.Text = "Percentual"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.AutoSize = False
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton9.Image = My.Resources.Resources.SortByFact_row
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton9.Text = "Ordenar Linha"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.AutoSize = False
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton10.Image = My.Resources.Resources.SortByFact_col
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton10.Text = "Ordenar Coluna"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 43)
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.AutoSize = False
        Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton11.Image = My.Resources.Resources.Printer
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton11.Text = "Imprimir"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.AutoSize = False
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem119, Me.ToolStripMenuItem120, Me.ToolStripMenuItem121, Me.ToolStripMenuItem122, Me.ToolStripMenuItem123, Me.ToolStripMenuItem124, Me.ToolStripMenuItem125})
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.exportar
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripDropDownButton1.Text = "Exportar"
        '
        'ToolStripMenuItem119
        '
        Me.ToolStripMenuItem119.Image = My.Resources.Resources.exportar_html
        Me.ToolStripMenuItem119.Name = "ToolStripMenuItem119"
        Me.ToolStripMenuItem119.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem119.Text = "HTML"
        '
        'ToolStripMenuItem120
        '
        Me.ToolStripMenuItem120.Image = My.Resources.Resources.exportar_word
        Me.ToolStripMenuItem120.Name = "ToolStripMenuItem120"
        Me.ToolStripMenuItem120.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem120.Text = "Word"
        '
        'ToolStripMenuItem121
        '
        Me.ToolStripMenuItem121.Image = CType(resources.GetObject("ToolStripMenuItem121.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem121.Name = "ToolStripMenuItem121"
        Me.ToolStripMenuItem121.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem121.Text = "PDF"
        '
        'ToolStripMenuItem122
        '
        Me.ToolStripMenuItem122.Image = My.Resources.Resources.exportar_excel
        Me.ToolStripMenuItem122.Name = "ToolStripMenuItem122"
        Me.ToolStripMenuItem122.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem122.Text = "Excel"
        '
        'ToolStripMenuItem123
        '
        Me.ToolStripMenuItem123.Image = My.Resources.Resources.exportar_excel
        Me.ToolStripMenuItem123.Name = "ToolStripMenuItem123"
        Me.ToolStripMenuItem123.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem123.Text = "Excel-manual"
        '
        'ToolStripMenuItem124
        '
        Me.ToolStripMenuItem124.Image = My.Resources.Resources.exportar_excel
        Me.ToolStripMenuItem124.Name = "ToolStripMenuItem124"
        Me.ToolStripMenuItem124.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem124.Text = "CSV"
        '
        'ToolStripMenuItem125
        '
        Me.ToolStripMenuItem125.Image = CType(resources.GetObject("ToolStripMenuItem125.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem125.Name = "ToolStripMenuItem125"
        Me.ToolStripMenuItem125.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem125.Text = "Texto"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.AutoSize = False
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton12.Image = My.Resources.Resources.auto_analise_2
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton12.Text = "Auto-Análise"
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.AutoSize = False
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton13.Image = My.Resources.Resources.correlacionar
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton13.Text = "Correlação"
        '
        'ToolStripButton14
        '
        Me.ToolStripButton14.AutoSize = False
        Me.ToolStripButton14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton14.Image = My.Resources.Resources.video1
        Me.ToolStripButton14.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton14.Text = "Treeview Horizontal"
        Me.ToolStripButton14.ToolTipText = "Tutorial"
        '
        'ToolStripButton15
        '
        Me.ToolStripButton15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton15.Image = CType(resources.GetObject("ToolStripButton15.Image"), System.Drawing.Image)
        Me.ToolStripButton15.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton15.Text = "Treeview Horizontal"
        Me.ToolStripButton15.ToolTipText = "TreeView Horizontal"
        '
        'ToolStripButton16
        '
        Me.ToolStripButton16.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton16.Image = CType(resources.GetObject("ToolStripButton16.Image"), System.Drawing.Image)
        Me.ToolStripButton16.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton16.Name = "ToolStripButton16"
        Me.ToolStripButton16.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton16.Text = "Treeview Vertical"
        Me.ToolStripButton16.ToolTipText = "Treeview Vertical"
        '
        'ToolStripButton65
        '
        Me.ToolStripButton65.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton65.Image = CType(resources.GetObject("ToolStripButton65.Image"), System.Drawing.Image)
        Me.ToolStripButton65.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton65.Name = "ToolStripButton65"
        Me.ToolStripButton65.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton65.Text = "ToolStripButton65"
        Me.ToolStripButton65.ToolTipText = "Ver em gráfico"
        '
        'ToolStripButton66
        '
        Me.ToolStripButton66.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton66.Image = CType(resources.GetObject("ToolStripButton66.Image"), System.Drawing.Image)
        Me.ToolStripButton66.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton66.Name = "ToolStripButton66"
        Me.ToolStripButton66.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton66.Text = "Filtro e ranking de valores"
        Me.ToolStripButton66.Visible = False
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.dcube1a)
        Me.XtraTabPage2.Controls.Add(Me.ToolStrip2)
        Me.XtraTabPage2.Controls.Add(Me.MenuStrip2)
        Me.XtraTabPage2.Margin = New System.Windows.Forms.Padding(2)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.PageVisible = False
        Me.XtraTabPage2.Size = New System.Drawing.Size(1079, 461)
        '
        'dcube1a
        '
        Me.dcube1a.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dcube1a.Location = New System.Drawing.Point(0, 67)
        Me.dcube1a.Margin = New System.Windows.Forms.Padding(2)
        Me.dcube1a.Name = "dcube1a"
        Me.dcube1a.OcxState = CType(resources.GetObject("dcube1a.OcxState"), System.Windows.Forms.AxHost.State)
        Me.dcube1a.Size = New System.Drawing.Size(1079, 394)
        Me.dcube1a.TabIndex = 11
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.Silver
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton20, Me.ToolStripButton18, Me.ToolStripButton21, Me.ToolStripButton22, Me.ToolStripButton23, Me.ToolStripButton24, Me.ToolStripButton25, Me.ToolStripButton26, Me.ToolStripSeparator5, Me.ToolStripButton27, Me.ToolStripDropDownButton2, Me.ToolStripButton28, Me.ToolStripButton29, Me.ToolStripButton30, Me.ToolStripButton31, Me.ToolStripButton32, Me.ToolStripButton67, Me.ToolStripButton68})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(1079, 43)
        Me.ToolStrip2.TabIndex = 10
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton20
        '
        Me.ToolStripButton20.AutoSize = False
        Me.ToolStripButton20.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton20.Image = My.Resources.Resources.favoritos_2
        Me.ToolStripButton20.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton20.Name = "ToolStripButton20"
        Me.ToolStripButton20.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton20.Text = "Favoritos"
        '
        'ToolStripButton18
        '
        Me.ToolStripButton18.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton18.Image = My.Resources.Resources.reg_salvar
        Me.ToolStripButton18.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton18.Name = "ToolStripButton18"
        Me.ToolStripButton18.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton18.Text = "ToolStripButton15"
        Me.ToolStripButton18.ToolTipText = "Salvar cenário"
        '
        'ToolStripButton21
        '
        Me.ToolStripButton21.AutoSize = False
        Me.ToolStripButton21.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton21.Image = My.Resources.Resources.Grid_swap
        Me.ToolStripButton21.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton21.Name = "ToolStripButton21"
        Me.ToolStripButton21.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton21.Text = "Inverte"
        Me.ToolStripButton21.ToolTipText = "Inverte"
        '
        'ToolStripButton22
        '
        Me.ToolStripButton22.AutoSize = False
        Me.ToolStripButton22.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton22.Image = My.Resources.Resources.Grid_collapse
        Me.ToolStripButton22.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton22.Name = "ToolStripButton22"
        Me.ToolStripButton22.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton22.Text = "Agrega"
        '
        'ToolStripButton23
        '
        Me.ToolStripButton23.AutoSize = False
        Me.ToolStripButton23.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton23.Image = My.Resources.Resources.Grid_expand
        Me.ToolStripButton23.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton23.Name = "ToolStripButton23"
        Me.ToolStripButton23.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton23.Text = "Expande"
        '
        'ToolStripButton24
        '
        Me.ToolStripButton24.AutoSize = False
        Me.ToolStripButton24.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton24.Image = CType(resources.GetObject("ToolStripButton24.Image"), System.Drawing.Image)
        Me.ToolStripButton24.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton24.Name = "ToolStripButton24"
        Me.ToolStripButton24.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton24.Text = "Percentual"
        '
        'ToolStripButton25
        '
        Me.ToolStripButton25.AutoSize = False
        Me.ToolStripButton25.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton25.Image = My.Resources.Resources.SortByFact_row
        Me.ToolStripButton25.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton25.Name = "ToolStripButton25"
        Me.ToolStripButton25.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton25.Text = "Ordenar Linha"
        '
        'ToolStripButton26
        '
        Me.ToolStripButton26.AutoSize = False
        Me.ToolStripButton26.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton26.Image = My.Resources.Resources.SortByFact_col
        Me.ToolStripButton26.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton26.Name = "ToolStripButton26"
        Me.ToolStripButton26.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton26.Text = "Ordenar Coluna"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 43)
        '
        'ToolStripButton27
        '
        Me.ToolStripButton27.AutoSize = False
        Me.ToolStripButton27.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton27.Image = My.Resources.Resources.Printer
        Me.ToolStripButton27.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton27.Name = "ToolStripButton27"
        Me.ToolStripButton27.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton27.Text = "Imprimir"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.AutoSize = False
        Me.ToolStripDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.ToolStripMenuItem8})
        Me.ToolStripDropDownButton2.Image = My.Resources.Resources.exportar
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripDropDownButton2.Text = "Exportar"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = My.Resources.Resources.exportar_html
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem2.Text = "HTML"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = My.Resources.Resources.exportar_word
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem3.Text = "Word"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Image = CType(resources.GetObject("ToolStripMenuItem4.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem4.Text = "PDF"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Image = My.Resources.Resources.exportar_excel
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem5.Text = "Excel"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Image = My.Resources.Resources.exportar_excel
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem6.Text = "Excel-manual"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Image = My.Resources.Resources.exportar_excel
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem7.Text = "CSV"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Image = CType(resources.GetObject("ToolStripMenuItem8.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem8.Text = "Texto"
        '
        'ToolStripButton28
        '
        Me.ToolStripButton28.AutoSize = False
        Me.ToolStripButton28.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton28.Image = My.Resources.Resources.auto_analise_2
        Me.ToolStripButton28.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton28.Name = "ToolStripButton28"
        Me.ToolStripButton28.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton28.Text = "Auto-Análise"
        '
        'ToolStripButton29
        '
        Me.ToolStripButton29.AutoSize = False
        Me.ToolStripButton29.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton29.Image = My.Resources.Resources.correlacionar
        Me.ToolStripButton29.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton29.Name = "ToolStripButton29"
        Me.ToolStripButton29.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton29.Text = "Correlação"
        '
        'ToolStripButton30
        '
        Me.ToolStripButton30.AutoSize = False
        Me.ToolStripButton30.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton30.Image = My.Resources.Resources.video1
        Me.ToolStripButton30.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton30.Name = "ToolStripButton30"
        Me.ToolStripButton30.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton30.Text = "Treeview Horizontal"
        Me.ToolStripButton30.ToolTipText = "Tutorial"
        '
        'ToolStripButton31
        '
        Me.ToolStripButton31.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton31.Image = CType(resources.GetObject("ToolStripButton31.Image"), System.Drawing.Image)
        Me.ToolStripButton31.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton31.Name = "ToolStripButton31"
        Me.ToolStripButton31.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton31.Text = "Treeview Horizontal"
        Me.ToolStripButton31.ToolTipText = "TreeView Horizontal"
        '
        'ToolStripButton32
        '
        Me.ToolStripButton32.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton32.Image = CType(resources.GetObject("ToolStripButton32.Image"), System.Drawing.Image)
        Me.ToolStripButton32.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton32.Name = "ToolStripButton32"
        Me.ToolStripButton32.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton32.Text = "Treeview Vertical"
        Me.ToolStripButton32.ToolTipText = "Treeview Vertical"
        '
        'ToolStripButton67
        '
        Me.ToolStripButton67.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton67.Image = CType(resources.GetObject("ToolStripButton67.Image"), System.Drawing.Image)
        Me.ToolStripButton67.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton67.Name = "ToolStripButton67"
        Me.ToolStripButton67.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton67.Text = "ToolStripButton65"
        Me.ToolStripButton67.ToolTipText = "Ver em gráfico"
        '
        'ToolStripButton68
        '
        Me.ToolStripButton68.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton68.Image = CType(resources.GetObject("ToolStripButton68.Image"), System.Drawing.Image)
        Me.ToolStripButton68.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton68.Name = "ToolStripButton68"
        Me.ToolStripButton68.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton68.Text = "Filtro e ranking de valores"
        Me.ToolStripButton68.Visible = False
        '
        'MenuStrip2
        '
        Me.MenuStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem158, Me.ToolStripMenuItem51, Me.ToolStripMenuItem52, Me.ToolStripMenuItem53, Me.ToolStripMenuItem132})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip2.Size = New System.Drawing.Size(1079, 24)
        Me.MenuStrip2.TabIndex = 9
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'ToolStripMenuItem158
        '
        Me.ToolStripMenuItem158.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.inverteToolStripMenuItem, Me.AgregaToolStripMenuItem, Me.ExpandeToolStripMenuItem, Me.PercentualToolStripMenuItem, Me.ToolStripSeparator17, Me.ImprimirToolStripMenuItem, Me.FavoritosToolStripMenuItem, Me.ToolStripSeparator18, Me.OrdenarporLinhaToolStripMenuItem, Me.OrdenarporColunaToolStripMenuItem, Me.ToolStripSeparator19, Me.ToolStripMenuItem169, Me.ToolStripMenuItem170, Me.ExportarToolStripMenuItem, Me.ToolStripMenuItem179, Me.ToolStripMenuItem200, Me.LimparTodosFiltrosToolStripMenuItem1})
        Me.ToolStripMenuItem158.Image = My.Resources.Resources.informacao
        Me.ToolStripMenuItem158.Name = "ToolStripMenuItem158"
        Me.ToolStripMenuItem158.Size = New System.Drawing.Size(75, 20)
        Me.ToolStripMenuItem158.Text = "Opções"
        '
        'inverteToolStripMenuItem
        '
        Me.inverteToolStripMenuItem.Image = My.Resources.Resources.Grid_swap
        Me.inverteToolStripMenuItem.Name = "inverteToolStripMenuItem"
        Me.inverteToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.inverteToolStripMenuItem.Text = "Inverte"
        '
        'AgregaToolStripMenuItem
        '
        Me.AgregaToolStripMenuItem.Image = My.Resources.Resources.Grid_collapse
        Me.AgregaToolStripMenuItem.Name = "AgregaToolStripMenuItem"
        Me.AgregaToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.AgregaToolStripMenuItem.Text = "Agrega"
        '
        'ExpandeToolStripMenuItem
        '
        Me.ExpandeToolStripMenuItem.Image = My.Resources.Resources.Grid_expand
        Me.ExpandeToolStripMenuItem.Name = "ExpandeToolStripMenuItem"
        Me.ExpandeToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.ExpandeToolStripMenuItem.Text = "Expande"
        '
        'PercentualToolStripMenuItem
        '
        Me.PercentualToolStripMenuItem.Image = CType(resources.GetObject("PercentualToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PercentualToolStripMenuItem.Name = "PercentualToolStripMenuItem"
        Me.PercentualToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.PercentualToolStripMenuItem.Text = "Percentual"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(174, 6)
        '
        'ImprimirToolStripMenuItem
        '
        Me.ImprimirToolStripMenuItem.Image = My.Resources.Resources.Printer
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        Me.ImprimirToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.ImprimirToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.ImprimirToolStripMenuItem.Text = "Imprimir"
        '
        'FavoritosToolStripMenuItem
        '
        Me.FavoritosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem165, Me.ToolStripMenuItem166})
        Me.FavoritosToolStripMenuItem.Image = My.Resources.Resources.favoritos_2
        Me.FavoritosToolStripMenuItem.Name = "FavoritosToolStripMenuItem"
        Me.FavoritosToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.FavoritosToolStripMenuItem.Text = "Cenários"
        '
        'ToolStripMenuItem165
        '
        Me.ToolStripMenuItem165.Name = "ToolStripMenuItem165"
        Me.ToolStripMenuItem165.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem165.Text = "Salvar"
        '
        'ToolStripMenuItem166
        '
        Me.ToolStripMenuItem166.Name = "ToolStripMenuItem166"
        Me.ToolStripMenuItem166.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem166.Text = "Abrir/Excluir"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(174, 6)
        '
        'OrdenarporLinhaToolStripMenuItem
        '
        Me.OrdenarporLinhaToolStripMenuItem.Image = My.Resources.Resources.SortByFact_row
        Me.OrdenarporLinhaToolStripMenuItem.Name = "OrdenarporLinhaToolStripMenuItem"
        Me.OrdenarporLinhaToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.OrdenarporLinhaToolStripMenuItem.Text = "Ordenar por linha"
        '
        'OrdenarporColunaToolStripMenuItem
        '
        Me.OrdenarporColunaToolStripMenuItem.Image = My.Resources.Resources.SortByFact_col
        Me.OrdenarporColunaToolStripMenuItem.Name = "OrdenarporColunaToolStripMenuItem"
        Me.OrdenarporColunaToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.OrdenarporColunaToolStripMenuItem.Text = "Ordenar por coluna"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(174, 6)
        '
        'ToolStripMenuItem169
        '
        Me.ToolStripMenuItem169.Image = My.Resources.Resources.auto_analise_2
        Me.ToolStripMenuItem169.Name = "ToolStripMenuItem169"
        Me.ToolStripMenuItem169.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem169.Text = "Auto-Análise"
        '
        'ToolStripMenuItem170
        '
        Me.ToolStripMenuItem170.Image = My.Resources.Resources.correlacionar
        Me.ToolStripMenuItem170.Name = "ToolStripMenuItem170"
        Me.ToolStripMenuItem170.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem170.Text = "Correlação"
        '
        'ExportarToolStripMenuItem
        '
        Me.ExportarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HTMLToolStripMenuItem, Me.WordToolStripMenuItem, Me.PDFToolStripMenuItem, Me.ExcelToolStripMenuItem, Me.ExcelmanualToolStripMenuItem, Me.CSVToolStripMenuItem, Me.TextoToolStripMenuItem})
        Me.ExportarToolStripMenuItem.Image = My.Resources.Resources.exportar
        Me.ExportarToolStripMenuItem.Name = "ExportarToolStripMenuItem"
        Me.ExportarToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.ExportarToolStripMenuItem.Text = "Exportar"
        '
        'HTMLToolStripMenuItem
        '
        Me.HTMLToolStripMenuItem.Image = My.Resources.Resources.exportar_html
        Me.HTMLToolStripMenuItem.Name = "HTMLToolStripMenuItem"
        Me.HTMLToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.HTMLToolStripMenuItem.Text = "HTML"
        '
        'WordToolStripMenuItem
        '
        Me.WordToolStripMenuItem.Image = My.Resources.Resources.exportar_word
        Me.WordToolStripMenuItem.Name = "WordToolStripMenuItem"
        Me.WordToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.WordToolStripMenuItem.Text = "Word"
        '
        'PDFToolStripMenuItem
        '
        Me.PDFToolStripMenuItem.Image = CType(resources.GetObject("PDFToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PDFToolStripMenuItem.Name = "PDFToolStripMenuItem"
        Me.PDFToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.PDFToolStripMenuItem.Text = "PDF"
        '
        'ExcelToolStripMenuItem
        '
        Me.ExcelToolStripMenuItem.Image = My.Resources.Resources.exportar_excel
        Me.ExcelToolStripMenuItem.Name = "ExcelToolStripMenuItem"
        Me.ExcelToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.ExcelToolStripMenuItem.Text = "Excel"
        '
        'ExcelmanualToolStripMenuItem
        '
        Me.ExcelmanualToolStripMenuItem.Image = My.Resources.Resources.exportar_excel
        Me.ExcelmanualToolStripMenuItem.Name = "ExcelmanualToolStripMenuItem"
        Me.ExcelmanualToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.ExcelmanualToolStripMenuItem.Text = "Excel-manual"
        '
        'CSVToolStripMenuItem
        '
        Me.CSVToolStripMenuItem.Image = My.Resources.Resources.exportar_excel
        Me.CSVToolStripMenuItem.Name = "CSVToolStripMenuItem"
        Me.CSVToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.CSVToolStripMenuItem.Text = "CSV"
        '
        'TextoToolStripMenuItem
        '
        Me.TextoToolStripMenuItem.Image = CType(resources.GetObject("TextoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TextoToolStripMenuItem.Name = "TextoToolStripMenuItem"
        Me.TextoToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.TextoToolStripMenuItem.Text = "Texto"
        '
        'ToolStripMenuItem179
        '
        Me.ToolStripMenuItem179.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem180, Me.ToolStripMenuItem187, Me.ToolStripMenuItem194})
        Me.ToolStripMenuItem179.Name = "ToolStripMenuItem179"
        Me.ToolStripMenuItem179.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem179.Text = "Aparência"
        '
        'ToolStripMenuItem180
        '
        Me.ToolStripMenuItem180.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem181, Me.ToolStripMenuItem182, Me.ToolStripMenuItem184, Me.ToolStripMenuItem185, Me.ToolStripMenuItem186, Me.ValoresToolStripMenuItem5})
        Me.ToolStripMenuItem180.Name = "ToolStripMenuItem180"
        Me.ToolStripMenuItem180.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItem180.Text = "Cor Letras"
        '
        'ToolStripMenuItem181
        '
        Me.ToolStripMenuItem181.Name = "ToolStripMenuItem181"
        Me.ToolStripMenuItem181.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem181.Text = "Dimensões Ativas"
        '
        'ToolStripMenuItem182
        '
        Me.ToolStripMenuItem182.Name = "ToolStripMenuItem182"
        Me.ToolStripMenuItem182.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem182.Text = "Dimensões Inativas"
        '
        'ToolStripMenuItem184
        '
        Me.ToolStripMenuItem184.Name = "ToolStripMenuItem184"
        Me.ToolStripMenuItem184.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem184.Text = "Titulo"
        '
        'ToolStripMenuItem185
        '
        Me.ToolStripMenuItem185.Name = "ToolStripMenuItem185"
        Me.ToolStripMenuItem185.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem185.Text = "Filtro Valores"
        '
        'ToolStripMenuItem186
        '
        Me.ToolStripMenuItem186.Name = "ToolStripMenuItem186"
        Me.ToolStripMenuItem186.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem186.Text = "Filtro Conteúdo"
        '
        'ValoresToolStripMenuItem5
        '
        Me.ValoresToolStripMenuItem5.Name = "ValoresToolStripMenuItem5"
        Me.ValoresToolStripMenuItem5.Size = New System.Drawing.Size(175, 22)
        Me.ValoresToolStripMenuItem5.Text = "Valores"
        '
        'ToolStripMenuItem187
        '
        Me.ToolStripMenuItem187.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem188, Me.ToolStripMenuItem189, Me.ToolStripMenuItem190, Me.ToolStripMenuItem192, Me.ToolStripMenuItem193, Me.ValoresToolStripMenuItem1})
        Me.ToolStripMenuItem187.Name = "ToolStripMenuItem187"
        Me.ToolStripMenuItem187.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItem187.Text = "Cor Fundo"
        '
        'ToolStripMenuItem188
        '
        Me.ToolStripMenuItem188.Name = "ToolStripMenuItem188"
        Me.ToolStripMenuItem188.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem188.Text = "Dimensões Ativas"
        '
        'ToolStripMenuItem189
        '
        Me.ToolStripMenuItem189.Name = "ToolStripMenuItem189"
        Me.ToolStripMenuItem189.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem189.Text = "Dimensões Inativas"
        '
        'ToolStripMenuItem190
        '
        Me.ToolStripMenuItem190.Name = "ToolStripMenuItem190"
        Me.ToolStripMenuItem190.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem190.Text = "Titulo"
        '
        'ToolStripMenuItem192
        '
        Me.ToolStripMenuItem192.Name = "ToolStripMenuItem192"
        Me.ToolStripMenuItem192.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem192.Text = "Filtro Valores"
        '
        'ToolStripMenuItem193
        '
        Me.ToolStripMenuItem193.Name = "ToolStripMenuItem193"
        Me.ToolStripMenuItem193.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem193.Text = "Filtro Conteúdo"
        '
        'ValoresToolStripMenuItem1
        '
        Me.ValoresToolStripMenuItem1.Name = "ValoresToolStripMenuItem1"
        Me.ValoresToolStripMenuItem1.Size = New System.Drawing.Size(175, 22)
        Me.ValoresToolStripMenuItem1.Text = "Valores"
        '
        'ToolStripMenuItem194
        '
        Me.ToolStripMenuItem194.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem195, Me.ToolStripMenuItem196, Me.ToolStripMenuItem197, Me.ToolStripMenuItem198, Me.ToolStripMenuItem199})
        Me.ToolStripMenuItem194.Name = "ToolStripMenuItem194"
        Me.ToolStripMenuItem194.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItem194.Text = "Fonte"
        '
        'ToolStripMenuItem195
        '
        Me.ToolStripMenuItem195.Name = "ToolStripMenuItem195"
        Me.ToolStripMenuItem195.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem195.Text = "Lista de Valores"
        '
        'ToolStripMenuItem196
        '
        Me.ToolStripMenuItem196.Name = "ToolStripMenuItem196"
        Me.ToolStripMenuItem196.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem196.Text = "Titulo Lista de Valores"
        '
        'ToolStripMenuItem197
        '
        Me.ToolStripMenuItem197.Name = "ToolStripMenuItem197"
        Me.ToolStripMenuItem197.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem197.Text = "Filtro de conteudo"
        '
        'ToolStripMenuItem198
        '
        Me.ToolStripMenuItem198.Name = "ToolStripMenuItem198"
        Me.ToolStripMenuItem198.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem198.Text = "Dimensões Ativas"
        '
        'ToolStripMenuItem199
        '
        Me.ToolStripMenuItem199.Name = "ToolStripMenuItem199"
        Me.ToolStripMenuItem199.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem199.Text = "Dimensões Inativas"
        '
        'ToolStripMenuItem200
        '
        Me.ToolStripMenuItem200.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NovaToolStripMenuItem, Me.ToolStripMenuItem202})
        Me.ToolStripMenuItem200.Name = "ToolStripMenuItem200"
        Me.ToolStripMenuItem200.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem200.Text = "Abas"
        '
        'NovaToolStripMenuItem
        '
        Me.NovaToolStripMenuItem.Name = "NovaToolStripMenuItem"
        Me.NovaToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.NovaToolStripMenuItem.Text = "Nova"
        '
        'ToolStripMenuItem202
        '
        Me.ToolStripMenuItem202.Name = "ToolStripMenuItem202"
        Me.ToolStripMenuItem202.Size = New System.Drawing.Size(121, 22)
        Me.ToolStripMenuItem202.Text = "Remover"
        '
        'LimparTodosFiltrosToolStripMenuItem1
        '
        Me.LimparTodosFiltrosToolStripMenuItem1.Name = "LimparTodosFiltrosToolStripMenuItem1"
        Me.LimparTodosFiltrosToolStripMenuItem1.Size = New System.Drawing.Size(177, 22)
        Me.LimparTodosFiltrosToolStripMenuItem1.Text = "Limpar todos filtros"
        '
        'ToolStripMenuItem51
        '
        Me.ToolStripMenuItem51.Image = CType(resources.GetObject("ToolStripMenuItem51.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem51.Name = "ToolStripMenuItem51"
        Me.ToolStripMenuItem51.Size = New System.Drawing.Size(116, 20)
        Me.ToolStripMenuItem51.Text = "Atualizar CUBO"
        '
        'ToolStripMenuItem52
        '
        Me.ToolStripMenuItem52.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripMenuItem52.ForeColor = System.Drawing.Color.Maroon
        Me.ToolStripMenuItem52.Name = "ToolStripMenuItem52"
        Me.ToolStripMenuItem52.Size = New System.Drawing.Size(12, 20)
        '
        'ToolStripMenuItem53
        '
        Me.ToolStripMenuItem53.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripMenuItem53.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem53.Name = "ToolStripMenuItem53"
        Me.ToolStripMenuItem53.Size = New System.Drawing.Size(12, 20)
        '
        'ToolStripMenuItem132
        '
        Me.ToolStripMenuItem132.Image = CType(resources.GetObject("ToolStripMenuItem132.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem132.Name = "ToolStripMenuItem132"
        Me.ToolStripMenuItem132.Size = New System.Drawing.Size(105, 20)
        Me.ToolStripMenuItem132.Text = "Copiar CUBO"
        Me.ToolStripMenuItem132.Visible = False
        '
        'XtraTabPage3
        '
        Me.XtraTabPage3.Controls.Add(Me.dcube1b)
        Me.XtraTabPage3.Controls.Add(Me.ToolStrip3)
        Me.XtraTabPage3.Controls.Add(Me.MenuStrip3)
        Me.XtraTabPage3.Margin = New System.Windows.Forms.Padding(2)
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage3.PageVisible = False
        Me.XtraTabPage3.Size = New System.Drawing.Size(1079, 461)
        '
        'dcube1b
        '
        Me.dcube1b.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dcube1b.Location = New System.Drawing.Point(0, 67)
        Me.dcube1b.Margin = New System.Windows.Forms.Padding(2)
        Me.dcube1b.Name = "dcube1b"
        Me.dcube1b.OcxState = CType(resources.GetObject("dcube1b.OcxState"), System.Windows.Forms.AxHost.State)
        Me.dcube1b.Size = New System.Drawing.Size(1079, 394)
        Me.dcube1b.TabIndex = 11
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.Color.Silver
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton36, Me.ToolStripButton34, Me.ToolStripButton37, Me.ToolStripButton38, Me.ToolStripButton39, Me.ToolStripButton40, Me.ToolStripButton41, Me.ToolStripButton42, Me.ToolStripSeparator9, Me.ToolStripButton43, Me.ToolStripDropDownButton3, Me.ToolStripButton44, Me.ToolStripButton45, Me.ToolStripButton46, Me.ToolStripButton47, Me.ToolStripButton48, Me.ToolStripButton69, Me.ToolStripButton70})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(1079, 43)
        Me.ToolStrip3.TabIndex = 10
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripButton36
        '
        Me.ToolStripButton36.AutoSize = False
        Me.ToolStripButton36.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton36.Image = My.Resources.Resources.favoritos_2
        Me.ToolStripButton36.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton36.Name = "ToolStripButton36"
        Me.ToolStripButton36.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton36.Text = "Favoritos"
        '
        'ToolStripButton34
        '
        Me.ToolStripButton34.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton34.Image = My.Resources.Resources.reg_salvar
        Me.ToolStripButton34.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton34.Name = "ToolStripButton34"
        Me.ToolStripButton34.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton34.Text = "ToolStripButton15"
        Me.ToolStripButton34.ToolTipText = "Salvar cenário"
        '
        'ToolStripButton37
        '
        Me.ToolStripButton37.AutoSize = False
        Me.ToolStripButton37.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton37.Image = My.Resources.Resources.Grid_swap
        Me.ToolStripButton37.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton37.Name = "ToolStripButton37"
        Me.ToolStripButton37.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton37.Text = "Inverte"
        Me.ToolStripButton37.ToolTipText = "Inverte"
        '
        'ToolStripButton38
        '
        Me.ToolStripButton38.AutoSize = False
        Me.ToolStripButton38.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton38.Image = My.Resources.Resources.Grid_collapse
        Me.ToolStripButton38.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton38.Name = "ToolStripButton38"
        Me.ToolStripButton38.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton38.Text = "Agrega"
        '
        'ToolStripButton39
        '
        Me.ToolStripButton39.AutoSize = False
        Me.ToolStripButton39.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton39.Image = My.Resources.Resources.Grid_expand
        Me.ToolStripButton39.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton39.Name = "ToolStripButton39"
        Me.ToolStripButton39.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton39.Text = "Expande"
        '
        'ToolStripButton40
        '
        Me.ToolStripButton40.AutoSize = False
        Me.ToolStripButton40.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton40.Image = CType(resources.GetObject("ToolStripButton40.Image"), System.Drawing.Image)
        Me.ToolStripButton40.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton40.Name = "ToolStripButton40"
        Me.ToolStripButton40.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton40.Text = "Percentual"
        '
        'ToolStripButton41
        '
        Me.ToolStripButton41.AutoSize = False
        Me.ToolStripButton41.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton41.Image = My.Resources.Resources.SortByFact_row
        Me.ToolStripButton41.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton41.Name = "ToolStripButton41"
        Me.ToolStripButton41.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton41.Text = "Ordenar Linha"
        '
        'ToolStripButton42
        '
        Me.ToolStripButton42.AutoSize = False
        Me.ToolStripButton42.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton42.Image = My.Resources.Resources.SortByFact_col
        Me.ToolStripButton42.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton42.Name = "ToolStripButton42"
        Me.ToolStripButton42.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton42.Text = "Ordenar Coluna"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 43)
        '
        'ToolStripButton43
        '
        Me.ToolStripButton43.AutoSize = False
        Me.ToolStripButton43.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton43.Image = My.Resources.Resources.Printer
        Me.ToolStripButton43.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton43.Name = "ToolStripButton43"
        Me.ToolStripButton43.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton43.Text = "Imprimir"
        '
        'ToolStripDropDownButton3
        '
        Me.ToolStripDropDownButton3.AutoSize = False
        Me.ToolStripDropDownButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem54, Me.ToolStripMenuItem55, Me.ToolStripMenuItem56, Me.ToolStripMenuItem57, Me.ToolStripMenuItem58, Me.ToolStripMenuItem59, Me.ToolStripMenuItem60})
        Me.ToolStripDropDownButton3.Image = My.Resources.Resources.exportar
        Me.ToolStripDropDownButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton3.Name = "ToolStripDropDownButton3"
        Me.ToolStripDropDownButton3.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripDropDownButton3.Text = "Exportar"
        '
        'ToolStripMenuItem54
        '
        Me.ToolStripMenuItem54.Image = My.Resources.Resources.exportar_html
        Me.ToolStripMenuItem54.Name = "ToolStripMenuItem54"
        Me.ToolStripMenuItem54.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem54.Text = "HTML"
        '
        'ToolStripMenuItem55
        '
        Me.ToolStripMenuItem55.Image = My.Resources.Resources.exportar_word
        Me.ToolStripMenuItem55.Name = "ToolStripMenuItem55"
        Me.ToolStripMenuItem55.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem55.Text = "Word"
        '
        'ToolStripMenuItem56
        '
        Me.ToolStripMenuItem56.Image = CType(resources.GetObject("ToolStripMenuItem56.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem56.Name = "ToolStripMenuItem56"
        Me.ToolStripMenuItem56.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem56.Text = "PDF"
        '
        'ToolStripMenuItem57
        '
        Me.ToolStripMenuItem57.Image = My.Resources.Resources.exportar_excel
        Me.ToolStripMenuItem57.Name = "ToolStripMenuItem57"
        Me.ToolStripMenuItem57.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem57.Text = "Excel"
        '
        'ToolStripMenuItem58
        '
        Me.ToolStripMenuItem58.Image = My.Resources.Resources.exportar_excel
        Me.ToolStripMenuItem58.Name = "ToolStripMenuItem58"
        Me.ToolStripMenuItem58.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem58.Text = "Excel-manual"
        '
        'ToolStripMenuItem59
        '
        Me.ToolStripMenuItem59.Image = My.Resources.Resources.exportar_excel
        Me.ToolStripMenuItem59.Name = "ToolStripMenuItem59"
        Me.ToolStripMenuItem59.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem59.Text = "CSV"
        '
        'ToolStripMenuItem60
        '
        Me.ToolStripMenuItem60.Image = CType(resources.GetObject("ToolStripMenuItem60.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem60.Name = "ToolStripMenuItem60"
        Me.ToolStripMenuItem60.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem60.Text = "Texto"
        '
        'ToolStripButton44
        '
        Me.ToolStripButton44.AutoSize = False
        Me.ToolStripButton44.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton44.Image = My.Resources.Resources.auto_analise_2
        Me.ToolStripButton44.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton44.Name = "ToolStripButton44"
        Me.ToolStripButton44.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton44.Text = "Auto-Análise"
        '
        'ToolStripButton45
        '
        Me.ToolStripButton45.AutoSize = False
        Me.ToolStripButton45.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton45.Image = My.Resources.Resources.correlacionar
        Me.ToolStripButton45.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton45.Name = "ToolStripButton45"
        Me.ToolStripButton45.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton45.Text = "Correlação"
        '
        'ToolStripButton46
        '
        Me.ToolStripButton46.AutoSize = False
        Me.ToolStripButton46.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton46.Image = My.Resources.Resources.video1
        Me.ToolStripButton46.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton46.Name = "ToolStripButton46"
        Me.ToolStripButton46.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton46.Text = "Treeview Horizontal"
        Me.ToolStripButton46.ToolTipText = "Tutorial"
        '
        'ToolStripButton47
        '
        Me.ToolStripButton47.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton47.Image = CType(resources.GetObject("ToolStripButton47.Image"), System.Drawing.Image)
        Me.ToolStripButton47.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton47.Name = "ToolStripButton47"
        Me.ToolStripButton47.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton47.Text = "Treeview Horizontal"
        Me.ToolStripButton47.ToolTipText = "TreeView Horizontal"
        '
        'ToolStripButton48
        '
        Me.ToolStripButton48.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton48.Image = CType(resources.GetObject("ToolStripButton48.Image"), System.Drawing.Image)
        Me.ToolStripButton48.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton48.Name = "ToolStripButton48"
        Me.ToolStripButton48.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton48.Text = "Treeview Vertical"
        Me.ToolStripButton48.ToolTipText = "Treeview Vertical"
        '
        'ToolStripButton69
        '
        Me.ToolStripButton69.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton69.Image = CType(resources.GetObject("ToolStripButton69.Image"), System.Drawing.Image)
        Me.ToolStripButton69.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton69.Name = "ToolStripButton69"
        Me.ToolStripButton69.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton69.Text = "ToolStripButton65"
        Me.ToolStripButton69.ToolTipText = "Ver em gráfico"
        '
        'ToolStripButton70
        '
        Me.ToolStripButton70.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton70.Image = My.Resources.Resources.filtro
        Me.ToolStripButton70.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton70.Name = "ToolStripButton70"
        Me.ToolStripButton70.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton70.Text = "Filtro e ranking de valores"
        Me.ToolStripButton70.Visible = False
        '
        'MenuStrip3
        '
        Me.MenuStrip3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem9, Me.ToolStripMenuItem103, Me.ToolStripMenuItem104, Me.ToolStripMenuItem105, Me.ToolStripMenuItem133})
        Me.MenuStrip3.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip3.Name = "MenuStrip3"
        Me.MenuStrip3.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip3.Size = New System.Drawing.Size(1079, 24)
        Me.MenuStrip3.TabIndex = 9
        Me.MenuStrip3.Text = "MenuStrip3"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem10, Me.ToolStripMenuItem11, Me.ToolStripMenuItem12, Me.ToolStripMenuItem13, Me.ToolStripSeparator6, Me.ToolStripMenuItem14, Me.ToolStripMenuItem15, Me.ToolStripSeparator7, Me.ToolStripMenuItem18, Me.ToolStripMenuItem19, Me.ToolStripSeparator8, Me.ToolStripMenuItem20, Me.ToolStripMenuItem21, Me.ToolStripMenuItem22, Me.ToolStripMenuItem30, Me.ToolStripMenuItem61, Me.LimparTodosFiltrosToolStripMenuItem2})
        Me.ToolStripMenuItem9.Image = My.Resources.Resources.informacao
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(75, 20)
        Me.ToolStripMenuItem9.Text = "Opções"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Image = My.Resources.Resources.Grid_swap
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem10.Text = "Inverte"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Image = My.Resources.Resources.Grid_collapse
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem11.Text = "Agrega"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Image = My.Resources.Resources.Grid_expand
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem12.Text = "Expande"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Image = CType(resources.GetObject("ToolStripMenuItem13.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem13.Text = "Percentual"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(174, 6)
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Image = My.Resources.Resources.Printer
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem14.Text = "Imprimir"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem16, Me.ToolStripMenuItem17})
        Me.ToolStripMenuItem15.Image = My.Resources.Resources.favoritos_2
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem15.Text = "Cenários"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem16.Text = "Salvar"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem17.Text = "Abrir/Excluir"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(174, 6)
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Image = My.Resources.Resources.SortByFact_row
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem18.Text = "Ordenar por linha"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Image = My.Resources.Resources.SortByFact_col
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem19.Text = "Ordenar por coluna"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(174, 6)
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Image = My.Resources.Resources.auto_analise_2
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem20.Text = "Auto-Análise"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Image = My.Resources.Resources.correlacionar
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem21.Text = "Correlação"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem23, Me.ToolStripMenuItem24, Me.ToolStripMenuItem25, Me.ToolStripMenuItem26, Me.ToolStripMenuItem27, Me.ToolStripMenuItem28, Me.ToolStripMenuItem29})
        Me.ToolStripMenuItem22.Image = My.Resources.Resources.exportar
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem22.Text = "Exportar"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Image = My.Resources.Resources.exportar_html
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem23.Text = "HTML"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Image = My.Resources.Resources.exportar_word
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem24.Text = "Word"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Image = CType(resources.GetObject("ToolStripMenuItem25.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem25.Text = "PDF"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Image = My.Resources.Resources.exportar_excel
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem26.Text = "Excel"
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Image = My.Resources.Resources.exportar_excel
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.ToolStripMenuItem27.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem27.Text = "Excel-manual"
        '
        'ToolStripMenuItem28
        '
        Me.ToolStripMenuItem28.Image = My.Resources.Resources.exportar_excel
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        Me.ToolStripMenuItem28.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem28.Text = "CSV"
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.Image = CType(resources.GetObject("ToolStripMenuItem29.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        Me.ToolStripMenuItem29.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem29.Text = "Texto"
        '
        'ToolStripMenuItem30
        '
        Me.ToolStripMenuItem30.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem31, Me.ToolStripMenuItem38, Me.ToolStripMenuItem45})
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        Me.ToolStripMenuItem30.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem30.Text = "Aparência"
        '
        'ToolStripMenuItem31
        '
        Me.ToolStripMenuItem31.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem32, Me.ToolStripMenuItem33, Me.ToolStripMenuItem35, Me.ToolStripMenuItem36, Me.ToolStripMenuItem37, Me.ValoresToolStripMenuItem6})
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        Me.ToolStripMenuItem31.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItem31.Text = "Cor Letras"
        '
        'ToolStripMenuItem32
        '
        Me.ToolStripMenuItem32.Name = "ToolStripMenuItem32"
        Me.ToolStripMenuItem32.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem32.Text = "Dimensões Ativas"
        '
        'ToolStripMenuItem33
        '
        Me.ToolStripMenuItem33.Name = "ToolStripMenuItem33"
        Me.ToolStripMenuItem33.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem33.Text = "Dimensões Inativas"
        '
        'ToolStripMenuItem35
        '
        Me.ToolStripMenuItem35.Name = "ToolStripMenuItem35"
        Me.ToolStripMenuItem35.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem35.Text = "Titulo"
        '
        'ToolStripMenuItem36
        '
        Me.ToolStripMenuItem36.Name = "ToolStripMenuItem36"
        Me.ToolStripMenuItem36.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem36.Text = "Filtro Valores"
        '
        'ToolStripMenuItem37
        '
        Me.ToolStripMenuItem37.Name = "ToolStripMenuItem37"
        Me.ToolStripMenuItem37.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem37.Text = "Filtro Conteúdo"
        '
        'ValoresToolStripMenuItem6
        '
        Me.ValoresToolStripMenuItem6.Name = "ValoresToolStripMenuItem6"
        Me.ValoresToolStripMenuItem6.Size = New System.Drawing.Size(175, 22)
        Me.ValoresToolStripMenuItem6.Text = "Valores"
        '
        'ToolStripMenuItem38
        '
        Me.ToolStripMenuItem38.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem39, Me.ToolStripMenuItem40, Me.ToolStripMenuItem41, Me.ToolStripMenuItem43, Me.ToolStripMenuItem44, Me.ValoresToolStripMenuItem2})
        Me.ToolStripMenuItem38.Name = "ToolStripMenuItem38"
        Me.ToolStripMenuItem38.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItem38.Text = "Cor Fundo"
        '
        'ToolStripMenuItem39
        '
        Me.ToolStripMenuItem39.Name = "ToolStripMenuItem39"
        Me.ToolStripMenuItem39.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem39.Text = "Dimensões Ativas"
        '
        'ToolStripMenuItem40
        '
        Me.ToolStripMenuItem40.Name = "ToolStripMenuItem40"
        Me.ToolStripMenuItem40.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem40.Text = "Dimensões Inativas"
        '
        'ToolStripMenuItem41
        '
        Me.ToolStripMenuItem41.Name = "ToolStripMenuItem41"
        Me.ToolStripMenuItem41.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem41.Text = "Titulo"
        '
        'ToolStripMenuItem43
        '
        Me.ToolStripMenuItem43.Name = "ToolStripMenuItem43"
        Me.ToolStripMenuItem43.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem43.Text = "Filtro Valores"
        '
        'ToolStripMenuItem44
        '
        Me.ToolStripMenuItem44.Name = "ToolStripMenuItem44"
        Me.ToolStripMenuItem44.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem44.Text = "Filtro Conteúdo"
        '
        'ValoresToolStripMenuItem2
        '
        Me.ValoresToolStripMenuItem2.Name = "ValoresToolStripMenuItem2"
        Me.ValoresToolStripMenuItem2.Size = New System.Drawing.Size(175, 22)
        Me.ValoresToolStripMenuItem2.Text = "Valores"
        '
        'ToolStripMenuItem45
        '
        Me.ToolStripMenuItem45.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem46, Me.ToolStripMenuItem47, Me.ToolStripMenuItem48, Me.ToolStripMenuItem49, Me.ToolStripMenuItem50})
        Me.ToolStripMenuItem45.Name = "ToolStripMenuItem45"
        Me.ToolStripMenuItem45.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItem45.Text = "Fonte"
        '
        'ToolStripMenuItem46
        '
        Me.ToolStripMenuItem46.Name = "ToolStripMenuItem46"
        Me.ToolStripMenuItem46.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem46.Text = "Lista de Valores"
        '
        'ToolStripMenuItem47
        '
        Me.ToolStripMenuItem47.Name = "ToolStripMenuItem47"
        Me.ToolStripMenuItem47.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem47.Text = "Titulo Lista de Valores"
        '
        'ToolStripMenuItem48
        '
        Me.ToolStripMenuItem48.Name = "ToolStripMenuItem48"
        Me.ToolStripMenuItem48.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem48.Text = "Filtro de conteudo"
        '
        'ToolStripMenuItem49
        '
        Me.ToolStripMenuItem49.Name = "ToolStripMenuItem49"
        Me.ToolStripMenuItem49.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem49.Text = "Dimensões Ativas"
        '
        'ToolStripMenuItem50
        '
        Me.ToolStripMenuItem50.Name = "ToolStripMenuItem50"
        Me.ToolStripMenuItem50.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem50.Text = "Dimensões Inativas"
        '
        'ToolStripMenuItem61
        '
        Me.ToolStripMenuItem61.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem62, Me.ToolStripMenuItem63})
        Me.ToolStripMenuItem61.Name = "ToolStripMenuItem61"
        Me.ToolStripMenuItem61.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem61.Text = "Abas"
        '
        'ToolStripMenuItem62
        '
        Me.ToolStripMenuItem62.Name = "ToolStripMenuItem62"
        Me.ToolStripMenuItem62.Size = New System.Drawing.Size(121, 22)
        Me.ToolStripMenuItem62.Text = "Nova"
        '
        'ToolStripMenuItem63
        '
        Me.ToolStripMenuItem63.Name = "ToolStripMenuItem63"
        Me.ToolStripMenuItem63.Size = New System.Drawing.Size(121, 22)
        Me.ToolStripMenuItem63.Text = "Remover"
        '
        'LimparTodosFiltrosToolStripMenuItem2
        '
        Me.LimparTodosFiltrosToolStripMenuItem2.Name = "LimparTodosFiltrosToolStripMenuItem2"
        Me.LimparTodosFiltrosToolStripMenuItem2.Size = New System.Drawing.Size(177, 22)
        Me.LimparTodosFiltrosToolStripMenuItem2.Text = "Limpar todos filtros"
        '
        'ToolStripMenuItem103
        '
        Me.ToolStripMenuItem103.Image = CType(resources.GetObject("ToolStripMenuItem103.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem103.Name = "ToolStripMenuItem103"
        Me.ToolStripMenuItem103.Size = New System.Drawing.Size(116, 20)
        Me.ToolStripMenuItem103.Text = "Atualizar CUBO"
        '
        'ToolStripMenuItem104
        '
        Me.ToolStripMenuItem104.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripMenuItem104.ForeColor = System.Drawing.Color.Maroon
        Me.ToolStripMenuItem104.Name = "ToolStripMenuItem104"
        Me.ToolStripMenuItem104.Size = New System.Drawing.Size(12, 20)
        '
        'ToolStripMenuItem105
        '
        Me.ToolStripMenuItem105.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripMenuItem105.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem105.Name = "ToolStripMenuItem105"
        Me.ToolStripMenuItem105.Size = New System.Drawing.Size(12, 20)
        '
        'ToolStripMenuItem133
        '
        Me.ToolStripMenuItem133.Image = CType(resources.GetObject("ToolStripMenuItem133.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem133.Name = "ToolStripMenuItem133"
        Me.ToolStripMenuItem133.Size = New System.Drawing.Size(105, 20)
        Me.ToolStripMenuItem133.Text = "Copiar CUBO"
        '
        'XtraTabPage4
        '
        Me.XtraTabPage4.Controls.Add(Me.dcube1c)
        Me.XtraTabPage4.Controls.Add(Me.ToolStrip4)
        Me.XtraTabPage4.Controls.Add(Me.MenuStrip4)
        Me.XtraTabPage4.Margin = New System.Windows.Forms.Padding(2)
        Me.XtraTabPage4.Name = "XtraTabPage4"
        Me.XtraTabPage4.PageVisible = False
        Me.XtraTabPage4.Size = New System.Drawing.Size(1079, 461)
        '
        'dcube1c
        '
        Me.dcube1c.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dcube1c.Location = New System.Drawing.Point(0, 67)
        Me.dcube1c.Margin = New System.Windows.Forms.Padding(2)
        Me.dcube1c.Name = "dcube1c"
        Me.dcube1c.OcxState = CType(resources.GetObject("dcube1c.OcxState"), System.Windows.Forms.AxHost.State)
        Me.dcube1c.Size = New System.Drawing.Size(1079, 394)
        Me.dcube1c.TabIndex = 11
        '
        'ToolStrip4
        '
        Me.ToolStrip4.BackColor = System.Drawing.Color.Silver
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton52, Me.ToolStripButton50, Me.ToolStripButton53, Me.ToolStripButton54, Me.ToolStripButton55, Me.ToolStripButton56, Me.ToolStripButton57, Me.ToolStripButton58, Me.ToolStripSeparator13, Me.ToolStripButton59, Me.ToolStripDropDownButton4, Me.ToolStripButton60, Me.ToolStripButton61, Me.ToolStripButton62, Me.ToolStripButton63, Me.ToolStripButton64, Me.ToolStripButton72, Me.ToolStripButton71})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(1079, 43)
        Me.ToolStrip4.TabIndex = 10
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'ToolStripButton52
        '
        Me.ToolStripButton52.AutoSize = False
        Me.ToolStripButton52.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton52.Image = My.Resources.Resources.favoritos_2
        Me.ToolStripButton52.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton52.Name = "ToolStripButton52"
        Me.ToolStripButton52.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton52.Text = "Favoritos"
        '
        'ToolStripButton50
        '
        Me.ToolStripButton50.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton50.Image = My.Resources.Resources.reg_salvar
        Me.ToolStripButton50.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton50.Name = "ToolStripButton50"
        Me.ToolStripButton50.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton50.Text = "ToolStripButton15"
        Me.ToolStripButton50.ToolTipText = "Salvar cenário"
        '
        'ToolStripButton53
        '
        Me.ToolStripButton53.AutoSize = False
        Me.ToolStripButton53.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton53.Image = My.Resources.Resources.Grid_swap
        Me.ToolStripButton53.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton53.Name = "ToolStripButton53"
        Me.ToolStripButton53.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton53.Text = "Inverte"
        Me.ToolStripButton53.ToolTipText = "Inverte"
        '
        'ToolStripButton54
        '
        Me.ToolStripButton54.AutoSize = False
        Me.ToolStripButton54.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton54.Image = My.Resources.Resources.Grid_collapse
        Me.ToolStripButton54.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton54.Name = "ToolStripButton54"
        Me.ToolStripButton54.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton54.Text = "Agrega"
        '
        'ToolStripButton55
        '
        Me.ToolStripButton55.AutoSize = False
        Me.ToolStripButton55.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton55.Image = My.Resources.Resources.Grid_expand
        Me.ToolStripButton55.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton55.Name = "ToolStripButton55"
        Me.ToolStripButton55.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton55.Text = "Expande"
        '
        'ToolStripButton56
        '
        Me.ToolStripButton56.AutoSize = False
        Me.ToolStripButton56.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton56.Image = CType(resources.GetObject("ToolStripButton56.Image"), System.Drawing.Image)
        Me.ToolStripButton56.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton56.Name = "ToolStripButton56"
        Me.ToolStripButton56.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton56.Text = "Percentual"
        '
        'ToolStripButton57
        '
        Me.ToolStripButton57.AutoSize = False
        Me.ToolStripButton57.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton57.Image = My.Resources.Resources.SortByFact_row
        Me.ToolStripButton57.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton57.Name = "ToolStripButton57"
        Me.ToolStripButton57.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton57.Text = "Ordenar Linha"
        '
        'ToolStripButton58
        '
        Me.ToolStripButton58.AutoSize = False
        Me.ToolStripButton58.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton58.Image = My.Resources.Resources.SortByFact_col
        Me.ToolStripButton58.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton58.Name = "ToolStripButton58"
        Me.ToolStripButton58.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton58.Text = "Ordenar Coluna"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 43)
        '
        'ToolStripButton59
        '
        Me.ToolStripButton59.AutoSize = False
        Me.ToolStripButton59.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton59.Image = My.Resources.Resources.Printer
        Me.ToolStripButton59.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton59.Name = "ToolStripButton59"
        Me.ToolStripButton59.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton59.Text = "Imprimir"
        '
        'ToolStripDropDownButton4
        '
        Me.ToolStripDropDownButton4.AutoSize = False
        Me.ToolStripDropDownButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem106, Me.ToolStripMenuItem107, Me.ToolStripMenuItem108, Me.ToolStripMenuItem109, Me.ToolStripMenuItem110, Me.ToolStripMenuItem111, Me.ToolStripMenuItem112})
        Me.ToolStripDropDownButton4.Image = My.Resources.Resources.exportar
        Me.ToolStripDropDownButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton4.Name = "ToolStripDropDownButton4"
        Me.ToolStripDropDownButton4.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripDropDownButton4.Text = "Exportar"
        '
        'ToolStripMenuItem106
        '
        Me.ToolStripMenuItem106.Image = My.Resources.Resources.exportar_html
        Me.ToolStripMenuItem106.Name = "ToolStripMenuItem106"
        Me.ToolStripMenuItem106.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem106.Text = "HTML"
        '
        'ToolStripMenuItem107
        '
        Me.ToolStripMenuItem107.Image = My.Resources.Resources.exportar_word
        Me.ToolStripMenuItem107.Name = "ToolStripMenuItem107"
        Me.ToolStripMenuItem107.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem107.Text = "Word"
        '
        'ToolStripMenuItem108
        '
        Me.ToolStripMenuItem108.Image = CType(resources.GetObject("ToolStripMenuItem108.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem108.Name = "ToolStripMenuItem108"
        Me.ToolStripMenuItem108.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem108.Text = "PDF"
        '
        'ToolStripMenuItem109
        '
        Me.ToolStripMenuItem109.Image = My.Resources.Resources.exportar_excel
        Me.ToolStripMenuItem109.Name = "ToolStripMenuItem109"
        Me.ToolStripMenuItem109.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem109.Text = "Excel"
        '
        'ToolStripMenuItem110
        '
        Me.ToolStripMenuItem110.Image = My.Resources.Resources.exportar_excel
        Me.ToolStripMenuItem110.Name = "ToolStripMenuItem110"
        Me.ToolStripMenuItem110.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem110.Text = "Excel-manual"
        '
        'ToolStripMenuItem111
        '
        Me.ToolStripMenuItem111.Image = My.Resources.Resources.exportar_excel
        Me.ToolStripMenuItem111.Name = "ToolStripMenuItem111"
        Me.ToolStripMenuItem111.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem111.Text = "CSV"
        '
        'ToolStripMenuItem112
        '
        Me.ToolStripMenuItem112.Image = CType(resources.GetObject("ToolStripMenuItem112.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem112.Name = "ToolStripMenuItem112"
        Me.ToolStripMenuItem112.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem112.Text = "Texto"
        '
        'ToolStripButton60
        '
        Me.ToolStripButton60.AutoSize = False
        Me.ToolStripButton60.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton60.Image = My.Resources.Resources.auto_analise_2
        Me.ToolStripButton60.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton60.Name = "ToolStripButton60"
        Me.ToolStripButton60.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton60.Text = "Auto-Análise"
        '
        'ToolStripButton61
        '
        Me.ToolStripButton61.AutoSize = False
        Me.ToolStripButton61.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton61.Image = My.Resources.Resources.correlacionar
        Me.ToolStripButton61.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton61.Name = "ToolStripButton61"
        Me.ToolStripButton61.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton61.Text = "Correlação"
        '
        'ToolStripButton62
        '
        Me.ToolStripButton62.AutoSize = False
        Me.ToolStripButton62.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton62.Image = My.Resources.Resources.video1
        Me.ToolStripButton62.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton62.Name = "ToolStripButton62"
        Me.ToolStripButton62.Size = New System.Drawing.Size(40, 40)
        Me.ToolStripButton62.Text = "Treeview Horizontal"
        Me.ToolStripButton62.ToolTipText = "Tutorial"
        '
        'ToolStripButton63
        '
        Me.ToolStripButton63.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton63.Image = CType(resources.GetObject("ToolStripButton63.Image"), System.Drawing.Image)
        Me.ToolStripButton63.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton63.Name = "ToolStripButton63"
        Me.ToolStripButton63.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton63.Text = "Treeview Horizontal"
        Me.ToolStripButton63.ToolTipText = "TreeView Horizontal"
        '
        'ToolStripButton64
        '
        Me.ToolStripButton64.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton64.Image = CType(resources.GetObject("ToolStripButton64.Image"), System.Drawing.Image)
        Me.ToolStripButton64.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton64.Name = "ToolStripButton64"
        Me.ToolStripButton64.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton64.Text = "Treeview Vertical"
        Me.ToolStripButton64.ToolTipText = "Treeview Vertical"
        '
        'ToolStripButton72
        '
        Me.ToolStripButton72.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton72.Image = CType(resources.GetObject("ToolStripButton72.Image"), System.Drawing.Image)
        Me.ToolStripButton72.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton72.Name = "ToolStripButton72"
        Me.ToolStripButton72.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton72.Text = "ToolStripButton65"
        Me.ToolStripButton72.ToolTipText = "Ver em gráfico"
        '
        'ToolStripButton71
        '
        Me.ToolStripButton71.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton71.Image = My.Resources.Resources.filtro
        Me.ToolStripButton71.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton71.Name = "ToolStripButton71"
        Me.ToolStripButton71.Size = New System.Drawing.Size(23, 40)
        Me.ToolStripButton71.Text = "Filtro e ranking de valores"
        Me.ToolStripButton71.Visible = False
        '
        'MenuStrip4
        '
        Me.MenuStrip4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem64, Me.ToolStripMenuItem155, Me.ToolStripMenuItem156, Me.ToolStripMenuItem157, Me.ToolStripMenuItem142})
        Me.MenuStrip4.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip4.Name = "MenuStrip4"
        Me.MenuStrip4.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip4.Size = New System.Drawing.Size(1079, 24)
        Me.MenuStrip4.TabIndex = 9
        Me.MenuStrip4.Text = "MenuStrip4"
        '
        'ToolStripMenuItem64
        '
        Me.ToolStripMenuItem64.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem65, Me.ToolStripMenuItem66, Me.ToolStripMenuItem67, Me.ToolStripMenuItem68, Me.ToolStripSeparator10, Me.ToolStripMenuItem69, Me.ToolStripMenuItem70, Me.ToolStripSeparator11, Me.ToolStripMenuItem73, Me.ToolStripMenuItem74, Me.ToolStripSeparator12, Me.ToolStripMenuItem75, Me.ToolStripMenuItem76, Me.ToolStripMenuItem77, Me.ToolStripMenuItem85, Me.ToolStripMenuItem116, Me.LimparTodosFiltrosToolStripMenuItem3})
        Me.ToolStripMenuItem64.Image = My.Resources.Resources.informacao
        Me.ToolStripMenuItem64.Name = "ToolStripMenuItem64"
        Me.ToolStripMenuItem64.Size = New System.Drawing.Size(75, 20)
        Me.ToolStripMenuItem64.Text = "Opções"
        '
        'ToolStripMenuItem65
        '
        Me.ToolStripMenuItem65.Image = My.Resources.Resources.Grid_swap
        Me.ToolStripMenuItem65.Name = "ToolStripMenuItem65"
        Me.ToolStripMenuItem65.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem65.Text = "Inverte"
        '
        'ToolStripMenuItem66
        '
        Me.ToolStripMenuItem66.Image = My.Resources.Resources.Grid_collapse
        Me.ToolStripMenuItem66.Name = "ToolStripMenuItem66"
        Me.ToolStripMenuItem66.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem66.Text = "Agrega"
        '
        'ToolStripMenuItem67
        '
        Me.ToolStripMenuItem67.Image = My.Resources.Resources.Grid_expand
        Me.ToolStripMenuItem67.Name = "ToolStripMenuItem67"
        Me.ToolStripMenuItem67.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem67.Text = "Expande"
        '
        'ToolStripMenuItem68
        '
        Me.ToolStripMenuItem68.Image = CType(resources.GetObject("ToolStripMenuItem68.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem68.Name = "ToolStripMenuItem68"
        Me.ToolStripMenuItem68.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem68.Text = "Percentual"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(174, 6)
        '
        'ToolStripMenuItem69
        '
        Me.ToolStripMenuItem69.Image = My.Resources.Resources.Printer
        Me.ToolStripMenuItem69.Name = "ToolStripMenuItem69"
        Me.ToolStripMenuItem69.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem69.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem69.Text = "Imprimir"
        '
        'ToolStripMenuItem70
        '
        Me.ToolStripMenuItem70.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem71, Me.ToolStripMenuItem72})
        Me.ToolStripMenuItem70.Image = My.Resources.Resources.favoritos_2
        Me.ToolStripMenuItem70.Name = "ToolStripMenuItem70"
        Me.ToolStripMenuItem70.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem70.Text = "Cenários"
        '
        'ToolStripMenuItem71
        '
        Me.ToolStripMenuItem71.Name = "ToolStripMenuItem71"
        Me.ToolStripMenuItem71.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem71.Text = "Salvar"
        '
        'ToolStripMenuItem72
        '
        Me.ToolStripMenuItem72.Name = "ToolStripMenuItem72"
        Me.ToolStripMenuItem72.Size = New System.Drawing.Size(140, 22)
        Me.ToolStripMenuItem72.Text = "Abrir/Excluir"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(174, 6)
        '
        'ToolStripMenuItem73
        '
        Me.ToolStripMenuItem73.Image = My.Resources.Resources.SortByFact_row
        Me.ToolStripMenuItem73.Name = "ToolStripMenuItem73"
        Me.ToolStripMenuItem73.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem73.Text = "Ordenar por linha"
        '
        'ToolStripMenuItem74
        '
        Me.ToolStripMenuItem74.Image = My.Resources.Resources.SortByFact_col
        Me.ToolStripMenuItem74.Name = "ToolStripMenuItem74"
        Me.ToolStripMenuItem74.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem74.Text = "Ordenar por coluna"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(174, 6)
        '
        'ToolStripMenuItem75
        '
        Me.ToolStripMenuItem75.Image = My.Resources.Resources.auto_analise_2
        Me.ToolStripMenuItem75.Name = "ToolStripMenuItem75"
        Me.ToolStripMenuItem75.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem75.Text = "Auto-Análise"
        '
        'ToolStripMenuItem76
        '
        Me.ToolStripMenuItem76.Image = My.Resources.Resources.correlacionar
        Me.ToolStripMenuItem76.Name = "ToolStripMenuItem76"
        Me.ToolStripMenuItem76.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem76.Text = "Correlação"
        '
        'ToolStripMenuItem77
        '
        Me.ToolStripMenuItem77.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem78, Me.ToolStripMenuItem79, Me.ToolStripMenuItem80, Me.ToolStripMenuItem81, Me.ToolStripMenuItem82, Me.ToolStripMenuItem83, Me.ToolStripMenuItem84})
        Me.ToolStripMenuItem77.Image = My.Resources.Resources.exportar
        Me.ToolStripMenuItem77.Name = "ToolStripMenuItem77"
        Me.ToolStripMenuItem77.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem77.Text = "Exportar"
        '
        'ToolStripMenuItem78
        '
        Me.ToolStripMenuItem78.Image = My.Resources.Resources.exportar_html
        Me.ToolStripMenuItem78.Name = "ToolStripMenuItem78"
        Me.ToolStripMenuItem78.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem78.Text = "HTML"
        '
        'ToolStripMenuItem79
        '
        Me.ToolStripMenuItem79.Image = My.Resources.Resources.exportar_word
        Me.ToolStripMenuItem79.Name = "ToolStripMenuItem79"
        Me.ToolStripMenuItem79.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem79.Text = "Word"
        '
        'ToolStripMenuItem80
        '
        Me.ToolStripMenuItem80.Image = CType(resources.GetObject("ToolStripMenuItem80.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem80.Name = "ToolStripMenuItem80"
        Me.ToolStripMenuItem80.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem80.Text = "PDF"
        '
        'ToolStripMenuItem81
        '
        Me.ToolStripMenuItem81.Image = My.Resources.Resources.exportar_excel
        Me.ToolStripMenuItem81.Name = "ToolStripMenuItem81"
        Me.ToolStripMenuItem81.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem81.Text = "Excel"
        '
        'ToolStripMenuItem82
        '
        Me.ToolStripMenuItem82.Image = My.Resources.Resources.exportar_excel
        Me.ToolStripMenuItem82.Name = "ToolStripMenuItem82"
        Me.ToolStripMenuItem82.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem82.Text = "Excel-manual"
        '
        'ToolStripMenuItem83
        '
        Me.ToolStripMenuItem83.Image = My.Resources.Resources.exportar_excel
        Me.ToolStripMenuItem83.Name = "ToolStripMenuItem83"
        Me.ToolStripMenuItem83.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem83.Text = "CSV"
        '
        'ToolStripMenuItem84
        '
        Me.ToolStripMenuItem84.Image = CType(resources.GetObject("ToolStripMenuItem84.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem84.Name = "ToolStripMenuItem84"
        Me.ToolStripMenuItem84.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem84.Text = "Texto"
        '
        'ToolStripMenuItem85
        '
        Me.ToolStripMenuItem85.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem86, Me.ToolStripMenuItem93, Me.ToolStripMenuItem100})
        Me.ToolStripMenuItem85.Name = "ToolStripMenuItem85"
        Me.ToolStripMenuItem85.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem85.Text = "Aparência"
        '
        'ToolStripMenuItem86
        '
        Me.ToolStripMenuItem86.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem87, Me.ToolStripMenuItem88, Me.ToolStripMenuItem90, Me.ToolStripMenuItem91, Me.ToolStripMenuItem92, Me.ValoresToolStripMenuItem4})
        Me.ToolStripMenuItem86.Name = "ToolStripMenuItem86"
        Me.ToolStripMenuItem86.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItem86.Text = "Cor Letras"
        '
        'ToolStripMenuItem87
        '
        Me.ToolStripMenuItem87.Name = "ToolStripMenuItem87"
        Me.ToolStripMenuItem87.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem87.Text = "Dimensões Ativas"
        '
        'ToolStripMenuItem88
        '
        Me.ToolStripMenuItem88.Name = "ToolStripMenuItem88"
        Me.ToolStripMenuItem88.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem88.Text = "Dimensões Inativas"
        '
        'ToolStripMenuItem90
        '
        Me.ToolStripMenuItem90.Name = "ToolStripMenuItem90"
        Me.ToolStripMenuItem90.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem90.Text = "Titulo"
        '
        'ToolStripMenuItem91
        '
        Me.ToolStripMenuItem91.Name = "ToolStripMenuItem91"
        Me.ToolStripMenuItem91.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem91.Text = "Filtro Valores"
        '
        'ToolStripMenuItem92
        '
        Me.ToolStripMenuItem92.Name = "ToolStripMenuItem92"
        Me.ToolStripMenuItem92.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem92.Text = "Filtro Conteúdo"
        '
        'ValoresToolStripMenuItem4
        '
        Me.ValoresToolStripMenuItem4.Name = "ValoresToolStripMenuItem4"
        Me.ValoresToolStripMenuItem4.Size = New System.Drawing.Size(175, 22)
        Me.ValoresToolStripMenuItem4.Text = "Valores"
        '
        'ToolStripMenuItem93
        '
        Me.ToolStripMenuItem93.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem94, Me.ToolStripMenuItem95, Me.ToolStripMenuItem96, Me.ToolStripMenuItem98, Me.ToolStripMenuItem99, Me.ValoresToolStripMenuItem3})
        Me.ToolStripMenuItem93.Name = "ToolStripMenuItem93"
        Me.ToolStripMenuItem93.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItem93.Text = "Cor Fundo"
        '
        'ToolStripMenuItem94
        '
        Me.ToolStripMenuItem94.Name = "ToolStripMenuItem94"
        Me.ToolStripMenuItem94.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem94.Text = "Dimensões Ativas"
        '
        'ToolStripMenuItem95
        '
        Me.ToolStripMenuItem95.Name = "ToolStripMenuItem95"
        Me.ToolStripMenuItem95.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem95.Text = "Dimensões Inativas"
        '
        'ToolStripMenuItem96
        '
        Me.ToolStripMenuItem96.Name = "ToolStripMenuItem96"
        Me.ToolStripMenuItem96.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem96.Text = "Titulo"
        '
        'ToolStripMenuItem98
        '
        Me.ToolStripMenuItem98.Name = "ToolStripMenuItem98"
        Me.ToolStripMenuItem98.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem98.Text = "Filtro Valores"
        '
        'ToolStripMenuItem99
        '
        Me.ToolStripMenuItem99.Name = "ToolStripMenuItem99"
        Me.ToolStripMenuItem99.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItem99.Text = "Filtro Conteúdo"
        '
        'ValoresToolStripMenuItem3
        '
        Me.ValoresToolStripMenuItem3.Name = "ValoresToolStripMenuItem3"
        Me.ValoresToolStripMenuItem3.Size = New System.Drawing.Size(175, 22)
        Me.ValoresToolStripMenuItem3.Text = "Valores"
        '
        'ToolStripMenuItem100
        '
        Me.ToolStripMenuItem100.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem101, Me.ToolStripMenuItem102, Me.ToolStripMenuItem113, Me.ToolStripMenuItem114, Me.ToolStripMenuItem115})
        Me.ToolStripMenuItem100.Name = "ToolStripMenuItem100"
        Me.ToolStripMenuItem100.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItem100.Text = "Fonte"
        '
        'ToolStripMenuItem101
        '
        Me.ToolStripMenuItem101.Name = "ToolStripMenuItem101"
        Me.ToolStripMenuItem101.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem101.Text = "Lista de Valores"
        '
        'ToolStripMenuItem102
        '
        Me.ToolStripMenuItem102.Name = "ToolStripMenuItem102"
        Me.ToolStripMenuItem102.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem102.Text = "Titulo Lista de Valores"
        '
        'ToolStripMenuItem113
        '
        Me.ToolStripMenuItem113.Name = "ToolStripMenuItem113"
        Me.ToolStripMenuItem113.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem113.Text = "Filtro de conteudo"
        '
        'ToolStripMenuItem114
        '
        Me.ToolStripMenuItem114.Name = "ToolStripMenuItem114"
        Me.ToolStripMenuItem114.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem114.Text = "Dimensões Ativas"
        '
        'ToolStripMenuItem115
        '
        Me.ToolStripMenuItem115.Name = "ToolStripMenuItem115"
        Me.ToolStripMenuItem115.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem115.Text = "Dimensões Inativas"
        '
        'ToolStripMenuItem116
        '
        Me.ToolStripMenuItem116.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem117, Me.ToolStripMenuItem118})
        Me.ToolStripMenuItem116.Name = "ToolStripMenuItem116"
        Me.ToolStripMenuItem116.Size = New System.Drawing.Size(177, 22)
        Me.ToolStripMenuItem116.Text = "Abas"
        '
        'ToolStripMenuItem117
        '
        Me.ToolStripMenuItem117.Name = "ToolStripMenuItem117"
        Me.ToolStripMenuItem117.Size = New System.Drawing.Size(121, 22)
        Me.ToolStripMenuItem117.Text = "Nova"
        '
        'ToolStripMenuItem118
        '
        Me.ToolStripMenuItem118.Name = "ToolStripMenuItem118"
        Me.ToolStripMenuItem118.Size = New System.Drawing.Size(121, 22)
        Me.ToolStripMenuItem118.Text = "Remover"
        '
        'LimparTodosFiltrosToolStripMenuItem3
        '
        Me.LimparTodosFiltrosToolStripMenuItem3.Name = "LimparTodosFiltrosToolStripMenuItem3"
        Me.LimparTodosFiltrosToolStripMenuItem3.Size = New System.Drawing.Size(177, 22)
        Me.LimparTodosFiltrosToolStripMenuItem3.Text = "Limpar todos filtros"
        '
        'ToolStripMenuItem155
        '
        Me.ToolStripMenuItem155.Image = CType(resources.GetObject("ToolStripMenuItem155.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem155.Name = "ToolStripMenuItem155"
        Me.ToolStripMenuItem155.Size = New System.Drawing.Size(116, 20)
        Me.ToolStripMenuItem155.Text = "Atualizar CUBO"
        '
        'ToolStripMenuItem156
        '
        Me.ToolStripMenuItem156.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripMenuItem156.ForeColor = System.Drawing.Color.Maroon
        Me.ToolStripMenuItem156.Name = "ToolStripMenuItem156"
        Me.ToolStripMenuItem156.Size = New System.Drawing.Size(12, 20)
        '
        'ToolStripMenuItem157
        '
        Me.ToolStripMenuItem157.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripMenuItem157.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem157.Name = "ToolStripMenuItem157"
        Me.ToolStripMenuItem157.Size = New System.Drawing.Size(12, 20)
        '
        'ToolStripMenuItem142
        '
        Me.ToolStripMenuItem142.Image = CType(resources.GetObject("ToolStripMenuItem142.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem142.Name = "ToolStripMenuItem142"
        Me.ToolStripMenuItem142.Size = New System.Drawing.Size(105, 20)
        Me.ToolStripMenuItem142.Text = "Copiar CUBO"
        Me.ToolStripMenuItem142.Visible = False
        '
        'miniToolStrip
        '
        Me.miniToolStrip.AutoSize = False
        Me.miniToolStrip.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.miniToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.miniToolStrip.Location = New System.Drawing.Point(224, 3)
        Me.miniToolStrip.Name = "miniToolStrip"
        Me.miniToolStrip.Padding = New System.Windows.Forms.Padding(5, 2, 0, 2)
        Me.miniToolStrip.Size = New System.Drawing.Size(985, 26)
        Me.miniToolStrip.TabIndex = 5
        '
        'Form_ccubex
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1081, 475)
        Me.Controls.Add(Me.Panel2)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "Form_ccubex"
        Me.Text = "Form_ccubex"
        Me.Panel2.ResumeLayout(False)
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        Me.XtraTabPage1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.dcube1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.XtraTabPage2.ResumeLayout(False)
        Me.XtraTabPage2.PerformLayout()
        CType(Me.dcube1a, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.XtraTabPage3.ResumeLayout(False)
        Me.XtraTabPage3.PerformLayout()
        CType(Me.dcube1b, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.MenuStrip3.ResumeLayout(False)
        Me.MenuStrip3.PerformLayout()
        Me.XtraTabPage4.ResumeLayout(False)
        Me.XtraTabPage4.PerformLayout()
        CType(Me.dcube1c, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.MenuStrip4.ResumeLayout(False)
        Me.MenuStrip4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class

' Partial Windows Forms class holding the form's menu items, DevExpress look-and-feel and
' navigation items, and a large set of public and private fields that other code can read and
' write as shared state. It also declares three Win32 functions: one to re-parent windows, one to
' create rounded-rectangle regions, and one to launch files or commands through the shell.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class form1
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Because these are declared WithEvents, handlers with Handles clauses follow the field, so
    ''' assigning a new item here rewires those handlers to it.
    ''' </summary>
    Friend WithEvents AbrirPlanilhaNaOrigemToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents LocalizarCampoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExpandirGrupoAbasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RetrairGrupoDeAbasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EnviarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ConfigurarToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents NavBarItem4 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents ManualToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ManualToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ManualWebToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TutoriaisGeraisToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TutoriaisToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents DicasToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents XToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UsandoOBIToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UsandoPlanilhasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ConfigurandoOProjetoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PlanilhasComBancoDeDadosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GraficoToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents PlanilhaToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents BIToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SuporteRemotoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem24 As ToolStripMenuItem
    Friend WithEvents AbrirLOGToolStripMenuItem As ToolStripMenuItem

    ''' <summary>
    ''' These are public mutable fields, so any code holding the form can change them; none of them
    ''' is initialised here, and each starts as Nothing.
    ''' </summary>
    Public ptfiltro As String
    Public ptfiltroa As String
    Public ptfiltrob As String
    Public ptfiltroc As String
    Public ptfiltrod As String
    Public ptfiltroe As String
    Public caminhocubo As String
    Public comput As String
    ''' <summary>
    ''' 274 is 0x112, the Windows system-command message identifier.
    ''' </summary>
    Private Const WM_SYSCOMMAND As Integer = 274
    Private nav As Boolean
    ''' <summary>
    ''' Stays Nothing until an array is assigned, so it must not be indexed before then.
    ''' </summary>
    Private fcond As String()
    Private dataehora As DateTime
    Public lines As String()
    Public clines As String()
    Public sqlup As String
    ''' <summary>
    ''' Typed as Object, so member access on it is late-bound.
    ''' </summary>
    Public vvpath As Object
    Private vcopiar_pasta As String
    Private vcopiar_pastao As String
    Private vcopiar As Object
    Private vlink As String
    Private nlink As String
    Private glink As String
    Private vpathg As String
    Private Nupp As System.Windows.Forms.Label
    Public cbutton As System.Windows.Forms.Button
    Public gaugexch As DevExpress.XtraCharts.ChartControl
    Private sValue As String
    Private vfiltro As String
    Private vlogin As String
    Private vstring As String
    Private vbase As String
    Public xcampo1 As String
    Public modulo As String
    Public login As String
    Public leng As String
    Public dt As String
    Public xmodulo As String
    Public campo1 As String
    Public filtro1 As String
    Public mens As String
    Public value As Double
    Private px As Point
    Public nloja As Integer
    ''' <summary>
    ''' Until assigned, both dates hold DateTime.MinValue.
    ''' </summary>
    Public dt_ini As DateTime
    Public dt_fim As DateTime
    Public format As String
    Public vanomes1 As String
    Public vanomes2 As String
    Private widthp As String
    Private heightp As String

    ''' <summary>
    ''' Auto lets the runtime pick the ANSI or Unicode entry point; it makes hWndChild a child of
    ''' hWndNewParent and returns the previous parent, or zero on failure.
    ''' </summary>
    Public Declare Auto Function SetParent Lib "user32.dll" (ByVal hWndChild As IntPtr, ByVal hWndNewParent As IntPtr) As IntPtr
    ''' <summary>
    ''' X1,Y1 and X2,Y2 are the corners of the rectangle, and X3,Y3 are the width and height of the
    ''' ellipse that rounds its corners.
    ''' </summary>
    Private Declare Function CreateRoundRectRgn Lib "Gdi32" (ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer, ByVal X3 As Integer, ByVal Y3 As Integer) As Integer
    ''' <summary>
    ''' The Alias binds the ANSI entry point, so string arguments are marshalled as ANSI; FsShowCmd
    ''' takes a window-show constant.
    ''' </summary>
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As IntPtr, ByVal lpszOp As String, ByVal lpszFile As String, ByVal lpszParams As String, ByVal lpszDir As String, ByVal FsShowCmd As Integer) As Long
End Class

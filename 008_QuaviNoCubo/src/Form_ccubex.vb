<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_ccubex
    Inherits System.Windows.Forms.Form

    'O Designer do Windows Form requer o componente a seguir
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents turns each field into a property behind the scenes. Any method with a Handles
    ''' clause naming the field is hooked to whatever control the field holds right now. Assigning a
    ''' different control moves those handlers to it, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem107 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem108 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem109 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem110 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem111 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem112 As ToolStripMenuItem
    ''' <summary>
    ''' Friend exposes these controls to any code in the same assembly, so other forms or modules
    ''' can read or change them directly. Renaming a field breaks every Handles clause and outside
    ''' reference that uses the old name.
    ''' </summary>
    Friend WithEvents ToolStripButton60 As ToolStripButton
    Friend WithEvents ToolStripButton61 As ToolStripButton
    Friend WithEvents ToolStripButton62 As ToolStripButton
    Friend WithEvents ToolStripButton63 As ToolStripButton
    Friend WithEvents ToolStripButton64 As ToolStripButton
    ''' <summary>
    ''' A MenuStrip is a ToolStrip built to act as a menu bar. It only appears once it is added to
    ''' the form's controls, and the item fields do nothing until they are placed in some strip's
    ''' item collection.
    ''' </summary>
    Friend WithEvents MenuStrip4 As MenuStrip
    Friend WithEvents ToolStripMenuItem155 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem156 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem157 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripSeparator only draws a divider between the items next to it. It cannot be
    ''' selected or clicked, so its WithEvents declaration has little to hook.
    ''' </summary>
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem14 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem18 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem20 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem22 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem23 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem24 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem25 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem26 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem27 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem28 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem29 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem30 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem31 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem32 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem33 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem35 As ToolStripMenuItem
    ''' <summary>
    ''' Code reaches these items through the fields themselves, never through the order of their
    ''' names. So gaps in the numbering, such as the missing 34, have no effect on behaviour.
    ''' </summary>
    Friend WithEvents ValoresToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents ValoresToolStripMenuItem8 As ToolStripMenuItem
    ''' <summary>
    ''' A ToolStrip is a toolbar whose items are attached through its Items collection. An item can
    ''' belong to only one owner at a time, so adding it to a second strip removes it from the
    ''' first.
    ''' </summary>
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents ToolStripButton20 As ToolStripButton
    Friend WithEvents ToolStripButton18 As ToolStripButton
    Friend WithEvents ToolStripButton21 As ToolStripButton
    Friend WithEvents ToolStripButton22 As ToolStripButton
    Friend WithEvents ToolStripButton23 As ToolStripButton
    Friend WithEvents ToolStripButton24 As ToolStripButton
    Friend WithEvents ToolStripButton25 As ToolStripButton
    Friend WithEvents ToolStripButton26 As ToolStripButton
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripButton27 As ToolStripButton
    ''' <summary>
    ''' A ToolStripDropDownButton opens a list of the items held in its DropDownItems. Picking an
    ''' entry raises that entry's own Click, so a handler is needed on each entry.
    ''' </summary>
    Friend WithEvents ToolStripDropDownButton2 As ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripButton raises Click when pressed. With CheckOnClick set, it also toggles Checked
    ''' and raises CheckedChanged, which lets it work as an on/off switch.
    ''' </summary>
    Friend WithEvents ToolStripButton28 As ToolStripButton
    Friend WithEvents ToolStripButton29 As ToolStripButton
    Friend WithEvents ToolStripButton30 As ToolStripButton
    Friend WithEvents ToolStripButton31 As ToolStripButton
    Friend WithEvents ToolStripButton32 As ToolStripButton
    Friend WithEvents ToolStripButton67 As ToolStripButton
    Friend WithEvents ToolStripButton68 As ToolStripButton

    ''' <summary>
    ''' A class-level Dim is Private, so visi is not reachable from outside this class, unlike the
    ''' Friend control fields. It starts as Nothing until assigned. String methods called on it
    ''' before then throw NullReferenceException, while VB string operators and functions such as
    ''' Len or = "" treat Nothing as an empty string.
    ''' </summary>
    Dim visi As String

End Class

' Declares the controls, menu items and private state fields of a Windows Forms window as one
' partial class, so that the rest of the class can reach every control through a field.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form

	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' Public and without WithEvents, so code outside the assembly can reach it but no Handles
	''' clause can bind to its events.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets methods elsewhere in this partial class attach to the control's events with
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents menuFirstItem As ToolStripMenuItem
    Friend WithEvents menuSecondItem1 As ToolStripMenuItem
    Friend WithEvents menuSecondItem As ToolStripMenuItem
    Friend WithEvents menuSeparator As ToolStripSeparator
    Friend WithEvents menuThirdItem As ToolStripMenuItem
    Friend WithEvents MainMenu1 As MenuStrip
    Friend WithEvents hkhjd As ToolStripMenuItem
    Friend WithEvents mksewji1 As ToolStripMenuItem
    Friend WithEvents mksewji As ToolStripMenuItem
    Friend WithEvents erfer As ToolStripSeparator
    Friend WithEvents rfwe As ToolStripMenuItem

    ''' <summary>
    ''' Class-level Dim fields are Private and start as Nothing until assigned.
    ''' </summary>
    Dim _hostRoot As String
    Dim _zoneRoot As String
    Dim _lastDownload As String
	''' <summary>
	''' Despite its handler-like name, this is a Short field, starting at 0 and limited to the range
	''' -32768 to 32767.
	''' </summary>
	Dim iCheck1_Click As Short
End Class

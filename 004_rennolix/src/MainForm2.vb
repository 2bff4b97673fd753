' Declares the controls and the class-level state of a Windows Forms form. The designer region
' lists the form's controls, and most are declared WithEvents so their events can be bound with
' Handles clauses. The second region keeps the form's working values as private fields, which stay
' alive for the form instance's whole life. With Option Strict Off, assignments between these
' Short, Single and String fields may use implicit narrowing conversions and late binding.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class MainForm2
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Frame7 As System.Windows.Forms.GroupBox
	''' <summary>
	''' The text boxes numbered 0 to 7 are separate fields, not one array, so each must be
	''' referenced by its own name.
	''' </summary>
	Friend WithEvents _Text1_7 As System.Windows.Forms.TextBox
	Friend WithEvents _Text1_6 As System.Windows.Forms.TextBox
	Friend WithEvents Command10 As System.Windows.Forms.Button
	Friend WithEvents Command8 As System.Windows.Forms.Button
	Friend WithEvents Command7 As System.Windows.Forms.Button
	Friend WithEvents _Text1_5 As System.Windows.Forms.TextBox
	Friend WithEvents _Text1_4 As System.Windows.Forms.TextBox
	Friend WithEvents _Text1_3 As System.Windows.Forms.TextBox
	Friend WithEvents _Text1_2 As System.Windows.Forms.TextBox
	Friend WithEvents Command4 As System.Windows.Forms.Button
	Friend WithEvents Command2 As System.Windows.Forms.Button
	Friend WithEvents _Text1_1 As System.Windows.Forms.TextBox
	Friend WithEvents Combo9 As System.Windows.Forms.ComboBox
	''' <summary>
	''' ActiveX wrapper, so the form can only create it where the underlying COM control is
	''' registered.
	''' </summary>
	Friend WithEvents SysInfo1 As AxSysInfoLib.AxSysInfo
	''' <summary>
	''' Public and not WithEvents, so no Handles clause can bind to these dialogs' events; other
	''' code uses them directly.
	''' </summary>
	Public getfileOpen As System.Windows.Forms.OpenFileDialog
	Public getfileSave As System.Windows.Forms.SaveFileDialog
	Friend WithEvents Image1 As System.Windows.Forms.PictureBox
	Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Command23 As System.Windows.Forms.Button
	Friend WithEvents Command13 As System.Windows.Forms.Button
	Friend WithEvents Command22 As System.Windows.Forms.Button
	Friend WithEvents Command21 As System.Windows.Forms.Button
	Friend WithEvents Command19 As System.Windows.Forms.Button
	Friend WithEvents _Text1_0 As System.Windows.Forms.TextBox
	Friend WithEvents Label24 As System.Windows.Forms.Label
	Friend WithEvents Label21 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Command5 As System.Windows.Forms.Button
	Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	''' <summary>
	''' A compatibility array groups several buttons behind one event source, so a single handler
	''' serves them all and finds which one fired through the array's index lookup.
	''' </summary>
	Friend WithEvents Command200 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	''' <summary>
	''' Menu item arrays work the same way as the button array, giving indexed menu entries one
	''' shared handler.
	''' </summary>
	Friend WithEvents OptionMenuItems As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Friend WithEvents OptionMenuItemsSecondary As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Friend WithEvents m_ar1 As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Friend WithEvents m_b As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Friend WithEvents NumberMenu As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents Picture1 As System.Windows.Forms.PictureBox
	''' <summary>
	''' Neither timer has a shown interval or enabled state here, so their timing is set elsewhere
	''' in the form.
	''' </summary>
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
	Friend WithEvents Timer2 As System.Windows.Forms.Timer
	Friend WithEvents HomeMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents m_podg_tol As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents m_kategor As System.Windows.Forms.ToolStripMenuItem
#End Region
#Region "Variables declarations"
	''' <summary>
	''' Dim at class level makes private fields. Short holds −32768 to 32767, so arithmetic beyond
	''' that throws OverflowException unless overflow checks are turned off.
	''' </summary>
	Dim _shortCounterA As Short
	Dim _boltCode As Short
	Dim _shortCounterC As Short
	Dim _shortIndexKjj As Short
	Dim v1_trans As Single
	Dim c7_trans As Short
	Dim icmb As Short
	Dim _buttonIndexA As Short
	Dim _buttonIndexB As Short
	''' <summary>
	''' String fields start as Nothing. VB string functions treat that as empty, but calling an
	''' instance member on it throws NullReferenceException.
	''' </summary>
	Dim _pendingCommands As String
	Dim _fontSetting As String
	Dim _sdlText As String
	Dim sivbtt As String
	Dim vsho As Single
	Dim _arrowSize As Single
	Dim irty As Short
	Dim _columnX As Short
	Dim _columnShift As Short
	Dim _groupCodeB As Short
	Dim _groupCode As Short
	Dim _groupCodeR As Short
	Dim _groupCodeA As Short
	Dim _groupCodeC As Short
	Dim usselt5 As String
	Dim usselt3 As String
	Dim usselt1 As String
	Dim usselt2 As String
	Dim usselt4 As String
	Dim sselt7 As String
	Dim iobm As Short
	Dim ipoi As Short
	Dim itrp1 As Short
	Dim itrp2 As Short
	Dim irisg As Short
	''' <summary>
	''' Integer rather than Short, so these sizes are not limited to the 16-bit range of the
	''' counters above.
	''' </summary>
	Dim _drawWidth As Integer
	Dim _drawHeight As Integer
	Dim ii_trans1 As Short
	Dim ii_trans As Short
	Dim _keyIndexA As Short
	Dim _keyIndexB As Short
	Dim _channelIndex As Short
	Dim i1_trans As Short
	''' <summary>
	''' In VB.NET the single As clause types all nine names as Single, not only the last one.
	''' </summary>
	Dim _quantityX, _deltaX, _quantityA, _baseOffset, _quantityB, _deltaY, _deltaPop, _shiftValueA, _shiftValueB As Single
	Dim udpop As String
	Dim _indexFifty As Short
	Dim _indexSeventyFive As Short
	Dim ipris As Short
	Dim _memoText As String
	Dim _chainIndex As Short
	Dim _secondSegment As String
#End Region

End Class

' Declares a Windows Forms dialog with text boxes, buttons, a check box, a group box and menu
' items, plus private fields for a file path, drop-down state, text values and load and activation
' flags. The constructor builds the controls through InitializeComponent, and Dispose releases the
' component container before the base form.
Option Strict Off
Option Explicit On


Imports Microsoft.VisualBasic.Compatibility
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Form44
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' The container is released only on an explicit Dispose, not during finalization, and the
		' base form is disposed in both cases.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' WithEvents lets handlers bind to these controls through Handles clauses.
	''' </summary>
	Public WithEvents _Text1_5 As System.Windows.Forms.TextBox
	Public WithEvents Command8 As System.Windows.Forms.Button
	Public WithEvents Command7 As System.Windows.Forms.Button
	Public WithEvents Command5 As System.Windows.Forms.Button
	Public WithEvents Command4 As System.Windows.Forms.Button
	Public WithEvents _Text1_3 As System.Windows.Forms.TextBox
	Public WithEvents Check9 As System.Windows.Forms.CheckBox
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Frame19 As System.Windows.Forms.GroupBox
	Public WithEvents Command14 As System.Windows.Forms.Button
	Friend WithEvents OtrMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents argreg As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ParametersMenuItem As System.Windows.Forms.ToolStripMenuItem
#End Region 

	Dim _selectedFilePath As String
	Dim _dropDownState As Short
	Dim ipris As Short
	''' <summary>
	''' In this VB declaration all three names are typed String, not only the last.
	''' </summary>
	Dim _diameterText, _depthText, _downloadLink As String
	''' <summary>
	''' Both flags start False because field initializers run when the form is constructed.
	''' </summary>
	Dim IsLoaded As Boolean = False
	Dim IsActivated As Boolean = False
End Class

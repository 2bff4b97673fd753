' Declares the designer half of a Windows Forms dialog: the check boxes, text boxes, buttons,
' combo box, timer, grid and progress bar as WithEvents fields, a few short and string state
' fields, and the constructor and disposal logic.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO

Imports OpenTK
Imports OpenTK.Graphics
Imports OpenTK.Graphics.OpenGL
Imports System.Drawing.Imaging

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class fact_m
    Inherits System.Windows.Forms.Form

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Each control field is declared WithEvents, so any method with a Handles clause on it is
    ''' attached automatically, and assigning a new control to the field moves those handlers to the
    ''' new instance.
    ''' </summary>
    Public WithEvents _Check1_12 As System.Windows.Forms.CheckBox
    Public WithEvents _Check1_11 As System.Windows.Forms.CheckBox
    Public WithEvents _Check1_10 As System.Windows.Forms.CheckBox
    Public WithEvents Text6 As System.Windows.Forms.TextBox
    Public WithEvents Text5 As System.Windows.Forms.TextBox
    Public WithEvents Text4 As System.Windows.Forms.TextBox
    Public WithEvents _Check1_6 As System.Windows.Forms.CheckBox
    Public WithEvents _Check1_7 As System.Windows.Forms.CheckBox
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Check2 As System.Windows.Forms.CheckBox
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents _Check1_13 As System.Windows.Forms.CheckBox
    Public WithEvents _Check1_9 As System.Windows.Forms.CheckBox
    Public WithEvents _Check1_8 As System.Windows.Forms.CheckBox
    Public WithEvents _Check1_5 As System.Windows.Forms.CheckBox
    Public WithEvents _Check1_3 As System.Windows.Forms.CheckBox
    Public WithEvents _Check1_4 As System.Windows.Forms.CheckBox
    Public WithEvents _Check1_2 As System.Windows.Forms.CheckBox
    Public WithEvents _Check1_1 As System.Windows.Forms.CheckBox
    Public WithEvents _Check1_0 As System.Windows.Forms.CheckBox
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler can touch these controls
    ''' directly without Invoke.
    ''' </summary>
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents Grid1 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents Progress1 As AxComctlLib.AxProgressBar
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Label5 As System.Windows.Forms.Label

    Dim IsInitializing As Boolean = False
    Dim IsActivated As Boolean = False
    Dim imss As Short
    Dim _colorIndex As Short
    Dim idim() As Short
    Dim ims1row As Short
    Dim iredd As Short
    Dim ipris As Short
    Dim _zoneText As String
    Dim _shareText As String
    Dim _dataLine As String
    Dim _isoX As Short
    Dim isogsy As Short

    Dim ms_control As Short

#Region "Windows Form Designer generated code "
	''' <summary>
	''' MyBase.New runs first so the Form is fully constructed before the designer initialization
	''' creates and configures the child controls.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Managed components are released only on an explicit Dispose, when Disposing is True.
		' During finalization other managed objects may already be collected, so they are left
		' alone. The Nothing check skips disposal when no container was created.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base call runs in both paths so the Form always releases its own resources.
		MyBase.Dispose(Disposing)
	End Sub
#End Region

End Class

' A Windows Forms window that keeps drawing resources (a pen, two fonts and a solid brush), size
' values held as Single, and Short flags next to its designer-declared controls: two ActiveX flex
' grids, group boxes, labels, picture boxes, a button, a color dialog and a tooltip. The
' constructor calls InitializeComponent, which has to run before any control field is used.
' Dispose releases the components container and then passes control to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class BoreholeForm
    Inherits System.Windows.Forms.Form
    Dim i_act As Boolean = False 'признак активного документа
    Dim _borderPen As New Pen(Color.White)  'регулярный цвет пера
    Dim IsLoaded As Boolean = False
    Dim drawFont1 As New Font("Arial", 8, FontStyle.Regular)
    Dim drawFont As New Font("Times New Roman", 7, FontStyle.Regular)
    Dim _clientWidth As Single 'высота/ширина фактическая
    Dim _clientHeight As Single 'высота/ширина
    Dim _zoomWidthAlt As Single 'высота/ширина фактическая
    Dim _zoomHeightAlt As Single 'высота/ширина
    Dim _fillBrush As New SolidBrush(Color.AliceBlue)
    ''' <summary>
    ''' In VB.NET the single As Short applies to every name in the list, so all six fields are Short
    ''' and each starts at 0.
    ''' </summary>
    Dim ipris, ims1row, ims3row, ims5row, ims4row, _isListSyncing As Short '=1 произведен просчет
    Dim ichec As Short  '1-есть пересчет
    ''' <summary>
    ''' The first three strings start as Nothing, and only sipmort is initialized to an empty
    ''' string.
    ''' </summary>
    Dim _zoneText, _headerText, _deleteText As String, sipmort As String = ""
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Managed components are released only on explicit disposal, not on the finalizer path,
		' where Disposing is False.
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
	''' WithEvents lets handlers bind to this grid's events through Handles clauses.
	''' </summary>
	Public WithEvents ReferenceGrid As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents Label19 As System.Windows.Forms.Label
	Public WithEvents Frame10 As System.Windows.Forms.GroupBox
	Public Cdia1Color As System.Windows.Forms.ColorDialog
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Frame7 As System.Windows.Forms.GroupBox
	Public WithEvents BoreholeLayerGrid As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents Image9 As System.Windows.Forms.PictureBox
	Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
	Friend WithEvents Image6 As System.Windows.Forms.PictureBox
	Friend WithEvents Image5 As System.Windows.Forms.PictureBox
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Command2 As System.Windows.Forms.Button
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
	Friend WithEvents SecondaryGroup As System.Windows.Forms.GroupBox
#End Region
End Class

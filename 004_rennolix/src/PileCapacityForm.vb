' Declares the controls of a Windows Forms dialog and a large block of private form-level state
' that other parts of the partial class work on. The controls are held in WithEvents fields, so
' event handlers elsewhere in the class can attach to them through Handles clauses. Several
' controls are also gathered in the VB6 compatibility control arrays. Below the designer region,
' numeric, flag and text fields keep values between event handlers and drawing calls. A pen, two
' fonts and a brush are built once for each form instance, and every other field starts at its
' type default until other code assigns it.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class PileCapacityForm
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' Declared Public rather than Friend, so the tooltip component can be reached wherever the
	''' form instance is. It is not WithEvents, so no Handles clause can bind to its events.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' With WithEvents, a Handles clause on any method of this partial class wires that method to
	''' the text box. Assigning another control to the field moves those handlers to the new control
	''' automatically. The same holds for every WithEvents field below.
	''' </summary>
	Friend WithEvents _Text2_32 As System.Windows.Forms.TextBox
	Friend WithEvents Command11 As System.Windows.Forms.Button
	Friend WithEvents Check13 As System.Windows.Forms.CheckBox
	Friend WithEvents Frame23 As System.Windows.Forms.GroupBox
	Friend WithEvents Label27 As System.Windows.Forms.Label
	Friend WithEvents Label26 As System.Windows.Forms.Label
	Friend WithEvents Label25 As System.Windows.Forms.Label
	Friend WithEvents Frame22 As System.Windows.Forms.GroupBox
	Friend WithEvents _Text2_19 As System.Windows.Forms.TextBox
	Friend WithEvents Command7 As System.Windows.Forms.Button
	Friend WithEvents _Text2_17 As System.Windows.Forms.TextBox
	Friend WithEvents Label21 As System.Windows.Forms.Label
	Friend WithEvents Frame20 As System.Windows.Forms.GroupBox
	Friend WithEvents Command3 As System.Windows.Forms.Button
	Friend WithEvents Command2 As System.Windows.Forms.Button
	Friend WithEvents Check8 As System.Windows.Forms.CheckBox
	Friend WithEvents Frame19 As System.Windows.Forms.GroupBox
	Friend WithEvents Check10 As System.Windows.Forms.CheckBox
	Friend WithEvents Check7 As System.Windows.Forms.CheckBox
	Friend WithEvents Check6 As System.Windows.Forms.CheckBox
	Friend WithEvents Frame18 As System.Windows.Forms.GroupBox
	Friend WithEvents _Option11_1 As System.Windows.Forms.RadioButton
	Friend WithEvents _Option11_0 As System.Windows.Forms.RadioButton
	Friend WithEvents _Text2_16 As System.Windows.Forms.TextBox
	Friend WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents Frame17 As System.Windows.Forms.GroupBox
	Friend WithEvents _Text2_15 As System.Windows.Forms.TextBox
	Friend WithEvents _Text2_14 As System.Windows.Forms.TextBox
	Friend WithEvents _Text2_13 As System.Windows.Forms.TextBox
	Friend WithEvents _Text2_12 As System.Windows.Forms.TextBox
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Frame16 As System.Windows.Forms.GroupBox
	Friend WithEvents _Text2_11 As System.Windows.Forms.TextBox
	Friend WithEvents _Text2_35 As System.Windows.Forms.TextBox
	Friend WithEvents _Text2_9 As System.Windows.Forms.TextBox
	Friend WithEvents _Text2_8 As System.Windows.Forms.TextBox
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Label35 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Frame15 As System.Windows.Forms.GroupBox
	Friend WithEvents Frame24 As System.Windows.Forms.GroupBox
	Friend WithEvents Command10 As System.Windows.Forms.Button
	Friend WithEvents _Option8_2 As System.Windows.Forms.RadioButton
	Friend WithEvents _Option8_0 As System.Windows.Forms.RadioButton
	Friend WithEvents _Option8_1 As System.Windows.Forms.RadioButton
	Friend WithEvents Frame6 As System.Windows.Forms.GroupBox
	Friend WithEvents _Option7_3 As System.Windows.Forms.RadioButton
	Friend WithEvents _Option7_2 As System.Windows.Forms.RadioButton
	Friend WithEvents _Option7_1 As System.Windows.Forms.RadioButton
	Friend WithEvents Frame14 As System.Windows.Forms.GroupBox
	Friend WithEvents _Option6_1 As System.Windows.Forms.RadioButton
	Friend WithEvents _Option6_0 As System.Windows.Forms.RadioButton
	Friend WithEvents Frame13 As System.Windows.Forms.GroupBox
	Friend WithEvents _Text2_5 As System.Windows.Forms.TextBox
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Frame12 As System.Windows.Forms.GroupBox
	Friend WithEvents _Text2_4 As System.Windows.Forms.TextBox
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Frame11 As System.Windows.Forms.GroupBox
	Friend WithEvents Command8 As System.Windows.Forms.Button
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents Command6 As System.Windows.Forms.Button
	Friend WithEvents _Text2_10 As System.Windows.Forms.TextBox
	Friend WithEvents _Text2_48 As System.Windows.Forms.TextBox
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label42 As System.Windows.Forms.Label
	Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
	Friend WithEvents _Option1_0 As System.Windows.Forms.RadioButton
	Friend WithEvents _Option1_1 As System.Windows.Forms.RadioButton
	Friend WithEvents _Option1_2 As System.Windows.Forms.RadioButton
	Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
	Friend WithEvents _Text2_3 As System.Windows.Forms.TextBox
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
	Friend WithEvents Command13 As System.Windows.Forms.Button
	Friend WithEvents _Text2_7 As System.Windows.Forms.TextBox
	Friend WithEvents _Text2_6 As System.Windows.Forms.TextBox
	Friend WithEvents _Text2_0 As System.Windows.Forms.TextBox
	Friend WithEvents _Text2_1 As System.Windows.Forms.TextBox
	Friend WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Frame7 As System.Windows.Forms.GroupBox
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Command5 As System.Windows.Forms.Button
	Friend WithEvents _Text2_2 As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Frame9 As System.Windows.Forms.GroupBox
	Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
	''' <summary>
	''' The compatibility array types let one handler serve every control registered in an array.
	''' The handler gets the control's Index and can branch on it, so there is no need for a
	''' separate method per control.
	''' </summary>
	Friend WithEvents Image3 As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
	''' <summary>
	''' Option1, Option6, Option7, Option8 and Option11 are the indexed radio-button groups. Code
	''' that reads a choice from one of them goes through the registered index rather than through
	''' the individual underscore-named fields.
	''' </summary>
	Friend WithEvents Option1 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Friend WithEvents Option11 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Friend WithEvents Option6 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Friend WithEvents Option7 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Friend WithEvents Option8 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Friend WithEvents Pic1 As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
	Friend WithEvents ergerg As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents m_kberer As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents fgerg As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents weef1 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents earge As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents erfrferg As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents erffef As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ererea As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ererea2 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ererea1 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents gerge As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents _Image3_1 As System.Windows.Forms.PictureBox
	Friend WithEvents _Image3_0 As System.Windows.Forms.PictureBox
	Friend WithEvents DiagramPicture As System.Windows.Forms.PictureBox
	Friend WithEvents _Pic1_3 As System.Windows.Forms.PictureBox
	Friend WithEvents _Pic1_1 As System.Windows.Forms.PictureBox
	Friend WithEvents DiagramPicture2 As System.Windows.Forms.PictureBox
	Friend WithEvents _Pic1_0 As System.Windows.Forms.PictureBox
	Friend WithEvents Command9 As System.Windows.Forms.Button
	Friend WithEvents Option10 As System.Windows.Forms.RadioButton
	Friend WithEvents Option9 As System.Windows.Forms.RadioButton
	Friend WithEvents _Text2_18 As System.Windows.Forms.TextBox
	Friend WithEvents Label24 As System.Windows.Forms.Label
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents Label23 As System.Windows.Forms.Label
	Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents FlagOneMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents FlagTwoMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents m_shagsv As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents PileCountItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ur4 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ur5 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ur6 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
	''' <summary>
	''' ProgressBar.Value must stay between Minimum and Maximum, which are 0 and 100 unless set
	''' elsewhere. Assigning a value outside that range raises ArgumentOutOfRangeException instead
	''' of clamping it.
	''' </summary>
	Friend WithEvents LoadProgress As System.Windows.Forms.ProgressBar
	Friend WithEvents Label28 As System.Windows.Forms.Label
	Friend WithEvents m_minrast As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents m_raschet_ai As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents m_raschet_ai1 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents picbox1 As System.Windows.Forms.PictureBox
	Friend WithEvents FlagThreeMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents PileCapGlobalItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ur7 As System.Windows.Forms.ToolStripMenuItem
#End Region

	''' <summary>
	''' Short is Int16, so its range is -32768 to 32767. Converting 40000 into it with CShort raises
	''' OverflowException, because VB checks integer overflow by default.
	''' </summary>
	Private i_Text2_18_Text As Short
	Private n_Text2_14_Text As Single
	''' <summary>
	''' In VB one As clause types every name listed before it. All six names here are Single and
	''' start at 0.
	''' </summary>
	Private _sideValue, n_Text2_15_Text, n_Text2_17_Text, n_Text2_9_Text, n_Text2_8_Text, nkprop_public As Single
	''' <summary>
	''' Two As clauses split this line: i_Text2_32_Text is a 32-bit Integer, while i_ms_row is a
	''' 16-bit Int16 with the narrower range.
	''' </summary>
	Private i_Text2_32_Text As Integer, i_ms_row As Int16
	Private n_skvaj_Text10_Text, _loadValue, nhcor_, _drivingValue As Single
	''' <summary>
	''' Field initializers run when the form is constructed, before the constructor body. The pen,
	''' fonts and brush therefore exist before any drawing code runs, and drawing code shares them
	''' instead of creating them for each paint.
	''' </summary>
	Private _graphPen As New Pen(Color.Black)
	''' <summary>
	''' Font sizes use the default point unit, so these are 8 pt Arial and 7 pt Times New Roman. If
	''' a family is not installed, GDI+ substitutes another face, and text measurements then shift.
	''' </summary>
	Private drawFont1 As New Drawing.Font("Arial", 8, FontStyle.Regular), drawFont As New Drawing.Font("Times New Roman", 7, FontStyle.Regular)

	Private _clientWidthPic1, _clientHeightPic1, _clientWidthPic2, _clientHeightPic2 As Single
	''' <summary>
	''' Changing this brush's Color later affects every later fill that uses the same brush
	''' instance.
	''' </summary>
	Private _fillBrush As New SolidBrush(Color.AliceBlue)
	''' <summary>
	''' All four flags start False, so any branch that tests them takes the False path until code
	''' sets them.
	''' </summary>
	Private _isLoadApplied, _isLoadApplied1, _isLoadApplied2, b_nabuh_all As Boolean
	Private PercentValue, _boringRadius As Single
	''' <summary>
	''' Starts False with each new form instance. It is reset only by code that assigns it.
	''' </summary>
	Private IsLoaded As Boolean
	Private _isDrawGrid As Boolean
	Private nkprop_ As Single
	''' <summary>
	''' Int16 fields start at 0. If code uses them as array indexes before assigning them, they
	''' point at element 0.
	''' </summary>
	Private _vmrzIndex1, _vmrzIndex2, _vmrzIndex3, _vmrzIndex4 As Int16

	''' <summary>
	''' The line mixes types: the six names before "As Single" are Single, and sr_nemm and _emText
	''' are Strings. Those two start as Nothing, not as empty text.
	''' </summary>
	Private _fdEqValue, _fiValue, nfi_sotr, _temperatureCoefficient, _fdValue1, _fiSValue As Single, sr_nemm, _emText As String
	Private itypr, i3_trans, _typeCode As Int16
	''' <summary>
	''' Single keeps about seven significant digits. For example, adding 1 to 16777216 in Single
	''' still gives 16777216, so long sums or differences of close values in these fields lose
	''' precision.
	''' </summary>
	Private nymas, _xValue, nzpr_trans, _mfValue, _mfEqValue, naplo, nxmas, _xLength As Single
	Private _bValue0, _iValue, nemm, nenm, _mfOutValue As Single
	Private nenn, nemn, _aValue0, _aeValue, _cValue0, nc14_trans, na14_trans As Single
	Private nc13_trans, na13_trans, nc11_trans, na11_trans As Single
	Private nb11_trans, nd11_trans, nb13_trans, nd13_trans As Single
	''' <summary>
	''' Like every Single in this block, _soilFactor is 0 until assigned. Dividing a Single by it
	''' then yields Infinity or NaN rather than an exception, so such a result surfaces only in
	''' later output.
	''' </summary>
	Private nb14_trans, nd14_trans, _soilFactor As Single
	Private _fillThickness, _groundwaterLevel, nhz_trans, nhotrm, nhotrm1 As Single
	Private _hldrValue, _i2Value, _i1Value, _i3Value, _i33Value, nhotri As Single
	Private iprosad As Int16
	''' <summary>
	''' Two groups again: _hrText and _pileTypeText are Strings that start as Nothing, while
	''' _designLoad, nsry_y1 and _ldValue are Single.
	''' </summary>
	Private _hrText, _pileTypeText As String, _designLoad, nsry_y1, _ldValue As Single
	Private _yEqValue4, _seismicFactor1 As Single
	Private _iValue1, _hrValue, _wValue0, nmras, nqras, _uValue0, _srfF1Value, _kfValue, _iValue2 As Single
	Private _seismicFactor3, EquivalentCoefficient, _lValue2, nsry_y As Single
	''' <summary>
	''' CalculationMode and ExcludeFlag are Int16 and start at 0. Any Select Case or If on them
	''' takes its zero branch until they are set.
	''' </summary>
	Private ises1, _pileIndex2, CalculationMode, ExcludeFlag As Int16
	''' <summary>
	''' ReportText starts as Nothing. Appending with &amp; treats Nothing as empty, so building text
	''' works from the first append. Reading .Length or calling a method on it before any assignment
	''' throws NullReferenceException.
	''' </summary>
	Private ReportText, NewLine As String
	Private nrast1, _requestedLoad As Single
	''' <summary>
	''' These twelve coefficients (with nmras1 and nmras1t on the next line) are Single and share
	''' the 0 default and the seven-digit precision noted above.
	''' </summary>
	Private CoefficientC4, CoefficientA4, CoefficientC3, CoefficientA3, CoefficientC1, CoefficientA1 As Single
	Private CoefficientB1, CoefficientD1, CoefficientB3, CoefficientD3, CoefficientB4, CoefficientD4, nmras1, nmras1t As Single
	Private info2 As Int16
	''' <summary>
	''' Int32 holds values from -2147483648 to 2147483647. Arithmetic that goes past that raises
	''' OverflowException under VB's default checked integer math.
	''' </summary>
	Private liep, liepl As Int32

End Class

' Declares the controls, drawing objects, working fields and kernel32 entry points of a Windows
' Forms window. Controls sit in WithEvents fields, so handlers bind to them through Handles
' clauses, and some are grouped in VB6 compatibility arrays that raise one event for all their
' members. The numeric, Boolean and String fields live at form scope, so all methods of the form
' read and write the same values between events and timer ticks. Fixed arrays hold up to 1001
' values each, while the arrays declared without bounds stay Nothing until they are sized. The
' native declarations and constants let the form open a device or volume, send it control codes
' and copy raw memory.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

	'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer
  ''' <summary>
  ''' Public, so code outside the form can also set tips; one ToolTip instance serves any number of
  ''' controls through SetToolTip.
  ''' </summary>
  Public ToolTip1 As System.Windows.Forms.ToolTip
  ''' <summary>
  ''' A Windows Forms timer raises Tick on the UI thread only while Enabled, every Interval
  ''' milliseconds, so a slow Tick handler holds up the whole window and ticks never run at the same
  ''' time as other UI handlers.
  ''' </summary>
  Friend WithEvents _Timer17_1 As System.Windows.Forms.Timer
  ''' <summary>
  ''' WithEvents lets a handler bind with Handles Command47.Click; assigning a different Button to
  ''' this field moves those bindings to the new control.
  ''' </summary>
  Friend WithEvents Command47 As System.Windows.Forms.Button
  Friend WithEvents Text20 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_50 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_49 As System.Windows.Forms.TextBox
  Friend WithEvents _Timer17_3 As System.Windows.Forms.Timer
  ''' <summary>
  ''' Each numbered _Combo12_ field is a separate ComboBox, so a handler meant for all four must
  ''' name each one in its Handles clause.
  ''' </summary>
  Friend WithEvents _Combo12_3 As System.Windows.Forms.ComboBox
  Friend WithEvents _Combo12_2 As System.Windows.Forms.ComboBox
  Friend WithEvents _Combo12_1 As System.Windows.Forms.ComboBox
  Friend WithEvents _Timer17_2 As System.Windows.Forms.Timer
  Friend WithEvents _Timer17_0 As System.Windows.Forms.Timer
  Friend WithEvents Command41 As System.Windows.Forms.Button
  Friend WithEvents Timer16 As System.Windows.Forms.Timer
  Friend WithEvents Command44 As System.Windows.Forms.Button
  Friend WithEvents Rb3 As System.Windows.Forms.RichTextBox
  Friend WithEvents Command40 As System.Windows.Forms.Button
  Friend WithEvents Combo11 As System.Windows.Forms.ComboBox
  ''' <summary>
  ''' A GroupBox is a container: hiding or disabling it hides or disables every control placed
  ''' inside it, and children are positioned relative to it.
  ''' </summary>
  Friend WithEvents Frame24 As System.Windows.Forms.GroupBox
  Friend WithEvents Text19 As System.Windows.Forms.TextBox
  Friend WithEvents Timer18 As System.Windows.Forms.Timer
  Friend WithEvents Frame23 As System.Windows.Forms.GroupBox
  Friend WithEvents Frame22 As System.Windows.Forms.GroupBox
  Friend WithEvents _Command46_0 As System.Windows.Forms.Button
  Friend WithEvents _Command46_1 As System.Windows.Forms.Button
  Friend WithEvents Command42 As System.Windows.Forms.Button
  Friend WithEvents Command34 As System.Windows.Forms.Button
  Friend WithEvents Command33 As System.Windows.Forms.Button
  Friend WithEvents Command32 As System.Windows.Forms.Button
  Friend WithEvents Frame21 As System.Windows.Forms.GroupBox
  Friend WithEvents Combo13 As System.Windows.Forms.ComboBox
  Friend WithEvents _Label18_6 As System.Windows.Forms.Label
  Friend WithEvents _Label18_5 As System.Windows.Forms.Label
  Friend WithEvents _Command30_3 As System.Windows.Forms.Button
  Friend WithEvents _Command30_2 As System.Windows.Forms.Button
  Friend WithEvents _Combo12_0 As System.Windows.Forms.ComboBox
  Friend WithEvents _Command30_1 As System.Windows.Forms.Button
  Friend WithEvents _Text1_5 As System.Windows.Forms.TextBox
  Friend WithEvents _Text1_4 As System.Windows.Forms.TextBox
  Friend WithEvents _Command30_0 As System.Windows.Forms.Button
  Friend WithEvents _Text2_46 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_45 As System.Windows.Forms.TextBox
  Friend WithEvents _Image2_0 As System.Windows.Forms.PictureBox
  Friend WithEvents Frame18 As System.Windows.Forms.GroupBox
  Friend WithEvents Combo8 As System.Windows.Forms.ComboBox
  Friend WithEvents Combo7 As System.Windows.Forms.ComboBox
  Friend WithEvents Combo6 As System.Windows.Forms.ComboBox
  Friend WithEvents _Text2_34 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_33 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_32 As System.Windows.Forms.TextBox
  Friend WithEvents Combo5 As System.Windows.Forms.ComboBox
  Friend WithEvents Combo4 As System.Windows.Forms.ComboBox
  Friend WithEvents _Text1_3 As System.Windows.Forms.TextBox
  ''' <summary>
  ''' Radio buttons with AutoCheck clear each other only when they share the same parent container,
  ''' so these four act as one choice only while they sit in one group.
  ''' </summary>
  Friend WithEvents _Option1_3 As System.Windows.Forms.RadioButton
  Friend WithEvents _Option1_2 As System.Windows.Forms.RadioButton
  Friend WithEvents _Option1_1 As System.Windows.Forms.RadioButton
  Friend WithEvents _Option1_0 As System.Windows.Forms.RadioButton
  Friend WithEvents Combo3 As System.Windows.Forms.ComboBox
  Friend WithEvents _Text1_2 As System.Windows.Forms.TextBox
  Friend WithEvents _Text1_1 As System.Windows.Forms.TextBox
  Friend WithEvents Command28 As System.Windows.Forms.Button
  Friend WithEvents Command27 As System.Windows.Forms.Button
  ''' <summary>
  ''' ActiveX progress bar host; the COM control must be registered on the machine for the form to
  ''' be created, and a Value outside its Min to Max range raises an error.
  ''' </summary>
  Friend WithEvents pb1 As AxComctlLib.AxProgressBar
  Friend WithEvents Command23 As System.Windows.Forms.Button
  Friend WithEvents Command22 As System.Windows.Forms.Button
  Friend WithEvents Command21 As System.Windows.Forms.Button
  Friend WithEvents Command20 As System.Windows.Forms.Button
  Friend WithEvents Command18 As System.Windows.Forms.Button
  Friend WithEvents _Text1_20 As System.Windows.Forms.TextBox
  Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
  Friend WithEvents _Text2_29 As System.Windows.Forms.TextBox
  Friend WithEvents Label27 As System.Windows.Forms.Label
  Friend WithEvents Text12 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_28 As System.Windows.Forms.TextBox
  Friend WithEvents Label25 As System.Windows.Forms.Label
  Friend WithEvents Frame6 As System.Windows.Forms.GroupBox
  Friend WithEvents _Text2_27 As System.Windows.Forms.TextBox
  Friend WithEvents Label24 As System.Windows.Forms.Label
  Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
  Friend WithEvents _Text1_0 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_26 As System.Windows.Forms.TextBox
  Friend WithEvents Label26 As System.Windows.Forms.Label
  Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
  Friend WithEvents Command17 As System.Windows.Forms.Button
  Friend WithEvents _Text2_25 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_24 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_23 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_22 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_21 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_20 As System.Windows.Forms.TextBox
  Friend WithEvents _Label37_1 As System.Windows.Forms.Label
  Friend WithEvents _Label18_4 As System.Windows.Forms.Label
  Friend WithEvents _Label6_5 As System.Windows.Forms.Label
  Friend WithEvents _Label6_4 As System.Windows.Forms.Label
  Friend WithEvents _Label6_3 As System.Windows.Forms.Label
  Friend WithEvents _Label37_0 As System.Windows.Forms.Label
  Friend WithEvents _Label6_2 As System.Windows.Forms.Label
  Friend WithEvents Label34 As System.Windows.Forms.Label
  Friend WithEvents Label33 As System.Windows.Forms.Label
  Friend WithEvents Label32 As System.Windows.Forms.Label
  Friend WithEvents Image1 As System.Windows.Forms.PictureBox
  Friend WithEvents Label31 As System.Windows.Forms.Label
  Friend WithEvents _Label3_3 As System.Windows.Forms.Label
  Friend WithEvents Label30 As System.Windows.Forms.Label
  Friend WithEvents _Label3_1 As System.Windows.Forms.Label
  Friend WithEvents _Label3_15 As System.Windows.Forms.Label
  Friend WithEvents Label23 As System.Windows.Forms.Label
  Friend WithEvents Label22 As System.Windows.Forms.Label
  Friend WithEvents _Label18_3 As System.Windows.Forms.Label
  Friend WithEvents _Label18_2 As System.Windows.Forms.Label
  Friend WithEvents _Label18_1 As System.Windows.Forms.Label
  Friend WithEvents _Label18_0 As System.Windows.Forms.Label
  Friend WithEvents _Label6_0 As System.Windows.Forms.Label
  Friend WithEvents Command35 As System.Windows.Forms.Button
  Friend WithEvents Command2 As System.Windows.Forms.Button
  Friend WithEvents Command9 As System.Windows.Forms.Button
  Friend WithEvents _Text17_3 As System.Windows.Forms.TextBox
  Friend WithEvents _Text17_2 As System.Windows.Forms.TextBox
  Friend WithEvents _Text17_1 As System.Windows.Forms.TextBox
  Friend WithEvents _Text17_0 As System.Windows.Forms.TextBox
  Friend WithEvents Combo10 As System.Windows.Forms.ComboBox
  Friend WithEvents Check5 As System.Windows.Forms.CheckBox
  Friend WithEvents _Text2_47 As System.Windows.Forms.TextBox
  Friend WithEvents Command31 As System.Windows.Forms.Button
  Friend WithEvents _Text2_40 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_41 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_42 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_43 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_44 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_35 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_36 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_37 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_38 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_39 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_18 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_17 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_16 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_15 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_14 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_31 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_30 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_13 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_10 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_9 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_8 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_7 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_2 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_1 As System.Windows.Forms.TextBox
  Friend WithEvents Image5 As System.Windows.Forms.PictureBox
  Friend WithEvents _Label57_0 As System.Windows.Forms.Label
  Friend WithEvents Label48 As System.Windows.Forms.Label
  Friend WithEvents Image3 As System.Windows.Forms.PictureBox
  Friend WithEvents Label41 As System.Windows.Forms.Label
  Friend WithEvents Label36 As System.Windows.Forms.Label
  Friend WithEvents Label35 As System.Windows.Forms.Label
  Friend WithEvents Label16 As System.Windows.Forms.Label
  Friend WithEvents Label15 As System.Windows.Forms.Label
  Friend WithEvents Label29 As System.Windows.Forms.Label
  Friend WithEvents Label28 As System.Windows.Forms.Label
  Friend WithEvents Label14 As System.Windows.Forms.Label
  Friend WithEvents Label11 As System.Windows.Forms.Label
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents _Label6_1 As System.Windows.Forms.Label
  Friend WithEvents _Frame16_1 As System.Windows.Forms.GroupBox
  Friend WithEvents Command29 As System.Windows.Forms.Button
  Friend WithEvents Frame8 As System.Windows.Forms.GroupBox
  Friend WithEvents _Image2_4 As System.Windows.Forms.PictureBox
  Friend WithEvents _Image2_3 As System.Windows.Forms.PictureBox
  Friend WithEvents _Image2_2 As System.Windows.Forms.PictureBox
  Friend WithEvents _Image2_1 As System.Windows.Forms.PictureBox
  Friend WithEvents _Command48_0 As System.Windows.Forms.Button
  Friend WithEvents Command49 As System.Windows.Forms.Button
  Friend WithEvents Command45 As System.Windows.Forms.Button
  Friend WithEvents _Text2_48 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_3 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_4 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_11 As System.Windows.Forms.TextBox
  Friend WithEvents _Text2_12 As System.Windows.Forms.TextBox
  Friend WithEvents Command1 As System.Windows.Forms.Button
  Friend WithEvents _Text2_19 As System.Windows.Forms.TextBox
  ''' <summary>
  ''' ActiveX grid host whose cells are addressed by zero-based row and column, with fixed header
  ''' rows and columns counted in those indexes.
  ''' </summary>
  Friend WithEvents MS7 As AxMSFlexGridLib.AxMSFlexGrid
  Friend WithEvents _Label57_1 As System.Windows.Forms.Label
  Friend WithEvents Label42 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents _Label3_0 As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents Label12 As System.Windows.Forms.Label
  Friend WithEvents Label13 As System.Windows.Forms.Label
  Friend WithEvents Label17 As System.Windows.Forms.Label
  Friend WithEvents _Frame16_0 As System.Windows.Forms.GroupBox
  Friend WithEvents _Text16_14 As System.Windows.Forms.TextBox
  Friend WithEvents _Text16_13 As System.Windows.Forms.TextBox
  Friend WithEvents _Text16_12 As System.Windows.Forms.TextBox
  Friend WithEvents _Text16_11 As System.Windows.Forms.TextBox
  Friend WithEvents _Text16_10 As System.Windows.Forms.TextBox
  Friend WithEvents _Text16_9 As System.Windows.Forms.TextBox
  Friend WithEvents _Text16_8 As System.Windows.Forms.TextBox
  Friend WithEvents _Text16_7 As System.Windows.Forms.TextBox
  Friend WithEvents _Text16_6 As System.Windows.Forms.TextBox
  Friend WithEvents _Text16_5 As System.Windows.Forms.TextBox
  Friend WithEvents _Text16_4 As System.Windows.Forms.TextBox
  Friend WithEvents _Text16_3 As System.Windows.Forms.TextBox
  Friend WithEvents _Text16_2 As System.Windows.Forms.TextBox
  Friend WithEvents _Text16_1 As System.Windows.Forms.TextBox
  Friend WithEvents _Text16_0 As System.Windows.Forms.TextBox
  Friend WithEvents Timer9 As System.Windows.Forms.Timer
  Friend WithEvents Timer8 As System.Windows.Forms.Timer
  Friend WithEvents Timer7 As System.Windows.Forms.Timer
  Friend WithEvents Timer6 As System.Windows.Forms.Timer
  Friend WithEvents Timer4 As System.Windows.Forms.Timer
  Friend WithEvents Text14 As System.Windows.Forms.TextBox
  Friend WithEvents Timer1 As System.Windows.Forms.Timer
  ''' <summary>
  ''' VB6 compatibility folder list that shows the subfolders of its Path property.
  ''' </summary>
  Friend WithEvents Dir1 As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
  ''' <summary>
  ''' ActiveX host for the SysInfo control, which reports system settings and raises events when
  ''' they change.
  ''' </summary>
  Friend WithEvents SysInfo1 As AxSysInfoLib.AxSysInfo
  ''' <summary>
  ''' Public dialogs; ShowDialog returns DialogResult.OK only when the user confirms, so FileName
  ''' should be read after checking that result.
  ''' </summary>
  Public getfileOpen As System.Windows.Forms.OpenFileDialog
  Public getfileSave As System.Windows.Forms.SaveFileDialog
  Friend WithEvents _Image4_5 As System.Windows.Forms.PictureBox
  Friend WithEvents _Image4_4 As System.Windows.Forms.PictureBox
  Friend WithEvents _Image4_3 As System.Windows.Forms.PictureBox
  Friend WithEvents _Image4_2 As System.Windows.Forms.PictureBox
  Friend WithEvents _Image4_1 As System.Windows.Forms.PictureBox
  Friend WithEvents _Image4_0 As System.Windows.Forms.PictureBox
  Friend WithEvents Picture1_ As System.Windows.Forms.Panel
  Friend WithEvents _Image2_7 As System.Windows.Forms.PictureBox
  Friend WithEvents _Image2_6 As System.Windows.Forms.PictureBox
  Friend WithEvents _Image2_5 As System.Windows.Forms.PictureBox
  Friend WithEvents _Label3_4 As System.Windows.Forms.Label
  ''' <summary>
  ''' VB6 compatibility button array: one Click event covers all of its members, and the handler
  ''' finds which button fired with Command46.GetIndex(sender).
  ''' </summary>
  Friend WithEvents Command46 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
  Friend WithEvents Command48 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
  Friend WithEvents Frame16 As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
  ''' <summary>
  ''' Compatibility picture array; like the button arrays, its events carry the sender, and GetIndex
  ''' maps that sender back to its index.
  ''' </summary>
  Friend WithEvents Image4 As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
  Friend WithEvents Label18 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
  Friend WithEvents Label37 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
  Friend WithEvents Label6 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
  ''' <summary>
  ''' Compatibility text box array; handlers for its events find the member's index with
  ''' Text16.GetIndex(sender).
  ''' </summary>
  Friend WithEvents Text16 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
  Friend WithEvents Text71 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents m_astra As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents m_proxy As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' The ten items m_save_r0 to m_save_r9 are separate fields, so each needs its own Click
	''' binding or a shared handler that lists all ten.
	''' </summary>
	Friend WithEvents m_save_rezerv As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents m_save_r0 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents m_save_r1 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents m_save_r2 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents m_save_r3 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents m_save_r4 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents m_save_r5 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents m_save_r6 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents m_save_r7 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents m_save_r8 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents m_save_r9 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents WellCrushMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents m_color As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents m_telegram As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_contr_zadel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents m_ispitan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_q_sp63 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents m_info_lic As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Two-dimensional and unsized: the field is Nothing until ReDim gives it bounds, so indexing
    ''' it first throws NullReferenceException; ReDim Preserve can change only the last dimension.
    ''' </summary>
    Dim _nodeForceGrid(,) As Single

    ''' <summary>
    ''' Boolean fields at form scope start as False and numeric fields start as 0 until a method
    ''' sets them.
    ''' </summary>
    Dim b_m_color_Click As Boolean

    Dim b_color_inetrface As Boolean

    Dim itsv_os As Short

    Dim ivibor_uuu As Short

    Dim s_status As String

    Dim s_test As String

    ''' <summary>
    ''' In Visual Basic .NET both names in this list are String, because the As clause applies to
    ''' every name before it.
    ''' </summary>
    Dim sfd_fom, sfdu_fom As String

    Dim fpn_fom As Single

    Dim fhslfom As Single

    Dim fhsl_fom As Single

    Dim nfi_otr_fom As Single

    Dim n_nabuh_v_fom As Single

    Dim nkiuo1_fom As Single

    Dim nk1_fom As Single

    Dim nfd_polot_fom As Single

    Dim nsvanmax_fom As Single

    Dim nk2_fom As Single

    Dim nfi_otrz_fom As Single

    Dim n_nabuh_r_fom As Single

    Dim n_nabuh_fd_fom As Single

    Dim nfi_otr_nabuh_fom As Single

    Dim nabuh_hgl_fom As Single

    Dim nn_z_fom As Single

    Dim nn_zv_fom As Single

    Dim b_fom_plus As Boolean

    Dim b_contr_moment As Boolean

    Dim n_kpr_text As Single

    Dim ddmr_max As Single

    ''' <summary>
    ''' Both load fields are Single, which keeps about seven significant digits, so large sums lose
    ''' their lowest digits.
    ''' </summary>
    Dim _totalLoadN As Single
    Dim _totalLoadN1 As Single

    Dim np_koleb As Single

    Dim n_davlen_vody As Single

    Dim n_davlen_vody_na_m2 As Single

    Dim nx_storona As Single

    Dim ny_storona As Single

    Dim nx_podkol As Single

    Dim ny_podkol As Single

    Dim nh_podkol As Single

    Dim b_cmd1_press As Boolean

    Dim n_polot_otric As Single

    Dim _upperOffsetY As Single

    Dim _lowerOffsetY As Single

    Dim _leftOffsetX As Single

    Dim _rightOffsetX As Single

    Dim dysv_mp As Single

    Dim dysn_mp As Single

    Dim dxsl_mp As Single

    Dim dxsp_mp As Single

    Dim _spanY As Single

    Dim _spanX As Single

    Dim KRatio As Single

    Dim b_text2_change As Boolean

    ''' <summary>
    ''' Visual Basic array bounds give the upper index, so this array has 24 elements, indices 0 to
    ''' 23.
    ''' </summary>
    Dim zapom1(23) As Single

    ''' <summary>
    ''' Nine elements, indices 0 to 8.
    ''' </summary>
    Dim zapom2(8) As Single

    Dim b_contr_rasch_plita As Boolean

    Dim s_sf As String

    Dim nrx As Single

    Dim nry As Single

    Dim nq_na_m2 As Single

    Dim HasNonDashCell As Boolean

    Dim nxg As Single

    Dim nyg As Single

    ''' <summary>
    ''' Short fields hold -32768 to 32767; assigning a larger value raises OverflowException.
    ''' </summary>
    Dim ianker_sv_min As Short
    Dim ianker_sv_baz As Short

    ''' <summary>
    ''' Created together with the form as a black pen one unit wide; Pen holds a GDI handle that
    ''' Dispose releases, while _linePen stays Nothing until a method assigns it, and drawing with a
    ''' Nothing pen throws ArgumentNullException.
    ''' </summary>
    Dim OutlinePen As New System.Drawing.Pen(Color.Black)
    Dim _linePen As System.Drawing.Pen

    Dim info6 As Short
    Dim info8 As Short
    Dim info9 As Short
    Dim info10 As Short
    Dim i_kf As Short

    ''' <summary>
    ''' A Color field starts as Color.Empty, whose alpha is 0, so anything drawn with it before
    ''' assignment is invisible.
    ''' </summary>
    Dim c_arm As System.Drawing.Color

    ''' <summary>
    ''' Unsized like the other arrays declared with empty parentheses; it stays Nothing until ReDim
    ''' sizes it.
    ''' </summary>
    Dim _sectionForces() As Single

    Dim _halfSpan As Single

    Dim _crossRatio As Single

    Dim _lengthRatio As Single

    Dim n_prn As Single

    Dim n_prn1 As Single

    Dim ikolsvv_ As Short

    Dim b_44 As Boolean

    Dim _normalForces() As Single

    Dim _quantityMin As Single

    Dim nlx_l As Single

    Dim nlx_r As Single

    Dim nly_u As Single

    Dim nly_d As Single

    ''' <summary>
    ''' All four are Double. Mixing them with the Single fields widens the arithmetic to Double, but
    ''' storing the result back in a Single narrows it again, so 1234567.89 becomes 1234568.
    ''' </summary>
    Dim dsv_kp, dsn_kp, dsl_kp, dsr_kp As Double

    ''' <summary>
    ''' Two-dimensional and Nothing until ReDim; ReDim without Preserve also resets every element to
    ''' 0.
    ''' </summary>
    Dim fa(,) As Single

    ''' <summary>
    ''' Nothing until sized; UBound on it before ReDim throws.
    ''' </summary>
    Dim fkr() As Single

    Dim nkarst_cilindr As Single
    Dim dc_m_pry_max As Single
    Dim dc_m_prx_max As Single
    Dim dc_m_pry_min As Single
    Dim dc_m_prx_min As Single
    Dim qb_karst As Single
    Dim ql_karst As Single
    Dim b_karst As Boolean
    Dim b_index As Boolean
    Dim i_status As Short
    Dim b_control_zapusk As Boolean
    Dim b_kust As Boolean

    ''' <summary>
    ''' Both names are Single, because the As clause covers the whole list.
    ''' </summary>
    Dim _maxDepth, _minDepth As Single

    Dim ikombrmax1 As Short

    Dim ikombrmin1 As Short

    ''' <summary>
    ''' Unlike coorx1 and coory1, which have fixed bounds, these two are Nothing until ReDim and may
    ''' be resized to any length.
    ''' </summary>
    Dim coorx() As Single
    Dim coory() As Single

    Dim drast_sleva As Single

    Dim drast_sprava As Single

    Dim drast_sverhu As Single

    Dim drast_snizu As Single

    Dim b_ioch1 As Boolean

    Dim i_combo14 As Short

    ''' <summary>
    ''' Nothing until a Font is created; Font holds a GDI handle and is disposable, so replacing it
    ''' without Dispose leaves the old handle for the finalizer.
    ''' </summary>
    Dim drawFont1 As System.Drawing.Font

    Dim i_zw As Single
    Dim _canvasHeight As Single
    Dim i_zh1 As Single

    ''' <summary>
    ''' Created with the form, so every fill that uses it shares one light gray brush.
    ''' </summary>
    Dim FillBrush As New System.Drawing.SolidBrush(Color.LightGray)

    Dim dmx_smk, dmy_smk, dmx_smk_, dmy_smk_ As Single

    Dim bindxx As Boolean

    Dim b_ms1_click As Boolean

    Dim b_rasosa As Boolean

    Dim s1_trans As String

    Dim s2_trans As String

    Dim s3_trans As String

    Dim s4_trans As String

    Dim s5_trans As String

    Dim s6_trans As String

    Dim info3 As Short

    Dim i_otch_os As Short

    ''' <summary>
    ''' All six names are Single and start at 0.
    ''' </summary>
    Dim nzasip_h02, nzasip_h01, nzasip_p01, nzasip_g01, nzasip_p02, nzasip_h As Single

    Dim nsmx, nsmy As Single

    Dim izny As Short

    Dim iznx As Short

    Dim ichi As Short

    Dim isinmx As Short

    Dim isinmy As Short

    ''' <summary>
    ''' Twenty-four Short fields in four sets of six, all starting at 0 until assigned.
    ''' </summary>
    Dim isv_d6 As Short
    Dim isv_d5 As Short
    Dim isv_d4 As Short
    Dim isv_d3 As Short
    Dim isv_d2 As Short
    Dim isv_d1 As Short
    Dim isv_k1 As Short
    Dim isv_k2 As Short
    Dim isv_k3 As Short
    Dim isv_k4 As Short
    Dim isv_k5 As Short
    Dim isv_k6 As Short
    Dim isv_d61 As Short
    Dim isv_d51 As Short
    Dim isv_d41 As Short
    Dim isv_d31 As Short
    Dim isv_d21 As Short
    Dim isv_d11 As Short
    Dim isv_k11 As Short
    Dim isv_k21 As Short
    Dim isv_k31 As Short
    Dim isv_k41 As Short
    Dim isv_k51 As Short
    Dim isv_k61 As Short

    Dim i_start As Short

    Dim dot As Double

    Dim i_trans As Short

    Dim ikolm As Short

    Dim ikol_tim As Short

    Dim di_ As Double

    Dim ix_ As Short

    Dim iy_ As Short

    Dim ixog_f As Short

    Dim iyog_f As Short

    Dim scmd30 As String

    Dim sf2 As String

    Dim sixog_f As String

    Dim siyog_f As String

    Dim ikolp As Short

    Dim i_cikl As Short

    Dim i_neud As Short

    Dim _transverseLoadA, _transverseLoadB As Single

    Dim i_avt As Short

    Dim _pileMomentX, _pileMomentY As Single

    Dim ssvaya15_s As String

    Dim _foundationDepth As Single

    Dim fpn As Single

    Dim _slopeHeight As Single

    Dim fhsl_ As Single

    Dim iraschv As Short

    Dim fosf35, fosf34, fosf33, fosf32, fosf31 As Single

    Dim fosf31_, fosf32_, fosf33_, fosf34_, fosf35_ As Single

    Dim qy_rgru As Single

    Dim slastname As String

    Dim flast_a As Single

    Dim flast_b As Single

    Dim ivi2_ As Short

    Dim ivi1_ As Short

    Dim ivi_ As Short

    Dim fhc_ As Single

    Dim fhc As Single

    Dim fhc1 As Single

    Dim nla1010_r As Single
    Dim nla1010_l As Single

    Dim nlb1010_u As Single
    Dim nlb1010_d As Single

    Dim fmadop_r As Single
    Dim fmadop_l As Single

    Dim fmbdop_u As Single
    Dim fmbdop_d As Single
    Dim fmadop_rr As Single
    Dim fmadop_ll As Single

    Dim fmbdop_uu As Single
    Dim fmbdop_dd As Single
    Dim fndop_up As Single
    Dim fndop_left As Single
    Dim fndop_right As Single
    Dim fndop_down As Single
    Dim fndop_up1 As Single
    Dim fndop_left1 As Single
    Dim fndop_right1 As Single
    Dim fndop_down1 As Single

    Dim s_pol_uchet As String

    Dim nkia_1a As Single
    Dim nkia_2b As Single
    Dim nkia_1b As Single
    Dim nkia_2a As Single

    Dim qh_dop As Single

    Dim _gridSpacingX As Short

    Dim isogsy As Short

    Dim _coefficientTa As Single

    Dim _coefficientMa As Single

    Dim _coefficientN As Single

    Dim _coefficientMb As Single

    Dim _coefficientTb As Single

    Dim skdch1 As String

    Dim skdch2 As String

    Dim nycrry0 As Single

    Dim nycrryn As Single

    Dim ikolswpop1 As Short

    Dim ikolswpop As Short

    Dim ikolswpop1x_ As Short

    Dim ikolswpopx_ As Short

    Dim ikolswpop1y_ As Short

    Dim ikolswpopy_ As Short

    Dim dspop1 As Double

    Dim dspop, spop1, spop2 As String

    Dim nkion1 As Single

    Dim nkiarsvn1 As Single

    Dim nsvanmax As Single

    Dim nsvam As Single

    Dim nsvaq As Single

    Dim nsvanmin As Single

    Dim nsvanmaxdl As Single

    Dim nsvamdl As Single

    Dim nsvaqdl As Single

    Dim nsvanmindl As Single

    Dim nkiarsvtrp As Single

    Dim nkiarsvqb As Single

    Dim nkiarsvn As Single

    Dim nkiarsvma As Single

    Dim nkiarsvqa As Single

    Dim nkiarsvtrk As Single

    Dim itimer14 As Short

    Dim nvessv As Single

    Dim dqtecx As Double

    Dim dqtecy As Double

    Dim nycrr As Single

    Dim nycrr_fdu As Single
    Dim sfd, sfdu As String

    Dim nqmax_sv As Single

    Dim nmmax_sv As Single

    Dim info1 As Short

    Dim nkifd As Single
    Dim FduValue As Single
    Dim UValue As Single

    Dim dmtecx As Double

    Dim dmtecy As Double

    Dim irasodmx As Short

    Dim irasodmy As Short

    Dim ioss_ms As Short

    Dim ioss_mss As Short

    ''' <summary>
    ''' A Date field starts as Date.MinValue, so before assignment it compares as earlier than any
    ''' real date.
    ''' </summary>
    Dim dsfd As Date

    Dim irsv As Short

    Dim irsv1 As Short

    Dim d1_1 As Double

    Dim d2_2 As Double

    Dim isrosk_1 As Short

    Dim _stopRequested As Short

    Dim _stopConfirmed As Short

    Dim irezerv As Short

    Dim ipoisk As Short

    Dim ipoisk1 As Short

    ''' <summary>
    ''' Two-dimensional Single array that is Nothing until ReDim gives it bounds.
    ''' </summary>
    Dim nzm(,) As Single

    Dim iothos As Short

    Dim nil As Single

    Dim nrasx As Single

    Dim nrasy As Single

    Dim nmaxos As Single

    Dim nmaxos_otr, nmaxos_otr1 As Single

    Dim iconver As Short

    Dim _maxStressY As Single

    Dim ngug As Single

    Dim _tiltMomentX As Single

    Dim _settlement As Single

    Dim _averageStress As Single

    Dim ncry As Single

    Dim _maxStressX As Single

    Dim _bearingCheckCode As Single

    Dim nos_x As Single

    Dim nos_gzg0 As Single

    Dim nos_hc As Single

    Dim nos_gzp As Single

    Dim nos_y As Single

    Dim _invalidDataMessage As String

    Dim sgrup As String

    Dim qh1rg As Single

    Dim qarg As Single

    Dim qbrg As Single

    Dim qrrg As Single

    Dim _groundResistance As Single

    Dim ichsoob As Short

    Dim ichsoob1 As Short

    Dim ichsoob2 As Short

    Dim qp As Single

    Dim qm1_ As Single

    Dim qm1 As Single

    Dim qm2 As Single

    Dim qm2_ As Single

    Dim qm1fd_x As Single

    Dim qm1fd_y As Single

    Dim qm1_1, qm2_1 As Single

    Dim _osState As Short

    Dim _blState As Short

    Dim ipris As Short

    Dim _grillageDepth As Single

    Dim _grillageLength As Single

    Dim _grillageHeight As Single

    Dim ipodborog As Short

    Dim iarm As Short

    ''' <summary>
    ''' The only String field here with a starting value; every other String field starts as
    ''' Nothing.
    ''' </summary>
    Dim ssesm As String = "6"

    Dim iCheck1_Click As Short

    Dim inza As Short

    Dim nkirm As Single

    Dim nkirn As Single

    Dim nkipps As Single

    Dim QLeftValue As Single

    Dim QValue As Single

    Dim nkion As Single

    Dim nkios As Single

    Dim nkiom As Single

    Dim QaXValue As Single

    Dim MLeftValue As Single

    Dim nkipp As Single

    Dim nkipma As Single

    Dim QAltValue As Single

    Dim nkirr As Single

    ''' <summary>
    ''' All four are Single; the As clause at the end applies to each name.
    ''' </summary>
    Dim TpLeftValue, qkitro, qkitro1, TkLeftValue As Single

    ''' <summary>
    ''' All three are Short and start at 0.
    ''' </summary>
    Dim _currentGridRow, ims1_prev, ims1_ch1 As Short

    Dim snag As String

    Dim dsro2 As Single

    Dim sdsr As String

    ''' <summary>
    ''' Two-dimensional String array: Nothing until ReDim, after which each cell starts as Nothing
    ''' rather than holding text.
    ''' </summary>
    Dim sreg(,) As String

    Dim irogol As Short

    ''' <summary>
    ''' Six Single fields declared together.
    ''' </summary>
    Dim dmtrmpxn, dmtrmpxv, _momentMaxX, _momentMaxY, dmtrmpyv, dmtrmpyn As Single

    ''' <summary>
    ''' Fifty-one strings, indices 0 to 50, the same range as the numbering of the _Text2_ fields.
    ''' </summary>
    Dim stext2(50) As String

    Dim dsrog As Single

    Dim dyk1 As Single

    Dim dn As Single

    Dim dyk As Single

    ''' <summary>
    ''' Six Single fields; the As clause covers each name in the list.
    ''' </summary>
    Dim dmx_, dmx, dnmax, _drawScale, ds1, dhsv As Single

    Dim dymin As Single

    Dim dqmax1 As Single

    Dim dmmax As Single

    Dim dgl, dnv As Single

    Dim dqmax As Single

    Dim dxmin As Single

    Dim dsro As Single

    Dim drmr As Single

    Dim drms As Single

    Dim dnmin As Single

    Dim dmy, dmy_ As Single

    Dim dxk, dss, dxk1 As Single

    Dim dsrop, dsumx, dsumy, dsumx_max, dsumy_max As Single

    ''' <summary>
    ''' Seven Single fields declared in one list, all starting at 0.
    ''' </summary>
    Dim _capSideX, _capSideY, _spacingStartY, _spacingStartX, _pileAxisSpacing, _spacingEndX, _spacingEndY As Single

    ''' <summary>
    ''' Six Single fields in one list.
    ''' </summary>
    Dim dxogx_, dxogx, dxog, dyog, dyogy, dyogy_ As Single

    ''' <summary>
    ''' Eight Single fields in one list.
    ''' </summary>
    Dim dsvmv, dsvml, dsvmr, dsvmn, dsvnv, dsvnl, dsvnr, dsvnn As Single

    ''' <summary>
    ''' Five Short fields; being Short they overflow above 32767.
    ''' </summary>
    Dim icheck, iks1, iksv, _handlingSuspended, bbreak As Short

    ''' <summary>
    ''' Nine Single fields in one list.
    ''' </summary>
    Dim dcp, dcn, dh01, dsnp, dsvp, dslp, dcv, dcl, dspp As Single

    ''' <summary>
    ''' Eight Single fields; the _mp names pair with those of the previous list.
    ''' </summary>
    Dim dcp_mp, dcn_mp, dsnp_mp, dsvp_mp, dslp_mp, dcv_mp, dcl_mp, dspp_mp As Single

    ''' <summary>
    ''' Five Short fields in one list.
    ''' </summary>
    Dim ispovt, _selectedRow, ireg, iregs, iuuu As Short
    ''' <summary>
    ''' Ten String fields, each Nothing until assigned.
    ''' </summary>
    Dim ssvaya5, ssvaya3, ssvaya122, ssvaya111, ssvaya1, s100_, s777_, s666_, s120_, ssvaya11 As String

    ''' <summary>
    ''' Ten more String fields, each Nothing until assigned.
    ''' </summary>
    Dim ssvaya12, ssvaya2, ssvaya4, ssvaya6, ssvaya50, ssvaya30, ssvaya10, ssvaya20, ssvaya40, ssvaya60 As String

    ''' <summary>
    ''' Five Short fields in one list.
    ''' </summary>
    Dim ifns3, ifns1, ifns2, ifns4, iproc As Short

    ''' <summary>
    ''' Per row and per pile of the layout, indexed from 1 like the cap tables.
    ''' </summary>
    Dim dcv1(1000) As Single
    ''' <summary>
    ''' Each array of this block has 1001 elements, so index 1000 is the highest valid one and index
    ''' 1001 throws IndexOutOfRangeException.
    ''' </summary>
    Dim dcn1(1000) As Single
    Dim dcl1(1000) As Single
    Dim dcp1(1000) As Single
    ''' <summary>
    ''' The four _mp arrays pair one for one with the four plain arrays above and have the same
    ''' 1001-element bounds.
    ''' </summary>
    Dim dcv1_mp(1000) As Single
    Dim dcn1_mp(1000) As Single
    Dim dcl1_mp(1000) As Single
    Dim dcp1_mp(1000) As Single

    ''' <summary>
    ''' Fixed at 1001 elements, indices 0 to 1000, like the per-item arrays above.
    ''' </summary>
    Dim _sectionMomentX(1000) As Single
    Dim _sectionMomentY(1000) As Single

    ''' <summary>
    ''' Another group of four arrays plus four _mp arrays, all with the same 0 to 1000 bounds.
    ''' </summary>
    Dim dcvp1(1000) As Single
    Dim dcnp1(1000) As Single
    Dim dclp1(1000) As Single
    Dim dcpp1(1000) As Single
    Dim dcvp1_mp(1000) As Single
    Dim dcnp1_mp(1000) As Single
    Dim dclp1_mp(1000) As Single
    Dim dcpp1_mp(1000) As Single

    ''' <summary>
    ''' Starts as False and stays False until a method sets it.
    ''' </summary>
    Dim IsLoaded As Boolean

    Dim ityparm As Short

    Dim itm As Short

    Dim itmz As Short

    Dim ier As Short

    ''' <summary>
    ''' Three String fields, each Nothing until assigned.
    ''' </summary>
    Dim scom, sdir1, _pendingFilter As String

    Dim bper As Boolean

    Dim bgrid As Boolean

    Dim bpole As Boolean

    Dim bpole1 As Boolean

    ''' <summary>
    ''' Fixed at 1001 elements, unlike coorx, which has no bounds until ReDim.
    ''' </summary>
    Dim coorx1(1000) As Single

    Dim coory1(1000) As Single

    Dim iksvcoor As Short

    ''' <summary>
    ''' Same 0 to 1000 bounds as coorx1 and coory1.
    ''' </summary>
    Dim coorp(1000) As Single

    ''' <summary>
    ''' Both names are Double.
    ''' </summary>
    Dim drbt, dbi As Double

    Dim srb2 As String

    ''' <summary>
    ''' Eight Double fields; mixing them with Single values widens the arithmetic to Double.
    ''' </summary>
    Dim dsppm, dslpm, dsvpm, dsnpm, dsppm_mp, dslpm_mp, dsvpm_mp, dsnpm_mp As Double

    Dim icrash As Short

  ''' <summary>
  ''' The wide-character version fills the buffer with null-terminated drive root strings followed
  ''' by one more null and returns the character count without that last null; for drives C and D
  ''' the buffer holds two three-character roots, each with its null, and the call returns 8. When
  ''' the buffer is too small it returns the size it needs, and it returns 0 on failure.
  ''' </summary>
  Private Declare Function GetLogicalDriveStrings Lib "kernel32" Alias "GetLogicalDriveStringsW" (ByVal nBufferLength As Integer, ByVal lpBuffer As Integer) As Integer
  ''' <summary>
  ''' Returns nonzero on success and zero on failure; lpBytesReturned receives the number of bytes
  ''' written to the output buffer, and nInBufferSize and nOutBufferSize are byte counts.
  ''' </summary>
  Private Declare Function DeviceIoControl Lib "kernel32" (ByVal hDevice As Integer, ByVal dwIoControlCode As Integer, ByRef lpInBuffer As Long, ByVal nInBufferSize As Integer, ByRef lpOutBuffer As Long, ByVal nOutBufferSize As Integer, ByRef lpBytesReturned As Integer, ByRef lpOverlapped As Long) As Integer
  ''' <summary>
  ''' The wide-character CreateFile returns a handle on success and -1 on failure. A desired access
  ''' of 0 is enough to query a device's attributes with DeviceIoControl.
  ''' </summary>
  Private Declare Function CreateFile Lib "kernel32" Alias "CreateFileW" (ByVal lpFileName As Integer, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByRef lpSecurityAttributes As Long, ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As Integer) As Integer

  ''' <summary>
  ''' The two share flags combine with Or to 3, which lets other handles keep reading and writing
  ''' the same device while this one is open.
  ''' </summary>
  Const FILE_SHARE_READ As Integer = 1
  Const FILE_SHARE_WRITE As Integer = 2

  ''' <summary>
  ''' Open only if the target already exists; otherwise CreateFile fails and returns -1.
  ''' </summary>
  Const OPEN_EXISTING As Integer = 3

  ''' <summary>
  ''' Sent to a volume handle, this code returns a count of extents followed by the disk number,
  ''' starting offset and length of each one; a volume spread over more disks than the output buffer
  ''' can hold makes the call fail.
  ''' </summary>
  Const IOCTL_VOLUME_GET_VOLUME_DISK_EXTENTS As Integer = &H560000
  ''' <summary>
  ''' The input is a property query whose first two 32-bit fields are a property id and a query
  ''' type; the output is a device descriptor whose vendor, product and serial strings are given as
  ''' byte offsets into the same buffer, with an offset of 0 meaning the string is absent.
  ''' </summary>
  Const IOCTL_STORAGE_QUERY_PROPERTY As Integer = &H2D1400

  ''' <summary>
  ''' Both values are 0, so a query whose property id and query type fields are left at 0 asks for
  ''' the standard device descriptor.
  ''' </summary>
  Const StorageDeviceProperty As Integer = 0
  Const PropertyStandardQuery As Integer = 0

  ''' <summary>
  ''' RtlMoveMemory copies Length bytes and copes with overlapping source and destination. Length
  ''' counts bytes and a Long is 8 bytes, so copying a single Long takes a Length of 8.
  ''' </summary>
  Private Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" (ByRef Destination As Long, ByRef Source As Long, ByVal Length As Integer)

End Class

' Holds the controls and form-level state of a Windows Forms window that pairs a toolbar, track
' bars, text inputs, check boxes and two data grids with an OpenTK GL control for OpenGL drawing.
' The class declares only fields. WithEvents controls let handler methods attach through Handles
' clauses. The plain Dim fields are private to the class and keep their values between event
' calls, so handlers pass data by reading and writing them rather than through parameters.
' Reference-type fields start as Nothing until assigned, and value types start at zero or False.
Imports System.IO
Imports AxComctlLib
Imports OpenTK
Imports ThreeDlib.Figures

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated>
Partial Class PlanForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' This is the one control field declared Public rather than Friend, so code outside the
    ''' assembly can reach it.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' With WithEvents, assigning a new instance to one of these fields detaches Handles-bound
    ''' handlers from the old object and attaches them to the new one.
    ''' </summary>
    Friend WithEvents Frame1 As GroupBox
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents ToolStripButton3 As ToolStripButton
    Friend WithEvents ToolStripButton4 As ToolStripButton
    Friend WithEvents ToolStripButton6 As ToolStripButton
    Friend WithEvents ToolStripButton7 As ToolStripButton
    Friend WithEvents ToolStripButton8 As ToolStripButton
    Friend WithEvents ToolStripButton9 As ToolStripButton
    Friend WithEvents ToolStripButton10 As ToolStripButton
    Friend WithEvents ToolStripButton11 As ToolStripButton
    Friend WithEvents ToolStripButton12 As ToolStripButton
    Friend WithEvents ToolStripButton13 As ToolStripButton
    Friend WithEvents ToolStripButton14 As ToolStripButton
    Friend WithEvents ToolStripButton15 As ToolStripButton
    Friend WithEvents ToolStripButton16 As ToolStripButton
    Friend WithEvents ToolStripButton17 As ToolStripButton
    Friend WithEvents ToolStripButton18 As ToolStripButton
    Friend WithEvents ToolStripButton19 As ToolStripButton
    Friend WithEvents ToolStripButton20 As ToolStripButton
    Friend WithEvents ToolStripButton21 As ToolStripButton
    Friend WithEvents ToolStripButton22 As ToolStripButton
    Friend WithEvents ToolStripButton23 As ToolStripButton
    Friend WithEvents ToolStripButton24 As ToolStripButton
    Friend WithEvents ToolStripButton25 As ToolStripButton
    Friend WithEvents ToolStripButton26 As ToolStripButton
    Friend WithEvents ToolStripButton27 As ToolStripButton
    Friend WithEvents ToolStripButton28 As ToolStripButton
    Friend WithEvents ToolStripButton30 As ToolStripButton
    Friend WithEvents ToolStripButton31 As ToolStripButton
    Friend WithEvents ToolStripButton32 As ToolStripButton
    Friend WithEvents ToolStripButton33 As ToolStripButton
    Friend WithEvents ToolStripButton34 As ToolStripButton
    Friend WithEvents ToolStripButton36 As ToolStripButton
    Friend WithEvents ToolStripButton37 As ToolStripButton
    Friend WithEvents ToolStripButton41 As ToolStripButton
    Friend WithEvents ToolStripButton45 As ToolStripButton
    Friend WithEvents ToolStripButton47 As ToolStripButton
    ''' <summary>
    ''' These fields are declared as ToolStripSeparator, not ToolStripButton, so code that picks
    ''' items by name gets separators here.
    ''' </summary>
    Friend WithEvents ToolStripButton5 As ToolStripSeparator
    Friend WithEvents ToolStripButton29 As ToolStripSeparator
    Friend WithEvents ToolStripButton38 As ToolStripSeparator
    Friend WithEvents ToolStripButton39 As ToolStripSeparator
    Friend WithEvents ToolStripButton40 As ToolStripSeparator
    Friend WithEvents ToolStripButton42 As ToolStripSeparator
    Friend WithEvents ToolStripButton43 As ToolStripSeparator
    Friend WithEvents ToolStripButton44 As ToolStripSeparator
    Friend WithEvents ToolStripButton46 As ToolStripSeparator
    Friend WithEvents ToolStripButton35 As ToolStripSeparator
    ''' <summary>
    ''' OpenTK's GLControl owns an OpenGL context, and GL calls affect whichever context is current.
    ''' </summary>
    Friend WithEvents GlControl1 As GLControl
    Friend WithEvents TrackBar5 As TrackBar
    Friend WithEvents TrackBar4 As TrackBar
    Friend WithEvents TrackBar6 As TrackBar
    Friend WithEvents TrackBar3 As TrackBar
    Friend WithEvents TrackBar7 As TrackBar
    Friend WithEvents TrackBar2 As TrackBar
    Friend WithEvents TrackBar1 As TrackBar
    Friend WithEvents ToolStripButton410 As ToolStripButton
    Friend WithEvents ToolStripButton470 As ToolStripButton
    Friend WithEvents TrackBar11 As TrackBar
    Friend WithEvents Label4 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TrackBar9 As TrackBar
    Friend WithEvents ToolStripButton411 As ToolStripButton
    Friend WithEvents ToolStripButton471 As ToolStripButton
    Friend WithEvents ToolStripButton4111 As ToolStripButton
    Friend WithEvents SettingsGroupBox As GroupBox
    Friend WithEvents Label9 As Label
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Button3 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents CheckBox7 As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TrackBar10 As TrackBar
    Friend WithEvents Label3 As Label
    Friend WithEvents FiguresGrid As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    ''' <summary>
    ''' VB accepts Unicode identifiers, so this column must be referenced by exactly this name.
    ''' </summary>
    Friend WithEvents Цвет As DataGridViewTextBoxColumn
    Friend WithEvents TrackBar8 As TrackBar
    Friend WithEvents Label1 As Label
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents ToolStripButton501 As ToolStripButton
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label10 As Label
    ''' <summary>
    ''' The full qualification fixes this to the Windows Forms ProgressBar, whatever types the
    ''' imported namespaces expose.
    ''' </summary>
    Friend WithEvents pb2 As System.Windows.Forms.ProgressBar
    Friend WithEvents Button4 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents PBox1 As PictureBox
    Friend WithEvents ToolStripButton48 As ToolStripButton
    Friend WithEvents MarkComboBox As ComboBox
    Friend WithEvents Timer3 As Timer
    Friend WithEvents WellGrid As DataGridView
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents Button6 As Button
    Friend WithEvents CheckBox12 As CheckBox
    Friend WithEvents TrackBar12 As TrackBar
    Friend WithEvents ToolStripButton49 As ToolStripButton

    ''' <summary>
    ''' Class-level Dim fields are Private in VB.
    ''' </summary>
    Dim sblij As String()
    ''' <summary>
    ''' One As clause after a comma list gives every name that type, so both fields are Boolean.
    ''' </summary>
    Dim b_kot_stop, b_err As Boolean

    Dim b_revitplan As Boolean

    Dim _isChannel49 As Boolean

    Dim _isPointPending As Boolean

    ''' <summary>
    ''' All four names share the type Single, and the same holds for each of the following three
    ''' lines.
    ''' </summary>
    Dim lx1_kot, lx2_kot, ly1_kot, ly2_kot As Single
    Dim nzk As Single
    Dim lx1_kot1, lx2_kot1, ly1_kot1, ly2_kot1 As Single
    Dim lx1_kot2, lx2_kot2, ly1_kot2, ly2_kot2 As Single
    Dim lx1_kot3, lx2_kot3, ly1_kot3, ly2_kot3 As Single
    Dim l_kot As Int16

    Dim _firstWellIndex As Int16
    Dim _secondWellIndex As Int16
    Dim i_di2 As Int16

    ''' <summary>
    ''' All three names are Boolean and start False.
    ''' </summary>
    Dim _isCotDwg, b_kotch, _isCot As Boolean
    ''' <summary>
    ''' StreamWriter buffers output, so text written through these fields may not reach the file
    ''' until Flush or Close is called.
    ''' </summary>
    Dim file_z, file_g, file_k As StreamWriter
    Dim file_kr, file_r As StreamReader
    ''' <summary>
    ''' This is a rectangular two-dimensional array, and it is Nothing until ReDim or New gives it
    ''' bounds.
    ''' </summary>
    Dim nkot3 As Single(,)
    Dim nkot4 As Int16()
    Dim iklim As Int16
    Dim ibttut As Int16

    ''' <summary>
    ''' Arrays declared without bounds stay Nothing until assigned, so reading Length or an element
    ''' before then throws NullReferenceException.
    ''' </summary>
    Dim _markedXIndices As Integer()
    Dim _markedYIndices As Integer()
    Dim _markedLevels As Single()

    Dim b_otmk1 As Boolean()

    ''' <summary>
    ''' These four load and initialization flags are independent fields, and setting one does not
    ''' change the others.
    ''' </summary>
    Dim bload As Boolean
    Dim isload As Boolean
    Dim fpl1 As Single
    Dim fpl2 As Single
    Dim fpl3 As Single
    Dim b_riss As Boolean
    Dim _extraValues() As Single
    Dim _extraLabels() As String
    ''' <summary>
    ''' As Int16 this counter tops out at 32767, and with VB's default overflow checking, adding 1
    ''' at that value throws OverflowException.
    ''' </summary>
    Dim _extraCount As Int16
    Dim _depthStepM As Integer
    Dim _centerXMeters As Single
    Dim _centerYMeters As Single

    ''' <summary>
    ''' The list is Nothing until New is assigned, so Add or Count before then throws.
    ''' </summary>
    Dim figures As List(Of Figure)



    Dim IsInitializing As Boolean

    Dim IsLoaded As Boolean
    Dim _drawMode As Int16
    Dim i_err As Int16
    Dim _inputIndex As Int16
    Dim b_mouse As Boolean
    ''' <summary>
    ''' Both angles are Double, giving them more precision than the Single fields used elsewhere.
    ''' </summary>
    Dim _angleFi, dTeta As Double

    Dim Shift As Int16
    Dim UcsZSuffix As String
    Dim _buttonIndex, _buttonIndexNew As Int16
    Dim _buttonOffset As Single
    Dim lbtx As Integer()
    Dim lbty As Integer()

    Dim b_grunt As Boolean
    Dim _isMarked As Boolean
    Dim liplans As Integer
    Dim liplansh As Integer
    Dim _markedCount, _markedXCount, _markedYCount As Int16
    Dim _autoAnswer As Boolean
    ''' <summary>
    ''' OpenTK's Vector3 is a structure, so reading it into a local copies the three components, and
    ''' changes to the copy do not reach this field.
    ''' </summary>
    Dim camera As Vector3

    Dim _plan3DActive As Boolean
    Dim isPress, isPress_m As Boolean
    Dim wheel As Integer

    ''' <summary>
    ''' These are ordinary mutable fields, not Const, so they start at 0 until assigned.
    ''' </summary>
    Dim MAXWHEEL, MAXWHEEL_d As Int16
    Dim X1 As Integer
    Dim Y1 As Integer
    Dim X As Integer
    Dim Y As Integer
    Dim _pointX As Integer
    Dim _pointY As Integer
    ''' <summary>
    ''' All four names are Integer.
    ''' </summary>
    Dim _gridStep, dxy1, dz, _depthStepMm As Integer
    Dim kr_3 As Int16
    Dim _rotationY, _centerX, _centerY, nnr, _centerZ As Single
    Dim i_bord As Int16
    ''' <summary>
    ''' All six names are Integer, so fractional limits must be rounded before they are stored.
    ''' </summary>
    Dim l_3dxmin, l_3dxmax, l_3dymin, l_3dymax, _limit3DZMin, _limit3DZMax As Integer
    Dim _limit3DXDelta, _limit3DYDelta As Integer

    ''' <summary>
    ''' Pen and Font wrap GDI+ handles that Dispose releases, so replacing one without disposing it
    ''' keeps the old handle alive until finalization.
    ''' </summary>
    Dim _drawPen As Pen
    Dim _pen2 As Pen
    Dim drawFont1, drawFont2 As Font
    Dim _isDrawn As Boolean
    Dim lymin1_f, lxmin1_f, _xMaxLimit, lymax1_f As Integer


    Dim _pointY2, _pointX2 As Integer
    Dim _alignMode As Int32
    Dim _digitText, s55x_ As String
    Dim sselt, sselt1 As String
    Dim _pickY, _topOffsetY, _leftOffsetX As Integer
    Dim _anchorX1, _anchorX As Integer
    Dim _lineY1, _lineX1, _lineX2, _lineY2 As Integer
    Dim _anchorY, _anchorY1 As Integer
    Dim _rightOffsetX, _bottomOffsetY, _pickX, ly1_acs, lx1_acs, lx2_acs, ly2_acs As Integer
    Dim _offsetXText, _offsetYText As String
    ''' <summary>
    ''' Double is a value type, so each Saved counterpart holds an independent copy, and later
    ''' changes to the working value leave it untouched.
    ''' </summary>
    Dim OffsetX, AnchorOffsetX, AnchorOffsetY, OffsetY As Double
    Dim SavedOffsetX, SavedAnchorOffsetX, SavedAnchorOffsetY, SavedOffsetY As Double
    Dim _selectedIndex, _selectionMode As Int16

    Dim _drawCounter As Int16
    Dim irabzone1 As Int16
    Dim irabzone As Int16
    Dim iuvcheck As Int16
    Dim iplan As Int16
    Dim iplan1 As Int16
    Dim lprsx(), lprsy(), lprsx1(), lprsy1(), _pileXs(), lprfy() As Integer

    Dim _baseX, lprby, _planMouseX, lypl As Integer
    Dim isbl As String
    Dim sisbl As String
    Dim _scale As Single
    Dim iraz As Int16
    Dim lymin, lxmin, lxmax, lymax As Integer
    Dim lcx, lcy, libm As Integer
    Dim spre1, spre2 As String
    ''' <summary>
    ''' Every name in this list is Integer.
    ''' </summary>
    Dim _thirdDistance, _distance1, _distance2, _savedDistance1, llxl, _savedMouseX, _point2X, _point1X, _point1Y, _point2Y, _savedMouseY As Integer
    Dim shr, szr, sdl As String
    Dim isogsx, isogsy, ipris, irazch As Int16
    Dim lcormausx, lcormausy As Integer
    Dim iive, ilbbr As Int16
    Dim ilbbr1 As Integer
    Dim irisvhod, irisvhod1 As Int16
    Dim b_pos As Boolean
    Dim spos As String
    ''' <summary>
    ''' OpenGL identifies program and shader objects and uniform locations by integers, which is why
    ''' these fields are Integer. Each holds 0 until assigned.
    ''' </summary>
    Dim programId As Integer
    Dim vertexShader As Integer
    Dim fragmentShader As Integer
    Dim lightPositionId As Integer
    Dim lightDirectionId As Integer
    Dim lightExponentId As Integer
    Dim lightCutOffId As Integer
    Dim lightIntensityId As Integer
    Dim lightIamId As Integer
    Dim lightIdfId As Integer
    Dim lightIspId As Integer
    Dim eyePosId As Integer
    Dim numLightsId As Integer

    ''' <summary>
    ''' Uniform location 0 is valid in OpenGL, so the zero defaults above cannot show whether
    ''' locations were fetched. This separate flag, which starts False, carries that state.
    ''' </summary>
    Dim shaderLocationsIsInit As Boolean

    ''' <summary>
    ''' IntPtr holds a native pointer-sized value and starts as IntPtr.Zero.
    ''' </summary>
    Dim sphere As IntPtr

End Class

' Holds a Windows Forms window: its child controls are WithEvents fields, and it keeps a few
' drawing resources and state values beside them. The constructor runs the base Form setup and
' then calls InitializeComponent. Dispose releases the components container and then passes
' cleanup to the base Form. Because the control fields are WithEvents, event handlers can attach
' to them with Handles clauses.
Partial Friend Class MainForm2
    Inherits System.Windows.Forms.Form

    Dim IsLoaded As Boolean = False
    Dim IsInitializing1 As Boolean = False
    ''' <summary>
    ''' These drawing objects are created once per form instance. VB runs field initializers right
    ''' after MyBase.New, so they exist before the rest of the constructor runs.
    ''' </summary>
    Dim Pen1 As New Pen(Color.White)
    Dim drawFont1 As New Font("Arial", 7, FontStyle.Regular)
    Dim drawFont2 As New Font("Arial", 7, FontStyle.Bold)
    ''' <summary>
    ''' The declared upper bound is 18, so the array has 19 slots, indexed 0 through 18, and each
    ''' starts at 0.0.
    ''' </summary>
    Dim _quantityValues(18) As Double
    Dim ipoz_respr As Integer = 0

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' MyBase.New must come first. The field initializers run right after it, so Pen1, the
        ' fonts and the array are ready before InitializeComponent runs.
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' The components container is disposed only on an explicit Dispose, not from a finalizer,
        ' and only when it is not Nothing. MyBase.Dispose runs in both cases, so the Form still
        ' releases its own resources.
        If Disposing Then
            If Not components Is Nothing Then components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    ''' <summary>
    ''' With WithEvents, assigning a different control to one of these fields moves any
    ''' Handles-bound handlers to the new control.
    ''' </summary>
    Public WithEvents _Text2_4 As TextBox
    Public WithEvents _Text2_3 As TextBox
    Public WithEvents Command27 As Button
    Public WithEvents OutputBox As RichTextBox
    Public WithEvents _Text2_2 As TextBox
    Public WithEvents _Text2_1 As TextBox
    Public WithEvents _Text2_0 As TextBox
    Public WithEvents Option5 As RadioButton
    Public WithEvents Option6 As RadioButton
    Public WithEvents Image2 As PictureBox
    Public WithEvents Image3 As PictureBox
    Public WithEvents Frame9 As GroupBox
    Public WithEvents _Label27_4 As Label
    Public WithEvents _Label27_3 As Label
    Public WithEvents _Label27_2 As Label
    Public WithEvents _Label27_1 As Label
    Public WithEvents _Label27_0 As Label
    Public WithEvents Frame8 As GroupBox
    Public WithEvents _Text1_21 As TextBox
    Public WithEvents _Text1_20 As TextBox
    Public WithEvents _Text1_19 As TextBox
    Public WithEvents _Text1_18 As TextBox
    Public WithEvents _Text1_17 As TextBox
    Public WithEvents _Text1_16 As TextBox
    Public WithEvents _Text1_15 As TextBox
    Public WithEvents _Text1_11 As TextBox
    Public WithEvents _Text1_10 As TextBox
    Public WithEvents _Text1_9 As TextBox
    ''' <summary>
    ''' Unlike the other controls, ProgressBar1 is an ActiveX wrapper type from the AxComctlLib
    ''' interop assembly, not a native Windows Forms control.
    ''' </summary>
    Public WithEvents ProgressBar1 As AxComctlLib.AxProgressBar
    Public WithEvents Check6 As CheckBox
    Public WithEvents Check5 As CheckBox
    Public WithEvents Command26 As Button
    Public WithEvents _Text1_22 As TextBox
    Public WithEvents Check4 As CheckBox
    Public WithEvents Command25 As Button
    Public WithEvents Check3 As CheckBox
    Public WithEvents Command24 As Button
    Public WithEvents Check2 As CheckBox
    Public WithEvents Command14 As Button
    Public WithEvents Option4 As RadioButton
    Public WithEvents Option3 As RadioButton
    Public WithEvents Command12 As Button
    Public WithEvents Command6 As Button
    Public WithEvents Label26 As Label
    Public WithEvents Label23 As Label
    Public WithEvents Label19 As Label
    Public WithEvents Label20 As Label
    Public WithEvents Label18 As Label
    Public WithEvents Label17 As Label
    Public WithEvents Frame6 As GroupBox
    Public WithEvents _Text1_8 As TextBox
    Public WithEvents Text3 As TextBox
    Public WithEvents Frame5 As GroupBox
    Public WithEvents _Command200_0 As Button
    Public WithEvents _Command200_2 As Button
    Public WithEvents _Command200_1 As Button
    Public WithEvents Combo3 As ComboBox
    Public WithEvents _Text1_14 As TextBox
    Public WithEvents _Text1_13 As TextBox
    Public WithEvents _Text1_12 As TextBox
    Public WithEvents Command20 As Button
    Public WithEvents Option2 As RadioButton
    Public WithEvents Option1 As RadioButton
    Public WithEvents Command18 As Button
    Public WithEvents Command17 As Button
    Public WithEvents Command16 As Button
    Public WithEvents Command15 As Button
    Public WithEvents Label25 As Label
    Public WithEvents Label22 As Label
    Public WithEvents Label16 As Label


End Class

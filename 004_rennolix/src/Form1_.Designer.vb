Partial Class Form1_
    Inherits System.Windows.Forms.Form

    Private IsLoaded As Boolean = False
    Private _combo3Flag As Boolean = False
    Private _factorIndex(8) As Single
    Private _factorNy(19, 7) As Single
    Private _factorNq(19, 7) As Single
    Private _factorNc(19, 7) As Single
    Private _factorS(31) As Single
    Private _factorKr(31) As Single
    Private _factorNs(7) As Single
    Private _factorA(31, 7) As Single
    Private _stringGrid(3, 26) As String
    Private sreg(20, 2) As String

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents _Text1_0 As System.Windows.Forms.TextBox

    Public WithEvents _Text2_6 As System.Windows.Forms.TextBox
    Public WithEvents _Text2_9 As System.Windows.Forms.TextBox
    Public WithEvents _Text2_7 As System.Windows.Forms.TextBox
    Public WithEvents _Text2_10 As System.Windows.Forms.TextBox
    Public WithEvents _Text2_8 As System.Windows.Forms.TextBox
    Public WithEvents Label40 As System.Windows.Forms.Label
    Public WithEvents Label39 As System.Windows.Forms.Label
    Public WithEvents Label38 As System.Windows.Forms.Label
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents Frame13 As System.Windows.Forms.GroupBox
    Public WithEvents Image5 As System.Windows.Forms.PictureBox
    Public WithEvents Label41 As System.Windows.Forms.Label
    Public WithEvents Image2 As System.Windows.Forms.PictureBox
    Public WithEvents Frame12 As System.Windows.Forms.GroupBox
    Public WithEvents Frame11 As System.Windows.Forms.GroupBox
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents ExtraBox As System.Windows.Forms.TextBox
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    Public WithEvents Command14 As System.Windows.Forms.Button
    Public WithEvents Check2 As System.Windows.Forms.CheckBox
    Public WithEvents PrimaryBox12 As System.Windows.Forms.TextBox
    Public WithEvents PrimaryBox4 As System.Windows.Forms.TextBox
    Public WithEvents Check3 As System.Windows.Forms.CheckBox
    Public WithEvents PrimaryBox29 As System.Windows.Forms.TextBox
    Public WithEvents Text21 As System.Windows.Forms.TextBox
    Public WithEvents Text20 As System.Windows.Forms.TextBox
    Public WithEvents Combo3 As System.Windows.Forms.ComboBox
    Public WithEvents PrimaryBox28 As System.Windows.Forms.TextBox
    Public WithEvents PrimaryBox27 As System.Windows.Forms.TextBox
    Public WithEvents PrimaryBox26 As System.Windows.Forms.TextBox
    Public WithEvents PrimaryBox25 As System.Windows.Forms.TextBox
    Public WithEvents PrimaryBox24 As System.Windows.Forms.TextBox
    Public WithEvents PrimaryBox23 As System.Windows.Forms.TextBox
    Public WithEvents File1 As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Public WithEvents Text6 As System.Windows.Forms.TextBox
    Public WithEvents Text5 As System.Windows.Forms.TextBox
    Public WithEvents Text4 As System.Windows.Forms.TextBox
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents _Text2_0 As System.Windows.Forms.TextBox
    Public WithEvents Dir1 As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
    Public WithEvents PrimaryBox11 As System.Windows.Forms.TextBox
    Public WithEvents PrimaryBox9 As System.Windows.Forms.TextBox
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents PrimaryBox8 As System.Windows.Forms.TextBox
    Public WithEvents PrimaryBox7 As System.Windows.Forms.TextBox
    Public WithEvents PrimaryBox6 As System.Windows.Forms.TextBox
    Public WithEvents PrimaryBox5 As System.Windows.Forms.TextBox
    Public WithEvents PrimaryBox3 As System.Windows.Forms.TextBox
    Public WithEvents PrimaryBox2 As System.Windows.Forms.TextBox
    Public WithEvents PrimaryBox1 As System.Windows.Forms.TextBox
    Public WithEvents PrimaryBox0 As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents Label43 As System.Windows.Forms.Label
    Public WithEvents _Label3_3 As System.Windows.Forms.Label
    Public WithEvents Label42 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents _Label3_0 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
End Class

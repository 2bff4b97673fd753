Partial Class Form1
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._Text2_50 = New System.Windows.Forms.TextBox()
        Me._Text2_49 = New System.Windows.Forms.TextBox()
        Me.Command41 = New System.Windows.Forms.Button()
        Me.Command40 = New System.Windows.Forms.Button()
        Me.Command43 = New System.Windows.Forms.Button()
        Me.Command42 = New System.Windows.Forms.Button()
        Me.Command34 = New System.Windows.Forms.Button()
        Me.Command33 = New System.Windows.Forms.Button()
        Me.Command32 = New System.Windows.Forms.Button()
        Me._Label18_6 = New System.Windows.Forms.Label()
        Me._Label18_5 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me._Command30_3 = New System.Windows.Forms.Button()
        Me._Command30_2 = New System.Windows.Forms.Button()
        Me._Command30_1 = New System.Windows.Forms.Button()
        Me.Command39 = New System.Windows.Forms.Button()
        Me.Command36 = New System.Windows.Forms.Button()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me._Text1_5 = New System.Windows.Forms.TextBox()
        Me._Text1_4 = New System.Windows.Forms.TextBox()
        Me._Command30_0 = New System.Windows.Forms.Button()
        Me._Text2_46 = New System.Windows.Forms.TextBox()
        Me._Text2_45 = New System.Windows.Forms.TextBox()
        Me.Command19 = New System.Windows.Forms.Button()
        Me.Command24 = New System.Windows.Forms.Button()
        Me.Command25 = New System.Windows.Forms.Button()
        Me.Command26 = New System.Windows.Forms.Button()
        Me.Command12 = New System.Windows.Forms.Button()
        Me.Command11 = New System.Windows.Forms.Button()
        Me.Combo8 = New System.Windows.Forms.ComboBox()
        Me.Combo7 = New System.Windows.Forms.ComboBox()
        Me.Combo6 = New System.Windows.Forms.ComboBox()
        Me._Text2_34 = New System.Windows.Forms.TextBox()
        Me._Text2_33 = New System.Windows.Forms.TextBox()
        Me._Text2_32 = New System.Windows.Forms.TextBox()
        Me.Check3 = New System.Windows.Forms.CheckBox()
        Me.Combo5 = New System.Windows.Forms.ComboBox()
        Me.Combo4 = New System.Windows.Forms.ComboBox()
        Me._Text1_3 = New System.Windows.Forms.TextBox()
        Me._Option1_3 = New System.Windows.Forms.RadioButton()
        Me._Option1_2 = New System.Windows.Forms.RadioButton()
        Me._Option1_1 = New System.Windows.Forms.RadioButton()
        Me._Option1_0 = New System.Windows.Forms.RadioButton()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me._Text1_2 = New System.Windows.Forms.TextBox()
        Me._Text1_1 = New System.Windows.Forms.TextBox()
        Me.Command28 = New System.Windows.Forms.Button()
        Me.Command27 = New System.Windows.Forms.Button()
        Me.Command23 = New System.Windows.Forms.Button()
        Me.Command22 = New System.Windows.Forms.Button()
        Me.Command21 = New System.Windows.Forms.Button()
        Me.Command20 = New System.Windows.Forms.Button()
        Me.Command18 = New System.Windows.Forms.Button()
        Me._Text1_20 = New System.Windows.Forms.TextBox()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.Command17 = New System.Windows.Forms.Button()
        Me._Text2_25 = New System.Windows.Forms.TextBox()
        Me._Text2_24 = New System.Windows.Forms.TextBox()
        Me._Text2_23 = New System.Windows.Forms.TextBox()
        Me._Text2_22 = New System.Windows.Forms.TextBox()
        Me._Text2_21 = New System.Windows.Forms.TextBox()
        Me._Text2_20 = New System.Windows.Forms.TextBox()
        Me.Command16 = New System.Windows.Forms.Button()
        Me.Command15 = New System.Windows.Forms.Button()
        Me.Command14 = New System.Windows.Forms.Button()
        Me.Command13 = New System.Windows.Forms.Button()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me._Label18_4 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me._Label18_3 = New System.Windows.Forms.Label()
        Me._Label18_2 = New System.Windows.Forms.Label()
        Me._Label18_1 = New System.Windows.Forms.Label()
        Me._Label18_0 = New System.Windows.Forms.Label()
        Me.Command35 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command7 = New System.Windows.Forms.Button()
        Me.Command9 = New System.Windows.Forms.Button()
        Me.Command10 = New System.Windows.Forms.Button()
        Me.Combo10 = New System.Windows.Forms.ComboBox()
        Me._Text2_47 = New System.Windows.Forms.TextBox()
        Me.Command31 = New System.Windows.Forms.Button()
        Me._Text2_40 = New System.Windows.Forms.TextBox()
        Me._Text2_41 = New System.Windows.Forms.TextBox()
        Me._Text2_42 = New System.Windows.Forms.TextBox()
        Me._Text2_43 = New System.Windows.Forms.TextBox()
        Me._Text2_44 = New System.Windows.Forms.TextBox()
        Me._Text2_35 = New System.Windows.Forms.TextBox()
        Me._Text2_36 = New System.Windows.Forms.TextBox()
        Me._Text2_37 = New System.Windows.Forms.TextBox()
        Me._Text2_38 = New System.Windows.Forms.TextBox()
        Me._Text2_39 = New System.Windows.Forms.TextBox()
        Me._Text2_18 = New System.Windows.Forms.TextBox()
        Me._Text2_17 = New System.Windows.Forms.TextBox()
        Me._Text2_16 = New System.Windows.Forms.TextBox()
        Me._Text2_15 = New System.Windows.Forms.TextBox()
        Me._Text2_14 = New System.Windows.Forms.TextBox()
        Me._Text2_31 = New System.Windows.Forms.TextBox()
        Me._Text2_30 = New System.Windows.Forms.TextBox()
        Me._Text2_13 = New System.Windows.Forms.TextBox()
        Me._Text2_10 = New System.Windows.Forms.TextBox()
        Me._Text2_9 = New System.Windows.Forms.TextBox()
        Me._Text2_8 = New System.Windows.Forms.TextBox()
        Me._Text2_7 = New System.Windows.Forms.TextBox()
        Me._Text2_2 = New System.Windows.Forms.TextBox()
        Me._Text2_1 = New System.Windows.Forms.TextBox()
        Me.Image5 = New System.Windows.Forms.PictureBox()
        Me._Label57_0 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Image3 = New System.Windows.Forms.PictureBox()
        Me.Command49 = New System.Windows.Forms.Button()
        Me.Command45 = New System.Windows.Forms.Button()
        Me.Command4 = New System.Windows.Forms.Button()
        Me._Text2_48 = New System.Windows.Forms.TextBox()
        Me._Text2_0 = New System.Windows.Forms.TextBox()
        Me._Text2_3 = New System.Windows.Forms.TextBox()
        Me._Text2_4 = New System.Windows.Forms.TextBox()
        Me._Text2_5 = New System.Windows.Forms.TextBox()
        Me._Text2_6 = New System.Windows.Forms.TextBox()
        Me._Text2_11 = New System.Windows.Forms.TextBox()
        Me._Text2_12 = New System.Windows.Forms.TextBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Command5 = New System.Windows.Forms.Button()
        Me._Text2_19 = New System.Windows.Forms.TextBox()
        Me._Label57_1 = New System.Windows.Forms.Label()
        Me.Picture1_ = New System.Windows.Forms.Panel()
        Me._Image2_6 = New System.Windows.Forms.PictureBox()
        Me._Image2_5 = New System.Windows.Forms.PictureBox()
        Me.Command6 = New System.Windows.Forms.Button()
        Me.Command8 = New System.Windows.Forms.Button()
        Me.Grid1 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me._Text16_0 = New System.Windows.Forms.TextBox()
        Me.txtSubkey = New System.Windows.Forms.TextBox()
        Me.cboHKey = New System.Windows.Forms.ComboBox()
        Me.Text14 = New System.Windows.Forms.TextBox()
        Me._Image2_7 = New System.Windows.Forms.PictureBox()
        Me.Dir1 = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox()
        Me.SysInfo1 = New AxSysInfoLib.AxSysInfo()
        Me._Image4_5 = New System.Windows.Forms.PictureBox()
        Me._Image4_4 = New System.Windows.Forms.PictureBox()
        Me._Image4_3 = New System.Windows.Forms.PictureBox()
        Me._Image4_2 = New System.Windows.Forms.PictureBox()
        Me._Image4_1 = New System.Windows.Forms.PictureBox()
        Me._Image4_0 = New System.Windows.Forms.PictureBox()
        Me.lblValue = New System.Windows.Forms.Label()
        Me._Text71_2 = New System.Windows.Forms.TextBox()
        Me._Text71_0 = New System.Windows.Forms.TextBox()
        Me._Text71_1 = New System.Windows.Forms.TextBox()
        Me._Text71_8 = New System.Windows.Forms.TextBox()
        Me._Text71_9 = New System.Windows.Forms.TextBox()
        Me.KarstTextBox = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Command47 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me._Timer17_1 = New System.Windows.Forms.Timer(Me.components)
        Me.Frame13 = New System.Windows.Forms.GroupBox()
        Me.Text20 = New System.Windows.Forms.TextBox()
        Me.Combo14 = New System.Windows.Forms.ComboBox()
        Me._Combo12_3 = New System.Windows.Forms.ComboBox()
        Me._Combo12_2 = New System.Windows.Forms.ComboBox()
        Me._Combo12_1 = New System.Windows.Forms.ComboBox()
        Me.Command44 = New System.Windows.Forms.Button()
        Me.Rb3 = New System.Windows.Forms.RichTextBox()
        Me.Frame24 = New System.Windows.Forms.GroupBox()
        Me.Combo11 = New System.Windows.Forms.ComboBox()
        Me.Check4_4 = New System.Windows.Forms.CheckBox()
        Me.Text19 = New System.Windows.Forms.TextBox()
        Me.Frame23 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.PlotBox = New System.Windows.Forms.PictureBox()
        Me.Frame22 = New System.Windows.Forms.GroupBox()
        Me.Combo9 = New System.Windows.Forms.ComboBox()
        Me.Frame21 = New System.Windows.Forms.GroupBox()
        Me._Command46_1 = New System.Windows.Forms.Button()
        Me._Command46_0 = New System.Windows.Forms.Button()
        Me.PileGrid = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Combo13 = New System.Windows.Forms.ComboBox()
        Me._Timer17_3 = New System.Windows.Forms.Timer(Me.components)
        Me._Timer17_2 = New System.Windows.Forms.Timer(Me.components)
        Me._Timer17_0 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer16 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer15 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer14 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer18 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer13 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer12 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer11 = New System.Windows.Forms.Timer(Me.components)
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me._Command48_2 = New System.Windows.Forms.Button()
        Me._Combo12_0 = New System.Windows.Forms.ComboBox()
        Me.Frame18 = New System.Windows.Forms.GroupBox()
        Me._Image2_0 = New System.Windows.Forms.PictureBox()
        Me.pb1 = New AxComctlLib.AxProgressBar()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.Text13 = New System.Windows.Forms.TextBox()
        Me.Text11 = New System.Windows.Forms.TextBox()
        Me.Text9 = New System.Windows.Forms.TextBox()
        Me.Text8 = New System.Windows.Forms.TextBox()
        Me._Text2_29 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.Text12 = New System.Windows.Forms.TextBox()
        Me.Text10 = New System.Windows.Forms.TextBox()
        Me._Text2_28 = New System.Windows.Forms.TextBox()
        Me.Text7 = New System.Windows.Forms.TextBox()
        Me.Text6 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me._Text2_27 = New System.Windows.Forms.TextBox()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me._Text1_0 = New System.Windows.Forms.TextBox()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me._Text2_26 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.ReportBox = New System.Windows.Forms.RichTextBox()
        Me._Label37_1 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me._Label6_5 = New System.Windows.Forms.Label()
        Me._Label6_4 = New System.Windows.Forms.Label()
        Me._Label6_3 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me._Label37_0 = New System.Windows.Forms.Label()
        Me._Label6_2 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me._Label3_3 = New System.Windows.Forms.Label()
        Me._Label3_1 = New System.Windows.Forms.Label()
        Me._Label3_15 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me._Label6_0 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.ProgressBar = New AxComctlLib.AxProgressBar()
        Me._Image2_4 = New System.Windows.Forms.PictureBox()
        Me.Text18 = New System.Windows.Forms.TextBox()
        Me._Text17_3 = New System.Windows.Forms.TextBox()
        Me._Text17_2 = New System.Windows.Forms.TextBox()
        Me._Text17_1 = New System.Windows.Forms.TextBox()
        Me._Text17_0 = New System.Windows.Forms.TextBox()
        Me.File1 = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me._Frame16_1 = New System.Windows.Forms.GroupBox()
        Me.Command37 = New System.Windows.Forms.Button()
        Me.Command38 = New System.Windows.Forms.Button()
        Me.Check5 = New System.Windows.Forms.CheckBox()
        Me.Check4 = New System.Windows.Forms.CheckBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me._Label6_1 = New System.Windows.Forms.Label()
        Me.Frame8 = New System.Windows.Forms.GroupBox()
        Me._Image2_1 = New System.Windows.Forms.PictureBox()
        Me._Image2_2 = New System.Windows.Forms.PictureBox()
        Me._Image2_3 = New System.Windows.Forms.PictureBox()
        Me.Command29 = New System.Windows.Forms.Button()
        Me.Text15 = New System.Windows.Forms.TextBox()
        Me.HelpText = New System.Windows.Forms.RichTextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me._Frame16_0 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btn1 = New System.Windows.Forms.Button()
        Me._Command48_0 = New System.Windows.Forms.Button()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._Label3_0 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.MS7 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me._Text16_14 = New System.Windows.Forms.TextBox()
        Me._Text16_13 = New System.Windows.Forms.TextBox()
        Me._Text16_12 = New System.Windows.Forms.TextBox()
        Me._Text16_11 = New System.Windows.Forms.TextBox()
        Me._Text16_10 = New System.Windows.Forms.TextBox()
        Me._Text16_9 = New System.Windows.Forms.TextBox()
        Me._Text16_8 = New System.Windows.Forms.TextBox()
        Me._Text16_7 = New System.Windows.Forms.TextBox()
        Me._Text16_6 = New System.Windows.Forms.TextBox()
        Me._Text16_5 = New System.Windows.Forms.TextBox()
        Me._Text16_4 = New System.Windows.Forms.TextBox()
        Me._Text16_3 = New System.Windows.Forms.TextBox()
        Me._Text16_2 = New System.Windows.Forms.TextBox()
        Me._Text16_1 = New System.Windows.Forms.TextBox()
        Me.Timer10 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer9 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer8 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer7 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer6 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.getfileOpen = New System.Windows.Forms.OpenFileDialog()
        Me.getfileSave = New System.Windows.Forms.SaveFileDialog()
        Me._Label3_4 = New System.Windows.Forms.Label()
        Me.Combo12 = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.Command30 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.Command46 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.Command48 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.Frame16 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.Image2 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.Image4 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.Label18 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label3 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label37 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label57 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label6 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Option1 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.Text1 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Text16 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Text17 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Text2 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Text71 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Timer17 = New Microsoft.VisualBasic.Compatibility.VB6.TimerArray(Me.components)
        Me.erfeh = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me._erfeh_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._erfeh_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._erfeh_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GbfdsMenuArray = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.GbfdsMenuItem0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GbfdsMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GbfdsMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GbfdsMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GbfdsMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GbfdsMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GbfdsMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GbfdsMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileMenuArray = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.FdMenuOne = New System.Windows.Forms.ToolStripMenuItem()
        Me.FdMenuTwo = New System.Windows.Forms.ToolStripMenuItem()
        Me.FdMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_podbor1 = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me._m_podbor1_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._m_podbor1_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._m_podbor1_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._m_podbor1_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._m_podbor1_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me._m_podbor1_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me._m_podbor1_9 = New System.Windows.Forms.ToolStripMenuItem()
        Me._m_podbor1_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me._m_podbor1_12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecentMenuArray = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.SpecialMenuArray = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.SpSubMenuItem0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpSubMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.of_Renamed = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.OfFirstMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FilterMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OfFourthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OfSixthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItems = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.ProfileFirstMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProfileSecondMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProfileThirdMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProfileFourthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArrangementMenuItems = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.ShowFirstMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowSecondMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowFourthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LayerMenuArray = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.LayerFirstMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LayerSecondMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LayerFourthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LayerFifthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LayerSeventhMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenuArray = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.ViewFirstMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewSecondMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtilityMenuArray = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me._yuty_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._yuty_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.file_ = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_save_rezerv = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_save_r0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_save_r1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_save_r2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_save_r3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_save_r4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_save_r5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_save_r6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_save_r7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_save_r8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_save_r9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.rezrv = New System.Windows.Forms.ToolStripMenuItem()
        Me.OfFirstSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.OfFifthSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.OfSeventhSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.nagru = New System.Windows.Forms.ToolStripMenuItem()
        Me._yuty_0 = New System.Windows.Forms.ToolStripSeparator()
        Me._yuty_2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.WordMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_torev19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_papka = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_papka1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowThirdSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.m_neviden = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_neviden1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OstMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DopMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LayerThirdSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.LayerSixthSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.LayerEighthSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.rferfer = New System.Windows.Forms.ToolStripSeparator()
        Me.m_anker = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndirectReinforcementItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.chistizgib = New System.Windows.Forms.ToolStripMenuItem()
        Me.ererw = New System.Windows.Forms.ToolStripMenuItem()
        Me.FgdafgSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.CheckedMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HrthrSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.PzychMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RgrtgrhySeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.KprMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UyjySeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.CombinedModeItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileFirstSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.FileFourthSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_sort = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_vich = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_vich1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_jestk = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_moment_plita = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_q_sp63 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_pr63 = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_svai = New System.Windows.Forms.ToolStripMenuItem()
        Me.DrivenPileItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoredPileItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WellCrushMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.rfefwe = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_contr_zasch = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_contr_zadel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_ispitan = New System.Windows.Forms.ToolStripMenuItem()
        Me.HkhjdMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MksewjiMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MksewjiMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JhbjhSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.DetailMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TgrtSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.RfweMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkvvaaMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.erfeh1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._erfeh_2 = New System.Windows.Forms.ToolStripSeparator()
        Me.shema = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_podbor = New System.Windows.Forms.ToolStripMenuItem()
        Me._m_podbor1_5 = New System.Windows.Forms.ToolStripSeparator()
        Me._m_podbor1_7 = New System.Windows.Forms.ToolStripSeparator()
        Me._m_podbor1_11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_karst = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_karst_d = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_karst_r = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_karst_cil = New System.Windows.Forms.ToolStripMenuItem()
        Me.FgbrMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GbfdsSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.GbfdsSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.GbfdsSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_info_lic = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_astra = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_proxy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_color = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_telegram = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_kl_ish = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_kl_loc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_kl_reg = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_kl_dir = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopCalculationItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer19 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer20 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer33 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1_.SuspendLayout()
        CType(Me._Image2_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image2_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image2_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SysInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image4_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image4_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image4_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image4_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image4_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image4_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame13.SuspendLayout()
        Me.Frame24.SuspendLayout()
        Me.Frame23.SuspendLayout()
        CType(Me.PlotBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame22.SuspendLayout()
        Me.Frame21.SuspendLayout()
        CType(Me.PileGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame3.SuspendLayout()
        Me.Frame18.SuspendLayout()
        CType(Me._Image2_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame7.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame4.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        CType(Me.ProgressBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image2_4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Frame16_1.SuspendLayout()
        Me.Frame8.SuspendLayout()
        CType(Me._Image2_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image2_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image2_3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        Me._Frame16_0.SuspendLayout()
        CType(Me.MS7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Combo12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Command30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Command46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Command48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Frame16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Option1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Text1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Text16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Text17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Text2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Text71, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Timer17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.erfeh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GbfdsMenuArray, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileMenuArray, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_podbor1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecentMenuArray, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpecialMenuArray, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.of_Renamed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArrangementMenuItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayerMenuArray, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ViewMenuArray, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UtilityMenuArray, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        '_Text2_50
        '
        Me._Text2_50.AcceptsReturn = True
        Me._Text2_50.BackColor = System.Drawing.Color.Green
        Me._Text2_50.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_50.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text2_50.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.SetIndex(Me._Text2_50, CType(50, Short))
        Me._Text2_50.Location = New System.Drawing.Point(24, 288)
        Me._Text2_50.MaxLength = 0
        Me._Text2_50.Name = "_Text2_50"
        Me._Text2_50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_50.Size = New System.Drawing.Size(45, 20)
        Me._Text2_50.TabIndex = 281
        Me._Text2_50.Text = "2"
        Me.ToolTip1.SetToolTip(Me._Text2_50, "Размер подколонника/смещение, м - например: 0.6/0")
        Me._Text2_50.Visible = False
        '
        '_Text2_49
        '
        Me._Text2_49.AcceptsReturn = True
        Me._Text2_49.BackColor = System.Drawing.Color.Green
        Me._Text2_49.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text2_49.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text2_49.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.SetIndex(Me._Text2_49, CType(49, Short))
        Me._Text2_49.Location = New System.Drawing.Point(24, 309)
        Me._Text2_49.MaxLength = 0
        Me._Text2_49.Name = "_Text2_49"
        Me._Text2_49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text2_49.Size = New System.Drawing.Size(45, 20)
        Me._Text2_49.TabIndex = 280
        Me._Text2_49.Text = "2"
        Me.ToolTip1.SetToolTip(Me._Text2_49, "Размер подколонника/смещение, м - например: 0.6/0")
        Me._Text2_49.Visible = False
        '
        'Command41
        '
        Me.Command41.BackColor = System.Drawing.SystemColors.Control
        Me.Command41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command41.Image = CType(resources.GetObject("Command41.Image"), System.Drawing.Image)
        Me.Command41.Location = New System.Drawing.Point(183, 29)
        Me.Command41.Name = "Command41"
        Me.Command41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command41.Size = New System.Drawing.Size(24, 34)
        Me.Command41.TabIndex = 255
        Me.Command41.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command41, "Наборы команд")
        Me.Command41.UseVisualStyleBackColor = False
        '
        'Command40
        '
        Me.Command40.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(104, Byte), Integer))
        Me.Command40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command40.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command40.Location = New System.Drawing.Point(8, 318)
        Me.Command40.Name = "Command40"
        Me.Command40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command40.Size = New System.Drawing.Size(184, 24)
        Me.Command40.TabIndex = 251
        Me.Command40.Text = "Контакт с грунтом: Сваи - стойки"
        Me.ToolTip1.SetToolTip(Me.Command40, "Используется при расчете осадки по СП22.13330.2016")
        Me.Command40.UseVisualStyleBackColor = False
        '
        'Command43
        '
        Me.Command43.BackColor = System.Drawing.Color.Violet
        Me.Command43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command43.Location = New System.Drawing.Point(6, 204)
        Me.Command43.Name = "Command43"
        Me.Command43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command43.Size = New System.Drawing.Size(196, 23)
        Me.Command43.TabIndex = 256
        Me.Command43.Text = "Критическое сообщение!"
        Me.ToolTip1.SetToolTip(Me.Command43, "Дополнительная информация")
        Me.Command43.UseVisualStyleBackColor = False
        Me.Command43.Visible = False
        '
        'Command42
        '
        Me.Command42.BackColor = System.Drawing.SystemColors.Control
        Me.Command42.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command42.Image = CType(resources.GetObject("Command42.Image"), System.Drawing.Image)
        Me.Command42.Location = New System.Drawing.Point(171, 48)
        Me.Command42.Name = "Command42"
        Me.Command42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command42.Size = New System.Drawing.Size(24, 30)
        Me.Command42.TabIndex = 266
        Me.Command42.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command42, "Развернуть / Свернуть")
        Me.Command42.UseVisualStyleBackColor = False
        '
        'Command34
        '
        Me.Command34.BackColor = System.Drawing.SystemColors.Control
        Me.Command34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command34.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command34.Image = CType(resources.GetObject("Command34.Image"), System.Drawing.Image)
        Me.Command34.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Command34.Location = New System.Drawing.Point(114, 14)
        Me.Command34.Name = "Command34"
        Me.Command34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command34.Size = New System.Drawing.Size(57, 64)
        Me.Command34.TabIndex = 216
        Me.Command34.Text = "Редакция"
        Me.Command34.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command34, "Редактировать название марки")
        Me.Command34.UseVisualStyleBackColor = False
        '
        'Command33
        '
        Me.Command33.BackColor = System.Drawing.SystemColors.Control
        Me.Command33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command33.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command33.Image = CType(resources.GetObject("Command33.Image"), System.Drawing.Image)
        Me.Command33.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Command33.Location = New System.Drawing.Point(6, 14)
        Me.Command33.Name = "Command33"
        Me.Command33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command33.Size = New System.Drawing.Size(55, 64)
        Me.Command33.TabIndex = 215
        Me.Command33.Text = "Добавить"
        Me.Command33.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command33, "Добавить новую марку")
        Me.Command33.UseVisualStyleBackColor = False
        '
        'Command32
        '
        Me.Command32.BackColor = System.Drawing.SystemColors.Control
        Me.Command32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command32.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command32.Image = CType(resources.GetObject("Command32.Image"), System.Drawing.Image)
        Me.Command32.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Command32.Location = New System.Drawing.Point(61, 14)
        Me.Command32.Name = "Command32"
        Me.Command32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command32.Size = New System.Drawing.Size(53, 64)
        Me.Command32.TabIndex = 214
        Me.Command32.Text = "Удалить"
        Me.Command32.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command32, "Удалить текущую марку")
        Me.Command32.UseVisualStyleBackColor = False
        '
        '_Label18_6
        '
        Me._Label18_6.BackColor = System.Drawing.SystemColors.Control
        Me._Label18_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label18_6.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label18_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.SetIndex(Me._Label18_6, CType(6, Short))
        Me._Label18_6.Location = New System.Drawing.Point(6, 105)
        Me._Label18_6.Name = "_Label18_6"
        Me._Label18_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label18_6.Size = New System.Drawing.Size(51, 17)
        Me._Label18_6.TabIndex = 285
        Me._Label18_6.Text = "Ростверк :"
        Me._Label18_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me._Label18_6, "Размер оголовка/смещение, м")
        '
        '_Label18_5
        '
        Me._Label18_5.AutoSize = True
        Me._Label18_5.BackColor = System.Drawing.SystemColors.Control
        Me._Label18_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label18_5.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label18_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.SetIndex(Me._Label18_5, CType(5, Short))
        Me._Label18_5.Location = New System.Drawing.Point(11, 297)
        Me._Label18_5.Name = "_Label18_5"
        Me._Label18_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label18_5.Size = New System.Drawing.Size(135, 16)
        Me._Label18_5.TabIndex = 283
        Me._Label18_5.Text = "Точка зондирования :"
        Me._Label18_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me._Label18_5, "Размер оголовка/смещение, м")
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.SystemColors.Window
        Me.Label56.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label56.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label56.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label56.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label56.Location = New System.Drawing.Point(114, 679)
        Me.Label56.Name = "Label56"
        Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label56.Size = New System.Drawing.Size(103, 16)
        Me.Label56.TabIndex = 252
        Me.Label56.Text = "Gкраевое"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label56, "Gmax,y при MAX осадке")
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.SystemColors.Window
        Me.Label55.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label55.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label55.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label55.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label55.Location = New System.Drawing.Point(9, 679)
        Me.Label55.Name = "Label55"
        Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label55.Size = New System.Drawing.Size(103, 16)
        Me.Label55.TabIndex = 248
        Me.Label55.Text = "Gкраевое"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label55, "Gmax,x при MAX осадке")
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.SystemColors.Window
        Me.Label54.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label54.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label54.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label54.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label54.Location = New System.Drawing.Point(9, 696)
        Me.Label54.Name = "Label54"
        Me.Label54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label54.Size = New System.Drawing.Size(103, 16)
        Me.Label54.TabIndex = 247
        Me.Label54.Text = "Gсреднее"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label54, "Gсреднее при MAX осадке")
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.SystemColors.Window
        Me.Label53.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label53.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label53.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label53.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label53.Location = New System.Drawing.Point(114, 696)
        Me.Label53.Name = "Label53"
        Me.Label53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label53.Size = New System.Drawing.Size(103, 16)
        Me.Label53.TabIndex = 245
        Me.Label53.Text = "Gугловое"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label53, "Gугловое при MAX осадке")
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.SystemColors.Window
        Me.Label52.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label52.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label52.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label52.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label52.Location = New System.Drawing.Point(114, 643)
        Me.Label52.Name = "Label52"
        Me.Label52.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label52.Size = New System.Drawing.Size(104, 16)
        Me.Label52.TabIndex = 244
        Me.Label52.Text = "Rгрунта"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label52, "Rгрунта при MAX осадке")
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.SystemColors.Window
        Me.Label51.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label51.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label51.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label51.Location = New System.Drawing.Point(114, 661)
        Me.Label51.Name = "Label51"
        Me.Label51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label51.Size = New System.Drawing.Size(103, 16)
        Me.Label51.TabIndex = 242
        Me.Label51.Text = "Крен My"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label51, "MAХ крен My")
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.SystemColors.Window
        Me.Label50.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label50.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label50.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label50.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label50.Location = New System.Drawing.Point(9, 661)
        Me.Label50.Name = "Label50"
        Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label50.Size = New System.Drawing.Size(103, 16)
        Me.Label50.TabIndex = 241
        Me.Label50.Text = "Крен Мx"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label50, "MAХ крен Mx")
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.SystemColors.Window
        Me.Label49.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label49.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label49.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label49.Location = New System.Drawing.Point(9, 643)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label49.Size = New System.Drawing.Size(103, 16)
        Me.Label49.TabIndex = 240
        Me.Label49.Text = "МАХ Осадка"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label49, "MAX Осадка")
        '
        '_Command30_3
        '
        Me._Command30_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._Command30_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command30_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Command30_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command30.SetIndex(Me._Command30_3, CType(3, Short))
        Me._Command30_3.Location = New System.Drawing.Point(638, 55)
        Me._Command30_3.Name = "_Command30_3"
        Me._Command30_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command30_3.Size = New System.Drawing.Size(20, 23)
        Me._Command30_3.TabIndex = 273
        Me._Command30_3.Text = "P"
        Me.ToolTip1.SetToolTip(Me._Command30_3, "Редактировать базу")
        Me._Command30_3.UseVisualStyleBackColor = False
        '
        '_Command30_2
        '
        Me._Command30_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._Command30_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command30_2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Command30_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command30.SetIndex(Me._Command30_2, CType(2, Short))
        Me._Command30_2.Location = New System.Drawing.Point(618, 55)
        Me._Command30_2.Name = "_Command30_2"
        Me._Command30_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command30_2.Size = New System.Drawing.Size(20, 23)
        Me._Command30_2.TabIndex = 272
        Me._Command30_2.Text = "+"
        Me.ToolTip1.SetToolTip(Me._Command30_2, "Добавить базу")
        Me._Command30_2.UseVisualStyleBackColor = False
        '
        '_Command30_1
        '
        Me._Command30_1.BackColor = System.Drawing.Color.Green
        Me._Command30_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command30_1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Command30_1.ForeColor = System.Drawing.Color.White
        Me.Command30.SetIndex(Me._Command30_1, CType(1, Short))
        Me._Command30_1.Location = New System.Drawing.Point(612, 84)
        Me._Command30_1.Name = "_Command30_1"
        Me._Command30_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command30_1.Size = New System.Drawing.Size(42, 35)
        Me._Command30_1.TabIndex = 269
        Me._Command30_1.Text = "1"
        Me.ToolTip1.SetToolTip(Me._Command30_1, "Количество подколонников")
        Me._Command30_1.UseVisualStyleBackColor = False
        '
        'Command39
        '
        Me.Command39.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command39.Enabled = False
        Me.Command39.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command39.Location = New System.Drawing.Point(624, 10)
        Me.Command39.Name = "Command39"
        Me.Command39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command39.Size = New System.Drawing.Size(33, 41)
        Me.Command39.TabIndex = 236
        Me.Command39.Text = "К_№ XY"
        Me.ToolTip1.SetToolTip(Me.Command39, "Выполнить проверку плиты на выбранную комбинацию с отображением нагрузок на сваи" &
        "")
        Me.Command39.UseVisualStyleBackColor = False
        Me.Command39.Visible = False
        '
        'Command36
        '
        Me.Command36.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command36.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command36.Location = New System.Drawing.Point(624, 10)
        Me.Command36.Name = "Command36"
        Me.Command36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command36.Size = New System.Drawing.Size(33, 32)
        Me.Command36.TabIndex = 235
        Me.Command36.Text = "К_№"
        Me.ToolTip1.SetToolTip(Me.Command36, "Выполнить проверку плиты на выбранную комбинацию с отображением нагрузок на сваи" &
        "")
        Me.Command36.UseVisualStyleBackColor = False
        '
        'Check1
        '
        Me.Check1.BackColor = System.Drawing.SystemColors.Control
        Me.Check1.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(501, 28)
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()
    End Sub

#End Region
End Class

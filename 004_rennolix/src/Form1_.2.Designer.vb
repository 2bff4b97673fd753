Partial Class Form1_
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents Image1 As System.Windows.Forms.PictureBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Image4 As System.Windows.Forms.PictureBox
	Public WithEvents Image3 As System.Windows.Forms.PictureBox
	Public WithEvents Label3 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Text1 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents Text2 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents MenuItemGroup As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Public WithEvents InputBoxes As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents rferfr As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MenuSeparatorOne As System.Windows.Forms.ToolStripSeparator
	Public WithEvents ekdid1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ekdid2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents OptionsSeparator As System.Windows.Forms.ToolStripSeparator
	Public WithEvents SettingsMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents SettingsMenuItemOne As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents SettingsMenuItemTwo As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ExtraMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents GroupMenuItemOne As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents GroupMenuItemTwo As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents GroupMenuItemThree As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents GroupMenuItemFour As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents HelpMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
#End Region 
End Class

Partial Class MainForm2
    Inherits System.Windows.Forms.Form

    Public WithEvents ArmItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents SectionHeightMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents HeightMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents EmbedDepthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents IorjqwSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents m_rascheru As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ShItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents F0Item As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents W0Item As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents fwDGER As System.Windows.Forms.ToolStripSeparator
    Public WithEvents F1Item As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents W1Item As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents FgsgrSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents F2Item As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents W2Item As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ergergf As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
End Class

Partial Friend Class PileCapacityForm
    Inherits System.Windows.Forms.Form

    Public WithEvents AltHelpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Separator1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents dop_info As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Separator2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents CompressionMenu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents teoria As System.Windows.Forms.ToolStripMenuItem

    Public WithEvents MenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents otvetsoor As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Separator3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Separator4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Separator5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents lider As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Separator6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Separator7 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents m_tolsh_podsip As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Separator8 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Separator9 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MenuItem23 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem24 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem25 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Separator10 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MenuItem26 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem27 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem28 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem29 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem30 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem31 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem32 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ComparisonItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuItem34 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip

End Class

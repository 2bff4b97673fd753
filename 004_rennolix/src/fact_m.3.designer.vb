Partial Class fact_m
    Inherits System.Windows.Forms.Form

    Public WithEvents Combo2 As ComboBox
    Public WithEvents Combo3 As ComboBox
    Friend WithEvents m_copy As ToolStripMenuItem
    Friend WithEvents m_copy_img As ToolStripMenuItem
    Friend WithEvents m_copy_txt As ToolStripMenuItem
    Friend WithEvents PdbMenuItem As ToolStripMenuItem
    Friend WithEvents m_podl As ToolStripMenuItem
    Friend WithEvents m_podg As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents m_ved_kust As ToolStripMenuItem
    Friend WithEvents m_min_zadel As ToolStripMenuItem
    Friend WithEvents m_min_zad_check As ToolStripMenuItem
    Public WithEvents CheckBox1 As CheckBox
End Class

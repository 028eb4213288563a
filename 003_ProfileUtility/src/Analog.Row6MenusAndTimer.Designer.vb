Partial Class Analog
    Inherits System.Windows.Forms.Form

    Friend WithEvents UnitLbl62 As Label
    Friend WithEvents AinValueLbl62 As Label
    Friend WithEvents AInLbl62 As Label
    Friend WithEvents UnitLbl61 As Label
    Friend WithEvents AinValueLbl61 As Label
    Friend WithEvents AInLbl61 As Label
    Friend WithEvents F4TNameLbl As Label
    Friend WithEvents FontDialog1 as FontDialog

    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents EditMenu As ToolStripMenuItem
    Friend WithEvents FontMenu As ToolStripMenuItem
    Friend WithEvents SeparatorLine As ToolStripMenuItem

    Friend WithEvents SaveMenu As ToolStripMenuItem
    Friend WithEvents StartupMenu As ToolStripMenuItem
    Private WithEvents ResizeTimer As Timer
End Class

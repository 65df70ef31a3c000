Partial Public Class FrmNote
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents mnuEnableShowTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetShowtime As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' WithEvents binds Handles clauses here; assigning another Timer moves those handlers to it.
    ''' </summary>
    Friend WithEvents tmrShowTime As System.Windows.Forms.Timer
    Friend WithEvents mnuFlashCustom As System.Windows.Forms.ToolStripMenuItem

#End Region


End Class

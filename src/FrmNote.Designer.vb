Partial Class FrmNote
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLine As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLine2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pTitle As System.Windows.Forms.Panel
    Friend WithEvents pCentre As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents picClose As System.Windows.Forms.PictureBox
    Friend WithEvents picMinimize As System.Windows.Forms.PictureBox
    Friend WithEvents picLock As System.Windows.Forms.PictureBox
    Friend WithEvents ttToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ofDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents sfDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents fDialog As System.Windows.Forms.FontDialog
    Friend WithEvents cDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents mnuNewNote As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewClean As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuColour As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrChecker As System.Windows.Forms.Timer
    Friend WithEvents picSize As System.Windows.Forms.PictureBox
    Friend WithEvents pdPrintDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents mnuInsert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMonths As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWeekDays As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAlwaysOnTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWndOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStyle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuYellow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBlue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGrey As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPurple As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmTitle As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuLock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMinimize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClose2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWinshade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBold As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuItalic As System.Windows.Forms.ToolStripMenuItem

#End Region

End Class

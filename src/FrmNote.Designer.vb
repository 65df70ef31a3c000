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


    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmNote))
        Me.pTitle = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.picClose = New System.Windows.Forms.PictureBox
        Me.picMinimize = New System.Windows.Forms.PictureBox
        Me.picLock = New System.Windows.Forms.PictureBox
        Me.pCentre = New System.Windows.Forms.Panel
        Me.rtxtText = New RichTextBoxExtended
        Me.picSize = New System.Windows.Forms.PictureBox
        Me.pBottom = New System.Windows.Forms.Panel
        Me.cbBold = New System.Windows.Forms.CheckBox
        Me.cbItalic = New System.Windows.Forms.CheckBox
        Me.cbUnderline = New System.Windows.Forms.CheckBox
        Me.cbSize = New System.Windows.Forms.ComboBox
        Me.cbFont = New System.Windows.Forms.ComboBox
        Me.bColour = New System.Windows.Forms.Button
        Me.cmMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmTitle = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuNewSub = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNewNote = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNewClean = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSaveAsCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUndo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRedo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCut = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFindReplace = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormat = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFont = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuColour = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBold = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuItalic = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUnderline = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuStrikeout = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuIncreaseSize = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDecreaseSize = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAlignLeft = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAlignCenter = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAlignRight = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUppercase = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLowercase = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTitleCase = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToggleCase = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuInsert = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMonths = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWeekDays = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTime = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPicture = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuText = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuStyle = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuColourScheme = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuYellow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRed = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBlue = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGreen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGrey = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPurple = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCustom = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFlashingScheme = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFlashYellow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFlashRed = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFlashBlue = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFlashGreen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFlashGrey = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFlashPurple = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFlashCustom = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEnableFlashing = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTransparency = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuT10 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuT20 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuT30 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuT40 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuT50 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuT60 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuT70 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuT80 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuT90 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuT100 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuShowTime = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSetShowtime = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEnableShowTime = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAlwaysOnTop = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuShowEditPanel = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWndOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAddToRememberList = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuProperties = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDeleteNote = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditTitle = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLock = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMinimize = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWinshade = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHide = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuClose2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLine = New System.Windows.Forms.ToolStripSeparator
        Me.mnuLine2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator
        Me.tmrChecker = New System.Windows.Forms.Timer(Me.components)
        Me.tmrFlashing = New System.Windows.Forms.Timer(Me.components)
        Me.tmrShowTime = New System.Windows.Forms.Timer(Me.components)
        Me.ofDialog = New System.Windows.Forms.OpenFileDialog
        Me.sfDialog = New System.Windows.Forms.SaveFileDialog
        Me.fDialog = New System.Windows.Forms.FontDialog
        Me.cDialog = New System.Windows.Forms.ColorDialog
        Me.pDialog = New System.Windows.Forms.PrintDialog
        Me.pdPrintDoc = New System.Drawing.Printing.PrintDocument
        Me.ttToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.pTitle.SuspendLayout()
        Me.pCentre.SuspendLayout()
        Me.pBottom.SuspendLayout()
        Me.cmMenu.SuspendLayout()
        Me.cmTitle.SuspendLayout()
        Me.SuspendLayout()
        '
        'pTitle
        '
        Me.pTitle.Controls.Add(Me.picLock)
        Me.pTitle.Controls.Add(Me.picMinimize)
        Me.pTitle.Controls.Add(Me.picClose)
        Me.pTitle.Controls.Add(Me.lblTitle)
        Me.pTitle.Controls.Add(Me.txtTitle)
        Me.pTitle.ContextMenuStrip = Me.cmTitle
        Me.pTitle.Location = New System.Drawing.Point(0, 0)
        Me.pTitle.Name = "pTitle"
        Me.pTitle.Size = New System.Drawing.Size(264, 24)
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.ContextMenuStrip = Me.cmTitle
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(6, 5)
        Me.lblTitle.Name = "lblTitle"
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(4, 2)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(176, 20)
        Me.txtTitle.Visible = False
        '
        'picClose, picMinimize, picLock
        '
        Me.picClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picClose.Name = "picClose"
        Me.picClose.Image = CType(resources.GetObject("picClose.Image"), System.Drawing.Image)
        Me.picClose.Size = New System.Drawing.Size(16, 16)
        Me.ttToolTip.SetToolTip(Me.picClose, "Close")
        Me.picMinimize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMinimize.Name = "picMinimize"
        Me.picMinimize.Image = CType(resources.GetObject("picMinimize.Image"), System.Drawing.Image)
        Me.picMinimize.Size = New System.Drawing.Size(16, 16)
        Me.ttToolTip.SetToolTip(Me.picMinimize, "Minimize")
        Me.picLock.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLock.Name = "picLock"
        Me.picLock.Image = CType(resources.GetObject("picLock.Image"), System.Drawing.Image)
        Me.picLock.Size = New System.Drawing.Size(16, 16)
        Me.ttToolTip.SetToolTip(Me.picLock, "Lock")
        '
        'pCentre
        '
        Me.pCentre.Controls.Add(Me.rtxtText)
        Me.pCentre.Controls.Add(Me.pBottom)
        Me.pCentre.Controls.Add(Me.picSize)
        Me.pCentre.ContextMenuStrip = Me.cmMenu
        Me.pCentre.Location = New System.Drawing.Point(0, 24)
        Me.pCentre.Name = "pCentre"
        Me.pCentre.Size = New System.Drawing.Size(264, 224)
        '
        'rtxtText
        '
        Me.rtxtText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtText.ContextMenuStrip = Me.cmMenu
        Me.rtxtText.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.rtxtText.Location = New System.Drawing.Point(4, 4)
        Me.rtxtText.Name = "rtxtText"
        Me.rtxtText.Size = New System.Drawing.Size(256, 194)
        '
        'picSize
        '
        Me.picSize.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.picSize.Name = "picSize"
        Me.picSize.Image = CType(resources.GetObject("picSize.Image"), System.Drawing.Image)
        Me.picSize.Size = New System.Drawing.Size(16, 16)
        '
        'pBottom - the edit panel
        '
        Me.pBottom.Controls.Add(Me.cbBold)
        Me.pBottom.Controls.Add(Me.cbItalic)
        Me.pBottom.Controls.Add(Me.cbUnderline)
        Me.pBottom.Controls.Add(Me.cbSize)
        Me.pBottom.Controls.Add(Me.cbFont)
        Me.pBottom.Controls.Add(Me.bColour)
        Me.pBottom.ContextMenuStrip = Me.cmMenu
        Me.pBottom.Location = New System.Drawing.Point(0, 198)
        Me.pBottom.Name = "pBottom"
        Me.pBottom.Size = New System.Drawing.Size(243, 26)
        Me.pBottom.Visible = False
        Me.cbBold.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbBold.ContextMenuStrip = Me.cmMenu
        Me.cbBold.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cbBold.Location = New System.Drawing.Point(4, 2)
        Me.cbBold.Size = New System.Drawing.Size(22, 22)
        Me.cbBold.Text = "B"
        Me.cbItalic.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbItalic.ContextMenuStrip = Me.cmMenu
        Me.cbItalic.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
        Me.cbItalic.Location = New System.Drawing.Point(28, 2)
        Me.cbItalic.Size = New System.Drawing.Size(22, 22)
        Me.cbItalic.Text = "I"
        Me.cbUnderline.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbUnderline.ContextMenuStrip = Me.cmMenu
        Me.cbUnderline.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline)
        Me.cbUnderline.Location = New System.Drawing.Point(52, 2)
        Me.cbUnderline.Size = New System.Drawing.Size(22, 22)
        Me.cbUnderline.Text = "U"
        Me.cbSize.ContextMenuStrip = Me.cmMenu
        Me.cbSize.Location = New System.Drawing.Point(78, 2)
        Me.cbSize.Size = New System.Drawing.Size(40, 21)
        Me.cbFont.ContextMenuStrip = Me.cmMenu
        Me.cbFont.Location = New System.Drawing.Point(122, 2)
        Me.cbFont.Size = New System.Drawing.Size(85, 21)
        Me.bColour.ContextMenuStrip = Me.cmMenu
        Me.bColour.Location = New System.Drawing.Point(215, 2)
        Me.bColour.Size = New System.Drawing.Size(22, 22)
        Me.bColour.Text = "C"
        Me.ttToolTip.SetToolTip(Me.bColour, "Colour")
        '
        'cmMenu
        '
        Me.cmMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewSub, Me.mnuOpen, Me.ToolStripMenuItem1, Me.mnuSave, Me.mnuSaveAs, Me.mnuSaveAsCopy, Me.ToolStripMenuItem2, Me.mnuPrint, Me.ToolStripMenuItem3, Me.mnuEdit, Me.mnuFormat, Me.mnuInsert, Me.mnuStyle, Me.mnuOptions, Me.ToolStripMenuItem17, Me.ToolStripMenuItem4, Me.mnuClose})
        Me.cmMenu.Name = "cmMenu"
        Me.mnuNewSub.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewNote, Me.mnuNewClean})
        Me.mnuNewSub.Text = "&New"
        Me.mnuNewNote.Text = "New &Note"
        Me.mnuNewClean.Text = "New &Clean Note"
        Me.mnuOpen.Text = "&Open..."
        Me.mnuSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuSave.Text = "&Save"
        Me.mnuSaveAs.Text = "Save &As..."
        Me.mnuSaveAsCopy.Text = "Save As &Copy..."
        Me.mnuPrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuPrint.Text = "&Print..."
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUndo, Me.mnuRedo, Me.ToolStripMenuItem5, Me.mnuCut, Me.mnuCopy, Me.mnuPaste, Me.ToolStripMenuItem6, Me.mnuSelectAll, Me.mnuFindReplace})
        Me.mnuEdit.Text = "&Edit"
        Me.mnuUndo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.mnuUndo.Text = "&Undo"
        Me.mnuRedo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.mnuRedo.Text = "&Redo"
        Me.mnuCut.Text = "Cu&t"
        Me.mnuCopy.Text = "&Copy"
        Me.mnuPaste.Text = "&Paste"
        Me.mnuSelectAll.Text = "Select &All"
        Me.mnuFindReplace.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnuFindReplace.Text = "&Find && Replace..."
        Me.mnuFormat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFont, Me.mnuColour, Me.ToolStripMenuItem7, Me.mnuBold, Me.mnuItalic, Me.mnuUnderline, Me.mnuStrikeout, Me.ToolStripMenuItem8, Me.mnuIncreaseSize, Me.mnuDecreaseSize, Me.ToolStripMenuItem9, Me.mnuAlignLeft, Me.mnuAlignCenter, Me.mnuAlignRight, Me.ToolStripMenuItem10, Me.ToolStripMenuItem12})
        Me.mnuFormat.Text = "F&ormat"
        Me.mnuFont.Text = "&Font..."
        Me.mnuColour.Text = "&Colour..."
        Me.mnuBold.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.mnuBold.Text = "&Bold"
        Me.mnuItalic.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.mnuItalic.Text = "&Italic"
        Me.mnuUnderline.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.mnuUnderline.Text = "&Underline"
        Me.mnuStrikeout.Text = "&Strikeout"
        Me.mnuIncreaseSize.Text = "&Bigger"
        Me.mnuDecreaseSize.Text = "&Smaller"
        Me.mnuAlignLeft.Text = "Align &Left"
        Me.mnuAlignCenter.Text = "Align &Centre"
        Me.mnuAlignRight.Text = "Align &Right"
        Me.ToolStripMenuItem12.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUppercase, Me.mnuLowercase, Me.mnuTitleCase, Me.mnuToggleCase})
        Me.ToolStripMenuItem12.Text = "C&hange Case"
        Me.mnuUppercase.Text = "&UPPER CASE"
        Me.mnuLowercase.Text = "&lower case"
        Me.mnuTitleCase.Text = "&Title Case"
        Me.mnuToggleCase.Text = "t&OGGLE cASE"
        Me.mnuInsert.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMonths, Me.mnuWeekDays, Me.ToolStripMenuItem11, Me.mnuTime, Me.mnuDate, Me.ToolStripMenuItem13, Me.mnuPicture, Me.mnuText})
        Me.mnuInsert.Text = "&Insert"
        Me.mnuMonths.Text = "&Months"
        Me.mnuWeekDays.Text = "&Week Days"
        Me.mnuTime.Text = "&Time"
        Me.mnuDate.Text = "&Date"
        Me.mnuPicture.Text = "&Picture..."
        Me.mnuText.Text = "Te&xt From File..."
        Me.mnuStyle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuColourScheme, Me.mnuFlashingScheme, Me.mnuTransparency, Me.mnuShowTime})
        Me.mnuStyle.Text = "&Style"
        Me.mnuColourScheme.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuYellow, Me.mnuRed, Me.mnuBlue, Me.mnuGreen, Me.mnuGrey, Me.mnuPurple, Me.ToolStripMenuItem14, Me.mnuCustom})
        Me.mnuColourScheme.Text = "&Colour Scheme"
        Me.mnuYellow.Text = "&Yellow"
        Me.mnuRed.Text = "&Red"
        Me.mnuBlue.Text = "&Blue"
        Me.mnuGreen.Text = "&Green"
        Me.mnuGrey.Text = "Gr&ey"
        Me.mnuPurple.Text = "&Purple"
        Me.mnuCustom.Text = "&Custom..."
        Me.mnuFlashingScheme.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFlashYellow, Me.mnuFlashRed, Me.mnuFlashBlue, Me.mnuFlashGreen, Me.mnuFlashGrey, Me.mnuFlashPurple, Me.mnuFlashCustom, Me.ToolStripMenuItem15, Me.mnuEnableFlashing})
        Me.mnuFlashingScheme.Text = "&Flashing"
        Me.mnuFlashYellow.Text = "&Yellow"
        Me.mnuFlashRed.Text = "&Red"
        Me.mnuFlashBlue.Text = "&Blue"
        Me.mnuFlashGreen.Text = "&Green"
        Me.mnuFlashGrey.Text = "Gr&ey"
        Me.mnuFlashPurple.Text = "&Purple"
        Me.mnuFlashCustom.Text = "&Custom..."
        Me.mnuEnableFlashing.Text = "&Enable Flashing"
        Me.mnuTransparency.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuT10, Me.mnuT20, Me.mnuT30, Me.mnuT40, Me.mnuT50, Me.mnuT60, Me.mnuT70, Me.mnuT80, Me.mnuT90, Me.mnuT100})
        Me.mnuTransparency.Text = "&Transparency"
        Me.mnuT10.Text = "10%"
        Me.mnuT20.Text = "20%"
        Me.mnuT30.Text = "30%"
        Me.mnuT40.Text = "40%"
        Me.mnuT50.Text = "50%"
        Me.mnuT60.Text = "60%"
        Me.mnuT70.Text = "70%"
        Me.mnuT80.Text = "80%"
        Me.mnuT90.Text = "90%"
        Me.mnuT100.Text = "100%"
        Me.mnuShowTime.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSetShowtime, Me.mnuEnableShowTime})
        Me.mnuShowTime.Text = "Show &Time"
        Me.mnuSetShowtime.Text = "&Set Show Time..."
        Me.mnuEnableShowTime.Text = "&Enable Show Time"
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAlwaysOnTop, Me.mnuShowEditPanel, Me.mnuWndOptions})
        Me.mnuOptions.Text = "O&ptions"
        Me.mnuAlwaysOnTop.Text = "&Always On Top"
        Me.mnuShowEditPanel.Text = "Show &Edit Panel"
        Me.mnuWndOptions.Text = "&Options..."
        Me.ToolStripMenuItem17.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddToRememberList, Me.mnuProperties, Me.mnuDeleteNote})
        Me.ToolStripMenuItem17.Text = "N&ote"
        Me.mnuAddToRememberList.Text = "Add To &Remember List"
        Me.mnuProperties.Text = "&Properties..."
        Me.mnuDeleteNote.Text = "&Delete Note..."
        Me.mnuClose.Text = "&Close"
        '
        'cmTitle
        '
        Me.cmTitle.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditTitle, Me.mnuLine, Me.mnuLock, Me.mnuMinimize, Me.mnuWinshade, Me.mnuHide, Me.mnuLine2, Me.mnuClose2})
        Me.cmTitle.Name = "cmTitle"
        Me.mnuEditTitle.Text = "&Edit Title..."
        Me.mnuLock.Text = "&Lock..."
        Me.mnuMinimize.Text = "&Minimize"
        Me.mnuWinshade.Text = "&Winshade..."
        Me.mnuHide.Text = "&Hide"
        Me.mnuClose2.Text = "&Close"
        '
        'Timers
        '
        Me.tmrChecker.Interval = 250
        Me.tmrFlashing.Interval = 500
        Me.tmrShowTime.Interval = 500
        '
        'FrmNote
        '
        Me.ClientSize = New System.Drawing.Size(264, 248)
        Me.Controls.Add(Me.pCentre)
        Me.Controls.Add(Me.pTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmNote"
        Me.pTitle.ResumeLayout(False)
        Me.pTitle.PerformLayout()
        Me.pCentre.ResumeLayout(False)
        Me.pBottom.ResumeLayout(False)
        Me.cmMenu.ResumeLayout(False)
        Me.cmTitle.ResumeLayout(False)
        Me.ResumeLayout(False)

        ' Not joined by Handles clauses in the partial files.
        AddHandler Me.rtxtText.TextChanged, AddressOf Me.rtxtText_TextChanged
        AddHandler Me.rtxtText.MouseDown, AddressOf Me.rtxtText_MouseDown
    End Sub

#End Region

End Class

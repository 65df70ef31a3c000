Partial Class FrmOptions
    Inherits System.Windows.Forms.Form

    Friend WithEvents CtlWidthLine5 As PinNotes.ctlWidthLine
    Friend WithEvents chkShowTooltips As System.Windows.Forms.CheckBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Ctl3DPanel1 As ctl3DPanel
    Friend WithEvents rbYellow As System.Windows.Forms.RadioButton
    Friend WithEvents rbRed As System.Windows.Forms.RadioButton
    Friend WithEvents rbBlue As System.Windows.Forms.RadioButton
    Friend WithEvents rbGreen As System.Windows.Forms.RadioButton
    Friend WithEvents rbGrey As System.Windows.Forms.RadioButton
    Friend WithEvents rbPurple As System.Windows.Forms.RadioButton
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents chkNoteAlwaysOnTop As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowEditPanel As System.Windows.Forms.CheckBox
    Friend WithEvents chkMainWindowAlwaysOnTop As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents chkShowStatusBar As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowButtons As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowOnTaskBar As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkClearUndo As System.Windows.Forms.CheckBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Ctl3DPanel3 As ctl3DPanel
    Friend WithEvents Ctl3DPanel4 As ctl3DPanel
    Friend WithEvents Ctl3DPanel5 As ctl3DPanel
    Friend WithEvents Ctl3DPanel6 As ctl3DPanel
    Friend WithEvents Ctl3DPanel7 As ctl3DPanel
    Friend WithEvents Ctl3DPanel8 As ctl3DPanel
    Friend WithEvents lblNoteWindowSettings As System.Windows.Forms.Label
    Friend WithEvents lblMainWindowSettings As System.Windows.Forms.Label
    Friend WithEvents lblRecentFilenames As System.Windows.Forms.Label
    Friend WithEvents lblGeneralSettings As System.Windows.Forms.Label
    Friend WithEvents pNoteWindowSettings As System.Windows.Forms.Panel
    Friend WithEvents pMainWindowSettings As System.Windows.Forms.Panel
    Friend WithEvents pGeneralSettings As System.Windows.Forms.Panel
    Friend WithEvents pRecentFilenames As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents bResetRecentFilenames As System.Windows.Forms.Button
    Friend WithEvents CtlWidthLine1 As ctlWidthLine
    Friend WithEvents bApply As System.Windows.Forms.Button
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents CtlWidthLine2 As ctlWidthLine
    Friend WithEvents chkLoadNotesOnStartUp As System.Windows.Forms.CheckBox
    Friend WithEvents CtlWidthLine3 As ctlWidthLine
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rbLoadNormally As System.Windows.Forms.RadioButton
    Friend WithEvents rbLoadInToSystemTray As System.Windows.Forms.RadioButton
    Friend WithEvents rbLoadMinimized As System.Windows.Forms.RadioButton
    Friend WithEvents chkShowColumnHeaders As System.Windows.Forms.CheckBox
    Friend WithEvents pStyle As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rbT100 As System.Windows.Forms.RadioButton
    Friend WithEvents rbT90 As System.Windows.Forms.RadioButton
    Friend WithEvents rbT80 As System.Windows.Forms.RadioButton
    Friend WithEvents rbT70 As System.Windows.Forms.RadioButton
    Friend WithEvents rbT60 As System.Windows.Forms.RadioButton
    Friend WithEvents rbT50 As System.Windows.Forms.RadioButton
    Friend WithEvents rbT40 As System.Windows.Forms.RadioButton
    Friend WithEvents rbT30 As System.Windows.Forms.RadioButton
    Friend WithEvents rbT20 As System.Windows.Forms.RadioButton
    Friend WithEvents rbT10 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rbFlashBlue As System.Windows.Forms.RadioButton
    Friend WithEvents rbFlashGreen As System.Windows.Forms.RadioButton
    Friend WithEvents rbFlashYellow As System.Windows.Forms.RadioButton
    Friend WithEvents rbFlashGrey As System.Windows.Forms.RadioButton
    Friend WithEvents rbFlashPurple As System.Windows.Forms.RadioButton
    Friend WithEvents rbFlashRed As System.Windows.Forms.RadioButton
    Friend WithEvents pTitle As System.Windows.Forms.Panel
    Friend WithEvents picClose As System.Windows.Forms.PictureBox
    Friend WithEvents pCentre As System.Windows.Forms.Panel
    Friend WithEvents lblMainTitle As System.Windows.Forms.Label
    Friend WithEvents ttToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents CtlWidthLine4 As ctlWidthLine
    Friend WithEvents chkShowConfirmation As System.Windows.Forms.CheckBox
    Friend WithEvents lblDialogSettings As System.Windows.Forms.Label
    Friend WithEvents Ctl3DPanel2 As ctl3DPanel
    Friend WithEvents pDialogSettings As System.Windows.Forms.Panel
    Friend WithEvents picTitleColour As System.Windows.Forms.PictureBox
    Friend WithEvents picBodyColour As System.Windows.Forms.PictureBox
    Friend WithEvents llSelectTitleColour As System.Windows.Forms.LinkLabel
    Friend WithEvents llSelectBodyColour As System.Windows.Forms.LinkLabel
    Friend WithEvents cDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents bDefaults As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOptions))
        Me.lblTitle = New System.Windows.Forms.Label
        Me.Ctl3DPanel1 = New PinNotes.ctl3DPanel
        Me.chkNoteAlwaysOnTop = New System.Windows.Forms.CheckBox
        Me.chkShowEditPanel = New System.Windows.Forms.CheckBox
        Me.rbYellow = New System.Windows.Forms.RadioButton
        Me.rbRed = New System.Windows.Forms.RadioButton
        Me.rbBlue = New System.Windows.Forms.RadioButton
        Me.rbGreen = New System.Windows.Forms.RadioButton
        Me.rbGrey = New System.Windows.Forms.RadioButton
        Me.rbPurple = New System.Windows.Forms.RadioButton
        Me.chkMainWindowAlwaysOnTop = New System.Windows.Forms.CheckBox
        Me.bOK = New System.Windows.Forms.Button
        Me.bApply = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtNotes = New System.Windows.Forms.TextBox
        Me.chkShowStatusBar = New System.Windows.Forms.CheckBox
        Me.chkShowButtons = New System.Windows.Forms.CheckBox
        Me.chkShowOnTaskBar = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkClearUndo = New System.Windows.Forms.CheckBox
        Me.Ctl3DPanel3 = New PinNotes.ctl3DPanel
        Me.Ctl3DPanel4 = New PinNotes.ctl3DPanel
        Me.Ctl3DPanel5 = New PinNotes.ctl3DPanel
        Me.Ctl3DPanel6 = New PinNotes.ctl3DPanel
        Me.Ctl3DPanel7 = New PinNotes.ctl3DPanel
        Me.Ctl3DPanel8 = New PinNotes.ctl3DPanel
        Me.lblNoteWindowSettings = New System.Windows.Forms.Label
        Me.lblMainWindowSettings = New System.Windows.Forms.Label
        Me.lblRecentFilenames = New System.Windows.Forms.Label
        Me.lblGeneralSettings = New System.Windows.Forms.Label
        Me.pNoteWindowSettings = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.rbFlashBlue = New System.Windows.Forms.RadioButton
        Me.rbFlashGreen = New System.Windows.Forms.RadioButton
        Me.rbFlashYellow = New System.Windows.Forms.RadioButton
        Me.rbFlashGrey = New System.Windows.Forms.RadioButton
        Me.rbFlashPurple = New System.Windows.Forms.RadioButton
        Me.rbFlashRed = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rbT100 = New System.Windows.Forms.RadioButton
        Me.rbT90 = New System.Windows.Forms.RadioButton
        Me.rbT80 = New System.Windows.Forms.RadioButton
        Me.rbT70 = New System.Windows.Forms.RadioButton
        Me.rbT60 = New System.Windows.Forms.RadioButton
        Me.rbT50 = New System.Windows.Forms.RadioButton
        Me.rbT40 = New System.Windows.Forms.RadioButton
        Me.rbT30 = New System.Windows.Forms.RadioButton
        Me.rbT20 = New System.Windows.Forms.RadioButton
        Me.rbT10 = New System.Windows.Forms.RadioButton
        Me.pStyle = New System.Windows.Forms.Panel
        Me.pMainWindowSettings = New System.Windows.Forms.Panel
        Me.chkShowConfirmation = New System.Windows.Forms.CheckBox
        Me.CtlWidthLine4 = New PinNotes.ctlWidthLine
        Me.chkShowColumnHeaders = New System.Windows.Forms.CheckBox
        Me.rbLoadMinimized = New System.Windows.Forms.RadioButton
        Me.rbLoadInToSystemTray = New System.Windows.Forms.RadioButton
        Me.rbLoadNormally = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.CtlWidthLine3 = New PinNotes.ctlWidthLine
        Me.chkLoadNotesOnStartUp = New System.Windows.Forms.CheckBox
        Me.CtlWidthLine2 = New PinNotes.ctlWidthLine
        Me.pGeneralSettings = New System.Windows.Forms.Panel
        Me.CtlWidthLine5 = New PinNotes.ctlWidthLine
        Me.chkShowTooltips = New System.Windows.Forms.CheckBox
        Me.pRecentFilenames = New System.Windows.Forms.Panel
        Me.bResetRecentFilenames = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.CtlWidthLine1 = New PinNotes.ctlWidthLine
        Me.pTitle = New System.Windows.Forms.Panel
        Me.picClose = New System.Windows.Forms.PictureBox
        Me.lblMainTitle = New System.Windows.Forms.Label
        Me.pCentre = New System.Windows.Forms.Panel
        Me.lblDialogSettings = New System.Windows.Forms.Label
        Me.Ctl3DPanel2 = New PinNotes.ctl3DPanel
        Me.pDialogSettings = New System.Windows.Forms.Panel
        Me.bDefaults = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.picTitleColour = New System.Windows.Forms.PictureBox
        Me.picBodyColour = New System.Windows.Forms.PictureBox
        Me.llSelectTitleColour = New System.Windows.Forms.LinkLabel
        Me.llSelectBodyColour = New System.Windows.Forms.LinkLabel
        Me.ttToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.cDialog = New System.Windows.Forms.ColorDialog
        Me.pNoteWindowSettings.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pStyle.SuspendLayout()
        Me.pMainWindowSettings.SuspendLayout()
        Me.pGeneralSettings.SuspendLayout()
        Me.pRecentFilenames.SuspendLayout()
        Me.pTitle.SuspendLayout()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pCentre.SuspendLayout()
        Me.pDialogSettings.SuspendLayout()
        CType(Me.picTitleColour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBodyColour, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(216, 20)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(75, 13)
        Me.lblTitle.TabIndex = 25
        Me.lblTitle.Text = "Note settings:"
        '
        'Ctl3DPanel1
        '
        Me.Ctl3DPanel1.Location = New System.Drawing.Point(208, 16)
        Me.Ctl3DPanel1.Name = "Ctl3DPanel1"
        Me.Ctl3DPanel1.Size = New System.Drawing.Size(392, 24)
        Me.Ctl3DPanel1.TabIndex = 26
        Me.Ctl3DPanel1.TabStop = False
        '
        'chkNoteAlwaysOnTop
        '
        Me.chkNoteAlwaysOnTop.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkNoteAlwaysOnTop.Location = New System.Drawing.Point(8, 8)
        Me.chkNoteAlwaysOnTop.Name = "chkNoteAlwaysOnTop"
        Me.chkNoteAlwaysOnTop.Size = New System.Drawing.Size(376, 16)
        Me.chkNoteAlwaysOnTop.TabIndex = 0
        Me.chkNoteAlwaysOnTop.TabStop = False
        Me.chkNoteAlwaysOnTop.Text = "Note windows are Always On Top when loaded..."
        '
        'chkShowEditPanel
        '
        Me.chkShowEditPanel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkShowEditPanel.Location = New System.Drawing.Point(8, 24)
        Me.chkShowEditPanel.Name = "chkShowEditPanel"
        Me.chkShowEditPanel.Size = New System.Drawing.Size(376, 16)
        Me.chkShowEditPanel.TabIndex = 1
        Me.chkShowEditPanel.TabStop = False
        Me.chkShowEditPanel.Text = "The Editing Panel should be shown on startup as default..."
        '
        'rbYellow
        '
        Me.rbYellow.Checked = True
        Me.rbYellow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbYellow.Location = New System.Drawing.Point(0, 0)
        Me.rbYellow.Name = "rbYellow"
        Me.rbYellow.Size = New System.Drawing.Size(152, 16)
        Me.rbYellow.TabIndex = 4
        Me.rbYellow.TabStop = True
        Me.rbYellow.Text = "Default style:  Yellow"
        '
        'rbRed
        '
        Me.rbRed.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbRed.Location = New System.Drawing.Point(0, 16)
        Me.rbRed.Name = "rbRed"
        Me.rbRed.Size = New System.Drawing.Size(152, 16)
        Me.rbRed.TabIndex = 5
        Me.rbRed.Text = "Default style:  Red"
        '
        'rbBlue
        '
        Me.rbBlue.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbBlue.Location = New System.Drawing.Point(0, 32)
        Me.rbBlue.Name = "rbBlue"
        Me.rbBlue.Size = New System.Drawing.Size(152, 16)
        Me.rbBlue.TabIndex = 6
        Me.rbBlue.Text = "Default style:  Blue"
        '
        'rbGreen
        '
        Me.rbGreen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbGreen.Location = New System.Drawing.Point(0, 48)
        Me.rbGreen.Name = "rbGreen"
        Me.rbGreen.Size = New System.Drawing.Size(152, 16)
        Me.rbGreen.TabIndex = 7
        Me.rbGreen.Text = "Default style:  Green"
        '
        'rbGrey
        '
        Me.rbGrey.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbGrey.Location = New System.Drawing.Point(0, 64)
        Me.rbGrey.Name = "rbGrey"
        Me.rbGrey.Size = New System.Drawing.Size(152, 16)
        Me.rbGrey.TabIndex = 8
        Me.rbGrey.Text = "Default style:  Grey"
        '
        'rbPurple
        '
        Me.rbPurple.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbPurple.Location = New System.Drawing.Point(0, 80)
        Me.rbPurple.Name = "rbPurple"
        Me.rbPurple.Size = New System.Drawing.Size(152, 16)
        Me.rbPurple.TabIndex = 9
        Me.rbPurple.Text = "Default style:  Purple"
        '
        'chkMainWindowAlwaysOnTop
        '
        Me.chkMainWindowAlwaysOnTop.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkMainWindowAlwaysOnTop.Location = New System.Drawing.Point(8, 8)
        Me.chkMainWindowAlwaysOnTop.Name = "chkMainWindowAlwaysOnTop"
        Me.chkMainWindowAlwaysOnTop.Size = New System.Drawing.Size(376, 16)
        Me.chkMainWindowAlwaysOnTop.TabIndex = 11
        Me.chkMainWindowAlwaysOnTop.TabStop = False
        Me.chkMainWindowAlwaysOnTop.Text = "Make the main window Always On Top..."
        '
        'bOK
        '
        Me.bOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bOK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.bOK.Location = New System.Drawing.Point(368, 416)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(72, 24)
        Me.bOK.TabIndex = 16
        Me.bOK.Text = "&OK"
        '
        'bApply
        '
        Me.bApply.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bApply.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.bApply.Location = New System.Drawing.Point(528, 416)
        Me.bApply.Name = "bApply"
        Me.bApply.Size = New System.Drawing.Size(72, 24)
        Me.bApply.TabIndex = 15
        Me.bApply.Text = "&Apply"
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdClose.Location = New System.Drawing.Point(448, 416)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(72, 24)
        Me.cmdClose.TabIndex = 17
        Me.cmdClose.Text = "&Close"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(137, 13)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Maximum number of notes:"
        '
        'txtNotes
        '
        Me.txtNotes.Location = New System.Drawing.Point(160, 8)
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(40, 21)
        Me.txtNotes.TabIndex = 10
        Me.txtNotes.TabStop = False
        '
        'chkShowStatusBar
        '
        Me.chkShowStatusBar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkShowStatusBar.Location = New System.Drawing.Point(8, 40)
        Me.chkShowStatusBar.Name = "chkShowStatusBar"
        Me.chkShowStatusBar.Size = New System.Drawing.Size(376, 16)
        Me.chkShowStatusBar.TabIndex = 13
        Me.chkShowStatusBar.TabStop = False
        Me.chkShowStatusBar.Text = "Show the Status Bar at the bottom of the window..."
        '
        'chkShowButtons
        '
        Me.chkShowButtons.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkShowButtons.Location = New System.Drawing.Point(8, 24)
        Me.chkShowButtons.Name = "chkShowButtons"
        Me.chkShowButtons.Size = New System.Drawing.Size(376, 16)
        Me.chkShowButtons.TabIndex = 12
        Me.chkShowButtons.TabStop = False
        Me.chkShowButtons.Text = "Show the main control buttons on the main window..."
        '
        'chkShowOnTaskBar
        '
        Me.chkShowOnTaskBar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkShowOnTaskBar.Location = New System.Drawing.Point(8, 40)
        Me.chkShowOnTaskBar.Name = "chkShowOnTaskBar"
        Me.chkShowOnTaskBar.Size = New System.Drawing.Size(376, 16)
        Me.chkShowOnTaskBar.TabIndex = 2
        Me.chkShowOnTaskBar.TabStop = False
        Me.chkShowOnTaskBar.Text = "Show the note windows on the Taskbar..."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(24, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(248, 13)
        Me.Label4.TabIndex = 41
        Me.Label4.Text = "(Note windows that are open will also be updated)"
        '
        'chkClearUndo
        '
        Me.chkClearUndo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkClearUndo.Location = New System.Drawing.Point(8, 80)
        Me.chkClearUndo.Name = "chkClearUndo"
        Me.chkClearUndo.Size = New System.Drawing.Size(376, 16)
        Me.chkClearUndo.TabIndex = 3
        Me.chkClearUndo.TabStop = False
        Me.chkClearUndo.Text = "Clear the undo/redo stack of a note window once its saved..."
        '
        'Ctl3DPanel3
        '
        Me.Ctl3DPanel3.Location = New System.Drawing.Point(16, 16)
        Me.Ctl3DPanel3.Name = "Ctl3DPanel3"
        Me.Ctl3DPanel3.Size = New System.Drawing.Size(176, 24)
        Me.Ctl3DPanel3.TabIndex = 42
        Me.Ctl3DPanel3.TabStop = False
        '
        'Ctl3DPanel4
        '
        Me.Ctl3DPanel4.Location = New System.Drawing.Point(16, 40)
        Me.Ctl3DPanel4.Name = "Ctl3DPanel4"
        Me.Ctl3DPanel4.Size = New System.Drawing.Size(176, 24)
        Me.Ctl3DPanel4.TabIndex = 43
        Me.Ctl3DPanel4.TabStop = False
        '
        'Ctl3DPanel5
        '
        Me.Ctl3DPanel5.Location = New System.Drawing.Point(16, 64)
        Me.Ctl3DPanel5.Name = "Ctl3DPanel5"
        Me.Ctl3DPanel5.Size = New System.Drawing.Size(176, 24)
        Me.Ctl3DPanel5.TabIndex = 44
        Me.Ctl3DPanel5.TabStop = False
        '
        'Ctl3DPanel6
        '
        Me.Ctl3DPanel6.Location = New System.Drawing.Point(16, 88)
        Me.Ctl3DPanel6.Name = "Ctl3DPanel6"
        Me.Ctl3DPanel6.Size = New System.Drawing.Size(176, 24)
        Me.Ctl3DPanel6.TabIndex = 45
        Me.Ctl3DPanel6.TabStop = False
        '
        'Ctl3DPanel7
        '
        Me.Ctl3DPanel7.Location = New System.Drawing.Point(16, 112)
        Me.Ctl3DPanel7.Name = "Ctl3DPanel7"
        Me.Ctl3DPanel7.Size = New System.Drawing.Size(176, 24)
        Me.Ctl3DPanel7.TabIndex = 46
        Me.Ctl3DPanel7.TabStop = False
        '
        'Ctl3DPanel8
        '
        Me.Ctl3DPanel8.Location = New System.Drawing.Point(16, 160)
        Me.Ctl3DPanel8.Name = "Ctl3DPanel8"
        Me.Ctl3DPanel8.Size = New System.Drawing.Size(176, 240)
        Me.Ctl3DPanel8.TabIndex = 47
        Me.Ctl3DPanel8.TabStop = False
        '
        'lblNoteWindowSettings
        '
        Me.lblNoteWindowSettings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNoteWindowSettings.Location = New System.Drawing.Point(24, 44)
        Me.lblNoteWindowSettings.Name = "lblNoteWindowSettings"
        Me.lblNoteWindowSettings.Size = New System.Drawing.Size(160, 16)
        Me.lblNoteWindowSettings.TabIndex = 48
        Me.lblNoteWindowSettings.Text = "Note window settings »"
        Me.lblNoteWindowSettings.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMainWindowSettings
        '
        Me.lblMainWindowSettings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMainWindowSettings.Location = New System.Drawing.Point(24, 68)
        Me.lblMainWindowSettings.Name = "lblMainWindowSettings"
        Me.lblMainWindowSettings.Size = New System.Drawing.Size(160, 16)
        Me.lblMainWindowSettings.TabIndex = 49
        Me.lblMainWindowSettings.Text = "Main window settings »"
        Me.lblMainWindowSettings.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRecentFilenames
        '
        Me.lblRecentFilenames.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRecentFilenames.Location = New System.Drawing.Point(24, 92)
        Me.lblRecentFilenames.Name = "lblRecentFilenames"
        Me.lblRecentFilenames.Size = New System.Drawing.Size(160, 16)
        Me.lblRecentFilenames.TabIndex = 50
        Me.lblRecentFilenames.Text = "Recent filenames »"
        Me.lblRecentFilenames.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblGeneralSettings
        '
        Me.lblGeneralSettings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblGeneralSettings.Location = New System.Drawing.Point(24, 116)
        Me.lblGeneralSettings.Name = "lblGeneralSettings"
        Me.lblGeneralSettings.Size = New System.Drawing.Size(160, 16)
        Me.lblGeneralSettings.TabIndex = 51
        Me.lblGeneralSettings.Text = "General settings »"
        Me.lblGeneralSettings.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pNoteWindowSettings
        '
        Me.pNoteWindowSettings.Controls.Add(Me.Panel2)
        Me.pNoteWindowSettings.Controls.Add(Me.Panel1)
        Me.pNoteWindowSettings.Controls.Add(Me.pStyle)
        Me.pNoteWindowSettings.Controls.Add(Me.Label4)
        Me.pNoteWindowSettings.Controls.Add(Me.chkNoteAlwaysOnTop)
        Me.pNoteWindowSettings.Controls.Add(Me.chkShowEditPanel)
        Me.pNoteWindowSettings.Controls.Add(Me.chkClearUndo)
        Me.pNoteWindowSettings.Controls.Add(Me.chkShowOnTaskBar)
        Me.pNoteWindowSettings.Location = New System.Drawing.Point(208, 48)
        Me.pNoteWindowSettings.Name = "pNoteWindowSettings"
        Me.pNoteWindowSettings.Size = New System.Drawing.Size(392, 336)
        Me.pNoteWindowSettings.TabIndex = 52
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rbFlashBlue)
        Me.Panel2.Controls.Add(Me.rbFlashGreen)
        Me.Panel2.Controls.Add(Me.rbFlashYellow)
        Me.Panel2.Controls.Add(Me.rbFlashGrey)
        Me.Panel2.Controls.Add(Me.rbFlashPurple)
        Me.Panel2.Controls.Add(Me.rbFlashRed)
        Me.Panel2.Location = New System.Drawing.Point(8, 224)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(160, 104)
        Me.Panel2.TabIndex = 44
        '
        'rbFlashBlue
        '
        Me.rbFlashBlue.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbFlashBlue.Location = New System.Drawing.Point(0, 32)
        Me.rbFlashBlue.Name = "rbFlashBlue"
        Me.rbFlashBlue.Size = New System.Drawing.Size(152, 16)
        Me.rbFlashBlue.TabIndex = 6
        Me.rbFlashBlue.Text = "Default flash:  Blue"
        '
        'rbFlashGreen
        '
        Me.rbFlashGreen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbFlashGreen.Location = New System.Drawing.Point(0, 48)
        Me.rbFlashGreen.Name = "rbFlashGreen"
        Me.rbFlashGreen.Size = New System.Drawing.Size(152, 16)
        Me.rbFlashGreen.TabIndex = 7
        Me.rbFlashGreen.Text = "Default flash:  Green"
        '
        'rbFlashYellow
        '
        Me.rbFlashYellow.Checked = True
        Me.rbFlashYellow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbFlashYellow.Location = New System.Drawing.Point(0, 0)
        Me.rbFlashYellow.Name = "rbFlashYellow"
        Me.rbFlashYellow.Size = New System.Drawing.Size(152, 16)
        Me.rbFlashYellow.TabIndex = 4
        Me.rbFlashYellow.TabStop = True
        Me.rbFlashYellow.Text = "Default flash:  Yellow"
        '
        'rbFlashGrey
        '
        Me.rbFlashGrey.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbFlashGrey.Location = New System.Drawing.Point(0, 64)
        Me.rbFlashGrey.Name = "rbFlashGrey"
        Me.rbFlashGrey.Size = New System.Drawing.Size(152, 16)
        Me.rbFlashGrey.TabIndex = 8
        Me.rbFlashGrey.Text = "Default flash:  Grey"
        '
        'rbFlashPurple
        '
        Me.rbFlashPurple.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbFlashPurple.Location = New System.Drawing.Point(0, 80)
        Me.rbFlashPurple.Name = "rbFlashPurple"
        Me.rbFlashPurple.Size = New System.Drawing.Size(152, 16)
        Me.rbFlashPurple.TabIndex = 9
        Me.rbFlashPurple.Text = "Default flash:  Purple"
        '
        'rbFlashRed
        '
        Me.rbFlashRed.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbFlashRed.Location = New System.Drawing.Point(0, 16)
        Me.rbFlashRed.Name = "rbFlashRed"
        Me.rbFlashRed.Size = New System.Drawing.Size(152, 16)
        Me.rbFlashRed.TabIndex = 5
        Me.rbFlashRed.Text = "Default flash:  Red"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbT100)
        Me.Panel1.Controls.Add(Me.rbT90)
        Me.Panel1.Controls.Add(Me.rbT80)
        Me.Panel1.Controls.Add(Me.rbT70)
        Me.Panel1.Controls.Add(Me.rbT60)
        Me.Panel1.Controls.Add(Me.rbT50)
        Me.Panel1.Controls.Add(Me.rbT40)
        Me.Panel1.Controls.Add(Me.rbT30)
        Me.Panel1.Controls.Add(Me.rbT20)
        Me.Panel1.Controls.Add(Me.rbT10)
        Me.Panel1.Location = New System.Drawing.Point(176, 112)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(208, 168)
        Me.Panel1.TabIndex = 43
        '
        'rbT100
        '
        Me.rbT100.Checked = True
        Me.rbT100.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbT100.Location = New System.Drawing.Point(0, 144)
        Me.rbT100.Name = "rbT100"
        Me.rbT100.Size = New System.Drawing.Size(200, 16)
        Me.rbT100.TabIndex = 9
        Me.rbT100.TabStop = True
        Me.rbT100.Text = "Default transparency:  100%"
        '
        'rbT90
        '
        Me.rbT90.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbT90.Location = New System.Drawing.Point(0, 128)
        Me.rbT90.Name = "rbT90"
        Me.rbT90.Size = New System.Drawing.Size(200, 16)
        Me.rbT90.TabIndex = 8
        Me.rbT90.Text = "Default transparency:  90%"
        '
        'rbT80
        '
        Me.rbT80.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbT80.Location = New System.Drawing.Point(0, 112)
        Me.rbT80.Name = "rbT80"
        Me.rbT80.Size = New System.Drawing.Size(200, 16)
        Me.rbT80.TabIndex = 7
        Me.rbT80.Text = "Default transparency:  80%"
        '
        'rbT70
        '
        Me.rbT70.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbT70.Location = New System.Drawing.Point(0, 96)
        Me.rbT70.Name = "rbT70"
        Me.rbT70.Size = New System.Drawing.Size(200, 16)
        Me.rbT70.TabIndex = 6
        Me.rbT70.Text = "Default transparency:  70%"
        '
        'rbT60
        '
        Me.rbT60.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbT60.Location = New System.Drawing.Point(0, 80)
        Me.rbT60.Name = "rbT60"
        Me.rbT60.Size = New System.Drawing.Size(200, 16)
        Me.rbT60.TabIndex = 5
        Me.rbT60.Text = "Default transparency:  60%"
        '
        'rbT50
        '
        Me.rbT50.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbT50.Location = New System.Drawing.Point(0, 64)
        Me.rbT50.Name = "rbT50"
        Me.rbT50.Size = New System.Drawing.Size(200, 16)
        Me.rbT50.TabIndex = 4
        Me.rbT50.Text = "Default transparency:  50%"
        '
        'rbT40
        '
        Me.rbT40.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbT40.Location = New System.Drawing.Point(0, 48)
        Me.rbT40.Name = "rbT40"
        Me.rbT40.Size = New System.Drawing.Size(200, 16)
        Me.rbT40.TabIndex = 3
        Me.rbT40.Text = "Default transparency:  40%"
        '
        'rbT30
        '
        Me.rbT30.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbT30.Location = New System.Drawing.Point(0, 32)
        Me.rbT30.Name = "rbT30"
        Me.rbT30.Size = New System.Drawing.Size(200, 16)
        Me.rbT30.TabIndex = 2
        Me.rbT30.Text = "Default transparency:  30%"
        '
        'rbT20
        '
        Me.rbT20.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbT20.Location = New System.Drawing.Point(0, 16)
        Me.rbT20.Name = "rbT20"
        Me.rbT20.Size = New System.Drawing.Size(200, 16)
        Me.rbT20.TabIndex = 1
        Me.rbT20.Text = "Default transparency:  20%"
        '
        'rbT10
        '
        Me.rbT10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbT10.Location = New System.Drawing.Point(0, 0)
        Me.rbT10.Name = "rbT10"
        Me.rbT10.Size = New System.Drawing.Size(200, 16)
        Me.rbT10.TabIndex = 0
        Me.rbT10.Text = "Default transparency:  10%"
        '
        'pStyle
        '
        Me.pStyle.Controls.Add(Me.rbBlue)
        Me.pStyle.Controls.Add(Me.rbGreen)
        Me.pStyle.Controls.Add(Me.rbYellow)
        Me.pStyle.Controls.Add(Me.rbGrey)
        Me.pStyle.Controls.Add(Me.rbPurple)
        Me.pStyle.Controls.Add(Me.rbRed)
        Me.pStyle.Location = New System.Drawing.Point(8, 112)
        Me.pStyle.Name = "pStyle"
        Me.pStyle.Size = New System.Drawing.Size(160, 104)
        Me.pStyle.TabIndex = 42
        '
        'pMainWindowSettings
        '
        Me.pMainWindowSettings.Controls.Add(Me.chkShowConfirmation)
        Me.pMainWindowSettings.Controls.Add(Me.CtlWidthLine4)
        Me.pMainWindowSettings.Controls.Add(Me.chkShowColumnHeaders)
        Me.pMainWindowSettings.Controls.Add(Me.rbLoadMinimized)
        Me.pMainWindowSettings.Controls.Add(Me.rbLoadInToSystemTray)
        Me.pMainWindowSettings.Controls.Add(Me.rbLoadNormally)
        Me.pMainWindowSettings.Controls.Add(Me.Label2)
        Me.pMainWindowSettings.Controls.Add(Me.CtlWidthLine3)
        Me.pMainWindowSettings.Controls.Add(Me.chkLoadNotesOnStartUp)
        Me.pMainWindowSettings.Controls.Add(Me.CtlWidthLine2)
        Me.pMainWindowSettings.Controls.Add(Me.chkMainWindowAlwaysOnTop)
        Me.pMainWindowSettings.Controls.Add(Me.chkShowButtons)
        Me.pMainWindowSettings.Controls.Add(Me.chkShowStatusBar)
        Me.pMainWindowSettings.Location = New System.Drawing.Point(208, 48)
        Me.pMainWindowSettings.Name = "pMainWindowSettings"
        Me.pMainWindowSettings.Size = New System.Drawing.Size(392, 336)
        Me.pMainWindowSettings.TabIndex = 53
        '
        'chkShowConfirmation
        '
        Me.chkShowConfirmation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkShowConfirmation.Location = New System.Drawing.Point(8, 264)
        Me.chkShowConfirmation.Name = "chkShowConfirmation"
        Me.chkShowConfirmation.Size = New System.Drawing.Size(376, 16)
        Me.chkShowConfirmation.TabIndex = 66
        Me.chkShowConfirmation.TabStop = False
        Me.chkShowConfirmation.Text = "Show confirmation before closing PinNotes..."
        '
        'CtlWidthLine4
        '
        Me.CtlWidthLine4.Location = New System.Drawing.Point(8, 240)
        Me.CtlWidthLine4.Name = "CtlWidthLine4"
        Me.CtlWidthLine4.Size = New System.Drawing.Size(376, 16)
        Me.CtlWidthLine4.TabIndex = 65
        Me.CtlWidthLine4.TabStop = False
        '
        'chkShowColumnHeaders
        '
        Me.chkShowColumnHeaders.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkShowColumnHeaders.Location = New System.Drawing.Point(8, 56)
        Me.chkShowColumnHeaders.Name = "chkShowColumnHeaders"
        Me.chkShowColumnHeaders.Size = New System.Drawing.Size(376, 16)
        Me.chkShowColumnHeaders.TabIndex = 64
        Me.chkShowColumnHeaders.TabStop = False
        Me.chkShowColumnHeaders.Text = "Show the Column Headers on the different lists..."
        '
        'rbLoadMinimized
        '
        Me.rbLoadMinimized.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbLoadMinimized.Location = New System.Drawing.Point(24, 208)
        Me.rbLoadMinimized.Name = "rbLoadMinimized"
        Me.rbLoadMinimized.Size = New System.Drawing.Size(352, 16)
        Me.rbLoadMinimized.TabIndex = 63
        Me.rbLoadMinimized.Text = "Minimize the main window..."
        '
        'rbLoadInToSystemTray
        '
        Me.rbLoadInToSystemTray.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbLoadInToSystemTray.Location = New System.Drawing.Point(24, 224)
        Me.rbLoadInToSystemTray.Name = "rbLoadInToSystemTray"
        Me.rbLoadInToSystemTray.Size = New System.Drawing.Size(352, 16)
        Me.rbLoadInToSystemTray.TabIndex = 62
        Me.rbLoadInToSystemTray.Text = "Install the main window into the system tray..."
        '
        'rbLoadNormally
        '
        Me.rbLoadNormally.Checked = True
        Me.rbLoadNormally.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbLoadNormally.Location = New System.Drawing.Point(24, 192)
        Me.rbLoadNormally.Name = "rbLoadNormally"
        Me.rbLoadNormally.Size = New System.Drawing.Size(352, 16)
        Me.rbLoadNormally.TabIndex = 61
        Me.rbLoadNormally.TabStop = True
        Me.rbLoadNormally.Text = "Load the main window normally..."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 136)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(376, 40)
        Me.Label2.TabIndex = 60
        Me.Label2.Text = "Specify below how you want the main window to load on startup (all of your remembe" & _
            "red notes will be loaded along with your other settings as normal):"
        '
        'CtlWidthLine3
        '
        Me.CtlWidthLine3.Location = New System.Drawing.Point(8, 112)
        Me.CtlWidthLine3.Name = "CtlWidthLine3"
        Me.CtlWidthLine3.Size = New System.Drawing.Size(376, 16)
        Me.CtlWidthLine3.TabIndex = 59
        Me.CtlWidthLine3.TabStop = False
        '
        'chkLoadNotesOnStartUp
        '
        Me.chkLoadNotesOnStartUp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkLoadNotesOnStartUp.Location = New System.Drawing.Point(8, 96)
        Me.chkLoadNotesOnStartUp.Name = "chkLoadNotesOnStartUp"
        Me.chkLoadNotesOnStartUp.Size = New System.Drawing.Size(376, 16)
        Me.chkLoadNotesOnStartUp.TabIndex = 58
        Me.chkLoadNotesOnStartUp.TabStop = False
        Me.chkLoadNotesOnStartUp.Text = "Load all of the Remembered Notes on startup..."
        '
        'CtlWidthLine2
        '
        Me.CtlWidthLine2.Location = New System.Drawing.Point(8, 72)
        Me.CtlWidthLine2.Name = "CtlWidthLine2"
        Me.CtlWidthLine2.Size = New System.Drawing.Size(376, 16)
        Me.CtlWidthLine2.TabIndex = 57
        Me.CtlWidthLine2.TabStop = False
        '
        'pGeneralSettings
        '
        Me.pGeneralSettings.Controls.Add(Me.CtlWidthLine5)
        Me.pGeneralSettings.Controls.Add(Me.chkShowTooltips)
        Me.pGeneralSettings.Controls.Add(Me.txtNotes)
        Me.pGeneralSettings.Controls.Add(Me.Label3)
        Me.pGeneralSettings.Location = New System.Drawing.Point(208, 48)
        Me.pGeneralSettings.Name = "pGeneralSettings"
        Me.pGeneralSettings.Size = New System.Drawing.Size(392, 336)
        Me.pGeneralSettings.TabIndex = 54
        '
        'CtlWidthLine5
        '
        Me.CtlWidthLine5.Location = New System.Drawing.Point(8, 30)
        Me.CtlWidthLine5.Name = "CtlWidthLine5"
        Me.CtlWidthLine5.Size = New System.Drawing.Size(376, 16)
        Me.CtlWidthLine5.TabIndex = 69
        Me.CtlWidthLine5.TabStop = False
        '
        'chkShowTooltips
        '
        Me.chkShowTooltips.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkShowTooltips.Location = New System.Drawing.Point(8, 46)
        Me.chkShowTooltips.Name = "chkShowTooltips"
        Me.chkShowTooltips.Size = New System.Drawing.Size(376, 16)
        Me.chkShowTooltips.TabIndex = 68
        Me.chkShowTooltips.TabStop = False
        Me.chkShowTooltips.Text = "Always show the tooltips for the windows..."
        '
        'pRecentFilenames
        '
        Me.pRecentFilenames.Controls.Add(Me.bResetRecentFilenames)
        Me.pRecentFilenames.Controls.Add(Me.Label1)
        Me.pRecentFilenames.Location = New System.Drawing.Point(208, 48)
        Me.pRecentFilenames.Name = "pRecentFilenames"
        Me.pRecentFilenames.Size = New System.Drawing.Size(392, 336)
        Me.pRecentFilenames.TabIndex = 55
        '
        'bResetRecentFilenames
        '
        Me.bResetRecentFilenames.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bResetRecentFilenames.Location = New System.Drawing.Point(8, 64)
        Me.bResetRecentFilenames.Name = "bResetRecentFilenames"
        Me.bResetRecentFilenames.Size = New System.Drawing.Size(160, 24)
        Me.bResetRecentFilenames.TabIndex = 1
        Me.bResetRecentFilenames.TabStop = False
        Me.bResetRecentFilenames.Text = "Reset Recent Filenames"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(376, 40)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "This section will allow you to reset the recent filenames, which are located on th" & _
            "e main window.  Once you have reset them, you will not be able to get tham back."
        '
        'CtlWidthLine1
        '
        Me.CtlWidthLine1.Location = New System.Drawing.Point(208, 392)
        Me.CtlWidthLine1.Name = "CtlWidthLine1"
        Me.CtlWidthLine1.Size = New System.Drawing.Size(392, 16)
        Me.CtlWidthLine1.TabIndex = 56
        Me.CtlWidthLine1.TabStop = False
        '
        'pTitle
        '
        Me.pTitle.BackColor = System.Drawing.Color.BurlyWood
        Me.pTitle.Controls.Add(Me.picClose)
        Me.pTitle.Controls.Add(Me.lblMainTitle)
        Me.pTitle.Location = New System.Drawing.Point(0, 0)
        Me.pTitle.Name = "pTitle"
        Me.pTitle.Size = New System.Drawing.Size(616, 32)
        Me.pTitle.TabIndex = 57
        '
        'picClose
        '
        Me.picClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picClose.Image = CType(resources.GetObject("picClose.Image"), System.Drawing.Image)
        Me.picClose.Location = New System.Drawing.Point(597, 8)
        Me.picClose.Name = "picClose"
        Me.picClose.Size = New System.Drawing.Size(10, 10)
        Me.picClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picClose.TabIndex = 2
        Me.picClose.TabStop = False
        Me.ttToolTip.SetToolTip(Me.picClose, "Close")
        '
        'lblMainTitle
        '
        Me.lblMainTitle.AutoSize = True
        Me.lblMainTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMainTitle.Location = New System.Drawing.Point(8, 8)
        Me.lblMainTitle.Name = "lblMainTitle"
        Me.lblMainTitle.Size = New System.Drawing.Size(112, 13)
        Me.lblMainTitle.TabIndex = 0
        Me.lblMainTitle.Text = "PinNotes | Options"
        '
        'pCentre
        '
        Me.pCentre.BackColor = System.Drawing.Color.Wheat
        Me.pCentre.Controls.Add(Me.lblDialogSettings)
        Me.pCentre.Controls.Add(Me.lblGeneralSettings)
        Me.pCentre.Controls.Add(Me.lblTitle)
        Me.pCentre.Controls.Add(Me.bApply)
        Me.pCentre.Controls.Add(Me.cmdClose)
        Me.pCentre.Controls.Add(Me.bOK)
        Me.pCentre.Controls.Add(Me.Ctl3DPanel1)
        Me.pCentre.Controls.Add(Me.CtlWidthLine1)
        Me.pCentre.Controls.Add(Me.Ctl3DPanel7)
        Me.pCentre.Controls.Add(Me.Ctl3DPanel8)
        Me.pCentre.Controls.Add(Me.lblNoteWindowSettings)
        Me.pCentre.Controls.Add(Me.lblMainWindowSettings)
        Me.pCentre.Controls.Add(Me.lblRecentFilenames)
        Me.pCentre.Controls.Add(Me.Ctl3DPanel3)
        Me.pCentre.Controls.Add(Me.Ctl3DPanel4)
        Me.pCentre.Controls.Add(Me.Ctl3DPanel5)
        Me.pCentre.Controls.Add(Me.Ctl3DPanel6)
        Me.pCentre.Controls.Add(Me.Ctl3DPanel2)
        Me.pCentre.Controls.Add(Me.pGeneralSettings)
        Me.pCentre.Controls.Add(Me.pRecentFilenames)
        Me.pCentre.Controls.Add(Me.pDialogSettings)
        Me.pCentre.Controls.Add(Me.pMainWindowSettings)
        Me.pCentre.Controls.Add(Me.pNoteWindowSettings)
        Me.pCentre.Location = New System.Drawing.Point(0, 32)
        Me.pCentre.Name = "pCentre"
        Me.pCentre.Size = New System.Drawing.Size(616, 456)
        Me.pCentre.TabIndex = 58
        '
        'lblDialogSettings
        '
        Me.lblDialogSettings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDialogSettings.Location = New System.Drawing.Point(24, 140)
        Me.lblDialogSettings.Name = "lblDialogSettings"
        Me.lblDialogSettings.Size = New System.Drawing.Size(160, 16)
        Me.lblDialogSettings.TabIndex = 57
        Me.lblDialogSettings.Text = "Dialog settings »"
        Me.lblDialogSettings.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Ctl3DPanel2
        '
        Me.Ctl3DPanel2.Location = New System.Drawing.Point(16, 136)
        Me.Ctl3DPanel2.Name = "Ctl3DPanel2"
        Me.Ctl3DPanel2.Size = New System.Drawing.Size(176, 24)
        Me.Ctl3DPanel2.TabIndex = 58
        Me.Ctl3DPanel2.TabStop = False
        '
        'pDialogSettings
        '
        Me.pDialogSettings.Controls.Add(Me.bDefaults)
        Me.pDialogSettings.Controls.Add(Me.Label5)
        Me.pDialogSettings.Controls.Add(Me.picTitleColour)
        Me.pDialogSettings.Controls.Add(Me.picBodyColour)
        Me.pDialogSettings.Controls.Add(Me.llSelectTitleColour)
        Me.pDialogSettings.Controls.Add(Me.llSelectBodyColour)
        Me.pDialogSettings.Location = New System.Drawing.Point(208, 48)
        Me.pDialogSettings.Name = "pDialogSettings"
        Me.pDialogSettings.Size = New System.Drawing.Size(392, 336)
        Me.pDialogSettings.TabIndex = 59
        '
        'bDefaults
        '
        Me.bDefaults.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bDefaults.Location = New System.Drawing.Point(56, 144)
        Me.bDefaults.Name = "bDefaults"
        Me.bDefaults.Size = New System.Drawing.Size(72, 23)
        Me.bDefaults.TabIndex = 9
        Me.bDefaults.TabStop = False
        Me.bDefaults.Text = "&Defaults"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(56, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(320, 48)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "The colours that are selected will only be used for the smaller dialog windows.  T" & _
            "he Main window and the Options window (this one) will not use the colours you've" & _
            " selected)."
        '
        'picTitleColour
        '
        Me.picTitleColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picTitleColour.Location = New System.Drawing.Point(16, 16)
        Me.picTitleColour.Name = "picTitleColour"
        Me.picTitleColour.Size = New System.Drawing.Size(32, 24)
        Me.picTitleColour.TabIndex = 4
        Me.picTitleColour.TabStop = False
        '
        'picBodyColour
        '
        Me.picBodyColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBodyColour.Location = New System.Drawing.Point(16, 48)
        Me.picBodyColour.Name = "picBodyColour"
        Me.picBodyColour.Size = New System.Drawing.Size(32, 24)
        Me.picBodyColour.TabIndex = 5
        Me.picBodyColour.TabStop = False
        '
        'llSelectTitleColour
        '
        Me.llSelectTitleColour.AutoSize = True
        Me.llSelectTitleColour.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.llSelectTitleColour.Location = New System.Drawing.Point(56, 20)
        Me.llSelectTitleColour.Name = "llSelectTitleColour"
        Me.llSelectTitleColour.Size = New System.Drawing.Size(212, 13)
        Me.llSelectTitleColour.TabIndex = 6
        Me.llSelectTitleColour.TabStop = True
        Me.llSelectTitleColour.Text = "Select the default colour for the title bar..."
        '
        'llSelectBodyColour
        '
        Me.llSelectBodyColour.AutoSize = True
        Me.llSelectBodyColour.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.llSelectBodyColour.Location = New System.Drawing.Point(56, 52)
        Me.llSelectBodyColour.Name = "llSelectBodyColour"
        Me.llSelectBodyColour.Size = New System.Drawing.Size(199, 13)
        Me.llSelectBodyColour.TabIndex = 7
        Me.llSelectBodyColour.TabStop = True
        Me.llSelectBodyColour.Text = "Select the default colour for the body..."
        '
        'ttToolTip
        '
        Me.ttToolTip.IsBalloon = True
        Me.ttToolTip.ShowAlways = True
        Me.ttToolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ttToolTip.ToolTipTitle = "Window:"
        '
        'FrmOptions
        '
        Me.AcceptButton = Me.bApply
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(616, 488)
        Me.ControlBox = False
        Me.Controls.Add(Me.pTitle)
        Me.Controls.Add(Me.pCentre)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PinNotes | Options"
        Me.pNoteWindowSettings.ResumeLayout(False)
        Me.pNoteWindowSettings.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pStyle.ResumeLayout(False)
        Me.pMainWindowSettings.ResumeLayout(False)
        Me.pGeneralSettings.ResumeLayout(False)
        Me.pGeneralSettings.PerformLayout()
        Me.pRecentFilenames.ResumeLayout(False)
        Me.pTitle.ResumeLayout(False)
        Me.pTitle.PerformLayout()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pCentre.ResumeLayout(False)
        Me.pCentre.PerformLayout()
        Me.pDialogSettings.ResumeLayout(False)
        Me.pDialogSettings.PerformLayout()
        CType(Me.picTitleColour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBodyColour, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents mnuMinimizeWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRestoreWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pCentre As System.Windows.Forms.Panel
    Friend WithEvents pTitle As System.Windows.Forms.Panel
    Friend WithEvents picMinimize As System.Windows.Forms.PictureBox
    Friend WithEvents picClose As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents bNew As System.Windows.Forms.Button
    Friend WithEvents chHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstvNotes As System.Windows.Forms.ListView
    Friend WithEvents ttToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents niSystemTray As System.Windows.Forms.NotifyIcon
    Friend WithEvents cmMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSelectedClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSelectedFocus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCloseAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bFocus As System.Windows.Forms.Button
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents cmFile As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuNew2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAlwaysOnTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmHelp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuForum As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHomepage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCheckForUpdates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAboutWindows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrChecker As System.Windows.Forms.Timer
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents cmSysTray As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAbout2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAboutWindows2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents mnuShowListRemember As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShowListCurrent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lstvRemember As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmRemember As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pStatus As System.Windows.Forms.Panel
    Friend WithEvents bLoad As System.Windows.Forms.Button
    Friend WithEvents mnuLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmTitleMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpenDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ofDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuShowStatusbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShowButtons As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picLock As System.Windows.Forms.PictureBox
    Friend WithEvents mnuMinimize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWinshade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblView As System.Windows.Forms.Label
    Friend WithEvents cmView As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents chHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuHidden As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picSysTray As System.Windows.Forms.PictureBox
    Friend WithEvents pMenubar1 As System.Windows.Forms.Panel
    Friend WithEvents pMenubar2 As System.Windows.Forms.Panel
    Friend WithEvents picSize As System.Windows.Forms.PictureBox
    Friend WithEvents picSize2 As System.Windows.Forms.PictureBox
    Friend WithEvents mnuRecentFilename1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecentFilename2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecentFilename3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecentFilename4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecentFilename5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShowColumnHeaders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpenAsCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRemoveSub As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRemoveDeadFilenames As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRemoveDuplicateFilenames As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewNote As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAllNotes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHideAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMinimizeToTray As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pbSysMenu As System.Windows.Forms.PictureBox
    Friend WithEvents mnuShowAll As System.Windows.Forms.ToolStripMenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.pCentre = New System.Windows.Forms.Panel
        Me.picSize2 = New System.Windows.Forms.PictureBox
        Me.cmMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSelectedClose = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSelectedFocus = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuMinimizeWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRestoreWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuShown = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHidden = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem15 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuAllNotes = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuShowAll = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHideAll = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem20 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCloseAll = New System.Windows.Forms.ToolStripMenuItem
        Me.bNew = New System.Windows.Forms.Button
        Me.bLoad = New System.Windows.Forms.Button
        Me.bFocus = New System.Windows.Forms.Button
        Me.bClose = New System.Windows.Forms.Button
        Me.lstvNotes = New System.Windows.Forms.ListView
        Me.chHeader1 = New System.Windows.Forms.ColumnHeader
        Me.chHeader2 = New System.Windows.Forms.ColumnHeader
        Me.lstvRemember = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.cmRemember = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuLoad = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadAll = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuRemoveSub = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRemove = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem18 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuRemoveDeadFilenames = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRemoveDuplicateFilenames = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuClear = New System.Windows.Forms.ToolStripMenuItem
        Me.pTitle = New System.Windows.Forms.Panel
        Me.cmTitleMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuLock = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMinimize = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWinshade = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMinimizeToTray = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem13 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem
        Me.pbSysMenu = New System.Windows.Forms.PictureBox
        Me.picSysTray = New System.Windows.Forms.PictureBox
        Me.picLock = New System.Windows.Forms.PictureBox
        Me.picMinimize = New System.Windows.Forms.PictureBox
        Me.picClose = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.ttToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picSize = New System.Windows.Forms.PictureBox
        Me.lblFile = New System.Windows.Forms.Label
        Me.lblView = New System.Windows.Forms.Label
        Me.lblHelp = New System.Windows.Forms.Label
        Me.niSystemTray = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.cmSysTray = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAbout2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAboutWindows2 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuNewNote = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem17 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem11 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExit2 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmFile = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuNew2 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuOpenDoc = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOpenAsCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem14 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSaveAll = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuRecentFilename1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRecentFilename2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRecentFilename3 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRecentFilename4 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRecentFilename5 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem16 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.cmView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAlwaysOnTop = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem10 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuShowListCurrent = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuShowListRemember = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuShowButtons = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuShowStatusbar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuShowColumnHeaders = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem12 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.cmHelp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuForum = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHomepage = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCheckForUpdates = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem9 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuAboutWindows = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.tmrChecker = New System.Windows.Forms.Timer(Me.components)
        Me.pStatus = New System.Windows.Forms.Panel
        Me.lblStatus = New System.Windows.Forms.Label
        Me.pMenubar1 = New System.Windows.Forms.Panel
        Me.pMenubar2 = New System.Windows.Forms.Panel
        Me.ofDialog = New System.Windows.Forms.OpenFileDialog
        Me.pCentre.SuspendLayout()
        CType(Me.picSize2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmMenu.SuspendLayout()
        Me.cmRemember.SuspendLayout()
        Me.pTitle.SuspendLayout()
        Me.cmTitleMenu.SuspendLayout()
        CType(Me.pbSysMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSysTray, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMinimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmSysTray.SuspendLayout()
        Me.cmFile.SuspendLayout()
        Me.cmView.SuspendLayout()
        Me.cmHelp.SuspendLayout()
        Me.pStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'pCentre
        '
        Me.pCentre.BackColor = System.Drawing.Color.Wheat
        Me.pCentre.Controls.Add(Me.picSize2)
        Me.pCentre.Controls.Add(Me.bNew)
        Me.pCentre.Controls.Add(Me.bLoad)
        Me.pCentre.Controls.Add(Me.bFocus)
        Me.pCentre.Controls.Add(Me.bClose)
        Me.pCentre.Controls.Add(Me.lstvNotes)
        Me.pCentre.Controls.Add(Me.lstvRemember)
        Me.pCentre.Location = New System.Drawing.Point(0, 56)
        Me.pCentre.Name = "pCentre"
        Me.pCentre.Size = New System.Drawing.Size(272, 232)
        Me.pCentre.TabIndex = 3
        '
        'picSize2
        '
        Me.picSize2.ContextMenuStrip = Me.cmMenu
        Me.picSize2.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.picSize2.Image = CType(resources.GetObject("picSize2.Image"), System.Drawing.Image)
        Me.picSize2.Location = New System.Drawing.Point(256, 216)
        Me.picSize2.Name = "picSize2"
        Me.picSize2.Size = New System.Drawing.Size(12, 12)
        Me.picSize2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSize2.TabIndex = 13
        Me.picSize2.TabStop = False
        Me.ttToolTip.SetToolTip(Me.picSize2, "Resize window.")
        '
        'cmMenu
        '
        Me.cmMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNew, Me.MenuItem2, Me.mnuSelectedClose, Me.mnuSelectedFocus, Me.MenuItem5, Me.mnuMinimizeWindow, Me.mnuRestoreWindow, Me.ToolStripMenuItem1, Me.mnuShown, Me.mnuHidden, Me.MenuItem15, Me.mnuAllNotes})
        Me.cmMenu.Name = "cmMenu"
        Me.cmMenu.Size = New System.Drawing.Size(158, 204)
        '
        'mnuNew
        '
        Me.mnuNew.Image = CType(resources.GetObject("mnuNew.Image"), System.Drawing.Image)
        Me.mnuNew.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuNew.MergeIndex = 0
        Me.mnuNew.Name = "mnuNew"
        Me.mnuNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuNew.Size = New System.Drawing.Size(157, 22)
        Me.mnuNew.Text = "&New..."
        '
        'MenuItem2
        '
        Me.MenuItem2.MergeIndex = 1
        Me.MenuItem2.Name = "MenuItem2"
        Me.MenuItem2.Size = New System.Drawing.Size(154, 6)
        '
        'mnuSelectedClose
        '
        Me.mnuSelectedClose.Image = CType(resources.GetObject("mnuSelectedClose.Image"), System.Drawing.Image)
        Me.mnuSelectedClose.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuSelectedClose.MergeIndex = 2
        Me.mnuSelectedClose.Name = "mnuSelectedClose"
        Me.mnuSelectedClose.Size = New System.Drawing.Size(157, 22)
        Me.mnuSelectedClose.Text = "&Close..."
        '
        'mnuSelectedFocus
        '
        Me.mnuSelectedFocus.MergeIndex = 3
        Me.mnuSelectedFocus.Name = "mnuSelectedFocus"
        Me.mnuSelectedFocus.Size = New System.Drawing.Size(157, 22)
        Me.mnuSelectedFocus.Text = "&Focus..."
        '
        'MenuItem5
        '
        Me.MenuItem5.MergeIndex = 4
        Me.MenuItem5.Name = "MenuItem5"
        Me.MenuItem5.Size = New System.Drawing.Size(154, 6)
        '
        'mnuMinimizeWindow
        '
        Me.mnuMinimizeWindow.Image = CType(resources.GetObject("mnuMinimizeWindow.Image"), System.Drawing.Image)
        Me.mnuMinimizeWindow.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuMinimizeWindow.Name = "mnuMinimizeWindow"
        Me.mnuMinimizeWindow.Size = New System.Drawing.Size(157, 22)
        Me.mnuMinimizeWindow.Text = "&Minimize..."
        '
        'mnuRestoreWindow
        '
        Me.mnuRestoreWindow.Image = CType(resources.GetObject("mnuRestoreWindow.Image"), System.Drawing.Image)
        Me.mnuRestoreWindow.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuRestoreWindow.Name = "mnuRestoreWindow"
        Me.mnuRestoreWindow.Size = New System.Drawing.Size(157, 22)
        Me.mnuRestoreWindow.Text = "&Restore..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(154, 6)
        '
        'mnuShown
        '
        Me.mnuShown.MergeIndex = 5
        Me.mnuShown.Name = "mnuShown"
        Me.mnuShown.Size = New System.Drawing.Size(157, 22)
        Me.mnuShown.Text = "&Shown..."
        '
        'mnuHidden
        '
        Me.mnuHidden.MergeIndex = 6
        Me.mnuHidden.Name = "mnuHidden"
        Me.mnuHidden.Size = New System.Drawing.Size(157, 22)
        Me.mnuHidden.Text = "&Hidden..."
        '
        'MenuItem15
        '
        Me.MenuItem15.MergeIndex = 7
        Me.MenuItem15.Name = "MenuItem15"
        Me.MenuItem15.Size = New System.Drawing.Size(154, 6)
        '
        'mnuAllNotes
        '
        Me.mnuAllNotes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuShowAll, Me.mnuHideAll, Me.MenuItem20, Me.mnuCloseAll})
        Me.mnuAllNotes.MergeIndex = 8
        Me.mnuAllNotes.Name = "mnuAllNotes"
        Me.mnuAllNotes.Size = New System.Drawing.Size(157, 22)
        Me.mnuAllNotes.Text = "&All Notes:"
        '
        'mnuShowAll
        '
        Me.mnuShowAll.MergeIndex = 0
        Me.mnuShowAll.Name = "mnuShowAll"
        Me.mnuShowAll.Size = New System.Drawing.Size(137, 22)
        Me.mnuShowAll.Text = "&Show All..."
        '
        'mnuHideAll
        '
        Me.mnuHideAll.MergeIndex = 1
        Me.mnuHideAll.Name = "mnuHideAll"
        Me.mnuHideAll.Size = New System.Drawing.Size(137, 22)
        Me.mnuHideAll.Text = "&Hide All..."
        '
        'MenuItem20
        '
        Me.MenuItem20.MergeIndex = 2
        Me.MenuItem20.Name = "MenuItem20"
        Me.MenuItem20.Size = New System.Drawing.Size(134, 6)
        '
        'mnuCloseAll
        '
        Me.mnuCloseAll.Image = CType(resources.GetObject("mnuCloseAll.Image"), System.Drawing.Image)
        Me.mnuCloseAll.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuCloseAll.MergeIndex = 3
        Me.mnuCloseAll.Name = "mnuCloseAll"
        Me.mnuCloseAll.Size = New System.Drawing.Size(137, 22)
        Me.mnuCloseAll.Text = "Close &All..."
        '
        'bNew
        '
        Me.bNew.BackColor = System.Drawing.Color.Wheat
        Me.bNew.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bNew.Location = New System.Drawing.Point(8, 200)
        Me.bNew.Name = "bNew"
        Me.bNew.Size = New System.Drawing.Size(72, 24)
        Me.bNew.TabIndex = 1
        Me.bNew.TabStop = False
        Me.bNew.Text = "&New »"
        Me.bNew.UseVisualStyleBackColor = False
        '
        'bLoad
        '
        Me.bLoad.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bLoad.Location = New System.Drawing.Point(176, 200)
        Me.bLoad.Name = "bLoad"
        Me.bLoad.Size = New System.Drawing.Size(72, 24)
        Me.bLoad.TabIndex = 6
        Me.bLoad.Text = "&Load All »"
        Me.bLoad.Visible = False
        '
        'bFocus
        '
        Me.bFocus.BackColor = System.Drawing.Color.Wheat
        Me.bFocus.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bFocus.Location = New System.Drawing.Point(176, 200)
        Me.bFocus.Name = "bFocus"
        Me.bFocus.Size = New System.Drawing.Size(72, 24)
        Me.bFocus.TabIndex = 3
        Me.bFocus.TabStop = False
        Me.bFocus.Text = "F&ocus »"
        Me.bFocus.UseVisualStyleBackColor = False
        '
        'bClose
        '
        Me.bClose.BackColor = System.Drawing.Color.Wheat
        Me.bClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bClose.Location = New System.Drawing.Point(96, 200)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(72, 24)
        Me.bClose.TabIndex = 4
        Me.bClose.TabStop = False
        Me.bClose.Text = "&Close »"
        Me.bClose.UseVisualStyleBackColor = False
        '
        'lstvNotes
        '
        Me.lstvNotes.AutoArrange = False
        Me.lstvNotes.BackColor = System.Drawing.Color.Wheat
        Me.lstvNotes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstvNotes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chHeader1, Me.chHeader2})
        Me.lstvNotes.ContextMenuStrip = Me.cmMenu
        Me.lstvNotes.FullRowSelect = True
        Me.lstvNotes.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstvNotes.HideSelection = False
        Me.lstvNotes.Location = New System.Drawing.Point(8, 8)
        Me.lstvNotes.MultiSelect = False
        Me.lstvNotes.Name = "lstvNotes"
        Me.lstvNotes.Size = New System.Drawing.Size(256, 184)
        Me.lstvNotes.TabIndex = 0
        Me.ttToolTip.SetToolTip(Me.lstvNotes, "Right click to show menu.")
        Me.lstvNotes.UseCompatibleStateImageBehavior = False
        Me.lstvNotes.View = System.Windows.Forms.View.Details
        '
        'chHeader1
        '
        Me.chHeader1.Text = "Name:"
        Me.chHeader1.Width = 140
        '
        'chHeader2
        '
        Me.chHeader2.Text = "Status:"
        Me.chHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chHeader2.Width = 80
        '
        'lstvRemember
        '
        Me.lstvRemember.AutoArrange = False
        Me.lstvRemember.BackColor = System.Drawing.Color.Wheat
        Me.lstvRemember.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstvRemember.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lstvRemember.ContextMenuStrip = Me.cmRemember
        Me.lstvRemember.FullRowSelect = True
        Me.lstvRemember.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstvRemember.HideSelection = False
        Me.lstvRemember.Location = New System.Drawing.Point(8, 8)
        Me.lstvRemember.MultiSelect = False
        Me.lstvRemember.Name = "lstvRemember"
        Me.lstvRemember.Size = New System.Drawing.Size(256, 184)
        Me.lstvRemember.TabIndex = 1
        Me.ttToolTip.SetToolTip(Me.lstvRemember, "Right click to show menu.")
        Me.lstvRemember.UseCompatibleStateImageBehavior = False
        Me.lstvRemember.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name:"
        Me.ColumnHeader1.Width = 105
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Filename:"
        Me.ColumnHeader2.Width = 120
        '
        'cmRemember
        '
        Me.cmRemember.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLoad, Me.mnuLoadAll, Me.MenuItem6, Me.mnuRemoveSub, Me.MenuItem1, Me.mnuClear})
        Me.cmRemember.Name = "cmRemember"
        Me.cmRemember.Size = New System.Drawing.Size(135, 104)
        '
        'mnuLoad
        '
        Me.mnuLoad.MergeIndex = 0
        Me.mnuLoad.Name = "mnuLoad"
        Me.mnuLoad.Size = New System.Drawing.Size(134, 22)
        Me.mnuLoad.Text = "&Load..."
        '
        'mnuLoadAll
        '
        Me.mnuLoadAll.MergeIndex = 1
        Me.mnuLoadAll.Name = "mnuLoadAll"
        Me.mnuLoadAll.Size = New System.Drawing.Size(134, 22)
        Me.mnuLoadAll.Text = "Load &All..."
        '
        'MenuItem6
        '
        Me.MenuItem6.MergeIndex = 2
        Me.MenuItem6.Name = "MenuItem6"
        Me.MenuItem6.Size = New System.Drawing.Size(131, 6)
        '
        'mnuRemoveSub
        '
        Me.mnuRemoveSub.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRemove, Me.MenuItem18, Me.mnuRemoveDeadFilenames, Me.mnuRemoveDuplicateFilenames})
        Me.mnuRemoveSub.MergeIndex = 3
        Me.mnuRemoveSub.Name = "mnuRemoveSub"
        Me.mnuRemoveSub.Size = New System.Drawing.Size(134, 22)
        Me.mnuRemoveSub.Text = "&Remove:"
        '
        'mnuRemove
        '
        Me.mnuRemove.MergeIndex = 0
        Me.mnuRemove.Name = "mnuRemove"
        Me.mnuRemove.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.mnuRemove.ShowShortcutKeys = False
        Me.mnuRemove.Size = New System.Drawing.Size(240, 22)
        Me.mnuRemove.Text = "&Remove..."
        '
        'MenuItem18
        '
        Me.MenuItem18.MergeIndex = 1
        Me.MenuItem18.Name = "MenuItem18"
        Me.MenuItem18.Size = New System.Drawing.Size(237, 6)
        '
        'mnuRemoveDeadFilenames
        '
        Me.mnuRemoveDeadFilenames.MergeIndex = 2
        Me.mnuRemoveDeadFilenames.Name = "mnuRemoveDeadFilenames"
        Me.mnuRemoveDeadFilenames.Size = New System.Drawing.Size(240, 22)
        Me.mnuRemoveDeadFilenames.Text = "Remove:  Dead Filenames..."
        '
        'mnuRemoveDuplicateFilenames
        '
        Me.mnuRemoveDuplicateFilenames.MergeIndex = 3
        Me.mnuRemoveDuplicateFilenames.Name = "mnuRemoveDuplicateFilenames"
        Me.mnuRemoveDuplicateFilenames.Size = New System.Drawing.Size(240, 22)
        Me.mnuRemoveDuplicateFilenames.Text = "Remove:  Duplicate Filenames..."
        '
        'MenuItem1
        '
        Me.MenuItem1.MergeIndex = 4
        Me.MenuItem1.Name = "MenuItem1"
        Me.MenuItem1.Size = New System.Drawing.Size(131, 6)
        '
        'mnuClear
        '
        Me.mnuClear.MergeIndex = 5
        Me.mnuClear.Name = "mnuClear"
        Me.mnuClear.Size = New System.Drawing.Size(134, 22)
        Me.mnuClear.Text = "&Clear..."
        '
        'pTitle
        '
        Me.pTitle.BackColor = System.Drawing.Color.BurlyWood
        Me.pTitle.ContextMenuStrip = Me.cmTitleMenu
        Me.pTitle.Controls.Add(Me.pbSysMenu)
        Me.pTitle.Controls.Add(Me.picSysTray)
        Me.pTitle.Controls.Add(Me.picLock)
        Me.pTitle.Controls.Add(Me.picMinimize)
        Me.pTitle.Controls.Add(Me.picClose)
        Me.pTitle.Controls.Add(Me.lblTitle)
        Me.pTitle.Location = New System.Drawing.Point(0, 0)
        Me.pTitle.Name = "pTitle"
        Me.pTitle.Size = New System.Drawing.Size(272, 32)
        Me.pTitle.TabIndex = 2
        Me.ttToolTip.SetToolTip(Me.pTitle, "Double click to toggle Winshade.")
        '
        'cmTitleMenu
        '
        Me.cmTitleMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLock, Me.mnuMinimize, Me.mnuWinshade, Me.mnuMinimizeToTray, Me.MenuItem13, Me.mnuClose})
        Me.cmTitleMenu.Name = "cmTitleMenu"
        Me.cmTitleMenu.Size = New System.Drawing.Size(177, 120)
        '
        'mnuLock
        '
        Me.mnuLock.Image = CType(resources.GetObject("mnuLock.Image"), System.Drawing.Image)
        Me.mnuLock.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuLock.MergeIndex = 0
        Me.mnuLock.Name = "mnuLock"
        Me.mnuLock.Size = New System.Drawing.Size(176, 22)
        Me.mnuLock.Text = "&Lock..."
        '
        'mnuMinimize
        '
        Me.mnuMinimize.Image = CType(resources.GetObject("mnuMinimize.Image"), System.Drawing.Image)
        Me.mnuMinimize.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuMinimize.MergeIndex = 1
        Me.mnuMinimize.Name = "mnuMinimize"
        Me.mnuMinimize.Size = New System.Drawing.Size(176, 22)
        Me.mnuMinimize.Text = "&Minimize..."
        '
        'mnuWinshade
        '
        Me.mnuWinshade.MergeIndex = 2
        Me.mnuWinshade.Name = "mnuWinshade"
        Me.mnuWinshade.Size = New System.Drawing.Size(176, 22)
        Me.mnuWinshade.Text = "&Winshade..."
        '
        'mnuMinimizeToTray
        '
        Me.mnuMinimizeToTray.Image = CType(resources.GetObject("mnuMinimizeToTray.Image"), System.Drawing.Image)
        Me.mnuMinimizeToTray.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuMinimizeToTray.Name = "mnuMinimizeToTray"
        Me.mnuMinimizeToTray.Size = New System.Drawing.Size(176, 22)
        Me.mnuMinimizeToTray.Text = "Minimize To &Tray..."
        '
        'MenuItem13
        '
        Me.MenuItem13.MergeIndex = 3
        Me.MenuItem13.Name = "MenuItem13"
        Me.MenuItem13.Size = New System.Drawing.Size(173, 6)
        '
        'mnuClose
        '
        Me.mnuClose.Image = CType(resources.GetObject("mnuClose.Image"), System.Drawing.Image)
        Me.mnuClose.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuClose.MergeIndex = 4
        Me.mnuClose.Name = "mnuClose"
        Me.mnuClose.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.mnuClose.Size = New System.Drawing.Size(176, 22)
        Me.mnuClose.Text = "&Close"
        '
        'pbSysMenu
        '
        Me.pbSysMenu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbSysMenu.Image = CType(resources.GetObject("pbSysMenu.Image"), System.Drawing.Image)
        Me.pbSysMenu.Location = New System.Drawing.Point(8, 8)
        Me.pbSysMenu.Name = "pbSysMenu"
        Me.pbSysMenu.Size = New System.Drawing.Size(16, 16)
        Me.pbSysMenu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbSysMenu.TabIndex = 7
        Me.pbSysMenu.TabStop = False
        Me.ttToolTip.SetToolTip(Me.pbSysMenu, "System menu.")
        '
        'picSysTray
        '
        Me.picSysTray.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSysTray.Image = CType(resources.GetObject("picSysTray.Image"), System.Drawing.Image)
        Me.picSysTray.Location = New System.Drawing.Point(200, 8)
        Me.picSysTray.Name = "picSysTray"
        Me.picSysTray.Size = New System.Drawing.Size(10, 10)
        Me.picSysTray.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSysTray.TabIndex = 5
        Me.picSysTray.TabStop = False
        Me.ttToolTip.SetToolTip(Me.picSysTray, "Minimize to system tray.")
        '
        'picLock
        '
        Me.picLock.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLock.Image = CType(resources.GetObject("picLock.Image"), System.Drawing.Image)
        Me.picLock.Location = New System.Drawing.Point(216, 8)
        Me.picLock.Name = "picLock"
        Me.picLock.Size = New System.Drawing.Size(10, 10)
        Me.picLock.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLock.TabIndex = 4
        Me.picLock.TabStop = False
        Me.ttToolTip.SetToolTip(Me.picLock, "Lock window in current position.")
        '
        'picMinimize
        '
        Me.picMinimize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMinimize.Image = CType(resources.GetObject("picMinimize.Image"), System.Drawing.Image)
        Me.picMinimize.Location = New System.Drawing.Point(232, 8)
        Me.picMinimize.Name = "picMinimize"
        Me.picMinimize.Size = New System.Drawing.Size(10, 10)
        Me.picMinimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMinimize.TabIndex = 3
        Me.picMinimize.TabStop = False
        Me.ttToolTip.SetToolTip(Me.picMinimize, "Minimize to the taskbar.")
        '
        'picClose
        '
        Me.picClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picClose.Image = CType(resources.GetObject("picClose.Image"), System.Drawing.Image)
        Me.picClose.Location = New System.Drawing.Point(248, 8)
        Me.picClose.Name = "picClose"
        Me.picClose.Size = New System.Drawing.Size(10, 10)
        Me.picClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picClose.TabIndex = 2
        Me.picClose.TabStop = False
        Me.ttToolTip.SetToolTip(Me.picClose, "Close PinNotes.")
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.ContextMenuStrip = Me.cmTitleMenu
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(28, 8)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(59, 13)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "PinNotes:"
        Me.ttToolTip.SetToolTip(Me.lblTitle, "Double click to toggle Winshade.")
        '
        'ttToolTip
        '
        Me.ttToolTip.IsBalloon = True
        Me.ttToolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ttToolTip.ToolTipTitle = "Main:"
        '
        'picSize
        '
        Me.picSize.ContextMenuStrip = Me.cmMenu
        Me.picSize.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.picSize.Image = CType(resources.GetObject("picSize.Image"), System.Drawing.Image)
        Me.picSize.Location = New System.Drawing.Point(256, 8)
        Me.picSize.Name = "picSize"
        Me.picSize.Size = New System.Drawing.Size(12, 12)
        Me.picSize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSize.TabIndex = 12
        Me.picSize.TabStop = False
        Me.ttToolTip.SetToolTip(Me.picSize, "Resize window.")
        '
        'lblFile
        '
        Me.lblFile.BackColor = System.Drawing.Color.LightGray
        Me.lblFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblFile.Location = New System.Drawing.Point(23, 32)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(56, 24)
        Me.lblFile.TabIndex = 0
        Me.lblFile.Text = "&File"
        Me.lblFile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblView
        '
        Me.lblView.BackColor = System.Drawing.Color.LightGray
        Me.lblView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblView.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblView.Location = New System.Drawing.Point(78, 32)
        Me.lblView.Name = "lblView"
        Me.lblView.Size = New System.Drawing.Size(56, 24)
        Me.lblView.TabIndex = 0
        Me.lblView.Text = "&View"
        Me.lblView.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHelp
        '
        Me.lblHelp.BackColor = System.Drawing.Color.LightGray
        Me.lblHelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblHelp.Location = New System.Drawing.Point(133, 32)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(56, 24)
        Me.lblHelp.TabIndex = 0
        Me.lblHelp.Text = "&Help"
        Me.lblHelp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'niSystemTray
        '
        Me.niSystemTray.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.niSystemTray.BalloonTipTitle = "PinNotes:"
        Me.niSystemTray.ContextMenuStrip = Me.cmSysTray
        Me.niSystemTray.Visible = True
        '
        'cmSysTray
        '
        Me.cmSysTray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout2, Me.mnuAboutWindows2, Me.MenuItem8, Me.mnuNewNote, Me.MenuItem17, Me.mnuOpen, Me.MenuItem11, Me.mnuExit2})
        Me.cmSysTray.Name = "cmSysTray"
        Me.cmSysTray.Size = New System.Drawing.Size(173, 132)
        '
        'mnuAbout2
        '
        Me.mnuAbout2.Image = CType(resources.GetObject("mnuAbout2.Image"), System.Drawing.Image)
        Me.mnuAbout2.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuAbout2.MergeIndex = 0
        Me.mnuAbout2.Name = "mnuAbout2"
        Me.mnuAbout2.Size = New System.Drawing.Size(172, 22)
        Me.mnuAbout2.Text = "About &PinNotes..."
        '
        'mnuAboutWindows2
        '
        Me.mnuAboutWindows2.MergeIndex = 1
        Me.mnuAboutWindows2.Name = "mnuAboutWindows2"
        Me.mnuAboutWindows2.Size = New System.Drawing.Size(172, 22)
        Me.mnuAboutWindows2.Text = "About &Windows..."
        '
        'MenuItem8
        '
        Me.MenuItem8.MergeIndex = 2
        Me.MenuItem8.Name = "MenuItem8"
        Me.MenuItem8.Size = New System.Drawing.Size(169, 6)
        '
        'mnuNewNote
        '
        Me.mnuNewNote.Image = CType(resources.GetObject("mnuNewNote.Image"), System.Drawing.Image)
        Me.mnuNewNote.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuNewNote.MergeIndex = 3
        Me.mnuNewNote.Name = "mnuNewNote"
        Me.mnuNewNote.Size = New System.Drawing.Size(172, 22)
        Me.mnuNewNote.Text = "&New Note..."
        '
        'MenuItem17
        '
        Me.MenuItem17.MergeIndex = 4
        Me.MenuItem17.Name = "MenuItem17"
        Me.MenuItem17.Size = New System.Drawing.Size(169, 6)
        '
        'mnuOpen
        '
        Me.mnuOpen.MergeIndex = 5
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.Size = New System.Drawing.Size(172, 22)
        Me.mnuOpen.Text = "&Open"
        '
        'MenuItem11
        '
        Me.MenuItem11.MergeIndex = 6
        Me.MenuItem11.Name = "MenuItem11"
        Me.MenuItem11.Size = New System.Drawing.Size(169, 6)
        '
        'mnuExit2
        '
        Me.mnuExit2.Image = CType(resources.GetObject("mnuExit2.Image"), System.Drawing.Image)
        Me.mnuExit2.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuExit2.MergeIndex = 7
        Me.mnuExit2.Name = "mnuExit2"
        Me.mnuExit2.Size = New System.Drawing.Size(172, 22)
        Me.mnuExit2.Text = "E&xit"
        '
        'cmFile
        '
        Me.cmFile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNew2, Me.MenuItem3, Me.mnuOpenDoc, Me.mnuOpenAsCopy, Me.MenuItem14, Me.mnuSaveAll, Me.ToolStripMenuItem3, Me.mnuRecentFilename1, Me.mnuRecentFilename2, Me.mnuRecentFilename3, Me.mnuRecentFilename4, Me.mnuRecentFilename5, Me.MenuItem16, Me.mnuExit})
        Me.cmFile.Name = "cmFile"
        Me.cmFile.Size = New System.Drawing.Size(167, 248)
        '
        'mnuNew2
        '
        Me.mnuNew2.Image = CType(resources.GetObject("mnuNew2.Image"), System.Drawing.Image)
        Me.mnuNew2.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuNew2.MergeIndex = 0
        Me.mnuNew2.Name = "mnuNew2"
        Me.mnuNew2.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuNew2.Size = New System.Drawing.Size(166, 22)
        Me.mnuNew2.Text = "&New..."
        '
        'MenuItem3
        '
        Me.MenuItem3.MergeIndex = 1
        Me.MenuItem3.Name = "MenuItem3"
        Me.MenuItem3.Size = New System.Drawing.Size(163, 6)
        '
        'mnuOpenDoc
        '
        Me.mnuOpenDoc.Image = CType(resources.GetObject("mnuOpenDoc.Image"), System.Drawing.Image)
        Me.mnuOpenDoc.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuOpenDoc.MergeIndex = 2
        Me.mnuOpenDoc.Name = "mnuOpenDoc"
        Me.mnuOpenDoc.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuOpenDoc.Size = New System.Drawing.Size(166, 22)
        Me.mnuOpenDoc.Text = "&Open..."
        '
        'mnuOpenAsCopy
        '
        Me.mnuOpenAsCopy.MergeIndex = 3
        Me.mnuOpenAsCopy.Name = "mnuOpenAsCopy"
        Me.mnuOpenAsCopy.Size = New System.Drawing.Size(166, 22)
        Me.mnuOpenAsCopy.Text = "Open As &Copy..."
        '
        'MenuItem14
        '
        Me.MenuItem14.MergeIndex = 4
        Me.MenuItem14.Name = "MenuItem14"
        Me.MenuItem14.Size = New System.Drawing.Size(163, 6)
        '
        'mnuSaveAll
        '
        Me.mnuSaveAll.Image = CType(resources.GetObject("mnuSaveAll.Image"), System.Drawing.Image)
        Me.mnuSaveAll.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuSaveAll.Name = "mnuSaveAll"
        Me.mnuSaveAll.Size = New System.Drawing.Size(166, 22)
        Me.mnuSaveAll.Text = "&Save All..."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(163, 6)
        '
        'mnuRecentFilename1
        '
        Me.mnuRecentFilename1.MergeIndex = 5
        Me.mnuRecentFilename1.Name = "mnuRecentFilename1"
        Me.mnuRecentFilename1.Size = New System.Drawing.Size(166, 22)
        Me.mnuRecentFilename1.Text = "<Empty>"
        '
        'mnuRecentFilename2
        '
        Me.mnuRecentFilename2.MergeIndex = 6
        Me.mnuRecentFilename2.Name = "mnuRecentFilename2"
        Me.mnuRecentFilename2.Size = New System.Drawing.Size(166, 22)
        Me.mnuRecentFilename2.Text = "<Empty>"
        '
        'mnuRecentFilename3
        '
        Me.mnuRecentFilename3.MergeIndex = 7
        Me.mnuRecentFilename3.Name = "mnuRecentFilename3"
        Me.mnuRecentFilename3.Size = New System.Drawing.Size(166, 22)
        Me.mnuRecentFilename3.Text = "<Empty>"
        '
        'mnuRecentFilename4
        '
        Me.mnuRecentFilename4.MergeIndex = 8
        Me.mnuRecentFilename4.Name = "mnuRecentFilename4"
        Me.mnuRecentFilename4.Size = New System.Drawing.Size(166, 22)
        Me.mnuRecentFilename4.Text = "<Empty>"
        '
        'mnuRecentFilename5
        '
        Me.mnuRecentFilename5.MergeIndex = 9
        Me.mnuRecentFilename5.Name = "mnuRecentFilename5"
        Me.mnuRecentFilename5.Size = New System.Drawing.Size(166, 22)
        Me.mnuRecentFilename5.Text = "<Empty>"
        '
        'MenuItem16
        '
        Me.MenuItem16.MergeIndex = 10
        Me.MenuItem16.Name = "MenuItem16"
        Me.MenuItem16.Size = New System.Drawing.Size(163, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Image = CType(resources.GetObject("mnuExit.Image"), System.Drawing.Image)
        Me.mnuExit.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuExit.MergeIndex = 11
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.mnuExit.Size = New System.Drawing.Size(166, 22)
        Me.mnuExit.Text = "E&xit"
        '
        'cmView
        '
        Me.cmView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAlwaysOnTop, Me.MenuItem10, Me.mnuShowListCurrent, Me.mnuShowListRemember, Me.MenuItem4, Me.mnuShowButtons, Me.mnuShowStatusbar, Me.mnuShowColumnHeaders, Me.MenuItem12, Me.mnuOptions})
        Me.cmView.Name = "cmView"
        Me.cmView.Size = New System.Drawing.Size(247, 176)
        '
        'mnuAlwaysOnTop
        '
        Me.mnuAlwaysOnTop.MergeIndex = 0
        Me.mnuAlwaysOnTop.Name = "mnuAlwaysOnTop"
        Me.mnuAlwaysOnTop.Size = New System.Drawing.Size(246, 22)
        Me.mnuAlwaysOnTop.Text = "&Always On Top..."
        '
        'MenuItem10
        '
        Me.MenuItem10.MergeIndex = 1
        Me.MenuItem10.Name = "MenuItem10"
        Me.MenuItem10.Size = New System.Drawing.Size(243, 6)
        '
        'mnuShowListCurrent
        '
        Me.mnuShowListCurrent.MergeIndex = 2
        Me.mnuShowListCurrent.Name = "mnuShowListCurrent"
        Me.mnuShowListCurrent.Size = New System.Drawing.Size(246, 22)
        Me.mnuShowListCurrent.Text = "Show List:  &Current Notes..."
        '
        'mnuShowListRemember
        '
        Me.mnuShowListRemember.MergeIndex = 3
        Me.mnuShowListRemember.Name = "mnuShowListRemember"
        Me.mnuShowListRemember.Size = New System.Drawing.Size(246, 22)
        Me.mnuShowListRemember.Text = "Show List:  &Remembered Notes..."
        '
        'MenuItem4
        '
        Me.MenuItem4.MergeIndex = 4
        Me.MenuItem4.Name = "MenuItem4"
        Me.MenuItem4.Size = New System.Drawing.Size(243, 6)
        '
        'mnuShowButtons
        '
        Me.mnuShowButtons.MergeIndex = 5
        Me.mnuShowButtons.Name = "mnuShowButtons"
        Me.mnuShowButtons.Size = New System.Drawing.Size(246, 22)
        Me.mnuShowButtons.Text = "Show &Buttons..."
        '
        'mnuShowStatusbar
        '
        Me.mnuShowStatusbar.MergeIndex = 6
        Me.mnuShowStatusbar.Name = "mnuShowStatusbar"
        Me.mnuShowStatusbar.Size = New System.Drawing.Size(246, 22)
        Me.mnuShowStatusbar.Text = "Show &Status Bar..."
        '
        'mnuShowColumnHeaders
        '
        Me.mnuShowColumnHeaders.MergeIndex = 7
        Me.mnuShowColumnHeaders.Name = "mnuShowColumnHeaders"
        Me.mnuShowColumnHeaders.Size = New System.Drawing.Size(246, 22)
        Me.mnuShowColumnHeaders.Text = "Show Column &Headers..."
        '
        'MenuItem12
        '
        Me.MenuItem12.MergeIndex = 8
        Me.MenuItem12.Name = "MenuItem12"
        Me.MenuItem12.Size = New System.Drawing.Size(243, 6)
        '
        'mnuOptions
        '
        Me.mnuOptions.Image = CType(resources.GetObject("mnuOptions.Image"), System.Drawing.Image)
        Me.mnuOptions.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuOptions.MergeIndex = 9
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(246, 22)
        Me.mnuOptions.Text = "&Options..."
        '
        'cmHelp
        '
        Me.cmHelp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuForum, Me.mnuHomepage, Me.MenuItem7, Me.mnuCheckForUpdates, Me.MenuItem9, Me.mnuAboutWindows, Me.mnuAbout})
        Me.cmHelp.Name = "cmHelp"
        Me.cmHelp.Size = New System.Drawing.Size(204, 126)
        '
        'mnuForum
        '
        Me.mnuForum.MergeIndex = 0
        Me.mnuForum.Name = "mnuForum"
        Me.mnuForum.Size = New System.Drawing.Size(203, 22)
        Me.mnuForum.Text = "Valretia &Forum..."
        '
        'mnuHomepage
        '
        Me.mnuHomepage.MergeIndex = 1
        Me.mnuHomepage.Name = "mnuHomepage"
        Me.mnuHomepage.Size = New System.Drawing.Size(203, 22)
        Me.mnuHomepage.Text = "Valretia &Homepage..."
        '
        'MenuItem7
        '
        Me.MenuItem7.MergeIndex = 2
        Me.MenuItem7.Name = "MenuItem7"
        Me.MenuItem7.Size = New System.Drawing.Size(200, 6)
        '
        'mnuCheckForUpdates
        '
        Me.mnuCheckForUpdates.MergeIndex = 3
        Me.mnuCheckForUpdates.Name = "mnuCheckForUpdates"
        Me.mnuCheckForUpdates.Size = New System.Drawing.Size(203, 22)
        Me.mnuCheckForUpdates.Text = "&Check For Updates..."
        '
        'MenuItem9
        '
        Me.MenuItem9.MergeIndex = 4
        Me.MenuItem9.Name = "MenuItem9"
        Me.MenuItem9.Size = New System.Drawing.Size(200, 6)
        '
        'mnuAboutWindows
        '
        Me.mnuAboutWindows.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuAboutWindows.MergeIndex = 5
        Me.mnuAboutWindows.Name = "mnuAboutWindows"
        Me.mnuAboutWindows.Size = New System.Drawing.Size(203, 22)
        Me.mnuAboutWindows.Text = "About &Windows..."
        '
        'mnuAbout
        '
        Me.mnuAbout.Image = CType(resources.GetObject("mnuAbout.Image"), System.Drawing.Image)
        Me.mnuAbout.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuAbout.MergeIndex = 6
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(203, 22)
        Me.mnuAbout.Text = "&About PinNotes..."
        '
        'tmrChecker
        '
        Me.tmrChecker.Interval = 250
        '
        'pStatus
        '
        Me.pStatus.BackColor = System.Drawing.Color.BurlyWood
        Me.pStatus.Controls.Add(Me.picSize)
        Me.pStatus.Controls.Add(Me.lblStatus)
        Me.pStatus.Location = New System.Drawing.Point(0, 288)
        Me.pStatus.Name = "pStatus"
        Me.pStatus.Size = New System.Drawing.Size(272, 24)
        Me.pStatus.TabIndex = 4
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(8, 5)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(73, 13)
        Me.lblStatus.TabIndex = 0
        Me.lblStatus.Text = "Status:  None"
        '
        'pMenubar1
        '
        Me.pMenubar1.BackColor = System.Drawing.Color.LightGray
        Me.pMenubar1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pMenubar1.Location = New System.Drawing.Point(-8, 32)
        Me.pMenubar1.Name = "pMenubar1"
        Me.pMenubar1.Size = New System.Drawing.Size(32, 24)
        Me.pMenubar1.TabIndex = 5
        '
        'pMenubar2
        '
        Me.pMenubar2.BackColor = System.Drawing.Color.LightGray
        Me.pMenubar2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pMenubar2.Location = New System.Drawing.Point(188, 32)
        Me.pMenubar2.Name = "pMenubar2"
        Me.pMenubar2.Size = New System.Drawing.Size(88, 24)
        Me.pMenubar2.TabIndex = 8
        '
        'FrmMain
        '
        Me.AcceptButton = Me.bNew
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(272, 312)
        Me.Controls.Add(Me.lblHelp)
        Me.Controls.Add(Me.pMenubar1)
        Me.Controls.Add(Me.pStatus)
        Me.Controls.Add(Me.pTitle)
        Me.Controls.Add(Me.pMenubar2)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.lblView)
        Me.Controls.Add(Me.pCentre)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(272, 312)
        Me.Name = "FrmMain"
        Me.Text = "PinNotes"
        Me.pCentre.ResumeLayout(False)
        Me.pCentre.PerformLayout()
        CType(Me.picSize2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmMenu.ResumeLayout(False)
        Me.cmRemember.ResumeLayout(False)
        Me.pTitle.ResumeLayout(False)
        Me.pTitle.PerformLayout()
        Me.cmTitleMenu.ResumeLayout(False)
        CType(Me.pbSysMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSysTray, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMinimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmSysTray.ResumeLayout(False)
        Me.cmFile.ResumeLayout(False)
        Me.cmView.ResumeLayout(False)
        Me.cmHelp.ResumeLayout(False)
        Me.pStatus.ResumeLayout(False)
        Me.pStatus.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class

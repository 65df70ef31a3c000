' Runs the main window of a note-taking program. It keeps two lists: lstvNotes holds open notes
' with a Shown or Hidden status in column 1, and lstvRemember holds remembered notes with a file
' path in column 1. It opens FrmNote windows for new, browsed, recent or remembered documents.
' Commands aimed at open notes are only published through the public fields oOperation and strName
' for other code to read, and the all-notes commands are pulsed for about a second. The borderless
' window draws its own title bar, menu labels, grips and buttons, and FrmMain_Resize recomputes
' every position from ClientSize, so the toggles for buttons, status bar, lock and winshade all
' end by calling it. Option Compare Text makes every = and <> string test in the file
' case-insensitive, so "shown" would match "Shown".
Option Compare Text

Public Class FrmMain

    Public Sub New()
        ' Visual styles are switched on before InitializeComponent so the controls it creates pick
        ' them up, and DoEvents lets queued messages run before the form is built.
        MyBase.New()
        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.DoEvents()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Set only by mnuLock_Click. While True, Minimize and Winshade return at once, and
    ''' FrmMain_Resize drops the picSize2 allowance when it lays out the lists.
    ''' </summary>
    Public bLocked As Boolean = False

    ''' <summary>
    ''' Form height saved just before winshade collapses the window to its title bar, and put back
    ''' when winshade is turned off.
    ''' </summary>
    Private intOldHeight As Integer

    ''' <summary>
    ''' True while the window is collapsed to its title bar. Closing then skips windows_SavePosition
    ''' so the collapsed height is not stored, and unlocking leaves sizing off.
    ''' </summary>
    Private bWinshade As Boolean = False
    ''' <summary>
    ''' These two gate the title-bar drag and the grip resize: lock clears both, and winshade clears
    ''' only sizing.
    ''' </summary>
    Private bAllowMoving As Boolean = True
    Private bAllowSizing As Boolean = True
    ''' <summary>
    ''' True only while a File, View or Help drop-down is being shown, so the MouseLeave handlers
    ''' keep that label highlighted.
    ''' </summary>
    Private bMenuOpen As Boolean = False

    ''' <summary>
    ''' Point inside the title bar or its label where the left button went down; each MouseMove
    ''' shifts the form by the cursor's offset from it.
    ''' </summary>
    Private intX As Integer
    Private intY As Integer
    Private bIsMoving As Boolean
    ''' <summary>
    ''' True from a grip MouseDown until the button is released or a move arrives without it;
    ''' tmrChecker is held off for that time.
    ''' </summary>
    Private bSizing As Boolean = False

    ''' <summary>
    ''' Commands other code can read from oOperation. The All variants act on every note, the Window
    ''' variants act on the note named in strName, and DoNothing means no command is pending.
    ''' </summary>
    Public Enum eOp
        SaveAll
        CloseAllWindows
        HideAll
        ShowAll
        MinimizeAll
        RestoreAll
        CloseWindow
        FocusWindow
        MinimizeWindow
        RestoreWindow
        HideWindow
        ShowWindow
        DoNothing
    End Enum
    ''' <summary>
    ''' This form only writes oOperation and strName and never carries the operation out itself.
    ''' Per-note commands set strName to the selected note's name from column 0.
    ''' </summary>
    Public oOperation As eOp
    Public strName As String

    ''' <summary>
    ''' Busy-waits for intSeconds whole seconds while pumping messages with DoEvents, so the form,
    ''' its timers and any code polling oOperation keep running. An argument of 0 or less returns at
    ''' once, because the end time is then not after the start.
    ''' </summary>
    Sub Pause(ByVal intSeconds As Integer)
        Dim startTime As DateTime = Now
        While Now < DateAdd(DateInterval.Second, intSeconds, startTime)
            Application.DoEvents()
        End While
    End Sub

    ''' <summary>
    ''' Applies the shared default colours: the title colour goes to the title bar and status bar,
    ''' the body colour to the centre panel and both lists.
    ''' </summary>
    Public Sub wndInstallColours()
        pTitle.BackColor = oDefaultTitleColour
        pStatus.BackColor = oDefaultTitleColour
        pCentre.BackColor = oDefaultBodyColour
        lstvRemember.BackColor = oDefaultBodyColour
        lstvNotes.BackColor = oDefaultBodyColour
    End Sub

    ''' <summary>
    ''' Returns how many rows of the given list have column 1 equal to strFilename, ignoring case;
    ''' for example, 2 when the same path was remembered twice under different names. strFilename is
    ''' only read. If the loop throws, the empty Catch swallows it and the function returns its
    ''' default of 0.
    ''' </summary>
    Public Function wndFindFilename(ByVal ListViewName As System.Windows.Forms.ListView, ByRef strFilename As String) As Integer
        Try
            Dim intCount As Integer
            Dim intKey As Integer = 0

            For intCount = 0 To ListViewName.Items.Count - 1
                If LCase(ListViewName.Items.Item(intCount).SubItems.Item(1).Text) = LCase(strFilename) Then intKey = intKey + 1
            Next

            wndFindFilename = intKey
        Catch
        End Try
    End Function
    ''' <summary>
    ''' Counts rows whose status column reads Shown or Hidden; a row with any other text counts
    ''' toward neither.
    ''' </summary>
    Sub wndUpdateTooltip()
        Dim intCount As Integer
        Dim intShown As Integer = 0
        Dim intHidden As Integer = 0
        Dim strHidden As String
        Dim strShown As String
        Dim strMessage As String

        For intCount = 0 To lstvNotes.Items.Count - 1
            If lstvNotes.Items.Item(intCount).SubItems.Item(1).Text = "Shown" Then intShown = intShown + 1
            If lstvNotes.Items.Item(intCount).SubItems.Item(1).Text = "Hidden" Then intHidden = intHidden + 1
        Next

        ' Counts become two-digit text through the 0# format, so 3 gives 03 and 12 gives 12; zero
        ' shows as None instead.
        If intShown = 0 Then
            strShown = "None"
        Else
            strShown = Format(intShown, "0#")
        End If
        If intHidden = 0 Then
            strHidden = "None"
        Else
            strHidden = Format(intHidden, "0#")
        End If

        strMessage = "PinNotes:" + vbNewLine
        strMessage = strMessage + "Shown:  " + strShown + vbNewLine
        strMessage = strMessage + "Hidden:  " + strHidden

        ' The tray icon's hover text is rebuilt on every tmrChecker tick.
        Me.niSystemTray.Text = strMessage
    End Sub

    ''' <summary>
    ''' Reads the recent entry FilenameN for intNumber, which is 1 to 5 from the menu handlers, and
    ''' opens it in a new note. When the file is gone it warns and drops that entry through
    ''' RecentFilenames_Remove.
    ''' </summary>
    Public Sub wndOpenRecentFilename(ByVal intNumber As Integer)
        Dim strFilename As String
        Dim strMessage As String

        strFilename = INI_GetSetting(strINI_Location, "RecentFilenames", "Filename" & CStr(intNumber), "")
        ' A trailing character with code 0 on the INI value is cut off so File_Exists sees the
        ' bare path.
        If Asc(Strings.Right(strFilename, 1)) = 0 Then strFilename = Strings.Left(strFilename, Len(strFilename) - 1)
        If File_Exists(strFilename) = False Then
            strMessage = "It has been detected the filename you are trying to open does not exist." + vbNewLine + vbNewLine
            strMessage = strMessage + "Please check the filename before continuing." + vbNewLine
            MsgBox(strMessage, MsgBoxStyle.Exclamation, "Filename Not Found")
            RecentFilenames_Remove(intNumber)
            Exit Sub
        End If

        Call wndOpenWindow(strFilename)
    End Sub

    ''' <summary>
    ''' Minimum form size is 272 by 312 pixels; winshade clears it through wndRemoveMinSize so the
    ''' form can shrink to the title bar's height.
    ''' </summary>
    Public Sub wndSetupMinSize()
        Dim oSize As New Size
        oSize.Width = 272
        oSize.Height = 312
        Me.MinimumSize = oSize
    End Sub
    Sub wndRemoveMinSize()
        Dim oSize As New Size
        oSize.Width = 0
        oSize.Height = 0
        Me.MinimumSize = oSize
    End Sub

    ''' <summary>
    ''' The note window is shown first and then loaded; no lstvNotes row is added here.
    ''' </summary>
    Public Sub wndOpenWindow(ByVal strFilename As String)
        Dim wndNew As New FrmNote

        wndNew.Show()
        wndNew.wndOpenDocument(strFilename)
    End Sub

    ''' <summary>
    ''' Opens a note for each remembered path in column 1 that still exists; missing files are
    ''' skipped without a message and stay in the list.
    ''' </summary>
    Public Sub wndOpenRememberedList()
        Dim intCount As Integer
        Dim strTmp As String

        For intCount = 0 To lstvRemember.Items.Count - 1
            strTmp = Me.lstvRemember.Items.Item(intCount).SubItems.Item(1).Text
            If File_Exists(strTmp) Then wndOpenWindow(strTmp)
        Next
    End Sub

    ''' <summary>
    ''' Appends a row to the open-notes list, with the name in column 0 and the status in column 1.
    ''' The tick, the tooltip and the close confirmation count that status as Shown or Hidden.
    ''' </summary>
    Public Sub wndAddNewNote(ByRef strName As String, Optional ByRef strStatus As String = "Shown")
        Dim lvTmp As System.Windows.Forms.ListViewItem
        lvTmp = Me.lstvNotes.Items.Add(strName)
        lvTmp.SubItems.Add(strStatus)
    End Sub
    ''' <summary>
    ''' Adds a remembered entry unless ListView_FindItem reports strName in lstvRemember already.
    ''' The check is given only the name, so the same file under another name is not caught by it;
    ''' mnuRemoveDuplicateFilenames thins such rows out later.
    ''' </summary>
    Public Sub wndAddNewRememberNote(ByRef strName As String, ByRef strFilename As String)
        If ListView_FindItem(Me.lstvRemember, strName, 0, False) = True Then Exit Sub

        Dim lvTmp As System.Windows.Forms.ListViewItem

        lvTmp = Me.lstvRemember.Items.Add(strName)
        lvTmp.SubItems.Add(strFilename)
    End Sub

    ''' <summary>
    ''' Opens an empty note unless lstvNotes already holds MaximumNotes rows, which defaults to 50
    ''' when the INI has no value; with 50 rows open, a 51st is refused. The FrmNote is created
    ''' before the check, so the refused path disposes it.
    ''' </summary>
    Private Sub bNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNew.Click, mnuNew.Click, mnuNew2.Click, mnuNewNote.Click
        Dim strMessage As String
        Dim wndNew As New FrmNote

        If Me.lstvNotes.Items.Count >= CInt(INI_GetSetting(strINI_Location, "Notes", "MaximumNotes", "50")) Then
            strMessage = "You have reached the maximum number of notes that can be used." + vbNewLine + vbNewLine
            strMessage = strMessage + "This function will not continue." + vbNewLine
            MsgBox(strMessage, MsgBoxStyle.Exclamation, "Error Opening New Note")
            wndNew.Dispose()
            Exit Sub
        End If

        wndNew.Show()
    End Sub

    ''' <summary>
    ''' Startup order: the remembered list is loaded and the Current view chosen first, then the
    ''' title-bar icons are placed and the INI toggles applied. The saved placement is restored
    ''' before FrmMain_Resize lays everything out. Remembered notes are opened before any minimise,
    ''' so the main window state is set last.
    ''' </summary>
    Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strFile As String

        strFile = Application.StartupPath & "\remembered.lst"
        If File_Exists(strFile) = True Then
            ListView_Open(lstvRemember, Application.StartupPath & "\remembered.lst")
        End If

        Call wndInstallColours()
        ' Choosing the Current view also runs tmrChecker_Tick once, so menus are enabled correctly
        ' before the first timer tick.
        Call mnuShowListCurrent_Click(Nothing, New System.EventArgs)
        ' Each title-bar icon is centred vertically: a 24-pixel bar and a 16-pixel icon give Top =
        ' 12 - 8 = 4. The title label later gets 2 extra pixels.
        picClose.Top = (0 + Me.pTitle.Height / 2) - (Me.picClose.Height / 2)
        picMinimize.Top = (0 + Me.pTitle.Height / 2) - (Me.picMinimize.Height / 2)
        picLock.Top = (0 + Me.pTitle.Height / 2) - (Me.picLock.Height / 2)
        picSysTray.Top = (0 + Me.pTitle.Height / 2) - (Me.picSysTray.Height / 2)
        pbSysMenu.Top = (0 + Me.pTitle.Height / 2) - (Me.pbSysMenu.Height / 2)
        lblTitle.Top = (0 + Me.pTitle.Height / 2) - (Me.lblTitle.Height / 2) + 2

        ' ShowTooltips defaults to on; CBool turns the stored 0 or 1 into a Boolean, as it does
        ' for every INI flag below.
        ttToolTip.Active = CBool(INI_GetSetting(strINI_Location, "Settings", "ShowTooltips", "1"))

        ' Icons are right-aligned from the close box leftward, with 4 pixels between them. With
        ' 16-pixel icons on a 272-pixel bar, close sits at 248, minimise at 228, lock at 208 and
        ' tray at 188.
        picClose.Left = Me.pTitle.Width - Me.picClose.Width - 8
        picMinimize.Left = Me.pTitle.Width - Me.picMinimize.Width - Me.picClose.Width - 12
        picLock.Left = Me.pTitle.Width - Me.picLock.Width - Me.picMinimize.Width - Me.picClose.Width - 16
        picSysTray.Left = Me.pTitle.Width - Me.picSysTray.Width - Me.picLock.Width - Me.picMinimize.Width - Me.picClose.Width - 20

        If CBool(INI_GetSetting(strINI_Location, "MainWindow", "AlwaysOnTop", "0")) = True Then
            Me.TopMost = True
            Me.mnuAlwaysOnTop.Checked = True
        End If

        ' With buttons hidden, the lists fill pCentre with equal margins above and below; pCentre
        ' 260 high and a list Top of 8 give a height of 244.
        If CBool(INI_GetSetting(strINI_Location, "MainWindow", "ShowButtons", "1")) = False Then
            Me.bFocus.Visible = False
            Me.bClose.Visible = False
            Me.bNew.Visible = False
            Me.bLoad.Visible = False
            Me.lstvRemember.Height = Me.pCentre.Height - (Me.lstvRemember.Top * 2)
            Me.lstvNotes.Height = Me.pCentre.Height - (Me.lstvNotes.Top * 2)
        Else
            Me.mnuShowButtons.Checked = True
        End If

        ' picSize2 is the grip used when the status bar, whose bottom-right corner holds picSize,
        ' is hidden. The two branches make exactly one of them visible.
        If CBool(INI_GetSetting(strINI_Location, "MainWindow", "ShowStatusBar", "1")) = False Then
            Me.pStatus.Visible = False
            Me.picSize2.Visible = True
        Else
            Me.mnuShowStatusbar.Checked = True
            Me.picSize2.Visible = False
        End If

        If CBool(INI_GetSetting(strINI_Location, "MainWindow", "ShowColumnHeaders", "0")) = True Then
            Me.mnuShowColumnHeaders.Checked = True
            Me.lstvNotes.HeaderStyle = ColumnHeaderStyle.Nonclickable
            Me.lstvRemember.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        windows_GetPosition_Side(Me)
        windows_CorrectPosition(Me)

        ' FrmMain_Resize is called directly so panels, lists and buttons are laid out for the
        ' button, status bar and header choices read above; the sender is not used.
        Call FrmMain_Resize(Me.mnuShowStatusbar, New System.EventArgs)

        If CBool(INI_GetSetting(strINI_Location, "MainWindow", "LoadRememberedLoads", "1")) = True Then Me.wndOpenRememberedList()

        If CBool(INI_GetSetting(strINI_Location, "MainWindow", "LoadMinimized", "0")) = True Then Me.WindowState = FormWindowState.Minimized
        ' LoadInToSystemTray minimises the form and removes its taskbar button;
        ' niSystemTray_MouseDown restores both through mnuOpen_Click.
        If CBool(INI_GetSetting(strINI_Location, "MainWindow", "LoadInToSystemTray", "0")) = True Then
            Me.WindowState = FormWindowState.Minimized
            Me.ShowInTaskbar = False
        End If
    End Sub

    ''' <summary>
    ''' Starts a drag only for the left button, and only while moving is allowed, since lock turns
    ''' moving off.
    ''' </summary>
    Private Sub pTitle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTitle.MouseDown, lblTitle.MouseDown
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        If bAllowMoving = False Then Exit Sub

        bIsMoving = True
        intX = e.X
        intY = e.Y
    End Sub
    Private Sub pTitle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTitle.MouseMove, lblTitle.MouseMove
        If bIsMoving = True Then
            ' The form moves under the cursor, so after each shift the cursor is back at intX,intY
            ' relative to the bar. For example, a grab at x 40 followed by a move reported at x 45
            ' shifts the form 5 pixels right.
            Me.Left = Me.Left + (e.X - intX)
            Me.Top = Me.Top + (e.Y - intY)
        End If
    End Sub
    Private Sub pTitle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTitle.MouseUp, lblTitle.MouseUp
        bIsMoving = False
    End Sub

    ''' <summary>
    ''' Close goes through Me.Close, so FrmMain_Closing can still ask for exit confirmation.
    ''' </summary>
    Private Sub picClose_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picClose.MouseDown
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub

        Me.Close()
    End Sub

    ''' <summary>
    ''' Routed through mnuMinimize_Click so its lock check applies.
    ''' </summary>
    Private Sub picMinimize_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMinimize.MouseDown
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub

        mnuMinimize_Click(Me.picMinimize, New System.EventArgs)
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click, mnuAbout2.Click
        Dim oAbout As New FrmAbout
        oAbout.ShowDialog()
        oAbout = Nothing
    End Sub
    Private Sub mnuCheckForUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCheckForUpdates.Click
        Dim oUpdates As New FrmUpdates
        oUpdates.ShowDialog()
        oUpdates = Nothing
    End Sub
    Private Sub mnuAboutWindows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAboutWindows.Click, mnuAboutWindows2.Click
        Call windows_About(Me.Handle.ToInt32, "")
    End Sub
    Private Sub mnuForum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuForum.Click
        ' Opens the forum site in a maximised browser window through windows_OpenWebsite; the
        ' homepage item below does the same.
        Call windows_OpenWebsite(Me, "http://www.notes-vendor.example/forum/", internet_LoadStyle.Maximized)
    End Sub
    Private Sub mnuHomepage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHomepage.Click
        Call windows_OpenWebsite(Me, "http://www.notes-vendor.example/", internet_LoadStyle.Maximized)
    End Sub

    ''' <summary>
    ''' Toggles TopMost from the menu's checked state and saves AlwaysOnTop as 0 or 1 so
    ''' FrmMain_Load restores it.
    ''' </summary>
    Private Sub mnuAlwaysOnTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAlwaysOnTop.Click
        If Me.mnuAlwaysOnTop.Checked = True Then
            Me.TopMost = False
            Me.mnuAlwaysOnTop.Checked = False

            INI_SaveSetting(strINI_Location, "MainWindow", "AlwaysOnTop", "0")
        Else
            Me.TopMost = True
            Me.mnuAlwaysOnTop.Checked = True

            INI_SaveSetting(strINI_Location, "MainWindow", "AlwaysOnTop", "1")
        End If
    End Sub

    ''' <summary>
    ''' Every exit route ends in Me.Close, so Closing can still cancel it.
    ''' </summary>
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click, mnuExit2.Click, mnuClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Needs a selected row, because SelectedIndices.Item(0) throws when nothing is selected;
    ''' tmrChecker_Tick disables this menu and bClose without a selection. Only the request is
    ''' recorded, for whatever reads oOperation.
    ''' </summary>
    Private Sub mnuSelectedClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectedClose.Click, bClose.Click
        oOperation = eOp.CloseWindow
        strName = Me.lstvNotes.Items.Item(Me.lstvNotes.SelectedIndices.Item(0)).Text
    End Sub
    ''' <summary>
    ''' Same precondition as closing; the tick also disables focus when the selected note is Hidden.
    ''' </summary>
    Private Sub mnuSelectedFocus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectedFocus.Click, bFocus.Click
        oOperation = eOp.FocusWindow
        strName = Me.lstvNotes.Items.Item(Me.lstvNotes.SelectedIndices.Item(0)).Text
    End Sub

    ''' <summary>
    ''' Runs on every timer tick and directly after view switches. It derives every menu and button
    ''' enabled state from which view is checked, whether that list is empty and whether a row is
    ''' selected.
    ''' </summary>
    Private Sub tmrChecker_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrChecker.Tick
        If Me.mnuShowListCurrent.Checked = True Then
            If Me.lstvNotes.Items.Count = 0 Then
                Me.mnuSelectedFocus.Enabled = False
                Me.mnuSelectedClose.Enabled = False
                Me.mnuAllNotes.Enabled = False
                Me.bFocus.Enabled = False
                Me.bClose.Enabled = False
                Me.mnuShown.Enabled = False
                Me.mnuHidden.Enabled = False
                Me.mnuMinimizeWindow.Enabled = False
                Me.mnuRestoreWindow.Enabled = False
                Me.mnuSaveAll.Enabled = False
                Me.mnuShown.Checked = False
                Me.mnuHidden.Checked = False
                ' With no notes open, any pending per-note command is dropped.
                oOperation = eOp.DoNothing
                Me.lblStatus.Text = "Status:  Notes currently open:  None"
            Else
                Me.mnuAllNotes.Enabled = True
                Me.mnuSaveAll.Enabled = True
                If ListView_isItemSelected(Me.lstvNotes) = True Then
                    Me.mnuSelectedClose.Enabled = True
                    Me.mnuShown.Enabled = True
                    Me.mnuHidden.Enabled = True
                    Me.bClose.Enabled = True

                    ' Minimise, restore and focus are enabled only for a Shown note, so they
                    ' follow the status column of the first selected row; the Shown and Hidden
                    ' checks mirror it.
                    If Me.lstvNotes.Items.Item(Me.lstvNotes.SelectedIndices.Item(0)).SubItems.Item(1).Text = "Shown" Then
                        Me.mnuShown.Checked = True
                        Me.mnuHidden.Checked = False
                        Me.mnuMinimizeWindow.Enabled = True
                        Me.mnuRestoreWindow.Enabled = True
                        Me.mnuSelectedFocus.Enabled = True
                        Me.bFocus.Enabled = True
                    Else
                        Me.mnuShown.Checked = False
                        Me.mnuHidden.Checked = True
                        Me.mnuMinimizeWindow.Enabled = False
                        Me.mnuRestoreWindow.Enabled = False
                        Me.mnuSelectedFocus.Enabled = False
                        Me.bFocus.Enabled = False
                    End If
                Else
                    Me.mnuSelectedFocus.Enabled = False
                    Me.mnuSelectedClose.Enabled = False
                    Me.mnuShown.Enabled = False
                    Me.mnuHidden.Enabled = False
                    Me.mnuMinimizeWindow.Enabled = False
                    Me.mnuRestoreWindow.Enabled = False
                    Me.bFocus.Enabled = False
                    Me.bClose.Enabled = False
                    Me.mnuShown.Checked = False
                    Me.mnuHidden.Checked = False
                End If
                ' Seven open notes read as Notes currently open: 07.
                Me.lblStatus.Text = "Status:  Notes currently open:  " & Format(Me.lstvNotes.Items.Count, "0#")
            End If
        Else
            ' In the Remembered view, Clear, Load All and mnuRemoveSub are enabled whenever the
            ' list has rows; mnuRemove and mnuLoad are enabled only with a selection.
            If Me.lstvRemember.Items.Count = 0 Then
                Me.mnuRemoveSub.Enabled = False
                Me.mnuClear.Enabled = False
                Me.bLoad.Enabled = False
                Me.mnuLoad.Enabled = False
                Me.mnuLoadAll.Enabled = False
                Me.lblStatus.Text = "Status:  Remembered notes:  None"
            Else
                Me.mnuClear.Enabled = True
                Me.bLoad.Enabled = True
                Me.mnuLoadAll.Enabled = True
                Me.mnuRemoveSub.Enabled = True
                If ListView_isItemSelected(Me.lstvRemember) = True Then
                    Me.mnuRemove.Enabled = True
                    Me.mnuLoad.Enabled = True
                Else
                    Me.mnuRemove.Enabled = False
                    Me.mnuLoad.Enabled = False
                End If
                Me.lblStatus.Text = "Status:  Remembered notes:  " & Format(Me.lstvRemember.Items.Count, "0#")
            End If
        End If

        ' The tooltip is refreshed on every tick, whichever list is showing.
        Call wndUpdateTooltip()
    End Sub

    Private Sub mnuCloseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCloseAll.Click
        Dim strMsg As String

        strMsg = "This operation will force close all of the windows currently open.  No confirmation messages will be shown if you press yes and some of the notes have not been saved." + vbNewLine + vbNewLine
        strMsg = strMsg + "Are you sure you want to close the notes?" + vbNewLine

        ' After a Yes, CloseAllWindows stays in oOperation; unlike ShowAll, HideAll or SaveAll, it
        ' is not pulsed back to DoNothing.
        If MessageBox.Show(strMsg, "Close All Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then oOperation = eOp.CloseAllWindows
    End Sub

    Private Sub FrmMain_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim oResult As System.Windows.Forms.DialogResult
        Dim intCount As Integer
        Dim intShown As Integer = 0
        Dim intHidden As Integer = 0

        ' The confirmation appears only when notes are open and ShowExitConfirmation is on, which
        ' defaults to 1. FrmExit shows the total, Shown and Hidden counts, and a No result cancels
        ' the close. Every path that continues saves the window position unless winshade is
        ' active.
        If Me.lstvNotes.Items.Count > 0 Then
            If CBool(INI_GetSetting(strINI_Location, "Settings", "ShowExitConfirmation", "1")) = True Then
                For intCount = 0 To lstvNotes.Items.Count - 1
                    If lstvNotes.Items.Item(intCount).SubItems.Item(1).Text = "Shown" Then intShown = intShown + 1
                    If lstvNotes.Items.Item(intCount).SubItems.Item(1).Text = "Hidden" Then intHidden = intHidden + 1
                Next

                Dim exitForm As New FrmExit
                exitForm.lblNotes.Text = lstvNotes.Items.Count.ToString
                exitForm.lblShown.Text = intShown.ToString
                exitForm.lblHidden.Text = intHidden.ToString
                oResult = exitForm.ShowDialog()

                If oResult = DialogResult.No Then
                    e.Cancel = True
                Else
                    If bWinshade = False Then windows_SavePosition(Me)
                End If
            Else
                If bWinshade = False Then windows_SavePosition(Me)
            End If
        Else
            If bWinshade = False Then windows_SavePosition(Me)
        End If
    End Sub

    Private Sub FrmMain_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' A close that is not cancelled ends the program through CloseProgram.
        CloseProgram()
    End Sub

    ''' <summary>
    ''' Restores the window from the tray or a minimised state. If Left or Top lies past the primary
    ''' screen's working area, the window is pulled back so its far edge sits 16 pixels inside; a
    ''' working width of 1920 and a form width of 300 give Left 1604.
    ''' </summary>
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        Me.WindowState = FormWindowState.Normal
        Me.Show()
        Me.ShowInTaskbar = True

        If Me.Left > Screen.PrimaryScreen.WorkingArea.Width Then Me.Left = Screen.PrimaryScreen.WorkingArea.Width - Me.Width - 16
        If Me.Top > Screen.PrimaryScreen.WorkingArea.Height Then Me.Top = Screen.PrimaryScreen.WorkingArea.Height - Me.Height - 16
        Me.Focus()
    End Sub


    ''' <summary>
    ''' Drops cmFile just below the label, starting on its last pixel row. bMenuOpen is True around
    ''' the Show call so lblFile_MouseLeave leaves the highlight alone; afterwards the label goes
    ''' back to black on light grey.
    ''' </summary>
    Private Sub lblFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFile.Click
        Dim pos As Point
        pos.X = Me.lblFile.Left
        pos.Y = Me.lblFile.Top + Me.lblFile.Height - 1

        bMenuOpen = True
        Me.lblFile.ForeColor = SystemColors.HighlightText
        Me.lblFile.BackColor = SystemColors.Highlight
        Me.cmFile.Show(Me, pos)
        Me.lblFile.ForeColor = Color.Black
        Me.lblFile.BackColor = Color.LightGray
        bMenuOpen = False
    End Sub
    ''' <summary>
    ''' Same pattern as the File label, using cmView.
    ''' </summary>
    Private Sub lblView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblView.Click
        Dim pos As Point
        pos.X = Me.lblView.Left
        pos.Y = Me.lblView.Top + Me.lblView.Height - 1

        bMenuOpen = True
        Me.lblView.ForeColor = SystemColors.HighlightText
        Me.lblView.BackColor = SystemColors.Highlight
        Me.cmView.Show(Me, pos)
        Me.lblView.ForeColor = Color.Black
        Me.lblView.BackColor = Color.LightGray
        bMenuOpen = False
    End Sub
    ''' <summary>
    ''' Same pattern again, using cmHelp.
    ''' </summary>
    Private Sub lblHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblHelp.Click
        Dim pos As Point
        pos.X = Me.lblHelp.Left
        pos.Y = Me.lblHelp.Top + Me.lblHelp.Height - 1

        bMenuOpen = True
        Me.lblHelp.ForeColor = SystemColors.HighlightText
        Me.lblHelp.BackColor = SystemColors.Highlight
        Me.cmHelp.Show(Me, pos)
        Me.lblHelp.ForeColor = Color.Black
        Me.lblHelp.BackColor = Color.LightGray
        bMenuOpen = False
    End Sub

    Private Sub mnuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptions.Click
        Dim oOptions As New FrmOptions

        oOptions.ShowDialog()
        oOptions = Nothing
    End Sub

    ''' <summary>
    ''' Switches the centre panel to open notes. Button visibility changes only while buttons are
    ''' shown, and then Focus and Close appear while Load, which shares Focus's slot, is hidden. The
    ''' title label and the window caption are kept identical.
    ''' </summary>
    Sub mnuShowListCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowListCurrent.Click
        Me.mnuShowListCurrent.Checked = True
        Me.mnuShowListRemember.Checked = False
        If Me.mnuShowButtons.Checked = True Then
            Me.bFocus.Visible = True
            Me.bClose.Visible = True
            Me.bLoad.Visible = False
        End If
        Me.tmrChecker_Tick(Nothing, New System.EventArgs)
        Me.lblTitle.Text = "PinNotes - [Current]"
        Me.Text = Me.lblTitle.Text
        Me.lstvNotes.Visible = True
        Me.lstvRemember.Visible = False
    End Sub
    ''' <summary>
    ''' Mirror of the Current view: only Load is shown in the button row.
    ''' </summary>
    Sub mnuShowListRemember_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowListRemember.Click
        Me.mnuShowListCurrent.Checked = False
        Me.mnuShowListRemember.Checked = True
        If Me.mnuShowButtons.Checked = True Then
            Me.bFocus.Visible = False
            Me.bClose.Visible = False
            Me.bLoad.Visible = True
        End If
        Me.tmrChecker_Tick(Nothing, New System.EventArgs)
        Me.lblTitle.Text = "PinNotes - [Remembered]"
        Me.Text = Me.lblTitle.Text
        Me.lstvNotes.Visible = False
        Me.lstvRemember.Visible = True
    End Sub

    ''' <summary>
    ''' Removes the selected entry and rewrites remembered.lst next to the executable, so the file
    ''' matches the list at once.
    ''' </summary>
    Private Sub mnuRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRemove.Click
        ListView_RemoveItem(Me.lstvRemember)
        ListView_Save(Me.lstvRemember, Application.StartupPath & "\remembered.lst")
    End Sub

    ''' <summary>
    ''' Clearing deletes the list file instead of saving an empty one; FrmMain_Load reads the file
    ''' only when it exists.
    ''' </summary>
    Private Sub mnuClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClear.Click
        Me.lstvRemember.Items.Clear()

        File_Delete(Application.StartupPath & "\remembered.lst")
    End Sub

    Private Sub bLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bLoad.Click, mnuLoadAll.Click
        Call wndOpenRememberedList()
    End Sub
    ''' <summary>
    ''' Needs a selected remembered row; tmrChecker_Tick enables this menu only then.
    ''' </summary>
    Private Sub mnuLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoad.Click
        Dim wndNew As New FrmNote
        Dim strFilename As String

        strFilename = Me.lstvRemember.Items.Item(Me.lstvRemember.SelectedIndices.Item(0)).SubItems.Item(1).Text

        wndNew.Show()
        wndNew.wndOpenDocument(strFilename)
    End Sub

    ''' <summary>
    ''' Ignored while locked; lock also hides this menu and the minimise icon.
    ''' </summary>
    Private Sub mnuMinimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMinimize.Click
        If bLocked = True Then Exit Sub

        Me.WindowState = FormWindowState.Minimized
    End Sub


    ''' <summary>
    ''' Refuses when MaximumNotes is reached. Otherwise it asks for a note or rich-text document,
    ''' starting in the user's documents folder, opens it in a new note and records it in the recent
    ''' list. Any exception in the dialog or the load is reported as an open error.
    ''' </summary>
    Private Sub mnuOpenDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenDoc.Click
        Dim wndNew As New FrmNote    ' Window to be opened with the document loaded into it.
        Dim strMessage As String
        Dim strFilename As String

        If Me.lstvNotes.Items.Count >= CInt(INI_GetSetting(strINI_Location, "Notes", "MaximumNotes", "50")) Then
            strMessage = "You have reached the maximum number of notes that can be used." + vbNewLine + vbNewLine
            strMessage = strMessage + "This function will not continue." + vbNewLine
            MsgBox(strMessage, MsgBoxStyle.Exclamation, "Error Opening New Note")
            wndNew.Dispose()
            Exit Sub
        End If

        Try
            With ofDialog
                .Title = "Open Document..."
                .InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
                .FileName = ""
                .Filter = "PinNotes Document|*.sdoc|Rich Text Document|*.rtf"
                .FilterIndex = 1
                .Multiselect = False

                ' Cancel or an empty name leaves without showing the note.
                If .ShowDialog = DialogResult.Cancel Then Exit Sub

                If .FileName <> "" Then
                    strFilename = .FileName
                Else
                    Exit Sub
                End If

                wndNew.Show()
                wndNew.wndOpenDocument(strFilename)

                ' Recorded only after wndOpenDocument returns, since an exception there jumps to
                ' the Catch first.
                RecentFilenames_Save(strFilename)
            End With
        Catch ex As Exception
            strMessage = "An error occured while while trying to open." + vbNewLine + vbNewLine
            strMessage = strMessage + "This function will not continue." + vbNewLine
            MsgBox(strMessage, MsgBoxStyle.Exclamation, "Open Error")
        End Try
    End Sub


    ''' <summary>
    ''' Toggles the button row. Hiding it gives the lists the full pCentre height with two margins.
    ''' Showing it leaves room for three margins plus a button height and re-runs the current view
    ''' handler to choose which buttons appear. Both branches save ShowButtons.
    ''' </summary>
    Private Sub mnuShowButtons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowButtons.Click
        If Me.mnuShowButtons.Checked = True Then
            Me.mnuShowButtons.Checked = False
            Me.bFocus.Visible = False
            Me.bClose.Visible = False
            Me.bNew.Visible = False
            Me.bLoad.Visible = False
            Me.lstvRemember.Height = Me.pCentre.Height - (Me.lstvRemember.Top * 2)
            Me.lstvNotes.Height = Me.pCentre.Height - (Me.lstvNotes.Top * 2)

            Call FrmMain_Resize(Me.mnuShowStatusbar, New System.EventArgs)

            INI_SaveSetting(strINI_Location, "MainWindow", "ShowButtons", "0")
        Else
            Me.mnuShowButtons.Checked = True
            Me.bNew.Visible = True
            Me.lstvRemember.Height = Me.pCentre.Height - (Me.lstvRemember.Top * 3) - Me.bNew.Height
            Me.lstvNotes.Height = Me.pCentre.Height - (Me.lstvNotes.Top * 3) - Me.bNew.Height

            ' Only one of the two views is checked, so one of these calls runs, and it also runs
            ' tmrChecker_Tick.
            If Me.mnuShowListCurrent.Checked = True Then Call Me.mnuShowListCurrent_Click(mnuShowButtons, New System.EventArgs)
            If Me.mnuShowListRemember.Checked = True Then Call Me.mnuShowListRemember_Click(mnuShowButtons, New System.EventArgs)

            Call FrmMain_Resize(Me.mnuShowStatusbar, New System.EventArgs)

            INI_SaveSetting(strINI_Location, "MainWindow", "ShowButtons", "1")
        End If
    End Sub


    ''' <summary>
    ''' Swaps the status bar for the picSize2 grip or back, lays the form out again and saves
    ''' ShowStatusBar.
    ''' </summary>
    Private Sub mnuShowStatusbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowStatusbar.Click
        If Me.mnuShowStatusbar.Checked = True Then
            Me.mnuShowStatusbar.Checked = False
            Me.pStatus.Visible = False
            Me.picSize2.Visible = True

            Call FrmMain_Resize(Me.mnuShowStatusbar, New System.EventArgs)

            INI_SaveSetting(strINI_Location, "MainWindow", "ShowStatusBar", "0")
        Else
            Me.mnuShowStatusbar.Checked = True
            Me.pStatus.Visible = True
            Me.picSize2.Visible = False

            Call FrmMain_Resize(Me.mnuShowStatusbar, New System.EventArgs)

            INI_SaveSetting(strINI_Location, "MainWindow", "ShowStatusBar", "1")
        End If
    End Sub

    ''' <summary>
    ''' Collapses the window to its title bar or restores it; a form height equal to pTitle's marks
    ''' the collapsed state. Ignored while locked.
    ''' </summary>
    Private Sub mnuWinshade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWinshade.Click
        If bLocked = True Then Exit Sub

        If Me.Height = Me.pTitle.Height Then
            Me.Height = intOldHeight
            bWinshade = False
            Me.mnuWinshade.Text = "&Winshade..."
            Call wndSetupMinSize()
            bAllowSizing = True
        Else
            ' Sizing is turned off before the height changes, so the Resize raised by the new
            ' height returns early and the hidden panels keep their layout. The minimum size is
            ' cleared so the form can go below 312 pixels high.
            bAllowSizing = False
            Call wndRemoveMinSize()
            intOldHeight = Me.Height
            Me.Height = Me.pTitle.Height
            bWinshade = True
            Me.mnuWinshade.Text = "&Winshade Off..."
        End If
    End Sub


    Private Sub mnuLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLock.Click
        ' Lock state is read from the icons: the window is locked when picLock sits where picClose
        ' does. Locking hides the grip, the close, minimise and tray icons and their menus,
        ' disables the button and status-bar toggles, and stops moving and sizing; unlocking
        ' reverses all of this.
        If Me.picLock.Left <> Me.picClose.Left Then
            bLocked = True
            If Me.mnuShowStatusbar.Checked = True Then
                Me.picSize.Visible = False
            Else
                Me.picSize2.Visible = False
            End If
            Me.mnuShowButtons.Enabled = False
            Me.mnuShowStatusbar.Enabled = False
            ' This first relayout runs while sizing is still allowed, so list heights are
            ' recomputed with bLocked True; the second call below returns early once bAllowSizing
            ' is False.
            Call FrmMain_Resize(Me.mnuShowStatusbar, New System.EventArgs)
            bAllowMoving = False
            bAllowSizing = False
            Me.picClose.Visible = False
            Me.picMinimize.Visible = False
            Me.picSysTray.Visible = False

            Me.mnuMinimize.Visible = False
            Me.mnuWinshade.Visible = False
            Me.mnuMinimizeToTray.Visible = False

            Me.mnuLock.Text = "&Unlock..."
            ' Moving the lock icon onto the close box's slot is what marks the locked state for
            ' the next click.
            Me.picLock.Left = Me.picClose.Left
            Call FrmMain_Resize(Me.mnuShowStatusbar, New System.EventArgs)
        Else
            bLocked = False
            If Me.mnuShowStatusbar.Checked = True Then
                Me.picSize.Visible = True
            Else
                Me.picSize2.Visible = True
            End If
            Me.mnuShowButtons.Enabled = True
            Me.mnuShowStatusbar.Enabled = True
            bAllowMoving = True
            ' Sizing stays off while the window is still collapsed by winshade.
            If bWinshade = False Then bAllowSizing = True
            Me.picClose.Visible = True
            Me.picMinimize.Visible = True
            Me.picSysTray.Visible = True

            ' The icons go back to their right-aligned slots with the same formulas FrmMain_Load
            ' uses.
            Me.picClose.Left = pTitle.Width - Me.picClose.Width - 8
            Me.picMinimize.Left = pTitle.Width - Me.picMinimize.Width - Me.picClose.Width - 12
            Me.picLock.Left = pTitle.Width - Me.picLock.Width - Me.picMinimize.Width - Me.picClose.Width - 16
            Me.picSysTray.Left = pTitle.Width - Me.picSysTray.Width - Me.picLock.Width - Me.picMinimize.Width - Me.picClose.Width - 20

            Me.mnuMinimize.Visible = True
            Me.mnuWinshade.Visible = True
            Me.mnuMinimizeToTray.Visible = True

            Me.mnuLock.Text = "&Lock..."
            Call FrmMain_Resize(Me.mnuShowStatusbar, New System.EventArgs)
        End If
    End Sub


    ''' <summary>
    ''' A left click on the lock icon toggles lock, just like the menu item.
    ''' </summary>
    Private Sub picLock_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picLock.MouseDown
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub

        mnuLock_Click(Me.picLock, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Double-clicking the title bar or its label toggles winshade.
    ''' </summary>
    Private Sub pTitle_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pTitle.DoubleClick, lblTitle.DoubleClick
        mnuWinshade_Click(Me.pTitle, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Requests that the selected note be shown; the tick enables this only with a selection.
    ''' </summary>
    Private Sub mnuShown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShown.Click
        oOperation = eOp.ShowWindow
        strName = Me.lstvNotes.Items.Item(Me.lstvNotes.SelectedIndices.Item(0)).Text
    End Sub
    Private Sub mnuHidden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHidden.Click
        oOperation = eOp.HideWindow
        strName = Me.lstvNotes.Items.Item(Me.lstvNotes.SelectedIndices.Item(0)).Text
    End Sub

    ''' <summary>
    ''' Hides the form and minimises it; a left click on the tray icon reverses both through
    ''' mnuOpen_Click.
    ''' </summary>
    Private Sub picSysTray_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSysTray.MouseDown
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub

        Me.Hide()
        Me.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub niSystemTray_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles niSystemTray.MouseDown
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub

        Call mnuOpen_Click(Me.niSystemTray, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Hover highlights the menu label, and MouseLeave restores it unless its drop-down is open;
    ''' View and Help below follow the same pattern.
    ''' </summary>
    Private Sub lblFile_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFile.MouseHover
        Me.lblFile.ForeColor = SystemColors.HighlightText
        Me.lblFile.BackColor = SystemColors.Highlight
    End Sub
    Private Sub lblFile_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFile.MouseLeave
        If bMenuOpen = True Then Exit Sub

        Me.lblFile.ForeColor = Color.Black
        Me.lblFile.BackColor = Color.LightGray
    End Sub
    Private Sub lblView_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblView.MouseHover
        Me.lblView.ForeColor = SystemColors.HighlightText
        Me.lblView.BackColor = SystemColors.Highlight
    End Sub
    Private Sub lblView_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblView.MouseLeave
        If bMenuOpen = True Then Exit Sub

        Me.lblView.ForeColor = Color.Black
        Me.lblView.BackColor = Color.LightGray
    End Sub
    Private Sub lblHelp_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblHelp.MouseHover
        Me.lblHelp.ForeColor = SystemColors.HighlightText
        Me.lblHelp.BackColor = SystemColors.Highlight
    End Sub
    Private Sub lblHelp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblHelp.MouseLeave
        If bMenuOpen = True Then Exit Sub

        Me.lblHelp.ForeColor = Color.Black
        Me.lblHelp.BackColor = Color.LightGray
    End Sub

    ''' <summary>
    ''' Lays out the whole form from ClientSize, and is skipped while minimised or while sizing is
    ''' off. Panels stretch to the width, and pCentre takes the height below its Top, less the
    ''' status bar when it is shown. With buttons, list height is pCentre.Height - 3*Top - button
    ''' height: 260 - 24 - 24 = 212 for Top 8 and 24-pixel buttons. The buttons then sit at 228, 8
    ''' pixels below the list.
    ''' </summary>
    Sub FrmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState <> FormWindowState.Minimized Then
            If bAllowSizing = False Then Exit Sub

            Me.pTitle.Width = Me.ClientSize.Width
            Me.pCentre.Width = Me.ClientSize.Width
            If Me.mnuShowStatusbar.Checked = True Then
                Me.pCentre.Height = Me.ClientSize.Height - Me.pCentre.Top - Me.pStatus.Height
            Else
                Me.pCentre.Height = Me.ClientSize.Height - Me.pCentre.Top
            End If
            ' The second menu bar panel runs 10 pixels past the right edge of the client area.
            Me.pMenubar2.Width = Me.ClientSize.Width - Me.pMenubar2.Left + 10
            Me.lstvNotes.Width = Me.pCentre.Width - (Me.lstvNotes.Left * 2)
            Me.lstvRemember.Width = Me.pCentre.Width - (Me.lstvRemember.Left * 2)

            If Me.mnuShowButtons.Checked = True Then
                Me.lstvNotes.Height = Me.pCentre.Height - (Me.lstvNotes.Top * 3) - Me.bNew.Height
                Me.lstvRemember.Height = Me.pCentre.Height - (Me.lstvRemember.Top * 3) - Me.bNew.Height
            Else
                If Me.mnuShowStatusbar.Checked = True Then
                    Me.lstvNotes.Height = Me.pCentre.Height - (Me.lstvNotes.Top * 2)
                    Me.lstvRemember.Height = Me.pCentre.Height - (Me.lstvRemember.Top * 2)
                Else
                    If Me.bLocked = True Then
                        Me.lstvNotes.Height = Me.pCentre.Height - (Me.lstvNotes.Top * 2)
                        Me.lstvRemember.Height = Me.pCentre.Height - (Me.lstvRemember.Top * 2)
                    Else
                        ' With neither buttons nor status bar, the unlocked grip picSize2 sits at
                        ' pCentre's bottom-right, so the lists are shortened by its height to keep
                        ' clear of it.
                        Me.lstvNotes.Height = Me.pCentre.Height - (Me.lstvNotes.Top * 2) - Me.picSize2.Height
                        Me.lstvRemember.Height = Me.pCentre.Height - (Me.lstvRemember.Top * 2) - Me.picSize2.Height
                    End If
                End If
            End If

            Me.pStatus.Top = Me.ClientSize.Height - Me.pStatus.Height
            Me.pStatus.Width = Me.ClientSize.Width
            ' Each grip sits in the bottom-right corner of its panel: picSize in pStatus and
            ' picSize2 in pCentre.
            Me.picSize.Left = Me.pStatus.Width - Me.picSize.Width
            Me.picSize.Top = Me.pStatus.Height - Me.picSize.Height
            Me.picSize2.Left = Me.pCentre.Width - Me.picSize2.Width
            Me.picSize2.Top = Me.pCentre.Height - Me.picSize2.Height

            Me.picClose.Left = pTitle.Width - Me.picClose.Width - 8
            Me.picMinimize.Left = pTitle.Width - Me.picMinimize.Width - Me.picClose.Width - 12
            Me.picLock.Left = pTitle.Width - Me.picLock.Width - Me.picMinimize.Width - Me.picClose.Width - 16
            Me.picSysTray.Left = pTitle.Width - Me.picSysTray.Width - Me.picLock.Width - Me.picMinimize.Width - Me.picClose.Width - 20

            ' Buttons share one row, one list margin above pCentre's bottom. Focus and Load take
            ' the rightmost slot and Close the slot to its left. When the unlocked picSize2 grip
            ' is in the corner, the row shifts left by the grip's width.
            Me.bNew.Top = Me.pCentre.Height - Me.bNew.Height - Me.lstvNotes.Top
            Me.bFocus.Top = Me.pCentre.Height - Me.bFocus.Height - Me.lstvNotes.Top
            Me.bClose.Top = Me.pCentre.Height - Me.bClose.Height - Me.lstvNotes.Top
            Me.bLoad.Top = Me.pCentre.Height - Me.bLoad.Height - Me.lstvNotes.Top
            If Me.mnuShowStatusbar.Checked = True Then
                Me.bFocus.Left = Me.pCentre.Width - Me.bFocus.Width - Me.bNew.Left
                Me.bClose.Left = Me.pCentre.Width - Me.bClose.Width - Me.bFocus.Width - (Me.bNew.Left * 2)
                Me.bLoad.Left = Me.pCentre.Width - Me.bLoad.Width - Me.bNew.Left
            Else
                If Me.bLocked = False Then
                    Me.bFocus.Left = Me.pCentre.Width - Me.bFocus.Width - Me.bNew.Left - Me.picSize2.Width
                    Me.bClose.Left = Me.pCentre.Width - Me.bClose.Width - Me.bFocus.Width - (Me.bNew.Left * 2) - Me.picSize2.Width
                    Me.bLoad.Left = Me.pCentre.Width - Me.bLoad.Width - Me.bNew.Left - Me.picSize2.Width
                Else
                    Me.bFocus.Left = Me.pCentre.Width - Me.bFocus.Width - Me.bNew.Left
                    Me.bClose.Left = Me.pCentre.Width - Me.bClose.Width - Me.bFocus.Width - (Me.bNew.Left * 2)
                    Me.bLoad.Left = Me.pCentre.Width - Me.bLoad.Width - Me.bNew.Left
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sizing starts on either grip while allowed; the timer is paused so ticks do not run during
    ''' the drag.
    ''' </summary>
    Private Sub picSize_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSize.MouseDown, picSize2.MouseDown
        If bAllowSizing = False Then Exit Sub

        bSizing = True
        tmrChecker.Enabled = False
    End Sub
    Private Sub picSize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSize.MouseMove, picSize2.MouseMove
        If bSizing = True AndAlso e.Button = Windows.Forms.MouseButtons.Left Then
            ' e.X and e.Y are relative to the grip, so the form grows by how far the cursor is
            ' past the grip's far edge: with a 16-pixel grip, a move at y 20 adds 4 pixels of
            ' height. picSize's size is used for both grips.
            Me.Height = e.Y + Me.Height - Me.picSize.Height
            Me.Width = e.X + Me.Width - Me.picSize.Width
        Else
            ' A move without the left button held ends any drag and restarts the timer, so a
            ' missed MouseUp cannot leave sizing stuck.
            bSizing = False
            tmrChecker.Enabled = True
        End If
    End Sub
    Private Sub picSize_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSize.MouseUp, picSize2.MouseUp
        bSizing = False
        tmrChecker.Enabled = True
    End Sub

    ''' <summary>
    ''' Recent menu items 1 to 5 map to the INI keys Filename1 to Filename5.
    ''' </summary>
    Private Sub mnuRecentFilename1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecentFilename1.Click
        Call wndOpenRecentFilename(1)
    End Sub
    Private Sub mnuRecentFilename2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecentFilename2.Click
        Call wndOpenRecentFilename(2)
    End Sub
    Private Sub mnuRecentFilename3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecentFilename3.Click
        Call wndOpenRecentFilename(3)
    End Sub
    Private Sub mnuRecentFilename4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecentFilename4.Click
        Call wndOpenRecentFilename(4)
    End Sub
    Private Sub mnuRecentFilename5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecentFilename5.Click
        Call wndOpenRecentFilename(5)
    End Sub

    ''' <summary>
    ''' Toggles non-clickable column headers on both lists and saves ShowColumnHeaders.
    ''' </summary>
    Private Sub mnuShowColumnHeaders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowColumnHeaders.Click
        If Me.mnuShowColumnHeaders.Checked = True Then
            Me.mnuShowColumnHeaders.Checked = False
            Me.lstvNotes.HeaderStyle = ColumnHeaderStyle.None
            Me.lstvRemember.HeaderStyle = ColumnHeaderStyle.None

            INI_SaveSetting(strINI_Location, "MainWindow", "ShowColumnHeaders", "0")
        Else
            Me.mnuShowColumnHeaders.Checked = True
            Me.lstvNotes.HeaderStyle = ColumnHeaderStyle.Nonclickable
            Me.lstvRemember.HeaderStyle = ColumnHeaderStyle.Nonclickable

            INI_SaveSetting(strINI_Location, "MainWindow", "ShowColumnHeaders", "1")
        End If
    End Sub
    ''' <summary>
    ''' Works like mnuOpenDoc_Click, but the file goes straight into the note's rtxtText through
    ''' LoadFile rather than through wndOpenDocument, and it is not recorded as a recent file.
    ''' </summary>
    Private Sub mnuOpenAsCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenAsCopy.Click
        Dim wndNew As New FrmNote    ' Window to be opened with the document loaded into it.
        Dim strMessage As String
        Dim strFilename As String

        If Me.lstvNotes.Items.Count >= CInt(INI_GetSetting(strINI_Location, "Notes", "MaximumNotes", "50")) Then
            strMessage = "You have reached the maximum number of notes that can be used." + vbNewLine + vbNewLine
            strMessage = strMessage + "This function will not continue." + vbNewLine
            MsgBox(strMessage, MsgBoxStyle.Exclamation, "Error Opening New Note")
            wndNew.Dispose()
            Exit Sub
        End If

        Try
            With ofDialog
                .Title = "Open Document As Copy..."
                .InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
                .FileName = ""
                .Filter = "PinNotes Document|*.sdoc|Rich Text Document|*.rtf"
                .FilterIndex = 1
                .Multiselect = False

                If .ShowDialog = DialogResult.Cancel Then Exit Sub

                If .FileName <> "" Then
                    strFilename = .FileName
                Else
                    Exit Sub
                End If

                wndNew.Show()
                wndNew.rtxtText.LoadFile(strFilename)
            End With
        Catch ex As Exception
            strMessage = "An error occured while while trying to open." + vbNewLine + vbNewLine
            strMessage = strMessage + "This function will not continue." + vbNewLine
            MsgBox(strMessage, MsgBoxStyle.Exclamation, "Open Error")
        End Try
    End Sub

    ''' <summary>
    ''' KeyPreview is on, so these keys reach the form before the focused control. With no standard
    ''' border, Alt+Space opens cmTitleMenu under the system icon in place of the window menu, when
    ''' Space comes up: a menu dropped down while Space is down ends the program under Mono once Alt
    ''' is released.
    ''' </summary>
    Private Sub FrmMain_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.Alt = True Then
            If e.KeyCode = Keys.Space Then
                Dim pos As Point
                pos.X = Me.pbSysMenu.Left
                pos.Y = Me.pbSysMenu.Top + Me.pbSysMenu.Height

                ' The menu is placed just below pbSysMenu, with the point given relative to
                ' pTitle.
                Me.cmTitleMenu.Show(Me.pTitle, pos)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Escape hides the form to the tray. Alt+F4, Ctrl+O and Ctrl+N call their handlers only while
    ''' the matching menu item or button is enabled, so disabled commands stay unavailable from the
    ''' keyboard.
    ''' </summary>
    Private Sub FrmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Hide()
            Me.WindowState = FormWindowState.Minimized
        End If
        If e.Alt = True Then
            If e.KeyCode = Keys.F4 Then
                If Me.mnuExit.Enabled = True Then Call mnuExit_Click(Nothing, New System.EventArgs)
            End If
        End If
        If e.Control = True Then
            If e.KeyCode = Keys.O Then
                If Me.mnuOpenDoc.Enabled = True Then Call mnuOpenDoc_Click(Nothing, New System.EventArgs)
            End If
            If e.KeyCode = Keys.N Then
                If Me.bNew.Enabled = True Then Call bNew_Click(Nothing, New System.EventArgs)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Drops every remembered entry whose column-1 path no longer exists, and saves the list only
    ''' if something was removed. The index steps back after each RemoveAt so the row that slides
    ''' into that slot is checked. With rows A (missing) and B, A is removed at index 0, the index
    ''' returns to -1, B is checked at 0, and the loop ends there.
    ''' </summary>
    Private Sub mnuRemoveDeadFilenames_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRemoveDeadFilenames.Click
        Dim strMessage As String
        Dim intCount As Integer = -1
        Dim intDeleted As Integer = 0

        If Me.lstvRemember.Items.Count = 0 Then Exit Sub

        Do Until intCount = (Me.lstvRemember.Items.Count - 1)
            intCount = intCount + 1

            If File_Exists(Me.lstvRemember.Items.Item(intCount).SubItems.Item(1).Text) = False Then
                Me.lstvRemember.Items.RemoveAt(intCount)
                intDeleted = intDeleted + 1
                intCount = intCount - 1
            End If
        Loop

        If intDeleted = 0 Then
            strMessage = "No dead entries were found within the list." + vbNewLine + vbNewLine
            strMessage = strMessage + "No items have been removed from the list." + vbNewLine
            MsgBox(strMessage, MsgBoxStyle.Information, "Remove Dead Entries Information")
        Else
            strMessage = "It has been detected that you had " & intDeleted & " dead entries in the list." + vbNewLine + vbNewLine
            strMessage = strMessage + "These items have been removed." + vbNewLine
            MsgBox(strMessage, MsgBoxStyle.Information, "Remove Dead Entries Information")
            ListView_Save(Me.lstvRemember, Application.StartupPath & "\remembered.lst")
        End If
    End Sub
    ''' <summary>
    ''' Removes rows whose column-1 path appears elsewhere in the list, ignoring case, until a
    ''' single copy of each is left. The scan starts at index 1, so the first row is always kept,
    ''' and the index steps back after each removal. With paths X, X, X, index 1 is removed twice,
    ''' leaving one X.
    ''' </summary>
    Private Sub mnuRemoveDuplicateFilenames_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRemoveDuplicateFilenames.Click
        Dim strMessage As String
        Dim intCount As Integer = 0
        Dim intDeleted As Integer = 0

        If Me.lstvRemember.Items.Count = 0 Then Exit Sub

        Do Until intCount = (Me.lstvRemember.Items.Count - 1)
            intCount = intCount + 1

            If Me.wndFindFilename(Me.lstvRemember, Me.lstvRemember.Items.Item(intCount).SubItems.Item(1).Text) > 1 Then
                Me.lstvRemember.Items.RemoveAt(intCount)
                intDeleted = intDeleted + 1
                intCount = intCount - 1
            End If
        Loop

        If intDeleted = 0 Then
            strMessage = "No duplicate entries were found within the list." + vbNewLine + vbNewLine
            strMessage = strMessage + "No items have been removed from the list." + vbNewLine
            MsgBox(strMessage, MsgBoxStyle.Information, "Remove Duplicate Entries Information")
        Else
            strMessage = "It has been detected that you had " & intDeleted & " duplicate entries in the list." + vbNewLine + vbNewLine
            strMessage = strMessage + "These items have been removed." + vbNewLine
            MsgBox(strMessage, MsgBoxStyle.Information, "Remove Duplicate Entries Information")
            ListView_Save(Me.lstvRemember, Application.StartupPath & "\remembered.lst")
        End If
    End Sub

    Private Sub mnuShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowAll.Click
        ' The operation is held in oOperation for about one second and then reset to DoNothing.
        ' Anything reading it must do so within that time.
        oOperation = eOp.ShowAll
        Pause(1)
        oOperation = eOp.DoNothing
    End Sub
    ''' <summary>
    ''' Same one-second pulse as mnuShowAll_Click.
    ''' </summary>
    Private Sub mnuHideAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHideAll.Click
        oOperation = eOp.HideAll
        Pause(1)
        oOperation = eOp.DoNothing
    End Sub

    ''' <summary>
    ''' Requests minimising the selected note; the tick enables this only for a selected Shown note,
    ''' as it does for restore below.
    ''' </summary>
    Private Sub mnuMinimizeWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMinimizeWindow.Click
        oOperation = eOp.MinimizeWindow
        strName = Me.lstvNotes.Items.Item(Me.lstvNotes.SelectedIndices.Item(0)).Text
    End Sub
    Private Sub mnuRestoreWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRestoreWindow.Click
        oOperation = eOp.RestoreWindow
        strName = Me.lstvNotes.Items.Item(Me.lstvNotes.SelectedIndices.Item(0)).Text
    End Sub

    ''' <summary>
    ''' Same result as the tray icon on the title bar and the Escape key.
    ''' </summary>
    Private Sub mnuMinimizeToTray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMinimizeToTray.Click
        Me.Hide()
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' SaveAll uses the same one-second pulse; the tick enables this menu only while notes are
    ''' open.
    ''' </summary>
    Private Sub mnuSaveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAll.Click
        oOperation = eOp.SaveAll
        Pause(1)
        oOperation = eOp.DoNothing
    End Sub

    ''' <summary>
    ''' A left click on the system icon drops cmTitleMenu just below it, placed relative to pTitle
    ''' as on the Alt+Space key-up path.
    ''' </summary>
    Private Sub pbSysMenu_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbSysMenu.MouseDown
        Dim pos As Point
        pos.X = Me.pbSysMenu.Left
        pos.Y = Me.pbSysMenu.Top + Me.pbSysMenu.Height

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.cmTitleMenu.Show(Me.pTitle, pos)
        End If
    End Sub

End Class

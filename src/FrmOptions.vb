' Lets the user view and change the program's settings, which are kept in the INI file at
' strINI_Location, and pushes the applied ones onto the main window wndMain. Load reads the stored
' settings into the controls, and any later edit goes through a change handler that marks the form
' changed by enabling Apply and making it the Enter key target. Apply validates the note limit,
' writes the settings back, refreshes the shared colours and reshapes wndMain; OK runs Apply only
' when changes are pending, then closes. Five clickable labels switch between settings panels
' through wndShowSection, and dragging the title area moves the form. Option Compare Text makes
' string comparisons in this file case-insensitive.
Option Compare Text

Public Class FrmOptions

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Pointer position inside the title panel or title label at the moment a left-button drag
    ''' starts; MouseMove measures movement against it.
    ''' </summary>
    Dim intX, intY As Integer
    ''' <summary>
    ''' True only between a left mouse press on the title area and the following mouse up; MouseMove
    ''' moves the form only while it is set.
    ''' </summary>
    Dim bIsMoving As Boolean = False
    ''' <summary>
    ''' Gate for starting a drag; a drag begins only while this is True.
    ''' </summary>
    Dim bAllowMoving As Boolean = True

    ''' <summary>
    ''' Paints this form's title and body panels from the shared colour values. Load calls it once,
    ''' and Apply calls it again after reloading those values from the INI file, so this dialog
    ''' recolours along with the main window.
    ''' </summary>
    Public Sub wndInstallColours()
        pTitle.BackColor = oDefaultTitleColour
        pCentre.BackColor = oDefaultBodyColour
    End Sub

    ''' <summary>
    ''' Works like a tab switch: it first hides all five settings panels and returns every section
    ''' label to regular weight with a hand cursor, then shows the requested panel and marks its
    ''' label bold with an arrow cursor, so the current section no longer looks clickable. The reset
    ''' must come before the selection, or the chosen label would be put back to regular. strTitle
    ''' goes to the section heading as given and to the window title in proper case, so 'Section
    ''' selected:  abc def:' appears there as 'Section Selected:  Abc Def:'.
    ''' </summary>
    Public Sub wndShowSection(ByVal pPanel As System.Windows.Forms.Panel, ByVal LabelName As System.Windows.Forms.Label, ByVal strTitle As String)
        pNoteWindowSettings.Visible = False
        pMainWindowSettings.Visible = False
        pRecentFilenames.Visible = False
        pGeneralSettings.Visible = False
        pDialogSettings.Visible = False
        ' Tooltips follow the saved INI value, not the unsaved checkbox, so toggling Show Tooltips
        ' changes nothing here until Apply. A stored '1' or '-1' converts to True and '0' converts
        ' to False.
        ttToolTip.Active = INI_GetSetting(strINI_Location, "Settings", "ShowTooltips", "1")
        lblNoteWindowSettings.Font = New System.Drawing.Font(lblNoteWindowSettings.Font.FontFamily, lblNoteWindowSettings.Font.Size, System.Drawing.FontStyle.Regular)
        lblMainWindowSettings.Font = New System.Drawing.Font(lblMainWindowSettings.Font.FontFamily, lblMainWindowSettings.Font.Size, System.Drawing.FontStyle.Regular)
        lblRecentFilenames.Font = New System.Drawing.Font(lblRecentFilenames.Font.FontFamily, lblRecentFilenames.Font.Size, System.Drawing.FontStyle.Regular)
        lblGeneralSettings.Font = New System.Drawing.Font(lblGeneralSettings.Font.FontFamily, lblGeneralSettings.Font.Size, System.Drawing.FontStyle.Regular)
        lblDialogSettings.Font = New System.Drawing.Font(lblGeneralSettings.Font.FontFamily, lblGeneralSettings.Font.Size, System.Drawing.FontStyle.Regular)
        lblNoteWindowSettings.Cursor = System.Windows.Forms.Cursors.Hand
        lblMainWindowSettings.Cursor = System.Windows.Forms.Cursors.Hand
        lblRecentFilenames.Cursor = System.Windows.Forms.Cursors.Hand
        lblGeneralSettings.Cursor = System.Windows.Forms.Cursors.Hand
        lblDialogSettings.Cursor = System.Windows.Forms.Cursors.Hand
        lblTitle.Text = strTitle
        pPanel.Visible = True
        LabelName.Font = New System.Drawing.Font(LabelName.Font.FontFamily, LabelName.Font.Size, System.Drawing.FontStyle.Bold)
        LabelName.Cursor = System.Windows.Forms.Cursors.Arrow
        lblMainTitle.Text = "PinNotes | Options | " & StrConv(strTitle, VbStrConv.ProperCase)
    End Sub

    ''' <summary>
    ''' Closes without saving. Nothing is written to the INI file outside Apply, so any pending
    ''' changes in the controls are discarded.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub FrmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centres the close picture vertically in the title bar: a 30 pixel bar and a 16 pixel
        ' picture give 15 - 8 = 7. The label gets the same centring plus 2 pixels, and CInt rounds
        ' half to even, so a 13 pixel label gives 8.5, which rounds to 8, then becomes 10.
        picClose.Top = 0 + (pTitle.Height / 2) - (picClose.Height / 2)
        lblMainTitle.Top = CInt(0 + (pTitle.Height / 2) - (lblMainTitle.Height / 2)) + 2
        wndInstallColours()
        ' Opens on the note window section. Left drops the last two characters of the label text
        ' to build the heading, so each section label needs at least two characters; a shorter
        ' label would give Left a negative length, and Left throws on that.
        wndShowSection(pNoteWindowSettings, lblNoteWindowSettings, "Section selected:  " & Microsoft.VisualBasic.Left(lblNoteWindowSettings.Text, Len(lblNoteWindowSettings.Text) - 2) & ":")
        ' Each stored string converts implicitly to Boolean: '0' gives False, and any other number
        ' gives True, including the '-1' that Apply writes for a checked box. Setting these values
        ' raises the change handlers, which enable Apply; the last two lines of Load undo that.
        chkNoteAlwaysOnTop.Checked = INI_GetSetting(strINI_Location, "Notes", "AlwaysOnTopOnStartUp", "0")
        chkShowEditPanel.Checked = INI_GetSetting(strINI_Location, "Notes", "ShowEditPanelOnStartUp", "0")
        chkShowOnTaskBar.Checked = INI_GetSetting(strINI_Location, "Notes", "ShowOnTaskBar", "1")
        chkClearUndo.Checked = INI_GetSetting(strINI_Location, "Notes", "ClearUndoRedoStack", "0")
        rbYellow.Checked = INI_GetSetting(strINI_Location, "Notes", "StyleYellow", "1")
        rbRed.Checked = INI_GetSetting(strINI_Location, "Notes", "StyleRed", "0")
        rbBlue.Checked = INI_GetSetting(strINI_Location, "Notes", "StyleBlue", "0")
        rbGreen.Checked = INI_GetSetting(strINI_Location, "Notes", "StyleGreen", "0")
        rbGrey.Checked = INI_GetSetting(strINI_Location, "Notes", "StyleGrey", "0")
        rbPurple.Checked = INI_GetSetting(strINI_Location, "Notes", "StylePurple", "0")
        rbFlashYellow.Checked = INI_GetSetting(strINI_Location, "Notes", "FlashYellow", "0")
        rbFlashRed.Checked = INI_GetSetting(strINI_Location, "Notes", "FlashRed", "1")
        rbFlashBlue.Checked = INI_GetSetting(strINI_Location, "Notes", "FlashBlue", "0")
        rbFlashGreen.Checked = INI_GetSetting(strINI_Location, "Notes", "FlashGreen", "0")
        rbFlashGrey.Checked = INI_GetSetting(strINI_Location, "Notes", "FlashGrey", "0")
        rbFlashPurple.Checked = INI_GetSetting(strINI_Location, "Notes", "FlashPurple", "0")
        rbT10.Checked = INI_GetSetting(strINI_Location, "Notes", "Transparency10", "0")
        rbT20.Checked = INI_GetSetting(strINI_Location, "Notes", "Transparency20", "0")
        rbT30.Checked = INI_GetSetting(strINI_Location, "Notes", "Transparency30", "0")
        rbT40.Checked = INI_GetSetting(strINI_Location, "Notes", "Transparency40", "0")
        rbT50.Checked = INI_GetSetting(strINI_Location, "Notes", "Transparency50", "0")
        rbT60.Checked = INI_GetSetting(strINI_Location, "Notes", "Transparency60", "0")
        rbT70.Checked = INI_GetSetting(strINI_Location, "Notes", "Transparency70", "0")
        rbT80.Checked = INI_GetSetting(strINI_Location, "Notes", "Transparency80", "0")
        rbT90.Checked = INI_GetSetting(strINI_Location, "Notes", "Transparency90", "0")
        rbT100.Checked = INI_GetSetting(strINI_Location, "Notes", "Transparency100", "1")
        ' Kept as text here; it is validated and converted to an Integer only in Apply.
        txtNotes.Text = INI_GetSetting(strINI_Location, "Notes", "MaximumNotes", "50")
        chkMainWindowAlwaysOnTop.Checked = INI_GetSetting(strINI_Location, "MainWindow", "AlwaysOnTop", "0")
        chkShowButtons.Checked = INI_GetSetting(strINI_Location, "MainWindow", "ShowButtons", "1")
        chkShowStatusBar.Checked = INI_GetSetting(strINI_Location, "MainWindow", "ShowStatusBar", "1")
        chkShowColumnHeaders.Checked = INI_GetSetting(strINI_Location, "MainWindow", "ShowColumnHeaders", "0")
        chkLoadNotesOnStartUp.Checked = INI_GetSetting(strINI_Location, "MainWindow", "LoadRememberedLoads", "1")
        rbLoadNormally.Checked = INI_GetSetting(strINI_Location, "MainWindow", "LoadNormally", "1")
        rbLoadMinimized.Checked = INI_GetSetting(strINI_Location, "MainWindow", "LoadMinimized", "0")
        rbLoadInToSystemTray.Checked = INI_GetSetting(strINI_Location, "MainWindow", "LoadInToSystemTray", "0")
        chkShowConfirmation.Checked = INI_GetSetting(strINI_Location, "Settings", "ShowExitConfirmation", "1")
        chkShowTooltips.Checked = INI_GetSetting(strINI_Location, "Settings", "ShowTooltips", "1")
        ' Colours are stored as signed ARGB integers, which is why the defaults are negative. A
        ' stored value that is not numeric makes CType throw at this point.
        picTitleColour.BackColor = System.Drawing.Color.FromArgb(CType(INI_GetSetting(strINI_Location, "Colours", "TitleColour", "-2180985"), Integer))
        picBodyColour.BackColor = System.Drawing.Color.FromArgb(CType(INI_GetSetting(strINI_Location, "Colours", "BodyColour", "-663885"), Integer))
        ' The reset button is enabled only when there is something to clear.
        If RecentFilenames_isClear() Then
            bResetRecentFilenames.Enabled = False
        Else
            bResetRecentFilenames.Enabled = True
        End If
        ' While the main window is locked, the button and status bar options are greyed out, and
        ' Apply neither applies nor saves them.
        If wndMain.bLocked = True Then
            chkShowButtons.Enabled = False
            chkShowStatusBar.Enabled = False
        Else
            chkShowButtons.Enabled = True
            chkShowStatusBar.Enabled = True
        End If
        ' Must come last. Filling the controls above fired the change handlers, which made Apply
        ' the default button and enabled it. Resetting here makes the freshly loaded form count as
        ' unchanged, so Enter and OK just close it.
        AcceptButton = bOK
        bApply.Enabled = False
    End Sub

    ''' <summary>
    ''' Shared by the Apply button and by bOK_Click, which passes bOK as sender; the sender decides
    ''' at the end whether the form closes. Checkbox and radio states are saved with CInt, which
    ''' turns True into -1 and False into 0.
    ''' </summary>
    Private Sub bApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bApply.Click
        Dim strTmp As String
        ' OrElse stops CType from running on non-numeric text. Zero passes the check. A numeric
        ' string beyond Integer range passes IsNumeric, so it is compared as a Double and rejected.
        ' Nothing is saved before this check, so rejected input leaves the INI file untouched.
        If Not IsNumeric(txtNotes.Text) OrElse CType(txtNotes.Text, Double) < 0 OrElse CType(txtNotes.Text, Double) > Integer.MaxValue Then
            strTmp = "The value you have entered into the 'Maximum Notes' field is invalid." & vbNewLine & vbNewLine
            strTmp += "Please check the value you have entered before continuing." & vbNewLine
            MsgBox(strTmp, MsgBoxStyle.Exclamation, "Saving Preferences Error")
            txtNotes.Focus()
            Exit Sub
        End If
        INI_SaveSetting(strINI_Location, "Notes", "AlwaysOnTopOnStartUp", CInt(chkNoteAlwaysOnTop.Checked))
        INI_SaveSetting(strINI_Location, "Notes", "ShowEditPanelOnStartUp", CInt(chkShowEditPanel.Checked))
        INI_SaveSetting(strINI_Location, "Notes", "ShowOnTaskBar", CInt(chkShowOnTaskBar.Checked))
        INI_SaveSetting(strINI_Location, "Notes", "ClearUndoRedoStack", CInt(chkClearUndo.Checked))
        INI_SaveSetting(strINI_Location, "Notes", "StyleYellow", CInt(rbYellow.Checked))
        INI_SaveSetting(strINI_Location, "Notes", "StyleRed", CInt(rbRed.Checked))
        INI_SaveSetting(strINI_Location, "Notes", "StyleBlue", CInt(rbBlue.Checked))
        INI_SaveSetting(strINI_Location, "Notes", "StyleGreen", CInt(rbGreen.Checked))
        INI_SaveSetting(strINI_Location, "Notes", "StyleGrey", CInt(rbGrey.Checked))
        INI_SaveSetting(strINI_Location, "Notes", "StylePurple", CInt(rbPurple.Checked))
        INI_SaveSetting(strINI_Location, "Notes", "FlashYellow", CInt(rbFlashYellow.Checked))
        INI_SaveSetting(strINI_Location, "Notes", "FlashRed", CInt(rbFlashRed.Checked))
        INI_SaveSetting(strINI_Location, "Notes", "FlashBlue", CInt(rbFlashBlue.Checked))
        INI_SaveSetting(strINI_Location, "Notes", "FlashGreen", CInt(rbFlashGreen.Checked))
        INI_SaveSetting(strINI_Location, "Notes", "FlashGrey", CInt(rbFlashGrey.Checked))
        INI_SaveSetting(strINI_Location, "Notes", "FlashPurple", CInt(rbFlashPurple.Checked))
        ' CType rounds fractional input to the nearest integer, with halves going to the even
        ' number, so '3.7' is stored as 4 and '2.5' as 2.
        INI_SaveSetting(strINI_Location, "Notes", "MaximumNotes", CType(txtNotes.Text, Integer))
        INI_SaveSetting(strINI_Location, "Notes", "Transparency10", CInt(rbT10.Checked))
        INI_SaveSetting(strINI_Location, "Notes", "Transparency20", CInt(rbT20.Checked))
        INI_SaveSetting(strINI_Location, "Notes", "Transparency30", CInt(rbT30.Checked))
        INI_SaveSetting(strINI_Location, "Notes", "Transparency40", CInt(rbT40.Checked))
        INI_SaveSetting(strINI_Location, "Notes", "Transparency50", CInt(rbT50.Checked))
        INI_SaveSetting(strINI_Location, "Notes", "Transparency60", CInt(rbT60.Checked))
        INI_SaveSetting(strINI_Location, "Notes", "Transparency70", CInt(rbT70.Checked))
        INI_SaveSetting(strINI_Location, "Notes", "Transparency80", CInt(rbT80.Checked))
        INI_SaveSetting(strINI_Location, "Notes", "Transparency90", CInt(rbT90.Checked))
        INI_SaveSetting(strINI_Location, "Notes", "Transparency100", CInt(rbT100.Checked))
        INI_SaveSetting(strINI_Location, "Colours", "TitleColour", picTitleColour.BackColor.ToArgb)
        INI_SaveSetting(strINI_Location, "Colours", "BodyColour", picBodyColour.BackColor.ToArgb)
        ' Reads back what was just written, so the shared colours match the stored ARGB values
        ' exactly before both windows repaint with them below.
        oDefaultTitleColour = System.Drawing.Color.FromArgb(CType(INI_GetSetting(strINI_Location, "Colours", "TitleColour", "-2180985"), Integer))
        oDefaultBodyColour = System.Drawing.Color.FromArgb(CType(INI_GetSetting(strINI_Location, "Colours", "BodyColour", "-663885"), Integer))
        INI_SaveSetting(strINI_Location, "MainWindow", "AlwaysOnTop", CInt(chkMainWindowAlwaysOnTop.Checked))
        INI_SaveSetting(strINI_Location, "Settings", "ShowExitConfirmation", CInt(chkShowConfirmation.Checked))
        INI_SaveSetting(strINI_Location, "Settings", "ShowTooltips", CInt(chkShowTooltips.Checked))
        ' The tooltips on the main window and on this form follow the checkbox at once.
        wndMain.ttToolTip.Active = chkShowTooltips.Checked
        ttToolTip.Active = chkShowTooltips.Checked
        wndMain.wndInstallColours()
        wndInstallColours()
        ' Skipped entirely while the main window is locked, so the ShowButtons and ShowStatusBar
        ' keys keep their previous values.
        If wndMain.bLocked = False Then
            If Not chkShowButtons.Checked Then
                wndMain.mnuShowButtons.Checked = False
                wndMain.bFocus.Visible = False
                wndMain.bClose.Visible = False
                wndMain.bNew.Visible = False
                wndMain.bLoad.Visible = False
                ' With the buttons hidden, each list fills the centre panel with its Top as the
                ' margin both above and below: a 300 pixel panel with Top 8 gives 284.
                wndMain.lstvRemember.Height = wndMain.pCentre.Height - (wndMain.lstvRemember.Top * 2)
                wndMain.lstvNotes.Height = wndMain.pCentre.Height - (wndMain.lstvNotes.Top * 2)
                INI_SaveSetting(strINI_Location, "MainWindow", "ShowButtons", CInt(chkShowButtons.Checked))
            Else
                ' Only bNew is made visible here. The list heights leave a third margin plus one
                ' button row: panel 300, Top 8 and button 23 give 300 - 24 - 23 = 253.
                wndMain.mnuShowButtons.Checked = True
                wndMain.bNew.Visible = True
                wndMain.lstvRemember.Height = wndMain.pCentre.Height - (wndMain.lstvRemember.Top * 3) - wndMain.bNew.Height
                wndMain.lstvNotes.Height = wndMain.pCentre.Height - (wndMain.lstvNotes.Top * 3) - wndMain.bNew.Height
                ' Re-runs the handler of whichever list menu item is checked, passing Nothing as
                ' sender, so the visible list is set up again now that the buttons are shown.
                If wndMain.mnuShowListCurrent.Checked = True Then
                    wndMain.mnuShowListCurrent_Click(Nothing, New System.EventArgs)
                End If
                If wndMain.mnuShowListRemember.Checked = True Then
                    wndMain.mnuShowListRemember_Click(Nothing, New System.EventArgs)
                End If
                INI_SaveSetting(strINI_Location, "MainWindow", "ShowButtons", CInt(chkShowButtons.Checked))
            End If
            If Not chkShowStatusBar.Checked Then
                wndMain.mnuShowStatusbar.Checked = False
                wndMain.pStatus.Visible = False
                ' The main window's height is rebuilt as the sum of its stacked panels, with the
                ' status panel's height added only when the status bar is shown. picSize2 is
                ' visible only while the status bar is hidden, and FrmMain_Resize is then called
                ' directly with the status bar menu item as sender.
                wndMain.Height = wndMain.pTitle.Height + wndMain.pMenubar1.Height + wndMain.pCentre.Height
                wndMain.picSize2.Visible = True
                wndMain.FrmMain_Resize(wndMain.mnuShowStatusbar, New System.EventArgs)
                INI_SaveSetting(strINI_Location, "MainWindow", "ShowStatusBar", CInt(chkShowStatusBar.Checked))
            Else
                wndMain.mnuShowStatusbar.Checked = True
                wndMain.pStatus.Visible = True
                wndMain.Height = wndMain.pTitle.Height + wndMain.pMenubar1.Height + wndMain.pCentre.Height + wndMain.pStatus.Height
                wndMain.picSize2.Visible = False
                wndMain.FrmMain_Resize(wndMain.mnuShowStatusbar, New System.EventArgs)
                INI_SaveSetting(strINI_Location, "MainWindow", "ShowStatusBar", CInt(chkShowStatusBar.Checked))
            End If
        End If
        ' Unlike most keys, this one is saved as the strings '1' and '0', and it is applied even
        ' when the main window is locked.
        If Not chkShowColumnHeaders.Checked Then
            wndMain.mnuShowColumnHeaders.Checked = False
            wndMain.lstvNotes.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
            wndMain.lstvRemember.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
            INI_SaveSetting(strINI_Location, "MainWindow", "ShowColumnHeaders", "0")
        Else
            wndMain.mnuShowColumnHeaders.Checked = True
            wndMain.lstvNotes.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            wndMain.lstvRemember.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            INI_SaveSetting(strINI_Location, "MainWindow", "ShowColumnHeaders", "1")
        End If
        INI_SaveSetting(strINI_Location, "MainWindow", "LoadRememberedLoads", CInt(chkLoadNotesOnStartUp.Checked))
        INI_SaveSetting(strINI_Location, "MainWindow", "LoadNormally", CInt(rbLoadNormally.Checked))
        INI_SaveSetting(strINI_Location, "MainWindow", "LoadMinimized", CInt(rbLoadMinimized.Checked))
        INI_SaveSetting(strINI_Location, "MainWindow", "LoadInToSystemTray", CInt(rbLoadInToSystemTray.Checked))
        ' When called through OK, the form closes. After a validation failure, the earlier Exit
        ' Sub means OK leaves the form open. When called from Apply, the form stays open and is
        ' marked unchanged again.
        If sender Is bOK Then
            Me.Close()
        Else
            AcceptButton = bOK
            bApply.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Selecting all lets typing replace the value. The validation in Apply uses Focus to land
    ''' here, so rejected text comes up highlighted.
    ''' </summary>
    Private Sub txtNotes_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNotes.GotFocus
        txtNotes.SelectAll()
    End Sub

    ''' <summary>
    ''' Takes effect immediately, without Apply, and does not mark the form changed. The button
    ''' stays disabled until the form loads again, since only Load re-enables it.
    ''' </summary>
    Private Sub bResetRecentFilenames_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bResetRecentFilenames.Click
        RecentFilenames_Clear()
        RecentFilenames_Open()
        bResetRecentFilenames.Enabled = False
    End Sub

    ''' <summary>
    ''' Any edit of the note limit marks the form changed: Apply becomes enabled, and Enter now
    ''' triggers it instead of OK.
    ''' </summary>
    Private Sub txtNotes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNotes.TextChanged
        AcceptButton = bApply
        bApply.Enabled = True
    End Sub

    ''' <summary>
    ''' One handler serves every checkbox and radio button. A radio button change fires for both the
    ''' button that turns off and the one that turns on, and both calls do the same thing.
    ''' </summary>
    Private Sub CheckButtons_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoadNotesOnStartUp.CheckStateChanged, rbT10.CheckedChanged, rbT20.CheckedChanged, rbT30.CheckedChanged, rbT40.CheckedChanged, rbT50.CheckedChanged, rbT60.CheckedChanged, rbT70.CheckedChanged, rbT80.CheckedChanged, rbT90.CheckedChanged, rbT100.CheckedChanged, rbRed.CheckedChanged, rbPurple.CheckedChanged, rbGrey.CheckedChanged, rbGreen.CheckedChanged, rbBlue.CheckedChanged, rbYellow.CheckedChanged, rbFlashRed.CheckedChanged, rbFlashPurple.CheckedChanged, rbFlashGrey.CheckedChanged, rbFlashGreen.CheckedChanged, rbFlashBlue.CheckedChanged, rbFlashYellow.CheckedChanged, rbLoadNormally.CheckedChanged, rbLoadMinimized.CheckedChanged, rbLoadInToSystemTray.CheckedChanged, chkShowTooltips.CheckStateChanged, chkShowStatusBar.CheckedChanged, chkShowOnTaskBar.CheckedChanged, chkShowConfirmation.CheckedChanged, chkShowEditPanel.CheckedChanged, chkShowColumnHeaders.CheckStateChanged, chkShowButtons.CheckedChanged, chkNoteAlwaysOnTop.CheckedChanged, chkMainWindowAlwaysOnTop.CheckedChanged, chkClearUndo.CheckedChanged
        AcceptButton = bApply
        bApply.Enabled = True
    End Sub

    ''' <summary>
    ''' Each section label shows its own panel, with a heading built from its own text in the same
    ''' way Load opens the first section.
    ''' </summary>
    Private Sub lblNoteWindowSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNoteWindowSettings.Click
        wndShowSection(pNoteWindowSettings, lblNoteWindowSettings, "Section selected:  " & Microsoft.VisualBasic.Left(lblNoteWindowSettings.Text, Len(lblNoteWindowSettings.Text) - 2) & ":")
    End Sub

    Private Sub lblMainWindowSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMainWindowSettings.Click
        wndShowSection(pMainWindowSettings, lblMainWindowSettings, "Section selected:  " & Microsoft.VisualBasic.Left(lblMainWindowSettings.Text, Len(lblMainWindowSettings.Text) - 2) & ":")
    End Sub

    Private Sub lblRecentFilenames_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRecentFilenames.Click
        wndShowSection(pRecentFilenames, lblRecentFilenames, "Section selected:  " & Microsoft.VisualBasic.Left(lblRecentFilenames.Text, Len(lblRecentFilenames.Text) - 2) & ":")
    End Sub

    Private Sub lblGeneralSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblGeneralSettings.Click
        wndShowSection(pGeneralSettings, lblGeneralSettings, "Section selected:  " & Microsoft.VisualBasic.Left(lblGeneralSettings.Text, Len(lblGeneralSettings.Text) - 2) & ":")
    End Sub

    Private Sub lblDialogSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDialogSettings.Click
        wndShowSection(pDialogSettings, lblDialogSettings, "Section selected:  " & Microsoft.VisualBasic.Left(lblDialogSettings.Text, Len(lblDialogSettings.Text) - 2) & ":")
    End Sub

    ''' <summary>
    ''' Saves only when changes are pending, which is shown by Apply being enabled; otherwise it
    ''' just closes. Passing bOK as sender tells bApply_Click to close afterwards.
    ''' </summary>
    Private Sub bOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOK.Click
        If bApply.Enabled = True Then
            bApply_Click(bOK, New System.EventArgs)
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The title panel and the title label share these three handlers, so dragging either one moves
    ''' the form. Only a left button press starts a drag, and it records the pointer offset inside
    ''' the pressed control.
    ''' </summary>
    Private Sub pTitle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTitle.MouseDown, lblMainTitle.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If bAllowMoving = True Then
                bIsMoving = True
                intX = e.X
                intY = e.Y
            End If
        End If
    End Sub

    ''' <summary>
    ''' e.X and e.Y are relative to the control, which moves with the form, so the offset from the
    ''' press point is the distance to shift. Pressed at (10, 5) and moved to (15, 5), the form
    ''' shifts 5 pixels right, and the pointer is again at (10, 5) in the control.
    ''' </summary>
    Private Sub pTitle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTitle.MouseMove, lblMainTitle.MouseMove
        If bIsMoving = True Then
            Me.Left = Me.Left + (e.X - intX)
            Me.Top = Me.Top + (e.Y - intY)
        End If
    End Sub

    ''' <summary>
    ''' Releasing any mouse button ends the drag.
    ''' </summary>
    Private Sub pTitle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTitle.MouseUp, lblMainTitle.MouseUp
        bIsMoving = False
    End Sub

    ''' <summary>
    ''' Closes as soon as the left button is pressed rather than on a full click, through the same
    ''' path as the Close button, so nothing is saved.
    ''' </summary>
    Private Sub picClose_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picClose.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            cmdClose_Click(picClose, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' The shared colour dialog opens on the swatch's current colour. Cancel leaves the swatch and
    ''' the Apply state untouched. Otherwise the new colour appears only on the swatch until Apply
    ''' writes it to the INI file and the windows.
    ''' </summary>
    Private Sub llSelectTitleColour_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llSelectTitleColour.LinkClicked
        With cDialog
            .Color = picTitleColour.BackColor
            If .ShowDialog = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
            picTitleColour.BackColor = .Color
            AcceptButton = bApply
            bApply.Enabled = True
        End With
    End Sub

    ''' <summary>
    ''' Same flow as the title colour, for the body swatch.
    ''' </summary>
    Private Sub llSelectBodyColour_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llSelectBodyColour.LinkClicked
        With cDialog
            .Color = picBodyColour.BackColor
            If .ShowDialog = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
            picBodyColour.BackColor = .Color
            AcceptButton = bApply
            bApply.Enabled = True
        End With
    End Sub

    ''' <summary>
    ''' Restores only the two colour swatches, to the same values Load and Apply use when the INI
    ''' keys are missing; nothing is saved until Apply.
    ''' </summary>
    Private Sub bDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bDefaults.Click
        picTitleColour.BackColor = System.Drawing.Color.FromArgb(-2180985)
        picBodyColour.BackColor = System.Drawing.Color.FromArgb(-663885)
        AcceptButton = bApply
        bApply.Enabled = True
    End Sub

End Class

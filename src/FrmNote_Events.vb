' Event handlers for one sticky-note window: dragging by the title bar, resizing by a corner grip,
' a confirmation step when closing, setup on first load, and the menu commands for files, editing,
' printing, inserted text and colour schemes. tmrChecker_Tick polls settings and the shared
' wndMain.strName/oOperation fields, so the main window can drive each note through its own ID,
' strNewID. Drag state (bIsMoving, intX, intY) and resize state (bSizing) pass between the
' MouseDown, MouseMove and MouseUp handlers. Resizing and modal prompts pause tmrChecker, and
' tmrFlashing when flashing is on, so no tick acts on the note mid-operation. Option Compare Text
' makes string comparisons here case-insensitive, including strName = strNewID.
Option Compare Text
Option Explicit On


Partial Public Class FrmNote
    Inherits System.Windows.Forms.Form

#Region "Control Events"

    'Begin: Locked events.
#Region "pTitle, lblTitle"
    ''' <summary>
    ''' A drag starts only on a left press and only when bAllowMoving is set. It records where the
    ''' press landed inside the pressed control, so MouseMove can keep that point under the cursor.
    ''' pTitle and lblTitle share this handler, so intX/intY are relative to whichever of the two
    ''' was pressed.
    ''' </summary>
    Private Sub pTitle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTitle.MouseDown, lblTitle.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If bAllowMoving Then
                bIsMoving = True
                intX = e.X
                intY = e.Y
            End If
        End If
    End Sub
    ''' <summary>
    ''' The pressed control moves with the form, so e.X stays relative to it and e.X - intX is how
    ''' far the cursor has moved since the last event. Example: pressed at X=10, the cursor now
    ''' reports X=25, so Left grows by 15 and the press point is again at X=10 under the pointer.
    ''' </summary>
    Private Sub pTitle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTitle.MouseMove, lblTitle.MouseMove
        If bIsMoving Then
            Me.Left += (e.X - intX)
            Me.Top += (e.Y - intY)
        End If
    End Sub
    ''' <summary>
    ''' Clearing the flag on release stops MouseMove from moving the form while the cursor only
    ''' hovers over the title.
    ''' </summary>
    Private Sub pTitle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTitle.MouseUp, lblTitle.MouseUp
        bIsMoving = False
    End Sub
#End Region

#Region "picMinimize"
    ''' <summary>
    ''' The title-bar images call the matching menu handlers, so the image and the menu item run the
    ''' same code. A left press is enough; no click or release is needed.
    ''' </summary>
    Private Sub picMinimize_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMinimize.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then mnuMinimize_Click(picMinimize, New System.EventArgs())
    End Sub
#End Region

#Region "picLock"
    ''' <summary>
    ''' Routed through mnuLock_Click, so locking behaves the same from the image and from the menu.
    ''' </summary>
    Private Sub picLock_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picLock.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then mnuLock_Click(picLock, New System.EventArgs())
    End Sub
#End Region

#Region "picClose"
    ''' <summary>
    ''' Going through mnuClose_Click means the locked check and the title-caption check there also
    ''' apply to the close image.
    ''' </summary>
    Private Sub picClose_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picClose.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then mnuClose_Click(picClose, New System.EventArgs())
    End Sub
#End Region

#Region "picSize"
    ''' <summary>
    ''' Resizing starts only when bAllowSizing is set. Pausing the timers keeps ticks from restyling
    ''' or acting on the note during the resize. rtxtText_TextChanged also skips wndDocumentChanged
    ''' while bSizing is True.
    ''' </summary>
    Private Sub picSize_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSize.MouseDown
        If bAllowSizing Then
            bSizing = True

            'Stop flashing and checker timer.
            If mnuEnableFlashing.Checked Then tmrFlashing.Enabled = False
            tmrChecker.Enabled = False
        End If
    End Sub
    Private Sub picSize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSize.MouseMove
        ' e.X and e.Y are relative to picSize, which FrmNote_Resize keeps in the bottom-right
        ' corner, so the grip follows the cursor. Example: Height 200 and picSize 16 tall, with
        ' the cursor at Y=20 inside the grip, gives Height 204. A cursor at Y=16, the grip's lower
        ' edge, leaves the height unchanged.
        If bSizing And e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Height = e.Y + Me.Height - picSize.Height
            Me.Width = e.X + Me.Width - picSize.Width
        Else
            ' This branch also runs on a plain hover over the grip, or when a move arrives without
            ' the left button. It clears bSizing and re-enables tmrChecker, and tmrFlashing when
            ' flashing is checked, even if no resize was in progress.
            bSizing = False

            'Start flashing and checker timer again.
            If mnuEnableFlashing.Checked Then tmrFlashing.Enabled = True
            tmrChecker.Enabled = True
        End If
    End Sub
    Private Sub picSize_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSize.MouseUp
        ' Releasing the mouse undoes what picSize_MouseDown paused.
        bSizing = False

        'Start flashing and checker timer again.
        If mnuEnableFlashing.Checked Then tmrFlashing.Enabled = True
        tmrChecker.Enabled = True
    End Sub
#End Region

    'End: Locked events.
    Private Sub FrmNote_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' bCloseWindowComplete is set by the CloseAllWindows branch of tmrChecker_Tick and skips
        ' the unsaved-changes prompt. Every path that lets the close go ahead removes strNewID
        ' from the main list and then disposes the form. Only a "No" answer cancels.
        If bCloseWindowComplete = False Then
            If bHasChanged Then
                ' The checker is paused while the modal box is open, so a tick cannot act on a
                ' command for this note during the prompt.
                tmrChecker.Enabled = False

                Dim strMessage As String

                strMessage = "You have not saved the open document." & vbCrLf & vbCrLf
                strMessage &= "Are you sure you want to close?" & vbCrLf

                If MessageBox.Show(strMessage, "Close Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    ' Setting Cancel keeps the form open; the checker is restarted because the
                    ' note keeps running.
                    e.Cancel = True
                    tmrChecker.Enabled = True
                Else
                    ' The note is removed from the main list by the same ID that FrmNote_Load
                    ' registered.
                    wndRemoveFromList(strNewID)
                    Dispose(True)
                End If
            Else
                wndRemoveFromList(strNewID)
                Dispose(True)
            End If
        Else
            wndRemoveFromList(strNewID)
            Dispose(True)
        End If
    End Sub

    Private Sub FrmNote_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Layout is recomputed from ClientSize only when the form is not minimized and
        ' bAllowSizing is set. The order matters: pTitle and pCentre are sized first, because the
        ' later lines read their Width and Height.
        If Me.WindowState <> FormWindowState.Minimized Then
            If bAllowSizing Then
                ' The minimized branch below turns flashing off, so restoring the window turns it
                ' back on when the menu option is still checked.
                If mnuEnableFlashing.Checked And Not tmrFlashing.Enabled Then tmrFlashing.Enabled = True

                pTitle.Width = ClientSize.Width
                pCentre.Width = ClientSize.Width
                pCentre.Height = ClientSize.Height - pCentre.Top
                pBottom.Top = pCentre.Height - pBottom.Height
                pBottom.Width = pCentre.Width - picSize.Width - 5
                ' cbFont fills the panel up to bColour with an 8 px gap, and bColour is then
                ' placed right after cbFont.
                cbFont.Width = pBottom.Width - cbFont.Left - bColour.Width - 8
                bColour.Left = cbFont.Left + cbFont.Width + 8
                picSize.Left = pCentre.Width - picSize.Width
                picSize.Top = pCentre.Height - picSize.Height
                ' The three images are aligned from the right with 4 px between them. Example:
                ' pTitle 300 wide and 16 px images give close at 276, minimize at 256 and lock at
                ' 236, leaving an 8 px right margin.
                picClose.Left = pTitle.Width - picClose.Width - 8
                picMinimize.Left = pTitle.Width - picMinimize.Width - picClose.Width - 12
                picLock.Left = pTitle.Width - picLock.Width - picMinimize.Width - picClose.Width - 16
                txtTitle.Width = pTitle.Width - txtTitle.Left - 45
                rtxtText.Width = pCentre.Width - (rtxtText.Left * 2)

                ' With the edit panel hidden, the text box keeps a fixed 26 px free at the bottom
                ' instead of pBottom.Height.
                If pBottom.Visible Then
                    rtxtText.Height = pCentre.Height - rtxtText.Top - pBottom.Height
                Else
                    rtxtText.Height = pCentre.Height - rtxtText.Top - 26
                End If
            End If
        End If

        ' When the form is minimized with flashing running, flashing stops and the colours are
        ' reset to the pair for the checked colour item. bFlashColour is then set.
        If Me.WindowState = FormWindowState.Minimized Then
            If mnuEnableFlashing.Checked And tmrFlashing.Enabled Then
                tmrFlashing.Enabled = False

                ' These are separate If lines rather than ElseIf, so if more than one item is
                ' checked, the last matching line sets the colours.
                If mnuYellow.Checked = True Then wndSetStyle(Color.Khaki, Color.LemonChiffon)
                If mnuRed.Checked = True Then wndSetStyle(Color.IndianRed, Color.Tomato)
                If mnuBlue.Checked = True Then wndSetStyle(Color.SteelBlue, Color.PowderBlue)
                If mnuGreen.Checked = True Then wndSetStyle(Color.MediumSeaGreen, Color.DarkSeaGreen)
                If mnuGrey.Checked = True Then wndSetStyle(Color.DarkGray, Color.LightGray)
                If mnuPurple.Checked = True Then wndSetStyle(Color.MediumPurple, Color.Thistle)
                ' The custom scheme uses the stored oTitleColour/oCenterColour instead of a fixed
                ' pair.
                If mnuCustom.Checked Then wndSetStyle(oTitleColour, oCenterColour)

                bFlashColour = True
            End If
        End If
    End Sub

    Private Sub FrmNote_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intLoop As Integer

        ' bAllowChanging stays False for the whole setup and is set True only at the end, so any
        ' handler that checks it sees setup as still running.
        bAllowChanging = False

        If INI_GetSetting(strINI_Location, "Notes", "ShowOnTaskBar", "1") = False Then Me.ShowInTaskbar = False

        ttToolTip.Active = CBool(INI_GetSetting(strINI_Location, "Settings", "ShowTooltips", "1"))

        If INI_GetSetting(strINI_Location, "Notes", "AlwaysOnTopOnStartUp", "0") = True Then
            Me.TopMost = True
            mnuAlwaysOnTop.Checked = True
        End If

        If INI_GetSetting(strINI_Location, "Notes", "ShowEditPanelOnStartUp", "0") = True Then
            pBottom.Visible = True
            mnuShowEditPanel.Checked = True
            ' Showing pBottom changes the height rtxtText should have, so the layout is rerun
            ' directly.
            FrmNote_Resize(Nothing, New System.EventArgs())
        End If

        ' Each title-bar control is centred vertically in pTitle. Example: pTitle 24 tall and
        ' picClose 16 gives Top = 12 - 8 = 4. lblTitle is placed 2 px lower than the others.
        picClose.Top = CInt(0 + (pTitle.Height / 2) - (picClose.Height / 2))
        picMinimize.Top = CInt(0 + (pTitle.Height / 2) - (picMinimize.Height / 2))
        picLock.Top = CInt(0 + (pTitle.Height / 2) - (picLock.Height / 2))
        lblTitle.Top = CInt(0 + (pTitle.Height / 2) - (lblTitle.Height / 2)) + 2
        txtTitle.Top = CInt(0 + (pTitle.Height / 2) - (txtTitle.Height / 2))
        txtTitle.Visible = False

        ' When the main list is empty, numbering restarts, so the first note after that gets
        ' NID01.
        If wndMain.lstvNotes.Items.Count = 0 Then intIDS = 0

        intIDS += 1
        ' The "0#" format pads to at least two digits: 1 becomes NID01 and 123 becomes NID123.
        ' strNewID and strOldID start out equal.
        strNewID = "NID" & Format(intIDS, "0#")
        strOldID = "NID" & Format(intIDS, "0#")

        ' This ID is the one tmrChecker_Tick compares with wndMain.strName and the one the Closing
        ' handler removes.
        wndMain.wndAddNewNote("NID" & Format(intIDS, "0#"), "Shown")

        ' Adds sizes 6, 8, … 28 (twelve entries), then 36, 48 and 72.
        For intLoop = 6 To 28 Step 2
            cbSize.Items.Add(CStr(intLoop))
        Next

        cbSize.Items.Add("36")
        cbSize.Items.Add("48")
        cbSize.Items.Add("72")

        ' Lists the name of every installed font family in cbFont.
        For intLoop = 0 To FontFamily.Families.Length - 1
            cbFont.Items.Add(FontFamily.Families(intLoop).Name)
        Next

        ' Polling starts before the empty document is set up by wndNewDocument.
        tmrChecker.Enabled = True
        wndNewDocument(False, False)

        bAllowChanging = True
    End Sub

#End Region

#Region "Menu Events"

#Region "mnuNew and mnuOpen"
    ''' <summary>
    ''' Unsaved changes prompt first, and "No" leaves the current document untouched. Cancelling the
    ''' dialog or getting an empty file name also exits before anything is cleared. Any exception in
    ''' the block ends in one generic message.
    ''' </summary>
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        If bHasChanged Then
            Dim strMessage As String

            strMessage = "You have not saved the open document." & vbCrLf & vbCrLf
            strMessage &= "Are you sure you want to open a different note?" & vbCrLf

            If MessageBox.Show(strMessage, "Open Note Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        End If

        Try
            With ofDialog
                .Title = "Open Document..."
                .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                .FileName = ""
                .Filter = "PinNotes Document|*.sdoc|Rich Text Document|*.rtf"
                .FilterIndex = 1
                .Multiselect = False

                Dim strFilePath As String

                If .ShowDialog() = DialogResult.Cancel Then Exit Sub

                If .FileName <> "" Then
                    strFilePath = .FileName
                Else
                    Exit Sub
                End If

                ' The current note is cleared before the chosen file is loaded into it.
                wndNewDocument(False, False)
                wndOpenDocument(strFilePath)
            End With
        Catch ex As Exception
            Dim strMessage As String

            strMessage = "An error occured while while trying to open." & vbCrLf & vbCrLf
            strMessage &= "This function will not continue." & vbCrLf

            MsgBox(strMessage, MsgBoxStyle.Exclamation, "Open Error")
        End Try
    End Sub

    ''' <summary>
    ''' The current note is reset only when nothing is unsaved or the user answers Yes.
    ''' </summary>
    Private Sub mnuNewClean_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewClean.Click
        If bHasChanged Then
            Dim strMessage As String

            strMessage = "You have not saved the open document." & vbCrLf & vbCrLf
            strMessage &= "Are you sure you want to create a new note?" & vbCrLf

            If MessageBox.Show(strMessage, "Create New Note Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then wndNewDocument(False, False)
        Else
            wndNewDocument(False, False)
        End If
    End Sub

    ''' <summary>
    ''' The new form is created before the limit is checked. It is disposed without being shown when
    ''' wndMain.lstvNotes already holds MaximumNotes items, default 50. Its Load handler runs only
    ''' on Show, so a refused note never takes an ID or registers with wndMain. Example: with 50
    ''' notes listed, the 51st request is refused.
    ''' </summary>
    Private Sub mnuNewNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewNote.Click
        Dim wndNote As New FrmNote()

        If wndMain.lstvNotes.Items.Count >= CInt(INI_GetSetting(strINI_Location, "Notes", "MaximumNotes", "50")) Then
            Dim strMessage As String

            strMessage = "You have reached the maximum number of notes that can be used." & vbCrLf & vbCrLf
            strMessage &= "This function will not continue." & vbCrLf

            MsgBox(strMessage, MsgBoxStyle.Exclamation, "Error Opening New Note")
            wndNote.Dispose()
        Else
            wndNote.Show()
        End If
    End Sub
#End Region

#Region "mnuSave and mnuSaveAs"
    ''' <summary>
    ''' The dialog opens in the user's Personal folder. AddExtension appends the selected filter's
    ''' extension when it is missing, and OverwritePrompt asks before replacing a file. Cancel or an
    ''' empty name exits without saving.
    ''' </summary>
    Private Sub mnuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAs.Click
        Try
            With sfDialog
                .Title = "Save Document..."
                .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                .FileName = ""
                .Filter = "PinNotes Document|*.sdoc|Rich Text Document|*.rtf"
                .FilterIndex = 1
                .AddExtension = True
                .OverwritePrompt = True

                Dim strFilePath As String

                If .ShowDialog() = DialogResult.Cancel Then Exit Sub

                If .FileName <> "" Then
                    strFilePath = .FileName
                Else
                    Exit Sub
                End If

                ' After the dialog closes, FilterIndex holds the user's choice, and oOpenType is
                ' set from it before wndSaveDocument is called.
                If .FilterIndex = 2 Then
                    oOpenType = RichTextBoxStreamType.PlainText
                Else
                    oOpenType = RichTextBoxStreamType.RichText
                End If

                wndSaveDocument(strFilePath, False, False)
            End With
        Catch ex As Exception
            Dim strMessage As String

            strMessage = "An error occured while while trying to save." & vbCrLf & vbCrLf
            strMessage &= "This function will not continue." & vbCrLf

            MsgBox(strMessage, MsgBoxStyle.Exclamation, "Save Error")
        End Try
    End Sub
    ''' <summary>
    ''' A note with no file name goes through Save As. A file name that no longer exists on disk
    ''' shows a warning and saves nothing. Otherwise the document is saved in place.
    ''' tmrChecker_Tick's SaveAll branch also calls this, with Nothing as the sender.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        Try
            If strOpenedFilename = "" Then
                mnuSaveAs_Click(mnuSave, New EventArgs()) : Exit Sub
            Else
                If File_Exists(strOpenedFilename) = False Then
                    Dim strMessage As String

                    strMessage = "The document you have open no longer exists." & vbCrLf
                    strMessage &= vbCrLf
                    strMessage &= "Please check the filename before continuing." & vbCrLf

                    MsgBox(strMessage, MsgBoxStyle.Exclamation, "Filename Not Found") : Exit Sub
                Else
                    wndSaveDocument(strOpenedFilename, True, False)
                End If
            End If
        Catch ex As Exception
            Dim strMessage As String

            strMessage = "An error occured while while trying to save." & vbCrLf & vbCrLf
            strMessage &= "This function will not continue." & vbCrLf

            MsgBox(strMessage, MsgBoxStyle.Exclamation, "Save Error")
        End Try
    End Sub
#End Region

#Region "mnuHide, mnuMinimize, mnuWinshade, mnuAutoHide, mnuClose"
    ''' <summary>
    ''' No change is recorded while bSizing is True, so resizing the box does not mark the note as
    ''' unsaved.
    ''' </summary>
    Private Sub rtxtText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not bSizing Then wndDocumentChanged()
    End Sub
    ''' <summary>
    ''' Locked notes ignore close requests. The form closes only while mnuEditTitle has the
    ''' "&amp;Set Title..." caption; with any other caption the request is dropped.
    ''' </summary>
    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click, mnuClose2.Click
        If Not bLocked Then
            If Not (mnuEditTitle.Text = "&Set Title...") Then
                Me.Close()
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Runs on every tick and polls both the INI file and wndMain's shared strName/oOperation
    ''' fields. This is the only way the main window's commands reach a note, so pausing tmrChecker
    ''' also stops this note from reacting to them.
    ''' </summary>
    Private Sub tmrChecker_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrChecker.Tick
        'Update the settings.
        wndUpdate()

        ' Taskbar visibility and the two minimize controls are switched together. Each block acts
        ' only when the current state differs, so repeated ticks with an unchanged setting change
        ' nothing.
        If INI_GetSetting(strINI_Location, "Notes", "ShowOnTaskBar", "1") = False Then
            If Me.ShowInTaskbar = True Then
                Me.ShowInTaskbar = False
                mnuMinimize.Enabled = False
                picMinimize.Enabled = False
            End If
        End If

        If INI_GetSetting(strINI_Location, "Notes", "ShowOnTaskBar", "1") = True Then
            If Me.ShowInTaskbar = False Then
                Me.ShowInTaskbar = True
                mnuMinimize.Enabled = True
                picMinimize.Enabled = True
            End If
        End If

        ' The tooltip switch follows the same pattern and only writes Active when it differs from
        ' the setting.
        If INI_GetSetting(strINI_Location, "Settings", "ShowTooltips", "1") = True Then
            If ttToolTip.Active = False Then ttToolTip.Active = True
        End If

        If INI_GetSetting(strINI_Location, "Settings", "ShowTooltips", "1") = False Then
            If ttToolTip.Active = True Then ttToolTip.Active = False
        End If

        ' Targeted commands act only on the note whose strNewID matches wndMain.strName, and
        ' locked notes ignore them. Each branch resets oOperation so no other note acts on the
        ' same command, and all but CloseWindow also clear strName.
        If wndMain.strName = strNewID And bLocked = False Then
            ' oOperation is reset before Close, so the command is not retried. Close still runs
            ' FrmNote_Closing, which can prompt and cancel.
            If wndMain.oOperation = FrmMain.eOp.CloseWindow Then
                wndMain.oOperation = FrmMain.eOp.DoNothing
                Me.Close()
            ElseIf wndMain.oOperation = FrmMain.eOp.FocusWindow Then
                ' Each targeted command runs with the checker paused, so no tick runs while the
                ' command is carried out.
                tmrChecker.Enabled = False
                Me.Focus()
                wndMain.oOperation = FrmMain.eOp.DoNothing
                wndMain.strName = ""
                tmrChecker.Enabled = True
            ElseIf wndMain.oOperation = FrmMain.eOp.MinimizeWindow Then
                tmrChecker.Enabled = False
                If Me.WindowState <> FormWindowState.Minimized Then Me.WindowState = FormWindowState.Minimized
                wndMain.oOperation = FrmMain.eOp.DoNothing
                wndMain.strName = ""
                tmrChecker.Enabled = True
            ElseIf wndMain.oOperation = FrmMain.eOp.RestoreWindow Then
                tmrChecker.Enabled = False
                If Me.WindowState <> FormWindowState.Normal Then Me.WindowState = FormWindowState.Normal
                wndMain.oOperation = FrmMain.eOp.DoNothing
                wndMain.strName = ""
                tmrChecker.Enabled = True
            ElseIf wndMain.oOperation = FrmMain.eOp.HideWindow Then
                tmrChecker.Enabled = False
                ' Hiding reuses the menu handler, with tmrChecker as the sender.
                mnuHide_Click(tmrChecker, New EventArgs())
                wndMain.oOperation = FrmMain.eOp.DoNothing
                wndMain.strName = ""
                tmrChecker.Enabled = True
            ElseIf wndMain.oOperation = FrmMain.eOp.ShowWindow Then
                tmrChecker.Enabled = False
                wndShowWindow()
                wndMain.oOperation = FrmMain.eOp.DoNothing
                wndMain.strName = ""
                tmrChecker.Enabled = True
            End If
        End If

        ' This handler never resets oOperation for the broadcast commands below. Every unlocked
        ' note acts on them at each of its own ticks for as long as the value stays set. SaveAll
        ' saves only notes that already have a file name, so Save As is never opened from here.
        If wndMain.oOperation = FrmMain.eOp.SaveAll Then
            If bLocked = False Then
                If strOpenedFilename <> "" Then
                    mnuSave_Click(Nothing, New System.EventArgs())
                End If
            End If
        End If

        If wndMain.oOperation = FrmMain.eOp.ShowAll Then
            If bLocked = False Then wndShowWindow()
        End If

        If wndMain.oOperation = FrmMain.eOp.HideAll Then
            If bLocked = False Then mnuHide_Click(tmrChecker, New EventArgs())
        End If

        If wndMain.oOperation = FrmMain.eOp.CloseAllWindows Then
            If bLocked = False Then
                ' Setting this flag first makes FrmNote_Closing skip the unsaved-changes prompt,
                ' so closing all notes needs no answers.
                bCloseWindowComplete = True
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any exception from the edit operation is caught and ignored, so on failure the menu item
    ''' does nothing and shows no message.
    ''' </summary>
    Private Sub mnuCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCut.Click
        Try
            rtxtText.Cut()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub mnuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy.Click
        Try
            rtxtText.Copy()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub mnuPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPaste.Click
        Try
            rtxtText.Paste()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub mnuSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectAll.Click
        Try
            rtxtText.SelectAll()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mnuFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFont.Click
        With fDialog
            If .ShowDialog() = DialogResult.Cancel Then Exit Sub

            ' The chosen family, size and style replace the font of the selection only, and the
            ' dialog's Color is applied to the same selection.
            rtxtText.SelectionFont = New Font(.Font.FontFamily, .Font.Size, .Font.Style)
            rtxtText.SelectionColor = .Color
        End With
    End Sub
    Private Sub mnuColour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuColour.Click
        With cDialog
            ' The dialog is preloaded with the selection's current colour, so it opens on that
            ' colour.
            .Color = rtxtText.SelectionColor

            If .ShowDialog() = DialogResult.Cancel Then Exit Sub

            rtxtText.SelectionColor = .Color
        End With
    End Sub

    Private Sub pdPrintDoc_BeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles pdPrintDoc.BeginPrint
        ' intPrint is the text position where the next page starts, so each print job begins at
        ' position 0.
        intPrint = 0
    End Sub
    Private Sub pdPrintDoc_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdPrintDoc.PrintPage
        ' rtxtText.Print returns the position printing reached. Pages continue while it is below
        ' TextLength. Example: 5000 characters with the first page ending at 2100 sets
        ' HasMorePages, and the next page starts at 2100.
        intPrint = rtxtText.Print(intPrint, rtxtText.TextLength, e)

        If intPrint < rtxtText.TextLength Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        Try
            ' Binding the dialog to pdPrintDoc makes the printer and settings chosen there apply
            ' to the print job.
            pDialog.Document = pdPrintDoc

            If pDialog.ShowDialog() = DialogResult.OK Then pdPrintDoc.Print()
        Catch ex As Exception
            Dim strMessage As String

            strMessage = "An error occured while while trying to print." & vbCrLf & vbCrLf
            strMessage &= "This function will not continue." & vbCrLf

            MsgBox(strMessage, MsgBoxStyle.Exclamation, "Print Error")
        End Try
    End Sub

    Private Sub mnuMonths_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMonths.Click
        Dim strItem As String

        ' Inserts a template at the caret, replacing any selection. Each month name comes from the
        ' current culture and is followed by a colon and a blank line.
        strItem = MonthName(Month:=1, Abbreviate:=False) + ":" & vbCrLf & vbCrLf
        strItem += MonthName(Month:=2, Abbreviate:=False) + ":" & vbCrLf & vbCrLf
        strItem += MonthName(Month:=3, Abbreviate:=False) + ":" & vbCrLf & vbCrLf
        strItem += MonthName(Month:=4, Abbreviate:=False) + ":" & vbCrLf & vbCrLf
        strItem += MonthName(Month:=5, Abbreviate:=False) + ":" & vbCrLf & vbCrLf
        strItem += MonthName(Month:=6, Abbreviate:=False) + ":" & vbCrLf & vbCrLf
        strItem += MonthName(Month:=7, Abbreviate:=False) + ":" & vbCrLf & vbCrLf
        strItem += MonthName(Month:=8, Abbreviate:=False) + ":" & vbCrLf & vbCrLf
        strItem += MonthName(Month:=9, Abbreviate:=False) + ":" & vbCrLf & vbCrLf
        strItem += MonthName(Month:=10, Abbreviate:=False) + ":" & vbCrLf & vbCrLf
        strItem += MonthName(Month:=11, Abbreviate:=False) + ":" & vbCrLf & vbCrLf
        strItem += MonthName(Month:=12, Abbreviate:=False) + ":" & vbCrLf & vbCrLf

        rtxtText.SelectedText = strItem
    End Sub
    Private Sub mnuWeekDays_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWeekDays.Click
        Dim strItem As String

        ' FirstDayOfWeek.Monday makes 1 mean Monday, so the list runs from Monday to Sunday.
        strItem = WeekdayName(Weekday:=1, Abbreviate:=False, FirstDayOfWeekValue:=FirstDayOfWeek.Monday) + ":" & vbCrLf & vbCrLf
        strItem += WeekdayName(Weekday:=2, Abbreviate:=False, FirstDayOfWeekValue:=FirstDayOfWeek.Monday) + ":" & vbCrLf & vbCrLf
        strItem += WeekdayName(Weekday:=3, Abbreviate:=False, FirstDayOfWeekValue:=FirstDayOfWeek.Monday) + ":" & vbCrLf & vbCrLf
        strItem += WeekdayName(Weekday:=4, Abbreviate:=False, FirstDayOfWeekValue:=FirstDayOfWeek.Monday) + ":" & vbCrLf & vbCrLf
        strItem += WeekdayName(Weekday:=5, Abbreviate:=False, FirstDayOfWeekValue:=FirstDayOfWeek.Monday) + ":" & vbCrLf & vbCrLf
        strItem += WeekdayName(Weekday:=6, Abbreviate:=False, FirstDayOfWeekValue:=FirstDayOfWeek.Monday) + ":" & vbCrLf & vbCrLf
        strItem += WeekdayName(Weekday:=7, Abbreviate:=False, FirstDayOfWeekValue:=FirstDayOfWeek.Monday) + ":" & vbCrLf & vbCrLf

        rtxtText.SelectedText = strItem
    End Sub
    Private Sub mnuTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTime.Click
        Dim strItem As String

        ' Hour and minute are each padded to two digits, so 9:05 becomes "09:05", and it is
        ' inserted as "09:05:".
        strItem = Format(Hour(Now), "0#") + ":" + Format(Minute(Now), "0#")

        rtxtText.SelectedText = strItem + ":"
    End Sub
    Private Sub mnuDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDate.Click
        Dim strItem As String

        ' The day number is followed by string_DayExtension(), then the full month name and the
        ' year. The result is inserted with a trailing colon.
        strItem = Now.Day & string_DayExtension() + _
                  " " + MonthName(Now.Month, False) + " " + Now.Year.ToString

        rtxtText.SelectedText = strItem + ":"
    End Sub

    Private Sub mnuAlwaysOnTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAlwaysOnTop.Click
        ' Toggles the window's TopMost setting and keeps the menu check mark in step with it.
        If mnuAlwaysOnTop.Checked Then
            Me.TopMost = False
            mnuAlwaysOnTop.Checked = False
        Else
            Me.TopMost = True
            mnuAlwaysOnTop.Checked = True
        End If
    End Sub

    Private Sub mnuYellow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuYellow.Click
        ' Nothing happens when this colour is already checked or its flashing counterpart is
        ' checked. Otherwise wndSelectStyle marks the item and wndSetStyle applies the title and
        ' centre colours. The same pairs are used in FrmNote_Resize, and the handlers below follow
        ' this pattern.
        If mnuYellow.Checked = True Or mnuFlashYellow.Checked = True Then Exit Sub

        Call wndSelectStyle(mnuYellow)
        Call wndSetStyle(Color.Khaki, Color.LemonChiffon)
    End Sub
    Private Sub mnuRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRed.Click
        If mnuRed.Checked = True Or mnuFlashRed.Checked = True Then Exit Sub

        Call wndSelectStyle(mnuRed)
        Call wndSetStyle(Color.IndianRed, Color.Tomato)
    End Sub
    Private Sub mnuBlue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBlue.Click
        If mnuBlue.Checked = True Or mnuFlashBlue.Checked = True Then Exit Sub

        Call wndSelectStyle(mnuBlue)
        Call wndSetStyle(Color.SteelBlue, Color.PowderBlue)
    End Sub
    Private Sub mnuGreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGreen.Click
        If mnuGreen.Checked = True Or mnuFlashGreen.Checked = True Then Exit Sub

        Call wndSelectStyle(mnuGreen)
        Call wndSetStyle(Color.MediumSeaGreen, Color.DarkSeaGreen)
    End Sub
    Private Sub mnuGrey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGrey.Click
        If mnuGrey.Checked = True Or mnuFlashGrey.Checked = True Then Exit Sub

        Call wndSelectStyle(mnuGrey)
        Call wndSetStyle(Color.DarkGray, Color.LightGray)
    End Sub
    Private Sub mnuPurple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPurple.Click
        If mnuPurple.Checked = True Or mnuFlashPurple.Checked = True Then Exit Sub

        Call wndSelectStyle(mnuPurple)
        Call wndSetStyle(Color.MediumPurple, Color.Thistle)
    End Sub

#End Region

#Region "Double Click Events"
    Private Sub pTitle_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pTitle.DoubleClick, lblTitle.DoubleClick
        ' A double-click on the title panel or its label calls mnuWinshade_Click. The MouseDown of
        ' the first click can also start a drag.
        Call mnuWinshade_Click(pTitle, New EventArgs())
    End Sub
#End Region

End Class

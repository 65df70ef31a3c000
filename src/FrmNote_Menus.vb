' Handles the menus, toolbar controls and timers of a sticky-note form. It covers locking, shading
' the note down to its title bar, editing the title, formatting the selected rich text,
' transparency, flashing colours, a show time of day, saving a copy, inserting pictures and
' deleting the note. Several handlers share state through controls rather than fields: the text of
' mnuEditTitle marks title-edit mode, picLock's Left marks the lock, and the Checked state of the
' colour items decides what the timers paint. bLocked, bSizing, bFlashColour and bIsFlashing are
' form fields read across handlers, so changing how one handler sets a flag affects the others.
' Option Compare Text makes the = and <> string comparisons here ignore case, including the
' menu-text checks and the show-time match.
Option Compare Text

#Region "Imports"

Imports System.Drawing.Imaging
Imports System.IO


#End Region

Partial Public Class FrmNote
    Inherits System.Windows.Forms.Form

#Region "Menu Events"

    ' Pin and Lock
    Private Sub mnuLock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLock.Click
        ' Allow if currently set
        If mnuEditTitle.Text = "&Set Title..." Then
            ' Ignore function until title is set
        Else
            ' Change the state
            ' * Check if the title is not locked
            If picLock.Left <> picClose.Left Then
                ' Disable the title thanges
                bAllowSizing = False
                ' This branch runs while picLock sits away from picClose. It later moves picLock
                ' onto picClose.Left, which is what the next click tests. The sizing and moving
                ' flags are cleared as a pair here and set back as a pair on unlock.
                bAllowMoving = False
                ' Hide buttons
                picClose.Visible = False
                picMinimize.Visible = False
                picSize.Visible = False
                ' Set menu options
                mnuHide.Visible = False
                ' The title-bar menu entries named here are hidden while locked, but mnuLock
                ' itself stays visible so the note can be unlocked from the same menu.
                mnuMinimize.Visible = False
                mnuWinshade.Visible = False
                mnuLine.Visible = False
                mnuEditTitle.Visible = False
                mnuLine2.Visible = False
                mnuClose2.Visible = False
                ' Change menu text
                mnuLock.Text = "&Unlock..."
                ' Change status
                picLock.Left = picClose.Left
                ' Keep state (All textboxes)
                rtxtText.ReadOnly = True
                ' bLocked is the flag that mnuMinimize_Click and mnuWinshade_Click test. Read-only
                ' is set in the same step, so text editing and window commands are shut off
                ' together.
                bLocked = True
                ' Hide edit panel
                If mnuShowEditPanel.Checked = True Then
                    ' The panel is hidden only if the user had it shown. mnuShowEditPanel.Checked
                    ' is left as it was, so unlocking can tell whether to bring the panel back.
                    pBottom.Visible = False
                    ' FrmNote_Resize is called directly, with mnuLock as sender, so the layout is
                    ' worked out again right after pBottom's visibility changes.
                    Me.FrmNote_Resize(mnuLock, New EventArgs)
                End If
                ' Keep List of context menu events
                rtxtText.ContextMenuStrip = cmTitle
                ' While locked, a right-click on any of these nine controls opens cmTitle instead
                ' of cmMenu. The same nine are switched in the unlock branch and in both branches
                ' of mnuEditTitle_Click, so a control added to one list must be added to all four.
                pCentre.ContextMenuStrip = cmTitle
                cbBold.ContextMenuStrip = cmTitle
                cbItalic.ContextMenuStrip = cmTitle
                cbUnderline.ContextMenuStrip = cmTitle
                bColour.ContextMenuStrip = cmTitle
                cbFont.ContextMenuStrip = cmTitle
                cbSize.ContextMenuStrip = cmTitle
                pBottom.ContextMenuStrip = cmTitle


                ' Do the enable options
            Else
                ' Enable the title changes
                bAllowSizing = True
                ' Unlocking reverses the lock branch item for item, starting with the sizing and
                ' moving flags.
                bAllowMoving = True
                ' Show buttons
                picClose.Visible = True
                picMinimize.Visible = True
                picSize.Visible = True
                ' Set menu options
                mnuHide.Visible = True
                mnuMinimize.Visible = True
                mnuWinshade.Visible = True
                mnuLine.Visible = True
                mnuEditTitle.Visible = True
                mnuLine2.Visible = True
                mnuClose2.Visible = True
                ' Change menu text
                mnuLock.Text = "&Lock..."
                ' Change status
                ' Keep state (All textboxes)
                Me.FrmNote_Resize(picLock, New System.EventArgs)
                ' picLock is not moved back by assignment here. FrmNote_Resize, called just above
                ' with picLock as sender, is relied on to place it again, and the next click only
                ' counts as a lock if picLock.Left then differs from picClose.Left.
                rtxtText.ReadOnly = False
                bLocked = False
                ' Show edit panel
                If mnuShowEditPanel.Checked = True Then
                    ' The edit panel comes back only if mnuShowEditPanel is still checked,
                    ' matching what locking hid.
                    pBottom.Visible = True
                    Me.FrmNote_Resize(mnuLock, New EventArgs)
                End If

                ' Empty context menu list
                rtxtText.ContextMenuStrip = cmMenu
                ' cmMenu goes back on exactly the controls that received cmTitle when locking.
                pCentre.ContextMenuStrip = cmMenu
                cbBold.ContextMenuStrip = cmMenu
                cbItalic.ContextMenuStrip = cmMenu
                cbUnderline.ContextMenuStrip = cmMenu
                bColour.ContextMenuStrip = cmMenu
                cbFont.ContextMenuStrip = cmMenu
                cbSize.ContextMenuStrip = cmMenu
                pBottom.ContextMenuStrip = cmMenu


            End If
        End If
    End Sub

    ' Minimize
    Private Sub mnuMinimize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMinimize.Click
        ' Allow if currently set
        If mnuEditTitle.Text <> "&Set Title..." _
          And bLocked = False Then
            ' Minimizing is refused while the title is being edited (the menu text reads "&Set
            ' Title...") or while bLocked is True. The text test ignores case under Option Compare
            ' Text.
            WindowState = FormWindowState.Minimized
        End If
    End Sub


    'Winshade
    Private Sub mnuWinshade_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuWinshade.Click
        ' Allow if currently set
        If bLocked = False Then
            ' Shading is allowed only when the note is unlocked and the title is not being edited.
            ' bSizing is set before the height change and cleared after it, whichever way the
            ' toggle goes.
            If mnuEditTitle.Text <> "&Set Title..." Then
                ' Flag the note is sizing
                bSizing = True
                ' Do the enable options
                If Me.Height = pTitle.Height Then
                    ' A height equal to pTitle.Height is taken as the shaded state. Example:
                    ' shading a 300-pixel note stores 300 in intOldHeight and sets the height to
                    ' the title bar's; the next click finds the two heights equal and restores
                    ' 300.
                    Me.Height = intOldHeight
                    ' Reset mininum height
                    wndSetupMinSize()
                    ' Set menu options
                    bWinshade = False
                    mnuWinshade.Text = "&Winshade..."
                Else
                    ' Disable mininum height
                    wndRemoveMinSize()
                    ' The current height is saved before Height changes. Swapping these two steps
                    ' would store the shaded height and lose the original.
                    intOldHeight = Me.Height
                    Me.Height = pTitle.Height
                    ' Set menu options
                    bWinshade = True
                    ' bWinshade and the menu text are set together so both report the shaded
                    ' state.
                    mnuWinshade.Text = "&Winshade Off..."
                End If
                ' Unflag the note is sizing
                bSizing = False
            End If
        End If
    End Sub

    ' Rich text box
    Private Sub mnuBold_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBold.Click
        ' Toggles bold on the selection: SelBold, given the text box, is read and then assigned
        ' the opposite value.
        If SelBold(rtxtText) = False Then
            SelBold(rtxtText) = True
        Else
            SelBold(rtxtText) = False
        End If
    End Sub

    Private Sub mnuItalic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuItalic.Click
        ' Same toggle as bold, through SelItalic.
        If SelItalic(rtxtText) = False Then
            SelItalic(rtxtText) = True
        Else
            SelItalic(rtxtText) = False
        End If
    End Sub

    Private Sub mnuUnderline_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUnderline.Click
        ' Same toggle as bold, through SelUnderline.
        If SelUnderline(rtxtText) = False Then
            SelUnderline(rtxtText) = True
        Else
            SelUnderline(rtxtText) = False
        End If
    End Sub

    Private Sub mnuStrikeout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuStrikeout.Click
        ' Same toggle as bold, through SelStrikeout; this one has no toolbar button in this file.
        If Not SelStrikeout(rtxtText) Then
            SelStrikeout(rtxtText) = True
        Else
            SelStrikeout(rtxtText) = False
        End If
    End Sub

    Private Sub mnuIncreaseSize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuIncreaseSize.Click
        Dim intFontSize As Integer
        ' Sizes grow by one point per click and stop at 72: a size of 71 becomes 72, and a click
        ' at 72 changes nothing.
        intFontSize = SelSize(rtxtText)
        If intFontSize < 72 Then
            SelSize(rtxtText) = intFontSize + 1
        End If
    End Sub

    Private Sub mnuDecreaseSize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDecreaseSize.Click
        Dim intFontSize As Integer
        intFontSize = SelSize(rtxtText)
        ' The lower limit is 6: a size of 7 becomes 6, and a click at 6 changes nothing.
        If intFontSize > 6 Then
            SelSize(rtxtText) = intFontSize - 1
        End If
    End Sub

#End Region

#Region "Window Style"

    ' Bold
    Private Sub cbBold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbBold.Click
        ' The toolbar button reuses the menu handler so both toggle the same way. Focus then
        ' returns to rtxtText so typing continues in the note.
        mnuBold_Click(cbBold, New System.EventArgs)
        rtxtText.Focus()
    End Sub

    'Italic
    Private Sub cbItalic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbItalic.Click
        ' Same pattern as the bold button.
        mnuItalic_Click(cbItalic, New System.EventArgs)
        rtxtText.Focus()
    End Sub

    'Underline
    Private Sub cbUnderline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbUnderline.Click
        ' Same pattern as the bold button.
        mnuUnderline_Click(cbUnderline, New System.EventArgs)
        rtxtText.Focus()
    End Sub


    ' Size
    Private Sub cbSize_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSize.SelectedIndexChanged
        ' A size picked from the list is applied to the selection after CInt converts the combo
        ' box text.
        SelSize(rtxtText) = CInt(cbSize.Text)
    End Sub

    Private Sub cbSize_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSize.TextChanged
        ' Typed sizes are applied only while cbSize has focus, so text set on it by code while
        ' unfocused does not reach the selection. IsNumeric skips partial input such as an empty
        ' box.
        If bSizeFocused = True AndAlso IsNumeric(cbSize.Text) Then
            SelSize(rtxtText) = CInt(cbSize.Text)
        End If
    End Sub

    Private Sub cbSize_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles cbSize.GotFocus
        ' bSizeFocused is the gate read by cbSize_TextChanged; this handler and the LostFocus
        ' handler are the only places in this file that change it.
        bSizeFocused = True
    End Sub

    Private Sub cbSize_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles cbSize.LostFocus
        bSizeFocused = False
    End Sub

    ' Set edit panel
    Private Sub mnuShowEditPanel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShowEditPanel.Click
        ' Flag the note is sizing
        bSizing = True
        ' Checked is flipped by hand here and the panel's visibility follows it. FrmNote_Resize
        ' then recomputes the layout, and wndSetupMinSize runs while bSizing is still True.
        If mnuShowEditPanel.Checked = True Then
            ' Remove from window
            pBottom.Visible = False
            ' Change status
            mnuShowEditPanel.Checked = False
            Me.FrmNote_Resize(mnuShowEditPanel, New EventArgs)
        Else
            ' Show window
            pBottom.Visible = True
            ' Change status
            mnuShowEditPanel.Checked = True
            Me.FrmNote_Resize(mnuShowEditPanel, New EventArgs)
        End If
        ' Fix the minimum height
        wndSetupMinSize()
        ' Unflag the note is sizing
        bSizing = False
    End Sub


#End Region

#Region "Combo Box Actions"

    ' Font name
    Private Sub cbFont_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles cbFont.GotFocus
        ' bFontFocused gates cbFont_SelectedIndexChanged, so setting the font index from code
        ' while the box is unfocused does not change the text.
        bFontFocused = True
    End Sub

    Private Sub cbFont_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles cbFont.LostFocus
        bFontFocused = False
    End Sub

    Private Sub cbFont_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFont.SelectedIndexChanged
        ' Only a choice made while cbFont has focus is applied to the selection, through SelFont.
        If bFontFocused = True Then
            SelFont(rtxtText) = cbFont.Text
        End If
    End Sub


#End Region

#Region "Edit Menu Items"

    ' Undo
    Private Sub mnuUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUndo.Click
        ' Undo the changes
        Try
            ' Any exception from Undo is caught and dropped, so a failed undo shows no message.
            rtxtText.Undo()
        Catch ex As Exception

        End Try
    End Sub

    ' Redo
    Private Sub mnuRedo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRedo.Click
        ' Redo the changes
        Try
            ' Redo failures are dropped the same way.
            rtxtText.Redo()
        Catch ex As Exception

        End Try
    End Sub


    ' Options
    Private Sub mnuWndOptions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuWndOptions.Click
        ' A new FrmOptions is created each time and shown modally. ShowDialog blocks until it
        ' closes, then the local reference is cleared.
        Dim wndFrmOptions As New FrmOptions
        wndFrmOptions.ShowDialog()
        wndFrmOptions = Nothing
    End Sub

    ' Style colours
    Private Sub bColour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bColour.Click
        ' The colour button shares mnuColour_Click, passing itself as sender.
        mnuColour_Click(bColour, New EventArgs)
    End Sub

    '' Add to remember list
    Private Sub mnuAddToRememberList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAddToRememberList.Click
        ' Add the note on the remember list
        wndMain.wndAddNewRememberNote(strNewID, strOpenedFilename)
        ' Save remeberd.lst
        ListView_Save(wndMain.lstvRemember, _
            Application.StartupPath & "\remembered.lst")
    End Sub

#End Region

#Region "Text Alignment"

    ' Align left
    Private Sub mnuAlignLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAlignLeft.Click
        ' SelectionAlignment applies to each paragraph the selection touches, or to the caret's
        ' paragraph when nothing is selected.
        rtxtText.SelectionAlignment = HorizontalAlignment.Left
    End Sub

    ' Align center
    Private Sub mnuAlignCenter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAlignCenter.Click
        rtxtText.SelectionAlignment = HorizontalAlignment.Center
    End Sub

    ' Align right
    Private Sub mnuAlignRight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAlignRight.Click
        rtxtText.SelectionAlignment = HorizontalAlignment.Right
    End Sub

#End Region

#Region "Local Menu Events"

    ' Toggle edit title
    Private Sub mnuEditTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditTitle.Click
        ' The menu text doubles as the edit-mode flag. "&Edit Title..." means not editing, and
        ' "&Set Title..." means the title box is open, which mnuLock_Click, mnuMinimize_Click,
        ' mnuWinshade_Click and txtTitle_LostFocus all test.
        If mnuEditTitle.Text = "&Edit Title..." Then
            ' Change state
            lblTitle.Visible = False
            ' The label is swapped for a text box seeded with the current title, focused and fully
            ' selected so typing replaces it.
            txtTitle.Visible = True
            txtTitle.Text = lblTitle.Text
            txtTitle.Focus()
            txtTitle.SelectAll()
            ' Set menu options
            mnuEditTitle.Text = "&Set Title..."
            ' Editing also hides mnuLock and picLock, which locking does not, so the note cannot
            ' be locked while the title box is open.
            mnuHide.Visible = False
            mnuLock.Visible = False
            mnuMinimize.Visible = False
            mnuWinshade.Visible = False
            mnuLine.Visible = False
            mnuLine2.Visible = False
            mnuClose2.Visible = False
            ' Hide buttons
            picClose.Visible = False
            picMinimize.Visible = False
            picLock.Visible = False
            picSize.Visible = False
            ' Disable all textboxes
            rtxtText.ReadOnly = True
            ' Hide edit panel
            If mnuShowEditPanel.Checked = True Then
                ' As with locking, the panel is hidden only if shown, and Checked is left alone so
                ' the set branch can restore it.
                pBottom.Visible = False
                Me.FrmNote_Resize(mnuLock, New EventArgs)
            End If

            ' Keep List of context menu events
            rtxtText.ContextMenuStrip = cmTitle
            ' Same cmTitle swap as the lock branch of mnuLock_Click.
            pCentre.ContextMenuStrip = cmTitle
            cbBold.ContextMenuStrip = cmTitle
            cbItalic.ContextMenuStrip = cmTitle
            cbUnderline.ContextMenuStrip = cmTitle
            bColour.ContextMenuStrip = cmTitle
            cbFont.ContextMenuStrip = cmTitle
            cbSize.ContextMenuStrip = cmTitle
            pBottom.ContextMenuStrip = cmTitle

        Else
            ' Change state
            lblTitle.Visible = True
            ' A new title is kept only if it differs from the label and is not empty. Clearing the
            ' box leaves the label as before with no change flagged. Under Option Compare Text,
            ' renaming "shopping" to "Shopping" counts as equal and is not applied.
            txtTitle.Visible = False
            If lblTitle.Text <> txtTitle.Text _
             AndAlso txtTitle.Text <> "" Then
                ' The label and strTitle take the same new text, and wndDocumentChanged is called
                ' only when the title really changed.
                lblTitle.Text = txtTitle.Text
                strTitle = txtTitle.Text
                wndDocumentChanged()
            End If
            ' Set menu options
            mnuEditTitle.Text = "&Edit Title..."
            ' wndSetupMinSize runs as soon as edit mode ends, before the menu items, buttons and
            ' panel reappear.
            wndSetupMinSize()
            mnuHide.Visible = True
            mnuLock.Visible = True
            mnuMinimize.Visible = True
            mnuWinshade.Visible = True
            mnuLine.Visible = True
            mnuLine2.Visible = True
            mnuClose2.Visible = True
            ' Show buttons
            picClose.Visible = True
            picMinimize.Visible = True
            picLock.Visible = True
            ' Enable all textboxes
            rtxtText.ReadOnly = False
            picSize.Visible = True
            ' Show edit panel
            If mnuShowEditPanel.Checked = True Then
                ' The panel returns only if mnuShowEditPanel is still checked, mirroring what
                ' opening the title box hid.
                pBottom.Visible = True
                Me.FrmNote_Resize(mnuLock, New EventArgs)
            End If

            ' Empty context menu list
            rtxtText.ContextMenuStrip = cmMenu
            ' cmMenu goes back on the same nine controls that received cmTitle.
            pCentre.ContextMenuStrip = cmMenu
            cbBold.ContextMenuStrip = cmMenu
            cbItalic.ContextMenuStrip = cmMenu
            cbUnderline.ContextMenuStrip = cmMenu
            bColour.ContextMenuStrip = cmMenu
            cbFont.ContextMenuStrip = cmMenu
            cbSize.ContextMenuStrip = cmMenu
            pBottom.ContextMenuStrip = cmMenu

        End If
    End Sub

    Private Sub txtTitle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTitle.KeyDown
        ' Keys.Enter and Keys.Return have the same value, so either test alone matches the Enter
        ' key. Pressing it runs the set branch of mnuEditTitle_Click, after which the menu text no
        ' longer reads "&Set Title..." and txtTitle_LostFocus does nothing.
        If e.KeyCode = Keys.Enter _
         Or e.KeyCode = Keys.Return Then
            mnuEditTitle_Click(txtTitle, New EventArgs)
        End If
    End Sub

    ' Transparency
    Private Sub mnuT10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuT10.Click
        ' Each transparency item passes itself and its percentage to wndSetTransparency; the ten
        ' handlers differ only in those two arguments.
        wndSetTransparency(mnuT10, 10)
    End Sub

    Private Sub mnuT20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuT20.Click
        wndSetTransparency(mnuT20, 20)
    End Sub

    Private Sub mnuT30_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuT30.Click
        wndSetTransparency(mnuT30, 30)
    End Sub

    Private Sub mnuT40_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuT40.Click
        wndSetTransparency(mnuT40, 40)
    End Sub

    Private Sub mnuT50_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuT50.Click
        wndSetTransparency(mnuT50, 50)
    End Sub

    Private Sub mnuT60_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuT60.Click
        wndSetTransparency(mnuT60, 60)
    End Sub

    Private Sub mnuT70_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuT70.Click
        wndSetTransparency(mnuT70, 70)
    End Sub

    Private Sub mnuT80_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuT80.Click
        wndSetTransparency(mnuT80, 80)
    End Sub

    Private Sub mnuT90_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuT90.Click
        wndSetTransparency(mnuT90, 90)
    End Sub

    Private Sub mnuT100_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuT100.Click
        wndSetTransparency(mnuT100, 100)
    End Sub

    Private Sub txtTitle_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtTitle.LostFocus
        ' Enter or the menu may already have closed the title box, so only an open box is set here.
        If mnuEditTitle.Text = "&Set Title..." Then
            ' Leaving the box commits the title through the same handler and checks that Enter
            ' uses.
            mnuEditTitle_Click(txtTitle, New EventArgs)
        End If
    End Sub

    ' Hide
    Private Sub mnuHide_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHide.Click
        Dim intListCount As Integer

        ' Update all the files on the note list
        For intListCount = 0 To wndMain.lstvNotes.Items.Count - 1
            ' Rows are matched on strNewID in the first column, and their second column is set to
            ' "Hidden". The loop does not stop at a match, so every row with the ID is marked
            ' before the window hides.
            If wndMain.lstvNotes.Items(intListCount).Text = strNewID Then
                wndMain.lstvNotes.Items(intListCount).SubItems(1).Text = "Hidden"
            End If
        Next intListCount
        ' Hide the window
        Me.Hide()
    End Sub

    ' Toggle text
    Private Sub mnuUppercase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUppercase.Click
        ' Assigning SelectedText replaces the whole selection with its converted copy; with
        ' nothing selected nothing changes.
        rtxtText.SelectedText = UCase(rtxtText.SelectedText)
    End Sub

    Private Sub mnuLowercase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLowercase.Click
        rtxtText.SelectedText = LCase(rtxtText.SelectedText)
    End Sub

    Private Sub mnuTitleCase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTitleCase.Click
        ' ProperCase capitalises the first letter of each word and lowers the rest, so "hELLO
        ' wORLD" becomes "Hello World".
        rtxtText.SelectedText = StrConv(rtxtText.SelectedText, VbStrConv.ProperCase)
    End Sub

    Private Sub mnuToggleCase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuToggleCase.Click
        Dim strSelectedText As String = rtxtText.SelectedText
        ' The selection is copied before the call, and the result of string_CharsUpdateCase is
        ' written back over it.
        rtxtText.SelectedText = string_CharsUpdateCase(strSelectedText)
    End Sub

    ' Properties
    Private Sub mnuProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuProperties.Click
        Dim wndFrmProperties As New FrmProperties

        ' Copy the current note info
        wndFrmProperties.wndLoadProperties(rtxtText)

        ' wndLoadProperties receives the text box before ShowDialog, since ShowDialog blocks until
        ' the dialog closes.
        wndFrmProperties.ShowDialog()
        wndFrmProperties = Nothing
    End Sub

#End Region

#Region "Edit Menu"

    Private Sub mnuFindReplace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFindReplace.Click
        ' wndFindReplace is used as it is rather than created with New like the other dialogs
        ' here. ShowWindow(Me) passes this note to it before the modal ShowDialog.
        Dim wndFrmFindReplace As FrmFindReplace = wndFindReplace

        ' Show the general form
        wndFrmFindReplace.ShowWindow(Me)
        wndFrmFindReplace.ShowDialog()
    End Sub

#End Region

#Region "Style Menu"

    ' Style colours
    Private Sub mnuCustom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCustom.Click
        Dim wndFrmCustom As New FrmColours

        ' ShowWindow(Me) passes this note to the colour dialog before it is shown modally.
        wndFrmCustom.ShowWindow(Me)
        wndFrmCustom.ShowDialog()
        wndFrmCustom = Nothing
    End Sub

    ' Insert Picture
    Private Sub mnuPicture_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPicture.Click
        Dim strSelectedFilename As String
        Dim strMsg As String
        Dim err As Exception


        Try

            ' ofDialog is reset on every use: empty file name, the personal documents folder, the
            ' BMP filter preselected and a single file only.
            With ofDialog
                .Title = "Insert Picture..."
                .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                .FileName = ""
                .Filter = "BMP Files|*.bmp|PNG Files|*.png|JPG Files|*.jpg|All Files|*.*"
                .FilterIndex = 1
                .Multiselect = False
                ' A cancelled dialog inserts nothing.
                If .ShowDialog = DialogResult.Cancel Then
                Else
                    ' Check if a file was selected
                    If .FileName <> "" Then
                        ' An OK with an empty file name leaves the handler without inserting
                        ' anything.
                        strSelectedFilename = .FileName
                    Else
                        Exit Sub
                    End If
                    ' Add image to window
                    wndAddImage(strSelectedFilename)
                End If
            End With

        Catch err
            ' Any exception from the dialog or from wndAddImage ends here and is reported in a
            ' message box instead of reaching the caller.
            strMsg = "An error occured while while trying to insert the picture."
            strMsg &= vbCrLf & vbCrLf
            strMsg &= "This function will not continue." _
                & vbCrLf
            MsgBox(strMsg, MsgBoxStyle.Exclamation, _
                   "Insert Picture Error")
        End Try
    End Sub

#End Region

#Region "Load / Save"

    Private Sub mnuSaveAsCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveAsCopy.Click
        Dim strSelectedFilename As String
        Dim strMsg As String
        Dim err As Exception


        Try


            ' sfDialog is reset the same way. AddExtension appends the chosen filter's extension
            ' when the name has none, and OverwritePrompt asks before replacing an existing file.
            With sfDialog
                .Title = "Save Document As Copy..."
                .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                .FileName = ""
                .Filter = "PinNotes Document|*.sdoc|Rich Text Document|*.rtf"
                .FilterIndex = 1
                .AddExtension = True
                .OverwritePrompt = True
                ' Nothing is saved when the user cancels.
                If .ShowDialog = DialogResult.Cancel Then
                Else
                    ' Check if a file was selected
                    If .FileName <> "" Then
                        strSelectedFilename = .FileName
                    Else
                        Exit Sub
                    End If
                    ' Select what type to open it as
                    If .FilterIndex = 2 Then
                        ' oOpenType is a form field, set here from the chosen filter before
                        ' wndSaveDocument is called.
                        oOpenType = RichTextBoxStreamType.PlainText
                    Else
                        oOpenType = RichTextBoxStreamType.RichText
                    End If
                    wndSaveDocument(strSelectedFilename, False, True)


                End If
            End With

        Catch err
            ' Errors from the dialog or from wndSaveDocument are shown in a message box and the
            ' copy is not made.
            strMsg = "An error occured while while trying to save."
            strMsg &= vbCrLf & vbCrLf
            strMsg &= "This function will not continue." _
                & vbCrLf
            MsgBox(strMsg, MsgBoxStyle.Exclamation, _
                   "Save Error")
        End Try
    End Sub

#End Region

#Region "Flash Style Colours"

    Private Sub mnuFlashYellow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFlashYellow.Click
        ' A flash colour is ignored if it is already chosen or is also the steady colour, since
        ' tmrFlashing_Tick would then paint the same colours on both ticks.
        If mnuFlashYellow.Checked = True Or mnuYellow.Checked = True Then
            ' Ignore
        Else
            wndSelectFlashing(mnuFlashYellow)
        End If
    End Sub

    Private Sub mnuFlashRed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFlashRed.Click
        ' Same rule as yellow, checked against mnuRed.
        If mnuFlashRed.Checked = True Or mnuRed.Checked = True Then
            ' Ignore
        Else
            wndSelectFlashing(mnuFlashRed)
        End If
    End Sub

    Private Sub mnuFlashBlue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFlashBlue.Click
        If mnuFlashBlue.Checked = True Or mnuBlue.Checked = True Then
            ' Ignore
        Else
            wndSelectFlashing(mnuFlashBlue)
        End If
    End Sub

    Private Sub mnuFlashGreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFlashGreen.Click
        If mnuFlashGreen.Checked = True Or mnuGreen.Checked = True Then
            ' Ignore
        Else
            wndSelectFlashing(mnuFlashGreen)
        End If
    End Sub

    Private Sub mnuFlashGrey_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFlashGrey.Click
        If mnuFlashGrey.Checked = True Or mnuGrey.Checked = True Then
            ' Ignore
        Else
            wndSelectFlashing(mnuFlashGrey)
        End If
    End Sub

    Private Sub mnuFlashPurple_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFlashPurple.Click
        If mnuFlashPurple.Checked = True Or mnuPurple.Checked = True Then
            ' Ignore
        Else
            wndSelectFlashing(mnuFlashPurple)
        End If
    End Sub


    Private Sub tmrFlashing_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrFlashing.Tick
        ' Each tick alternates. With bFlashColour True the checked flash colour is painted,
        ' otherwise the checked steady colour, and the flag is flipped after painting. Example:
        ' steady Yellow with flash Red paints IndianRed/Tomato, then Khaki/LemonChiffon, and so
        ' on.
        If bFlashColour = True Then
            ' Flash colors
            If mnuFlashYellow.Checked = True Then wndSetStyle(Color.Khaki, Color.LemonChiffon)
            If mnuFlashRed.Checked = True Then wndSetStyle(Color.IndianRed, Color.Tomato)
            If mnuFlashBlue.Checked = True Then wndSetStyle(Color.SteelBlue, Color.PowderBlue)
            If mnuFlashGreen.Checked = True Then wndSetStyle(Color.MediumSeaGreen, Color.DarkSeaGreen)
            If mnuFlashGrey.Checked = True Then wndSetStyle(Color.DarkGray, Color.LightGray)
            If mnuFlashPurple.Checked = True Then wndSetStyle(Color.MediumPurple, Color.Thistle)
            ' Custom flashing uses oFlashTitleColour and oFlashCenterColour, while the steady
            ' custom colours come from oTitleColour and oCenterColour.
            If mnuFlashCustom.Checked = True Then wndSetStyle(oFlashTitleColour, oFlashCenterColour)
            ' Change bool to change check state
            bFlashColour = False
        Else
            ' Flash
            If mnuYellow.Checked = True Then wndSetStyle(Color.Khaki, Color.LemonChiffon)
            If mnuRed.Checked = True Then wndSetStyle(Color.IndianRed, Color.Tomato)
            If mnuBlue.Checked = True Then wndSetStyle(Color.SteelBlue, Color.PowderBlue)
            If mnuGreen.Checked = True Then wndSetStyle(Color.MediumSeaGreen, Color.DarkSeaGreen)
            If mnuGrey.Checked = True Then wndSetStyle(Color.DarkGray, Color.LightGray)
            If mnuPurple.Checked = True Then wndSetStyle(Color.MediumPurple, Color.Thistle)
            If mnuCustom.Checked = True Then wndSetStyle(oTitleColour, oCenterColour)
            ' Change bool to change check state
            bFlashColour = True
        End If
    End Sub

    Private Sub mnuEnableFlashing_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEnableFlashing.Click
        ' Stopping the timer would leave whatever the last tick painted. So the steady colour is
        ' painted again and bFlashColour is reset to True, making the next enabled tick start on
        ' the flash colour.
        If mnuEnableFlashing.Checked = True Then
            ' Disable
            tmrFlashing.Enabled = False
            mnuEnableFlashing.Checked = False
            ' Change members
            If mnuYellow.Checked = True Then wndSetStyle(Color.Khaki, Color.LemonChiffon)
            If mnuRed.Checked = True Then wndSetStyle(Color.IndianRed, Color.Tomato)
            If mnuBlue.Checked = True Then wndSetStyle(Color.SteelBlue, Color.PowderBlue)
            If mnuGreen.Checked = True Then wndSetStyle(Color.MediumSeaGreen, Color.DarkSeaGreen)
            If mnuGrey.Checked = True Then wndSetStyle(Color.DarkGray, Color.LightGray)
            If mnuPurple.Checked = True Then wndSetStyle(Color.MediumPurple, Color.Thistle)
            If mnuCustom.Checked = True Then wndSetStyle(oTitleColour, oCenterColour)
            ' Change bool to change check state
            bFlashColour = True
            ' Set has changed
            wndDocumentChanged()
        Else
            ' Enable
            tmrFlashing.Enabled = True
            ' Enabling only starts the timer and marks the note changed; painting begins with the
            ' next tick.
            mnuEnableFlashing.Checked = True
            ' Set has changed
            wndDocumentChanged()
        End If
    End Sub

#End Region

#Region "Set Showtime"

    ' Delete note
    Private Sub mnuDeleteNote_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDeleteNote.Click
        Dim oResult As DialogResult
        Dim intListCount As Integer
        Dim strMsg As String
        Dim strNoteFullPath As String
        Dim strSettingsFullPath As String


        ' Save tthe note path while settigs are different
        strNoteFullPath = strOpenedFilename


        ' Show confirmation prompt
        strMsg = "Deleting a note will remove complete references to the note from the program." _
            & vbCrLf & vbCrLf
        strMsg &= "Are you sure you want to delete the note?" _
            & vbCrLf
        ' Only Yes goes on; No leaves both files and the lists untouched. The note path was copied
        ' to strNoteFullPath before the prompt, and the settings path is derived from the same
        ' filename.
        oResult = MessageBox.Show(strMsg, "Delete Note Confirmation", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        ' Delete only if yes is pressed
        If oResult = DialogResult.Yes Then
            ' Set the settings file to delete
            strSettingsFullPath = wndSettingsPath(strOpenedFilename)
            ' Delete note file
            File_DeleteA(strNoteFullPath, False, False)
            ' Delete settings file
            File_DeleteA(strSettingsFullPath, False, False)

            ' Update the remember file
            ' Loop throgh the entire list until found
            For intListCount = wndMain.lstvRemember.Items.Count - 1 To 0 Step -1
                ' Entries are matched on their second column against the note path, lower-cased on
                ' both sides. The loop runs from the end so RemoveAt does not shift rows still to
                ' be visited.
                If wndMain.lstvRemember.Items(intListCount).SubItems(1).Text.ToLower = strNoteFullPath.ToLower Then
                    wndMain.lstvRemember.Items.RemoveAt(intListCount)
                End If
            Next
            ' remembered.lst in the startup folder is rewritten from the updated list, as
            ' mnuAddToRememberList_Click also does.
            ListView_Save(wndMain.lstvRemember, Application.StartupPath & "\remembered.lst")
            ' Set value that the document does not change
            bHasChanged = False
            ' Close the window
            Me.Close()
        End If
    End Sub

    Private Sub mnuSetShowtime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSetShowtime.Click
        ' Create a new instance
        Dim wndFrmSetTime As New FrmSetTime

        ' Check if the set time is empty
        If strHours = "" Or strMinutes = "" Then
            'Set default
            wndFrmSetTime.ShowWindow(Me)
            ' With no time set, both the hour and minute boxes start at their first entry. Both
            ' branches call ShowWindow(Me) before the fields are filled, and either part of the
            ' time being empty counts as no time set.
            wndFrmSetTime.cbHours.SelectedIndex = 0
            wndFrmSetTime.cbMinutes.SelectedIndex = 0
            wndFrmSetTime.ShowDialog()
            wndFrmSetTime = Nothing
        Else
            ' Retrieve set time
            wndFrmSetTime.ShowWindow(Me)
            ' The existing time, the flashing choice and the current enable state are copied into
            ' the dialog so it opens showing them.
            wndFrmSetTime.cbHours.Text = strHours
            wndFrmSetTime.cbMinutes.Text = strMinutes
            ' Set enable flashing 
            wndFrmSetTime.chkEnableFlashing.Checked = bEnableFlashing
            ' Set enable function
            wndFrmSetTime.chkEnableFunction.Checked = mnuEnableShowTime.Checked
            wndFrmSetTime.ShowDialog()
            wndFrmSetTime = Nothing
        End If
    End Sub

    Private Sub mnuEnableShowTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEnableShowTime.Click
        ' Disabling always works, but enabling needs both strHours and strMinutes to be non-empty;
        ' otherwise the click does nothing and the item stays unchecked.
        If mnuEnableShowTime.Checked = True Then
            ' Disable
            tmrShowTime.Enabled = False
            mnuEnableShowTime.Checked = False
            ' Set has changed
            wndDocumentChanged()
        ElseIf strHours <> "" AndAlso strMinutes <> "" Then
            ' Only enable if a time is set (to enable))
            ' Enable
            tmrShowTime.Enabled = True
            mnuEnableShowTime.Checked = True
            ' Set has changed
            wndDocumentChanged()
        End If
    End Sub

    ''' <summary>
    ''' Compares the clock with the stored time on each tick. The target is built as
    ''' hours:minutes:00 and the clock as zero-padded hour:minute:second, so a match happens only on
    ''' ticks during second zero of that minute, each day. Example: strHours "07" and strMinutes
    ''' "30" give "07:30:00", matched at 07:30:00; the parts must be two-digit strings for any
    ''' match. TopMost is raised to bring the note forward and lowered again in the same tick,
    ''' unless always on top is checked.
    ''' </summary>
    Private Sub tmrShowTime_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrShowTime.Tick
        Dim intCount As Integer
        Dim strCurrentTime As String
        Dim strTimeToShow As String

        ' Get the time to show
        strTimeToShow = strHours & ":" & strMinutes & ":00"

        ' Get the current time
        strCurrentTime = Format(Date.Now.Hour, "0#") _
            & ":" & Format(Date.Now.Minute, "0#") _
            & ":" & Format(Date.Now.Second, "0#")

        ' If is same time, show
        If strCurrentTime = strTimeToShow Then
            ' Go to normal state
            Me.WindowState = FormWindowState.Normal
            ' Show the window
            Me.Show()
            ' Set as focus
            Me.Focus()
            ' Set always on top
            If mnuAlwaysOnTop.Checked = False Then Me.TopMost = True
            ' Update all the files on the note list
            For intCount = 0 To wndMain.lstvNotes.Items.Count - 1
                If wndMain.lstvNotes.Items(intCount).Text = strNewID Then
                    ' Only the first row with this ID is marked "Shown", whereas mnuHide_Click
                    ' marks every match.
                    wndMain.lstvNotes.Items(intCount).SubItems(1).Text = "Shown"
                    Exit For 'No need to search the rest
                End If
            Next intCount
            ' Check if flashing is required
            If bEnableFlashing = True Then
                ' When flashing is asked for, the timer and menu check are switched on and
                ' bIsFlashing is set so that a click on the note can stop it.
                mnuEnableFlashing.Checked = True
                tmrFlashing.Enabled = True
                bIsFlashing = True
            Else
                bIsFlashing = False
            End If
            ' Remove always on top
            If mnuAlwaysOnTop.Checked = False Then Me.TopMost = False
        End If
    End Sub

#End Region

#Region "Is Flashing"

    Private Sub FrmNote_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
     Me.Click, _
     pTitle.Click, pCentre.Click, lblTitle.Click, pBottom.Click
        ' Clicks stop flashing only while bIsFlashing is True, which tmrShowTime_Tick sets;
        ' flashing turned on from the menu does not set it. The steady colour is repainted as in
        ' mnuEnableFlashing_Click, but no document change is flagged.
        If bIsFlashing = True Then
            ' Disable
            tmrFlashing.Enabled = False
            mnuEnableFlashing.Checked = False
            ' Change members
            If mnuYellow.Checked = True Then wndSetStyle(Color.Khaki, Color.LemonChiffon)
            If mnuRed.Checked = True Then wndSetStyle(Color.IndianRed, Color.Tomato)
            If mnuBlue.Checked = True Then wndSetStyle(Color.SteelBlue, Color.PowderBlue)
            If mnuGreen.Checked = True Then wndSetStyle(Color.MediumSeaGreen, Color.DarkSeaGreen)
            If mnuGrey.Checked = True Then wndSetStyle(Color.DarkGray, Color.LightGray)
            If mnuPurple.Checked = True Then wndSetStyle(Color.MediumPurple, Color.Thistle)
            If mnuCustom.Checked = True Then wndSetStyle(oTitleColour, oCenterColour)
            ' Change bool to change check state
            bFlashColour = True
            ' Change show status
            bIsFlashing = False
        End If
    End Sub


#End Region

#Region "Rich Text Box Events"

    ''' <summary>
    ''' Forwards a mouse press in the text box to FrmNote_Click with no sender, so pressing in the
    ''' text also stops show-time flashing.
    ''' </summary>
    Private Sub rtxtText_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        FrmNote_Click(Nothing, New EventArgs)
    End Sub

#End Region

    ''' <summary>
    ''' Unlike the other flash items, the custom one opens FrmFlashColours without checking the
    ''' steady colour. ShowWindow(Me) passes this note to it before the modal ShowDialog.
    ''' </summary>
    Private Sub mnuFlashCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFlashCustom.Click
        Dim wndFrmFlashColours As New FrmFlashColours

        wndFrmFlashColours.ShowWindow(Me)
        wndFrmFlashColours.ShowDialog()
        wndFrmFlashColours = Nothing
    End Sub

End Class

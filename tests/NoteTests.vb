Imports System.Reflection

Public Class NoteTests
    Inherits PinNotesTest

    ''' <summary>In the next modal dialog, lets actFill set its controls, then clicks strButton.</summary>
    Private Sub AnswerWith(ByVal strButton As String, ByVal actFill As Action(Of Form))
        ' Polls every 100 ms instead of waiting, because the click that opens the dialog blocks
        ' inside ShowDialog. A WinForms Timer still ticks in that modal message loop, so the
        ' answer can be given from within it.
        Dim tmrAnswer As New Timer With {.Interval = 100}
        AddHandler tmrAnswer.Tick,
            Sub()
                ' A tick that finds no visible modal form just returns and leaves the timer
                ' running, so the dialog may appear at any time after Start.
                Dim oForm As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal And f.Visible)
                If oForm Is Nothing Then Exit Sub
                ' Disposed before acting, so only one dialog gets the answer even if clicking the
                ' button opens another.
                tmrAnswer.Dispose()
                strSeen = oForm.Text
                actFill(oForm)
                ' Mnemonic ampersands are stripped, so "Save" matches a button captioned "&Save".
                ' The first button whose caption begins with strButton is clicked, and First
                ' throws if none does.
                FindControls(Of Button)(oForm).First(Function(b) b.Text.Replace("&", "").StartsWith(strButton)).PerformClick()
            End Sub
        ' Must be called before the click that shows the dialog, since that click returns only
        ' after the dialog has closed.
        tmrAnswer.Start()
    End Sub

    ''' <summary>Raises a control's event as the mouse or keyboard would, e.g. Raise(cbBold, "Click").</summary>
    Private Sub Raise(ByVal oControl As Control, ByVal strEvent As String, Optional ByVal oArgs As EventArgs = Nothing)
        ' Looks up the protected On<Event> method on Control and invokes it on oControl, so any
        ' override in the control's own class runs. For a CheckBox, OnClick is where Checked
        ' toggles, which is why Raise(cbBold, "Click") ticks the box. When no argument object is
        ' passed, EventArgs.Empty is used.
        GetType(Control).GetMethod("On" & strEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oControl, {If(oArgs, EventArgs.Empty)})
    End Sub

    ''' <summary>Types 255 into the Red box of Mono's colour dialog.</summary>
    Private Sub PickRed(ByVal wndDialog As Form)
        ' The box is chosen by position: the fourth TextBox that FindControls returns for the
        ' dialog.
        Dim txtRed As TextBox = FindControls(Of TextBox)(wndDialog)(3)
        ' A key press is raised before Text is set, so the box also sees keyboard input, as it
        ' would from typing.
        Raise(txtRed, "KeyPress", New KeyPressEventArgs("2"c))
        txtRed.Text = "255"
    End Sub

    ''' <summary>
    ''' Leaves the whole text selected, so the formatting commands in the tests that use this helper
    ''' act on all of it.
    ''' </summary>
    Private Function TypedNote(ByVal strText As String) As FrmNote
        Dim wndNote As FrmNote = NewNote()
        ' SelectedText inserts at the caret of the empty box, so the note holds exactly strText.
        wndNote.rtxtText.SelectedText = strText
        wndNote.mnuSelectAll.PerformClick()
        Return wndNote
    End Function

    <Test>
    Public Sub EditMenuUndoesRedoesCopiesCutsPastesAndTypingMarksTheNoteChanged()
        With NewNote()
            .rtxtText.SelectedText = "first"
            ' Undo removes the whole inserted "first" in one step, and Redo puts it back.
            .mnuUndo.PerformClick()
            Assert.That(.rtxtText.Text, [Is].Empty)
            .mnuRedo.PerformClick()
            Assert.That(.rtxtText.Text, [Is].EqualTo("first"))
            .mnuSelectAll.PerformClick()
            .mnuCopy.PerformClick()
            ' The caret is placed after the fifth character, which is the end of "first", so
            ' pasting the copy appends it and "first" becomes "firstfirst".
            .rtxtText.Select(5, 0)
            .mnuPaste.PerformClick()
            Assert.That(.rtxtText.Text, [Is].EqualTo("firstfirst"))
            .mnuSelectAll.PerformClick()
            ' Cutting empties the box but leaves "firstfirst" on the clipboard, and the next paste
            ' restores it.
            .mnuCut.PerformClick()
            Assert.That(.rtxtText.Text, [Is].Empty)
            .mnuPaste.PerformClick()
            Assert.That(.rtxtText.Text, [Is].EqualTo("firstfirst"))
            ' A first paragraph that wraps, with the caret on its second line, through a few ticks.
            .rtxtText.SelectedText = " apple pie and pear tart. Apple juice is nice.  Pear cider"
            Pump()

            ' Answering No to the close question keeps the note open. The question appears only
            ' because the edits marked the note changed.
            Answer("No")
            .mnuClose.PerformClick()
            Assert.That(strSeen, Does.StartWith("Close Confirmation"))
            Assert.That(.Visible, [Is].True)
        End With
    End Sub

    <Test>
    Public Sub FormatMenuStylesSizesAlignsAndRecasesTheSelection()
        With TypedNote("hello wORLD")
            ' Bold is clicked twice, so it ends off while Italic, Underline and Strikeout stay on.
            ' Two size increases and one decrease must land on 9.
            For Each mnuStyle As ToolStripMenuItem In {.mnuBold, .mnuItalic, .mnuUnderline, .mnuStrikeout, .mnuBold, .mnuIncreaseSize, .mnuIncreaseSize, .mnuDecreaseSize}
                mnuStyle.PerformClick()
            Next
            Assert.That(.rtxtText.SelectionFont.Style, [Is].EqualTo(FontStyle.Italic Or FontStyle.Underline Or FontStyle.Strikeout))
            Assert.That(.rtxtText.SelectionFont.Size, [Is].EqualTo(9))
            ' Each tuple pairs an alignment menu item with the alignment it must give the
            ' selection.
            For Each oAlign In {(.mnuAlignCenter, HorizontalAlignment.Center), (.mnuAlignRight, HorizontalAlignment.Right), (.mnuAlignLeft, HorizontalAlignment.Left)}
                oAlign.Item1.PerformClick()
                Assert.That(.rtxtText.SelectionAlignment, [Is].EqualTo(oAlign.Item2))
                ' The Checked state is read only after 300 ms of message pumping, so it need not
                ' be set by the click itself. The item's text serves as the failure message.
                Pump(300)
                Assert.That(oAlign.Item1.Checked, [Is].True, oAlign.Item1.Text)
            Next

            ' Each case works on the previous result. "hello wORLD" becomes "Hello World",
            ' toggling gives "hELLO wORLD", then the text goes all upper case and then all lower
            ' case.
            For Each oCase In {(.mnuTitleCase, "Hello World"), (.mnuToggleCase, "hELLO wORLD"), (.mnuUppercase, "HELLO WORLD"), (.mnuLowercase, "hello world")}
                ' Everything is selected again before each command, so the command applies to the
                ' whole text whatever selection the last one left.
                .mnuSelectAll.PerformClick()
                oCase.Item1.PerformClick()
                Assert.That(.rtxtText.Text, [Is].EqualTo(oCase.Item2))
            Next
        End With
    End Sub

    <Test>
    Public Sub FontDialogRestylesTheSelection()
        With TypedNote("hello")
            ' This is arranged before mnuFont is clicked. The font dialog's first list box is
            ' taken as the size and its second as the style.
            AnswerWith("OK", Sub(wndDialog)
                                 FindControls(Of ListBox)(wndDialog)(0).SelectedItem = "14"
                                 FindControls(Of ListBox)(wndDialog)(1).SelectedItem = "Bold"
                             End Sub)
            .mnuFont.PerformClick()
            ' strSeen holds the dialog title recorded by AnswerWith, which shows that the font
            ' dialog was the one answered.
            Assert.That(strSeen, [Is].EqualTo("Font"))
            Assert.That(.rtxtText.SelectionFont.Size, [Is].EqualTo(14))
            Assert.That(.rtxtText.SelectionFont.Bold, [Is].True)
        End With
    End Sub

    <Test>
    Public Sub EditPanelSetsAndShowsTheSelectionFormat()
        With TypedNote("hello")
            ' The same menu item toggles the panel: it is shown here and hidden again at the end
            ' of the test.
            .mnuShowEditPanel.PerformClick()
            Assert.That(.pBottom.Visible, [Is].True)
            Raise(.cbBold, "Click")
            Raise(.cbItalic, "Click")
            Raise(.cbUnderline, "Click")
            .cbSize.SelectedItem = "20"
            ' Picks any listed font other than the current one, so the final font comparison
            ' proves the box changed it.
            Dim strFont As String = .cbFont.Items.Cast(Of String).First(Function(s) s <> .rtxtText.SelectionFont.Name)
            ' The font choice is wrapped in focus events, as a user's would be.
            Raise(.cbFont, "GotFocus")
            .cbFont.SelectedItem = strFont
            Raise(.cbFont, "LostFocus")
            ' The colour button opens the colour dialog, which is answered with OK after PickRed
            ' has entered red.
            AnswerWith("OK", AddressOf PickRed)
            .bColour.PerformClick()
            Assert.That(strSeen, [Is].EqualTo("Color"))
            Assert.That(.rtxtText.SelectionFont, [Is].EqualTo(New Font(strFont, 20, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)))
            Assert.That(.rtxtText.SelectionColor.ToArgb(), [Is].EqualTo(Color.Red.ToArgb()))

            ' Turns bold off for the whole selection. The panel is then expected to show this once
            ' the caret moves into the text.
            .mnuBold.PerformClick()
            ' An empty selection at offset 2 lies inside the restyled text, and pumping lets the
            ' selection change reach the panel.
            .rtxtText.Select(2, 0)
            Pump()
            ' All five panel controls are compared at once: bold is now off, italic and underline
            ' are on, the size is 20 and the font is the one chosen earlier.
            Assert.That({ .cbBold.Checked, .cbItalic.Checked, .cbUnderline.Checked, .cbSize.Text, .cbFont.Text}, [Is].EqualTo({False, True, True, "20", strFont}))
            .mnuShowEditPanel.PerformClick()
            Assert.That(.pBottom.Visible, [Is].False)
        End With

        ' Typing after the panel is shown still marks the note changed.
        With NewNote()
            .mnuShowEditPanel.PerformClick()
            .rtxtText.SelectedText = "typed"
            ' No keeps the note open; the close question appearing is what shows the typing was
            ' recorded as a change.
            Answer("No")
            .mnuClose.PerformClick()
            Assert.That(strSeen, Does.StartWith("Close Confirmation"))
        End With
    End Sub

    <Test>
    Public Sub InsertMenuAddsMonthsWeekDaysTimeDateTextFileAndPicture()
        ' CreateDirectory returns the existing directory if it is already there, so reruns reuse
        ' it and the files inside are overwritten.
        Dim strTemp As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "pinnotes-notetests")).FullName
        File.WriteAllText(Path.Combine(strTemp, "insert.txt"), "from a text file")
        ' A blank 8×8 bitmap is enough, since only the growth in text length is checked after
        ' inserting it.
        Using oBitmap As New Bitmap(8, 8)
            oBitmap.Save(Path.Combine(strTemp, "insert.png"), System.Drawing.Imaging.ImageFormat.Png)
        End Using
        With NewNote()
            ' Each insert command adds its text at the caret, so the four outputs follow one
            ' another in the order they are clicked.
            .mnuMonths.PerformClick()
            .mnuWeekDays.PerformClick()
            .mnuTime.PerformClick()
            .mnuDate.PerformClick()
            ' Months are listed from January to December, each followed by a colon.
            Assert.That(.rtxtText.Text, Does.StartWith(MonthName(1) & ":").And.Contain(MonthName(12) & ":"))
            ' Weekday names are counted from Monday, so 1 is Monday and 7 is Sunday.
            Assert.That(.rtxtText.Text, Does.Contain(WeekdayName(1, False, FirstDayOfWeek.Monday) & ":").And.Contain(WeekdayName(7, False, FirstDayOfWeek.Monday) & ":"))
            Assert.That(.rtxtText.Text, Does.Contain(Now.ToString("HH:mm") & ":"))
            ' The "$" anchors the date at the very end of the text: day number, ordinal suffix,
            ' month name, year, then a colon. Any of st, nd, rd or th is accepted after the day.
            Assert.That(.rtxtText.Text, Does.Match(Now.Day & "(st|nd|rd|th) " & MonthName(Now.Month) & " " & Now.Year & ":$"))

            ' The file name goes to the open dialog that mnuText shows, and the file's text is
            ' appended at the caret, which is at the end.
            Answer("Open", Path.Combine(strTemp, "insert.txt"))
            .mnuText.PerformClick()
            Assert.That(.rtxtText.Text, Does.EndWith("from a text file"))

            ' The current length is kept so the picture insert can be detected as any growth in
            ' length.
            Dim intLength As Integer = .rtxtText.TextLength
            Answer("Open", Path.Combine(strTemp, "insert.png"))
            .mnuPicture.PerformClick()
            Assert.That(strSeen, Does.StartWith("Insert Picture..."))
            Assert.That(.rtxtText.TextLength, [Is].GreaterThan(intLength))
        End With
    End Sub

    <Test>
    Public Sub SaveSaveAsCopyAndRtfFilterWriteTheNote()
        Dim strFile As String = Path.Combine(strStartup, "note.sdoc")
        With TypedNote("first")
            ' The Save answer gives strFile to the Save As dialog. The later mnuSave writes to the
            ' same file without showing a dialog.
            Answer("Save", strFile)
            .mnuSaveAs.PerformClick()
            ' TypedNote left "first" selected, so this replaces it and the note reads "second".
            .rtxtText.SelectedText = "second"
            .mnuSave.PerformClick()
            ' The saved file is RTF, starting with "{\rtf".
            Assert.That(File.ReadAllText(strFile), Does.StartWith("{\rtf").And.Contain("second"))

            ' Save As Copy writes copy.sdoc, but per the next check the note's list entry still
            ' names note.sdoc.
            Answer("Save", Path.Combine(strStartup, "copy.sdoc"))
            .mnuSaveAsCopy.PerformClick()
            Assert.That(File.ReadAllText(Path.Combine(strStartup, "copy.sdoc")), Does.Contain("second"))
            Assert.That(wndMain.lstvNotes.Items(0).Text, Does.EndWith("note.sdoc"))

            AnswerWith("Save", Sub(wndDialog)
                                   ' Picks the second entry of the file-type box that lists "Rich
                                   ' Text Document" and types the path into the editable name box.
                                   ' The file then holds just "second", with no RTF markup.
                                   FindControls(Of ComboBox)(wndDialog).First(Function(c) c.Items.Contains("Rich Text Document")).SelectedIndex = 1
                                   FindControls(Of ComboBox)(wndDialog).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Path.Combine(strStartup, "plain.rtf")
                               End Sub)
            .mnuSaveAs.PerformClick()
            Assert.That(File.ReadAllText(Path.Combine(strStartup, "plain.rtf")), [Is].EqualTo("second"))
            ' Unlike Save As Copy, Save As renames the note's list entry to the new file.
            Assert.That(wndMain.lstvNotes.Items(0).Text, Does.EndWith("plain.rtf"))
        End With
    End Sub

    <Test>
    Public Sub SavedSettingsAreReadBackWhenTheNoteIsOpened()
        Dim strFile As String = Path.Combine(strStartup, "settings.sdoc")
        With TypedNote("kept")
            ' Sets the position to 100,120 and the size to 300×260, which must come back exactly
            ' on reopening.
            .SetBounds(100, 120, 300, 260)
            .mnuBlue.PerformClick()
            .mnuEnableFlashing.PerformClick()
            .mnuT50.PerformClick()
            ' The set-time dialog is cast to FrmSetTime so its hour, minute and enable controls
            ' can be set by name before Save.
            AnswerWith("Save", Sub(wndDialog)
                                   With CType(wndDialog, FrmSetTime)
                                       .cbHours.Text = "07"
                                       .cbMinutes.Text = "30"
                                       .chkEnableFunction.Checked = True
                                   End With
                               End Sub)
            .mnuSetShowtime.PerformClick()
            Answer("Save", strFile)
            .mnuSaveAs.PerformClick()
        End With
        ' Settings are written beside the document, at the same path with ".ini" appended, as
        ' key=value lines.
        Assert.That(File.ReadAllText(strFile & ".ini"), Does.Contain("Blue=1").And.Contain("Hours=07").And.Contain("50%=1"))

        ' Opens the saved file as a new note window, which OpenNotes().Last() is taken to be.
        wndMain.wndOpenWindow(strFile)
        With OpenNotes().Last()
            Assert.That(.rtxtText.Text, Does.StartWith("kept"))
            Assert.That(.Bounds, [Is].EqualTo(New Rectangle(100, 120, 300, 260)))
            ' The blue scheme's title colour is SteelBlue, and 50% transparency gives an opacity
            ' of 0.5.
            Assert.That(.pTitle.BackColor, [Is].EqualTo(Color.SteelBlue))
            Assert.That(.Opacity, [Is].EqualTo(0.5))
            Assert.That(.mnuEnableFlashing.Checked And .mnuEnableShowTime.Checked, [Is].True)
        End With
    End Sub

    <Test>
    Public Sub OpenLoadsADocumentIntoTheNoteAndNewCleanEmptiesItAfterAsking()
        Dim strFile As String = Path.Combine(strStartup, "open.sdoc")
        ' A minimal RTF document whose plain text is "opened text".
        File.WriteAllText(strFile, "{\rtf1 opened text\par}")
        With TypedNote("unsaved")
            ' Two answers are set up, one for each dialog the click raises in turn: Yes to the
            ' unsaved-changes question, then the file to open.
            Answer("Yes")
            Answer("Open", strFile)
            .mnuOpen.PerformClick()
            Assert.That(.rtxtText.Text, Does.StartWith("opened text"))
            Assert.That(wndMain.lstvNotes.Items(0).Text, Does.EndWith("open.sdoc"))

            .rtxtText.SelectedText = "more "
            ' No leaves the text as it is, which the next checks confirm because "more" is still
            ' there.
            Answer("No")
            .mnuNewClean.PerformClick()
            Assert.That(strSeen, Does.StartWith("Create New Note Confirmation"))
            Assert.That(.rtxtText.Text, Does.Contain("more"))
            ' Yes clears the note and restores its NID01 name, both in the title and in the main
            ' list.
            Answer("Yes")
            .mnuNewClean.PerformClick()
            Assert.That(.rtxtText.Text, [Is].Empty)
            Assert.That(.lblTitle.Text, Does.StartWith("Note NID01:"))
            Assert.That(wndMain.lstvNotes.Items(0).Text, [Is].EqualTo("NID01"))
        End With
    End Sub

    <Test>
    Public Sub EditTitleSetsTheTitleOnEnterOrLeavingAndKeepsItWhenSaved()
        Dim strFile As String = Path.Combine(strStartup, "titled.sdoc")
        With NewNote()
            .mnuEditTitle.PerformClick()
            Assert.That(.txtTitle.Visible, [Is].True)
            .txtTitle.Text = "Shopping"
            ' Pressing Enter commits the box's text to the label and hides the box.
            Raise(.txtTitle, "KeyDown", New KeyEventArgs(Keys.Enter))
            Assert.That(.lblTitle.Text, [Is].EqualTo("Shopping"))
            Assert.That(.txtTitle.Visible, [Is].False)
            .rtxtText.Focus()
            ' Focus moves away after the commit. Pumping for 200 ms shows that this later focus
            ' loss neither reopens the box nor changes the title.
            Pump(200)
            Assert.That(.txtTitle.Visible, [Is].False)
            Assert.That(.lblTitle.Text, [Is].EqualTo("Shopping"))

            .mnuEditTitle.PerformClick()
            .txtTitle.Text = "Groceries"
            ' This is the second way to commit: losing focus without pressing Enter.
            Raise(.txtTitle, "LostFocus")
            Assert.That(.lblTitle.Text, [Is].EqualTo("Groceries"))
            Answer("Save", strFile)
            .mnuSaveAs.PerformClick()
        End With
        ' Reopening the saved file checks that the title was stored with it.
        wndMain.wndOpenWindow(strFile)
        Assert.That(OpenNotes().Last().lblTitle.Text, Does.StartWith("Groceries"))
    End Sub

    <Test>
    Public Sub LockFreezesTheNoteUntilUnlocked()
        With NewNote()
            ' Locking relabels the item to "&Unlock...", hides the close picture and the second
            ' close item, and makes the text read-only.
            .mnuLock.PerformClick()
            Assert.That(.mnuLock.Text, [Is].EqualTo("&Unlock..."))
            Assert.That(.picClose.Visible Or .mnuClose2.Visible Or Not .rtxtText.ReadOnly, [Is].False)
            ' Close is refused while the note is locked, so it stays visible.
            .mnuClose.PerformClick()
            Assert.That(.Visible, [Is].True)

            .mnuLock.PerformClick()
            Assert.That(.picClose.Visible And Not .rtxtText.ReadOnly, [Is].True)
        End With
    End Sub

    <Test>
    Public Sub WindowMenuShadesKeepsOnTopHidesAndCloses()
        With NewNote()
            ' The height is kept so the second Winshade click can be checked to restore it.
            Dim intHeight As Integer = .Height
            .mnuWinshade.PerformClick()
            ' When shaded, the window is exactly as tall as its title panel.
            Assert.That(.Height, [Is].EqualTo(.pTitle.Height))
            .mnuWinshade.PerformClick()
            Assert.That(.Height, [Is].EqualTo(intHeight))
            .mnuAlwaysOnTop.PerformClick()
            Assert.That(.TopMost And .mnuAlwaysOnTop.Checked, [Is].True)
            .mnuHide.PerformClick()
            Assert.That(.Visible, [Is].False)
            ' The second column of the note's row in the main list gives its visibility state.
            Assert.That(wndMain.lstvNotes.Items(0).SubItems(1).Text, [Is].EqualTo("Hidden"))
            ' No answer is arranged, so the close is expected to happen without a confirmation
            ' dialog. The note's row then leaves the main list.
            .mnuClose.PerformClick()
            Assert.That(.IsDisposed, [Is].True)
        End With
        Assert.That(wndMain.lstvNotes.Items.Count, [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub ColourSchemesPaintTheNote()
        With NewNote()
            ' Each tuple gives a scheme's menu item, its title panel colour and its body panel
            ' colour.
            For Each oScheme In {(.mnuBlue, Color.SteelBlue, Color.PowderBlue), (.mnuGreen, Color.MediumSeaGreen, Color.DarkSeaGreen),
                                 (.mnuGrey, Color.DarkGray, Color.LightGray), (.mnuPurple, Color.MediumPurple, Color.Thistle),
                                 (.mnuYellow, Color.Khaki, Color.LemonChiffon), (.mnuRed, Color.IndianRed, Color.Tomato)}
                If oScheme.Item1 Is .mnuRed Then .mnuFlashBlue.PerformClick()
                oScheme.Item1.PerformClick()
                ' The menu item's text is the failure message, naming the scheme that failed.
                Assert.That({ .pTitle.BackColor, .pCentre.BackColor}, [Is].EqualTo({oScheme.Item2, oScheme.Item3}), oScheme.Item1.Text)
                Assert.That(oScheme.Item1.Checked, [Is].True)
            Next

            ' The FrmColours dialog's two picture boxes hold the chosen title and body colours,
            ' and they are set here directly before Save.
            AnswerWith("Save", Sub(wndDialog)
                                   CType(wndDialog, FrmColours).picTitleColour.BackColor = Color.Orange
                                   CType(wndDialog, FrmColours).picBodyColour.BackColor = Color.Bisque
                               End Sub)
            .mnuCustom.PerformClick()
            Assert.That({ .pTitle.BackColor, .pCentre.BackColor}, [Is].EqualTo({Color.Orange, Color.Bisque}))
            ' Only one scheme is checked at a time, so choosing Custom unchecks Red.
            Assert.That(.mnuCustom.Checked And Not .mnuRed.Checked, [Is].True)
        End With
    End Sub

    <Test>
    Public Sub ClosingAChangedNoteAsksAndOnlyYesClosesIt()
        With NewNote()
            ' A colour change counts as a change, so closing asks first.
            .mnuBlue.PerformClick()
            Answer("No")
            .mnuClose.PerformClick()
            Assert.That(strSeen, Does.StartWith("Close Confirmation"))
            ' No keeps the note, and its row stays in the list.
            Assert.That(wndMain.lstvNotes.Items.Count, [Is].EqualTo(1))
            Answer("Yes")
            .mnuClose.PerformClick()
            Assert.That(.IsDisposed, [Is].True)
        End With
        Assert.That(wndMain.lstvNotes.Items.Count, [Is].EqualTo(0))
    End Sub

End Class

''' <summary>
''' Exercises the tools reached from a note's menus: flashing, transparency, timed showing, the
''' remember list, deletion, find and replace, text properties, printing and options. Helpers at the
''' top build notes and read back results. TitleColours samples the title colour over time,
''' SavedNote saves a note to note.sdoc before a test works on it, and Properties collects the rows
''' of the properties dialog. Dialog handlers are registered with OnDialog before the menu click
''' that opens each dialog. Printing is checked through a PDF found on disk and turned back into
''' text with pdftotext.
''' </summary>
Public Class NoteToolTests
    Inherits PinNotesTest

    ''' <summary>
    ''' Samples pTitle.BackColor every 50 ms of message pumping until the time is up, keeping each
    ''' distinct colour once. The result shows whether the title flashed, and between which colours.
    ''' </summary>
    Private Function TitleColours(ByVal wndNote As FrmNote, Optional ByVal intMilliseconds As Integer = 1600) As List(Of Color)
        Dim oSeen As New List(Of Color)
        Dim dtEnd As Date = Now.AddMilliseconds(intMilliseconds)
        While Now < dtEnd
            Pump(50)
            ' Colours are compared by ToArgb, since Color equality also compares names, so the
            ' same ARGB under a different name would be counted twice.
            If Not oSeen.Any(Function(c) c.ToArgb = wndNote.pTitle.BackColor.ToArgb) Then oSeen.Add(wndNote.pTitle.BackColor)
        End While
        Return oSeen
    End Function

    Private Function SavedNote(ByVal strText As String) As FrmNote
        Dim wndNote As FrmNote = NewNote()
        ' The text is set directly, then saved through Save As to note.sdoc in strStartup, which
        ' later steps reopen or delete.
        wndNote.rtxtText.Text = strText
        Answer("Save", Path.Combine(strStartup, "note.sdoc"))
        wndNote.mnuSaveAs.PerformClick()
        Pump()
        Return wndNote
    End Function

    Private Function Properties(ByVal strText As String) As Dictionary(Of String, String)
        Dim wndNote As FrmNote = NewNote()
        Dim oRows As New Dictionary(Of String, String)
        wndNote.rtxtText.Text = strText
        ' Registered before the menu click, the handler records every row as label to value, keyed
        ' by the first column, then closes the dialog so the click can return.
        OnDialog(Of FrmProperties)(
            Sub(wndProperties)
                For Each lvItem As ListViewItem In wndProperties.lstvInfo.Items
                    oRows(lvItem.Text) = lvItem.SubItems(1).Text
                Next
                wndProperties.bClose.PerformClick()
            End Sub)
        wndNote.mnuProperties.PerformClick()
        Return oRows
    End Function

    <Test>
    Public Sub EnabledFlashingAlternatesNoteAndFlashColours()
        Dim wndNote As FrmNote = NewNote()
        wndNote.mnuFlashYellow.PerformClick()
        Assert.That(wndNote.mnuFlashRed.Checked, [Is].True)
        wndNote.mnuFlashBlue.PerformClick()
        Assert.That(wndNote.mnuFlashBlue.Checked And Not wndNote.mnuFlashRed.Checked, [Is].True)

        ' With flashing on and the blue flash colour chosen, the title alternates between
        ' SteelBlue and the note's own Khaki. EquivalentTo ignores the order in which they were
        ' seen.
        wndNote.mnuEnableFlashing.PerformClick()
        Assert.That(TitleColours(wndNote), [Is].EquivalentTo({Color.SteelBlue, Color.Khaki}))

        ' Turning flashing off must leave the title Khaki for the whole sampling window.
        wndNote.mnuEnableFlashing.PerformClick()
        Assert.That(TitleColours(wndNote), [Is].EqualTo({Color.Khaki}))
    End Sub

    <Test>
    Public Sub CustomFlashColoursFlashAndComeBackAfterReopening()
        Dim wndNote As FrmNote = SavedNote("custom flash")
        ' Custom flash colours are set through the FrmFlashColours picture boxes and kept with
        ' Save.
        OnDialog(Of FrmFlashColours)(
            Sub(wndColours)
                wndColours.picTitleColour.BackColor = Color.Navy
                wndColours.picBodyColour.BackColor = Color.Aqua
                wndColours.bSave.PerformClick()
            End Sub)
        wndNote.mnuFlashCustom.PerformClick()
        wndNote.mnuEnableFlashing.PerformClick()
        ' Navy alternates with Khaki; the body colour Aqua is not sampled.
        Assert.That(TitleColours(wndNote), [Is].EquivalentTo({Color.Navy, Color.Khaki}))
        ' The note is saved so the custom flash choice is written with note.sdoc before the window
        ' closes.
        wndNote.mnuSave.PerformClick()
        wndNote.Close()

        ' A second note opens the saved file, so the flash settings must come from the file and
        ' not from the first window.
        Dim wndReopened As FrmNote = NewNote()
        Answer("Open", Path.Combine(strStartup, "note.sdoc"))
        wndReopened.mnuOpen.PerformClick()
        Assert.That(wndReopened.mnuFlashCustom.Checked, [Is].True)
        ' Compared by ARGB because colours read back from saved settings need not be the same
        ' named Color values.
        Assert.That(TitleColours(wndReopened).Select(Function(c) c.ToArgb), [Is].EquivalentTo({Color.Navy.ToArgb, Color.Khaki.ToArgb}))
    End Sub

    <Test>
    Public Sub TransparencySetsOpacityAndCheck()
        Dim wndNote As FrmNote = NewNote()
        wndNote.mnuT30.PerformClick()
        ' The check allows 0.01 of tolerance, since a form's opacity need not hold exactly 0.3.
        Assert.That(wndNote.Opacity, [Is].EqualTo(0.3).Within(0.01))
        ' Only the chosen transparency item is checked at a time.
        Assert.That(wndNote.mnuT30.Checked And Not wndNote.mnuT100.Checked, [Is].True)
        wndNote.mnuT100.PerformClick()
        Assert.That(wndNote.Opacity, [Is].EqualTo(1.0).Within(0.01))
        Assert.That(wndNote.mnuT100.Checked And Not wndNote.mnuT30.Checked, [Is].True)
    End Sub

    <Test>
    Public Sub ShowTimeShowsHiddenNoteFlashingOnlyAtItsMinuteUntilClicked()
        Dim wndNote As FrmNote = NewNote()
        ' Only hours and minutes are set, so the note shows at the start of dtShow's minute. The
        ' added 3 seconds keep that at least 3 s away: from 12:00:57 the target is 12:02:00, 63 s
        ' ahead, and from 12:00:56.9 it is 12:01:00, 3.1 s ahead.
        Dim dtShow As Date = Now.AddSeconds(3).AddMinutes(1)
        OnDialog(Of FrmSetTime)(
            Sub(wndSetTime)
                wndSetTime.cbHours.Text = dtShow.ToString("HH")
                wndSetTime.cbMinutes.Text = dtShow.ToString("mm")
                wndSetTime.chkEnableFlashing.Checked = True
                wndSetTime.chkEnableFunction.Checked = True
                wndSetTime.bSave.PerformClick()
            End Sub)
        wndNote.mnuSetShowtime.PerformClick()
        Assert.That(wndNote.mnuEnableShowTime.Checked, [Is].True)
        wndNote.mnuHide.PerformClick()

        ' Until 300 ms before that minute starts, the hidden note must stay hidden at every check.
        While Now < New Date(dtShow.Year, dtShow.Month, dtShow.Day, dtShow.Hour, dtShow.Minute, 0).AddMilliseconds(-300)
            Pump(100)
            Assert.That(wndNote.Visible, [Is].False)
        End While
        ' Pumping for 1.5 s carries past the minute. By then the note must be shown and flashing
        ' between the default flash colour, IndianRed, and Khaki.
        Pump(1500)
        Assert.That(wndNote.Visible, [Is].True)
        Assert.That(wndMain.lstvNotes.Items(0).SubItems(1).Text, [Is].EqualTo("Shown"))
        Assert.That(TitleColours(wndNote), [Is].EquivalentTo({Color.IndianRed, Color.Khaki}))

        ' A real click is sent through xdotool at (20,20) inside the text, converted to screen
        ' coordinates, rather than a raised event. The click must turn flashing off and leave only
        ' Khaki.
        Dim oPoint As Point = wndNote.rtxtText.PointToScreen(New Point(20, 20))
        Process.Start("xdotool", "mousemove " & oPoint.X & " " & oPoint.Y & " click 1").WaitForExit()
        Pump()
        Assert.That(wndNote.mnuEnableFlashing.Checked, [Is].False)
        Assert.That(TitleColours(wndNote), [Is].EqualTo({Color.Khaki}))
    End Sub

    <Test>
    Public Sub AddToRememberListWritesRememberedList()
        Dim wndNote As FrmNote = SavedNote("remember me")
        ' The note is saved first, because the remembered entry carries its file path.
        wndNote.mnuAddToRememberList.PerformClick()
        Assert.That(wndMain.lstvRemember.Items(0).SubItems(1).Text, Does.EndWith("note.sdoc"))
        ' The list is also written to remembered.lst in strStartup.
        Assert.That(File.ReadAllText(Path.Combine(strStartup, "remembered.lst")), Does.Contain("note.sdoc"))
    End Sub

    <Test>
    Public Sub DeleteNoteRemovesFilesRememberedEntryAndNote()
        Dim wndNote As FrmNote = SavedNote("delete me")
        Dim strFile As String = Path.Combine(strStartup, "note.sdoc")
        wndNote.mnuAddToRememberList.PerformClick()
        Answer("Yes")
        wndNote.mnuDeleteNote.PerformClick()
        Pump()
        Assert.That(strSeen, Does.StartWith("Delete Note Confirmation"))
        ' Both the document and its ".ini" settings file must be gone, along with the
        ' remember-list row, the open window and the main-list row.
        Assert.That(File.Exists(strFile) Or File.Exists(strFile & ".ini"), [Is].False)
        Assert.That(wndMain.lstvRemember.Items.Count, [Is].EqualTo(0))
        Assert.That(OpenNotes(), [Is].Empty)
        Assert.That(wndMain.lstvNotes.Items.Count, [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub FindReplaceFindsReplacesAndRemembersTerms()
        Dim wndNote As FrmNote = NewNote()
        Dim oSelections As New List(Of String)
        Dim strAfterReplace As String = ""
        Dim strFinds As String() = Nothing
        ' "dog" starts at offsets 4 and 12, and "cat" at 0, 8 and 16.
        wndNote.rtxtText.Text = "cat dog cat dog cat"
        OnDialog(Of FrmFindReplace)(
            Sub(wndFind)
                ' With Close Window checked, a successful Find is expected to hide the dialog and
                ' leave the note and main window enabled.
                wndFind.chkCloseWindow.Checked = True
                wndFind.cbFind.Text = "dog"
                wndFind.bFind.PerformClick()
            End Sub)
        wndNote.mnuFindReplace.PerformClick()
        Assert.That(wndFindReplace.Visible, [Is].False)
        Assert.That(wndNote.Enabled And wndMain.Enabled, [Is].True)
        wndNote.rtxtText.Select(0, 0)
        OnDialog(Of FrmFindReplace)(
            Sub(wndFind)
                wndFind.cbFind.Text = "dog"
                For intTimes As Integer = 1 To 2
                    ' The answer covers any message box that Find Next raises. The timer Answer
                    ' returns is disposed after the click, so an unused answer cannot reach a
                    ' later dialog.
                    Dim tmrError As Timer = Answer("OK")
                    wndFind.bFindNext.PerformClick()
                    tmrError.Dispose()
                    ' Two Find Next clicks from offset 0 record "4:dog" and then "12:dog".
                    oSelections.Add(wndNote.rtxtText.SelectionStart & ":" & wndNote.rtxtText.SelectedText)
                Next
                wndFind.cbFind.Text = "cat"
                wndFind.cbReplace.Text = "cow"
                wndNote.rtxtText.Select(0, 0)
                ' Replace swaps only the first "cat" after the caret at 0, giving "cow dog cat dog
                ' cat". Replace All then changes the other two.
                wndFind.bReplace.PerformClick()
                strAfterReplace = wndNote.rtxtText.Text
                wndFind.bReplaceAll.PerformClick()
                wndFind.bClose.PerformClick()
            End Sub)
        wndNote.mnuFindReplace.PerformClick()
        ' Reopening the dialog shows the remembered find terms: "dog" once, although it was
        ' searched several times, then "cat".
        OnDialog(Of FrmFindReplace)(
            Sub(wndFind)
                strFinds = wndFind.cbFind.Items.Cast(Of String).ToArray()
                wndFind.bClose.PerformClick()
            End Sub)
        wndNote.mnuFindReplace.PerformClick()
        Assert.That(oSelections, [Is].EqualTo({"4:dog", "12:dog"}))
        Assert.That(strAfterReplace, [Is].EqualTo("cow dog cat dog cat"))
        Assert.That(wndNote.rtxtText.Text, [Is].EqualTo("cow dog cow dog cow"))
        Assert.That(strFinds, [Is].EqualTo({"dog", "cat"}))
    End Sub

    <Test>
    Public Sub FindReportsEmptyAndMissingTextAndHonoursMatchCase()
        Dim wndNote As FrmNote = NewNote()
        Dim oSeen As New List(Of String)
        wndNote.rtxtText.Text = "Apple pie"
        OnDialog(Of FrmFindReplace)(
            Sub(wndFind)
                For Each strFind As String In {"", "pear", "apple"}
                    wndFind.cbFind.Text = strFind
                    wndFind.chkMatchCase.Checked = True
                    ' strSeen is cleared each round so a title from an earlier dialog cannot
                    ' satisfy the check.
                    strSeen = ""
                    Answer("OK")
                    wndFind.bFind.PerformClick()
                    oSeen.Add(strSeen & "|" & wndNote.rtxtText.SelectedText)
                Next
                wndFind.chkMatchCase.Checked = False
                ' With Match Case off, the last term, "apple", finds "Apple".
                wndFind.bFind.PerformClick()
                oSeen.Add(wndNote.rtxtText.SelectedText)
                wndFind.bClose.PerformClick()
            End Sub)
        wndNote.mnuFindReplace.PerformClick()
        Assert.That(oSeen.Take(3), [Is].All.EqualTo("Error With Find & Replace" & vbLf & "OK|"))
        Assert.That(oSeen(3), [Is].EqualTo("Apple"))
    End Sub

    <Test>
    Public Sub PropertiesShowCountsOfTheNoteText()
        ' The text has three spaces, one tab and two line feeds. Of the two periods, only the one
        ' followed by a space counts, giving 1 sentence. Splitting at line feeds gives 3 lines,
        ' one of them empty.
        Dim oRows As Dictionary(Of String, String) = Properties("One two." & vbTab & "Three four. Five" & vbLf & vbLf & "Six")
        Assert.That(oRows("Characters (with spaces):"), [Is].EqualTo("32"))
        Assert.That(oRows("Characters (no spaces):"), [Is].EqualTo("29"))
        Assert.That(oRows("Words:"), [Is].EqualTo("5"))
        Assert.That(oRows("Paragrahs:"), [Is].EqualTo("2"))
        Assert.That(oRows("Lines:"), [Is].EqualTo("3"))
        Assert.That(oRows("Space:"), [Is].EqualTo("3"))
        Assert.That(oRows("Tabs:"), [Is].EqualTo("1"))
        Assert.That(oRows("Sentences:"), [Is].EqualTo("1"))
    End Sub

    <Test>
    Public Sub PropertiesSkipPunctuationWordsAndCountOnlyInnerBreaksAndSpacedPeriods()
        ' Words skip "!" and "--", leaving Hello, world, Hi., Yes., No?, End. and B, which makes
        ' 7. Sentences count "Hi." and "Yes.", each followed by a space; "No?" and the final
        ' "End." do not count.
        Dim oRows As Dictionary(Of String, String) = Properties("Hello,  world ! -- Hi.  Yes. No? End." & vbCrLf & vbCrLf & vbCrLf & "B" & vbCrLf)
        Assert.That(oRows("Words:"), [Is].EqualTo("7"))
        Assert.That(oRows("Sentences:"), [Is].EqualTo("2"))
        Assert.That(oRows("Paragrahs:"), [Is].EqualTo("3"))
        Assert.That(Properties("")("Paragrahs:"), [Is].EqualTo("0"))
    End Sub

    Private Function PdfText(ByVal strPdf As String) As String
        ' The "-" argument makes pdftotext write to standard output, which is read to the end
        ' before WaitForExit so a full pipe cannot stall the process.
        Dim oProcess As Process = Process.Start(New ProcessStartInfo("pdftotext", "'" & strPdf & "' -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim strText As String = oProcess.StandardOutput.ReadToEnd()
        oProcess.WaitForExit()
        Return strText
    End Function

    <Test>
    Public Sub PrintSendsTheNoteTextToThePrinter()
        ' PDFs are looked for in $HOME/PDF, and the printed file must appear there.
        Dim strPdfDir As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Dim dtStart As Date = Now
        Dim wndNote As FrmNote = NewNote()
        ' 150 numbered lines run over more than one page.
        wndNote.rtxtText.Text = "Printed note text" & vbLf & String.Join(vbLf, Enumerable.Range(1, 150).Select(Function(i) "Line " & i.ToString("000") & " of the long print test"))
        ' OK answers the print dialog.
        Answer("OK")
        wndNote.mnuPrint.PerformClick()
        Dim strPdf As String = Nothing
        ' Waits up to 20 s, checking every 500 ms, for a PDF written since the test started whose
        ' text has the first line, so older PDFs are ignored.
        Dim dtEnd As Date = Now.AddSeconds(20)
        While strPdf Is Nothing And Now < dtEnd
            Pump(500)
            If Directory.Exists(strPdfDir) Then strPdf = Directory.GetFiles(strPdfDir, "*.pdf").FirstOrDefault(Function(f) File.GetLastWriteTime(f) >= dtStart AndAlso PdfText(f).Contains("Printed note text"))
        End While
        Assert.That(strSeen, Does.StartWith("Print"))
        Assert.That(strPdf, [Is].Not.Null)
        Dim strPrinted As String = PdfText(strPdf)
        ' Splitting on "Line NNN " gives exactly two parts only when that line appears once, so
        ' each listed line must be printed, and printed only once.
        For Each intLine As Integer In {1, 53, 54, 75, 76, 150}
            Assert.That(strPrinted.Split({"Line " & intLine.ToString("000") & " "}, StringSplitOptions.None).Length, [Is].EqualTo(2), "Line " & intLine)
        Next
    End Sub

    <Test>
    Public Sub OptionsFromTheNoteShowAndSaveSettings()
        Dim wndNote As FrmNote = NewNote()
        Dim strShown As String = ""
        ' The maximum is written to the settings file before the dialog opens, so the dialog must
        ' show the 7 it reads from there.
        INI_SaveSetting(strINI_Location, "Notes", "MaximumNotes", "7")
        OnDialog(Of FrmOptions)(
            Sub(wndOptions)
                strShown = wndOptions.txtNotes.Text
                wndOptions.txtNotes.Text = "9"
                ' OK must write the new value, 9, to the settings file.
                wndOptions.bOK.PerformClick()
            End Sub)
        wndNote.mnuWndOptions.PerformClick()
        Assert.That(strShown, [Is].EqualTo("7"))
        Assert.That(File.ReadAllText(strSettings), Does.Contain("MaximumNotes=9"))
    End Sub

End Class

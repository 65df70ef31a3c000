''' <summary>
''' Drives the program through its menus and buttons as a user would, then checks what reaches the
''' windows, settings.ini, remembered.lst and the recent-files menu. Each test starts from the base
''' class's fresh settings file and shown main window. Any dialog a click will open is answered by
''' an Answer timer armed just before that click, because the click does not return until the modal
''' dialog is closed by the timer's tick.
''' </summary>
Public Class ProgramTests
    Inherits PinNotesTest

    ''' <summary>
    ''' The set-up deletes every .lst file, so each test begins without a remembered list.
    ''' </summary>
    Private strList As String = Path.Combine(Application.StartupPath, "remembered.lst")

    ''' <summary>
    ''' Wraps the text in a minimal RTF body so a note's rich text box reads back just strText; the
    ''' full path is returned for typing into file dialogs or storing in lists.
    ''' </summary>
    Private Function SaveDoc(ByVal strName As String, ByVal strText As String) As String
        Dim strFile As String = Path.Combine(strStartup, strName)
        File.WriteAllText(strFile, "{\rtf1 " & strText & "}")
        Return strFile
    End Function

    ''' <summary>
    ''' Drops the first five characters of each caption so only the file name, or "&lt;Empty&gt;",
    ''' is compared.
    ''' </summary>
    Private Function RecentMenu() As String()
        Return {wndMain.mnuRecentFilename1, wndMain.mnuRecentFilename2, wndMain.mnuRecentFilename3, wndMain.mnuRecentFilename4, wndMain.mnuRecentFilename5}.Select(Function(m) m.Text.Substring(5)).ToArray()
    End Function

    <Test>
    Public Sub StartWritesSettingsAndOpensRememberedNotes()
        Dim strNote As String = SaveDoc("kept.sdoc", "kept text")
        ' One list line holds the quoted title and the quoted path, separated by a comma.
        File.WriteAllText(strList, """kept"",""" & strNote & """" & vbCrLf)
        ' Removing the settings file and the Updates folder lets the asserts see that Main
        ' recreated both.
        File.Delete(strSettings)
        If Directory.Exists(Path.Combine(strStartup, "Updates")) Then Directory.Delete(Path.Combine(strStartup, "Updates"), True)
        wndMain.Dispose()
        ' Replaces the base class's shown window with one that is not yet shown, so whatever
        ' appears comes from Main.
        wndMain = New FrmMain
        Dim strTitle As String = "", strRow As String = "", strText As String = "", strRecent As String = ""
        ' After ten seconds the tick reads and closes anyway, so a stalled start fails on the
        ' asserts instead of hanging.
        Dim dtGiveUp As Date = Now.AddSeconds(10)
        Dim tmrCheck As New Timer With {.Interval = 200}
        AddHandler tmrCheck.Tick,
            Sub()
                ' Waits until the main window is visible and exactly one remembered note has
                ' opened.
                If Not (wndMain.Visible And OpenNotes().Length = 1) And Now < dtGiveUp Then Exit Sub
                tmrCheck.Dispose()
                strTitle = wndMain.lblTitle.Text
                strRow = String.Join(",", wndMain.lstvNotes.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                strText = String.Join(",", OpenNotes().Select(Function(n) n.rtxtText.Text))
                strRecent = wndMain.mnuRecentFilename1.Text
                ' Armed before Close because exiting with a note open asks for confirmation, as
                ' the exit test shows.
                Answer("Yes »")
                wndMain.Close()
            End Sub
        tmrCheck.Start()
        ' The tick closes the main window, and only then do the captured strings reach the
        ' asserts.
        modMain.Main()
        Assert.That(File.ReadAllText(strSettings), Does.StartWith("; PinNotes Settings:"))
        Assert.That(Directory.Exists(Path.Combine(strStartup, "Updates")), [Is].True)
        Assert.That(strTitle, [Is].EqualTo("PinNotes - [Current]"))
        Assert.That(strRow, Does.EndWith("kept.sdoc"))
        Assert.That(strText, [Is].EqualTo("kept text"))
        Assert.That(strRecent, Does.EndWith("kept.sdoc"))
        Assert.That(wndMain.IsDisposed, [Is].True)
    End Sub

    <Test>
    Public Sub ExitAsksWhenNotesAreOpenAndSavesThePosition()
        NewNote()
        ' With a note open, Exit asks first; answering No must leave the main window running.
        Answer("No")
        wndMain.mnuExit.PerformClick()
        Assert.That(strSeen, Does.StartWith("Exit PinNotes Confirmation"))
        Assert.That(wndMain.Visible, [Is].True)

        ' An easily recognised value, so the [Position] section written on exit can be checked for
        ' it.
        wndMain.Left = 123
        Answer("Yes »")
        wndMain.mnuExit.PerformClick()
        Assert.That(wndMain.IsDisposed, [Is].True)
        Assert.That(File.ReadAllText(strSettings), Does.Contain("[Position]").And.Contain("Left=123"))
    End Sub

    <Test>
    Public Sub OpenDocumentShowsItInANewNoteAndAddsItToRecentFiles()
        Dim strFile As String = SaveDoc("doc.sdoc", "opened text")
        ' The path is typed into the dialog's file name box before Open is clicked.
        Answer("Open", strFile)
        wndMain.mnuOpenDoc.PerformClick()
        ' Gives the new note time to load and the list time to refresh.
        Pump()
        Assert.That(OpenNotes().Single().rtxtText.Text, [Is].EqualTo("opened text"))
        Assert.That(wndMain.lstvNotes.Items(0).Text, Does.EndWith("doc.sdoc"))
        Assert.That(wndMain.mnuRecentFilename1.Text, Does.EndWith("doc.sdoc"))
        Assert.That(File.ReadAllText(strSettings), Does.Contain("Filename1=" & strFile))
    End Sub

    <Test>
    Public Sub OpenAsCopyShowsTheTextInAnUnnamedNote()
        Dim strFile As String = SaveDoc("doc.sdoc", "copied text")
        Answer("Open", strFile)
        wndMain.mnuOpenAsCopy.PerformClick()
        Pump()
        Assert.That(OpenNotes().Single().rtxtText.Text, [Is].EqualTo("copied text"))
        ' A copy takes a generated name instead of the file's name, and its path must not enter
        ' the settings.
        Assert.That(wndMain.lstvNotes.Items(0).Text, [Is].EqualTo("NID01"))
        Assert.That(File.ReadAllText(strSettings), Does.Not.Contain("doc.sdoc"))
    End Sub

    <Test>
    Public Sub RecentFileOpensAndAMissingOneIsReportedAndDropped()
        RecentFilenames_Save(SaveDoc("recent.sdoc", "recent text"))
        ' Each save goes on top, so the missing gone.sdoc is item 1 and recent.sdoc item 2.
        RecentFilenames_Save(Path.Combine(strStartup, "gone.sdoc"))
        Answer("OK")
        wndMain.mnuRecentFilename1.PerformClick()
        Assert.That(strSeen, Does.StartWith("Filename Not Found"))
        Assert.That(OpenNotes(), [Is].Empty)
        Assert.That(wndMain.mnuRecentFilename1.Text, Does.EndWith("recent.sdoc"))
        ' Dropping the missing entry moves recent.sdoc up and leaves slot 2 disabled.
        Assert.That(wndMain.mnuRecentFilename2.Enabled, [Is].False)

        wndMain.mnuRecentFilename1.PerformClick()
        Assert.That(OpenNotes().Single().rtxtText.Text, [Is].EqualTo("recent text"))
    End Sub

    <Test>
    Public Sub RememberedNoteIsKeptAndLoadedFromTheList()
        Dim wndNote As FrmNote = NewNote()
        Dim strFile As String = Path.Combine(strStartup, "kept.sdoc")
        wndNote.rtxtText.Text = "kept text"
        Answer("Save", strFile)
        wndNote.mnuSaveAs.PerformClick()
        wndNote.mnuAddToRememberList.PerformClick()
        wndNote.Close()
        wndMain.Dispose()
        ' Written before the new main window is created, so that window reads it; the remembered
        ' entry itself comes from remembered.lst.
        INI_SaveSetting(strINI_Location, "MainWindow", "LoadRememberedLoads", "0")
        wndMain = New FrmMain
        wndMain.tmrChecker.Enabled = True
        wndMain.Show()

        wndMain.mnuShowListRemember.PerformClick()
        Assert.That(wndMain.lblTitle.Text, [Is].EqualTo("PinNotes - [Remembered]"))
        Assert.That(wndMain.lstvRemember.Items(0).SubItems(1).Text, [Is].EqualTo(strFile))
        wndMain.lstvRemember.Items(0).Selected = True
        Pump()
        wndMain.mnuLoad.PerformClick()
        ' Both the menu item and the button load the selected entry, so two notes open.
        wndMain.bLoad.PerformClick()
        Pump()
        ' Each loaded note's text ends with a line feed, unlike the text that was saved.
        Assert.That(OpenNotes().Select(Function(n) n.rtxtText.Text), [Is].EqualTo({"kept text" & vbLf, "kept text" & vbLf}))
    End Sub

    <Test>
    Public Sub RemoveAndClearUpdateTheRememberedFile()
        ' The paths need not exist for Remove and Clear, which only rewrite the list.
        wndMain.wndAddNewRememberNote("first", "/notes/first.sdoc")
        wndMain.wndAddNewRememberNote("second", "/notes/second.sdoc")
        wndMain.mnuShowListRemember.PerformClick()
        wndMain.lstvRemember.Items(0).Selected = True
        Pump()
        wndMain.mnuRemove.PerformClick()
        Assert.That(File.ReadAllText(strList), Does.Contain("second").And.Not.Contain("first"))

        wndMain.mnuClear.PerformClick()
        Pump()
        ' Clear deletes the list file rather than leaving it empty.
        Assert.That(File.Exists(strList), [Is].False)
        Assert.That(wndMain.lblStatus.Text, [Is].EqualTo("Status:  Remembered notes:  None"))
    End Sub

    <Test>
    Public Sub RemoveDuplicatesKeepsOneCopyAndRemoveDeadDropsMissingFiles()
        Dim strKept As String = SaveDoc("kept.sdoc", "kept")
        Dim strGone As String = Path.Combine(strStartup, "gone.sdoc")
        wndMain.wndAddNewRememberNote("kept", strKept)
        wndMain.wndAddNewRememberNote("gone", strGone)
        wndMain.wndAddNewRememberNote("gone again", strGone)
        wndMain.wndAddNewRememberNote("other gone", Path.Combine(strStartup, "other.sdoc"))
        ' The upper-cased path must still count as a duplicate of strKept, so the comparison
        ' ignores case.
        wndMain.wndAddNewRememberNote("kept again", strKept.ToUpper())
        wndMain.mnuShowListRemember.PerformClick()

        Answer("OK")
        wndMain.mnuRemoveDuplicateFilenames.PerformClick()
        Assert.That(strSeen, Does.StartWith("Remove Duplicate Entries"))
        ' The expected survivors are "gone again" rather than "gone", and "kept" rather than "kept
        ' again".
        Assert.That(wndMain.lstvRemember.Items.Cast(Of ListViewItem).Select(Function(i) i.Text), [Is].EqualTo({"kept", "gone again", "other gone"}))
        Assert.That(File.ReadAllText(strList), Does.Contain("gone again").And.Not.Contain("kept again"))

        Answer("OK")
        wndMain.mnuRemoveDeadFilenames.PerformClick()
        Assert.That(strSeen, Does.StartWith("Remove Dead Entries"))
        ' Only strKept exists on disk; both gone.sdoc and other.sdoc were never written.
        Assert.That(wndMain.lstvRemember.Items.Cast(Of ListViewItem).Select(Function(i) i.Text), [Is].EqualTo({"kept"}))
        Assert.That(File.ReadAllText(strList), Does.Contain("kept").And.Not.Contain("gone"))
    End Sub

    <Test>
    Public Sub IniSettingsFallBackToTheDefaultAndReplaceKeys()
        ' A missing file and a missing key both return the default with Chr(0) appended, while an
        ' empty default comes back as "".
        Assert.That(INI_GetSetting(strStartup & "\missing.ini", "Main", "Title", "none"), [Is].EqualTo("none" & Chr(0)))
        Assert.That(INI_GetSetting(strINI_Location, "Main", "Title", "none"), [Is].EqualTo("none" & Chr(0)))
        Assert.That(INI_GetSetting(strINI_Location, "Main", "Title", ""), [Is].EqualTo(""))

        INI_SaveSetting(strINI_Location, "Main", "Title", "first")
        INI_SaveSetting(strINI_Location, "Main", "Title", "second")
        Assert.That(INI_GetSetting(strINI_Location, "Main", "Title", "none"), [Is].EqualTo("second" & Chr(0)))
        ' The second save replaces the key instead of adding a line, and the new section is
        ' appended with LF endings.
        Assert.That(File.ReadAllText(strSettings), Does.EndWith("[Main]" & vbLf & "Title=second" & vbLf))
    End Sub

    <Test>
    Public Sub RecentFilenamesGoOnTopWithoutDuplicatesAndCloseUpOnRemove()
        ' After six saves the five slots hold f, e, d, c and b, with a pushed out; C.SDOC then
        ' matches c.sdoc ignoring case and leaves the order unchanged.
        For Each strName As String In {"a.sdoc", "b.sdoc", "c.sdoc", "d.sdoc", "e.sdoc", "f.sdoc", "C.SDOC"}
            RecentFilenames_Save(strName)
        Next
        Assert.That(RecentMenu(), [Is].EqualTo({"f.sdoc", "e.sdoc", "d.sdoc", "c.sdoc", "b.sdoc"}))

        ' Slot 2 held e.sdoc; the later entries move up and the last slot shows "<Empty>".
        RecentFilenames_Remove(2)
        Assert.That(RecentMenu(), [Is].EqualTo({"f.sdoc", "d.sdoc", "c.sdoc", "b.sdoc", "<Empty>"}))
    End Sub

End Class

''' <summary>
''' Drives the main window's commands the way a user would and checks what each one changes: note
''' windows, list rows, window layout and the settings file. Mouse clicks and keystrokes are real
''' input sent through xdotool at screen positions, so they travel the same event path as a user's.
''' Modal dialogs are handled by callbacks registered with OnDialog before the menu item that opens
''' them is clicked; those callbacks do their clicks and record what they read, and the asserts run
''' only after the dialog has closed. The update check is served by a local HTTP server that
''' StartServer starts on a free port.
''' </summary>
Public Class MainCommandTests
    Inherits PinNotesTest

    <Test>
    Public Sub SelectedNoteCommandsActOnThatNoteOnly()
        Dim wndNote As FrmNote = NewNote()
        Dim wndOther As FrmNote = NewNote()
        wndMain.lstvNotes.Items(0).Selected = True
        Pump()
        wndMain.bFocus.PerformClick() : Pump()
        Assert.That(wndNote.ContainsFocus, [Is].True)
        wndMain.mnuHidden.PerformClick() : Pump()
        Assert.That(wndNote.Visible, [Is].False)
        Assert.That(wndMain.lstvNotes.Items(0).SubItems(1).Text, [Is].EqualTo("Hidden"))
        Assert.That(wndOther.Visible, [Is].True)
        wndMain.mnuShown.PerformClick() : Pump()
        Assert.That(wndNote.Visible, [Is].True)
        Assert.That(wndMain.lstvNotes.Items(0).SubItems(1).Text, [Is].EqualTo("Shown"))
        ' Close acts only on the selected note, so the one row left belongs to the second note.
        wndMain.bClose.PerformClick() : Pump()
        Assert.That(wndNote.IsDisposed, [Is].True)
        Assert.That(wndMain.lstvNotes.Items.Cast(Of ListViewItem).Select(Function(i) i.Text), [Is].EqualTo({"NID02"}))
    End Sub

    <Test>
    Public Sub AllNotesCommandsReachEveryNote()
        Dim wndSaved As FrmNote = NewNote()
        Dim wndUnsaved As FrmNote = NewNote()
        Dim strFile As String = Path.Combine(strStartup, "all.sdoc")
        ' Queued before Save As, so the save prompt receives strFile. The second note never gets a
        ' file, so only strFile can show what Save All wrote.
        Answer("Save", strFile)
        wndSaved.mnuSaveAs.PerformClick()
        wndSaved.rtxtText.Text = "saved by save all"
        wndUnsaved.rtxtText.Text = "never saved"
        wndMain.mnuHideAll.PerformClick()
        Assert.That(OpenNotes().Where(Function(n) n.Visible), [Is].Empty)
        wndMain.mnuShowAll.PerformClick()
        Assert.That(OpenNotes().Where(Function(n) n.Visible).Count, [Is].EqualTo(2))
        wndMain.mnuSaveAll.PerformClick()
        Assert.That(File.ReadAllText(strFile), Does.Contain("saved by save all"))
        ' The confirmation answer is queued first because Close All asks before closing anything.
        Answer("Yes")
        wndMain.mnuCloseAll.PerformClick() : Pump()
        Assert.That(strSeen, Does.StartWith("Close All Confirmation"))
        Assert.That(OpenNotes(), [Is].Empty)
        Assert.That(wndMain.lstvNotes.Items.Count, [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub ViewOptionsChangeTheWindowAndAreSaved()
        ' Each click flips one option from its starting state, and the settings file is already
        ' written by the time it is read.
        wndMain.mnuAlwaysOnTop.PerformClick()
        wndMain.mnuShowButtons.PerformClick()
        wndMain.mnuShowStatusbar.PerformClick()
        wndMain.mnuShowColumnHeaders.PerformClick()
        Assert.That(wndMain.TopMost, [Is].True)
        Assert.That(wndMain.bNew.Visible, [Is].False)
        Assert.That(wndMain.pStatus.Visible, [Is].False)
        Assert.That(wndMain.lstvNotes.HeaderStyle, [Is].EqualTo(ColumnHeaderStyle.Nonclickable))
        Assert.That(File.ReadAllText(strSettings), Does.Contain("[MainWindow]").And.Contain("AlwaysOnTop=1").And.Contain("ShowButtons=0").And.Contain("ShowStatusBar=0").And.Contain("ShowColumnHeaders=1"))
        ' A second click flips the option back and rewrites its key at once.
        wndMain.mnuShowButtons.PerformClick()
        Assert.That(wndMain.bNew.Visible, [Is].True)
        Assert.That(File.ReadAllText(strSettings), Does.Contain("ShowButtons=1"))
    End Sub

    <Test>
    Public Sub WinshadeLockEscapeAndTrayHandleTheWindow()
        Dim intHeight As Integer = wndMain.Height
        ' A double click on the title shades the window to the title strip's height; a second
        ' double click restores the height recorded above.
        Click(wndMain.lblTitle, 2)
        Assert.That(wndMain.Height, [Is].EqualTo(wndMain.pTitle.Height))
        Click(wndMain.lblTitle, 2)
        Assert.That(wndMain.Height, [Is].EqualTo(intHeight))
        ' While locked, a double click leaves the height alone and both window buttons are hidden.
        wndMain.mnuLock.PerformClick()
        Click(wndMain.lblTitle, 2)
        Assert.That(wndMain.Height, [Is].EqualTo(intHeight))
        Assert.That(wndMain.picClose.Visible Or wndMain.picMinimize.Visible, [Is].False)
        wndMain.mnuLock.PerformClick()
        Assert.That(wndMain.picClose.Visible And wndMain.picMinimize.Visible, [Is].True)
        ' Alt+Space, typed into the focused window and read by a message loop like Main's.
        Click(wndMain.lblStatus)
        Process.Start("xdotool", "keydown alt key space sleep 0.5 keyup alt")
        ' The keys only reach the form through a running message loop, so one runs for 1.5 s and
        ' the timer then ends it with ExitThread.
        Dim oLoop As New ApplicationContext
        Dim tmrStop As New Timer With {.Interval = 1500}
        AddHandler tmrStop.Tick, Sub() oLoop.ExitThread()
        tmrStop.Start()
        Application.Run(oLoop)
        tmrStop.Dispose()
        Assert.That(wndMain.cmTitleMenu.Visible, [Is].True)
        wndMain.mnuWinshade.PerformClick()
        Assert.That(wndMain.Height, [Is].EqualTo(wndMain.pTitle.Height))
        wndMain.mnuWinshade.PerformClick()
        ' Escape sent to the main window hides it, and mnuOpen brings it back.
        Xdo("key --window " & wndMain.Handle.ToInt64() & " Escape")
        Assert.That(wndMain.Visible, [Is].False)
        wndMain.mnuOpen.PerformClick()
        Assert.That(wndMain.Visible, [Is].True)
        wndMain.mnuMinimizeToTray.PerformClick()
        Assert.That(wndMain.Visible, [Is].False)
    End Sub

    <Test>
    Public Sub StatusBarAndTrayTooltipCountTheNotes()
        Pump()
        Assert.That(wndMain.lblStatus.Text, [Is].EqualTo("Status:  Notes currently open:  None"))
        ' One hidden note and one shown note: the status bar counts both as open, with two digits
        ' ("02"), while the tray text counts them apart.
        NewNote().mnuHide.PerformClick()
        NewNote()
        Pump()
        Assert.That(wndMain.lblStatus.Text, [Is].EqualTo("Status:  Notes currently open:  02"))
        Assert.That(wndMain.niSystemTray.Text, [Is].EqualTo("PinNotes:" & vbNewLine & "Shown:  01" & vbNewLine & "Hidden:  01"))
    End Sub

    <Test>
    Public Sub OptionsDialogLoadsEverySectionAndOkSavesAndApplies()
        ' Seeded before the dialog opens so its Load has these values to show.
        INI_SaveSetting(strINI_Location, "Notes", "MaximumNotes", "7")
        INI_SaveSetting(strINI_Location, "Notes", "StyleBlue", "1")
        INI_SaveSetting(strINI_Location, "Notes", "Transparency50", "1")
        INI_SaveSetting(strINI_Location, "Notes", "Transparency100", "0")
        INI_SaveSetting(strINI_Location, "MainWindow", "ShowColumnHeaders", "1")
        INI_SaveSetting(strINI_Location, "Settings", "ShowExitConfirmation", "0")
        INI_SaveSetting(strINI_Location, "Colours", "TitleColour", "-16776961")
        INI_SaveSetting(strINI_Location, "RecentFilenames", "Filename1", "/tmp/recent.sdoc")
        Dim strLoaded As String = ""
        Dim strListAfterApply As String = ""
        wndMain.mnuShowListRemember.PerformClick()
        OnDialog(Of FrmOptions)(
            Sub(o)
                ' Folds every loaded value into one string. ShowExitConfirmation "0" loads as
                ' False, and the reset button is enabled because a recent filename exists.
                strLoaded = String.Join(",", CInt(o.txtNotes.Text), o.rbBlue.Checked, o.rbT50.Checked, o.chkShowColumnHeaders.Checked, o.chkShowConfirmation.Checked, o.picTitleColour.BackColor.ToArgb(), o.bResetRecentFilenames.Enabled)
                o.txtNotes.Text = "12"
                ' Apply takes effect while the dialog stays open; the title shows "[Remembered]"
                ' because of the menu click above.
                o.bApply.PerformClick()
                strListAfterApply = wndMain.lblTitle.Text
                o.rbGreen.Checked = True
                o.chkShowButtons.Checked = False
                ' Clicking a section label first switches to the page that holds that section's
                ' button.
                Click(o.lblRecentFilenames)
                o.bResetRecentFilenames.PerformClick()
                Click(o.lblDialogSettings)
                ' The title colour saved afterwards differs from the seeded one, while
                ' MaximumNotes keeps 12. The green style is written as -1, which is CInt(True) in
                ' VB.
                o.bDefaults.PerformClick()
                o.bOK.PerformClick()
            End Sub)
        wndMain.mnuOptions.PerformClick()
        Assert.That(strLoaded, [Is].EqualTo("7,True,True,True,False,-16776961,True"))
        Assert.That(strListAfterApply, [Is].EqualTo("PinNotes - [Remembered]"))
        Assert.That(File.ReadAllText(strSettings), Does.Contain("MaximumNotes=12").And.Contain("StyleGreen=-1").And.Contain("StyleBlue=0").And.Contain("ShowButtons=0").And.Contain("TitleColour=-2180985").And.Not.Contain("recent.sdoc"))
        Assert.That(wndMain.bNew.Visible, [Is].False)
        Assert.That(wndMain.pTitle.BackColor.ToArgb(), [Is].EqualTo(-2180985))
        Assert.That(wndMain.mnuRecentFilename1.Text, [Is].EqualTo("&1.  <Empty>"))
        Assert.That(Application.OpenForms.OfType(Of FrmOptions), [Is].Empty)
    End Sub

    <Test>
    Public Sub OptionsDialogRejectsBadMaximumNotes()
        Dim strBefore As String = File.ReadAllText(strSettings)
        Dim strErrors As New List(Of String)
        Dim bStillOpen As Boolean
        OnDialog(Of FrmOptions)(
            Sub(o)
                For Each strBad As String In {"many", "-3"}
                    o.txtNotes.Text = strBad
                    ' Cleared on each pass so that each rejection records its own message; only
                    ' the text before the first line feed is kept.
                    strSeen = ""
                    Answer("OK")
                    o.bOK.PerformClick()
                    strErrors.Add(strSeen.Split(CChar(vbLf))(0))
                Next
                ' Read before Close is clicked: a rejected value leaves the dialog open, and the
                ' settings file stays byte for byte the same.
                bStillOpen = o.Visible
                o.cmdClose.PerformClick()
            End Sub)
        wndMain.mnuOptions.PerformClick()
        Assert.That(strErrors, [Is].EqualTo({"Saving Preferences Error", "Saving Preferences Error"}))
        Assert.That(bStillOpen, [Is].True)
        Assert.That(File.ReadAllText(strSettings), [Is].EqualTo(strBefore))
    End Sub

    <Test>
    Public Sub AboutShowsTheVersionAndItsLinksCloseIt()
        Dim oInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(GetType(FrmAbout).Assembly.Location)
        Dim strVersion As String = ""
        OnDialog(Of FrmAbout)(
            Sub(o)
                strVersion = o.lblVersion.Text
                ' A link click closes the dialog, so each link needs its own opening of About.
                Click(o.llWebsite)
            End Sub)
        wndMain.mnuAbout.PerformClick()
        OnDialog(Of FrmAbout)(Sub(o) Click(o.llEmail))
        wndMain.mnuAbout.PerformClick()
        wndMain.mnuAboutWindows.PerformClick()
        wndMain.mnuForum.PerformClick()
        wndMain.mnuHomepage.PerformClick()
        ' About shows only the major and minor parts, whereas FrmUpdates also shows the build.
        Assert.That(strVersion, [Is].EqualTo("Version " & oInfo.FileMajorPart & "." & oInfo.FileMinorPart))
        Assert.That(Application.OpenForms.OfType(Of FrmAbout), [Is].Empty)
    End Sub

    <Test>
    Public Sub CheckForUpdatesFetchesANewerVersionOrSaysCurrentOrFailed()
        Dim oInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(GetType(FrmUpdates).Assembly.Location)
        Dim strServed As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "pinnotes-updates")).FullName
        Dim strUpdate As String = Path.Combine(strStartup, "Updates", "PinNotes-9.9.0.txt")
        Directory.CreateDirectory(Path.GetDirectoryName(strUpdate))
        ' Deleted first so the content check can only pass on a fresh download.
        File.Delete(strUpdate)
        ' Larger than the download's first buffer of 100,001 bytes.
        Dim strContent As String = "update 9.9.0" & New String("."c, 200000)
        File.WriteAllText(Path.Combine(strServed, "PinNotes-9.9.0.txt"), strContent)
        File.WriteAllText(Path.Combine(strServed, "version.ini"), "[Update]" & vbLf & "Version=9.9.0" & vbLf & "Filename=PinNotes-9.9.0.txt" & vbLf)
        Dim oServer As Process = StartServer(strServed)
        Dim strStatus As New List(Of String)
        OnDialog(Of FrmUpdates)(
            Sub(o)
                o.bCheck.PerformClick()
                strStatus.Add(o.lblStatus.Text)
                ' The server now offers the running file's own major.minor.build, so the
                ' comparison oLatest <= oVersion reports the version as current. No Filename key
                ' is needed on that path.
                File.WriteAllText(Path.Combine(strServed, "version.ini"), "[Update]" & vbLf & "Version=" & oInfo.FileMajorPart & "." & oInfo.FileMinorPart & "." & oInfo.FileBuildPart & vbLf)
                o.bCheck.PerformClick()
                strStatus.Add(o.lblStatus.Text)
                ' With the server gone, the version.ini download fails. "OK" is queued for
                ' File_Download's error box, and the status reads as a failed check.
                oServer.Kill()
                oServer.WaitForExit()
                Answer("OK")
                o.bCheck.PerformClick()
                strStatus.Add(o.lblStatus.Text)
                o.bClose.PerformClick()
            End Sub)
        Try
            wndMain.mnuCheckForUpdates.PerformClick()
        Finally
            ' Stops the server if the callback ended before it could kill it.
            If Not oServer.HasExited Then oServer.Kill()
        End Try
        Assert.That(strStatus(0), Does.StartWith("Version 9.9.0 is available. It was saved as ").And.EndWith("PinNotes-9.9.0.txt"))
        Assert.That(File.ReadAllText(strUpdate), [Is].EqualTo(strContent))
        Assert.That(strStatus(1), [Is].EqualTo("This version is current."))
        Assert.That(strStatus(2), [Is].EqualTo("The check for updates failed."))
        Assert.That(strSeen, Does.StartWith("Download File Error"))
    End Sub

    Private Function StartServer(ByVal strFolder As String) As Process
        ' Binding to port 0 lets the system choose a free port; the listener is stopped at once so
        ' the server can take that port.
        Dim oListener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        oListener.Start()
        Dim intPort As Integer = CType(oListener.LocalEndpoint, Net.IPEndPoint).Port
        oListener.Stop()
        ' Stored as the update address, so FrmUpdates fetches from this server.
        INI_SaveSetting(strINI_Location, "Updates", "Address", "http://127.0.0.1:" & intPort & "/")
        Dim oServer As Process = Process.Start(New ProcessStartInfo("python3", "-m http.server --bind 127.0.0.1 " & intPort & " --directory " & strFolder) With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True})
        ' Polls up to 50 times, 100 ms apart, about 5 s in all, until a connection succeeds. The
        ' process is returned even if none ever does.
        For intTry As Integer = 1 To 50
            Try
                Using oClient As New Net.Sockets.TcpClient("127.0.0.1", intPort)
                End Using
                Exit For
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Return oServer
    End Function

    Private Sub Click(ByVal oControl As Control, Optional ByVal intTimes As Integer = 1)
        ' A screen point 5 pixels inside the control's top-left corner. The real pointer moves
        ' there and clicks button 1 intTimes times, so 2 makes a double click.
        Dim oPoint As Point = oControl.PointToScreen(New Point(5, 5))
        Xdo("mousemove " & oPoint.X & " " & oPoint.Y & " click --repeat " & intTimes & " 1")
    End Sub

    Private Sub Xdo(ByVal strArguments As String)
        ' Waits for xdotool to exit, then pumps so the input it sent is handled before the caller
        ' asserts.
        Process.Start("xdotool", strArguments).WaitForExit()
        Pump()
    End Sub

End Class

Public Class MainWindowTests
    Inherits PinNotesTest

    <Test>
    Public Sub NewNoteIsListedAndRefusedPastMaximum()
        Dim wndNote As FrmNote = NewNote()
        Pump()
        Assert.That(wndMain.lstvNotes.Items(0).Text, [Is].EqualTo("NID01"))
        Assert.That(wndNote.lblTitle.Text, Does.StartWith("Note NID01:"))
        Assert.That(wndMain.lblStatus.Text, Does.EndWith("01"))

        INI_SaveSetting(strINI_Location, "Notes", "MaximumNotes", "1")
        Answer("OK")
        wndMain.bNew.PerformClick()
        Assert.That(strSeen, Does.StartWith("Error Opening New Note"))
        Assert.That(wndMain.lstvNotes.Items.Count, [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub SaveAsWritesTheNoteAndItsSettings()
        Dim wndNote As FrmNote = NewNote()
        Dim strFile As String = Path.Combine(strStartup, "first.sdoc")
        wndNote.rtxtText.Text = "hello note"
        Answer("Save", strFile)
        wndNote.mnuSaveAs.PerformClick()
        Pump()
        Assert.That(File.Exists(strFile), [Is].True)
        Assert.That(File.ReadAllText(strFile & ".ini"), Does.Contain("Yellow=1"))
        Assert.That(wndMain.lstvNotes.Items(0).Text, Does.EndWith("first.sdoc"))
    End Sub

End Class

''' <summary>
''' Checks that a new note is listed in the main window as NID01, with a matching title and status,
''' and that once MaximumNotes is set to 1 a further New click shows an error and adds no row.
''' </summary>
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

End Class

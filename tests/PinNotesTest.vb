''' <summary>
''' Shared set-up for the tests: each test starts with a fresh settings.ini and main window, as
''' Main would leave them, and answers the dialogs its path opens the way a user would.
''' </summary>
<Apartment(System.Threading.ApartmentState.STA)>
Public MustInherit Class PinNotesTest

    Protected strStartup As String = Application.StartupPath
    Protected strSettings As String = Path.Combine(Application.StartupPath, "settings.ini")

    <SetUp>
    Public Sub SetUpProgram()
        For Each strFile As String In Directory.GetFiles(strStartup)
            If strFile.EndsWith(".ini") Or strFile.EndsWith(".lst") Or strFile.EndsWith(".sdoc") Or strFile.EndsWith(".rtf") Then File.Delete(strFile)
        Next
        File.WriteAllText(strSettings, "; PinNotes Settings:" & vbLf & vbLf)
        strINI_Location = Application.StartupPath & "\settings.ini"
        modMain.wndMain = New FrmMain
        modMain.wndFindReplace = New FrmFindReplace
        wndMain.tmrChecker.Enabled = True
        wndMain.Show()
    End Sub

    <TearDown>
    Public Sub TearDownProgram()
        For Each oForm As Form In Application.OpenForms.Cast(Of Form).ToArray()
            oForm.Dispose()
        Next
        wndMain.Dispose()
        wndFindReplace.Dispose()
    End Sub

    ''' <summary>
    ''' Lets timers tick and windows paint for about intMilliseconds.
    ''' </summary>
    Protected Sub Pump(Optional ByVal intMilliseconds As Integer = 600)
        Dim dtEnd As Date = Now.AddMilliseconds(intMilliseconds)
        While Now < dtEnd
            Application.DoEvents()
            System.Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' The notes open now, newest last.
    ''' </summary>
    Protected Function OpenNotes() As FrmNote()
        Return Application.OpenForms.OfType(Of FrmNote).ToArray()
    End Function

    ''' <summary>
    ''' A new note, opened as the main window's New button opens it.
    ''' </summary>
    Protected Function NewNote() As FrmNote
        wndMain.bNew.PerformClick()
        Return OpenNotes().Last()
    End Function

    ''' <summary>
    ''' In the next dialog that opens, types strText into its file name box (if given) and clicks
    ''' the button captioned strButton. The dialog's caption and texts are kept in strSeen. Disposing
    ''' the timer it returns stops waiting.
    ''' </summary>
    Protected Function Answer(ByVal strButton As String, Optional ByVal strText As String = Nothing) As Timer
        Dim tmrAnswer As New Timer With {.Interval = 100}
        AddHandler tmrAnswer.Tick,
            Sub()
                For Each oForm As Form In Application.OpenForms.Cast(Of Form).Reverse()
                    If oForm.Modal And oForm.Visible Then
                        Dim oButton As Button = FindControls(Of Button)(oForm).FirstOrDefault(Function(b) b.Text.Replace("&", "") = strButton And b.Visible)
                        If oButton IsNot Nothing Then
                            tmrAnswer.Dispose()
                            strSeen = oForm.Text & vbLf & String.Join(vbLf, FindControls(Of Control)(oForm).Select(Function(c) c.Text))
                            If strText IsNot Nothing Then FindControls(Of ComboBox)(oForm).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = strText
                            oButton.PerformClick()
                            Exit Sub
                        End If
                    End If
                Next
            End Sub
        tmrAnswer.Start()
        Return tmrAnswer
    End Function

    Protected strSeen As String = ""

    ''' <summary>
    ''' Runs oAction on the dialog of type T once it is shown, from inside its modal loop.
    ''' </summary>
    Protected Sub OnDialog(Of T As Form)(ByVal oAction As Action(Of T))
        Dim tmrWait As New Timer With {.Interval = 100}
        AddHandler tmrWait.Tick,
            Sub()
                Dim oForm As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible)
                If oForm Is Nothing Then Exit Sub
                tmrWait.Dispose()
                oAction(oForm)
            End Sub
        tmrWait.Start()
    End Sub

    Protected Function FindControls(Of T As Control)(ByVal oParent As Control) As IEnumerable(Of T)
        Dim oFound As New List(Of T)
        For Each oChild As Control In oParent.Controls
            If TypeOf oChild Is T Then oFound.Add(CType(oChild, T))
            oFound.AddRange(FindControls(Of T)(oChild))
        Next
        Return oFound
    End Function

End Class

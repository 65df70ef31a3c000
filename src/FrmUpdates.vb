Option Compare Text
Option Explicit On 
Option Strict On
Imports System.Reflection

''' <summary>
''' Checks the update address for a newer version. The address is the setting [Updates]
''' Address (default below) and holds version.ini, an INI file:
'''   [Update]
'''   Version=9.9.0                (major.minor.build)
'''   Filename=PinNotes-9.9.0.txt  (the update file, beside version.ini)
''' Both files are saved in StartupPath\Updates.
''' </summary>
Public Class FrmUpdates
    Const strDefaultAddress As String = "http://www.notes-vendor.example/updates/"
    Dim oVersion As Version
    Dim intX As Integer
    Dim intY As Integer
    Dim bIsMoving As Boolean = False
    Dim bAllowMoving As Boolean = True

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        Me.Close()
    End Sub

    Private Sub bCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCheck.Click
        Dim strAddress As String = INI_GetSetting(strINI_Location, "Updates", "Address", strDefaultAddress).TrimEnd(Chr(0))
        Dim strFolder As String = Application.StartupPath & "\Updates"
        Dim strVersionFile As String = strFolder & "\version.ini"
        Dim strFilename As String
        Dim strUpdateFile As String
        Dim oLatest As Version = Nothing

        If Not strAddress.EndsWith("/") Then strAddress = strAddress & "/"

        lblStatus.Text = "Checking for updates..."
        lblStatus.Refresh()
        Me.Cursor = Cursors.WaitCursor

        ' A failed download has already shown File_Download's own message.
        If Not File_Download(strAddress & "version.ini", strVersionFile, True) _
          OrElse Not Version.TryParse(INI_GetSetting(strVersionFile, "Update", "Version", ""), oLatest) Then
            lblStatus.Text = "The check for updates failed."
        ElseIf oLatest <= oVersion Then
            lblStatus.Text = "This version is current."
        Else
            strFilename = INI_GetSetting(strVersionFile, "Update", "Filename", "").TrimEnd(Chr(0))
            strUpdateFile = strFolder & "\" & strFilename
            If strFilename <> "" AndAlso File_Download(strAddress & strFilename, strUpdateFile, True) Then
                lblStatus.Text = "Version " & oLatest.ToString & " is available. It was saved as " & strUpdateFile
            Else
                lblStatus.Text = "The check failed: version " & oLatest.ToString & " is available, but could not be downloaded."
            End If
        End If

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub FrmUpdates_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo([Assembly].GetExecutingAssembly().Location)

        If wndMain.TopMost = True Then Me.TopMost = True
        ttToolTip.Active = CBool(INI_GetSetting(strINI_Location, "Settings", "ShowTooltips", "1"))
        pTitle.BackColor = oDefaultTitleColour
        pCentre.BackColor = oDefaultBodyColour

        ' Centres the close mark and the title in the 32-high title strip.
        lblClose.Top = CInt(0 + pTitle.Height / 2 - lblClose.Height / 2)
        lblTitle.Top = CInt(0 + pTitle.Height / 2 - lblTitle.Height / 2) + 2

        ' Read as FrmAbout reads it; the build is compared as the third part of the version.
        oVersion = New Version(oInfo.FileMajorPart, oInfo.FileMinorPart, oInfo.FileBuildPart)
        lblVersion.Text = "Version " & oInfo.FileMajorPart & "." & oInfo.FileMinorPart & ", build #" & oInfo.FileBuildPart
    End Sub

    Private Sub pTitle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTitle.MouseDown, lblTitle.MouseDown
        If e.Button = MouseButtons.Left And bAllowMoving = True Then
            bIsMoving = True
            intX = e.X
            intY = e.Y
        End If
    End Sub

    Private Sub pTitle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTitle.MouseMove, lblTitle.MouseMove
        If bIsMoving = True Then
            ' The grabbed control moves with the form, so e.X - intX is the cursor's travel.
            Me.Left = Me.Left + (e.X - intX)
            Me.Top = Me.Top + (e.Y - intY)
        End If
    End Sub

    Private Sub pTitle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTitle.MouseUp, lblTitle.MouseUp
        bIsMoving = False
    End Sub

    Private Sub lblClose_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblClose.MouseDown
        If e.Button = MouseButtons.Left Then bClose_Click(lblClose, New System.EventArgs)
    End Sub
End Class

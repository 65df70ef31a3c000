' An about dialog that shows the running assembly's file version and build, takes its colours and
' tooltip setting from shared settings, and closes itself before opening the website or an email.
' The borderless window is dragged by its title bar: mouse down records the grab point, each move
' shifts the form by the offset from it, and mouse up ends the drag.
Option Compare Text
Option Strict On
Option Explicit On 
Imports PinNotes.modFiles
Imports PinNotes.modMain
Imports PinNotes.modWindows
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Reflection
Public Class FrmAbout
    ''' <summary>
    ''' Grab point inside the pressed title control, in that control's client coordinates.
    ''' </summary>
    Private intX As Integer
    Private intY As Integer
    Private bIsMoving As Boolean = False
    Private bAllowMoving As Boolean = True

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        Me.Close()
    End Sub

    Private Sub FrmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If wndMain.TopMost = True Then Me.TopMost = True
        ' The stored text is converted by CBool, so "1" gives True and "0" gives False.
        ttToolTip.Active = CBool(INI_GetSetting(strINI_Location, "Settings", "ShowTooltips", "1"))
        pTitle.BackColor = oDefaultTitleColour
        pCentre.BackColor = oDefaultBodyColour

        ' Centres the picture vertically, e.g. a title 30 high and a picture 16 high gives a top
        ' of 7.
        picClose.Top = CInt(0 + pTitle.Height / 2 - picClose.Height / 2)
        lblTitle.Top = CInt(0 + pTitle.Height / 2 - lblTitle.Height / 2) + 2

        ' A file version of 2.5 shows "Version 2.5", and the build part goes on its own label.
        lblVersion.Text = "Version " & FileVersionInfo.GetVersionInfo([Assembly].GetExecutingAssembly().Location).FileMajorPart & "." & FileVersionInfo.GetVersionInfo([Assembly].GetExecutingAssembly().Location).FileMinorPart
        lblBuild.Text = "Build #" & FileVersionInfo.GetVersionInfo([Assembly].GetExecutingAssembly().Location).FileBuildPart
        If strTestInfo <> "" Then
            lblVersion.Text = lblVersion.Text & " - " & strTestInfo
        End If
    End Sub

    Private Sub llWebsite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llWebsite.LinkClicked

        Me.Close()

        windows_OpenWebsite(Me, "http://www.examplesoftware.example/", internet_LoadStyle.Maximized)

    End Sub

    Private Sub llEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llEmail.LinkClicked
        Me.Close()
        Dim appName As AssemblyName = [Assembly].GetExecutingAssembly().GetName()
        ' The address is the link label's own text and the subject is the assembly's simple name.
        windows_OpenEmail(Me, Me.llEmail.Text, appName.Name, internet_LoadStyle.Normal)
    End Sub

    Private Sub pTitle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown, pTitle.MouseDown
        If e.Button = MouseButtons.Left Then
            If bAllowMoving = True Then
                bIsMoving = True
                intX = e.X
                intY = e.Y
            End If
        End If
    End Sub
    ''' <summary>
    ''' The title moves with the form, so e.X minus intX stays the offset from the grab point, e.g.
    ''' grabbed at 10 and now at 14 moves the form 4 right.
    ''' </summary>
    Private Sub pTitle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove, pTitle.MouseMove
        If bIsMoving = True Then
            Me.Left = Me.Left + (e.X - intX)
            Me.Top = Me.Top + (e.Y - intY)
        End If
    End Sub
    Private Sub pTitle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseUp, pTitle.MouseUp
        bIsMoving = False
    End Sub

    ''' <summary>
    ''' Only a left-button press closes the dialog, the same way the Close button does.
    ''' </summary>
    Private Sub picClose_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picClose.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            bClose_Click(picClose, New System.EventArgs)
        End If
    End Sub
End Class

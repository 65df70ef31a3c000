Option Compare Text
Option Explicit On 

Public Class FrmExit
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Dim intX, intY As Integer   'Used to keep track of the POS of the mouse
    Dim bIsMoving As Boolean = False    'Is it moving?
    Dim bAllowMoving As Boolean = True  'Determines if the form can be moved with the mouse

    Private Sub pTitle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTitle.MouseDown, lblTitle.MouseDown
        If e.Button = MouseButtons.Left AndAlso bAllowMoving = True Then
            bIsMoving = True
            intX = e.X
            intY = e.Y
        End If
    End Sub

    Private Sub pTitle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTitle.MouseMove, lblTitle.MouseMove
        If bIsMoving Then
            With Me
                ' e.X and e.Y are relative to the title control, which moves with the form, so the
                ' offset from the grab point is the distance to move.
                .Left = .Left + (e.X - intX)
                .Top = .Top + (e.Y - intY)
            End With
        End If
    End Sub

    Private Sub pTitle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTitle.MouseUp, lblTitle.MouseUp
        bIsMoving = False
    End Sub

    Private Sub FrmExit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Runs on every close, whichever button was pressed. CInt of a checked box gives -1, so
        ' the file stores "-1" or "0".
        INI_SaveSetting(strINI_Location, "Settings", "ShowExitConfirmation", CStr(CInt(chkSetting.Checked)))
    End Sub

    Private Sub FrmExit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centres the label in the title bar; with heights 32 and 17, CInt(16 - 8.5) = 8, plus 1
        ' gives 9.
        Me.lblTitle.Top = CInt((0 + (Me.pTitle.Height / 2)) - (Me.lblTitle.Height / 2)) + 1
        Me.pTitle.BackColor = oDefaultTitleColour
        Me.pCentre.BackColor = oDefaultBodyColour
    End Sub
End Class

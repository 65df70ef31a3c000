' A borderless form for picking a FrmNote window's title and body colours. ShowWindow must be
' called first: it binds the note and copies its two current colours into the preview boxes. Each
' link opens the shared colour dialog, seeded with its preview's colour, and copies the dialog's
' colour back into that preview. Save applies the pair to the note and closes the form. Dragging
' the title panel or label moves the form.
Option Compare Text
Option Explicit On 
Option Strict On

Public Class FrmColours
    ''' <summary>
    ''' Set only by ShowWindow, and Save uses it, so ShowWindow must run before Save is clicked.
    ''' </summary>
    Public oWindow As FrmNote
    Dim intX As Integer
    Dim intY As Integer
    Dim bIsMoving As Boolean = False
    Dim bAllowMoving As Boolean = True

    Public Shadows Sub ShowWindow(ByVal FormName As Form)
        oWindow = CType(FormName, FrmNote)
        Me.picTitleColour.BackColor = Me.oWindow.pTitle.BackColor
        Me.picBodyColour.BackColor = Me.oWindow.pCentre.BackColor
    End Sub

    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        Me.Close()
    End Sub

    Private Sub llSelectTitleColour_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llSelectTitleColour.LinkClicked
        With Me.cDialog
            .Color = Me.picTitleColour.BackColor
            .ShowDialog()
            Me.picTitleColour.BackColor = .Color
        End With
    End Sub

    Private Sub llSelectBodyColour_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llSelectBodyColour.LinkClicked
        With cDialog
            .Color = picBodyColour.BackColor
            .ShowDialog()
            picBodyColour.BackColor = .Color
        End With
    End Sub

    ''' <summary>
    ''' Overridable so FrmFlashColours can store the pair as the flash colours instead.
    ''' </summary>
    Protected Overridable Sub bSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSave.Click
        ' The note is switched to its custom style before the picked colours are applied and
        ' stored on it.
        Call Me.oWindow.wndSelectStyle(Me.oWindow.mnuCustom)
        Call Me.oWindow.wndSetStyle(Me.picTitleColour.BackColor, Me.picBodyColour.BackColor)
        Me.oWindow.oTitleColour = Me.picTitleColour.BackColor
        Me.oWindow.oCenterColour = Me.picBodyColour.BackColor
        Me.Close()
    End Sub

    Private Sub FrmColours_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centres each control vertically in the title panel: a 30-high panel and 16-high close
        ' picture give Top = 15 - 8 = 7.
        Me.picClose.Top = CInt((0 + Me.pTitle.Height / 2) - (Me.picClose.Height / 2))
        Me.lblTitle.Top = CInt((0 + Me.pTitle.Height / 2) - (Me.lblTitle.Height / 2)) + 1
    End Sub

    Private Sub pTitle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTitle.MouseDown, lblTitle.MouseDown
        If e.Button = MouseButtons.Left Then
            If bAllowMoving Then
                bIsMoving = True
                intX = e.X : intY = e.Y
            End If
        End If
    End Sub

    Private Sub pTitle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTitle.MouseMove, lblTitle.MouseMove
        If bIsMoving Then
            ' Mouse coordinates are relative to the title, which moves with the form, so each move
            ' shifts the form only by the offset from the grab point: grabbing at X=10 and moving
            ' to X=14 adds 4 to Left.
            Me.Left = Me.Left + (e.X - intX)
            Me.Top = Me.Top + (e.Y - intY)
        End If
    End Sub

    Private Sub pTitle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTitle.MouseUp, lblTitle.MouseUp
        bIsMoving = False
    End Sub

    Private Sub picClose_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picClose.MouseDown
        ' A left click on the close picture closes the form the same way the close button does.
        If e.Button = Windows.Forms.MouseButtons.Left Then Call Me.bClose_Click(Me.picClose, New System.EventArgs)
    End Sub
End Class

Option Compare Text
Option Explicit On
Option Strict On

Partial Public Class FrmFindReplace

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ' global variables
    Public oWindow As FrmNote

    ' variables used for moving window
    Private intX As Integer
    Private intY As Integer
    Private bIsMoving As Boolean = False
    Private bAllowMoving As Boolean = True

    Public Sub ShowWindow(ByVal FormName As Form)
        ' Throws InvalidCastException if the form is not a FrmNote.
        oWindow = CType(FormName, FrmNote)

        ' set always on top
        If oWindow.TopMost Then
            TopMost = True
        Else
            TopMost = False
        End If

    End Sub

    ''' <summary>
    ''' Adds each non-empty term to its combo list once. The replace term is only remembered when a
    ''' find term is present.
    ''' </summary>
    Private Sub wndRememberItems()
        ' remember previously found items (e.g. give list of all entered items)
        If Not cbFind.Text = "" Then
            ' first find if the item already exists in combobox
            If cbFind.FindStringExact(cbFind.Text) = -1 Then
                ' if the item does not exist, then add it
                cbFind.Items.Add(cbFind.Text)
            End If

            If Not cbReplace.Text = "" Then
                ' first find if the item already exists in combobox
                If cbReplace.FindStringExact(cbReplace.Text) = -1 Then
                    ' if the item does not exist, then add it
                    cbReplace.Items.Add(cbReplace.Text)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Searches the note text from the 1-based position intStartPoint and selects the first match.
    ''' Shows a message and returns False on empty input, on no match, or on any error. oWindow must
    ''' be set through ShowWindow first.
    ''' </summary>
    Private Function wndFind(ByVal strFind As String, Optional ByVal intStartPoint As Integer = 1) As Boolean
        Dim intSelectPoint As Integer
        Dim intLength As Integer
        Dim strMessage As String

        If strFind = "" Then
            strMessage = "You have not entered any text to be search for." & vbNewLine & vbNewLine
            strMessage &= "This function will not continue." & vbNewLine
            MsgBox(strMessage, MsgBoxStyle.Exclamation, "Error With Find & Replace")
            cbFind.Focus()
            Return False
        End If

        Try
            ' find a match
            If chkMatchCase.Checked Then
                ' Binary is stated here because Option Compare Text would otherwise make InStr
                ' ignore case.
                intSelectPoint = InStr(intStartPoint, oWindow.rtxtText.Text, strFind, CompareMethod.Binary) - 1
            Else
                intSelectPoint = InStr(intStartPoint, LCase(oWindow.rtxtText.Text), LCase(strFind)) - 1
            End If

            ' InStr returns 0 when nothing matches, so -1 here means no match.
            If intSelectPoint = -1 Then
                ' could not find text, or already searched through whole document
                strMessage = "The text that you have entered does not exist in the document, or the last entry has already been found." & vbNewLine & vbNewLine
                strMessage &= "This function will not continue." & vbNewLine
                MsgBox(strMessage, MsgBoxStyle.Exclamation, "Error With Find & Replace")
                cbFind.Focus()
                Return False
            End If

            ' get the length of word
            intLength = Len(strFind)

            ' finally, highlight the found word
            oWindow.rtxtText.SelectionStart = intSelectPoint
            oWindow.rtxtText.SelectionLength = intLength
            oWindow.rtxtText.Focus()

            Return True
        Catch ex As Exception
            strMessage = "An error occured while trying to search for the text you entered." & vbNewLine & vbNewLine
            strMessage &= "This function will not continue." & vbNewLine
            MsgBox(strMessage, MsgBoxStyle.Exclamation, "Error With Find & Replace")
            cbFind.Focus()
            Return False
        End Try
    End Function

    Private Sub bClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bClose.Click
        ' Hide keeps this instance and its remembered lists alive for the next time it is shown.
        Hide()
    End Sub

    Private Sub bFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bFind.Click
        Dim bSuccess As Boolean

        ' call Find function to locate text
        bSuccess = wndFind(cbFind.Text)

        wndRememberItems()

        ' if window is successful, and the close button is checked
        If bSuccess Then
            ' Under Mono, Hide right after the focus moved to the note leaves the other windows
            ' disabled. Close ends the dialog without disposing it, as it was shown with ShowDialog.
            If chkCloseWindow.Checked Then Close()
            Exit Sub
        End If
    End Sub

    Private Sub bFindNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bFindNext.Click
        ' call Find function to locate text, starting past the selection (InStr counts from 1)
        wndFind(cbFind.Text, oWindow.rtxtText.SelectionStart + oWindow.rtxtText.SelectionLength + 1)

        wndRememberItems()

    End Sub

    Private Sub bReplace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bReplace.Click
        Dim intStartPoint As Integer

        ' see if something selected... if selection length=0, nothing selected
        If oWindow.rtxtText.SelectionLength = 0 Then
            ' With no selection, the search starts at the top of the document, and 1 is InStr's
            ' first position.
            oWindow.rtxtText.SelectionStart = 0
            intStartPoint = 1
        Else
            ' find new start point (after what selected)
            intStartPoint = oWindow.rtxtText.SelectionStart + oWindow.rtxtText.SelectionLength
        End If

        ' FINALLY, start searching text

        ' call Find function to locate text, and if true, do replace
        If wndFind(cbFind.Text, intStartPoint) Then
            ' if true, replace selected text with word that wants to be replaced with
            oWindow.rtxtText.SelectedText = cbReplace.Text
        End If

        wndRememberItems()
    End Sub

    ''' <summary>
    ''' Count -1 replaces every match. Assigning Text replaces the whole content at once.
    ''' </summary>
    Private Sub bReplaceAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bReplaceAll.Click
        If chkMatchCase.Checked Then
            oWindow.rtxtText.Text = Replace(oWindow.rtxtText.Text, cbFind.Text, cbReplace.Text, 1, -1, CompareMethod.Binary)
        Else
            oWindow.rtxtText.Text = Replace(oWindow.rtxtText.Text, cbFind.Text, cbReplace.Text, 1, -1, CompareMethod.Text)
        End If

        wndRememberItems()
    End Sub

    Private Sub pTitle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTitle.MouseDown, lblTitle.MouseDown
        If e.Button <> MouseButtons.Left Or bAllowMoving = False Then Exit Sub

        bIsMoving = True
        ' Stores the grab point inside the control under the mouse. The move handler adds only the
        ' change from it, so the cursor stays on that point.
        intX = e.X
        intY = e.Y
    End Sub

    Private Sub pTitle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTitle.MouseMove, lblTitle.MouseMove
        ' we are moving the window
        If bIsMoving Then
            ' change the Left and Top property
            Left += (e.X - intX)
            Top += (e.Y - intY)
        End If
    End Sub

    Private Sub pTitle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pTitle.MouseUp, lblTitle.MouseUp
        ' we have stopped moving
        bIsMoving = False
    End Sub

    Private Sub picClose_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picClose.MouseDown
        If e.Button = MouseButtons.Left Then bClose_Click(picClose, New System.EventArgs)
    End Sub

    Private Sub FrmFindReplace_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' fix picClose and lblTitle Top position
        picClose.Top = CInt(0 + (pTitle.Height / 2) - (picClose.Height / 2))
        lblTitle.Top = CInt(0 + (pTitle.Height / 2) - (lblTitle.Height / 2)) + 2

        ' find setting and enforce tooltip settings
        ttToolTip.Active = CBool(INI_GetSetting(strINI_Location, "Settings", "ShowTooltips", "1"))

        pTitle.BackColor = oDefaultTitleColour
        pCentre.BackColor = oDefaultBodyColour
    End Sub
End Class

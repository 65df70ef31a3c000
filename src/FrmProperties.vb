' Shows text statistics for a RichTextBox in a two-column list, and lets the user drag the window
' by its title panel or label. wndLoadProperties normalises line breaks, runs each counting helper
' and adds a label/count row through wndAddInfo. The three title mouse handlers share intX, intY
' and bIsMoving: a press records the grab point, a move shifts the form, and a release ends the
' drag.
Option Compare Text
Option Explicit On 

Public Class FrmProperties
    ''' <summary>
    ''' The pointer position inside the pressed title control. The form moves with the pointer, so
    ''' e.X - intX is the distance moved since the last event.
    ''' </summary>
    Dim intX As Integer
    Dim intY As Integer
    Dim bIsMoving As Boolean = False
    Dim bAllowMoving As Boolean = True

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Sub wndAddInfo(ByRef strType As String, Optional ByRef strCount As String = "0")
        ' Each call appends a row, so loading properties twice duplicates every statistic.
        Dim oItem As ListViewItem = lstvInfo.Items.Add(strType)

        oItem.SubItems.Add(strCount)
    End Sub
    Public Sub wndLoadProperties(ByVal oRichTextBox As RichTextBox)

        ' The counters split lines on vbNewLine; a RichTextBox separates them with LF alone (Mono
        ' keeps a CR LF that it was given).
        Dim strContents As String = Replace(Replace(oRichTextBox.Text, vbCrLf, vbLf), vbLf, vbNewLine)

        ' By this point every CR LF has been collapsed to LF before LF was expanded, so
        ' "a\r\nb\nc" yields two vbNewLine breaks rather than CR CR LF.
        wndAddInfo("Characters (with spaces):", string_CharsSpaces(strContents))
        wndAddInfo("Characters (no spaces):", string_CharsNoSpaces(strContents))
        wndAddInfo("Words:", string_WordCount(strContents))
        wndAddInfo("Paragrahs:", string_Paragraphs(strContents))
        ' Lines is counted from the control itself, not the normalised copy.
        wndAddInfo("Lines:", string_Lines(oRichTextBox))

        wndAddInfo("Space:", string_AmountofChar(strContents, " "))
        wndAddInfo("Tabs:", string_AmountofChar(strContents, vbTab))

        wndAddInfo("Sentences:", string_Sentences(strContents))

    End Sub

    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        Me.Close()
    End Sub

    Private Sub FrmProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        picClose.Top = 0 + (pTitle.Height / 2) - (picClose.Height / 2)
        ' Example: panel 30 and label 13 give 8.5, CInt rounds to even 8, then +2 gives 10.
        lblTitle.Top = CInt(0 + (pTitle.Height / 2) - (lblTitle.Height / 2)) + 2

        ' The default "1" turns tooltips on when the setting is absent.
        ttToolTip.Active = INI_GetSetting(strINI_Location, "Settings", "ShowTooltips", "1")

        pTitle.BackColor = oDefaultTitleColour
        pCentre.BackColor = oDefaultBodyColour
        lstvInfo.BackColor = oDefaultBodyColour
    End Sub


    Private Sub pTitle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown, pTitle.MouseDown
        If e.Button = MouseButtons.Left And bAllowMoving = True Then
            bIsMoving = True
            intX = e.X
            intY = e.Y
        End If
    End Sub

    Private Sub pTitle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove, pTitle.MouseMove
        If bIsMoving = True Then
            Me.Left = Me.Left + (e.X - intX)
            Me.Top = Me.Top + (e.Y - intY)
        End If
    End Sub

    Private Sub pTitle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseUp, pTitle.MouseUp
        bIsMoving = False
    End Sub
    Private Sub picClose_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picClose.MouseDown
        If e.Button = MouseButtons.Left Then
            Me.bClose_Click(picClose, New EventArgs)
        End If
    End Sub

End Class

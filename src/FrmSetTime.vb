Option Compare Text
Option Explicit On 
Option Strict On

Public Class FrmSetTime
    Public oWindow As FrmNote
    Dim intX As Integer
    Dim intY As Integer
    Dim bIsMoving As Boolean = False
    Dim bAllowMoving As Boolean = True

    Public Sub New()
        MyBase.New()
        InitializeComponent()

        ' The lists hold the same two-digit text that tmrShowTime_Tick builds ("07"), so setting
        ' .Text to a stored value selects its item.
        Dim intCount As Integer
        For intCount = 0 To 59
            If intCount < 24 Then cbHours.Items.Add(Format(intCount, "00"))
            cbMinutes.Items.Add(Format(intCount, "00"))
        Next
    End Sub

    ''' <summary>
    ''' FormName must be a FrmNote, or CType throws. This must run before Save, which uses oWindow.
    ''' </summary>
    Public Sub ShowWindow(ByVal FormName As Form)
        oWindow = CType(FormName, FrmNote)
    End Sub

    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        Me.Close()
    End Sub

    Private Sub bSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSave.Click
        ' As in mnuEnableShowTime_Click, show time is only switched on when a time is set.
        Dim bEnable As Boolean = chkEnableFunction.Checked AndAlso cbHours.Text <> "" AndAlso cbMinutes.Text <> ""

        With Me.oWindow
            .strHours = cbHours.Text
            .strMinutes = cbMinutes.Text
            .bEnableFlashing = chkEnableFlashing.Checked
            ' The menu check and the timer always change together.
            .mnuEnableShowTime.Checked = bEnable
            .tmrShowTime.Enabled = bEnable
            ' Set has changed
            .wndDocumentChanged()
        End With
        Me.Close()
    End Sub

    Private Sub FrmSetTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centres the close mark and the title in the 32-high title strip.
        lblClose.Top = CInt(0 + pTitle.Height / 2 - lblClose.Height / 2)
        lblTitle.Top = CInt(0 + pTitle.Height / 2 - lblTitle.Height / 2) + 2

        ' A setting of "1" turns tooltips on.
        ttToolTip.Active = CBool(INI_GetSetting(strINI_Location, "Settings", "ShowTooltips", "1"))

        pTitle.BackColor = oDefaultTitleColour
        pCentre.BackColor = oDefaultBodyColour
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

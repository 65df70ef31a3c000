Option Compare Text

''' <summary>
''' An etched horizontal line across the control's width, centred in its height.
''' </summary>
Public Class ctlWidthLine
    Inherits System.Windows.Forms.UserControl

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ControlPaint.DrawBorder3D(e.Graphics, 0, CInt(Me.Height / 2) - 1, Me.Width, 2, Border3DStyle.Etched, Border3DSide.Top)
    End Sub

    Private Sub ctlWidthLine_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Invalidate()
    End Sub

End Class

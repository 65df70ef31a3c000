Option Compare Text

''' <summary>
''' A sunken 3-D panel, drawn as a border around the control's area.
''' </summary>
Public Class ctl3DPanel
    Inherits System.Windows.Forms.UserControl

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ControlPaint.DrawBorder3D(e.Graphics, Me.ClientRectangle, Border3DStyle.Sunken)
    End Sub

    Private Sub ctl3DPanel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Invalidate()
    End Sub

End Class

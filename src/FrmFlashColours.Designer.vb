Partial Class FrmFlashColours
    Inherits PinNotes.FrmColours

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Text = "Flash Colours"
        '
        'FrmFlashColours
        '
        Me.Name = "FrmFlashColours"
        Me.Text = "Flash Colours"
        Me.ResumeLayout(False)

    End Sub

End Class

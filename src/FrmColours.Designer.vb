Partial Class FrmColours
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents picTitleColour As System.Windows.Forms.PictureBox
    Friend WithEvents picBodyColour As System.Windows.Forms.PictureBox
    Friend WithEvents llSelectTitleColour As System.Windows.Forms.LinkLabel
    Friend WithEvents llSelectBodyColour As System.Windows.Forms.LinkLabel
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents bSave As System.Windows.Forms.Button
    Friend WithEvents bBack As System.Windows.Forms.Button
    Friend WithEvents cDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents pTitle As System.Windows.Forms.Panel
    Friend WithEvents picClose As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pCentre As System.Windows.Forms.Panel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents ttToolTip As System.Windows.Forms.ToolTip
    Private components As System.ComponentModel.IContainer
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmColours))
        Me.picTitleColour = New System.Windows.Forms.PictureBox
        Me.picBodyColour = New System.Windows.Forms.PictureBox
        Me.llSelectTitleColour = New System.Windows.Forms.LinkLabel
        Me.llSelectBodyColour = New System.Windows.Forms.LinkLabel
        Me.bClose = New System.Windows.Forms.Button
        Me.bSave = New System.Windows.Forms.Button
        Me.bBack = New System.Windows.Forms.Button
        Me.cDialog = New System.Windows.Forms.ColorDialog
        Me.pTitle = New System.Windows.Forms.Panel
        Me.picClose = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pCentre = New System.Windows.Forms.Panel
        Me.ttToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.pTitle.SuspendLayout()
        Me.pCentre.SuspendLayout()
        Me.SuspendLayout()
        '
        'picTitleColour
        '
        Me.picTitleColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picTitleColour.Location = New System.Drawing.Point(16, 16)
        Me.picTitleColour.Name = "picTitleColour"
        Me.picTitleColour.Size = New System.Drawing.Size(32, 24)
        Me.picTitleColour.TabIndex = 0
        Me.picTitleColour.TabStop = False
        '
        'picBodyColour
        '
        Me.picBodyColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBodyColour.Location = New System.Drawing.Point(16, 48)
        Me.picBodyColour.Name = "picBodyColour"
        Me.picBodyColour.Size = New System.Drawing.Size(32, 24)
        Me.picBodyColour.TabIndex = 1
        Me.picBodyColour.TabStop = False
        '
        'llSelectTitleColour
        '
        Me.llSelectTitleColour.AutoSize = True
        Me.llSelectTitleColour.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.llSelectTitleColour.Location = New System.Drawing.Point(56, 20)
        Me.llSelectTitleColour.Name = "llSelectTitleColour"
        Me.llSelectTitleColour.Size = New System.Drawing.Size(191, 17)
        Me.llSelectTitleColour.TabIndex = 2
        Me.llSelectTitleColour.TabStop = True
        Me.llSelectTitleColour.Text = "Select a new colour for the title bar..."
        '
        'llSelectBodyColour
        '
        Me.llSelectBodyColour.AutoSize = True
        Me.llSelectBodyColour.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.llSelectBodyColour.Location = New System.Drawing.Point(56, 52)
        Me.llSelectBodyColour.Name = "llSelectBodyColour"
        Me.llSelectBodyColour.Size = New System.Drawing.Size(177, 17)
        Me.llSelectBodyColour.TabIndex = 3
        Me.llSelectBodyColour.TabStop = True
        Me.llSelectBodyColour.Text = "Select a new colour for the body..."
        '
        'bClose
        '
        Me.bClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bClose.Location = New System.Drawing.Point(200, 96)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(72, 24)
        Me.bClose.TabIndex = 29
        Me.bClose.Text = "&Close"
        '
        'bSave
        '
        Me.bSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bSave.Location = New System.Drawing.Point(120, 96)
        Me.bSave.Name = "bSave"
        Me.bSave.Size = New System.Drawing.Size(72, 24)
        Me.bSave.TabIndex = 30
        Me.bSave.Text = "&Save »"
        '
        'bBack
        '
        Me.bBack.Enabled = False
        Me.bBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bBack.Location = New System.Drawing.Point(40, 96)
        Me.bBack.Name = "bBack"
        Me.bBack.Size = New System.Drawing.Size(72, 24)
        Me.bBack.TabIndex = 31
        Me.bBack.Text = "« &Back"
        '
        'pTitle
        '
        Me.pTitle.BackColor = System.Drawing.Color.BurlyWood
        Me.pTitle.Controls.Add(Me.picClose)
        Me.pTitle.Controls.Add(Me.lblTitle)
        Me.pTitle.Location = New System.Drawing.Point(0, 0)
        Me.pTitle.Name = "pTitle"
        Me.pTitle.Size = New System.Drawing.Size(288, 32)
        Me.pTitle.TabIndex = 32
        '
        'picClose
        '
        Me.picClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picClose.Image = CType(resources.GetObject("picClose.Image"), System.Drawing.Image)
        Me.picClose.Location = New System.Drawing.Point(269, 8)
        Me.picClose.Name = "picClose"
        Me.picClose.Size = New System.Drawing.Size(10, 10)
        Me.picClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picClose.TabIndex = 2
        Me.picClose.TabStop = False
        Me.ttToolTip.SetToolTip(Me.picClose, "Close")
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(8, 8)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(85, 17)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Select Colours"
        '
        'pCentre
        '
        Me.pCentre.BackColor = System.Drawing.Color.Wheat
        Me.pCentre.Controls.Add(Me.bClose)
        Me.pCentre.Controls.Add(Me.bSave)
        Me.pCentre.Controls.Add(Me.picTitleColour)
        Me.pCentre.Controls.Add(Me.picBodyColour)
        Me.pCentre.Controls.Add(Me.llSelectTitleColour)
        Me.pCentre.Controls.Add(Me.bBack)
        Me.pCentre.Controls.Add(Me.llSelectBodyColour)
        Me.pCentre.Location = New System.Drawing.Point(0, 32)
        Me.pCentre.Name = "pCentre"
        Me.pCentre.Size = New System.Drawing.Size(288, 136)
        Me.pCentre.TabIndex = 33
        '
        'ttToolTip
        '
        Me.ttToolTip.ShowAlways = True
        '
        'FrmColours
        '
        Me.AcceptButton = Me.bSave
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.CancelButton = Me.bClose
        Me.ClientSize = New System.Drawing.Size(288, 168)
        Me.ControlBox = False
        Me.Controls.Add(Me.pTitle)
        Me.Controls.Add(Me.pCentre)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmColours"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Colours"
        Me.pTitle.ResumeLayout(False)
        Me.pCentre.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

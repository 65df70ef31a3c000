Option Strict On
Option Explicit On 
Partial Class FrmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents llWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents llEmail As System.Windows.Forms.LinkLabel
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblBuild As System.Windows.Forms.Label
    Friend WithEvents pTitle As System.Windows.Forms.Panel
    Friend WithEvents picClose As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pCentre As System.Windows.Forms.Panel
    Friend WithEvents ttToolTip As System.Windows.Forms.ToolTip
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAbout))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblBuild = New System.Windows.Forms.Label
        Me.llWebsite = New System.Windows.Forms.LinkLabel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.llEmail = New System.Windows.Forms.LinkLabel
        Me.Label7 = New System.Windows.Forms.Label
        Me.bClose = New System.Windows.Forms.Button
        Me.pTitle = New System.Windows.Forms.Panel
        Me.picClose = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pCentre = New System.Windows.Forms.Panel
        Me.ttToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pTitle.SuspendLayout()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pCentre.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(16, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(64, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "PinNotes"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(64, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(217, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Designed And Programmed By John Smith"
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(64, 48)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(61, 13)
        Me.lblVersion.TabIndex = 3
        Me.lblVersion.Text = "Version 0.0"
        '
        'lblBuild
        '
        Me.lblBuild.AutoSize = True
        Me.lblBuild.Location = New System.Drawing.Point(64, 64)
        Me.lblBuild.Name = "lblBuild"
        Me.lblBuild.Size = New System.Drawing.Size(52, 13)
        Me.lblBuild.TabIndex = 4
        Me.lblBuild.Text = "Build #00"
        '
        'llWebsite
        '
        Me.llWebsite.AutoSize = True
        Me.llWebsite.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.llWebsite.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.llWebsite.Location = New System.Drawing.Point(64, 96)
        Me.llWebsite.Name = "llWebsite"
        Me.llWebsite.Size = New System.Drawing.Size(144, 13)
        Me.llWebsite.TabIndex = 5
        Me.llWebsite.TabStop = True
        Me.llWebsite.Text = "http://www.examplesoftware.example/"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(64, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(296, 48)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "PinNotes is a simple, but effective way of storing simple sticky notes on your de" & _
            "sktop.  Full managing features are available along with editing tools."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(64, 184)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(171, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Questions? Email John Smith At:"
        '
        'llEmail
        '
        Me.llEmail.AutoSize = True
        Me.llEmail.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.llEmail.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.llEmail.Location = New System.Drawing.Point(64, 200)
        Me.llEmail.Name = "llEmail"
        Me.llEmail.Size = New System.Drawing.Size(120, 13)
        Me.llEmail.TabIndex = 8
        Me.llEmail.TabStop = True
        Me.llEmail.Text = "john.smith@examplesoftware.example"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(64, 232)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(296, 32)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Warning: This application was designed and programmed by Example Software.  No unauthori" & _
            "sed decompiling is allowed."
        '
        'bClose
        '
        Me.bClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bClose.Location = New System.Drawing.Point(288, 280)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(72, 24)
        Me.bClose.TabIndex = 10
        Me.bClose.Text = "&Close"
        '
        'pTitle
        '
        Me.pTitle.BackColor = System.Drawing.Color.BurlyWood
        Me.pTitle.Controls.Add(Me.picClose)
        Me.pTitle.Controls.Add(Me.lblTitle)
        Me.pTitle.Location = New System.Drawing.Point(0, 0)
        Me.pTitle.Name = "pTitle"
        Me.pTitle.Size = New System.Drawing.Size(376, 32)
        Me.pTitle.TabIndex = 43
        '
        'picClose
        '
        Me.picClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picClose.Image = CType(resources.GetObject("picClose.Image"), System.Drawing.Image)
        Me.picClose.Location = New System.Drawing.Point(357, 8)
        Me.picClose.Name = "picClose"
        Me.picClose.Size = New System.Drawing.Size(10, 10)
        Me.picClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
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
        Me.lblTitle.Size = New System.Drawing.Size(50, 13)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "About..."
        '
        'pCentre
        '
        Me.pCentre.BackColor = System.Drawing.Color.Wheat
        Me.pCentre.Controls.Add(Me.Label1)
        Me.pCentre.Controls.Add(Me.Label2)
        Me.pCentre.Controls.Add(Me.llEmail)
        Me.pCentre.Controls.Add(Me.lblVersion)
        Me.pCentre.Controls.Add(Me.lblBuild)
        Me.pCentre.Controls.Add(Me.Label6)
        Me.pCentre.Controls.Add(Me.Label7)
        Me.pCentre.Controls.Add(Me.bClose)
        Me.pCentre.Controls.Add(Me.Label5)
        Me.pCentre.Controls.Add(Me.llWebsite)
        Me.pCentre.Controls.Add(Me.PictureBox1)
        Me.pCentre.Location = New System.Drawing.Point(0, 32)
        Me.pCentre.Name = "pCentre"
        Me.pCentre.Size = New System.Drawing.Size(376, 320)
        Me.pCentre.TabIndex = 44
        '
        'ttToolTip
        '
        Me.ttToolTip.IsBalloon = True
        Me.ttToolTip.ShowAlways = True
        Me.ttToolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ttToolTip.ToolTipTitle = "Window:"
        '
        'FrmAbout
        '
        Me.AcceptButton = Me.bClose
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.CancelButton = Me.bClose
        Me.ClientSize = New System.Drawing.Size(376, 352)
        Me.ControlBox = False
        Me.Controls.Add(Me.pTitle)
        Me.Controls.Add(Me.pCentre)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About..."
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pTitle.ResumeLayout(False)
        Me.pTitle.PerformLayout()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pCentre.ResumeLayout(False)
        Me.pCentre.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class

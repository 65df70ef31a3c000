Partial Class FrmSetTime
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents cbHours As System.Windows.Forms.ComboBox
    Friend WithEvents lblColon As System.Windows.Forms.Label
    Friend WithEvents cbMinutes As System.Windows.Forms.ComboBox
    Friend WithEvents chkEnableFlashing As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableFunction As System.Windows.Forms.CheckBox
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents bSave As System.Windows.Forms.Button
    Friend WithEvents pTitle As System.Windows.Forms.Panel
    Friend WithEvents lblClose As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pCentre As System.Windows.Forms.Panel
    Friend WithEvents ttToolTip As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private components As System.ComponentModel.IContainer
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblTime = New System.Windows.Forms.Label
        Me.cbHours = New System.Windows.Forms.ComboBox
        Me.lblColon = New System.Windows.Forms.Label
        Me.cbMinutes = New System.Windows.Forms.ComboBox
        Me.chkEnableFlashing = New System.Windows.Forms.CheckBox
        Me.chkEnableFunction = New System.Windows.Forms.CheckBox
        Me.bClose = New System.Windows.Forms.Button
        Me.bSave = New System.Windows.Forms.Button
        Me.pTitle = New System.Windows.Forms.Panel
        Me.lblClose = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pCentre = New System.Windows.Forms.Panel
        Me.ttToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.pTitle.SuspendLayout()
        Me.pCentre.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.Location = New System.Drawing.Point(16, 19)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(96, 17)
        Me.lblTime.TabIndex = 0
        Me.lblTime.Text = "Show the note at:"
        '
        'cbHours
        '
        Me.cbHours.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbHours.Location = New System.Drawing.Point(128, 16)
        Me.cbHours.MaxDropDownItems = 12
        Me.cbHours.Name = "cbHours"
        Me.cbHours.Size = New System.Drawing.Size(48, 21)
        Me.cbHours.TabIndex = 1
        Me.ttToolTip.SetToolTip(Me.cbHours, "Hour")
        '
        'lblColon
        '
        Me.lblColon.AutoSize = True
        Me.lblColon.Location = New System.Drawing.Point(179, 19)
        Me.lblColon.Name = "lblColon"
        Me.lblColon.Size = New System.Drawing.Size(8, 17)
        Me.lblColon.TabIndex = 2
        Me.lblColon.Text = ":"
        '
        'cbMinutes
        '
        Me.cbMinutes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMinutes.Location = New System.Drawing.Point(190, 16)
        Me.cbMinutes.MaxDropDownItems = 12
        Me.cbMinutes.Name = "cbMinutes"
        Me.cbMinutes.Size = New System.Drawing.Size(48, 21)
        Me.cbMinutes.TabIndex = 3
        Me.ttToolTip.SetToolTip(Me.cbMinutes, "Minute")
        '
        'chkEnableFlashing
        '
        Me.chkEnableFlashing.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkEnableFlashing.Location = New System.Drawing.Point(16, 44)
        Me.chkEnableFlashing.Name = "chkEnableFlashing"
        Me.chkEnableFlashing.Size = New System.Drawing.Size(256, 20)
        Me.chkEnableFlashing.TabIndex = 4
        Me.chkEnableFlashing.Text = "&Flash the note when it is shown"
        '
        'chkEnableFunction
        '
        Me.chkEnableFunction.Checked = True
        Me.chkEnableFunction.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableFunction.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkEnableFunction.Location = New System.Drawing.Point(16, 66)
        Me.chkEnableFunction.Name = "chkEnableFunction"
        Me.chkEnableFunction.Size = New System.Drawing.Size(256, 20)
        Me.chkEnableFunction.TabIndex = 5
        Me.chkEnableFunction.Text = "&Enable show time"
        '
        'bClose
        '
        Me.bClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bClose.Location = New System.Drawing.Point(200, 96)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(72, 24)
        Me.bClose.TabIndex = 7
        Me.bClose.Text = "&Close"
        '
        'bSave
        '
        Me.bSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bSave.Location = New System.Drawing.Point(120, 96)
        Me.bSave.Name = "bSave"
        Me.bSave.Size = New System.Drawing.Size(72, 24)
        Me.bSave.TabIndex = 6
        Me.bSave.Text = "&Save »"
        '
        'pTitle
        '
        Me.pTitle.BackColor = System.Drawing.Color.BurlyWood
        Me.pTitle.Controls.Add(Me.lblClose)
        Me.pTitle.Controls.Add(Me.lblTitle)
        Me.pTitle.Location = New System.Drawing.Point(0, 0)
        Me.pTitle.Name = "pTitle"
        Me.pTitle.Size = New System.Drawing.Size(288, 32)
        Me.pTitle.TabIndex = 8
        '
        'lblClose
        '
        Me.lblClose.AutoSize = True
        Me.lblClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClose.Location = New System.Drawing.Point(268, 8)
        Me.lblClose.Name = "lblClose"
        Me.lblClose.Size = New System.Drawing.Size(14, 13)
        Me.lblClose.TabIndex = 1
        Me.lblClose.Text = "X"
        Me.ttToolTip.SetToolTip(Me.lblClose, "Close")
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(8, 8)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Show Time"
        '
        'pCentre
        '
        Me.pCentre.BackColor = System.Drawing.Color.Wheat
        Me.pCentre.Controls.Add(Me.lblTime)
        Me.pCentre.Controls.Add(Me.cbHours)
        Me.pCentre.Controls.Add(Me.lblColon)
        Me.pCentre.Controls.Add(Me.cbMinutes)
        Me.pCentre.Controls.Add(Me.chkEnableFlashing)
        Me.pCentre.Controls.Add(Me.chkEnableFunction)
        Me.pCentre.Controls.Add(Me.bSave)
        Me.pCentre.Controls.Add(Me.bClose)
        Me.pCentre.Location = New System.Drawing.Point(0, 32)
        Me.pCentre.Name = "pCentre"
        Me.pCentre.Size = New System.Drawing.Size(288, 136)
        Me.pCentre.TabIndex = 9
        '
        'ttToolTip
        '
        Me.ttToolTip.ShowAlways = True
        '
        'FrmSetTime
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
        Me.Name = "FrmSetTime"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Show Time"
        Me.pTitle.ResumeLayout(False)
        Me.pTitle.PerformLayout()
        Me.pCentre.ResumeLayout(False)
        Me.pCentre.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class

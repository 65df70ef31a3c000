Partial Class FrmExit

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pTitle As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pCentre As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CtlWidthLine1 As PinNotes.ctlWidthLine
    Friend WithEvents CtlWidthLine2 As PinNotes.ctlWidthLine
    Friend WithEvents bNo As System.Windows.Forms.Button
    Friend WithEvents bYes As System.Windows.Forms.Button
    Friend WithEvents bBack As System.Windows.Forms.Button
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents lblShown As System.Windows.Forms.Label
    Friend WithEvents lblHidden As System.Windows.Forms.Label
    Friend WithEvents chkSetting As System.Windows.Forms.CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.pTitle = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pCentre = New System.Windows.Forms.Panel()
        Me.bBack = New System.Windows.Forms.Button()
        Me.bYes = New System.Windows.Forms.Button()
        Me.bNo = New System.Windows.Forms.Button()
        Me.CtlWidthLine2 = New PinNotes.ctlWidthLine()
        Me.CtlWidthLine1 = New PinNotes.ctlWidthLine()
        Me.chkSetting = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblHidden = New System.Windows.Forms.Label()
        Me.lblShown = New System.Windows.Forms.Label()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pTitle.SuspendLayout()
        Me.pCentre.SuspendLayout()
        Me.SuspendLayout()
        '
        'pTitle
        '
        Me.pTitle.BackColor = System.Drawing.Color.BurlyWood
        Me.pTitle.Controls.Add(Me.lblTitle)
        Me.pTitle.Location = New System.Drawing.Point(0, 0)
        Me.pTitle.Name = "pTitle"
        Me.pTitle.Size = New System.Drawing.Size(384, 32)
        Me.pTitle.TabIndex = 45
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(8, 8)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(158, 17)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Exit PinNotes Confirmation"
        '
        'pCentre
        '
        Me.pCentre.BackColor = System.Drawing.Color.Wheat
        Me.pCentre.Controls.Add(Me.bBack)
        Me.pCentre.Controls.Add(Me.bYes)
        Me.pCentre.Controls.Add(Me.bNo)
        Me.pCentre.Controls.Add(Me.CtlWidthLine2)
        Me.pCentre.Controls.Add(Me.CtlWidthLine1)
        Me.pCentre.Controls.Add(Me.chkSetting)
        Me.pCentre.Controls.Add(Me.Label8)
        Me.pCentre.Controls.Add(Me.lblHidden)
        Me.pCentre.Controls.Add(Me.lblShown)
        Me.pCentre.Controls.Add(Me.lblNotes)
        Me.pCentre.Controls.Add(Me.Label4)
        Me.pCentre.Controls.Add(Me.Label3)
        Me.pCentre.Controls.Add(Me.Label2)
        Me.pCentre.Controls.Add(Me.Label1)
        Me.pCentre.Location = New System.Drawing.Point(0, 32)
        Me.pCentre.Name = "pCentre"
        Me.pCentre.Size = New System.Drawing.Size(384, 248)
        Me.pCentre.TabIndex = 46
        '
        'bBack
        '
        Me.bBack.Enabled = False
        Me.bBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bBack.Location = New System.Drawing.Point(136, 208)
        Me.bBack.Name = "bBack"
        Me.bBack.Size = New System.Drawing.Size(75, 24)
        Me.bBack.TabIndex = 2
        Me.bBack.Text = "« &Back"
        '
        'bYes
        '
        Me.bYes.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.bYes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bYes.Location = New System.Drawing.Point(216, 208)
        Me.bYes.Name = "bYes"
        Me.bYes.Size = New System.Drawing.Size(75, 24)
        Me.bYes.TabIndex = 0
        Me.bYes.Text = "&Yes »"
        '
        'bNo
        '
        Me.bNo.DialogResult = System.Windows.Forms.DialogResult.No
        Me.bNo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bNo.Location = New System.Drawing.Point(296, 208)
        Me.bNo.Name = "bNo"
        Me.bNo.Size = New System.Drawing.Size(75, 24)
        Me.bNo.TabIndex = 1
        Me.bNo.Text = "&No"
        '
        'CtlWidthLine2
        '
        Me.CtlWidthLine2.Location = New System.Drawing.Point(16, 184)
        Me.CtlWidthLine2.Name = "CtlWidthLine2"
        Me.CtlWidthLine2.Size = New System.Drawing.Size(352, 16)
        Me.CtlWidthLine2.TabIndex = 10
        Me.CtlWidthLine2.TabStop = False
        '
        'CtlWidthLine1
        '
        Me.CtlWidthLine1.Location = New System.Drawing.Point(16, 144)
        Me.CtlWidthLine1.Name = "CtlWidthLine1"
        Me.CtlWidthLine1.Size = New System.Drawing.Size(352, 16)
        Me.CtlWidthLine1.TabIndex = 9
        Me.CtlWidthLine1.TabStop = False
        '
        'chkSetting
        '
        Me.chkSetting.Checked = True
        Me.chkSetting.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSetting.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkSetting.Location = New System.Drawing.Point(16, 160)
        Me.chkSetting.Name = "chkSetting"
        Me.chkSetting.Size = New System.Drawing.Size(328, 16)
        Me.chkSetting.TabIndex = 3
        Me.chkSetting.Text = "Always show this message before closing PinNotes..."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(204, 17)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Are you sure to want to close PinNotes?"
        '
        'lblHidden
        '
        Me.lblHidden.AutoSize = True
        Me.lblHidden.Location = New System.Drawing.Point(136, 88)
        Me.lblHidden.Name = "lblHidden"
        Me.lblHidden.Size = New System.Drawing.Size(30, 17)
        Me.lblHidden.TabIndex = 6
        Me.lblHidden.Text = "None"
        '
        'lblShown
        '
        Me.lblShown.AutoSize = True
        Me.lblShown.Location = New System.Drawing.Point(136, 72)
        Me.lblShown.Name = "lblShown"
        Me.lblShown.Size = New System.Drawing.Size(30, 17)
        Me.lblShown.TabIndex = 5
        Me.lblShown.Text = "None"
        '
        'lblNotes
        '
        Me.lblNotes.AutoSize = True
        Me.lblNotes.Location = New System.Drawing.Point(136, 56)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(30, 17)
        Me.lblNotes.TabIndex = 4
        Me.lblNotes.Text = "None"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(32, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 17)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Hidden:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(32, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Shown:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(32, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Notes Open:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(352, 32)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "PinNotes has detected that you currently have notes open.  Closing PinNotes will c" & _
        "ause you to loose any notes that have not been saved."
        '
        'FrmExit
        '
        Me.AcceptButton = Me.bYes
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.CancelButton = Me.bNo
        Me.ClientSize = New System.Drawing.Size(384, 280)
        Me.Controls.Add(Me.pTitle)
        Me.Controls.Add(Me.pCentre)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmExit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Exit PinNotes Confirmation"
        Me.pTitle.ResumeLayout(False)
        Me.pCentre.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

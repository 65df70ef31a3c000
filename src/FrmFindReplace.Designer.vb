Partial Public Class FrmFindReplace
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents ttToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents pTitle As System.Windows.Forms.Panel
    Friend WithEvents picClose As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pCentre As System.Windows.Forms.Panel
    Friend WithEvents chkCloseWindow As System.Windows.Forms.CheckBox
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents bReplaceAll As System.Windows.Forms.Button
    Friend WithEvents bReplace As System.Windows.Forms.Button
    Friend WithEvents bFindNext As System.Windows.Forms.Button
    Friend WithEvents bFind As System.Windows.Forms.Button
    Friend WithEvents chkMatchCase As System.Windows.Forms.CheckBox
    Friend WithEvents cbReplace As System.Windows.Forms.ComboBox
    Friend WithEvents cbFind As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFindReplace))
        Me.pTitle = New System.Windows.Forms.Panel()
        Me.picClose = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pCentre = New System.Windows.Forms.Panel()
        Me.chkCloseWindow = New System.Windows.Forms.CheckBox()
        Me.bClose = New System.Windows.Forms.Button()
        Me.bReplaceAll = New System.Windows.Forms.Button()
        Me.bReplace = New System.Windows.Forms.Button()
        Me.bFindNext = New System.Windows.Forms.Button()
        Me.bFind = New System.Windows.Forms.Button()
        Me.chkMatchCase = New System.Windows.Forms.CheckBox()
        Me.cbReplace = New System.Windows.Forms.ComboBox()
        Me.cbFind = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ttToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.pTitle.SuspendLayout()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pCentre.SuspendLayout()
        Me.SuspendLayout()
        '
        'pTitle
        '
        Me.pTitle.BackColor = System.Drawing.Color.BurlyWood
        Me.pTitle.Controls.Add(Me.picClose)
        Me.pTitle.Controls.Add(Me.lblTitle)
        Me.pTitle.Location = New System.Drawing.Point(0, 0)
        Me.pTitle.Name = "pTitle"
        Me.pTitle.Size = New System.Drawing.Size(424, 32)
        Me.pTitle.TabIndex = 9
        '
        'picClose
        '
        Me.picClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picClose.Image = CType(resources.GetObject("picClose.Image"), System.Drawing.Image)
        Me.picClose.Location = New System.Drawing.Point(405, 8)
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
        Me.lblTitle.Size = New System.Drawing.Size(103, 13)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Find And Replace"
        '
        'pCentre
        '
        Me.pCentre.BackColor = System.Drawing.Color.Wheat
        Me.pCentre.Controls.Add(Me.chkCloseWindow)
        Me.pCentre.Controls.Add(Me.bClose)
        Me.pCentre.Controls.Add(Me.bReplaceAll)
        Me.pCentre.Controls.Add(Me.bReplace)
        Me.pCentre.Controls.Add(Me.bFindNext)
        Me.pCentre.Controls.Add(Me.bFind)
        Me.pCentre.Controls.Add(Me.chkMatchCase)
        Me.pCentre.Controls.Add(Me.cbReplace)
        Me.pCentre.Controls.Add(Me.cbFind)
        Me.pCentre.Controls.Add(Me.Label2)
        Me.pCentre.Controls.Add(Me.Label1)
        Me.pCentre.Location = New System.Drawing.Point(0, 32)
        Me.pCentre.Name = "pCentre"
        Me.pCentre.Size = New System.Drawing.Size(424, 152)
        Me.pCentre.TabIndex = 10
        '
        'chkCloseWindow
        '
        Me.chkCloseWindow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkCloseWindow.Location = New System.Drawing.Point(80, 80)
        Me.chkCloseWindow.Name = "chkCloseWindow"
        Me.chkCloseWindow.Size = New System.Drawing.Size(240, 16)
        Me.chkCloseWindow.TabIndex = 14
        Me.chkCloseWindow.Text = "Close window after the text is found..."
        '
        'bClose
        '
        Me.bClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bClose.Location = New System.Drawing.Point(336, 112)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(72, 21)
        Me.bClose.TabIndex = 19
        Me.bClose.Text = "&Close"
        '
        'bReplaceAll
        '
        Me.bReplaceAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bReplaceAll.Location = New System.Drawing.Point(336, 88)
        Me.bReplaceAll.Name = "bReplaceAll"
        Me.bReplaceAll.Size = New System.Drawing.Size(72, 21)
        Me.bReplaceAll.TabIndex = 18
        Me.bReplaceAll.Text = "Replace &All"
        '
        'bReplace
        '
        Me.bReplace.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bReplace.Location = New System.Drawing.Point(336, 64)
        Me.bReplace.Name = "bReplace"
        Me.bReplace.Size = New System.Drawing.Size(72, 21)
        Me.bReplace.TabIndex = 17
        Me.bReplace.Text = "&Replace"
        '
        'bFindNext
        '
        Me.bFindNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bFindNext.Location = New System.Drawing.Point(336, 40)
        Me.bFindNext.Name = "bFindNext"
        Me.bFindNext.Size = New System.Drawing.Size(72, 21)
        Me.bFindNext.TabIndex = 16
        Me.bFindNext.Text = "Find Ne&xt"
        '
        'bFind
        '
        Me.bFind.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bFind.Location = New System.Drawing.Point(336, 16)
        Me.bFind.Name = "bFind"
        Me.bFind.Size = New System.Drawing.Size(72, 21)
        Me.bFind.TabIndex = 15
        Me.bFind.Text = "&Find"
        '
        'chkMatchCase
        '
        Me.chkMatchCase.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkMatchCase.Location = New System.Drawing.Point(80, 64)
        Me.chkMatchCase.Name = "chkMatchCase"
        Me.chkMatchCase.Size = New System.Drawing.Size(240, 16)
        Me.chkMatchCase.TabIndex = 13
        Me.chkMatchCase.Text = "Match case when searching..."
        '
        'cbReplace
        '
        Me.cbReplace.Location = New System.Drawing.Point(80, 40)
        Me.cbReplace.Name = "cbReplace"
        Me.cbReplace.Size = New System.Drawing.Size(240, 21)
        Me.cbReplace.TabIndex = 11
        '
        'cbFind
        '
        Me.cbFind.Location = New System.Drawing.Point(80, 16)
        Me.cbFind.Name = "cbFind"
        Me.cbFind.Size = New System.Drawing.Size(240, 21)
        Me.cbFind.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Replace:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Find:"
        '
        'ttToolTip
        '
        Me.ttToolTip.IsBalloon = True
        Me.ttToolTip.ShowAlways = True
        Me.ttToolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ttToolTip.ToolTipTitle = "Window:"
        '
        'FrmFindReplace
        '
        Me.AcceptButton = Me.bFind
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.CancelButton = Me.bClose
        Me.ClientSize = New System.Drawing.Size(424, 184)
        Me.ControlBox = False
        Me.Controls.Add(Me.pTitle)
        Me.Controls.Add(Me.pCentre)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmFindReplace"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Find And Replace"
        Me.pTitle.ResumeLayout(False)
        Me.pTitle.PerformLayout()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pCentre.ResumeLayout(False)
        Me.pCentre.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class

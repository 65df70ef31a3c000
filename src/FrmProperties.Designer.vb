Partial Class FrmProperties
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

    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents chHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstvInfo As System.Windows.Forms.ListView
    Friend WithEvents pTitle As System.Windows.Forms.Panel
    Friend WithEvents picClose As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pCentre As System.Windows.Forms.Panel
    Friend WithEvents ttToolTip As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmProperties))
        Me.bClose = New System.Windows.Forms.Button()
        Me.lstvInfo = New System.Windows.Forms.ListView()
        Me.chHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.chHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.pTitle = New System.Windows.Forms.Panel()
        Me.picClose = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pCentre = New System.Windows.Forms.Panel()
        Me.ttToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.pTitle.SuspendLayout()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pCentre.SuspendLayout()
        Me.SuspendLayout()
        '
        'bClose
        '
        Me.bClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bClose.Location = New System.Drawing.Point(247, 168)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(64, 24)
        Me.bClose.TabIndex = 16
        Me.bClose.Text = "&Close"
        '
        'lstvInfo
        '
        Me.lstvInfo.AutoArrange = False
        Me.lstvInfo.BackColor = System.Drawing.Color.Wheat
        Me.lstvInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstvInfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chHeader1, Me.chHeader2})
        Me.lstvInfo.FullRowSelect = True
        Me.lstvInfo.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstvInfo.HideSelection = False
        Me.lstvInfo.Location = New System.Drawing.Point(8, 8)
        Me.lstvInfo.MultiSelect = False
        Me.lstvInfo.Name = "lstvInfo"
        Me.lstvInfo.Size = New System.Drawing.Size(304, 152)
        Me.lstvInfo.TabIndex = 29
        Me.lstvInfo.TabStop = False
        Me.lstvInfo.UseCompatibleStateImageBehavior = False
        Me.lstvInfo.View = System.Windows.Forms.View.Details
        '
        'chHeader1
        '
        Me.chHeader1.Text = "Type:"
        Me.chHeader1.Width = 210
        '
        'chHeader2
        '
        Me.chHeader2.Text = "Count:"
        Me.chHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chHeader2.Width = 80
        '
        'pTitle
        '
        Me.pTitle.BackColor = System.Drawing.Color.BurlyWood
        Me.pTitle.Controls.Add(Me.picClose)
        Me.pTitle.Controls.Add(Me.lblTitle)
        Me.pTitle.Location = New System.Drawing.Point(0, 0)
        Me.pTitle.Name = "pTitle"
        Me.pTitle.Size = New System.Drawing.Size(320, 32)
        Me.pTitle.TabIndex = 34
        '
        'picClose
        '
        Me.picClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picClose.Image = CType(resources.GetObject("picClose.Image"), System.Drawing.Image)
        Me.picClose.Location = New System.Drawing.Point(301, 8)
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
        Me.lblTitle.Size = New System.Drawing.Size(95, 13)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Note Properties"
        '
        'pCentre
        '
        Me.pCentre.BackColor = System.Drawing.Color.Wheat
        Me.pCentre.Controls.Add(Me.lstvInfo)
        Me.pCentre.Controls.Add(Me.bClose)
        Me.pCentre.Location = New System.Drawing.Point(0, 32)
        Me.pCentre.Name = "pCentre"
        Me.pCentre.Size = New System.Drawing.Size(320, 200)
        Me.pCentre.TabIndex = 35
        '
        'ttToolTip
        '
        Me.ttToolTip.IsBalloon = True
        Me.ttToolTip.ShowAlways = True
        Me.ttToolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ttToolTip.ToolTipTitle = "Window:"
        '
        'FrmProperties
        '
        Me.AcceptButton = Me.bClose
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.CancelButton = Me.bClose
        Me.ClientSize = New System.Drawing.Size(320, 232)
        Me.ControlBox = False
        Me.Controls.Add(Me.pTitle)
        Me.Controls.Add(Me.pCentre)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmProperties"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Note Properties"
        Me.pTitle.ResumeLayout(False)
        Me.pTitle.PerformLayout()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pCentre.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

Namespace GPSTracker
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSystemSettings
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSystemSettings))
        Me.labPort = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btSave = New System.Windows.Forms.ToolStripButton()
        Me.btQuit = New System.Windows.Forms.ToolStripButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.txtPort = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cobServer = New System.Windows.Forms.ComboBox()
        Me.labServer = New System.Windows.Forms.Label()
        Me.labTitle = New System.Windows.Forms.ToolStripLabel()
        Me.tbMain = New System.Windows.Forms.ToolStrip()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtEmailPassword = New System.Windows.Forms.TextBox()
        Me.labEmailPassword = New System.Windows.Forms.Label()
        Me.txtEmailID = New System.Windows.Forms.TextBox()
        Me.labEmailID = New System.Windows.Forms.Label()
        Me.txtEmailServer = New System.Windows.Forms.TextBox()
        Me.labEmailServer = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.tbMain.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'labPort
        '
        Me.labPort.Location = New System.Drawing.Point(8, 61)
        Me.labPort.Name = "labPort"
        Me.labPort.Size = New System.Drawing.Size(101, 22)
        Me.labPort.TabIndex = 62
        Me.labPort.Text = "端口号:"
        Me.labPort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "JPG|*.jpg|GIF|*.gif|Bmp|*.bmp|PNG|*.PNG"
        Me.OpenFileDialog1.ReadOnlyChecked = True
        Me.OpenFileDialog1.RestoreDirectory = True
        Me.OpenFileDialog1.Title = "请选择图片"
        '
        'btSave
        '
        Me.btSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btSave.Image = CType(resources.GetObject("btSave.Image"), System.Drawing.Image)
        Me.btSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSave.Name = "btSave"
        Me.btSave.Size = New System.Drawing.Size(76, 27)
        Me.btSave.Text = "保存资料"
        '
        'btQuit
        '
        Me.btQuit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btQuit.Image = CType(resources.GetObject("btQuit.Image"), System.Drawing.Image)
        Me.btQuit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btQuit.Name = "btQuit"
        Me.btQuit.Size = New System.Drawing.Size(76, 27)
        Me.btQuit.Text = "关闭退出"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Group.png")
        Me.ImageList1.Images.SetKeyName(1, "calendar_edit.png")
        Me.ImageList1.Images.SetKeyName(2, "ipod_sound.png")
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(115, 59)
        Me.txtPort.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.txtPort.MaxLength = 5
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(65, 23)
        Me.txtPort.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cobServer)
        Me.GroupBox1.Controls.Add(Me.txtPort)
        Me.GroupBox1.Controls.Add(Me.labServer)
        Me.GroupBox1.Controls.Add(Me.labPort)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 39)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(351, 101)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GPS设置"
        '
        'cobServer
        '
        Me.cobServer.FormattingEnabled = True
        Me.cobServer.Location = New System.Drawing.Point(115, 24)
        Me.cobServer.Name = "cobServer"
        Me.cobServer.Size = New System.Drawing.Size(208, 25)
        Me.cobServer.TabIndex = 0
        '
        'labServer
        '
        Me.labServer.Location = New System.Drawing.Point(5, 28)
        Me.labServer.Name = "labServer"
        Me.labServer.Size = New System.Drawing.Size(104, 22)
        Me.labServer.TabIndex = 61
        Me.labServer.Text = "服务器IP地址:"
        Me.labServer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labTitle
        '
        Me.labTitle.BackColor = System.Drawing.Color.Transparent
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(107, 27)
        Me.labTitle.Text = "当前位置:系统设置"
        '
        'tbMain
        '
        Me.tbMain.AutoSize = False
        Me.tbMain.BackgroundImage = My.Resources.Resources.ToolBar_bg
        Me.tbMain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tbMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tbMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btQuit, Me.btSave, Me.labTitle})
        Me.tbMain.Location = New System.Drawing.Point(0, 0)
        Me.tbMain.Name = "tbMain"
        Me.tbMain.Padding = New System.Windows.Forms.Padding(14, 2, 14, 2)
        Me.tbMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tbMain.Size = New System.Drawing.Size(377, 34)
        Me.tbMain.TabIndex = 5
        Me.tbMain.Text = "ToolStrip1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.txtEmailPassword)
        Me.GroupBox2.Controls.Add(Me.labEmailPassword)
        Me.GroupBox2.Controls.Add(Me.txtEmailID)
        Me.GroupBox2.Controls.Add(Me.labEmailID)
        Me.GroupBox2.Controls.Add(Me.txtEmailServer)
        Me.GroupBox2.Controls.Add(Me.labEmailServer)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 148)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(349, 121)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Email"
        '
        'txtEmailPassword
        '
        Me.txtEmailPassword.Location = New System.Drawing.Point(117, 77)
        Me.txtEmailPassword.MaxLength = 50
        Me.txtEmailPassword.Name = "txtEmailPassword"
        Me.txtEmailPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtEmailPassword.Size = New System.Drawing.Size(204, 23)
        Me.txtEmailPassword.TabIndex = 4
        '
        'labEmailPassword
        '
        Me.labEmailPassword.Location = New System.Drawing.Point(6, 77)
        Me.labEmailPassword.Name = "labEmailPassword"
        Me.labEmailPassword.Size = New System.Drawing.Size(104, 22)
        Me.labEmailPassword.TabIndex = 66
        Me.labEmailPassword.Text = "Password:"
        Me.labEmailPassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEmailID
        '
        Me.txtEmailID.Location = New System.Drawing.Point(117, 48)
        Me.txtEmailID.MaxLength = 50
        Me.txtEmailID.Name = "txtEmailID"
        Me.txtEmailID.Size = New System.Drawing.Size(204, 23)
        Me.txtEmailID.TabIndex = 3
        '
        'labEmailID
        '
        Me.labEmailID.Location = New System.Drawing.Point(6, 48)
        Me.labEmailID.Name = "labEmailID"
        Me.labEmailID.Size = New System.Drawing.Size(104, 22)
        Me.labEmailID.TabIndex = 64
        Me.labEmailID.Text = "ID:"
        Me.labEmailID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEmailServer
        '
        Me.txtEmailServer.Location = New System.Drawing.Point(117, 19)
        Me.txtEmailServer.MaxLength = 50
        Me.txtEmailServer.Name = "txtEmailServer"
        Me.txtEmailServer.Size = New System.Drawing.Size(204, 23)
        Me.txtEmailServer.TabIndex = 2
        '
        'labEmailServer
        '
        Me.labEmailServer.Location = New System.Drawing.Point(6, 19)
        Me.labEmailServer.Name = "labEmailServer"
        Me.labEmailServer.Size = New System.Drawing.Size(104, 22)
        Me.labEmailServer.TabIndex = 62
        Me.labEmailServer.Text = "SMTP:"
        Me.labEmailServer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmSystemSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(377, 281)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tbMain)
        Me.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSystemSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "系统设置"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tbMain.ResumeLayout(False)
        Me.tbMain.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents labPort As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents labServer As System.Windows.Forms.Label
    Friend WithEvents labTitle As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tbMain As System.Windows.Forms.ToolStrip
    Friend WithEvents cobServer As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtEmailPassword As System.Windows.Forms.TextBox
    Friend WithEvents labEmailPassword As System.Windows.Forms.Label
    Friend WithEvents txtEmailID As System.Windows.Forms.TextBox
    Friend WithEvents labEmailID As System.Windows.Forms.Label
    Friend WithEvents txtEmailServer As System.Windows.Forms.TextBox
    Friend WithEvents labEmailServer As System.Windows.Forms.Label
End Class
End Namespace

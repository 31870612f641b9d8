Namespace GPSTracker
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserDetail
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUserDetail))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.labPassword = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtRemark = New System.Windows.Forms.TextBox
        Me.labRemark = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.labName = New System.Windows.Forms.Label
        Me.txtUserID = New System.Windows.Forms.TextBox
        Me.labUserID = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.labFunction = New System.Windows.Forms.Label
        Me.labModule = New System.Windows.Forms.Label
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.chkSelectAll = New System.Windows.Forms.CheckBox
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.tbMain = New System.Windows.Forms.ToolStrip
        Me.btQuit = New System.Windows.Forms.ToolStripButton
        Me.btSave = New System.Windows.Forms.ToolStripButton
        Me.labTitle = New System.Windows.Forms.ToolStripLabel
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.tbMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.ImageList = Me.ImageList1
        Me.TabControl1.ItemSize = New System.Drawing.Size(60, 22)
        Me.TabControl1.Location = New System.Drawing.Point(14, 45)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(8, 3)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(666, 483)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.labPassword)
        Me.TabPage1.Controls.Add(Me.txtPassword)
        Me.TabPage1.Controls.Add(Me.txtRemark)
        Me.TabPage1.Controls.Add(Me.labRemark)
        Me.TabPage1.Controls.Add(Me.txtName)
        Me.TabPage1.Controls.Add(Me.labName)
        Me.TabPage1.Controls.Add(Me.txtUserID)
        Me.TabPage1.Controls.Add(Me.labUserID)
        Me.TabPage1.ImageIndex = 1
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.TabPage1.Size = New System.Drawing.Size(658, 453)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "基本资料"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'labPassword
        '
        Me.labPassword.Location = New System.Drawing.Point(-21, 95)
        Me.labPassword.Name = "labPassword"
        Me.labPassword.Size = New System.Drawing.Size(117, 20)
        Me.labPassword.TabIndex = 13
        Me.labPassword.Text = "用户密码:"
        Me.labPassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPassword
        '
        Me.txtPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassword.Location = New System.Drawing.Point(100, 94)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.txtPassword.MaxLength = 200
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(543, 23)
        Me.txtPassword.TabIndex = 12
        '
        'txtRemark
        '
        Me.txtRemark.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRemark.Location = New System.Drawing.Point(100, 138)
        Me.txtRemark.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtRemark.Size = New System.Drawing.Size(543, 293)
        Me.txtRemark.TabIndex = 11
        '
        'labRemark
        '
        Me.labRemark.Location = New System.Drawing.Point(-21, 139)
        Me.labRemark.Name = "labRemark"
        Me.labRemark.Size = New System.Drawing.Size(117, 20)
        Me.labRemark.TabIndex = 10
        Me.labRemark.Text = "备注说明:"
        Me.labRemark.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.Location = New System.Drawing.Point(100, 59)
        Me.txtName.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.txtName.MaxLength = 200
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(543, 23)
        Me.txtName.TabIndex = 3
        '
        'labName
        '
        Me.labName.ForeColor = System.Drawing.Color.Blue
        Me.labName.Location = New System.Drawing.Point(-21, 60)
        Me.labName.Name = "labName"
        Me.labName.Size = New System.Drawing.Size(117, 20)
        Me.labName.TabIndex = 2
        Me.labName.Text = "名称:"
        Me.labName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUserID
        '
        Me.txtUserID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUserID.Location = New System.Drawing.Point(100, 24)
        Me.txtUserID.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.txtUserID.MaxLength = 50
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(543, 23)
        Me.txtUserID.TabIndex = 1
        '
        'labUserID
        '
        Me.labUserID.ForeColor = System.Drawing.Color.Blue
        Me.labUserID.Location = New System.Drawing.Point(-21, 25)
        Me.labUserID.Name = "labUserID"
        Me.labUserID.Size = New System.Drawing.Size(117, 20)
        Me.labUserID.TabIndex = 0
        Me.labUserID.Text = "用户编号:"
        Me.labUserID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.labFunction)
        Me.TabPage2.Controls.Add(Me.labModule)
        Me.TabPage2.Controls.Add(Me.TreeView1)
        Me.TabPage2.Controls.Add(Me.chkSelectAll)
        Me.TabPage2.Controls.Add(Me.ListView1)
        Me.TabPage2.ImageIndex = 0
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(658, 453)
        Me.TabPage2.TabIndex = 2
        Me.TabPage2.Text = "用户权限"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'labFunction
        '
        Me.labFunction.AutoSize = True
        Me.labFunction.Location = New System.Drawing.Point(320, 18)
        Me.labFunction.Name = "labFunction"
        Me.labFunction.Size = New System.Drawing.Size(59, 17)
        Me.labFunction.TabIndex = 38
        Me.labFunction.Text = "功能列表:"
        Me.labFunction.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labModule
        '
        Me.labModule.AutoSize = True
        Me.labModule.Location = New System.Drawing.Point(10, 18)
        Me.labModule.Name = "labModule"
        Me.labModule.Size = New System.Drawing.Size(59, 17)
        Me.labModule.TabIndex = 37
        Me.labModule.Text = "模块列表:"
        Me.labModule.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.BackColor = System.Drawing.Color.White
        Me.TreeView1.FullRowSelect = True
        Me.TreeView1.HideSelection = False
        Me.TreeView1.ImageKey = "0000open.ICO"
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.ItemHeight = 18
        Me.TreeView1.Location = New System.Drawing.Point(13, 43)
        Me.TreeView1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 1
        Me.TreeView1.ShowNodeToolTips = True
        Me.TreeView1.Size = New System.Drawing.Size(304, 361)
        Me.TreeView1.TabIndex = 36
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "lock.png")
        Me.ImageList1.Images.SetKeyName(1, "bookmark.png")
        '
        'chkSelectAll
        '
        Me.chkSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSelectAll.AutoSize = True
        Me.chkSelectAll.Location = New System.Drawing.Point(13, 414)
        Me.chkSelectAll.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Size = New System.Drawing.Size(123, 21)
        Me.chkSelectAll.TabIndex = 35
        Me.chkSelectAll.Text = "选择全部功能模块"
        Me.chkSelectAll.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Location = New System.Drawing.Point(323, 43)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(317, 361)
        Me.ListView1.TabIndex = 34
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.List
        '
        'tbMain
        '
        Me.tbMain.AutoSize = False
        Me.tbMain.BackgroundImage = Global.My.Resources.Resources.ToolBar_bg
        Me.tbMain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tbMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tbMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btQuit, Me.btSave, Me.labTitle})
        Me.tbMain.Location = New System.Drawing.Point(0, 0)
        Me.tbMain.Name = "tbMain"
        Me.tbMain.Padding = New System.Windows.Forms.Padding(12, 2, 15, 2)
        Me.tbMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tbMain.Size = New System.Drawing.Size(692, 34)
        Me.tbMain.TabIndex = 1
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
        'btSave
        '
        Me.btSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btSave.Image = CType(resources.GetObject("btSave.Image"), System.Drawing.Image)
        Me.btSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSave.Name = "btSave"
        Me.btSave.Size = New System.Drawing.Size(76, 27)
        Me.btSave.Text = "保存资料"
        '
        'labTitle
        '
        Me.labTitle.BackColor = System.Drawing.Color.Transparent
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(107, 27)
        Me.labTitle.Text = "当前位置:用户资料"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "JPG|*.jpg|GIF|*.gif|Bmp|*.bmp|PNG|*.PNG"
        Me.OpenFileDialog1.ReadOnlyChecked = True
        Me.OpenFileDialog1.RestoreDirectory = True
        Me.OpenFileDialog1.Title = "Select Picture"
        '
        'frmUserDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(692, 541)
        Me.Controls.Add(Me.tbMain)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUserDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "用户资料"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.tbMain.ResumeLayout(False)
        Me.tbMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tbMain As System.Windows.Forms.ToolStrip
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents labTitle As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents labRemark As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents labName As System.Windows.Forms.Label
    Friend WithEvents txtUserID As System.Windows.Forms.TextBox
    Friend WithEvents labUserID As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents chkSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents labModule As System.Windows.Forms.Label
    Friend WithEvents labFunction As System.Windows.Forms.Label
    Friend WithEvents labPassword As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
End Class
End Namespace

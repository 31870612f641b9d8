Namespace GPSTracker
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSystemLog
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSystemLog))
        Me.GridSystemLog = New System.Windows.Forms.DataGridView
        Me.Column6 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Column0 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.labTitle = New System.Windows.Forms.ToolStripLabel
        Me.btQuit = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.btClearSelect = New System.Windows.Forms.ToolStripButton
        Me.btSelectAll = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btRefresh = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btDelete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btSearch = New System.Windows.Forms.ToolStripButton
        Me.tbtxtKey = New System.Windows.Forms.ToolStripTextBox
        Me.labSearchDay = New System.Windows.Forms.ToolStripLabel
        CType(Me.GridSystemLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GridSystemLog
        '
        Me.GridSystemLog.AllowUserToAddRows = False
        Me.GridSystemLog.AllowUserToDeleteRows = False
        Me.GridSystemLog.AllowUserToResizeRows = False
        Me.GridSystemLog.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridSystemLog.ColumnHeadersHeight = 25
        Me.GridSystemLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GridSystemLog.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.Column0, Me.Column1, Me.Column2, Me.Column3, Me.Column5})
        Me.GridSystemLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridSystemLog.Location = New System.Drawing.Point(0, 34)
        Me.GridSystemLog.Margin = New System.Windows.Forms.Padding(0)
        Me.GridSystemLog.MultiSelect = False
        Me.GridSystemLog.Name = "GridSystemLog"
        Me.GridSystemLog.ReadOnly = True
        Me.GridSystemLog.RowHeadersWidth = 25
        Me.GridSystemLog.RowTemplate.Height = 25
        Me.GridSystemLog.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridSystemLog.Size = New System.Drawing.Size(782, 542)
        Me.GridSystemLog.TabIndex = 19
        '
        'Column6
        '
        Me.Column6.FillWeight = 3.108808!
        Me.Column6.HeaderText = ""
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 30
        '
        'Column0
        '
        Me.Column0.HeaderText = "编号"
        Me.Column0.Name = "Column0"
        Me.Column0.ReadOnly = True
        Me.Column0.Visible = False
        Me.Column0.Width = 80
        '
        'Column1
        '
        Me.Column1.HeaderText = "日期时间"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 150
        '
        'Column2
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column2.HeaderText = "用户编号"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column3
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column3.HeaderText = "模块"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column5
        '
        Me.Column5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column5.FillWeight = 399.0925!
        Me.Column5.HeaderText = "备注说明"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.ToolBar_bg
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.labTitle, Me.btQuit, Me.ToolStripSeparator4, Me.btClearSelect, Me.btSelectAll, Me.ToolStripSeparator2, Me.btRefresh, Me.ToolStripSeparator3, Me.btDelete, Me.ToolStripSeparator1, Me.btSearch, Me.tbtxtKey, Me.labSearchDay})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 2, 1, 2)
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(782, 34)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 3
        '
        'labTitle
        '
        Me.labTitle.BackColor = System.Drawing.Color.Transparent
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.labTitle.Size = New System.Drawing.Size(117, 27)
        Me.labTitle.Text = "当前位置:报警记录"
        '
        'btQuit
        '
        Me.btQuit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btQuit.Image = CType(resources.GetObject("btQuit.Image"), System.Drawing.Image)
        Me.btQuit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btQuit.Name = "btQuit"
        Me.btQuit.Size = New System.Drawing.Size(52, 27)
        Me.btQuit.Text = "返回"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator4.AutoSize = False
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'btClearSelect
        '
        Me.btClearSelect.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btClearSelect.Image = CType(resources.GetObject("btClearSelect.Image"), System.Drawing.Image)
        Me.btClearSelect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btClearSelect.Name = "btClearSelect"
        Me.btClearSelect.Size = New System.Drawing.Size(76, 27)
        Me.btClearSelect.Text = "取消选择"
        '
        'btSelectAll
        '
        Me.btSelectAll.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btSelectAll.Image = CType(resources.GetObject("btSelectAll.Image"), System.Drawing.Image)
        Me.btSelectAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSelectAll.Name = "btSelectAll"
        Me.btSelectAll.Size = New System.Drawing.Size(76, 27)
        Me.btSelectAll.Text = "选择全部"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.AutoSize = False
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btRefresh
        '
        Me.btRefresh.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btRefresh.Image = CType(resources.GetObject("btRefresh.Image"), System.Drawing.Image)
        Me.btRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btRefresh.Name = "btRefresh"
        Me.btRefresh.Size = New System.Drawing.Size(52, 27)
        Me.btRefresh.Text = "刷新"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator3.AutoSize = False
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'btDelete
        '
        Me.btDelete.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btDelete.Image = CType(resources.GetObject("btDelete.Image"), System.Drawing.Image)
        Me.btDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btDelete.Name = "btDelete"
        Me.btDelete.Size = New System.Drawing.Size(52, 27)
        Me.btDelete.Text = "删除"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.AutoSize = False
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btSearch
        '
        Me.btSearch.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btSearch.Image = CType(resources.GetObject("btSearch.Image"), System.Drawing.Image)
        Me.btSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSearch.Name = "btSearch"
        Me.btSearch.Size = New System.Drawing.Size(52, 27)
        Me.btSearch.Text = "搜索"
        '
        'tbtxtKey
        '
        Me.tbtxtKey.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tbtxtKey.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbtxtKey.Name = "tbtxtKey"
        Me.tbtxtKey.Size = New System.Drawing.Size(30, 30)
        Me.tbtxtKey.Text = "0"
        Me.tbtxtKey.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labSearchDay
        '
        Me.labSearchDay.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.labSearchDay.BackColor = System.Drawing.Color.Transparent
        Me.labSearchDay.Name = "labSearchDay"
        Me.labSearchDay.Size = New System.Drawing.Size(59, 27)
        Me.labSearchDay.Text = "查找最近:"
        '
        'frmSystemLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(782, 576)
        Me.Controls.Add(Me.GridSystemLog)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Name = "frmSystemLog"
        Me.Text = "报警记录"
        CType(Me.GridSystemLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents labTitle As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents GridSystemLog As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btClearSelect As System.Windows.Forms.ToolStripButton
    Friend WithEvents btSelectAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents btSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtxtKey As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents labSearchDay As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace

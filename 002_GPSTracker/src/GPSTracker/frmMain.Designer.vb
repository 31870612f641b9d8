Namespace GPSTracker
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.menuSystem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSystemSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSystemLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuAddUser = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEditUser = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.labStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pbMain = New System.Windows.Forms.ToolStripProgressBar()
        Me.lvPoint = New System.Windows.Forms.ListView()
        Me.colPointID = New System.Windows.Forms.ColumnHeader()
        Me.colPointName = New System.Windows.Forms.ColumnHeader()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuSystem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(984, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'menuSystem
        '
        Me.menuSystem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuSystemSettings, Me.menuSystemLog, Me.menuAddUser, Me.menuEditUser, Me.menuExit})
        Me.menuSystem.Name = "menuSystem"
        Me.menuSystem.Text = "系统(&S)"
        '
        'menuSystemSettings
        '
        Me.menuSystemSettings.Name = "menuSystemSettings"
        Me.menuSystemSettings.Text = "系统设置"
        '
        'menuSystemLog
        '
        Me.menuSystemLog.Name = "menuSystemLog"
        Me.menuSystemLog.Text = "系统日志"
        '
        'menuAddUser
        '
        Me.menuAddUser.Name = "menuAddUser"
        Me.menuAddUser.Text = "新增用户"
        '
        'menuEditUser
        '
        Me.menuEditUser.Name = "menuEditUser"
        Me.menuEditUser.Text = "修改用户"
        '
        'menuExit
        '
        Me.menuExit.Name = "menuExit"
        Me.menuExit.Text = "退出(&X)"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.labStatus, Me.pbMain})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 640)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 22)
        Me.StatusStrip1.TabIndex = 1
        '
        'labStatus
        '
        Me.labStatus.Name = "labStatus"
        Me.labStatus.Spring = True
        Me.labStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pbMain
        '
        Me.pbMain.Name = "pbMain"
        Me.pbMain.Size = New System.Drawing.Size(200, 16)
        Me.pbMain.Visible = False
        '
        'lvPoint
        '
        Me.lvPoint.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colPointID, Me.colPointName})
        Me.lvPoint.Dock = System.Windows.Forms.DockStyle.Left
        Me.lvPoint.FullRowSelect = True
        Me.lvPoint.HideSelection = False
        Me.lvPoint.MultiSelect = False
        Me.lvPoint.Name = "lvPoint"
        Me.lvPoint.Size = New System.Drawing.Size(240, 616)
        Me.lvPoint.TabIndex = 2
        Me.lvPoint.View = System.Windows.Forms.View.Details
        '
        'colPointID
        '
        Me.colPointID.Width = 120
        '
        'colPointName
        '
        Me.colPointName.Width = 110
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 662)
        Me.Controls.Add(Me.lvPoint)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents menuSystem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuSystemSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuSystemLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuAddUser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuEditUser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents labStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pbMain As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents lvPoint As System.Windows.Forms.ListView
    Friend WithEvents colPointID As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPointName As System.Windows.Forms.ColumnHeader
End Class
End Namespace

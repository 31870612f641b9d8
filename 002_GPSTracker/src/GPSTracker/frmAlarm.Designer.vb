Namespace GPSTracker
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlarm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAlarm))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.labPointName = New System.Windows.Forms.Label
        Me.labDateTime = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtAlarmInfo = New System.Windows.Forms.TextBox
        Me.picAlarmImage = New System.Windows.Forms.PictureBox
        Me.btOK = New System.Windows.Forms.Button
        Me.btShowPoint = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAlarmImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.ItemSize = New System.Drawing.Size(60, 20)
        Me.TabControl1.Location = New System.Drawing.Point(8, 11)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(521, 420)
        Me.TabControl1.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.labPointName)
        Me.TabPage1.Controls.Add(Me.labDateTime)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.txtAlarmInfo)
        Me.TabPage1.Controls.Add(Me.picAlarmImage)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(513, 392)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "报警信息"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'labPointName
        '
        Me.labPointName.AutoSize = True
        Me.labPointName.Location = New System.Drawing.Point(53, 18)
        Me.labPointName.Name = "labPointName"
        Me.labPointName.Size = New System.Drawing.Size(0, 17)
        Me.labPointName.TabIndex = 25
        Me.labPointName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labDateTime
        '
        Me.labDateTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labDateTime.Location = New System.Drawing.Point(370, 19)
        Me.labDateTime.Name = "labDateTime"
        Me.labDateTime.Size = New System.Drawing.Size(127, 14)
        Me.labDateTime.TabIndex = 24
        Me.labDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(15, 8)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'txtAlarmInfo
        '
        Me.txtAlarmInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAlarmInfo.Location = New System.Drawing.Point(15, 52)
        Me.txtAlarmInfo.Multiline = True
        Me.txtAlarmInfo.Name = "txtAlarmInfo"
        Me.txtAlarmInfo.ReadOnly = True
        Me.txtAlarmInfo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtAlarmInfo.Size = New System.Drawing.Size(482, 315)
        Me.txtAlarmInfo.TabIndex = 4
        '
        'picAlarmImage
        '
        Me.picAlarmImage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picAlarmImage.Location = New System.Drawing.Point(16, 52)
        Me.picAlarmImage.Name = "picAlarmImage"
        Me.picAlarmImage.Size = New System.Drawing.Size(481, 322)
        Me.picAlarmImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picAlarmImage.TabIndex = 26
        Me.picAlarmImage.TabStop = False
        '
        'btOK
        '
        Me.btOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btOK.Location = New System.Drawing.Point(441, 440)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(88, 26)
        Me.btOK.TabIndex = 6
        Me.btOK.Text = "确定(&K)"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'btShowPoint
        '
        Me.btShowPoint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btShowPoint.Location = New System.Drawing.Point(347, 440)
        Me.btShowPoint.Name = "btShowPoint"
        Me.btShowPoint.Size = New System.Drawing.Size(88, 26)
        Me.btShowPoint.TabIndex = 24
        Me.btShowPoint.Text = "显示位置(&H)"
        Me.btShowPoint.UseVisualStyleBackColor = True
        Me.btShowPoint.Visible = False
        '
        'frmAlarm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(539, 480)
        Me.Controls.Add(Me.btShowPoint)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Name = "frmAlarm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "警报!!"
        Me.TopMost = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAlarmImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents txtAlarmInfo As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents labDateTime As System.Windows.Forms.Label
    Friend WithEvents labPointName As System.Windows.Forms.Label
    Friend WithEvents btShowPoint As System.Windows.Forms.Button
    Friend WithEvents picAlarmImage As System.Windows.Forms.PictureBox
End Class
End Namespace

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.框架3 = New System.Windows.Forms.GroupBox()
        Me.时间文本框 = New System.Windows.Forms.DateTimePicker()
        Me.日期文本框 = New System.Windows.Forms.DateTimePicker()
        Me.剩余时间标签 = New System.Windows.Forms.Label()
        Me.取消定时按钮 = New System.Windows.Forms.Button()
        Me.剩余文本框 = New System.Windows.Forms.TextBox()
        Me.重启按钮 = New System.Windows.Forms.Button()
        Me.注销按钮 = New System.Windows.Forms.Button()
        Me.关机按钮 = New System.Windows.Forms.Button()
        Me.密码文本框 = New System.Windows.Forms.TextBox()
        Me.复选框2 = New System.Windows.Forms.CheckBox()
        Me.延时秒文本框 = New System.Windows.Forms.TextBox()
        Me.延时分文本框 = New System.Windows.Forms.TextBox()
        Me.单选框6 = New System.Windows.Forms.RadioButton()
        Me.单选框5 = New System.Windows.Forms.RadioButton()
        Me.当前时间文本框 = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.定时关机定时器 = New System.Windows.Forms.Timer(Me.components)
        Me.电脑空闲定时器 = New System.Windows.Forms.Timer(Me.components)
        Me.工具提示控件 = New System.Windows.Forms.ToolTip(Me.components)
        Me.可调时钟1 = New daldavia.可调时钟()
        Me.框架3.SuspendLayout()
        Me.SuspendLayout()
        '
        '框架3
        '
        Me.框架3.BackColor = System.Drawing.SystemColors.Control
        Me.框架3.Controls.Add(Me.时间文本框)
        Me.框架3.Controls.Add(Me.日期文本框)
        Me.框架3.Controls.Add(Me.剩余时间标签)
        Me.框架3.Controls.Add(Me.取消定时按钮)
        Me.框架3.Controls.Add(Me.剩余文本框)
        Me.框架3.Controls.Add(Me.重启按钮)
        Me.框架3.Controls.Add(Me.注销按钮)
        Me.框架3.Controls.Add(Me.关机按钮)
        Me.框架3.Controls.Add(Me.密码文本框)
        Me.框架3.Controls.Add(Me.复选框2)
        Me.框架3.Controls.Add(Me.延时秒文本框)
        Me.框架3.Controls.Add(Me.延时分文本框)
        Me.框架3.Controls.Add(Me.单选框6)
        Me.框架3.Controls.Add(Me.单选框5)
        Me.框架3.Controls.Add(Me.当前时间文本框)
        Me.框架3.Controls.Add(Me.GroupBox5)
        Me.框架3.Controls.Add(Me.GroupBox4)
        Me.框架3.Controls.Add(Me.GroupBox3)
        Me.框架3.Controls.Add(Me.GroupBox2)
        Me.框架3.Controls.Add(Me.GroupBox1)
        Me.框架3.Controls.Add(Me.Label1)
        Me.框架3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.框架3.Location = New System.Drawing.Point(258, 7)
        Me.框架3.Name = "框架3"
        Me.框架3.Size = New System.Drawing.Size(181, 245)
        Me.框架3.TabIndex = 13
        Me.框架3.TabStop = False
        Me.框架3.Text = "当前时间"
        '
        '时间文本框
        '
        Me.时间文本框.Cursor = System.Windows.Forms.Cursors.Default
        Me.时间文本框.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.时间文本框.Location = New System.Drawing.Point(64, 78)
        Me.时间文本框.Name = "时间文本框"
        Me.时间文本框.ShowUpDown = True
        Me.时间文本框.Size = New System.Drawing.Size(109, 21)
        Me.时间文本框.TabIndex = 22
        Me.工具提示控件.SetToolTip(Me.时间文本框, "也可以用鼠标拨动左边的小时钟进行设置")
        '
        '日期文本框
        '
        Me.日期文本框.Location = New System.Drawing.Point(64, 53)
        Me.日期文本框.Name = "日期文本框"
        Me.日期文本框.ShowUpDown = True
        Me.日期文本框.Size = New System.Drawing.Size(109, 21)
        Me.日期文本框.TabIndex = 21
        Me.日期文本框.Value = New Date(2016, 1, 2, 0, 0, 0, 0)
        '
        '剩余时间标签
        '
        Me.剩余时间标签.AutoSize = True
        Me.剩余时间标签.Location = New System.Drawing.Point(12, 200)
        Me.剩余时间标签.Name = "剩余时间标签"
        Me.剩余时间标签.Size = New System.Drawing.Size(77, 12)
        Me.剩余时间标签.TabIndex = 20
        Me.剩余时间标签.Text = "剩余时间(秒)"
        '
        '取消定时按钮
        '
        Me.取消定时按钮.Cursor = System.Windows.Forms.Cursors.Hand
        Me.取消定时按钮.Enabled = False
        Me.取消定时按钮.Location = New System.Drawing.Point(109, 217)
        Me.取消定时按钮.Name = "取消定时按钮"
        Me.取消定时按钮.Size = New System.Drawing.Size(61, 21)
        Me.取消定时按钮.TabIndex = 19
        Me.取消定时按钮.Text = "取消定时"
        Me.取消定时按钮.UseVisualStyleBackColor = True
        '
        '剩余文本框
        '
        Me.剩余文本框.ForeColor = System.Drawing.SystemColors.WindowText
        Me.剩余文本框.Location = New System.Drawing.Point(11, 219)
        Me.剩余文本框.Multiline = True
        Me.剩余文本框.Name = "剩余文本框"
        Me.剩余文本框.ReadOnly = True
        Me.剩余文本框.Size = New System.Drawing.Size(94, 18)
        Me.剩余文本框.TabIndex = 15
        Me.剩余文本框.Text = "0"
        '
        '重启按钮
        '
        Me.重启按钮.Cursor = System.Windows.Forms.Cursors.Hand
        Me.重启按钮.Location = New System.Drawing.Point(129, 168)
        Me.重启按钮.Name = "重启按钮"
        Me.重启按钮.Size = New System.Drawing.Size(41, 23)
        Me.重启按钮.TabIndex = 17
        Me.重启按钮.Text = "重启"
        Me.重启按钮.UseVisualStyleBackColor = True
        '
        '注销按钮
        '
        Me.注销按钮.Cursor = System.Windows.Forms.Cursors.Hand
        Me.注销按钮.Location = New System.Drawing.Point(72, 168)
        Me.注销按钮.Name = "注销按钮"
        Me.注销按钮.Size = New System.Drawing.Size(41, 23)
        Me.注销按钮.TabIndex = 16
        Me.注销按钮.Text = "注销"
        Me.注销按钮.UseVisualStyleBackColor = True
        '
        '关机按钮
        '
        Me.关机按钮.Cursor = System.Windows.Forms.Cursors.Hand
        Me.关机按钮.Location = New System.Drawing.Point(15, 168)
        Me.关机按钮.Name = "关机按钮"
        Me.关机按钮.Size = New System.Drawing.Size(41, 23)
        Me.关机按钮.TabIndex = 15
        Me.关机按钮.Text = "关机"
        Me.关机按钮.UseVisualStyleBackColor = True
        '
        '密码文本框
        '
        Me.密码文本框.Enabled = False
        Me.密码文本框.Font = New System.Drawing.Font("宋体", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.密码文本框.ForeColor = System.Drawing.SystemColors.WindowText
        Me.密码文本框.Location = New System.Drawing.Point(86, 142)
        Me.密码文本框.MaxLength = 12
        Me.密码文本框.Multiline = False
        Me.密码文本框.Name = "密码文本框"
        Me.密码文本框.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.密码文本框.Size = New System.Drawing.Size(87, 18)
        Me.密码文本框.TabIndex = 14
        '
        '复选框2
        '
        Me.复选框2.AutoSize = True
        Me.复选框2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.复选框2.Location = New System.Drawing.Point(14, 144)
        Me.复选框2.Name = "复选框2"
        Me.复选框2.Size = New System.Drawing.Size(72, 16)
        Me.复选框2.TabIndex = 13
        Me.复选框2.Text = "设定密码"
        Me.复选框2.UseVisualStyleBackColor = True
        '
        '延时秒文本框
        '
        Me.延时秒文本框.Enabled = False
        Me.延时秒文本框.ForeColor = System.Drawing.SystemColors.WindowText
        Me.延时秒文本框.Location = New System.Drawing.Point(117, 105)
        Me.延时秒文本框.MaxLength = 5
        Me.延时秒文本框.Multiline = True
        Me.延时秒文本框.Name = "延时秒文本框"
        Me.延时秒文本框.Size = New System.Drawing.Size(40, 18)
        Me.延时秒文本框.TabIndex = 12
        '
        '延时分文本框
        '
        Me.延时分文本框.Enabled = False
        Me.延时分文本框.ForeColor = System.Drawing.SystemColors.WindowText
        Me.延时分文本框.Location = New System.Drawing.Point(64, 105)
        Me.延时分文本框.MaxLength = 5
        Me.延时分文本框.Multiline = True
        Me.延时分文本框.Name = "延时分文本框"
        Me.延时分文本框.Size = New System.Drawing.Size(40, 18)
        Me.延时分文本框.TabIndex = 11
        '
        '单选框6
        '
        Me.单选框6.AutoSize = True
        Me.单选框6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.单选框6.Location = New System.Drawing.Point(15, 105)
        Me.单选框6.Name = "单选框6"
        Me.单选框6.Size = New System.Drawing.Size(161, 16)
        Me.单选框6.TabIndex = 8
        Me.单选框6.Text = "延时        分       秒"
        Me.单选框6.UseVisualStyleBackColor = True
        '
        '单选框5
        '
        Me.单选框5.AutoSize = True
        Me.单选框5.Checked = True
        Me.单选框5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.单选框5.Location = New System.Drawing.Point(15, 60)
        Me.单选框5.Name = "单选框5"
        Me.单选框5.Size = New System.Drawing.Size(47, 16)
        Me.单选框5.TabIndex = 0
        Me.单选框5.TabStop = True
        Me.单选框5.Text = "设定"
        Me.单选框5.UseVisualStyleBackColor = True
        '
        '当前时间文本框
        '
        Me.当前时间文本框.ForeColor = System.Drawing.SystemColors.WindowText
        Me.当前时间文本框.Location = New System.Drawing.Point(13, 16)
        Me.当前时间文本框.Multiline = True
        Me.当前时间文本框.Name = "当前时间文本框"
        Me.当前时间文本框.ReadOnly = True
        Me.当前时间文本框.Size = New System.Drawing.Size(160, 18)
        Me.当前时间文本框.TabIndex = 10
        Me.当前时间文本框.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox5
        '
        Me.GroupBox5.Location = New System.Drawing.Point(72, 199)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(106, 8)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(5, 199)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(10, 8)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(7, 127)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(172, 8)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(66, 37)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(112, 8)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(4, 37)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(10, 8)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "设定时间"
        '
        '定时关机定时器
        '
        Me.定时关机定时器.Interval = 1000
        '
        '电脑空闲定时器
        '
        Me.电脑空闲定时器.Enabled = True
        Me.电脑空闲定时器.Interval = 1000
        '
        '工具提示控件
        '
        Me.工具提示控件.AutomaticDelay = 50
        Me.工具提示控件.AutoPopDelay = 10000
        Me.工具提示控件.InitialDelay = 200
        Me.工具提示控件.IsBalloon = True
        Me.工具提示控件.ReshowDelay = 10
        '
        '可调时钟1
        '
        Me.可调时钟1.BackColor = System.Drawing.Color.Transparent
        Me.可调时钟1.BackgroundImage = CType(resources.GetObject("可调时钟1.BackgroundImage"), System.Drawing.Image)
        Me.可调时钟1.Location = New System.Drawing.Point(1, 2)
        Me.可调时钟1.Name = "可调时钟1"
        Me.可调时钟1.Size = New System.Drawing.Size(257, 250)
        Me.可调时钟1.TabIndex = 14
        Me.工具提示控件.SetToolTip(Me.可调时钟1, "通过鼠标拨动时针、分针、秒针以调整设定时间" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AM" &
        "=上午   PM=下午  (单击小按钮可进行切换)")
        Me.可调时钟1.允许用户调整 = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(446, 260)
        Me.Controls.Add(Me.可调时钟1)
        Me.Controls.Add(Me.框架3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "daldavia"
        Me.框架3.ResumeLayout(False)
        Me.框架3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents 框架3 As System.Windows.Forms.GroupBox
    Friend WithEvents 时间文本框 As System.Windows.Forms.DateTimePicker
    Friend WithEvents 日期文本框 As System.Windows.Forms.DateTimePicker
    Friend WithEvents 剩余时间标签 As System.Windows.Forms.Label
    Friend WithEvents 取消定时按钮 As System.Windows.Forms.Button
    Friend WithEvents 剩余文本框 As System.Windows.Forms.TextBox
    Friend WithEvents 重启按钮 As System.Windows.Forms.Button
    Friend WithEvents 注销按钮 As System.Windows.Forms.Button
    Friend WithEvents 关机按钮 As System.Windows.Forms.Button
    Friend WithEvents 密码文本框 As System.Windows.Forms.TextBox
    Friend WithEvents 复选框2 As System.Windows.Forms.CheckBox
    Friend WithEvents 延时秒文本框 As System.Windows.Forms.TextBox
    Friend WithEvents 延时分文本框 As System.Windows.Forms.TextBox
    Friend WithEvents 单选框6 As System.Windows.Forms.RadioButton
    Friend WithEvents 单选框5 As System.Windows.Forms.RadioButton
    Friend WithEvents 当前时间文本框 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 定时关机定时器 As System.Windows.Forms.Timer
    Friend WithEvents 电脑空闲定时器 As System.Windows.Forms.Timer
    Friend WithEvents 可调时钟1 As daldavia.可调时钟
    Private WithEvents 工具提示控件 As System.Windows.Forms.ToolTip

End Class

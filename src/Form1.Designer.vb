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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.bt_accept = New System.Windows.Forms.Button
        Me.btn_abort = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.nm_time = New System.Windows.Forms.NumericUpDown
        Me.txt_action = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.rad_secs = New System.Windows.Forms.RadioButton
        Me.rad_mins = New System.Windows.Forms.RadioButton
        Me.rad_hours = New System.Windows.Forms.RadioButton
        Me.rad_days = New System.Windows.Forms.RadioButton
        Me.chk_force = New System.Windows.Forms.CheckBox
        Me.chk_comment = New System.Windows.Forms.CheckBox
        Me.txt_comment = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.dt_date = New System.Windows.Forms.DateTimePicker
        Me.dt_time = New System.Windows.Forms.DateTimePicker
        Me.rb_exact = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chk_ignore = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lbl_status = New System.Windows.Forms.Label
        Me.lbl_sponsor = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.nm_time, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'bt_accept
        '
        Me.bt_accept.Location = New System.Drawing.Point(12, 239)
        Me.bt_accept.Name = "bt_accept"
        Me.bt_accept.Size = New System.Drawing.Size(261, 23)
        Me.bt_accept.TabIndex = 0
        Me.bt_accept.Text = "接受"
        Me.bt_accept.UseVisualStyleBackColor = True
        '
        'btn_abort
        '
        Me.btn_abort.Location = New System.Drawing.Point(12, 268)
        Me.btn_abort.Name = "btn_abort"
        Me.btn_abort.Size = New System.Drawing.Size(261, 23)
        Me.btn_abort.TabIndex = 1
        Me.btn_abort.Text = "停止"
        Me.btn_abort.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(12, 297)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(261, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "退出"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'nm_time
        '
        Me.nm_time.Location = New System.Drawing.Point(161, 20)
        Me.nm_time.Maximum = New Decimal(New Integer() {6000, 0, 0, 0})
        Me.nm_time.Name = "nm_time"
        Me.nm_time.Size = New System.Drawing.Size(94, 20)
        Me.nm_time.TabIndex = 3
        '
        'txt_action
        '
        Me.txt_action.FormattingEnabled = True
        Me.txt_action.Items.AddRange(New Object() {"关闭", "注销", "重新启动", "重新启动 （还原应用程序）", "休眠状态"})
        Me.txt_action.Location = New System.Drawing.Point(6, 19)
        Me.txt_action.Name = "txt_action"
        Me.txt_action.Size = New System.Drawing.Size(94, 21)
        Me.txt_action.TabIndex = 4
        Me.txt_action.Text = "关闭"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(113, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "计算机"
        '
        'rad_secs
        '
        Me.rad_secs.AutoSize = True
        Me.rad_secs.Checked = True
        Me.rad_secs.Location = New System.Drawing.Point(6, 46)
        Me.rad_secs.Name = "rad_secs"
        Me.rad_secs.Size = New System.Drawing.Size(67, 17)
        Me.rad_secs.TabIndex = 6
        Me.rad_secs.TabStop = True
        Me.rad_secs.Text = "秒"
        Me.rad_secs.UseVisualStyleBackColor = True
        '
        'rad_mins
        '
        Me.rad_mins.AutoSize = True
        Me.rad_mins.Location = New System.Drawing.Point(79, 46)
        Me.rad_mins.Name = "rad_mins"
        Me.rad_mins.Size = New System.Drawing.Size(62, 17)
        Me.rad_mins.TabIndex = 7
        Me.rad_mins.Text = "分钟"
        Me.rad_mins.UseVisualStyleBackColor = True
        '
        'rad_hours
        '
        Me.rad_hours.AutoSize = True
        Me.rad_hours.Location = New System.Drawing.Point(147, 46)
        Me.rad_hours.Name = "rad_hours"
        Me.rad_hours.Size = New System.Drawing.Size(53, 17)
        Me.rad_hours.TabIndex = 8
        Me.rad_hours.Text = "小时"
        Me.rad_hours.UseVisualStyleBackColor = True
        '
        'rad_days
        '
        Me.rad_days.Location = New System.Drawing.Point(206, 46)
        Me.rad_days.Name = "rad_days"
        Me.rad_days.Size = New System.Drawing.Size(49, 17)
        Me.rad_days.TabIndex = 9
        Me.rad_days.Text = "天"
        Me.rad_days.UseVisualStyleBackColor = True
        '
        'chk_force
        '
        Me.chk_force.AutoSize = True
        Me.chk_force.Location = New System.Drawing.Point(6, 19)
        Me.chk_force.Name = "chk_force"
        Me.chk_force.Size = New System.Drawing.Size(75, 17)
        Me.chk_force.TabIndex = 11
        Me.chk_force.Text = "强制使用"
        Me.chk_force.UseVisualStyleBackColor = True
        '
        'chk_comment
        '
        Me.chk_comment.AutoSize = True
        Me.chk_comment.Location = New System.Drawing.Point(6, 42)
        Me.chk_comment.Name = "chk_comment"
        Me.chk_comment.Size = New System.Drawing.Size(100, 17)
        Me.chk_comment.TabIndex = 12
        Me.chk_comment.Text = "显示注释"
        Me.chk_comment.UseVisualStyleBackColor = True
        '
        'txt_comment
        '
        Me.txt_comment.Location = New System.Drawing.Point(110, 39)
        Me.txt_comment.Name = "txt_comment"
        Me.txt_comment.Size = New System.Drawing.Size(145, 20)
        Me.txt_comment.TabIndex = 13
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dt_date)
        Me.GroupBox1.Controls.Add(Me.dt_time)
        Me.GroupBox1.Controls.Add(Me.rb_exact)
        Me.GroupBox1.Controls.Add(Me.txt_action)
        Me.GroupBox1.Controls.Add(Me.nm_time)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.rad_secs)
        Me.GroupBox1.Controls.Add(Me.rad_days)
        Me.GroupBox1.Controls.Add(Me.rad_hours)
        Me.GroupBox1.Controls.Add(Me.rad_mins)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(261, 95)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "操作"
        '
        'dt_date
        '
        Me.dt_date.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dt_date.Location = New System.Drawing.Point(161, 69)
        Me.dt_date.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dt_date.Name = "dt_date"
        Me.dt_date.Size = New System.Drawing.Size(94, 20)
        Me.dt_date.TabIndex = 12
        '
        'dt_time
        '
        Me.dt_time.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dt_time.Location = New System.Drawing.Point(79, 69)
        Me.dt_time.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.dt_time.Name = "dt_time"
        Me.dt_time.ShowUpDown = True
        Me.dt_time.Size = New System.Drawing.Size(67, 20)
        Me.dt_time.TabIndex = 11
        '
        'rb_exact
        '
        Me.rb_exact.Location = New System.Drawing.Point(6, 69)
        Me.rb_exact.Name = "rb_exact"
        Me.rb_exact.Size = New System.Drawing.Size(75, 17)
        Me.rb_exact.TabIndex = 10
        Me.rb_exact.Text = "准确"
        Me.rb_exact.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chk_ignore)
        Me.GroupBox2.Controls.Add(Me.chk_force)
        Me.GroupBox2.Controls.Add(Me.chk_comment)
        Me.GroupBox2.Controls.Add(Me.txt_comment)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 113)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(261, 69)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "设置"
        '
        'chk_ignore
        '
        Me.chk_ignore.AutoSize = True
        Me.chk_ignore.Location = New System.Drawing.Point(110, 19)
        Me.chk_ignore.Name = "chk_ignore"
        Me.chk_ignore.Size = New System.Drawing.Size(95, 17)
        Me.chk_ignore.TabIndex = 14
        Me.chk_ignore.Text = "跳过警告"
        Me.chk_ignore.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lbl_status)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 188)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(261, 38)
        Me.GroupBox3.TabIndex = 16
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "状态"
        '
        'lbl_status
        '
        Me.lbl_status.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_status.Location = New System.Drawing.Point(6, 13)
        Me.lbl_status.Name = "lbl_status"
        Me.lbl_status.Size = New System.Drawing.Size(249, 19)
        Me.lbl_status.TabIndex = 0
        Me.lbl_status.Text = "按开始接受..."
        Me.lbl_status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_sponsor
        '
        Me.lbl_sponsor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_sponsor.ForeColor = System.Drawing.Color.Blue
        Me.lbl_sponsor.Location = New System.Drawing.Point(18, 323)
        Me.lbl_sponsor.Name = "lbl_sponsor"
        Me.lbl_sponsor.Size = New System.Drawing.Size(249, 19)
        Me.lbl_sponsor.TabIndex = 1
        Me.lbl_sponsor.Text = "由 NORTHSHOP 赞助"
        Me.lbl_sponsor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 3000
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ClientSize = New System.Drawing.Size(286, 343)
        Me.Controls.Add(Me.lbl_sponsor)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btn_abort)
        Me.Controls.Add(Me.bt_accept)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(296, 375)
        Me.MinimumSize = New System.Drawing.Size(296, 375)
        Me.Name = "Form1"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "NORTH PC SHUTDOWN"
        CType(Me.nm_time, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bt_accept As System.Windows.Forms.Button
    Friend WithEvents btn_abort As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents nm_time As System.Windows.Forms.NumericUpDown
    Friend WithEvents txt_action As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rad_secs As System.Windows.Forms.RadioButton
    Friend WithEvents rad_mins As System.Windows.Forms.RadioButton
    Friend WithEvents rad_hours As System.Windows.Forms.RadioButton
    Friend WithEvents rad_days As System.Windows.Forms.RadioButton
    Friend WithEvents chk_force As System.Windows.Forms.CheckBox
    Friend WithEvents chk_comment As System.Windows.Forms.CheckBox
    Friend WithEvents txt_comment As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_status As System.Windows.Forms.Label
    Friend WithEvents lbl_sponsor As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents chk_ignore As System.Windows.Forms.CheckBox
    Friend WithEvents rb_exact As System.Windows.Forms.RadioButton
    Friend WithEvents dt_time As System.Windows.Forms.DateTimePicker
    Friend WithEvents dt_date As System.Windows.Forms.DateTimePicker

End Class

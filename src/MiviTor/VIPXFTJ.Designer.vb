<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VIPXFTJ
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.Button5 = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.HLine2 = New System.Windows.Forms.Label
        Me.HLine1 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.MySuperDataView1 = New MySuperDataView.MySuperDataView
        Me.TabPanel = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.MySuperDataView2 = New MySuperDataView.MySuperDataView
        Me.Button12 = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Button13 = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabPanel.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1000, 36)
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 24)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "会员管理"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Button5)
        Me.Panel2.Controls.Add(Me.RadioButton2)
        Me.Panel2.Controls.Add(Me.RadioButton1)
        Me.Panel2.Controls.Add(Me.DateTimePicker2)
        Me.Panel2.Controls.Add(Me.DateTimePicker1)
        Me.Panel2.Controls.Add(Me.TextBox2)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.TextBox1)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.ComboBox1)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Button4)
        Me.Panel2.Location = New System.Drawing.Point(0, 36)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1000, 36)
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(8, 6)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(90, 24)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "会员查询"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(108, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 14)
        Me.Label4.Text = "查询项目："
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(175, 7)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(150, 20)
        Me.ComboBox1.TabIndex = 2
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(300, 11)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 14)
        Me.Label16.Text = "从："
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(326, 7)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(120, 21)
        Me.TextBox1.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(452, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 14)
        Me.Label5.Text = "会员编码："
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(520, 7)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(150, 21)
        Me.TextBox2.TabIndex = 4
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(326, 7)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(120, 21)
        Me.DateTimePicker1.TabIndex = 5
        Me.DateTimePicker1.Visible = False
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(520, 7)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(150, 21)
        Me.DateTimePicker2.TabIndex = 6
        Me.DateTimePicker2.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(560, 9)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(40, 16)
        Me.RadioButton1.TabIndex = 7
        Me.RadioButton1.Text = "男"
        Me.RadioButton1.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(610, 9)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(40, 16)
        Me.RadioButton2.TabIndex = 8
        Me.RadioButton2.Text = "女"
        Me.RadioButton2.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(680, 6)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(70, 24)
        Me.Button5.TabIndex = 9
        Me.Button5.Text = "查询"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label30)
        Me.Panel3.Controls.Add(Me.Label28)
        Me.Panel3.Controls.Add(Me.Label22)
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.HLine1)
        Me.Panel3.Controls.Add(Me.HLine2)
        Me.Panel3.Location = New System.Drawing.Point(0, 72)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(240, 300)
        '
        'HLine2
        '
        Me.HLine2.BackColor = System.Drawing.Color.Gray
        Me.HLine2.Location = New System.Drawing.Point(0, 2)
        Me.HLine2.Name = "HLine2"
        Me.HLine2.Size = New System.Drawing.Size(240, 1)
        '
        'HLine1
        '
        Me.HLine1.BackColor = System.Drawing.Color.Gray
        Me.HLine1.Location = New System.Drawing.Point(0, 296)
        Me.HLine1.Name = "HLine1"
        Me.HLine1.Size = New System.Drawing.Size(240, 1)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(10, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(220, 24)
        Me.Label10.Text = ""
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(10, 44)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(220, 24)
        Me.Label24.Text = ""
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(10, 76)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(220, 24)
        Me.Label23.Text = ""
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(10, 108)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(220, 24)
        Me.Label21.Text = ""
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(10, 140)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(220, 24)
        Me.Label26.Text = ""
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(10, 172)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(220, 24)
        Me.Label22.Text = ""
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(10, 204)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(220, 24)
        Me.Label28.Text = ""
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(10, 236)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(220, 24)
        Me.Label30.Text = ""
        '
        'MySuperDataView1
        '
        Me.MySuperDataView1.InitDataGridView = 0
        Me.MySuperDataView1.SetMeEnable = True
        Me.MySuperDataView1.Location = New System.Drawing.Point(240, 72)
        Me.MySuperDataView1.Name = "MySuperDataView1"
        Me.MySuperDataView1.Size = New System.Drawing.Size(760, 300)
        Me.MySuperDataView1.TabIndex = 10
        '
        'TabPanel
        '
        Me.TabPanel.Controls.Add(Me.TabControl1)
        Me.TabPanel.Location = New System.Drawing.Point(0, 372)
        Me.TabPanel.Name = "TabPanel"
        Me.TabPanel.Size = New System.Drawing.Size(1000, 228)
        '
        'TabControl1
        '
        Me.TabControl1.TabPages.Add(Me.TabPage1)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(1000, 228)
        Me.TabControl1.TabIndex = 11
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.MySuperDataView2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(992, 202)
        Me.TabPage1.Text = "消费记录"
        '
        'MySuperDataView2
        '
        Me.MySuperDataView2.InitDataGridView = 0
        Me.MySuperDataView2.SetMeEnable = True
        Me.MySuperDataView2.Location = New System.Drawing.Point(0, 0)
        Me.MySuperDataView2.Name = "MySuperDataView2"
        Me.MySuperDataView2.Size = New System.Drawing.Size(992, 202)
        Me.MySuperDataView2.TabIndex = 12
        '
        'Button12
        '
        Me.Button12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button12.Location = New System.Drawing.Point(700, 374)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(60, 20)
        Me.Button12.TabIndex = 13
        Me.Button12.Text = "上一页"
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Location = New System.Drawing.Point(762, 374)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(20, 20)
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.Location = New System.Drawing.Point(786, 378)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 14)
        Me.Label14.Text = "第1页"
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.Location = New System.Drawing.Point(850, 378)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 14)
        Me.Label13.Text = "共1页"
        '
        'PictureBox4
        '
        Me.PictureBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox4.Location = New System.Drawing.Point(912, 374)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(20, 20)
        '
        'Button13
        '
        Me.Button13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button13.Location = New System.Drawing.Point(935, 374)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(60, 20)
        Me.Button13.TabIndex = 14
        Me.Button13.Text = "下一页"
        '
        'Timer1
        '
        Me.Timer1.Interval = 300
        '
        'VIPXFTJ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.TabPanel)
        Me.Controls.Add(Me.MySuperDataView1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "VIPXFTJ"
        Me.Text = "VIP管理"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TabPanel.ResumeLayout(False)
        Me.TabPanel.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabControl1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class

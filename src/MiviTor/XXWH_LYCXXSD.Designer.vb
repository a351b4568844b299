<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XXWH_LYCXXSD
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
        Me.Label2 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.MySuperDataView1 = New MySuperDataView.MySuperDataView
        Me.Label5 = New System.Windows.Forms.Label
        Me.Button29 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.Button30 = New System.Windows.Forms.Button
        Me.Button31 = New System.Windows.Forms.Button
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.ComboBox5 = New System.Windows.Forms.ComboBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Button32 = New System.Windows.Forms.Button
        Me.Button33 = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.Button21 = New System.Windows.Forms.Button
        Me.MySuperDataView2 = New MySuperDataView.MySuperDataView
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button23 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button26 = New System.Windows.Forms.Button
        Me.Button27 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.MySuperDataView4 = New MySuperDataView.MySuperDataView
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.MySuperDataView3 = New MySuperDataView.MySuperDataView
        Me.Button22 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.MySuperDataView5 = New MySuperDataView.MySuperDataView
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(300, 24)
        Me.Label2.Text = "基础资料设置"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(562, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.Location = New System.Drawing.Point(588, 5)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(22, 22)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Location = New System.Drawing.Point(9, 33)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(120, 360)
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(0, 0)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(120, 24)
        Me.Button7.TabIndex = 0
        Me.Button7.Text = "基础资料"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(0, 24)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(120, 67)
        Me.Button5.TabIndex = 1
        Me.Button5.Text = "商品类别"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(0, 91)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(120, 67)
        Me.Button4.TabIndex = 2
        Me.Button4.Text = "颜色"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(0, 158)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 67)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "尺码"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(0, 225)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 67)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "单位"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(0, 292)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 67)
        Me.Button3.TabIndex = 5
        Me.Button3.Text = "供应商"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel8)
        Me.Panel2.Controls.Add(Me.Panel7)
        Me.Panel2.Controls.Add(Me.Button9)
        Me.Panel2.Controls.Add(Me.Button8)
        Me.Panel2.Controls.Add(Me.Button29)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.MySuperDataView1)
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Location = New System.Drawing.Point(129, 33)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(478, 360)
        '
        'MySuperDataView1
        '
        Me.MySuperDataView1.InitDataGridView = 0
        Me.MySuperDataView1.SetMeEnable = True
        Me.MySuperDataView1.Location = New System.Drawing.Point(0, 0)
        Me.MySuperDataView1.Name = "MySuperDataView1"
        Me.MySuperDataView1.Size = New System.Drawing.Size(478, 300)
        Me.MySuperDataView1.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 312)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(234, 20)
        Me.Label5.Text = ""
        '
        'Button29
        '
        Me.Button29.Location = New System.Drawing.Point(378, 308)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(94, 24)
        Me.Button29.TabIndex = 7
        Me.Button29.Text = "尺码组管理"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(246, 308)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(60, 24)
        Me.Button8.TabIndex = 41
        Me.Button8.Text = "新建"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(312, 308)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(60, 24)
        Me.Button9.TabIndex = 42
        Me.Button9.Text = "修改"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Button31)
        Me.Panel7.Controls.Add(Me.Button30)
        Me.Panel7.Controls.Add(Me.ComboBox3)
        Me.Panel7.Controls.Add(Me.Label33)
        Me.Panel7.Controls.Add(Me.CheckBox1)
        Me.Panel7.Controls.Add(Me.ComboBox2)
        Me.Panel7.Controls.Add(Me.Label32)
        Me.Panel7.Controls.Add(Me.Label26)
        Me.Panel7.Controls.Add(Me.Label25)
        Me.Panel7.Controls.Add(Me.Label24)
        Me.Panel7.Controls.Add(Me.Label23)
        Me.Panel7.BackColor = System.Drawing.Color.White
        Me.Panel7.Location = New System.Drawing.Point(89, 100)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(300, 160)
        Me.Panel7.Visible = False
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Gray
        Me.Label23.Location = New System.Drawing.Point(0, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(2, 2)
        Me.Label23.Text = ""
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Gray
        Me.Label24.Location = New System.Drawing.Point(0, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(2, 2)
        Me.Label24.Text = ""
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Gray
        Me.Label25.Location = New System.Drawing.Point(0, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(2, 2)
        Me.Label25.Text = ""
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Gray
        Me.Label26.Location = New System.Drawing.Point(0, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(2, 2)
        Me.Label26.Text = ""
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(20, 30)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(70, 20)
        Me.Label32.Text = "所属类别："
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(95, 26)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(180, 20)
        Me.ComboBox2.TabIndex = 8
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(95, 54)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox1.TabIndex = 9
        Me.CheckBox1.Text = "顶级类别"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(20, 84)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(70, 20)
        Me.Label33.Text = "尺码组："
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(95, 80)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(180, 20)
        Me.ComboBox3.TabIndex = 10
        '
        'Button30
        '
        Me.Button30.Location = New System.Drawing.Point(95, 118)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(60, 24)
        Me.Button30.TabIndex = 11
        Me.Button30.Text = "确定"
        '
        'Button31
        '
        Me.Button31.Location = New System.Drawing.Point(170, 118)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(60, 24)
        Me.Button31.TabIndex = 12
        Me.Button31.Text = "取消"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Button33)
        Me.Panel8.Controls.Add(Me.Button32)
        Me.Panel8.Controls.Add(Me.Label39)
        Me.Panel8.Controls.Add(Me.Label38)
        Me.Panel8.Controls.Add(Me.ComboBox4)
        Me.Panel8.Controls.Add(Me.Label37)
        Me.Panel8.Controls.Add(Me.CheckBox2)
        Me.Panel8.Controls.Add(Me.ComboBox5)
        Me.Panel8.Controls.Add(Me.Label36)
        Me.Panel8.Controls.Add(Me.TextBox6)
        Me.Panel8.Controls.Add(Me.Label35)
        Me.Panel8.Controls.Add(Me.Label34)
        Me.Panel8.Controls.Add(Me.Label44)
        Me.Panel8.Controls.Add(Me.Label43)
        Me.Panel8.Controls.Add(Me.Label41)
        Me.Panel8.Controls.Add(Me.Label40)
        Me.Panel8.BackColor = System.Drawing.Color.White
        Me.Panel8.Location = New System.Drawing.Point(89, 70)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(300, 220)
        Me.Panel8.Visible = False
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Gray
        Me.Label40.Location = New System.Drawing.Point(0, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(2, 2)
        Me.Label40.Text = ""
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Gray
        Me.Label41.Location = New System.Drawing.Point(0, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(2, 2)
        Me.Label41.Text = ""
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Gray
        Me.Label43.Location = New System.Drawing.Point(0, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(2, 2)
        Me.Label43.Text = ""
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Gray
        Me.Label44.Location = New System.Drawing.Point(0, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(2, 2)
        Me.Label44.Text = ""
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(20, 10)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(200, 20)
        Me.Label34.Text = "新建类别"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(20, 40)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(70, 20)
        Me.Label35.Text = "类别名称："
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(95, 36)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(180, 21)
        Me.TextBox6.TabIndex = 13
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(20, 70)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(70, 20)
        Me.Label36.Text = "所属类别："
        '
        'ComboBox5
        '
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(95, 66)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(180, 20)
        Me.ComboBox5.TabIndex = 14
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(95, 94)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox2.TabIndex = 15
        Me.CheckBox2.Text = "顶级类别"
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(20, 124)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(70, 20)
        Me.Label37.Text = "尺码组："
        '
        'ComboBox4
        '
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(95, 120)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(180, 20)
        Me.ComboBox4.TabIndex = 16
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(20, 150)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(70, 20)
        Me.Label38.Text = "尺码："
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(95, 150)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(180, 20)
        Me.Label39.Text = ""
        '
        'Button32
        '
        Me.Button32.Location = New System.Drawing.Point(95, 180)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(60, 24)
        Me.Button32.TabIndex = 17
        Me.Button32.Text = "确定"
        '
        'Button33
        '
        Me.Button33.Location = New System.Drawing.Point(170, 180)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(60, 24)
        Me.Button33.TabIndex = 18
        Me.Button33.Text = "取消"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.MySuperDataView2)
        Me.Panel3.Controls.Add(Me.Button21)
        Me.Panel3.Controls.Add(Me.Button20)
        Me.Panel3.Controls.Add(Me.Button19)
        Me.Panel3.Controls.Add(Me.Button10)
        Me.Panel3.Controls.Add(Me.Button6)
        Me.Panel3.Controls.Add(Me.ComboBox1)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.TextBox2)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Location = New System.Drawing.Point(129, 33)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(478, 360)
        Me.Panel3.Visible = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 20)
        Me.Label7.Text = "颜色名称："
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(80, 6)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(120, 21)
        Me.TextBox2.TabIndex = 19
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(210, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 20)
        Me.Label8.Text = "颜色："
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(262, 6)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(150, 20)
        Me.ComboBox1.TabIndex = 20
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(6, 34)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(60, 24)
        Me.Button6.TabIndex = 21
        Me.Button6.Text = "新建"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(72, 34)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(60, 24)
        Me.Button10.TabIndex = 22
        Me.Button10.Text = "修改"
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(138, 34)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(60, 24)
        Me.Button19.TabIndex = 23
        Me.Button19.Text = "保存"
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(204, 34)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(60, 24)
        Me.Button20.TabIndex = 24
        Me.Button20.Text = "删除"
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(270, 34)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(60, 24)
        Me.Button21.TabIndex = 25
        Me.Button21.Text = "取消"
        '
        'MySuperDataView2
        '
        Me.MySuperDataView2.InitDataGridView = 0
        Me.MySuperDataView2.SetMeEnable = True
        Me.MySuperDataView2.Location = New System.Drawing.Point(0, 64)
        Me.MySuperDataView2.Name = "MySuperDataView2"
        Me.MySuperDataView2.Size = New System.Drawing.Size(478, 295)
        Me.MySuperDataView2.TabIndex = 26
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.MySuperDataView4)
        Me.Panel4.Controls.Add(Me.Button11)
        Me.Panel4.Controls.Add(Me.Button27)
        Me.Panel4.Controls.Add(Me.Button26)
        Me.Panel4.Controls.Add(Me.Button12)
        Me.Panel4.Controls.Add(Me.Button23)
        Me.Panel4.Controls.Add(Me.TextBox1)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Location = New System.Drawing.Point(129, 33)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(478, 360)
        Me.Panel4.Visible = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 20)
        Me.Label6.Text = "单位名称："
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(80, 6)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(120, 21)
        Me.TextBox1.TabIndex = 27
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(208, 5)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(50, 24)
        Me.Button23.TabIndex = 28
        Me.Button23.Text = "新增"
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(262, 5)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(50, 24)
        Me.Button12.TabIndex = 29
        Me.Button12.Text = "修改"
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(316, 5)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(50, 24)
        Me.Button26.TabIndex = 30
        Me.Button26.Text = "保存"
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(370, 5)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(50, 24)
        Me.Button27.TabIndex = 31
        Me.Button27.Text = "取消"
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(424, 5)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(50, 24)
        Me.Button11.TabIndex = 32
        Me.Button11.Text = "删除"
        '
        'MySuperDataView4
        '
        Me.MySuperDataView4.InitDataGridView = 0
        Me.MySuperDataView4.SetMeEnable = True
        Me.MySuperDataView4.Location = New System.Drawing.Point(0, 36)
        Me.MySuperDataView4.Name = "MySuperDataView4"
        Me.MySuperDataView4.Size = New System.Drawing.Size(478, 323)
        Me.MySuperDataView4.TabIndex = 33
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Button14)
        Me.Panel5.Controls.Add(Me.Button13)
        Me.Panel5.Controls.Add(Me.Button22)
        Me.Panel5.Controls.Add(Me.MySuperDataView3)
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.Location = New System.Drawing.Point(129, 33)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(478, 360)
        Me.Panel5.Visible = False
        '
        'MySuperDataView3
        '
        Me.MySuperDataView3.InitDataGridView = 0
        Me.MySuperDataView3.SetMeEnable = True
        Me.MySuperDataView3.Location = New System.Drawing.Point(0, 0)
        Me.MySuperDataView3.Name = "MySuperDataView3"
        Me.MySuperDataView3.Size = New System.Drawing.Size(478, 320)
        Me.MySuperDataView3.TabIndex = 34
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(236, 328)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(70, 24)
        Me.Button22.TabIndex = 35
        Me.Button22.Text = "刷新"
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(312, 328)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(90, 24)
        Me.Button13.TabIndex = 36
        Me.Button13.Text = "尺码组设置"
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(408, 328)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(64, 24)
        Me.Button14.TabIndex = 37
        Me.Button14.Text = "删除"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Button16)
        Me.Panel6.Controls.Add(Me.Button15)
        Me.Panel6.Controls.Add(Me.MySuperDataView5)
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.Location = New System.Drawing.Point(129, 33)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(478, 360)
        Me.Panel6.Visible = False
        '
        'MySuperDataView5
        '
        Me.MySuperDataView5.InitDataGridView = 0
        Me.MySuperDataView5.SetMeEnable = True
        Me.MySuperDataView5.Location = New System.Drawing.Point(0, 0)
        Me.MySuperDataView5.Name = "MySuperDataView5"
        Me.MySuperDataView5.Size = New System.Drawing.Size(478, 320)
        Me.MySuperDataView5.TabIndex = 38
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(306, 328)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(70, 24)
        Me.Button15.TabIndex = 39
        Me.Button15.Text = "刷新"
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(382, 328)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(90, 24)
        Me.Button16.TabIndex = 40
        Me.Button16.Text = "供应商设置"
        '
        'Timer1
        '
        '
        'XXWH_LYCXXSD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(616, 402)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "XXWH_LYCXXSD"
        Me.Text = "基础资料设置"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
End Class

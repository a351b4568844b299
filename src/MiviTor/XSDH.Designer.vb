<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XSDH
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Label24 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox14 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label10 = New System.Windows.Forms.Label
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.TextBox13 = New System.Windows.Forms.TextBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Label50 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Label52 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.Label135 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label116 = New System.Windows.Forms.Label
        Me.Label115 = New System.Windows.Forms.Label
        Me.Label117 = New System.Windows.Forms.Label
        Me.Label114 = New System.Windows.Forms.Label
        Me.Label137 = New System.Windows.Forms.Label
        Me.Label142 = New System.Windows.Forms.Label
        Me.Label118 = New System.Windows.Forms.Label
        Me.Label113 = New System.Windows.Forms.Label
        Me.Label119 = New System.Windows.Forms.Label
        Me.Label112 = New System.Windows.Forms.Label
        Me.Label120 = New System.Windows.Forms.Label
        Me.Label111 = New System.Windows.Forms.Label
        Me.Label121 = New System.Windows.Forms.Label
        Me.Label110 = New System.Windows.Forms.Label
        Me.Label122 = New System.Windows.Forms.Label
        Me.Label109 = New System.Windows.Forms.Label
        Me.Label123 = New System.Windows.Forms.Label
        Me.Label108 = New System.Windows.Forms.Label
        Me.Label124 = New System.Windows.Forms.Label
        Me.Label107 = New System.Windows.Forms.Label
        Me.Label125 = New System.Windows.Forms.Label
        Me.Label106 = New System.Windows.Forms.Label
        Me.Label126 = New System.Windows.Forms.Label
        Me.Label105 = New System.Windows.Forms.Label
        Me.Label127 = New System.Windows.Forms.Label
        Me.Label104 = New System.Windows.Forms.Label
        Me.Label128 = New System.Windows.Forms.Label
        Me.Label103 = New System.Windows.Forms.Label
        Me.Label136 = New System.Windows.Forms.Label
        Me.Label138 = New System.Windows.Forms.Label
        Me.Label139 = New System.Windows.Forms.Label
        Me.Label140 = New System.Windows.Forms.Label
        Me.Label141 = New System.Windows.Forms.Label
        Me.TextBox15 = New System.Windows.Forms.TextBox
        Me.Label130 = New System.Windows.Forms.Label
        Me.Label129 = New System.Windows.Forms.Label
        Me.Label131 = New System.Windows.Forms.Label
        Me.Label132 = New System.Windows.Forms.Label
        Me.Label133 = New System.Windows.Forms.Label
        Me.Label134 = New System.Windows.Forms.Label
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label85 = New System.Windows.Forms.Label
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker
        Me.Label86 = New System.Windows.Forms.Label
        Me.DateTimePicker4 = New System.Windows.Forms.DateTimePicker
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label21 = New System.Windows.Forms.Label
        Me.MySuperDataView1 = New MySuperDataView.MySuperDataView
        Me.Panel4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LightYellow
        Me.Panel4.Controls.Add(Me.Panel6)
        Me.Panel4.Controls.Add(Me.Label34)
        Me.Panel4.Controls.Add(Me.Label33)
        Me.Panel4.Controls.Add(Me.Label35)
        Me.Panel4.Controls.Add(Me.Label36)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.TextBox1)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.TextBox14)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.TextBox2)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.TextBox3)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.TextBox4)
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Controls.Add(Me.Label13)
        Me.Panel4.Controls.Add(Me.Label14)
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Controls.Add(Me.Label16)
        Me.Panel4.Controls.Add(Me.Label17)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.TextBox5)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.TextBox6)
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Controls.Add(Me.TextBox7)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.DateTimePicker1)
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Controls.Add(Me.DateTimePicker2)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.TextBox9)
        Me.Panel4.Controls.Add(Me.Label18)
        Me.Panel4.Controls.Add(Me.TextBox10)
        Me.Panel4.Controls.Add(Me.Label19)
        Me.Panel4.Controls.Add(Me.TextBox11)
        Me.Panel4.Controls.Add(Me.Label20)
        Me.Panel4.Controls.Add(Me.TextBox12)
        Me.Panel4.Controls.Add(Me.Label22)
        Me.Panel4.Controls.Add(Me.TextBox13)
        Me.Panel4.Controls.Add(Me.CheckBox1)
        Me.Panel4.Controls.Add(Me.Button15)
        Me.Panel4.Controls.Add(Me.Button6)
        Me.Panel4.Location = New System.Drawing.Point(200, 80)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(550, 410)
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel6.Controls.Add(Me.Label24)
        Me.Panel6.Controls.Add(Me.PictureBox4)
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(550, 28)
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 6)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(300, 18)
        Me.Label24.Text = "顾客定货登记"
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.IndianRed
        Me.PictureBox4.Location = New System.Drawing.Point(524, 4)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(20, 20)
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(12, 43)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(70, 18)
        Me.Label34.Text = "订单号:"
        '
        'Label33
        '
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label33.Location = New System.Drawing.Point(84, 41)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(170, 20)
        Me.Label33.Text = ""
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(280, 43)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(70, 18)
        Me.Label35.Text = "经办员工:"
        '
        'Label36
        '
        Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label36.Location = New System.Drawing.Point(352, 41)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(170, 20)
        Me.Label36.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 18)
        Me.Label1.Text = "商品编号:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(84, 68)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(170, 21)
        Me.TextBox1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(280, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 18)
        Me.Label2.Text = "商品名称:"
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(352, 68)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(170, 21)
        Me.TextBox14.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 18)
        Me.Label3.Text = "商品描述:"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(84, 96)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(170, 21)
        Me.TextBox2.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(280, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 18)
        Me.Label4.Text = "颜色:"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(352, 96)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(170, 21)
        Me.TextBox3.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 127)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 18)
        Me.Label5.Text = "尺码:"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(84, 124)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(170, 21)
        Me.TextBox4.TabIndex = 4
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(280, 127)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 18)
        Me.Label12.Text = "单价:"
        '
        'Label13
        '
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.Location = New System.Drawing.Point(352, 125)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(170, 20)
        Me.Label13.Text = ""
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(12, 155)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 18)
        Me.Label14.Text = "折扣:"
        '
        'Label15
        '
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Location = New System.Drawing.Point(84, 153)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(170, 20)
        Me.Label15.Text = ""
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(280, 155)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 18)
        Me.Label16.Text = "金额:"
        '
        'Label17
        '
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.Location = New System.Drawing.Point(352, 153)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(170, 20)
        Me.Label17.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 183)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 18)
        Me.Label6.Text = "数量:"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(84, 180)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(170, 21)
        Me.TextBox5.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(280, 183)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 18)
        Me.Label7.Text = "定金:"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(352, 180)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(170, 21)
        Me.TextBox6.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 211)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 18)
        Me.Label8.Text = "余额:"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(84, 208)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(170, 21)
        Me.TextBox7.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 239)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 18)
        Me.Label9.Text = "定货时间:"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(84, 236)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(170, 21)
        Me.DateTimePicker1.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(280, 239)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 18)
        Me.Label10.Text = "有效时间:"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(352, 236)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(170, 21)
        Me.DateTimePicker2.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(12, 267)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 18)
        Me.Label11.Text = "会员编号:"
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(84, 264)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(100, 21)
        Me.TextBox9.TabIndex = 10
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(280, 267)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 18)
        Me.Label18.Text = "顾客姓名:"
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(352, 264)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(170, 21)
        Me.TextBox10.TabIndex = 11
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(12, 295)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(70, 18)
        Me.Label19.Text = "联系电话:"
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(84, 292)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(170, 21)
        Me.TextBox11.TabIndex = 12
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(280, 295)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(70, 18)
        Me.Label20.Text = "联系地址:"
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(352, 292)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(170, 21)
        Me.TextBox12.TabIndex = 13
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(12, 323)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(70, 18)
        Me.Label22.Text = "备注:"
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(84, 320)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(438, 21)
        Me.TextBox13.TabIndex = 14
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(190, 264)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(80, 21)
        Me.CheckBox1.TabIndex = 15
        Me.CheckBox1.Text = "非会员"
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(170, 356)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(100, 28)
        Me.Button15.TabIndex = 16
        Me.Button15.Text = "确定定货"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(290, 356)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(100, 28)
        Me.Button6.TabIndex = 17
        Me.Button6.Text = "取消"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.LightYellow
        Me.Panel5.Controls.Add(Me.Panel7)
        Me.Panel5.Controls.Add(Me.Label25)
        Me.Panel5.Controls.Add(Me.Label37)
        Me.Panel5.Controls.Add(Me.Label26)
        Me.Panel5.Controls.Add(Me.Label23)
        Me.Panel5.Controls.Add(Me.Label27)
        Me.Panel5.Controls.Add(Me.Label68)
        Me.Panel5.Controls.Add(Me.Label28)
        Me.Panel5.Controls.Add(Me.Label69)
        Me.Panel5.Controls.Add(Me.Label29)
        Me.Panel5.Controls.Add(Me.Label70)
        Me.Panel5.Controls.Add(Me.Label30)
        Me.Panel5.Controls.Add(Me.Label73)
        Me.Panel5.Controls.Add(Me.Label31)
        Me.Panel5.Controls.Add(Me.Label74)
        Me.Panel5.Controls.Add(Me.Label32)
        Me.Panel5.Controls.Add(Me.Label76)
        Me.Panel5.Controls.Add(Me.Label38)
        Me.Panel5.Controls.Add(Me.Label77)
        Me.Panel5.Controls.Add(Me.Label39)
        Me.Panel5.Controls.Add(Me.Label78)
        Me.Panel5.Controls.Add(Me.Label46)
        Me.Panel5.Controls.Add(Me.Label79)
        Me.Panel5.Controls.Add(Me.Label47)
        Me.Panel5.Controls.Add(Me.Label80)
        Me.Panel5.Controls.Add(Me.Label48)
        Me.Panel5.Controls.Add(Me.Label81)
        Me.Panel5.Controls.Add(Me.Label51)
        Me.Panel5.Controls.Add(Me.Label82)
        Me.Panel5.Controls.Add(Me.Button8)
        Me.Panel5.Controls.Add(Me.Button7)
        Me.Panel5.Location = New System.Drawing.Point(200, 80)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(550, 330)
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel7.Controls.Add(Me.Label50)
        Me.Panel7.Controls.Add(Me.PictureBox1)
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(550, 28)
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(8, 6)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(300, 18)
        Me.Label50.Text = "取消顾客定货"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.IndianRed
        Me.PictureBox1.Location = New System.Drawing.Point(524, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 20)
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(12, 43)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(70, 18)
        Me.Label25.Text = "订单号:"
        '
        'Label37
        '
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label37.Location = New System.Drawing.Point(84, 41)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(170, 20)
        Me.Label37.Text = ""
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(280, 43)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(70, 18)
        Me.Label26.Text = "经办员工:"
        '
        'Label23
        '
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label23.Location = New System.Drawing.Point(352, 41)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(170, 20)
        Me.Label23.Text = ""
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(12, 71)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(70, 18)
        Me.Label27.Text = "商品编号:"
        '
        'Label68
        '
        Me.Label68.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label68.Location = New System.Drawing.Point(84, 69)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(170, 20)
        Me.Label68.Text = ""
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(280, 71)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(70, 18)
        Me.Label28.Text = "商品名称:"
        '
        'Label69
        '
        Me.Label69.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label69.Location = New System.Drawing.Point(352, 69)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(170, 20)
        Me.Label69.Text = ""
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(12, 99)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(70, 18)
        Me.Label29.Text = "商品描述:"
        '
        'Label70
        '
        Me.Label70.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label70.Location = New System.Drawing.Point(84, 97)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(170, 20)
        Me.Label70.Text = ""
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(280, 99)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(70, 18)
        Me.Label30.Text = "数量:"
        '
        'Label73
        '
        Me.Label73.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label73.Location = New System.Drawing.Point(352, 97)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(170, 20)
        Me.Label73.Text = ""
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(12, 127)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(70, 18)
        Me.Label31.Text = "定金:"
        '
        'Label74
        '
        Me.Label74.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label74.Location = New System.Drawing.Point(84, 125)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(170, 20)
        Me.Label74.Text = ""
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(280, 127)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(70, 18)
        Me.Label32.Text = "登记时间:"
        '
        'Label76
        '
        Me.Label76.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label76.Location = New System.Drawing.Point(352, 125)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(170, 20)
        Me.Label76.Text = ""
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(12, 155)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(70, 18)
        Me.Label38.Text = "有效时间:"
        '
        'Label77
        '
        Me.Label77.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label77.Location = New System.Drawing.Point(84, 153)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(170, 20)
        Me.Label77.Text = ""
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(280, 155)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(70, 18)
        Me.Label39.Text = "会员编号:"
        '
        'Label78
        '
        Me.Label78.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label78.Location = New System.Drawing.Point(352, 153)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(170, 20)
        Me.Label78.Text = ""
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(12, 183)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(70, 18)
        Me.Label46.Text = "顾客名称:"
        '
        'Label79
        '
        Me.Label79.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label79.Location = New System.Drawing.Point(84, 181)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(170, 20)
        Me.Label79.Text = ""
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(280, 183)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(70, 18)
        Me.Label47.Text = "联系电话:"
        '
        'Label80
        '
        Me.Label80.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label80.Location = New System.Drawing.Point(352, 181)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(170, 20)
        Me.Label80.Text = ""
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(12, 211)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(70, 18)
        Me.Label48.Text = "联系地址:"
        '
        'Label81
        '
        Me.Label81.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label81.Location = New System.Drawing.Point(84, 209)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(438, 20)
        Me.Label81.Text = ""
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(12, 239)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(70, 18)
        Me.Label51.Text = "备注:"
        '
        'Label82
        '
        Me.Label82.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label82.Location = New System.Drawing.Point(84, 237)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(438, 20)
        Me.Label82.Text = ""
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(170, 272)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(100, 28)
        Me.Button8.TabIndex = 0
        Me.Button8.Text = "确认取消"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(290, 272)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(100, 28)
        Me.Button7.TabIndex = 1
        Me.Button7.Text = "返回"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.LightYellow
        Me.Panel8.Controls.Add(Me.Panel9)
        Me.Panel8.Controls.Add(Me.Label53)
        Me.Panel8.Controls.Add(Me.Label83)
        Me.Panel8.Controls.Add(Me.Label54)
        Me.Panel8.Controls.Add(Me.Label75)
        Me.Panel8.Controls.Add(Me.Label55)
        Me.Panel8.Controls.Add(Me.Label72)
        Me.Panel8.Controls.Add(Me.Label56)
        Me.Panel8.Controls.Add(Me.Label62)
        Me.Panel8.Controls.Add(Me.Label57)
        Me.Panel8.Controls.Add(Me.Label61)
        Me.Panel8.Controls.Add(Me.Label59)
        Me.Panel8.Controls.Add(Me.Label58)
        Me.Panel8.Controls.Add(Me.Label60)
        Me.Panel8.Controls.Add(Me.Label49)
        Me.Panel8.Controls.Add(Me.Label63)
        Me.Panel8.Controls.Add(Me.Label45)
        Me.Panel8.Controls.Add(Me.Label64)
        Me.Panel8.Controls.Add(Me.Label44)
        Me.Panel8.Controls.Add(Me.Label65)
        Me.Panel8.Controls.Add(Me.Label43)
        Me.Panel8.Controls.Add(Me.Label66)
        Me.Panel8.Controls.Add(Me.Label42)
        Me.Panel8.Controls.Add(Me.Label67)
        Me.Panel8.Controls.Add(Me.Label41)
        Me.Panel8.Controls.Add(Me.Label71)
        Me.Panel8.Controls.Add(Me.Label40)
        Me.Panel8.Controls.Add(Me.Label84)
        Me.Panel8.Controls.Add(Me.TextBox8)
        Me.Panel8.Controls.Add(Me.Button10)
        Me.Panel8.Controls.Add(Me.Button9)
        Me.Panel8.Location = New System.Drawing.Point(200, 80)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(550, 330)
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel9.Controls.Add(Me.Label52)
        Me.Panel9.Controls.Add(Me.PictureBox2)
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(550, 28)
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(8, 6)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(300, 18)
        Me.Label52.Text = "定货转销售(无码商品)"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.IndianRed
        Me.PictureBox2.Location = New System.Drawing.Point(524, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(20, 20)
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(12, 43)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(70, 18)
        Me.Label53.Text = "订单号:"
        '
        'Label83
        '
        Me.Label83.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label83.Location = New System.Drawing.Point(84, 41)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(170, 20)
        Me.Label83.Text = ""
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(280, 43)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(70, 18)
        Me.Label54.Text = "经办员工:"
        '
        'Label75
        '
        Me.Label75.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label75.Location = New System.Drawing.Point(352, 41)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(170, 20)
        Me.Label75.Text = ""
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(12, 71)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(70, 18)
        Me.Label55.Text = "商品名称:"
        '
        'Label72
        '
        Me.Label72.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label72.Location = New System.Drawing.Point(84, 69)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(170, 20)
        Me.Label72.Text = ""
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(280, 71)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(70, 18)
        Me.Label56.Text = "商品描述:"
        '
        'Label62
        '
        Me.Label62.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label62.Location = New System.Drawing.Point(352, 69)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(170, 20)
        Me.Label62.Text = ""
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(12, 99)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(70, 18)
        Me.Label57.Text = "数量:"
        '
        'Label61
        '
        Me.Label61.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label61.Location = New System.Drawing.Point(84, 97)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(170, 20)
        Me.Label61.Text = ""
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(280, 99)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(70, 18)
        Me.Label59.Text = "定金:"
        '
        'Label58
        '
        Me.Label58.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label58.Location = New System.Drawing.Point(352, 97)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(170, 20)
        Me.Label58.Text = ""
        '
        'Label60
        '
        Me.Label60.Location = New System.Drawing.Point(12, 127)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(70, 18)
        Me.Label60.Text = "登记时间:"
        '
        'Label49
        '
        Me.Label49.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label49.Location = New System.Drawing.Point(84, 125)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(170, 20)
        Me.Label49.Text = ""
        '
        'Label63
        '
        Me.Label63.Location = New System.Drawing.Point(280, 127)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(70, 18)
        Me.Label63.Text = "有效时间:"
        '
        'Label45
        '
        Me.Label45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label45.Location = New System.Drawing.Point(352, 125)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(170, 20)
        Me.Label45.Text = ""
        '
        'Label64
        '
        Me.Label64.Location = New System.Drawing.Point(12, 155)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(70, 18)
        Me.Label64.Text = "会员编号:"
        '
        'Label44
        '
        Me.Label44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label44.Location = New System.Drawing.Point(84, 153)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(170, 20)
        Me.Label44.Text = ""
        '
        'Label65
        '
        Me.Label65.Location = New System.Drawing.Point(280, 155)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(70, 18)
        Me.Label65.Text = "顾客名称:"
        '
        'Label43
        '
        Me.Label43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label43.Location = New System.Drawing.Point(352, 153)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(170, 20)
        Me.Label43.Text = ""
        '
        'Label66
        '
        Me.Label66.Location = New System.Drawing.Point(12, 183)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(70, 18)
        Me.Label66.Text = "联系电话:"
        '
        'Label42
        '
        Me.Label42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label42.Location = New System.Drawing.Point(84, 181)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(170, 20)
        Me.Label42.Text = ""
        '
        'Label67
        '
        Me.Label67.Location = New System.Drawing.Point(280, 183)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(70, 18)
        Me.Label67.Text = "联系地址:"
        '
        'Label41
        '
        Me.Label41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label41.Location = New System.Drawing.Point(352, 181)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(170, 20)
        Me.Label41.Text = ""
        '
        'Label71
        '
        Me.Label71.Location = New System.Drawing.Point(12, 211)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(70, 18)
        Me.Label71.Text = "备注:"
        '
        'Label40
        '
        Me.Label40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label40.Location = New System.Drawing.Point(84, 209)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(438, 20)
        Me.Label40.Text = ""
        '
        'Label84
        '
        Me.Label84.Location = New System.Drawing.Point(12, 239)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(70, 18)
        Me.Label84.Text = "销售单价:"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(84, 236)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(170, 21)
        Me.TextBox8.TabIndex = 0
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(170, 272)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(100, 28)
        Me.Button10.TabIndex = 1
        Me.Button10.Text = "确认转销售"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(290, 272)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(100, 28)
        Me.Button9.TabIndex = 2
        Me.Button9.Text = "返回"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.LightYellow
        Me.Panel10.Controls.Add(Me.Panel11)
        Me.Panel10.Controls.Add(Me.Label116)
        Me.Panel10.Controls.Add(Me.Label115)
        Me.Panel10.Controls.Add(Me.Label117)
        Me.Panel10.Controls.Add(Me.Label114)
        Me.Panel10.Controls.Add(Me.Label137)
        Me.Panel10.Controls.Add(Me.Label142)
        Me.Panel10.Controls.Add(Me.Label118)
        Me.Panel10.Controls.Add(Me.Label113)
        Me.Panel10.Controls.Add(Me.Label119)
        Me.Panel10.Controls.Add(Me.Label112)
        Me.Panel10.Controls.Add(Me.Label120)
        Me.Panel10.Controls.Add(Me.Label111)
        Me.Panel10.Controls.Add(Me.Label121)
        Me.Panel10.Controls.Add(Me.Label110)
        Me.Panel10.Controls.Add(Me.Label122)
        Me.Panel10.Controls.Add(Me.Label109)
        Me.Panel10.Controls.Add(Me.Label123)
        Me.Panel10.Controls.Add(Me.Label108)
        Me.Panel10.Controls.Add(Me.Label124)
        Me.Panel10.Controls.Add(Me.Label107)
        Me.Panel10.Controls.Add(Me.Label125)
        Me.Panel10.Controls.Add(Me.Label106)
        Me.Panel10.Controls.Add(Me.Label126)
        Me.Panel10.Controls.Add(Me.Label105)
        Me.Panel10.Controls.Add(Me.Label127)
        Me.Panel10.Controls.Add(Me.Label104)
        Me.Panel10.Controls.Add(Me.Label128)
        Me.Panel10.Controls.Add(Me.Label103)
        Me.Panel10.Controls.Add(Me.Label136)
        Me.Panel10.Controls.Add(Me.Label138)
        Me.Panel10.Controls.Add(Me.Label139)
        Me.Panel10.Controls.Add(Me.Label140)
        Me.Panel10.Controls.Add(Me.Label141)
        Me.Panel10.Controls.Add(Me.TextBox15)
        Me.Panel10.Controls.Add(Me.Label130)
        Me.Panel10.Controls.Add(Me.Label129)
        Me.Panel10.Controls.Add(Me.Label131)
        Me.Panel10.Controls.Add(Me.Label132)
        Me.Panel10.Controls.Add(Me.Label133)
        Me.Panel10.Controls.Add(Me.Label134)
        Me.Panel10.Controls.Add(Me.Button12)
        Me.Panel10.Controls.Add(Me.Button11)
        Me.Panel10.Location = New System.Drawing.Point(200, 80)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(550, 370)
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel11.Controls.Add(Me.Label135)
        Me.Panel11.Controls.Add(Me.PictureBox3)
        Me.Panel11.Location = New System.Drawing.Point(0, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(550, 28)
        '
        'Label135
        '
        Me.Label135.Location = New System.Drawing.Point(8, 6)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(300, 18)
        Me.Label135.Text = "定货转销售"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.IndianRed
        Me.PictureBox3.Location = New System.Drawing.Point(524, 4)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(20, 20)
        '
        'Label116
        '
        Me.Label116.Location = New System.Drawing.Point(12, 43)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(70, 18)
        Me.Label116.Text = "订单号:"
        '
        'Label115
        '
        Me.Label115.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label115.Location = New System.Drawing.Point(84, 41)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(170, 20)
        Me.Label115.Text = ""
        '
        'Label117
        '
        Me.Label117.Location = New System.Drawing.Point(280, 43)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(70, 18)
        Me.Label117.Text = "经办员工:"
        '
        'Label114
        '
        Me.Label114.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label114.Location = New System.Drawing.Point(352, 41)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(170, 20)
        Me.Label114.Text = ""
        '
        'Label137
        '
        Me.Label137.Location = New System.Drawing.Point(12, 71)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(70, 18)
        Me.Label137.Text = "商品编号:"
        '
        'Label142
        '
        Me.Label142.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label142.Location = New System.Drawing.Point(84, 69)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(170, 20)
        Me.Label142.Text = ""
        '
        'Label118
        '
        Me.Label118.Location = New System.Drawing.Point(280, 71)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(70, 18)
        Me.Label118.Text = "商品名称:"
        '
        'Label113
        '
        Me.Label113.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label113.Location = New System.Drawing.Point(352, 69)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(170, 20)
        Me.Label113.Text = ""
        '
        'Label119
        '
        Me.Label119.Location = New System.Drawing.Point(12, 99)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(70, 18)
        Me.Label119.Text = "商品描述:"
        '
        'Label112
        '
        Me.Label112.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label112.Location = New System.Drawing.Point(84, 97)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(170, 20)
        Me.Label112.Text = ""
        '
        'Label120
        '
        Me.Label120.Location = New System.Drawing.Point(280, 99)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(70, 18)
        Me.Label120.Text = "数量:"
        '
        'Label111
        '
        Me.Label111.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label111.Location = New System.Drawing.Point(352, 97)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(170, 20)
        Me.Label111.Text = ""
        '
        'Label121
        '
        Me.Label121.Location = New System.Drawing.Point(12, 127)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(70, 18)
        Me.Label121.Text = "定金:"
        '
        'Label110
        '
        Me.Label110.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label110.Location = New System.Drawing.Point(84, 125)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(170, 20)
        Me.Label110.Text = ""
        '
        'Label122
        '
        Me.Label122.Location = New System.Drawing.Point(280, 127)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(70, 18)
        Me.Label122.Text = "登记时间:"
        '
        'Label109
        '
        Me.Label109.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label109.Location = New System.Drawing.Point(352, 125)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(170, 20)
        Me.Label109.Text = ""
        '
        'Label123
        '
        Me.Label123.Location = New System.Drawing.Point(12, 155)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(70, 18)
        Me.Label123.Text = "有效时间:"
        '
        'Label108
        '
        Me.Label108.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label108.Location = New System.Drawing.Point(84, 153)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(170, 20)
        Me.Label108.Text = ""
        '
        'Label124
        '
        Me.Label124.Location = New System.Drawing.Point(280, 155)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(70, 18)
        Me.Label124.Text = "会员编号:"
        '
        'Label107
        '
        Me.Label107.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label107.Location = New System.Drawing.Point(352, 153)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(170, 20)
        Me.Label107.Text = ""
        '
        'Label125
        '
        Me.Label125.Location = New System.Drawing.Point(12, 183)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(70, 18)
        Me.Label125.Text = "顾客名称:"
        '
        'Label106
        '
        Me.Label106.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label106.Location = New System.Drawing.Point(84, 181)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(170, 20)
        Me.Label106.Text = ""
        '
        'Label126
        '
        Me.Label126.Location = New System.Drawing.Point(280, 183)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(70, 18)
        Me.Label126.Text = "联系电话:"
        '
        'Label105
        '
        Me.Label105.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label105.Location = New System.Drawing.Point(352, 181)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(170, 20)
        Me.Label105.Text = ""
        '
        'Label127
        '
        Me.Label127.Location = New System.Drawing.Point(12, 211)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(70, 18)
        Me.Label127.Text = "联系地址:"
        '
        'Label104
        '
        Me.Label104.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label104.Location = New System.Drawing.Point(84, 209)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(170, 20)
        Me.Label104.Text = ""
        '
        'Label128
        '
        Me.Label128.Location = New System.Drawing.Point(280, 211)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(70, 18)
        Me.Label128.Text = "备注:"
        '
        'Label103
        '
        Me.Label103.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label103.Location = New System.Drawing.Point(352, 209)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(170, 20)
        Me.Label103.Text = ""
        '
        'Label136
        '
        Me.Label136.Location = New System.Drawing.Point(12, 239)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(70, 18)
        Me.Label136.Text = "原售价:"
        '
        'Label138
        '
        Me.Label138.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label138.Location = New System.Drawing.Point(84, 237)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(130, 20)
        Me.Label138.Text = ""
        '
        'Label139
        '
        Me.Label139.Location = New System.Drawing.Point(280, 239)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(70, 18)
        Me.Label139.Text = "折扣率:"
        '
        'Label140
        '
        Me.Label140.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label140.Location = New System.Drawing.Point(352, 237)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(170, 20)
        Me.Label140.Text = ""
        '
        'Label141
        '
        Me.Label141.Location = New System.Drawing.Point(12, 267)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(70, 18)
        Me.Label141.Text = "销售单价:"
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(84, 264)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(130, 21)
        Me.TextBox15.TabIndex = 0
        '
        'Label130
        '
        Me.Label130.Location = New System.Drawing.Point(216, 239)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(30, 18)
        Me.Label130.Text = "元"
        '
        'Label129
        '
        Me.Label129.Location = New System.Drawing.Point(216, 267)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(30, 18)
        Me.Label129.Text = "元"
        '
        'Label131
        '
        Me.Label131.Location = New System.Drawing.Point(12, 295)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(500, 18)
        Me.Label131.Text = "确认后转到销售管理窗口完成此订单的销售。"
        '
        'Label132
        '
        Me.Label132.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label132.Location = New System.Drawing.Point(12, 36)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(526, 2)
        Me.Label132.Text = ""
        '
        'Label133
        '
        Me.Label133.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label133.Location = New System.Drawing.Point(12, 290)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(526, 2)
        Me.Label133.Text = ""
        '
        'Label134
        '
        Me.Label134.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label134.Location = New System.Drawing.Point(12, 318)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(526, 2)
        Me.Label134.Text = ""
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(170, 326)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(100, 28)
        Me.Button12.TabIndex = 1
        Me.Button12.Text = "确认转销售"
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(290, 326)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(100, 28)
        Me.Button11.TabIndex = 2
        Me.Button11.Text = "返回"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(176, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button13)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1006, 40)
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(10, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 28)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "顾客定货"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(120, 6)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 28)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "定货转销售"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(230, 6)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(100, 28)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "取消定货"
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(340, 6)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(100, 28)
        Me.Button13.TabIndex = 3
        Me.Button13.Text = "导出EXCEL"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label85)
        Me.Panel3.Controls.Add(Me.DateTimePicker3)
        Me.Panel3.Controls.Add(Me.Label86)
        Me.Panel3.Controls.Add(Me.DateTimePicker4)
        Me.Panel3.Controls.Add(Me.ComboBox2)
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Location = New System.Drawing.Point(0, 40)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1006, 36)
        '
        'Label85
        '
        Me.Label85.Location = New System.Drawing.Point(10, 11)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(60, 18)
        Me.Label85.Text = "定货日期"
        '
        'DateTimePicker3
        '
        Me.DateTimePicker3.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker3.Location = New System.Drawing.Point(70, 7)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(130, 21)
        Me.DateTimePicker3.TabIndex = 0
        '
        'Label86
        '
        Me.Label86.Location = New System.Drawing.Point(206, 11)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(20, 18)
        Me.Label86.Text = "至"
        '
        'DateTimePicker4
        '
        Me.DateTimePicker4.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker4.Location = New System.Drawing.Point(226, 7)
        Me.DateTimePicker4.Name = "DateTimePicker4"
        Me.DateTimePicker4.Size = New System.Drawing.Size(130, 21)
        Me.DateTimePicker4.TabIndex = 1
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Location = New System.Drawing.Point(370, 7)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(200, 20)
        Me.ComboBox2.TabIndex = 2
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(584, 5)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(80, 26)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "查询"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Location = New System.Drawing.Point(0, 76)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1006, 26)
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(10, 4)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(300, 18)
        Me.Label21.Text = "顾客定货记录"
        '
        'MySuperDataView1
        '
        Me.MySuperDataView1.InitDataGridView = 0
        Me.MySuperDataView1.SetMeEnable = True
        Me.MySuperDataView1.Location = New System.Drawing.Point(0, 102)
        Me.MySuperDataView1.Name = "MySuperDataView1"
        Me.MySuperDataView1.Size = New System.Drawing.Size(1006, 519)
        Me.MySuperDataView1.TabIndex = 0
        '
        'XSDH
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1006, 621)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.MySuperDataView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "XSDH"
        Me.Text = "XSDH"
        Me.Panel4.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
End Class

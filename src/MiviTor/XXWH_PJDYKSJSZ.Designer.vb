<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XXWH_PJDYKSJSZ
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox29 = New System.Windows.Forms.PictureBox()
        Me.PictureBox25 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.PictureBox24 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox26 = New System.Windows.Forms.PictureBox()
        Me.PictureBox27 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NumericUpDown4 = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.PictureBox18 = New System.Windows.Forms.PictureBox()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PictureBox23 = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.PictureBox22 = New System.Windows.Forms.PictureBox()
        Me.PictureBox21 = New System.Windows.Forms.PictureBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.PictureBox20 = New System.Windows.Forms.PictureBox()
        Me.PictureBox19 = New System.Windows.Forms.PictureBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.PictureBox30 = New System.Windows.Forms.PictureBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Panel33 = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.NumericUpDown5 = New System.Windows.Forms.NumericUpDown()
        Me.HL1 = New System.Windows.Forms.Label()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.Panel34 = New System.Windows.Forms.Panel()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.NumericUpDown6 = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox33 = New System.Windows.Forms.PictureBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.PictureBox31 = New System.Windows.Forms.PictureBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.PictureBox28 = New System.Windows.Forms.PictureBox()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.PictureBox32 = New System.Windows.Forms.PictureBox()
        Me.MySuperDataView1 = New MySuperDataView.MySuperDataView()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.Panel29 = New System.Windows.Forms.Panel()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.PictureBox35 = New System.Windows.Forms.PictureBox()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.PictureBox34 = New System.Windows.Forms.PictureBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.PictureBox37 = New System.Windows.Forms.PictureBox()
        Me.Panel31 = New System.Windows.Forms.Panel()
        Me.PictureBox36 = New System.Windows.Forms.PictureBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        'Panel5
        Me.Panel5.Controls.Add(Me.PictureBox4)
        Me.Panel5.Controls.Add(Me.PictureBox5)
        Me.Panel5.Controls.Add(Me.PictureBox6)
        Me.Panel5.Controls.Add(Me.PictureBox29)
        Me.Panel5.Controls.Add(Me.PictureBox25)
        Me.Panel5.Controls.Add(Me.PictureBox10)
        Me.Panel5.Controls.Add(Me.PictureBox11)
        Me.Panel5.Controls.Add(Me.PictureBox12)
        Me.Panel5.Controls.Add(Me.PictureBox13)
        Me.Panel5.Controls.Add(Me.PictureBox24)
        Me.Panel5.Controls.Add(Me.PictureBox7)
        Me.Panel5.Controls.Add(Me.PictureBox8)
        Me.Panel5.Controls.Add(Me.PictureBox9)
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(800, 40)
        'PictureBox4
        Me.PictureBox4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox4.Location = New System.Drawing.Point(10, 4)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(32, 32)
        'PictureBox5
        Me.PictureBox5.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox5.Location = New System.Drawing.Point(48, 4)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(32, 32)
        'PictureBox6
        Me.PictureBox6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox6.Location = New System.Drawing.Point(86, 4)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(32, 32)
        'PictureBox29
        Me.PictureBox29.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox29.Location = New System.Drawing.Point(124, 4)
        Me.PictureBox29.Name = "PictureBox29"
        Me.PictureBox29.Size = New System.Drawing.Size(32, 32)
        'PictureBox25
        Me.PictureBox25.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox25.Location = New System.Drawing.Point(162, 4)
        Me.PictureBox25.Name = "PictureBox25"
        Me.PictureBox25.Size = New System.Drawing.Size(32, 32)
        'PictureBox10
        Me.PictureBox10.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox10.Location = New System.Drawing.Point(200, 4)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(32, 32)
        'PictureBox11
        Me.PictureBox11.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox11.Location = New System.Drawing.Point(238, 4)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(32, 32)
        'PictureBox12
        Me.PictureBox12.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox12.Location = New System.Drawing.Point(276, 4)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(32, 32)
        'PictureBox13
        Me.PictureBox13.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox13.Location = New System.Drawing.Point(314, 4)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(32, 32)
        'PictureBox24
        Me.PictureBox24.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox24.Location = New System.Drawing.Point(352, 4)
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.Size = New System.Drawing.Size(32, 32)
        'PictureBox7
        Me.PictureBox7.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox7.Location = New System.Drawing.Point(390, 4)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(32, 32)
        'PictureBox8
        Me.PictureBox8.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox8.Location = New System.Drawing.Point(428, 4)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(32, 32)
        'PictureBox9
        Me.PictureBox9.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox9.Location = New System.Drawing.Point(466, 4)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(32, 32)
        'Panel2
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.ListBox1)
        Me.Panel2.Location = New System.Drawing.Point(0, 40)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(180, 520)
        'Panel1
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.PictureBox3)
        Me.Panel1.Controls.Add(Me.PictureBox26)
        Me.Panel1.Controls.Add(Me.PictureBox27)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(180, 40)
        'PictureBox1
        Me.PictureBox1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox1.Location = New System.Drawing.Point(6, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(30, 30)
        'PictureBox2
        Me.PictureBox2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox2.Location = New System.Drawing.Point(40, 5)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(30, 30)
        'PictureBox3
        Me.PictureBox3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox3.Location = New System.Drawing.Point(74, 5)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(30, 30)
        'PictureBox26
        Me.PictureBox26.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox26.Location = New System.Drawing.Point(108, 5)
        Me.PictureBox26.Name = "PictureBox26"
        Me.PictureBox26.Size = New System.Drawing.Size(30, 30)
        'PictureBox27
        Me.PictureBox27.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox27.Location = New System.Drawing.Point(142, 5)
        Me.PictureBox27.Name = "PictureBox27"
        Me.PictureBox27.Size = New System.Drawing.Size(30, 30)
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "小票模板列表"
        'ListBox1
        Me.ListBox1.Location = New System.Drawing.Point(6, 66)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(168, 440)
        'Panel3
        Me.Panel3.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Panel3.Controls.Add(Me.Panel7)
        Me.Panel3.Controls.Add(Me.Panel10)
        Me.Panel3.Controls.Add(Me.Panel13)
        Me.Panel3.Controls.Add(Me.Panel16)
        Me.Panel3.Controls.Add(Me.Panel19)
        Me.Panel3.Controls.Add(Me.Panel22)
        Me.Panel3.Controls.Add(Me.Panel27)
        Me.Panel3.Controls.Add(Me.Panel30)
        Me.Panel3.Controls.Add(Me.VScrollBar1)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Controls.Add(Me.Panel26)
        Me.Panel3.Location = New System.Drawing.Point(180, 40)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(620, 520)
        'Panel7
        Me.Panel7.BackColor = System.Drawing.SystemColors.Control
        Me.Panel7.Controls.Add(Me.ListBox2)
        Me.Panel7.Controls.Add(Me.Panel9)
        Me.Panel7.Controls.Add(Me.Label6)
        Me.Panel7.Controls.Add(Me.TextBox3)
        Me.Panel7.Controls.Add(Me.Label4)
        Me.Panel7.Controls.Add(Me.Label7)
        Me.Panel7.Controls.Add(Me.TextBox1)
        Me.Panel7.Controls.Add(Me.PictureBox14)
        Me.Panel7.Controls.Add(Me.PictureBox16)
        Me.Panel7.Controls.Add(Me.Label8)
        Me.Panel7.Controls.Add(Me.NumericUpDown4)
        Me.Panel7.Controls.Add(Me.Label9)
        Me.Panel7.Controls.Add(Me.TextBox2)
        Me.Panel7.Controls.Add(Me.PictureBox18)
        Me.Panel7.Controls.Add(Me.PictureBox17)
        Me.Panel7.Controls.Add(Me.Label10)
        Me.Panel7.Controls.Add(Me.NumericUpDown3)
        Me.Panel7.Controls.Add(Me.Button11)
        Me.Panel7.Controls.Add(Me.Button4)
        Me.Panel7.Location = New System.Drawing.Point(150, 40)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(300, 230)
        'ListBox2
        Me.ListBox2.Location = New System.Drawing.Point(70, 57)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(160, 164)
        'Panel9
        Me.Panel9.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel9.Controls.Add(Me.Label5)
        Me.Panel9.Controls.Add(Me.PictureBox15)
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(300, 26)
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(8, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "文本对象"
        'PictureBox15
        Me.PictureBox15.BackColor = System.Drawing.Color.IndianRed
        Me.PictureBox15.Location = New System.Drawing.Point(276, 3)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(20, 20)
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "内容:"
        'TextBox3
        Me.TextBox3.Location = New System.Drawing.Point(70, 35)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(160, 21)
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(236, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "日期格式"
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 73)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "X坐标:"
        'TextBox1
        Me.TextBox1.Location = New System.Drawing.Point(70, 70)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(50, 21)
        'PictureBox14
        Me.PictureBox14.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox14.Location = New System.Drawing.Point(128, 70)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(20, 20)
        'PictureBox16
        Me.PictureBox16.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox16.Location = New System.Drawing.Point(152, 70)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(20, 20)
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(180, 73)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "步长:"
        'NumericUpDown4
        Me.NumericUpDown4.Location = New System.Drawing.Point(220, 70)
        Me.NumericUpDown4.Name = "NumericUpDown4"
        Me.NumericUpDown4.Size = New System.Drawing.Size(60, 21)
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 108)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Y坐标:"
        'TextBox2
        Me.TextBox2.Location = New System.Drawing.Point(70, 105)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(50, 21)
        'PictureBox18
        Me.PictureBox18.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox18.Location = New System.Drawing.Point(128, 105)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(20, 20)
        'PictureBox17
        Me.PictureBox17.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox17.Location = New System.Drawing.Point(152, 105)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(20, 20)
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(180, 108)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "步长:"
        'NumericUpDown3
        Me.NumericUpDown3.Location = New System.Drawing.Point(220, 105)
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(60, 21)
        'Button11
        Me.Button11.Location = New System.Drawing.Point(120, 190)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(75, 25)
        Me.Button11.Text = "确定"
        'Button4
        Me.Button4.Location = New System.Drawing.Point(205, 190)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 25)
        Me.Button4.Text = "取消"
        'Panel10
        Me.Panel10.BackColor = System.Drawing.SystemColors.Control
        Me.Panel10.Controls.Add(Me.Panel12)
        Me.Panel10.Controls.Add(Me.Label12)
        Me.Panel10.Controls.Add(Me.ComboBox1)
        Me.Panel10.Controls.Add(Me.Label13)
        Me.Panel10.Controls.Add(Me.TextBox5)
        Me.Panel10.Controls.Add(Me.PictureBox22)
        Me.Panel10.Controls.Add(Me.PictureBox21)
        Me.Panel10.Controls.Add(Me.Label14)
        Me.Panel10.Controls.Add(Me.NumericUpDown1)
        Me.Panel10.Controls.Add(Me.Label15)
        Me.Panel10.Controls.Add(Me.TextBox4)
        Me.Panel10.Controls.Add(Me.PictureBox20)
        Me.Panel10.Controls.Add(Me.PictureBox19)
        Me.Panel10.Controls.Add(Me.Label16)
        Me.Panel10.Controls.Add(Me.NumericUpDown2)
        Me.Panel10.Controls.Add(Me.Button2)
        Me.Panel10.Controls.Add(Me.Button1)
        Me.Panel10.Location = New System.Drawing.Point(150, 40)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(300, 200)
        'Panel12
        Me.Panel12.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel12.Controls.Add(Me.Label11)
        Me.Panel12.Controls.Add(Me.PictureBox23)
        Me.Panel12.Location = New System.Drawing.Point(0, 0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(300, 26)
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(8, 7)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "变量对象"
        'PictureBox23
        Me.PictureBox23.BackColor = System.Drawing.Color.IndianRed
        Me.PictureBox23.Location = New System.Drawing.Point(276, 3)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(20, 20)
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 38)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "变量:"
        'ComboBox1
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(70, 35)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(210, 20)
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 73)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "X坐标:"
        'TextBox5
        Me.TextBox5.Location = New System.Drawing.Point(70, 70)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(50, 21)
        'PictureBox22
        Me.PictureBox22.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox22.Location = New System.Drawing.Point(128, 70)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(20, 20)
        'PictureBox21
        Me.PictureBox21.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox21.Location = New System.Drawing.Point(152, 70)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(20, 20)
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(180, 73)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "步长:"
        'NumericUpDown1
        Me.NumericUpDown1.Location = New System.Drawing.Point(220, 70)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(60, 21)
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 108)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Y坐标:"
        'TextBox4
        Me.TextBox4.Location = New System.Drawing.Point(70, 105)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(50, 21)
        'PictureBox20
        Me.PictureBox20.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox20.Location = New System.Drawing.Point(128, 105)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(20, 20)
        'PictureBox19
        Me.PictureBox19.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox19.Location = New System.Drawing.Point(152, 105)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(20, 20)
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(180, 108)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "步长:"
        'NumericUpDown2
        Me.NumericUpDown2.Location = New System.Drawing.Point(220, 105)
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(60, 21)
        'Button2
        Me.Button2.Location = New System.Drawing.Point(120, 160)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 25)
        Me.Button2.Text = "确定"
        'Button1
        Me.Button1.Location = New System.Drawing.Point(205, 160)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 25)
        Me.Button1.Text = "取消"
        'Panel13
        Me.Panel13.BackColor = System.Drawing.SystemColors.Control
        Me.Panel13.Controls.Add(Me.Panel15)
        Me.Panel13.Controls.Add(Me.CheckBox4)
        Me.Panel13.Controls.Add(Me.Panel33)
        Me.Panel13.Controls.Add(Me.CheckBox5)
        Me.Panel13.Controls.Add(Me.Panel34)
        Me.Panel13.Controls.Add(Me.PictureBox33)
        Me.Panel13.Controls.Add(Me.CheckBox1)
        Me.Panel13.Controls.Add(Me.Button6)
        Me.Panel13.Controls.Add(Me.Button5)
        Me.Panel13.Controls.Add(Me.Button3)
        Me.Panel13.Location = New System.Drawing.Point(110, 30)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(400, 340)
        'Panel15
        Me.Panel15.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel15.Controls.Add(Me.Label17)
        Me.Panel15.Controls.Add(Me.PictureBox30)
        Me.Panel15.Location = New System.Drawing.Point(0, 0)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(400, 26)
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(8, 7)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "小票打印机设置"
        'PictureBox30
        Me.PictureBox30.BackColor = System.Drawing.Color.IndianRed
        Me.PictureBox30.Location = New System.Drawing.Point(376, 3)
        Me.PictureBox30.Name = "PictureBox30"
        Me.PictureBox30.Size = New System.Drawing.Size(20, 20)
        'CheckBox4
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(10, 33)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Text = "驱动打印机"
        'Panel33
        Me.Panel33.Controls.Add(Me.Label37)
        Me.Panel33.Controls.Add(Me.ComboBox2)
        Me.Panel33.Controls.Add(Me.Label38)
        Me.Panel33.Controls.Add(Me.ComboBox3)
        Me.Panel33.Controls.Add(Me.Label41)
        Me.Panel33.Controls.Add(Me.TextBox6)
        Me.Panel33.Controls.Add(Me.Label18)
        Me.Panel33.Controls.Add(Me.NumericUpDown5)
        Me.Panel33.Controls.Add(Me.HL1)
        Me.Panel33.Location = New System.Drawing.Point(10, 55)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(380, 100)
        'Label37
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(5, 8)
        Me.Label37.Name = "Label37"
        Me.Label37.Text = "打印机:"
        'ComboBox2
        Me.ComboBox2.Location = New System.Drawing.Point(95, 5)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(275, 20)
        'Label38
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(5, 38)
        Me.Label38.Name = "Label38"
        Me.Label38.Text = "小票宽度(mm):"
        'ComboBox3
        Me.ComboBox3.Location = New System.Drawing.Point(95, 35)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(70, 20)
        'Label41
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(190, 38)
        Me.Label41.Name = "Label41"
        Me.Label41.Text = "打印宽度(mm):"
        'TextBox6
        Me.TextBox6.Location = New System.Drawing.Point(290, 35)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(80, 21)
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(5, 68)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "打印份数:"
        'NumericUpDown5
        Me.NumericUpDown5.Location = New System.Drawing.Point(95, 65)
        Me.NumericUpDown5.Name = "NumericUpDown5"
        Me.NumericUpDown5.Size = New System.Drawing.Size(70, 21)
        'HL1
        Me.HL1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.HL1.Location = New System.Drawing.Point(0, 98)
        Me.HL1.Name = "HL1"
        Me.HL1.Size = New System.Drawing.Size(380, 2)
        'CheckBox5
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(10, 163)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Text = "串口打印机"
        'Panel34
        Me.Panel34.Controls.Add(Me.Label35)
        Me.Panel34.Controls.Add(Me.ComboBox4)
        Me.Panel34.Controls.Add(Me.Label47)
        Me.Panel34.Controls.Add(Me.ComboBox8)
        Me.Panel34.Controls.Add(Me.Label36)
        Me.Panel34.Controls.Add(Me.ComboBox7)
        Me.Panel34.Controls.Add(Me.Label39)
        Me.Panel34.Controls.Add(Me.TextBox9)
        Me.Panel34.Controls.Add(Me.Label46)
        Me.Panel34.Controls.Add(Me.NumericUpDown6)
        Me.Panel34.Location = New System.Drawing.Point(10, 185)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(380, 100)
        'Label35
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(5, 8)
        Me.Label35.Name = "Label35"
        Me.Label35.Text = "串口:"
        'ComboBox4
        Me.ComboBox4.Location = New System.Drawing.Point(95, 5)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(90, 20)
        'Label47
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(190, 8)
        Me.Label47.Name = "Label47"
        Me.Label47.Text = "波特率:"
        'ComboBox8
        Me.ComboBox8.Location = New System.Drawing.Point(290, 5)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(80, 20)
        'Label36
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(5, 38)
        Me.Label36.Name = "Label36"
        Me.Label36.Text = "小票宽度(mm):"
        'ComboBox7
        Me.ComboBox7.Location = New System.Drawing.Point(95, 35)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(70, 20)
        'Label39
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(190, 38)
        Me.Label39.Name = "Label39"
        Me.Label39.Text = "打印宽度(mm):"
        'TextBox9
        Me.TextBox9.Location = New System.Drawing.Point(290, 35)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(80, 21)
        'Label46
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(5, 68)
        Me.Label46.Name = "Label46"
        Me.Label46.Text = "打印份数:"
        'NumericUpDown6
        Me.NumericUpDown6.Location = New System.Drawing.Point(95, 65)
        Me.NumericUpDown6.Name = "NumericUpDown6"
        Me.NumericUpDown6.Size = New System.Drawing.Size(70, 21)
        'PictureBox33
        Me.PictureBox33.Location = New System.Drawing.Point(10, 300)
        Me.PictureBox33.Name = "PictureBox33"
        Me.PictureBox33.Size = New System.Drawing.Size(24, 24)
        'CheckBox1
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(40, 304)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Text = "切刀"
        'Button6
        Me.Button6.Location = New System.Drawing.Point(145, 300)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 25)
        Me.Button6.Text = "测试"
        'Button5
        Me.Button5.Location = New System.Drawing.Point(225, 300)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 25)
        Me.Button5.Text = "保存"
        'Button3
        Me.Button3.Location = New System.Drawing.Point(305, 300)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 25)
        Me.Button3.Text = "取消"
        'Panel16
        Me.Panel16.BackColor = System.Drawing.SystemColors.Control
        Me.Panel16.Controls.Add(Me.Panel18)
        Me.Panel16.Controls.Add(Me.Label27)
        Me.Panel16.Controls.Add(Me.TextBox7)
        Me.Panel16.Controls.Add(Me.Button8)
        Me.Panel16.Controls.Add(Me.Button7)
        Me.Panel16.Location = New System.Drawing.Point(160, 60)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(300, 150)
        'Panel18
        Me.Panel18.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel18.Controls.Add(Me.PictureBox31)
        Me.Panel18.Controls.Add(Me.Label33)
        Me.Panel18.Location = New System.Drawing.Point(0, 0)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(300, 26)
        'PictureBox31
        Me.PictureBox31.Location = New System.Drawing.Point(4, 3)
        Me.PictureBox31.Name = "PictureBox31"
        Me.PictureBox31.Size = New System.Drawing.Size(20, 20)
        'Label33
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(28, 7)
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "提示"
        'Label27
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(10, 40)
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "是否保存当前模板？模板名称:"
        'TextBox7
        Me.TextBox7.Location = New System.Drawing.Point(10, 62)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(280, 21)
        'Button8
        Me.Button8.Location = New System.Drawing.Point(130, 110)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(75, 25)
        Me.Button8.Text = "保存"
        'Button7
        Me.Button7.Location = New System.Drawing.Point(215, 110)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 25)
        Me.Button7.Text = "不保存"
        'Panel19
        Me.Panel19.BackColor = System.Drawing.SystemColors.Control
        Me.Panel19.Controls.Add(Me.Panel21)
        Me.Panel19.Controls.Add(Me.Panel20)
        Me.Panel19.Location = New System.Drawing.Point(160, 60)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(300, 150)
        'Panel21
        Me.Panel21.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel21.Controls.Add(Me.Label30)
        Me.Panel21.Controls.Add(Me.PictureBox28)
        Me.Panel21.Location = New System.Drawing.Point(0, 0)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(300, 26)
        'Label30
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(8, 7)
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "新建模板"
        'PictureBox28
        Me.PictureBox28.BackColor = System.Drawing.Color.IndianRed
        Me.PictureBox28.Location = New System.Drawing.Point(276, 3)
        Me.PictureBox28.Name = "PictureBox28"
        Me.PictureBox28.Size = New System.Drawing.Size(20, 20)
        'Panel20
        Me.Panel20.Controls.Add(Me.Label28)
        Me.Panel20.Controls.Add(Me.TextBox8)
        Me.Panel20.Controls.Add(Me.Label29)
        Me.Panel20.Controls.Add(Me.Button10)
        Me.Panel20.Controls.Add(Me.Button9)
        Me.Panel20.Location = New System.Drawing.Point(0, 26)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(300, 124)
        'Label28
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(10, 20)
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "模板名称:"
        'TextBox8
        Me.TextBox8.Location = New System.Drawing.Point(80, 17)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(200, 21)
        'Label29
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(10, 50)
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "请输入新模板的名称。"
        'Button10
        Me.Button10.Location = New System.Drawing.Point(130, 85)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(75, 25)
        Me.Button10.Text = "确定"
        'Button9
        Me.Button9.Location = New System.Drawing.Point(215, 85)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(75, 25)
        Me.Button9.Text = "取消"
        'Panel22
        Me.Panel22.BackColor = System.Drawing.SystemColors.Control
        Me.Panel22.Controls.Add(Me.Panel25)
        Me.Panel22.Controls.Add(Me.Panel24)
        Me.Panel22.Controls.Add(Me.MySuperDataView1)
        Me.Panel22.Controls.Add(Me.Panel23)
        Me.Panel22.Location = New System.Drawing.Point(120, 30)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(380, 330)
        'Panel25
        Me.Panel25.Controls.Add(Me.Label31)
        Me.Panel25.Controls.Add(Me.Label34)
        Me.Panel25.Controls.Add(Me.Button15)
        Me.Panel25.Controls.Add(Me.Button12)
        Me.Panel25.Location = New System.Drawing.Point(60, 100)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(260, 110)
        'Label31
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(10, 15)
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "确定要删除以下模板吗？"
        'Label34
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(10, 40)
        Me.Label34.Name = "Label34"
        'Button15
        Me.Button15.Location = New System.Drawing.Point(90, 75)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(75, 25)
        Me.Button15.Text = "确定"
        'Button12
        Me.Button12.Location = New System.Drawing.Point(175, 75)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(75, 25)
        Me.Button12.Text = "取消"
        'Panel24
        Me.Panel24.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel24.Controls.Add(Me.Label40)
        Me.Panel24.Controls.Add(Me.PictureBox32)
        Me.Panel24.Location = New System.Drawing.Point(0, 0)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(380, 26)
        'Label40
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.White
        Me.Label40.Location = New System.Drawing.Point(8, 7)
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "清理模板"
        'PictureBox32
        Me.PictureBox32.BackColor = System.Drawing.Color.IndianRed
        Me.PictureBox32.Location = New System.Drawing.Point(356, 3)
        Me.PictureBox32.Name = "PictureBox32"
        Me.PictureBox32.Size = New System.Drawing.Size(20, 20)
        'MySuperDataView1
        Me.MySuperDataView1.Location = New System.Drawing.Point(5, 31)
        Me.MySuperDataView1.Name = "MySuperDataView1"
        Me.MySuperDataView1.Size = New System.Drawing.Size(370, 250)
        'Panel23
        Me.Panel23.Controls.Add(Me.Button14)
        Me.Panel23.Controls.Add(Me.Button13)
        Me.Panel23.Location = New System.Drawing.Point(0, 288)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(380, 42)
        'Button14
        Me.Button14.Location = New System.Drawing.Point(210, 8)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(75, 25)
        Me.Button14.Text = "删除"
        'Button13
        Me.Button13.Location = New System.Drawing.Point(295, 8)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(75, 25)
        Me.Button13.Text = "关闭"
        'Panel27
        Me.Panel27.BackColor = System.Drawing.SystemColors.Control
        Me.Panel27.Controls.Add(Me.Panel29)
        Me.Panel27.Controls.Add(Me.Panel28)
        Me.Panel27.Location = New System.Drawing.Point(160, 60)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(300, 200)
        'Panel29
        Me.Panel29.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel29.Controls.Add(Me.Label43)
        Me.Panel29.Controls.Add(Me.PictureBox35)
        Me.Panel29.Location = New System.Drawing.Point(0, 0)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(300, 26)
        'Label43
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.Color.White
        Me.Label43.Location = New System.Drawing.Point(8, 7)
        Me.Label43.Name = "Label43"
        Me.Label43.Text = "钱箱设置"
        'PictureBox35
        Me.PictureBox35.BackColor = System.Drawing.Color.IndianRed
        Me.PictureBox35.Location = New System.Drawing.Point(276, 3)
        Me.PictureBox35.Name = "PictureBox35"
        Me.PictureBox35.Size = New System.Drawing.Size(20, 20)
        'Panel28
        Me.Panel28.Controls.Add(Me.PictureBox34)
        Me.Panel28.Controls.Add(Me.RadioButton1)
        Me.Panel28.Controls.Add(Me.RadioButton2)
        Me.Panel28.Controls.Add(Me.RadioButton3)
        Me.Panel28.Controls.Add(Me.CheckBox2)
        Me.Panel28.Controls.Add(Me.Button16)
        Me.Panel28.Controls.Add(Me.Button18)
        Me.Panel28.Controls.Add(Me.Button17)
        Me.Panel28.Location = New System.Drawing.Point(0, 26)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(300, 174)
        'PictureBox34
        Me.PictureBox34.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox34.Name = "PictureBox34"
        Me.PictureBox34.Size = New System.Drawing.Size(32, 32)
        'RadioButton1
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(50, 10)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Text = "打印机钱箱"
        'RadioButton2
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(50, 35)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Text = "外部程序(open.exe)"
        'RadioButton3
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(50, 60)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Text = "不使用钱箱"
        'CheckBox2
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(50, 90)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Text = "收银时打开钱箱"
        'Button16
        Me.Button16.Location = New System.Drawing.Point(50, 135)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(75, 25)
        Me.Button16.Text = "测试"
        'Button18
        Me.Button18.Location = New System.Drawing.Point(135, 135)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(75, 25)
        Me.Button18.Text = "保存"
        'Button17
        Me.Button17.Location = New System.Drawing.Point(215, 135)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(75, 25)
        Me.Button17.Text = "取消"
        'Panel30
        Me.Panel30.BackColor = System.Drawing.SystemColors.Control
        Me.Panel30.Controls.Add(Me.Panel32)
        Me.Panel30.Controls.Add(Me.Panel31)
        Me.Panel30.Location = New System.Drawing.Point(160, 60)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(300, 200)
        'Panel32
        Me.Panel32.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel32.Controls.Add(Me.Label44)
        Me.Panel32.Controls.Add(Me.PictureBox37)
        Me.Panel32.Location = New System.Drawing.Point(0, 0)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(300, 26)
        'Label44
        Me.Label44.AutoSize = True
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.Location = New System.Drawing.Point(8, 7)
        Me.Label44.Name = "Label44"
        Me.Label44.Text = "顾显设置"
        'PictureBox37
        Me.PictureBox37.BackColor = System.Drawing.Color.IndianRed
        Me.PictureBox37.Location = New System.Drawing.Point(276, 3)
        Me.PictureBox37.Name = "PictureBox37"
        Me.PictureBox37.Size = New System.Drawing.Size(20, 20)
        'Panel31
        Me.Panel31.Controls.Add(Me.PictureBox36)
        Me.Panel31.Controls.Add(Me.Label45)
        Me.Panel31.Controls.Add(Me.ComboBox5)
        Me.Panel31.Controls.Add(Me.Label42)
        Me.Panel31.Controls.Add(Me.ComboBox6)
        Me.Panel31.Controls.Add(Me.CheckBox3)
        Me.Panel31.Controls.Add(Me.Button19)
        Me.Panel31.Controls.Add(Me.Button21)
        Me.Panel31.Controls.Add(Me.Button20)
        Me.Panel31.Location = New System.Drawing.Point(0, 26)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(300, 174)
        'PictureBox36
        Me.PictureBox36.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox36.Name = "PictureBox36"
        Me.PictureBox36.Size = New System.Drawing.Size(32, 32)
        'Label45
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(50, 15)
        Me.Label45.Name = "Label45"
        Me.Label45.Text = "串口:"
        'ComboBox5
        Me.ComboBox5.Location = New System.Drawing.Point(120, 12)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(120, 20)
        'Label42
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(50, 45)
        Me.Label42.Name = "Label42"
        Me.Label42.Text = "波特率:"
        'ComboBox6
        Me.ComboBox6.Location = New System.Drawing.Point(120, 42)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(120, 20)
        'CheckBox3
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(50, 75)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Text = "启用顾显"
        'Button19
        Me.Button19.Location = New System.Drawing.Point(50, 135)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(75, 25)
        Me.Button19.Text = "测试"
        'Button21
        Me.Button21.Location = New System.Drawing.Point(135, 135)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(75, 25)
        Me.Button21.Text = "保存"
        'Button20
        Me.Button20.Location = New System.Drawing.Point(215, 135)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(75, 25)
        Me.Button20.Text = "关闭"
        'VScrollBar1
        Me.VScrollBar1.Location = New System.Drawing.Point(603, 0)
        Me.VScrollBar1.Maximum = 150
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(17, 520)
        'Panel4
        Me.Panel4.BackColor = System.Drawing.Color.Ivory
        Me.Panel4.Location = New System.Drawing.Point(155, 10)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(310, 1500)
        'Panel26
        Me.Panel26.BackColor = System.Drawing.Color.White
        Me.Panel26.Location = New System.Drawing.Point(145, 10)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(330, 1500)
        'XXWH_PJDYKSJSZ
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 560)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "XXWH_PJDYKSJSZ"
        Me.Text = "XXWH_PJDYKSJSZ"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox31 As System.Windows.Forms.PictureBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents PictureBox26 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox27 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox28 As System.Windows.Forms.PictureBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents PictureBox29 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox32 As System.Windows.Forms.PictureBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents MySuperDataView1 As MySuperDataView.MySuperDataView
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox33 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel27 As System.Windows.Forms.Panel
    Friend WithEvents Panel28 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox34 As System.Windows.Forms.PictureBox
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Panel29 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox35 As System.Windows.Forms.PictureBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel30 As System.Windows.Forms.Panel
    Friend WithEvents Panel31 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox36 As System.Windows.Forms.PictureBox
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PictureBox23 As System.Windows.Forms.PictureBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents PictureBox30 As System.Windows.Forms.PictureBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
End Class

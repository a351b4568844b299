<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JHGL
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
        Me.components = New System.ComponentModel.Container
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.HLine1 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.HLine4 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.SLine1 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.ComboBox7 = New System.Windows.Forms.ComboBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.ComboBox9 = New System.Windows.Forms.ComboBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.ComboBox8 = New System.Windows.Forms.ComboBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.ComboBox5 = New System.Windows.Forms.ComboBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.ComboBox10 = New System.Windows.Forms.ComboBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.HLine2 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.HLine3 = New System.Windows.Forms.Label
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label42 = New System.Windows.Forms.Label
        Me.MySuperDataView1 = New MySuperDataView.MySuperDataView
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1006, 259)
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Panel7)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Controls.Add(Me.Label36)
        Me.Panel2.Controls.Add(Me.ComboBox1)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.HLine1)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label47)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.HLine4)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label39)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.SLine1)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(271, 259)
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.LightYellow
        Me.Panel7.Controls.Add(Me.TextBox6)
        Me.Panel7.Controls.Add(Me.Button9)
        Me.Panel7.Controls.Add(Me.Button10)
        Me.Panel7.Location = New System.Drawing.Point(15, 70)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(240, 100)
        '
        'TextBox6
        '
        Me.TextBox6.Multiline = True
        Me.TextBox6.Location = New System.Drawing.Point(10, 10)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(220, 50)
        Me.TextBox6.TabIndex = 0
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(40, 66)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(70, 26)
        Me.Button9.TabIndex = 1
        Me.Button9.Text = "确定"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(130, 66)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(70, 26)
        Me.Button10.TabIndex = 2
        Me.Button10.Text = "取消"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(10, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(80, 100)
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(100, 15)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(40, 18)
        Me.Label36.Text = "批次:"
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(140, 12)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(120, 20)
        Me.ComboBox1.TabIndex = 0
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(100, 40)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(155, 26)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "提取批次"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(175, 70)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 26)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "批次备注"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(100, 100)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 18)
        Me.Label7.Text = ""
        '
        'HLine1
        '
        Me.HLine1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.HLine1.Location = New System.Drawing.Point(10, 120)
        Me.HLine1.Name = "HLine1"
        Me.HLine1.Size = New System.Drawing.Size(250, 2)
        Me.HLine1.Text = ""
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(10, 128)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 18)
        Me.Label9.Text = "员工:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(50, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 18)
        Me.Label4.Text = ""
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(140, 128)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 18)
        Me.Label11.Text = "工号:"
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(180, 128)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(80, 18)
        Me.Label47.Text = ""
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(10, 150)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(40, 18)
        Me.Label18.Text = "职务:"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(50, 150)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(210, 18)
        Me.Label31.Text = ""
        '
        'HLine4
        '
        Me.HLine4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.HLine4.Location = New System.Drawing.Point(10, 172)
        Me.HLine4.Name = "HLine4"
        Me.HLine4.Size = New System.Drawing.Size(250, 2)
        Me.HLine4.Text = ""
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(10, 180)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 18)
        Me.Label19.Text = "当前批次:"
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(70, 180)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(190, 18)
        Me.Label39.Text = ""
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(10, 202)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(40, 18)
        Me.Label21.Text = "备注:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(50, 202)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(210, 18)
        Me.Label6.Text = ""
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(10, 226)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(60, 18)
        Me.Label22.Text = "批次合计:"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(70, 226)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 18)
        Me.Label10.Text = ""
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(130, 226)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(68, 18)
        Me.Label12.Text = ""
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(198, 226)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 18)
        Me.Label13.Text = ""
        '
        'SLine1
        '
        Me.SLine1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SLine1.Location = New System.Drawing.Point(265, 12)
        Me.SLine1.Name = "SLine1"
        Me.SLine1.Size = New System.Drawing.Size(2, 235)
        Me.SLine1.Text = ""
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Panel6)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.ComboBox2)
        Me.Panel3.Controls.Add(Me.PictureBox2)
        Me.Panel3.Controls.Add(Me.PictureBox4)
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.TextBox8)
        Me.Panel3.Controls.Add(Me.Label32)
        Me.Panel3.Controls.Add(Me.Label37)
        Me.Panel3.Controls.Add(Me.ComboBox7)
        Me.Panel3.Controls.Add(Me.PictureBox7)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.ComboBox3)
        Me.Panel3.Controls.Add(Me.PictureBox3)
        Me.Panel3.Controls.Add(Me.Label33)
        Me.Panel3.Controls.Add(Me.PictureBox5)
        Me.Panel3.Controls.Add(Me.Label27)
        Me.Panel3.Controls.Add(Me.ComboBox9)
        Me.Panel3.Controls.Add(Me.Label38)
        Me.Panel3.Controls.Add(Me.ComboBox8)
        Me.Panel3.Controls.Add(Me.PictureBox8)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.ComboBox5)
        Me.Panel3.Controls.Add(Me.Label34)
        Me.Panel3.Controls.Add(Me.Label35)
        Me.Panel3.Controls.Add(Me.PictureBox6)
        Me.Panel3.Controls.Add(Me.Label28)
        Me.Panel3.Controls.Add(Me.ComboBox4)
        Me.Panel3.Controls.Add(Me.Label48)
        Me.Panel3.Controls.Add(Me.ComboBox10)
        Me.Panel3.Controls.Add(Me.PictureBox9)
        Me.Panel3.Controls.Add(Me.HLine2)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.TextBox1)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.TextBox2)
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Controls.Add(Me.TextBox3)
        Me.Panel3.Controls.Add(Me.CheckBox3)
        Me.Panel3.Controls.Add(Me.TextBox4)
        Me.Panel3.Controls.Add(Me.CheckBox4)
        Me.Panel3.Controls.Add(Me.TextBox5)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.Label41)
        Me.Panel3.Controls.Add(Me.HLine3)
        Me.Panel3.Controls.Add(Me.CheckBox1)
        Me.Panel3.Controls.Add(Me.CheckBox2)
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Controls.Add(Me.Button4)
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Controls.Add(Me.Button6)
        Me.Panel3.Controls.Add(Me.Button7)
        Me.Panel3.Controls.Add(Me.Button8)
        Me.Panel3.Location = New System.Drawing.Point(271, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(735, 259)
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.Controls.Add(Me.PictureBox11)
        Me.Panel6.Controls.Add(Me.TreeView1)
        Me.Panel6.Location = New System.Drawing.Point(70, 62)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(220, 180)
        '
        'PictureBox11
        '
        Me.PictureBox11.BackColor = System.Drawing.Color.IndianRed
        Me.PictureBox11.Location = New System.Drawing.Point(198, 1)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(20, 20)
        '
        'TreeView1
        '
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(220, 180)
        Me.TreeView1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 18)
        Me.Label2.Text = "商品编码"
        '
        'ComboBox2
        '
        Me.ComboBox2.Location = New System.Drawing.Point(70, 12)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(110, 20)
        Me.ComboBox2.TabIndex = 0
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Orange
        Me.PictureBox2.Location = New System.Drawing.Point(182, 12)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(20, 20)
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.SteelBlue
        Me.PictureBox4.Location = New System.Drawing.Point(204, 12)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(20, 20)
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(251, 15)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(62, 18)
        Me.Label26.Text = "商品名称"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(315, 12)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(110, 21)
        Me.TextBox8.TabIndex = 1
        '
        'Label32
        '
        Me.Label32.ForeColor = System.Drawing.Color.Blue
        Me.Label32.Location = New System.Drawing.Point(427, 15)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(60, 18)
        Me.Label32.Text = "无码商品"
        '
        'Label37
        '
        Me.Label37.ForeColor = System.Drawing.Color.Blue
        Me.Label37.Location = New System.Drawing.Point(496, 15)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(62, 18)
        Me.Label37.Text = "进货商"
        '
        'ComboBox7
        '
        Me.ComboBox7.Location = New System.Drawing.Point(560, 12)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(110, 20)
        Me.ComboBox7.TabIndex = 2
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.SteelBlue
        Me.PictureBox7.Location = New System.Drawing.Point(672, 12)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(20, 20)
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(6, 43)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(62, 18)
        Me.Label14.Text = "商品类别"
        '
        'ComboBox3
        '
        Me.ComboBox3.Location = New System.Drawing.Point(70, 40)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(80, 20)
        Me.ComboBox3.TabIndex = 3
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Orange
        Me.PictureBox3.Location = New System.Drawing.Point(152, 40)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(20, 20)
        '
        'Label33
        '
        Me.Label33.ForeColor = System.Drawing.Color.Blue
        Me.Label33.Location = New System.Drawing.Point(174, 43)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(30, 18)
        Me.Label33.Text = "管理"
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.SteelBlue
        Me.PictureBox5.Location = New System.Drawing.Point(206, 40)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(20, 20)
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(251, 43)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(62, 18)
        Me.Label27.Text = "季节"
        '
        'ComboBox9
        '
        Me.ComboBox9.Location = New System.Drawing.Point(315, 40)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(110, 20)
        Me.ComboBox9.TabIndex = 4
        '
        'Label38
        '
        Me.Label38.ForeColor = System.Drawing.Color.Blue
        Me.Label38.Location = New System.Drawing.Point(496, 43)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(62, 18)
        Me.Label38.Text = "尺码组"
        '
        'ComboBox8
        '
        Me.ComboBox8.Location = New System.Drawing.Point(560, 40)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(110, 20)
        Me.ComboBox8.TabIndex = 5
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.SteelBlue
        Me.PictureBox8.Location = New System.Drawing.Point(672, 40)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(20, 20)
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(6, 71)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(62, 18)
        Me.Label15.Text = "颜色"
        '
        'ComboBox5
        '
        Me.ComboBox5.Location = New System.Drawing.Point(70, 68)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(80, 20)
        Me.ComboBox5.TabIndex = 6
        '
        'Label34
        '
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label34.BackColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(152, 68)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(20, 20)
        Me.Label34.Text = ""
        '
        'Label35
        '
        Me.Label35.ForeColor = System.Drawing.Color.Blue
        Me.Label35.Location = New System.Drawing.Point(174, 71)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(30, 18)
        Me.Label35.Text = "管理"
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.SteelBlue
        Me.PictureBox6.Location = New System.Drawing.Point(206, 68)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(20, 20)
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(251, 71)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(62, 18)
        Me.Label28.Text = "尺码"
        '
        'ComboBox4
        '
        Me.ComboBox4.Location = New System.Drawing.Point(315, 68)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(110, 20)
        Me.ComboBox4.TabIndex = 7
        '
        'Label48
        '
        Me.Label48.ForeColor = System.Drawing.Color.Blue
        Me.Label48.Location = New System.Drawing.Point(496, 71)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(62, 18)
        Me.Label48.Text = "单位"
        '
        'ComboBox10
        '
        Me.ComboBox10.Location = New System.Drawing.Point(560, 68)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(110, 20)
        Me.ComboBox10.TabIndex = 8
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.SteelBlue
        Me.PictureBox9.Location = New System.Drawing.Point(672, 68)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(20, 20)
        '
        'HLine2
        '
        Me.HLine2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.HLine2.Location = New System.Drawing.Point(0, 98)
        Me.HLine2.Name = "HLine2"
        Me.HLine2.Size = New System.Drawing.Size(735, 2)
        Me.HLine2.Text = ""
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(6, 111)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(62, 18)
        Me.Label16.Text = "进货数量"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(70, 108)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(110, 21)
        Me.TextBox1.TabIndex = 9
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(251, 111)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(62, 18)
        Me.Label17.Text = "铭牌价"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(315, 108)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(110, 21)
        Me.TextBox2.TabIndex = 10
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(496, 111)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(62, 18)
        Me.Label20.Text = "进货价"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(560, 108)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(110, 21)
        Me.TextBox3.TabIndex = 11
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(6, 136)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(64, 21)
        Me.CheckBox3.TabIndex = 12
        Me.CheckBox3.Text = "折扣"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(70, 136)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(110, 21)
        Me.TextBox4.TabIndex = 13
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(251, 136)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(64, 21)
        Me.CheckBox4.TabIndex = 14
        Me.CheckBox4.Text = "售价"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(315, 136)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(110, 21)
        Me.TextBox5.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(496, 139)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 18)
        Me.Label1.Text = "进货金额"
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(560, 139)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(130, 18)
        Me.Label41.Text = ""
        '
        'HLine3
        '
        Me.HLine3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.HLine3.Location = New System.Drawing.Point(0, 166)
        Me.HLine3.Name = "HLine3"
        Me.HLine3.Size = New System.Drawing.Size(735, 2)
        Me.HLine3.Text = ""
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(6, 176)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(110, 21)
        Me.CheckBox1.TabIndex = 16
        Me.CheckBox1.Text = "CheckBox1"
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(130, 176)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(110, 21)
        Me.CheckBox2.TabIndex = 17
        Me.CheckBox2.Text = "CheckBox2"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(6, 212)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(110, 30)
        Me.Button3.TabIndex = 18
        Me.Button3.Text = "新建批次(F8)"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(122, 212)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(110, 30)
        Me.Button4.TabIndex = 19
        Me.Button4.Text = "添加(F2)"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(238, 212)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(110, 30)
        Me.Button5.TabIndex = 20
        Me.Button5.Text = "修改(F3)"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(354, 212)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(110, 30)
        Me.Button6.TabIndex = 21
        Me.Button6.Text = "保存(F4)"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(470, 212)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(110, 30)
        Me.Button7.TabIndex = 22
        Me.Button7.Text = "删除(F5)"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(586, 212)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(110, 30)
        Me.Button8.TabIndex = 23
        Me.Button8.Text = "撤消(F6)"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Label42)
        Me.Panel4.Location = New System.Drawing.Point(0, 259)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1006, 26)
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(10, 4)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(400, 18)
        Me.Label42.Text = "进货列表"
        '
        'MySuperDataView1
        '
        Me.MySuperDataView1.InitDataGridView = 0
        Me.MySuperDataView1.SetMeEnable = True
        Me.MySuperDataView1.Location = New System.Drawing.Point(0, 285)
        Me.MySuperDataView1.Name = "MySuperDataView1"
        Me.MySuperDataView1.Size = New System.Drawing.Size(1006, 306)
        Me.MySuperDataView1.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel5.Controls.Add(Me.Label43)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Controls.Add(Me.Label44)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.Label45)
        Me.Panel5.Controls.Add(Me.Label8)
        Me.Panel5.Controls.Add(Me.Label46)
        Me.Panel5.Location = New System.Drawing.Point(0, 591)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1006, 30)
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(10, 7)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(120, 18)
        Me.Label43.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(140, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 18)
        Me.Label3.Text = "数量:"
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(180, 7)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(80, 18)
        Me.Label44.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(270, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 18)
        Me.Label5.Text = "铭牌价合计:"
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(350, 7)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(120, 18)
        Me.Label45.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(480, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 18)
        Me.Label8.Text = "进货价合计:"
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(560, 7)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(120, 18)
        Me.Label46.Text = ""
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'ToolTip1
        '
        '
        'ImageList1
        '
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'JHGL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1006, 621)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.MySuperDataView1)
        Me.Controls.Add(Me.Panel5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "JHGL"
        Me.Text = "JHGL"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents HLine1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents SLine1 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents HLine2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents HLine3 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class

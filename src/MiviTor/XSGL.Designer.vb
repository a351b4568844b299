<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XSGL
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.PictureBox17 = New System.Windows.Forms.PictureBox
        Me.Label87 = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.Label86 = New System.Windows.Forms.Label
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.Panel17 = New System.Windows.Forms.Panel
        Me.Panel18 = New System.Windows.Forms.Panel
        Me.PictureBox18 = New System.Windows.Forms.PictureBox
        Me.Label89 = New System.Windows.Forms.Label
        Me.Label90 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label88 = New System.Windows.Forms.Label
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.Label91 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label92 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.Label93 = New System.Windows.Forms.Label
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.Panel19 = New System.Windows.Forms.Panel
        Me.Panel20 = New System.Windows.Forms.Panel
        Me.PictureBox20 = New System.Windows.Forms.PictureBox
        Me.Label100 = New System.Windows.Forms.Label
        Me.Label102 = New System.Windows.Forms.Label
        Me.Label95 = New System.Windows.Forms.Label
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.Label98 = New System.Windows.Forms.Label
        Me.Label97 = New System.Windows.Forms.Label
        Me.Label96 = New System.Windows.Forms.Label
        Me.Label99 = New System.Windows.Forms.Label
        Me.Label101 = New System.Windows.Forms.Label
        Me.Button20 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.PictureBox19 = New System.Windows.Forms.PictureBox
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Button15 = New System.Windows.Forms.Button
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Panel_XSHead = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.MySuperDataView1 = New MySuperDataView.MySuperDataView
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Button9 = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.myDV2 = New MySuperDataView.MySuperDataView
        Me.myDV3 = New MySuperDataView.MySuperDataView
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel13.SuspendLayout()
        Me.Panel14.SuspendLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel15.SuspendLayout()
        Me.Panel16.SuspendLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel17.SuspendLayout()
        Me.Panel18.SuspendLayout()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel19.SuspendLayout()
        Me.Panel20.SuspendLayout()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_XSHead.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel13.Controls.Add(Me.Panel14)
        Me.Panel13.Controls.Add(Me.Panel15)
        Me.Panel13.Controls.Add(Me.Panel17)
        Me.Panel13.Controls.Add(Me.Panel19)
        Me.Panel13.Controls.Add(Me.Label40)
        Me.Panel13.Controls.Add(Me.Label41)
        Me.Panel13.Controls.Add(Me.Label43)
        Me.Panel13.Controls.Add(Me.Label44)
        Me.Panel13.Controls.Add(Me.Label58)
        Me.Panel13.Controls.Add(Me.ComboBox1)
        Me.Panel13.Controls.Add(Me.TextBox8)
        Me.Panel13.Controls.Add(Me.Label62)
        Me.Panel13.Controls.Add(Me.Label77)
        Me.Panel13.Controls.Add(Me.Label45)
        Me.Panel13.Controls.Add(Me.Label66)
        Me.Panel13.Controls.Add(Me.Label46)
        Me.Panel13.Controls.Add(Me.Label68)
        Me.Panel13.Controls.Add(Me.Label47)
        Me.Panel13.Controls.Add(Me.Label74)
        Me.Panel13.Controls.Add(Me.Label48)
        Me.Panel13.Controls.Add(Me.Label70)
        Me.Panel13.Controls.Add(Me.Label49)
        Me.Panel13.Controls.Add(Me.Label72)
        Me.Panel13.Controls.Add(Me.Label75)
        Me.Panel13.Controls.Add(Me.Label76)
        Me.Panel13.Controls.Add(Me.PictureBox15)
        Me.Panel13.Controls.Add(Me.PictureBox16)
        Me.Panel13.Controls.Add(Me.PictureBox19)
        Me.Panel13.Location = New System.Drawing.Point(0, 0)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(520, 290)
        Me.Panel13.Visible = False
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel14.Controls.Add(Me.PictureBox14)
        Me.Panel14.Controls.Add(Me.Label38)
        Me.Panel14.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.Panel14.Location = New System.Drawing.Point(2, 2)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(516, 22)
        '
        'PictureBox14
        '
        Me.PictureBox14.BackColor = System.Drawing.Color.LightCoral
        Me.PictureBox14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox14.Location = New System.Drawing.Point(492, 1)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(22, 20)
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label38.Location = New System.Drawing.Point(6, 5)
        Me.Label38.Name = "Label38"
        Me.Label38.Text = "销售结算"
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.LightYellow
        Me.Panel15.Controls.Add(Me.Panel16)
        Me.Panel15.Controls.Add(Me.Label79)
        Me.Panel15.Controls.Add(Me.Label82)
        Me.Panel15.Controls.Add(Me.Label85)
        Me.Panel15.Controls.Add(Me.Label80)
        Me.Panel15.Controls.Add(Me.TextBox10)
        Me.Panel15.Controls.Add(Me.Label86)
        Me.Panel15.Controls.Add(Me.Button16)
        Me.Panel15.Controls.Add(Me.Button14)
        Me.Panel15.Location = New System.Drawing.Point(0, 0)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(300, 170)
        Me.Panel15.Visible = False
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel16.Controls.Add(Me.PictureBox17)
        Me.Panel16.Controls.Add(Me.Label87)
        Me.Panel16.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.Panel16.Location = New System.Drawing.Point(2, 2)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(296, 22)
        '
        'PictureBox17
        '
        Me.PictureBox17.BackColor = System.Drawing.Color.LightCoral
        Me.PictureBox17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox17.Location = New System.Drawing.Point(272, 1)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(22, 20)
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label87.Location = New System.Drawing.Point(6, 5)
        Me.Label87.Name = "Label87"
        Me.Label87.Text = "会员卡支付"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(30, 40)
        Me.Label79.Name = "Label79"
        Me.Label79.Text = "账户余额："
        '
        'Label82
        '
        Me.Label82.Location = New System.Drawing.Point(110, 40)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(100, 14)
        Me.Label82.Text = "0.00"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(215, 40)
        Me.Label85.Name = "Label85"
        Me.Label85.Text = "元"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(30, 72)
        Me.Label80.Name = "Label80"
        Me.Label80.Text = "使用金额："
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(110, 68)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(100, 21)
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(215, 72)
        Me.Label86.Name = "Label86"
        Me.Label86.Text = "元"
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(65, 130)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(75, 25)
        Me.Button16.Text = "确定"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(160, 130)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(75, 25)
        Me.Button14.Text = "取消"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.LightYellow
        Me.Panel17.Controls.Add(Me.Panel18)
        Me.Panel17.Controls.Add(Me.Label90)
        Me.Panel17.Controls.Add(Me.Label84)
        Me.Panel17.Controls.Add(Me.Label83)
        Me.Panel17.Controls.Add(Me.Label88)
        Me.Panel17.Controls.Add(Me.TextBox9)
        Me.Panel17.Controls.Add(Me.Label91)
        Me.Panel17.Controls.Add(Me.Label81)
        Me.Panel17.Controls.Add(Me.Label78)
        Me.Panel17.Controls.Add(Me.Label92)
        Me.Panel17.Controls.Add(Me.Label94)
        Me.Panel17.Controls.Add(Me.Label93)
        Me.Panel17.Controls.Add(Me.Button18)
        Me.Panel17.Controls.Add(Me.Button17)
        Me.Panel17.Location = New System.Drawing.Point(0, 0)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(300, 200)
        Me.Panel17.Visible = False
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel18.Controls.Add(Me.PictureBox18)
        Me.Panel18.Controls.Add(Me.Label89)
        Me.Panel18.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.Panel18.Location = New System.Drawing.Point(2, 2)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(296, 22)
        '
        'PictureBox18
        '
        Me.PictureBox18.BackColor = System.Drawing.Color.LightCoral
        Me.PictureBox18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox18.Location = New System.Drawing.Point(272, 1)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(22, 20)
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label89.Location = New System.Drawing.Point(6, 5)
        Me.Label89.Name = "Label89"
        Me.Label89.Text = "积分支付"
        '
        'Label90
        '
        Me.Label90.Location = New System.Drawing.Point(30, 32)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(250, 14)
        Me.Label90.Text = ""
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(30, 54)
        Me.Label84.Name = "Label84"
        Me.Label84.Text = "账户积分："
        '
        'Label83
        '
        Me.Label83.Location = New System.Drawing.Point(110, 54)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(100, 14)
        Me.Label83.Text = "0"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(30, 80)
        Me.Label88.Name = "Label88"
        Me.Label88.Text = "兑换积分："
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(110, 76)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(100, 21)
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(30, 106)
        Me.Label91.Name = "Label91"
        Me.Label91.Text = "兑换金额："
        '
        'Label81
        '
        Me.Label81.Location = New System.Drawing.Point(110, 106)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(100, 14)
        Me.Label81.Text = "0"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(215, 106)
        Me.Label78.Name = "Label78"
        Me.Label78.Text = "元"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(30, 132)
        Me.Label92.Name = "Label92"
        Me.Label92.Text = "剩余积分："
        '
        'Label94
        '
        Me.Label94.Location = New System.Drawing.Point(110, 132)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(100, 14)
        Me.Label94.Text = "0"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(215, 132)
        Me.Label93.Name = "Label93"
        Me.Label93.Text = "分"
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(65, 162)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(75, 25)
        Me.Button18.Text = "确定"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(160, 162)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(75, 25)
        Me.Button17.Text = "取消"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.LightYellow
        Me.Panel19.Controls.Add(Me.Panel20)
        Me.Panel19.Controls.Add(Me.Label102)
        Me.Panel19.Controls.Add(Me.Label95)
        Me.Panel19.Controls.Add(Me.TextBox11)
        Me.Panel19.Controls.Add(Me.Label98)
        Me.Panel19.Controls.Add(Me.Label97)
        Me.Panel19.Controls.Add(Me.Label96)
        Me.Panel19.Controls.Add(Me.Label99)
        Me.Panel19.Controls.Add(Me.Label101)
        Me.Panel19.Controls.Add(Me.Button20)
        Me.Panel19.Controls.Add(Me.Button19)
        Me.Panel19.Location = New System.Drawing.Point(0, 0)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(300, 190)
        Me.Panel19.Visible = False
        '
        'Panel20
        '
        Me.Panel20.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel20.Controls.Add(Me.PictureBox20)
        Me.Panel20.Controls.Add(Me.Label100)
        Me.Panel20.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.Panel20.Location = New System.Drawing.Point(2, 2)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(296, 22)
        '
        'PictureBox20
        '
        Me.PictureBox20.BackColor = System.Drawing.Color.LightCoral
        Me.PictureBox20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox20.Location = New System.Drawing.Point(272, 1)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(22, 20)
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label100.Location = New System.Drawing.Point(6, 5)
        Me.Label100.Name = "Label100"
        Me.Label100.Text = "代金券支付"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(30, 32)
        Me.Label102.Name = "Label102"
        Me.Label102.Text = "输入代金券号，确定后抵扣应收金额"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(30, 58)
        Me.Label95.Name = "Label95"
        Me.Label95.Text = "代金券号："
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(110, 54)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(150, 21)
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(30, 86)
        Me.Label98.Name = "Label98"
        Me.Label98.Text = "面　　值："
        '
        'Label97
        '
        Me.Label97.Location = New System.Drawing.Point(110, 86)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(80, 14)
        Me.Label97.Text = ""
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(195, 86)
        Me.Label96.Name = "Label96"
        Me.Label96.Text = "元"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(30, 112)
        Me.Label99.Name = "Label99"
        Me.Label99.Text = "状　　态："
        '
        'Label101
        '
        Me.Label101.Location = New System.Drawing.Point(110, 112)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(80, 14)
        Me.Label101.Text = ""
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(65, 150)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(75, 25)
        Me.Button20.Text = "确定"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(160, 150)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(75, 25)
        Me.Button19.Text = "取消"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(20, 44)
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "应收金额："
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(20, 80)
        Me.Label41.Name = "Label41"
        Me.Label41.Text = "支付方式："
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(20, 114)
        Me.Label43.Name = "Label43"
        Me.Label43.Text = "收款金额："
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(20, 150)
        Me.Label44.Name = "Label44"
        Me.Label44.Text = "找零金额："
        '
        'Label58
        '
        Me.Label58.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.Red
        Me.Label58.Location = New System.Drawing.Point(100, 38)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(150, 26)
        Me.Label58.Text = "0.00"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(100, 76)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(150, 20)
        '
        'TextBox8
        '
        Me.TextBox8.Font = New System.Drawing.Font("宋体", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox8.Location = New System.Drawing.Point(100, 108)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(150, 26)
        '
        'Label62
        '
        Me.Label62.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label62.Location = New System.Drawing.Point(100, 144)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(150, 26)
        Me.Label62.Text = "0.00"
        '
        'Label77
        '
        Me.Label77.ForeColor = System.Drawing.Color.Blue
        Me.Label77.Location = New System.Drawing.Point(20, 182)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(240, 16)
        Me.Label77.Text = ""
        Me.Label77.Visible = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(280, 44)
        Me.Label45.Name = "Label45"
        Me.Label45.Text = "原价合计："
        '
        'Label66
        '
        Me.Label66.Location = New System.Drawing.Point(360, 44)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(130, 14)
        Me.Label66.Text = "0.00"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(280, 70)
        Me.Label46.Name = "Label46"
        Me.Label46.Text = "优惠金额："
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(360, 70)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(130, 14)
        Me.Label68.Text = "0.00"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(280, 96)
        Me.Label47.Name = "Label47"
        Me.Label47.Text = "会　　员："
        '
        'Label74
        '
        Me.Label74.Location = New System.Drawing.Point(360, 96)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(130, 14)
        Me.Label74.Text = "非会员"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(280, 122)
        Me.Label48.Name = "Label48"
        Me.Label48.Text = "本次积分："
        '
        'Label70
        '
        Me.Label70.Location = New System.Drawing.Point(360, 122)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(130, 14)
        Me.Label70.Text = "0"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(280, 148)
        Me.Label49.Name = "Label49"
        Me.Label49.Text = "会员积分："
        '
        'Label72
        '
        Me.Label72.Location = New System.Drawing.Point(360, 148)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(130, 14)
        Me.Label72.Text = "0"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(280, 174)
        Me.Label75.Name = "Label75"
        Me.Label75.Text = "扣除订金："
        '
        'Label76
        '
        Me.Label76.Location = New System.Drawing.Point(360, 174)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(130, 14)
        Me.Label76.Text = "0.00"
        '
        'PictureBox15
        '
        Me.PictureBox15.BackColor = System.Drawing.Color.LightGreen
        Me.PictureBox15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox15.Location = New System.Drawing.Point(120, 225)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(80, 40)
        '
        'PictureBox16
        '
        Me.PictureBox16.BackColor = System.Drawing.Color.Khaki
        Me.PictureBox16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox16.Location = New System.Drawing.Point(220, 225)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(80, 40)
        '
        'PictureBox19
        '
        Me.PictureBox19.BackColor = System.Drawing.Color.PaleTurquoise
        Me.PictureBox19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox19.Location = New System.Drawing.Point(320, 225)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(80, 40)
        Me.PictureBox19.Visible = False
        Me.ToolTip1.SetToolTip(Me.PictureBox19, "转入会员账户")
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel11.Controls.Add(Me.Panel12)
        Me.Panel11.Controls.Add(Me.Label50)
        Me.Panel11.Controls.Add(Me.Label52)
        Me.Panel11.Controls.Add(Me.Label53)
        Me.Panel11.Controls.Add(Me.Label54)
        Me.Panel11.Controls.Add(Me.Label56)
        Me.Panel11.Controls.Add(Me.Label57)
        Me.Panel11.Controls.Add(Me.Button15)
        Me.Panel11.Location = New System.Drawing.Point(0, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(420, 210)
        Me.Panel11.Visible = False
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel12.Controls.Add(Me.PictureBox13)
        Me.Panel12.Controls.Add(Me.Label37)
        Me.Panel12.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.Panel12.Location = New System.Drawing.Point(2, 2)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(416, 22)
        '
        'PictureBox13
        '
        Me.PictureBox13.BackColor = System.Drawing.Color.LightCoral
        Me.PictureBox13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox13.Location = New System.Drawing.Point(392, 1)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(22, 20)
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label37.Location = New System.Drawing.Point(6, 5)
        Me.Label37.Name = "Label37"
        Me.Label37.Text = "超级指令（输入到商品编号框后回车）"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(20, 36)
        Me.Label50.Name = "Label50"
        Me.Label50.Text = "S+售价：修改选中商品售价，如 S150"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(20, 60)
        Me.Label52.Name = "Label52"
        Me.Label52.Text = "Z+折扣：修改选中商品折扣，如 Z0.85"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(20, 84)
        Me.Label53.Name = "Label53"
        Me.Label53.Text = "N+数量：修改选中商品数量，如 N2"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(20, 108)
        Me.Label54.Name = "Label54"
        Me.Label54.Text = "H+金额：修改选中商品合计金额，如 H100"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(20, 132)
        Me.Label56.Name = "Label56"
        Me.Label56.Text = "T+折扣：整单打折，如 T0.9"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(20, 156)
        Me.Label57.Name = "Label57"
        Me.Label57.Text = "F2修改 F3删除 F4清空 F5结算 F6无码 F7退货 F8赠品 F9特价"
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(172, 178)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(75, 25)
        Me.Button15.Text = "关闭"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel9.Controls.Add(Me.Panel10)
        Me.Panel9.Controls.Add(Me.Label32)
        Me.Panel9.Controls.Add(Me.Label39)
        Me.Panel9.Controls.Add(Me.Label33)
        Me.Panel9.Controls.Add(Me.TextBox6)
        Me.Panel9.Controls.Add(Me.Label34)
        Me.Panel9.Controls.Add(Me.TextBox7)
        Me.Panel9.Controls.Add(Me.Label36)
        Me.Panel9.Controls.Add(Me.Label42)
        Me.Panel9.Controls.Add(Me.Button13)
        Me.Panel9.Controls.Add(Me.Button12)
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(300, 190)
        Me.Panel9.Visible = False
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel10.Controls.Add(Me.PictureBox12)
        Me.Panel10.Controls.Add(Me.Label30)
        Me.Panel10.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.Panel10.Location = New System.Drawing.Point(2, 2)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(296, 22)
        '
        'PictureBox12
        '
        Me.PictureBox12.BackColor = System.Drawing.Color.LightCoral
        Me.PictureBox12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox12.Location = New System.Drawing.Point(272, 1)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(22, 20)
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label30.Location = New System.Drawing.Point(6, 5)
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "无码商品销售"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(30, 40)
        Me.Label32.Name = "Label32"
        Me.Label32.Text = "商品名称："
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(110, 40)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(150, 14)
        Me.Label39.Text = "无码商品"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(30, 68)
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "数　　量："
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(110, 65)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(100, 21)
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(30, 96)
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "售　　价："
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(110, 93)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(100, 21)
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(30, 124)
        Me.Label36.Name = "Label36"
        Me.Label36.Text = "合　　计："
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(110, 124)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(100, 14)
        Me.Label42.Text = "0.00"
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(65, 150)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(75, 25)
        Me.Button13.Text = "确定"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(160, 150)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(75, 25)
        Me.Button12.Text = "取消"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel7.Controls.Add(Me.Panel8)
        Me.Panel7.Controls.Add(Me.Label23)
        Me.Panel7.Controls.Add(Me.Label26)
        Me.Panel7.Controls.Add(Me.Label25)
        Me.Panel7.Controls.Add(Me.Label24)
        Me.Panel7.Controls.Add(Me.Label27)
        Me.Panel7.Controls.Add(Me.Label35)
        Me.Panel7.Controls.Add(Me.Label28)
        Me.Panel7.Controls.Add(Me.TextBox3)
        Me.Panel7.Controls.Add(Me.RadioButton1)
        Me.Panel7.Controls.Add(Me.TextBox4)
        Me.Panel7.Controls.Add(Me.RadioButton2)
        Me.Panel7.Controls.Add(Me.TextBox5)
        Me.Panel7.Controls.Add(Me.Label29)
        Me.Panel7.Controls.Add(Me.Label31)
        Me.Panel7.Controls.Add(Me.Button11)
        Me.Panel7.Controls.Add(Me.Button10)
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(360, 250)
        Me.Panel7.Visible = False
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel8.Controls.Add(Me.PictureBox11)
        Me.Panel8.Controls.Add(Me.Label22)
        Me.Panel8.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.Panel8.Location = New System.Drawing.Point(2, 2)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(356, 22)
        '
        'PictureBox11
        '
        Me.PictureBox11.BackColor = System.Drawing.Color.LightCoral
        Me.PictureBox11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox11.Location = New System.Drawing.Point(332, 1)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(22, 20)
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label22.Location = New System.Drawing.Point(6, 5)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "修改商品销售信息"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(30, 38)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "商品编号："
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(110, 38)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(220, 14)
        Me.Label26.Text = ""
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(30, 62)
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "商品名称："
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(110, 62)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(220, 14)
        Me.Label24.Text = ""
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(30, 86)
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "现　　价："
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(110, 86)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(100, 14)
        Me.Label35.Text = "0"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(30, 108)
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "数　　量："
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(110, 105)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(100, 21)
        '
        'RadioButton1
        '
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(30, 131)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(75, 21)
        Me.RadioButton1.Text = "折　　扣"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(110, 131)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(100, 21)
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(30, 157)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(75, 21)
        Me.RadioButton2.Text = "折 后 价"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(110, 157)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(100, 21)
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(30, 188)
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "合　　计："
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(110, 188)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(100, 14)
        Me.Label31.Text = "0.00"
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(95, 212)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(75, 25)
        Me.Button11.Text = "确定"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(190, 212)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(75, 25)
        Me.Button10.Text = "取消"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Panel_XSHead
        '
        Me.Panel_XSHead.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel_XSHead.Controls.Add(Me.PictureBox1)
        Me.Panel_XSHead.Controls.Add(Me.Label12)
        Me.Panel_XSHead.Controls.Add(Me.Label13)
        Me.Panel_XSHead.Controls.Add(Me.PictureBox3)
        Me.Panel_XSHead.Controls.Add(Me.Label51)
        Me.Panel_XSHead.Controls.Add(Me.ComboBox4)
        Me.Panel_XSHead.Controls.Add(Me.PictureBox4)
        Me.Panel_XSHead.Controls.Add(Me.PictureBox9)
        Me.Panel_XSHead.Controls.Add(Me.PictureBox10)
        Me.Panel_XSHead.Controls.Add(Me.Label55)
        Me.Panel_XSHead.Controls.Add(Me.TextBox1)
        Me.Panel_XSHead.Controls.Add(Me.PictureBox6)
        Me.Panel_XSHead.Controls.Add(Me.Panel1)
        Me.Panel_XSHead.Location = New System.Drawing.Point(0, 0)
        Me.Panel_XSHead.Name = "Panel_XSHead"
        Me.Panel_XSHead.Size = New System.Drawing.Size(1006, 70)
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(60, 60)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(70, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(90, 14)
        Me.Label12.Text = ""
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(70, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(90, 14)
        Me.Label13.Text = ""
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox3.Location = New System.Drawing.Point(70, 46)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(90, 20)
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(170, 14)
        Me.Label51.Name = "Label51"
        Me.Label51.Text = "折扣方式："
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(232, 10)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(120, 20)
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Lavender
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Location = New System.Drawing.Point(170, 42)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(80, 28)
        Me.ToolTip1.SetToolTip(Me.PictureBox4, "销售单")
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.Lavender
        Me.PictureBox9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox9.Location = New System.Drawing.Point(252, 42)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(80, 28)
        Me.ToolTip1.SetToolTip(Me.PictureBox9, "促销单")
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.Color.Lavender
        Me.PictureBox10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox10.Location = New System.Drawing.Point(334, 42)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(80, 28)
        Me.ToolTip1.SetToolTip(Me.PictureBox10, "赠品单")
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(430, 14)
        Me.Label55.Name = "Label55"
        Me.Label55.Text = "会员卡号："
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(492, 10)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(140, 21)
        '
        'PictureBox6
        '
        Me.PictureBox6.Location = New System.Drawing.Point(650, 8)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(24, 24)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Location = New System.Drawing.Point(430, 38)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(570, 28)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(4, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "会员名："
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(52, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(95, 14)
        Me.Label15.Text = ""
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(150, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "性别："
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(186, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(40, 14)
        Me.Label17.Text = ""
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(230, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "等级："
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(266, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(90, 14)
        Me.Label19.Text = ""
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(360, 8)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "地址："
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(396, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(170, 14)
        Me.Label21.Text = ""
        '
        'MySuperDataView1
        '
        Me.MySuperDataView1.InitDataGridView = 0
        Me.MySuperDataView1.Location = New System.Drawing.Point(0, 70)
        Me.MySuperDataView1.Name = "MySuperDataView1"
        Me.MySuperDataView1.SetMeEnable = True
        Me.MySuperDataView1.Size = New System.Drawing.Size(1006, 461)
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Lavender
        Me.Panel5.Controls.Add(Me.Label6)
        Me.Panel5.Controls.Add(Me.Label7)
        Me.Panel5.Controls.Add(Me.TextBox2)
        Me.Panel5.Controls.Add(Me.Button9)
        Me.Panel5.Controls.Add(Me.Label8)
        Me.Panel5.Controls.Add(Me.Button1)
        Me.Panel5.Controls.Add(Me.Button2)
        Me.Panel5.Controls.Add(Me.Button3)
        Me.Panel5.Controls.Add(Me.Button6)
        Me.Panel5.Controls.Add(Me.Button4)
        Me.Panel5.Controls.Add(Me.Button7)
        Me.Panel5.Controls.Add(Me.Button5)
        Me.Panel5.Controls.Add(Me.Button8)
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Location = New System.Drawing.Point(0, 531)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1006, 90)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(10, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 20)
        Me.Label6.Text = "商品编号："
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Gray
        Me.Label7.Location = New System.Drawing.Point(80, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(328, 20)
        Me.Label7.Text = "回车或空格加入商品，F5结算"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(10, 33)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(320, 21)
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(333, 33)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(75, 21)
        Me.Button9.Text = "结算(F5)"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(10, 62)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(398, 20)
        Me.Label8.Text = ""
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(428, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 20)
        Me.Button1.Text = "修改(F2)"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(506, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 20)
        Me.Button2.Text = "无码(F6)"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(428, 25)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(72, 20)
        Me.Button3.Text = "删除(F3)"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(506, 25)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(72, 20)
        Me.Button6.Text = "退货(F7)"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(428, 47)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(72, 20)
        Me.Button4.Text = "清空(F4)"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(506, 47)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(72, 20)
        Me.Button7.Text = "赠品(F8)"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(428, 69)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(72, 20)
        Me.Button5.Text = "指令(F10)"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(506, 69)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(72, 20)
        Me.Button8.Text = "特价(F9)"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.Controls.Add(Me.Label11)
        Me.Panel6.Controls.Add(Me.Label9)
        Me.Panel6.Controls.Add(Me.Label10)
        Me.Panel6.Location = New System.Drawing.Point(598, 5)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(400, 80)
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("宋体", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(3, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(110, 30)
        Me.Label11.Text = "应收金额："
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(113, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(284, 30)
        Me.Label9.Text = "0.00"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(3, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(394, 18)
        Me.Label10.Text = "数量0个 原价0.00元"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'myDV2
        '
        Me.myDV2.Name = "myDV2"
        '
        'myDV3
        '
        Me.myDV3.Name = "myDV3"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'XSGL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1006, 621)
        Me.Controls.Add(Me.Panel13)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel_XSHead)
        Me.Controls.Add(Me.MySuperDataView1)
        Me.Controls.Add(Me.Panel5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "XSGL"
        Me.Text = "XSGL"
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_XSHead.ResumeLayout(False)
        Me.Panel_XSHead.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class

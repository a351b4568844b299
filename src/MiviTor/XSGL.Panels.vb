' A partial Form class that builds and toggles the panels of a sales screen. Form_Ini sets the
' user header, the date and default totals. It then draws a 3D frame on each popup panel, centres
' the panel over the main grid area and hides it. MyDataView2_Ini and MyDataView3_Ini stack two
' more grids exactly on top of MySuperDataView1, so PictureBox4_Click can switch views just by
' changing which grid is visible. The three nFlg fields hold the tab state that decides whether
' that click does anything.
Imports MySuperDataView
Imports MyDataView
Imports My_TJ_ZHU_TU
Imports My_HistogramChart_MM
Imports MY_Pie_Chart_new
Imports My_Chart_ten

Partial Public Class XSGL
    Inherits System.Windows.Forms.Form

    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents MySuperDataView1 As MySuperDataView.MySuperDataView
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Tab-state flags. PictureBox4_Click only acts while nFlg_A is 1. It then sets nFlg_A to 0 and
    ''' nFlg_B and nFlg_C to 1, so repeated clicks on the same picture do nothing until nFlg_A is
    ''' set back to 1.
    ''' </summary>
    Private nFlg_A, nFlg_B, nFlg_C As Integer
    ''' <summary>
    ''' Text restored into TextBox1 each time PictureBox4 brings MySuperDataView1 back to the front.
    ''' </summary>
    Private stMID_A As String
    ''' <summary>
    ''' Swaps the three tab images, shows MySuperDataView1 over the two stacked grids and recomputes
    ''' the summary labels from the current sale.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        ' Guard so the image swap and the recalculation run only on the transition into this tab,
        ' not on every click.
        If nFlg_A = 1 Then
            ' Image paths are built from Application.StartupPath, as in Form_Ini.
            FIni_SetBackImage(PictureBox4, Application.StartupPath + "/img/label_aa.gif")
            FIni_SetBackImage(PictureBox9, Application.StartupPath + "/img/label_bb.gif")
            FIni_SetBackImage(PictureBox10, Application.StartupPath + "/img/label_cb.gif")
            ' Arming the other two flags lets their own tabs react to the next click, while
            ' clearing nFlg_A blocks this handler.
            nFlg_B = 1
            nFlg_C = 1
            nFlg_A = 0
            ' All three grids share one position and size (see MyDataView2_Ini), so visibility
            ' alone decides which one the user sees.
            MySuperDataView1.Visible = True
            myDV2.Visible = False
            myDV3.Visible = False
            ' With "F2" the total always shows two decimals in the current culture, e.g. 12.5
            ' becomes "12.50", matching the "0.00" default set in Form_Ini.
            Dim SellPrice As Decimal = GetSellPrice()
            Label9.Text = SellPrice.ToString("F2")
            Dim num1 As Integer = GetSellNum()
            Dim SellPrice2 As Decimal = GetOldSellPrice()
            ' Builds the same pattern Form_Ini uses as its empty state, e.g. 3 items at an
            ' original 45 gives "数量3个 原价45.00元".
            Label10.Text = "数量" + num1.ToString() + "个 原价" + SellPrice2.ToString("F2") + "元"
            TextBox1.Text = stMID_A
        End If
    End Sub
    ''' <summary>
    ''' Adds myDV2 to the form and gives it the bounds of MySuperDataView1 so the two overlap
    ''' exactly. It then defines 14 columns, their widths, read-only flags and colours, and leaves
    ''' the grid hidden.
    ''' </summary>
    Private Sub MyDataView2_Ini()
        ' The grid is added before its bounds are copied. Those bounds are read from
        ' MySuperDataView1 at this moment, so that grid must already be laid out when this runs.
        Me.Controls.Add(myDV2)
        Dim Me_TOP, Me_Left, Me_Width, Me_Height As Integer
        Me_TOP = MySuperDataView1.Top
        Me_Left = MySuperDataView1.Left
        Me_Width = MySuperDataView1.Width
        Me_Height = MySuperDataView1.Height
        With myDV2
            .Top = Me_TOP
            .Left = Me_Left
            .Width = Me_Width
            .Height = Me_Height


            ' The order of these calls sets the column indexes used below: 0 序号, 1 商品编号, 2 商品名称 …
            ' 13 积分. Inserting a column shifts every later SetHead, setColumnsReadOnly and
            ' SetColumnColor index.
            .setTextBoxColumn("序号", "序号")
            .setTextBoxColumn("商品编号", "商品编号")
            .setTextBoxColumn("商品名称", "商品名称")
            .setTextBoxColumn("类型", "类型")
            .setTextBoxColumn("颜色", "颜色")

            .setTextBoxColumn("尺码", "尺码")
            .setTextBoxColumn("铭牌价格", "铭牌价格")
            .setTextBoxColumn("折扣", "折扣")
            .setTextBoxColumn("售出单价", "售出单价")

            .setTextBoxColumn("数量", "数量")
            .setTextBoxColumn("销售人员", "销售人员")
            .setTextBoxColumn("合计金额", "合计金额")
            .setTextBoxColumn("备注", "备注")
            .setTextBoxColumn("积分", "积分")


            ' Width per column index. Columns 2, 6, 8, 10, 11 and 12 get 0, and the visible ones
            ' add up to 40+100+60+60+60+80+80+35 = 515.
            .SetHead(0, 40)
            .SetHead(1, 100)
            .SetHead(2, 0)
            .SetHead(3, 60)
            .SetHead(4, 60)

            .SetHead(5, 60)
            .SetHead(6, 0)
            .SetHead(7, 80)
            .SetHead(8, 0)
            .SetHead(9, 80)
            .SetHead(10, 0)

            .SetHead(11, 0)
            .SetHead(12, 0)
            .SetHead(13, 35)

            ' Row 0 and every column from 0 to 13 are made read-only, so the grid is display-only
            ' through these settings.
            .setRowReadOnly(0) = True
            .setColumnsReadOnly(0) = True
            .setColumnsReadOnly(1) = True
            .setColumnsReadOnly(2) = True
            .setColumnsReadOnly(3) = True
            .setColumnsReadOnly(4) = True
            .setColumnsReadOnly(5) = True
            .setColumnsReadOnly(6) = True
            .setColumnsReadOnly(7) = True
            .setColumnsReadOnly(8) = True
            .setColumnsReadOnly(9) = True
            .setColumnsReadOnly(10) = True
            .setColumnsReadOnly(11) = True
            .setColumnsReadOnly(12) = True
            .setColumnsReadOnly(13) = True

            ' Even rows get a light blue background, and columns 8, 9 and 11 get a pink one.
            .SetEvenColor = Color.FromArgb(204, 218, 255) '蓝淡
            .SetColumnColor(8) = Color.FromArgb(255, 179, 236) '粉淡
            .SetColumnColor(9) = Color.FromArgb(255, 179, 236) '粉淡

            .SetColumnColor(11) = Color.FromArgb(255, 179, 236) '粉淡

        End With
        ' Hidden at start so MySuperDataView1, which sits in the same place, stays in front.
        myDV2.Visible = False
    End Sub
    ''' <summary>
    ''' Same layout as MyDataView2_Ini, applied to myDV3. Any column change made to one grid has to
    ''' be made to the other to keep the stacked views consistent.
    ''' </summary>
    Private Sub MyDataView3_Ini()
        Me.Controls.Add(myDV3)
        Dim Me_TOP, Me_Left, Me_Width, Me_Height As Integer
        Me_TOP = MySuperDataView1.Top
        Me_Left = MySuperDataView1.Left
        Me_Width = MySuperDataView1.Width
        Me_Height = MySuperDataView1.Height
        With myDV3
            .Top = Me_TOP
            .Left = Me_Left
            .Width = Me_Width
            .Height = Me_Height


            .setTextBoxColumn("序号", "序号")
            .setTextBoxColumn("商品编号", "商品编号")
            .setTextBoxColumn("商品名称", "商品名称")
            .setTextBoxColumn("类型", "类型")
            .setTextBoxColumn("颜色", "颜色")

            .setTextBoxColumn("尺码", "尺码")
            .setTextBoxColumn("铭牌价格", "铭牌价格")
            .setTextBoxColumn("折扣", "折扣")
            .setTextBoxColumn("售出单价", "售出单价")

            .setTextBoxColumn("数量", "数量")
            .setTextBoxColumn("销售人员", "销售人员")
            .setTextBoxColumn("合计金额", "合计金额")
            .setTextBoxColumn("备注", "备注")
            .setTextBoxColumn("积分", "积分")


            .SetHead(0, 40)
            .SetHead(1, 100)
            .SetHead(2, 0)
            .SetHead(3, 60)
            .SetHead(4, 60)

            .SetHead(5, 60)
            .SetHead(6, 0)
            .SetHead(7, 80)
            .SetHead(8, 0)
            .SetHead(9, 80)
            .SetHead(10, 0)

            .SetHead(11, 0)
            .SetHead(12, 0)
            .SetHead(13, 35)

            .setRowReadOnly(0) = True
            .setColumnsReadOnly(0) = True
            .setColumnsReadOnly(1) = True
            .setColumnsReadOnly(2) = True
            .setColumnsReadOnly(3) = True
            .setColumnsReadOnly(4) = True
            .setColumnsReadOnly(5) = True
            .setColumnsReadOnly(6) = True
            .setColumnsReadOnly(7) = True
            .setColumnsReadOnly(8) = True
            .setColumnsReadOnly(9) = True
            .setColumnsReadOnly(10) = True
            .setColumnsReadOnly(11) = True
            .setColumnsReadOnly(12) = True
            .setColumnsReadOnly(13) = True

            .SetEvenColor = Color.FromArgb(204, 218, 255) '蓝淡
            .SetColumnColor(8) = Color.FromArgb(255, 179, 236) '粉淡
            .SetColumnColor(9) = Color.FromArgb(255, 179, 236) '粉淡

            .SetColumnColor(11) = Color.FromArgb(255, 179, 236) '粉淡

        End With
        myDV3.Visible = False
    End Sub
    ''' <summary>
    ''' Frames Panel19 with four Fixed3D labels along its edges and centres it over the combined
    ''' height of Panel13 and Panel14 and the width of Panel13. The panel starts hidden.
    ''' </summary>
    Private Sub DaiJingJuanForm_Info()
        Dim L1 As New Label()
        Dim L2 As New Label()
        Dim L3 As New Label()
        Dim L4 As New Label()

        ' Left edge: 2 pixels wide and the full panel height. The other labels mark the right edge
        ' (Left = Width - 2), the top (Height = 2) and the bottom (Top = Height - 2).
        With L1
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Me.Panel19.Height
        End With
        With L2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = Me.Panel19.Width - 2
            .Height = Me.Panel19.Height
        End With
        With L3
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = Me.Panel19.Width
            .Height = 2
        End With
        With L4
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = Me.Panel19.Height - 2
            .Left = 0
            .Width = Me.Panel19.Width
            .Height = 2
        End With
        With Me.Panel19
            ' "/" gives a Double that is rounded when stored in the Integer Top, e.g. (300 + 60 -
            ' 181) / 2 = 89.5, which becomes 90 under banker's rounding.
            .Top = (Me.Panel13.Height + Me.Panel14.Height - Me.Panel19.Height) / 2
            .Left = (Me.Panel13.Width - Me.Panel19.Width) / 2

            .Controls.Add(L1)
            .Controls.Add(L2)
            .Controls.Add(L3)
            .Controls.Add(L4)
            .Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Frames Panel9 the same way and centres it over the stacked area made of Panel5, Label21 and
    ''' MySuperDataView1.
    ''' </summary>
    Private Sub NoCodeSellForm_Info()
        Dim L1 As New Label()
        Dim L2 As New Label()
        Dim L3 As New Label()
        Dim L4 As New Label()

        With L1
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Me.Panel9.Height
        End With
        With L2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = Me.Panel9.Width - 2
            .Height = Me.Panel9.Height
        End With
        With L3
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = Me.Panel9.Width
            .Height = 2
        End With
        With L4
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = Me.Panel9.Height - 2
            .Left = 0
            .Width = Me.Panel9.Width
            .Height = 2
        End With
        With Me.Panel9
            ' Vertical centre of the stacked block, e.g. Panel5 50 + Label21 30 + grid 400 with a
            ' panel height of 200 gives (480 - 200) / 2 = 140.
            .Top = (Me.Panel5.Height + Me.Label21.Height + Me.MySuperDataView1.Height - Me.Panel9.Height) / 2
            .Left = (Me.MySuperDataView1.Width - Me.Panel9.Width) / 2

            .Controls.Add(L1)
            .Controls.Add(L2)
            .Controls.Add(L3)
            .Controls.Add(L4)
            .Visible = False
        End With
    End Sub
    ''' <summary>
    ''' Frames and centres Panel11 over the same stacked area as Panel9, then hides it.
    ''' </summary>
    Private Sub SuperOrderShowForm_Inifo()
        Dim L1 As New Label()
        Dim L2 As New Label()
        Dim L3 As New Label()
        Dim L4 As New Label()

        With L1
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Me.Panel11.Height
        End With
        With L2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = Me.Panel11.Width - 2
            .Height = Me.Panel11.Height
        End With
        With L3
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = Me.Panel11.Width
            .Height = 2
        End With
        With L4
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = Me.Panel11.Height - 2
            .Left = 0
            .Width = Me.Panel11.Width
            .Height = 2
        End With
        With Me.Panel11
            .Top = (Me.Panel5.Height + Me.Label21.Height + Me.MySuperDataView1.Height - Me.Panel11.Height) / 2
            .Left = (Me.MySuperDataView1.Width - Me.Panel11.Width) / 2

            .Controls.Add(L1)
            .Controls.Add(L2)
            .Controls.Add(L3)
            .Controls.Add(L4)
            .Visible = False
        End With
    End Sub
    ''' <summary>
    ''' Frames and centres Panel13, calls UnLock_me, draws a bottom rule on Panel14 and fills the
    ''' payment-method list. Panel15, Panel17 and Panel19 are later centred using Panel13's size.
    ''' </summary>
    Private Sub SellShowForm_Ini()
        Dim L1 As New Label()
        Dim L2 As New Label()
        Dim L3 As New Label()
        Dim L4 As New Label()

        With L1
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Me.Panel13.Height
        End With
        With L2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = Me.Panel13.Width - 2
            .Height = Me.Panel13.Height
        End With
        With L3
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = Me.Panel13.Width
            .Height = 2
        End With
        With L4
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = Me.Panel13.Height - 2
            .Left = 0
            .Width = Me.Panel13.Width
            .Height = 2
        End With
        With Me.Panel13
            ' Centred with the same formula as Panel7, Panel9 and Panel11, so all of these popups
            ' share one centre point.
            .Top = (Me.Panel5.Height + Me.Label21.Height + Me.MySuperDataView1.Height - Me.Panel13.Height) / 2
            .Left = (Me.MySuperDataView1.Width - Me.Panel13.Width) / 2
            .Controls.Add(L1)
            .Controls.Add(L2)
            .Controls.Add(L3)
            .Controls.Add(L4)
            .Visible = False
        End With
        UnLock_me()

        ' Single horizontal rule for Panel14. Its top sits one pixel above the panel's lower edge
        ' and it is 2 pixels high.
        Dim L5 As New Label()
        With L5
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = Me.Panel14.Height - 1
            .Left = 0
            .Width = Me.Panel14.Width
            .Height = 2
        End With
        With Me.Panel14
            .Controls.Add(L5)
        End With


        ' The item order fixes the SelectedIndex for each payment method, from 0 for 现金支付 to 4 for
        ' 代金券支付. Code that branches on the index depends on this order.
        Me.ComboBox1.Items.Add("现金支付")
        Me.ComboBox1.Items.Add("银行卡支付")
        Me.ComboBox1.Items.Add("会员卡支付")
        Me.ComboBox1.Items.Add("积分支付")
        Me.ComboBox1.Items.Add("代金券支付")
        ' Preselects the first entry, 现金支付, so a payment method is always chosen once setup
        ' finishes.
        Me.ComboBox1.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Screen setup: user header, the ComboBox4 discount mode, zeroed totals, the framed Panel7,
    ''' and then the setup of every other popup panel.
    ''' </summary>
    Private Sub Form_Ini()
        noShowMemberInfo()
        With Me.ComboBox4
            .Items.Clear()
            .Items.Add("系统统一折扣") '0
            .Items.Add("商品自身折扣") '1
            .SelectedIndex = 0
        End With


        ' Ini_UserName and Ini_UserTypeName come from outside this class. The date label uses
        ' local time in yyyy-MM-dd form.
        Me.Label12.Text = Ini_UserName
        Me.Label13.Text = Now.ToString("yyyy-MM-dd")

        ' No Case Else: any other user type leaves PictureBox3 with the image it already had.
        Select Case Ini_UserTypeName
            Case "营业员"
                Me.PictureBox3.BackgroundImage = Image.FromFile(Application.StartupPath + "/img/saler.gif")
            Case "店长"
                Me.PictureBox3.BackgroundImage = Image.FromFile(Application.StartupPath + "/img/DianZhang.gif")
            Case "超级用户"
                Me.PictureBox3.BackgroundImage = Image.FromFile(Application.StartupPath + "/img/super2.gif")
        End Select
        ' Image.FromFile throws if the file is missing, so an unknown Ini_UserHeadImage stops
        ' Form_Ini before the panels below are set up.
        Me.PictureBox1.BackgroundImage = Image.FromFile(Application.StartupPath + "/img/HeadPic/" + Ini_UserHeadImage)
        ' Empty-sale text, in the same formats PictureBox4_Click writes later.
        Me.Label9.Text = "0.00"
        Me.Label10.Text = "数量0个 原价0.00元"
        Dim L1 As New Label()
        Dim L2 As New Label()
        Dim L3 As New Label()
        Dim L4 As New Label()

        With L1
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Me.Panel7.Height
        End With
        With L2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = Me.Panel7.Width - 2
            .Height = Me.Panel7.Height
        End With
        With L3
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = Me.Panel7.Width
            .Height = 2
        End With
        With L4
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = Me.Panel7.Height - 2
            .Left = 0
            .Width = Me.Panel7.Width
            .Height = 2
        End With
        With Me.Panel7
            ' Centres Panel7 with the same stacked-height formula as the other grid-area popups.
            .Top = (Me.Panel5.Height + Me.Label21.Height + Me.MySuperDataView1.Height - Me.Panel7.Height) / 2
            .Left = (Me.MySuperDataView1.Width - Me.Panel7.Width) / 2

            .Controls.Add(L1)
            .Controls.Add(L2)
            .Controls.Add(L3)
            .Controls.Add(L4)
            .Visible = False
        End With

        ' Numeric fields start at "0" rather than empty.
        Me.Label35.Text = "0"
        Me.TextBox3.Text = "0"
        Me.TextBox4.Text = "0"
        Me.TextBox5.Text = "0"

        ' The order matters for SellShowForm_Ini, which runs UnLock_me and fills ComboBox1. It
        ' runs before the Panel15, Panel17 and Panel19 setups, which centre on Panel13's size.
        NoCodeSellForm_Info()
        SuperOrderShowForm_Inifo()
        SellShowForm_Ini()
        MemeberMoneyShowForm_Inifo()
        MemeberGradeShowForm_Inifo()
        DaiJingJuanForm_Info()
    End Sub
    ''' <summary>
    ''' Frames Panel17 and centres it inside the region made of Panel13 plus Panel14 rather than
    ''' over the grid, then hides it.
    ''' </summary>
    Private Sub MemeberGradeShowForm_Inifo()
        Dim L1 As New Label()
        Dim L2 As New Label()
        Dim L3 As New Label()
        Dim L4 As New Label()

        With L1
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Me.Panel17.Height
        End With
        With L2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = Me.Panel17.Width - 2
            .Height = Me.Panel17.Height
        End With
        With L3
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = Me.Panel17.Width
            .Height = 2
        End With
        With L4
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = Me.Panel17.Height - 2
            .Left = 0
            .Width = Me.Panel17.Width
            .Height = 2
        End With
        With Me.Panel17
            ' Same centring as Panel15 and Panel19, e.g. Panel13 300 + Panel14 60 with a panel
            ' height of 160 gives Top = 100.
            .Top = (Me.Panel13.Height + Me.Panel14.Height - Me.Panel17.Height) / 2
            .Left = (Me.Panel13.Width - Me.Panel17.Width) / 2

            .Controls.Add(L1)
            .Controls.Add(L2)
            .Controls.Add(L3)
            .Controls.Add(L4)
            .Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Frames Panel15 with four 3D edge labels and centres it over Panel13 and Panel14 like
    ''' Panel17, starting hidden.
    ''' </summary>
    Private Sub MemeberMoneyShowForm_Inifo()
        Dim L1 As New Label()
        Dim L2 As New Label()
        Dim L3 As New Label()
        Dim L4 As New Label()

        With L1
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Me.Panel15.Height
        End With
        With L2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = Me.Panel15.Width - 2
            .Height = Me.Panel15.Height
        End With
        With L3
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = Me.Panel15.Width
            .Height = 2
        End With
        With L4
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = Me.Panel15.Height - 2
            .Left = 0
            .Width = Me.Panel15.Width
            .Height = 2
        End With
        With Me.Panel15
            .Top = (Me.Panel13.Height + Me.Panel14.Height - Me.Panel15.Height) / 2
            .Left = (Me.Panel13.Width - Me.Panel15.Width) / 2

            .Controls.Add(L1)
            .Controls.Add(L2)
            .Controls.Add(L3)
            .Controls.Add(L4)
            .Visible = False
        End With
    End Sub
    ''' <summary>
    ''' Hides Button1 through Button8 in one call. Nothing here makes them visible again.
    ''' </summary>
    Private Sub setKJButtonNotView()
        Me.Button1.Visible = False
        Me.Button2.Visible = False
        Me.Button3.Visible = False
        Me.Button4.Visible = False
        Me.Button5.Visible = False

        Me.Button6.Visible = False
        Me.Button7.Visible = False
        Me.Button8.Visible = False
    End Sub
    ''' <summary>
    ''' Balloon tooltips with animation for the two picture buttons, PictureBox15 and PictureBox16.
    ''' The texts shown are "销售结算" and "找零".
    ''' </summary>
    Private Sub ToolTip_Ini()

        With Me.ToolTip1
            .IsBalloon = True
            .UseAnimation = True
            .SetToolTip(Me.PictureBox15, "销售结算")
            .SetToolTip(Me.PictureBox16, "找零")
        End With
    End Sub
End Class

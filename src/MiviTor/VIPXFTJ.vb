' Shows a member-query screen: a query bar on top, a member grid beside a left panel, and a tabbed
' grid of one member's purchases, all sized from the main window's Panel1. Load lays the controls
' out top to bottom and defines the columns of both grids. It records the starting geometry of
' Label5 and TextBox2 before running the other setup routines and the narrow-screen pass, and
' ComboBox1_SelectedIndexChanged later restores that geometry when it rebuilds the query inputs.
' GetMemberDis, GetMemberInfo and GetMemberSellInfo each query the database by member ID with
' single quotes doubled. They return a value, fill labels or fill MySuperDataView2, and show one
' error box if anything throws.
Imports System.Data.OleDb
Imports MySuperDataView
Partial Public Class VIPXFTJ
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPanel As System.Windows.Forms.Panel
    Friend WithEvents HLine1 As System.Windows.Forms.Label
    Friend WithEvents HLine2 As System.Windows.Forms.Label
    Friend WithEvents MySuperDataView1 As MySuperDataView.MySuperDataView
    Friend WithEvents MySuperDataView2 As MySuperDataView.MySuperDataView
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label

    ''' <summary>
    ''' Snapshot of Label5 and TextBox2 taken in Load after the main layout but before
    ''' Show_Adjust_1024. The query-type cases copy these values back before repositioning, so each
    ''' selection starts from the same unnarrowed geometry rather than from whatever the previous
    ''' selection left.
    ''' </summary>
    Dim Label5Size As Size
    Dim Label5Location As Point
    Dim TextBox2Size As Size
    Dim TextBox2Location As Point
    ''' <summary>
    ''' Passed as the position arguments to every myMsgBoxError call in this file.
    ''' </summary>
    Dim nTop As Single
    Dim nLeft As Single
    '当前页号
    Dim NowPagesNumber As Integer
    '总页数
    Dim AllPagesNumber As Integer
    ''' <summary>
    ''' The form stays hidden while it is sized to Main.Panel1's bounds. MdiParent is set first, so
    ''' Top and Left are measured in the parent's client area.
    ''' </summary>
    Private Sub VIPXFTJ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Visible = False
        Me.MdiParent = Main
        With Me
            .Top = Main.Panel1.Top
            .Left = Main.Panel1.Left
            .Width = Main.Panel1.Width
            .Height = Main.Panel1.Height
        End With
        With Me.Panel1
            .Top = 0
            .Left = 0
            .Width = Me.Width
        End With
        With Me.Panel2
            ' The panels stack vertically, each starting at the bottom edge of the one above. For
            ' example, if Panel1 is 40 high and Panel2 is 30 high, Panel2.Top is 40 and Panel3.Top
            ' is 70.
            .Top = Me.Panel1.Top + Me.Panel1.Height
            .Left = 0
            .Width = Me.Width
        End With
        With Me.Panel3
            .Top = Me.Panel2.Top + Me.Panel2.Height
            .Left = 0
        End With
        With Me.HLine2
            .Top = 2
            .Left = 0
            ' HLine2 and HLine1 span Panel3's width, 2 px from its top and 2 px from its bottom.
            ' They are placed from Panel3's size as it stands here, so later changes to Panel3 do
            ' not move them.
            .Width = Me.Panel3.Width
        End With
        With Me.HLine1
            .Top = Me.Panel3.Height - 2
            .Left = 0
            .Width = Me.Panel3.Width
        End With
        ' The member grid shares Panel3's top and height and fills the remaining width to its
        ' right. For example, with a form 1200 wide and Panel3 300 wide, the grid starts at 300
        ' and is 900 wide.
        With Me.MySuperDataView1
            .Top = Me.Panel3.Top
            .Left = Me.Panel3.Left + Me.Panel3.Width
            .Height = Me.Panel3.Height
            .Width = Me.Width - Me.Panel3.Width

            Call .setTextBoxColumn("序号", "序号")
            Call .setTextBoxColumn("会员编号", "会员编号")
            Call .setTextBoxColumn("会员名称", "会员名称")
            Call .setTextBoxColumn("等级", "等级")
            Call .setTextBoxColumn("手机", "手机")
            Call .setTextBoxColumn("消费总额", "消费总额")
            Call .setTextBoxColumn("消费积分", "消费积分")
            Call .setTextBoxColumn("预存余额", "预存余额")
            Call .setTextBoxColumn("登记时间", "登记时间")

            ' SetHead, setColumnsReadOnly and SetColumnColor address columns by position, in the
            ' order of the setTextBoxColumn calls above. Inserting or removing a column shifts
            ' every later index in all three lists.
            Call .SetHead(0, 40)    '序号
            Call .SetHead(1, 0)     '会员编号
            Call .SetHead(2, 0)     '会员名称
            Call .SetHead(3, 60)    '等级
            Call .SetHead(4, 0)     '手机
            Call .SetHead(5, 60)     '消费总额
            Call .SetHead(6, 60)    '消费积分
            Call .SetHead(7, 60)    '预存余额
            Call .SetHead(8, 100)    '登记时间

            '设置第一行为只读
            .setRowReadOnly(0) = True
            '所有列为只读
            .setColumnsReadOnly(0) = True
            .setColumnsReadOnly(1) = True
            .setColumnsReadOnly(2) = True
            .setColumnsReadOnly(3) = True
            .setColumnsReadOnly(4) = True
            .setColumnsReadOnly(5) = True
            .setColumnsReadOnly(6) = True
            .setColumnsReadOnly(7) = True
            .setColumnsReadOnly(8) = True
            ' The spend total (5), points (6) and prepaid balance (7) columns get alternating
            ' background colours.
            .SetColumnColor(5) = Color.FromArgb(255, 179, 236) '可填入颜色？
            .SetColumnColor(6) = Color.FromArgb(204, 218, 255) '可填入颜色？
            .SetColumnColor(7) = Color.FromArgb(255, 179, 236) '可填入颜色？
        End With
        With Me.TabPanel
            .Top = Me.Panel3.Top + Me.Panel3.Height
            .Left = 0
            .Width = Me.Width
            .Height = Me.Height - Me.Panel1.Height - Me.Panel2.Height - Me.Panel3.Height - Me.TabControl1.ItemSize.Height
        End With
        With Me.Button13
            .Top = Me.TabPanel.Top + 2
        End With
        With Me.TabControl1
            .Top = 0
            .Left = 0
            .Width = Me.Width
            .Height = Me.TabPanel.Height
        End With
        With Me.TabPanel
            ' Recomputed as everything below Panel3. For example, Height 700, Panel3.Top 70 and
            ' Panel3.Height 300 give 330, and TabControl1 is then resized to match.
            .Height = Me.Height - Me.Panel3.Top - Me.Panel3.Height
        End With
        With Me.TabControl1
            .Height = Me.TabPanel.Height
        End With
        ' The first tab page is made 22 px shorter than the tab control, and MySuperDataView2
        ' takes that height. With TabControl1 at 330, both are 308.
        Me.TabControl1.TabPages(0).Height = Me.TabControl1.Height - 22
        With Me.MySuperDataView2
            .Top = 0
            .Left = 0
            .Width = Me.Width
            .Height = Me.TabControl1.TabPages(0).Height

            ' Defines 13 columns, which matches the addNewRow = 13 in GetMemberSellInfo. Column 12
            ' receives either the remark or the payment type there.
            Call .setTextBoxColumn("序号", "序号")
            Call .setTextBoxColumn("商品编号", "商品编号")
            Call .setTextBoxColumn("商品名称", "商品名称")
            Call .setTextBoxColumn("规格", "规格")
            Call .setTextBoxColumn("原价", "原价")
            Call .setTextBoxColumn("折扣", "折扣")
            Call .setTextBoxColumn("数量", "数量")
            Call .setTextBoxColumn("单位", "单位")
            Call .setTextBoxColumn("合计销售", "合计销售")
            Call .setTextBoxColumn("时间", "时间")
            Call .setTextBoxColumn("积分", "积分")
            Call .setTextBoxColumn("经手人", "经手人")
            Call .setTextBoxColumn("备注", "备注")
            Call .SetHead(0, 40)    '序号
            Call .SetHead(1, 100)    '商品编号
            Call .SetHead(2, 0)    '商品名称
            Call .SetHead(3, 0)    '规格
            Call .SetHead(4, 60)    '原价
            Call .SetHead(5, 60)    '折扣
            Call .SetHead(6, 60)    '数量
            Call .SetHead(7, 50)    '单位
            Call .SetHead(8, 80)    '合计销售
            Call .SetHead(9, 100)     '时间
            Call .SetHead(10, 60)    '积分
            Call .SetHead(11, 100)    '经手人
            Call .SetHead(12, 100)    '备注
            '设置第一行为只读
            .setRowReadOnly(0) = True
            '所有列为只读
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
            ' Colours the discount (5), quantity (6) and total sale (8) columns.
            .SetColumnColor(5) = Color.FromArgb(255, 179, 236) '可填入颜色？
            .SetColumnColor(6) = Color.FromArgb(204, 218, 255) '可填入颜色？
            .SetColumnColor(8) = Color.FromArgb(255, 179, 236) '可填入颜色？
        End With
        '记录Label5，TextBox2的起初大小和位置
        Me.Label5Size = Me.Label5.Size
        Me.Label5Location = Me.Label5.Location
        Me.TextBox2Size = Me.TextBox2.Size
        Me.TextBox2Location = Me.TextBox2.Location
        '确定button12,button13的Top
        PictureBox2.Top = Button13.Top
        PictureBox4.Top = Button13.Top
        Label13.Top = Button13.Top + 4
        Label14.Top = Button13.Top + 4
        '页显示
        '当前页号:NowPagesNumber，总页数:AllPagesNumber
        NowPagesNumber = 1
        ' Paging starts at page 1, and the total comes from GetAllPagesNumber. Both numbers are
        ' written into the labels as "第n页" and "共n页".
        AllPagesNumber = GetAllPagesNumber()
        Label14.Text = "第" & NowPagesNumber & "页"
        Label13.Text = "共" & AllPagesNumber & "页"
        Call member_Panel3_Ini()
        Call ComboBox1_Ini()
        Call memberViewList_Ini()
        Call SMSMiniForm_Ini()
        ' Button12 is disabled between the two SMS setup calls. Any state those calls give it is
        ' decided after this point.
        Button12.Enabled = False
        Call SMSMiniFormSet_Ini()
        Call GradeAndBalanceSet_Ini()
        '显示会员列表
        Call memberLeft_Show()
        Call ToolTip_Ini()
        ' Runs last so it shifts controls from their final Load positions. A second call would
        ' shrink the same widths again, because it subtracts fixed amounts.
        Show_Adjust_1024()

    End Sub
    '屏幕显示调整
    Private Sub Show_Adjust_1024()
        '屏幕显示调整
        If Me.Width <= 1100 Then
            '会员查询
            Me.Label4.Left = Me.Button4.Left + Me.Button4.Width + 10
            ' The query bar is rebuilt left to right, each control placed a few pixels after the
            ' previous one's right edge, while the combo box and text boxes shrink. For example,
            ' Button4 at 10 with width 80 puts Label4 at 100.
            Me.ComboBox1.Width = Me.ComboBox1.Width - 40
            Me.ComboBox1.Left = Me.Label4.Left + Me.Label4.Width + 2
            Me.Label16.Left = Me.ComboBox1.Left + Me.ComboBox1.Width + 5
            Me.TextBox1.Left = Me.Label16.Left + Me.Label16.Width + 2
            Me.TextBox1.Width = Me.TextBox1.Width - 10
            Me.Label5.Left = Me.TextBox1.Left + Me.TextBox1.Width + 3
            Me.TextBox2.Left = Me.Label5.Left + Me.Label5.Width + 2
            Me.TextBox2.Width = Me.TextBox2.Width - 10
            Me.Button5.Left = Me.TextBox2.Left + Me.TextBox2.Width + 5
            Me.Button5.Width = Me.Button5.Width - 5
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim T As Integer
        Dim L As Integer
        ' Centres VIPXFTJ_GL over this form. With Height 700, Top 0 and a dialog 300 high, T is
        ' 350 + 0 - 150 = 200. The `/` gives a Double that is rounded to the nearest Integer, with
        ' halves going to the even number, when stored in T or L.
        T = Me.Height / 2 + Me.Top - VIPXFTJ_GL.Height / 2
        L = Me.Width / 2 + Me.Left - VIPXFTJ_GL.Width / 2

        '关键字在别的窗体显示
        Call VIPXFTJ_GL.VIPXFTJ_GL_Ini(L, T)
        VIPXFTJ_GL.MdiParent = Main
        VIPXFTJ_GL.Show()
    End Sub

    ''' <summary>
    ''' Each query type shows only its own inputs and hides the rest. A single-field case restores
    ''' the recorded Label5 and TextBox2 geometry, then right-aligns the caption to the text box.
    ''' Cases that do not restore inherit the positions left by the previous selection.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim TempSelectStr As String
        Dim Temp1 As Integer
        Dim Temp2 As Integer
        Dim Temp3 As Integer
        Dim Temp4 As Integer
        Dim Temp5 As Integer
        Dim Temp6 As Integer
        Dim Temp7 As Integer
        TempSelectStr = ComboBox1.Text
        '2、根据选择项下拉框补充控件
        Select Case TempSelectStr
            Case "会员编码"
                Label16.Visible = False
                TextBox1.Visible = False
                DateTimePicker1.Visible = False
                DateTimePicker2.Visible = False
                RadioButton1.Visible = False
                RadioButton2.Visible = False

                Label5.Size = Label5Size
                Label5.Location = Label5Location
                TextBox2.Size = TextBox2Size
                TextBox2.Location = TextBox2Location
                Temp1 = Label5.Left + Label5.Width
                Label5.Text = "会员编码："
                ' The caption's right edge sits 2 px before TextBox2. With TextBox2.Left 500 and
                ' Label5.Width 70, Label5.Left becomes 428.
                Label5.Left = TextBox2.Left - 2 - Label5.Width
                Label5.Visible = True
                TextBox2.Visible = True
                '屏幕显示调整
                If Me.Width <= 1100 Then
                    Label5.Left = Label16.Left
                    TextBox2.Left = Label5.Left + Label5.Width + 2
                End If

            Case "会员姓名"
                Label16.Visible = False
                TextBox1.Visible = False
                DateTimePicker1.Visible = False
                DateTimePicker2.Visible = False
                RadioButton1.Visible = False
                RadioButton2.Visible = False

                Label5.Size = Label5Size
                Label5.Location = Label5Location
                TextBox2.Size = TextBox2Size
                TextBox2.Location = TextBox2Location
                Temp2 = Label5.Left + Label5.Width
                Label5.Text = "会员姓名："
                Label5.Left = TextBox2.Left - 2 - Label5.Width
                Label5.Visible = True
                TextBox2.Visible = True
                '屏幕显示调整
                If Me.Width <= 1100 Then
                    Label5.Left = Label16.Left
                    TextBox2.Left = Label5.Left + Label5.Width + 2
                End If

            Case "会员折扣"
                Label16.Visible = False
                TextBox1.Visible = False
                DateTimePicker1.Visible = False
                DateTimePicker2.Visible = False
                RadioButton1.Visible = False
                RadioButton2.Visible = False

                Label5.Size = Label5Size
                Label5.Location = Label5Location
                TextBox2.Size = TextBox2Size
                TextBox2.Location = TextBox2Location
                Temp3 = Label5.Left + Label5.Width
                Label5.Text = "会员折扣："
                Label5.Left = TextBox2.Left - 2 - Label5.Width
                Label5.Visible = True
                TextBox2.Visible = True
                '屏幕显示调整
                If Me.Width <= 1100 Then
                    Label5.Left = Label16.Left
                    TextBox2.Left = Label5.Left + Label5.Width + 2
                End If

            Case "会员电话"
                Label16.Visible = False
                TextBox1.Visible = False
                DateTimePicker1.Visible = False
                DateTimePicker2.Visible = False
                RadioButton1.Visible = False
                RadioButton2.Visible = False

                Label5.Size = Label5Size
                Label5.Location = Label5Location
                TextBox2.Size = TextBox2Size
                TextBox2.Location = TextBox2Location
                Temp4 = Label5.Left + Label5.Width
                Label5.Text = "会员电话："
                Label5.Left = TextBox2.Left - 2 - Label5.Width
                Label5.Visible = True
                TextBox2.Visible = True
                '屏幕显示调整
                If Me.Width <= 1100 Then
                    Label5.Left = Label16.Left
                    TextBox2.Left = Label5.Left + Label5.Width + 2
                End If

            Case "会员地址"
                Label16.Visible = False
                TextBox1.Visible = False
                DateTimePicker1.Visible = False
                DateTimePicker2.Visible = False
                RadioButton1.Visible = False
                RadioButton2.Visible = False

                ' The address case does not restore the recorded geometry. It places the caption
                ' 10 px after the combo box and stretches TextBox2 to end 5 px before Button5. For
                ' example, ComboBox1 at 200 and 100 wide puts Label5 at 310. With Label5 70 wide,
                ' TextBox2 starts at 382, and with Button5 at 800 it is 413 wide.
                Temp5 = TextBox2.Left + TextBox2.Width
                Label5.Text = "会员地址："
                Label5.Left = ComboBox1.Left + ComboBox1.Width + 10
                TextBox2.Left = Label5.Left + Label5.Width + 2
                TextBox2.Width = Button5.Left - 5 - TextBox2.Left
                Label5.Visible = True
                TextBox2.Visible = True

            Case "会员生日"
                Label16.Visible = False
                TextBox1.Visible = False
                DateTimePicker1.Visible = True
                DateTimePicker2.Visible = True
                RadioButton1.Visible = False
                RadioButton2.Visible = False

                ' The text boxes are hidden but still repositioned, because the date pickers copy
                ' TextBox1's and TextBox2's geometry. Label5 gets the range word "到" between the
                ' two pickers.
                Label5.Visible = False
                TextBox2.Visible = False
                Label5.Size = Label5Size
                Label5.Location = Label5Location
                TextBox2.Size = TextBox2Size
                TextBox2.Location = TextBox2Location
                Temp6 = Label5.Left + Label5.Width
                Label5.Text = "到"
                Label5.Left = TextBox2.Left - 2 - Label5.Width
                DateTimePicker1.Size = TextBox1.Size
                DateTimePicker1.Location = TextBox1.Location
                DateTimePicker2.Size = TextBox2.Size
                DateTimePicker2.Location = TextBox2.Location
                '屏幕显示调整
                If Me.Width <= 1100 Then
                    Label16.Left = ComboBox1.Left + ComboBox1.Width + 5
                    Label16.Visible = True
                    TextBox1.Left = Label16.Left + Label16.Width + 2
                    TextBox1.Width = TextBox2.Width
                    Label5.Left = TextBox1.Left + TextBox1.Width + 3
                    Label5.Visible = True
                    TextBox2.Left = Label5.Left + Label5.Width + 2
                    DateTimePicker1.Size = TextBox1.Size
                    DateTimePicker1.Location = TextBox1.Location
                    DateTimePicker2.Size = TextBox2.Size
                    DateTimePicker2.Location = TextBox2.Location
                End If

            ' A range query: Label16 and TextBox1 hold the lower bound, and Label5 ("到") and
            ' TextBox2 hold the upper bound.
            Case "会员积分"
                Label16.Visible = True
                TextBox1.Visible = True
                Label5.Visible = True
                TextBox2.Visible = True
                DateTimePicker1.Visible = False
                DateTimePicker2.Visible = False
                RadioButton1.Visible = False
                RadioButton2.Visible = False

                Label5.Size = Label5Size
                Label5.Location = Label5Location
                TextBox2.Size = TextBox2Size
                TextBox2.Location = TextBox2Location
                Temp7 = Label5.Left + Label5.Width
                Label5.Text = "到"
                Label5.Left = TextBox2.Left - 2 - Label5.Width

                '屏幕显示调整
                If Me.Width <= 1100 Then
                    Label16.Left = ComboBox1.Left + ComboBox1.Width + 5
                    Label16.Visible = True
                    TextBox1.Left = Label16.Left + Label16.Width + 2
                    TextBox1.Width = TextBox2.Width
                    Label5.Left = TextBox1.Left + TextBox1.Width + 3
                    Label5.Visible = True
                    TextBox2.Left = Label5.Left + Label5.Width + 2
                End If

            ' The two radio buttons are right-aligned before Button5 with 10 px gaps, on Label5's
            ' row, and RadioButton1 is selected by default. With Button5 at 800 and each button 40
            ' wide, RadioButton2 is at 750 and RadioButton1 at 700.
            Case "会员性别"
                Label16.Visible = False
                TextBox1.Visible = False
                DateTimePicker1.Visible = False
                DateTimePicker2.Visible = False
                RadioButton1.Visible = True
                RadioButton2.Visible = True

                Label5.Visible = False
                TextBox2.Visible = False
                RadioButton1.Text = "男"
                RadioButton2.Text = "女"
                RadioButton1.Checked = True
                RadioButton1.Top = Label5.Top
                RadioButton2.Top = Label5.Top
                RadioButton2.Left = Button5.Left - 10 - RadioButton2.Width
                RadioButton1.Left = RadioButton2.Left - 10 - RadioButton1.Width
            ' Hides every extra input, so only the combo box and Button5 remain for this query
            ' type.
            Case "全部会员"
                Label16.Visible = False
                TextBox1.Visible = False
                DateTimePicker1.Visible = False
                DateTimePicker2.Visible = False
                RadioButton1.Visible = False
                RadioButton2.Visible = False

                Label5.Visible = False
                TextBox2.Visible = False
        End Select
    End Sub
    '取得会员折扣比例
    Private Function GetMemberDis(ByVal p As String) As String
        Dim RS As DataSet
        Dim TempStr As String
        Dim SelectStr As String
        Dim Temp1 As Decimal
        ' The return type is String, so this 0 becomes "0". That is what the caller receives when
        ' the query or the conversion throws.
        GetMemberDis = 0
        ' The member's level discount is reached by joining member_Info to member_level on
        ' memberLevelID. Single quotes in p are doubled so they stay inside the string literal.
        SelectStr = "select [member_level.Discount] from member_Info, member_level where member_Info.memberLevelID=member_level.memberLevelID and memberID='" & Replace(p, "'", "''") & "'"
        TempStr = "PICI"
        Try
            RS = FIni_DB_Select(SelectStr, TempStr)
            ' No matching member, or a null discount, yields 1. Otherwise the value is formatted
            ' with two decimals, so 0.9 becomes "0.90".
            If RS.Tables(TempStr).Rows.Count > 0 Then
                If IsDBNull(RS.Tables(TempStr).Rows(0).Item(0)) Then
                    GetMemberDis = "1"
                Else
                    SelectStr = RS.Tables(TempStr).Rows(0).Item(0)
                    ' A discount that CDec cannot convert throws, which skips the Dispose calls
                    ' and ends in the error box with "0" returned.
                    Temp1 = CDec(SelectStr)
                    GetMemberDis = Temp1.ToString("F2")
                End If
            Else
                GetMemberDis = 1
            End If
            RS.Clear()
            RS.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Function
    '获取会员信息
    Private Sub GetMemberInfo(ByVal p As String)
        Dim RS As DataSet
        Dim TempStr As String
        Dim SelectStr As String
        Dim Temp1 As Decimal
        ' The selected column order sets the item indexes below: 0 birthday, 1 sex, 2 ID card, 3
        ' mobile, 4 address, 5 age, 6 email, 7 balance.
        SelectStr = "select [birthday], [Sex], [ID_Card], [Mobile], [Address], [Age], [Email], [balance] from member_Info where  memberID='" & Replace(p, "'", "''") & "'"
        TempStr = "PICI"
        Try
            RS = FIni_DB_Select(SelectStr, TempStr)
            If RS.Tables(TempStr).Rows.Count > 0 Then
                '会员生日
                Dim TempBirth As String = RS.Tables(TempStr).Rows(0).Item(0).ToString.Trim
                ' A blank birthday clears the label. Otherwise the value goes through CDate and is
                ' shown as year年month月day日 with two-digit month and day, for example 1990年03月05日.
                If TempBirth = "" Then
                    Label10.Text = ""
                Else
                    Dim TempDate1 As Date = CDate(TempBirth)
                    Label10.Text = TempDate1.ToString("yyyy年MM月dd日")
                End If
                Label24.Text = RS.Tables(TempStr).Rows(0).Item(1).ToString.Trim
                Label26.Text = RS.Tables(TempStr).Rows(0).Item(2).ToString.Trim
                Label21.Text = RS.Tables(TempStr).Rows(0).Item(3).ToString.Trim
                Label22.Text = RS.Tables(TempStr).Rows(0).Item(4).ToString.Trim
                Label23.Text = RS.Tables(TempStr).Rows(0).Item(5).ToString.Trim
                Label28.Text = RS.Tables(TempStr).Rows(0).Item(6).ToString.Trim
                ' The balance is converted last. An empty or non-numeric value throws here after
                ' the other labels are already filled, and those values stay on screen behind the
                ' error box.
                Temp1 = CDec(RS.Tables(TempStr).Rows(0).Item(7).ToString.Trim)
                Label30.Text = Temp1.ToString("F2")
            Else
                ' An unknown member ID blanks every detail label, so nothing from the previously
                ' shown member remains.
                Label10.Text = ""
                Label24.Text = ""
                Label26.Text = ""
                Label21.Text = ""
                Label22.Text = ""
                Label23.Text = ""
                Label28.Text = ""
                Label30.Text = ""
            End If
            RS.Clear()
            RS.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub
    '获取会员消费信息
    Private Sub GetMemberSellInfo(ByVal p As String)
        Dim RS As DataSet
        Dim TempStr As String
        Dim SelectStr As String
        Dim I1 As Integer
        Dim Temp1 As String
        Dim tempTableName As String
        tempTableName = "sell_"
        ' Sales are read from a per-month table named "sell_" plus the current year and month as
        ' six digits. Only the current month's purchases can appear in the grid.
        Dim NowDate_Mon As Date = Now
        '是否是售出过的月表
        Dim TempMon As String = tempTableName & NowDate_Mon.ToString("yyyyMM")
        ' When this month's table does not exist, the grid is cleared and the method returns.
        If Not FIni_IsExists(TempMon) Then
            MySuperDataView2.ClearMydataview()
            Exit Sub
        End If
        ' The thirteen selected fields feed grid columns 1 to 12 in order. Remark (11) and
        ' CashType (12) compete for grid column 12.
        SelectStr = "select [GoodID], [GoodName], [TypeName], [OldPrice], [Discount], [OutNumber], [Unit], [AllSellPrice], [OutDateTime], [MemberPoint], [EmployeeName], [Remark], [CashType] from " & TempMon & " where  MemberID='" & Replace(p, "'", "''") & "'"
        TempStr = "PICI"
        Try
            With MySuperDataView2
                ' The grid is emptied before the query, so a member with no rows this month shows
                ' an empty list.
                .ClearMydataview()
                RS = FIni_DB_Select(SelectStr, TempStr)
                If RS.Tables(TempStr).Rows.Count > 0 Then
                    I1 = 0
                    For I1 = 0 To RS.Tables(TempStr).Rows.Count - 1
                        Temp1 = I1 + 1
                        ' A 13-cell row is added before its cells are set. Grid row I1 mirrors
                        ' DataSet row I1, and column 0 gets the 1-based serial, I1 + 1.
                        .addNewRow = 13
                        .setUnitValue_TextBox(0, I1) = Temp1
                        .setUnitValue_TextBox(1, I1) = RS.Tables(TempStr).Rows(I1).Item(0).ToString.Trim
                        .setUnitValue_TextBox(2, I1) = RS.Tables(TempStr).Rows(I1).Item(1).ToString.Trim
                        .setUnitValue_TextBox(3, I1) = RS.Tables(TempStr).Rows(I1).Item(2).ToString.Trim
                        .setUnitValue_TextBox(4, I1) = RS.Tables(TempStr).Rows(I1).Item(3).ToString.Trim
                        .setUnitValue_TextBox(5, I1) = RS.Tables(TempStr).Rows(I1).Item(4).ToString.Trim
                        .setUnitValue_TextBox(6, I1) = RS.Tables(TempStr).Rows(I1).Item(5).ToString.Trim
                        .setUnitValue_TextBox(7, I1) = RS.Tables(TempStr).Rows(I1).Item(6).ToString.Trim
                        .setUnitValue_TextBox(8, I1) = RS.Tables(TempStr).Rows(I1).Item(7).ToString.Trim
                        .setUnitValue_TextBox(9, I1) = RS.Tables(TempStr).Rows(I1).Item(8).ToString.Trim
                        .setUnitValue_TextBox(10, I1) = RS.Tables(TempStr).Rows(I1).Item(9).ToString.Trim
                        .setUnitValue_TextBox(11, I1) = RS.Tables(TempStr).Rows(I1).Item(10).ToString.Trim
                        ' A non-empty remark wins and is shown bracketed in orange-red. Otherwise
                        ' a non-null payment type is shown bracketed in green, and otherwise the
                        ' cell stays empty.
                        If IsDBNull(RS.Tables(TempStr).Rows(I1).Item(11)) Or RS.Tables(TempStr).Rows(I1).Item(11).ToString.Trim = "" Then
                            '取付款类型
                            If IsDBNull(RS.Tables(TempStr).Rows(I1).Item(12)) Then
                                .setUnitValue_TextBox(12, I1) = ""
                            Else
                                .setUnitValue_TextBox(12, I1) = "【" & RS.Tables(TempStr).Rows(I1).Item(12).ToString.Trim & "】"
                                .SetCellForeColor(12, I1) = Color.Green
                            End If
                        Else
                            .setUnitValue_TextBox(12, I1) = "【" & RS.Tables(TempStr).Rows(I1).Item(11).ToString.Trim & "】"
                            .SetCellForeColor(12, I1) = Color.FromArgb(255, 77, 0)
                        End If
                    Next I1
                    ' The header refresh happens only when at least one row was added.
                    .updateHead()
                End If
                RS.Clear()
                RS.Dispose()
            End With
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

    End Sub
End Class

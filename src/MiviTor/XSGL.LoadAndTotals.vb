' Sets up the XSGL sales screen and keeps its running totals. On load it lays out the header, the
' 14-column sale grid and the bottom panel from the main window's size, and puts the non-member
' discount into pubMemDiscount. Typing in TextBox1 looks up a member and replaces pubMemberID,
' name, level and discount, which InsertToOne later reads when it prices a product row taken from
' a DataSet. Three flags, nFlg_A, nFlg_B and nFlg_C, choose which of MySuperDataView1, myDV2 and
' myDV3 the total, count and original-price helpers read; the first flag equal to 0 wins. Every
' helper leaves the grid's last row out of its sums.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class XSGL
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel_XSHead As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Bounds copied onto the form in XSGL_Load without any check, so whatever they hold when the
    ''' form loads decides its position and size.
    ''' </summary>
    Private myTop As Integer
    Private myLeft As Integer
    Private myWidth As Integer
    Private myHeight As Integer
    ''' <summary>
    ''' Member state that SelectMemberInfo sets together when a member row is found. It is reset to
    ''' empty, along with the non-member discount, when no member is found or when TextBox1's text
    ''' is rejected.
    ''' </summary>
    Public pubMemberID As String = ""
    Public pubMemName As String = ""
    Public pubMemType As String
    ''' <summary>
    ''' Multiplier that InsertToOne applies to the plate price when a product's stored discount is
    ''' exactly 1. For example, 0.85 turns a 200.00 plate price into 170.00 before MIni_GetDecimal
    ''' is applied.
    ''' </summary>
    Public pubMemDiscount As Single

    ''' <summary>
    ''' Member ID held for the second and third lists. SelectMemberInfo writes the one that matches
    ''' the active flag, and the first list's ID goes to stMID_A.
    ''' </summary>
    Private stMID_B As String
    Private stMID_C As String

    ''' <summary>
    ''' Position passed to every myMsgBoxError call in this file.
    ''' </summary>
    Private nTop As Single
    Private nLeft As Single

    Private myDataSet As DataSet

    Private Sub XSGL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The form stays hidden while its geometry and grids are built.
        Me.Visible = False

        Me.PictureBox4.BackgroundImageLayout = ImageLayout.Zoom
        Me.PictureBox9.BackgroundImageLayout = ImageLayout.Zoom
        Me.PictureBox10.BackgroundImageLayout = ImageLayout.Zoom

        ' These starting values make the first list (MySuperDataView1) active, because the total,
        ' count and member-ID dispatchers test nFlg_A first and take the first flag equal to 0.
        nFlg_A = 0
        nFlg_B = 1
        nFlg_C = 1
        Dim tt1, tt2, tt3 As Integer
        With Me
            .Top = myTop
            .Left = myLeft
            .Width = myWidth
            .Height = myHeight
            ' KeyPreview lets the form see keystrokes before the focused control does.
            .KeyPreview = True
        End With
        Me.MdiParent = Main

        ' The header and grid take the main panel's width, and the grid height is what is left
        ' after the header and the bottom panel.
        Panel_XSHead.Width = Main.Panel1.Width

        ' 打开客显
        If Ini_CustomerMonitor_Flg = 0 Then
            ' When the flag is 0, the display port is opened, run through ComIni and
            ' Com_AllCLose_Light, and closed again, so it is not held open between uses;
            ' InsertToOne repeats the same open, write, close pattern.
            ComOpen(Ini_CustomerMonitor_Name, Ini_CustomerMonitor_BTL)
            ComIni()
            Com_AllCLose_Light()
            ComClose()
        End If

        ' 初始化销售商品列表
        With MySuperDataView1
            .Width = Panel_XSHead.Width
            .Height = Main.Panel1.Height - Panel_XSHead.Height - Panel5.Height

            ' Fourteen text columns with indexes 0 to 13. The helpers below address them by index:
            ' 6 plate price, 7 discount, 8 unit price, 9 quantity, 11 line total, 12 remark, 13
            ' points marker.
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

            .SetHead(0, 40)     ' 序号
            .SetHead(1, 100)    ' 商品编号
            .SetHead(2, 0)      ' 商品名称
            .SetHead(3, 60)     ' 类型
            .SetHead(4, 60)     ' 颜色
            .SetHead(5, 60)     ' 尺码
            .SetHead(6, 0)      ' 铭牌价格
            .SetHead(7, 80)      ' 折扣
            .SetHead(8, 0)      ' 售出单价
            .SetHead(9, 80)      ' 数量
            .SetHead(10, 0)     ' 销售人员
            .SetHead(11, 0)     '合计金额
            .SetHead(12, 0)    ' 备注
            .SetHead(13, 35)    ' 积分

            .setRowReadOnly(0) = True
            '
            '  调整列只读的问题。
            '
            .setColumnsReadOnly(0) = True
            ' Every column index from 0 to 13 is set read-only, so the cell contents come from
            ' code such as InsertToOne through setUnitValue_TextBox.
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

            ' Even rows get a light blue, and columns 8, 9 and 11 (unit price, quantity, line
            ' total) share a pink highlight.
            .SetEvenColor = Color.FromArgb(204, 218, 255)
            .SetColumnColor(8) = Color.FromArgb(255, 179, 236)
            .SetColumnColor(9) = Color.FromArgb(255, 179, 236)
            .SetColumnColor(11) = Color.FromArgb(255, 179, 236)
        End With

        ' The bottom panel sits directly under the grid at full grid width, and everything placed
        ' below is measured from that width.
        Panel5.Top = MySuperDataView1.Top + MySuperDataView1.Height
        Panel5.Left = 0
        Panel5.Width = MySuperDataView1.Width

        ' The left block is 40% of the panel less 2 px; a 1000 px panel gives Label8 398 px.
        ' TextBox2 gets that width less Button9 and 5 px, so the button fits after a 3 px gap.
        Label8.Width = Panel5.Width * 0.4 - 2
        Label8.Left = 0
        TextBox2.Left = 0
        TextBox2.Width = Label8.Width - Button9.Width - 3 - 2
        Button9.Left = TextBox2.Left + TextBox2.Width + 3
        Label7.Width = Label8.Width - Label6.Width - 2
        Label7.Left = Label6.Left + Label6.Width

        '布置快权限促销按键
        ' 重要提示！
        ' 这些按扭布置，一定要先计算各种长度（宽度），不要在下面变动。很容易越好越偏。
        Panel5.Controls.Add(Button1)
        ' Adding Button1 to Panel5 makes its Left relative to Panel5. The buttons form two columns
        ' around the panel centre: with a 1000 px panel and 100 px buttons, the left column starts
        ' at 397 and the right at 503, leaving a 6 px gap. Buttons 3, 4 and 5 reuse the left x,
        ' and 6, 7 and 8 reuse the right x.
        Button1.Left = Panel5.Width / 2 - Button1.Width - 3

        Button2.Left = Button1.Left + Button1.Width + 6

        Button3.Left = Button1.Left

        Button6.Left = Button1.Left + Button1.Width + 6


        Button4.Left = Button1.Left

        Button7.Left = Button1.Left + Button1.Width + 6

        Button5.Left = Button1.Left

        Button8.Left = Button1.Left + Button1.Width + 6

        Panel6.Left = Button8.Left + Button1.Width + 16
        Panel6.Width = Label8.Width
        ' Top and left margins for the left block: Label6, TextBox2 and Label8 stack at x = 10
        ' with 8 px between them.
        tt1 = 5
        tt2 = 10
        Label6.Top = tt1
        Label6.Left = tt2


        Label7.Top = Label6.Top
        Label7.Left = Label6.Left + Label6.Width

        With TextBox2
            .Top = Label6.Top + Label6.Height + 8
            .Left = tt2
        End With

        With Button9
            .Top = TextBox2.Top
            .Left = TextBox2.Left + TextBox2.Width + 3
        End With


        With Label8
            .Top = TextBox2.Top + TextBox2.Height + 8
            .Left = tt2
        End With

        ' Panel6 sits flush right with an 8 px margin and is 10 px shorter than Panel5. This Left
        ' replaces the one assigned earlier.
        With Panel6
            .Top = tt1
            .Left = Panel5.Width - 8 - Panel6.Width
            .Height = Panel5.Height - 10
        End With

        '
        '  设置Label9和label10的位置
        '

        tt3 = (Panel6.Height - (Label11.Height + Label10.Height)) / 3

        ' tt3 splits Panel6's spare height into three equal gaps above, between and below the two
        ' label rows; a height of 90 with labels of 20 and 25 gives 15. Label9 fills the rest of
        ' the first row, and Label10 spans both columns of the second.
        With Label11
            .Top = tt3
            .Left = 3
        End With

        With Label9
            .Top = tt3
            .Left = Label11.Left + Label11.Width

            .Height = Label11.Height
            .Width = Panel6.Width - (6 + Label11.Width)

        End With

        With Label10
            .Top = Label11.Top + Label11.Height + tt3
            .Left = 3

            .Width = Label11.Width + Label9.Width
        End With

        '
        '   初始化销售单，促销单，赠品单
        '
        Me.Select()
        ' Focus starts in TextBox2. The list setup calls run before the non-member discount is
        ' read, and that discount is in place before InsertToOne can price any row.
        TextBox2.Select()

        Call MyDataView2_Ini()

        Call MyDataView3_Ini()

        Call Form_Ini()

        pubMemDiscount = NoMemberDiscount()

        ' When the centred button columns would start left of Button9's right edge, for example on
        ' a narrow main window, setKJButtonNotView is called.
        If Button1.Left < Button9.Left + Button9.Width Then
            setKJButtonNotView()
        End If

        ToolTip_Ini()

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TextBox2.Text = CStr(Panel5.Left) + "==" + CStr(Panel5.Top)
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim sTime As String, varDay As Date, sWeek As String
        ' Label8 shows the date and time in yyyy-MM-dd HH:mm:ss form, three spaces, then the
        ' weekday text MIni_GetWeekDays returns for the DayOfWeek number passed as a string (0 for
        ' Sunday through 6 for Saturday).
        sTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
        varDay = Now()
        sWeek = sTime + "   " + MIni_GetWeekDays(CStr(varDay.DayOfWeek))
        Me.Label8.Text = sWeek
    End Sub

    '
    '  显示会员信息
    '
    Private Sub ShowMemberInfo()

        ' Shows labels 14 to 21 together; SelectMemberInfo fills 15, 17, 19 and 21 before calling
        ' this.
        Me.Label14.Visible = True
        Me.Label15.Visible = True

        Me.Label16.Visible = True
        Me.Label17.Visible = True
        Me.Label18.Visible = True
        Me.Label19.Visible = True
        Me.Label20.Visible = True
        Me.Label21.Visible = True

    End Sub
    '  不显示会员信息
    Private Sub noShowMemberInfo()
        ' Hides the same eight labels and blanks the four that hold member data, so a later
        ' ShowMemberInfo cannot show a previous member's values unless they are filled again.
        Me.Label14.Visible = False
        Me.Label15.Visible = False
        Me.Label16.Visible = False
        Me.Label17.Visible = False
        Me.Label18.Visible = False
        Me.Label19.Visible = False
        Me.Label20.Visible = False
        Me.Label21.Visible = False
        Me.Label15.Text = ""
        Me.Label17.Text = ""
        Me.Label19.Text = ""

        Me.Label21.Text = ""

    End Sub

    '
    ' 取出非会员的折扣并返回
    '
    Private Function NoMemberDiscount() As Single
        Dim myDataSet_Sysinfo As DataSet
        Dim sqlstr As String
        Dim currTable As String

        Dim tempfloat As Single

        ' 1 is the fallback. It stays when there is no non-member row, and it is what the Catch
        ' returns, for instance when the stored value is null and CStr fails.
        tempfloat = 1

        sqlstr = "select Discount from  member_level  where memberLevelName='非会员'"
        currTable = "INFO"

        Try
            myDataSet_Sysinfo = FIni_DB_Select(sqlstr, currTable)

            If myDataSet_Sysinfo.Tables(currTable).Rows.Count > 0 Then
                Dim str1 As String
                ' The value goes through text before CSng, so a stored 0.95 yields 0.95; a
                ' non-numeric value throws and ends in the Catch.
                str1 = CStr(myDataSet_Sysinfo.Tables(currTable).Rows(0)(0))
                tempfloat = CSng(str1)
            Else
                tempfloat = 1
            End If

            ' The dataset is released only on the success path.
            myDataSet_Sysinfo.Clear()
            myDataSet_Sysinfo.Dispose()

        Catch s As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Return tempfloat
        End Try

        NoMemberDiscount = tempfloat

    End Function

    Private Sub SelectMemberInfo(ByVal p As String)

        Dim myDataSet_Sysinfo As DataSet
        Dim sqlstr As String
        Dim currTable As String

        ' Apostrophes in p are doubled so they stay inside the quoted literal. The result columns
        ' by index are 0 name, 1 level name, 2 sex, 3 address, 4 level discount; the label
        ' assignments below follow these indexes, not the label order.
        sqlstr = "select [memberName], [a.memberLevelName], [Sex], [Address], [a.Discount] from  member_Info, member_level as a where member_info.memberLevelID = a.memberLevelID and  member_Info.memberID='" & Replace(p, "'", "''") & "'"
        currTable = "INFO"

        Try
            myDataSet_Sysinfo = FIni_DB_Select(sqlstr, currTable)

            If myDataSet_Sysinfo.Tables(currTable).Rows.Count > 0 Then
                ' When a member is found, the member fields and the discount come from the first
                ' row. A level discount of 0.9 makes pubMemDiscount 0.9 for every later
                ' InsertToOne.
                pubMemberID = p
                Me.Label15.Text = CStr(myDataSet_Sysinfo.Tables(currTable).Rows(0)(0))
                pubMemName = Me.Label15.Text.Trim()

                Me.Label17.Text = CStr(myDataSet_Sysinfo.Tables(currTable).Rows(0)(2))

                Me.Label19.Text = CStr(myDataSet_Sysinfo.Tables(currTable).Rows(0)(1))
                pubMemType = Me.Label19.Text.Trim()

                Me.Label21.Text = CStr(myDataSet_Sysinfo.Tables(currTable).Rows(0)(3))

                Dim str1 As String
                Dim memdiscount As Single
                str1 = CStr(myDataSet_Sysinfo.Tables(currTable).Rows(0)(4))
                memdiscount = CSng(str1)
                pubMemDiscount = memdiscount

                ShowMemberInfo()
                Me.PictureBox19.Visible = True

            Else
                ' When no member is found, the state falls back to the non-member values, as
                ' TextBox1_TextChanged does when the text is rejected.
                pubMemberID = ""
                pubMemName = ""
                pubMemType = ""
                pubMemDiscount = NoMemberDiscount()
                noShowMemberInfo()
                Me.PictureBox19.Visible = False
            End If

            ' Records the resulting ID, which is empty when no member matched, against the active
            ' list, testing the flags in the same A, B, C order as the total helpers.
            If nFlg_A = 0 Then
                stMID_A = pubMemberID
            ElseIf nFlg_B = 0 Then
                stMID_B = pubMemberID
            ElseIf nFlg_C = 0 Then
                stMID_C = pubMemberID
            End If

            myDataSet_Sysinfo.Clear()
            myDataSet_Sysinfo.Dispose()

        Catch s As Exception
            ' If a failure happens partway, fields already set above keep their new values and the
            ' dataset is not released.
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Exit Sub
        End Try
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

        ' A lookup runs on every text change. When MIni_CheckStr rejects the text, the sale goes on
        ' without a member, as when the lookup finds none.
        If MIni_CheckStr(TextBox1.Text.Trim(), 10) = True Then
            SelectMemberInfo(TextBox1.Text.Trim())
        Else
            ' Unlike the not-found path in SelectMemberInfo, this branch leaves stMID_A, stMID_B
            ' and stMID_C unchanged.
            pubMemberID = ""
            pubMemName = ""
            pubMemType = ""
            pubMemDiscount = NoMemberDiscount()
            noShowMemberInfo()
            Me.PictureBox19.Visible = False
        End If

    End Sub

    '
    '   根据商品编号获得批次号信息
    '
    Private Function GetPiCiID(ByVal p As String) As String

        Dim myDataSet_GOODSTOCK As DataSet
        Dim tempstr As String
        Dim sqlstr As String
        Dim currtable As String

        currtable = "SYXX"

        Dim piciname As String
        piciname = ""

        Try

            '现在就查询所有的数据，不考虑权限的问题
            '

            sqlstr = "select BlockName " & " from goodStock  where GoodID='" & Replace(p, "'", "''") & "'"

            ' Only the first row's BlockName is used; with no ORDER BY, the database decides which
            ' row that is when a product has several stock rows. No rows, or any failure, returns
            ' an empty string, and a failure shows the error box first.
            myDataSet_GOODSTOCK = FIni_DB_Select(sqlstr, currtable)

            If myDataSet_GOODSTOCK.Tables(currtable).Rows.Count <= 0 Then
                piciname = ""
            Else
                piciname = CStr(myDataSet_GOODSTOCK.Tables(currtable).Rows(0)(0))
            End If

            GetPiCiID = piciname

        Catch s As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            GetPiCiID = piciname
            Exit Function
        End Try

    End Function

    '
    '   获取当前销售合计金额
    '
    Private Function GetSellPrice() As Decimal

        Dim tempPrice As Decimal

        tempPrice = CDec(0)

        ' Sums column 11 of the active list; when no flag is 0, the result stays 0.
        If nFlg_A = 0 Then
            tempPrice = GetSellPriceOne()
        ElseIf nFlg_B = 0 Then
            tempPrice = GetSellPriceTwo()
        ElseIf nFlg_C = 0 Then
            tempPrice = GetSellPriceThree()
        End If

        Return tempPrice
    End Function

    '
    '   获取当前的一般销售的合计金额
    '
    Private Function GetSellPriceOne() As Decimal

        Dim i, j As Integer
        Dim tempPrice As Decimal
        Dim tempString As String

        Dim value_unit As Decimal

        tempPrice = CDec(0)
        j = 0
        i = 0
        ' The last grid row is never summed. Fewer than two rows means no sale lines and a total
        ' of 0, and the loop stops at GetRowsNumber - 2; four rows with line totals 10.00, 20.50
        ' and 5.00 give 35.50. A cell that CDec cannot parse raises an exception to the caller.
        If MySuperDataView1.GetRowsNumber < 2 Then
            GetSellPriceOne = CDec(0)
            Exit Function

        End If

        For i = 0 To MySuperDataView1.GetRowsNumber - 2
            tempString = MySuperDataView1.setUnitValue_TextBox(11, i)
            value_unit = CDec(tempString)
            tempPrice = tempPrice + value_unit
        Next

        Return tempPrice

    End Function

    '
    '   获取当前的促销的合计金额
    '
    Private Function GetSellPriceTwo() As Decimal
        Dim i, j As Integer
        Dim tempPrice As Decimal
        Dim tempString As String

        Dim value_unit As Decimal

        tempPrice = CDec(0)

        ' Same rule as GetSellPriceOne, applied to myDV2.
        If myDV2.GetRowsNumber < 2 Then
            GetSellPriceTwo = CDec(0)
            Exit Function

        End If

        j = 0
        i = 0
        For i = 0 To myDV2.GetRowsNumber - 2
            tempString = myDV2.setUnitValue_TextBox(11, i)
            value_unit = CDec(tempString)
            tempPrice = tempPrice + value_unit
        Next

        Return tempPrice
    End Function

    '
    '   获取当前的赠送的合计金额
    '
    Private Function GetSellPriceThree() As Decimal
        Dim i, j As Integer
        Dim tempPrice As Decimal
        Dim tempString As String

        Dim value_unit As Decimal

        tempPrice = CDec(0)

        ' Same rule as GetSellPriceOne, applied to myDV3.
        If myDV3.GetRowsNumber < 2 Then
            GetSellPriceThree = CDec(0)
            Exit Function

        End If

        j = 0
        i = 0
        For i = 0 To myDV3.GetRowsNumber - 2
            tempString = myDV3.setUnitValue_TextBox(11, i)
            value_unit = CDec(tempString)
            tempPrice = tempPrice + value_unit
        Next

        Return tempPrice
    End Function

    '
    '   获取当前消费的数量
    '
    Private Function GetSellNum() As Integer

        Dim tempNum As Integer

        tempNum = 0
        ' Dispatches in the same flag order as GetSellPrice and returns 0 when no list is active.
        If nFlg_A = 0 Then
            tempNum = GetSellNumOne()
        ElseIf nFlg_B = 0 Then
            tempNum = GetSellNumTwo()
        ElseIf nFlg_C = 0 Then
            tempNum = GetSellNumThree()

        End If

        Return tempNum
    End Function

    '
    '   获取销售产品总数
    '
    Private Function GetSellNumOne() As Integer

        Dim tempNum As Integer
        Dim tempPrice As Decimal
        Dim i, j As Integer
        Dim tempString As String
        Dim value_unit As Integer
        tempNum = 0

        ' Adds the quantity column (9) of every row but the last, so quantities 1, 3 and 2 give 6.
        ' CInt rounds decimal text to an integer and throws on non-numeric text.
        If MySuperDataView1.GetRowsNumber < 2 Then
            GetSellNumOne = 0
            Exit Function

        End If

        j = 0
        i = 0
        For i = 0 To MySuperDataView1.GetRowsNumber - 2
            tempString = MySuperDataView1.setUnitValue_TextBox(9, i)


            value_unit = CInt(tempString)
            tempNum = tempNum + value_unit
        Next
        Return tempNum

    End Function
    '
    '   获取促销品总数
    '
    Private Function GetSellNumTwo() As Integer
        Dim tempNum As Integer
        Dim tempPrice As Decimal
        Dim i, j As Integer
        Dim tempString As String
        Dim value_unit As Integer
        tempNum = 0

        ' Same rule as GetSellNumOne, applied to myDV2.
        If myDV2.GetRowsNumber < 2 Then
            GetSellNumTwo = 0
            Exit Function
        End If

        j = 0
        i = 0
        For i = 0 To myDV2.GetRowsNumber - 2
            tempString = myDV2.setUnitValue_TextBox(9, i)
            value_unit = CInt(tempString)
            tempNum = tempNum + value_unit
        Next
        Return tempNum

    End Function
    '
    '   获取赠送品总数
    '
    Private Function GetSellNumThree() As Integer
        Dim tempNum As Integer
        Dim tempPrice As Decimal
        Dim i, j As Integer
        Dim tempString As String
        Dim value_unit As Integer
        tempNum = 0

        ' Same rule as GetSellNumOne, applied to myDV3.
        If myDV3.GetRowsNumber < 2 Then
            GetSellNumThree = 0
            Exit Function
        End If

        j = 0
        i = 0
        For i = 0 To myDV3.GetRowsNumber - 2
            tempString = myDV3.setUnitValue_TextBox(9, i)
            value_unit = CInt(tempString)
            tempNum = tempNum + value_unit
        Next
        Return tempNum
    End Function

    '
    '  获得原价合计
    '
    Private Function GetOldSellPrice() As Decimal
        Dim mydecimal As Decimal
        mydecimal = CDec(0)
        ' Same A, B, C selection; the result is the pre-discount value of the active list.
        If nFlg_A = 0 Then
            mydecimal = GetOldSellPriceOne()
        ElseIf nFlg_B = 0 Then
            mydecimal = GetOldSellPriceTwo()
        ElseIf nFlg_C = 0 Then
            mydecimal = GetOldSellPriceThree()
        End If

        Return mydecimal

    End Function
    '
    '   获得一般销售的原价合计
    '
    Private Function GetOldSellPriceOne() As Decimal
        Dim i, j As Integer
        Dim myPrice As Decimal
        Dim value_price As Decimal
        Dim value_Num As Integer
        Dim tempString As String
        Dim tempstr As String

        myPrice = CDec(0)
        j = 0
        i = 0
        ' Each row adds plate price (column 6) times quantity (column 9), ignoring discounts and
        ' manual prices; 199.00 × 2 plus 59.90 × 1 gives 457.90. Rows whose prices were zeroed as
        ' no-points items still count here at plate price.
        If MySuperDataView1.GetRowsNumber < 2 Then
            GetOldSellPriceOne = CDec(0)
            Exit Function

        End If

        For i = 0 To MySuperDataView1.GetRowsNumber - 2
            tempstr = MySuperDataView1.setUnitValue_TextBox(6, i)
            value_price = CDec(tempstr)
            tempstr = MySuperDataView1.setUnitValue_TextBox(9, i)
            value_Num = CInt(tempstr)
            myPrice = value_Num * value_price + myPrice
        Next

        Return myPrice


    End Function

    '
    '   获得促销的原价合计
    '
    Private Function GetOldSellPriceTwo() As Decimal
        Dim i, j As Integer
        Dim myPrice As Decimal
        Dim value_price As Decimal
        Dim value_Num As Integer
        Dim tempString As String
        Dim tempstr As String

        myPrice = CDec(0)
        j = 0
        i = 0
        ' Same calculation as GetOldSellPriceOne, applied to myDV2.
        If myDV2.GetRowsNumber < 2 Then
            GetOldSellPriceTwo = CDec(0)
            Exit Function

        End If

        For i = 0 To myDV2.GetRowsNumber - 2
            tempstr = myDV2.setUnitValue_TextBox(6, i)
            value_price = CDec(tempstr)
            tempstr = myDV2.setUnitValue_TextBox(9, i)
            value_Num = CInt(tempstr)
            myPrice = value_Num * value_price + myPrice
        Next

        Return myPrice

    End Function

    '
    '   获得赠送的原价合计
    '
    Private Function GetOldSellPriceThree() As Decimal
        Dim i, j As Integer
        Dim myPrice As Decimal
        Dim value_price As Decimal
        Dim value_Num As Integer
        Dim tempString As String
        Dim tempstr As String

        myPrice = CDec(0)
        j = 0
        i = 0
        ' Same calculation as GetOldSellPriceOne, applied to myDV3.
        If myDV3.GetRowsNumber < 2 Then
            GetOldSellPriceThree = CDec(0)
            Exit Function

        End If

        For i = 0 To myDV3.GetRowsNumber - 2
            tempstr = myDV3.setUnitValue_TextBox(6, i)
            value_price = CDec(tempstr)
            tempstr = myDV3.setUnitValue_TextBox(9, i)
            value_Num = CInt(tempstr)
            myPrice = value_Num * value_price + myPrice
        Next

        Return myPrice

    End Function

    '
    '   判断该商品是否计算积分。
    '   如果包含赠品或特价，不计算积分
    Private Function CheckIsJiFen(ByVal p As String) As Boolean
        CheckIsJiFen = False
        Dim InStr1 As Integer
        Dim InStr2 As Integer

        ' InStr is 1-based and returns 0 when the text is absent, so any occurrence of either
        ' marker word makes the result False; an empty remark gives True.
        InStr1 = InStr(p, "赠品")
        InStr2 = InStr(p, "特价")

        If InStr1 > 0 Or InStr2 > 0 Then
            CheckIsJiFen = False
        Else

            CheckIsJiFen = True
        End If

    End Function

    '
    '   添加单个产品到销售列表中。
    '   Name  是处于哪个销售单。 值为 MyDataSet1的table的默认项：mytable1,mytable2，mytable3
    Private Sub InsertToOne(ByVal myDataSet As DataSet, ByVal name As String)
        '在销售表
        Dim tmp_int As Integer
        ' The row index is read before addNewRow is set, so with N rows the data goes to index N-1
        ' and column 0 gets the sequence number N.
        tmp_int = MySuperDataView1.GetRowsNumber - 1

        MySuperDataView1.addNewRow = 13

        MySuperDataView1.setUnitValue_TextBox(0, tmp_int) = CStr(tmp_int + 1)
        ' Only row 0 of the named table is read, in this order: 0 ID, 1 name, 2 type, 3 color, 4
        ' size, 5 plate price, 6 discount, 7 stored sale price, 8 remark.
        MySuperDataView1.setUnitValue_TextBox(1, tmp_int) = myDataSet.Tables(name).Rows(0).Item(0).ToString.Trim             '商品编号     
        MySuperDataView1.setUnitValue_TextBox(2, tmp_int) = myDataSet.Tables(name).Rows(0).Item(1).ToString.Trim           '商品名称     
        MySuperDataView1.setUnitValue_TextBox(3, tmp_int) = myDataSet.Tables(name).Rows(0).Item(2).ToString.Trim     '类型
        MySuperDataView1.setUnitValue_TextBox(4, tmp_int) = myDataSet.Tables(name).Rows(0).Item(3).ToString.Trim            '颜色          
        MySuperDataView1.setUnitValue_TextBox(5, tmp_int) = myDataSet.Tables(name).Rows(0).Item(4).ToString.Trim               '尺码
        '
        '  添加铭牌价格
        '
        Dim pp1 As Decimal
        pp1 = CDec(myDataSet.Tables(name).Rows(0).Item(5))
        MySuperDataView1.setUnitValue_TextBox(6, tmp_int) = pp1.ToString("F2")
        '
        '  添加折扣
        '
        Dim pp2, pp3 As Decimal
        Dim s As Object
        Dim p, p1 As Single

        ' A stored discount of exactly 1 means the current member discount applies; a 200.00 plate
        ' price with pubMemDiscount 0.85 gives 170.00, which is then passed through
        ' MIni_GetDecimal. Any other discount is shown as stored, and the unit price is taken from
        ' column 7 rather than computed.
        s = myDataSet.Tables(name).Rows(0).Item(6).ToString.Trim
        p = CSng(s)
        If p = 1 Then '如果是会员，折扣以当前会员折扣标准为准            

            MySuperDataView1.setUnitValue_TextBox(7, tmp_int) = pubMemDiscount.ToString("F2")
            pp1 = pp1 * pubMemDiscount
            pp1 = MIni_GetDecimal(pp1)
        Else
            MySuperDataView1.setUnitValue_TextBox(7, tmp_int) = myDataSet.Tables(name).Rows(0).Item(6).ToString.Trim            '折扣          
            pp1 = CDec(myDataSet.Tables(name).Rows(0).Item(7))
        End If

        '
        '  如果是特价商品，优先按照手动输入的价格为准
        '
        If TextBox7.Text.Trim() <> "" Then
            ' Any text in TextBox7 overrides both branches, so "88" gives a unit price of 88.00.
            ' Text that CDec cannot parse throws, since nothing here catches it.
            s = TextBox7.Text.Trim()

            pp1 = CDec(s)
        End If
        '
        '   更新售出单价
        '
        MySuperDataView1.setUnitValue_TextBox(8, tmp_int) = pp1.ToString("F2")

        Dim tempprice As Decimal
        ' Keeps the unit price for the customer display. It is taken before any zeroing below, so
        ' a no-points item still sends its price to the display.
        tempprice = pp1
        '
        '  计算购买数量
        '
        Dim numa As Integer
        Dim mystr As String
        ' A blank quantity means 1; "3" at 170.00 gives a line total of 510.00.
        mystr = TextBox6.Text.Trim
        If mystr = "" Then
            numa = 1
        Else
            numa = CInt(mystr)
        End If

        MySuperDataView1.setUnitValue_TextBox(9, tmp_int) = CStr(numa)                            '数量           
        MySuperDataView1.setUnitValue_TextBox(10, tmp_int) = Ini_UserName   '操作员

        '  合计金额更新
        MySuperDataView1.setUnitValue_TextBox(11, tmp_int) = (pp1 * numa).ToString("F2")
        '  备注栏赠品与否，显示赠品 

        If IsDBNull(myDataSet.Tables(name).Rows(0).Item(8)) = True Then
            ' A null remark keeps the price and gets the green marker. A remark that CheckIsJiFen
            ' rejects gets the orange-red marker and zero discount, unit price and line total, so
            ' the item adds 0 to the price total but still counts toward quantity and original
            ' price.
            MySuperDataView1.setUnitValue_TextBox(12, tmp_int) = ""                            '积分          
            MySuperDataView1.setUnitValue_TextBox(13, tmp_int) = "●"
            MySuperDataView1.SetCellForeColor(13, tmp_int) = Color.Green

        Else
            '  如果包含赠品或者特价，则不积分
            MySuperDataView1.setUnitValue_TextBox(12, tmp_int) = myDataSet.Tables(name).Rows(0).Item(8).ToString.Trim
            Dim ispdtjf As Boolean
            ispdtjf = CheckIsJiFen(myDataSet.Tables(name).Rows(0).Item(8).ToString.Trim)

            If ispdtjf Then
                MySuperDataView1.setUnitValue_TextBox(13, tmp_int) = "●"
                MySuperDataView1.SetCellForeColor(13, tmp_int) = Color.Green

            Else
                MySuperDataView1.setUnitValue_TextBox(13, tmp_int) = "●"
                MySuperDataView1.SetCellForeColor(13, tmp_int) = Color.FromArgb(255, 77, 0)

                MySuperDataView1.setUnitValue_TextBox(7, tmp_int) = "0.00"
                MySuperDataView1.setUnitValue_TextBox(8, tmp_int) = "0.00"
                MySuperDataView1.setUnitValue_TextBox(11, tmp_int) = "0.00"

            End If
        End If

        Dim totalPrice As Decimal
        totalPrice = CDec(Label9.Text)
        totalPrice = totalPrice + pp1

        '
        '   获取当前销售合计金额
        '
        totalPrice = GetSellPrice()

        ' Label9 shows the total recomputed by GetSellPrice, which reads whichever list the flags
        ' make active, while this method always writes to MySuperDataView1.
        Label9.Text = totalPrice.ToString("F2")

        '
        '   发送到客显。 显示单件物品的价格
        '
        If Ini_CustomerMonitor_Flg = 0 Then
            ' The port is opened only for this write and closed straight after.
            ComOpen(Ini_CustomerMonitor_Name, Ini_CustomerMonitor_BTL)
            Com_Write(tempprice)
            Com_DanJian_Light()
            ComClose()
        End If
        '
        '   获取当前总共的数量，并显示之。
        '
        tmp_int = GetSellNumOne()

        ' Label10 always summarises MySuperDataView1: quantities 1 and 3 at plate prices 199.00
        ' and 59.90 give a count of 4 and an original price of 378.70.
        pp1 = GetOldSellPriceOne()

        Label10.Text = "数量" & tmp_int & "个 原价" & CStr(pp1) & "元"

        ' The manual price and quantity boxes are cleared so each applies to one insert only.
        TextBox7.Text = ""
        TextBox6.Text = ""

    End Sub

End Class

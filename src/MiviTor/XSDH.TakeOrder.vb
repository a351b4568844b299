' Takes customer orders for goods. A popup panel collects a goods code, the customer and a
' deposit. As the user types, it looks up price and discount in the database. On confirmation it
' inserts a row into OrderGoods and appends the order to the grid. The handlers share state only
' through control text: Label13 holds the unit price, Label15 the discount, Label17 the total and
' TextBox7 the balance, so each handler recomputes from whatever the others last wrote. XSDH_Load
' must run first, because it stacks the panels and defines the grid's twelve columns, whose
' indices the insert code writes to; a new-order click then fetches the next order ID and resets
' the popup.
Partial Public Class XSDH
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents MySuperDataView1 As MySuperDataView.MySuperDataView
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Every message box in this class is positioned with these two values.
    ''' </summary>
    Dim nTop, nLeft As Single
    ''' <summary>
    ''' Order IDs and member IDs saved since the last new-order click. They are kept in step: each
    ''' successful insert adds one entry to both lists, and Button1_Click clears both together.
    ''' </summary>
    Dim OrderGoodsIDList As New ArrayList
    Dim MemberIDList As New ArrayList

    ''' <summary>
    ''' Frames Panel10 with 2-pixel Fixed3D labels along its left, right, top and bottom edges,
    ''' positions it over the grid area and hides it. It reads the grid's size, so it must run after
    ''' XSDH_Load has sized MySuperDataView1.
    ''' </summary>
    Private Sub GoYesCodeSellFormIni()

        Dim lab1 As New Label
        Dim lab2 As New Label
        Dim lab3 As New Label
        Dim lab4 As New Label

        With lab1
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Panel10.Height
        End With
        With lab2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = Panel10.Width - 2
            .Height = Panel10.Height
        End With
        With lab3
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = Panel10.Width
            .Height = 2
        End With
        With lab4
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = Panel10.Height - 2
            .Left = 0
            .Width = Panel10.Width
            .Height = 2
        End With

        With Panel10
            .Top = (Me.Height + Label21.Height + MySuperDataView1.Height - Panel10.Height) / 2
            .Left = (MySuperDataView1.Width - Panel10.Width) / 2

            .Controls.Add(lab1)
            .Controls.Add(lab2)
            .Controls.Add(lab3)
            .Controls.Add(lab4)

            .Visible = False
        End With
    End Sub

   
    Private Sub XSDH_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form stays hidden while it is moved onto the bounds of Main's Panel1 and its panels
        ' are restacked.
        Me.Visible = False
        Me.MdiParent = Main
        With Me
            .Top = Main.Panel1.Top
            .Left = Main.Panel1.Left
            .Width = Main.Panel1.Width
            .Height = Main.Panel1.Height
        End With

        ' Panel1, Panel3 and Panel2 are stacked top to bottom in that order, and each Top is read
        ' from the panel above, so this order must be kept.
        With Panel1
            .Top = 0
            .Left = 0
            .Width = Me.Width
        End With

        With Panel3
            .Top = Panel1.Top + Panel1.Height
            .Left = 0
            .Width = Me.Width
        End With

        With Panel2
            .Top = Panel3.Top + Panel3.Height
            .Left = 0
            .Width = Me.Width
        End With

        With MySuperDataView1
            .Top = Panel2.Top + Panel2.Height
            .Left = 0
            .Width = Me.Width
            ' The grid takes all the height left below Panel2.
            .Height = Me.Height - Panel2.Top - Panel2.Height

            ' The order of these calls fixes the column indices 0–11 used below and by the
            ' setUnitValue_TextBox calls in InsertInfoOrderGoods. Reordering the columns here
            ' shifts all of those indices.
            .setTextBoxColumn("序号", "序号")
            .setTextBoxColumn("商品编号", "商品编号")
            .setTextBoxColumn("商品名称", "商品名称")
            .setTextBoxColumn("商品描述", "商品描述")
            .setTextBoxColumn("数量", "数量")
            .setTextBoxColumn("定金", "定金")
            .setTextBoxColumn("顾客名称", "顾客名称")
            .setTextBoxColumn("联系电话", "联系电话")
            .setTextBoxColumn("定货员工", "定货员工")
            .setTextBoxColumn("登记时间", "登记时间")
            .setTextBoxColumn("有效时间", "有效时间")
            .setTextBoxColumn("状态", "状态")

            ' Widths go by index: 40 for the serial column, 60 for quantity, deposit and status,
            ' 100 for the two times, and 0 for goods code, name, description, customer, phone and
            ' employee.
            .SetHead(0, 40)
            .SetHead(1, 0)
            .SetHead(2, 0)
            .SetHead(3, 0)
            .SetHead(4, 60)
            .SetHead(5, 60)
            .SetHead(6, 0)
            .SetHead(7, 0)
            .SetHead(8, 0)
            .SetHead(9, 100)
            .SetHead(10, 100)
            .SetHead(11, 60)


            ' Every column is read-only, so rows change only through InsertInfoOrderGoods and
            ' ClearMydataview.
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

            .SetEvenColor = Color.FromArgb(204, 218, 255)
            ' Quantity, deposit, customer and phone (columns 4–7) get their own colour on top of
            ' the even-row colour.
            .SetColumnColor(4) = Color.FromArgb(255, 179, 236)
            .SetColumnColor(5) = Color.FromArgb(255, 179, 236)
            .SetColumnColor(6) = Color.FromArgb(255, 179, 236)
            .SetColumnColor(7) = Color.FromArgb(255, 179, 236)
        End With

        ' GoYesCodeSellFormIni comes last because it reads the grid height set above.
        Call OrderMiniFormIni()
        Call OrderGoodsViewList_Ini()
        Call ShowStateIni()
        Call CancelOrderGoodsForm_Ini()
        Call GoNoCodeSellFormIni()
        Call GoYesCodeSellFormIni()
    End Sub

    ''' <summary>
    ''' Returns the goods' block name, or "" when there is no row. It also returns "" when the value
    ''' is DBNull, because converting it to String throws and the Catch returns the still-empty
    ''' result. Callers treat "" as unknown goods.
    ''' </summary>
    Private Function GetGoodsBlockName(ByVal p As String) As String

        Dim dsT As DataSet
        Dim mTableName, BlockNameT As String

        mTableName = "SYXX"
        BlockNameT = ""
        Try
            ' Single quotes are doubled so that the code stays inside the SQL string literal.
            Dim mySearchCode As String = "select BlockName from goodStock where GoodID='" & Replace(p, "'", "''") & "'"
            dsT = FIni_DB_Select(mySearchCode, mTableName)

            If dsT.Tables(mTableName).Rows.Count > 0 Then
                BlockNameT = dsT.Tables(mTableName).Rows(0).Item(0)
            Else
                BlockNameT = ""
            End If
            dsT.Clear()
            dsT.Dispose()
        Catch ee As Exception
            Return BlockNameT
        End Try
        Return BlockNameT
    End Function
    ''' <summary>
    ''' Fills unit price, discount and discounted price into Label13/15/17 from the per-block stock
    ''' table. It also fills colour, size and name into TextBox3, TextBox4 and TextBox14.
    ''' </summary>
    Private Sub ShowGoodsPrice(ByVal p As String)
        Dim dsT As DataSet
        Dim mTableName, GoodBlockName As String
        Dim mOldPrice As Decimal
        Dim mDiscount As Single
        Dim newPrice As Decimal

        ' An unknown goods code leaves all three labels as they were.
        GoodBlockName = GetGoodsBlockName(p)
        If GoodBlockName = "" Then
            Exit Sub
        End If

        mTableName = "INFO"
        mOldPrice = 0
        mDiscount = 0
        newPrice = 0
        Try
            ' The detail table name is built from the block name, so block "A" reads from
            ' goodStock_A, joined to goodStock on GoodID.
            Dim mySearchCode As String = "select [a.OldPrice], [a.Discount], [a.ColorName], [a.Size], [a.GoodName] from goodStock, " & "goodStock_" & GoodBlockName & " as a  where a.GoodID=goodStock.GoodID and  goodStock.GoodID='" & Replace(p, "'", "''") & "'"
            dsT = FIni_DB_Select(mySearchCode, mTableName)

            If dsT.Tables(mTableName).Rows.Count > 0 Then
                Dim PriceT As String

                PriceT = dsT.Tables(mTableName).Rows(0).Item(0).ToString.Trim
                ' The text-to-number conversion throws on an empty or non-numeric value, which
                ' lands in the Catch and its error box.
                mOldPrice = PriceT

                PriceT = dsT.Tables(mTableName).Rows(0).Item(1).ToString.Trim
                mDiscount = PriceT

                ' For example, OldPrice 120.00 and Discount 0.85 give 102.00 before
                ' MIni_GetRoundFlg applies the system rounding.
                newPrice = mOldPrice * mDiscount
                newPrice = MIni_GetRoundFlg(newPrice)

                TextBox3.Text = dsT.Tables(mTableName).Rows(0).Item(2).ToString.Trim
                TextBox4.Text = dsT.Tables(mTableName).Rows(0).Item(3).ToString.Trim

                ' Writing TextBox14 raises TextBox1_TextChanged again, which repeats this lookup.
                ' The repeat writes the same name, so no further TextChanged follows.
                TextBox14.Text = dsT.Tables(mTableName).Rows(0).Item(4).ToString.Trim
            Else
                mOldPrice = 0
                mDiscount = 0
                newPrice = 0
            End If
            dsT.Clear()
            dsT.Dispose()
        Catch ee As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
        ' The labels are written on every path past the early exit, including after an error,
        ' using the values as they stood.
        Label13.Text = mOldPrice.ToString("F2")
        Label15.Text = mDiscount.ToString("F2")
        Label17.Text = newPrice.ToString("F2")
    End Sub

    ''' <summary>
    ''' Returns the discount of the non-member level, or 1 when that level has no row. On an
    ''' exception, Exit Function returns the implicit default of 0.
    ''' </summary>
    Private Function GetnotMemberDis() As Single

        Dim dsT As DataSet
        Dim mTableName As String
        Dim mDiscount As Single

        mTableName = "INFO"
        mDiscount = 1
        Try
            ' The same literal level name is what CheckBox1 puts into TextBox9 and what
            ' InsertInfoOrderGoods stores as the member ID for non-members.
            Dim mySearchCode As String = "select [Discount]  from member_level  where memberLevelName='" & "非会员" & "'"
            dsT = FIni_DB_Select(mySearchCode, mTableName)

            If dsT.Tables(mTableName).Rows.Count > 0 Then
                Dim DiscountT As String

                DiscountT = dsT.Tables(mTableName).Rows(0).Item(0)
                mDiscount = DiscountT
            Else
                mDiscount = 1
            End If
            dsT.Clear()
            dsT.Dispose()
        Catch ee As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Exit Function
        End Try

        Return mDiscount
    End Function
    ''' <summary>
    ''' Applies the non-member discount only when no lower discount is already shown, then
    ''' recomputes the total in Label17. It relies on Label13 and Label15 holding numeric text,
    ''' which ClearOrderMiniForm and ShowGoodsPrice keep true.
    ''' </summary>
    Private Sub SelectNotMemberDis()
        Dim mDiscount As Single

        Dim strT As String
        strT = Label15.Text.Trim
        mDiscount = CSng(strT)
        ' A discount below 1, whether from the goods or from a member, is kept. So is 0.00, which
        ' Label15 shows after ClearOrderMiniForm or for unknown goods, so no total is computed
        ' then.
        If mDiscount < 1 Then
            Exit Sub
        End If

        mDiscount = GetnotMemberDis()

        Dim pre As Single
        Dim count As Integer
        Dim Totalprice As Decimal
        Label15.Text = mDiscount.ToString("F2")

        strT = Label13.Text.Trim
        pre = CSng(strT)

        ' A quantity that is empty or not numeric counts as 1.
        If StrIsNumeric(TextBox5.Text, 12) = False Or TextBox5.Text = "" Then
            count = 1
        Else
            count = CInt(TextBox5.Text.Trim)
        End If

        ' For example, unit price 100, non-member discount 0.95 and quantity 2 give 190.
        Totalprice = pre * mDiscount * count
        Totalprice = MIni_GetRoundFlg(Totalprice)
        ' Unlike the other writers of Label17, this one applies no "F2" format.
        Label17.Text = Totalprice
        Exit Sub
    End Sub

    ''' <summary>
    ''' Handles edits to both the goods code and the goods name, but looks up by the code in
    ''' TextBox1 only.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged, TextBox14.TextChanged
        Dim p As String
        p = TextBox1.Text.Trim()
        ' It exits only when the code is empty and also fails MIni_CheckStr; any non-empty code
        ' goes on to the lookup.
        If MIni_CheckStr(p, 25) = False And p = "" Then
            Exit Sub
        End If

        Call ShowGoodsPrice(p)

        Call SelectNotMemberDis()
    End Sub

    ''' <summary>
    ''' Returns the next order ID by adding 1 to the largest stored ID, treating the last two digits
    ''' as a counter. With no stored ID, it seeds from the current time followed by "01".
    ''' </summary>
    Private Function GetOrderGoodsID() As String
        Dim dsT As DataSet
        Dim mTableName As String
        Dim GetID As String

        GetID = ""
        mTableName = "PICI"
        Try
            Dim mySearchCode As String = "select max(OrderGoodsID) from OrderGoods"
            dsT = FIni_DB_Select(mySearchCode, mTableName)

            If dsT.Tables(mTableName).Rows.Count > 0 Then
                If IsDBNull(dsT.Tables(mTableName).Rows(0).Item(0)) Then
                    GetID = Now.ToString("yyyyMMddhhmmss") & "01"
                Else
                    GetID = dsT.Tables(mTableName).Rows(0).Item(0)
                    Dim NumT As String
                    Dim Num As Integer
                    NumT = GetID
                    ' The ID must be digits. If it isn't, the conversions below throw and the
                    ' Catch handles it.
                    NumT = Strings.Right(NumT, 2)
                    ' For example, a largest ID ending in "0512" gives Num 13, and the result ends
                    ' in "0513".
                    Num = NumT
                    Num = Num + 1
                    NumT = GetID
                    NumT = Strings.Left(NumT, NumT.Length - 2)
                    ' 99 + 1 carries into the digits before, so the ID keeps its length and its place in max().
                    GetID = CStr(CDec(NumT) * 100 + Num)
                End If
            Else
                GetID = Now.ToString("yyyyMMddhhmmss") & "01"
            End If
            dsT.Clear()
            dsT.Dispose()
        Catch ee As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try

        Return GetID
    End Function

    ''' <summary>
    ''' Resets every popup field for a new order. Clearing the text boxes also raises their
    ''' TextChanged handlers.
    ''' </summary>
    Private Sub ClearOrderMiniForm()
        TextBox1.Text = ""
        TextBox14.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7.Text = ""

        DateTimePicker1.Value = Now
        ' The end date starts one day after the order date, so Button15's date check passes by
        ' default.
        DateTimePicker2.Value = Now.AddDays(1)

        TextBox9.Text = ""
        TextBox10.Text = ""
        TextBox10.Text = ""
        TextBox11.Text = ""
        TextBox12.Text = ""
        TextBox13.Text = ""

        CheckBox1.Checked = False

        ' The labels are reset last, so they end at 0.00 whatever the handlers raised by the
        ' clears above wrote.
        Label13.Text = "0.00"
        Label15.Text = "0.00"
        Label17.Text = "0.00"
    End Sub
    ''' <summary>
    ''' Starts a new order batch. It shows the next order ID and the current user, empties the grid
    ''' and both ID lists, resets the form, and centres the popup.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Label33.Text = GetOrderGoodsID()
        Label36.Text = Ini_UserName
        TextBox1.Focus()

        MySuperDataView1.ClearMydataview()
        OrderGoodsIDList.Clear()
        MemberIDList.Clear()
        Call ClearOrderMiniForm()
        With Panel4
            .Top = (Me.Height - Panel4.Height) / 2
            .Left = (Me.Width - Panel4.Width) / 2
            .Visible = True
        End With

    End Sub
    ''' <summary>
    ''' Closes the popup without saving. The entered values stay until the next Button1 click clears
    ''' them.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Panel4.Visible = False
        Exit Sub
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Panel4.Visible = False
        Exit Sub
    End Sub

    ''' <summary>
    ''' Saves the popup as one OrderGoods row with state "0", then appends it to the grid and both
    ''' ID lists. It shows a success or failure box and closes the popup only on success.
    ''' </summary>
    Private Sub InsertInfoOrderGoods()
        Dim OrderGoodsID, GoodId, GoodName, GoodDescribe As String
        Dim OrderNumber As Integer
        Dim OrderPrice As Decimal
        Dim OrderDateTime, OrderEndDateTime As DateTime
        Dim memberID, memberName, TelPhone, Address, Remark, MemberTypeID As String
        Dim State As Char

        OrderGoodsID = Label33.Text.Trim

        GoodId = TextBox1.Text.Trim
        GoodName = TextBox14.Text.Trim

        ' The three detail fields are joined with "|", e.g. "A1|Red|XL".
        GoodDescribe = TextBox2.Text.Trim & "|" & TextBox3.Text.Trim & "|" & TextBox4.Text.Trim


        ' These implicit conversions sit outside the Try, so callers must check TextBox5 and
        ' TextBox6 first, as Button15_Click does.
        OrderNumber = TextBox5.Text.Trim
        ' TextBox6 is the deposit. It is stored in OrderPrice and shown in the grid's deposit
        ' column.
        OrderPrice = TextBox6.Text.Trim

        OrderDateTime = DateTimePicker1.Value
        OrderEndDateTime = DateTimePicker2.Value

        memberID = TextBox9.Text.Trim
        memberName = TextBox10.Text.Trim
        TelPhone = TextBox11.Text.Trim
        Address = TextBox12.Text.Trim
        Remark = TextBox13.Text.Trim

        State = "0"c

        ' When CheckMember returns "00", the member ID is saved as the non-member literal.
        MemberTypeID = CheckMember(memberID)
        If MemberTypeID = "00" Then
            memberID = "非会员"
        End If

        Try
            ' Text values are quoted with doubled quotes, the two numbers are inserted bare, and
            ' the dates use #...# literals in a fixed yyyy-MM-dd HH:mm:ss form.
            Dim mySearchCode As String = "insert into OrderGoods ([OrderGoodsID],[memberID],[memberName],[Tel],[Address],[GoodID],[GoodName],[Describe],[OrderPrice],[OrderNumber],[EmployeeName],[OrderDate],[EndDate],[Remark], [State]) values (" & "'" & Replace(OrderGoodsID, "'", "''") & "'," & "'" & Replace(memberID, "'", "''") & "'," & "'" & Replace(memberName, "'", "''") & "'," & "'" & Replace(TelPhone, "'", "''") & "'," & "'" & Replace(Address, "'", "''") & "'," & "'" & Replace(GoodId, "'", "''") & "'," & "'" & Replace(GoodName, "'", "''") & "'," & "'" & Replace(GoodDescribe, "'", "''") & "'," & OrderPrice & "," & OrderNumber & "," & "'" & Replace(Ini_UserName, "'", "''") & "', " & "#" & OrderDateTime.ToString("yyyy-MM-dd HH:mm:ss") & "# , " & "#" & OrderEndDateTime.ToString("yyyy-MM-dd HH:mm:ss") & "# ," & "'" & Replace(Remark, "'", "''") & "'," & "'" & State & "'" & ")"
            FIni_DB_Exece(mySearchCode)

            Dim RowNumT As Integer
            ' The row index is read before addNewRow adds a row, and the serial number shown in
            ' column 0 is that index plus one.
            RowNumT = MySuperDataView1.GetRowsNumber - 1

            With MySuperDataView1
                .addNewRow = 12

                .setUnitValue_TextBox(0, RowNumT) = RowNumT + 1
                .setUnitValue_TextBox(1, RowNumT) = GoodId
                .setUnitValue_TextBox(2, RowNumT) = GoodName
                .setUnitValue_TextBox(3, RowNumT) = GoodDescribe
                .setUnitValue_TextBox(4, RowNumT) = OrderNumber.ToString
                .setUnitValue_TextBox(5, RowNumT) = OrderPrice.ToString("F2")

                .setUnitValue_TextBox(6, RowNumT) = memberName
                .setUnitValue_TextBox(7, RowNumT) = TelPhone

                .setUnitValue_TextBox(8, RowNumT) = Ini_UserName

                .setUnitValue_TextBox(9, RowNumT) = OrderDateTime.ToString("yyyy-MM-dd HH:mm:ss")
                .setUnitValue_TextBox(10, RowNumT) = OrderEndDateTime.ToString("yyyy-MM-dd HH:mm:ss")

                ' The grid shows a status word, while the database holds State "0".
                .setUnitValue_TextBox(11, RowNumT) = "等待"
            End With

            ' The lists grow only after both the insert and the grid update succeed.
            OrderGoodsIDList.Add(OrderGoodsID)
            MemberIDList.Add(memberID)

            Panel4.Visible = False

            myMsgBoxOK(nTop, nLeft, "订单号" & OrderGoodsID & "定货成功。")
        Catch ee As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，订单号" & OrderGoodsID & "销售失败，请查找原因重试，或联系我们客服帮您解决此问题。")
        End Try
    End Sub

    ''' <summary>
    ''' Validates every field before saving. Each MIni_CheckStr or StrIsNumeric failure returns
    ''' silently, while missing name, missing phone or bad dates return with a message.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        If MIni_CheckStr(TextBox1.Text, 25) = False Then
            Exit Sub
        End If


        If MIni_CheckStr(TextBox14.Text, 30) = False Then
            Exit Sub
        End If

        If MIni_CheckStr(TextBox2.Text, 30) = False Then
            Exit Sub
        End If
        If MIni_CheckStr(TextBox3.Text, 30) = False Then
            Exit Sub
        End If
        If MIni_CheckStr(TextBox4.Text, 30) = False Then
            Exit Sub
        End If


        If StrIsNumeric(TextBox5.Text, 9) = False Then
            Exit Sub
        End If
        If StrIsNumeric(TextBox6.Text, 14) = False Then
            Exit Sub
        End If
        If MIni_CheckStr(TextBox9.Text, 9) = False Then
            Exit Sub
        End If
        If MIni_CheckStr(TextBox10.Text, 10) = False Then
            Exit Sub
        End If
        If TextBox10.Text.Trim = "" Then
            myMsgBoxInfo(nTop, nLeft, "定货时顾客姓名不能为空。")
            TextBox10.Focus()
            Exit Sub
        End If

        If MIni_CheckStr(TextBox11.Text, 18) = False Then
            Exit Sub
        End If
        If TextBox11.Text.Trim = "" Then
            myMsgBoxInfo(nTop, nLeft, "定货时顾客联系电话不能为空。")
            TextBox11.Focus()
            Exit Sub
        End If
        If MIni_CheckStr(TextBox12.Text, 50) = False Then
            Exit Sub
        End If
        If MIni_CheckStr(TextBox13.Text, 50) = False Then
            Exit Sub
        End If

        ' The end time must be strictly after the order time; equal times are rejected.
        If DateTimePicker2.Value <= DateTimePicker1.Value Then
            myMsgBoxInfo(nTop, nLeft, "有效时间不能早于或同于定货时间。")
            Exit Sub
        End If


        Call InsertInfoOrderGoods()

        ' InsertInfoOrderGoods returns nothing, so this notification check runs whether or not the
        ' insert succeeded. It uses the field values, which stay filled after saving.
        If Ini_NetConnet_Flg = True And Ini_SMS_Name <> "" And Ini_SMS_JKTEL <> "" And Ini_SMS_OrderTZ = True Then
            Call Pub_SMS_OrderTZ(TextBox14.Text.Trim, TextBox5.Text.Trim, TextBox6.Text.Trim)
        End If
    End Sub

    ''' <summary>
    ''' Looks up a member's level discount and name. A known member gets the discount in Label15, a
    ''' new total in Label17, the name locked into TextBox10, and the balance in TextBox7. An
    ''' unknown member unlocks the name and falls back to SelectNotMemberDis.
    ''' </summary>
    Private Sub GetMemberDis(ByVal p As String)
        Dim dsT As DataSet
        Dim mTableName As String
        Dim mDiscount As Single
        Dim preprice As Decimal

        mDiscount = 0.0
        mTableName = "PICI"
        preprice = 0
        Try
            Dim mySearchCode As String = "select [member_level.Discount], [member_Info.memberName] from member_Info, member_level where member_Info.memberLevelID=member_level.memberLevelID and memberID='" & Replace(p, "'", "''") & "'"
            dsT = FIni_DB_Select(mySearchCode, mTableName)

            If dsT.Tables(mTableName).Rows.Count > 0 Then
                ' A level row without a discount is treated like an unknown member.
                If IsDBNull(dsT.Tables(mTableName).Rows(0).Item(0)) Then
                    TextBox10.ReadOnly = False
                    TextBox10.Text = ""
                    SelectNotMemberDis()
                Else
                    Dim mDiscountT As String

                    mDiscountT = dsT.Tables(mTableName).Rows(0).Item(0)
                    mDiscount = CSng(mDiscountT)

                    Label15.Text = mDiscount.ToString("F2")

                    mDiscountT = Label13.Text.Trim
                    If mDiscountT = "" Then
                        preprice = 0
                    Else
                        preprice = CDec(mDiscountT)
                    End If

                    Dim countt As Integer

                    mDiscountT = TextBox5.Text.Trim
                    If StrIsNumeric(mDiscountT, 8) = False Then
                        countt = 1
                    Else
                        countt = CInt(mDiscountT)
                    End If

                    ' For example, unit price 200, discount 0.80 and quantity 2 give 320.00.
                    preprice = preprice * mDiscount * countt
                    preprice = MIni_GetRoundFlg(preprice)
                    Label17.Text = preprice.ToString("F2")

                    TextBox10.Text = dsT.Tables(mTableName).Rows(0).Item(1)
                    ' The name comes from the member record, so it is locked against editing.
                    TextBox10.ReadOnly = True

                    mDiscountT = TextBox6.Text.Trim
                    If StrIsNumeric(mDiscountT, 12) = False Or mDiscountT = "" Then
                        TextBox7.Text = ""
                    Else
                        Dim deposit As Single
                        deposit = CSng(mDiscountT)
                        ' Balance is total minus deposit, so 320 with a deposit of 100 gives 220.
                        TextBox7.Text = MIni_GetRoundFlg(preprice - deposit)
                    End If
                End If

            Else
                ' The name is cleared and unlocked for entry. Any discount below 1 already in
                ' Label15 survives SelectNotMemberDis.
                TextBox10.ReadOnly = False
                TextBox10.Text = ""
                SelectNotMemberDis()

            End If
            dsT.Clear()
            dsT.Dispose()
        Catch ee As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Exit Sub
        End Try
    End Sub
    Private Sub TextBox9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox9.TextChanged
        Dim p As String
        ' The lookup runs on each keystroke. Empty text and the non-member literal that CheckBox1
        ' writes are skipped.
        If MIni_CheckStr(TextBox9.Text, 9) = False Or TextBox9.Text.Trim = "" Or TextBox9.Text.Trim = "非会员" Then
            Exit Sub
        End If
        p = TextBox9.Text.Trim
        Call GetMemberDis(p)
    End Sub


    ''' <summary>
    ''' Recomputes the balance in TextBox7 as total minus deposit; for example, 320.00 − 100 gives
    ''' 220.00. A zero total forces "0.00". Label17 must hold numeric text, since CDec is not
    ''' guarded.
    ''' </summary>
    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged
        Dim mDeposit, prePrice As Decimal
        Dim strT As String

        strT = Label17.Text.Trim
        prePrice = CDec(strT)
        If prePrice = 0 Then
            TextBox7.Text = "0.00"
            Exit Sub
        End If
        strT = TextBox6.Text.Trim
        If StrIsNumeric(strT, 12) = False Or strT = "" Then
            Exit Sub
        End If

        mDeposit = CDec(strT)

        TextBox7.Text = MIni_GetRoundFlg(prePrice - mDeposit).ToString("F2")
    End Sub

    ''' <summary>
    ''' Toggles on TextBox9's ReadOnly state rather than on Checked. Entering non-member mode locks
    ''' TextBox9 with the non-member literal, and leaving it unlocks TextBox9 and clears it.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If TextBox9.ReadOnly = True Then
            TextBox9.ReadOnly = False
            TextBox9.Text = ""
        Else
            TextBox9.ReadOnly = True
            TextBox9.Text = "非会员"
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the total as discount × unit price × quantity; for example, 0.90 × 50.00 × 3
    ''' gives 135.00. The balance in TextBox7 is not refreshed here; only the deposit and member
    ''' handlers update it.
    ''' </summary>
    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged
        Dim strT As String
        Dim preCount As Integer
        Dim pre As Single
        Dim preTotal As Decimal

        strT = TextBox5.Text.Trim
        If StrIsNumeric(strT, 12) = False Or strT = "" Then
            Exit Sub
        End If

        preCount = CInt(strT)

        preTotal = CDec(Label13.Text.Trim)
        pre = CSng(Label15.Text.Trim)

        preTotal = MIni_GetRoundFlg(pre * preTotal * preCount)
        Label17.Text = preTotal.ToString("F2")
    End Sub

End Class

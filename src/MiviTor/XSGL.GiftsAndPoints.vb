' Marks grid sale lines as gifts or special-price items and records a finished sale into the
' database. Buttons 7 and 8 toggle the remark in column 12 of the selected row. Setting a gift
' zeroes that row's discount, price and total (columns 7, 8 and 11), and clearing it reloads
' discount and price from goodStock and recomputes the total. InsertIntoSellMonthOne walks every
' grid row except the last and does these steps in order: it inserts each row under one shared
' order number into the table named by its argument, reduces stock, adds member points, books
' money into the cash box, clears or trims the grid, and prints a receipt. Member point rules come
' from GetMemberGrade, and per-item colour, unit, supplier and season come from
' GetOtherDataFromGoodStock through the block table that GetGoodsBlockName names.
Partial Public Class XSGL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read as the member balance when the receipt is printed and parsed with CDec, so it must hold
    ''' a number at that point.
    ''' </summary>
    Friend WithEvents Label62 As System.Windows.Forms.Label
    ''' <summary>
    ''' Holds the amount booked for points and voucher payments, and is also passed to the receipt
    ''' printer as the card value through CDec.
    ''' </summary>
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Parsed with CInt and passed to the receipt printer as the member level.
    ''' </summary>
    Friend WithEvents Label72 As System.Windows.Forms.Label

#Region "商品赠品特价打折"
#Region "获取商品库存记录表中信息"
    '获取商品库存记录表中信息
    Private Function GetgoodStockTablesData(ByVal c As String, ByVal p As String) As String
        GetgoodStockTablesData = ""
        Dim sDs1 As DataSet
        Dim stabl1 As String
        Dim stringSql1 As String = "select " & c & " from goodStock  where " & p
        ' Name of the DataTable inside the returned DataSet, used again to read the result.
        stabl1 = "PICI"
        Try
            sDs1 = FIni_DB_Select(stringSql1, stabl1)
            If sDs1.Tables(stabl1).Rows.Count > 0 Then
                GetgoodStockTablesData = sDs1.Tables(stabl1).Rows(0).Item(0)
            Else
                GetgoodStockTablesData = ""
            End If
            sDs1.Clear()
            sDs1.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Function
#End Region

#Region "'新增赠品"
    '新增赠品
    Private Sub SetSellGift()
        ' Toggles the gift mark on the selected row and then refreshes the summary labels.
        Dim nnum As Integer
        Dim RowsCount = CInt(GetViewRowsNum())
        ' A sale needs at least one line in addition to the last grid row, which is never treated
        ' as a sale line.
        If RowsCount < 2 Then Exit Sub
        Dim CurRow As Integer = CInt(GetSelectViewRow())
        If CurRow = RowsCount - 1 Then Exit Sub
        Dim onePrice As Decimal
        Dim stmp As String = CStr(GetViewSelectData(12, CurRow)).Trim
        ' Gift and special-price marks exclude each other, so a special-price row cannot become a
        ' gift.
        If InStr(stmp, "特价") > 0 Then Exit Sub
        ' No gift mark yet, so the row becomes a gift. The discount, price and total cells are
        ' written as "0.00".
        If InStr(stmp, "赠品") = 0 Then     '设置成赠品.
            stmp = "0.00"
            SetViewSelectData(7, CurRow, stmp)
            SetViewSelectData(8, CurRow, stmp)
            SetViewSelectData(11, CurRow, stmp)
            stmp = "赠品"
            SetViewSelectData(12, CurRow, stmp)
            Call SetCellForeColor(13, CurRow, System.Drawing.Color.FromArgb(255, 77, 0))      '番茄红
        Else
            Dim tdiscount As Single
            Dim tprice As Decimal
            Dim tID As String
            ' Clearing the gift restores the values stored for the goods ID in column 1, because
            ' the zeroed cells no longer hold the original discount and price.
            stmp = CStr(GetViewSelectData(1, CurRow)).Trim
            tID = "GoodID='" & Replace(stmp, "'", "''") & "'"
            tID = GetgoodStockTablesData("Discount", tID)   '获取折扣
            If tID = "" Then
                ' With no stock record the discount falls back to 0.
                tdiscount = 0.0F
            Else
                tdiscount = CSng(tID)
            End If
            ' F2 keeps two decimals in the cell, e.g. 0.9 becomes "0.90".
            tID = tdiscount.ToString("F2")
            SetViewSelectData(7, CurRow, tID)     '把折扣填入datagridview

            tID = "GoodID='" & Replace(stmp, "'", "''") & "'"
            tID = GetgoodStockTablesData("SellPrice", tID)    '获取单价
            If tID = "" Then
                ' A missing stock record gives a price of 0, so the line total also becomes 0.00.
                tprice = 0.0   '获取 销售价格 .-
            Else                  '获取 销售价格 .-
                tprice = CDec(tID)  '获取 销售价格 .-
            End If
            tID = tprice.ToString("F2")
            SetViewSelectData(8, CurRow, tID)        '把单价填入datagridview
            stmp = CStr(GetViewSelectData(9, CurRow)).Trim
            ' Quantity comes from column 9. For example, price 59.90 and quantity 3 give a total
            ' of 179.70 in column 11.
            nnum = CInt(stmp)
            tprice *= nnum
            stmp = tprice.ToString("F2")
            SetViewSelectData(11, CurRow, stmp)      '把总价填入datagridview

            stmp = ""
            SetViewSelectData(12, CurRow, stmp)            '把备注填入datagridview
            Call SetCellForeColor(13, CurRow, System.Drawing.Color.Green)     '草坪绿.-

        End If
        ' Runs after either branch so Label9 and Label10 reflect the changed row. Label9 is
        ' formatted with F2, while the old price in Label10 goes through CStr only.
        onePrice = GetSellPrice()
        Label9.Text = CStr(onePrice.ToString("F2"))
        nnum = CInt(GetSellNum())
        Dim oldPrice As Decimal = CDec(GetOldSellPrice())
        Label10.Text = "数量" + CStr(nnum) + "个" + " 原价" + CStr(oldPrice) + "元"
    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Call SetSellGift()
    End Sub
#End Region

#Region "'新增特价"
    '新增特价
    Private Sub SetBargainPrice()
        Dim RowsCount = CInt(GetViewRowsNum())
        If RowsCount < 2 Then Exit Sub
        Dim CurRow As Integer = CInt(GetSelectViewRow())
        If CurRow = RowsCount - 1 Then Exit Sub
        Dim stmp As String = CStr(GetViewSelectData(12, CurRow)).Trim
        ' A row already marked as a gift cannot also be marked special price.
        If InStr(stmp, "赠品") > 0 Then Exit Sub
        If InStr(stmp, "特价") = 0 Then     '设置成特价.
            stmp = "特价"
            SetViewSelectData(12, CurRow, stmp)
            Call SetCellForeColor(13, CurRow, System.Drawing.Color.FromArgb(255, 77, 0))      '番茄红
        Else
            stmp = ""
            SetViewSelectData(12, CurRow, stmp)            '把备注填入datagridview
            Call SetCellForeColor(13, CurRow, System.Drawing.Color.Green)     '草坪绿.-
        End If

    End Sub
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Call SetBargainPrice()
    End Sub
#End Region
#End Region

#Region "销售时会员积分增加，会员名"
    '获取会员等级积分换算
    Private Function GetMemberGrade(ByVal p As String) As String
        GetMemberGrade = ""
        Dim sDs As DataSet
        Dim stabl, stringSql As String
        ' When the member box fails CheckStr or holds no member's card, the rule for '非会员' is used
        ' instead of the member's own level.
        If Not CheckStr(TextBox1.Text.Trim(), 9) Or pubMemberID = "" Then
            stringSql = "select  Grade_rule from  member_level  where  memberLevelName='非会员'"
        Else
            ' Joins member_Info to member_level on memberLevelID to fetch the rule for the level
            ' of member p.
            stringSql = "select a.Grade_rule from  member_Info, member_level as a where member_Info.memberLevelID = a.memberLevelID and  memberID='" & Replace(p, "'", "''") & "'" '获取他的会员等级  共二个表查询 制作 join语句
        End If
        stabl = "INFO"
        Try
            sDs = FIni_DB_Select(stringSql, stabl)
            If sDs.Tables(stabl).Rows.Count > 0 Then
                GetMemberGrade = sDs.Tables(stabl).Rows(0).Item(0)
            Else
                GetMemberGrade = ""
            End If
            sDs.Clear()
            sDs.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Function
#End Region

#Region "获取商品所属表名"
    '获取商品所属表名
    Private Function GetGoodsBlockName(ByVal p As String) As String
        GetGoodsBlockName = ""
        Dim sDs As DataSet
        Dim stabl, stringSql As String
        stabl = "SYXX"
        GetGoodsBlockName = ""
        Try
            stringSql = "select BlockName" & " from goodStock where GoodID='" & Replace(p, "'", "''") & "'" '获取他所属表名
            sDs = FIni_DB_Select(stringSql, stabl)
            If sDs.Tables(stabl).Rows.Count > 0 Then
                GetGoodsBlockName = sDs.Tables(stabl).Rows(0).Item(0)
            Else
                GetGoodsBlockName = ""
            End If
            sDs.Clear()
            sDs.Dispose()
        Catch ex As Exception
            Return GetGoodsBlockName
        End Try
    End Function
#End Region
    '获取其他货物信息
    Private Function GetOtherDataFromGoodStock(ByVal p As String) As ArrayList
        Dim alData As New ArrayList()
        Dim sDs As DataSet
        Dim stabl As String = "INFO"
        Dim stringSql, sTableName As String
        Dim sblockName As String = GetGoodsBlockName(p)
        ' With an empty block name this becomes "goodStock_" itself.
        sTableName = "goodStock_" & sblockName
        ' Goods with no barcode and blank IDs get four empty strings and no query. The block
        ' lookup above has already run for them.
        If p.Trim = "无码商品" Or p.Trim = "" Then    '无码商品为系统预制商品，不用查询商品详细信息，该设计造成无码商品只能用一次。
            alData.Add("")
            alData.Add("")
            alData.Add("")
            alData.Add("")
            Return alData
        End If
        Try
            stringSql = "select ColorEName, Unit, Supplier, Season " & " from " & sTableName & "  where  GoodID=" & "'" & Replace(p, "'", "''") & "'"
            sDs = FIni_DB_Select(stringSql, stabl)
            ' With no matching row, or after an error, the list stays empty. The caller treats
            ' Count < 1 as a failed stock record and skips that sale line.
            If sDs.Tables(stabl).Rows.Count > 0 Then
                alData.Add(sDs.Tables(stabl).Rows(0).Item(0))
                alData.Add(sDs.Tables(stabl).Rows(0).Item(1))
                alData.Add(sDs.Tables(stabl).Rows(0).Item(2))
                alData.Add(sDs.Tables(stabl).Rows(0).Item(3))
            End If
            sDs.Clear()
            sDs.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
        Return alData
    End Function

#Region "销售更新个人积分"
    '销售更新个人积分，这个积分只能由我们系统程序来根据计算公式增加
    Private Sub AddMemberGrade(ByVal n As Integer)
        If pubMemberID = "" Or TextBox1.Text = "" Then
            Exit Sub
        End If
        Dim p As String
        Try
            ' pubMemberID is quoted by doubling single quotes before it goes into the SQL.
            p = "update member_Info set grade = grade+" & n & " where memberID='" & Replace(pubMemberID, "'", "''") & "'"
            FIni_DB_Exece(p)
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，会员ID" & pubMemberID & " 会员名" & pubMemName & "此次消费积分" & n & "累加计算失败，请在会员管理界面手动修改。")
        End Try
    End Sub
#End Region

#Region "销售时，所填的所有信息按记录输入到本月销售表"
    '销售时，所填的所有信息按记录输入到本月销售表
    Private Sub InsertIntoSellMonthOne(ByVal p As String)
        Dim allSell As Decimal              '合计金额.    
        Dim allListMoney As Decimal         '所有商品原价合计，英文名叫定价.
        Dim i As Integer
        Dim nSellNumAll As Integer = 0
        Dim nOrderID As Integer = 0
        Dim alData As New ArrayList
        Dim res As Boolean = True         '错误标志.
        Dim alSoldRows As New ArrayList   '已记入销售表的行.
        Dim allPrice As Decimal          '总价

#Region "1. 得到本次销售流水号，按商品件数循环把销售数据插入销售表"
        allListMoney = 0.0
        Dim RowsCount As Integer = CInt(GetViewRowsNum())
        If RowsCount < 2 Then Exit Sub
#Region " '小票部分数据."
        Dim memPoint As String = GetMemberGrade(TextBox1.Text.Trim) '获取他的会员等级  共二个表查询 制作 join语句
        ' The rule read here becomes the points divisor below. CInt needs the lookup to return a
        ' number.
        Dim nGrade As Integer = CInt(memPoint)

        ' Next order number is the current maximum plus one, padded to six digits. For example,
        ' "000041" gives 41, then 42, then "000042".
        Dim OrderID As String = GetMaxOrderID(p)
        nOrderID = CInt(OrderID)
        nOrderID += 1
        OrderID = nOrderID.ToString.PadLeft(6, "0")
        Dim memberID As String = Me.pubMemberID.Trim
        Dim memName As String = Me.pubMemName.Trim
#End Region

        Dim gradeTmp As Integer     '计算会员积分临时变量
        If Me.pubMemberID = "" Then     '非会员时，没有积分为0
            gradeTmp = 0
        Else
            allPrice = GetSellPrice() '销售总价格.
            ' Points are the sale total rounded to a whole number and then integer-divided by the
            ' rule. For example, a total of 257.60 becomes 258, and with a rule of 10 this gives
            ' 25 points.
            gradeTmp = Convert.ToInt64(allPrice) \ nGrade '此次销售增加的积分数.
        End If
        ' A gift or special-price line anywhere in the sale earns no points for the whole sale.
        For i = 0 To RowsCount - 2
            If InStr(MySuperDataView1.setUnitValue_TextBox(12, i), "赠品") > 0 Or InStr(MySuperDataView1.setUnitValue_TextBox(12, i), "特价") > 0 Then gradeTmp = 0
        Next
#End Region
        Dim alPrintData As New ArrayList       '保存打印小票数据.
        ' Each row has its own Try, so one failing row does not stop the others. It only clears
        ' res.
        For i = 0 To RowsCount - 2
            Try
#Region "2. 一个库表的数据生成"
                alData.Clear()
                Dim GoodId As String = MySuperDataView1.setUnitValue_TextBox(1, i).ToString().Trim()
                alData = GetOtherDataFromGoodStock(GoodId)  '第一条信息为颜色英文名，第二条为商品单位，第三条为商品供应商，第四条为商品季节
                ' An empty list means the stock lookup failed. The row is skipped and stays in
                ' the view, and res is cleared, so the sale is not reported complete.
                If alData.Count < 1 Then
                    myMsgBoxError(nTop, nLeft, "商品号" + GoodId + "库存记录错误，无法销售请更新此商品库存记录重新操作。")
                    res = False      '只要有一条发生错误的流水号销售，本次销售放生错误标志为真
                    Continue For
                End If
                ' Grid columns used here: 1 ID, 2 name, 3 type, 4 colour, 5 size, 6 original
                ' price, 7 discount, 8 price, 9 quantity, 11 line total, 12 remark.
                Dim GoodName As String = MySuperDataView1.setUnitValue_TextBox(2, i).ToString().Trim()
                Dim TypeName As String = MySuperDataView1.setUnitValue_TextBox(3, i).ToString().Trim()
                Dim ColorName As String = MySuperDataView1.setUnitValue_TextBox(4, i).ToString().Trim()
                Dim ColorEName As String = CStr(alData(0)) '第一条信息为颜色英文名
                Dim Size As String = MySuperDataView1.setUnitValue_TextBox(5, i).ToString().Trim()
                Dim OlddPrice As Decimal = CDec(MySuperDataView1.setUnitValue_TextBox(6, i).ToString().Trim())
                Dim OutNumber As Integer = CInt(MySuperDataView1.setUnitValue_TextBox(9, i).ToString().Trim())
                Dim Unit As String = CStr(alData(1)) '第二条信息为单位
                Dim Supplier As String = CStr(alData(2)) '第三条信息为供应商
                Dim Season As String = CStr(alData(3)) '第四条信息为季节
                Dim Discount As Single = CSng(MySuperDataView1.setUnitValue_TextBox(7, i).ToString().Trim())
                Dim SellPrice As Decimal = CDec(MySuperDataView1.setUnitValue_TextBox(8, i).ToString().Trim())
                Dim ALLSellPrice As Decimal = CDec(MySuperDataView1.setUnitValue_TextBox(11, i).ToString().Trim())

                ' The timestamp is taken per row, so rows of one order can differ by a second.
                Dim OutDateTime As String = Now.ToString("yyyy-MM-dd HH:mm:ss")
                Dim EmployeeName As String = Ini_UserName
                Dim CashMember As String = ComboBox1.Text
                Dim Notetext As String = MySuperDataView1.setUnitValue_TextBox(12, i).ToString().Trim()
#Region " '小票销售数据保存."
                ' The receipt entry is added before the insert, so a row whose insert fails later
                ' is still in alPrintData. Its current price is unit price times quantity, e.g.
                ' 45.00 × 2 gives "90.00".
                alPrintData.Add(New Ini_Struct_PrintData With {.stGoodID = GoodId,
                                                               .stGoodName = GoodName,
                                                               .stGoodColor = ColorName,
                                                               .stGoodSize = Size,
                                                               .stOriginalPrice = OlddPrice.ToString("F2"),
                                                               .stDiscount = Discount.ToString("F2"),
                                                               .stSalesQuantity = OutNumber,
                                                               .stCurrentPrice = (SellPrice * OutNumber).ToString("F2")
                                                               })

#End Region

                ' This zeroing applies to the whole sale, not just this row. Gift and special-price
                ' lines were found before the loop and the payment type is the same for every row,
                ' so every row's MemberPoint and the final AddMemberGrade get the same value.
                If InStr(Notetext, "赠品") > 0 Or InStr(Notetext, "特价") > 0 _
                    Or String.Compare(CashMember, "积分支付") = 0 Or String.Compare(CashMember, "代金券支付") = 0 Then
                    gradeTmp = 0    '积分支付及代金支付不能得到积分.-
                End If

#Region "3. 插入或更新"
                Try
                    Dim ResultSql As String

                    ' Text values have single quotes doubled. Numbers are written as F2 or integer
                    ' literals, and MemberPoint gets the same gradeTmp for every row of the order.
                    ResultSql = "insert into " & p & "([OrderID],[GoodId],[GoodName],[TypeName],[ColorName],[ColorEName],[Size],[OldPrice],[OutNumber],[Unit],[Supplier],[Season],[Discount],[SellPrice],[ALLSellPrice],[OutDateTime],[EmployeeName],[MemberPoint], [Remark], [CashType], [MemberID], [memberName]) values ('" _
                   & Replace(OrderID.Trim(), "'", "''") & "','" & Replace(GoodId.Trim(), "'", "''") & "','" & Replace(GoodName.Trim(), "'", "''") & "','" & Replace(TypeName, "'", "''") & "','" & Replace(ColorName.Trim(), "'", "''") & "','" & Replace(ColorEName.Trim(), "'", "''") _
                       & "','" & Replace(Size, "'", "''") & "'," & OlddPrice.ToString("F2") & "," & OutNumber & ",'" & Replace(Unit.Trim(), "'", "''") & "','" & Replace(Supplier.Trim(), "'", "''") & "','" & Replace(Season.Trim(), "'", "''") _
                       & "'," & Discount.ToString("F2") & "," & SellPrice.ToString("F2") & "," & ALLSellPrice.ToString("F2") & ",'" & OutDateTime & "','" & Replace(EmployeeName.Trim(), "'", "''") _
                       & "'," & gradeTmp & ",'" & Replace(Notetext.Trim(), "'", "''") & "','" & Replace(CashMember.Trim(), "'", "''") & "','" & Replace(memberID.Trim(), "'", "''") & "','" & Replace(memName, "'", "''") & "')"
                    ' FIni_DB_Exece reports failure as False, which is turned into an exception to
                    ' reach the catch below. The catch skips the totals and stock update for this
                    ' row.
                    If Not FIni_DB_Exece(ResultSql) Then Throw New Exception(ResultSql)
                Catch ex As Exception
                    myMsgBoxError(nTop, nLeft, "系统错误，第" & i & "条商品编码" & OrderID & "销售失败，请查找原因重试，或联系我们客服帮您解决此问题。")
                    res = False      '只要有一条发生错误的流水号销售，本次销售放生错误标志为真
                    Continue For
                End Try
                ' The totals only grow, and the row is noted as recorded, after a successful
                ' insert. allListMoney adds the original unit price times the quantity of each row.
                nSellNumAll += OutNumber  '全部商品合计
                allSell += ALLSellPrice   '全部商品打过折的总价
                allListMoney += OlddPrice * OutNumber  '全部商品定价价格.
                alSoldRows.Add(i)
#End Region

#Region "5. 更新库存表库存数，减去已经卖掉的"  '这个语句必须用 -= 或 += OR=
                Dim StringSql As String
                ' The stock is reduced relative to the stored value instead of written as a fixed
                ' number, so other sales of the same item are not overwritten. This runs after the
                ' insert. If it fails, the sale row stays recorded while the stock is not
                ' reduced, and the outer catch clears res.
                StringSql = "update goodStock set InNumber = InNumber-" & OutNumber & " where GoodID='" & Replace(GoodId, "'", "''") & "'"
                ' A failed stock update is raised to the outer catch for this row.
                If Not FIni_DB_Exece(StringSql) Then Throw New Exception(StringSql)

#End Region
            Catch ex As Exception
                myMsgBoxError(nTop, nLeft, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
                res = False
                Continue For
            End Try
        Next

#End Region
#Region "6. 更新个人积分数，给会员加分后咱们立即编辑此单，否则第二次编辑此单就会加分不对。咱们的修改单只修改商品信息，不改变会员积分，只用打印单重新打印，必须要客户全部按原单购买才可以。"
        ' This is called once with the final gradeTmp, and only when every row went through.
        If res Then Call AddMemberGrade(gradeTmp)   '修改个人积分
#End Region

#Region "7. 清除MyDateView控件所有行"
        ' When every row succeeded, cash, card and member card payments book the discounted
        ' total and points and voucher payments the amount in TextBox8. Any other payment type
        ' books nothing and leaves the rows in the view. When a row failed, the rows already
        ' recorded leave the view, so they are not sold again, and cash, card and member card
        ' payments book their total.
        If res And (String.Compare(ComboBox1.Text.Trim, "现金支付") = 0 Or String.Compare(ComboBox1.Text.Trim, "银行卡支付") = 0 Or String.Compare(ComboBox1.Text.Trim, "会员卡支付") = 0) Then
            ' For cash, bank card and member card payments, the booked amount is allSell, the sum
            ' of the column-11 totals of the inserted rows.
            Dim tprice As Decimal
            tprice = allSell
            If Not MoneyBox_Add(tprice) Then
                myMsgBoxError(0, 0, "系统错误，此笔销售金额未能正确记入钱箱，您可把销售金额" & tprice.ToString("F2") & "元，在钱箱管理窗口手动记入钱箱。")
            End If
            myMsgBoxOK(nTop, nLeft, "销售流水号" + OrderID + "销售完成。")
            MySuperDataView1.ClearMydataview()
        ElseIf res And String.Compare(ComboBox1.Text.Trim, "积分支付") = 0 Then
            ' Points payments book the amount typed in TextBox8 instead of the goods total. CDec
            ' needs a number there.
            allSell = CDec(TextBox8.Text.Trim)  '把积分金额抽出.
            If Not MoneyBox_Add(allSell) Then
                myMsgBoxError(0, 0, "系统错误，此笔销售金额未能正确记入钱箱，您可把销售金额" & allSell.ToString("F2") & "元，在钱箱管理窗口手动记入钱箱。")
            End If
            myMsgBoxOK(nTop, nLeft, "销售流水号" + OrderID + "销售完成。")
            MySuperDataView1.ClearMydataview()
        ElseIf res And String.Compare(ComboBox1.Text.Trim, "代金券支付") = 0 Then
            ' Voucher payments also book the amount from TextBox8.
            allSell = CDec(TextBox8.Text.Trim)  '把代金券金额抽出.
            If Not MoneyBox_Add(allSell) Then
                myMsgBoxError(0, 0, "系统错误，此笔销售金额未能正确记入钱箱，您可把销售金额" & allSell.ToString("F2") & "元，在钱箱管理窗口手动记入钱箱。")
            End If
            myMsgBoxOK(nTop, nLeft, "销售流水号" + OrderID + "销售完成。")
            MySuperDataView1.ClearMydataview()
        ElseIf Not res Then
            If String.Compare(ComboBox1.Text.Trim, "现金支付") = 0 Or String.Compare(ComboBox1.Text.Trim, "银行卡支付") = 0 Or String.Compare(ComboBox1.Text.Trim, "会员卡支付") = 0 Then
                If Not MoneyBox_Add(allSell) Then myMsgBoxError(0, 0, "系统错误，此笔销售金额未能正确记入钱箱，您可把销售金额" & allSell.ToString("F2") & "元，在钱箱管理窗口手动记入钱箱。")
            End If
            ' Rows are removed from the highest recorded index down, so each deletion does not
            ' shift the indexes still waiting to be deleted.
            For i = alSoldRows.Count - 1 To 0 Step -1
                MySuperDataView1.DeleteRows_X(alSoldRows(i))
            Next
            ' Redraws the grid after the recorded rows are removed, so only unsold lines stay.
            MySuperDataView1.reWrite()
        End If
#End Region

#Region "小票打印部分."
        '1. 根据系统打印状态标志来决定小票或A4纸打印销售单，只根据第2个表商品种类数循环打印. 
        '2. 把循环中 的数据保存一组数据传入小票打印程序，以便打印出小票.
        'nSellNumAll' 全部商品合计数量.
        'allSell    '全部商品打过折的总价.
        'allListMoney  总价. 
        Dim dRechargeAll As Decimal         '会员充值金额.
        ' Set from Label62 when printing is on.
        Dim dBalance As Decimal             '会员结余金额.

        ' A receipt is printed only for printer flags 0 and 2, whatever the outcome of the sale.
        If Ini_Printer_Flg = 0 Or Ini_Printer_Flg = 2 Then     '打印报表
            Dim Card As String = TextBox8.Text.Trim
            Dim tBalance As String = Label62.Text.Trim
            Dim tMemID As String = TextBox1.Text.Trim   '获取会员ID
#Region "发票栏位"
            Dim tmName As String = Label15.Text.Trim
            Dim deposit As Integer = CInt(Label72.Text.Trim)    '会员等级.
#End Region
            Dim dRealPay As Decimal     '实付金额



            ' The amount passed to the printer as the recharge total is the discounted total of
            ' the recorded rows.
            dRechargeAll = allSell      ' '充值金额
            ' Difference between list total and discounted total. For example, a list total of
            ' 300.00 and a sold total of 257.60 give 42.40.
            dRealPay = allListMoney - allSell   '实付金额
            dBalance = CDec(tBalance)   '会员结余金额
            ' The printer gets the order number, the saved lines, the totals, the item count, the
            ' TextBox8 amount, the balance, and the member ID, name and level. On failure, a
            ' message is shown and the method ends.
            If Not Ini_PrintXiaoPiao(OrderID, alPrintData, dRechargeAll, allListMoney, dRealPay, nSellNumAll, CDec(Card), dBalance, tMemID, tmName, deposit) Then
                myMsgBoxInfo(nTop, nLeft, "打印小票失败。")
                Exit Sub
            End If
        End If
#End Region
    End Sub
#End Region

End Class

' Searches customer orders in the OrderGoods table by state and date range, lists them in
' MySuperDataView1, and lets the user cancel a pending order or turn it into a sale. Button5 fills
' the view and, in step with it, OrderGoodsIDList and MemberIDList, which hold one order ID and
' one member ID per view row; whenever a row is deleted, both lists must lose the entry at the
' same index. Button3 and Button2 copy the selected row into detail panels (Panel5 for cancelling,
' Panel8 or Panel10 for selling), and the confirm buttons read those labels back, so a panel must
' be filled before its confirm button acts. Selling first updates the order state through
' UpdateSellState. It then hands goods ID, quantity, order price and member to the sales form. The
' small query helpers each return a fallback value when no row is found or the query throws.
Option Explicit On

Partial Public Class XSDH
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the date range, builds a query for the status chosen in ComboBox2, then rebuilds the
    ''' view and both ID lists from the result; view and lists are cleared before the query runs, so
    ''' a failing query leaves them empty rather than stale.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim startTime As Date = Me.DateTimePicker3.Value
        Dim endtime As Date = Me.DateTimePicker4.Value
        '=====================================
        Dim t_DateRrom As Date
        Dim t_DateTo As Date
        Dim myOrderDB As New DataSet()
        Dim myTables As String
        Dim nCols As Integer
        '=======================================
        If endtime < startTime Then
            ' Equal start and end dates pass; only an end strictly earlier than the start is
            ' refused.
            Call Module_Ini.myMsgBoxInfo(nTop, nLeft, "查询结束日期必须大于开始日期,请重新选择查询日期。")
            Exit Sub
        End If
        t_DateRrom = CDate("#" & startTime.ToString("yyyy-MM-dd") & " 1:00:00 AM#")
        t_DateTo = CDate("#" & endtime.ToString("yyyy-MM-dd") & " 23:59:59#")
        myTables = "INFO"
        '===================================
        Dim SqlCodeOrder As String = ""
        ' SelectedIndex picks the query: 0 lists every pending order (State '0') with no date
        ' filter, 1 pending orders in range, 2 sold ('1'), 3 cancelled ('2'), 4 expired ('3'); any
        ' other index leaves SqlCodeOrder empty and mStyle at its default.
        nCols = Me.ComboBox2.SelectedIndex
        Dim mStyle As String = "等待"
        ' The bounds run from one second past midnight of the start day to the last second of the
        ' end day, so both days are included; they are spliced into #-delimited date literals in
        ' the query text.
        Dim b_D As String = startTime.ToString("yyyy-MM-dd") & " 00:00:01"
        Dim e_D As String = endtime.ToString("yyyy-MM-dd") & " 23:59:59"
        '====================================
        Select Case nCols
            Case 0
                mStyle = "等待"
                ' Every query selects the same thirteen columns in the same order, because the
                ' fill loop reads them by position: 0-9 go to view columns 1-10, 11 and 12 go to
                ' the ID lists, and State (10) is not read.
                SqlCodeOrder = "select [GoodID], [GoodName], [Describe], [OrderNumber], [OrderPrice], [memberName], [Tel], [EmployeeName], [OrderDate], [EndDate], [State],[OrderGoodsID], [memberID]  from OrderGoods  where State='0' "
            Case 1
                mStyle = "等待"
                SqlCodeOrder = "select [GoodID], [GoodName], [Describe], [OrderNumber], [OrderPrice], [memberName], [Tel], [EmployeeName], [OrderDate], [EndDate], [State],[OrderGoodsID], [memberID]  from OrderGoods  where State='0' and  OrderDate BETWEEN #" & b_D & "# and #" & e_D & "#"
            Case 2
                mStyle = "销售"
                SqlCodeOrder = "select [GoodID], [GoodName], [Describe], [OrderNumber], [OrderPrice], [memberName], [Tel], [EmployeeName], [OrderDate], [EndDate], [State],[OrderGoodsID], [memberID]  from OrderGoods  where State='1' and  OrderDate BETWEEN #" & b_D & "# and #" & e_D & "#"
            Case 3
                mStyle = "退定"
                SqlCodeOrder = "select [GoodID], [GoodName], [Describe], [OrderNumber], [OrderPrice], [memberName], [Tel], [EmployeeName], [OrderDate], [EndDate], [State],[OrderGoodsID], [memberID]  from OrderGoods  where State='2' and  OrderDate BETWEEN #" & b_D & "# and #" & e_D & "#"
            Case 4
                mStyle = "过期"
                SqlCodeOrder = "select [GoodID], [GoodName], [Describe], [OrderNumber], [OrderPrice], [memberName], [Tel], [EmployeeName], [OrderDate], [EndDate], [State],[OrderGoodsID], [memberID]  from OrderGoods  where State='3' and  OrderDate BETWEEN #" & b_D & "# and #" & e_D & "#"
        End Select
        '=======================================

        Try
            ' Clearing the view and both lists together keeps list index i matched to view row i
            ' for the rows added below.
            Me.MySuperDataView1.ClearMydataview()
            Me.OrderGoodsIDList.Clear()
            Me.MemberIDList.Clear()
            myOrderDB = Module_Ini.FIni_DB_Select(SqlCodeOrder, myTables)
            If myOrderDB.Tables(myTables).Rows.Count > 0 Then
                Dim j As Integer
                Dim m As String
                For j = 0 To myOrderDB.Tables(myTables).Rows.Count - 1
                    ' The first view column shows a 1-based sequence number, so record j displays
                    ' j + 1.
                    m = j + 1
                    With Me.MySuperDataView1
                        ' Set to 12 before each record's cells are written; twelve cells, columns
                        ' 0 through 11, are then filled for row j.
                        .addNewRow = 12
                        .setUnitValue_TextBox(0, j) = m
                        .setUnitValue_TextBox(1, j) = myOrderDB.Tables(myTables).Rows(j)(0).ToString.Trim
                        .setUnitValue_TextBox(2, j) = myOrderDB.Tables(myTables).Rows(j)(1).ToString.Trim
                        .setUnitValue_TextBox(3, j) = myOrderDB.Tables(myTables).Rows(j)(2).ToString.Trim
                        .setUnitValue_TextBox(4, j) = myOrderDB.Tables(myTables).Rows(j)(3).ToString.Trim
                        .setUnitValue_TextBox(5, j) = myOrderDB.Tables(myTables).Rows(j)(4).ToString.Trim
                        .setUnitValue_TextBox(6, j) = myOrderDB.Tables(myTables).Rows(j)(5).ToString.Trim
                        .setUnitValue_TextBox(7, j) = myOrderDB.Tables(myTables).Rows(j)(6).ToString.Trim
                        .setUnitValue_TextBox(8, j) = myOrderDB.Tables(myTables).Rows(j)(7).ToString.Trim
                        .setUnitValue_TextBox(9, j) = myOrderDB.Tables(myTables).Rows(j)(8).ToString.Trim
                        .setUnitValue_TextBox(10, j) = myOrderDB.Tables(myTables).Rows(j)(9).ToString.Trim
                        ' Column 11 shows the status word chosen with the query, not the State
                        ' value from the record.
                        .setUnitValue_TextBox(11, j) = mStyle
                    End With
                    ' OrderGoodsID and memberID stay off-screen in lists indexed like the view
                    ' rows; the cancel and sell actions look them up by the selected row number.
                    Me.OrderGoodsIDList.Add((myOrderDB.Tables(myTables).Rows(j)(11)).ToString.Trim)
                    Me.MemberIDList.Add((myOrderDB.Tables(myTables).Rows(j)(12)).ToString.Trim)
                Next

            End If
            myOrderDB.Clear()
            myOrderDB.Dispose()
        Catch ex As Exception
            ' Any failure while filling ends here with a generic message; rows added before the
            ' failure stay in the view.
            Call Module_Ini.myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Exit Sub
        End Try
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hiding Panel5 keeps its labels; they hold the last order's values until Button3 fills
        ' them again.
        Me.Panel5.Visible = False
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Me.Panel5.Visible = False
    End Sub
    ''' <summary>
    ''' 取地址
    ''' </summary>
    Private Function GetMemberAddress(ByVal p As String) As String
        Dim myOrderDB As DataSet
        Dim tmpAddress As String = ""
        Dim mySqlCode As String
        Dim myTaables As String
        ' Looks up the Address of one order by OrderGoodsID, doubling single quotes so the ID
        ' stays inside the SQL string literal; the result is empty when no row matches, the field
        ' is DBNull, or the query throws.
        mySqlCode = "select [Address] from   OrderGoods   where   OrderGoodsID='" & Replace(p, "'", "''") & "'"
        myTaables = "INFO"
        Try
            myOrderDB = Module_Ini.FIni_DB_Select(mySqlCode, myTaables)
            If myOrderDB.Tables(myTaables).Rows.Count > 0 Then
                If IsDBNull(myOrderDB.Tables(myTaables).Rows(0)(0)) Then
                    tmpAddress = ""
                Else
                    tmpAddress = myOrderDB.Tables(myTaables).Rows(0)(0).ToString.Trim
                End If
            End If
            myOrderDB.Clear()
            myOrderDB.Dispose()
        Catch ex As Exception
            Call Module_Ini.myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
        Return tmpAddress
    End Function
    Private Function GetRemark(ByVal p As String) As String
        Dim myOrderDB As DataSet
        Dim tmpRemark As String = ""
        Dim mySqlCode As String
        Dim myTaables As String
        ' Same lookup as GetMemberAddress but for the Remark field; it returns an empty string on
        ' no match, DBNull or error, so callers can put the result straight into a label.
        mySqlCode = "select [Remark] from  OrderGoods   where   OrderGoodsID='" & Replace(p, "'", "''") & "'"
        myTaables = "INFO"
        Try
            myOrderDB = Module_Ini.FIni_DB_Select(mySqlCode, myTaables)
            If myOrderDB.Tables(myTaables).Rows.Count > 0 Then
                If IsDBNull(myOrderDB.Tables(myTaables).Rows(0)(0)) Then
                    tmpRemark = ""
                Else
                    tmpRemark = myOrderDB.Tables(myTaables).Rows(0)(0).ToString.Trim
                End If
            End If
            myOrderDB.Clear()
            myOrderDB.Dispose()
        Catch ex As Exception
            Call Module_Ini.myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
        Return tmpRemark
    End Function
    ''' <summary>
    ''' 查看对应表中对应商品的原售价。
    ''' </summary>
    Private Function GetOldPrice(ByVal p As String, ByVal tables As String) As String
        Dim myOrderDB As DataSet
        Dim tmpNum As String = ""
        Dim mySqlCode As String
        Dim myTaables As String
        ' The caller passes the whole table name, a goodStock_ table built from the goods' block
        ' name; the goods ID is quote-escaped for the literal.
        mySqlCode = "select [OldPrice] from " & tables & "  where   GoodID='" & Replace(p, "'", "''") & "'"
        myTaables = "INFO"
        Try
            myOrderDB = Module_Ini.FIni_DB_Select(mySqlCode, myTaables)
            If myOrderDB.Tables(myTaables).Rows.Count > 0 Then
                ' Only the first matching row is read; a DBNull OldPrice becomes an empty string
                ' through ToString, the same as no row, and Button2 refuses the sale on an empty
                ' price.
                tmpNum = myOrderDB.Tables(myTaables).Rows(0)(0).ToString.Trim
            Else
                tmpNum = ""
            End If
            myOrderDB.Clear()
            myOrderDB.Dispose()
        Catch ex As Exception
            Call Module_Ini.myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
        Return tmpNum
    End Function
    ''' <summary>
    ''' Prepares a cancellation: copies the selected order into Panel5's labels and centres the
    ''' panel; Button8 later acts on the order ID left in Label37.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '========================================
        If Me.MySuperDataView1.GetRowsNumber <= 1 Then
            ' A row count of one or less is treated as having no orders to act on.
            Exit Sub
        End If
        ' The last row index is refused, so it is never used to index OrderGoodsIDList or
        ' MemberIDList.
        If Me.MySuperDataView1.GetRowsNumber - 1 = Me.MySuperDataView1.GetSelectRowNum Then Exit Sub
        '如果是最后一行，则无法取消订单。
        Me.Label37.Text = Me.OrderGoodsIDList(Me.MySuperDataView1.GetSelectRowNum)
        Me.Label23.Text = Ini_UserName
        ' GetSelectRowsData indexes follow the fill layout: 1 goods ID, 2 name, 3 description, 4
        ' quantity, 5 order price, 6 member name, 7 phone, 9 order date, 10 end date.
        Me.Label68.Text = Me.MySuperDataView1.GetSelectRowsData(1)
        Me.Label69.Text = Me.MySuperDataView1.GetSelectRowsData(2)
        Me.Label70.Text = Me.MySuperDataView1.GetSelectRowsData(3)
        Me.Label73.Text = Me.MySuperDataView1.GetSelectRowsData(4)
        Me.Label74.Text = Me.MySuperDataView1.GetSelectRowsData(5)
        Me.Label76.Text = Me.MySuperDataView1.GetSelectRowsData(9).ToString
        Me.Label77.Text = Me.MySuperDataView1.GetSelectRowsData(10).ToString
        Me.Label78.Text = Me.MemberIDList(Me.MySuperDataView1.GetSelectRowNum)
        Me.Label79.Text = Me.MySuperDataView1.GetSelectRowsData(6).ToString
        Me.Label80.Text = Me.MySuperDataView1.GetSelectRowsData(7).ToString
        ' Address and remark are not in the view, so each needs its own query by the order ID just
        ' placed in Label37.
        Me.Label81.Text = Me.GetMemberAddress(Me.Label37.Text.Trim)
        Me.Label82.Text = Me.GetRemark(Me.Label37.Text.Trim)
        '=====================================================================================
        With Me.Panel5
            ' Centres the panel in the form: a form 600 pixels high and a panel 400 high give Top
            ' = (600 - 400) / 2 = 100.
            .Top = (Me.Height - Me.Panel5.Height) / 2
            .Left = (Me.Width - Me.Panel5.Width) / 2
            .Visible = True
        End With
        '===================================================================================
    End Sub

    ''' <summary>
    ''' Confirms the cancellation: sets the order to State '2', records the current user and time,
    ''' then removes the order from both lists and the view at the same index.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim mySqlCode As String = ""
        Try
            ' dealDate is written as a #-delimited literal in 24-hour yyyy-MM-dd HH:mm:ss form;
            ' the order ID comes from Label37, filled by Button3.
            mySqlCode = "update OrderGoods set State='2' , CancelEmployeeName='" & Replace(Ini_UserName, "'", "''") & "', dealDate=#" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "#  where OrderGoodsID='" & Replace(Me.Label37.Text.Trim, "'", "''") & "'"
            Call Module_Ini.FIni_DB_Exece(mySqlCode)
            ' The lists are trimmed before DeleteRows_X so all three removals read GetSelectRowNum
            ' while the view row still exists.
            Me.OrderGoodsIDList.RemoveAt(Me.MySuperDataView1.GetSelectRowNum)
            Me.MemberIDList.RemoveAt(Me.MySuperDataView1.GetSelectRowNum)
            Me.MySuperDataView1.DeleteRows_X(Me.MySuperDataView1.GetSelectRowNum)
            Me.Panel5.Visible = False
            ' The message takes the ID from Label37 because it has already left OrderGoodsIDList.
            Call Module_Ini.myMsgBoxOK(nTop, nLeft, "订单号" & Me.Label37.Text.Trim & "取消成功。")
        Catch ex As Exception
            Call Module_Ini.myMsgBoxError(nTop, nLeft, "系统错误，订单号" & Me.Label37.Text.Trim & "取消失败，请查找原因重试，或联系我们客服帮您解决此问题。")
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' 检查待售商品是否有库存。
    ''' </summary>
    Private Function CheckGoodsIsHave(ByVal p As String) As Boolean
        Dim tmpPromotionDB As DataSet
        Dim tmpSQLCode As String
        Dim tmpTabale As String
        '============================
        Dim flg As Boolean = False
        Dim tmpPromotionNum As String
        Dim promotionNum As Integer
        '========================================================
        tmpSQLCode = "select [InNumber] from goodStock   where   GoodID='" & Replace(p, "'", "''") & "'"
        tmpTabale = "INFO"
        Try
            tmpPromotionDB = Module_Ini.FIni_DB_Select(tmpSQLCode, tmpTabale)
            If tmpPromotionDB.Tables(tmpTabale).Rows.Count > 0 Then
                tmpPromotionNum = tmpPromotionDB.Tables(tmpTabale).Rows(0)(0).ToString.Trim
                ' CInt throws on empty or non-numeric text; the Catch then shows the error and the
                ' function returns False.
                promotionNum = CInt(tmpPromotionNum)
                If promotionNum > 0 Then flg = True Else flg = False
            Else
                flg = False
            End If
            tmpPromotionDB.Clear()
            tmpPromotionDB.Dispose()
        Catch ex As Exception
            Call Module_Ini.myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
        Return flg
    End Function
    '取会员转的折扣率。
    Private Function GetDiscount(ByVal p As String) As String
        Dim myDiscountDB As DataSet
        Dim tmpPromotionNum As String = "1"
        Dim mySqlCode As String
        Dim myTaables As String
        ' Returns the member level's discount as text, or the default "1" when no member_level row
        ' matches (for example the "00" that CheckMember gives an unknown member, if no level has
        ' that ID) or when the query throws.
        mySqlCode = "select [member_level.Discount] from member_level  where  memberLevelID='" & Replace(p, "'", "''") & "'"
        myTaables = "INFO"
        Try
            myDiscountDB = Module_Ini.FIni_DB_Select(mySqlCode, myTaables)
            If myDiscountDB.Tables(myTaables).Rows.Count > 0 Then
                tmpPromotionNum = myDiscountDB.Tables(myTaables).Rows(0)(0).ToString.Trim
            Else
                tmpPromotionNum = "1"
            End If
            myDiscountDB.Clear()
            myDiscountDB.Dispose()
        Catch ex As Exception
            Call Module_Ini.myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
        Return tmpPromotionNum
    End Function
    ''' <summary>
    ''' Maps a member ID to its memberLevelID, returning "00" when the member is not found or the
    ''' query throws; Button2 passes the result straight to GetDiscount.
    ''' </summary>
    Private Function CheckMember(ByVal p As String) As String
        Dim tmpPromotionDB As DataSet
        Dim tmpPromotionNum As String
        Dim tmpSQLCode As String
        Dim tmpTabale As String
        tmpSQLCode = "select [memberLevelID] from member_Info   where   memberID='" & Replace(p, "'", "''") & "'"
        tmpTabale = "INFO"
        tmpPromotionNum = "00"
        Try
            tmpPromotionDB = Module_Ini.FIni_DB_Select(tmpSQLCode, tmpTabale)
            If tmpPromotionDB.Tables(tmpTabale).Rows.Count > 0 Then
                tmpPromotionNum = tmpPromotionDB.Tables(tmpTabale).Rows(0)(0).ToString.Trim
            Else
                tmpPromotionNum = "00"
            End If
            tmpPromotionDB.Clear()
            tmpPromotionDB.Dispose()
        Catch ex As Exception
            Call Module_Ini.myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
        Return tmpPromotionNum
    End Function
    ''' <summary>
    ''' Reads the goods' own Discount from the given stock table as a Single, defaulting to 1 for no
    ''' row or an error; Button2 treats exactly 1 as no goods discount and falls back to the
    ''' member's level discount.
    ''' </summary>
    Private Function GetPriceDis(ByVal tables As String, ByVal p As String) As Single
        Dim tmpPromotionDB As DataSet
        Dim tmpPromotionNum As Single = 1
        Dim mySqlCode As String
        Dim myTaables As String
        mySqlCode = "select [Discount] from " & tables & "  where   GoodID='" & Replace(p, "'", "''") & "'"
        myTaables = "INFO"
        Try
            tmpPromotionDB = Module_Ini.FIni_DB_Select(mySqlCode, myTaables)
            If tmpPromotionDB.Tables(myTaables).Rows.Count > 0 Then
                ' The trimmed text is converted to Single on assignment, so a non-numeric or
                ' DBNull (empty) value throws and the Catch leaves the result at 1.
                tmpPromotionNum = tmpPromotionDB.Tables(myTaables).Rows(0)(0).ToString.Trim
            Else
                tmpPromotionNum = 1
            End If
            tmpPromotionDB.Clear()
            tmpPromotionDB.Dispose()
        Catch ex As Exception
            Call Module_Ini.myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
        Return tmpPromotionNum
    End Function
    ''' <summary>
    ''' Prepares a sale of the selected order: an order with no goods ID opens Panel8, where a price
    ''' is typed in, while an order with a goods ID opens Panel10 with a suggested price computed
    ''' from stock and discounts.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '========================================
        Dim GetOldPriceNum As Decimal
        Dim tmpMemberPriceDiscount As Single
        Dim tmpDiscount As Decimal
        Dim tmpBlockName As String
        '========================================
        If Me.MySuperDataView1.GetRowsNumber <= 1 Then
            Exit Sub
        End If
        If Me.MySuperDataView1.GetRowsNumber - 1 = Me.MySuperDataView1.GetSelectRowNum Then Exit Sub
        '==============================================================
        Dim GoodID As String = Me.MySuperDataView1.GetSelectRowsData(1).ToString.Trim
        ' An empty goods ID means the order is not tied to a stocked item, so no stock or price
        ' lookup is made.
        If GoodID = "" Then
            Me.Label83.Text = Me.OrderGoodsIDList(Me.MySuperDataView1.GetSelectRowNum)
            Me.Label75.Text = Ini_UserName
            Me.Label72.Text = Me.MySuperDataView1.GetSelectRowsData(2)
            Me.Label62.Text = Me.MySuperDataView1.GetSelectRowsData(3)
            ' Label61 (quantity) and Label58 (order price) are read back by Button10 when the sale
            ' is confirmed.
            Me.Label61.Text = Me.MySuperDataView1.GetSelectRowsData(4)
            Me.Label58.Text = Me.MySuperDataView1.GetSelectRowsData(5)
            Me.Label49.Text = Me.MySuperDataView1.GetSelectRowsData(9).ToString
            Me.Label45.Text = Me.MySuperDataView1.GetSelectRowsData(10).ToString
            Me.Label44.Text = Me.MemberIDList(Me.MySuperDataView1.GetSelectRowNum)
            Me.Label43.Text = Me.MySuperDataView1.GetSelectRowsData(6)
            Me.Label42.Text = Me.MySuperDataView1.GetSelectRowsData(7)
            Me.Label41.Text = Me.GetMemberAddress(Me.Label83.Text.Trim)
            Me.Label40.Text = Me.GetRemark(Me.Label83.Text.Trim)
            '==========================================================================
            With Me.Panel8
                .Top = (Me.Height - Me.Panel8.Height) / 2
                .Left = (Me.Width - Me.Panel8.Width) / 2
                .Visible = True
            End With
            '===========================================================================
        Else
            '================================================================
            Me.Label115.Text = Me.OrderGoodsIDList(Me.MySuperDataView1.GetSelectRowNum)
            Me.Label114.Text = Ini_UserName
            Me.Label142.Text = GoodID
            Me.Label113.Text = Me.MySuperDataView1.GetSelectRowsData(2)
            Me.Label112.Text = Me.MySuperDataView1.GetSelectRowsData(3)
            Me.Label111.Text = Me.MySuperDataView1.GetSelectRowsData(4)
            Me.Label110.Text = Me.MySuperDataView1.GetSelectRowsData(5)
            Me.Label109.Text = Me.MySuperDataView1.GetSelectRowsData(9).ToString
            Me.Label108.Text = Me.MySuperDataView1.GetSelectRowsData(10).ToString
            ' Label107 holds the member ID used for the level discount below; Label111 and
            ' Label110 carry quantity and order price to Button12.
            Me.Label107.Text = Me.MemberIDList(Me.MySuperDataView1.GetSelectRowNum)
            Me.Label106.Text = Me.MySuperDataView1.GetSelectRowsData(6)
            Me.Label105.Text = Me.MySuperDataView1.GetSelectRowsData(7)
            Me.Label104.Text = Me.GetMemberAddress(Me.Label115.Text.Trim)
            Me.Label103.Text = Me.GetRemark(Me.Label115.Text.Trim)
            '================================================================
            Dim tableName As String = ""
            '=========================================================
            tmpBlockName = Me.GetGoodsBlockName(GoodID)
            ' The block name selects the stock table as goodStock_ plus that name; an empty name
            ' stops the sale with a message and Panel10 stays hidden.
            If tmpBlockName = "" Then
                Call Module_Ini.myMsgBoxInfo(nTop, nLeft, "库存中还没有此商品记录，无法销售。您可先进货或作无码销售。")
                Exit Sub
            End If
            tableName = "goodStock_" & tmpBlockName
            Me.Label138.Text = Me.GetOldPrice(GoodID, tableName)
            '==================================================================================
            Dim getOldpriceStr As String = Me.Label138.Text.Trim
            ' An empty price means no stock row or a failed lookup, so the sale stops here before
            ' CDec would throw on empty text.
            If getOldpriceStr = "" Then
                Call Module_Ini.myMsgBoxInfo(nTop, nLeft, "库存中此商品没有原售价记录，无法销售。")
                Exit Sub
            End If
            GetOldPriceNum = CDec(getOldpriceStr)
            '==================================================================================
            tmpMemberPriceDiscount = Me.GetPriceDis(tableName, GoodID)
            ' Exactly 1 is read as no goods discount, so the member's level discount is used: a
            ' level discount of 0.9 on an old price of 200 gives 180. Any other goods discount,
            ' such as 0.8, is used as is and shown in Label140.
            If tmpMemberPriceDiscount = 1 Then
                Dim tmpMemberID As String = Me.CheckMember(Me.Label107.Text.Trim)
                Me.Label140.Text = Me.GetDiscount(tmpMemberID)
                '==================================================================================
                getOldpriceStr = Me.Label140.Text.Trim
                ' The member discount arrives as text and is converted with CSng; GetDiscount's
                ' default "1" leaves the old price unchanged.
                tmpMemberPriceDiscount = CSng(getOldpriceStr)
                '==================================================================================
            Else
                Me.Label140.Text = tmpMemberPriceDiscount
            End If
            ' The suggested price is discount times old price, converted to Decimal, passed
            ' through Module_Str.MIni_GetRoundFlg and shown with two decimals; 0.8 × 150 gives 120
            ' before that call.
            Me.TextBox15.Text = (Module_Str.MIni_GetRoundFlg(CDec(tmpMemberPriceDiscount * Convert.ToSingle(GetOldPriceNum)))).ToString("F2")
            With Me.Panel10
                .Top = (Me.Height - Me.Panel10.Height) / 2
                .Left = (Me.Width - Me.Panel10.Width) / 2
                .Visible = True
            End With
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Panel8.Visible = False
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Me.Panel8.Visible = False
    End Sub
    ''' <summary>
    ''' 将订单状态置为已销售。
    ''' </summary>
    Private Function UpdateSellState() As Boolean
        Dim myss As Boolean = False
        Dim mySqlCode As String = ""
        Try
            ' Marks the selected order sold (State '1'), storing the current user in
            ' CancelEmployeeName and the current time in dealDate; the ID comes from
            ' OrderGoodsIDList at the selected row, so the selection must still be on that order.
            mySqlCode = "update OrderGoods set State='1' , CancelEmployeeName='" & Replace(Ini_UserName, "'", "''") & "', dealDate=#" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "#  where OrderGoodsID='" & Replace(Me.OrderGoodsIDList(Me.MySuperDataView1.GetSelectRowNum).ToString.Trim, "'", "''") & "'"
            ' A False result from the update returns False with no message and leaves the view and
            ' lists untouched.
            If Module_Ini.FIni_DB_Exece(mySqlCode) = False Then Return False
            ' Row index and ID are captured first, so the view row and both list entries go at one
            ' index and the message can still name the order after its entry is gone.
            Dim soldRow As Integer = Me.MySuperDataView1.GetSelectRowNum
            Dim soldID As String = Me.OrderGoodsIDList(soldRow).ToString.Trim
            Me.MySuperDataView1.DeleteRows_X(soldRow)
            Me.OrderGoodsIDList.RemoveAt(soldRow)
            Me.MemberIDList.RemoveAt(soldRow)
            Me.Panel8.Visible = False
            Me.Panel10.Visible = False
            myss = True
            Call Module_Ini.myMsgBoxOK(nTop, nLeft, "订单号" & soldID & "转销售成功。")
        Catch ex As Exception
            Call Module_Ini.myMsgBoxError(nTop, nLeft, "系统错误，订单号" & Me.OrderGoodsIDList(Me.MySuperDataView1.GetSelectRowNum).ToString.Trim & "转销售失败，请查找原因重试，或联系我们客服帮您解决此问题。")
            myss = False
            Exit Function
        End Try
        Return myss
    End Function

    ''' <summary>
    ''' Completes a sale from Panel8: checks the typed price, gathers goods ID, quantity, order
    ''' price and member from the panel and the selected row, marks the order sold, then opens the
    ''' sales form with those values.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim tmpDiscount As Decimal
        Dim tmpMemberID As String
        Dim GoodID As String
        Dim GoodPrice As String
        Dim tmpGoodNum As String
        '=====================================
        Dim tmp_price_ As String = Me.TextBox8.Text.Trim
        ' StrIsNumeric is called with 12; an empty box is refused as well, and the box is cleared
        ' before returning.
        If Module_Str.StrIsNumeric(tmp_price_, 12) = False Or tmp_price_ = "" Then
            Call Module_Ini.myMsgBoxInfo(nTop, nLeft, "必须要正确输入商品单价，请重试。")
            Me.TextBox8.Text = ""
            Exit Sub
        End If
        '======================================================================
        GoodID = Me.MySuperDataView1.GetSelectRowsData(1).ToString.Trim
        ' Goods ID and member ID are read from the selected row before UpdateSellState, because
        ' that call deletes the row and its list entries.
        tmpGoodNum = Me.Label61.Text.Trim
        GoodPrice = Me.TextBox8.Text.Trim
        ' tmpDiscount comes from Label58, which Button2 filled from view column 5, the order
        ' price; CDec throws if that text is empty or not numeric.
        tmpDiscount = CDec(Me.Label58.Text.Trim)
        tmpMemberID = Me.MemberIDList(Me.MySuperDataView1.GetSelectRowNum)
        ' Both the text "非会员" and an empty ID become an empty member ID for the sales form.
        If tmpMemberID = "非会员" Or tmpMemberID = "" Then tmpMemberID = ""
        '===================================================================================================
        If Me.UpdateSellState() = False Then Exit Sub
        Call Module_Ini.FIni_OpenXSGLForm(GoodID, tmpGoodNum, GoodPrice, tmpDiscount, tmpMemberID)
    End Sub

    ''' <summary>
    ''' Same flow as Button10 but for Panel10: the price comes from TextBox15, quantity from
    ''' Label111 and order price from Label110.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Dim tmpDiscount As Decimal
        Dim tmpMemberID As String
        Dim GoodID As String
        Dim GoodPrice As String
        Dim tmpGoodNum As String
        '=====================================
        Dim tmp_price_ As String = Me.TextBox15.Text.Trim
        If Module_Str.StrIsNumeric(tmp_price_, 12) = False Or tmp_price_ = "" Then
            Call Module_Ini.myMsgBoxInfo(nTop, nLeft, "必须要正确输入商品单价，请重试。")
            Me.TextBox15.Text = ""
            Exit Sub
        End If
        '======================================================================
        GoodID = Me.MySuperDataView1.GetSelectRowsData(1).ToString.Trim
        tmpGoodNum = Me.Label111.Text.Trim
        GoodPrice = Me.TextBox15.Text.Trim
        tmpDiscount = CDec(Me.Label110.Text.Trim)
        tmpMemberID = Me.MemberIDList(Me.MySuperDataView1.GetSelectRowNum)
        If tmpMemberID = "非会员" Or tmpMemberID = "" Then tmpMemberID = ""
        '===================================================================================================
        If Me.UpdateSellState() = False Then Exit Sub
        Call Module_Ini.FIni_OpenXSGLForm(GoodID, tmpGoodNum, GoodPrice, tmpDiscount, tmpMemberID)
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.Panel10.Visible = False
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Me.Panel10.Visible = False
    End Sub

    ''' <summary>
    ''' Compares the shown text, not the index: the two pending views enable the sell and cancel
    ''' buttons, the sold and cancelled views disable them, and a text matching none of the four
    ''' leaves both buttons as they were.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        Dim tmpText As String = Me.ComboBox2.Text.Trim
        If tmpText = "显示全部未处理订单记录" Then
            Me.Button2.Enabled = True
            Me.Button3.Enabled = True
        ElseIf tmpText = "显示未处理订单记录" Then
            Me.Button2.Enabled = True
            Me.Button3.Enabled = True
        ElseIf tmpText = "显示已销售订单记录" Then
            Me.Button2.Enabled = False
            Me.Button3.Enabled = False
        ElseIf tmpText = "显示已退定订单记录" Then
            Me.Button2.Enabled = False
            Me.Button3.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Exports the view through Module_WriteEXCEL: a title in row 1, twelve headers in row 2, then
    ''' view row x to sheet row x + 3, with view column y in sheet column y + 1.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        '===================================
        If Me.MySuperDataView1.GetRowsNumber <= 1 Then
            ' With one row or fewer, no WEXCEL call is made.
            Exit Sub
        End If
        '===================================
        Call Module_WriteEXCEL.WEXCEL_Name(1, 12, "顾客定货明细")
        Call Module_WriteEXCEL.WEXCEL_WriteHead(2, 1, "序号")
        Call Module_WriteEXCEL.WEXCEL_WriteHead(2, 2, "商品编号")
        Call Module_WriteEXCEL.WEXCEL_WriteHead(2, 3, "商品名称")
        Call Module_WriteEXCEL.WEXCEL_WriteHead(2, 4, "商品描述")
        Call Module_WriteEXCEL.WEXCEL_WriteHead(2, 5, "数量")
        Call Module_WriteEXCEL.WEXCEL_WriteHead(2, 6, "定金")
        Call Module_WriteEXCEL.WEXCEL_WriteHead(2, 7, "顾客名称")
        Call Module_WriteEXCEL.WEXCEL_WriteHead(2, 8, "联系电话")
        Call Module_WriteEXCEL.WEXCEL_WriteHead(2, 9, "定货员工")
        Call Module_WriteEXCEL.WEXCEL_WriteHead(2, 10, "登记时间")
        Call Module_WriteEXCEL.WEXCEL_WriteHead(2, 11, "有效时间")
        Call Module_WriteEXCEL.WEXCEL_WriteHead(2, 12, "状态")
        '===================================
        Dim tmp_x As Integer = 0
        Dim tmp_y As Integer = 1
        Dim printstring As String = ""
        ' Unlike the sell and cancel actions, this loop also writes the view's last row.
        For tmp_x = 0 To Me.MySuperDataView1.GetRowsNumber - 1
            For tmp_y = 0 To 11
                '=================================================================================
                If IsDBNull(Me.MySuperDataView1.setUnitValue_TextBox(tmp_y, tmp_x)) Or Me.MySuperDataView1.setUnitValue_TextBox(tmp_y, tmp_x) = Nothing Then
                    printstring = ""
                Else
                    printstring = Me.MySuperDataView1.setUnitValue_TextBox(tmp_y, tmp_x).ToString.Trim
                End If
                Call Module_WriteEXCEL.WEXCEL_Write(tmp_x + 3, tmp_y + 1, printstring)
            Next
        Next
        '========================================
        Call Module_WriteEXCEL.WEXCEL_Close()
    End Sub
End Class

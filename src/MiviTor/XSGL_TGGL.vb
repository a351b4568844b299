''' <summary>
''' 销售退货：按销售月份、流水号、商品编码找到销售记录，写入本月 returnGoods_ 表，货物回库，
''' 现金、银行卡、会员卡支付的退款从钱箱减去。
''' </summary>
Public Class XSGL_TGGL
    Private myLeft As Integer
    Private myTop As Integer

    ''' <summary>
    ''' Stores the position that XSGL_TGGL_Load applies, so it has to be called before the form
    ''' first loads. The order is x as left, then y as top.
    ''' </summary>
    Public Sub XSGL_TGGL_Ini(ByVal x As Integer, ByVal y As Integer)
        myLeft = x
        myTop = y
    End Sub

    Private Sub XSGL_TGGL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = Main
        Me.Left = myLeft
        Me.Top = myTop
    End Sub

    ''' <summary>
    ''' Builds one return from the inputs. It validates them, finds the sale row in the month table
    ''' chosen by DateTimePicker1, and subtracts what has already been returned. It then inserts the
    ''' return row, adds the goods back to goodStock and, for some payment types, takes the refund
    ''' out of the money box.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim stOrderID As String = TextBox1.Text.Trim
        Dim stGoodID As String = TextBox2.Text.Trim
        Dim stReason As String = TextBox4.Text.Trim
        If CheckStr(stOrderID, 6) = False Or CheckStr(stGoodID, 25) = False Then
            myMsgBoxInfo(0, 0, "请正确输入流水号和商品编码，不能包含单双引号。")
            Exit Sub
        End If
        ' OrElse skips CInt when the numeric check fails, so text such as "abc" gets the message
        ' instead of a conversion error.
        If StrIsNumeric(TextBox3.Text.Trim, 5) = False OrElse CInt(TextBox3.Text.Trim) <= 0 Then
            myMsgBoxInfo(0, 0, "退货数量输入错误，请重新输入。")
            Exit Sub
        End If
        If CheckStr(stReason, 50) = False Then
            myMsgBoxInfo(0, 0, "请输入退货原因，不能包含单双引号。")
            Exit Sub
        End If
        Dim nNumber As Integer = CInt(TextBox3.Text.Trim)
        ' The table name is "sell_" followed by the six year-and-month digits of the picked date,
        ' so any day in a month selects that month's table.
        Dim stSellTable As String = "sell_" & DateTimePicker1.Value.ToString("yyyyMM")
        If FIni_IsExists(stSellTable) = False Then
            myMsgBoxInfo(0, 0, DateTimePicker1.Value.ToString("yyyy年MM月") & "没有销售记录。")
            Exit Sub
        End If
        Try
            Dim t As String = "SYXX"
            ' The later code reads columns by position in this list: r(6) is OutNumber, r(11) is
            ' SellPrice and r(15) is CashType. Only the first matching row is used.
            Dim ds As DataSet = FIni_DB_Select("select [GoodName],[TypeName],[ColorName],[ColorEName],[Size],[OldPrice],[OutNumber],[Unit],[Supplier],[Season],[Discount],[SellPrice],[EmployeeName],[MemberID],[MemberPoint],[CashType] from " & stSellTable & " where OrderID=? and GoodID=?", t, stOrderID, stGoodID)
            If ds.Tables(t).Rows.Count = 0 Then
                myMsgBoxInfo(0, 0, "没有找到流水号" & stOrderID & "中商品" & stGoodID & "的销售记录。")
                Exit Sub
            End If
            Dim r As DataRow = ds.Tables(t).Rows(0)
            ' Returns are filed under the current month, not the sale month. Only returns in this
            ' month's table are subtracted from the sold quantity.
            Dim stMonth As String = Now.ToString("yyyyMM")
            Dim nLeft As Integer = CInt(r(6))   '销售数量减去已退数量
            Dim bReturnTable As Boolean = FIni_IsExists("returnGoods_" & stMonth)
            If bReturnTable Then
                ' When nothing has been returned yet, the sum is DBNull, its ToString is empty,
                ' and Val gives 0. For example, 5 sold and 2 already returned leaves nLeft at 3.
                nLeft -= Val(FIni_DB_Select("select sum([OutNumber]) from returnGoods_" & stMonth & " where OrderID=? and GoodID=?", t, stOrderID, stGoodID).Tables(t).Rows(0)(0).ToString)
            End If
            If nNumber > nLeft Then
                myMsgBoxInfo(0, 0, "退货数量不能大于销售数量" & nLeft & "。")
                Exit Sub
            End If
            ' The refund is the unit sell price times the count, so 39.90 × 2 gives 79.80.
            Dim dReturn As Decimal = CDec(r(11)) * nNumber
            If bReturnTable = False Then
                FIni_CreatTable_returnGoods(stMonth)
            End If
            ' If the insert reports failure, the method leaves before stock or cash change.
            ' Ini_UserName is stored in ReasonEName and REGoodsFlg is set to "1".
            If FIni_DB_Exece("insert into returnGoods_" & stMonth & " ([OrderID],[GoodID],[GoodName],[TypeName],[ColorName],[ColorEName],[Size],[OldPrice],[OutNumber],[Unit],[Supplier],[Season],[Discount],[SellPrice],[AllSellPrice],[OutDateTime],[EmployeeName],[MemberID],[MemberPoint],[CashType],[Reason],[ReasonEName],[REGoodsFlg],[Remark]) values (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", _
                    stOrderID, stGoodID, r(0), r(1), r(2), r(3), r(4), r(5), nNumber, r(7), r(8), r(9), r(10), r(11), dReturn, Now.ToString("yyyy-MM-dd HH:mm:ss"), r(12), r(13), r(14), r(15), stReason, Ini_UserName, "1", "") = False Then
                Exit Sub
            End If
            ' The result of the stock update is not checked.
            FIni_DB_Exece("update goodStock set InNumber = InNumber + ? where GoodID = ?", nNumber, stGoodID)
            ' Any other CashType leaves the money box as it is.
            Select Case r(15).ToString.Trim
                Case "现金支付", "银行卡支付", "会员卡支付"
                    MoneyBox_Decrease(dReturn)
            End Select
            ds.Dispose()
            myMsgBoxOK(0, 0, "流水号" & stOrderID & "商品" & stGoodID & "退货" & nNumber & "件完成，退款" & dReturn.ToString("F2") & "元。")
            ' TextBox1 keeps the order number. Only the item, count and reason boxes are cleared.
            TextBox2.Text = ""
            TextBox3.Text = ""
            TextBox4.Text = ""
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class

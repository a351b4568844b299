' Records a checkout from a sales grid into a monthly sales table, and prepares the settlement
' panel. SellFunction, run from Button9, totals the grid and shows the payable amount, the
' discount and the member points. It then locks the form and sends the amount to the customer
' display. PictureBox14 hides the panel and unlocks the form again. InsertIntoSellMonth picks a
' per-grid routine through the nFlg_A/B/C flags, and each routine numbers the order from
' GetMaxOrderID, writes one row per grid line, lowers goodStock, credits points and the cash box,
' and prints a receipt. SetDaiJingUsed marks the coupon in TextBox11 as used.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb


Partial Public Class XSGL
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Amount that SellFunction takes off the payable total when it is positive and nFlg_A is 0.
    ''' </summary>
    Public sPubOrderPrice As Decimal

    ''' <summary>
    ''' Reset to 0 when the settlement panel is closed.
    ''' </summary>
    Private sOtherPayMoney As Decimal
    ''' <summary>
    ''' Points shown on the settlement panel, copied from Label70 by SellFunction.
    ''' </summary>
    Private nThisJFTem As Integer

    ''' <summary>
    ''' Settlement panel labels set by SellFunction: 58 is the payable total, 66 the original total,
    ''' 68 the discount, 70 the points earned, 74 the member name, and 75/76 show the sPubOrderPrice
    ''' deduction.
    ''' </summary>
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label

    ''' <summary>
    ''' Writes every sale row of the myDV2 grid into the table named by p under one order number,
    ''' and lowers stock for each row written. It then books points, the cash box and the receipt.
    ''' Each row is handled on its own: a row that fails is reported and skipped while the others
    ''' still go through, and nTemFlg records whether any row failed.
    ''' </summary>
    Private Sub InsertIntoSellMonthTwo(ByVal p As String)   '销售库的插入货物函数,形参为销售表名（同一个月为一销售表）
        Dim nViewTem As Integer = 0
        Dim nDataGridRows As Integer
        Dim s As String
        Dim nGoodStockRecord As System.Collections.ArrayList
        Dim nAllSellNum As Integer
        Dim e_s, g_s, sss As String
        Dim ValueGrade As Integer
        Dim nSellNum As Integer
        Dim sSellPrice As Decimal
        Dim f_s, i_s, j_s, l_s, k_s, m_s, o_s, p_s, q_s As String
        Dim sColor, sMemberID, sMemberName As String
        Dim rval As Single
        Dim SellPrice As Decimal
        Dim t_s As Decimal
        Dim s_s As String
        Dim ArraySellGoodInfo As ArrayList
        Dim nThisJF As Integer
        Dim na_s As String
        Dim sPayMoney, TemP2 As Decimal
        TemP2 = 0
        nGoodStockRecord = New ArrayList
        nAllSellNum = 0
        Dim nTemFlg As Boolean = True
        Dim nSoldRows As New ArrayList
        sPayMoney = 0
        nDataGridRows = GetViewRowsNum()
        ' The loops stop at nDataGridRows - 2 and leave out the last view row, so a count below 2
        ' means there are no sale rows and nothing is written or printed.
        If nDataGridRows < 2 Then Exit Sub

        s = GetMemberGrade(TextBox1.Text.Trim)
        ' ValueGrade is the divisor for points; the sale total is divided by it below.
        ValueGrade = CInt(s)


        s = GetMaxOrderID(p)
        nViewTem = CInt(s)
        ' The next order number is one above the stored maximum: a maximum of "000041" gives 41,
        ' then 42, padded to "000042". Every row of this sale shares that number.
        nViewTem = nViewTem + 1

        ' PadLeft only widens the text, so a number with more than six digits is kept whole.
        i_s = nViewTem.ToString.PadLeft(6, "0")

        sMemberID = pubMemberID.Trim
        sMemberName = pubMemName.Trim

        ' Non-members earn no points. For members, Convert.ToInt64 rounds the grid total from
        ' GetSellPrice, with halves going to even, and integer division follows. A total of 258.50
        ' becomes 258, and with a ValueGrade of 10 that gives 25 points.
        If pubMemberID = "" Then
            nThisJF = 0
        Else
            sSellPrice = GetSellPrice()
            nThisJF = Convert.ToInt64(sSellPrice) \ ValueGrade
        End If

        ArraySellGoodInfo = New ArrayList
        Dim nTe As Integer = 0
        Dim OneStruct_PrintData As Module_Str.Ini_Struct_PrintData
        ' A gift or special-price line anywhere in the sale earns no points for the whole sale.
        For nTe = 0 To nDataGridRows - 2
            If InStr(myDV2.setUnitValue_TextBox(12, nTe), "赠品") > 0 Or InStr(myDV2.setUnitValue_TextBox(12, nTe), "特价") > 0 Then nThisJF = 0
        Next
        ' The grid columns read here, named by the fields they fill: 1 GoodId, 2 GoodName, 3
        ' TypeName, 4 ColorName, 5 Size, 6 OldPrice, 7 Discount, 8 SellPrice, 9 OutNumber, 11
        ' ALLSellPrice and 12 Remark.
        For nTe = 0 To nDataGridRows - 2
            Try
                nGoodStockRecord.Clear()
                s = myDV2.setUnitValue_TextBox(1, nTe).ToString.Trim
                nGoodStockRecord = GetOtherDataFromGoodStock(s)

                ' A good with no goodStock record is reported and skipped. Nothing for it reaches
                ' the receipt list, the totals or the table.
                If nGoodStockRecord.Count < 1 Then
                    myMsgBoxError(nTop, nLeft, "商品号" & s & "库存记录错误，无法销售请更新此商品库存记录重新操作。")
                    nTemFlg = False
                    Continue For
                End If

                e_s = s
                f_s = myDV2.setUnitValue_TextBox(2, nTe).ToString.Trim
                s_s = myDV2.setUnitValue_TextBox(3, nTe).ToString.Trim
                sColor = myDV2.setUnitValue_TextBox(4, nTe).ToString.Trim
                ' The four values from GetOtherDataFromGoodStock fill ColorEName, Unit, Supplier
                ' and Season, in that order.
                j_s = nGoodStockRecord.Item(0)
                o_s = myDV2.setUnitValue_TextBox(5, nTe).ToString.Trim
                s = myDV2.setUnitValue_TextBox(6, nTe).ToString.Trim
                ' With Option Strict Off a non-numeric cell throws here. The outer catch then
                ' skips the row and clears nTemFlg.
                SellPrice = s
                s = myDV2.setUnitValue_TextBox(9, nTe).ToString.Trim
                nSellNum = s
                k_s = nGoodStockRecord.Item(1)
                m_s = nGoodStockRecord.Item(2)
                l_s = nGoodStockRecord.Item(3)
                s = myDV2.setUnitValue_TextBox(7, nTe).ToString.Trim
                rval = s
                s = myDV2.setUnitValue_TextBox(8, nTe).ToString.Trim
                t_s = s
                s = myDV2.setUnitValue_TextBox(11, nTe).ToString.Trim
                sSellPrice = s
                ' The time is taken per row, so rows of one order can carry timestamps a second
                ' apart.
                g_s = Now.ToString("yyyy-MM-dd HH:mm:ss")
                p_s = Ini_UserName
                q_s = ComboBox1.Text
                na_s = myDV2.setUnitValue_TextBox(12, nTe).ToString.Trim


                ' The receipt line is added before the insert is tried. A row whose insert fails
                ' still appears on the receipt; a row skipped for a bad cell or a missing stock
                ' record does not.
                OneStruct_PrintData.stGoodID = e_s
                OneStruct_PrintData.stGoodName = f_s
                OneStruct_PrintData.stGoodColor = sColor
                OneStruct_PrintData.stGoodSize = o_s
                OneStruct_PrintData.stOriginalPrice = SellPrice.ToString("F2")
                OneStruct_PrintData.stDiscount = rval.ToString("F2")
                OneStruct_PrintData.stSalesQuantity = nSellNum
                ' The current price on the receipt is the unit sell price times the quantity, e.g.
                ' 89.50 × 2 = 179.00.
                OneStruct_PrintData.stCurrentPrice = (t_s * nSellNum).ToString("F2")
                ArraySellGoodInfo.Add(OneStruct_PrintData)

                ' Gift and special-price remarks were found before the loop and the payment type is
                ' the same for every row, so every row gets the same nThisJF.
                If InStr(na_s, "赠品") > 0 Or InStr(na_s, "特价") > 0 Or String.Compare(q_s, "积分支付") = 0 Or String.Compare(q_s, "代金券支付") = 0 Then nThisJF = 0
                ' Only the insert sits in this inner Try, so its failure shows the per-row
                ' message. A failure in the stock update below reaches the outer catch instead.
                Try

                    '添加一个销售记录。
                    sss = "insert into " & p & "([OrderID],[GoodId],[GoodName],[TypeName],[ColorName],[ColorEName],[Size],[OldPrice],[OutNumber],[Unit],[Supplier],[Season],[Discount],[SellPrice],[ALLSellPrice],[OutDateTime],[EmployeeName],[MemberPoint], [Remark], [CashType], [MemberID], [memberName]) values ('" & i_s.Trim & "','" & e_s.Trim.Replace("'", "''") & "','" & f_s.Trim.Replace("'", "''") & "','" & s_s.Replace("'", "''") & "','" & sColor.Trim.Replace("'", "''") & "','" & j_s.Trim.Replace("'", "''") & "','" & o_s.Replace("'", "''") & "'," & SellPrice.ToString("F2") & "," & nSellNum & ",'" & k_s.Trim.Replace("'", "''") & "','" & m_s.Trim.Replace("'", "''") & "','" & l_s.Trim.Replace("'", "''") & "'," & rval.ToString("F2") & "," & t_s.ToString("F2") & "," & sSellPrice.ToString("F2") & ",'" & g_s & "','" & p_s.Trim.Replace("'", "''") & "'," & nThisJF & ",'" & na_s.Trim.Replace("'", "''") & "','" & q_s.Trim.Replace("'", "''") & "','" & sMemberID.Trim.Replace("'", "''") & "','" & sMemberName.Replace("'", "''") & "')"   ''若需要其他销售类型，在每笔交易时把交易类型加入标签[Season]中。
                    ' A false result is turned into an exception, so the catch below reports this
                    ' row and moves on to the next.
                    If Not FIni_DB_Exece(sss) Then Throw New Exception(sss)

                Catch ex As Exception
                    myMsgBoxError(nTop, nLeft, "系统错误，第" & nTe & "条商品编码" & i_s & "销售失败，请查找原因重试，或联系我们客服帮您解决此问题。")
                    nTemFlg = False
                    Continue For

                End Try
                ' The totals, the note of the row as recorded and the stock decrease only follow a
                ' successful insert. A failed insert sets nTemFlg to False and skips them.
                nAllSellNum = nAllSellNum + nSellNum
                ' TemP2 sums the line totals from column 11, and sPayMoney sums original price
                ' times quantity. The receipt prints their difference as the saving: an original
                ' 100.00 × 2 against a line total of 179.00 gives 21.00.
                TemP2 = TemP2 + sSellPrice
                sPayMoney = sPayMoney + SellPrice * nSellNum
                ' Grid indexes of the rows written, used to take them out of the grid when the
                ' sale does not fully succeed.
                nSoldRows.Add(nTe)
                ' Stock is lowered in place by the sold quantity, for the good's GoodID.
                sss = "update goodStock set InNumber = InNumber-" & nSellNum & " where GoodID='" & e_s.Replace("'", "''") & "'"
                If Not FIni_DB_Exece(sss) Then Throw New Exception(sss)


            Catch ex As Exception
                ' A bad cell or a failed stock update clears nTemFlg. After the insert, the row
                ' stays written and counted.
                myMsgBoxError(nTop, nLeft, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
                nTemFlg = False
                Continue For
            End Try
        Next
        ' Points are credited once for the whole order, and only when no row failed.
        If nTemFlg = True Then Call AddMemberGrade(nThisJF)   '修改个人积分

        ' Points are added, the cash box booked and the grid cleared when every row went through.
        ' Otherwise the rows already written leave the grid, so they are not sold again, and for
        ' cash, bank card and member card their total is booked.
        If nTemFlg = True And (String.Compare(ComboBox1.Text.Trim, "现金支付") = 0 Or String.Compare(ComboBox1.Text.Trim, "银行卡支付") = 0 Or String.Compare(ComboBox1.Text.Trim, "会员卡支付") = 0) Then   ''改进为可循环体，一条记录出错，不影响其他记录的销售。
            ' A failed cash-box booking only shows the amount to enter by hand; the sale rows stay
            ' recorded.
            If MoneyBox_Add(TemP2) = False Then myMsgBoxError(0, 0, "系统错误，此笔销售金额未能正确记入钱箱，您可把销售金额" & TemP2.ToString("F2") & "元，在钱箱管理窗口手动记入钱箱。")

            myMsgBoxOK(nTop, nLeft, "销售流水号" & i_s & "销售完成。")
            myDV2.ClearMydataview()
        ElseIf nTemFlg = True And String.Compare(ComboBox1.Text.Trim, "积分支付") = 0 Then
            ' For points and voucher payments, the cash box gets the amount in TextBox8, which
            ' SellFunction filled with the payable total, in place of the summed line totals. That
            ' amount also goes to the receipt below. Option Strict Off converts the text
            ' implicitly.
            TemP2 = TextBox8.Text.Trim
            If MoneyBox_Add(TemP2) = False Then myMsgBoxError(0, 0, "系统错误，此笔销售金额未能正确记入钱箱，您可把销售金额" & TemP2.ToString("F2") & "元，在钱箱管理窗口手动记入钱箱。")

            myMsgBoxOK(nTop, nLeft, "销售流水号" & i_s & "销售完成。")
            myDV2.ClearMydataview()
        ElseIf nTemFlg = True And String.Compare(ComboBox1.Text.Trim, "代金券支付") = 0 Then
            TemP2 = TextBox8.Text.Trim
            If MoneyBox_Add(TemP2) = False Then myMsgBoxError(0, 0, "系统错误，此笔销售金额未能正确记入钱箱，您可把销售金额" & TemP2.ToString("F2") & "元，在钱箱管理窗口手动记入钱箱。")

            myMsgBoxOK(nTop, nLeft, "销售流水号" & i_s & "销售完成。")
            myDV2.ClearMydataview()
        ElseIf nTemFlg = False Then
            If String.Compare(ComboBox1.Text.Trim, "现金支付") = 0 Or String.Compare(ComboBox1.Text.Trim, "银行卡支付") = 0 Or String.Compare(ComboBox1.Text.Trim, "会员卡支付") = 0 Then
                If MoneyBox_Add(TemP2) = False Then myMsgBoxError(0, 0, "系统错误，此笔销售金额未能正确记入钱箱，您可把销售金额" & TemP2.ToString("F2") & "元，在钱箱管理窗口手动记入钱箱。")
            End If
            ' Rows are removed from the highest stored index down, so earlier indexes stay valid
            ' even if each removal shifts the rows after it. With rows 0 and 2 sold, removing 2
            ' first leaves 0 in place.
            For nTe = nSoldRows.Count - 1 To 0 Step -1
                myDV2.DeleteRows_X(nSoldRows(nTe))
            Next
            myDV2.reWrite()
        End If
        ' The receipt is printed for printer settings 0 and 2 after either outcome, so a partly
        ' failed sale prints too. The paid, original, saving and quantity figures come from the
        ' totals above; the other values are read from TextBox8, Label62, TextBox1, Label15 and
        ' Label72 as they stand.
        If Ini_Printer_Flg = 0 Or Ini_Printer_Flg = 2 Then
            If Ini_PrintXiaoPiao(i_s, ArraySellGoodInfo, TemP2, sPayMoney, sPayMoney - TemP2, nAllSellNum, TextBox8.Text.Trim, Label62.Text.Trim, TextBox1.Text.Trim, Label15.Text.Trim, Label72.Text.Trim) = False Then
                myMsgBoxInfo(nTop, nLeft, "打印小票失败。")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs the same steps as InsertIntoSellMonthTwo, but on the myDV3 grid. The column numbers,
    ''' the points rule, the totals and the booking branches all match.
    ''' </summary>
    Private Sub InsertIntoSellMonthThree(ByVal p As String)   '销售库的插入货物函数,形参为销售表名（同一个月为一销售表）
        Dim nViewTem As Integer = 0
        Dim nDataGridRows As Integer
        Dim s As String
        Dim nGoodStockRecord As System.Collections.ArrayList
        Dim nAllSellNum As Integer
        Dim e_s, g_s, sss As String
        Dim ValueGrade As Integer
        Dim nSellNum As Integer
        Dim sSellPrice As Decimal
        Dim f_s, i_s, j_s, l_s, k_s, m_s, o_s, p_s, q_s As String
        Dim sColor, sMemberID, sMemberName As String
        Dim rval As Single
        Dim SellPrice As Decimal
        Dim t_s As Decimal
        Dim s_s As String
        Dim ArraySellGoodInfo As ArrayList
        Dim nThisJF As Integer
        Dim na_s As String
        Dim sPayMoney, TemP2 As Decimal
        TemP2 = 0
        nGoodStockRecord = New ArrayList
        nAllSellNum = 0
        Dim nTemFlg As Boolean = True
        Dim nSoldRows As New ArrayList
        sPayMoney = 0
        nDataGridRows = GetViewRowsNum()
        ' As in the myDV2 routine, the last view row is left out, so fewer than 2 rows means no
        ' sale.
        If nDataGridRows < 2 Then Exit Sub

        s = GetMemberGrade(TextBox1.Text.Trim)
        ValueGrade = CInt(s)


        s = GetMaxOrderID(p)
        nViewTem = CInt(s)
        nViewTem = nViewTem + 1

        i_s = nViewTem.ToString.PadLeft(6, "0")

        sMemberID = pubMemberID.Trim
        sMemberName = pubMemName.Trim

        If pubMemberID = "" Then
            nThisJF = 0
        Else
            sSellPrice = GetSellPrice()
            ' Points are figured from the rounded grid total with integer division; for example
            ' 99.60 rounds to 100, which with a divisor of 30 gives 3.
            nThisJF = Convert.ToInt64(sSellPrice) \ ValueGrade
        End If

        ArraySellGoodInfo = New ArrayList
        Dim nTe As Integer = 0
        Dim OneStruct_PrintData As Module_Str.Ini_Struct_PrintData
        ' A gift or special-price line anywhere in the sale earns no points for the whole sale.
        For nTe = 0 To nDataGridRows - 2
            If InStr(myDV3.setUnitValue_TextBox(12, nTe), "赠品") > 0 Or InStr(myDV3.setUnitValue_TextBox(12, nTe), "特价") > 0 Then nThisJF = 0
        Next
        For nTe = 0 To nDataGridRows - 2
            Try
                nGoodStockRecord.Clear()
                s = myDV3.setUnitValue_TextBox(1, nTe).ToString.Trim
                ' A good missing from goodStock is skipped without being added to the receipt
                ' list.
                nGoodStockRecord = GetOtherDataFromGoodStock(s)

                If nGoodStockRecord.Count < 1 Then
                    myMsgBoxError(nTop, nLeft, "商品号" & s & "库存记录错误，无法销售请更新此商品库存记录重新操作。")
                    nTemFlg = False
                    Continue For
                End If

                e_s = s
                f_s = myDV3.setUnitValue_TextBox(2, nTe).ToString.Trim
                s_s = myDV3.setUnitValue_TextBox(3, nTe).ToString.Trim
                sColor = myDV3.setUnitValue_TextBox(4, nTe).ToString.Trim
                j_s = nGoodStockRecord.Item(0)
                o_s = myDV3.setUnitValue_TextBox(5, nTe).ToString.Trim
                s = myDV3.setUnitValue_TextBox(6, nTe).ToString.Trim
                SellPrice = s
                s = myDV3.setUnitValue_TextBox(9, nTe).ToString.Trim
                nSellNum = s
                k_s = nGoodStockRecord.Item(1)
                m_s = nGoodStockRecord.Item(2)
                l_s = nGoodStockRecord.Item(3)
                s = myDV3.setUnitValue_TextBox(7, nTe).ToString.Trim
                rval = s
                s = myDV3.setUnitValue_TextBox(8, nTe).ToString.Trim
                t_s = s
                s = myDV3.setUnitValue_TextBox(11, nTe).ToString.Trim
                sSellPrice = s
                g_s = Now.ToString("yyyy-MM-dd HH:mm:ss")
                p_s = Ini_UserName
                q_s = ComboBox1.Text
                na_s = myDV3.setUnitValue_TextBox(12, nTe).ToString.Trim


                OneStruct_PrintData.stGoodID = e_s
                OneStruct_PrintData.stGoodName = f_s
                OneStruct_PrintData.stGoodColor = sColor
                OneStruct_PrintData.stGoodSize = o_s
                OneStruct_PrintData.stOriginalPrice = SellPrice.ToString("F2")
                OneStruct_PrintData.stDiscount = rval.ToString("F2")
                OneStruct_PrintData.stSalesQuantity = nSellNum
                OneStruct_PrintData.stCurrentPrice = (t_s * nSellNum).ToString("F2")
                ' The receipt line is added before the insert, so rows whose insert fails are
                ' printed as well.
                ArraySellGoodInfo.Add(OneStruct_PrintData)

                ' Every row gets the same nThisJF, as in the sibling routine.
                If InStr(na_s, "赠品") > 0 Or InStr(na_s, "特价") > 0 Or String.Compare(q_s, "积分支付") = 0 Or String.Compare(q_s, "代金券支付") = 0 Then nThisJF = 0
                Try
                    '添加一个销售记录。
                    sss = "insert into " & p & "([OrderID],[GoodId],[GoodName],[TypeName],[ColorName],[ColorEName],[Size],[OldPrice],[OutNumber],[Unit],[Supplier],[Season],[Discount],[SellPrice],[ALLSellPrice],[OutDateTime],[EmployeeName],[MemberPoint], [Remark], [CashType], [MemberID], [memberName]) values ('" & i_s.Trim & "','" & e_s.Trim.Replace("'", "''") & "','" & f_s.Trim.Replace("'", "''") & "','" & s_s.Replace("'", "''") & "','" & sColor.Trim.Replace("'", "''") & "','" & j_s.Trim.Replace("'", "''") & "','" & o_s.Replace("'", "''") & "'," & SellPrice.ToString("F2") & "," & nSellNum & ",'" & k_s.Trim.Replace("'", "''") & "','" & m_s.Trim.Replace("'", "''") & "','" & l_s.Trim.Replace("'", "''") & "'," & rval.ToString("F2") & "," & t_s.ToString("F2") & "," & sSellPrice.ToString("F2") & ",'" & g_s & "','" & p_s.Trim.Replace("'", "''") & "'," & nThisJF & ",'" & na_s.Trim.Replace("'", "''") & "','" & q_s.Trim.Replace("'", "''") & "','" & sMemberID.Trim.Replace("'", "''") & "','" & sMemberName.Replace("'", "''") & "')"   ''若需要其他销售类型，在每笔交易时把交易类型加入标签[Season]中。
                    If Not FIni_DB_Exece(sss) Then Throw New Exception(sss)

                Catch ex As Exception
                    myMsgBoxError(nTop, nLeft, "系统错误，第" & nTe & "条商品编码" & i_s & "销售失败，请查找原因重试，或联系我们客服帮您解决此问题。")
                    nTemFlg = False
                    Continue For

                End Try
                ' These totals and the sold-row list grow only for rows whose insert succeeded.
                nAllSellNum = nAllSellNum + nSellNum
                TemP2 = TemP2 + sSellPrice
                sPayMoney = sPayMoney + SellPrice * nSellNum
                nSoldRows.Add(nTe)
                sss = "update goodStock set InNumber = InNumber-" & nSellNum & " where GoodID='" & e_s.Replace("'", "''") & "'"
                If Not FIni_DB_Exece(sss) Then Throw New Exception(sss)


            Catch ex As Exception
                myMsgBoxError(nTop, nLeft, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
                nTemFlg = False
                Continue For
            End Try
        Next
        ' Points are credited only when every row was written and its stock lowered.
        If nTemFlg = True Then Call AddMemberGrade(nThisJF)   '修改个人积分

        ' As in the sibling routine, a failed row leaves only the unwritten rows in the grid.
        If nTemFlg = True And (String.Compare(ComboBox1.Text.Trim, "现金支付") = 0 Or String.Compare(ComboBox1.Text.Trim, "银行卡支付") = 0 Or String.Compare(ComboBox1.Text.Trim, "会员卡支付") = 0) Then   ''改进为可循环体，一条记录出错，不影响其他记录的销售。
            If MoneyBox_Add(TemP2) = False Then myMsgBoxError(0, 0, "系统错误，此笔销售金额未能正确记入钱箱，您可把销售金额" & TemP2.ToString("F2") & "元，在钱箱管理窗口手动记入钱箱。")

            myMsgBoxOK(nTop, nLeft, "销售流水号" & i_s & "销售完成。")
            myDV3.ClearMydataview()
        ElseIf nTemFlg = True And String.Compare(ComboBox1.Text.Trim, "积分支付") = 0 Then
            ' The amount typed into the panel replaces the summed line totals, both for the cash
            ' box and for the receipt.
            TemP2 = TextBox8.Text.Trim
            If MoneyBox_Add(TemP2) = False Then myMsgBoxError(0, 0, "系统错误，此笔销售金额未能正确记入钱箱，您可把销售金额" & TemP2.ToString("F2") & "元，在钱箱管理窗口手动记入钱箱。")

            myMsgBoxOK(nTop, nLeft, "销售流水号" & i_s & "销售完成。")
            myDV3.ClearMydataview()
        ElseIf nTemFlg = True And String.Compare(ComboBox1.Text.Trim, "代金券支付") = 0 Then
            TemP2 = TextBox8.Text.Trim
            If MoneyBox_Add(TemP2) = False Then myMsgBoxError(0, 0, "系统错误，此笔销售金额未能正确记入钱箱，您可把销售金额" & TemP2.ToString("F2") & "元，在钱箱管理窗口手动记入钱箱。")

            myMsgBoxOK(nTop, nLeft, "销售流水号" & i_s & "销售完成。")
            myDV3.ClearMydataview()
        ElseIf nTemFlg = False Then
            If String.Compare(ComboBox1.Text.Trim, "现金支付") = 0 Or String.Compare(ComboBox1.Text.Trim, "银行卡支付") = 0 Or String.Compare(ComboBox1.Text.Trim, "会员卡支付") = 0 Then
                If MoneyBox_Add(TemP2) = False Then myMsgBoxError(0, 0, "系统错误，此笔销售金额未能正确记入钱箱，您可把销售金额" & TemP2.ToString("F2") & "元，在钱箱管理窗口手动记入钱箱。")
            End If
            ' Removal goes from the highest stored index down, to keep the lower indexes pointing
            ' at the right rows.
            For nTe = nSoldRows.Count - 1 To 0 Step -1
                myDV3.DeleteRows_X(nSoldRows(nTe))
            Next
            myDV3.reWrite()
        End If
        ' The receipt prints even after a partial failure, listing every row that reached the
        ' receipt list.
        If Ini_Printer_Flg = 0 Or Ini_Printer_Flg = 2 Then
            If Ini_PrintXiaoPiao(i_s, ArraySellGoodInfo, TemP2, sPayMoney, sPayMoney - TemP2, nAllSellNum, TextBox8.Text.Trim, Label62.Text.Trim, TextBox1.Text.Trim, Label15.Text.Trim, Label72.Text.Trim) = False Then
                myMsgBoxInfo(nTop, nLeft, "打印小票失败。")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads the largest OrderID in table p as text. An empty table or a null maximum gives
    ''' "000000", so the first order becomes "000001". On a database error, a message is shown and
    ''' the empty string is returned.
    ''' </summary>
    Private Function GetMaxOrderID(ByVal p As String) As String
        Dim ds As DataSet
        Dim s As String
        Dim s_rtnValue As String = ""
        Dim s_Table As String
        s_Table = "SYXX"
        Try
            s = "select max(OrderID) from " & p
            ds = FIni_DB_Select(s, s_Table)
            If ds.Tables.Item(s_Table).Rows.Count > 0 Then
                If IsDBNull(ds.Tables.Item(s_Table).Rows(0).Item(0)) = True Then
                    s_rtnValue = "000000"
                Else
                    ' The value is kept as stored; the callers convert it with CInt, so it has to
                    ' hold digits only.
                    s_rtnValue = ds.Tables.Item(s_Table).Rows(0).Item(0)
                End If
            Else
                s_rtnValue = "000000"
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")

        End Try
        Return s_rtnValue
    End Function


    ''' <summary>
    ''' Picks the per-grid insert routine: the first of nFlg_A, nFlg_B and nFlg_C that equals 0
    ''' decides. When none is 0, nothing is written.
    ''' </summary>
    Private Sub InsertIntoSellMonth(ByVal p As String)   '插入货物函数,形参为销售表名（同一个月为一销售表）
        If nFlg_A = 0 Then
            InsertIntoSellMonthOne(p)
        ElseIf nFlg_B = 0 Then
            InsertIntoSellMonthTwo(p)
        ElseIf nFlg_C = 0 Then
            InsertIntoSellMonthThree(p)
        End If
    End Sub
    ''' <summary>
    ''' Reads the stored grade of the member in pubMemberID from member_Info. A missing member or a
    ''' null grade gives "0", because Option Strict Off turns the 0 into text. A database error
    ''' shows a message and returns the empty string.
    ''' </summary>
    Private Function GetMemberSumGrade() As String
        Dim ds As DataSet
        Dim s As String
        Dim s_rtnValue As String = ""
        Dim s_Table As String
        s_Table = "SYXX"
        Try
            s = "select grade from member_Info where memberID='" & pubMemberID.Replace("'", "''") & "'"
            ds = FIni_DB_Select(s, s_Table)
            If ds.Tables.Item(s_Table).Rows.Count > 0 Then
                If IsDBNull(ds.Tables.Item(s_Table).Rows(0).Item(0)) = True Then
                    s_rtnValue = 0
                Else
                    s_rtnValue = ds.Tables.Item(s_Table).Rows(0).Item(0)
                End If
            Else
                s_rtnValue = 0
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")

        End Try
        Return s_rtnValue
    End Function

    ''' <summary>
    ''' Opens the settlement panel. It totals the grid, shows the payable, original and discount
    ''' amounts, presets the payment amount and type, and shows the member's name and points. It
    ''' then locks the form and sends the payable amount to the customer display.
    ''' </summary>
    Private Sub SellFunction()
        Dim nDataGridRows As Integer
        Dim s As String
        Dim sPayMoney As Decimal
        Dim sOldSellPrice As Decimal
        Dim nAllSellNum As Integer
        Dim sSellPrice As Decimal

        nDataGridRows = GetViewRowsNum()
        ' The same rule as in the insert routines: fewer than 2 view rows means no sale rows.
        If nDataGridRows < 2 Then
            myMsgBoxInfo(nTop, nLeft, "您还没有添加销售商品。有销售记录才能进入结算功能。")
            TextBox2.Focus()
            Exit Sub
        End If

        sSellPrice = GetSellPrice()
        nAllSellNum = GetSellNum()
        sOldSellPrice = GetOldSellPrice()

        ' The sPubOrderPrice deduction applies only when nFlg_A is 0. It is shown in Label76 and
        ' taken off the payable total.
        If sPubOrderPrice > 0 And nFlg_A = 0 Then
            Label76.Text = sPubOrderPrice.ToString("F2")
            Label76.Visible = True
            Label75.Visible = True
            sSellPrice = sSellPrice - sPubOrderPrice
        Else
            Label76.Visible = False
            Label75.Visible = False
        End If

        ' sPayMoney keeps the payable amount after the deduction; this is the figure sent to the
        ' customer display.
        sPayMoney = sSellPrice
        Label58.Text = sSellPrice.ToString("F2")
        TextBox8.Text = sSellPrice.ToString("F2")
        Label62.Text = "0.00"
        Me.ComboBox1.SelectedIndex = 0
        Label66.Text = sOldSellPrice.ToString("F2")
        ' The discount shown is the original total less the payable one, e.g. 300.00 − 258.00 =
        ' 42.00, so a sPubOrderPrice deduction also counts as discount here.
        Me.Label68.Text = (sOldSellPrice - sSellPrice).ToString("F2")

        ' A false setting fixes the payment type at the first entry, which was selected just
        ' above.
        If Ini_PayType_Flg = CType(0, Boolean) Then
            Me.ComboBox1.Enabled = False
        End If

        With Panel13
            ' Centres the panel over the grid area. The division gives a Double, which Option
            ' Strict Off rounds into the Integer position.
            .Top = (Panel5.Height + Label21.Height + MySuperDataView1.Height - Panel13.Height) / 2
            .Left = (MySuperDataView1.Width - Panel13.Width) / 2
            .Visible = True
        End With
        Lock_Me()
        TextBox8.Focus()

        If pubMemberID = "" Then
            Label74.Text = "非会员"
            Label72.Text = 0
            Label70.Text = 0
        Else
            ' Points come from a fresh grid total, before any sPubOrderPrice deduction, with the
            ' same rounding and integer division as the insert routines. nThisJFTem keeps the
            ' value shown.
            sSellPrice = GetSellPrice()
            Dim n_VG As Integer
            s = GetMemberGrade(TextBox1.Text.Trim)
            n_VG = CInt(s)
            Label74.Text = pubMemName
            Label70.Text = Convert.ToInt64(sSellPrice) \ n_VG
            nThisJFTem = Label70.Text
            ' Label72 shows the member's stored grade as read from member_Info.
            Label72.Text = GetMemberSumGrade()
        End If


        '//////////////////////////////客显设置begin////////////////////////////////////////////////
        If Ini_CustomerMonitor_Flg = 0 Then
            ' The port is opened, written to and closed within this call, so it is not left open
            ' between settlements.
            ComOpen(Ini_CustomerMonitor_Name, Ini_CustomerMonitor_BTL)
            Com_Write(sPayMoney)
            Com_Sum_Light()
            ComClose()
        End If
        '//////////////////////////////客显设置end//////////////////////////////////////////////////
    End Sub
    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        SellFunction()
    End Sub


    Private Sub PictureBox14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox14.Click
        ' Undoes the panel state that SellFunction set up: hides the panel, clears sOtherPayMoney
        ' and unlocks what Lock_Me locked.
        Panel13.Visible = False
        Me.sOtherPayMoney = 0
        UnLock_Me()

    End Sub

    ''' <summary>
    ''' Marks the coupon whose ID is in TextBox11 as used, stamping UseTime with the current time as
    ''' a #...# date literal and setting OFlg to 0. It returns True whenever the update call does
    ''' not throw, since that call's own Boolean result is not read.
    ''' </summary>
    Private Function SetDaiJingUsed() As Boolean
        Dim sss As String
        Dim rtnVal As Boolean = False
        Try
            sss = "update Coupon set UseTime =#" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "#, OFlg=0 where CouponID='" & TextBox11.Text.Trim.Replace("'", "''") & "'"
            FIni_DB_Exece(sss)
            rtnVal = True
        Catch ex As Exception
            rtnVal = False
        End Try

        Return rtnVal

    End Function
End Class

' Builds the sale lines of a checkout form across three grids, MySuperDataView1, myDV2 and myDV3,
' and each call works on the first grid whose flag among nFlg_A, nFlg_B and nFlg_C equals 0. Text
' confirmed in TextBox2 is tried first as a one-letter price, discount or quantity command on the
' selected row, and otherwise as a goods code. CheckInsertOrUpdate then picks between adding a row
' from the database (InsertToView) and adding one more unit to the existing row (UpdateView).
' Every path keeps the same 14-column layout: row number, code, name, type, colour, size, original
' price, discount, sale price, quantity, operator, amount, remark and status mark. Label9 holds
' the running total as text that is parsed, changed and written back, and Label10 shows quantity
' and original-price totals. pubMemDiscount is shared state that InsertToView sets before any
' insert reads it.
Partial Public Class XSGL
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills a row of myDV2 from row 0 of the lookup table; the item order 0 to 8 must match the
    ''' select list built in InsertToView.
    ''' </summary>
    Private Sub InsertToTwo(ByVal myDataSet As DataSet, ByVal name As String)
        Dim index As Integer
        ' The index is read before addNewRow is set, so every cell below is written to the row
        ' numbered GetRowsNumber - 1 as counted before that call.
        index = myDV2.GetRowsNumber - 1

        Dim sellNum As Integer

        '///////////////////////////////
        '1.商品编号
        '2.商品名称
        '3.商品类型
        '4.颜色
        '5.尺寸
        '6.原价
        '7.折扣
        '8.售价
        '9.数量
        '10.操作员
        '11.金额
        '12.会员
        '13.积分

        Dim Pri As Decimal = 0
        Dim ok As Decimal
        Dim sum As Decimal
        With myDV2

            .addNewRow = 13

            .setUnitValue_TextBox(0, index) = CStr(index + 1)
            .setUnitValue_TextBox(1, index) = myDataSet.Tables(name).Rows(0).Item(0).ToString.Trim
            .setUnitValue_TextBox(2, index) = myDataSet.Tables(name).Rows(0).Item(1).ToString.Trim
            .setUnitValue_TextBox(3, index) = myDataSet.Tables(name).Rows(0).Item(2).ToString.Trim
            .setUnitValue_TextBox(4, index) = myDataSet.Tables(name).Rows(0).Item(3).ToString.Trim
            .setUnitValue_TextBox(5, index) = myDataSet.Tables(name).Rows(0).Item(4).ToString.Trim
            ' ok starts as the original price and ends as the line price that is added to Label9.
            ok = CDec(myDataSet.Tables(name).Rows(0).Item(5))
            .setUnitValue_TextBox(6, index) = ok.ToString("F2")
            Dim discount As Object = myDataSet.Tables(name).Rows(0).Item(6).ToString.Trim
            Dim fdiscount As Single = CSng(discount)
            ' A stored discount of exactly 1 means the item has no own discount, so the member
            ' discount is applied to the original price and rounded by MIni_GetDecimal; for
            ' example, 100 at 0.9 gives 90 before rounding. Any other value shows the stored
            ' discount and takes the stored sale price as it is.
            If fdiscount = 1 Then
                .setUnitValue_TextBox(7, index) = pubMemDiscount.ToString("F2")
                ok *= pubMemDiscount
                ok = MIni_GetDecimal(ok)
            Else
                .setUnitValue_TextBox(7, index) = myDataSet.Tables(name).Rows(0).Item(6).ToString.Trim
                ok = CDec(myDataSet.Tables(name).Rows(0).Item(7))
            End If


            .setUnitValue_TextBox(8, index) = ok.ToString("F2")
            Pri = ok
            ' A new line always starts with quantity 1, so the amount in column 11 equals the unit
            ' price.
            .setUnitValue_TextBox(9, index) = CStr(1)
            .setUnitValue_TextBox(10, index) = Ini_UserName

            .setUnitValue_TextBox(11, index) = ok.ToString("F2")

            ' A null remark leaves column 12 empty and marks the line green. A non-null remark is
            ' passed to CheckIsJiFen. When that check fails, the mark turns orange and the
            ' discount, price and amount are zeroed, so the line adds nothing to Label9.
            If IsDBNull(myDataSet.Tables(name).Rows(0).Item(8)) Then
                .setUnitValue_TextBox(12, index) = ""
                .setUnitValue_TextBox(13, index) = "●"
                .SetCellForeColor(13, index) = Color.Green
            Else
                .setUnitValue_TextBox(12, index) = myDataSet.Tables(name).Rows(0).Item(8).ToString.Trim

                Dim ok1 As Boolean = CheckIsJiFen(myDataSet.Tables(name).Rows(0).Item(8).ToString.Trim)
                If ok1 Then
                    .setUnitValue_TextBox(13, index) = "●"
                    .SetCellForeColor(13, index) = Color.Green
                Else
                    .setUnitValue_TextBox(13, index) = "●"
                    .SetCellForeColor(13, index) = Color.FromArgb(255, 77, 0)

                    .setUnitValue_TextBox(7, index) = "0.00"
                    .setUnitValue_TextBox(8, index) = "0.00"
                    .setUnitValue_TextBox(11, index) = "0.00"
                    ok = 0
                End If

            End If
        End With


        ' Label9 must hold text that CDec can parse; otherwise the exception reaches the Try in
        ' InsertToView.
        sum = CDec(Label9.Text)
        sum += ok
        Label9.Text = sum.ToString("F2")
        ' Pri keeps the price set before the remark check, so the customer display gets that value
        ' even when the line was zeroed. The port is opened and closed again around each single
        ' write.
        If Ini_CustomerMonitor_Flg = 0 Then
            ComOpen(Ini_CustomerMonitor_Name, Ini_CustomerMonitor_BTL)
            Com_Write(Pri)
            Com_DanJian_Light()
            ComClose()
        End If

        sellNum = GetSellNumTwo()

        Dim OldSellPrice As Decimal
        OldSellPrice = GetOldSellPriceTwo()

        Label10.Text = "数量" & sellNum & "个 原价" & OldSellPrice & "元"
    End Sub

    ''' <summary>
    ''' Same steps as InsertToTwo, applied to myDV3 with GetSellNumThree and GetOldSellPriceThree.
    ''' </summary>
    Private Sub InsertToThree(ByVal myDataSet As DataSet, ByVal name As String)
        Dim index As Integer
        index = myDV3.GetRowsNumber - 1

        Dim sellNum As Integer

        '///////////////////////////////
        '1.商品编号
        '2.商品名称
        '3.商品类型
        '4.颜色
        '5.尺寸
        '6.原价
        '7.折扣
        '8.售价
        '9.数量
        '10.操作员
        '11.金额
        '12.会员
        '13.积分

        Dim Pri As Decimal = 0
        Dim ok As Decimal
        Dim sum As Decimal
        With myDV3

            .addNewRow = 13

            .setUnitValue_TextBox(0, index) = CStr(index + 1)
            .setUnitValue_TextBox(1, index) = myDataSet.Tables(name).Rows(0).Item(0).ToString.Trim
            .setUnitValue_TextBox(2, index) = myDataSet.Tables(name).Rows(0).Item(1).ToString.Trim
            .setUnitValue_TextBox(3, index) = myDataSet.Tables(name).Rows(0).Item(2).ToString.Trim
            .setUnitValue_TextBox(4, index) = myDataSet.Tables(name).Rows(0).Item(3).ToString.Trim
            .setUnitValue_TextBox(5, index) = myDataSet.Tables(name).Rows(0).Item(4).ToString.Trim
            ok = CDec(myDataSet.Tables(name).Rows(0).Item(5))
            .setUnitValue_TextBox(6, index) = ok.ToString("F2")
            Dim discount As Object = myDataSet.Tables(name).Rows(0).Item(6).ToString.Trim
            Dim fdiscount As Single = CSng(discount)
            If fdiscount = 1 Then
                .setUnitValue_TextBox(7, index) = pubMemDiscount.ToString("F2")
                ok *= pubMemDiscount
                ok = MIni_GetDecimal(ok)
            Else
                .setUnitValue_TextBox(7, index) = myDataSet.Tables(name).Rows(0).Item(6).ToString.Trim
                ok = CDec(myDataSet.Tables(name).Rows(0).Item(7))
            End If


            .setUnitValue_TextBox(8, index) = ok.ToString("F2")
            Pri = ok
            .setUnitValue_TextBox(9, index) = CStr(1)
            .setUnitValue_TextBox(10, index) = Ini_UserName

            .setUnitValue_TextBox(11, index) = ok.ToString("F2")

            If IsDBNull(myDataSet.Tables(name).Rows(0).Item(8)) Then
                .setUnitValue_TextBox(12, index) = ""
                .setUnitValue_TextBox(13, index) = "●"
                .SetCellForeColor(13, index) = Color.Green
            Else
                .setUnitValue_TextBox(12, index) = myDataSet.Tables(name).Rows(0).Item(8).ToString.Trim

                Dim ok1 As Boolean = CheckIsJiFen(myDataSet.Tables(name).Rows(0).Item(8).ToString.Trim)
                If ok1 Then
                    .setUnitValue_TextBox(13, index) = "●"
                    .SetCellForeColor(13, index) = Color.Green
                Else
                    .setUnitValue_TextBox(13, index) = "●"
                    .SetCellForeColor(13, index) = Color.FromArgb(255, 77, 0)

                    .setUnitValue_TextBox(7, index) = "0.00"
                    .setUnitValue_TextBox(8, index) = "0.00"
                    .setUnitValue_TextBox(11, index) = "0.00"
                    ok = 0
                End If

            End If
        End With


        sum = CDec(Label9.Text)
        sum += ok
        Label9.Text = sum.ToString("F2")
        If Ini_CustomerMonitor_Flg = 0 Then
            ComOpen(Ini_CustomerMonitor_Name, Ini_CustomerMonitor_BTL)
            Com_Write(Pri)
            Com_DanJian_Light()
            ComClose()
        End If

        sellNum = GetSellNumThree()

        Dim OldSellPrice As Decimal
        OldSellPrice = GetOldSellPriceThree()
        Label10.Text = "数量" & sellNum & "个 原价" & OldSellPrice & "元"
    End Sub

    ''' <summary>
    ''' Looks up goods code p and appends it as a new line to the active grid. Nothing happens when
    ''' GetPiCiID returns an empty string, because that value names the per-batch table the query
    ''' joins.
    ''' </summary>
    Private Sub InsertToView(ByVal p As String)
        Dim piciID As String = GetPiCiID(p)

        If piciID = "" Then
            Exit Sub
        End If

        ' Outside member mode, the discount used for undiscounted items is reset from
        ' NoMemberDiscount before the insert reads pubMemDiscount.
        If Not Me.Label14.Visible Then      '非会员模式
            pubMemDiscount = NoMemberDiscount()
        End If

        '/////////////////////////////////////////////////////////////////
        'UI - 从中拿出数据
        Dim sql As String = "select " & _
                            "[goodStock.GoodID], [a.GoodName], [a.TypeName], [a.ColorName], [a.Size], [a.OldPrice], [goodStock.Discount], [goodStock.SellPrice], [goodStock.Remark] " & _
                            "from " & _
                            " goodStock," & "goodStock_" & piciID & " as a " & _
                            " where " & "a.GoodID=goodStock.GoodID and goodStock.GoodID=" & "'" & Replace(p, "'", "''") & "'"
        ' Single quotes in p are doubled so the code stays one SQL string literal. Only the first
        ' returned row is used, and a code with no matching row adds nothing.
        Dim name As String = "INFO"
        Try
            Dim myDataSet As DataSet = FIni_DB_Select(sql, name)
            If myDataSet.Tables(name).Rows.Count > 0 Then
                ' The first flag equal to 0 decides the grid; if none is 0, the data is read but
                ' no line is added.
                If nFlg_A = 0 Then
                    InsertToOne(myDataSet, name)
                ElseIf nFlg_B = 0 Then
                    InsertToTwo(myDataSet, name)
                ElseIf nFlg_C = 0 Then
                    InsertToThree(myDataSet, name)
                End If

            End If
            myDataSet.Clear()
            myDataSet.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub



    ''' <summary>
    ''' Returns the index of the row in MySuperDataView1 whose column 1 equals p, or -1. The final
    ''' row is never searched, and with fewer than 2 rows the result is always -1. When several rows
    ''' match, the loop keeps going, so the last match wins.
    ''' </summary>
    Private Function CheckInOrUpOne(ByVal p As String) As Integer
        Dim myrow As Integer = -1
        Dim str_Value As String = ""
        Dim i As Integer = 0

        If MySuperDataView1.GetRowsNumber < 2 Then
            myrow = -1
            Return myrow
        End If

        For i = 0 To MySuperDataView1.GetRowsNumber - 2
            str_Value = MySuperDataView1.setUnitValue_TextBox(1, i).ToString.Trim
            If str_Value = p Then
                myrow = i
            End If
        Next

        Return myrow
    End Function


    Private Function CheckInOrUpTwo(ByVal p As String) As Integer
        Dim myrow As Integer = -1
        Dim str_Value As String = ""
        Dim i As Integer = 0

        If myDV2.GetRowsNumber < 2 Then
            myrow = -1
            Return myrow
        End If

        For i = 0 To myDV2.GetRowsNumber - 2
            str_Value = myDV2.setUnitValue_TextBox(1, i).ToString.Trim
            If str_Value = p Then
                myrow = i
            End If
        Next

        Return myrow
    End Function

    Private Function CheckInOrUpThree(ByVal p As String) As Integer
        Dim myrow As Integer = -1
        Dim str_Value As String = ""
        Dim i As Integer = 0

        If myDV3.GetRowsNumber < 2 Then
            myrow = -1
            Return myrow
        End If

        For i = 0 To myDV3.GetRowsNumber - 2
            str_Value = myDV3.setUnitValue_TextBox(1, i).ToString.Trim
            If str_Value = p Then
                myrow = i
            End If
        Next

        Return myrow
    End Function

    ''' <summary>
    ''' Result -1 means insert a new line; any other value is the row index that UpdateView should
    ''' increment. It is also -1 when no grid flag is 0.
    ''' </summary>
    Private Function CheckInsertOrUpdate(ByVal p As String) As Integer
        Dim ok As Integer = -1

        If nFlg_A = 0 Then
            ok = CheckInOrUpOne(p)
        ElseIf nFlg_B = 0 Then
            ok = CheckInOrUpTwo(p)
        ElseIf nFlg_C = 0 Then
            ok = CheckInOrUpThree(p)
        End If

        Return ok
    End Function

    ''' <summary>
    ''' Adds one unit to row n: quantity goes up by one and the amount becomes the unit price times
    ''' the new quantity. For example, price 45.00 and quantity 2 become quantity 3 and amount
    ''' 135.00. Label9 rises by one unit price only, not by the whole new amount.
    ''' </summary>
    Private Sub UpdateOne(ByVal n As Integer)
        Dim Price As Decimal
        With MySuperDataView1

            Dim ok1 As String = .setUnitValue_TextBox(9, n)
            Dim sellNum1 As Integer = CInt(ok1)
            sellNum1 += 1

            ok1 = .setUnitValue_TextBox(8, n)

            Dim Cash1 As Decimal = CDec(ok1)
            Price = Cash1
            Cash1 *= sellNum1
            .setUnitValue_TextBox(9, n) = CStr(sellNum1)
            .setUnitValue_TextBox(11, n) = Cash1.ToString("F2")
        End With


        Dim ok As String
        ' Column 8 is read again after the With block; its value is the same price already held in
        ' Price.
        ok = MySuperDataView1.setUnitValue_TextBox(8, n)

        Dim price1 As Decimal = CDec(ok)

        Dim sum As Decimal = CDec(Label9.Text)
        sum += price1
        Label9.Text = sum.ToString("F2")

        Dim sellNum As Integer
        sellNum = GetSellNumOne()

        Dim OldSellPrice As Decimal
        OldSellPrice = GetOldSellPriceOne()

        Label10.Text = "数量" & sellNum & "个 原价" & OldSellPrice & "元"

        If Ini_CustomerMonitor_Flg = 0 Then
            ComOpen(Ini_CustomerMonitor_Name, Ini_CustomerMonitor_BTL)
            Com_Write(Price)
            Com_DanJian_Light()
            ComClose()
        End If
    End Sub

    Private Sub UpdateTwo(ByVal n As Integer)
        Dim Price As Decimal
        With myDV2
            Dim ok1 As String = .setUnitValue_TextBox(9, n)
            Dim sellNum1 As Integer = CInt(ok1)
            sellNum1 += 1

            ok1 = .setUnitValue_TextBox(8, n)

            Dim Cash1 As Decimal = CDec(ok1)
            Price = Cash1
            Cash1 *= sellNum1
            .setUnitValue_TextBox(9, n) = CStr(sellNum1)
            .setUnitValue_TextBox(11, n) = Cash1.ToString("F2")
        End With


        Dim ok As String
        ok = myDV2.setUnitValue_TextBox(8, n)

        Dim price1 As Decimal = CDec(ok)

        Dim sum As Decimal = CDec(Label9.Text)
        sum += price1
        Label9.Text = sum.ToString("F2")

        Dim sellNum As Integer
        sellNum = GetSellNumTwo()

        Dim OldSellPrice As Decimal
        OldSellPrice = GetOldSellPriceTwo()

        Label10.Text = "数量" & sellNum & "个 原价" & OldSellPrice & "元"

        If Ini_CustomerMonitor_Flg = 0 Then
            ComOpen(Ini_CustomerMonitor_Name, Ini_CustomerMonitor_BTL)
            Com_Write(Price)
            Com_DanJian_Light()
            ComClose()
        End If
    End Sub

    Private Sub UpdateTree(ByVal n As Integer)
        Dim Price As Decimal
        With myDV3
            Dim ok1 As String = .setUnitValue_TextBox(9, n)
            Dim sellNum1 As Integer = CInt(ok1)
            sellNum1 += 1

            ok1 = .setUnitValue_TextBox(8, n)

            Dim Cash1 As Decimal = CDec(ok1)
            Price = Cash1
            Cash1 *= sellNum1
            .setUnitValue_TextBox(9, n) = CStr(sellNum1)
            .setUnitValue_TextBox(11, n) = Cash1.ToString("F2")
        End With


        Dim ok As String
        ok = myDV3.setUnitValue_TextBox(8, n)

        Dim price1 As Decimal = CDec(ok)

        Dim sum As Decimal = CDec(Label9.Text)
        sum += price1
        Label9.Text = sum.ToString("F2")

        Dim sellNum As Integer
        sellNum = GetSellNumThree()

        Dim OldSellPrice As Decimal
        OldSellPrice = GetOldSellPriceThree()

        Label10.Text = "数量" & sellNum & "个 原价" & OldSellPrice & "元"

        If Ini_CustomerMonitor_Flg = 0 Then
            ComOpen(Ini_CustomerMonitor_Name, Ini_CustomerMonitor_BTL)
            Com_Write(Price)
            Com_DanJian_Light()
            ComClose()
        End If
    End Sub


    ''' <summary>
    ''' Non-numeric text in the quantity or price cells makes CInt or CDec throw; the error box here
    ''' catches it, and the grid may then keep a partial update.
    ''' </summary>
    Private Sub UpdateView(ByVal n As Integer)
        Try
            If nFlg_A = 0 Then
                UpdateOne(n)
            ElseIf nFlg_B = 0 Then
                UpdateTwo(n)
            ElseIf nFlg_C = 0 Then
                UpdateTree(n)
            End If
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    '///////////////////////////////////////////////////////////////////////////////
    Private Sub SetViewSelectDataOne(ByVal x As Integer, ByVal y As Integer, ByVal p As String)

        With MySuperDataView1
            .setUnitValue_TextBox(x, y) = p
        End With
    End Sub

    Private Sub SetViewSelectDataTwo(ByVal x As Integer, ByVal y As Integer, ByVal p As String)

        With myDV2
            .setUnitValue_TextBox(x, y) = p
        End With
    End Sub

    Private Sub SetViewSelectDataTree(ByVal x As Integer, ByVal y As Integer, ByVal p As String)

        With myDV3
            .setUnitValue_TextBox(x, y) = p
        End With
    End Sub

    ''' <summary>
    ''' Writes to the grid chosen by the same flag order as the other dispatchers; with no flag at
    ''' 0, the write is dropped.
    ''' </summary>
    Private Sub SetViewSelectData(ByVal x As Integer, ByVal y As Integer, ByVal p As String)
        If nFlg_A = 0 Then
            SetViewSelectDataOne(x, y, p)
        ElseIf nFlg_B = 0 Then
            SetViewSelectDataTwo(x, y, p)
        ElseIf nFlg_C = 0 Then
            SetViewSelectDataTree(x, y, p)
        End If


    End Sub
    '/////////////////////////////////////////////////////////////////////////////////

    Private Function GetViewSelectDataOne(ByVal x As Integer, ByVal y As Integer) As String
        Dim ret As String = ""
        With MySuperDataView1
            ret = .setUnitValue_TextBox(x, y)
        End With

        Return ret
    End Function

    Private Function GetViewSelectDataTwo(ByVal x As Integer, ByVal y As Integer) As String
        Dim ret As String = ""
        With myDV2
            ret = .setUnitValue_TextBox(x, y)
        End With

        Return ret
    End Function

    Private Function GetViewSelectDataThree(ByVal x As Integer, ByVal y As Integer) As String
        Dim ret As String = ""
        With myDV3
            ret = .setUnitValue_TextBox(x, y)
        End With

        Return ret
    End Function


    ''' <summary>
    ''' Returns an empty string when no grid flag is 0, and the CDec and CInt calls in CheckOrderDo
    ''' would then throw.
    ''' </summary>
    Private Function GetViewSelectData(ByVal x As Integer, ByVal y As Integer) As String
        Dim ret As String = ""
        If nFlg_A = 0 Then
            ret = GetViewSelectDataOne(x, y)
        ElseIf nFlg_B = 0 Then
            ret = GetViewSelectDataTwo(x, y)
        ElseIf nFlg_C = 0 Then
            ret = GetViewSelectDataThree(x, y)
        End If

        Return ret
    End Function


    ''' <summary>
    ''' Treats p as a command: its first character chooses the action and the rest is the number.
    ''' Returns True only when the command was applied, and TextBox2_KeyPress then stops without a
    ''' product lookup.
    ''' </summary>
    Private Function CheckOrderDo(ByVal p As String) As Boolean
        Dim ret As Boolean = False
        Dim sellNum As Integer
        Dim zeZhe As Decimal
        Dim dinJia As Decimal
        Dim YouHuijia As Decimal

        Dim str1 As String = Strings.Left(p, 1)
        Dim str2 As String = Strings.Right(p, p.Length - 1)

        Dim myRows As Integer = GetViewRowsNum()
        ' With fewer than 2 rows there is no filled line to change, so every command is refused.
        If myRows < 2 Then
            ret = False
            Return ret
        End If

        ' The numeric part must pass StrIsNumeric with limit 11, or the text falls through to the
        ' product lookup.
        If Not StrIsNumeric(str2, 11) Then
            ret = False
            Return ret
        End If

        ' Single-row commands act on the selected row from GetSelectViewRow. A first letter
        ' outside S, Z, N, H and T matches no case, so ret stays False.
        myRows = GetSelectViewRow()
        ' Label9 is recomputed from the line amounts afterwards; Label10 is not changed.
        Select Case str1
            ' S sets a new unit price and derives the discount from it. With original 200, S150
            ' and quantity 2, column 8 becomes 150, column 11 becomes 300.00 and column 7 becomes
            ' 0.75. Column 8 takes the typed text unformatted.
            Case "S"    'S代表折价
                '++++++++++++++++++++++++++++++++++++
                Dim str3 As String = GetViewSelectData(9, myRows)
                sellNum = CInt(str3)

                zeZhe = CDec(str2)
                YouHuijia = sellNum * zeZhe
                str3 = YouHuijia.ToString("F2")
                SetViewSelectData(8, myRows, str2)
                SetViewSelectData(11, myRows, str3)
                '++++++++++++++++++++++++++++++++++++
                str3 = GetViewSelectData(6, myRows)
                dinJia = CDec(str3)
                Dim yuanjia As Decimal = CDec(str2)
                zeZhe = yuanjia / dinJia
                str3 = zeZhe.ToString("F2")
                SetViewSelectData(7, myRows, str3)
                ret = True
                '///////////////////////////////////////
            Case "Z"    '折扣
                ' Z sets a discount rate for the selected row and rejects values above 1. With
                ' original 200, Z0.8 and quantity 3, the columns become 0.80, 160.00 and 480.00.
                ' The amount uses the unrounded unit price.
                zeZhe = CDec(str2)

                If zeZhe > 1 Or sellNum < 0 Then
                    ret = False
                Else
                    Dim str3 As String
                    zeZhe = CDec(str2)
                    str3 = zeZhe.ToString("F2")
                    SetViewSelectData(7, myRows, str3)

                    str3 = GetViewSelectData(6, myRows)
                    YouHuijia = CDec(str3)
                    YouHuijia = YouHuijia * zeZhe
                    str3 = YouHuijia.ToString("F2")
                    SetViewSelectData(8, myRows, str3)

                    str3 = GetViewSelectData(9, myRows)
                    sellNum = CInt(str3)
                    YouHuijia = YouHuijia * sellNum
                    str3 = YouHuijia.ToString("F2")
                    SetViewSelectData(11, myRows, str3)
                    ret = True
                End If
            Case "N" '数量
                ' N sets the quantity only when MIni_CheckInteger accepts the value; otherwise it
                ' returns False. Amount is column 8 times the new quantity: price 45.00 with N3
                ' gives 135.00.
                YouHuijia = CDec(str2)
                If MIni_CheckInteger(YouHuijia) Then
                    SetViewSelectData(9, myRows, str2.Trim)
                    Dim str3 As String
                    sellNum = Convert.ToInt32(YouHuijia)
                    str3 = GetViewSelectData(8, myRows)
                    YouHuijia = CDec(str3)
                    YouHuijia = YouHuijia * sellNum
                    str3 = YouHuijia.ToString("F2")
                    SetViewSelectData(11, myRows, str3)
                    ret = True
                Else
                    Exit Function
                End If
            Case "H"    '实价
                ' H overwrites only the line amount; H99 gives 99.00 in column 11, and the price
                ' and quantity stay as they were.
                Dim str3 As String = str2
                Dim YuanJia As Decimal = CDec(str3)

                str3 = YuanJia.ToString("F2")
                SetViewSelectData(11, myRows, str3)
                ret = True
            ' T writes the discount to column 7 of every filled row and reprices columns 8 and 11
            ' from it, as Z does for one row. Values above 1 are rejected.
            Case "T" '整单打折
                zeZhe = CDec(str2)

                If zeZhe > 1 Or sellNum < 0 Then
                    ret = False
                Else
                    Dim str3 As String
                    '///////////////////////////////////////////

                    str3 = zeZhe.ToString("F2")
                    Dim i As Integer = 0

                    ' GetViewRowsNum() - 2 is the index of the last filled row, matching the range
                    ' that CheckInOrUpOne searches.
                    myRows = GetViewRowsNum() - 2
                    For i = 0 To myRows
                        SetViewSelectData(7, i, str3)
                        YouHuijia = CDec(GetViewSelectData(6, i)) * zeZhe
                        SetViewSelectData(8, i, YouHuijia.ToString("F2"))
                        SetViewSelectData(11, i, (YouHuijia * CInt(GetViewSelectData(9, i))).ToString("F2"))
                    Next

                    ret = True
                    '///////////////////////////////////////////
                End If
        End Select

        If ret Then Label9.Text = GetSellPrice().ToString("F2")

        Return ret
    End Function
    ''' <summary>
    ''' The existing-row check uses the current TextBox2 text, while a new line is built from p.
    ''' Unlike TextBox2_KeyPress, it runs no stock check, and TextBox2 is always cleared afterwards.
    ''' </summary>
    Sub F5InsertToView(ByVal p As String)
        Dim ok As Integer = CheckInsertOrUpdate(TextBox2.Text.Trim)
        If ok = -1 Then
            InsertToView(p)
        Else
            UpdateView(ok)
        End If
        TextBox2.Text = ""
    End Sub
    ''' <summary>
    ''' Returns True only when the goods row exists, InNumber is not null and its value is 0 or
    ''' less. A missing row, a null or any exception gives False, so the sale goes ahead.
    ''' </summary>
    Private Function CheckStockNumberIsZero(ByVal p As String) As Boolean
        Dim ret As Boolean = False

        Dim sql As String = "select [InNumber] from goodStock where GoodID=" & "'" & Replace(p, "'", "''") & "'"
        Dim name As String = "INFO"

        Dim str As String = ""

        Try
            Dim myDataSet As DataSet = FIni_DB_Select(sql, name)
            If myDataSet.Tables(name).Rows.Count > 0 Then
                If Not IsDBNull(myDataSet.Tables(name).Rows(0).Item(0)) Then
                    str = myDataSet.Tables(name).Rows(0).Item(0).ToString.Trim
                    Dim number As Integer
                    number = CInt(str)
                    If number <= 0 Then
                        ret = True
                    Else
                        ret = False
                    End If
                Else
                    ret = False
                End If
            Else
                ret = False
            End If
            myDataSet.Clear()
            myDataSet.Dispose()
        Catch ex As Exception
            ret = False
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Enter or space confirms the entry. Commands are tried before goods lookup, so any text that
    ''' CheckOrderDo accepts is never looked up as a goods code. On the command path and on the
    ''' CheckStr rejection, TextBox2 keeps its text.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Or e.KeyChar = " "c Then
            If Not CheckStr(TextBox2.Text.Trim, 25) Then
                Exit Sub
            End If


            If CheckOrderDo(TextBox2.Text.Trim) Then       '打折，折价
                Exit Sub
            End If


            Dim ok As Integer = CheckInsertOrUpdate(TextBox2.Text.Trim)
            If ok = -1 Then
                ' Stock is checked only when a new line would be added; incrementing an existing
                ' row skips it.
                If CheckStockNumberIsZero(TextBox2.Text.Trim) Then
                    myMsgBoxInfo(nTop, nLeft, "商品[" & TextBox2.Text.Trim & "]库存为空，请尽快补货。")
                    If Ini_NetConnet_Flg _
                        And Ini_SMS_Name <> "" _
                        And Ini_SMS_JKTEL <> "" _
                        And Ini_SMS_ZeroStockTZ Then
                        '库存为0的物品，短信通知要求补货
                        Pub_SMS_StockZeroTZ(TextBox2.Text.Trim)
                    End If

                    ' When Ini_StockIsZero_Flg is off, the empty-stock item is not added and the
                    ' entry stays in TextBox2.
                    If Not Ini_StockIsZero_Flg Then
                        Exit Sub
                    End If
                End If
                InsertToView(TextBox2.Text.Trim)
            Else
                UpdateView(ok)
            End If

            TextBox2.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Clears only the active grid; Label9 and Label10 are left as they were.
    ''' </summary>
    Private Sub ClearViewALl()
        If nFlg_A = 0 Then
            MySuperDataView1.ClearMydataview()
        ElseIf nFlg_B = 0 Then
            myDV2.ClearMydataview()
        ElseIf nFlg_C = 0 Then
            myDV3.ClearMydataview()
        End If

    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ClearViewALl()
    End Sub


End Class

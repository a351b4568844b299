''' <summary>
''' Keeps a running cash balance in the MoneyBox table and computes this month's sales and
''' stock-purchase totals through the FIni_DB_* helpers. MoneyBox_Add and MoneyBox_Decrease change
''' the Money column inside the database itself, while GetMoneyBox reads back the first row's value.
''' The monthly figures come from tables whose names end in the current year and month, so the
''' results follow the system clock at the moment of the call. Failures are shown through
''' myMsgBoxError and become a False or 0 result rather than being thrown to callers.
''' </summary>
Module Module_MoneyBox_SQL
    ''' <summary>
    ''' The subtraction happens in the UPDATE itself, so the new balance never passes through this
    ''' code. The statement has no WHERE clause and applies to every MoneyBox row. Returns True once
    ''' FIni_DB_Exece returns without throwing.
    ''' </summary>
    Public Function MoneyBox_Decrease(ByVal s As Decimal) As Boolean
        Dim bReturn As Boolean = False

        Try
            Dim strSQL As String = "UPDATE MoneyBox set [Money]=[Money] - " & s
            FIni_DB_Exece(strSQL)

            bReturn = True
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
            bReturn = False
        End Try

        Return bReturn
    End Function

    ''' <summary>
    ''' Works like MoneyBox_Decrease with the sign reversed, so a negative s lowers the balance.
    ''' </summary>
    Public Function MoneyBox_Add(ByVal s As Decimal) As Boolean
        Dim bReturn As Boolean = False

        Try
            Dim strSQL As String = "update MoneyBox set [Money]=[Money] + " & s
            FIni_DB_Exece(strSQL)

            bReturn = True
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
            bReturn = False
        End Try

        Return bReturn
    End Function
    ''' <summary>
    ''' Returns 0 when the table is empty, when the value is NULL, or when the query or the
    ''' conversion throws. Only the first row is read. nTop and nLeft are only passed on to
    ''' myMsgBoxError.
    ''' </summary>
    Public Function GetMoneyBox(ByVal nTop As Integer, ByVal nLeft As Integer) As Decimal
        Dim strSQL As String
        Dim dsTmp As System.Data.DataSet
        Dim strTableName As String
        Dim dMoney As Decimal = 0
        strSQL = "select Money from MoneyBox"
        strTableName = "INFO"
        Try
            dsTmp = FIni_DB_Select(strSQL, strTableName)
            If dsTmp.Tables(strTableName).Rows.Count > 0 Then
                If IsDBNull(dsTmp.Tables(strTableName).Rows(0)(0)) Then
                    dMoney = 0
                Else
                    ' The field goes through ToString and is implicitly converted to Decimal on
                    ' assignment. A non-numeric value throws into the Catch below, leaving dMoney
                    ' at 0.
                    dMoney = dsTmp.Tables(strTableName).Rows(0)(0).ToString().Trim()
                End If
            End If
            dsTmp.Clear()
            dsTmp.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
        Return dMoney
    End Function
    Private Function GetSellPrice(ByVal nTop As Integer, ByVal nLeft As Integer) As Decimal
        Dim strSQL As String
        Dim dsTmp As System.Data.DataSet
        Dim strTableName As String
        GetSellPrice = 0
        ' The table name is the prefix plus a four-digit year and two-digit month, so each month
        ' has its own sales table. A missing table returns 0 without running a query.
        Dim strCurrentTime As String = "sell_" & Now.ToString("yyyyMM")
        If Not (FIni_IsExists(strCurrentTime)) Then
            GetSellPrice = 0
            Exit Function
        End If
        ' SUM over an empty table still returns one row holding NULL, which the IsDBNull check
        ' maps to 0.
        strSQL = "select sum([AllSellPrice]) from " & strCurrentTime

        strTableName = "INFO"
        Try
            dsTmp = FIni_DB_Select(strSQL, strTableName)
            If dsTmp.Tables(strTableName).Rows.Count > 0 Then
                If IsDBNull(dsTmp.Tables(strTableName).Rows(0)(0)) Then
                    GetSellPrice = 0
                Else
                    GetSellPrice = dsTmp.Tables(strTableName).Rows(0)(0).ToString().Trim()
                End If
            End If
            dsTmp.Clear()
            dsTmp.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            GetSellPrice = 0
        End Try
    End Function
    Private Function GetReturnPrice(ByVal nTop As Integer, ByVal nLeft As Integer) As Decimal
        Dim strSQL As String
        Dim dsTmp As System.Data.DataSet
        Dim strTableName As String
        GetReturnPrice = 0
        ' Returns are kept in the same month-named scheme under the returnGoods_ prefix. They are
        ' summed on the same AllSellPrice column.
        Dim strCurrentTime As String = "returnGoods_" & Now.ToString("yyyyMM")
        If Not (FIni_IsExists(strCurrentTime)) Then
            GetReturnPrice = 0
            Exit Function
        End If
        strSQL = "select sum([AllSellPrice]) from " & strCurrentTime

        strTableName = "INFO"
        Try
            dsTmp = FIni_DB_Select(strSQL, strTableName)
            If dsTmp.Tables(strTableName).Rows.Count > 0 Then
                If IsDBNull(dsTmp.Tables(strTableName).Rows(0)(0)) Then
                    GetReturnPrice = 0
                Else
                    GetReturnPrice = dsTmp.Tables(strTableName).Rows(0)(0).ToString().Trim()
                End If
            End If
            dsTmp.Clear()
            dsTmp.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            GetReturnPrice = 0
        End Try
    End Function
    ''' <summary>
    ''' Gives net sales for the current month as gross sales minus returns; for example, 1200 sold
    ''' and 150 returned gives 1050. Each helper reports its own error and contributes 0, so a
    ''' failure on one side still yields a figure from the other.
    ''' </summary>
    Public Function MoneyBox_GetSellPrice(ByVal nTop As Integer, ByVal nLeft As Integer) As Decimal
        Dim d As Decimal
        MoneyBox_GetSellPrice = 0
        d = GetSellPrice(nTop, nLeft)
        Dim dReturnPrice As Decimal = GetReturnPrice(nTop, nLeft)
        MoneyBox_GetSellPrice = d - dReturnPrice
    End Function

    ''' <summary>
    ''' Sums InNumber times StockPrice over every row of the goodStock_ table named by p. For
    ''' example, rows (3, 2.5) and (4, 1.0) give 7.5 + 4 = 11.5. A NULL in either column makes that
    ''' row add 0.
    ''' </summary>
    Private Function GetBlockOrderID(ByVal p As String, ByVal nTop As Integer, ByVal nLeft As Integer) As Decimal
        Dim strSQL As String
        Dim dsTmp As System.Data.DataSet
        Dim strTableName As String
        Dim i As Decimal
        GetBlockOrderID = 0
        Dim strCurrentTime As String = "goodStock_" & p
        If Not (FIni_IsExists(strCurrentTime)) Then
            GetBlockOrderID = 0
            Exit Function
        End If
        strSQL = "select [InNumber],[StockPrice] from " & strCurrentTime

        strTableName = "INFO"
        i = 0
        Dim iCount, iNumber As Integer
        Try
            dsTmp = FIni_DB_Select(strSQL, strTableName)
            If dsTmp.Tables(strTableName).Rows.Count > 0 Then
                For iCount = 0 To dsTmp.Tables(strTableName).Rows.Count - 1
                    If IsDBNull(dsTmp.Tables(strTableName).Rows(iCount)(0)) Then
                        i = 0
                    Else
                        ' InNumber is held as Integer, so a fractional value is rounded when
                        ' converted.
                        iNumber = dsTmp.Tables(strTableName).Rows(iCount)(0).ToString().Trim()
                        If IsDBNull(dsTmp.Tables(strTableName).Rows(iCount)(1)) Then
                            i = 0
                        Else
                            i = dsTmp.Tables(strTableName).Rows(iCount)(1).ToString().Trim()
                        End If
                        ' i is reassigned on every row before being added, so no value carries
                        ' over from the previous row.
                        i = i * iNumber
                    End If
                    GetBlockOrderID += i
                Next
            End If
            dsTmp.Clear()
            dsTmp.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            ' Any exception throws away the partial sum already collected from earlier rows.
            GetBlockOrderID = 0
        End Try
    End Function
    ''' <summary>
    ''' Lists the BlockOrder entries dated in the current month and adds up the stock value of each
    ''' one through GetBlockOrderID. This runs one lookup per non-null BlockName.
    ''' </summary>
    Public Function MoneyBox_GetInGoodsPrice(ByVal nTop As Integer, ByVal nLeft As Integer) As Decimal
        Dim strSQL As String
        Dim dsTmp As System.Data.DataSet
        Dim strTableName As String
        MoneyBox_GetInGoodsPrice = 0
        Dim strDateBegin, strDateEnd As String
        Dim strTmp As String = ""
        strDateBegin = Now.ToString("yyyy-MM-01 00:00:00")
        ' DaysInMonth gives the last day (28 to 31), so the range runs from the first day at
        ' 00:00:00 to the last day at 23:59:59. For example, a 30-day month ends at day 30,
        ' 23:59:59.
        strDateEnd = Now.ToString("yyyy-MM-") & DateTime.DaysInMonth(Now.Year, Now.Month) & " 23:59:59"
        ' Both bounds are wrapped in # as date literals, and BETWEEN includes both ends.
        strSQL = "select [BlockName] from BlockOrder where InDate between #" & strDateBegin & "# and #" & strDateEnd & "#"
        strTableName = "INFO"
        Dim i As Integer
        Dim p As Decimal
        Try
            dsTmp = FIni_DB_Select(strSQL, strTableName)
            If dsTmp.Tables(strTableName).Rows.Count > 0 Then
                For i = 0 To dsTmp.Tables(strTableName).Rows.Count - 1
                    If IsDBNull(dsTmp.Tables(strTableName).Rows(i)(0)) Then
                        MoneyBox_GetInGoodsPrice += 0
                    Else
                        ' A BlockName that appears in several rows is counted once per row. A
                        ' failing block shows its own error and adds 0, and the loop carries on
                        ' with the rest.
                        p = GetBlockOrderID(dsTmp.Tables(strTableName).Rows(i)(0).ToString().Trim(), nTop, nLeft)
                        MoneyBox_GetInGoodsPrice += p
                    End If
                Next
            End If
            dsTmp.Clear()
            dsTmp.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            ' Resets the total if the outer query or loop throws, discarding block values already
            ' added.
            MoneyBox_GetInGoodsPrice = 0
        End Try
    End Function
End Module

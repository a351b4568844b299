' Reads the shop database through FIni_DB_Select and sends the results out in three ways: row by
' row to the netQuery_* routines, into XML files under the etc folder beside the executable, and
' as single named values through FIni_XML_Write and FIni_IniXML_Write. Sales and returns sit in
' month tables named with a yyyyMM suffix and are filtered to today's date range. Stock is split
' into per-batch tables named goodStock_ plus a BlockName, found through goodStock or BlockOrder.
' The incremental readers select only rows whose id is above the value passed in, in id order, and
' store each row's id right after handing the row on. Errors inside each method's Try block are
' swallowed and become an empty list, False, zero or "0.00". Create_IniXML ties the summary
' helpers together and runs GetVersionInfo last.
Imports System.Xml

Module Module_SQL

    ''' <summary>
    ''' Passes today's return records with an id above p to netQuery_Return, one row at a time.
    ''' Nothing is returned; a missing month table, no matching rows or any error simply ends the
    ''' call.
    ''' </summary>
    Public Sub Query_Return(ByVal p As String)
        Dim ArrName As New ArrayList
        Dim myDS As DataSet
        ' The DataSet table is named SYXX, and the same string must be used to index myDS.Tables
        ' afterwards, or the lookup fails and the catch ends the run.
        Dim TableName As String = "SYXX"
        Dim mySQL, starTime, endTime, stTableName As String
        Dim i, j As Integer
        Try
            ' The table name is returnGoods_ followed by the four-digit year and two-digit month
            ' of the current clock, so only the current month's table is ever read.
            stTableName = "returnGoods_" & Now.ToString("yyyyMM")
            ' If the month table has not been created yet, there is nothing to send and the sub
            ' returns before building any SQL.
            If FIni_IsExists(stTableName) = False Then
                ArrName.Clear()
                Exit Sub
            End If
            ' Both bounds use today's date with fixed times, so the window covers the whole
            ' current day down to the last second; the # delimiters in the SQL mark them as date
            ' literals.
            starTime = Now.ToString("yyyy-MM-dd 00:00:00")
            endTime = Now.ToString("yyyy-MM-dd 23:59:59")
            ' CStr(CDec(p)) turns p into a plain number before it is spliced into the SQL. A
            ' non-numeric p throws here, the catch runs, and no rows are sent. The column order
            ' matters: indexes 0 to 20 are the fields handed on, and index 21 is ID.
            mySQL = "select [OrderID],[GoodID],[GoodName],[TypeName],[ColorName],[Size],[OldPrice],[OutNumber],[Unit],[Supplier],[Discount],[SellPrice],[AllSellPrice],[OutDateTime],[EmployeeName],[MemberID],[MemberPoint],[CashType],[Reason],[ReasonEName],[REGoodsFlg],[ID]from " & stTableName & " where id>" & CStr(CDec(p)) & " and OutDateTime between #" & starTime & "# and #" & endTime & "# order by id"
            myDS = FIni_DB_Select(mySQL, TableName)
            If myDS.Tables(TableName).Rows.Count <= 0 Then
                ArrName.Clear()
            Else
                i = 0
                For i = 0 To myDS.Tables(TableName).Rows.Count - 1
                    j = 0
                    ' Copies the 21 fields OrderID through REGoodsFlg into ArrName, with NULL
                    ' stored as "". ID, at index 21, is kept out of the list.
                    For j = 0 To 20
                        If IsDBNull(myDS.Tables(TableName).Rows(i)(j)) Then
                            ArrName.Add("")
                        Else
                            ArrName.Add(myDS.Tables(TableName).Rows(i)(j).ToString.Trim)
                        End If
                    Next
                    '向网站写入数据
                    netQuery_Return(ArrName)
                    ' The row's ID is recorded only after netQuery_Return has been called for it,
                    ' so the stored returnID moves forward in step with the rows already handed
                    ' on. Passing that value back as p later skips them, because the query keeps
                    ' only id > p.
                    FIni_XML_Write("returnID", myDS.Tables(TableName).Rows(i)(21).ToString.Trim)
                    ' Clearing here makes each netQuery_Return call receive exactly one row's 21
                    ' fields rather than a growing list.
                    ArrName.Clear()
                Next
            End If
            myDS.Clear()
            myDS.Dispose()
        Catch ex As Exception
            ArrName.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as Query_Return, but for today's sales in the month's sell_ table. It hands each
    ''' row to netQuery_Sale and records SaleID and NowDate. Because the list is cleared after every
    ''' row and in every failure path, the ArrayList that comes back holds no rows.
    ''' </summary>
    Public Function Query_Sale(ByVal p As String) As ArrayList
        Dim ArrName As New ArrayList
        Dim myDS As DataSet
        Dim TableName As String = "SYXX"
        Dim mySQL, starTime, endTime, stTableName As String
        Dim i, j As Integer
        Try
            ' Table name is sell_ plus the current year and month, for example sell_ followed by
            ' six digits.
            stTableName = "sell_" & Now.ToString("yyyyMM")
            If FIni_IsExists(stTableName) = False Then
                ArrName.Clear()
                Return ArrName
            End If
            starTime = Now.ToString("yyyy-MM-dd 00:00:00")
            endTime = Now.ToString("yyyy-MM-dd 23:59:59")
            ' Selects 20 columns with ID last at index 19. Unlike the return query, ID is part of
            ' the list handed on, and memberName is included. A non-numeric p makes CDec throw,
            ' and the catch ends the call.
            mySQL = "select [OrderID],[GoodID],[GoodName],[TypeName],[ColorName],[Size],[OldPrice],[OutNumber],[Unit],[Supplier],[Discount],[SellPrice],[AllSellPrice],[OutDateTime],[EmployeeName],[MemberID],[memberName],[MemberPoint],[CashType],[ID]from " & stTableName & " where id>" & CStr(CDec(p)) & " and OutDateTime between #" & starTime & "# and #" & endTime & "# order by id"
            myDS = FIni_DB_Select(mySQL, TableName)
            If myDS.Tables(TableName).Rows.Count <= 0 Then
                ArrName.Clear()
            Else
                i = 0
                For i = 0 To myDS.Tables(TableName).Rows.Count - 1
                    j = 0
                    ' j runs over all 20 selected columns, so ArrName.Item(19) is this row's ID.
                    For j = 0 To 19
                        If IsDBNull(myDS.Tables(TableName).Rows(i)(j)) Then
                            ArrName.Add("")
                        Else
                            ArrName.Add(myDS.Tables(TableName).Rows(i)(j).ToString.Trim)
                        End If
                    Next
                    '向网站写入数据
                    netQuery_Sale(ArrName)
                    ' Stores the ID taken from the list just sent, so SaleID always names the last
                    ' row passed to netQuery_Sale.
                    FIni_XML_Write("SaleID", ArrName.Item(19).ToString.Trim)

                    ' NowDate records only the two-digit day of the month at the time each row was
                    ' sent.
                    FIni_XML_Write("NowDate", Now.ToString("dd"))

                    ' Reset so the next row starts from an empty list.
                    ArrName.Clear()
                Next
            End If
            myDS.Clear()
            myDS.Dispose()
        Catch ex As Exception
            ArrName.Clear()
        End Try
        Return ArrName
    End Function

    '写入库存
    Public Function selectStock_XML() As Boolean
        ' Rewrites etc\myStock.xml from every goodStock row and returns True only when at least
        ' one row was read and the file was closed without error. If goodStock is empty, the
        ' existing file is left untouched and False is returned.
        Dim isF As Boolean = False
        Dim myDS As DataSet
        Dim TableName As String = "SYXX"
        Dim mySQL As String
        Dim pathFile, GoodID, GoodName, TypeName, Supplier, BlockName, InNumber, Discount, SellPrice As String
        GoodID = ""
        GoodName = ""
        TypeName = ""
        Supplier = ""
        BlockName = ""
        InNumber = ""
        Discount = ""
        SellPrice = ""
        Dim i As Integer

        Try
            ' Eight columns in a fixed order. The index used below for each field must match this
            ' order: 0 GoodID through 7 SellPrice.
            mySQL = "select [GoodID],[GoodName],[TypeName],[Supplier],[BlockName],[InNumber],[Discount],[SellPrice]from goodStock  order by id"
            myDS = FIni_DB_Select(mySQL, TableName)
            ' With no rows, the file is not opened at all, so an earlier myStock.xml survives.
            If myDS.Tables(TableName).Rows.Count <= 0 Then
                isF = False
            Else
                Try
                    ' The path is relative to the folder of the running executable, and the etc
                    ' subfolder must already exist for the writer to open the file.
                    pathFile = Application.StartupPath & "\etc\myStock.xml"
                    ' Opening the writer creates or overwrites the file. Any failure from here to
                    ' Close is caught by the inner Try, which sets isF to False.
                    Dim xtr As New XmlTextWriter(pathFile, System.Text.Encoding.GetEncoding("utf-8"))
                    xtr.Formatting = Formatting.Indented
                    ' The XML declaration is written as raw text before the root element.
                    xtr.WriteRaw("<?xml version=""1.0"" encoding=""utf-8"" ?>")

                    ' Root element stock holds one item element per row.
                    xtr.WriteStartElement("stock")
                    i = 0

                    For i = 0 To myDS.Tables(TableName).Rows.Count - 1

                        ' Each NULL column becomes an empty string, so every item always has all
                        ' eight child elements.
                        If IsDBNull(myDS.Tables(TableName).Rows(i)(0)) Then
                            GoodID = ""
                        Else
                            GoodID = myDS.Tables(TableName).Rows(i)(0).ToString.Trim
                        End If
                        If IsDBNull(myDS.Tables(TableName).Rows(i)(1)) Then
                            GoodName = ""
                        Else
                            GoodName = myDS.Tables(TableName).Rows(i)(1).ToString.Trim
                        End If
                        If IsDBNull(myDS.Tables(TableName).Rows(i)(2)) Then
                            TypeName = ""
                        Else
                            TypeName = myDS.Tables(TableName).Rows(i)(2).ToString.Trim
                        End If
                        If IsDBNull(myDS.Tables(TableName).Rows(i)(3)) Then
                            Supplier = ""
                        Else
                            Supplier = myDS.Tables(TableName).Rows(i)(3).ToString.Trim
                        End If
                        If IsDBNull(myDS.Tables(TableName).Rows(i)(4)) Then
                            BlockName = ""
                        Else
                            BlockName = myDS.Tables(TableName).Rows(i)(4).ToString.Trim
                        End If
                        If IsDBNull(myDS.Tables(TableName).Rows(i)(5)) Then
                            InNumber = ""
                        Else
                            InNumber = myDS.Tables(TableName).Rows(i)(5).ToString.Trim
                        End If
                        If IsDBNull(myDS.Tables(TableName).Rows(i)(6)) Then
                            Discount = ""
                        Else
                            Discount = myDS.Tables(TableName).Rows(i)(6).ToString.Trim
                        End If
                        If IsDBNull(myDS.Tables(TableName).Rows(i)(7)) Then
                            SellPrice = ""
                        Else
                            SellPrice = myDS.Tables(TableName).Rows(i)(7).ToString.Trim
                        End If


                        ' One item element per goodStock row, with children in the same order as
                        ' the SELECT.
                        xtr.WriteStartElement("item")
                        xtr.WriteElementString("GoodID", GoodID)
                        xtr.WriteElementString("GoodName", GoodName)
                        xtr.WriteElementString("TypeName", TypeName)
                        xtr.WriteElementString("Supplier", Supplier)
                        xtr.WriteElementString("BlockName", BlockName)
                        xtr.WriteElementString("InNumber", InNumber)
                        xtr.WriteElementString("Discount", Discount)
                        xtr.WriteElementString("SellPrice", SellPrice)
                        xtr.WriteEndElement()
                    Next

                    ' Closes the stock root opened before the loop.
                    xtr.WriteFullEndElement()
                    xtr.Close()
                    ' Set only after Close succeeds, so True means the file was completely
                    ' written.
                    isF = True
                Catch ex As Exception
                    isF = False
                End Try
            End If
            ' Runs on both the empty and non-empty paths. If the select itself threw, myDS is
            ' unset and the outer catch returns False.
            myDS.Clear()
            myDS.Dispose()

        Catch ex As Exception
            isF = False
        End Try

        Return isF
    End Function

    ''' <summary>
    ''' Returns the StockPrice of the first row in table p whose GoodID equals id, or 0 when no row
    ''' matches, the value is NULL or the query fails.
    ''' </summary>
    Private Function GetStockPrice(ByVal p As String, ByVal id As String) As Decimal
        Dim myDS As DataSet
        Dim TableName As String
        Dim price As Decimal
        Dim mySQL As String
        Dim str As String
        ' Single quotes in id are doubled so the value stays inside the quoted SQL literal; p is
        ' used as a table name as given.
        mySQL = "select [StockPrice] from " & p & " where GoodID='" & Replace(id, "'", "''") & "'"
        TableName = "INFO"
        Try
            myDS = FIni_DB_Select(mySQL, TableName)
            If myDS.Tables(TableName).Rows.Count > 0 Then
                ' A NULL StockPrice turns into an empty string here, and CDec("") throws, so the
                ' catch returns 0.
                str = myDS.Tables(TableName).Rows(0)(0).ToString.Trim
                price = CDec(str)
            Else
                price = 0
            End If
            myDS.Clear()
            myDS.Dispose()
        Catch ex As Exception
            price = 0
        End Try
        Return price
    End Function

    ''' <summary>
    ''' Looks up the BlockName recorded in goodStock for a GoodID and returns it trimmed, or "" when
    ''' the good is not found or the query fails.
    ''' </summary>
    Private Function GetPici(ByVal p As String) As String
        Dim myDS As DataSet
        Dim TableName As String
        Dim mySQL As String
        Dim str As String = ""
        ' Only the first matching row is used, so if a GoodID appears more than once in goodStock,
        ' the first BlockName returned wins.
        mySQL = "select [BlockName] from goodStock where GoodID='" & Replace(p, "'", "''") & "'"
        TableName = "INFO"
        Try
            myDS = FIni_DB_Select(mySQL, TableName)
            If myDS.Tables(TableName).Rows.Count > 0 Then
                str = myDS.Tables(TableName).Rows(0)(0).ToString.Trim
            Else
                str = ""
            End If
            myDS.Clear()
            myDS.Dispose()
        Catch ex As Exception
            str = ""
        End Try
        Return str
    End Function

    ''' <summary>
    ''' Finds a good's cost in two steps: GetPici gives its batch name from goodStock, then
    ''' GetStockPrice reads StockPrice from that batch's own table.
    ''' </summary>
    Private Function getCost(ByVal p As String) As Decimal
        '通过商品ID获取成本价
        Dim mySQL As String
        Dim SockName As String = GetPici(p)
        ' An empty batch name means the good is unknown or the lookup failed, so the cost is 0 and
        ' no batch table is queried.
        If SockName = "" Then Return 0
        Dim StrRtrn As Decimal
        ' For example, GoodID G1 with BlockName B07 reads StockPrice from goodStock_B07 where
        ' GoodID is G1.
        mySQL = "goodStock_" & SockName
        StrRtrn = GetStockPrice(mySQL, p)
        Return StrRtrn
    End Function

    ''' <summary>
    ''' Returns the InNumber stored in goodStock for a GoodID, or 0 if there is no row, the value is
    ''' not an integer or the query fails.
    ''' </summary>
    Private Function GetStockNumber(ByVal id As String) As Integer
        Dim myDS As DataSet
        Dim TableName As String
        Dim number As Integer
        Dim mySQL As String
        Dim str As String
        mySQL = "select [InNumber] from goodStock where GoodID='" & Replace(id, "'", "''") & "'"
        TableName = "INFO"
        Try
            myDS = FIni_DB_Select(mySQL, TableName)
            If myDS.Tables(TableName).Rows.Count > 0 Then
                str = myDS.Tables(TableName).Rows(0)(0).ToString.Trim
                ' CInt throws on an empty string, so a NULL InNumber ends in the catch and gives
                ' 0.
                number = CInt(str)
            Else
                number = 0
            End If
            myDS.Clear()
            myDS.Dispose()
        Catch ex As Exception
            number = 0
        End Try
        Return number
    End Function

    ''' <summary>
    ''' Builds one profit record per sale row with an id above p in the current month's sell_ table
    ''' and hands each to netQuery_Profit, storing the row id as ProfitID after each call. It
    ''' returns True only when at least one row was processed without an error.
    ''' </summary>
    Public Function Select_Profit(ByVal p As String) As Boolean
        Dim isF As Boolean = False
        ' Uses the current month's sell_ table; if it does not exist, the call returns False
        ' before any query.
        Dim stTableName As String = "sell_" & Now.ToString("yyyyMM")
        If FIni_IsExists(stTableName) = False Then
            isF = False
            Return isF
        End If
        ' This check keeps CDec(p) below from throwing on non-numeric input; such input returns
        ' False instead.
        If IsNumeric(p) = False Then Return False
        ' Because id is in the GROUP BY, each group is a single sale row, so the sums are that
        ' row's sellprice*outnumber and outnumber. Rows with outnumber 0 are excluded. Result
        ' columns: 0 revenue, 1 name, 2 quantity, 3 GoodID, 4 TypeName, 5 id.
        Dim mySQl As String = "select sum(sellprice * outnumber),[goodname],sum(outNumber),[GoodID],[TypeName],[id] from " & stTableName & " where id>" & CStr(CDec(p)) & " and outnumber<>0 group by goodname,GoodID,TypeName,id  order by id"
        Dim TableName As String = "INFO"
        Dim i As Integer = 0
        Dim TotalPrice, TmpPrice, Cost As Decimal
        Dim temp As String
        Dim TmpNum As Integer
        TotalPrice = 0
        Dim myDS As DataSet
        Dim arr As New ArrayList
        Try
            myDS = FIni_DB_Select(mySQl, TableName)
            If myDS.Tables(TableName).Rows.Count > 0 Then
                For i = 0 To myDS.Tables(TableName).Rows.Count - 1
                    ' arr is reused for every row and ends up with six entries in this order:
                    ' name, quantity, total cost, stock on hand, profit, type.
                    arr.Clear()
                    '商品名称
                    temp = myDS.Tables(TableName).Rows(i)(1).ToString.Trim
                    arr.Add(temp)
                    '商品数量
                    temp = myDS.Tables(TableName).Rows(i)(2).ToString.Trim
                    arr.Add(temp)
                    '商品成本价
                    Cost = getCost(myDS.Tables(TableName).Rows(i)(3).ToString.Trim)
                    '商品成本总成本
                    temp = myDS.Tables(TableName).Rows(i)(2).ToString.Trim
                    ' Total cost is the unit cost from the good's batch table times the quantity
                    ' sold; for example, a cost of 60 and a quantity of 3 give "180".
                    TmpNum = CInt(temp)
                    temp = CStr(Cost * TmpNum)
                    arr.Add(temp)
                    '库存存量
                    temp = CStr(GetStockNumber(myDS.Tables(TableName).Rows(i)(3).ToString.Trim))
                    arr.Add(temp)
                    '总价
                    temp = myDS.Tables(TableName).Rows(i)(0).ToString.Trim
                    ' Revenue from column 0; CDec throws if the sum is NULL, which sends the whole
                    ' call to the catch and returns False.
                    TmpPrice = CDec(temp)
                    Cost = getCost(myDS.Tables(TableName).Rows(i)(3).ToString.Trim)
                    '商品总数量
                    TmpNum = CInt(myDS.Tables(TableName).Rows(i)(2).ToString.Trim)
                    ' Profit equals revenue minus unit cost times quantity; for example, 300 - 60
                    ' * 3 = 120. A good with no known cost counts as cost 0, so its full revenue
                    ' shows as profit.
                    TmpPrice = TmpPrice - (Cost * TmpNum)
                    ' TotalPrice adds up each row's profit across the loop.
                    TotalPrice = TotalPrice + TmpPrice
                    temp = CStr(TmpPrice)
                    arr.Add(temp)
                    '类型
                    arr.Add(myDS.Tables(TableName).Rows(i)(4).ToString.Trim)
                    '写ID
                    netQuery_Profit(arr)
                    ' Stored after netQuery_Profit returns, so ProfitID holds the id of the last
                    ' row handed on; an error partway leaves it at the last row that completed.
                    FIni_XML_Write("ProfitID", myDS.Tables(TableName).Rows(i)(5).ToString.Trim)

                Next
                ' Reached only when at least one row was processed; with no rows, the code falls
                ' through and returns False.
                isF = True
                Return isF
            End If
            myDS.Clear()
            myDS.Dispose()
        Catch ex As Exception
            isF = False
        End Try
        Return isF
    End Function


    ''' <summary>
    ''' Returns the BlockName of every BlockOrder row whose InDate falls on today, in query order.
    ''' An empty list means none were found or the query failed. Each entry is the batch suffix that
    ''' CreateInStock_XML appends to goodStock_.
    ''' </summary>
    Public Function FindBlockOrder() As ArrayList
        Dim myArr As New ArrayList
        Dim myDS As DataSet
        Dim TableName, mySQL, starTime, endTime As String
        starTime = Now.ToString("yyyy-MM-dd 00:00:00")
        endTime = Now.ToString("yyyy-MM-dd 23:59:59")
        ' Today's window runs from 00:00:00 to 23:59:59, the same bounds used by the sales and
        ' returns queries.
        mySQL = "select [BlockName] from BlockOrder where InDate between #" & starTime & "# and #" & endTime & "#"
        Dim i As Integer
        TableName = "INFO"
        Dim BlockName As String = ""

        Try
            myDS = FIni_DB_Select(mySQL, TableName)
            If myDS.Tables(TableName).Rows.Count > 0 Then
                i = 0
                For i = 0 To myDS.Tables(TableName).Rows.Count - 1
                    ' A NULL BlockName becomes "" through ToString, so it is added as an empty
                    ' entry rather than skipped.
                    BlockName = myDS.Tables(TableName).Rows(i)(0).ToString.Trim
                    myArr.Add(BlockName)
                Next
            Else
                myDS.Clear()
                myDS.Dispose()
                myArr.Clear()
            End If

        Catch ex As Exception
            myArr.Clear()
        End Try

        Return myArr
    End Function

    ''' <summary>
    ''' Writes etc\myInStock.xml with an orderBlock root holding one stock element per batch in
    ''' myArr that has rows. Each goodStock_&lt;batch&gt; row becomes an item with 16 fields. The
    ''' result reflects only the last batch in the list: True if its table was read, False if
    ''' reading it threw.
    ''' </summary>
    Public Function CreateInStock_XML(ByVal myArr As ArrayList) As Boolean
        Dim isF As Boolean = False
        ' An empty list returns False before the file is opened, so an existing myInStock.xml is
        ' kept.
        If myArr.Count <= 0 Then
            isF = False
            Return isF
        End If

        Dim TableName, mySQL, tmpStr As String
        Dim i As Integer
        Dim pathFile As String
        ' The file is created here, before any batch is read, so it is rewritten even if every
        ' batch query then fails.
        pathFile = Application.StartupPath & "\etc\myInStock.xml"
        Dim xtr As New XmlTextWriter(pathFile, System.Text.Encoding.GetEncoding("utf-8"))
        xtr.Formatting = Formatting.Indented
        xtr.WriteRaw("<?xml version=""1.0"" encoding=""utf-8"" ?>")
        ' orderBlock stays open across the whole loop and is closed once after it.
        xtr.WriteStartElement("orderBlock")
        i = 0

        For i = 0 To myArr.Count - 1
            ' Each entry names a batch table; for example, "B07" with surrounding spaces becomes
            ' goodStock_B07.
            tmpStr = "goodStock_" & myArr(i).ToString.Trim
            ' 17 columns are selected, but only indexes 0 to 15 are written to the file; id, at
            ' index 16, only fixes the order.
            mySQL = "select [GoodID],[GoodName],[BlockName],[TypeName],[ColorName],[Size],[OldPrice],[InNumber],[Unit],[StockPrice],[Supplier],[Season],[Discount],[SellPrice],[InDateTime],[EmployeeName],[id] from " & tmpStr & " order by id"
            TableName = "INFO"
            Dim Temstr As String = ""

            Try
                Dim myDS As DataSet
                myDS = FIni_DB_Select(mySQL, TableName)
                ' A batch table with no rows writes no stock element, so batches in myArr and
                ' stock elements in the file need not match one to one.
                If myDS.Tables(TableName).Rows.Count > 0 Then
                    Dim j As Integer
                    ' One stock element per batch with rows, holding that batch's items.
                    xtr.WriteStartElement("stock")
                    j = 0

                    For j = 0 To myDS.Tables(TableName).Rows.Count - 1

                        ' Each item gets all 16 children in SELECT order, with NULL written as an
                        ' empty string.
                        xtr.WriteStartElement("item")


                        If IsDBNull(myDS.Tables(TableName).Rows(j)(0)) Then
                            Temstr = ""
                        Else
                            Temstr = myDS.Tables(TableName).Rows(j)(0).ToString.Trim
                        End If
                        xtr.WriteElementString("GoodID", Temstr)


                        If IsDBNull(myDS.Tables(TableName).Rows(j)(1)) Then
                            Temstr = ""
                        Else
                            Temstr = myDS.Tables(TableName).Rows(j)(1).ToString.Trim

                        End If

                        xtr.WriteElementString("GoodName", Temstr)


                        If IsDBNull(myDS.Tables(TableName).Rows(j)(2)) Then
                            Temstr = ""
                        Else
                            Temstr = myDS.Tables(TableName).Rows(j)(2).ToString.Trim

                        End If

                        xtr.WriteElementString("BlockName", Temstr)


                        If IsDBNull(myDS.Tables(TableName).Rows(j)(3)) Then
                            Temstr = ""
                        Else
                            Temstr = myDS.Tables(TableName).Rows(j)(3).ToString.Trim

                        End If

                        xtr.WriteElementString("TypeName", Temstr)


                        If IsDBNull(myDS.Tables(TableName).Rows(j)(4)) Then
                            Temstr = ""
                        Else
                            Temstr = myDS.Tables(TableName).Rows(j)(4).ToString.Trim

                        End If

                        xtr.WriteElementString("ColorName", Temstr)


                        If IsDBNull(myDS.Tables(TableName).Rows(j)(5)) Then
                            Temstr = ""
                        Else
                            Temstr = myDS.Tables(TableName).Rows(j)(5).ToString.Trim

                        End If

                        xtr.WriteElementString("Size", Temstr)


                        If IsDBNull(myDS.Tables(TableName).Rows(j)(6)) Then
                            Temstr = ""
                        Else
                            Temstr = myDS.Tables(TableName).Rows(j)(6).ToString.Trim

                        End If

                        xtr.WriteElementString("OldPrice", Temstr)


                        If IsDBNull(myDS.Tables(TableName).Rows(j)(7)) Then
                            Temstr = ""
                        Else
                            Temstr = myDS.Tables(TableName).Rows(j)(7).ToString.Trim

                        End If

                        xtr.WriteElementString("InNumber", Temstr)


                        If IsDBNull(myDS.Tables(TableName).Rows(j)(8)) Then
                            Temstr = ""
                        Else
                            Temstr = myDS.Tables(TableName).Rows(j)(8).ToString.Trim

                        End If

                        xtr.WriteElementString("Unit", Temstr)


                        If IsDBNull(myDS.Tables(TableName).Rows(j)(9)) Then
                            Temstr = ""
                        Else
                            Temstr = myDS.Tables(TableName).Rows(j)(9).ToString.Trim

                        End If

                        xtr.WriteElementString("StockPrice", Temstr)


                        If IsDBNull(myDS.Tables(TableName).Rows(j)(10)) Then
                            Temstr = ""
                        Else
                            Temstr = myDS.Tables(TableName).Rows(j)(10).ToString.Trim

                        End If

                        xtr.WriteElementString("Supplier", Temstr)


                        If IsDBNull(myDS.Tables(TableName).Rows(j)(11)) Then
                            Temstr = ""
                        Else
                            Temstr = myDS.Tables(TableName).Rows(j)(11).ToString.Trim

                        End If

                        xtr.WriteElementString("Season", Temstr)


                        If IsDBNull(myDS.Tables(TableName).Rows(j)(12)) Then
                            Temstr = ""
                        Else
                            Temstr = myDS.Tables(TableName).Rows(j)(12).ToString.Trim

                        End If

                        xtr.WriteElementString("Discount", Temstr)


                        If IsDBNull(myDS.Tables(TableName).Rows(j)(13)) Then
                            Temstr = ""
                        Else
                            Temstr = myDS.Tables(TableName).Rows(j)(13).ToString.Trim

                        End If

                        xtr.WriteElementString("SellPrice", Temstr)


                        If IsDBNull(myDS.Tables(TableName).Rows(j)(14)) Then
                            Temstr = ""
                        Else
                            Temstr = myDS.Tables(TableName).Rows(j)(14).ToString.Trim

                        End If

                        xtr.WriteElementString("InDateTime", Temstr)


                        If IsDBNull(myDS.Tables(TableName).Rows(j)(15)) Then
                            Temstr = ""
                        Else
                            Temstr = myDS.Tables(TableName).Rows(j)(15).ToString.Trim

                        End If

                        xtr.WriteElementString("EmployeeName", Temstr)

                        ' Closes the item element for this row.
                        xtr.WriteEndElement()
                    Next

                    ' Closes this batch's stock element; orderBlock is still open.
                    xtr.WriteFullEndElement()

                    isF = True
                End If
                myDS.Clear()
                myDS.Dispose()
                ' Overwrites isF on every batch that reads without error, whether or not it had
                ' rows.
                isF = True
            Catch ex As Exception
                ' A failing batch is skipped. Elements already started for it are not closed here,
                ' and isF is False unless a later batch succeeds.
                isF = False
            End Try
        Next
        ' Closes orderBlock and flushes the file.
        xtr.WriteFullEndElement()
        xtr.Close()
        Return isF
    End Function

    '查询注册会员
    Public Function Query_Member() As Integer
        ' Exports every member_Info row, ordered by memberID, to etc\myMember.xml and returns the
        ' number of rows written. It returns 0 when the table is empty or any error occurs; an
        ' empty table leaves the file unchanged.
        Dim myDS As DataSet
        Dim TableName, mySQL As String
        Dim ReturnCount As Integer = 0
        ' 14 columns; the index read for each XML field below follows this order, from 0 memberID
        ' to 13 InDataTime.
        mySQL = "select [memberID],[memberName],[memberLevelID],[Age],[Sex],[Mobile],[Tel],[Email],[ID_Card],[Address],[birthday],[grade],[balance],[InDataTime] from member_Info order by memberID "
        TableName = "INFO"
        Dim i As Integer
        Try
            myDS = FIni_DB_Select(mySQL, TableName)
            ' The file is opened only when there are rows, so an empty member table never
            ' truncates it.
            If myDS.Tables(TableName).Rows.Count > 0 Then
                Dim pathFile As String
                pathFile = Application.StartupPath & "\etc\myMember.xml"
                ' Creates or overwrites the file next to the executable under etc, encoded as
                ' UTF-8.
                Dim xtr As New XmlTextWriter(pathFile, System.Text.Encoding.GetEncoding("utf-8"))
                xtr.Formatting = Formatting.Indented
                xtr.WriteRaw("<?xml version=""1.0"" encoding=""utf-8"" ?>")
                xtr.WriteStartElement("member")
                ' The count is set before writing starts, so an error midway still returns 0
                ' through the catch rather than a partial count.
                ReturnCount = myDS.Tables(TableName).Rows.Count
                Dim Temstr As String
                i = 0

                ' One item per member, with all 14 child elements always present and NULL written
                ' as "".
                For i = 0 To myDS.Tables(TableName).Rows.Count - 1

                    Temstr = ""

                    xtr.WriteStartElement("item")

                    If IsDBNull(myDS.Tables(TableName).Rows(i)(0)) Then
                        Temstr = ""
                    Else
                        Temstr = myDS.Tables(TableName).Rows(i)(0).ToString.Trim
                    End If

                    xtr.WriteElementString("memberID", Temstr)


                    If IsDBNull(myDS.Tables(TableName).Rows(i)(1)) Then
                        Temstr = ""
                    Else
                        Temstr = myDS.Tables(TableName).Rows(i)(1).ToString.Trim

                    End If

                    xtr.WriteElementString("memberName", Temstr)

                    If IsDBNull(myDS.Tables(TableName).Rows(i)(2)) Then
                        Temstr = ""
                    Else
                        Temstr = myDS.Tables(TableName).Rows(i)(2).ToString.Trim

                    End If

                    xtr.WriteElementString("memberLevelID", Temstr)

                    If IsDBNull(myDS.Tables(TableName).Rows(i)(3)) Then
                        Temstr = ""
                    Else
                        Temstr = myDS.Tables(TableName).Rows(i)(3).ToString.Trim

                    End If

                    xtr.WriteElementString("Age", Temstr)

                    If IsDBNull(myDS.Tables(TableName).Rows(i)(4)) Then
                        Temstr = ""
                    Else
                        Temstr = myDS.Tables(TableName).Rows(i)(4).ToString.Trim

                    End If

                    xtr.WriteElementString("Sex", Temstr)

                    If IsDBNull(myDS.Tables(TableName).Rows(i)(5)) Then
                        Temstr = ""
                    Else
                        Temstr = myDS.Tables(TableName).Rows(i)(5).ToString.Trim

                    End If

                    xtr.WriteElementString("Mobile", Temstr)

                    If IsDBNull(myDS.Tables(TableName).Rows(i)(6)) Then
                        Temstr = ""
                    Else
                        Temstr = myDS.Tables(TableName).Rows(i)(6).ToString.Trim

                    End If

                    xtr.WriteElementString("Tel", Temstr)

                    If IsDBNull(myDS.Tables(TableName).Rows(i)(7)) Then
                        Temstr = ""
                    Else
                        Temstr = myDS.Tables(TableName).Rows(i)(7).ToString.Trim

                    End If

                    xtr.WriteElementString("Email", Temstr)

                    If IsDBNull(myDS.Tables(TableName).Rows(i)(8)) Then
                        Temstr = ""
                    Else
                        Temstr = myDS.Tables(TableName).Rows(i)(8).ToString.Trim

                    End If

                    xtr.WriteElementString("ID_Card", Temstr)

                    If IsDBNull(myDS.Tables(TableName).Rows(i)(9)) Then
                        Temstr = ""
                    Else
                        Temstr = myDS.Tables(TableName).Rows(i)(9).ToString.Trim

                    End If

                    xtr.WriteElementString("Address", Temstr)


                    If IsDBNull(myDS.Tables(TableName).Rows(i)(10)) Then
                        Temstr = ""
                    Else
                        Temstr = myDS.Tables(TableName).Rows(i)(10).ToString.Trim

                    End If

                    xtr.WriteElementString("birthday", Temstr)

                    If IsDBNull(myDS.Tables(TableName).Rows(i)(11)) Then
                        Temstr = ""
                    Else
                        Temstr = myDS.Tables(TableName).Rows(i)(11).ToString.Trim

                    End If

                    xtr.WriteElementString("grade", Temstr)

                    If IsDBNull(myDS.Tables(TableName).Rows(i)(12)) Then
                        Temstr = ""
                    Else
                        Temstr = myDS.Tables(TableName).Rows(i)(12).ToString.Trim

                    End If

                    xtr.WriteElementString("balance", Temstr)

                    If IsDBNull(myDS.Tables(TableName).Rows(i)(13)) Then
                        Temstr = ""
                    Else
                        Temstr = myDS.Tables(TableName).Rows(i)(13).ToString.Trim

                    End If

                    xtr.WriteElementString("InDataTime", Temstr)

                    xtr.WriteEndElement()
                Next

                ' Closes the member root element and the file.
                xtr.WriteFullEndElement()
                xtr.Close()
            Else
                ' No members, so the count is 0 and no XML is written.
                ReturnCount = 0
            End If
            myDS.Clear()
            myDS.Dispose()

        Catch ex As Exception
            ' Any failure, including one while writing the file, reports 0 members.
            ReturnCount = 0
        End Try
        Return ReturnCount
    End Function

    ''' <summary>
    ''' Returns True when p, read as an integer, equals the current number of rows in member_Info;
    ''' for example, "12" with 12 members gives True. It returns False for non-numeric p, a
    ''' different count or a failed query.
    ''' </summary>
    Public Function GetMemberNumber(ByVal p As String) As Boolean

        Dim isF As Boolean = False
        ' IsNumeric accepts decimals, so CInt below rounds them; for example, "12.5" becomes 12
        ' under round-half-to-even.
        If IsNumeric(p) = False Then
            Return isF
        End If
        Dim NumberID As Integer = CInt(p)
        Dim MySQL As String
        Dim myDS As DataSet
        Dim i As Integer = 0
        ' count(*) always yields one row, so the Else branch below is reached only if the DataSet
        ' comes back without it.
        MySQL = "select count(*) from member_Info"
        Dim TableName As String = "INFO"

        Try
            myDS = FIni_DB_Select(MySQL, TableName)

            If myDS.Tables(TableName).Rows.Count > 0 Then
                Dim tmp As String = myDS.Tables(TableName).Rows(0)(0).ToString.Trim
                i = CInt(tmp)
                If NumberID = i Then
                    isF = True
                Else
                    isF = False
                End If

            Else
                isF = False
            End If
            myDS.Clear()
            myDS.Dispose()
        Catch ex As Exception

        End Try
        Return isF
    End Function


    ''' <summary>
    ''' Returns the first Money value in MoneyBox as text, or "0.00" when the table is empty, the
    ''' value is NULL or the query fails.
    ''' </summary>
    Private Function GetMoneyBox() As String
        Dim myDS As DataSet
        Dim TableName, mySQL, tmpStr As String
        tmpStr = ""
        ' Reads only the first row returned; other rows are ignored.
        mySQL = "select Money from MoneyBox"
        TableName = "INFO"
        Try
            myDS = FIni_DB_Select(mySQL, TableName)
            If myDS.Tables(TableName).Rows.Count > 0 Then
                ' The text is returned as stored, so its number format is whatever ToString gives
                ' for the column, not necessarily two decimals.
                If IsDBNull(myDS.Tables(TableName).Rows(0)(0)) Then
                    tmpStr = "0.00"
                Else
                    tmpStr = myDS.Tables(TableName).Rows(0)(0).ToString.Trim
                End If
            Else
                tmpStr = "0.00"
            End If
            myDS.Clear()
            myDS.Dispose()
            Return tmpStr
        Catch ex As Exception
            tmpStr = "0.00"
            Return tmpStr
        End Try
    End Function

    ''' <summary>
    ''' Returns the total of AllSellPrice for today's rows in the current month's sell_ table as
    ''' text, with "0.00" for a missing table, no sales or any error.
    ''' </summary>
    Private Function GetSaleMoney() As String
        Dim myDS As DataSet
        Dim TableName, mySQL, starTime, endTime As String
        Dim stTableName As String
        Dim TmpStr As String = ""
        stTableName = "sell_" & Now.ToString("yyyyMM")
        ' A month with no sell_ table yet counts as zero sales.
        If FIni_IsExists(stTableName) = False Then
            TmpStr = "0.00"
            Return TmpStr
        End If
        starTime = Now.ToString("yyyy-MM-dd 00:00:00")
        endTime = Now.ToString("yyyy-MM-dd 23:59:59")
        ' SUM over no matching rows gives one NULL row, which the IsDBNull check below turns into
        ' "0.00".
        mySQL = "select sum(AllSellPrice) from " & stTableName & " where OutDateTime between #" & starTime & "# and #" & endTime & "#"

        TableName = "INFO"

        Try
            myDS = FIni_DB_Select(mySQL, TableName)
            If myDS.Tables(TableName).Rows.Count > 0 Then
                If IsDBNull(myDS.Tables(TableName).Rows(0)(0)) Then
                    TmpStr = "0.00"
                Else
                    TmpStr = myDS.Tables(TableName).Rows(0)(0).ToString.Trim
                End If

            Else
                TmpStr = "0.00"
            End If
            myDS.Clear()
            myDS.Dispose()
            Return TmpStr
        Catch ex As Exception
            TmpStr = "0.00"
            Return TmpStr
        End Try

    End Function

    ''' <summary>
    ''' Returns the total stock value, StockPrice times InNumber summed over every row of the batch
    ''' table goodStock_&lt;stRet&gt;. stRet is reused afterwards to hold the sum's text.
    ''' </summary>
    Private Function GetInStock(ByVal stRet As String) As Decimal
        Dim myDS As DataSet
        Dim TableName As String
        Dim mySQL As String
        Dim totalPrice As Decimal = 0
        Dim perPrice As Decimal = 0
        ' The batch name is trimmed before being appended; for example, " B07 " gives
        ' goodStock_B07.
        Dim stTableName As String = "goodStock_" & stRet.ToString.Trim
        ' A batch with no table counts as zero value, and no query is sent.
        If FIni_IsExists(stTableName) = False Then
            totalPrice = 0
            Return totalPrice
        End If
        ' StockPrice is multiplied by InNumber on each row and summed. A missing table, a NULL sum or a
        ' failure gives 0.
        mySQL = "select sum(StockPrice * InNumber) from " & stTableName
        TableName = "INFO"
        Try

            myDS = FIni_DB_Select(mySQL, TableName)
            If myDS.Tables(TableName).Rows.Count > 0 Then
                If IsDBNull(myDS.Tables(TableName).Rows(0)(0)) Then
                    stRet = "0.00"
                Else
                    stRet = myDS.Tables(TableName).Rows(0)(0).ToString.Trim
                End If
            Else
                stRet = "0.00"
            End If
            ' The conversion happens before the DataSet is released, so if CDec throws, totalPrice
            ' is still 0 when the catch runs.
            totalPrice = CDec(stRet)
            myDS.Clear()
            myDS.Dispose()
        Catch ex As Exception
            stRet = "0.00"
        End Try
        Return totalPrice
    End Function

    ''' <summary>
    ''' Sums GetInStock over every batch ordered today in BlockOrder and returns the total formatted
    ''' with two decimals, or "0.00" when there are no batches or the query fails.
    ''' </summary>
    Private Function GetBlockOrder() As String
        Dim myDS As DataSet
        Dim TableName, mySQL, starTime, endTime As String
        Dim tmpStr As String = ""
        Dim tmpPrice As Decimal = 0
        starTime = Now.ToString("yyyy-MM-dd 00:00:00")
        endTime = Now.ToString("yyyy-MM-dd 23:59:59")
        ' Same date window and table as FindBlockOrder, but the batch names are used here to
        ' compute value instead of being returned.
        mySQL = "select BlockName from BlockOrder where InDate between #" & starTime & "# and #" & endTime & "#"
        Dim i As Integer
        TableName = "INFO"

        Try
            myDS = FIni_DB_Select(mySQL, TableName)
            If myDS.Tables(TableName).Rows.Count > 0 Then
                i = 0
                For i = 0 To myDS.Tables(TableName).Rows.Count - 1
                    ' Rows with a NULL BlockName are skipped and add nothing to the total.
                    If IsDBNull(myDS.Tables(TableName).Rows(i)(0)) Then
                    Else
                        tmpStr = myDS.Tables(TableName).Rows(i)(0).ToString.Trim
                        ' Each batch adds its own table's value; a batch without a table adds 0.
                        tmpPrice = tmpPrice + GetInStock(tmpStr)
                    End If
                Next
                ' F2 fixes two decimals; for example, batches worth 150.5 and 49.5 give "200.00".
                tmpStr = tmpPrice.ToString("F2")

            Else
                tmpStr = "0.00"
            End If
            myDS.Clear()
            myDS.Dispose()
        Catch ex As Exception
            tmpStr = "0.00"
        End Try

        Return tmpStr
    End Function

    ''' <summary>
    ''' Copies RegisterID, SBID and DogOrderID from the first VersionInfo row into
    ''' FIni_IniXML_Write. If the table is empty, nothing is written; if the query fails, all three
    ''' are written as "".
    ''' </summary>
    Public Sub GetVersionInfo()
        Dim myDS As DataSet
        Dim TableName, TmpStr, mySQL As String
        TmpStr = ""
        ' i is a String that carries each field's value in turn; it starts as "0" but is always
        ' overwritten before any write.
        Dim i As String = CStr(0)
        mySQL = "select [RegisterID], [SBID], [DogOrderID] from VersionInfo"
        TableName = "INFO"
        Try
            myDS = FIni_DB_Select(mySQL, TableName)
            ' Only the first row is used; NULL fields are written as "".
            If myDS.Tables(TableName).Rows.Count > 0 Then
                If IsDBNull(myDS.Tables(TableName).Rows(0)(0)) Then
                    i = ""
                Else
                    i = myDS.Tables(TableName).Rows(0)(0).ToString.Trim
                End If
                FIni_IniXML_Write("RegisterID", i)

                If IsDBNull(myDS.Tables(TableName).Rows(0)(1)) Then
                    i = ""
                Else
                    i = myDS.Tables(TableName).Rows(0)(1).ToString.Trim
                End If
                FIni_IniXML_Write("SBID", i)

                If IsDBNull(myDS.Tables(TableName).Rows(0)(2)) Then
                    i = ""
                Else
                    i = myDS.Tables(TableName).Rows(0)(2).ToString.Trim
                End If
                FIni_IniXML_Write("DogOrderID", i)

            End If
            myDS.Clear()
            myDS.Dispose()

        Catch ex As Exception
            ' On an error, all three keys are written empty, even if some of them were already
            ' written from the row above.
            i = ""
            FIni_IniXML_Write("RegisterID", i)
            FIni_IniXML_Write("SBID", i)
            FIni_IniXML_Write("DogOrderID", i)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the store behind FIni_IniXML_Write with the login details read through FIni_XML_Read,
    ''' then today's cash box, sales total and batch stock value, and finally the version fields.
    ''' Each helper supplies its own "0.00" or "" fallback, so every key except the version ones is
    ''' always written.
    ''' </summary>
    Public Sub Create_IniXML()
        Dim tempStr As String

        '登陆账号
        tempStr = FIni_XML_Read("LoginID")
        ' The three login values are copied unchanged from one store to the other.
        FIni_IniXML_Write("LoginID", tempStr)
        '登陆账号名称
        tempStr = FIni_XML_Read("LoginName")
        FIni_IniXML_Write("LoginName", tempStr)
        '登陆时间
        tempStr = FIni_XML_Read("LoginTime")
        FIni_IniXML_Write("LoginTime", tempStr)

        '获取钱箱
        tempStr = GetMoneyBox()
        ' The cash box value is written as text exactly as stored in MoneyBox.
        FIni_IniXML_Write("MoneyBox", tempStr)

        '获取营业额
        tempStr = GetSaleMoney()
        FIni_IniXML_Write("SaleMoney", tempStr)

        '获取库存价值
        tempStr = GetBlockOrder()
        ' InStock holds the two-decimal value of the batches ordered today, not the whole
        ' goodStock table.
        FIni_IniXML_Write("InStock", tempStr)

        '写入版本信息
        GetVersionInfo()

    End Sub

End Module

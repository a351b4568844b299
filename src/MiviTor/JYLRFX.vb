''' <summary>
''' Builds a monthly ranking of sales profit and shows it in a grid, a ten-slot bar chart and a pie
''' chart, all inside the Main MDI window. A report run reads the month's sell_ table and costs each
''' good through its stock block table. It packs every result into a colon-separated record,
''' name:quantity:cost:stock:profit, kept in the shared myArrayList. GetOrderList ranks those
''' records by their profit field, and the caller fills the grid first, then the bar chart, then the
''' pie, because the pie step reuses the grid's running profit sum and writes the grid's colour and
''' percentage columns. Timer1 starts the first run after loading, Button1 starts later runs, and
''' Button13 copies the grid into a spreadsheet.
''' </summary>
Public Class JYLRFX
    ''' <summary>
    ''' Holds the records of the current report run, one colon-joined string per good or per group,
    ''' laid out as name:quantity:cost:stock:profit. Every report procedure clears it before
    ''' querying. GetOrderList returns positions into this list, so those positions only hold until
    ''' the next run refills it.
    ''' </summary>
    Dim myArrayList As New ArrayList
    ''' <summary>
    ''' Sizes the form to Main.Panel1 and stacks the controls from top to bottom: the two panels, a
    ''' 2-pixel sunken rule, the pie beside the grid, then HLine1 and the bar chart in the height
    ''' that remains. It ends by enabling Timer1, which runs the first report.
    ''' </summary>
    Private Sub JYLRFX_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Label7 As Label
        Me.Visible = False

        ' Main is the MDI parent, and its Panel1 rectangle is the area this child form covers.
        Me.MdiParent = Main
        With Me
            .Top = Main.Panel1.Top
            .Left = Main.Panel1.Left
            .Width = Main.Panel1.Width
            .Height = Main.Panel1.Height
        End With
        ' Panel1 sits at the top and Panel2 directly below it, both across the full form width.
        ' Their heights come from the designer, and every later position is measured from Panel2's
        ' bottom edge.
        With Panel1
            .Top = 0
            .Left = 0
            .Width = Me.Width
        End With
        With Panel2
            .Top = Panel1.Top + Panel1.Height
            .Left = 0
            .Width = Me.Width
        End With
        ' Label7 is created here in code only to draw a 2-pixel Fixed3D rule under Panel2. It is
        ' added to Controls but kept in no field, so nothing else in the form refers to it.
        Label7 = New Label
        With Label7
            .Top = Panel2.Top + Panel2.Height
            .Left = 0
            .Width = Me.Width
            .Height = 2
            .BorderStyle = BorderStyle.Fixed3D
        End With
        Me.Controls.Add(Label7)
        ' The pie is a quarter of the form width wide and 2 pixels less than that high. It sits 2
        ' pixels below Panel2 so it clears the rule; with a form width of 800 it is 200 wide and
        ' 198 high.
        With MY_Pie_Chart_new1
            .Top = Panel2.Top + Panel2.Height + 2
            .Left = 0
            .Width = Me.Width * 0.25
            .Height = Me.Width * 0.25 - 2
        End With
        ' Label4, Label5 and Label6 form a row along the pie's top edge, each placed 3 pixels
        ' right of the previous one. The report code uses Label5 as the colour swatch and Label6
        ' as the percentage of the slice that covers rows beyond the listed ones.
        With Label4
            .Top = MY_Pie_Chart_new1.Top
            .Left = 5
        End With
        With Label5
            .Top = MY_Pie_Chart_new1.Top
            .Left = Label4.Left + Label4.Width + 3
        End With
        With Label6
            .Top = MY_Pie_Chart_new1.Top
            .Left = Label5.Left + Label5.Width + 3
        End With
        ' The grid starts right at Panel2's bottom and is 2 pixels taller than the pie, so both
        ' end on the same line; with a width of 800 it fills the remaining 600 pixels and is 200
        ' high. The report code fills its eight columns as rank, colour swatch, percentage, group
        ' name, quantity sold, profit, cost and stock.
        With MySuperDataView1
            .Top = Panel2.Top + Panel2.Height
            .Left = MY_Pie_Chart_new1.Left + MY_Pie_Chart_new1.Width
            .Height = MY_Pie_Chart_new1.Height + 2
            .Width = Me.Width - MY_Pie_Chart_new1.Width
            .setTextBoxColumn("序号", "序号")
            .setTextBoxColumn("色", "色")
            .setTextBoxColumn("百分比", "百分比")
            .setTextBoxColumn("名称", "名称")
            .setTextBoxColumn("销售数量", "销售数量")
            .setTextBoxColumn("利润金额", "利润金额")
            .setTextBoxColumn("成本", "成本")
            .setTextBoxColumn("库存数量", "库存数量")
            .SetHead(0, 40)
            .SetHead(1, 30)
            .SetHead(2, 50)
            .SetHead(3, 0)
            .SetHead(4, 100)
            .SetHead(5, 100)
            .SetHead(6, 100)
            .SetHead(7, 100)
            ' Row 0 and all eight columns are made read-only, so the grid only displays report
            ' results.
            .setRowReadOnly(0) = True
            .setColumnsReadOnly(0) = True
            .setColumnsReadOnly(1) = True
            .setColumnsReadOnly(2) = True
            .setColumnsReadOnly(3) = True
            .setColumnsReadOnly(4) = True
            .setColumnsReadOnly(5) = True
            .setColumnsReadOnly(6) = True
            .setColumnsReadOnly(7) = True
            ' Columns 4 and 6, quantity and cost, share one tint, and column 5, profit, gets a
            ' different one.
            .SetColumnColor(4) = Color.FromArgb(204, 218, 255)
            .SetColumnColor(5) = Color.FromArgb(255, 179, 236)
            .SetColumnColor(6) = Color.FromArgb(204, 218, 255)
        End With
        ' Centres the progress bar over the grid using the bar's designer size: half the spare
        ' width or height goes on each side. A 600-wide grid with a 200-wide bar puts the bar 200
        ' pixels in from the grid's left edge.
        With ProgressBar1
            .Top = (MySuperDataView1.Height - ProgressBar1.Height) / 2 + MySuperDataView1.Top
            .Left = (MySuperDataView1.Width - ProgressBar1.Width) / 2 + MySuperDataView1.Left
        End With
        ' HLine1 is a 2-pixel line directly under the grid and marks the top of the bar chart.
        With HLine1
            .Top = MySuperDataView1.Top + MySuperDataView1.Height
            .Left = 0
            .Width = Me.Width
            .Height = 2
        End With
        ' My_Chart_ten1
        With My_Chart_ten1
            .Top = HLine1.Top + HLine1.Height
            .Left = 0
            .Width = Me.Width
            ' The bar chart takes whatever height is left after Panel1, Panel2, the grid and
            ' HLine1. The pie sits beside the grid within the grid's height, so it is not
            ' subtracted.
            .Height = Me.Height - HLine1.Height - MySuperDataView1.Height - Panel2.Height - Panel1.Height
        End With
        ' These four texts must match the Case labels in Button1_Click exactly. DropDownList style
        ' stops free typing, so the text can only be one of these entries, and the first entry is
        ' selected from the start.
        With ComboBox2
            .Items.Clear()
            .Items.Add("按商品统计")
            .Items.Add("按类型统计")
            .Items.Add("按品牌统计")
            .Items.Add("按销售员统计")
            .DropDownStyle = ComboBoxStyle.DropDownList
            .SelectedIndex = 0
        End With
        ' The bar chart starts with no names; the first report run adds them.
        My_Chart_ten1.ClearName()

        ' The first report does not run inside Load; Timer1_Tick runs it once after Load returns.
        Timer1.Enabled = True


    End Sub
    ''' <summary>
    ''' Resets the pie for a month with no sales. The slice list is cleared and one red slice
    ''' starting at 0 and covering all 360 degrees is labelled 0.00%. The legend swatch is set to
    ''' white and the legend text to 0.00%. Hiding and reshowing the control makes it repaint with
    ''' the new slice list.
    ''' </summary>
    Private Sub MY_Pie_Chart_new1_Clear()
        MY_Pie_Chart_new1.ClearList = True
        MY_Pie_Chart_new1.SetPieChartKey(Color.Red, 0, 360) = "0.00%"
        MY_Pie_Chart_new1.Visible = False
        MY_Pie_Chart_new1.Visible = True
        Label5.BackColor = System.Drawing.Color.White
        Label6.Text = "0.00%"
    End Sub
    ''' <summary>
    ''' Empties the bar chart. Each of the ten slots is set to 0 through the fixed setter for its
    ''' index, setT1 to setT10, and gets the placeholder name &lt;空&gt;. Names are added in order
    ''' after ClearName, so the i-th name belongs to slot i. The control is hidden and reshown
    ''' inside the loop, so it repaints after each slot.
    ''' </summary>
    Private Sub My_Chart_ten1_Clear()
        Dim i As Integer

        My_Chart_ten1.ClearName()
        i = 0
        For i = 0 To 9
            Select Case i
                Case 0
                    My_Chart_ten1.setT1() = 0
                Case 1
                    My_Chart_ten1.setT2() = 0
                Case 2
                    My_Chart_ten1.setT3() = 0
                Case 3
                    My_Chart_ten1.setT4() = 0
                Case 4
                    My_Chart_ten1.setT5() = 0
                Case 5
                    My_Chart_ten1.setT6() = 0
                Case 6
                    My_Chart_ten1.setT7() = 0
                Case 7
                    My_Chart_ten1.setT8() = 0
                Case 8
                    My_Chart_ten1.setT9() = 0
                Case 9
                    My_Chart_ten1.setT10() = 0
            End Select
            My_Chart_ten1.AddName() = "<空>"
            My_Chart_ten1.Visible = False
            My_Chart_ten1.Visible = True
        Next
    End Sub
    ''' <summary>
    ''' Returns the trimmed BlockName that goodStock stores for one GoodID, which getCost needs to
    ''' find the good's price table. It returns an empty string when no row matches, and only the
    ''' first row is read if several match. Single quotes in the id are doubled so the value stays
    ''' one SQL string literal.
    ''' </summary>
    Private Function GetPici(ByVal p As String) As String
        Dim DS1 As DataSet
        Dim myStr As String

        GetPici = ""
        myStr = "select [BlockName] from goodStock where GoodID='" & Replace(p, "'", "''") & "'"
        Try
            DS1 = FIni_DB_Select(myStr, "INFO")
            If DS1.Tables("INFO").Rows.Count > 0 Then
                GetPici = DS1.Tables("INFO").Rows(0).Item(0).ToString.Trim
            Else
                GetPici = ""
            End If
            DS1.Clear()
            DS1.Dispose()
        Catch ex As Exception
            ' Any exception inside the Try ends here with the generic error box, and the function
            ' returns the empty string set before the Try.
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Function
    ''' <summary>
    ''' Reads StockPrice for a GoodID from the table named by p; getCost passes goodStock_ followed
    ''' by the block name. No matching row gives 0. An exception, including CDec on text that is not
    ''' a number such as the empty text of a null field, shows the error box and returns the 0 set
    ''' at the start.
    ''' </summary>
    Private Function GetStockPrice(ByVal p As String, ByVal id As String) As Decimal
        Dim DS1 As DataSet
        Dim myStr As String
        Dim myValue As String

        GetStockPrice = 0
        myStr = "select [StockPrice] from " & p & " where GoodID='" & Replace(id, "'", "''") & "'"
        Try
            DS1 = FIni_DB_Select(myStr, "INFO")
            If DS1.Tables("INFO").Rows.Count > 0 Then
                myValue = DS1.Tables("INFO").Rows(0).Item(0).ToString.Trim
                GetStockPrice = CDec(myValue)
            Else
                GetStockPrice = 0
            End If
            DS1.Clear()
            DS1.Dispose()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Function
    ''' <summary>
    ''' Finds a good's unit cost in two lookups. GetPici names the goodStock_ block table that holds
    ''' the good, then GetStockPrice reads its StockPrice from that table. For a GoodID whose block
    ''' name is X, the price query runs against goodStock_X.
    ''' </summary>
    Private Function getCost(ByVal p As String) As Decimal
        Dim tmpStr As String
        Dim strpici As String

        strpici = GetPici(p)

        ' An empty block name means no goodStock row or a failed lookup. Nothing assigned to a
        ' Decimal result is 0, so such goods are costed at zero and all of their revenue counts as
        ' profit.
        If strpici = "" Then
            getCost = Nothing
            Exit Function
        End If
        tmpStr = "goodStock_" & strpici
        getCost = GetStockPrice(tmpStr, p)
    End Function
    ''' <summary>
    ''' Returns the InNumber of the goodStock row for a GoodID, or 0 when there is none. CInt rounds
    ''' fractional text half to even, so 2.5 becomes 2, and it throws on non-numeric text, which the
    ''' catch reports while 0 is returned.
    ''' </summary>
    Private Function GetStockNumber(ByVal id As String) As Integer
        Dim DS1 As DataSet
        Dim myStr As String
        Dim myValue As String

        GetStockNumber = 0
        myStr = "select [InNumber] from goodStock where GoodID='" & Replace(id, "'", "''") & "'"
        Try
            DS1 = FIni_DB_Select(myStr, "INFO")
            If DS1.Tables("INFO").Rows.Count > 0 Then
                myValue = DS1.Tables("INFO").Rows(0).Item(0).ToString.Trim
                GetStockNumber = CInt(myValue)
            Else
                GetStockNumber = 0
            End If
            DS1.Clear()
            DS1.Dispose()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Function
    ''' <summary>
    ''' Ranks the records in myArray by their profit field and returns the positions of the first
    ''' ten: highest first when bFlg is True, lowest first otherwise. It works as a selection sort.
    ''' Each outer pass scans every record not yet marked in myHash and takes the best one left, so
    ''' all records are ordered even though only ten are kept. The returned array has ten slots in
    ''' every path.
    ''' </summary>
    Private Function GetOrderList(ByVal myArray As ArrayList, ByVal bFlg As Boolean) As Integer()
        Dim tmpArray(9) As Integer
        Dim i, n As Integer
        Dim myHash As Hashtable
        Dim Value1 As Decimal
        Dim Value2 As Decimal
        Dim tmp As String
        Dim k, tmpIndex As Integer
        Dim tmpValue As Decimal
        Dim myArray1() As Integer

        ' A slot left at -1 has no record. Callers read only up to index Count - 1, capped at 9,
        ' so they never index the list with -1.
        i = 0
        For i = 0 To 9
            tmpArray(i) = -1
        Next

        ' An empty list returns ten -1 entries straight away.
        If myArray.Count = 0 Then
            GetOrderList = tmpArray
            Exit Function
        End If

        Value1 = 0
        Value2 = 0
        tmp = ""
        ' myHash marks a record index as used by storing 1 under it. An index that was never
        ' stored reads as Nothing, which does not equal 1, so records not yet picked stay
        ' candidates.
        myHash = New Hashtable
        myHash.Clear()
        ' n is the last valid index, so myArray1 has one slot per record and the outer loop makes
        ' exactly Count passes.
        n = myArray.Count - 1
        ReDim myArray1(n)
        For i = 0 To n
            myArray1(i) = 0
        Next

        For k = 0 To n
            tmp = ""
            tmpValue = 0
            tmpIndex = -1
            For i = 0 To (myArray.Count - 1)
                If myHash(i) = 1 Then
                    Continue For
                End If

                ' With the layout name:quantity:cost:stock:profit, four MIni_Right calls drop the
                ' first four fields and leave the profit text, which CType turns into a Decimal.
                ' For Tea:3:7.5:20:12.5 the value is 12.5; text that is not a number throws out of
                ' this function into the caller's catch.
                tmp = myArray.Item(i).ToString.Trim
                tmp = MIni_Right(tmp, ":")
                tmp = MIni_Right(tmp, ":")
                tmp = MIni_Right(tmp, ":")
                tmp = MIni_Right(tmp, ":")
                Value1 = CType(tmp, Decimal)

                'bFlg = True 前,否则,后
                If bFlg Then
                    ' A tmpIndex of -1 stands for "nothing picked yet in this pass", so any
                    ' candidate replaces it. Because of >= (and <= below), a later record wins a
                    ' tie.
                    If tmpIndex = -1 Or Value1 >= tmpValue Then
                        tmpIndex = i
                        tmpValue = Value1
                    End If
                Else
                    If tmpIndex = -1 Or Value1 <= tmpValue Then
                        tmpIndex = i
                        tmpValue = Value1
                    End If
                End If
            Next

            ' Each pass stores the chosen index and marks it used. With profits 5, 9, 9, 2 and
            ' bFlg True, the passes pick indexes 2, 1, 0, 3, because the later 9 wins the tie. The
            ' result starts 2, 1, 0, 3 and the other six slots stay -1.
            myArray1(k) = tmpIndex
            myHash(tmpIndex) = 1
        Next

        ' Only the first ten ranked positions are copied; n > 9 means there are more than ten
        ' records.
        If n > 9 Then
            For i = 0 To 9
                tmpArray(i) = myArray1(i)
            Next
        Else
            For i = 0 To n
                tmpArray(i) = myArray1(i)
            Next
        End If

        GetOrderList = tmpArray
    End Function


    ''' <summary>
    ''' Runs the per-good report for the month whose yyyyMM text is p. It reads the table named
    ''' sell_ followed by p and works out each good's quantity, cost, stock and profit. It then
    ''' ranks the goods and fills the grid, bar chart and pie. A month without that table, or
    ''' without sold rows, clears the charts and shows an information box instead.
    ''' </summary>
    Private Sub Tj_GoodsTen_pre(ByVal p As String) '按商品统计
        Dim DS1 As DataSet
        Dim myStr, tmpStr As String
        Dim myValue1, myValue2, tmp3, tmp4 As Decimal
        Dim tmpTable As String

        ' p comes from DateTimePicker1 formatted as yyyyMM, so a picker set to month 7 reads the
        ' table sell_ followed by the four-digit year and 07.
        tmpTable = "sell_" & p
        If FIni_IsExists(tmpTable) = False Then
            MY_Pie_Chart_new1_Clear()
            My_Chart_ten1_Clear()
            Me.MySuperDataView1.ClearMydataview()
            myMsgBoxInfo(0, 0, Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "没有销售记录。")
            Exit Sub
        End If
        ' One progress step for the table check. The row loop adds at most eight more, so one run
        ' advances the bar by up to nine steps.
        Me.ProgressBar1.PerformStep()


        ' Each result row returns revenue (sum of sellprice × outnumber) in column 0, goodname in
        ' 1, total quantity in 2 and GoodID in 3, one row per name and id pair. Rows with zero
        ' outnumber are left out. The ORDER BY only sets the order in which records enter
        ' myArrayList; GetOrderList re-ranks them by profit, and this order then decides only
        ' ties.
        myStr = "select "
        myStr = myStr & "sum(sellprice * outnumber)"
        myStr = myStr & ","
        myStr = myStr & "[goodname]"
        myStr = myStr & ","
        myStr = myStr & "sum(outNumber)"
        myStr = myStr & ","
        myStr = myStr & "[GoodID]"

        myStr = myStr & " from " & tmpTable
        myStr = myStr & " where outnumber<>0"
        myStr = myStr & " group by goodname,GoodID "
        myStr = myStr & " order by sum(allsellprice) desc"
        Dim myTableID As String = "INFO"
        Dim i, j As Integer
        Dim tmpIntArray() As Integer
        Dim YseSum As Decimal
        Dim myValue3 As Decimal
        Dim tmpColor As Color

        Dim m As Integer

        i = 0
        tmp3 = 0
        YseSum = 0

        Try
            ' The list and the grid are emptied before the query, so nothing from the previous run
            ' survives into this one.
            myArrayList.Clear()
            MySuperDataView1.ClearMydataview()
            DS1 = FIni_DB_Select(myStr, myTableID)
            If DS1.Tables(myTableID).Rows.Count > 0 Then
                For i = 0 To (DS1.Tables(myTableID).Rows.Count - 1)
                    ' The record starts as name:quantity; cost, stock and profit are appended
                    ' below in that order, because the display code reads the fields by position.
                    myStr = DS1.Tables(myTableID).Rows(i).Item(1).ToString.Trim
                    tmpStr = myStr
                    myStr = DS1.Tables(myTableID).Rows(i).Item(2).ToString.Trim
                    tmpStr = tmpStr & ":" & myStr

                    '成本
                    myValue2 = getCost(DS1.Tables(myTableID).Rows(i).Item(3).ToString.Trim)
                    ' getCost returns a unit cost, so the cost field is unit cost times the summed
                    ' quantity. The Decimal product is stored in the record as text.
                    myStr = DS1.Tables(myTableID).Rows(i).Item(2).ToString.Trim
                    m = CInt(myStr)
                    myStr = myValue2 * m
                    tmpStr = tmpStr & ":" & myStr
                    ' 库存
                    myStr = GetStockNumber(DS1.Tables(myTableID).Rows(i).Item(3).ToString.Trim)
                    ' The goodStock stock count becomes the fourth field.
                    tmpStr = tmpStr & ":" & myStr
                    '利润
                    myStr = DS1.Tables(myTableID).Rows(i).Item(0).ToString.Trim
                    ' Profit is revenue minus unit cost times quantity, costed with a second
                    ' getCost call. Revenue 120, unit cost 8 and quantity 10 give a profit of 40.
                    myValue1 = CType(myStr, Decimal)
                    myValue2 = getCost(DS1.Tables(myTableID).Rows(i).Item(3).ToString.Trim)
                    m = CInt(DS1.Tables(myTableID).Rows(i).Item(2).ToString.Trim)
                    '金额 = 利润
                    myValue1 = myValue1 - myValue2 * m
                    ' tmp3 totals the profit of every good, listed or not, and later sets the
                    ' scale of the pie.
                    tmp3 = tmp3 + myValue1
                    myStr = CType(myValue1, String)
                    tmpStr = tmpStr & ":" & myStr
                    myArrayList.Add(tmpStr)
                    ' Only the first eight rows step the bar, however many rows the month has.
                    If i < 8 Then
                        ProgressBar1.PerformStep()
                    End If

                Next
            Else
                ' A table with no sold rows disposes the DataSet and clears both charts; the grid
                ' was already emptied before the query.
                DS1.Clear()
                DS1.Dispose()
                MY_Pie_Chart_new1_Clear()
                My_Chart_ten1_Clear()
                myMsgBoxInfo(0, 0, Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "没有销售记录。")
                Exit Sub
            End If


            '查询
            Dim YY_BFlg As Boolean
            ' RadioButton1 checked asks for the highest profits first; otherwise GetOrderList
            ' returns the lowest first.
            If RadioButton1.Checked = True Then
                YY_BFlg = True
            Else
                YY_BFlg = False
            End If
            tmpIntArray = GetOrderList(myArrayList, YY_BFlg)


            ' j is the last row to show, capped at 9, so at most ten ranked records reach the grid
            ' and the charts; with 4 records j is 3.
            j = myArrayList.Count - 1
            If j > 9 Then
                j = 9
            End If
            ' Fills one grid row per ranked record: row i shows rank i + 1 and the record at
            ' position tmpIntArray(i). Each field is cut out of the colon-separated text with
            ' MIni_Left and MIni_Right. Each row's profit is added to YseSum here, and the pie
            ' step needs that sum, so this loop must run first.
            For i = 0 To j
                With Me.MySuperDataView1
                    .addNewRow() = 6
                    .setUnitValue_TextBox(0, i) = CType(i + 1, String)

                    myStr = MIni_Left(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                    .setUnitValue_TextBox(3, i) = myStr
                    ' One MIni_Right and then a MIni_Left give the second field, the quantity.
                    myStr = MIni_Right(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                    myStr = MIni_Left(myStr, ":")
                    .setUnitValue_TextBox(4, i) = myStr
                    ' Four MIni_Right calls reach the fifth field, the profit.
                    myStr = MIni_Right(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                    myStr = MIni_Right(myStr, ":")
                    myStr = MIni_Right(myStr, ":")
                    myStr = MIni_Right(myStr, ":")
                    myValue1 = CDec(myStr)
                    YseSum = YseSum + myValue1
                    .setUnitValue_TextBox(5, i) = myValue1.ToString("F2")

                    ' Two MIni_Right calls and a MIni_Left give the third field, the cost.
                    myStr = MIni_Right(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                    myStr = MIni_Right(myStr, ":")
                    myStr = MIni_Left(myStr, ":")
                    myValue2 = CDec(myStr)
                    .setUnitValue_TextBox(6, i) = myValue2.ToString("F2")

                    ' Three MIni_Right calls and a MIni_Left give the fourth field, the stock
                    ' count.
                    myStr = MIni_Right(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                    myStr = MIni_Right(myStr, ":") 'KuCun
                    myStr = MIni_Right(myStr, ":")
                    myStr = MIni_Left(myStr, ":")
                    '库存数量
                    .setUnitValue_TextBox(7, i) = myStr

                    ' Column 3 gets the heading for goods; each of the other report procedures
                    ' sets its own heading here.
                    .upDateColumnsName(3, "商品名称")
                    .updateHead()
                End With
            Next

            MySuperDataView1.updateHead()

            '柱型图
            My_Chart_ten1.ClearName()
            ' Each slot value goes through the fixed setter for index i, while names are appended
            ' with AddName after ClearName. Slot i and the i-th name added therefore belong
            ' together, so both must be written in the same order.
            For i = 0 To j
                myStr = MIni_Right(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                myStr = MIni_Right(myStr, ":")
                myStr = MIni_Right(myStr, ":")
                myStr = MIni_Right(myStr, ":")
                myValue1 = CDec(myStr)
                Select Case i
                    Case 0
                        My_Chart_ten1.setT1() = myValue1
                    Case 1
                        My_Chart_ten1.setT2() = myValue1
                    Case 2
                        My_Chart_ten1.setT3() = myValue1
                    Case 3
                        My_Chart_ten1.setT4() = myValue1
                    Case 4
                        My_Chart_ten1.setT5() = myValue1
                    Case 5
                        My_Chart_ten1.setT6() = myValue1
                    Case 6
                        My_Chart_ten1.setT7() = myValue1
                    Case 7
                        My_Chart_ten1.setT8() = myValue1
                    Case 8
                        My_Chart_ten1.setT9() = myValue1
                    Case 9
                        My_Chart_ten1.setT10() = myValue1
                End Select
                myStr = MIni_Left(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                My_Chart_ten1.AddName() = myStr

            Next
            ' With fewer than ten records, the remaining slots are set to zero and named <空>, so
            ' exactly ten names are added on every run.
            If j < 9 Then
                For i = (j + 1) To 9
                    Select Case i
                        Case 0
                            My_Chart_ten1.setT1() = 0
                        Case 1
                            My_Chart_ten1.setT2() = 0
                        Case 2
                            My_Chart_ten1.setT3() = 0
                        Case 3
                            My_Chart_ten1.setT4() = 0
                        Case 4
                            My_Chart_ten1.setT5() = 0
                        Case 5
                            My_Chart_ten1.setT6() = 0
                        Case 6
                            My_Chart_ten1.setT7() = 0
                        Case 7
                            My_Chart_ten1.setT8() = 0
                        Case 8
                            My_Chart_ten1.setT9() = 0
                        Case 9
                            My_Chart_ten1.setT10() = 0
                    End Select
                    My_Chart_ten1.AddName() = "<空>"
                Next
            End If
            ' Hiding and reshowing the chart makes it repaint with the new values.
            My_Chart_ten1.Visible = False
            My_Chart_ten1.Visible = True

            '饼行图
            MY_Pie_Chart_new1.ClearList = True
            ' a1 is the start angle, in degrees, of the next slice; each slice begins where the
            ' previous one ended.
            Dim a1, a3 As Single
            a1 = 0
            ' tmp4 is the profit per degree of a full circle. With a total profit of 1000, tmp4 is
            ' about 2.78, a good with profit 250 gets about 90 degrees, and 90 / 360 × 100 gives
            ' 25.00%. A total profit of 0 makes the Decimal division throw, and the catch shows
            ' the error box.
            tmp4 = CDec(tmp3 / 360)
            For i = 0 To j
                myStr = MIni_Right(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                myStr = MIni_Right(myStr, ":")
                myStr = MIni_Right(myStr, ":")
                myStr = MIni_Right(myStr, ":")
                myValue1 = CDec(myStr)
                myValue3 = myValue1 / tmp4
                a3 = myValue3 / 360 * 100
                a3 = MIni_GetRoundFlg(a3)
                tmpColor = MIni_GetColor(i)
                ' The slice, the grid's percentage in column 2 and the swatch in column 1 all take
                ' the same MIni_GetColor(i) colour, which ties each grid row to its slice.
                MY_Pie_Chart_new1.SetPieChartKey(tmpColor, a1, CType(myValue3, Single)) = a3.ToString("F2") & "%"
                Me.MySuperDataView1.setUnitValue_TextBox(2, i) = a3.ToString("F2") & "%"
                Me.MySuperDataView1.SetCellColor(1, i) = tmpColor
                a1 = a1 + CType(myValue3, Single)
            Next
            '其他商品
            tmpColor = MIni_GetColor(i)
            ' After the loop, i is j + 1, so the remaining slice takes the colour after the last
            ' listed row. Its size is the profit not shown, tmp3 minus YseSum. That is 0 when all
            ' records fit in ten rows, and Label5 then turns white.
            myValue1 = tmp3 - YseSum
            myValue3 = myValue1 / tmp4
            a3 = myValue3 / 360 * 100
            a3 = MIni_GetRoundFlg(a3)
            MY_Pie_Chart_new1.SetPieChartKey(tmpColor, a1, CType(myValue3, Single)) = a3.ToString("F2") & "%"
            Label6.Text = a3.ToString("F2") & "%"
            If a3 = 0 Then
                Label5.BackColor = System.Drawing.Color.White
            Else
                Label5.BackColor = tmpColor
            End If


            MY_Pie_Chart_new1.Visible = False
            MY_Pie_Chart_new1.Visible = True

            DS1.Clear()
            DS1.Dispose()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try

    End Sub

    ''' <summary>
    ''' Runs the per-good report once for the picker's month. The timer is disabled first, so the
    ''' tick does not repeat. Unlike Button1_Click, it does not reset ProgressBar1.Value before
    ''' starting.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim myStr As String

        Timer1.Enabled = False
        ProgressBar1.Visible = True
        myStr = Me.DateTimePicker1.Value.ToString("yyyyMM")
        Tj_GoodsTen_pre(myStr)
        ProgressBar1.Visible = False
    End Sub
    ''' <summary>
    ''' Returns a Hashtable with one entry per distinct, trimmed TypeName in table p, each set to 0,
    ''' for Tj_GoodsTypeTen_pre to use as an accumulator. Hashtable.Add throws if two names become
    ''' equal after trimming. The catch reports that, and the entries added before the failure are
    ''' still returned.
    ''' </summary>
    Private Function getTypeNameHashList(ByVal p As String) As Hashtable
        Dim myList As Hashtable
        Dim DS1 As DataSet
        Dim myStr As String
        Dim n As Integer
        Dim tmpStr As String

        myList = New Hashtable()

        myStr = "select [TypeName] from " & p & " group by TypeName"
        Try
            DS1 = FIni_DB_Select(myStr, "INFO")
            If DS1.Tables("INFO").Rows.Count > 0 Then
                n = 0
                For n = 0 To (DS1.Tables("INFO").Rows.Count - 1)
                    tmpStr = DS1.Tables("INFO").Rows(n).Item(0).ToString.Trim
                    myList.Add(tmpStr, 0)
                Next

            Else
                myList.Clear()
            End If
            DS1.Clear()
            DS1.Dispose()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
        getTypeNameHashList = myList

    End Function
    ''' <summary>
    ''' Follows the same flow as Tj_GoodsTen_pre, except that each query row is one good within a
    ''' TypeName and its figures are summed per type before ranking. Four Hashtables keyed by type
    ''' name collect quantity, cost, stock and profit. Their keys then become the records in
    ''' myArrayList, so the grid, bar chart and pie show types rather than goods.
    ''' </summary>
    Private Sub Tj_GoodsTypeTen_pre(ByVal p As String) '按商品类型统计
        Dim DS1 As DataSet
        Dim myStr, tmpStr As String
        Dim myValue1, myValue2, tmp3, tmp4 As Decimal
        Dim tmpTable As String
        Dim YY_hashList, tmpHash_benqi, tmpHash_JinHuo, tmpHash_KucunList As Hashtable
        Dim KeyObjects As System.Collections.DictionaryEntry

        tmpTable = "sell_" & p
        If FIni_IsExists(tmpTable) = False Then
            MY_Pie_Chart_new1_Clear()
            My_Chart_ten1_Clear()
            Me.MySuperDataView1.ClearMydataview()
            myMsgBoxInfo(0, 0, Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "没有销售记录。")
            Exit Sub
        End If
        ' Four separate calls give four independent tables with the same keys and zero values, one
        ' per running total; sharing one instance would mix the sums.
        YY_hashList = getTypeNameHashList(tmpTable)
        tmpHash_benqi = getTypeNameHashList(tmpTable)
        tmpHash_JinHuo = getTypeNameHashList(tmpTable)
        tmpHash_KucunList = getTypeNameHashList(tmpTable)
        Me.ProgressBar1.PerformStep()

        ' TypeName comes back in column 4; columns 0 to 3 match the per-good query. A good sold
        ' under two type names comes back as two rows.
        myStr = "select "
        myStr = myStr & "sum(sellprice * outnumber)"
        myStr = myStr & ","
        myStr = myStr & "[goodname]"
        myStr = myStr & ","
        myStr = myStr & "sum(outNumber)"
        myStr = myStr & ","
        myStr = myStr & "[GoodID]"
        myStr = myStr & ","
        myStr = myStr & "[TypeName]"

        myStr = myStr & " from " & tmpTable
        myStr = myStr & " where outnumber<>0"
        myStr = myStr & " group by goodname,GoodID,TypeName "
        myStr = myStr & " order by sum(allsellprice) desc"
        Dim myTableID As String = "INFO"
        Dim i, j As Integer
        Dim tmpIntArray() As Integer
        Dim YseSum As Decimal
        Dim myValue3 As Decimal
        Dim tmpColor As Color

        Dim m, n, o As Integer

        i = 0
        tmp3 = 0
        YseSum = 0

        Try
            myArrayList.Clear()
            MySuperDataView1.ClearMydataview()
            DS1 = FIni_DB_Select(myStr, myTableID)
            If DS1.Tables(myTableID).Rows.Count > 0 Then
                For i = 0 To (DS1.Tables(myTableID).Rows.Count - 1)
                    myStr = DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim
                    tmpStr = myStr
                    myStr = DS1.Tables(myTableID).Rows(i).Item(2).ToString.Trim
                    tmpStr = tmpStr & ":" & myStr
                    m = CInt(myStr)
                    ' A type name missing from YY_hashList reads as Nothing, which CInt turns into
                    ' 0, and the assignment then adds the key, so its sum still starts from zero.
                    n = CInt(YY_hashList(DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim))
                    m = m + n
                    YY_hashList(DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim) = m
                    '成本
                    myValue2 = getCost(DS1.Tables(myTableID).Rows(i).Item(3).ToString.Trim)
                    myStr = DS1.Tables(myTableID).Rows(i).Item(2).ToString.Trim
                    m = CInt(myStr)
                    myStr = myValue2 * m
                    tmpStr = tmpStr & ":" & myStr
                    ' Cost is summed per type as an Integer. CInt rounds each good's cost half to
                    ' even, so 7.5 adds 8 and 2.5 adds 2, while the profit below keeps full
                    ' Decimal precision.
                    n = CInt(myValue2 * m)
                    o = CInt(tmpHash_benqi(DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim))
                    n = n + o
                    tmpHash_benqi(DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim) = n
                    ' 库存
                    myStr = GetStockNumber(DS1.Tables(myTableID).Rows(i).Item(3).ToString.Trim)
                    tmpStr = tmpStr & ":" & myStr
                    ' The stock counts of all goods under the type are added together.
                    n = CInt(myStr)
                    o = CInt(tmpHash_JinHuo(DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim))
                    n = n + o
                    tmpHash_JinHuo(DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim) = n
                    '利润
                    myStr = DS1.Tables(myTableID).Rows(i).Item(0).ToString.Trim
                    myValue1 = CType(myStr, Decimal)
                    myValue2 = getCost(DS1.Tables(myTableID).Rows(i).Item(3).ToString.Trim)
                    n = CInt(DS1.Tables(myTableID).Rows(i).Item(2).ToString.Trim)
                    '金额 = 利润
                    myValue1 = myValue1 - myValue2 * m
                    ' m still holds this row's quantity from the cost step, so profit is revenue
                    ' minus unit cost times quantity, as in the per-good report. tmp3 totals the
                    ' profit of every row.
                    tmp3 = tmp3 + myValue1
                    myStr = CType(myValue1, String)
                    tmpStr = tmpStr & ":" & myStr
                    ' The profit total lives in tmpHash_KucunList. CDec turns its starting Integer
                    ' 0 into a Decimal before adding.
                    myValue2 = CDec(tmpHash_KucunList(DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim))
                    tmpHash_KucunList(DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim) = myValue1 + myValue2
                    If i < 8 Then
                        ProgressBar1.PerformStep()
                    End If
                Next
            Else
                DS1.Clear()
                DS1.Dispose()
                MY_Pie_Chart_new1_Clear()
                My_Chart_ten1_Clear()
                myMsgBoxInfo(0, 0, Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "没有销售记录。")
                Exit Sub
            End If
            ' Each type becomes one record, type:quantity:cost:stock:profit, in the same layout as
            ' the per-good records, so GetOrderList and the display code work unchanged. Hashtable
            ' enumeration is not tied to insertion order, and this order decides which of two
            ' equal profits ranks first.
            For Each KeyObjects In tmpHash_KucunList
                Dim tkey As String
                Dim tvalues As String
                tkey = CStr(KeyObjects.Key)
                tvalues = CStr(KeyObjects.Value)
                tmpStr = KeyObjects.Key & ":" & YY_hashList(tkey) & ":" & tmpHash_benqi(tkey) & ":" & tmpHash_JinHuo(tkey) & ":" & tvalues
                myArrayList.Add(tmpStr)
            Next
            '查询
            Dim YY_BFlg As Boolean
            If RadioButton1.Checked = True Then
                YY_BFlg = True
            Else
                YY_BFlg = False
            End If
            tmpIntArray = GetOrderList(myArrayList, YY_BFlg)


            ' At most ten types are shown, just as at most ten goods are in the per-good report.
            j = myArrayList.Count - 1
            If j > 9 Then
                j = 9
            End If
            For i = 0 To j
                With Me.MySuperDataView1
                    .addNewRow() = 6
                    .setUnitValue_TextBox(0, i) = CType(i + 1, String)

                    myStr = MIni_Left(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                    .setUnitValue_TextBox(3, i) = myStr
                    myStr = MIni_Right(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                    myStr = MIni_Left(myStr, ":")
                    .setUnitValue_TextBox(4, i) = myStr
                    myStr = MIni_Right(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                    myStr = MIni_Right(myStr, ":")
                    myStr = MIni_Right(myStr, ":")
                    myStr = MIni_Right(myStr, ":")
                    myValue1 = CDec(myStr)
                    YseSum = YseSum + myValue1
                    .setUnitValue_TextBox(5, i) = myValue1.ToString("F2")

                    myStr = MIni_Right(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                    myStr = MIni_Right(myStr, ":")
                    myStr = MIni_Left(myStr, ":")
                    myValue2 = CDec(myStr)
                    .setUnitValue_TextBox(6, i) = myValue2.ToString("F2")

                    myStr = MIni_Right(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                    myStr = MIni_Right(myStr, ":") 'KuCun
                    myStr = MIni_Right(myStr, ":")
                    myStr = MIni_Left(myStr, ":")
                    '库存数量
                    .setUnitValue_TextBox(7, i) = myStr

                    ' Column 3 gets the heading for type names.
                    .upDateColumnsName(3, "类型名")
                    .updateHead()
                End With
            Next

            MySuperDataView1.updateHead()

            '柱型图
            My_Chart_ten1.ClearName()
            For i = 0 To j
                myStr = MIni_Right(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                myStr = MIni_Right(myStr, ":")
                myStr = MIni_Right(myStr, ":")
                myStr = MIni_Right(myStr, ":")
                myValue1 = CDec(myStr)
                Select Case i
                    Case 0
                        My_Chart_ten1.setT1() = myValue1
                    Case 1
                        My_Chart_ten1.setT2() = myValue1
                    Case 2
                        My_Chart_ten1.setT3() = myValue1
                    Case 3
                        My_Chart_ten1.setT4() = myValue1
                    Case 4
                        My_Chart_ten1.setT5() = myValue1
                    Case 5
                        My_Chart_ten1.setT6() = myValue1
                    Case 6
                        My_Chart_ten1.setT7() = myValue1
                    Case 7
                        My_Chart_ten1.setT8() = myValue1
                    Case 8
                        My_Chart_ten1.setT9() = myValue1
                    Case 9
                        My_Chart_ten1.setT10() = myValue1
                End Select
                myStr = MIni_Left(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                My_Chart_ten1.AddName() = myStr

            Next
            ' Fewer than ten types leaves the trailing slots at zero with the placeholder name.
            If j < 9 Then
                For i = (j + 1) To 9
                    Select Case i
                        Case 0
                            My_Chart_ten1.setT1() = 0
                        Case 1
                            My_Chart_ten1.setT2() = 0
                        Case 2
                            My_Chart_ten1.setT3() = 0
                        Case 3
                            My_Chart_ten1.setT4() = 0
                        Case 4
                            My_Chart_ten1.setT5() = 0
                        Case 5
                            My_Chart_ten1.setT6() = 0
                        Case 6
                            My_Chart_ten1.setT7() = 0
                        Case 7
                            My_Chart_ten1.setT8() = 0
                        Case 8
                            My_Chart_ten1.setT9() = 0
                        Case 9
                            My_Chart_ten1.setT10() = 0
                    End Select
                    My_Chart_ten1.AddName() = "<空>"
                Next
            End If
            My_Chart_ten1.Visible = False
            My_Chart_ten1.Visible = True

            '饼行图
            MY_Pie_Chart_new1.ClearList = True
            Dim a1, a3 As Single
            a1 = 0
            ' Uses the same profit-per-degree scale as the per-good pie; here the total is the sum
            ' over all types.
            tmp4 = CDec(tmp3 / 360)
            For i = 0 To j
                myStr = MIni_Right(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                myStr = MIni_Right(myStr, ":")
                myStr = MIni_Right(myStr, ":")
                myStr = MIni_Right(myStr, ":")
                myValue1 = CDec(myStr)
                myValue3 = myValue1 / tmp4
                a3 = myValue3 / 360 * 100
                a3 = MIni_GetRoundFlg(a3)
                tmpColor = MIni_GetColor(i)
                MY_Pie_Chart_new1.SetPieChartKey(tmpColor, a1, CType(myValue3, Single)) = a3.ToString("F2") & "%"
                Me.MySuperDataView1.setUnitValue_TextBox(2, i) = a3.ToString("F2") & "%"
                Me.MySuperDataView1.SetCellColor(1, i) = tmpColor
                a1 = a1 + CType(myValue3, Single)
            Next
            '其他商品
            tmpColor = MIni_GetColor(i)
            ' The remaining slice covers types beyond the ten listed.
            myValue1 = tmp3 - YseSum
            myValue3 = myValue1 / tmp4
            a3 = myValue3 / 360 * 100
            a3 = MIni_GetRoundFlg(a3)
            MY_Pie_Chart_new1.SetPieChartKey(tmpColor, a1, CType(myValue3, Single)) = a3.ToString("F2") & "%"
            Label6.Text = a3.ToString("F2") & "%"
            If a3 = 0 Then
                Label5.BackColor = System.Drawing.Color.White
            Else
                Label5.BackColor = tmpColor
            End If
            MY_Pie_Chart_new1.Visible = False
            MY_Pie_Chart_new1.Visible = True

            DS1.Clear()
            DS1.Dispose()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try

    End Sub
    ''' <summary>
    ''' Builds the same zero-valued accumulator as getTypeNameHashList, keyed by the distinct
    ''' trimmed Supplier values of table p, with the same handling of empty results and errors.
    ''' </summary>
    Private Function getSupplierHashList(ByVal p As String) As Hashtable
        Dim myList As Hashtable
        Dim DS1 As DataSet
        Dim myStr As String
        Dim n As Integer
        Dim tmpStr As String

        myList = New Hashtable()

        myStr = "select [Supplier] from " & p & " group by Supplier"
        Try
            DS1 = FIni_DB_Select(myStr, "INFO")
            If DS1.Tables("INFO").Rows.Count > 0 Then
                n = 0
                For n = 0 To (DS1.Tables("INFO").Rows.Count - 1)
                    tmpStr = DS1.Tables("INFO").Rows(n).Item(0).ToString.Trim
                    myList.Add(tmpStr, 0)

                Next

            Else
                myList.Clear()
            End If
            DS1.Clear()
            DS1.Dispose()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
        getSupplierHashList = myList

    End Function
    ''' <summary>
    ''' Ranks the month's suppliers. It works like Tj_GoodsTypeTen_pre except that rows are grouped
    ''' and summed by the Supplier column and column 3 gets the supplier heading. Button1_Click runs
    ''' it for the third ComboBox2 entry.
    ''' </summary>
    Private Sub Tj_GoodsSupplierTen_pre(ByVal p As String) '按供货商
        Dim DS1 As DataSet
        Dim myStr, tmpStr As String
        Dim myValue1, myValue2, tmp3, tmp4 As Decimal
        Dim tmpTable As String
        Dim YY_hashList, tmpHash_benqi, tmpHash_JinHuo, tmpHash_KucunList As Hashtable
        Dim KeyObjects As System.Collections.DictionaryEntry

        tmpTable = "sell_" & p
        If FIni_IsExists(tmpTable) = False Then
            MY_Pie_Chart_new1_Clear()
            My_Chart_ten1_Clear()
            Me.MySuperDataView1.ClearMydataview()
            myMsgBoxInfo(0, 0, Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "没有销售记录。")
            Exit Sub
        End If
        ' Fresh zero-valued accumulators per supplier for quantity, cost, stock and profit.
        YY_hashList = getSupplierHashList(tmpTable)
        tmpHash_benqi = getSupplierHashList(tmpTable)
        tmpHash_JinHuo = getSupplierHashList(tmpTable)
        tmpHash_KucunList = getSupplierHashList(tmpTable)
        Me.ProgressBar1.PerformStep()

        ' Supplier comes back in column 4; every Hashtable update below uses it as the key.
        myStr = "select "
        myStr = myStr & "sum(sellprice * outnumber)"
        myStr = myStr & ","
        myStr = myStr & "[goodname]"
        myStr = myStr & ","
        myStr = myStr & "sum(outNumber)"
        myStr = myStr & ","
        myStr = myStr & "[GoodID]"
        myStr = myStr & ","
        myStr = myStr & "[Supplier]"

        myStr = myStr & " from " & tmpTable
        myStr = myStr & " where outnumber<>0"
        myStr = myStr & " group by goodname,GoodID,Supplier "
        myStr = myStr & " order by sum(allsellprice) desc"
        Dim myTableID As String = "INFO"
        Dim i, j As Integer
        Dim tmpIntArray() As Integer
        Dim YseSum As Decimal
        Dim myValue3 As Decimal
        Dim tmpColor As Color

        Dim m, n, o As Integer

        i = 0
        tmp3 = 0
        YseSum = 0

        Try
            myArrayList.Clear()
            MySuperDataView1.ClearMydataview()
            DS1 = FIni_DB_Select(myStr, myTableID)
            If DS1.Tables(myTableID).Rows.Count > 0 Then
                For i = 0 To (DS1.Tables(myTableID).Rows.Count - 1)
                    myStr = DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim
                    tmpStr = myStr
                    myStr = DS1.Tables(myTableID).Rows(i).Item(2).ToString.Trim
                    tmpStr = tmpStr & ":" & myStr
                    m = CInt(myStr)
                    ' Quantity per supplier; a supplier missing from the table starts from 0
                    ' because CInt of Nothing is 0.
                    n = CInt(YY_hashList(DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim))
                    m = m + n
                    YY_hashList(DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim) = m
                    '成本
                    myValue2 = getCost(DS1.Tables(myTableID).Rows(i).Item(3).ToString.Trim)
                    myStr = DS1.Tables(myTableID).Rows(i).Item(2).ToString.Trim
                    m = CInt(myStr)
                    myStr = myValue2 * m
                    tmpStr = tmpStr & ":" & myStr
                    ' Supplier cost totals are whole numbers, because each row's cost is rounded
                    ' by CInt before it is added.
                    n = CInt(myValue2 * m)
                    o = CInt(tmpHash_benqi(DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim))
                    n = n + o
                    tmpHash_benqi(DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim) = n
                    ' 库存
                    myStr = GetStockNumber(DS1.Tables(myTableID).Rows(i).Item(3).ToString.Trim)
                    tmpStr = tmpStr & ":" & myStr
                    n = CInt(myStr)
                    o = CInt(tmpHash_JinHuo(DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim))
                    n = n + o
                    tmpHash_JinHuo(DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim) = n
                    '利润
                    myStr = DS1.Tables(myTableID).Rows(i).Item(0).ToString.Trim
                    myValue1 = CType(myStr, Decimal)
                    myValue2 = getCost(DS1.Tables(myTableID).Rows(i).Item(3).ToString.Trim)
                    n = CInt(DS1.Tables(myTableID).Rows(i).Item(2).ToString.Trim)
                    '金额 = 利润
                    myValue1 = myValue1 - myValue2 * m
                    ' tmp3 totals the profit of every supplier row and is the base for the pie
                    ' percentages.
                    tmp3 = tmp3 + myValue1
                    myStr = CType(myValue1, String)
                    tmpStr = tmpStr & ":" & myStr
                    myValue2 = CDec(tmpHash_KucunList(DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim))
                    tmpHash_KucunList(DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim) = myValue1 + myValue2
                    If i < 8 Then
                        ProgressBar1.PerformStep()
                    End If
                Next
            Else
                DS1.Clear()
                DS1.Dispose()
                MY_Pie_Chart_new1_Clear()
                My_Chart_ten1_Clear()
                myMsgBoxInfo(0, 0, Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "没有销售记录。")
                Exit Sub
            End If
            ' One record per supplier in the shared layout. Ties in profit are settled by this
            ' enumeration order together with the >= or <= test in GetOrderList.
            For Each KeyObjects In tmpHash_KucunList
                Dim tkey As String
                Dim tvalues As String
                tkey = CStr(KeyObjects.Key)
                tvalues = CStr(KeyObjects.Value)
                tmpStr = KeyObjects.Key & ":" & YY_hashList(tkey) & ":" & tmpHash_benqi(tkey) & ":" & tmpHash_JinHuo(tkey) & ":" & tvalues
                myArrayList.Add(tmpStr)
            Next
            '查询
            Dim YY_BFlg As Boolean
            If RadioButton1.Checked = True Then
                YY_BFlg = True
            Else
                YY_BFlg = False
            End If
            tmpIntArray = GetOrderList(myArrayList, YY_BFlg)


            j = myArrayList.Count - 1
            If j > 9 Then
                j = 9
            End If
            For i = 0 To j
                With Me.MySuperDataView1
                    .addNewRow() = 6
                    .setUnitValue_TextBox(0, i) = CType(i + 1, String)

                    myStr = MIni_Left(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                    .setUnitValue_TextBox(3, i) = myStr
                    myStr = MIni_Right(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                    myStr = MIni_Left(myStr, ":")
                    .setUnitValue_TextBox(4, i) = myStr
                    myStr = MIni_Right(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                    myStr = MIni_Right(myStr, ":")
                    myStr = MIni_Right(myStr, ":")
                    myStr = MIni_Right(myStr, ":")
                    myValue1 = CDec(myStr)
                    YseSum = YseSum + myValue1
                    .setUnitValue_TextBox(5, i) = myValue1.ToString("F2")

                    myStr = MIni_Right(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                    myStr = MIni_Right(myStr, ":")
                    myStr = MIni_Left(myStr, ":")
                    myValue2 = CDec(myStr)
                    .setUnitValue_TextBox(6, i) = myValue2.ToString("F2")

                    myStr = MIni_Right(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                    myStr = MIni_Right(myStr, ":") 'KuCun
                    myStr = MIni_Right(myStr, ":")
                    myStr = MIni_Left(myStr, ":")
                    '库存数量
                    .setUnitValue_TextBox(7, i) = myStr

                    ' Column 3 gets the heading for supplier names.
                    .upDateColumnsName(3, "供应商名")
                    .updateHead()
                End With
            Next

            MySuperDataView1.updateHead()

            '柱型图
            My_Chart_ten1.ClearName()
            For i = 0 To j
                myStr = MIni_Right(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                myStr = MIni_Right(myStr, ":")
                myStr = MIni_Right(myStr, ":")
                myStr = MIni_Right(myStr, ":")
                myValue1 = CDec(myStr)
                Select Case i
                    Case 0
                        My_Chart_ten1.setT1() = myValue1
                    Case 1
                        My_Chart_ten1.setT2() = myValue1
                    Case 2
                        My_Chart_ten1.setT3() = myValue1
                    Case 3
                        My_Chart_ten1.setT4() = myValue1
                    Case 4
                        My_Chart_ten1.setT5() = myValue1
                    Case 5
                        My_Chart_ten1.setT6() = myValue1
                    Case 6
                        My_Chart_ten1.setT7() = myValue1
                    Case 7
                        My_Chart_ten1.setT8() = myValue1
                    Case 8
                        My_Chart_ten1.setT9() = myValue1
                    Case 9
                        My_Chart_ten1.setT10() = myValue1
                End Select
                myStr = MIni_Left(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                My_Chart_ten1.AddName() = myStr

            Next
            If j < 9 Then
                For i = (j + 1) To 9
                    Select Case i
                        Case 0
                            My_Chart_ten1.setT1() = 0
                        Case 1
                            My_Chart_ten1.setT2() = 0
                        Case 2
                            My_Chart_ten1.setT3() = 0
                        Case 3
                            My_Chart_ten1.setT4() = 0
                        Case 4
                            My_Chart_ten1.setT5() = 0
                        Case 5
                            My_Chart_ten1.setT6() = 0
                        Case 6
                            My_Chart_ten1.setT7() = 0
                        Case 7
                            My_Chart_ten1.setT8() = 0
                        Case 8
                            My_Chart_ten1.setT9() = 0
                        Case 9
                            My_Chart_ten1.setT10() = 0
                    End Select
                    My_Chart_ten1.AddName() = "<空>"
                Next
            End If
            My_Chart_ten1.Visible = False
            My_Chart_ten1.Visible = True

            '饼行图
            MY_Pie_Chart_new1.ClearList = True
            Dim a1, a3 As Single
            a1 = 0
            ' With two suppliers earning 300 and 100, tmp4 is 400 / 360. The first gets 270
            ' degrees (75.00%) starting at 0, and the second gets 90 degrees (25.00%) starting at
            ' 270.
            tmp4 = CDec(tmp3 / 360)
            For i = 0 To j
                myStr = MIni_Right(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                myStr = MIni_Right(myStr, ":")
                myStr = MIni_Right(myStr, ":")
                myStr = MIni_Right(myStr, ":")
                myValue1 = CDec(myStr)
                myValue3 = myValue1 / tmp4
                a3 = myValue3 / 360 * 100
                a3 = MIni_GetRoundFlg(a3)
                tmpColor = MIni_GetColor(i)
                MY_Pie_Chart_new1.SetPieChartKey(tmpColor, a1, CType(myValue3, Single)) = a3.ToString("F2") & "%"
                Me.MySuperDataView1.setUnitValue_TextBox(2, i) = a3.ToString("F2") & "%"
                Me.MySuperDataView1.SetCellColor(1, i) = tmpColor
                a1 = a1 + CType(myValue3, Single)
            Next
            '其他商品
            tmpColor = MIni_GetColor(i)
            ' The remaining slice covers suppliers beyond the ten listed.
            myValue1 = tmp3 - YseSum
            myValue3 = myValue1 / tmp4
            a3 = myValue3 / 360 * 100
            a3 = MIni_GetRoundFlg(a3)
            MY_Pie_Chart_new1.SetPieChartKey(tmpColor, a1, CType(myValue3, Single)) = a3.ToString("F2") & "%"
            Label6.Text = a3.ToString("F2") & "%"
            If a3 = 0 Then
                Label5.BackColor = System.Drawing.Color.White
            Else
                Label5.BackColor = tmpColor
            End If


            MY_Pie_Chart_new1.Visible = False
            MY_Pie_Chart_new1.Visible = True

            DS1.Clear()
            DS1.Dispose()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try

    End Sub
    ''' <summary>
    ''' Builds the same zero-valued accumulator, keyed by the distinct trimmed EmployeeName values
    ''' of table p.
    ''' </summary>
    Private Function getEmployeeNameHashList(ByVal p As String) As Hashtable
        Dim myList As Hashtable
        Dim DS1 As DataSet
        Dim myStr As String
        Dim n As Integer
        Dim tmpStr As String

        myList = New Hashtable()

        myStr = "select [EmployeeName] from " & p & " group by EmployeeName"
        Try
            DS1 = FIni_DB_Select(myStr, "INFO")
            If DS1.Tables("INFO").Rows.Count > 0 Then
                n = 0
                For n = 0 To (DS1.Tables("INFO").Rows.Count - 1)
                    tmpStr = DS1.Tables("INFO").Rows(n).Item(0).ToString.Trim
                    myList.Add(tmpStr, 0)

                Next

            Else
                myList.Clear()
            End If
            DS1.Clear()
            DS1.Dispose()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
        getEmployeeNameHashList = myList

    End Function
    ''' <summary>
    ''' Ranks the month's salespeople by profit, in the same way as the type and supplier reports,
    ''' keyed on EmployeeName. Each good that one employee sold is a separate query row whose
    ''' figures are added to that employee's totals. A good sold by two employees therefore adds its
    ''' stock count to both totals.
    ''' </summary>
    Private Sub Tj_EmployeeNameTen_pre(ByVal p As String) '按销售员
        Dim DS1 As DataSet
        Dim myStr, tmpStr As String
        Dim myValue1, myValue2, tmp3, tmp4 As Decimal
        Dim tmpTable As String
        Dim YY_hashList, tmpHash_benqi, tmpHash_JinHuo, tmpHash_KucunList As Hashtable
        Dim KeyObjects As System.Collections.DictionaryEntry

        tmpTable = "sell_" & p
        If FIni_IsExists(tmpTable) = False Then
            MY_Pie_Chart_new1_Clear()
            My_Chart_ten1_Clear()
            Me.MySuperDataView1.ClearMydataview()
            myMsgBoxInfo(0, 0, Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "没有销售记录。")
            Exit Sub
        End If
        ' Four independent zero-valued accumulators per employee.
        YY_hashList = getEmployeeNameHashList(tmpTable)
        tmpHash_benqi = getEmployeeNameHashList(tmpTable)
        tmpHash_JinHuo = getEmployeeNameHashList(tmpTable)
        tmpHash_KucunList = getEmployeeNameHashList(tmpTable)
        Me.ProgressBar1.PerformStep()

        ' EmployeeName comes back in column 4 and is the key for every accumulator below.
        myStr = "select "
        myStr = myStr & "sum(sellprice * outnumber)"
        myStr = myStr & ","
        myStr = myStr & "[goodname]"
        myStr = myStr & ","
        myStr = myStr & "sum(outNumber)"
        myStr = myStr & ","
        myStr = myStr & "[GoodID]"
        myStr = myStr & ","
        myStr = myStr & "[EmployeeName]"

        myStr = myStr & " from " & tmpTable
        myStr = myStr & " where outnumber<>0"
        myStr = myStr & " group by goodname,GoodID,EmployeeName "
        myStr = myStr & " order by sum(allsellprice) desc"
        Dim myTableID As String = "INFO"
        Dim i, j As Integer
        Dim tmpIntArray() As Integer
        Dim YseSum As Decimal
        Dim myValue3 As Decimal
        Dim tmpColor As Color

        Dim m, n, o As Integer

        i = 0
        tmp3 = 0
        YseSum = 0

        Try
            myArrayList.Clear()
            MySuperDataView1.ClearMydataview()
            DS1 = FIni_DB_Select(myStr, myTableID)
            If DS1.Tables(myTableID).Rows.Count > 0 Then
                For i = 0 To (DS1.Tables(myTableID).Rows.Count - 1)
                    myStr = DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim
                    tmpStr = myStr
                    myStr = DS1.Tables(myTableID).Rows(i).Item(2).ToString.Trim
                    tmpStr = tmpStr & ":" & myStr
                    m = CInt(myStr)
                    ' Quantity sold per employee, starting from 0 for any name not yet in the
                    ' table.
                    n = CInt(YY_hashList(DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim))
                    m = m + n
                    YY_hashList(DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim) = m
                    '成本
                    myValue2 = getCost(DS1.Tables(myTableID).Rows(i).Item(3).ToString.Trim)
                    myStr = DS1.Tables(myTableID).Rows(i).Item(2).ToString.Trim
                    m = CInt(myStr)
                    myStr = myValue2 * m
                    tmpStr = tmpStr & ":" & myStr
                    ' Each row's cost is rounded by CInt before it is added to the employee's cost
                    ' total.
                    n = CInt(myValue2 * m)
                    o = CInt(tmpHash_benqi(DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim))
                    n = n + o
                    tmpHash_benqi(DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim) = n
                    ' 库存
                    myStr = GetStockNumber(DS1.Tables(myTableID).Rows(i).Item(3).ToString.Trim)
                    tmpStr = tmpStr & ":" & myStr
                    n = CInt(myStr)
                    o = CInt(tmpHash_JinHuo(DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim))
                    n = n + o
                    tmpHash_JinHuo(DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim) = n
                    '利润
                    myStr = DS1.Tables(myTableID).Rows(i).Item(0).ToString.Trim
                    myValue1 = CType(myStr, Decimal)
                    myValue2 = getCost(DS1.Tables(myTableID).Rows(i).Item(3).ToString.Trim)
                    n = CInt(DS1.Tables(myTableID).Rows(i).Item(2).ToString.Trim)
                    '金额 = 利润
                    myValue1 = myValue1 - myValue2 * m
                    ' tmp3 totals the profit over all employees and sets the pie's scale.
                    tmp3 = tmp3 + myValue1
                    myStr = CType(myValue1, String)
                    tmpStr = tmpStr & ":" & myStr
                    myValue2 = CDec(tmpHash_KucunList(DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim))
                    tmpHash_KucunList(DS1.Tables(myTableID).Rows(i).Item(4).ToString.Trim) = myValue1 + myValue2
                    If i < 8 Then
                        ProgressBar1.PerformStep()
                    End If
                Next
            Else
                DS1.Clear()
                DS1.Dispose()
                MY_Pie_Chart_new1_Clear()
                My_Chart_ten1_Clear()
                myMsgBoxInfo(0, 0, Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "没有销售记录。")
                Exit Sub
            End If
            ' One record per employee in the shared layout, read by GetOrderList and the display
            ' code exactly like the goods records.
            For Each KeyObjects In tmpHash_KucunList
                Dim tkey As String
                Dim tvalues As String
                tkey = CStr(KeyObjects.Key)
                tvalues = CStr(KeyObjects.Value)
                tmpStr = KeyObjects.Key & ":" & YY_hashList(tkey) & ":" & tmpHash_benqi(tkey) & ":" & tmpHash_JinHuo(tkey) & ":" & tvalues
                myArrayList.Add(tmpStr)
            Next
            '查询
            Dim YY_BFlg As Boolean
            If RadioButton1.Checked = True Then
                YY_BFlg = True
            Else
                YY_BFlg = False
            End If
            tmpIntArray = GetOrderList(myArrayList, YY_BFlg)


            j = myArrayList.Count - 1
            If j > 9 Then
                j = 9
            End If
            For i = 0 To j
                With Me.MySuperDataView1
                    .addNewRow() = 6
                    .setUnitValue_TextBox(0, i) = CType(i + 1, String)

                    myStr = MIni_Left(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                    .setUnitValue_TextBox(3, i) = myStr
                    myStr = MIni_Right(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                    myStr = MIni_Left(myStr, ":")
                    .setUnitValue_TextBox(4, i) = myStr
                    myStr = MIni_Right(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                    myStr = MIni_Right(myStr, ":")
                    myStr = MIni_Right(myStr, ":")
                    myStr = MIni_Right(myStr, ":")
                    myValue1 = CDec(myStr)
                    YseSum = YseSum + myValue1
                    .setUnitValue_TextBox(5, i) = myValue1.ToString("F2")

                    myStr = MIni_Right(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                    myStr = MIni_Right(myStr, ":")
                    myStr = MIni_Left(myStr, ":")
                    myValue2 = CDec(myStr)
                    .setUnitValue_TextBox(6, i) = myValue2.ToString("F2")

                    myStr = MIni_Right(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                    myStr = MIni_Right(myStr, ":") 'KuCun
                    myStr = MIni_Right(myStr, ":")
                    myStr = MIni_Left(myStr, ":")
                    '库存数量
                    .setUnitValue_TextBox(7, i) = myStr

                    ' Column 3 gets the heading for salespeople.
                    .upDateColumnsName(3, "销售员名")
                    .updateHead()
                End With
            Next

            MySuperDataView1.updateHead()

            '柱型图
            My_Chart_ten1.ClearName()
            For i = 0 To j
                myStr = MIni_Right(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                myStr = MIni_Right(myStr, ":")
                myStr = MIni_Right(myStr, ":")
                myStr = MIni_Right(myStr, ":")
                myValue1 = CDec(myStr)
                Select Case i
                    Case 0
                        My_Chart_ten1.setT1() = myValue1
                    Case 1
                        My_Chart_ten1.setT2() = myValue1
                    Case 2
                        My_Chart_ten1.setT3() = myValue1
                    Case 3
                        My_Chart_ten1.setT4() = myValue1
                    Case 4
                        My_Chart_ten1.setT5() = myValue1
                    Case 5
                        My_Chart_ten1.setT6() = myValue1
                    Case 6
                        My_Chart_ten1.setT7() = myValue1
                    Case 7
                        My_Chart_ten1.setT8() = myValue1
                    Case 8
                        My_Chart_ten1.setT9() = myValue1
                    Case 9
                        My_Chart_ten1.setT10() = myValue1
                End Select
                myStr = MIni_Left(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                My_Chart_ten1.AddName() = myStr

            Next
            If j < 9 Then
                For i = (j + 1) To 9
                    Select Case i
                        Case 0
                            My_Chart_ten1.setT1() = 0
                        Case 1
                            My_Chart_ten1.setT2() = 0
                        Case 2
                            My_Chart_ten1.setT3() = 0
                        Case 3
                            My_Chart_ten1.setT4() = 0
                        Case 4
                            My_Chart_ten1.setT5() = 0
                        Case 5
                            My_Chart_ten1.setT6() = 0
                        Case 6
                            My_Chart_ten1.setT7() = 0
                        Case 7
                            My_Chart_ten1.setT8() = 0
                        Case 8
                            My_Chart_ten1.setT9() = 0
                        Case 9
                            My_Chart_ten1.setT10() = 0
                    End Select
                    My_Chart_ten1.AddName() = "<空>"
                Next
            End If
            My_Chart_ten1.Visible = False
            My_Chart_ten1.Visible = True

            '饼行图
            MY_Pie_Chart_new1.ClearList = True
            Dim a1, a3 As Single
            a1 = 0
            ' Uses the same degree scaling as the other reports; a total profit of zero throws
            ' here and ends in the error box.
            tmp4 = CDec(tmp3 / 360)
            For i = 0 To j
                myStr = MIni_Right(CType(myArrayList.Item(tmpIntArray(i)), String), ":")
                myStr = MIni_Right(myStr, ":")
                myStr = MIni_Right(myStr, ":")
                myStr = MIni_Right(myStr, ":")
                myValue1 = CDec(myStr)
                myValue3 = myValue1 / tmp4
                a3 = myValue3 / 360 * 100
                a3 = MIni_GetRoundFlg(a3)
                tmpColor = MIni_GetColor(i)
                MY_Pie_Chart_new1.SetPieChartKey(tmpColor, a1, CType(myValue3, Single)) = a3.ToString("F2") & "%"
                Me.MySuperDataView1.setUnitValue_TextBox(2, i) = a3.ToString("F2") & "%"
                Me.MySuperDataView1.SetCellColor(1, i) = tmpColor
                a1 = a1 + CType(myValue3, Single)
            Next
            '其他商品
            tmpColor = MIni_GetColor(i)
            ' The remaining slice covers employees beyond the ten listed.
            myValue1 = tmp3 - YseSum
            myValue3 = myValue1 / tmp4
            a3 = myValue3 / 360 * 100
            a3 = MIni_GetRoundFlg(a3)
            MY_Pie_Chart_new1.SetPieChartKey(tmpColor, a1, CType(myValue3, Single)) = a3.ToString("F2") & "%"
            Label6.Text = a3.ToString("F2") & "%"
            If a3 = 0 Then
                Label5.BackColor = System.Drawing.Color.White
            Else
                Label5.BackColor = tmpColor
            End If


            MY_Pie_Chart_new1.Visible = False
            MY_Pie_Chart_new1.Visible = True

            DS1.Clear()
            DS1.Dispose()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try

    End Sub

    ''' <summary>
    ''' Reruns the report for the picker's month with the grouping chosen in ComboBox2. The text
    ''' must equal one of the four Case labels; if it does not, no report runs and the bar is only
    ''' shown and hidden. The bar is reset to 0 first, so each run starts from an empty bar.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim myStr As String
        Dim myStr1 As String
        ProgressBar1.Value = 0
        ProgressBar1.Visible = True
        myStr = Me.DateTimePicker1.Value.ToString("yyyyMM")
        myStr1 = Me.ComboBox2.Text.Trim
        Select Case myStr1
            Case "按商品统计"
                Tj_GoodsTen_pre(myStr)
            Case "按类型统计"
                Tj_GoodsTypeTen_pre(myStr)
            Case "按品牌统计"
                Tj_GoodsSupplierTen_pre(myStr)
            Case "按销售员统计"
                Tj_EmployeeNameTen_pre(myStr)
        End Select

        ProgressBar1.Visible = False
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Passes the key LRMX_LIST to FIni_SelectForm.
        FIni_SelectForm("LRMX_LIST")
    End Sub

    ''' <summary>
    ''' Exports the grid to a spreadsheet through the WEXCEL_ helpers. The title goes in row 1, the
    ''' eight headings in row 2, and grid row i goes to sheet row i + 3, with grid column j in sheet
    ''' column j + 1. The title joins the grouping text with a top-ten or bottom-ten label, chosen
    ''' by RadioButton1.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim i, j As Integer
        Dim myStr As String
        Dim tmpStr As String

        ' A grid that reports one row or fewer is not exported.
        If Me.MySuperDataView1.GetRowsNumber <= 1 Then
            Exit Sub
        End If

        If Me.RadioButton1.Checked = True Then
            tmpStr = "前十名"
        Else
            tmpStr = "后十名"
        End If
        WEXCEL_Name(1, 8, Me.ComboBox2.Text.Trim & " 进货" & tmpStr)
        WEXCEL_WriteHead(2, 1, "序号")
        WEXCEL_WriteHead(2, 2, "色")
        WEXCEL_WriteHead(2, 3, "百分比")
        WEXCEL_WriteHead(2, 4, "名称")
        WEXCEL_WriteHead(2, 5, "销售数量")
        WEXCEL_WriteHead(2, 6, "利润金额")
        WEXCEL_WriteHead(2, 7, "成本")
        WEXCEL_WriteHead(2, 8, "库存数量")
        i = 0
        j = 1
        myStr = ""
        For i = 0 To (Me.MySuperDataView1.GetRowsNumber - 1)
            For j = 0 To 7
                ' A cell that is DBNull or Nothing is written as an empty string, so every cell
                ' still gets written.
                If IsDBNull(Me.MySuperDataView1.setUnitValue_TextBox(j, i)) Or Me.MySuperDataView1.setUnitValue_TextBox(j, i) = Nothing Then
                    myStr = ""
                Else
                    myStr = Me.MySuperDataView1.setUnitValue_TextBox(j, i).ToString.Trim
                End If
                WEXCEL_Write(i + 3, j + 1, myStr)

            Next

        Next
        ' WEXCEL_Close runs once, after all cells are written.
        WEXCEL_Close()
    End Sub

End Class

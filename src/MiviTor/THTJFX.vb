''' <summary>
''' Builds monthly statistics on returned goods for the month picked in DateTimePicker1. It reads
''' the table returnGoods_yyyyMM, groups its rows by goods, type or supplier, and shows the top or
''' bottom ten in a grid, a ten-bar chart and a pie chart. The pie's last slice covers every group
''' outside the shown ten. Each report method packs every grouped row into a colon-joined string in
''' the shared field myArrayList, and GetOrderList ranks those strings by their third field. The
''' same ranked indices then fill the grid, the bars and the pie, in that order. Load lays out the
''' controls and starts Timer1, whose first tick runs the goods-by-amount report; Button1 reruns
''' whichever of the six reports ComboBox2 names, and Button13 writes the grid out through the
''' WEXCEL_ helpers.
''' </summary>
Public Class THTJFX
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds one colon-joined string per grouped row of the current report, in query order. Each
    ''' report clears it first, and every later step reaches its items only through the indices
    ''' GetOrderList returns, so those indices are valid only for the list's current contents.
    ''' </summary>
    Private myArrayList As New ArrayList()

    ''' <summary>
    ''' 加载时初始化
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub THTJFX_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lineTemp As Label
        ' Stacks the controls top to bottom inside the area of Main.Panel1: Panel1, Panel2, a
        ' 2-pixel sunken divider, then the pie chart beside the grid, a horizontal line, and
        ' finally the ten-bar chart, which takes the height that is left.
        Me.Visible = False
        ' The form becomes an MDI child of Main and copies the position and size of Main.Panel1,
        ' so every width set below is a share of that panel's width.
        Me.MdiParent = Main
        With Me
            .Top = Main.Panel1.Top
            .Left = Main.Panel1.Left
            .Width = Main.Panel1.Width
            .Height = Main.Panel1.Height
        End With
        With Me.Panel1
            .Top = 0
            .Left = 0
            .Width = Me.Width
        End With
        With Me.Panel2
            .Top = Panel1.Top + Panel1.Height
            .Left = 0
            .Width = Me.Width
        End With
        ' The divider label is created here in code. It sits directly under Panel2, and the pie
        ' chart starts 2 pixels lower to clear the divider's height of 2.
        lineTemp = New Label
        With lineTemp
            .Top = Panel2.Top + Panel2.Height
            .Left = 0
            .Width = Me.Width
            .Height = 2
            .BorderStyle = BorderStyle.Fixed3D
        End With
        Me.Controls.Add(lineTemp)

        ' The pie chart takes a quarter of the form width and is made square minus 2 pixels. For a
        ' form 800 wide it is 200 wide and 198 high; fractional results such as 801 * 0.25 =
        ' 200.25 are converted to whole pixels on assignment.
        With Me.MY_Pie_Chart_new1
            .Top = Panel2.Top + Panel2.Height + 2
            .Left = 0
            .Width = Me.Width * 0.25
            .Height = Me.Width * 0.25 - 2
        End With

        ' Label4, Label5 and Label6 sit in a row on the pie chart's top edge, each placed 3 pixels
        ' to the right of the one before. The report methods later set Label5's colour and
        ' Label6's text from the remainder slice, the slice for everything outside the ranked ten.
        With Me.Label4
            .Top = Me.MY_Pie_Chart_new1.Top
            .Left = 5
        End With

        With Me.Label5
            .Top = Me.MY_Pie_Chart_new1.Top
            .Left = Me.Label4.Left + Me.Label4.Width + 3
        End With

        With Me.Label6
            .Top = Me.MY_Pie_Chart_new1.Top
            .Left = Me.Label5.Left + Me.Label5.Width + 3
        End With

        ' The grid fills the rest of the row to the right of the pie and is 2 pixels taller than
        ' the pie, which starts 2 pixels lower, so the bottoms of the two line up. Its seven
        ' columns, by index, are 0 rank, 1 colour swatch, 2 percentage, 3 name, 4 return quantity,
        ' 5 return amount and 6 supplier. Every report method writes cells by these indices, so
        ' reordering the setTextBoxColumn calls would shift all of those writes.
        With Me.MySuperDataView1
            .Top = Panel2.Top + Panel2.Height
            .Left = Me.MY_Pie_Chart_new1.Left + Me.MY_Pie_Chart_new1.Width
            .Height = Me.MY_Pie_Chart_new1.Height + 2
            .Width = Me.Width - Me.MY_Pie_Chart_new1.Width
            .setTextBoxColumn("序号", "序号")
            .setTextBoxColumn("色", "色")
            .setTextBoxColumn("百分比", "百分比")
            .setTextBoxColumn("名称", "名称")
            .setTextBoxColumn("退货数量", "退货数量")
            .setTextBoxColumn("退货金额", "退货金额")
            .setTextBoxColumn("供货商", "供货商")
            .SetHead(0, 40)
            .SetHead(1, 30)
            .SetHead(2, 50)
            .SetHead(3, 0)
            .SetHead(4, 100)
            .SetHead(5, 100)
            .SetHead(6, 170)
            ' Row 0 and all seven columns are made read-only, so the grid only displays the values
            ' the report methods put into it.
            .setRowReadOnly(0) = True
            .setColumnsReadOnly(0) = True
            .setColumnsReadOnly(1) = True
            .setColumnsReadOnly(2) = True
            .setColumnsReadOnly(3) = True
            .setColumnsReadOnly(4) = True
            .setColumnsReadOnly(5) = True
            .setColumnsReadOnly(6) = True
            .SetColumnColor(4) = Color.FromArgb(204, 218, 255)
            .SetColumnColor(5) = Color.FromArgb(255, 179, 236)
        End With

        ' Centres the progress bar over the grid. For a grid 600 wide at Left 200 and a bar 100
        ' wide, Left = (600 - 100) / 2 + 200 = 450; the vertical position is worked out the same
        ' way from the grid's height.
        With Me.ProgressBar1
            .Top = (Me.MySuperDataView1.Height - .Height) / 2 + Me.MySuperDataView1.Top
            .Left = (Me.MySuperDataView1.Width - .Width) / 2 + Me.MySuperDataView1.Left
        End With

        With Me.HLine1
            .Top = Me.MySuperDataView1.Top + Me.MySuperDataView1.Height
            .Left = 0
            .Width = Me.Width
            .Height = 2
        End With

        ' The ten-bar chart starts under HLine1 and gets the form height minus the heights of
        ' Panel1, Panel2, the grid and HLine1.
        With Me.My_Chart_ten1
            .Top = Me.HLine1.Top + Me.HLine1.Height
            .Left = 0
            .Width = Me.Width
            .Height = Me.Height - Me.HLine1.Height - Me.MySuperDataView1.Height - Panel2.Height - Panel1.Height
        End With

        ' The six item texts must match the Case strings in Button1_Click exactly, so any change
        ' in wording has to be made in both places. DropDownList stops the user from typing a text
        ' that no Case would match. Index 0 is the goods-by-amount report, which is also the one
        ' Timer1 runs first.
        With Me.ComboBox2
            .Items.Clear()
            .Items.Add("按商品成本金额统计")
            .Items.Add("按商品数量统计")
            .Items.Add("按类型成本金额统计")
            .Items.Add("按类型数量统计")
            .Items.Add("按供货商成本金额统计")
            .Items.Add("按供货商数量统计")
            .DropDownStyle = ComboBoxStyle.DropDownList
            .SelectedIndex = 0
        End With

        Me.My_Chart_ten1.ClearName()

        ' Timer1 is enabled only after all the sizing is done, so the first report draws into
        ' controls whose final positions are already set.
        Timer1.Enabled = True

    End Sub

    Private Sub MY_Pie_Chart_new1_Clear()
        ' Resets the pie after ClearList has dropped the old slices. It adds one red slice that
        ' starts at angle 0 and sweeps 360, labelled 0.00%, using the same start-then-sweep
        ' arguments the report methods pass. Hiding and re-showing the control makes it repaint
        ' with the new list. Label5 and Label6, which describe the remainder slice, go back to
        ' white and 0.00%.
        Me.MY_Pie_Chart_new1.ClearList = True
        Me.MY_Pie_Chart_new1.SetPieChartKey(Color.Red, 0, 360) = "0.00%"
        Me.MY_Pie_Chart_new1.Visible = False
        Me.MY_Pie_Chart_new1.Visible = True

        Me.Label5.BackColor = Color.White
        Me.Label6.Text = "0.00%"
    End Sub

    Private Sub My_Chart_ten1_Clear()
        Dim i As Integer
        ' After ClearName empties the bar names, the loop zeroes every bar through setT1 to setT10
        ' and adds the placeholder name <空> once per bar, so the chart still ends up with ten
        ' names. The Select Case maps loop index 0 to 9 onto the property for bar index + 1, and
        ' the visibility toggle inside the loop repaints the chart after each bar.
        Me.My_Chart_ten1.ClearName()
        For i = 0 To 9
            Select Case i
                Case 0
                    Me.My_Chart_ten1.setT1() = 0
                Case 1
                    Me.My_Chart_ten1.setT2() = 0
                Case 2
                    Me.My_Chart_ten1.setT3() = 0
                Case 3
                    Me.My_Chart_ten1.setT4() = 0
                Case 4
                    Me.My_Chart_ten1.setT5() = 0
                Case 5
                    Me.My_Chart_ten1.setT6() = 0
                Case 6
                    Me.My_Chart_ten1.setT7() = 0
                Case 7
                    Me.My_Chart_ten1.setT8() = 0
                Case 8
                    Me.My_Chart_ten1.setT9() = 0
                Case 9
                    Me.My_Chart_ten1.setT10() = 0
            End Select
            Me.My_Chart_ten1.AddName = "<空>"
            Me.My_Chart_ten1.Visible = False
            Me.My_Chart_ten1.Visible = True
        Next
    End Sub

    Private Function GetPici(ByVal p As String) As String

        Dim myDs As DataSet
        Dim tabName As String
        Dim tmpID As String = ""
        ' Looks up the BlockName that goodStock records for the given GoodID. Doubling single
        ' quotes keeps an ID such as ab'c inside the literal as 'ab''c'.
        Dim sSQL As String = "select [BlockName] from goodStock where GoodID='" & Replace(p, "'", "''") & "'"
        tabName = "INFO"
        Try
            ' Only the first returned row is read. If there are no rows, or any exception is
            ' raised, the function returns an empty string; an exception also shows the generic
            ' error box first.
            myDs = FIni_DB_Select(sSQL, tabName)
            If myDs.Tables(tabName).Rows.Count > 0 Then
                tmpID = myDs.Tables(tabName).Rows(0)(0).ToString.Trim()
            Else
                tmpID = ""
            End If
            myDs.Clear()
            myDs.Dispose()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
        Return tmpID
    End Function

    Private Function GetStockPrice(ByVal p As String, ByVal id As String) As Decimal
        Dim myDs As DataSet
        Dim tabName As String
        Dim result As Decimal
        Dim tempS As String
        ' Reads StockPrice for the GoodID from the table named by p. p goes into the FROM clause
        ' unchanged and only id has its quotes doubled; getCost passes goodStock_ followed by the
        ' BlockName.
        Dim sSQL As String = "select [StockPrice] from " & p & " where GoodID='" & Replace(id, "'", "''") & "'"
        tabName = "INFO"
        Try
            myDs = FIni_DB_Select(sSQL, tabName)
            If myDs.Tables(tabName).Rows.Count > 0 Then
                tempS = myDs.Tables(tabName).Rows(0)(0).ToString.Trim()
                ' CDec converts the trimmed text using the current culture. Text that cannot be
                ' converted throws, the Catch shows the error box, and the function returns 0
                ' because result keeps its default value.
                result = CDec(tempS)
            Else
                result = CDec(0)
            End If
            myDs.Clear()
            myDs.Dispose()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
        Return result
    End Function

    Private Function getCost(ByVal p As String) As Decimal
        Dim result As Decimal
        ' Chains the two lookups: GoodID to BlockName in goodStock, then StockPrice in
        ' goodStock_<BlockName>. A BlockName of 3 reads the price from goodStock_3, while an empty
        ' BlockName returns 0 without running the second query.
        Dim Pici As String = Me.GetPici(p)
        If Pici = "" Then
            Return CDec(0)
        End If
        Dim tableSTOCK As String = "goodStock_" & Pici
        result = GetStockPrice(tableSTOCK, p)
        Return result
    End Function

    Private Function GetOrderList(ByVal myArrayList As ArrayList, ByVal bFlg As Boolean) As Integer()
        ' Returns ten indices into the list, best first, with -1 in every unused slot; for four
        ' records only slots 0 to 3 are filled. The parameter has the same name as the field, so
        ' inside this function myArrayList means the argument. The callers stop at Count - 1
        ' capped at 9, so they never use the -1 entries as indices.
        Dim m_PrepareList(9) As Integer
        Dim i As Integer
        For i = 0 To 9
            m_PrepareList(i) = -1
        Next
        ' An empty list returns all ten slots as -1 without any ranking.
        If myArrayList.Count = 0 Then
            Return m_PrepareList
        End If
        Dim m_OrderList() As Integer

        Dim m_int2stringLength As Integer
        Dim Value As String
        Dim value1 As Decimal
        Dim value3 As Decimal

        Dim m_int As Integer
        Dim j As Integer

        Dim tempValue As String


        Value1 = CDec(0)
        Value3 = CDec(0)

        tempValue = ""
        ' HS marks the list indices already placed, storing 1 for a taken index. An index that has
        ' never been placed has no key, so HS(j) returns Nothing, which does not compare equal to
        ' 1.
        dim   HS As   Hashtable   =   New Hashtable()

        'create list
        HS.Clear()
        ' m_OrderList receives a complete ordering of all records, although only its first ten
        ' entries are copied into the result.
        m_int2stringLength = myArrayList.Count - 1
        ReDim m_OrderList(m_int2stringLength)

        For i = 0 To m_int2stringLength
            m_OrderList(i) = 0
        Next

        'get max/min value
        For i = 0 To m_int2stringLength

            ' This is a selection pass. Each outer iteration scans every record not yet marked and
            ' keeps the best remaining one, so n records need n scans of up to n records each.
            Value = ""
            Value1 = CDec(0)
            m_int = -1
            For j = 0 To myArrayList.Count - 1
                If HS(j) = 1 Then
                    Continue For
                End If



                value = myArrayList.Item(j).ToString.Trim()


                ' Each record is built as name:second:third:fourth. This Right, Right, Left chain
                ' reads the third field, the value each report method also added into its total.
                tempValue = MIni_Right(value, ":")


                tempValue = MIni_Right(tempValue, ":")
                tempValue = MIni_Left(tempValue, ":")

                ' There is no Try in this function, so a third field that CDec cannot convert
                ' throws straight into the calling report method's Catch.
                value3 = CDec(tempValue)

                ' When bFlg is True the largest value wins. A candidate replaces the best so far
                ' when that best is still 0 or the candidate is at least as large, so ties go to
                ' the later index: values 5, 9, 9 give the order 2, 1, 0. While every remaining
                ' value is 0, the best stays 0 and the last unmarked index wins.
                If bFlg = True Then
                    If Value1 = 0 Or Value3 >= Value1 Then
                        m_int = j
                        Value1 = Value3
                    End If
                Else
                    ' When bFlg is False the smallest value wins. The first unmarked record is
                    ' taken, then any value less than or equal to it replaces it, so ties again go
                    ' to the later index: values 5, 9, 9 give the order 0, 2, 1.
                    If m_int = -1 Or Value3 <= Value1 Then
                        m_int = j
                        Value1 = Value3
                    End If
                End If
            Next
            ' The winning index is stored and marked in HS so later passes skip it. o is the boxed
            ' m_int; Hashtable compares keys with Equals, so a boxed Integer key matches the
            ' Integer j used in the lookup.
            m_OrderList(i) = m_int
            dim   o   as   object   =   m_int
            HS(o)=   1
        Next i

        'move to result list
        If m_int2stringLength > 9 Then
            ' Only the head of the full ordering is copied out. With eleven or more records,
            ' m_int2stringLength is above 9 and slots 0 to 9 are filled; otherwise slots 0 to
            ' Count - 1 are filled.
            For i = 0 To 9
                m_PrepareList(i) = m_OrderList(i)
            Next
        Else
            For i = 0 To m_int2stringLength
                m_PrepareList(i) = m_OrderList(i)
            Next
        End If

        Return m_PrepareList
    End Function

    ''' <summary>
    ''' 统计商品前十名 
    ''' </summary>
    ''' <param name="p"></param>
    ''' <remarks></remarks>
    Private Sub Tj_GoodsTen_pre(ByVal p As String)
        Dim i As Integer
        Dim myDs As DataSet
        Dim tabName As String
        Dim value As Decimal
        Dim value1 As Decimal
        Dim value3 As Decimal
        Dim sSQL As String
        ' Builds the goods-by-amount report for p, the month in yyyyMM form taken from
        ' DateTimePicker1, reading the table returnGoods_ followed by p.
        Dim tableName As String = "returnGoods_" & p
        ' If the month has no table, the pie, the bars and the grid are all cleared and an info
        ' message naming the month is shown, so figures from an earlier report do not stay on
        ' screen.
        If FIni_IsExists(tableName) = False Then
            MY_Pie_Chart_new1_Clear()
            Me.My_Chart_ten1_Clear()
            Me.MySuperDataView1.ClearMydataview()
            myMsgBoxInfo(0, 0, Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "没有退货记录。")
            Exit Sub
        End If
        ''过程条
        Me.ProgressBar1.PerformStep()

        ' Rows are grouped by name, GoodID and Supplier, so one name returned by two suppliers
        ' gives two records. Result column 3 is the summed OutNumber and column 4 the summed
        ' AllSellPrice.
        sSQL = "select [GoodID],[GoodName],[Supplier],sum(OutNumber), sum(AllSellPrice) from " & tableName & " group by goodname,GoodID,Supplier"
        tabName = "INFO"
        i = 0
        value1 = CDec(0)
        value3 = CDec(0)
        Dim tempValue As String
        Dim bFlg As Boolean
        Dim m_ArrayList() As Integer
        Dim m_float As Single
        Dim m_float1 As Single
        Dim m_value2 As Decimal
        Dim m_PieKeyValue As Decimal
        Dim m_mColor As System.Drawing.Color
        Dim tmp As String
        Try
            ' Both the shared record list and the grid are emptied before the query, so the new
            ' report starts from nothing.
            Me.myArrayList.Clear()

            Me.MySuperDataView1.ClearMydataview()

            myDs = FIni_DB_Select(sSQL, tabName)

            If myDs.Tables(tabName).Rows.Count > 0 Then

                For i = 0 To myDs.Tables(tabName).Rows.Count - 1

                    ' Each record is name:OutNumber sum:AllSellPrice sum:Supplier. GetOrderList
                    ' and every later pass read the third field, so this report ranks and draws by
                    ' amount.
                    tempValue = myDs.Tables(tabName).Rows(i)(1).ToString.Trim()

                    tmp = tempValue

                    tempValue = myDs.Tables(tabName).Rows(i)(3).ToString.Trim()

                    tmp = tmp & ":" & tempValue

                    tempValue = myDs.Tables(tabName).Rows(i)(4).ToString.Trim()
                    tmp = tmp & ":" & tempValue
                    value = CDec(tempValue)


                    ' value1 adds up every group's amount, ranked or not. The pie is sized from
                    ' this total, so the slices outside the shown ten are still counted.
                    value1 += value


                    tempValue = myDs.Tables(tabName).Rows(i)(2).ToString.Trim()
                    tmp = tmp & ":" & tempValue

                    Me.myArrayList.Add(tmp)

                    If i < 8 Then
                        Me.ProgressBar1.PerformStep()
                    End If
                Next

            Else
                MY_Pie_Chart_new1_Clear()
                Me.My_Chart_ten1_Clear()
                Me.MySuperDataView1.ClearMydataview()
                myMsgBoxInfo(0, 0, "系统目前还没有库存记录！")

                myDs.Clear()
                myDs.Dispose()
                Exit Sub
            End If
            ' With RadioButton1 checked, GetOrderList ranks from the largest value down (top ten);
            ' otherwise it ranks from the smallest up (bottom ten).
            If Me.RadioButton1.Checked = True Then
                bFlg = True
            Else
                bFlg = False
            End If
            m_ArrayList = Me.GetOrderList(Me.myArrayList, bFlg)
            ' endValue is the last rank shown, Count - 1 capped at 9: 3 records give ranks 0 to 2,
            ' and 25 records give ranks 0 to 9.
            Dim endValue As Integer = Me.myArrayList.Count - 1
            If endValue > 9 Then
                endValue = 9
            End If
            For i = 0 To endValue
                With Me.MySuperDataView1
                    ' Grid row i holds rank i + 1. Column 4 gets the second field (quantity) as
                    ' text, and column 5 gets the third field (amount) converted with CDec and
                    ' shown with two decimals. Column 6 takes what follows the third field, which
                    ' is the supplier.
                    .addNewRow = 6
                    tempValue = CStr(i + 1)
                    .setUnitValue_TextBox(0, i) = tempValue
                    tempValue = MIni_Left(Me.myArrayList.Item(m_ArrayList(i)), ":")
                    .setUnitValue_TextBox(3, i) = tempValue
                    tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                    tempValue = MIni_Left(tempValue, ":")
                    .setUnitValue_TextBox(4, i) = tempValue

                    tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                    tempValue = MIni_Right(tempValue, ":")
                    tempValue = MIni_Left(tempValue, ":")
                    value = CDec(tempValue)

                    .setUnitValue_TextBox(5, i) = value.ToString("F2")

                    tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                    tempValue = MIni_Right(tempValue, ":")
                    tempValue = MIni_Right(tempValue, ":")
                    .setUnitValue_TextBox(6, i) = tempValue
                    ' The rename runs for every row and labels column 3 with the goods-name header
                    ' for this report; updateHead then applies it.
                    .upDateColumnsName(3, "商品名称")
                    .updateHead()
                End With
            Next
            Me.MySuperDataView1.updateHead()
            ' Bars are filled in rank order. Bar k + 1 gets the third field of rank k as a Single,
            ' plus that record's name, and value3 adds up the amounts actually shown.
            Me.My_Chart_ten1.ClearName()
            For i = 0 To endValue
                tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                tempValue = MIni_Right(tempValue, ":")
                tempValue = MIni_Left(tempValue, ":")
                value = CDec(tempValue)

                value3 += value

                Select Case i
                    Case 0
                        Me.My_Chart_ten1.setT1() = CSng(value)
                    Case 1
                        Me.My_Chart_ten1.setT2() = CSng(value)
                    Case 2
                        Me.My_Chart_ten1.setT3() = CSng(value)
                    Case 3
                        Me.My_Chart_ten1.setT4() = CSng(value)
                    Case 4
                        Me.My_Chart_ten1.setT5() = CSng(value)
                    Case 5
                        Me.My_Chart_ten1.setT6() = CSng(value)
                    Case 6
                        Me.My_Chart_ten1.setT7() = CSng(value)
                    Case 7
                        Me.My_Chart_ten1.setT8() = CSng(value)
                    Case 8
                        Me.My_Chart_ten1.setT9() = CSng(value)
                    Case 9
                        Me.My_Chart_ten1.setT10() = CSng(value)
                End Select
                tempValue = MIni_Left(Me.myArrayList.Item(m_ArrayList(i)), ":")
                Me.My_Chart_ten1.AddName = tempValue
            Next
            ' When there are fewer than ten ranks, the remaining bars are zeroed and named <空>, so
            ' the chart always receives ten names after ClearName.
            If endValue < 9 Then
                For i = endValue + 1 To 9
                    Select Case i
                        Case 0
                            Me.My_Chart_ten1.setT1() = 0
                        Case 1
                            Me.My_Chart_ten1.setT2() = 0
                        Case 2
                            Me.My_Chart_ten1.setT3() = 0
                        Case 3
                            Me.My_Chart_ten1.setT4() = 0
                        Case 4
                            Me.My_Chart_ten1.setT5() = 0
                        Case 5
                            Me.My_Chart_ten1.setT6() = 0
                        Case 6
                            Me.My_Chart_ten1.setT7() = 0
                        Case 7
                            Me.My_Chart_ten1.setT8() = 0
                        Case 8
                            Me.My_Chart_ten1.setT9() = 0
                        Case 9
                            Me.My_Chart_ten1.setT10() = 0
                    End Select
                    Me.My_Chart_ten1.AddName = "<空>"
                Next
            End If
            Me.My_Chart_ten1.Visible = False
            Me.My_Chart_ten1.Visible = True



            ' m_value2 is the total per degree, so each slice sweeps value / m_value2 degrees and
            ' its percentage is sweep / 360 * 100. Amounts of 500, 300 and 200 add up to 1000,
            ' which gives m_value2 of about 2.778. The sweeps are then about 180, 108 and 72
            ' degrees, starting at 0, 180 and 288, with percentages of about 50, 30 and 20 before
            ' MIni_GetRoundFlg.
            Me.MY_Pie_Chart_new1.ClearList = True
            m_float = 0.0
            ' If the total is zero, m_value2 is zero and the Decimal division for the first slice
            ' throws, which ends in the Catch error box.
            m_value2 = value1 / 360


            For i = 0 To endValue
                tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                tempValue = MIni_Right(tempValue, ":")
                tempValue = MIni_Left(tempValue, ":")
                value = CDec(tempValue)
                m_PieKeyValue = value / m_value2
                m_float1 = CSng(m_PieKeyValue / 360 * 100)
                m_float1 = CSng(MIni_GetRoundFlg(m_float1))
                ' Slice i, the colour cell in grid column 1 and the percentage in column 2 all
                ' come from rank i, and the colour comes from MIni_GetColor(i), so the swatch in
                ' each row matches its slice.
                m_mColor = MIni_GetColor(i)
                Me.MY_Pie_Chart_new1.SetPieChartKey(m_mColor, m_float, CSng(m_PieKeyValue)) = m_float1.ToString("F2") & "%"
                Me.MySuperDataView1.setUnitValue_TextBox(2, i) = m_float1.ToString("F2") & "%"
                Me.MySuperDataView1.SetCellColor(1, i) = m_mColor
                ' m_float holds the running start angle as a Single and grows by each sweep once
                ' that slice has been added.
                m_float += CSng(m_PieKeyValue)
            Next
            ' After the loop, i equals endValue + 1, so the remainder slice takes the next colour
            ' in the sequence. Its size is the total minus the shown amounts, meaning every group
            ' outside the ten. With ten or fewer records, both sums come from the same fields, so
            ' the remainder is 0.
            m_mColor = MIni_GetColor(i)
            value = value1 - value3
            m_PieKeyValue = value / m_value2
            m_float1 = CSng(m_PieKeyValue / 360 * 100)
            m_float1 = CSng(MIni_GetRoundFlg(m_float1))
            Me.MY_Pie_Chart_new1.SetPieChartKey(m_mColor, m_float, CSng(m_PieKeyValue)) = m_float1.ToString("F2") & "%"

            ' Label6 and Label5 describe only the remainder slice. Label5 turns white when the
            ' rounded percentage is 0, so no coloured swatch appears for an empty remainder.
            Me.Label6.Text = m_float1.ToString("F2") & "%"
            If m_float1 = 0 Then
                Me.Label5.BackColor = Color.White
            Else
                Me.Label5.BackColor = m_mColor
            End If

            With Me.MY_Pie_Chart_new1
                .Visible = False
                .Visible = True
            End With


            myDs.Clear()
            myDs.Dispose()
        Catch ex As Exception
            ' Any exception in the steps above, such as a field CDec cannot convert or the
            ' zero-total division, ends here with the generic error message.
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    ''' <summary>
    ''' 统计商品数量前十名 
    ''' </summary>
    ''' <param name="p"></param>
    ''' <remarks></remarks>
    Private Sub Tj_GoodsNumberTen_pre(ByVal p As String)
        Dim i As Integer
        Dim myDs As DataSet
        Dim tabName As String
        Dim value As Decimal
        Dim value1 As Decimal
        Dim value3 As Decimal
        Dim sSQL As String
        ' Follows the same flow as the amount report, but swaps two record fields so that ranking,
        ' bars and pie use quantity instead of amount.
        Dim tableName As String = "returnGoods_" & p
        If FIni_IsExists(tableName) = False Then
            MY_Pie_Chart_new1_Clear()
            Me.My_Chart_ten1_Clear()
            Me.MySuperDataView1.ClearMydataview()
            myMsgBoxInfo(0, 0, Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "没有退货记录。")
            Exit Sub
        End If
        ''过程条
        Me.ProgressBar1.PerformStep()

        sSQL = "select [GoodID],[GoodName],[Supplier],sum(OutNumber), sum(AllSellPrice) from " & tableName & " group by goodname,GoodID,Supplier"
        tabName = "INFO"
        i = 0
        value1 = CDec(0)
        value3 = CDec(0)
        Dim tempValue As String
        Dim bFlg As Boolean
        Dim m_ArrayList() As Integer
        Dim m_float As Single
        Dim m_float1 As Single
        Dim m_value2 As Decimal
        Dim m_PieKeyValue As Decimal
        Dim m_mColor As System.Drawing.Color
        Dim tmp As String
        Try
            Me.myArrayList.Clear()

            Me.MySuperDataView1.ClearMydataview()

            myDs = FIni_DB_Select(sSQL, tabName)

            If myDs.Tables(tabName).Rows.Count > 0 Then

                For i = 0 To myDs.Tables(tabName).Rows.Count - 1

                    tempValue = myDs.Tables(tabName).Rows(i)(1).ToString.Trim()

                    tmp = tempValue

                    ' The summed AllSellPrice is placed second and the summed OutNumber third,
                    ' because every later pass reads the third field. Here value1 therefore adds
                    ' up quantities.
                    tempValue = myDs.Tables(tabName).Rows(i)(4).ToString.Trim()
                    tmp = tmp & ":" & tempValue
                    tempValue = myDs.Tables(tabName).Rows(i)(3).ToString.Trim()

                    tmp = tmp & ":" & tempValue
                    value = CDec(tempValue)


                    value1 += value


                    tempValue = myDs.Tables(tabName).Rows(i)(2).ToString.Trim()
                    tmp = tmp & ":" & tempValue

                    Me.myArrayList.Add(tmp)

                    If i < 8 Then
                        Me.ProgressBar1.PerformStep()
                    End If
                Next

            Else
                MY_Pie_Chart_new1_Clear()
                Me.My_Chart_ten1_Clear()
                Me.MySuperDataView1.ClearMydataview()
                myMsgBoxInfo(0, 0, "系统目前还没有库存记录！")

                myDs.Clear()
                myDs.Dispose()
                Exit Sub
            End If
            If Me.RadioButton1.Checked = True Then
                bFlg = True
            Else
                bFlg = False
            End If
            m_ArrayList = Me.GetOrderList(Me.myArrayList, bFlg)
            Dim endValue As Integer = Me.myArrayList.Count - 1
            If endValue > 9 Then
                endValue = 9
            End If
            For i = 0 To endValue
                With Me.MySuperDataView1
                    .addNewRow = 6
                    tempValue = CStr(i + 1)
                    .setUnitValue_TextBox(0, i) = tempValue
                    tempValue = MIni_Left(Me.myArrayList.Item(m_ArrayList(i)), ":")
                    .setUnitValue_TextBox(3, i) = tempValue
                    ' Because of the swap, grid column 4 now reads the third field (quantity) and
                    ' column 5 reads the second (amount), which keeps each figure under its own
                    ' header.
                    tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                    tempValue = MIni_Right(tempValue, ":")
                    tempValue = MIni_Left(tempValue, ":")
                    .setUnitValue_TextBox(4, i) = tempValue

                    tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                    tempValue = MIni_Left(tempValue, ":")
                    value = CDec(tempValue)

                    .setUnitValue_TextBox(5, i) = value.ToString("F2")

                    tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                    tempValue = MIni_Right(tempValue, ":")
                    tempValue = MIni_Right(tempValue, ":")
                    .setUnitValue_TextBox(6, i) = tempValue
                    .upDateColumnsName(3, "商品名称")
                    .updateHead()
                End With
            Next
            Me.MySuperDataView1.updateHead()
            Me.My_Chart_ten1.ClearName()
            For i = 0 To endValue
                tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                tempValue = MIni_Right(tempValue, ":")
                tempValue = MIni_Left(tempValue, ":")
                value = CDec(tempValue)

                value3 += value

                Select Case i
                    Case 0
                        Me.My_Chart_ten1.setT1() = CSng(value)
                    Case 1
                        Me.My_Chart_ten1.setT2() = CSng(value)
                    Case 2
                        Me.My_Chart_ten1.setT3() = CSng(value)
                    Case 3
                        Me.My_Chart_ten1.setT4() = CSng(value)
                    Case 4
                        Me.My_Chart_ten1.setT5() = CSng(value)
                    Case 5
                        Me.My_Chart_ten1.setT6() = CSng(value)
                    Case 6
                        Me.My_Chart_ten1.setT7() = CSng(value)
                    Case 7
                        Me.My_Chart_ten1.setT8() = CSng(value)
                    Case 8
                        Me.My_Chart_ten1.setT9() = CSng(value)
                    Case 9
                        Me.My_Chart_ten1.setT10() = CSng(value)
                End Select
                tempValue = MIni_Left(Me.myArrayList.Item(m_ArrayList(i)), ":")
                Me.My_Chart_ten1.AddName = tempValue
            Next
            If endValue < 9 Then
                For i = endValue + 1 To 9
                    Select Case i
                        Case 0
                            Me.My_Chart_ten1.setT1() = 0
                        Case 1
                            Me.My_Chart_ten1.setT2() = 0
                        Case 2
                            Me.My_Chart_ten1.setT3() = 0
                        Case 3
                            Me.My_Chart_ten1.setT4() = 0
                        Case 4
                            Me.My_Chart_ten1.setT5() = 0
                        Case 5
                            Me.My_Chart_ten1.setT6() = 0
                        Case 6
                            Me.My_Chart_ten1.setT7() = 0
                        Case 7
                            Me.My_Chart_ten1.setT8() = 0
                        Case 8
                            Me.My_Chart_ten1.setT9() = 0
                        Case 9
                            Me.My_Chart_ten1.setT10() = 0
                    End Select
                    Me.My_Chart_ten1.AddName = "<空>"
                Next
            End If

            Me.My_Chart_ten1.Visible = False
            Me.My_Chart_ten1.Visible = True


            Me.MY_Pie_Chart_new1.ClearList = True
            m_float = 0.0
            ' Slices are now shares of the total quantity. Quantities of 6, 3 and 3 give m_value2
            ' = 12 / 360 and sweeps of 180, 90 and 90 degrees, or 50%, 25% and 25%.
            m_value2 = value1 / 360


            For i = 0 To endValue
                tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                tempValue = MIni_Right(tempValue, ":")
                tempValue = MIni_Left(tempValue, ":")
                value = CDec(tempValue)
                m_PieKeyValue = value / m_value2
                m_float1 = CSng(m_PieKeyValue / 360 * 100)
                m_float1 = CSng(MIni_GetRoundFlg(m_float1))
                m_mColor = MIni_GetColor(i)
                Me.MY_Pie_Chart_new1.SetPieChartKey(m_mColor, m_float, CSng(m_PieKeyValue)) = m_float1.ToString("F2") & "%"
                Me.MySuperDataView1.setUnitValue_TextBox(2, i) = m_float1.ToString("F2") & "%"
                Me.MySuperDataView1.SetCellColor(1, i) = m_mColor
                m_float += CSng(m_PieKeyValue)
            Next
            m_mColor = MIni_GetColor(i)
            ' With bottom-ten ranking, this remainder holds the largest quantities, the groups
            ' that ranked outside the shown ten.
            value = value1 - value3
            m_PieKeyValue = value / m_value2
            m_float1 = CSng(m_PieKeyValue / 360 * 100)
            m_float1 = CSng(MIni_GetRoundFlg(m_float1))
            Me.MY_Pie_Chart_new1.SetPieChartKey(m_mColor, m_float, CSng(m_PieKeyValue)) = m_float1.ToString("F2") & "%"

            Me.Label6.Text = m_float1.ToString("F2") & "%"
            If m_float1 = 0 Then
                Me.Label5.BackColor = Color.White
            Else
                Me.Label5.BackColor = m_mColor
            End If

            With Me.MY_Pie_Chart_new1
                .Visible = False
                .Visible = True
            End With


            myDs.Clear()
            myDs.Dispose()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    ''' <summary>
    ''' 统计商品类型前十名 
    ''' </summary>
    ''' <param name="p"></param>
    ''' <remarks></remarks>
    Private Sub Tj_GoodsTypeTen_pre(ByVal p As String)
        Dim i As Integer
        Dim myDs As DataSet
        Dim tabName As String
        Dim value As Decimal
        Dim value1 As Decimal
        Dim value3 As Decimal
        Dim sSQL As String
        ' Ranks by amount, grouped by TypeName alone. The query returns three columns, so the
        ' indices shift to 0 for the type name, 1 for the quantity sum and 2 for the amount sum.
        Dim tableName As String = "returnGoods_" & p
        If FIni_IsExists(tableName) = False Then
            MY_Pie_Chart_new1_Clear()
            Me.My_Chart_ten1_Clear()
            Me.MySuperDataView1.ClearMydataview()
            myMsgBoxInfo(0, 0, Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "没有退货记录。")
            Exit Sub
        End If
        ''过程条
        Me.ProgressBar1.PerformStep()

        sSQL = "select [TypeName],sum(OutNumber), sum(AllSellPrice) from " & tableName & " group by TypeName"
        tabName = "INFO"
        i = 0
        value1 = CDec(0)
        value3 = CDec(0)
        Dim tempValue As String
        Dim bFlg As Boolean
        Dim m_ArrayList() As Integer
        Dim m_float As Single
        Dim m_float1 As Single
        Dim m_value2 As Decimal
        Dim m_PieKeyValue As Decimal
        Dim m_mColor As System.Drawing.Color
        Dim tmp As String
        Try
            Me.myArrayList.Clear()

            Me.MySuperDataView1.ClearMydataview()

            myDs = FIni_DB_Select(sSQL, tabName)

            If myDs.Tables(tabName).Rows.Count > 0 Then

                For i = 0 To myDs.Tables(tabName).Rows.Count - 1

                    tempValue = myDs.Tables(tabName).Rows(i)(0).ToString.Trim()

                    tmp = tempValue

                    tempValue = myDs.Tables(tabName).Rows(i)(1).ToString.Trim()
                    tmp = tmp & ":" & tempValue
                    tempValue = myDs.Tables(tabName).Rows(i)(2).ToString.Trim()

                    tmp = tmp & ":" & tempValue
                    value = CDec(tempValue)


                    value1 += value


                    ' Types carry no supplier, so a single space fills the fourth field. That
                    ' keeps the same four-field shape the other reports use.
                    tempValue = " "
                    tmp = tmp & ":" & tempValue

                    Me.myArrayList.Add(tmp)

                    If i < 8 Then
                        Me.ProgressBar1.PerformStep()
                    End If
                Next

            Else
                MY_Pie_Chart_new1_Clear()
                Me.My_Chart_ten1_Clear()
                Me.MySuperDataView1.ClearMydataview()
                myMsgBoxInfo(0, 0, "系统目前还没有库存记录！")

                myDs.Clear()
                myDs.Dispose()
                Exit Sub
            End If
            If Me.RadioButton1.Checked = True Then
                bFlg = True
            Else
                bFlg = False
            End If
            m_ArrayList = Me.GetOrderList(Me.myArrayList, bFlg)
            Dim endValue As Integer = Me.myArrayList.Count - 1
            If endValue > 9 Then
                endValue = 9
            End If
            For i = 0 To endValue
                With Me.MySuperDataView1
                    .addNewRow = 6
                    tempValue = CStr(i + 1)
                    .setUnitValue_TextBox(0, i) = tempValue
                    tempValue = MIni_Left(Me.myArrayList.Item(m_ArrayList(i)), ":")
                    .setUnitValue_TextBox(3, i) = tempValue
                    tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                    tempValue = MIni_Left(tempValue, ":")
                    .setUnitValue_TextBox(4, i) = tempValue

                    tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                    tempValue = MIni_Right(tempValue, ":")
                    tempValue = MIni_Left(tempValue, ":")
                    value = CDec(tempValue)

                    .setUnitValue_TextBox(5, i) = value.ToString("F2")

                    ' Column 6 gets a single space instead of a supplier name.
                    tempValue = " "
                    .setUnitValue_TextBox(6, i) = tempValue
                    ' Column 3 is relabelled with the type-name header.
                    .upDateColumnsName(3, "类型名")
                    .updateHead()
                End With
            Next
            Me.MySuperDataView1.updateHead()
            Me.My_Chart_ten1.ClearName()
            For i = 0 To endValue
                tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                tempValue = MIni_Right(tempValue, ":")
                tempValue = MIni_Left(tempValue, ":")
                value = CDec(tempValue)

                value3 += value

                Select Case i
                    Case 0
                        Me.My_Chart_ten1.setT1() = CSng(value)
                    Case 1
                        Me.My_Chart_ten1.setT2() = CSng(value)
                    Case 2
                        Me.My_Chart_ten1.setT3() = CSng(value)
                    Case 3
                        Me.My_Chart_ten1.setT4() = CSng(value)
                    Case 4
                        Me.My_Chart_ten1.setT5() = CSng(value)
                    Case 5
                        Me.My_Chart_ten1.setT6() = CSng(value)
                    Case 6
                        Me.My_Chart_ten1.setT7() = CSng(value)
                    Case 7
                        Me.My_Chart_ten1.setT8() = CSng(value)
                    Case 8
                        Me.My_Chart_ten1.setT9() = CSng(value)
                    Case 9
                        Me.My_Chart_ten1.setT10() = CSng(value)
                End Select
                tempValue = MIni_Left(Me.myArrayList.Item(m_ArrayList(i)), ":")
                Me.My_Chart_ten1.AddName = tempValue
            Next
            If endValue < 9 Then
                For i = endValue + 1 To 9
                    Select Case i
                        Case 0
                            Me.My_Chart_ten1.setT1() = 0
                        Case 1
                            Me.My_Chart_ten1.setT2() = 0
                        Case 2
                            Me.My_Chart_ten1.setT3() = 0
                        Case 3
                            Me.My_Chart_ten1.setT4() = 0
                        Case 4
                            Me.My_Chart_ten1.setT5() = 0
                        Case 5
                            Me.My_Chart_ten1.setT6() = 0
                        Case 6
                            Me.My_Chart_ten1.setT7() = 0
                        Case 7
                            Me.My_Chart_ten1.setT8() = 0
                        Case 8
                            Me.My_Chart_ten1.setT9() = 0
                        Case 9
                            Me.My_Chart_ten1.setT10() = 0
                    End Select
                    Me.My_Chart_ten1.AddName = "<空>"
                Next
            End If

            Me.My_Chart_ten1.Visible = False
            Me.My_Chart_ten1.Visible = True


            Me.MY_Pie_Chart_new1.ClearList = True
            m_float = 0.0
            m_value2 = value1 / 360


            ' If there are more than ten types, the slices for the shown ten plus the remainder
            ' slice still add up to the full 360 degrees, because value1 counts every type.
            For i = 0 To endValue
                tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                tempValue = MIni_Right(tempValue, ":")
                tempValue = MIni_Left(tempValue, ":")
                value = CDec(tempValue)
                m_PieKeyValue = value / m_value2
                m_float1 = CSng(m_PieKeyValue / 360 * 100)
                m_float1 = CSng(MIni_GetRoundFlg(m_float1))
                m_mColor = MIni_GetColor(i)
                Me.MY_Pie_Chart_new1.SetPieChartKey(m_mColor, m_float, CSng(m_PieKeyValue)) = m_float1.ToString("F2") & "%"
                Me.MySuperDataView1.setUnitValue_TextBox(2, i) = m_float1.ToString("F2") & "%"
                Me.MySuperDataView1.SetCellColor(1, i) = m_mColor
                m_float += CSng(m_PieKeyValue)
            Next
            m_mColor = MIni_GetColor(i)
            value = value1 - value3
            m_PieKeyValue = value / m_value2
            m_float1 = CSng(m_PieKeyValue / 360 * 100)
            m_float1 = CSng(MIni_GetRoundFlg(m_float1))
            Me.MY_Pie_Chart_new1.SetPieChartKey(m_mColor, m_float, CSng(m_PieKeyValue)) = m_float1.ToString("F2") & "%"

            Me.Label6.Text = m_float1.ToString("F2") & "%"
            If m_float1 = 0 Then
                Me.Label5.BackColor = Color.White
            Else
                Me.Label5.BackColor = m_mColor
            End If

            With Me.MY_Pie_Chart_new1
                .Visible = False
                .Visible = True
            End With


            myDs.Clear()
            myDs.Dispose()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    ''' <summary>
    '''  统计商品类型数量前十名 
    ''' </summary>
    ''' <param name="p"></param>
    ''' <remarks></remarks>
    Private Sub Tj_EmployeeTypeNumberTen_pre(ByVal p As String)
        Dim i As Integer
        Dim myDs As DataSet
        Dim tabName As String
        Dim value As Decimal
        Dim value1 As Decimal
        Dim value3 As Decimal
        Dim sSQL As String
        ' Ranks by quantity, grouped by TypeName. Records are type:amount:quantity:space, so the
        ' third field, used for ranking and for both charts, is the OutNumber sum.
        Dim tableName As String = "returnGoods_" & p
        If FIni_IsExists(tableName) = False Then
            MY_Pie_Chart_new1_Clear()
            Me.My_Chart_ten1_Clear()
            Me.MySuperDataView1.ClearMydataview()
            myMsgBoxInfo(0, 0, Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "没有退货记录。")
            Exit Sub
        End If
        ''过程条
        Me.ProgressBar1.PerformStep()

        sSQL = "select [TypeName],sum(OutNumber), sum(AllSellPrice) from " & tableName & " group by TypeName"
        tabName = "INFO"
        i = 0
        value1 = CDec(0)
        value3 = CDec(0)
        Dim tempValue As String
        Dim bFlg As Boolean
        Dim m_ArrayList() As Integer
        Dim m_float As Single
        Dim m_float1 As Single
        Dim m_value2 As Decimal
        Dim m_PieKeyValue As Decimal
        Dim m_mColor As System.Drawing.Color
        Dim tmp As String
        Try
            Me.myArrayList.Clear()

            Me.MySuperDataView1.ClearMydataview()

            myDs = FIni_DB_Select(sSQL, tabName)

            If myDs.Tables(tabName).Rows.Count > 0 Then

                For i = 0 To myDs.Tables(tabName).Rows.Count - 1

                    tempValue = myDs.Tables(tabName).Rows(i)(0).ToString.Trim()

                    tmp = tempValue

                    ' Reading column 2 before column 1 is what places the amount second and the
                    ' quantity third.
                    tempValue = myDs.Tables(tabName).Rows(i)(2).ToString.Trim()
                    tmp = tmp & ":" & tempValue
                    tempValue = myDs.Tables(tabName).Rows(i)(1).ToString.Trim()

                    tmp = tmp & ":" & tempValue
                    value = CDec(tempValue)


                    value1 += value


                    tempValue = " "
                    tmp = tmp & ":" & tempValue

                    Me.myArrayList.Add(tmp)

                    If i < 8 Then
                        Me.ProgressBar1.PerformStep()
                    End If
                Next

            Else
                MY_Pie_Chart_new1_Clear()
                Me.My_Chart_ten1_Clear()
                Me.MySuperDataView1.ClearMydataview()
                myMsgBoxInfo(0, 0, "系统目前还没有库存记录！")

                myDs.Clear()
                myDs.Dispose()
                Exit Sub
            End If
            If Me.RadioButton1.Checked = True Then
                bFlg = True
            Else
                bFlg = False
            End If
            m_ArrayList = Me.GetOrderList(Me.myArrayList, bFlg)
            Dim endValue As Integer = Me.myArrayList.Count - 1
            If endValue > 9 Then
                endValue = 9
            End If
            For i = 0 To endValue
                With Me.MySuperDataView1
                    .addNewRow = 6
                    tempValue = CStr(i + 1)
                    .setUnitValue_TextBox(0, i) = tempValue
                    tempValue = MIni_Left(Me.myArrayList.Item(m_ArrayList(i)), ":")
                    .setUnitValue_TextBox(3, i) = tempValue
                    ' Grid column 4 reads the third field (quantity) and column 5 the second
                    ' (amount), the same layout as the goods-by-quantity report.
                    tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                    tempValue = MIni_Right(tempValue, ":")
                    tempValue = MIni_Left(tempValue, ":")
                    .setUnitValue_TextBox(4, i) = tempValue

                    tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                    tempValue = MIni_Left(tempValue, ":")
                    value = CDec(tempValue)

                    .setUnitValue_TextBox(5, i) = value.ToString("F2")

                    tempValue = " "
                    .setUnitValue_TextBox(6, i) = tempValue

                    .upDateColumnsName(3, "类型名")
                    .updateHead()
                End With
            Next
            Me.MySuperDataView1.updateHead()
            Me.My_Chart_ten1.ClearName()
            For i = 0 To endValue
                tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                tempValue = MIni_Right(tempValue, ":")
                tempValue = MIni_Left(tempValue, ":")
                value = CDec(tempValue)

                value3 += value

                Select Case i
                    Case 0
                        Me.My_Chart_ten1.setT1() = CSng(value)
                    Case 1
                        Me.My_Chart_ten1.setT2() = CSng(value)
                    Case 2
                        Me.My_Chart_ten1.setT3() = CSng(value)
                    Case 3
                        Me.My_Chart_ten1.setT4() = CSng(value)
                    Case 4
                        Me.My_Chart_ten1.setT5() = CSng(value)
                    Case 5
                        Me.My_Chart_ten1.setT6() = CSng(value)
                    Case 6
                        Me.My_Chart_ten1.setT7() = CSng(value)
                    Case 7
                        Me.My_Chart_ten1.setT8() = CSng(value)
                    Case 8
                        Me.My_Chart_ten1.setT9() = CSng(value)
                    Case 9
                        Me.My_Chart_ten1.setT10() = CSng(value)
                End Select
                tempValue = MIni_Left(Me.myArrayList.Item(m_ArrayList(i)), ":")
                Me.My_Chart_ten1.AddName = tempValue
            Next
            If endValue < 9 Then
                For i = endValue + 1 To 9
                    Select Case i
                        Case 0
                            Me.My_Chart_ten1.setT1() = 0
                        Case 1
                            Me.My_Chart_ten1.setT2() = 0
                        Case 2
                            Me.My_Chart_ten1.setT3() = 0
                        Case 3
                            Me.My_Chart_ten1.setT4() = 0
                        Case 4
                            Me.My_Chart_ten1.setT5() = 0
                        Case 5
                            Me.My_Chart_ten1.setT6() = 0
                        Case 6
                            Me.My_Chart_ten1.setT7() = 0
                        Case 7
                            Me.My_Chart_ten1.setT8() = 0
                        Case 8
                            Me.My_Chart_ten1.setT9() = 0
                        Case 9
                            Me.My_Chart_ten1.setT10() = 0
                    End Select
                    Me.My_Chart_ten1.AddName = "<空>"
                Next
            End If

            Me.My_Chart_ten1.Visible = False
            Me.My_Chart_ten1.Visible = True


            Me.MY_Pie_Chart_new1.ClearList = True
            m_float = 0.0
            m_value2 = value1 / 360


            For i = 0 To endValue
                tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                tempValue = MIni_Right(tempValue, ":")
                tempValue = MIni_Left(tempValue, ":")
                value = CDec(tempValue)
                m_PieKeyValue = value / m_value2
                m_float1 = CSng(m_PieKeyValue / 360 * 100)
                m_float1 = CSng(MIni_GetRoundFlg(m_float1))
                m_mColor = MIni_GetColor(i)
                Me.MY_Pie_Chart_new1.SetPieChartKey(m_mColor, m_float, CSng(m_PieKeyValue)) = m_float1.ToString("F2") & "%"
                Me.MySuperDataView1.setUnitValue_TextBox(2, i) = m_float1.ToString("F2") & "%"
                Me.MySuperDataView1.SetCellColor(1, i) = m_mColor
                m_float += CSng(m_PieKeyValue)
            Next
            m_mColor = MIni_GetColor(i)
            ' For a bottom-ten ranking of 14 types, this remainder is the combined quantity of the
            ' four largest types.
            value = value1 - value3
            m_PieKeyValue = value / m_value2
            m_float1 = CSng(m_PieKeyValue / 360 * 100)
            m_float1 = CSng(MIni_GetRoundFlg(m_float1))
            Me.MY_Pie_Chart_new1.SetPieChartKey(m_mColor, m_float, CSng(m_PieKeyValue)) = m_float1.ToString("F2") & "%"

            Me.Label6.Text = m_float1.ToString("F2") & "%"
            If m_float1 = 0 Then
                Me.Label5.BackColor = Color.White
            Else
                Me.Label5.BackColor = m_mColor
            End If

            With Me.MY_Pie_Chart_new1
                .Visible = False
                .Visible = True
            End With


            myDs.Clear()
            myDs.Dispose()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    ''' <summary>
    '''统计供货商金额前十名 
    ''' </summary>
    ''' <param name="p"></param>
    ''' <remarks></remarks>
    Private Sub Tj_EmployeePPTen_pre(ByVal p As String) 'P=yyyymm
        Dim i As Integer
        Dim myDs As DataSet
        Dim tabName As String
        Dim value As Decimal
        Dim value1 As Decimal
        Dim value3 As Decimal
        Dim sSQL As String
        ' Ranks by amount, grouped by Supplier. The supplier name is both the first field, shown
        ' as the row name and bar label, and the fourth.
        Dim tableName As String = "returnGoods_" & p
        If FIni_IsExists(tableName) = False Then
            MY_Pie_Chart_new1_Clear()
            Me.My_Chart_ten1_Clear()
            Me.MySuperDataView1.ClearMydataview()
            myMsgBoxInfo(0, 0, Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "没有退货记录。")
            Exit Sub
        End If
        ''过程条
        Me.ProgressBar1.PerformStep()

        sSQL = "select [Supplier],sum(OutNumber), sum(AllSellPrice) from " & tableName & " group by Supplier" 'p is year&month
        tabName = "INFO"
        i = 0
        value1 = CDec(0)
        value3 = CDec(0)
        Dim tempValue As String
        Dim bFlg As Boolean
        Dim m_ArrayList() As Integer
        Dim m_float As Single
        Dim m_float1 As Single
        Dim m_value2 As Decimal
        Dim m_PieKeyValue As Decimal
        Dim m_mColor As System.Drawing.Color
        Dim tmp As String
        Try
            Me.myArrayList.Clear()

            Me.MySuperDataView1.ClearMydataview()

            myDs = FIni_DB_Select(sSQL, tabName)

            If myDs.Tables(tabName).Rows.Count > 0 Then

                For i = 0 To myDs.Tables(tabName).Rows.Count - 1

                    tempValue = myDs.Tables(tabName).Rows(i)(0).ToString.Trim()

                    tmp = tempValue


                    tempValue = myDs.Tables(tabName).Rows(i)(1).ToString.Trim()
                    tmp = tmp & ":" & tempValue
                    tempValue = myDs.Tables(tabName).Rows(i)(2).ToString.Trim()

                    tmp = tmp & ":" & tempValue
                    value = CDec(tempValue)


                    value1 += value


                    ' Reading column 0 a second time puts the supplier into the fourth field, so
                    ' grid column 6 repeats the name from column 3.
                    tempValue = myDs.Tables(tabName).Rows(i)(0).ToString.Trim()
                    tmp = tmp & ":" & tempValue

                    Me.myArrayList.Add(tmp)

                    If i < 8 Then
                        Me.ProgressBar1.PerformStep()
                    End If
                Next

            Else
                MY_Pie_Chart_new1_Clear()
                Me.My_Chart_ten1_Clear()
                Me.MySuperDataView1.ClearMydataview()
                myMsgBoxInfo(0, 0, "系统目前还没有库存记录！")

                myDs.Clear()
                myDs.Dispose()
                Exit Sub
            End If
            If Me.RadioButton1.Checked = True Then
                bFlg = True
            Else
                bFlg = False
            End If
            m_ArrayList = Me.GetOrderList(Me.myArrayList, bFlg)
            Dim endValue As Integer = Me.myArrayList.Count - 1
            If endValue > 9 Then
                endValue = 9
            End If
            For i = 0 To endValue
                With Me.MySuperDataView1
                    .addNewRow = 6
                    tempValue = CStr(i + 1)
                    .setUnitValue_TextBox(0, i) = tempValue
                    tempValue = MIni_Left(Me.myArrayList.Item(m_ArrayList(i)), ":")
                    .setUnitValue_TextBox(3, i) = tempValue
                    tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                    tempValue = MIni_Left(tempValue, ":")
                    .setUnitValue_TextBox(4, i) = tempValue

                    tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                    tempValue = MIni_Right(tempValue, ":")
                    tempValue = MIni_Left(tempValue, ":")
                    value = CDec(tempValue)

                    .setUnitValue_TextBox(5, i) = value.ToString("F2")

                    tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                    tempValue = MIni_Right(tempValue, ":")
                    tempValue = MIni_Right(tempValue, ":")
                    .setUnitValue_TextBox(6, i) = tempValue
                    ' Column 3 is relabelled with the supplier-name header.
                    .upDateColumnsName(3, "供货商名")
                    .updateHead()
                End With
            Next
            Me.MySuperDataView1.updateHead()
            Me.My_Chart_ten1.ClearName()
            For i = 0 To endValue
                tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                tempValue = MIni_Right(tempValue, ":")
                tempValue = MIni_Left(tempValue, ":")
                value = CDec(tempValue)

                value3 += value

                Select Case i
                    Case 0
                        Me.My_Chart_ten1.setT1() = CSng(value)
                    Case 1
                        Me.My_Chart_ten1.setT2() = CSng(value)
                    Case 2
                        Me.My_Chart_ten1.setT3() = CSng(value)
                    Case 3
                        Me.My_Chart_ten1.setT4() = CSng(value)
                    Case 4
                        Me.My_Chart_ten1.setT5() = CSng(value)
                    Case 5
                        Me.My_Chart_ten1.setT6() = CSng(value)
                    Case 6
                        Me.My_Chart_ten1.setT7() = CSng(value)
                    Case 7
                        Me.My_Chart_ten1.setT8() = CSng(value)
                    Case 8
                        Me.My_Chart_ten1.setT9() = CSng(value)
                    Case 9
                        Me.My_Chart_ten1.setT10() = CSng(value)
                End Select
                tempValue = MIni_Left(Me.myArrayList.Item(m_ArrayList(i)), ":")
                Me.My_Chart_ten1.AddName = tempValue
            Next
            If endValue < 9 Then
                For i = endValue + 1 To 9
                    Select Case i
                        Case 0
                            Me.My_Chart_ten1.setT1() = 0
                        Case 1
                            Me.My_Chart_ten1.setT2() = 0
                        Case 2
                            Me.My_Chart_ten1.setT3() = 0
                        Case 3
                            Me.My_Chart_ten1.setT4() = 0
                        Case 4
                            Me.My_Chart_ten1.setT5() = 0
                        Case 5
                            Me.My_Chart_ten1.setT6() = 0
                        Case 6
                            Me.My_Chart_ten1.setT7() = 0
                        Case 7
                            Me.My_Chart_ten1.setT8() = 0
                        Case 8
                            Me.My_Chart_ten1.setT9() = 0
                        Case 9
                            Me.My_Chart_ten1.setT10() = 0
                    End Select
                    Me.My_Chart_ten1.AddName = "<空>"
                Next
            End If

            Me.My_Chart_ten1.Visible = False
            Me.My_Chart_ten1.Visible = True


            Me.MY_Pie_Chart_new1.ClearList = True
            m_float = 0.0
            m_value2 = value1 / 360


            For i = 0 To endValue
                tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                tempValue = MIni_Right(tempValue, ":")
                tempValue = MIni_Left(tempValue, ":")
                value = CDec(tempValue)
                m_PieKeyValue = value / m_value2
                m_float1 = CSng(m_PieKeyValue / 360 * 100)
                m_float1 = CSng(MIni_GetRoundFlg(m_float1))
                m_mColor = MIni_GetColor(i)
                Me.MY_Pie_Chart_new1.SetPieChartKey(m_mColor, m_float, CSng(m_PieKeyValue)) = m_float1.ToString("F2") & "%"
                Me.MySuperDataView1.setUnitValue_TextBox(2, i) = m_float1.ToString("F2") & "%"
                Me.MySuperDataView1.SetCellColor(1, i) = m_mColor
                m_float += CSng(m_PieKeyValue)
            Next
            m_mColor = MIni_GetColor(i)
            ' With 12 suppliers ranked from the largest down, this remainder is the total amount
            ' of the two smallest.
            value = value1 - value3
            m_PieKeyValue = value / m_value2
            m_float1 = CSng(m_PieKeyValue / 360 * 100)
            m_float1 = CSng(MIni_GetRoundFlg(m_float1))
            Me.MY_Pie_Chart_new1.SetPieChartKey(m_mColor, m_float, CSng(m_PieKeyValue)) = m_float1.ToString("F2") & "%"

            Me.Label6.Text = m_float1.ToString("F2") & "%"
            If m_float1 = 0 Then
                Me.Label5.BackColor = Color.White
            Else
                Me.Label5.BackColor = m_mColor
            End If

            With Me.MY_Pie_Chart_new1
                .Visible = False
                .Visible = True
            End With


            myDs.Clear()
            myDs.Dispose()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    ''' <summary>
    '''	 统计供货商数量前十名 
    ''' </summary>
    ''' <param name="p"></param>
    ''' <remarks></remarks>
    Private Sub Tj_EmployeePPNumberTen_pre(ByVal p As String)
        Dim i As Integer
        Dim myDs As DataSet
        Dim tabName As String
        Dim value As Decimal
        Dim value1 As Decimal
        Dim value3 As Decimal
        Dim sSQL As String
        ' Ranks by quantity, grouped by Supplier. Records are supplier:amount:quantity:supplier.
        Dim tableName As String = "returnGoods_" & p
        If FIni_IsExists(tableName) = False Then
            MY_Pie_Chart_new1_Clear()
            Me.My_Chart_ten1_Clear()
            Me.MySuperDataView1.ClearMydataview()
            myMsgBoxInfo(0, 0, Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "没有退货记录。")
            Exit Sub
        End If
        ''过程条
        Me.ProgressBar1.PerformStep()

        sSQL = "select [Supplier],sum(OutNumber), sum(AllSellPrice) from " & tableName & " group by Supplier"
        tabName = "INFO"
        i = 0
        value1 = CDec(0)
        value3 = CDec(0)
        Dim tempValue As String
        Dim bFlg As Boolean
        Dim m_ArrayList() As Integer
        Dim m_float As Single
        Dim m_float1 As Single
        Dim m_value2 As Decimal
        Dim m_PieKeyValue As Decimal
        Dim m_mColor As System.Drawing.Color
        Dim tmp As String
        Try
            Me.myArrayList.Clear()

            Me.MySuperDataView1.ClearMydataview()

            myDs = FIni_DB_Select(sSQL, tabName)

            If myDs.Tables(tabName).Rows.Count > 0 Then

                For i = 0 To myDs.Tables(tabName).Rows.Count - 1

                    tempValue = myDs.Tables(tabName).Rows(i)(0).ToString.Trim()

                    tmp = tempValue


                    ' The amount (column 2) comes before the quantity (column 1), so the ranked
                    ' third field is the quantity.
                    tempValue = myDs.Tables(tabName).Rows(i)(2).ToString.Trim()
                    tmp = tmp & ":" & tempValue
                    tempValue = myDs.Tables(tabName).Rows(i)(1).ToString.Trim()

                    tmp = tmp & ":" & tempValue
                    value = CDec(tempValue)


                    value1 += value


                    tempValue = myDs.Tables(tabName).Rows(i)(0).ToString.Trim()
                    tmp = tmp & ":" & tempValue

                    Me.myArrayList.Add(tmp)

                    If i < 8 Then
                        Me.ProgressBar1.PerformStep()
                    End If
                Next

            Else
                MY_Pie_Chart_new1_Clear()
                Me.My_Chart_ten1_Clear()
                Me.MySuperDataView1.ClearMydataview()
                myMsgBoxInfo(0, 0, "系统目前还没有库存记录！")

                myDs.Clear()
                myDs.Dispose()
                Exit Sub
            End If
            If Me.RadioButton1.Checked = True Then
                bFlg = True
            Else
                bFlg = False
            End If
            m_ArrayList = Me.GetOrderList(Me.myArrayList, bFlg)
            Dim endValue As Integer = Me.myArrayList.Count - 1
            If endValue > 9 Then
                endValue = 9
            End If
            For i = 0 To endValue
                With Me.MySuperDataView1
                    .addNewRow = 6
                    tempValue = CStr(i + 1)
                    .setUnitValue_TextBox(0, i) = tempValue
                    tempValue = MIni_Left(Me.myArrayList.Item(m_ArrayList(i)), ":")
                    .setUnitValue_TextBox(3, i) = tempValue
                    tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                    tempValue = MIni_Right(tempValue, ":")
                    tempValue = MIni_Left(tempValue, ":")
                    .setUnitValue_TextBox(4, i) = tempValue

                    ' As in the other quantity reports, column 5 reads the second field, here the
                    ' amount, and shows it with two decimals.
                    tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                    tempValue = MIni_Left(tempValue, ":")
                    value = CDec(tempValue)

                    .setUnitValue_TextBox(5, i) = value.ToString("F2")

                    tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                    tempValue = MIni_Right(tempValue, ":")
                    tempValue = MIni_Right(tempValue, ":")
                    .setUnitValue_TextBox(6, i) = tempValue
                    .upDateColumnsName(3, "供货商名")
                    .updateHead()
                End With
            Next
            Me.MySuperDataView1.updateHead()
            Me.My_Chart_ten1.ClearName()
            For i = 0 To endValue
                tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                tempValue = MIni_Right(tempValue, ":")
                tempValue = MIni_Left(tempValue, ":")
                value = CDec(tempValue)

                value3 += value

                Select Case i
                    Case 0
                        Me.My_Chart_ten1.setT1() = CSng(value)
                    Case 1
                        Me.My_Chart_ten1.setT2() = CSng(value)
                    Case 2
                        Me.My_Chart_ten1.setT3() = CSng(value)
                    Case 3
                        Me.My_Chart_ten1.setT4() = CSng(value)
                    Case 4
                        Me.My_Chart_ten1.setT5() = CSng(value)
                    Case 5
                        Me.My_Chart_ten1.setT6() = CSng(value)
                    Case 6
                        Me.My_Chart_ten1.setT7() = CSng(value)
                    Case 7
                        Me.My_Chart_ten1.setT8() = CSng(value)
                    Case 8
                        Me.My_Chart_ten1.setT9() = CSng(value)
                    Case 9
                        Me.My_Chart_ten1.setT10() = CSng(value)
                End Select
                tempValue = MIni_Left(Me.myArrayList.Item(m_ArrayList(i)), ":")
                Me.My_Chart_ten1.AddName = tempValue
            Next
            If endValue < 9 Then
                For i = endValue + 1 To 9
                    Select Case i
                        Case 0
                            Me.My_Chart_ten1.setT1() = 0
                        Case 1
                            Me.My_Chart_ten1.setT2() = 0
                        Case 2
                            Me.My_Chart_ten1.setT3() = 0
                        Case 3
                            Me.My_Chart_ten1.setT4() = 0
                        Case 4
                            Me.My_Chart_ten1.setT5() = 0
                        Case 5
                            Me.My_Chart_ten1.setT6() = 0
                        Case 6
                            Me.My_Chart_ten1.setT7() = 0
                        Case 7
                            Me.My_Chart_ten1.setT8() = 0
                        Case 8
                            Me.My_Chart_ten1.setT9() = 0
                        Case 9
                            Me.My_Chart_ten1.setT10() = 0
                    End Select
                    Me.My_Chart_ten1.AddName = "<空>"
                Next
            End If

            Me.My_Chart_ten1.Visible = False
            Me.My_Chart_ten1.Visible = True


            Me.MY_Pie_Chart_new1.ClearList = True
            m_float = 0.0
            m_value2 = value1 / 360


            For i = 0 To endValue
                tempValue = MIni_Right(Me.myArrayList.Item(m_ArrayList(i)), ":")
                tempValue = MIni_Right(tempValue, ":")
                tempValue = MIni_Left(tempValue, ":")
                value = CDec(tempValue)
                m_PieKeyValue = value / m_value2
                m_float1 = CSng(m_PieKeyValue / 360 * 100)
                m_float1 = CSng(MIni_GetRoundFlg(m_float1))
                m_mColor = MIni_GetColor(i)
                Me.MY_Pie_Chart_new1.SetPieChartKey(m_mColor, m_float, CSng(m_PieKeyValue)) = m_float1.ToString("F2") & "%"
                Me.MySuperDataView1.setUnitValue_TextBox(2, i) = m_float1.ToString("F2") & "%"
                Me.MySuperDataView1.SetCellColor(1, i) = m_mColor
                m_float += CSng(m_PieKeyValue)
            Next
            m_mColor = MIni_GetColor(i)
            ' The remainder percentage shown in Label6 is the share of total quantity held by
            ' suppliers outside the shown ten.
            value = value1 - value3
            m_PieKeyValue = value / m_value2
            m_float1 = CSng(m_PieKeyValue / 360 * 100)
            m_float1 = CSng(MIni_GetRoundFlg(m_float1))
            Me.MY_Pie_Chart_new1.SetPieChartKey(m_mColor, m_float, CSng(m_PieKeyValue)) = m_float1.ToString("F2") & "%"

            Me.Label6.Text = m_float1.ToString("F2") & "%"
            If m_float1 = 0 Then
                Me.Label5.BackColor = Color.White
            Else
                Me.Label5.BackColor = m_mColor
            End If

            With Me.MY_Pie_Chart_new1
                .Visible = False
                .Visible = True
            End With


            myDs.Clear()
            myDs.Dispose()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    ''' <summary>
    ''' 初始化()
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes it fire only once. The default report, goods by amount
        ' (ComboBox2 index 0), then runs for the picker's month right after Load; after that,
        ' reports in this form come only from Button1.
        Me.Timer1.Enabled = False
        Dim p As String
        Me.ProgressBar1.Visible = True
        p = Me.DateTimePicker1.Value.ToString("yyyyMM")
        Me.Tj_GoodsTen_pre(p)
        Me.ProgressBar1.Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim p As String
        Dim key As String
        ' The bar is reset to 0 and stays visible while the report method runs and steps it, then
        ' it is hidden again.
        Me.ProgressBar1.Value = 0
        Me.ProgressBar1.Visible = True
        p = Me.DateTimePicker1.Value.ToString("yyyyMM")
        key = Me.ComboBox2.Text.Trim()
        ' Each Case string equals one of the six items Load adds to ComboBox2. The choice decides
        ' the grouping and whether amount or quantity becomes the ranked third field.
        Select Case key
            Case "按商品成本金额统计"
                Me.Tj_GoodsTen_pre(p)
            Case "按商品数量统计"
                Me.Tj_GoodsNumberTen_pre(p)
            Case "按类型成本金额统计"
                Me.Tj_GoodsTypeTen_pre(p)
            Case "按类型数量统计"
                Me.Tj_EmployeeTypeNumberTen_pre(p)
            Case "按供货商成本金额统计"
                Me.Tj_EmployeePPTen_pre(p)
            Case "按供货商数量统计"
                Me.Tj_EmployeePPNumberTen_pre(p)
        End Select
        Me.ProgressBar1.Visible = False
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        FIni_SelectForm("XSTH_LIST")
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim j As Integer
        Dim i As Integer
        Dim Str As String
        ' Nothing is written when the grid reports one row or fewer.
        If Me.MySuperDataView1.GetRowsNumber <= 1 Then
            Exit Sub
        End If
        ' The title joins the ComboBox2 text, a fixed returned-goods label, and top ten or bottom
        ' ten taken from RadioButton1 as it is set when the button is pressed.
        If Me.RadioButton1.Checked = True Then
            Str = "前十名"
        Else
            Str = "后十名"
        End If
        WEXCEL_Name(1, 7, Me.ComboBox2.Text.Trim() & " 销售退货" & Str)

        ' The headers go to row 2, sheet columns 1 to 7, in the same order as grid columns 0 to 6.
        WEXCEL_WriteHead(2, 1, "序号")
        WEXCEL_WriteHead(2, 2, "色")
        WEXCEL_WriteHead(2, 3, "百分比")
        WEXCEL_WriteHead(2, 4, "名称")
        WEXCEL_WriteHead(2, 5, "退货数量")
        WEXCEL_WriteHead(2, 6, "退货金额")
        WEXCEL_WriteHead(2, 7, "供货商")
        j = 0
        i = 1
        Dim tempValue As String = ""
        ' Grid cell (column i, row j) is written to row j + 3, column i + 1, so grid row 0 lands
        ' on row 3 under the headers. Cells that are DBNull or Nothing are written as empty
        ' strings.
        For j = 0 To Me.MySuperDataView1.GetRowsNumber - 1
            For i = 0 To 6
                If IsDBNull(Me.MySuperDataView1.setUnitValue_TextBox(i, j)) = True Or _
                    Me.MySuperDataView1.setUnitValue_TextBox(i, j) = Nothing Then
                    tempValue = ""
                Else
                    tempValue = Me.MySuperDataView1.setUnitValue_TextBox(i, j).ToString.Trim()
                End If
                WEXCEL_Write(j + 3, i + 1, tempValue)
            Next
        Next
        WEXCEL_Close()
    End Sub
End Class

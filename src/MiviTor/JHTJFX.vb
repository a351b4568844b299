' Builds a monthly purchase statistics screen for the month in DateTimePicker1. It finds the stock
' tables listed in BlockOrder for that month, unions them and groups the rows by goods, type or
' supplier. The ten highest or lowest groups are shown in a grid, a ten-bar chart and a pie chart,
' and an extra pie slice covers everything outside that ten. Load lays the controls out inside
' Main.Panel1 and arms Timer1, whose single tick runs the cost-by-goods report; after that,
' Button1 reruns whichever of six report methods matches ComboBox2. Each report gets its union
' query from GetSqlNunion, packs every grouped row into one colon-joined string in the shared
' myArrayList, and ranks those strings with GetOrderList (on cost) or GetOrderList_GoodsNumber (on
' quantity) before filling the displays. Button13 copies the grid to a spreadsheet through the
' WEXCEL helpers, and Button7 hands off to FIni_SelectForm.
Imports System.Convert
Imports System.Data.OleDb
Imports My_Chart_ten
Imports Microsoft.Office.Interop
Public Class JHTJFX
    ''' <summary>
    ''' Holds one entry per grouped result row, as
    ''' name:sum(InNumber):sum(StockPrice*InNumber):sum(OldPrice*InNumber):fifth field. Each report
    ''' method writes it and reads it back by index through the order arrays. It is cleared at the
    ''' start of every report, so it only reflects the last query. Fields are split on ':', so a
    ''' name that itself contains a colon would shift every later field.
    ''' </summary>
    Dim myArrayList As New ArrayList
    ''' <summary>
    ''' Sizes and places every control from Main.Panel1 and from each other, so the With blocks must
    ''' run top to bottom. Each later block reads a Top, Height or Width that an earlier block set,
    ''' for example Panel2 under Panel1, and the bar chart under HLine1 and the grid.
    ''' </summary>
    Private Sub JHTJFX_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form is hidden first; it then becomes an MDI child of Main and copies Main.Panel1's
        ' position and size.
        Me.Visible = False
        Me.MdiParent = Main

        With Me
            .Top = Main.Panel1.Top
            .Left = Main.Panel1.Left
            .Width = Main.Panel1.Width
            .Height = Main.Panel1.Height
        End With
        ' Panel1 is pinned to the top-left at full form width, and Panel2 starts exactly at
        ' Panel1's bottom edge.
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


        ' A 2-pixel Fixed3D label created here serves as a horizontal separator directly under
        ' Panel2, across the full form width. It is added to Controls and not kept in any field.
        Dim objHLine1 As New Label
        With objHLine1
            .Top = Panel2.Top + Panel2.Height

            .Left = 0
            .Width = Me.Width
            .Height = 2
            .BorderStyle = BorderStyle.Fixed3D
        End With
        Me.Controls.Add(objHLine1)

        ' Label4, Label5 and Label6 sit in one row on the pie chart's top edge, each placed 3
        ' pixels after the previous one's right edge. This is why Label5 must be placed before
        ' Label6. The report methods later use Label5's back colour and Label6's text to show the
        ' colour and percent of the slice outside the ranked ten.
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

        ' The grid sits under Panel2 to the right of the pie chart and takes the rest of the form
        ' width. Its eight text columns are, in order: rank, colour swatch, percent, name,
        ' quantity, cost, OldPrice value and supplier. The report methods and Button13 address
        ' cells by these column indices, so the order here must not change.
        With MySuperDataView1
            .Top = Panel2.Top + Panel2.Height
            .Left = MY_Pie_Chart_new1.Left + MY_Pie_Chart_new1.Width
            .Height = MY_Pie_Chart_new1.Height + 2
            .Width = Me.Width - MY_Pie_Chart_new1.Width
            .setTextBoxColumn("序号", "序号")
            .setTextBoxColumn("色", "色")
            .setTextBoxColumn("百分比", "百分比")
            .setTextBoxColumn("名称", "名称")
            .setTextBoxColumn("进货数量", "进货数量")
            .setTextBoxColumn("进货价格", "进货价格")
            .setTextBoxColumn("铭牌价格", "铭牌价格")
            .setTextBoxColumn("供货商", "供货商")
            .SetHead(0, 40)
            .SetHead(1, 30)
            .SetHead(2, 50)
            .SetHead(3, 0)
            .SetHead(4, 100)
            .SetHead(5, 100)
            .SetHead(6, 100)
            .SetHead(7, 100)
            ' Row 0 and all eight columns are made read-only, so every cell is filled by the
            ' report methods through setUnitValue_TextBox rather than typed in.
            .setRowReadOnly(0) = True
            .setColumnsReadOnly(0) = True
            .setColumnsReadOnly(1) = True
            .setColumnsReadOnly(2) = True
            .setColumnsReadOnly(3) = True
            .setColumnsReadOnly(4) = True
            .setColumnsReadOnly(5) = True
            .setColumnsReadOnly(6) = True
            .setColumnsReadOnly(7) = True
            .SetColumnColor(4) = Color.FromArgb(204, 218, 255)
            .SetColumnColor(5) = Color.FromArgb(255, 179, 236)
            .SetColumnColor(6) = Color.FromArgb(204, 218, 255)
        End With


        With ProgressBar1
            ' Centres the progress bar over the grid by taking half of the leftover space and
            ' adding the grid's offset. For a grid 600 wide at Left 300 with a bar 200 wide, Left
            ' = (600 − 200) / 2 + 300 = 500. The / result is a Double that VB converts back to
            ' Integer on assignment.
            .Top = (MySuperDataView1.Height - ProgressBar1.Height) / 2 + MySuperDataView1.Top
            .Left = (MySuperDataView1.Width - ProgressBar1.Width) / 2 + MySuperDataView1.Left
        End With

        With HLine1
            .Top = MySuperDataView1.Top + MySuperDataView1.Height
            .Left = 0
            .Width = Me.Width
            .Height = 2

        End With

        With My_Chart_ten1
            .Top = HLine1.Top + HLine1.Height
            .Left = 0
            .Width = Me.Width
            ' The bar chart takes all the height left below HLine1: the form height minus Panel1,
            ' Panel2, the grid and HLine1. For a 700-high form with Panel1 40, Panel2 40, a
            ' 300-high grid and a 2-high HLine1, that leaves 318.
            .Height = Me.Height - HLine1.Height - MySuperDataView1.Height - Panel2.Height - Panel1.Height


        End With

        ' The six entries pair a cost report and a quantity report for goods, type and supplier.
        ' Index 0 matches the report that the first timer tick runs.
        With ComboBox2
            .Items.Clear()
            .Items.Add("按商品成本金额统计")
            .Items.Add("按商品数量统计")
            .Items.Add("按类型成本金额统计")
            .Items.Add("按类型数量统计")
            .Items.Add("按供货商成本金额统计")
            .Items.Add("按供货商数量统计")
            ' DropDownList keeps ComboBox2.Text equal to one of these six strings. Button1_Click
            ' depends on this because it matches the exact text to choose a report method, and
            ' Button13_Click puts the same text in the sheet title.
            .DropDownStyle = ComboBoxStyle.DropDownList
            .SelectedIndex = 0
        End With
        My_Chart_ten1.ClearName()
        ' Load only arms the timer; the first report runs in Timer1_Tick after Load has returned.
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Resets the pie to its no-data state: one red slice starting at 0 and sweeping all 360
    ''' degrees, labelled 0.00%. The swatch for the outside slice becomes white and its percent
    ''' 0.00%.
    ''' </summary>
    Private Sub MY_Pie_Chart_new1_Clear()
        MY_Pie_Chart_new1.ClearList = True
        MY_Pie_Chart_new1.SetPieChartKey(Color.Red, 0, 360) = "0.00%"
        ' Hiding and reshowing the control follows every data change to either chart in this form,
        ' so the chart shows the values just set.
        MY_Pie_Chart_new1.Visible = False
        MY_Pie_Chart_new1.Visible = True
        Label5.BackColor = Color.White
        Label6.Text = "0.00%"
    End Sub

    ''' <summary>
    ''' After ClearName, sets all ten bar values to zero and adds the placeholder name "&lt;空&gt;"
    ''' ten times, so the bar chart keeps ten named slots even with no data. The Visible toggle sits
    ''' inside the loop, so the chart is hidden and reshown once per slot.
    ''' </summary>
    Private Sub My_Chart_ten1_Clear()
        Dim i As Integer
        My_Chart_ten1.ClearName()
        For i = 0 To 9
            ' setT1 to setT10 are separate properties, so Select Case maps the loop index to the
            ' matching property.
            Select Case i
                Case 0 : My_Chart_ten1.setT1 = 0
                Case 1 : My_Chart_ten1.setT2 = 0
                Case 2 : My_Chart_ten1.setT3 = 0
                Case 3 : My_Chart_ten1.setT4 = 0
                Case 4 : My_Chart_ten1.setT5 = 0
                Case 5 : My_Chart_ten1.setT6 = 0
                Case 6 : My_Chart_ten1.setT7 = 0
                Case 7 : My_Chart_ten1.setT8 = 0
                Case 8 : My_Chart_ten1.setT9 = 0
                Case 9 : My_Chart_ten1.setT10 = 0

            End Select
            My_Chart_ten1.AddName = "<空>"

            My_Chart_ten1.Visible = False
            My_Chart_ten1.Visible = True
        Next
    End Sub
    ''' <summary>
    ''' Returns one SQL text that unions every goodStock_ table whose BlockOrder row has an InDate
    ''' inside the picked month. It returns an empty string when no block matches, and each caller
    ''' treats that as "no purchases this month". The month comes from DateTimePicker1, and nMaxDays
    ''' gives the last day.
    ''' </summary>
    Private Function GetSqlNunion(ByVal p As String, ByVal nMaxDays As Integer) As String
        Dim str1 As String = ""
        Dim sDate1 As String
        Dim sDate2 As String
        Dim sSqlCmd As String
        Dim DatasetINFO As DataSet
        Dim sINFO As String
        Dim sSqlCmd_tmp As String
        Dim nIndex As Integer
        Dim sGoodStock As String
        Dim ex As Exception

        Dim tmpDateTime As Date
        tmpDateTime = DateTimePicker1.Value
        ' The range runs from day 01 at 00:00:00 to day nMaxDays at 23:59:59 of the picker's
        ' month; for a 30-day month, sDate2 ends in "-30 23:59:59". The '#' marks around both
        ' values make them date literals in the query. Callers pass DateTime.DaysInMonth, which
        ' keeps day nMaxDays a real date.
        sDate1 = tmpDateTime.ToString("yyyy-MM-01") & " 00:00:00"
        tmpDateTime = DateTimePicker1.Value
        sDate2 = tmpDateTime.ToString("yyyy-MM-") & CStr(nMaxDays) & " 23:59:59"
        sSqlCmd = "select [BlockName] from BlockOrder " & _
        "where InDate between #" + sDate1 + "# and #" + sDate2 + "#"
        sINFO = "INFO"
        sGoodStock = ""
        Try
            DatasetINFO = FIni_DB_Select(sSqlCmd, sINFO)
            ' With no matching rows the loop is skipped, and str1 stays empty.
            If DatasetINFO.Tables(sINFO).Rows.Count > 0 Then
                For nIndex = 0 To DatasetINFO.Tables(sINFO).Rows.Count - 1
                    ' Each trimmed BlockName is prefixed with goodStock_ to form a table name.
                    ' Because the tables are combined with select * and union, they must all share
                    ' one column layout, including InNumber, StockPrice, OldPrice, GoodName,
                    ' GoodID, Supplier and TypeName, which the report queries use.
                    sGoodStock = "goodStock_" & DatasetINFO.Tables(sINFO).Rows(nIndex)(0).ToString.Trim
                    sSqlCmd_tmp = "select * from " & sGoodStock
                    ' The first table starts the text with no leading union, and each later table
                    ' is appended as " union select * from ...". Blocks A and B give "select *
                    ' from goodStock_A union select * from goodStock_B".
                    If str1 = "" Then
                        str1 = sSqlCmd_tmp
                    Else
                        str1 = str1 + " union " + sSqlCmd_tmp
                    End If
                Next
            End If
            DatasetINFO.Clear()
            DatasetINFO.Dispose()
        Catch ex
            ' On any failure the user sees the generic error box, and the function still returns
            ' whatever str1 held at that point, which may be empty or partial.
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")

        End Try
        GetSqlNunion = str1

    End Function

    ''' <summary>
    ''' Ranks the entries of the given list by their third field (the cost sum). It returns ten
    ''' slots of list indices in rank order, with -1 in unused slots. Every entry is fully
    ''' selection-sorted, which is O(n²), but only the first ten positions are copied out. bFlg True
    ''' orders from largest to smallest, and False from smallest to largest. The list parameter
    ''' shadows the field of the same name.
    ''' </summary>
    Private Function GetOrderList(ByVal myArrayList As ArrayList, ByVal bFlg As Boolean) As Integer()
        Dim i As Integer
        Dim t As Hashtable
        Dim nLenth As Integer
        Dim ValueArray() As Integer
        Dim OrderArray(9) As Integer
        Dim sTmpString As String
        Dim j As Integer
        Dim k As Integer
        Dim TmpValue As Decimal
        Dim TmpLast As Decimal
        Dim sTmp As String

        For i = 0 To 9
            OrderArray(i) = -1
        Next
        ' An empty list returns ten -1s straight away, before any parsing.
        If myArrayList.Count = 0 Then
            Return OrderArray
        End If
        TmpValue = 0
        TmpLast = 0
        sTmpString = ""

        ' t marks indices that have already been placed. A key that was never set reads back as
        ' Nothing, which compares unequal to 1, so every index starts out unplaced.
        t = New Hashtable

        t.Clear()
        ' nLenth is the last valid index, not the count; three entries give nLenth 2.
        nLenth = myArrayList.Count - 1
        ReDim ValueArray(nLenth)
        For i = 0 To nLenth
            ValueArray(i) = 0
        Next
        For i = 0 To nLenth
            sTmp = ""
            ' k = -1 and TmpLast = 0 stand for "no candidate yet in this pass".
            TmpLast = 0
            k = -1
            For j = 0 To myArrayList.Count - 1
                ' Placed indices fall into the empty Then branch and are skipped.
                If t.Item(j) = 1 Then
                Else
                    sTmp = myArrayList.Item(j).ToString.Trim
                    ' MIni_Right, MIni_Right, then MIni_Left on ':' isolates the third field; the
                    ' report methods use the same chain to read the cost. CDec throws on an empty
                    ' or non-numeric field, and that exception reaches the caller's Try.
                    sTmpString = MIni_Right(sTmp, ":")
                    sTmpString = MIni_Right(sTmpString, ":")
                    sTmpString = MIni_Left(sTmpString, ":")
                    TmpValue = CDec(sTmpString)
                    If bFlg Then
                        ' In the descending pick, a TmpLast of 0 means "take this entry", and >=
                        ' lets a later equal value replace an earlier one, so ties go to the
                        ' higher index. For values 5, 9, 9, 2 the passes pick 2, 1, 0, 3, giving
                        ' 2, 1, 0, 3, -1 … -1. Because the test is TmpLast = 0 rather than k = -1,
                        ' a candidate worth 0 is replaced by the next unplaced entry whatever its
                        ' value.
                        If TmpLast = 0 Or TmpValue >= TmpLast Then
                            k = j
                            TmpLast = TmpValue
                        End If
                    Else
                        ' In the ascending pick, k = -1 accepts the first unplaced entry, and <=
                        ' again hands ties to the higher index. For 5, 9, 9, 2 the result is 3, 0,
                        ' 2, 1.
                        If k = -1 Or TmpValue <= TmpLast Then
                            k = j
                            TmpLast = TmpValue
                        End If
                    End If
                End If
            Next

            ' k is always set here. There are as many passes as entries, so each pass still has at
            ' least one unplaced entry, and both branches accept the first one they meet.
            ValueArray(i) = k
            t.Item(k) = 1
        Next
        ' More than ten entries means nLenth > 9, and only the ten best are copied. Otherwise
        ' nLenth + 1 slots are filled, and the rest keep -1, which callers never read because they
        ' cap their loops the same way.
        If nLenth > 9 Then
            For i = 0 To 9
                OrderArray(i) = ValueArray(i)
            Next
        Else
            For i = 0 To nLenth
                OrderArray(i) = ValueArray(i)
            Next
        End If

        Return OrderArray
    End Function

    ''' <summary>
    ''' Cost-by-goods report: groups the month's stock rows by GoodName, GoodID and Supplier, ranks
    ''' the groups by cost sum, and fills the grid, bar chart and pie. Here TotalNumber adds up the
    ''' cost column of every group, not quantities. Pie sizes and the outside slice are shares of
    ''' that cost total.
    ''' </summary>
    Private Sub Tj_GoodsTen_pre(ByVal p As String, ByVal nMaxDays As Integer)
        Dim DatasetINFO As DataSet

        Dim sSqlCmd As String
        Dim sINFO As String
        Dim p1 As Integer

        Dim TempStr As String
        Dim nLenth As Integer
        Dim OrderArray() As Integer
        Dim f As Decimal
        Dim t As Single
        Dim TotalNumber As Decimal
        Dim Count As Decimal
        Dim TotalPrice As Decimal
        Dim ColorTmp As Color
        Dim sRsString As String
        Dim TmpValue As Decimal
        Dim nPercent As Single
        Dim TotalValue As Decimal
        Dim sSqlCmdUnion As String
        Dim ex As Exception
        TotalNumber = 0
        TotalValue = 0
        ' One progress step is taken before the query, then one per row for the first eight rows,
        ' so a report takes at most nine steps.
        ProgressBar1.PerformStep()

        sSqlCmdUnion = GetSqlNunion(p, nMaxDays)
        ' No matching block means there is no table to query. All three displays are reset, and
        ' the month is reported as having no purchases.
        If sSqlCmdUnion = "" Then
            MY_Pie_Chart_new1_Clear()
            My_Chart_ten1_Clear()
            MySuperDataView1.ClearMydataview()
            myMsgBoxInfo(0, 0, "在" & Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "期间没有进货记录！")
            Exit Sub
        End If

        ' Grouping by GoodName, GoodID and Supplier gives one row per goods-and-supplier pair, so
        ' the same goods from two suppliers become two entries. Result columns are 0 quantity, 1
        ' cost, 2 OldPrice value, 3 name, 4 GoodID and 5 supplier; GoodID is grouped on but not
        ' stored.
        sSqlCmd = "select sum(InNumber), sum(StockPrice * InNumber), sum(OldPrice * InNumber), GoodName, GoodID, Supplier from (" & sSqlCmdUnion & ") group by GoodName,GoodID,Supplier"
        sINFO = "INFO"
        p1 = 0
        Try
            ' The shared list and the grid are emptied before the query, so rows from the previous
            ' report never mix with this one.
            myArrayList.Clear()
            MySuperDataView1.ClearMydataview()
            DatasetINFO = FIni_DB_Select(sSqlCmd, sINFO)
            If DatasetINFO.Tables(sINFO).Rows.Count > 0 Then
                For p1 = 0 To DatasetINFO.Tables(sINFO).Rows.Count - 1
                    ' Builds name:quantity:cost:OldPrice value:supplier in exactly this order,
                    ' because GetOrderList and every read-back below depend on the field
                    ' positions. For example, name A, 10, 250.5, 300 and supplier S give
                    ' "A:10:250.5:300:S".
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(3).ToString.Trim
                    sRsString = TempStr
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(0).ToString.Trim
                    sRsString = sRsString & ":" & TempStr
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(1).ToString.Trim
                    sRsString = sRsString & ":" & TempStr
                    ' Only the cost sum from column 1 goes into TotalNumber. A DBNull sum turns
                    ' into an empty string, which makes CDec throw and sends control to the Catch.
                    TmpValue = CDec(TempStr)
                    TotalNumber = TotalNumber + TmpValue
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(2).ToString.Trim
                    sRsString = sRsString & ":" & TempStr
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(5).ToString.Trim
                    sRsString = sRsString & ":" & TempStr
                    myArrayList.Add(sRsString)
                    If p1 < 8 Then
                        ProgressBar1.PerformStep()
                    End If

                Next

            Else
                ' The grid and myArrayList were already cleared above. The two charts are reset
                ' and the user is told.
                DatasetINFO.Clear()
                DatasetINFO.Dispose()
                MY_Pie_Chart_new1_Clear()
                My_Chart_ten1_Clear()
                myMsgBoxInfo(0, 0, "在" & Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "期间没有进货记录！")
                Exit Sub

            End If
            Dim flg As Boolean
            ' When RadioButton1 is checked, the ranking runs from the largest cost down; otherwise
            ' it runs from the smallest up.
            If RadioButton1.Checked Then
                flg = True
            Else
                flg = False
            End If
            OrderArray = GetOrderList(myArrayList, flg)
            ' nLenth becomes the last shown position, capped at 9, so at most ten entries are
            ' displayed. OrderArray holds valid indices in exactly positions 0 to nLenth.
            nLenth = myArrayList.Count - 1
            If nLenth > 9 Then
                nLenth = 9
            End If
            ' Each shown entry adds one grid row at position p1, in rank order. The chains of
            ' MIni_Right calls ending in MIni_Left read fields 2, 3 and 4, and four MIni_Right
            ' calls leave the fifth field. So cells 4 to 7 get quantity, cost (two decimals),
            ' OldPrice value (two decimals) and supplier.
            For p1 = 0 To nLenth
                With Me.MySuperDataView1
                    .addNewRow = 6
                    .setUnitValue_TextBox(0, p1) = p1 + 1
                    TempStr = MIni_Left(myArrayList.Item(OrderArray(p1)), ":")
                    .setUnitValue_TextBox(3, p1) = TempStr
                    TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                    TempStr = MIni_Left(TempStr, ":")
                    .setUnitValue_TextBox(4, p1) = TempStr
                    TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Left(TempStr, ":")
                    TmpValue = CDec(TempStr)
                    .setUnitValue_TextBox(5, p1) = TmpValue.ToString("F2")

                    TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Left(TempStr, ":")
                    TmpValue = CDec(TempStr)
                    .setUnitValue_TextBox(6, p1) = TmpValue.ToString("F2")

                    TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Right(TempStr, ":")
                    .setUnitValue_TextBox(7, p1) = TempStr

                    ' The name column's header is renamed and the headers refreshed on every row;
                    ' the call after the loop refreshes them once more.
                    .upDateColumnsName(3, "商品名称")
                    .updateHead()
                End With

            Next
            MySuperDataView1.updateHead()
            ' Bars are rebuilt from scratch. ClearName drops the old names, and each shown entry
            ' adds its own name in rank order, so bar n and name n refer to the same entry.
            My_Chart_ten1.ClearName()
            For p1 = 0 To nLenth
                TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                TempStr = MIni_Right(TempStr, ":")
                TempStr = MIni_Left(TempStr, ":")
                TmpValue = CDec(TempStr)
                ' TotalPrice collects the cost of the shown entries only. Later it is subtracted
                ' from TotalNumber to size the slice for everything outside the ten.
                TotalPrice = TotalPrice + TmpValue

                Select Case p1
                    ' ToSingle comes from the System.Convert import at the top of the file; the
                    ' bar chart receives Single values converted from the Decimal sums.
                    Case 0 : My_Chart_ten1.setT1 = ToSingle(TmpValue)
                    Case 1 : My_Chart_ten1.setT2 = ToSingle(TmpValue)
                    Case 2 : My_Chart_ten1.setT3 = ToSingle(TmpValue)
                    Case 3 : My_Chart_ten1.setT4 = ToSingle(TmpValue)
                    Case 4 : My_Chart_ten1.setT5 = ToSingle(TmpValue)
                    Case 5 : My_Chart_ten1.setT6 = ToSingle(TmpValue)
                    Case 6 : My_Chart_ten1.setT7 = ToSingle(TmpValue)
                    Case 7 : My_Chart_ten1.setT8 = ToSingle(TmpValue)
                    Case 8 : My_Chart_ten1.setT9 = ToSingle(TmpValue)
                    Case 9 : My_Chart_ten1.setT10 = ToSingle(TmpValue)

                End Select
                TempStr = MIni_Left(myArrayList.Item(OrderArray(p1)), ":")
                My_Chart_ten1.AddName = TempStr


            Next
            ' With fewer than ten entries, the remaining bars are zeroed and named "<空>", so the
            ' chart always has ten bars.
            If nLenth < 9 Then
                For p1 = nLenth + 1 To 9
                    Select Case p1
                        Case 0 : My_Chart_ten1.setT1 = 0
                        Case 1 : My_Chart_ten1.setT2 = 0
                        Case 2 : My_Chart_ten1.setT3 = 0
                        Case 3 : My_Chart_ten1.setT4 = 0
                        Case 4 : My_Chart_ten1.setT5 = 0
                        Case 5 : My_Chart_ten1.setT6 = 0
                        Case 6 : My_Chart_ten1.setT7 = 0
                        Case 7 : My_Chart_ten1.setT8 = 0
                        Case 8 : My_Chart_ten1.setT9 = 0
                        Case 9 : My_Chart_ten1.setT10 = 0

                    End Select
                    My_Chart_ten1.AddName = "<空>"

                Next

            End If
            My_Chart_ten1.Visible = False
            My_Chart_ten1.Visible = True
            ' The pie's slice list is emptied before new slices are added, so slices from the last
            ' report are not kept.
            MY_Pie_Chart_new1.ClearList = True
            t = 0
            ' f is the amount of cost per degree of the pie, so value / f is a slice's sweep in
            ' degrees and (degrees / 360) × 100 is its percent. For costs 100, 50 and 30,
            ' TotalNumber is 180 and f is 0.5. The slices sweep 200, 100 and 60 degrees, start at
            ' 0, 200 and 300, and come to about 55.56, 27.78 and 16.67 percent before
            ' MIni_GetRoundFlg. A total of 0 makes this division throw, and the Catch then shows
            ' the error box.
            f = TotalNumber / 360
            For p1 = 0 To nLenth
                TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                TempStr = MIni_Right(TempStr, ":")
                TempStr = MIni_Left(TempStr, ":")
                TmpValue = CDec(TempStr)
                Count = TmpValue / f
                nPercent = CSng(((Count / 360) * 100))
                nPercent = CSng(MIni_GetRoundFlg(CDec(nPercent)))
                ' The slice, the grid swatch in column 1 and the percent text in column 2 all use
                ' MIni_GetColor(p1) and the same percent, so each slice matches its grid row.
                ColorTmp = MIni_GetColor(p1)
                MY_Pie_Chart_new1.SetPieChartKey(ColorTmp, t, CSng(Count)) = nPercent.ToString("F2") & "%"
                MySuperDataView1.setUnitValue_TextBox(2, p1) = nPercent.ToString("F2") & "%"
                MySuperDataView1.SetCellColor(1, p1) = ColorTmp


                ' t carries the running start angle, so the slices follow one another around the
                ' circle in rank order.
                t = t + CSng(Count)

            Next
            ' After the For loop, p1 equals nLenth + 1, so the outside slice gets the next colour
            ' after the last shown entry.
            ColorTmp = MIni_GetColor(p1)

            '如果实在不足十个，剩余的是其他所占的百分比
            TmpValue = TotalNumber - TotalPrice

            ' The outside slice covers TotalNumber − TotalPrice, which is the cost of entries past
            ' the tenth. With ten or fewer entries it is 0, giving a 0-degree slice and 0.00%. For
            ' example, twelve groups totalling 1000 with the top ten at 900 leave 100, a 36-degree
            ' slice of 10.00%.
            Count = TmpValue / f
            nPercent = CSng(((Count / 360) * 100))
            nPercent = CSng(MIni_GetRoundFlg(CDec(nPercent)))
            MY_Pie_Chart_new1.SetPieChartKey(ColorTmp, t, CSng(Count)) = nPercent.ToString("F2") & "%"

            Label6.Text = nPercent.ToString("F2") & "%"
            ' Label5 turns white when nothing lies outside the ten; otherwise it takes the outside
            ' slice's colour next to Label6's percent.
            If nPercent = 0 Then
                Label5.BackColor = Color.White
            Else
                Label5.BackColor = ColorTmp
            End If
            With MY_Pie_Chart_new1
                .Visible = False
                .Visible = True
            End With
            DatasetINFO.Clear()
            DatasetINFO.Dispose()
        Catch ex
            ' Any failure after the list was cleared, such as the query, CDec on an empty sum or a
            ' zero total, ends here with the generic message. The displays stay in whatever state
            ' they had reached.
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try

    End Sub

    ''' <summary>
    ''' Runs only once, because the timer disables itself before doing anything else. It always runs
    ''' the cost-by-goods report, matching ComboBox2's starting selection, for the month in
    ''' DateTimePicker1.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim nDays As Integer
        Dim sDate As String
        Timer1.Enabled = False
        ProgressBar1.Visible = True
        sDate = DateTimePicker1.Value.ToString("yyyyMM")
        ' DaysInMonth supplies the last day for GetSqlNunion's end date, such as 30 for a 30-day
        ' month.
        nDays = DateTime.DaysInMonth(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month)
        Tj_GoodsTen_pre(sDate, nDays)
        ProgressBar1.Visible = False
    End Sub
    ''' <summary>
    ''' Uses the same selection ranking as GetOrderList, but keyed on the second field (the quantity
    ''' sum) instead of the cost. Ties go to the higher index, unused slots hold -1, and at most ten
    ''' slots are filled, exactly as there.
    ''' </summary>
    Private Function GetOrderList_GoodsNumber(ByVal myArrayList As ArrayList, ByVal bFlg As Boolean) As Integer()
        Dim i As Integer
        Dim t As Hashtable
        Dim nLenth As Integer
        Dim ValueArray() As Integer
        Dim OrderArray(9) As Integer
        Dim sTmpString As String
        Dim j As Integer
        Dim k As Integer
        Dim TmpValue As Decimal
        Dim TmpLast As Decimal
        Dim sTmp As String

        For i = 0 To 9
            OrderArray(i) = -1
        Next
        If myArrayList.Count = 0 Then
            Return OrderArray
        End If
        TmpValue = 0
        TmpLast = 0
        sTmpString = ""

        t = New Hashtable

        t.Clear()
        nLenth = myArrayList.Count - 1
        ReDim ValueArray(nLenth)
        For i = 0 To nLenth
            ValueArray(i) = 0
        Next
        ' As in GetOrderList, k = -1 and TmpLast = 0 mean no candidate has been taken yet in this
        ' pass.
        For i = 0 To nLenth
            sTmp = ""
            TmpLast = 0
            k = -1
            For j = 0 To myArrayList.Count - 1
                If t.Item(j) = 1 Then
                Else
                    sTmp = myArrayList.Item(j).ToString.Trim
                    ' One MIni_Right followed by MIni_Left reads the second field, the quantity.
                    sTmpString = MIni_Right(sTmp, ":")
                    sTmpString = MIni_Left(sTmpString, ":")
                    TmpValue = CDec(sTmpString)

                    If bFlg Then
                        If TmpLast = 0 Or TmpValue >= TmpLast Then
                            k = j
                            TmpLast = TmpValue
                        End If
                    Else
                        If k = -1 Or TmpValue <= TmpLast Then
                            k = j
                            TmpLast = TmpValue
                        End If
                    End If
                End If
            Next

            ValueArray(i) = k
            t.Item(k) = 1
        Next
        If nLenth > 9 Then
            For i = 0 To 9
                OrderArray(i) = ValueArray(i)
            Next
        Else
            For i = 0 To nLenth
                OrderArray(i) = ValueArray(i)
            Next
        End If

        Return OrderArray
    End Function

    ''' <summary>
    ''' Quantity-by-goods report: same query and entry format as the cost-by-goods report. Here
    ''' TotalNumber adds up the quantity column, and ranking, bars and pie all use the quantity
    ''' field, so the percents are shares of the total units bought.
    ''' </summary>
    Private Sub Tj_GoodsNumberTen_pre(ByVal p As String, ByVal nMaxDays As Integer)
        Dim DatasetINFO As DataSet

        Dim sSqlCmd As String
        Dim sINFO As String
        Dim p1 As Integer
        Dim TempStr As String
        Dim nLenth As Integer
        Dim OrderArray() As Integer
        Dim f As Decimal
        Dim t As Single
        Dim TotalNumber As Decimal
        Dim Count As Decimal
        Dim TotalPrice As Decimal
        Dim ColorTmp As Color
        Dim sRsString As String
        Dim TmpValue As Decimal
        Dim nPercent As Single
        Dim TotalValue As Decimal
        Dim sSqlCmdUnion As String
        Dim ex As Exception

        TotalNumber = 0
        TotalValue = 0
        ProgressBar1.PerformStep()

        sSqlCmdUnion = GetSqlNunion(p, nMaxDays)
        If sSqlCmdUnion = "" Then
            MY_Pie_Chart_new1_Clear()
            My_Chart_ten1_Clear()
            MySuperDataView1.ClearMydataview()
            myMsgBoxInfo(0, 0, "在" & Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "期间没有进货记录！")
            Exit Sub
        End If

        sSqlCmd = "select sum(InNumber), sum(StockPrice * InNumber), sum(OldPrice * InNumber), GoodName, GoodID, Supplier from (" & sSqlCmdUnion & ") group by GoodName,GoodID,Supplier"

        sINFO = "INFO"
        p1 = 0
        Try
            myArrayList.Clear()
            MySuperDataView1.ClearMydataview()
            DatasetINFO = FIni_DB_Select(sSqlCmd, sINFO)
            If DatasetINFO.Tables(sINFO).Rows.Count > 0 Then
                For p1 = 0 To DatasetINFO.Tables(sINFO).Rows.Count - 1
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(3).ToString.Trim
                    sRsString = TempStr
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(0).ToString.Trim
                    sRsString = sRsString & ":" & TempStr
                    ' The quantity goes into TotalNumber. The cost below is converted too, so a
                    ' non-numeric cost still ends in the Catch even though the converted value is
                    ' not kept.
                    TmpValue = CDec(TempStr)
                    TotalNumber = TotalNumber + TmpValue
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(1).ToString.Trim
                    sRsString = sRsString & ":" & TempStr
                    TmpValue = CDec(TempStr)

                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(2).ToString.Trim
                    sRsString = sRsString & ":" & TempStr
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(5).ToString.Trim
                    sRsString = sRsString & ":" & TempStr

                    myArrayList.Add(sRsString)
                    If p1 < 8 Then
                        ProgressBar1.PerformStep()
                    End If

                Next

            Else
                ' The grid and myArrayList were already cleared before the query. Only the two
                ' charts are reset, and the user is told the month has no purchases.
                DatasetINFO.Clear()
                DatasetINFO.Dispose()
                MY_Pie_Chart_new1_Clear()
                My_Chart_ten1_Clear()
                myMsgBoxInfo(0, 0, "在" & Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "期间没有进货记录！")
                Exit Sub

            End If
            Dim flg As Boolean
            If RadioButton1.Checked Then
                flg = True
            Else
                flg = False
            End If
            ' Ranked by quantity, the second field.
            OrderArray = GetOrderList_GoodsNumber(myArrayList, flg)
            nLenth = myArrayList.Count - 1
            If nLenth > 9 Then
                nLenth = 9
            End If
            For p1 = 0 To nLenth
                With Me.MySuperDataView1
                    .addNewRow = 6
                    .setUnitValue_TextBox(0, p1) = p1 + 1
                    TempStr = MIni_Left(myArrayList.Item(OrderArray(p1)), ":")
                    .setUnitValue_TextBox(3, p1) = TempStr
                    TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                    TempStr = MIni_Left(TempStr, ":")
                    .setUnitValue_TextBox(4, p1) = TempStr
                    TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Left(TempStr, ":")
                    TmpValue = CDec(TempStr)
                    .setUnitValue_TextBox(5, p1) = TmpValue.ToString("F2")

                    TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Left(TempStr, ":")
                    TmpValue = CDec(TempStr)
                    .setUnitValue_TextBox(6, p1) = TmpValue.ToString("F2")

                    TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Right(TempStr, ":")
                    .setUnitValue_TextBox(7, p1) = TempStr

                    .upDateColumnsName(3, "商品名称")
                    .updateHead()
                End With

            Next
            MySuperDataView1.updateHead()
            My_Chart_ten1.ClearName()
            For p1 = 0 To nLenth


                ' Bars and TotalPrice use the second field, the quantity, so the outside slice is
                ' the number of units beyond the tenth entry.
                TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                TempStr = MIni_Left(TempStr, ":")
                TmpValue = CDec(TempStr)
                TotalPrice = TotalPrice + TmpValue

                Select Case p1
                    Case 0 : My_Chart_ten1.setT1 = ToSingle(TmpValue)
                    Case 1 : My_Chart_ten1.setT2 = ToSingle(TmpValue)

                    Case 2 : My_Chart_ten1.setT3 = ToSingle(TmpValue)

                    Case 3 : My_Chart_ten1.setT4 = ToSingle(TmpValue)

                    Case 4 : My_Chart_ten1.setT5 = ToSingle(TmpValue)
                    Case 5 : My_Chart_ten1.setT6 = ToSingle(TmpValue)
                    Case 6 : My_Chart_ten1.setT7 = ToSingle(TmpValue)
                    Case 7 : My_Chart_ten1.setT8 = ToSingle(TmpValue)
                    Case 8 : My_Chart_ten1.setT9 = ToSingle(TmpValue)
                    Case 9 : My_Chart_ten1.setT10 = ToSingle(TmpValue)

                End Select
                TempStr = MIni_Left(myArrayList.Item(OrderArray(p1)), ":")
                My_Chart_ten1.AddName = TempStr


            Next
            If nLenth < 9 Then
                For p1 = nLenth + 1 To 9
                    Select Case p1
                        Case 0 : My_Chart_ten1.setT1 = 0
                        Case 1 : My_Chart_ten1.setT2 = 0
                        Case 2 : My_Chart_ten1.setT3 = 0
                        Case 3 : My_Chart_ten1.setT4 = 0
                        Case 4 : My_Chart_ten1.setT5 = 0
                        Case 5 : My_Chart_ten1.setT6 = 0
                        Case 6 : My_Chart_ten1.setT7 = 0
                        Case 7 : My_Chart_ten1.setT8 = 0
                        Case 8 : My_Chart_ten1.setT9 = 0
                        Case 9 : My_Chart_ten1.setT10 = 0

                    End Select
                    My_Chart_ten1.AddName = "<空>"

                Next

            End If
            My_Chart_ten1.Visible = False
            My_Chart_ten1.Visible = True
            MY_Pie_Chart_new1.ClearList = True
            t = 0
            ' f is units per degree. Quantities 30, 20 and 10 out of 60 give f of about 0.1667,
            ' and the slices sweep about 180, 120 and 60 degrees (50.00%, 33.33%, 16.67%).
            f = TotalNumber / 360
            For p1 = 0 To nLenth
                TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")

                TempStr = MIni_Left(TempStr, ":")
                TmpValue = CDec(TempStr)
                Count = TmpValue / f

                nPercent = CSng(((Count / 360) * 100))
                nPercent = CSng(MIni_GetRoundFlg(CDec(nPercent)))
                ColorTmp = MIni_GetColor(p1)
                MY_Pie_Chart_new1.SetPieChartKey(ColorTmp, t, CSng(Count)) = nPercent.ToString("F2") & "%"
                MySuperDataView1.setUnitValue_TextBox(2, p1) = nPercent.ToString("F2") & "%"
                MySuperDataView1.SetCellColor(1, p1) = ColorTmp


                t = t + CSng(Count)


            Next
            ' p1 is nLenth + 1 after the loop, so the outside slice takes the next colour in
            ' sequence.
            ColorTmp = MIni_GetColor(p1)

            '如果实在不足十个，剩余的是其他所占的百分比

            TmpValue = TotalNumber - TotalPrice

            Count = TmpValue / f
            nPercent = CSng(((Count / 360) * 100))
            nPercent = CSng(MIni_GetRoundFlg(CDec(nPercent)))
            MY_Pie_Chart_new1.SetPieChartKey(ColorTmp, t, CSng(Count)) = nPercent.ToString("F2") & "%"

            Label6.Text = nPercent.ToString("F2") & "%"
            If nPercent = 0 Then
                Label5.BackColor = Color.White
            Else
                Label5.BackColor = ColorTmp
            End If

            With MY_Pie_Chart_new1
                .Visible = False
                .Visible = True
            End With
            DatasetINFO.Clear()
            DatasetINFO.Dispose()
        Catch ex
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try

    End Sub
    ''' <summary>
    ''' Cost-by-type report: groups the union by TypeName only, ranks the types by cost sum, and
    ''' renames the name column for types. A type group has no single supplier, so the fifth field
    ''' is stored empty and grid column 7 gets blanks.
    ''' </summary>
    Private Sub Tj_GoodsTypeTen_pre(ByVal p As String, ByVal nMaxDays As Integer)
        Dim DatasetINFO As DataSet

        Dim sSqlCmd As String
        Dim sINFO As String
        Dim p1 As Integer

        Dim TempStr As String
        Dim nLenth As Integer
        Dim OrderArray() As Integer
        Dim f As Decimal
        Dim t As Single
        Dim TotalNumber As Decimal
        Dim Count As Decimal
        Dim TotalPrice As Decimal
        Dim ColorTmp As Color
        Dim sRsString As String
        Dim TmpValue As Decimal
        Dim nPercent As Single
        Dim TotalValue As Decimal
        Dim sSqlCmdUnion As String
        Dim ex As Exception
        TotalNumber = 0
        TotalValue = 0
        ProgressBar1.PerformStep()
        sSqlCmdUnion = GetSqlNunion(p, nMaxDays)
        If sSqlCmdUnion = "" Then
            MY_Pie_Chart_new1_Clear()
            My_Chart_ten1_Clear()
            MySuperDataView1.ClearMydataview()
            myMsgBoxInfo(0, 0, "在" & Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "期间没有进货记录！")
            Exit Sub
        End If
        ' Result columns are 0 quantity, 1 cost, 2 OldPrice value and 3 TypeName; this query has
        ' no column 5.
        sSqlCmd = "select sum(InNumber), sum(StockPrice * InNumber), sum(OldPrice * InNumber), TypeName  from (" & sSqlCmdUnion & ") group by TypeName "
        sINFO = "INFO"
        p1 = 0
        Try
            myArrayList.Clear()
            MySuperDataView1.ClearMydataview()
            DatasetINFO = FIni_DB_Select(sSqlCmd, sINFO)
            If DatasetINFO.Tables(sINFO).Rows.Count > 0 Then
                For p1 = 0 To DatasetINFO.Tables(sINFO).Rows.Count - 1
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(3).ToString.Trim
                    sRsString = TempStr
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(0).ToString.Trim
                    sRsString = sRsString & ":" & TempStr
                    ' The quantity is converted only as a numeric check; TotalNumber takes the
                    ' cost from column 1.
                    TmpValue = CDec(TempStr)
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(1).ToString.Trim
                    sRsString = sRsString & ":" & TempStr
                    TmpValue = CDec(TempStr)
                    TotalNumber = TotalNumber + TmpValue
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(2).ToString.Trim
                    sRsString = sRsString & ":" & TempStr
                    ' The empty fifth field keeps five colon-separated parts, so the field
                    ' positions used by GetOrderList and the read-backs stay the same as in the
                    ' goods reports.
                    TempStr = ""
                    sRsString = sRsString & ":" & TempStr


                    myArrayList.Add(sRsString)
                    If p1 < 8 Then
                        ProgressBar1.PerformStep()
                    End If

                Next

            Else
                DatasetINFO.Clear()
                DatasetINFO.Dispose()
                MY_Pie_Chart_new1_Clear()
                My_Chart_ten1_Clear()
                myMsgBoxInfo(0, 0, "在" & Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "期间没有进货记录！")
                Exit Sub

            End If
            Dim flg As Boolean
            If RadioButton1.Checked Then
                flg = True
            Else
                flg = False
            End If
            ' Ranked by cost, the third field, through GetOrderList.
            OrderArray = GetOrderList(myArrayList, flg)
            nLenth = myArrayList.Count - 1
            If nLenth > 9 Then
                nLenth = 9
            End If
            For p1 = 0 To nLenth
                With Me.MySuperDataView1
                    .addNewRow = 6
                    .setUnitValue_TextBox(0, p1) = p1 + 1
                    TempStr = MIni_Left(myArrayList.Item(OrderArray(p1)), ":")
                    .setUnitValue_TextBox(3, p1) = TempStr
                    TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                    TempStr = MIni_Left(TempStr, ":")
                    .setUnitValue_TextBox(4, p1) = TempStr
                    TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Left(TempStr, ":")
                    TmpValue = CDec(TempStr)
                    .setUnitValue_TextBox(5, p1) = TmpValue.ToString("F2")

                    TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Left(TempStr, ":")
                    TmpValue = CDec(TempStr)
                    .setUnitValue_TextBox(6, p1) = TmpValue.ToString("F2")

                    TempStr = "   "
                    .setUnitValue_TextBox(7, p1) = TempStr

                    .upDateColumnsName(3, "类型名")
                    .updateHead()
                End With

            Next
            MySuperDataView1.updateHead()
            My_Chart_ten1.ClearName()
            ' Bars and TotalPrice use the cost field, matching the cost total in TotalNumber.
            For p1 = 0 To nLenth
                TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                TempStr = MIni_Right(TempStr, ":")
                TempStr = MIni_Left(TempStr, ":")
                TmpValue = CDec(TempStr)
                TotalPrice = TotalPrice + TmpValue

                Select Case p1
                    Case 0 : My_Chart_ten1.setT1 = ToSingle(TmpValue)
                    Case 1 : My_Chart_ten1.setT2 = ToSingle(TmpValue)
                    Case 2 : My_Chart_ten1.setT3 = ToSingle(TmpValue)
                    Case 3 : My_Chart_ten1.setT4 = ToSingle(TmpValue)
                    Case 4 : My_Chart_ten1.setT5 = ToSingle(TmpValue)
                    Case 5 : My_Chart_ten1.setT6 = ToSingle(TmpValue)
                    Case 6 : My_Chart_ten1.setT7 = ToSingle(TmpValue)
                    Case 7 : My_Chart_ten1.setT8 = ToSingle(TmpValue)
                    Case 8 : My_Chart_ten1.setT9 = ToSingle(TmpValue)
                    Case 9 : My_Chart_ten1.setT10 = ToSingle(TmpValue)

                End Select
                TempStr = MIni_Left(myArrayList.Item(OrderArray(p1)), ":")
                My_Chart_ten1.AddName = TempStr


            Next
            If nLenth < 9 Then
                For p1 = nLenth + 1 To 9
                    Select Case p1
                        Case 0 : My_Chart_ten1.setT1 = 0
                        Case 1 : My_Chart_ten1.setT2 = 0
                        Case 2 : My_Chart_ten1.setT3 = 0
                        Case 3 : My_Chart_ten1.setT4 = 0
                        Case 4 : My_Chart_ten1.setT5 = 0
                        Case 5 : My_Chart_ten1.setT6 = 0
                        Case 6 : My_Chart_ten1.setT7 = 0
                        Case 7 : My_Chart_ten1.setT8 = 0
                        Case 8 : My_Chart_ten1.setT9 = 0
                        Case 9 : My_Chart_ten1.setT10 = 0

                    End Select
                    My_Chart_ten1.AddName = "<空>"

                Next

            End If
            My_Chart_ten1.Visible = False
            My_Chart_ten1.Visible = True
            MY_Pie_Chart_new1.ClearList = True
            t = 0
            ' Slices are each type's share of the total cost, using the same degrees-per-unit
            ' scaling as the goods report.
            f = TotalNumber / 360
            For p1 = 0 To nLenth
                TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                TempStr = MIni_Right(TempStr, ":")
                TempStr = MIni_Left(TempStr, ":")
                TmpValue = CDec(TempStr)
                Count = TmpValue / f
                nPercent = CSng(((Count / 360) * 100))
                nPercent = CSng(MIni_GetRoundFlg(CDec(nPercent)))
                ColorTmp = MIni_GetColor(p1)
                MY_Pie_Chart_new1.SetPieChartKey(ColorTmp, t, CSng(Count)) = nPercent.ToString("F2") & "%"
                MySuperDataView1.setUnitValue_TextBox(2, p1) = nPercent.ToString("F2") & "%"
                MySuperDataView1.SetCellColor(1, p1) = ColorTmp


                t = t + CSng(Count)

            Next
            ColorTmp = MIni_GetColor(p1)

            '如果实在不足十个，剩余的是其他所占的百分比

            TmpValue = TotalNumber - TotalPrice

            Count = TmpValue / f
            nPercent = CSng(((Count / 360) * 100))
            nPercent = CSng(MIni_GetRoundFlg(CDec(nPercent)))
            MY_Pie_Chart_new1.SetPieChartKey(ColorTmp, t, CSng(Count)) = nPercent.ToString("F2") & "%"

            Label6.Text = nPercent.ToString("F2") & "%"
            If nPercent = 0 Then
                Label5.BackColor = Color.White
            Else
                Label5.BackColor = ColorTmp
            End If
            With MY_Pie_Chart_new1
                .Visible = False
                .Visible = True
            End With
            DatasetINFO.Clear()
            DatasetINFO.Dispose()
        Catch ex
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try

    End Sub

    ''' <summary>
    ''' Quantity-by-type report: groups by TypeName like the cost-by-type report. TotalNumber, the
    ''' ranking through GetOrderList_GoodsNumber, the bars and the pie all use the quantity field,
    ''' and the fifth field is a single space.
    ''' </summary>
    Private Sub Tj_EmployeeTypeNumberTen_pre(ByVal p As String, ByVal nMaxDays As Integer)
        Dim DatasetINFO As DataSet

        Dim sSqlCmd As String
        Dim sINFO As String
        Dim p1 As Integer
        Dim TempStr As String
        Dim nLenth As Integer
        Dim OrderArray() As Integer
        Dim f As Decimal
        Dim t As Single
        Dim TotalNumber As Decimal
        Dim Count As Decimal
        Dim TotalPrice As Decimal
        Dim ColorTmp As Color
        Dim sRsString As String
        Dim TmpValue As Decimal
        Dim nPercent As Single
        Dim TotalValue As Decimal
        Dim sSqlCmdUnion As String
        Dim ex As Exception
        TotalNumber = 0
        TotalValue = 0
        ProgressBar1.PerformStep()
        sSqlCmdUnion = GetSqlNunion(p, nMaxDays)
        If sSqlCmdUnion = "" Then
            MY_Pie_Chart_new1_Clear()
            My_Chart_ten1_Clear()
            MySuperDataView1.ClearMydataview()
            myMsgBoxInfo(0, 0, "在" & Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "期间没有进货记录！")
            Exit Sub
        End If
        sSqlCmd = "select sum(InNumber), sum(StockPrice * InNumber), sum(OldPrice * InNumber), TypeName  from (" & sSqlCmdUnion & ") group by TypeName "
        sINFO = "INFO"
        p1 = 0
        Try
            myArrayList.Clear()
            MySuperDataView1.ClearMydataview()
            DatasetINFO = FIni_DB_Select(sSqlCmd, sINFO)
            If DatasetINFO.Tables(sINFO).Rows.Count > 0 Then
                For p1 = 0 To DatasetINFO.Tables(sINFO).Rows.Count - 1
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(3).ToString.Trim
                    sRsString = TempStr
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(0).ToString.Trim
                    sRsString = sRsString & ":" & TempStr
                    ' The quantity goes into TotalNumber; the cost conversion that follows only
                    ' checks that the value is numeric.
                    TmpValue = CDec(TempStr)
                    TotalNumber = TotalNumber + TmpValue
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(1).ToString.Trim
                    sRsString = sRsString & ":" & TempStr
                    TmpValue = CDec(TempStr)
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(2).ToString.Trim
                    sRsString = sRsString & ":" & TempStr
                    TempStr = " "
                    sRsString = sRsString & ":" & TempStr

                    myArrayList.Add(sRsString)
                    If p1 < 8 Then
                        ProgressBar1.PerformStep()
                    End If

                Next

            Else
                DatasetINFO.Clear()
                DatasetINFO.Dispose()
                MY_Pie_Chart_new1_Clear()
                My_Chart_ten1_Clear()
                myMsgBoxInfo(0, 0, "在" & Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "期间没有进货记录！")
                Exit Sub

            End If
            Dim flg As Boolean
            If RadioButton1.Checked Then
                flg = True
            Else
                flg = False
            End If
            ' Ranked by quantity, matching the quantity total.
            OrderArray = GetOrderList_GoodsNumber(myArrayList, flg)
            nLenth = myArrayList.Count - 1
            If nLenth > 9 Then
                nLenth = 9
            End If
            For p1 = 0 To nLenth
                With Me.MySuperDataView1
                    .addNewRow = 6
                    .setUnitValue_TextBox(0, p1) = p1 + 1
                    TempStr = MIni_Left(myArrayList.Item(OrderArray(p1)), ":")
                    .setUnitValue_TextBox(3, p1) = TempStr
                    TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                    TempStr = MIni_Left(TempStr, ":")
                    .setUnitValue_TextBox(4, p1) = TempStr
                    TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Left(TempStr, ":")
                    TmpValue = CDec(TempStr)
                    .setUnitValue_TextBox(5, p1) = TmpValue.ToString("F2")

                    TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Left(TempStr, ":")
                    TmpValue = CDec(TempStr)
                    .setUnitValue_TextBox(6, p1) = TmpValue.ToString("F2")

                    TempStr = " "
                    .setUnitValue_TextBox(7, p1) = TempStr

                    .upDateColumnsName(3, "类型名")
                    .updateHead()
                End With

            Next
            MySuperDataView1.updateHead()
            My_Chart_ten1.ClearName()
            For p1 = 0 To nLenth


                ' The second field, quantity, feeds both the bars and TotalPrice.
                TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                TempStr = MIni_Left(TempStr, ":")
                TmpValue = CDec(TempStr)
                TotalPrice = TotalPrice + TmpValue

                Select Case p1
                    Case 0 : My_Chart_ten1.setT1 = ToSingle(TmpValue)
                    Case 1 : My_Chart_ten1.setT2 = ToSingle(TmpValue)
                    Case 2 : My_Chart_ten1.setT3 = ToSingle(TmpValue)
                    Case 3 : My_Chart_ten1.setT4 = ToSingle(TmpValue)
                    Case 4 : My_Chart_ten1.setT5 = ToSingle(TmpValue)
                    Case 5 : My_Chart_ten1.setT6 = ToSingle(TmpValue)
                    Case 6 : My_Chart_ten1.setT7 = ToSingle(TmpValue)
                    Case 7 : My_Chart_ten1.setT8 = ToSingle(TmpValue)
                    Case 8 : My_Chart_ten1.setT9 = ToSingle(TmpValue)
                    Case 9 : My_Chart_ten1.setT10 = ToSingle(TmpValue)

                End Select
                TempStr = MIni_Left(myArrayList.Item(OrderArray(p1)), ":")
                My_Chart_ten1.AddName = TempStr


            Next
            If nLenth < 9 Then
                For p1 = nLenth + 1 To 9
                    Select Case p1
                        Case 0 : My_Chart_ten1.setT1 = 0
                        Case 1 : My_Chart_ten1.setT2 = 0
                        Case 2 : My_Chart_ten1.setT3 = 0
                        Case 3 : My_Chart_ten1.setT4 = 0
                        Case 4 : My_Chart_ten1.setT5 = 0
                        Case 5 : My_Chart_ten1.setT6 = 0
                        Case 6 : My_Chart_ten1.setT7 = 0
                        Case 7 : My_Chart_ten1.setT8 = 0
                        Case 8 : My_Chart_ten1.setT9 = 0
                        Case 9 : My_Chart_ten1.setT10 = 0

                    End Select
                    My_Chart_ten1.AddName = "<空>"

                Next

            End If
            My_Chart_ten1.Visible = False
            My_Chart_ten1.Visible = True
            MY_Pie_Chart_new1.ClearList = True
            t = 0
            ' Units per degree, as in the quantity-by-goods report.
            f = TotalNumber / 360
            For p1 = 0 To nLenth
                TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")

                TempStr = MIni_Left(TempStr, ":")
                TmpValue = CDec(TempStr)
                Count = TmpValue / f

                nPercent = CSng(((Count / 360) * 100))
                nPercent = CSng(MIni_GetRoundFlg(CDec(nPercent)))
                ColorTmp = MIni_GetColor(p1)
                MY_Pie_Chart_new1.SetPieChartKey(ColorTmp, t, CSng(Count)) = nPercent.ToString("F2") & "%"
                MySuperDataView1.setUnitValue_TextBox(2, p1) = nPercent.ToString("F2") & "%"
                MySuperDataView1.SetCellColor(1, p1) = ColorTmp


                t = t + CSng(Count)


            Next
            ColorTmp = MIni_GetColor(p1)

            '如果实在不足十个，剩余的是其他所占的百分比

            TmpValue = TotalNumber - TotalPrice

            Count = TmpValue / f
            nPercent = CSng(((Count / 360) * 100))
            nPercent = CSng(MIni_GetRoundFlg(CDec(nPercent)))
            MY_Pie_Chart_new1.SetPieChartKey(ColorTmp, t, CSng(Count)) = nPercent.ToString("F2") & "%"

            Label6.Text = nPercent.ToString("F2") & "%"
            If nPercent = 0 Then
                Label5.BackColor = Color.White
            Else
                Label5.BackColor = ColorTmp
            End If

            With MY_Pie_Chart_new1
                .Visible = False
                .Visible = True
            End With
            DatasetINFO.Clear()
            DatasetINFO.Dispose()
        Catch ex
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try

    End Sub

    ''' <summary>
    ''' Cost-by-supplier report: groups by Supplier, ranks the suppliers by cost sum, and renames
    ''' the name column for suppliers. The supplier name is also stored as the fifth field, so grid
    ''' column 7 repeats it.
    ''' </summary>
    Private Sub Tj_EmployeePPTen_pre(ByVal p As String, ByVal nMaxDays As Integer)
        Dim DatasetINFO As DataSet

        Dim sSqlCmd As String
        Dim sINFO As String
        Dim p1 As Integer

        Dim TempStr As String
        Dim nLenth As Integer
        Dim OrderArray() As Integer
        Dim f As Decimal
        Dim t As Single
        Dim TotalNumber As Decimal
        Dim Count As Decimal
        Dim TotalPrice As Decimal
        Dim ColorTmp As Color
        Dim sRsString As String
        Dim TmpValue As Decimal
        Dim nPercent As Single
        Dim TotalValue As Decimal
        Dim sSqlCmdUnion As String
        Dim ex As Exception
        TotalNumber = 0
        TotalValue = 0
        ProgressBar1.PerformStep()
        sSqlCmdUnion = GetSqlNunion(p, nMaxDays)
        If sSqlCmdUnion = "" Then
            MY_Pie_Chart_new1_Clear()
            My_Chart_ten1_Clear()
            MySuperDataView1.ClearMydataview()
            myMsgBoxInfo(0, 0, "在" & Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "期间没有进货记录！")
            Exit Sub
        End If
        ' Result columns are 0 quantity, 1 cost, 2 OldPrice value and 3 Supplier.
        sSqlCmd = "select sum(InNumber), sum(StockPrice * InNumber), sum(OldPrice * InNumber), Supplier from (" & sSqlCmdUnion & ") group by Supplier"

        sINFO = "INFO"
        p1 = 0
        Try
            myArrayList.Clear()
            MySuperDataView1.ClearMydataview()
            DatasetINFO = FIni_DB_Select(sSqlCmd, sINFO)
            If DatasetINFO.Tables(sINFO).Rows.Count > 0 Then
                For p1 = 0 To DatasetINFO.Tables(sINFO).Rows.Count - 1
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(3).ToString.Trim
                    sRsString = TempStr
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(0).ToString.Trim
                    sRsString = sRsString & ":" & TempStr
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(1).ToString.Trim
                    sRsString = sRsString & ":" & TempStr
                    TmpValue = CDec(TempStr)
                    TotalNumber = TotalNumber + TmpValue
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(2).ToString.Trim
                    sRsString = sRsString & ":" & TempStr
                    ' Column 3 is read again here, so the fifth field duplicates the first.
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(3).ToString.Trim
                    sRsString = sRsString & ":" & TempStr
                    myArrayList.Add(sRsString)
                    If p1 < 8 Then
                        ProgressBar1.PerformStep()
                    End If

                Next

            Else
                DatasetINFO.Clear()
                DatasetINFO.Dispose()
                MY_Pie_Chart_new1_Clear()
                My_Chart_ten1_Clear()
                myMsgBoxInfo(0, 0, "在" & Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "期间没有进货记录！")
                Exit Sub

            End If
            Dim flg As Boolean
            If RadioButton1.Checked Then
                flg = True
            Else
                flg = False
            End If
            ' Ranked by cost through GetOrderList, matching the cost total.
            OrderArray = GetOrderList(myArrayList, flg)
            nLenth = myArrayList.Count - 1
            If nLenth > 9 Then
                nLenth = 9
            End If
            For p1 = 0 To nLenth
                With Me.MySuperDataView1
                    .addNewRow = 6
                    .setUnitValue_TextBox(0, p1) = p1 + 1
                    TempStr = MIni_Left(myArrayList.Item(OrderArray(p1)), ":")
                    .setUnitValue_TextBox(3, p1) = TempStr
                    TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                    TempStr = MIni_Left(TempStr, ":")
                    .setUnitValue_TextBox(4, p1) = TempStr
                    TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Left(TempStr, ":")
                    TmpValue = CDec(TempStr)
                    .setUnitValue_TextBox(5, p1) = TmpValue.ToString("F2")

                    TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Left(TempStr, ":")
                    TmpValue = CDec(TempStr)
                    .setUnitValue_TextBox(6, p1) = TmpValue.ToString("F2")

                    TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Right(TempStr, ":")
                    .setUnitValue_TextBox(7, p1) = TempStr

                    .upDateColumnsName(3, "供货商名")
                    .updateHead()
                End With

            Next
            MySuperDataView1.updateHead()
            My_Chart_ten1.ClearName()
            For p1 = 0 To nLenth


                TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                TempStr = MIni_Right(TempStr, ":")
                TempStr = MIni_Left(TempStr, ":")
                TmpValue = CDec(TempStr)
                TotalPrice = TotalPrice + TmpValue

                Select Case p1
                    Case 0 : My_Chart_ten1.setT1 = ToSingle(TmpValue)
                    Case 1 : My_Chart_ten1.setT2 = ToSingle(TmpValue)

                    Case 2 : My_Chart_ten1.setT3 = ToSingle(TmpValue)

                    Case 3 : My_Chart_ten1.setT4 = ToSingle(TmpValue)

                    Case 4 : My_Chart_ten1.setT5 = ToSingle(TmpValue)
                    Case 5 : My_Chart_ten1.setT6 = ToSingle(TmpValue)
                    Case 6 : My_Chart_ten1.setT7 = ToSingle(TmpValue)
                    Case 7 : My_Chart_ten1.setT8 = ToSingle(TmpValue)
                    Case 8 : My_Chart_ten1.setT9 = ToSingle(TmpValue)
                    Case 9 : My_Chart_ten1.setT10 = ToSingle(TmpValue)

                End Select
                TempStr = MIni_Left(myArrayList.Item(OrderArray(p1)), ":")
                My_Chart_ten1.AddName = TempStr


            Next
            If nLenth < 9 Then
                For p1 = nLenth + 1 To 9
                    Select Case p1
                        Case 0 : My_Chart_ten1.setT1 = 0
                        Case 1 : My_Chart_ten1.setT2 = 0
                        Case 2 : My_Chart_ten1.setT3 = 0
                        Case 3 : My_Chart_ten1.setT4 = 0
                        Case 4 : My_Chart_ten1.setT5 = 0
                        Case 5 : My_Chart_ten1.setT6 = 0
                        Case 6 : My_Chart_ten1.setT7 = 0
                        Case 7 : My_Chart_ten1.setT8 = 0
                        Case 8 : My_Chart_ten1.setT9 = 0
                        Case 9 : My_Chart_ten1.setT10 = 0

                    End Select
                    My_Chart_ten1.AddName = "<空>"

                Next

            End If
            My_Chart_ten1.Visible = False
            My_Chart_ten1.Visible = True
            MY_Pie_Chart_new1.ClearList = True
            t = 0
            ' Each slice is a supplier's share of the total cost.
            f = TotalNumber / 360
            For p1 = 0 To nLenth
                TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                TempStr = MIni_Right(TempStr, ":")
                TempStr = MIni_Left(TempStr, ":")
                TmpValue = CDec(TempStr)
                Count = TmpValue / f
                nPercent = CSng(((Count / 360) * 100))
                nPercent = CSng(MIni_GetRoundFlg(CDec(nPercent)))
                ColorTmp = MIni_GetColor(p1)
                MY_Pie_Chart_new1.SetPieChartKey(ColorTmp, t, CSng(Count)) = nPercent.ToString("F2") & "%"
                MySuperDataView1.setUnitValue_TextBox(2, p1) = nPercent.ToString("F2") & "%"
                MySuperDataView1.SetCellColor(1, p1) = ColorTmp


                t = t + CSng(Count)

            Next
            ColorTmp = MIni_GetColor(p1)

            '如果实在不足十个，剩余的是其他所占的百分比

            TmpValue = TotalNumber - TotalPrice

            Count = TmpValue / f
            nPercent = CSng(((Count / 360) * 100))
            nPercent = CSng(MIni_GetRoundFlg(CDec(nPercent)))
            MY_Pie_Chart_new1.SetPieChartKey(ColorTmp, t, CSng(Count)) = nPercent.ToString("F2") & "%"

            Label6.Text = nPercent.ToString("F2") & "%"
            If nPercent = 0 Then
                Label5.BackColor = Color.White
            Else
                Label5.BackColor = ColorTmp
            End If
            With MY_Pie_Chart_new1
                .Visible = False
                .Visible = True
            End With
            DatasetINFO.Clear()
            DatasetINFO.Dispose()
        Catch ex
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try

    End Sub
    ''' <summary>
    ''' Quantity-by-supplier report: same Supplier grouping and entry format as the cost-by-supplier
    ''' report, but the totals, ranking, bars and pie follow the quantity field.
    ''' </summary>
    Private Sub Tj_EmployeePPNumberTen_pre(ByVal p As String, ByVal nMaxDays As Integer)
        Dim DatasetINFO As DataSet

        Dim sSqlCmd As String
        Dim sINFO As String
        Dim p1 As Integer

        Dim TempStr As String
        Dim nLenth As Integer
        Dim OrderArray() As Integer
        Dim f As Decimal
        Dim t As Single
        Dim TotalNumber As Decimal
        Dim Count As Decimal
        Dim TotalPrice As Decimal
        Dim ColorTmp As Color
        Dim sRsString As String
        Dim TmpValue As Decimal
        Dim nPercent As Single
        Dim TotalValue As Decimal
        Dim sSqlCmdUnion As String
        Dim ex As Exception
        TotalNumber = 0
        TotalValue = 0
        ProgressBar1.PerformStep()
        sSqlCmdUnion = GetSqlNunion(p, nMaxDays)
        If sSqlCmdUnion = "" Then
            MY_Pie_Chart_new1_Clear()
            My_Chart_ten1_Clear()
            MySuperDataView1.ClearMydataview()
            myMsgBoxInfo(0, 0, "在" & Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "期间没有进货记录！")
            Exit Sub
        End If
        ' Same result columns as the cost-by-supplier query: 0 quantity, 1 cost, 2 OldPrice value
        ' and 3 supplier.
        sSqlCmd = "select sum(InNumber), sum(StockPrice * InNumber), sum(OldPrice * InNumber), supplier  from (" + sSqlCmdUnion + ") group by supplier "
        sINFO = "INFO"
        p1 = 0
        Try
            myArrayList.Clear()
            MySuperDataView1.ClearMydataview()
            DatasetINFO = FIni_DB_Select(sSqlCmd, sINFO)
            If DatasetINFO.Tables(sINFO).Rows.Count > 0 Then
                For p1 = 0 To DatasetINFO.Tables(sINFO).Rows.Count - 1
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(3).ToString.Trim


                    sRsString = TempStr
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(0).ToString.Trim
                    sRsString = sRsString & ":" & TempStr

                    ' The quantity goes into TotalNumber; the cost conversion below only checks
                    ' that the value is numeric.
                    TmpValue = CDec(TempStr)
                    TotalNumber = TotalNumber + TmpValue
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(1).ToString.Trim
                    sRsString = sRsString & ":" & TempStr
                    TmpValue = CDec(TempStr)

                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(2).ToString.Trim
                    sRsString = sRsString & ":" & TempStr
                    TempStr = DatasetINFO.Tables(sINFO).Rows(p1)(3).ToString.Trim
                    sRsString = sRsString & ":" & TempStr

                    myArrayList.Add(sRsString)
                    If p1 < 8 Then
                        ProgressBar1.PerformStep()
                    End If

                Next

            Else
                DatasetINFO.Clear()
                DatasetINFO.Dispose()
                MY_Pie_Chart_new1_Clear()
                My_Chart_ten1_Clear()
                myMsgBoxInfo(0, 0, "在" & Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "期间没有进货记录！")
                Exit Sub

            End If
            Dim flg As Boolean
            If RadioButton1.Checked Then
                flg = True
            Else
                flg = False
            End If
            ' Ranked by quantity through GetOrderList_GoodsNumber.
            OrderArray = GetOrderList_GoodsNumber(myArrayList, flg)
            nLenth = myArrayList.Count - 1
            If nLenth > 9 Then
                nLenth = 9
            End If
            For p1 = 0 To nLenth
                With Me.MySuperDataView1
                    .addNewRow = 6
                    .setUnitValue_TextBox(0, p1) = p1 + 1
                    TempStr = MIni_Left(myArrayList.Item(OrderArray(p1)), ":")
                    .setUnitValue_TextBox(3, p1) = TempStr
                    TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                    TempStr = MIni_Left(TempStr, ":")
                    .setUnitValue_TextBox(4, p1) = TempStr
                    TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Left(TempStr, ":")
                    TmpValue = CDec(TempStr)
                    .setUnitValue_TextBox(5, p1) = TmpValue.ToString("F2")

                    TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Left(TempStr, ":")
                    TmpValue = CDec(TempStr)
                    .setUnitValue_TextBox(6, p1) = TmpValue.ToString("F2")

                    TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Right(TempStr, ":")
                    TempStr = MIni_Right(TempStr, ":")
                    .setUnitValue_TextBox(7, p1) = TempStr

                    .upDateColumnsName(3, "供货商名")
                    .updateHead()
                End With
            Next
            MySuperDataView1.updateHead()
            My_Chart_ten1.ClearName()
            For p1 = 0 To nLenth
                TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                TempStr = MIni_Left(TempStr, ":")
                TmpValue = CDec(TempStr)

                TotalPrice = TotalPrice + TmpValue

                Select Case p1
                    Case 0 : My_Chart_ten1.setT1 = ToSingle(TmpValue)
                    Case 1 : My_Chart_ten1.setT2 = ToSingle(TmpValue)
                    Case 2 : My_Chart_ten1.setT3 = ToSingle(TmpValue)
                    Case 3 : My_Chart_ten1.setT4 = ToSingle(TmpValue)
                    Case 4 : My_Chart_ten1.setT5 = ToSingle(TmpValue)
                    Case 5 : My_Chart_ten1.setT6 = ToSingle(TmpValue)
                    Case 6 : My_Chart_ten1.setT7 = ToSingle(TmpValue)
                    Case 7 : My_Chart_ten1.setT8 = ToSingle(TmpValue)
                    Case 8 : My_Chart_ten1.setT9 = ToSingle(TmpValue)
                    Case 9 : My_Chart_ten1.setT10 = ToSingle(TmpValue)

                End Select
                TempStr = MIni_Left(myArrayList.Item(OrderArray(p1)), ":")
                My_Chart_ten1.AddName = TempStr


            Next
            If nLenth < 9 Then
                For p1 = nLenth + 1 To 9
                    Select Case p1
                        Case 0 : My_Chart_ten1.setT1 = 0
                        Case 1 : My_Chart_ten1.setT2 = 0
                        Case 2 : My_Chart_ten1.setT3 = 0
                        Case 3 : My_Chart_ten1.setT4 = 0
                        Case 4 : My_Chart_ten1.setT5 = 0
                        Case 5 : My_Chart_ten1.setT6 = 0
                        Case 6 : My_Chart_ten1.setT7 = 0
                        Case 7 : My_Chart_ten1.setT8 = 0
                        Case 8 : My_Chart_ten1.setT9 = 0
                        Case 9 : My_Chart_ten1.setT10 = 0

                    End Select
                    My_Chart_ten1.AddName = "<空>"

                Next

            End If
            My_Chart_ten1.Visible = False
            My_Chart_ten1.Visible = True
            MY_Pie_Chart_new1.ClearList = True
            t = 0
            ' Units per degree; each slice is a supplier's share of all units bought in the month.
            f = TotalNumber / 360
            For p1 = 0 To nLenth
                TempStr = MIni_Right(myArrayList.Item(OrderArray(p1)), ":")
                TempStr = MIni_Left(TempStr, ":")
                TmpValue = CDec(TempStr)
                Count = TmpValue / f
                nPercent = CSng(((Count / 360) * 100))
                nPercent = CSng(MIni_GetRoundFlg(CDec(nPercent)))
                ColorTmp = MIni_GetColor(p1)
                MY_Pie_Chart_new1.SetPieChartKey(ColorTmp, t, CSng(Count)) = nPercent.ToString("F2") & "%"
                MySuperDataView1.setUnitValue_TextBox(2, p1) = nPercent.ToString("F2") & "%"
                MySuperDataView1.SetCellColor(1, p1) = ColorTmp


                t = t + CSng(Count)


            Next
            ColorTmp = MIni_GetColor(p1)

            '如果实在不足十个，剩余的是其他所占的百分比

            TmpValue = TotalNumber - TotalPrice

            Count = TmpValue / f
            nPercent = CSng(((Count / 360) * 100))
            nPercent = CSng(MIni_GetRoundFlg(CDec(nPercent)))
            MY_Pie_Chart_new1.SetPieChartKey(ColorTmp, t, CSng(Count)) = nPercent.ToString("F2") & "%"

            Label6.Text = nPercent.ToString("F2") & "%"
            If nPercent = 0 Then
                Label5.BackColor = Color.White
            Else
                Label5.BackColor = ColorTmp
            End If

            With MY_Pie_Chart_new1
                .Visible = False
                .Visible = True
            End With
            DatasetINFO.Clear()
            DatasetINFO.Dispose()
        Catch ex
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try

    End Sub
    ''' <summary>
    ''' Reruns a report for the picked month. The progress bar is reset and shown, the combo's exact
    ''' text chooses one of six methods, and the bar is hidden again once the method returns. Text
    ''' that matches no Case runs nothing, so each Case string must stay identical to the item added
    ''' in Load.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim nDays As Integer
        Dim sDate As String
        Dim sTypeSelect As String
        ProgressBar1.Value = 0
        ProgressBar1.Visible = True
        sDate = DateTimePicker1.Value.ToString("yyyyMM")
        sTypeSelect = ComboBox2.Text.Trim
        ' Days in the picked month, passed on as the last day of the query range.
        nDays = DateTime.DaysInMonth(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month)

        Select Case sTypeSelect
            Case "按商品成本金额统计"
                Tj_GoodsTen_pre(sDate, nDays)
            Case "按商品数量统计"
                Tj_GoodsNumberTen_pre(sDate, nDays)
            Case "按类型成本金额统计"
                Tj_GoodsTypeTen_pre(sDate, nDays)
            Case "按类型数量统计"
                Tj_EmployeeTypeNumberTen_pre(sDate, nDays)
            Case "按供货商成本金额统计"
                Tj_EmployeePPTen_pre(sDate, nDays)
            Case "按供货商数量统计"
                Tj_EmployeePPNumberTen_pre(sDate, nDays)
        End Select
        ProgressBar1.Visible = False
    End Sub

    ''' <summary>
    ''' Passes the key "JHTJ_LIST" to FIni_SelectForm, which decides what that key opens.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Call FIni_SelectForm("JHTJ_LIST")
    End Sub

    ''' <summary>
    ''' Exports the grid to a spreadsheet through the WEXCEL helpers: a title in row 1, the eight
    ''' header texts in row 2, then one grid row per sheet row from row 3. The grid's 0-based row
    ''' and column indices are shifted to 1-based sheet positions, so grid cell (0, 0) goes to row
    ''' 3, column 1.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim i As Integer
        Dim j As Integer
        Dim tmpString As String
        Dim sChinese As String

        ' A grid that reports one row or fewer is not exported at all.
        If MySuperDataView1.GetRowsNumber <= 1 Then
            Exit Sub
        End If
        ' The sheet title combines the report name from ComboBox2 with the sort direction chosen
        ' by RadioButton1.
        If RadioButton1.Checked Then
            sChinese = "前十名"
        Else
            sChinese = "后十名"
        End If

        Call WEXCEL_Name(1, 8, ComboBox2.Text.Trim & " 进货" & sChinese)
        ' These headers repeat the grid's column names from Load in the same order, because the
        ' cells below are written by column index.
        Call WEXCEL_WriteHead(2, 1, "序号")
        Call WEXCEL_WriteHead(2, 2, "色")
        Call WEXCEL_WriteHead(2, 3, "百分比")
        Call WEXCEL_WriteHead(2, 4, "名称")
        Call WEXCEL_WriteHead(2, 5, "进货数量")
        Call WEXCEL_WriteHead(2, 6, "进货价格")
        Call WEXCEL_WriteHead(2, 7, "铭牌价格")
        Call WEXCEL_WriteHead(2, 8, "供货商")

        i = 0
        j = 1

        For i = 0 To MySuperDataView1.GetRowsNumber - 1
            For j = 0 To 7

                ' A cell that is DBNull or Nothing becomes an empty string; every other value is
                ' written as its trimmed text.
                If IsDBNull(MySuperDataView1.setUnitValue_TextBox(j, i)) Or MySuperDataView1.setUnitValue_TextBox(j, i) = Nothing Then
                    tmpString = ""
                Else
                    tmpString = MySuperDataView1.setUnitValue_TextBox(j, i).ToString.Trim
                End If

                Call WEXCEL_Write(i + 3, j + 1, tmpString)

            Next
        Next

        Call WEXCEL_Close()
    End Sub

End Class

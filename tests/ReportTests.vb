Imports Xunit
Imports MiviTor

' The reports (purchases, profit, returns, stock trace), their Excel export and the cash box, opened from
' Main's menu on a received batch, the month's sales and a return written as the program writes them.
Public Class ReportTests
    Implements IDisposable
    ''' <summary>
    ''' The suffix of this month's sales and returns tables (sell_ and returnGoods_ plus yyyyMM).
    ''' </summary>
    Private ReadOnly month As String = Now.ToString("yyyyMM")
    ''' <summary>
    ''' The prefix of this month's export sheet names; last is the month named in the empty-month
    ''' messages.
    ''' </summary>
    Private ReadOnly title As String = Now.ToString("yyyy年MM月")
    Private ReadOnly last As String = Now.AddMonths(-1).ToString("yyyy年MM月")
    ''' <summary>
    ''' Field initialisers run before the constructor body, so this holds Ini_decimal as it was
    ''' before FIni_iniDiscount changed it, and Dispose puts it back.
    ''' </summary>
    Private ReadOnly places As Integer = Ini_decimal

    Public Sub New()
        TestDb.Fresh()
        FIni_iniDiscount() ' the rounding the start-up (IniForm) loads: two places
        Dim excel As String = IO.Path.Combine(Application.StartupPath, "excel")
        ' Deleting the export folder means Sheet reads only what the current test wrote.
        If IO.Directory.Exists(excel) Then IO.Directory.Delete(excel, True)
        ' Batch B01 as JHGL SaveAllStock keeps it: goodStock_B01, its BlockOrder row, goodStock, the box.
        FIni_CreatTable_PICI("B01")
        FIni_DB_Exece("insert into BlockOrder (BlockName, InDate) values (?,?)", "B01", Now.ToString("yyyy-MM-dd HH:mm:ss"))
        ' Costs: G1 10 × 40 = 400, G2 5 × 90 = 450, G3 20 × 15 = 300, 1150 in all, each taken from
        ' the cash box by Stock.
        Stock("B01", "G1", "衬衫", "上衣", 100, 10, 40, "甲厂")
        Stock("B01", "G2", "长裤", "裤子", 200, 5, 90, "乙厂")
        Stock("B01", "G3", "T恤", "上衣", 50, 20, 15, "甲厂")
        ' The month's sales as the till (XSGL) writes them, and one return as XSGL_TGGL writes it.
        FIni_CreatTable_SellMonth(month)
        ' Sales: G1 2 × 100 = 200, G3 3 × 50 = 150, G2 1 × 200 = 200, 550 in all, added to the box
        ' by Sell; stock left is 8, 4 and 17.
        Sell("000001", "G1", "衬衫", "上衣", 100, 2, "甲厂")
        Sell("000001", "G3", "T恤", "上衣", 50, 3, "甲厂")
        Sell("000002", "G2", "长裤", "裤子", 200, 1, "乙厂")
        FIni_DB_Exece("insert into returnGoods_" & month & " ([OrderID],[GoodID],[GoodName],[TypeName],[ColorName],[ColorEName],[Size],[OldPrice],[OutNumber],[Unit],[Supplier],[Season],[Discount],[SellPrice],[AllSellPrice],[OutDateTime],[EmployeeName],[MemberID],[MemberPoint],[CashType],[Reason],[ReasonEName],[REGoodsFlg],[Remark]) values (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)",
                      "000001", "G1", "衬衫", "上衣", "Red", "红", "M", 100, 1, "件", "甲厂", "春", 1, 100, 100, Now.ToString("yyyy-MM-dd HH:mm:ss"), "admin", "", 0, "现金支付", "尺码不合", "admin", "1", "")
        ' The refund for the returned G1 leaves the box at -1150 + 550 - 100 = -700.
        MoneyBox_Decrease(100)
    End Sub

    ''' <summary>
    ''' Writes one line of a batch as its batch-table row and its goodStock row, with the tag price
    ''' as sell price and discount 1, and takes price × n from the box; the batch table must already
    ''' exist (FIni_CreatTable_PICI).
    ''' </summary>
    Private Sub Stock(ByVal batch As String, ByVal id As String, ByVal name As String, ByVal type As String, ByVal oldPrice As Decimal, ByVal n As Integer, ByVal price As Decimal, ByVal supplier As String)
        FIni_DB_Exece("insert into goodStock_" & batch & " ([GoodId],[GoodName],[BlockName],[TypeName],[ColorName],[ColorEName],[Size],[OldPrice],[InNumber],[Unit],[StockPrice],[Supplier],[Season],[Discount],[SellPrice],[InDateTime],[EmployeeName],[IsPrint]) values (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)",
                      id, name, batch, type, "红", "Red", "M", oldPrice, n, "件", price, supplier, "春", 1, oldPrice, Now, "admin", "0")
        FIni_DB_Exece("insert into goodStock ([GoodID], [BlockName], [InNumber], [Discount], [SellPrice], [GoodName], [TypeName], [Supplier]) values (?,?,?,?,?,?,?,?)", id, batch, n, 1, oldPrice, name, type, supplier)
        MoneyBox_Decrease(price * n)
    End Sub

    ''' <summary>
    ''' Writes a full-price sale (discount 1) into this month's sell table, takes n from
    ''' goodStock.InNumber and adds price × n to the box; the month table must exist
    ''' (FIni_CreatTable_SellMonth).
    ''' </summary>
    Private Sub Sell(ByVal order As String, ByVal id As String, ByVal name As String, ByVal type As String, ByVal price As Decimal, ByVal n As Integer, ByVal supplier As String)
        FIni_DB_Exece("insert into sell_" & month & " ([OrderID],[GoodId],[GoodName],[TypeName],[ColorName],[ColorEName],[Size],[OldPrice],[OutNumber],[Unit],[Supplier],[Season],[Discount],[SellPrice],[ALLSellPrice],[OutDateTime],[EmployeeName],[MemberPoint], [Remark], [CashType], [MemberID], [memberName]) values (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)",
                      order, id, name, type, "红", "Red", "M", price, n, "件", supplier, "春", 1, price, price * n, Now.ToString("yyyy-MM-dd HH:mm:ss"), "admin", 0, "", "现金支付", "", "")
        FIni_DB_Exece("update goodStock set InNumber = InNumber-" & n & " where GoodID=?", id)
        MoneyBox_Add(price * n)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Puts back the decimal places the constructor changed, so other test classes see the
        ' value they started with.
        Ini_decimal = places
        CloseAll()
    End Sub

    ' The grid's rows (without the empty last one) as "cell|cell|…" over the given columns.
    Private Shared Function Rows(ByVal g As MySuperDataView.MySuperDataView, ByVal ParamArray cols() As Integer) As String()
        ' Takes GetRowsNumber - 1 rows, so a grid holding only its empty row gives an empty array;
        ' a grid with no rows at all would pass a count of -1, which Range rejects with an
        ' exception.
        Return Enumerable.Range(0, CInt(g.GetRowsNumber) - 1).Select(Function(r) String.Join("|", cols.Select(Function(c) g.setUnitValue_TextBox(c, r)))).ToArray
    End Function

    ' The lines of the sheet the Excel stand-in wrote, each split into its cells.
    Private Shared Function Sheet(ByVal name As String) As String()()
        ' Cells are tab-separated; vbTab(0) is the tab as a Char for Split.
        Return IO.File.ReadAllLines(IO.Path.Combine(Application.StartupPath, "excel", name & ".txt")).Select(Function(l) l.Split(vbTab(0))).ToArray
    End Function

    ' Sets the form's month picker to last month (no data) and queries again (Button1).
    Private Shared Function LastMonth(ByVal f As Form, ByVal picker As DateTimePicker) As String()
        ' All seeded data is dated this month, so the query finds nothing and Fire returns the
        ' empty-month message.
        picker.Value = Now.AddMonths(-1)
        Return Fire(f, "Button1_Click")
    End Function

    ' Opens a report from Main's menu and waits for its first query (Timer1) to fill the grid.
    Private Function Report(Of T As Form)(ByVal menu As String, ByVal grid As Func(Of T, MySuperDataView.MySuperDataView)) As T
        Ui.Menu(menu)
        Dim f As T = Opened(Of T)()
        ' Fails the test if the first query never fills the grid beyond its empty row within the
        ' wait given to Until.
        Assert.True(Until(Function() CInt(grid(f).GetRowsNumber) > 1, 10))
        Return f
    End Function

    <Fact>
    Public Sub JHTJFX_Purchases_RankedByEachOption_TopTenOfTwoBatches_EmptyMonthMessage()
        Dim f As JHTJFX = Report(Of JHTJFX)("进货统计分析", Function(x) x.MySuperDataView1)
        ' Cost ranking: 450, 400 and 300 of 1150 give 39.13%, 34.78% and 26.09%; column 6 is tag
        ' price × quantity, 1000 for each good.
        Assert.Equal({"1|39.13%|长裤|5|450.00|1000.00|乙厂", "2|34.78%|衬衫|10|400.00|1000.00|甲厂", "3|26.09%|T恤|20|300.00|1000.00|甲厂"}, Rows(f.MySuperDataView1, 0, 2, 3, 4, 5, 6, 7))
        ' Option 1 ranks by quantity (20, 10, 5 of 35); 2 and 3 group by category, by cost (700
        ' and 450 of 1150) and by quantity (30 and 5 of 35); 4 and 5 do the same by supplier.
        Dim expect As New Dictionary(Of Integer, String()) From {
            {1, {"57.14%|T恤|20", "28.57%|衬衫|10", "14.29%|长裤|5"}}, {2, {"60.87%|上衣|30|700.00", "39.13%|裤子|5|450.00"}},
            {3, {"85.71%|上衣|30|700.00", "14.29%|裤子|5|450.00"}}, {4, {"60.87%|甲厂|30|700.00", "39.13%|乙厂|5|450.00"}}, {5, {"85.71%|甲厂|30|700.00", "14.29%|乙厂|5|450.00"}}}
        For Each k As Integer In expect.Keys
            f.ComboBox2.SelectedIndex = k
            Assert.Empty(Fire(f, "Button1_Click"))
            Assert.Equal(expect(k), Rows(f.MySuperDataView1, If(k = 1, {2, 3, 4}, {2, 3, 4, 5})))
        Next
        f.ComboBox2.SelectedIndex = 0
        ' RadioButton2 (bottom ten) ranks from the lowest cost up: 300, 400, 450.
        f.RadioButton2.Checked = True
        Fire(f, "Button1_Click")
        Assert.Equal({"T恤|300.00", "衬衫|400.00", "长裤|450.00"}, Rows(f.MySuperDataView1, 3, 5))
        ' A second batch of nine goods this month (costs 11 … 19): ten ranks shown, the other 23 of 1285 in the pie.
        FIni_CreatTable_PICI("B02")
        FIni_DB_Exece("insert into BlockOrder (BlockName, InDate) values (?,?)", "B02", Now.ToString("yyyy-MM-dd HH:mm:ss"))
        ' The nine new goods cost 11 to 19 each, one of each, raising the total to 1285.
        For i As Integer = 1 To 9
            Stock("B02", "H0" & i, "袜子" & i, "配件", 20, 1, 10 + i, "丙厂")
        Next
        Fire(f, "Button1_Click")
        ' Bottom ten: the cheapest new goods come first.
        Assert.Equal({"袜子1|11.00", "袜子2|12.00", "袜子3|13.00"}, Rows(f.MySuperDataView1, 3, 5).Take(3))
        f.RadioButton1.Checked = True
        Fire(f, "Button1_Click")
        ' Top ten: 450, 400, 300, then 19 down to 13; the two left out, 11 + 12 = 23, are 1.79% of
        ' 1285 in Label6, and the first is 450 / 1285 = 35.02%.
        Assert.Equal({"长裤", "衬衫", "T恤", "袜子9", "袜子8", "袜子7", "袜子6", "袜子5", "袜子4", "袜子3"}, Rows(f.MySuperDataView1, 3))
        Assert.Equal({"35.02%", "1.79%"}, {f.MySuperDataView1.setUnitValue_TextBox(2, 0), f.Label6.Text})
        Assert.Equal({"在" & last & "期间没有进货记录！"}, LastMonth(f, f.DateTimePicker1))
        ' An empty month leaves the grid with only its empty row.
        Assert.Equal(1, CInt(f.MySuperDataView1.GetRowsNumber))
    End Sub

    <Fact>
    Public Sub JHTJFX_BottomTen_FreeGoodsComeFirst()
        ' Five of a good costing 0, so nothing is taken from the box.
        Stock("B01", "G0", "A赠品", "上衣", 10, 5, 0, "甲厂")
        Dim f As JHTJFX = Report(Of JHTJFX)("进货统计分析", Function(x) x.MySuperDataView1)
        f.RadioButton2.Checked = True
        Assert.Empty(Fire(f, "Button1_Click"))
        ' At cost 0 it ranks first in the bottom ten.
        Assert.Equal({"A赠品|0.00", "T恤|300.00", "衬衫|400.00", "长裤|450.00"}, Rows(f.MySuperDataView1, 3, 5))
    End Sub

    <Fact>
    Public Sub JHTJFX_Export_WritesTitleHeadAndEveryRow()
        Dim f As JHTJFX = Report(Of JHTJFX)("进货统计分析", Function(x) x.MySuperDataView1)
        ' Button13 exports the shown ranking; the file name is the report title, the option
        ' followed by the top-ten label.
        Fire(f, "Button13_Click")
        Dim s()() As String = Sheet("按商品成本金额统计 进货前十名")
        Assert.Equal("按商品成本金额统计 进货前十名", s(0)(0))
        Assert.Equal({"序号", "色", "百分比", "名称", "进货数量", "进货价格", "铭牌价格", "供货商"}, s(1))
        ' The colour column is written empty.
        Assert.Equal({"1", "", "39.13%", "长裤", "5", "450.00", "1000.00", "乙厂"}, s(2))
        Assert.Equal({"T恤", "20", "300.00"}, s(4).Skip(3).Take(3))
        Assert.Equal(6, s.Length) ' title, head, the three rows and the grid's empty last row
    End Sub

    <Fact>
    Public Sub JHTJ_LIST_FromJHTJFX_BatchesAndItems_Export_Back()
        Dim f As JHTJFX = Report(Of JHTJFX)("进货统计分析", Function(x) x.MySuperDataView1)
        ' Button7 opens the batch list, which offers only B01.
        Fire(f, "Button7_Click")
        Dim l As JHTJ_LIST = Opened(Of JHTJ_LIST)()
        Assert.Equal({"B01"}, l.ComboBox1.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray)
        ' Button1 with no batch chosen gives the choose-a-batch message.
        Assert.Equal({"请先选择批次号。"}, Fire(l, "Button1_Click"))
        l.ComboBox1.SelectedIndex = 0
        Assert.Empty(Fire(l, "Button1_Click"))
        Assert.Equal({"1|G1|衬衫|上衣|100.00|10|40.00", "2|G2|长裤|裤子|200.00|5|90.00", "3|G3|T恤|上衣|50.00|20|15.00"}, Rows(l.MySuperDataView1, 0, 1, 2, 3, 6, 7, 9))
        Fire(l, "Button13_Click")
        Dim s()() As String = Sheet(title & " 批次号B01进货明细")
        Assert.Equal("序号", s(1)(0))
        Assert.Equal({"1", "G1", "衬衫", "上衣"}, s(2).Take(4).ToArray)
        Assert.Equal("T恤", s(4)(2))
        ' Batches are listed for the picked month; Button4 reloads the list, and last month has
        ' none.
        l.DateTimePicker1.Value = Now.AddMonths(-1)
        Fire(l, "Button4_Click")
        Assert.Empty(l.ComboBox1.Items)
        ' Button3 goes back to JHTJFX.
        Fire(l, "Button3_Click")
        Assert.NotNull(Opened(Of JHTJFX)())
    End Sub

    <Fact>
    Public Sub JYLRFX_Profit_RankedByEachGrouping_Export_Detail_NoSalesMessage()
        Dim f As JYLRFX = Report(Of JYLRFX)("经营利润分析", Function(x) x.MySuperDataView1)
        ' Profit is sales less the cost of the units sold: 200 - 80 = 120, 200 - 90 = 110, 150 -
        ' 45 = 105, of 335 in all, with stock left (column 7) 10 - 2, 5 - 1 and 20 - 3; the return
        ' does not change these figures.
        Assert.Equal({"35.82%|衬衫|2|120.00|80.00|8", "32.84%|长裤|1|110.00|90.00|4", "31.34%|T恤|3|105.00|45.00|17"}, Rows(f.MySuperDataView1, 2, 3, 4, 5, 6, 7))
        ' Groupings 1 to 3: by category (120 + 105 = 225, and 110), by supplier (the same split)
        ' and by employee (all 335 by admin); index 0 is not used.
        Dim expect As String()() = {Nothing, New String() {"67.16%|上衣|225.00", "32.84%|裤子|110.00"}, New String() {"67.16%|甲厂|225.00", "32.84%|乙厂|110.00"}, New String() {"100.00%|admin|335.00"}}
        For k As Integer = 1 To 3
            f.ComboBox2.SelectedIndex = k
            Assert.Empty(Fire(f, "Button1_Click"))
            Assert.Equal(expect(k), Rows(f.MySuperDataView1, 2, 3, 5))
        Next
        f.ComboBox2.SelectedIndex = 0
        ' Bottom ten by profit: 105, 110, 120.
        f.RadioButton2.Checked = True
        Fire(f, "Button1_Click")
        Assert.Equal({"T恤", "长裤", "衬衫"}, Rows(f.MySuperDataView1, 3))
        Fire(f, "Button13_Click")
        ' The export is named after the grouping with the bottom-ten label.
        Dim s()() As String = Sheet("按商品统计 进货后十名")
        Assert.Equal("销售数量", s(1)(4))
        Assert.Equal({"T恤", "3", "105.00"}, s(2).Skip(3).Take(3).ToArray)
        Assert.Equal({last & "没有销售记录。"}, LastMonth(f, f.DateTimePicker1))
        ' Button7 opens the profit detail list.
        Fire(f, "Button7_Click")
        Assert.NotNull(Opened(Of LRMX_LIST)())
    End Sub

    <Fact>
    Public Sub JYLRFX_BottomTen_ZeroProfitComesFirst()
        ' Bought at 300 and sold at 300: profit 0, which ranks first in the bottom ten.
        Stock("B01", "G4", "赠品", "上衣", 300, 1, 300, "甲厂")
        Sell("000003", "G4", "赠品", "上衣", 300, 1, "甲厂")
        Dim f As JYLRFX = Report(Of JYLRFX)("经营利润分析", Function(x) x.MySuperDataView1)
        f.RadioButton2.Checked = True
        Assert.Empty(Fire(f, "Button1_Click"))
        Assert.Equal({"赠品", "T恤", "长裤", "衬衫"}, Rows(f.MySuperDataView1, 3))
    End Sub

    <Fact>
    Public Sub LRMX_LIST_ProfitPerItem_NoSalesMessage_Back()
        Dim l As LRMX_LIST = Report(Of LRMX_LIST)("销售利润明细", Function(x) x.MySuperDataView1)
        Assert.Equal({"G1|衬衫|上衣|100.00|甲厂|2|120.00|80.00|8", "G2|长裤|裤子|200.00|乙厂|1|110.00|90.00|4", "G3|T恤|上衣|50.00|甲厂|3|105.00|45.00|17"},
                     Rows(l.MySuperDataView1, 1, 2, 3, 4, 5, 6, 7, 8, 9).OrderBy(Function(r) r).ToArray)
        Assert.Equal({last & "没有销售记录。"}, LastMonth(l, l.DateTimePicker1))
        Assert.Equal(1, CInt(l.MySuperDataView1.GetRowsNumber))
        ' Button3 goes back to JYLRFX.
        Fire(l, "Button3_Click")
        Assert.NotNull(Opened(Of JYLRFX)())
    End Sub

    <Fact>
    Public Sub THTJFX_Returns_Ranked_Export_Detail_NoReturnsMessage()
        Dim f As THTJFX = Report(Of THTJFX)("退货统计分析", Function(x) x.MySuperDataView1)
        ' The only return, one G1 at 100, is 100% of returns.
        Assert.Equal({"1|100.00%|衬衫|1|100.00|甲厂"}, Rows(f.MySuperDataView1, 0, 2, 3, 4, 5, 6))
        For k As Integer = 1 To 5
            f.ComboBox2.SelectedIndex = k
            Assert.Empty(Fire(f, "Button1_Click"))
            ' Index 1 ranks by goods, 2 and 3 by category, 4 and 5 by supplier; each shows the
            ' single return at 100%.
            Assert.Equal({"100.00%|" & If(k < 2, "衬衫", If(k < 4, "上衣", "甲厂")) & "|1|100.00"}, Rows(f.MySuperDataView1, 2, 3, 4, 5))
        Next
        ' The export takes the grouping left selected, index 5, in its file name.
        Fire(f, "Button13_Click")
        Dim s()() As String = Sheet("按供货商数量统计 销售退货前十名")
        Assert.Equal("退货金额", s(1)(5))
        Assert.Equal({"甲厂", "1", "100.00"}, s(2).Skip(3).Take(3).ToArray)
        Assert.Equal({last & "没有退货记录。"}, LastMonth(f, f.DateTimePicker1))
        ' Button7 opens the return detail list.
        Fire(f, "Button7_Click")
        Assert.NotNull(Opened(Of XSTH_LIST)())
    End Sub

    ' The bottom ten put a return worth 0 first, ahead of a larger one listed after it.
    <Fact>
    Public Sub THTJFX_BottomTen_ZeroAmountRanksFirst()
        ' A second return, one G3 at discount and price 0, so its amount is 0.
        FIni_DB_Exece("insert into returnGoods_" & month & " ([OrderID],[GoodID],[GoodName],[TypeName],[ColorName],[ColorEName],[Size],[OldPrice],[OutNumber],[Unit],[Supplier],[Season],[Discount],[SellPrice],[AllSellPrice],[OutDateTime],[EmployeeName],[MemberID],[MemberPoint],[CashType],[Reason],[ReasonEName],[REGoodsFlg],[Remark]) values (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)",
                      "000001", "G3", "T恤", "上衣", "Red", "红", "M", 50, 1, "件", "甲厂", "春", 0, 0, 0, Now.ToString("yyyy-MM-dd HH:mm:ss"), "admin", "", 0, "现金支付", "尺码不合", "admin", "1", "")
        Dim f As THTJFX = Report(Of THTJFX)("退货统计分析", Function(x) x.MySuperDataView1)
        f.RadioButton2.Checked = True
        Assert.Empty(Fire(f, "Button1_Click"))
        ' Bottom ten: the return worth 0 ranks first, the 100 second.
        Assert.Equal({"1|T恤|0.00", "2|衬衫|100.00"}, Rows(f.MySuperDataView1, 0, 3, 5))
    End Sub

    <Fact>
    Public Sub XSTH_LIST_ReturnsWithReasons_Export_NoReturnsMessage_Back()
        Dim l As XSTH_LIST = Report(Of XSTH_LIST)("销售退货明细", Function(x) x.MySuperDataView1)
        Assert.Equal({"1|000001|G1|衬衫|1|100.00|100.00"}, Rows(l.MySuperDataView1, 0, 1, 2, 3, 4, 5, 6))
        ' Column 9 holds the return reason.
        Assert.Equal("尺码不合", l.MySuperDataView1.setUnitValue_TextBox(9, 0))
        Fire(l, "Button13_Click")
        Dim s()() As String = Sheet(title & " 销售退货明细")
        Assert.Equal({"1", "000001", "G1", "衬衫"}, s(2).Take(4).ToArray)
        Assert.Contains("尺码不合", s(2))
        Assert.Equal({last & "没有退货记录。"}, LastMonth(l, l.DateTimePicker1))
        Assert.Equal(1, CInt(l.MySuperDataView1.GetRowsNumber))
        ' Button3 goes back to THTJFX.
        Fire(l, "Button3_Click")
        Assert.NotNull(Opened(Of THTJFX)())
    End Sub

    <Fact>
    Public Sub KCLWZFX_OpensFromMain_WithItsFiveGrids()
        Ui.Menu("库存查询")
        Dim f As KCLWZFX = Opened(Of KCLWZFX)()
        Assert.NotNull(f)
        Dim grids() As MyDataView.MyDataView = {f.MyDataView1, f.MyDataView2, f.MyDataView3, f.MyDataView4, f.MyDataView5}
        ' Column counts of the DataGridView inside each of the five grids.
        Assert.Equal({5, 7, 7, 15, 8}, grids.Select(Function(g) g.Controls.OfType(Of DataGridView).First.Columns.Count).ToArray)
        ' Each grid sits wholly above the next one: its bottom is at or above the following grid's
        ' top.
        Assert.True(grids.Zip(grids.Skip(1), Function(a, b) a.Bottom <= b.Top).All(Function(x) x))
    End Sub

    <Fact>
    Public Sub QXJFYGL_Summary_RecordEditDelete_LookUp_Export()
        ' An income type (direction 0) beside the seeded expense type, so ComboBox4 offers both.
        FIni_DB_Exece("insert into FeesType (Name, Direction, Money) values (?,?,?)", "其他收入", "0", 0)
        Ui.Menu("钱箱及费用管理")
        Dim f As QXJFYGL = Opened(Of QXJFYGL)()
        ' Box: -1150 purchases + 550 sales - 100 refund; net sales 550 - 100; purchases 1150.
        Assert.Equal({"450.00", "1150.00", "-700.00"}, {f.Label7.Text, f.Label8.Text, f.Label9.Text})
        ' Button2 starts a new entry; a letter O in the amount gives the illegal-character message
        ' and nothing is saved.
        Fire(f, "Button2_Click")
        f.TextBox5.Text = "3O"
        Assert.Equal({"金额输入错误，包含非法字符，请重新输入~！"}, Fire(f, "Button10_Click"))
        f.ComboBox4.SelectedIndex = 0
        f.TextBox5.Text = "30"
        f.TextBox6.Text = "电费"
        Assert.Empty(Fire(f, "Button10_Click"))
        Fire(f, "Button2_Click")
        f.ComboBox4.SelectedIndex = 1
        f.TextBox5.Text = "50"
        f.TextBox6.Text = ""
        Fire(f, "Button10_Click")
        ' Expense 30 takes the box from -700 to -730; income 50 brings it to -680; each Payment
        ' row stores its direction as written here (1 for this expense, 0 for this income) and the
        ' box after it.
        Assert.Equal({"日常费用|【支出】|30.00|admin|电费", "其他收入|【收入】|50.00|admin|"}, Rows(f.MySuperDataView1, 2, 3, 4, 5, 6))
        Assert.Equal("-680.00", f.Label9.Text)
        Assert.Equal({"1|-730", "0|-680"}, TestDb.Rows("select Direction, MoneyBox from Payment order by ID").Cast(Of DataRow).Select(Function(r) r(0).ToString & "|" & CDec(r(1)).ToString("0")))
        ' Edit the expense: its remark stays, the box takes back 30 and pays 45.
        Pick(f.MySuperDataView1, 0)
        Fire(f, "MySuperDataView1_Click")
        Assert.Equal({"日常费用", "30.00", "电费"}, {f.ComboBox4.Text, f.TextBox5.Text, f.TextBox6.Text})
        ' Button9 starts editing the picked entry and Button10 saves it: -680 + 30 - 45 = -695.
        Fire(f, "Button9_Click")
        f.TextBox5.Text = "45"
        Fire(f, "Button10_Click")
        Assert.Equal("日常费用|【支出】|45.00|admin|电费", Rows(f.MySuperDataView1, 2, 3, 4, 5, 6)(0))
        Assert.Equal("-695.00", f.Label9.Text)
        ' Made an income, the box takes back the 45 paid and adds 45; made an expense again, the reverse.
        For Each x In {(1, "-605.00"), (0, "-695.00")}
            Pick(f.MySuperDataView1, 0)
            Fire(f, "MySuperDataView1_Click")
            Fire(f, "Button9_Click")
            ' To income: -695 + 45 + 45 = -605; back to expense: -605 - 45 - 45 = -695.
            f.ComboBox4.SelectedIndex = x.Item1
            f.TextBox5.Text = "45"
            Fire(f, "Button10_Click")
            Assert.Equal(x.Item2, f.Label9.Text)
        Next
        ' Delete the income: the box gives its 50 back.
        Pick(f.MySuperDataView1, 1)
        ' Button13 deletes the picked income of 50: -695 - 50 = -745, read both from GetMoneyBox
        ' and Label9; one Payment row is left.
        Fire(f, "Button13_Click")
        Assert.Equal(-745D, GetMoneyBox(0, 0))
        Assert.Equal("-745.00", f.Label9.Text)
        Assert.Equal(1, TestDb.Rows("select ID from Payment").Count)
        ' Look up by month and type, export.
        f.CheckBox2.Checked = True
        f.ComboBox1.SelectedIndex = 1
        Fire(f, "Button7_Click")
        Assert.Empty(Rows(f.MySuperDataView1, 2))
        f.ComboBox1.SelectedIndex = 0
        Fire(f, "Button7_Click")
        Assert.Equal({"日常费用|45.00"}, Rows(f.MySuperDataView1, 2, 4))
        ' Button14 exports the listed entries under the month title and the type name.
        Fire(f, "Button14_Click")
        Dim s()() As String = Sheet(title & "日常费用明细")
        Assert.Equal({"序号", "时间", "名称", "费用方向", "金额", "员工名称", "备注"}, s(1))
        Assert.Equal({"日常费用", "【支出】", "45.00", "admin", "电费"}, s(2).Skip(2).ToArray)
        ' The entry is dated this month, so last month finds none.
        f.DateTimePicker1.Value = Now.AddMonths(-1)
        Fire(f, "Button7_Click")
        Assert.Empty(Rows(f.MySuperDataView1, 2))
    End Sub

    <Fact>
    Public Sub QXJFYGL_ExpenseTypes_AddEditSaveDelete_BadAmount()
        Ui.Menu("钱箱及费用管理")
        Dim f As QXJFYGL = Opened(Of QXJFYGL)()
        ' Button3 shows the type panel (Panel7); Button8 starts a new type, and Button5 saves it
        ' only when the amount is a number.
        Fire(f, "Button3_Click")
        Assert.True(f.Panel7.Visible)
        Fire(f, "Button8_Click")
        f.TextBox2.Text = "房租"
        f.TextBox3.Text = "五百"
        Assert.Equal({"费用金额 输入错误，必须为数字，请重新输入！"}, Fire(f, "Button5_Click"))
        f.TextBox3.Text = "500"
        Assert.Equal({"添加成功！"}, Fire(f, "Button5_Click"))
        ' Types are numbered 0001, 0002 and show the amount signed by direction, - for expense and
        ' + for income; a new type also goes into ComboBox4.
        Assert.Equal({"0001|日常费用|【支出】|-0.00", "0002|房租|【支出】|-500.00"}, Rows(f.MySuperDataView2, 1, 2, 3, 4))
        Assert.Contains("房租", f.ComboBox4.Items.Cast(Of String))
        Pick(f.MySuperDataView2, 1)
        Fire(f, "MySuperDataView2_Click")
        Assert.Equal({"房租", "500.00"}, {f.TextBox2.Text, f.TextBox3.Text})
        ' Button1 edits the type picked in MySuperDataView2; ComboBox2 index 1 makes it an income.
        Fire(f, "Button1_Click")
        f.TextBox3.Text = "600"
        f.ComboBox2.SelectedIndex = 1
        Fire(f, "Button5_Click")
        Assert.Equal("0002|房租|【收入】|+600.00", Rows(f.MySuperDataView2, 1, 2, 3, 4)(1))
        Pick(f.MySuperDataView2, 1)
        ' Button4 deletes the picked type, leaving only the seeded one.
        Fire(f, "Button4_Click")
        Assert.Equal({"0001|日常费用"}, Rows(f.MySuperDataView2, 1, 2))
        Assert.Equal(1, TestDb.Rows("select ID from FeesType").Count)
        ' With no expense type left, the screen still opens and an entry can be started.
        Assert.True(FIni_DB_Exece("delete from FeesType"))
        ' Another screen is opened before the fee screen again, which then lists no types in
        ' ComboBox1 yet still enables Button10 after Button2.
        Ui.Menu("销售统计分析")
        Ui.Menu("钱箱及费用管理")
        f = Opened(Of QXJFYGL)()
        Assert.Empty(f.ComboBox1.Items)
        Fire(f, "Button2_Click")
        Assert.True(f.Button10.Enabled)
    End Sub
End Class

Imports Xunit
Imports MiviTor

' Customer orders (销售定货, XSDH) from Main's menu: list, take, search, cancel, turn into a sale, export.
Public Class OrderTests
    Implements IDisposable

    ''' <summary>
    ''' Every test starts with good G001 in goodStock and in the T1 batch table (red, size L, price
    ''' 100), and member M001 at level 2 with discount 0.8.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh()
        ' One good in stock (block T1, tag price 100, no goods discount) and one member at level discount 0.8.
        FIni_CreatTable_PICI("T1")
        FIni_DB_Exece("insert into goodStock (GoodID, GoodName, BlockName, TypeName, InNumber, Discount, SellPrice) values (?, ?, ?, ?, ?, ?, ?)", "G001", "衬衫", "T1", "上衣", 5, 1, 100)
        FIni_DB_Exece("insert into goodStock_T1 (GoodID, GoodName, BlockName, TypeName, ColorName, Size, OldPrice, InNumber, Discount, SellPrice) values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", "G001", "衬衫", "T1", "上衣", "红", "L", 100, 5, 1, 100)
        FIni_DB_Exece("insert into member_level (memberLevelName, Discount, Grade_rule, Grade_Return, Return_Flg) values (?, ?, ?, ?, ?)", "金卡", 0.8, 1, 0, "0")
        FIni_DB_Exece("insert into member_Info (memberID, memberName, memberLevelID, Sex, Mobile, Address, grade, balance) values (?, ?, ?, ?, ?, ?, ?, ?)", "M001", "张三", 2, "男", "13800000000", "路1号", 0, 0)
    End Sub

    ''' <summary>
    ''' PubForm is cleared along with the open forms so the next test does not start with it set.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
        PubForm = Nothing
    End Sub

    ''' <summary>
    ''' Each order is for M001: price 30, quantity 2, dated Now shifted by days, ending seven days
    ''' later. The state string reads "0" as pending (等待), "1" as sold (销售) and "2" as cancelled
    ''' (退定).
    ''' </summary>
    Private Sub Order(ByVal id As String, ByVal good As String, ByVal state As String, Optional ByVal days As Integer = 0)
        FIni_DB_Exece("insert into OrderGoods (OrderGoodsID, memberID, memberName, Tel, Address, GoodID, GoodName, Describe, OrderPrice, OrderNumber, EmployeeName, OrderDate, EndDate, Remark, State) values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                      id, "M001", "张三", "13800000000", "路1号", good, "衬衫", "||", 30, 2, "admin", Now.AddDays(days), Now.AddDays(days + 7), "", state)
    End Sub

    Private Function Open() As XSDH
        Assert.Empty(Menu("销售定货"))
        Return Opened(Of XSDH)()
    End Function

    Private Function State(ByVal id As String) As String
        Return Value("select State from OrderGoods where OrderGoodsID = ?", id).ToString
    End Function

    <Fact>
    Public Sub Opening_ListsPendingOrders()
        Order("A01", "G001", "0")
        Order("A02", "", "0")
        Order("A03", "G001", "1")
        Dim f As XSDH = Open()
        Assert.Equal(3, f.MySuperDataView1.GetRowsNumber)
        Assert.Equal("G001", f.MySuperDataView1.setUnitValue_TextBox(1, 0))
        Assert.Equal("等待", f.MySuperDataView1.setUnitValue_TextBox(11, 1))
    End Sub

    Private Function NewOrder(ByVal f As XSDH) As String
        Fire(f, "Button1_Click")
        Assert.True(f.Panel4.Visible)
        f.TextBox1.Text = "G001"
        f.TextBox5.Text = "2"
        f.TextBox9.Text = "M001"
        f.TextBox6.Text = "50"
        f.TextBox11.Text = "13800000000"
        Return f.Label33.Text
    End Function

    <Fact>
    Public Sub TakeOrder_GoodsAndMember_SavedPending()
        Order("2026121510203099", "G001", "1")
        Dim f As XSDH = Open()
        Dim id As String = NewOrder(f)
        ' The new ID is one above the existing 2026121510203099.
        Assert.Equal("2026121510203100", id)
        ' For 2 pieces at 100 with discount 0.8 the total is 160.00. After the 50 deposit, 110.00
        ' is left.
        Assert.Equal(New String() {"100.00", "0.80", "160.00", "110.00", "张三", "红", "L"}, {f.Label13.Text, f.Label15.Text, f.Label17.Text, f.TextBox7.Text, f.TextBox10.Text, f.TextBox3.Text, f.TextBox4.Text})
        Assert.Equal({"订单号" & id & "定货成功。"}, Fire(f, "Button15_Click"))
        Assert.False(f.Panel4.Visible)
        Dim r As DataRow = Rows("select GoodID, memberID, memberName, OrderNumber, OrderPrice, State from OrderGoods where OrderGoodsID = ?", id)(0)
        ' The deposit typed in TextBox6 is stored as OrderPrice (50), and the order starts
        ' pending.
        Assert.Equal(New Object() {"G001", "M001", "张三", 2, 50D, "0"}, r.ItemArray)
        Assert.Equal("G001", f.MySuperDataView1.setUnitValue_TextBox(1, 0))
    End Sub

    <Fact>
    Public Sub TakeOrder_NoCustomerName_EndNotAfterStart_Refused()
        Dim f As XSDH = Open()
        NewOrder(f)
        ' An empty customer name, then an end equal to the start, are each refused, and no order
        ' row is written.
        f.CheckBox1.Checked = True
        f.TextBox10.Text = ""
        Assert.Equal({"定货时顾客姓名不能为空。"}, Fire(f, "Button15_Click"))
        f.TextBox10.Text = "李四"
        f.DateTimePicker2.Value = f.DateTimePicker1.Value
        Assert.Equal({"有效时间不能早于或同于定货时间。"}, Fire(f, "Button15_Click"))
        Assert.Equal(0, Rows("select * from OrderGoods").Count)
    End Sub

    Private Function Search(ByVal f As XSDH, ByVal index As Integer) As String()
        f.ComboBox2.SelectedIndex = index
        Assert.Empty(Fire(f, "Button5_Click"))
        Return Enumerable.Range(0, f.MySuperDataView1.GetRowsNumber - 1).Select(Function(i) f.MySuperDataView1.setUnitValue_TextBox(4, i) & f.MySuperDataView1.setUnitValue_TextBox(11, i)).ToArray
    End Function

    <Fact>
    Public Sub Search_ByStateAndDates()
        Order("A01", "G001", "0")
        Order("A02", "G001", "0", -10)
        Order("A03", "G001", "1")
        Order("A04", "G001", "2")
        ' Setting OrderNumber to ID makes the quantity column identify each row in the search
        ' results.
        FIni_DB_Exece("update OrderGoods set OrderNumber = ID")
        Dim f As XSDH = Open()
        f.DateTimePicker3.Value = Today.AddDays(-1)
        f.DateTimePicker4.Value = Today
        ' Index 0 lists both pending orders, including A02 from ten days ago outside the dates.
        ' Index 1 keeps only pending ones within the dates, index 2 sold ones and index 3
        ' cancelled ones. For sold orders the sell and cancel buttons are disabled.
        Assert.Equal({"1等待", "2等待"}, Search(f, 0))
        Assert.Equal({"1等待"}, Search(f, 1))
        Assert.Equal({"3销售"}, Search(f, 2))
        Assert.False(f.Button2.Enabled OrElse f.Button3.Enabled)
        Assert.Equal({"4退定"}, Search(f, 3))
        ' A start date after the end date is refused.
        f.DateTimePicker3.Value = Today.AddDays(1)
        Assert.Equal({"查询结束日期必须大于开始日期,请重新选择查询日期。"}, Fire(f, "Button5_Click"))
    End Sub

    <Fact>
    Public Sub CancelOrder()
        Order("A01", "G001", "0")
        Dim f As XSDH = Open()
        Pick(f.MySuperDataView1, 0)
        Fire(f, "Button3_Click")
        Assert.True(f.Panel5.Visible)
        Assert.Equal({"A01", "M001", "路1号"}, {f.Label37.Text, f.Label78.Text, f.Label81.Text})
        ' After cancelling, the state becomes "2" and the list keeps only the extra row.
        Assert.Equal({"订单号A01取消成功。"}, Fire(f, "Button8_Click"))
        Assert.Equal("2", State("A01"))
        Assert.Equal(1, f.MySuperDataView1.GetRowsNumber)
    End Sub

    <Fact>
    Public Sub SellOrder_TillOpensWithOrderAndDeposit()
        Order("A01", "G001", "0")
        Dim f As XSDH = Open()
        Pick(f.MySuperDataView1, 0)
        Fire(f, "Button2_Click")
        Assert.True(f.Panel10.Visible)
        ' 80.00 is the price of 100 with discount 0.8. The till then shows the deposit of 30 and a
        ' balance of 2 × 80 − 30 = 130.00.
        Assert.Equal("80.00", f.TextBox15.Text)
        Assert.Equal({"订单号A01转销售成功。"}, Fire(f, "Button12_Click"))
        Assert.Equal("1", State("A01"))
        Dim t As XSGL = Opened(Of XSGL)()
        Assert.Same(Opened(Of Main)(), t.MdiParent)
        ' The till grid has 14 columns. Column 9 holds the quantity.
        Assert.Equal(14, CType(t.MySuperDataView1.Controls.Find("DataGridView1", True)(0), DataGridView).ColumnCount)
        Assert.Equal(30D, t.sPubOrderPrice)
        Assert.Equal("M001", t.pubMemberID)
        Assert.Equal({"G001", "2"}, {t.MySuperDataView1.setUnitValue_TextBox(1, 0), t.MySuperDataView1.setUnitValue_TextBox(9, 0)})
        Assert.Empty(Fire(t, "Button9_Click"))
        Assert.Equal({"30.00", "130.00"}, {t.Label76.Text, t.Label58.Text})
    End Sub

    <Fact>
    Public Sub SellOrder_UnknownGoods_BadPrice_NoCode()
        Order("A01", "G999", "0")
        Order("A02", "", "0")
        Dim f As XSDH = Open()
        Pick(f.MySuperDataView1, 0)
        ' G999 is not in stock, so the sale is refused. A02 has no goods code, so it goes to the
        ' no-code panel instead.
        Assert.Equal({"库存中还没有此商品记录，无法销售。您可先进货或作无码销售。"}, Fire(f, "Button2_Click"))
        Pick(f.MySuperDataView1, 1)
        Fire(f, "Button2_Click")
        Assert.True(f.Panel8.Visible)
        f.TextBox8.Text = "5x"
        ' The price "5x" is refused and the order stays pending. With 55 accepted, the till shows
        ' quantity 2 at 55.00 with the deposit of 30.
        Assert.Equal({"必须要正确输入商品单价，请重试。"}, Fire(f, "Button10_Click"))
        Assert.Equal("0", State("A02"))
        f.TextBox8.Text = "55"
        Assert.Equal({"订单号A02转销售成功。"}, Fire(f, "Button10_Click"))
        Dim t As XSGL = Opened(Of XSGL)()
        Assert.Equal({"2", "55.00", "30"}, {t.MySuperDataView1.setUnitValue_TextBox(9, 0), t.MySuperDataView1.setUnitValue_TextBox(8, 0), t.sPubOrderPrice.ToString})
    End Sub

    ' A good whose batch table holds no row for it is refused with a message, not a crash.
    <Fact>
    Public Sub SellOrder_NoRowInBatchTable_Refused()
        ' G002 is in goodStock but has no row in goodStock_T1, so no price can be read from the
        ' batch table.
        FIni_DB_Exece("insert into goodStock (GoodID, GoodName, BlockName, TypeName, InNumber, Discount, SellPrice) values (?, ?, ?, ?, ?, ?, ?)", "G002", "长裤", "T1", "裤子", 5, 1, 100)
        Order("A01", "G002", "0")
        Dim f As XSDH = Open()
        Pick(f.MySuperDataView1, 0)
        Assert.Equal({"库存中此商品没有原售价记录，无法销售。"}, Fire(f, "Button2_Click"))
        Assert.False(f.Panel10.Visible)
        Assert.Equal("0", State("A01"))
    End Sub

    <Fact>
    Public Sub Export_WritesSheet()
        Order("A01", "G001", "0")
        Dim file As String = IO.Path.Combine(Application.StartupPath, "excel", "顾客定货明细.txt")
        ' The old sheet is deleted first, so the lines read below come from this export.
        IO.File.Delete(file)
        Dim f As XSDH = Open()
        Assert.Empty(Fire(f, "Button13_Click"))
        Dim lines() As String = IO.File.ReadAllLines(file)
        Assert.StartsWith("顾客定货明细", lines(0))
        Assert.Equal("序号", lines(1).Split(vbTab)(0))
        ' The first seven columns are: row number, goods ID, name, description, quantity, price
        ' and member name. The state is in column 11.
        Assert.Equal({"1", "G001", "衬衫", "||", "2", "30", "张三"}, lines(2).Split(vbTab).Take(7).ToArray)
        Assert.Equal("等待", lines(2).Split(vbTab)(11))
    End Sub

    ' The grid rows and the order ID list stay paired when a row is cancelled or the grid is cleared for a new order.
    <Fact>
    Public Sub Cancel_AfterCancelOrNewOrder_TakesTheSelectedOrder()
        Order("A01", "G001", "0")
        Order("A02", "G001", "0")
        Dim f As XSDH = Open()
        Pick(f.MySuperDataView1, 0)
        Fire(f, "Button3_Click")
        Fire(f, "Button8_Click")
        ' After A01 is cancelled, row 0 must be A02. After the new order is saved, row 0 must be
        ' the new ID.
        Pick(f.MySuperDataView1, 0)
        Fire(f, "Button3_Click")
        Assert.Equal("A02", f.Label37.Text)
        Dim id As String = NewOrder(f)
        Fire(f, "Button15_Click")
        Pick(f.MySuperDataView1, 0)
        Fire(f, "Button3_Click")
        Assert.Equal(id, f.Label37.Text)
    End Sub

End Class

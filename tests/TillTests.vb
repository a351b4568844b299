Imports Xunit
Imports MiviTor

' The till (销售管理, XSGL) opened from Main's menu: goods seeded in the program's own stock tables.
Public Class TillTests
    Implements IDisposable

    ''' <summary>
    ''' Field initializers capture the working directory and Ini_StockIsZero_Flg before the
    ''' constructor and the tests change them. Dispose puts both back.
    ''' </summary>
    Private ReadOnly cwd As String = Environment.CurrentDirectory, zeroSell As Boolean = Ini_StockIsZero_Flg

    Public Sub New()
        TestDb.Fresh()
        Environment.CurrentDirectory = Application.StartupPath   ' the program is started from inside its folder
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
        Environment.CurrentDirectory = cwd
        Ini_StockIsZero_Flg = zeroSell
    End Sub

    ''' <summary>Puts a good into goodStock and its batch table goodStock_B1 (as JHGL does).</summary>
    Private Sub Good(ByVal id As String, ByVal stock As Integer, Optional ByVal price As Decimal = 100, Optional ByVal discount As Decimal = 1)
        ' goodStock_B1 is created only on the first good. Each good goes into both tables with the
        ' same stock, price and discount; StockPrice is fixed at 50.
        If Not FIni_IsExists("goodStock_B1") Then FIni_CreatTable_PICI("B1")
        Assert.True(FIni_DB_Exece("insert into goodStock (GoodID, GoodName, BlockName, TypeName, InNumber, Discount, SellPrice, Supplier, Remark) values (?,?,?,?,?,?,?,?,?)",
                                  id, "衬衫", "B1", "上衣", stock, discount, price, "供应商", ""))
        Assert.True(FIni_DB_Exece("insert into goodStock_B1 (GoodID, GoodName, BlockName, TypeName, ColorName, ColorEName, [Size], OldPrice, InNumber, Unit, StockPrice, Supplier, Season, Discount, SellPrice, InDateTime, EmployeeName, Remark, IsPrint) values (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)",
                                  id, "衬衫", "B1", "上衣", "红", "red", "L", price, stock, "件", 50, "供应商", "春", discount, price, Now, "admin", "", "0"))
    End Sub

    Private Function Till() As XSGL
        Ui.Menu("销售管理")
        ' Last takes the most recently opened XSGL.
        Return Application.OpenForms.OfType(Of XSGL).Last
    End Function

    Private Function Scan(ByVal f As XSGL, ByVal code As String) As String()
        f.TextBox2.Text = code
        ' A scan is simulated by setting TextBox2 and firing its KeyPress with Enter. The returned
        ' texts are the messages of that scan.
        Return Fire(f, "TextBox2_KeyPress", e:=New KeyPressEventArgs(ChrW(Keys.Enter)))
    End Function

    Private Function Cell(ByVal f As XSGL, ByVal x As Integer, ByVal y As Integer) As String
        ' Reads column x of row y. Columns used below are 0 line number, 1 code, 7 discount, 8
        ' unit price, 9 quantity, 11 line total and 12 mark.
        Return f.MySuperDataView1.setUnitValue_TextBox(x, y)
    End Function

    <Fact>
    Public Sub ScanCode_AddsLine_RepeatAddsOne_ZeroStockAndBadCodes()
        Good("G1", 5)
        Good("G0", 0)
        Good(New String("G"c, 26), 5)
        Good("G'1", 5)
        Dim f As XSGL = Till()
        Assert.Empty(Scan(f, "G1"))
        Assert.Equal("G1", Cell(f, 1, 0))
        Assert.Equal("100.00", Cell(f, 8, 0))
        Scan(f, "G1")
        ' A second scan of G1 raises its quantity to 2 instead of adding a line, so the total
        ' becomes 200.00.
        Assert.Equal("2", Cell(f, 9, 0))
        Assert.Equal("200.00", f.Label9.Text)
        Ini_StockIsZero_Flg = False
        ' With the flag False, the empty G0 is refused with a restock message. Set True, it sells.
        Assert.Contains("商品[G0]库存为空，请尽快补货。", Scan(f, "G0"))
        ' One filled line gives 2, because GetRowsNumber counts one beyond the filled lines.
        Assert.Equal(2, f.MySuperDataView1.GetRowsNumber)
        Ini_StockIsZero_Flg = True
        Scan(f, "G0")
        Assert.Equal("G0", Cell(f, 1, 1))
        Scan(f, New String("G"c, 26))
        Scan(f, "G'1")
        ' The 26-character code and the code containing a quote add no line, so the count stays 3:
        ' two lines plus one.
        Assert.Equal(3, f.MySuperDataView1.GetRowsNumber)
    End Sub

    <Fact>
    Public Sub ScannedGood_ShowsItsStoredDiscount_FullPriceWhenNonMemberDiscountUnreadable()
        Good("G1", 5, 90, 0.9D)
        Good("G2", 5, 100)
        ' With member_level's discount set to null, G1 still shows its own stored 0.9, and G2
        ' sells at the full 100.00.
        Assert.True(FIni_DB_Exece("update member_level set Discount = ?", DBNull.Value))
        Dim f As XSGL = Till()
        Scan(f, "G1")
        Assert.Equal("0.9", Cell(f, 7, 0))
        Scan(f, "G2")
        Assert.Equal("100.00", Cell(f, 8, 1))
    End Sub

    ''' <summary>Member M001 张三 of level 金卡 (discount 0.8, 10 yuan a point, 100 points a yuan).</summary>
    Private Sub Member()
        ' 金卡 becomes level ID 2, which the member refers to. The member starts with 500 points and
        ' a balance of 50. At 10 yuan a point, an 80 sale earns 8; at 100 points a yuan, 300
        ' points pay 3.
        Assert.True(FIni_DB_Exece("insert into member_level (memberLevelName, Discount, Grade_rule, Grade_Return, Return_Flg) values (?,?,?,?,?)", "金卡", 0.8, 10, 100, "1"))
        Assert.True(FIni_DB_Exece("insert into member_Info (memberID, memberName, memberLevelID, Sex, Address, grade, balance) values (?,?,?,?,?,?,?)", "M001", "张三", 2, "男", "北京", 500, 50))
    End Sub

    ''' <summary>The first row of sql as trimmed texts.</summary>
    Private Function Row(ByVal sql As String) As String()
        ' Text columns come back padded, hence the Trim.
        Return Rows(sql)(0).ItemArray.Select(Function(o) CStr(o).Trim).ToArray
    End Function

    ''' <summary>The grid of a sheet: MySuperDataView1 (the first), myDV2 or myDV3.</summary>
    Private Function Grid(ByVal f As XSGL, ByVal sheet As String) As MySuperDataView.MySuperDataView
        ' The sheets' grids are non-public properties of XSGL, so they are read by name through
        ' reflection.
        Return CType(f.GetType.GetProperty(sheet, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), MySuperDataView.MySuperDataView)
    End Function

    ''' <summary>Selects line y of the grid of a sheet.</summary>
    Private Sub SelectRow(ByVal f As XSGL, ByVal y As Integer, Optional ByVal sheet As String = "MySuperDataView1")
        Pick(Grid(f, sheet), y, 1)
    End Sub

    ''' <summary>Each sheet's tab handler and grid.</summary>
    Private ReadOnly Sheets As String(,) = {{"PictureBox4_Click", "MySuperDataView1"}, {"PictureBox9_Click", "myDV2"}, {"PictureBox10_Click", "myDV3"}}

    Private Function Key(ByVal f As XSGL, ByVal k As Keys) As String()
        ' Function keys are delivered to the form's KeyDown handler, not to a control.
        Return Fire(f, "XSGL_KeyDown", e:=New KeyEventArgs(k))
    End Function

    ''' <summary>Opens the till with G1 and G2 on the sale and the first line selected.</summary>
    Private Function TwoLines(ByVal price1 As Decimal, ByVal price2 As Decimal) As XSGL
        Good("G1", 5, price1)
        Good("G2", 5, price2)
        Dim f As XSGL = Till()
        Scan(f, "G1")
        Scan(f, "G2")
        SelectRow(f, 0)
        Return f
    End Function

    <Fact>
    Public Sub Commands_SetPriceDiscountQuantityTotal_WholeSaleDiscount_OverOneRefused()
        Dim f As XSGL = TwoLines(200, 100)
        Scan(f, "S150")
        ' S150 on the 200 line sets price 150, so the discount is 150/200 = 0.75 and the total
        ' 150.00.
        Assert.Equal({"0.75", "150", "150.00"}, {Cell(f, 7, 0), Cell(f, 8, 0), Cell(f, 11, 0)})
        Scan(f, "N3")
        ' N3 makes the quantity 3: 3 × 150 = 450.00.
        Assert.Equal({"3", "450.00"}, {Cell(f, 9, 0), Cell(f, 11, 0)})
        Scan(f, "Z0.5")
        ' Z0.5 sets the discount from the list price: 200 × 0.5 = 100.00, times 3 = 300.00.
        Assert.Equal({"0.50", "100.00", "300.00"}, {Cell(f, 7, 0), Cell(f, 8, 0), Cell(f, 11, 0)})
        Scan(f, "H280")
        ' H280 overrides the line total directly.
        Assert.Equal("280.00", Cell(f, 11, 0))
        Scan(f, "Z2")
        ' Z2 is over one, so it is refused and the discount stays 0.50.
        Assert.Equal("0.50", Cell(f, 7, 0))
        Scan(f, "T0.8")
        Assert.Equal({"0.80", "160.00", "480.00"}, {Cell(f, 7, 0), Cell(f, 8, 0), Cell(f, 11, 0)})
        Assert.Equal({"0.80", "80.00", "80.00"}, {Cell(f, 7, 1), Cell(f, 8, 1), Cell(f, 11, 1)})
        Scan(f, "T1.5")
        Assert.Equal("0.80", Cell(f, 7, 1))
        ' T1.5 is refused, and none of the commands added a line (3 = two lines plus one).
        Assert.Equal(3, f.MySuperDataView1.GetRowsNumber)
    End Sub

    <Fact>
    Public Sub Commands_RecomputeTheRunningTotal()
        Dim f As XSGL = TwoLines(200, 100)
        Scan(f, "S150")
        ' 150 + 100 = 250.00 after S150. After T0.8: 160 + 80 = 240.00.
        Assert.Equal("250.00", f.Label9.Text)
        Scan(f, "T0.8")
        Assert.Equal("240.00", f.Label9.Text)
    End Sub

    <Fact>
    Public Sub SpecialPriceGood_OnSecondAndThirdSheet_AddsNothingToTheTotal()
        Good("G1", 5, 100)
        Assert.True(FIni_DB_Exece("update goodStock set Remark = ?", "特价"))
        Dim f As XSGL = Till()
        Fire(f, "PictureBox9_Click")
        Scan(f, "G1")
        ' G1 is marked 特价 through goodStock.Remark. Scanned on the second and third sheets, it
        ' leaves the running total at 0.00.
        Assert.Equal("0.00", f.Label9.Text)
        Fire(f, "PictureBox10_Click")
        Scan(f, "G1")
        Assert.Equal("0.00", f.Label9.Text)
    End Sub

    <Fact>
    Public Sub EditLine_ByButtonF2DoubleClick_SavesQuantityAndDiscount_BadQuantityRefused()
        Good("G1", 5, 100)
        Dim f As XSGL = Till()
        Scan(f, "G1")
        SelectRow(f, 0)
        Key(f, Keys.F2)
        Assert.True(f.Panel7.Visible)
        ' Panel7 is hidden after each opening, so each of F2, double-click and Button1_Click_1 is
        ' seen to open it on its own.
        f.Panel7.Visible = False
        Fire(f, "MySuperDataView1_DoubleClick")
        Assert.True(f.Panel7.Visible)
        f.Panel7.Visible = False
        Fire(f, "Button1_Click_1")
        Assert.True(f.Panel7.Visible)
        Assert.Equal("1", f.TextBox3.Text)
        ' Zero, a fraction and text all get the same message and leave the quantity at 1.
        For Each bad As String In {"0", "1.5", "x"}
            f.TextBox3.Text = bad
            Assert.Equal({"数量输入错误，输入必须是大于0的整数。"}, Fire(f, "Button11_Click"))
        Next
        Assert.Equal("1", Cell(f, 9, 0))
        f.TextBox4.Text = ""
        f.TextBox3.Text = "2"
        ' With TextBox4 empty, quantity 2 previews 2 × 100 = 200.00 in Label31.
        Assert.Equal("200.00", f.Label31.Text)
        f.TextBox3.Text = "3"
        f.TextBox4.Text = "0.5"
        Assert.Single(Fire(f, "Button11_Click"), Function(m) m.EndsWith("商品销售信息修改成功。"))
        ' Quantity 3 at discount 0.5 gives 100 × 0.5 = 50.00 a piece and 150.00 for the line,
        ' which is also the running total. The panel then closes.
        Assert.Equal({"3", "0.5", "50.00", "150.00"}, {Cell(f, 9, 0), Cell(f, 7, 0), Cell(f, 8, 0), Cell(f, 11, 0)})
        Assert.Equal("150.00", f.Label9.Text)
        Assert.False(f.Panel7.Visible)
    End Sub

    <Fact>
    Public Sub DoubleClickOnSecondSheet_EditsItsLine()
        Good("G1", 5, 100)
        Dim f As XSGL = Till()
        Fire(f, "PictureBox9_Click")
        Scan(f, "G1")
        SelectRow(f, 0, "myDV2")
        ' The first grid's double-click handler, fired while sheet 2 is active, edits myDV2's
        ' selected line.
        Fire(f, "MySuperDataView1_DoubleClick")
        Assert.True(f.Panel7.Visible)
        Assert.Equal("1", f.TextBox3.Text)
    End Sub

    <Fact>
    Public Sub DeleteLine_ClearSale_ByButtonsAndKeys()
        Good("G1", 5)
        Good("G2", 5)
        Dim f As XSGL = Till()
        For Each code As String In {"G1", "G2", "G1"}
            Scan(f, code)
        Next
        SelectRow(f, 0)
        Fire(f, "Button3_Click")
        Assert.Equal({"1", "G2"}, {Cell(f, 0, 0), Cell(f, 1, 0)})
        Key(f, Keys.F3)
        ' F3 deletes the remaining line. Button4 and F4 below each clear a two-line or one-line
        ' sale, and a later scan starts again at row 0.
        Assert.Equal(1, f.MySuperDataView1.GetRowsNumber)
        Scan(f, "G1")
        Scan(f, "G2")
        Fire(f, "Button4_Click")
        Assert.Equal(1, f.MySuperDataView1.GetRowsNumber)
        Scan(f, "G1")
        Key(f, Keys.F4)
        Assert.Equal(1, f.MySuperDataView1.GetRowsNumber)
        Scan(f, "G2")
        Assert.Equal("G2", Cell(f, 1, 0))
    End Sub

    <Fact>
    Public Sub NoBarcodeItem_ByButtonAndF6_AddsLine_BadQuantityRefused()
        Dim f As XSGL = Till()
        Key(f, Keys.F6)
        Assert.True(f.Panel9.Visible)
        ' F6 and Button2 both show Panel9. It is hidden in between so each key and button is seen
        ' to open it.
        f.Panel9.Visible = False
        Fire(f, "Button2_Click")
        Assert.True(f.Panel9.Visible)
        f.TextBox6.Text = "2.5"
        Assert.Single(Fire(f, "Button13_Click"), Function(m) m.EndsWith("销售数量必须是正整数，请重试。"))
        f.TextBox7.Text = "30"
        f.TextBox6.Text = "2"
        Assert.Empty(Fire(f, "Button13_Click"))
        ' 2.5 is refused. 30 × 2 is added as a 无码商品 line of 60.00 and the panel closes.
        Assert.Equal({"无码商品", "30.00", "2", "60.00"}, {Cell(f, 1, 0), Cell(f, 8, 0), Cell(f, 9, 0), Cell(f, 11, 0)})
        Assert.Equal("60.00", f.Label9.Text)
        Assert.False(f.Panel9.Visible)
    End Sub

    <Fact>
    Public Sub NoBarcodeCancelled_NextScannedGoodKeepsItsPrice()
        Good("G1", 5, 100)
        Dim f As XSGL = Till()
        Fire(f, "Button2_Click")
        Fire(f, "Button12_Click")
        Fire(f, "Button2_Click")
        Fire(f, "PictureBox12_Click")
        Scan(f, "G1")
        ' Opening the no-barcode entry and cancelling it with Button12 or PictureBox12 leaves
        ' nothing behind. The next G1 scan gets quantity 1 at 100.00.
        Assert.Equal({"1", "100.00"}, {Cell(f, 9, 0), Cell(f, 8, 0)})
    End Sub

    <Fact>
    Public Sub GiftAndSpecialPrice_ToggleByButtonsAndKeys_ExcludeEachOther()
        Dim f As XSGL = TwoLines(100, 80)
        Fire(f, "Button7_Click")
        ' Button7 marks the selected line 赠品 with price and total 0. The running total is then
        ' G2's 80 alone.
        Assert.Equal({"赠品", "0.00", "0.00"}, {Cell(f, 12, 0), Cell(f, 8, 0), Cell(f, 11, 0)})
        Assert.Equal("80.00", f.Label9.Text)
        Key(f, Keys.F9)
        ' F9 does not unmark a gift line; F8 does. F8 restores discount 1.00 and the full 100, so
        ' the running total is 180.
        Assert.Equal("赠品", Cell(f, 12, 0))
        Key(f, Keys.F8)
        Assert.Equal({"", "1.00", "100.00", "100.00"}, {Cell(f, 12, 0), Cell(f, 7, 0), Cell(f, 8, 0), Cell(f, 11, 0)})
        Assert.Equal("180.00", f.Label9.Text)
        Fire(f, "Button8_Click")
        Assert.Equal("特价", Cell(f, 12, 0))
        Fire(f, "Button7_Click")
        ' Button8 marks the line 特价. Button7 is then refused, keeping 特价 and the 100 total, and F9
        ' clears the 特价 mark.
        Assert.Equal({"特价", "100.00"}, {Cell(f, 12, 0), Cell(f, 11, 0)})
        Key(f, Keys.F9)
        Assert.Equal("", Cell(f, 12, 0))
    End Sub

    <Fact>
    Public Sub MemberCard_ShowsMember_AppliesLevelDiscount_UnknownOrBadCardSellsWithoutMember()
        Good("G1", 5, 100)
        Good("G2", 5, 100)
        Member()
        Dim f As XSGL = Till()
        f.TextBox1.Text = "M001"
        ' Setting TextBox1 looks the member up at once. Name and level are shown, and the next G1
        ' is priced at the level discount: 100 × 0.8 = 80.00.
        Assert.Equal({"张三", "金卡"}, {f.Label15.Text, f.Label19.Text})
        Assert.True(f.Label14.Visible)
        Scan(f, "G1")
        Assert.Equal({"0.80", "80.00"}, {Cell(f, 7, 0), Cell(f, 8, 0)})
        f.TextBox1.Text = "M009"
        Assert.False(f.Label14.Visible)
        ' The unknown card M009 hides Label14. G1 merges into the existing line as quantity 2 and
        ' keeps its 80, so 160.00 is due.
        Scan(f, "G1")
        Assert.Equal("2", Cell(f, 9, 0))
        Fire(f, "Button9_Click")
        Assert.Contains("销售流水号000001销售完成。", Pay(f, "160.00"))
        ' A card number that the lookup refuses leaves no member on the sale either.
        f.TextBox1.Text = "M001"
        ' Setting M001 first and then the quoted M001' shows that a refused number clears a member
        ' who was already found.
        f.TextBox1.Text = "M001'"
        Scan(f, "G2")
        Fire(f, "Button9_Click")
        Assert.Equal("非会员", f.Label74.Text)
        Assert.Contains("销售流水号000002销售完成。", Pay(f, "100.00"))
        ' Across both sales the largest MemberID is empty and the largest MemberPoint is 0, so
        ' neither sale was booked to a member.
        Assert.Equal({"", "0"}, Row("select max(MemberID), max(MemberPoint) from " & Sell))
    End Sub

    Private Function Pay(ByVal f As XSGL, ByVal amount As String) As String()
        f.TextBox8.Text = amount
        Return Fire(f, "TextBox8_KeyPress", e:=New KeyPressEventArgs(ChrW(Keys.Enter)))
    End Function

    Private ReadOnly Sell As String = "sell_" & Now.ToString("yyyyMM")

    <Fact>
    Public Sub CashSale_WritesSaleStockMoneyBox_ShortCashAndEmptySaleRefused()
        Good("G1", 5, 100)
        Dim f As XSGL = Till()
        ' Checkout on an empty sale is refused.
        Assert.Equal({"您还没有添加销售商品。有销售记录才能进入结算功能。"}, Fire(f, "Button9_Click"))
        Scan(f, "G1")
        Scan(f, "G1")
        Key(f, Keys.F5)
        Assert.True(f.Panel13.Visible)
        Assert.Equal({"200.00", "200.00"}, {f.Label58.Text, f.TextBox8.Text})
        ' F5 opens checkout with the 200.00 due already filled in. 150 is refused as less than
        ' that.
        Assert.Equal({"收款输入金额为￥150元 小于应收金额￥200.00元，请重试。"}, Pay(f, "150"))
        f.TextBox8.Text = "250"
        Assert.Equal("50.00", f.Label62.Text)
        Fire(f, "PictureBox16_Click")
        ' Entering 250 shows 50.00 change. PictureBox16 resets the amount to the amount due.
        Assert.Equal({"200.00", "0.00"}, {f.TextBox8.Text, f.Label62.Text})
        Assert.Contains("销售流水号000001销售完成。", Pay(f, "200.00"))
        Assert.False(f.Panel13.Visible)
        Assert.Equal(1, f.MySuperDataView1.GetRowsNumber)
        Assert.Equal({"000001", "G1", "2", "200", "现金支付", ""}, Row("select OrderID, GoodID, OutNumber, ALLSellPrice, CashType, MemberID from " & Sell))
        Assert.Equal(3, CInt(Value("select InNumber from goodStock where GoodID = ?", "G1")))
        ' Order 000001 is booked as 现金支付 with no member, stock goes from 5 to 3 and MoneyBox gets
        ' 200.
        Assert.Equal(200D, CDec(Value("select Money from MoneyBox")))
    End Sub

    <Fact>
    Public Sub CashSale_OnEachSheet_BadQuantityFailedInsertOrStockUpdate_NotReportedComplete()
        Good("G1", 5, 100)
        ' The month's sales table has only OrderID, so each sale-row insert fails.
        Assert.True(FIni_DB_Exece("create table " & Sell & " (OrderID char(6))"))   ' the sale rows' inserts fail
        Dim f As XSGL = Till()
        For k As Integer = 0 To 2
            Fire(f, Sheets(k, 0))
            Scan(f, "G1")
            Dim g As MySuperDataView.MySuperDataView = Grid(f, Sheets(k, 1))
            For Each quantity As String In {"x", "1"}
                Fire(f, "Button9_Click")
                ' Writing the cell puts a quantity in directly, without the edit panel. "x" and
                ' then "1" are tried on each sheet.
                g.setUnitValue_TextBox(9, 0) = quantity
                Assert.DoesNotContain(Pay(f, "100.00"), Function(m) m.EndsWith("销售完成。"))
                Assert.Equal(2, g.GetRowsNumber)
                ' Neither the bad quantity nor the failed insert changes stock or MoneyBox, and
                ' the line stays on the grid.
                Assert.Equal({5D, 0D}, {CDec(Value("select InNumber from goodStock")), CDec(Value("select Money from MoneyBox"))})
                g.setUnitValue_TextBox(9, 0) = "1"
            Next
        Next
        Assert.True(FIni_DB_Exece("drop table " & Sell))
        ' With the table dropped, the trigger makes every goodStock update abort.
        Assert.True(FIni_DB_Exece("create trigger NoStock before update on goodStock begin select raise(abort, 'no'); end"))
        For k As Integer = 0 To 2
            Fire(f, Sheets(k, 0))
            Fire(f, "Button9_Click")
            Assert.DoesNotContain(Pay(f, "100.00"), Function(m) m.EndsWith("销售完成。"))
        Next
        ' Three rows remain in the sales table, one per sheet, though no sale was reported
        ' complete.
        Assert.Equal(3, Rows("select * from " & Sell).Count)
    End Sub

    <Fact>
    Public Sub MemberSale_OnEachSheet_OneRowFails_SoldRowsLeaveTheGridAndAreBooked_NoPoints()
        Good("G1", 5, 100)
        Good("G2", 5, 100)
        Member()
        Dim f As XSGL = Till()
        For k As Integer = 0 To 2
            Fire(f, Sheets(k, 0))
            f.TextBox1.Text = "M001"
            Scan(f, "G1")
            Scan(f, "G2")
        Next
        ' Each sheet holds G1 and G2 at 80 each for M001. Removing G2's goodStock row makes its
        ' stock lookup fail.
        Assert.True(FIni_DB_Exece("delete from goodStock where GoodID = ?", "G2"))   ' G2's stock lookup fails
        For k As Integer = 0 To 2
            Fire(f, Sheets(k, 0))
            Fire(f, "Button9_Click")
            Assert.DoesNotContain(Pay(f, "160.00"), Function(m) m.EndsWith("销售完成。"))
            Dim g As MySuperDataView.MySuperDataView = Grid(f, Sheets(k, 1))
            Assert.Equal({"2", "1", "G2"}, {CStr(g.GetRowsNumber), g.setUnitValue_TextBox(0, 0), g.setUnitValue_TextBox(1, 0)})
            Assert.Equal({80D * (k + 1), 500D}, {CDec(Value("select Money from MoneyBox")), CDec(Value("select grade from member_Info"))})
        Next
    End Sub

    <Fact>
    Public Sub MemberSale_OnEachSheet_GiftInTheMiddle_NoRowEarnsPoints()
        For Each code As String In {"G1", "G2", "G3"}
            Good(code, 5, 100)
        Next
        Member()
        Dim f As XSGL = Till()
        For k As Integer = 0 To 2
            Fire(f, Sheets(k, 0))
            f.TextBox1.Text = "M001"
            For Each code As String In {"G1", "G2", "G3"}
                Scan(f, code)
            Next
            SelectRow(f, 1, Sheets(k, 1))
            Fire(f, "Button7_Click")
            Fire(f, "Button9_Click")
            Assert.Contains("销售流水号00000" & k + 1 & "销售完成。", Pay(f, "160.00"))
        Next
        ' All 9 rows are booked, gift rows included, yet no row earns points and the grade stays
        ' at 500.
        Assert.Equal({"9", "0", "500"}, Row("select count(*), max(MemberPoint), (select grade from member_Info) from " & Sell))
    End Sub

    <Fact>
    Public Sub ListPriceTotal_KeepsFractions_NoDiscountShowsNone()
        Good("G1", 5, 59.5D)
        Dim f As XSGL = Till()
        Scan(f, "G1")
        Fire(f, "Button9_Click")
        ' A list price of 59.5 keeps its fraction in the amount due and the list total, and with
        ' no discount the discount amount shows 0.00.
        Assert.Equal({"59.50", "59.50", "0.00"}, {f.Label58.Text, f.Label66.Text, f.Label68.Text})
    End Sub

    ''' <summary>Opens the till, puts member M001 and one G1 (80.00 after the member discount) on the sale and opens checkout.</summary>
    Private Function MemberCheckout() As XSGL
        Good("G1", 5, 100)
        Member()
        Dim f As XSGL = Till()
        f.TextBox1.Text = "M001"
        Scan(f, "G1")
        Fire(f, "Button9_Click")
        ' Due 80.00, 8 points to earn (80 / 10) and 500 points held.
        Assert.Equal({"80.00", "8", "500"}, {f.Label58.Text, f.Label70.Text, f.Label72.Text})
        Return f
    End Function

    Private Function PayType(ByVal f As XSGL, ByVal i As Integer) As String()
        ' Changing the index runs ComboBox1's handler, and its messages are returned.
        Return Msgs(Sub() f.ComboBox1.SelectedIndex = i)
    End Function

    <Fact>
    Public Sub MemberCardPayment_TakesBalance_AddsPoints()
        Dim f As XSGL = MemberCheckout()
        PayType(f, 2)
        Assert.True(f.Panel15.Visible)
        ' Index 2 is the member card, with the whole balance of 50 offered.
        Assert.Equal({"50.00", "50.00"}, {f.Label82.Text, f.TextBox10.Text})
        Fire(f, "Button16_Click")
        ' Applying 50 of the 80 leaves 30.00 to pay with no change.
        Assert.Equal({"30.00", "0.00"}, {f.TextBox8.Text, f.Label62.Text})
        Assert.Contains("销售流水号000001销售完成。", Pay(f, "30.00"))
        Assert.Equal(0D, CDec(Value("select balance from member_Info")))
        Assert.Equal(508, CInt(Value("select grade from member_Info")))
        Assert.Equal({"会员卡支付", "M001", "张三", "8", "80"}, Row("select CashType, MemberID, memberName, MemberPoint, ALLSellPrice from " & Sell))
        Assert.Equal(80D, CDec(Value("select Money from MoneyBox")))
        ' The balance drops to 0 and the grade rises by 8 to 508. MoneyBox still takes the whole
        ' 80, and the member box is cleared.
        Assert.Equal("", f.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub PointsPayment_SpendsPoints_CashRest_NoNewPoints()
        Dim f As XSGL = MemberCheckout()
        PayType(f, 3)
        Assert.True(f.Panel17.Visible)
        f.TextBox9.Text = "300"
        ' Index 3 spends points. 300 points pay 3 yuan and leave 200.
        Assert.Equal({"3", "200"}, {f.Label81.Text, f.Label94.Text})
        Fire(f, "Button18_Click")
        Assert.Equal("77.00", f.TextBox8.Text)
        Assert.Contains("销售流水号000001销售完成。", Pay(f, "77.00"))
        Assert.Equal(200, CInt(Value("select grade from member_Info")))
        Assert.Equal(0, CInt(Value("select MemberPoint from " & Sell)))
        ' 80 - 3 = 77 is paid. The grade stays at 200, as a points payment earns none, and
        ' MoneyBox gets 77.
        Assert.Equal(77D, CDec(Value("select Money from MoneyBox")))
    End Sub

    <Fact>
    Public Sub VoucherPayment_InactiveRefused_ActiveUsedUp()
        Assert.True(FIni_DB_Exece("insert into Coupon (CouponID, Money, EndTime, OFlg) values (?,?,?,?)", "C1", 30, Now.AddYears(1), 1))
        Assert.True(FIni_DB_Exece("insert into Coupon (CouponID, Money, EndTime, OFlg) values (?,?,?,?)", "C2", 30, Now.AddYears(1), 0))
        Dim f As XSGL = MemberCheckout()
        PayType(f, 4)
        Assert.True(f.Panel19.Visible)
        f.TextBox11.Text = "C2"
        ' C2 has OFlg 0 and is refused as cancelled.
        Assert.Equal({"代金券ID[C2]已经[注销]不能使用，请更换代金券。"}, Fire(f, "Button20_Click"))
        f.TextBox11.Text = "C1"
        Assert.Empty(Fire(f, "Button20_Click"))
        ' C1's 30 leaves 50.00 due, and PictureBox15 completes the sale.
        Assert.Equal("50.00", f.TextBox8.Text)
        Assert.Contains("销售流水号000001销售完成。", Fire(f, "PictureBox15_Click"))
        Assert.Equal(0, CInt(Value("select OFlg from Coupon where CouponID = ?", "C1")))
        Assert.False(IsDBNull(Value("select UseTime from Coupon where CouponID = ?", "C1")))
        ' The used coupon gets OFlg 0 and a UseTime, and MoneyBox gets 50.
        Assert.Equal({"代金券支付", "50"}, {CStr(Value("select CashType from " & Sell)).Trim, CStr(Value("select Money from MoneyBox"))})
    End Sub

    <Fact>
    Public Sub BadVoucherText_ClearsTheVoucher_KeepsTheMember()
        Dim f As XSGL = MemberCheckout()
        PayType(f, 4)
        ' A quote in the voucher text clears the box but keeps the member.
        Assert.Equal({"代金券输入不合法，请重新输入。"}, Msgs(Sub() f.TextBox11.Text = "C'1"))
        Assert.Equal({"", "M001"}, {f.TextBox11.Text, f.TextBox1.Text})
    End Sub

    <Fact>
    Public Sub BankCard_Sells_PaymentRights26To29AndReturnRight25Refused()
        Dim f As XSGL = MemberCheckout()
        PayType(f, 1)
        ' The bank-card choice completes with 0.00 entered, and MoneyBox still gets 80.
        Assert.Contains("销售流水号000001销售完成。", Pay(f, "0.00"))
        Assert.Equal("银行卡支付", CStr(Value("select CashType from " & Sell)).Trim)
        Assert.Equal(80D, CDec(Value("select Money from MoneyBox")))
        CloseAll()
        ' Zeros at 0-based positions 25 to 29 remove the return right (25) and the four payment
        ' rights (26 to 29). The till is reopened after CloseAll so the new rights are read.
        Assert.True(FIni_DB_Exece("update employee set popedom = ?", New String("1"c, 25) & "00000" & "11"))
        f = Till()
        Scan(f, "G1")
        Fire(f, "Button9_Click")
        f.TextBox1.Text = "M001"
        Assert.Equal({"您暂未开通 银行卡支付 功能权限。"}, PayType(f, 1))
        Assert.Equal({"您暂未开通 会员卡支付 功能权限。"}, PayType(f, 2))
        Assert.Equal({"您暂未开通 积分支付 功能权限。"}, PayType(f, 3))
        Assert.Equal({"您暂未开通 代金券支付 功能权限。"}, PayType(f, 4))
        ' Each refused payment choice puts ComboBox1 back to 0.
        Assert.Equal(0, f.ComboBox1.SelectedIndex)
        Assert.Equal({"您没有销售退货权限，如需要此权限请联系超级管理员开通。"}, Fire(f, "Button6_Click"))
    End Sub

    <Fact>
    Public Sub Overpayment_IntoMemberAccount_OnceAndNoChange_NothingOverRefused()
        Dim f As XSGL = MemberCheckout()
        f.TextBox8.Text = "80"
        ' Entering exactly the 80 due leaves nothing to top up.
        Assert.Equal({"没有多余金额可充入会员账户。"}, Fire(f, "PictureBox19_Click"))
        f.TextBox8.Text = "100"
        Assert.Empty(Fire(f, "PictureBox19_Click"))
        Dim c As CHONGZHI = Opened(Of CHONGZHI)()
        ' 100 - 80 = 20.00 is offered to CHONGZHI.
        Assert.Equal("20.00", c.TextBox1.Text)
        Assert.Equal({"会员【张三】账户充值20.00元成功。"}, Fire(c, "Button1_Click"))
        Assert.Equal(70D, CDec(Value("select balance from member_Info")))
        ' The balance goes 50 + 20 = 70. The amount returns to 80 with no change, and a second
        ' top-up is refused.
        Assert.Equal({"80.00", "0.00"}, {f.TextBox8.Text, f.Label62.Text})
        Assert.Equal({"没有多余金额可充入会员账户。"}, Fire(f, "PictureBox19_Click"))
        Assert.Contains("销售流水号000001销售完成。", Pay(f, "80.00"))
        ' MoneyBox holds only the sale's 80, not the 20 top-up.
        Assert.Equal({70D, 80D}, {CDec(Value("select balance from member_Info")), CDec(Value("select Money from MoneyBox"))})
    End Sub

    <Fact>
    Public Sub SalesReturn_ByButtonAndF7_PutsGoodsBack_RefundsMoneyBox_NotTwice()
        Good("G1", 5, 100)
        Dim f As XSGL = Till()
        Scan(f, "G1")
        Fire(f, "Button9_Click")
        Assert.Contains("销售流水号000001销售完成。", Pay(f, "100.00"))
        Fire(f, "Button6_Click")
        Dim r As XSGL_TGGL = Opened(Of XSGL_TGGL)()
        ' Button6 opens the return form, and F7 opens it again after it is closed.
        Assert.NotNull(r)
        r.Close()
        Key(f, Keys.F7)
        r = Opened(Of XSGL_TGGL)()
        r.TextBox1.Text = "000001"
        r.TextBox2.Text = "G1"
        r.TextBox3.Text = "1"
        r.TextBox4.Text = "尺码不合适"
        Assert.Equal({"流水号000001商品G1退货1件完成，退款100.00元。"}, Fire(r, "Button1_Click"))
        Assert.Equal(5, CInt(Value("select InNumber from goodStock where GoodID = ?", "G1")))
        Assert.Equal(0D, CDec(Value("select Money from MoneyBox")))
        ' Returning one G1 from order 000001 restocks to 5 and refunds 100, leaving MoneyBox at 0.
        ' The reason is stored in the month's returnGoods_ table.
        Assert.Equal("尺码不合适", CStr(Value("select Reason from returnGoods_" & Now.ToString("yyyyMM"))).Trim)
        r.TextBox2.Text = "G1"
        r.TextBox3.Text = "1"
        r.TextBox4.Text = "尺码不合适"
        ' The same good cannot be returned twice, and stock and MoneyBox are left as they were.
        Assert.Equal({"退货数量不能大于销售数量0。"}, Fire(r, "Button1_Click"))
        Assert.Equal(5, CInt(Value("select InNumber from goodStock where GoodID = ?", "G1")))
        Assert.Equal(0D, CDec(Value("select Money from MoneyBox")))
    End Sub

    <Fact>
    Public Sub Button5AndF10_ShowPanel11()
        Dim f As XSGL = Till()
        Fire(f, "Button5_Click")
        Assert.True(f.Panel11.Visible)
        Key(f, Keys.F10)
        ' Button5 shows Panel11, and each F10 toggles it.
        Assert.False(f.Panel11.Visible)
        Key(f, Keys.F10)
        Assert.True(f.Panel11.Visible)
    End Sub

    <Fact>
    Public Sub SheetTabs_Switch_WhenStartedOutsideTheProgramFolder()
        Good("G1", 5, 100)
        Dim f As XSGL = Till()
        Scan(f, "G1")
        Environment.CurrentDirectory = IO.Path.GetTempPath()
        Fire(f, "PictureBox9_Click")
        Fire(f, "PictureBox10_Click")
        Fire(f, "PictureBox4_Click")
        ' With the working directory outside the program folder, switching sheets still brings
        ' back sheet 1's total and its Label10 summary.
        Assert.Equal({"100.00", "数量1个 原价100.00元"}, {f.Label9.Text, f.Label10.Text})
    End Sub

    <Fact>
    Public Sub ThreeSalesSideBySide_KeepLinesAndMembers_SecondSells()
        Good("G1", 5, 100)
        Good("G2", 5, 100)
        Member()
        Dim f As XSGL = Till()
        Scan(f, "G1")
        Fire(f, "PictureBox9_Click")
        Assert.False(f.MySuperDataView1.Visible)
        ' Each sheet keeps its own lines, member and total. Sheet 2 starts empty.
        Assert.Equal("0.00", f.Label9.Text)
        f.TextBox1.Text = "M001"
        Scan(f, "G2")
        Assert.Equal("80.00", f.Label9.Text)
        Fire(f, "PictureBox10_Click")
        ' Sheet 3 shows no member even though sheet 2 has M001.
        Assert.Equal({"0.00", ""}, {f.Label9.Text, f.TextBox1.Text})
        Fire(f, "PictureBox4_Click")
        Assert.True(f.MySuperDataView1.Visible)
        Assert.Equal({"100.00", "G1", ""}, {f.Label9.Text, Cell(f, 1, 0), f.TextBox1.Text})
        Fire(f, "PictureBox9_Click")
        ' Returning to sheet 2 restores M001 and its 80.00.
        Assert.Equal({"80.00", "M001"}, {f.Label9.Text, f.TextBox1.Text})
        Fire(f, "Button9_Click")
        Assert.Contains("销售流水号000001销售完成。", Pay(f, "80.00"))
        ' Only sheet 2's G2 is booked, at 80 with 8 points for M001.
        Assert.Equal({"G2", "80", "M001", "8"}, Row("select GoodID, ALLSellPrice, MemberID, MemberPoint from " & Sell))
        Assert.Equal(508, CInt(Value("select grade from member_Info")))
        Fire(f, "PictureBox4_Click")
        ' Sheet 1's G1 line is untouched: one line plus one.
        Assert.Equal(2, f.MySuperDataView1.GetRowsNumber)
    End Sub

End Class

Imports Xunit
Imports MiviTor

' Purchasing from Main's menu: receiving batches (JHGL), the item picker (JHGL_SPXZ), returns to the
' supplier (PLDBDJ) and their history (CAIGOUTUIHUILIST), each through the form's own handlers.
Public Class PurchaseTests
    Implements IDisposable

    Public Sub New()
        TestDb.Fresh()
        ' The basic data a shop enters first (XXWH_LYCXXSD / XXWH_GPSD) beside the seed's colours, units and size group:
        ' the category (the shipped root, given the seeded size group) and a supplier.
        FIni_DB_Exece("update GoodsTypeManage set TypeName = ?, SizeGroupID = 1", "上衣")
        FIni_DB_Exece("insert into Supplier (Name) values (?)", "甲厂")
    End Sub

    ''' <summary>
    ''' Clears the shared form references so the next test's checks on PubForm and PubMiniForm see
    ''' none of this test's forms, then closes the windows.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        PubForm = Nothing
        PubMiniForm = Nothing
        CloseAll()
    End Sub

    Private Function OpenJHGL() As JHGL
        ' Ui.Menu returns the messages the menu click raised; none is expected before the opened
        ' JHGL is taken.
        Assert.Empty(Ui.Menu("进货管理"))
        Return Ui.Opened(Of JHGL)()
    End Function

    ''' <summary>Types one line into JHGL's entry fields: code, quantity and cost (tag price 100, discount 0.8).</summary>
    Private Function Fill(ByVal f As JHGL, ByVal code As String, ByVal qty As String, ByVal cost As String) As String()
        ' Ui.Msgs collects the messages raised while the fields are set, and most callers ignore
        ' them; Button4 (add) or Button6 (save an edit) must still be fired to use the values.
        Return Ui.Msgs(Sub()
                           f.ComboBox2.Text = code
                           f.ComboBox3.Text = "上衣"
                           ' Going through -1 makes index 0 a real change even when the box
                           ' already shows it, so its SelectedIndexChanged handler runs on every
                           ' Fill.
                           f.ComboBox5.SelectedIndex = -1
                           f.ComboBox5.SelectedIndex = 0
                           f.TextBox8.Text = "T恤"
                           f.ComboBox7.Text = "甲厂"
                           f.ComboBox8.SelectedIndex = 0
                           f.ComboBox4.SelectedIndex = 1
                           f.ComboBox9.SelectedIndex = 0
                           f.ComboBox10.SelectedIndex = 0
                           f.TextBox1.Text = qty
                           f.TextBox2.Text = "100"
                           f.TextBox3.Text = cost
                           f.TextBox4.Text = "0.8"
                       End Sub)
    End Function

    <Fact>
    Public Sub JHGL_NewBatch_AddLines_Save_Reload()
        Dim f As JHGL = OpenJHGL()
        ' The batch number is today's date plus a two-digit sequence: on a fresh database Button3
        ' (new batch) gives 01, and after a save the label moves on to 02.
        Dim batch As String = Now.ToString("yyyyMMdd") & "01"
        Ui.Fire(f, "Button3_Click")
        Assert.Equal(batch, f.Label39.Text)
        ' Button1 shows the remark panel; Button9 copies its text to Label6 as the batch remark,
        ' which is saved into BlockOrder.
        Ui.Fire(f, "Button1_Click")
        Assert.True(f.Panel7.Visible)
        f.TextBox6.Text = "春装"
        Ui.Fire(f, "Button9_Click")
        Assert.Equal("春装", f.Label6.Text)
        Fill(f, "A001", "3", "50")
        Assert.Empty(Ui.Fire(f, "Button4_Click"))
        Fill(f, "A002", "2", "40")
        Assert.Empty(Ui.Fire(f, "Button4_Click"))
        ' Two lines plus the grid's empty last row.
        Assert.Equal(3, f.MySuperDataView1.GetRowsNumber)
        ' Button6 saves every line and leaves the grid with only its empty row.
        Assert.Equal({"批次号" & batch & "入库完成。"}, Ui.Fire(f, "Button6_Click"))
        Assert.Equal(1, f.MySuperDataView1.GetRowsNumber)
        Assert.Equal(3, CInt(Value("select InNumber from goodStock where GoodID=?", "A001")))
        ' Saving writes a per-batch table named goodStock_ plus the batch number, one row per
        ' line.
        Assert.Equal(2L, CLng(Value("select count(*) from goodStock_" & batch)))
        Assert.Equal("春装", Value("select Remark from BlockOrder where BlockName=?", batch))
        ' The cash box falls by the cost of the goods: 3 × 50 + 2 × 40 = 230.
        Assert.Equal(-230D, CDec(Value("select Money from MoneyBox")))
        Assert.Equal(Now.ToString("yyyyMMdd") & "02", f.Label39.Text)

        ' The same code again in a new batch adds to goodStock; reloading the first batch lists its lines.
        Ui.Fire(f, "Button3_Click")
        Fill(f, "A001", "1", "50")
        Ui.Fire(f, "Button4_Click")
        Ui.Fire(f, "Button6_Click")
        ' goodStock keeps one row per code, so the second batch's 1 is added to the first batch's
        ' 3.
        Assert.Equal(4, CInt(Value("select InNumber from goodStock where GoodID=?", "A001")))
        f.ComboBox1.Text = batch
        ' Button2 loads the batch named in ComboBox1 back into the grid.
        Ui.Fire(f, "Button2_Click")
        Assert.Equal(3, f.MySuperDataView1.GetRowsNumber)
        Assert.Equal("A001", f.MySuperDataView1.setUnitValue_TextBox(1, 0))
    End Sub

    ''' <summary>A new batch in JHGL with two lines, not yet saved: A001 × 3 at 50 and A002 × 2 at 40.</summary>
    Private Function TwoLines() As JHGL
        Dim f As JHGL = OpenJHGL()
        Ui.Fire(f, "Button3_Click")
        Fill(f, "A001", "3", "50")
        Ui.Fire(f, "Button4_Click")
        Fill(f, "A002", "2", "40")
        Ui.Fire(f, "Button4_Click")
        Return f
    End Function

    ''' <summary>Receives those two lines as batch yyyyMMdd01.</summary>
    Private Function Receive() As String
        ' TwoLines opens JHGL itself, so the form saved here is one Receive never returns; callers
        ' reach it again through Ui.Opened.
        Ui.Fire(TwoLines(), "Button6_Click")
        Return Now.ToString("yyyyMMdd") & "01"
    End Function

    <Fact>
    Public Sub GoodsBrowse_FromTheMenu_Searches_DoubleClickLeavesTheScreenBehind()
        ' Receive leaves JHGL open; its current code is noted so the test can show the picker's
        ' double-click leaves it unchanged when the picker comes from the menu.
        Receive()
        ' Renaming A002 lets the name search below match only that good.
        FIni_DB_Exece("update goodStock set GoodName = ? where GoodID = ?", "裤子", "A002")
        Dim f As JHGL = Ui.Opened(Of JHGL)(), code As String = f.ComboBox2.Text
        Ui.Menu("商品浏览")
        Dim g As JHGL_SPXZ = CType(PubMiniForm, JHGL_SPXZ)
        g.ComboBox1.Text = "商品名称"
        g.TextBox1.Text = "裤子"
        Assert.Empty(Ui.Fire(g, "Button1_Click"))
        Assert.Equal(2, g.MySuperDataView1.GetRowsNumber)   ' the goods found and the grid's empty row
        Assert.Equal("A002", g.MySuperDataView1.setUnitValue_TextBox(1, 0))
        g.ComboBox1.Text = "供货商"
        g.TextBox1.Text = "甲"
        Ui.Fire(g, "Button1_Click")
        ' Both goods share the supplier, so the partial text finds two rows plus the empty one.
        Assert.Equal(3, g.MySuperDataView1.GetRowsNumber)
        Pick(g.MySuperDataView1, 0)
        Ui.Fire(g, "MySuperDataView1_DoubleClick")
        ' The picker may not close at once, so this polls until PubMiniForm is cleared before
        ' asserting.
        Until(Function() PubMiniForm Is Nothing, 2)
        Assert.Null(PubMiniForm)
        ' Opened from the menu, the picker closes back to the same JHGL screen without writing
        ' into ComboBox2.
        Assert.Same(f, PubForm)
        Assert.Equal(code, f.ComboBox2.Text)
    End Sub

    <Fact>
    Public Sub JHGL_BadInput_GivesMessages()
        Dim f As JHGL = OpenJHGL()
        ' Button2 with no batch chosen gives the choose-a-batch message instead of loading
        ' anything.
        Assert.Equal({"您还没有选择批次，请先选择批次。"}, Ui.Fire(f, "Button2_Click"))
        Ui.Fire(f, "Button3_Click")
        ' An empty code is refused before any other field is checked.
        Fill(f, "", "3", "50")
        Assert.Equal({" 批次号不能为空，请完成输入。"}, Ui.Fire(f, "Button4_Click"))
        Fill(f, "A001", "3", "50")
        ' A fractional quantity is refused like an empty one; nothing is added, so only the empty
        ' row remains.
        f.TextBox1.Text = "1.5"
        Assert.Equal({"进货数量不能为空，输入必须是大于零的整数，请重新输入。"}, Ui.Fire(f, "Button4_Click"))
        Assert.Equal(1, f.MySuperDataView1.GetRowsNumber)
    End Sub

    <Fact>
    Public Sub JHGL_PriceTypoNegativeCostZeroQuantity_GiveMessages_AddAndEdit()
        Dim f As JHGL = OpenJHGL()
        Ui.Fire(f, "Button3_Click")
        Fill(f, "A001", "3", "50")
        ' A letter O in place of each zero.
        f.TextBox2.Text = "1OO"
        Assert.Equal({"铭牌价不能为空，输入必须是数字，请重新输入。"}, Ui.Fire(f, "Button4_Click"))
        ' A bad tag price clears TextBox2, so it must be typed again.
        Assert.Equal("", f.TextBox2.Text)
        Fill(f, "A001", "3", "-5")
        ' Only the first message is checked; the negative cost clears TextBox3 and keeps the valid
        ' tag price 100.
        Assert.Equal("进货价不能负数，请重新输入。", Ui.Fire(f, "Button4_Click")(0))
        Assert.Equal({"", "100"}, {f.TextBox3.Text, f.TextBox2.Text})
        Fill(f, "A001", "0", "50")
        Assert.Equal({"进货数量不能为空，输入必须是大于零的整数，请重新输入。"}, Ui.Fire(f, "Button4_Click"))
        Assert.Equal(1, f.MySuperDataView1.GetRowsNumber)

        ' The same while a line is edited: the typo gives its message, a zero quantity is refused.
        Fill(f, "A001", "3", "50")
        Ui.Fire(f, "Button4_Click")
        ' Button5 puts the picked line back into the entry fields; Button6 then stores the edit,
        ' and the same price and quantity checks run there.
        Pick(f.MySuperDataView1, 0)
        Ui.Fire(f, "Button5_Click")
        f.TextBox2.Text = "1OO"
        Assert.Equal({"铭牌价不能为空，输入必须是数字，请重新输入。"}, Ui.Fire(f, "Button6_Click"))
        Pick(f.MySuperDataView1, 0)
        Ui.Fire(f, "Button5_Click")
        f.TextBox1.Text = "0"
        Assert.Equal({"进货数量不能为空，输入必须是大于零的整数，请重新输入。"}, Ui.Fire(f, "Button6_Click"))
        ' The refused edit leaves the line's quantity (column 8) at 3.
        Assert.Equal("3", f.MySuperDataView1.setUnitValue_TextBox(8, 0))
    End Sub

    <Fact>
    Public Sub JHGL_EditDeleteCancelLine()
        Dim f As JHGL = TwoLines()
        Pick(f.MySuperDataView1, 0)
        Ui.Fire(f, "Button5_Click")
        Assert.Equal("A001", f.ComboBox2.Text)
        Assert.Equal("3", f.TextBox1.Text)
        ' While a line is being edited, Button4 (add) is disabled.
        Assert.False(f.Button4.Enabled)
        f.TextBox1.Text = "5"
        Assert.Empty(Ui.Fire(f, "Button6_Click"))
        Assert.Equal("5", f.MySuperDataView1.setUnitValue_TextBox(8, 0))
        ' Column 11 holds quantity × cost: 5 × 50 = 250.00.
        Assert.Equal("250.00", f.MySuperDataView1.setUnitValue_TextBox(11, 0))
        Pick(f.MySuperDataView1, 1)
        Ui.Fire(f, "Button5_Click")
        ' Button8 cancels the edit of the second line: the fields are cleared and adding is
        ' enabled again.
        Ui.Fire(f, "Button8_Click")
        Assert.Equal("", f.ComboBox2.Text)
        Assert.True(f.Button4.Enabled)
        Pick(f.MySuperDataView1, 0)
        ' Button7 deletes the picked line, leaving A002 first and the empty row.
        Ui.Fire(f, "Button7_Click")
        Assert.Equal(2, f.MySuperDataView1.GetRowsNumber)
        Assert.Equal("A002", f.MySuperDataView1.setUnitValue_TextBox(1, 0))
    End Sub

    <Fact>
    Public Sub JHGL_Helpers_NewCode_Picker_BasicData_BatchFromElsewhere()
        Receive()
        Dim f As JHGL = OpenJHGL()
        ' PictureBox2 fills ComboBox2 with a new all-digit code.
        Ui.Fire(f, "PictureBox2_Click")
        Assert.Matches("^[0-9]+$", f.ComboBox2.Text)
        ' Each basic-data link opens its maintenance window as PubMiniForm: Label37 the size-group
        ' one, the others the general one.
        For Each l As String In {"Label33_Click", "Label35_Click", "Label38_Click", "Label48_Click", "Label37_Click"}
            Ui.Fire(f, l)
            Assert.Equal(If(l = "Label37_Click", "XXWH_GPSD", "XXWH_LYCXXSD"), PubMiniForm.GetType.Name)
        Next

        ' The item picker (mode 3): browse by category and stock level, search, and return a code.
        Ui.Fire(f, "PictureBox4_Click")
        Dim g As JHGL_SPXZ = CType(PubMiniForm, JHGL_SPXZ)
        Dim node As TreeNode = g.TreeView1.Nodes(0)
        ' Clicking the category root lists both received goods plus the empty row; with
        ' RadioButton2 checked the same click leaves only the empty row.
        Ui.Fire(g, "TreeView1_NodeMouseClick", e:=New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, 0, 0))
        Assert.Equal(3, g.MySuperDataView1.GetRowsNumber)
        g.RadioButton2.Checked = True
        Ui.Fire(g, "TreeView1_NodeMouseClick", e:=New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, 0, 0))
        Assert.Equal(1, g.MySuperDataView1.GetRowsNumber)
        ' Button2 resets the picker's options, which leaves RadioButton4 checked.
        Ui.Fire(g, "Button2_Click")
        Assert.True(g.RadioButton4.Checked)
        ' Index 3 of the field list searches by quantity, which needs a number.
        g.ComboBox1.SelectedIndex = 3
        g.TextBox1.Text = "abc"
        Assert.Equal({"按数量查询时查询内容输入项必须为数字！"}, Ui.Fire(g, "Button1_Click"))
        g.ComboBox1.SelectedIndex = 0
        g.TextBox1.Text = "A002"
        Assert.Empty(Ui.Fire(g, "Button1_Click"))
        Assert.Equal(2, g.MySuperDataView1.GetRowsNumber)
        Assert.Equal("A002", g.MySuperDataView1.setUnitValue_TextBox(1, 0))
        Pick(g.MySuperDataView1, 0)
        ' Opened from JHGL, a double-click closes the picker and copies the picked good's code,
        ' name and supplier into JHGL's entry fields.
        Ui.Fire(g, "MySuperDataView1_DoubleClick")
        Assert.Null(PubMiniForm)
        Assert.Equal("A002", f.ComboBox2.Text)
        Assert.Equal("T恤", f.TextBox8.Text)
        Assert.Equal("甲厂", f.ComboBox7.Text)

        ' A batch chosen on another screen arrives through ModStr_PiCi*.
        ModStr_PiCiID = "2000010101" : ModStr_PiCiDate = "2000-01-01" : ModStr_PiCiRemark = "旧批"
        ' Timer1 reads ModStr_PiCiID, ModStr_PiCiDate and ModStr_PiCiRemark, shows that batch and
        ' clears the remark, so a batch handed over is taken once.
        Ui.Fire(f, "Timer1_Tick")
        Assert.Equal("2000010101", f.ComboBox1.Text)
        Assert.Equal("旧批", f.Label6.Text)
        Assert.Equal("", ModStr_PiCiRemark)
    End Sub

    <Fact>
    Public Sub PLDBDJ_ReturnTwoLines_ToSupplier_ThenHistory()
        Dim batch As String = Receive()
        Ui.Menu("采购退回")
        Dim f As PLDBDJ = Ui.Opened(Of PLDBDJ)()
        ' Choosing the received batch lists its two lines plus the empty row, with the check box
        ' cell at (1, 1) ticked.
        f.ComboBox1.SelectedIndex = f.ComboBox1.Items.IndexOf(batch)
        Assert.Equal(3, f.MySuperDataView1.GetRowsNumber)
        Assert.True(f.MySuperDataView1.CheckBoxCellValue(1, 1))
        ' After RadioButton2, Button1 finds no goods chosen and gives the choose-goods-first
        ' message.
        f.RadioButton2.Checked = True
        Ui.Fire(f, "RadioButton2_Click")
        Assert.Equal({"请先选择要做采购退回的商品。"}, Ui.Fire(f, "Button1_Click"))
        Pick(f.MySuperDataView1, 0)
        ' Double-clicking a line shows Panel11 with that good's details; Button3 leaves it.
        Ui.Fire(f, "MySuperDataView1_DoubleClick")
        Assert.True(f.Panel11.Visible)
        Assert.Equal("A001", f.Label9.Text)
        Ui.Fire(f, "Button3_Click")
        f.RadioButton1.Checked = True
        ' After RadioButton1, Button1 moves the chosen lines to the return list in Panel5: two
        ' lines plus the empty row.
        Ui.Fire(f, "RadioButton1_Click")
        Ui.Fire(f, "Button1_Click")
        Assert.True(f.Panel5.Visible)
        Assert.Equal(3, f.MySuperDataView2.GetRowsNumber)
        Pick(f.MySuperDataView2, 1)
        ' Button8 removes a line from the return list; Button4 and Button1 then build the list
        ' again from both lines, which the return below relies on.
        Ui.Fire(f, "Button8_Click")
        Assert.Equal(2, f.MySuperDataView2.GetRowsNumber)
        Ui.Fire(f, "Button4_Click")
        Ui.Fire(f, "Button1_Click")

        ' Return 1 of A001 (edited) and both of A002.
        Pick(f.MySuperDataView2, 0)
        Ui.Fire(f, "Button6_Click")
        f.TextBox6.Text = "5"
        ' 5 is more than the 3 received, so the edit is refused.
        Assert.Equal({"退货数量大于进货数量，请重新输入。"}, Ui.Fire(f, "Button13_Click"))
        f.TextBox6.Text = "1"
        Ui.Fire(f, "Button13_Click")
        ' 1 × 50 = 50.00 in the amount column.
        Assert.Equal("50.00", f.MySuperDataView2.setUnitValue_TextBox(9, 0))
        ' Returns 1 of A001 and 2 of A002: stock falls to 2 and 0, the batch table follows, the
        ' returned amount is 1 × 50 + 2 × 40 = 130 and the box goes from -230 to -100.
        Assert.Equal({"采购退货成功。"}, Ui.Fire(f, "Button5_Click"))
        Assert.Equal(2, CInt(Value("select InNumber from goodStock where GoodID=?", "A001")))
        Assert.Equal(0, CInt(Value("select InNumber from goodStock where GoodID=?", "A002")))
        Assert.Equal(0, CInt(Value("select InNumber from goodStock_" & batch & " where GoodID=?", "A002")))
        Assert.Equal(130D, CDec(Value("select sum(ReSumPrice) from ReturnGoodsStock")))
        Assert.Equal(1, CInt(Value("select ReNumber from ReturnGoodsStock where GoodID=?", "A001")))
        Assert.Equal(-100D, CDec(Value("select Money from MoneyBox")))

        ' The history: view, export, back to the return screen, clear.
        Ui.Fire(f, "Button7_Click")
        Dim h As CAIGOUTUIHUILIST = Ui.Opened(Of CAIGOUTUIHUILIST)()
        Ui.Fire(h, "Timer1_Tick")
        Assert.Equal(3, h.MySuperDataView1.GetRowsNumber)
        Ui.Fire(h, "Button2_Click")
        ' The export writes a tab-separated text sheet into the excel folder beside the program.
        Dim sheet As String = IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "excel", "采购退货明细.txt"))
        Assert.Contains("A002", sheet)
        Assert.Contains("退货员工", sheet)
        Ui.Fire(h, "Button1_Click")
        Assert.True(h.Panel9.Visible)
        ' Button13 in Panel9 deletes the whole history, leaving only the grid's empty row.
        Assert.Equal({"删除成功。"}, Ui.Fire(h, "Button13_Click"))
        Assert.Equal(0L, CLng(Value("select count(*) from ReturnGoodsStock")))
        Assert.Equal(1, h.MySuperDataView1.GetRowsNumber)
        Dim rights As String = Ini_UserRight
        Try
            ' With the seventh character of Ini_UserRight set to 0, the history's Button3 refuses
            ' to open the return screen; Finally restores the rights so the next Button3 sees them
            ' unchanged.
            Ini_UserRight = rights.Substring(0, 6) & "0" & rights.Substring(7)
            Assert.Equal({"您没有采购退回权限，如需要此权限请联系超级管理员开通。"}, Ui.Fire(h, "Button3_Click"))
        Finally
            Ini_UserRight = rights
        End Try
        Ui.Fire(h, "Button3_Click")
        Assert.NotNull(Ui.Opened(Of PLDBDJ)())
    End Sub

End Class

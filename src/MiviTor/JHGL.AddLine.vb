' Runs the stock-entry screen for one purchase batch: it checks the entered goods fields, resolves
' the type, colour, supplier and unit names against the database, and writes or merges a row in
' the MySuperDataView1 grid. A batch code in PubPICI must be set before anything can be added. The
' grid holds the visible columns. myHashTable, keyed by goods code, holds each row's remark,
' discount and sell price joined as "remark|discount|price", and Button5 reads both back into the
' inputs for editing. CheckBox3 and CheckBox4 decide whether the discount box drives the sell
' price or the sell price drives the discount, and the TextBox4 and TextBox5 change handlers do
' the recalculation.
Partial Public Class JHGL
    Inherits Form

    ' 此Click函数是完成数据添加操作的函数
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Without a batch code there is no target batch, so the add is refused before any field is
        ' read.
        If PubPICI = "" Then
            myMsgBoxInfo(nTop, nLeft, "您还没有添加或选择批次编码，请先设置批次编码后再做添加操作。")
            SetFormDownShow()
            Exit Sub
        End If
        Label42.Text = "批次号" + PubPICI + "进货列表"

        ' Check_isNull does its own checking; a False result ends the add with no further message
        ' from this handler.
        If (Check_isNull() = False) Then
            Exit Sub
        End If

        ' 参数获得
        ' 数据检测

        Dim Myid As Integer : Dim GoodTypeID As String : Dim ColorID As String
        Dim GoodsCode As String = Me.ComboBox2.Text.Trim : Dim GoodTypeName As String = Me.ComboBox3.Text.Trim : Dim ColorName As String = Me.ComboBox5.Text.Trim
        Dim Stock As String = Me.TextBox1.Text.Trim : Dim FactoryPrice As String = Me.TextBox2.Text.Trim : Dim BuyPrice As String = Me.TextBox3.Text.Trim
        Dim GoodsName As String = Me.TextBox8.Text.Trim
        Dim FactoryPrice_Money As Decimal : Dim BuyPrice_Money As Decimal : Dim Discount As Decimal : Dim SellPrice As Decimal
        Dim StockInt As Integer
        Dim All_Price As Decimal
        Dim SupplierCode As String : Dim UnitCode As String

        Dim SupplierName As String = Me.ComboBox7.Text.Trim : Dim StyleName As String = Me.ComboBox4.Text.Trim : Dim Remark As String = Me.ComboBox9.Text.Trim

        Dim UnitName As String = Me.ComboBox10.Text.Trim : Dim Discount_F As String = Me.TextBox4.Text.Trim : Dim SellPrice_F As String = Me.TextBox5.Text.Trim
        FactoryPrice_Money = 0 : BuyPrice_Money = 0 : Discount = 0 : SellPrice = 0

        Dim S() As String
        Dim Title As String

        ' Non-numeric text counts as 0 here, so it passes the negative check and is rejected later
        ' by the format checks. For example, a factory price of "abc" gives 0, passes this check
        ' and then fails the IsNumeric test below.
        Dim value1 As Decimal : value1 = If(IsNumeric(FactoryPrice), CDec(FactoryPrice), 0D)

        If (value1 < 0) Then
            myMsgBoxInfo(nTop, nLeft, "铭牌价不能负数，请重新输入。")
            Me.TextBox2.Text = ""
            Me.TextBox2.Focus()
            Exit Sub
        End If

        value1 = If(IsNumeric(BuyPrice), CDec(BuyPrice), 0D)

        If (value1 < 0) Then
            myMsgBoxInfo(nTop, nLeft, "进货价不能负数，请重新输入。")
            Me.TextBox3.Text = ""
            Me.TextBox3.Focus()
            Exit Sub
        End If
        value1 = If(IsNumeric(Discount_F), CDec(Discount_F), 0D)

        If (value1 < 0) Then
            myMsgBoxInfo(nTop, nLeft, "销售折扣不能负数，请重新输入。")
            Me.TextBox4.Text = ""
            Me.TextBox4.Focus()
            Exit Sub
        End If
        value1 = If(IsNumeric(SellPrice_F), CDec(SellPrice_F), 0D)

        If (value1 < 0) Then
            myMsgBoxInfo(nTop, nLeft, "售价不能负数，请重新输入。")
            Me.TextBox5.Text = ""
            Me.TextBox5.Focus()
            Exit Sub
        End If

        ' CheckStr is given the field and 25 for the goods code (30 is used for the goods name); a
        ' False result clears and refocuses the box.
        If (CheckStr(GoodsCode, 25) = False) Then
            myMsgBoxInfo(nTop, nLeft, "商品编码不能为空，不能包含单双引号，请重新输入。")
            Me.ComboBox2.Text = ""
            Me.ComboBox2.Focus()
            Exit Sub
        End If

        ' OrElse short-circuits, so CDec runs only on text that IsNumeric accepted and
        ' MIni_CheckInteger passed. Zero and negative quantities are rejected.
        If (IsNumeric(Stock) = False OrElse MIni_CheckInteger(Stock) = False OrElse CDec(Stock) <= 0) Then
            myMsgBoxInfo(nTop, nLeft, "进货数量不能为空，输入必须是大于零的整数，请重新输入。")
            Me.TextBox1.Text = ""
            Me.TextBox1.Focus()
            Exit Sub
        End If


        If (IsNumeric(FactoryPrice) = False Or FactoryPrice = "") Then
            myMsgBoxInfo(nTop, nLeft, "铭牌价不能为空，输入必须是数字，请重新输入。")
            Me.TextBox2.Text = ""
            Me.TextBox2.Focus()
            Exit Sub
        End If

        If (IsNumeric(BuyPrice) = False Or BuyPrice = "") Then
            myMsgBoxInfo(nTop, nLeft, "进货价不能为空，输入必须是数字，请重新输入。")
            Me.TextBox3.Text = ""
            Me.TextBox3.Focus()
            Exit Sub
        End If

        If (CheckStr(GoodsName, 30) = False) Then
            myMsgBoxInfo(nTop, nLeft, "商品名称不能为空，不能包含单双引号，请重新输入。")
            Me.TextBox8.Text = ""
            Me.TextBox8.Focus()
            Exit Sub
        End If

        ' Discount and sell price may not be blank here, because blank text fails IsNumeric.
        If (IsNumeric(Discount_F) = False) Then
            myMsgBoxInfo(nTop, nLeft, "销售折扣率输入必须是数字，请重新输入。")
            Me.TextBox4.Text = ""
            Me.TextBox4.Focus()
            Exit Sub
        End If
        If (IsNumeric(SellPrice_F) = False) Then
            myMsgBoxInfo(nTop, nLeft, "售价输入必须是数字，请重新输入。")
            Me.TextBox5.Text = ""
            Me.TextBox5.Focus()
            Exit Sub
        End If

        ' All four money values go through MIni_GetRoundFlg before use, so the grid and the total
        ' are built from the rounded figures and not the raw text.
        FactoryPrice_Money = CDec(FactoryPrice)
        FactoryPrice_Money = MIni_GetRoundFlg(FactoryPrice_Money)

        BuyPrice_Money = CDec(BuyPrice)
        BuyPrice_Money = MIni_GetRoundFlg(BuyPrice_Money)

        Discount = CDec(Discount_F)
        Discount = MIni_GetRoundFlg(Discount)

        SellPrice = CDec(SellPrice_F)
        SellPrice = MIni_GetRoundFlg(SellPrice)

        StockInt = CInt(Stock)

        ' Line total is rounded buy price times quantity; a buy price of 12.5 and a quantity of 4
        ' give 50, shown as 50.00 in the grid.
        All_Price = CDec(BuyPrice_Money * StockInt)
        All_Price = MIni_GetRoundFlg(All_Price)

        ' Each lookup returns an empty string when the name is unknown, and the add stops with the
        ' matching box cleared. The order is type, colour, supplier, unit, so the first unknown
        ' name is the one reported.
        GoodTypeID = GetGoodTypeID(GoodTypeName)

        If (GoodTypeID = "") Then
            myMsgBoxInfo(nTop, nLeft, "您所输入的销售类别并未添加到系统，要使用此商品类型需要预先添加到系统。")
            Me.ComboBox3.Text = ""
            Me.ComboBox3.Focus()
            Exit Sub
        End If

        ColorID = GetGoodColorID(ColorName)
        If (ColorID = "") Then
            myMsgBoxInfo(nTop, nLeft, "您所输入的颜色并未添加到系统，要使用此颜色需要预先添加到系统。")
            Me.ComboBox5.Text = ""
            Me.ComboBox5.Focus()
            Exit Sub
        End If

        SupplierCode = GetSupplierNameID(SupplierName)

        If (SupplierCode = "") Then
            myMsgBoxInfo(nTop, nLeft, "您所输入的进货商并未添加到系统，要使用此进货商需要预先添加到系统。")
            Me.ComboBox7.Text = ""
            Me.ComboBox7.Focus()
            Exit Sub

        End If

        UnitCode = GetUnitID(UnitName)

        If (UnitCode = "") Then
            myMsgBoxInfo(nTop, nLeft, "您所输入的单位并未添加到系统，要使用此单位需要预先添加到系统。")
            Me.ComboBox10.Text = ""
            Me.ComboBox10.Focus()
            Exit Sub
        End If

        ' One timestamp is taken per add and written to column 14 in either branch.
        Dim c As DateTime = Now

        Dim InFactoryTime As String

        InFactoryTime = c.ToString("yyyy-MM-dd HH:mm:ss")

        Dim RowInt As Integer

        ' The goods code is the row key: -1 means no grid row has this code yet and a new row is
        ' created; any other value is that row's index, and the entry is merged into it.
        RowInt = GetMySuperDataViewDataRow(GoodsCode)

        If (RowInt = -1) Then
            Try
                ' The index is read before the row is added, so it is the old row count minus one.
                ' The grid count runs one above the record count, as the "入库 N 条" label and the
                ' Button5 checks also assume. Column 0 gets Myid + 1 as a 1-based sequence number.
                Myid = CInt(Me.MySuperDataView1.GetRowsNumber - 1)
                With Me.MySuperDataView1
                    .addNewRow = 15
                    .setUnitValue_TextBox(0, Myid) = CStr(Myid + 1)
                    .setUnitValue_TextBox(1, Myid) = GoodsCode
                    .setUnitValue_TextBox(2, Myid) = GoodsName
                    .setUnitValue_TextBox(3, Myid) = GoodTypeName
                    .setUnitValue_TextBox(4, Myid) = ColorName
                    ' Column 5 shows the colour, copied from Label34's background, which
                    ' SetColorLabel set when the colour combo changed.
                    .SetCellColor(5, Myid) = Me.Label34.BackColor
                    .setUnitValue_TextBox(6, Myid) = StyleName
                    .setUnitValue_TextBox(7, Myid) = FactoryPrice_Money.ToString("F2")
                    ' A new row stores the quantity text as entered, while the merge branch stores
                    ' the summed integer.
                    .setUnitValue_TextBox(8, Myid) = Stock
                    .setUnitValue_TextBox(9, Myid) = UnitName
                    .setUnitValue_TextBox(10, Myid) = BuyPrice_Money.ToString("F2")
                    .setUnitValue_TextBox(11, Myid) = All_Price.ToString("F2")
                    .setUnitValue_TextBox(12, Myid) = SupplierName
                    .CheckBoxCellValue(13, Myid) = False

                    .setUnitValue_TextBox(14, Myid) = InFactoryTime

                End With

                Me.MySuperDataView1.updateHead()

                ' The remark, discount and sell price are saved as the raw trimmed text of their
                ' boxes, joined with "|", not the rounded values. Button5 splits them back in the
                ' same order.
                S = New String() {Me.ComboBox9.Text.Trim, "|", Me.TextBox4.Text.Trim, "|", Me.TextBox5.Text.Trim}
                Title = String.Concat(S)

                ' Hashtable.Add throws on a duplicate key, but this branch is reached only when
                ' the grid has no row with this code, so the key is new.
                myHashTable.Add(GoodsCode, Title)
                Me.Label43.Text = "入库 " & Me.MySuperDataView1.GetRowsNumber - 1 & " 条"
            Catch ex As Exception
                myMsgBoxError(nTop, nLeft, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
            End Try

        Else
            Try
                ' The stored quantity is read back from column 8. With Stock as a string, +
                ' converts it to a number, so "3" plus a stored 5 gives 8. A CInt overflow lands
                ' in the catch and ends the add with the limit message.
                StockInt = Me.MySuperDataView1.setUnitValue_TextBox(8, RowInt)
                StockInt = CInt(Stock + StockInt)
            Catch ex As Exception
                myMsgBoxInfo(nTop, nLeft, "进货数量已经超过系统上线！")
                Exit Sub
            End Try

            Try

                With Me.MySuperDataView1
                    .setUnitValue_TextBox(1, RowInt) = GoodsCode
                    .setUnitValue_TextBox(2, RowInt) = GoodsName
                    .setUnitValue_TextBox(3, RowInt) = GoodTypeName
                    .setUnitValue_TextBox(4, RowInt) = ColorName
                    .SetCellColor(5, RowInt) = Me.Label34.BackColor
                    .setUnitValue_TextBox(6, RowInt) = StyleName
                    .setUnitValue_TextBox(7, RowInt) = FactoryPrice_Money.ToString("F2")
                    .setUnitValue_TextBox(8, RowInt) = StockInt
                    .setUnitValue_TextBox(9, RowInt) = UnitName
                    .setUnitValue_TextBox(10, RowInt) = BuyPrice_Money.ToString("F2")
                    ' The line total is recomputed from the merged quantity, so a later entry's
                    ' buy price applies to the whole merged quantity.
                    All_Price = BuyPrice_Money * StockInt
                    All_Price = MIni_GetRoundFlg(All_Price.ToString("F")).ToString("F")
                    .setUnitValue_TextBox(11, RowInt) = All_Price.ToString("F2")
                    .setUnitValue_TextBox(12, RowInt) = SupplierName
                    .CheckBoxCellValue(13, RowInt) = False

                    .setUnitValue_TextBox(14, RowInt) = InFactoryTime

                End With
                Me.MySuperDataView1.updateHead()


                S = New String() {Me.ComboBox9.Text.Trim, "|", Me.TextBox4.Text.Trim, "|", Me.TextBox5.Text.Trim}
                Title = String.Concat(S)

                ' Item assignment replaces the earlier "remark|discount|price" entry for this code
                ' with the latest input.
                myHashTable.Item(GoodsCode) = Title
                Me.Label43.Text = "入库 " & Me.MySuperDataView1.GetRowsNumber - 1 & " 条"
            Catch ex As Exception
                myMsgBoxError(nTop, nLeft, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
            End Try

        End If

        ' Button6 is enabled once a row has been added or merged, even if the grid update hit the
        ' catch.
        Me.Button6.Enabled = True
        ' 设置控件属性参数
        SetFormDownShow()
    End Sub

    ''' <summary>
    ''' Resets the inputs through ReShow and re-enables Button6 when the grid has at least one
    ''' record (a row count above 1).
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ReShow()
        Me.Label42.Text = "进货列表"

        If (Me.MySuperDataView1.GetRowsNumber > 1) Then
            Me.Button6.Enabled = True
        End If
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Dim aa As Object
        ' A generated code is accepted only once CheckGoodCode returns True; the loop has no retry
        ' limit and keeps drawing new codes until then.
        aa = GetMyGoodCode()
        ' 检测是否可用
        While (CheckGoodCode(aa) = False)
            aa = GetMyGoodCode()
        End While
        Me.ComboBox2.Text = aa
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        ' Opens the named mini form over Main.Panel1's bounds; the last argument (3 here) is
        ' passed through to FIni_MiniForm.
        FIni_MiniForm("JHGL_SPXZ", Main.Panel1.Left, Main.Panel1.Top, Main.Panel1.Width, Main.Panel1.Height, 3)
    End Sub

    ' 说明：根据颜色名称设置颜色的
    Private Sub SetColorLabel(ByVal p_colorName As String)
        ' Looks up the colour's ColorEName by its display name, with single quotes doubled for the
        ' SQL literal, and applies it to Label34 through Color.FromName. Button4 later copies that
        ' label colour into grid column 5.
        Dim myDs As DataSet : Dim Mytablename As String = "SYXX"

        Try
            Dim Sql As String = "select ColorEName " + " from color " + " where ColorName='" + Replace(p_colorName, "'", "''") + "'"

            myDs = FIni_DB_Select(Sql, Mytablename)

            ' An empty result means the name has no colour row; the user is told, and
            ' stock_List_Ini is called instead of changing the label.
            If (myDs.Tables(Mytablename).Rows.Count <= 0) Then
                Module_Ini.myMsgBoxInfo(nTop, nLeft, "目前还没有设置颜色，请添加颜色选项。")
                stock_List_Ini()
            Else
                Me.Label34.BackColor = Drawing.Color.FromName(myDs.Tables(Mytablename).Rows(0).Item(0))
            End If

            myDs.Clear()
            myDs.Dispose()

        Catch ex As Exception
            Module_Ini.myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    Private Sub ComboBox5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox5.SelectedIndexChanged
        SetColorLabel(Me.ComboBox5.Text.Trim)
    End Sub

    Private Sub Label35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label35.Click
        ' Label35 and Label33 open the same mini form, XXWH_LYCXXSD, and differ only in the last
        ' argument, 2 here and 1 there.
        FIni_MiniForm("XXWH_LYCXXSD", Main.Panel1.Left, Main.Panel1.Top, Main.Panel1.Width, Main.Panel1.Height, 2)
    End Sub

    Private Sub Label36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ' Shows the goods-type tree panel; a right-click in the tree hides it again, and a
        ' double-click on a node picks that type.
        GoodTypeTree_MiniForm()
        Me.Panel6.Visible = True
    End Sub

    Private Sub TreeView1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Me.Panel6.Visible = False
        End If
    End Sub

    Private Sub TreeView1_NodeMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        ' The node text becomes the type name, which Button4 later resolves through GetGoodTypeID,
        ' so only names known to that lookup will pass.
        Me.ComboBox3.Text = e.Node.Text
        Me.Panel6.Visible = False
    End Sub

    Private Sub Label33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label33.Click
        FIni_MiniForm("XXWH_LYCXXSD", Main.Panel1.Left, Main.Panel1.Top, Main.Panel1.Width, Main.Panel1.Height, 1)
    End Sub

    ' 说明：根据尺码组的组名得到该组的大小码
    Private Sub ComboBox8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox8.SelectedIndexChanged
        ' Loads the size list of the chosen size group: the group's Content field is a
        ' "\"-separated list, and each part becomes an item of ComboBox4.
        Dim myTableName As String : Dim Mysql As String = "select Content " + " from SizeGroup " + " where Name='" + Replace(Me.ComboBox8.Text, "'", "''") + "'"
        myTableName = "SYXX"
        Dim myDs As DataSet
        Try
            myDs = FIni_DB_Select(Mysql, myTableName)

            If (myDs.Tables(myTableName).Rows.Count > 0) Then
                Dim n As Integer = 0
                Me.ComboBox4.Items.Clear()

                Dim ConnBusId As String = myDs.Tables(myTableName).Rows(0).Item(0)
                Dim str As String

                ' The loop treats an empty result from MIni_Left as the last segment and adds the
                ' remaining text whole. Otherwise it adds the part and continues with MIni_Right's
                ' remainder.
                While (1)
                    str = MIni_Left(ConnBusId, "\")
                    If (str = "") Then
                        Me.ComboBox4.Items.Add(ConnBusId)
                        Exit While
                    Else
                        Me.ComboBox4.Items.Add(str)
                        n += 1
                    End If

                    ConnBusId = MIni_Right(ConnBusId, "\")
                End While

            End If

            ' If the group is not found, ComboBox4 keeps its previous items, because Clear runs
            ' only when a row exists.
            myDs.Clear()
            myDs.Dispose()
        Catch ex As Exception
            Module_Ini.myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub


    Private Sub Label37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label37.Click
        FIni_MiniForm("XXWH_GPSD", Main.Panel1.Left, Main.Panel1.Top, Main.Panel1.Width, Main.Panel1.Height, 1)
    End Sub

    Private Sub Label38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label38.Click

        FIni_MiniForm("XXWH_LYCXXSD", Main.Panel1.Left, Main.Panel1.Top, Main.Panel1.Width, Main.Panel1.Height, 3)

    End Sub

    ''' <summary>
    ''' Reads Season from the current batch's table, whose name is built as "goodStock_" plus
    ''' PubPICI. The result is "" for an empty id, when no row matches, and after a database error.
    ''' </summary>
    Private Function GetSeason(ByVal p_GoodId As String) As String
        GetSeason = ""
        If (p_GoodId = "") Then
            Exit Function
        End If
        Dim myDs As DataSet : Dim myTablename As String : Dim GoodsStockTable As String
        GoodsStockTable = "goodStock_" + PubPICI
        Dim Sql As String

        Sql = "select Season " + " from " + GoodsStockTable + " where GoodID='" + Replace(p_GoodId, "'", "''") + "'"
        myTablename = "SYXX"

        Try
            myDs = FIni_DB_Select(Sql, myTablename)

            If (myDs.Tables(myTablename).Rows.Count > 0) Then
                GetSeason = myDs.Tables(myTablename).Rows(0).Item(0)
            End If

            Return GetSeason
        Catch ex As Exception
            Module_Ini.myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            GetSeason = ""
        End Try
    End Function

    ' 根据商品ID，得到商品的零售价格和折扣
    '在修改记录的情况下，把数据显示到界面上进行修改
    Private Sub GetSellPrice_Discount(ByVal p_GoodID As String)
        ' 2008-11-10修订：零售价格和零售折扣可以在进货时修改，不需要进行控制变量
        Dim myDs As DataSet : Dim Mytablename As String
        ' Reads Discount and SellPrice from the goodStock table for the goods id and puts them in
        ' the discount and sell-price boxes. Writing these boxes fires their TextChanged handlers.
        Dim Sql As String = "select Discount, SellPrice " + " from goodStock " + " where GoodID='" + Replace(p_GoodID, "'", "''") + "'"
        Mytablename = "SYXX"
        Try
            myDs = FIni_DB_Select(Sql, Mytablename)

            ' When no row matches, both boxes keep their current text.
            If (myDs.Tables(Mytablename).Rows.Count > 0) Then
                Me.TextBox5.Text = myDs.Tables(Mytablename).Rows(0).Item(1)
                Me.TextBox4.Text = myDs.Tables(Mytablename).Rows(0).Item(0)
            End If

            myDs.Clear()
            myDs.Dispose()
        Catch ex As Exception
            Module_Ini.myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' A row count of 1 or less means the grid has no records, so there is nothing to edit.
        If (Me.MySuperDataView1.GetRowsNumber <= 1) Then
            myMsgBoxInfo(nTop, nLeft, "进货列表中目前没有进货记录，无法修改。请先选择进货记录。")
            ReShow()
            Exit Sub
        End If

        ' The row at index GetRowsNumber - 1 is not a record, so selecting it is refused and the
        ' inputs are reset.
        If (Me.MySuperDataView1.GetRowsNumber - 1) = Me.MySuperDataView1.GetSelectRowNum Then
            myMsgBoxInfo(nTop, nLeft, "您所选记录无法修改。请先选择进货记录。")
            ReShow()
            If (Me.MySuperDataView1.GetRowsNumber > 1) Then
                Me.Button6.Enabled = True
            End If

            Exit Sub
        End If

        Dim hashList As String

        ' While a record is being edited, the grid and most buttons are disabled; Button8 resets
        ' the form and Button6 stays enabled.
        Me.Button3.Enabled = False : Me.Button4.Enabled = False
        Me.Button5.Enabled = False : Me.Button6.Enabled = True
        Me.Button7.Enabled = False : Me.Button8.Enabled = True

        Me.MySuperDataView1.Enabled = False : ' 禁止操作

        ' Grid columns map back to inputs in the same order Button4 wrote them: 1 code, 2 name, 3
        ' type, 4 colour, 6 style, 7 factory price, 8 quantity, 9 unit, 10 buy price, 12 supplier.
        Me.ComboBox2.Text = Me.MySuperDataView1.GetSelectRowsData(1)
        Me.ComboBox3.Text = Me.MySuperDataView1.GetSelectRowsData(3)
        Me.ComboBox5.Text = Me.MySuperDataView1.GetSelectRowsData(4)
        Me.TextBox1.Text = Me.MySuperDataView1.GetSelectRowsData(8)
        Me.TextBox2.Text = Me.MySuperDataView1.GetSelectRowsData(7)
        Me.TextBox3.Text = Me.MySuperDataView1.GetSelectRowsData(10)
        Me.TextBox8.Text = Me.MySuperDataView1.GetSelectRowsData(2)

        Me.ComboBox7.Text = Me.MySuperDataView1.GetSelectRowsData(12)
        Me.ComboBox4.Text = Me.MySuperDataView1.GetSelectRowsData(6)

        Me.ComboBox9.Text = MIni_Left(CStr(myHashTable(Me.MySuperDataView1.GetSelectRowsData(1))), "|")
        Me.ComboBox10.Text = Me.MySuperDataView1.GetSelectRowsData(9)

        ' The database values set here are then overwritten by the values saved in myHashTable, so
        ' the last entry typed for this code wins over goodStock.
        GetSellPrice_Discount(Me.MySuperDataView1.GetSelectRowsData(1))


        hashList = CStr(myHashTable(Me.MySuperDataView1.GetSelectRowsData(1)))

        Me.ComboBox9.Text = MIni_Left(hashList, "|")


        ' The sell price is set before the discount. If CheckBox3 is checked, setting TextBox4
        ' next recalculates TextBox5 from the factory price and that discount.
        Me.TextBox5.Text = MIni_Right(MIni_Right(hashList, "|"), "|")


        Me.TextBox4.Text = MIni_Left(MIni_Right(hashList, "|"), "|")


    End Sub

    ' 实时显示此批次进货商品钱总额度 
    Private Sub TextBox3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        ' Updates the live total in Label41 whenever the buy price changes. An empty quantity
        ' counts as 0; for example, a quantity of 3 and a price of 20 give a total of 60.
        Dim Stock As String : Dim Buy_Price As String : Dim buyprice As Decimal : Dim StockInt As Decimal : Dim BuyPRICEM As Decimal
        If (Me.TextBox1.Text = "") Then
            Stock = CStr(0)
        Else
            Stock = Me.TextBox1.Text.Trim
        End If

        Buy_Price = Me.TextBox3.Text.Trim

        ' 检测是否合法合格
        If (IsNumeric(Stock) = False) Then
            myMsgBoxInfo(nTop, nLeft, "数量输入框必须输入正整数字")
            Me.TextBox1.Text = ""
            Me.TextBox1.Focus()
            Exit Sub
        End If

        If (MIni_CheckInteger(Stock) = False) Then
            myMsgBoxInfo(nTop, nLeft, "数量输入框必须输入正整数字")
            Me.TextBox1.Text = ""
            Me.TextBox1.Focus()
            Exit Sub
        End If

        ' An empty buy price fails IsNumeric, so clearing TextBox3 shows this message, and the
        ' reset to "" fires this handler again.
        If (IsNumeric(Buy_Price) = False) Then
            myMsgBoxInfo(nTop, nLeft, "进货价输入框必须输入数字")
            Me.TextBox3.Text = ""
            Me.TextBox3.Focus()
            Exit Sub
        End If

        StockInt = CDec(Stock)
        StockInt = MIni_GetRoundFlg(StockInt)
        BuyPRICEM = CDec(Buy_Price)
        BuyPRICEM = MIni_GetRoundFlg(BuyPRICEM)
        buyprice = BuyPRICEM * StockInt
        buyprice = MIni_GetRoundFlg(buyprice)
        Me.Label41.Text = "￥ " + CStr(buyprice) + " 元"
    End Sub
    ' 实时控制进货商品的销售折扣和销售价格
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        ' CheckBox3 and CheckBox4 exclude each other. Unchecking CheckBox4 here fires its handler,
        ' but that handler acts only when checked, so the two handlers do not loop.
        If (Me.CheckBox3.Checked = True) Then
            Me.CheckBox4.Checked = False
            Me.TextBox4.Enabled = True
            Me.TextBox5.Enabled = False
        End If
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged

        ' Checked CheckBox4 makes the sell price the input and the discount the derived value.
        If (Me.CheckBox4.Checked = True) Then
            Me.CheckBox3.Checked = False
            Me.TextBox5.Enabled = True
            Me.TextBox4.Enabled = False

        End If
    End Sub
    ' 控制销售折扣的输入，必须大于0，小于1 ,销售折扣的输入控制算法分析： 售价给定，折扣由计算得来；否者折扣给定，售价由计算得来
    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        ' Only the checked mode recalculates, so writing TextBox5 below does not trigger the
        ' reverse calculation in TextBox5_TextChanged, which needs CheckBox4 checked.
        If (Me.CheckBox3.Checked = True) Then
            ' 此时控制权在折扣
            If (IsNumeric(Me.TextBox4.Text) = False) Then
                myMsgBoxInfo(nTop, nLeft, "销售折扣必须是大于0，小于等于1的小数，其他输入不合法。")
                ' Resetting the box to 1 fires this handler again and sets the sell price equal to
                ' the factory price.
                Me.TextBox4.Text = CStr(1)
                Me.TextBox4.Focus()
                Exit Sub
            End If
            Dim Discount, FaPrice, Price As Decimal
            If (IsNumeric(Me.TextBox2.Text) = False) Then
                myMsgBoxInfo(nTop, nLeft, "商品铭牌价必须是数字，其他输入不合法。")
                Dim SPRICE As Decimal = 0.0
                Me.TextBox2.Text = SPRICE.ToString("F2")
                Me.TextBox2.Focus()
                Exit Sub
            End If
            Discount = CDec(Me.TextBox4.Text)
            ' Only values above 1 are rejected here; a negative discount passes this handler and
            ' is rejected in Button4 when the row is added.
            If (Discount > 1) Then
                myMsgBoxInfo(nTop, nLeft, "销售折扣必须是大于0，小于等于1的小数，其他输入不合法。")
                Me.TextBox4.Text = CStr(1)
                Me.TextBox4.Focus()
                Exit Sub
            End If
            FaPrice = CDec(Me.TextBox2.Text)
            ' Sell price is discount times factory price, e.g. 0.8 times 200 gives 160, rounded by
            ' MIni_GetRoundFlg.
            Price = Discount * FaPrice
            Me.TextBox5.Text = CStr(MIni_GetRoundFlg(Price))
        End If
    End Sub

    ' 控制销售价格，根据折扣控制
    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged
        ' Runs only when CheckBox4 is checked; then the discount is derived from the sell price.
        If (Me.CheckBox4.Checked = True) Then
            ' 此时控制在价格
            If (IsNumeric(Me.TextBox2.Text) = False) Then
                myMsgBoxInfo(nTop, nLeft, "商品铭牌价必须是数字，其他输入不合法。")
                Dim Sprice As Single = 0
                Me.TextBox2.Text = Sprice.ToString("F2")
                Me.TextBox2.Focus()
                Exit Sub
            End If
            If (IsNumeric(Me.TextBox5.Text) = False) Then
                myMsgBoxInfo(nTop, nLeft, "销售价格必须是数字，其他输入不合法。")
                Dim Sprice As Single = 0
                Me.TextBox5.Text = Sprice.ToString("F2")
                Me.TextBox5.Focus()
                Exit Sub
            End If
            Dim Discount, FaPrice, Price As Decimal
            FaPrice = CDec(Me.TextBox2.Text)
            Price = CDec(Me.TextBox5.Text)
            ' A zero factory price leaves the discount unchanged, because dividing by it would
            ' throw.
            If (FaPrice = 0) Then
                Exit Sub
            End If
            ' Discount is sell price over factory price, e.g. 150 / 200 gives 0.75. A price above
            ' the factory price gives more than 1, and the sell price is reset to 0.00.
            Discount = Price / FaPrice
            If (Discount > 1) Then
                myMsgBoxInfo(nTop, nLeft, "销售价格必须是数字，其他输入不合法。")
                Dim SSPRICE As Single = 0
                Me.TextBox5.Text = SSPRICE.ToString("F2")
                Me.TextBox5.Focus()
                Exit Sub
            End If
            Me.TextBox4.Text = CStr(MIni_GetRoundFlg(Discount))
        End If
    End Sub

End Class

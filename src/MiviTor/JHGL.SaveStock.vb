' Collects incoming goods as rows in MySuperDataView1 and then writes them to the database as one
' batch named by PubPICI. Button6 runs SaveSelectItem to check the entry fields and put one row in
' the grid, or, when Button4 is enabled, runs SaveAllStock to save every row. Each row's season,
' discount and sell price are not held in the grid but in myHashTable, keyed by goods code.
' InStock_Sub reads them back from there, adds a history row to the batch table and changes the
' goodStock totals. Typing a goods code into ComboBox2 runs AutoFillIn, which fills the fields
' from the code's last saved batch.
Partial Public Class JHGL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Remark text edited in Panel7; Button9 copies it into Label6, which is the text
    ''' InsertIntoBlockOrder stores as the batch remark.
    ''' </summary>
    Private PubRemark As String
    ''' <summary>
    ''' Batch name: it is the suffix of the batch table goodStock_&lt;PubPICI&gt; and is written as
    ''' BlockName in both tables.
    ''' </summary>
    Private PubPICI As String
    Private Lock_Flg As Boolean

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label

    ''' <summary>
    ''' Takes the batch ID, date and remark from the module fields and shows them. Only a non-empty
    ''' remark triggers this. The fields are then cleared and the timer stopped, so the ID is not
    ''' added to ComboBox1 again on the next tick.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If ModStr_PiCiRemark <> "" Then
            ComboBox1.Items.Add(ModStr_PiCiID)
            Label4.Text = ModStr_PiCiDate
            Label6.Text = ModStr_PiCiRemark
            ComboBox1.Text = ModStr_PiCiID
            ModStr_PiCiID = ""
            ModStr_PiCiDate = ""
            ModStr_PiCiRemark = ""
            Timer1.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Checks the entry fields, turns names into IDs and writes one grid row. A failed check clears
    ''' the field at fault, focuses it and exits without touching the grid.
    ''' </summary>
    Private Sub SaveSelectItem()
        If Check_isNull() = False Then Exit Sub
        Dim GoodID As String = ComboBox2.Text.Trim
        Dim GoodTypeName As String = ComboBox3.Text.Trim
        Dim GoodTypeID As String
        Dim GoodColorName As String = ComboBox5.Text.Trim
        Dim GoodColorID As String
        Dim GoodInNumber As String = TextBox1.Text.Trim
        Dim GoodOldPrice As String = TextBox2.Text.Trim
        Dim GoodStockPrice As String = TextBox3.Text.Trim
        Dim GoodName As String = TextBox8.Text.Trim
        Dim GoodOldPriceMM, GoodSellPriceMM, GoodStockPriceMM, Disc As Decimal
        Dim SellPriceMM As Decimal
        Dim intGoodInNumber As Integer
        Dim GoodSellPrice As String = TextBox5.Text.Trim
        Dim GoodSupplierName As String = ComboBox7.Text.Trim
        Dim GoodSupplierID As String
        Dim GoodSizeName As String = ComboBox4.Text.Trim
        Dim GoodSeasonName As String = ComboBox9.Text.Trim
        ' This time shows in column 14 only; InStock_Sub stores its own Now at save time as
        ' InDateTime.
        Dim GoodIndate As String = Now.ToString("yyyy-MM-dd HH:mm:ss")
        Dim UnitName As String = ComboBox10.Text.Trim
        Dim UnitID As String
        Dim Discount As String = TextBox4.Text.Trim
        Dim DisName As String = TextBox5.Text.Trim
        Dim strValues As String

        Disc = 0.00 : GoodOldPriceMM = 0.00 : GoodSellPriceMM = 0.00 : GoodStockPriceMM = 0.00 : SellPriceMM = 0.00
        ' The sign checks come first and apply only to numeric text; non-numeric or empty prices
        ' are caught by the later IsNumeric branches.
        If IsNumeric(GoodOldPrice) AndAlso CDec(GoodOldPrice) < 0 Then
            myMsgBoxInfo(nTop, nLeft, "铭牌价不能负数，请重新输入。")
            TextBox2.Text = ""
            TextBox2.Focus()
            Exit Sub
        ElseIf IsNumeric(GoodStockPrice) AndAlso CDec(GoodStockPrice) < 0 Then
            myMsgBoxInfo(nTop, nLeft, "进货价不能负数，请重新输入。")
            TextBox3.Text = ""
            TextBox3.Focus()
            Exit Sub
        ElseIf IsNumeric(Discount) AndAlso CDec(Discount) < 0 Then
            myMsgBoxInfo(nTop, nLeft, "销售折扣不能负数，请重新输入。")
            TextBox4.Text = ""
            TextBox4.Focus()
            Exit Sub
        ElseIf IsNumeric(DisName) AndAlso CDec(DisName) < 0 Then
            myMsgBoxInfo(nTop, nLeft, "售价不能负数，请重新输入。")
            TextBox5.Text = ""
            TextBox5.Focus()
            Exit Sub
        ElseIf CheckStr(GoodID, 25) = False Then
            myMsgBoxInfo(nTop, nLeft, "商品编码不能为空，不能包含单双引号，请重新输入。")
            ComboBox2.Text = ""
            ComboBox2.Focus()
            Exit Sub
        ElseIf CheckStr(GoodName, 30) = False Then
            myMsgBoxInfo(nTop, nLeft, "商品名称不能为空，不能包含单双引号，请重新输入。")
            TextBox8.Text = ""
            TextBox8.Focus()
            Exit Sub
        ElseIf IsNumeric(GoodInNumber) = False OrElse MIni_CheckInteger(CDec(GoodInNumber)) = False OrElse CDec(GoodInNumber) <= 0 Then
            myMsgBoxInfo(nTop, nLeft, "进货数量不能为空，输入必须是大于零的整数，请重新输入。")
            TextBox1.Text = ""
            TextBox1.Focus()
            Exit Sub
        ElseIf IsNumeric(GoodOldPrice) = False Or GoodOldPrice = "" Then
            myMsgBoxInfo(nTop, nLeft, "铭牌价不能为空，输入必须是数字，请重新输入。")
            TextBox2.Text = ""
            TextBox2.Focus()
            Exit Sub
        ElseIf IsNumeric(GoodStockPrice) = False Or GoodStockPrice = "" Then
            myMsgBoxInfo(nTop, nLeft, "进货价不能为空，输入必须是数字，请重新输入。")
            TextBox3.Text = ""
            TextBox3.Focus()
            Exit Sub
        ElseIf IsNumeric(Discount) = False Then
            myMsgBoxInfo(nTop, nLeft, "销售折扣率输入必须是数字，请重新输入。")
            TextBox4.Text = ""
            TextBox4.Focus()
            Exit Sub
        ElseIf IsNumeric(DisName) = False Then
            myMsgBoxInfo(nTop, nLeft, "售价输入必须是数字，请重新输入。")
            TextBox5.Text = ""
            TextBox5.Focus()
            Exit Sub
        Else
            GoodOldPriceMM = CDec(GoodOldPrice)
            ' Each price is rounded before use, so the grid shows and later saves the rounded
            ' values.
            GoodOldPriceMM = MIni_GetRoundFlg(GoodOldPriceMM) '四舍五入，保留二位有效数字
            GoodStockPriceMM = CDec(GoodStockPrice)
            GoodStockPriceMM = MIni_GetRoundFlg(GoodStockPriceMM) '四舍五入，保留二位有效数字
            Disc = CDec(Discount)
            Disc = MIni_GetRoundFlg(Disc) '四舍五入，保留二位有效数字
            SellPriceMM = CDec(GoodSellPrice)
            SellPriceMM = MIni_GetRoundFlg(SellPriceMM) '四舍五入，保留二位有效数字

            intGoodInNumber = CInt(GoodInNumber)
            ' Total cost of the entry is stock price times count. For example, 12.50 × 4 = 50.00.
            ' This goes to column 11, and SaveAllStock takes it out of the money box.
            GoodSellPriceMM = GoodStockPriceMM * intGoodInNumber
            GoodSellPriceMM = MIni_GetRoundFlg(GoodSellPriceMM) '四舍五入，保留二位有效数字
            ' Each name must resolve to an ID, and an empty ID means it was not found. The IDs
            ' serve only as this check; the grid keeps the names.
            GoodTypeID = GetGoodTypeID(GoodTypeName)
            If GoodTypeID = "" Then
                myMsgBoxInfo(nTop, nLeft, "您所输入的销售类别并未添加到系统，要使用此商品类型需要预先添加到系统。")
                ComboBox3.Text = ""
                ComboBox3.Focus()
                Exit Sub
            End If
            GoodColorID = GetGoodColorID(GoodColorName)
            If GoodColorID = "" Then
                myMsgBoxInfo(nTop, nLeft, "您所输入的颜色并未添加到系统，要使用此颜色需要预先添加到系统。")
                ComboBox5.Text = ""
                ComboBox5.Focus()
                Exit Sub
            End If
            GoodSupplierID = GetSupplierNameID(GoodSupplierName)
            If GoodSupplierID = "" Then
                myMsgBoxInfo(nTop, nLeft, "您所输入的进货商并未添加到系统，要使用此进货商需要预先添加到系统。")
                ComboBox7.Text = ""
                ComboBox7.Focus()
                Exit Sub
            End If
            UnitID = GetUnitID(UnitName)
            If UnitID = "" Then
                myMsgBoxInfo(nTop, nLeft, "您所输入的单位并未添加到系统，要使用此单位需要预先添加到系统。")
                ComboBox10.Text = ""
                ComboBox10.Focus()
                Exit Sub
            End If

            Try
                ' The target row index for this goods code comes from GetMySuperDataViewDataRow.
                Dim nRowsNumber As Integer = GetMySuperDataViewDataRow(GoodID)
                With MySuperDataView1
                    .setUnitValue_TextBox(1, nRowsNumber) = GoodID
                    .setUnitValue_TextBox(2, nRowsNumber) = GoodName
                    .setUnitValue_TextBox(3, nRowsNumber) = GoodTypeName
                    .setUnitValue_TextBox(4, nRowsNumber) = GoodColorName
                    ' Column 5 holds the color as the cell's Color rather than text; InStock_Sub
                    ' reads its Name back.
                    .SetCellColor(5, nRowsNumber) = Label34.BackColor
                    .setUnitValue_TextBox(6, nRowsNumber) = GoodSizeName
                    .setUnitValue_TextBox(7, nRowsNumber) = GoodOldPriceMM.ToString("F2")
                    .setUnitValue_TextBox(8, nRowsNumber) = GoodInNumber
                    .setUnitValue_TextBox(9, nRowsNumber) = UnitName
                    .setUnitValue_TextBox(10, nRowsNumber) = GoodStockPriceMM.ToString("F2")
                    GoodSellPriceMM = GoodStockPriceMM * intGoodInNumber
                    .setUnitValue_TextBox(11, nRowsNumber) = GoodSellPriceMM.ToString("F2")
                    .setUnitValue_TextBox(12, nRowsNumber) = GoodSupplierName
                    .CheckBoxCellValue(13, nRowsNumber) = False
                    .setUnitValue_TextBox(14, nRowsNumber) = GoodIndate
                End With
                MySuperDataView1.updateHead()
                ' Season, discount and sell price have no grid columns, so they are kept as
                ' "season|discount|price" under the goods code. InStock_Sub splits them apart
                ' again with MIni_Left and MIni_Right.
                strValues = ComboBox9.Text.Trim & "|" & TextBox4.Text.Trim & "|" & TextBox5.Text.Trim
                myHashTable.Item(GoodID) = strValues

                ' One is subtracted because the grid always keeps an extra last row; 4 grid rows
                ' show as 3 entries.
                Label43.Text = "入库 " & MySuperDataView1.GetRowsNumber - 1 & " 条"
            Catch ex As Exception
                myMsgBoxError(nTop, nLeft, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' A new goods code: PubGetGoodID of the current time to the millisecond.
    ''' </summary>
    Private Function GetMyGoodCode() As String
        Return PubGetGoodID(Now.ToString("yyyyMMddHHmmssfff"))
    End Function
    ''' <summary>
    ''' True when the code can be used, that is goodStock has no row for it yet.
    ''' </summary>
    Private Function CheckGoodCode(ByVal p As String) As Boolean
        Return Not CheckPICIinGoodStock(p)
    End Function
    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal; for example
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal p As String) As String
        SqlText = Replace(p, "'", "''")
    End Function
    ''' <summary>
    ''' True when goodStock has a row for the code. On an exception it shows an error and returns
    ''' the initial False, so callers then treat the code as new.
    ''' </summary>
    Private Function CheckPICIinGoodStock(ByVal p As String) As Boolean
        Dim strSQL_01 As String
        Dim ds As DataSet
        Dim TableName As String = "SYXX"
        CheckPICIinGoodStock = False
        Try
            strSQL_01 = "select id from goodStock where GoodID='" & SqlText(p) & "'"
            ds = FIni_DB_Select(strSQL_01, TableName)
            If ds.Tables(TableName).Rows.Count <= 0 Then
                CheckPICIinGoodStock = False
            Else
                CheckPICIinGoodStock = True
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Function
    ''' <summary>
    ''' Saves grid row i. First it appends a history row to the batch table TableName. Then it
    ''' inserts or updates the running stock row in goodStock. The values come from the grid plus
    ''' the myHashTable entry made by SaveSelectItem.
    ''' </summary>
    Private Function InStock_Sub(ByVal TableName As String, ByVal i As Integer) As Boolean
        Dim strSQL As String
        Dim Datetime_01 As DateTime
        Dim DiscountMM As Decimal
        Dim intInNumber As Integer
        Dim OldPriceMM, SellPriceMM, StockPriceMM As Decimal
        Dim GoodID As String = MySuperDataView1.setUnitValue_TextBox(1, i)
        Dim GoodName As String = MySuperDataView1.setUnitValue_TextBox(2, i)
        ' The batch written is whatever PubPICI holds at save time.
        Dim BlockName As String = PubPICI
        Dim GoodTypeName As String = MySuperDataView1.setUnitValue_TextBox(3, i)
        ' Despite the variable names, the insert puts the column-4 text into [ColorName] and the
        ' cell color's Name into [ColorEName]. This matches AutoFillIn, which reads ColorName back
        ' into ComboBox5.
        Dim GoodColorEName As String = MySuperDataView1.setUnitValue_TextBox(4, i)
        Dim GoodColorName As String = MySuperDataView1.SetCellColor(5, i).Name
        Dim GoodSizeName As String = MySuperDataView1.setUnitValue_TextBox(6, i)
        Dim GoodOldPrice As String = MySuperDataView1.setUnitValue_TextBox(7, i)
        Dim GoodInNumber As String = MySuperDataView1.setUnitValue_TextBox(8, i)
        Dim UnitName As String = MySuperDataView1.setUnitValue_TextBox(9, i)
        Dim GoodStockPrice As String = MySuperDataView1.setUnitValue_TextBox(10, i)
        Dim GoodSupplierName As String = MySuperDataView1.setUnitValue_TextBox(12, i)
        Dim strValues As String = myHashTable.Item(GoodID)
        Dim GoodSeasonName As String = MIni_Left(strValues, "|")
        Dim Discount As String = MIni_Left(MIni_Right(strValues, "|"), "|")
        Dim DisName As String = MIni_Right(MIni_Right(strValues, "|"), "|")
        Dim InUser As String = Ini_UserName
        Dim IsPrint As String = CStr(0)
        OldPriceMM = CDec(GoodOldPrice)
        intInNumber = CInt(GoodInNumber)
        StockPriceMM = CDec(GoodStockPrice)
        DiscountMM = CDec(Discount)
        SellPriceMM = CDec(DisName)
        ' InDateTime is the moment of saving, not the time shown in column 14.
        Datetime_01 = Now

        Try
            ' Numeric values are concatenated unquoted, while text values are quoted and passed
            ' through SqlText.
            strSQL = "insert into " & TableName & "([GoodId],[GoodName],[BlockName],[TypeName],[ColorName],[ColorEName],[Size],[OldPrice],[InNumber],[Unit],[StockPrice],[Supplier],[Season],[Discount],[SellPrice],[InDateTime],[EmployeeName],[IsPrint]) values ('" & SqlText(GoodID) & "','" & SqlText(GoodName) & "','" & SqlText(BlockName) & "','" & SqlText(GoodTypeName) & "','" & SqlText(GoodColorEName) & "','" & SqlText(GoodColorName) & "','" & SqlText(GoodSizeName) & "'," & OldPriceMM & "," & intInNumber & ",'" & SqlText(UnitName) & "'," & StockPriceMM & ",'" & SqlText(GoodSupplierName) & "','" & SqlText(GoodSeasonName) & "'," & DiscountMM & "," & SellPriceMM & ",'" & Datetime_01 & "','" & SqlText(InUser) & "','" & IsPrint & "')"
            FIni_DB_Exece(strSQL)
            ' A new code gets a goodStock row holding this entry's count. A known code gets its
            ' count added and its other fields overwritten with this entry's values. For example,
            ' InNumber 5 plus an entry of 3 gives 8.
            If CheckPICIinGoodStock(GoodID) = False Then
                strSQL = "insert into goodStock ([GoodID], [BlockName], [InNumber], [Discount], [SellPrice], [GoodName], [TypeName], [Supplier]) values ('" & SqlText(GoodID) & "','" & SqlText(BlockName) & "'," & intInNumber & "," & DiscountMM & "," & SellPriceMM & ",'" & SqlText(GoodName) & "','" & SqlText(GoodTypeName) & "','" & SqlText(GoodSupplierName) & "')"
            Else
                strSQL = "update goodStock set BlockName='" & SqlText(BlockName) & "', InNumber=InNumber+" & intInNumber & ", Discount=" & DiscountMM & ", SellPrice=" & SellPriceMM & ", GoodName='" & SqlText(GoodName) & "',  TypeName='" & SqlText(GoodTypeName) & "', Supplier='" & SqlText(GoodSupplierName) & "'  where GoodID='" & SqlText(GoodID) & "'"
            End If
            ' The result reflects only the goodStock statement; the batch-table insert's return
            ' value is not checked.
            If FIni_DB_Exece(strSQL) = False Then
                InStock_Sub = False
            Else
                InStock_Sub = True
            End If
            Exit Function
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
            InStock_Sub = False
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Records the batch in BlockOrder with the current time, then sets its remark through a
    ''' parameterized statement from Label6.
    ''' </summary>
    Private Sub InsertIntoBlockOrder(ByVal p As String)
        Dim strSQL As String
        Try
            strSQL = "insert into BlockOrder (BlockName, InDate) values ('" & SqlText(p) & "','" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "')"
            FIni_DB_Exece(strSQL)
            FIni_DB_Exece("update BlockOrder set Remark=? where BlockName=?", Label6.Text.Trim, p)
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Saves every grid entry to the batch and deducts each entry's total cost from the money box.
    ''' When all are saved, it starts a new batch.
    ''' </summary>
    Private Sub SaveAllStock()
        Dim i As Integer
        Dim nRow As Integer = 0
        Dim TableName As String = "goodStock_" & PubPICI
        Dim OutPrice As Decimal
        ' The batch table and its BlockOrder row are created only on the first save under this
        ' PubPICI; later saves to the same batch just add rows.
        If FIni_IsExists(TableName) = False Then
            FIni_CreatTable_PICI(PubPICI)
            InsertIntoBlockOrder(PubPICI)
        End If
        i = 0
        ' Each saved row is deleted, which moves the next one up to index nRow, so the loop
        ' reads row nRow and only counts passes. The count is fixed at the start: with 4 grid rows (3
        ' entries plus the extra row), i runs 0 to 2.
        For i = 0 To MySuperDataView1.GetRowsNumber - 2
            ' A row that fails to save stays in the grid and is skipped, and the check after the
            ' loop reports how many are left.
            If InStock_Sub(TableName, nRow) = True Then
                ' Column 11 is the entry's total cost from SaveSelectItem, converted implicitly
                ' from text to Decimal.
                OutPrice = MySuperDataView1.setUnitValue_TextBox(11, nRow).ToString.Trim
                ' A failed deduction does not undo the stock write; the message asks the user to
                ' take the amount out by hand.
                If MoneyBox_Decrease(OutPrice) = False Then
                    myMsgBoxError(0, 0, "系统错误，此笔进货金额未能正确从钱箱提取，您可把进货金额" & OutPrice.ToString("F2") & "元，在钱箱管理窗口手动从钱箱提取。")
                End If
                MySuperDataView1.DeleteRows_X(nRow)
            Else
                nRow = nRow + 1
            End If
        Next
        ' One row or fewer left means only the extra row remains. Every entry was saved, so a new
        ' batch code is made and the list is reset.
        If MySuperDataView1.GetRowsNumber <= 1 Then
            myMsgBoxOK(nTop, nLeft, "批次号" & PubPICI & "入库完成。")
            Create_PICICode()
            stock_List_Ini()
        Else
            myMsgBoxError(nTop, nLeft, MySuperDataView1.GetRowsNumber - 1 & "条记录未能正常入库，请修改后重试操作或联系我们的客服帮您解决此问题！")
        End If

    End Sub

    ''' <summary>
    ''' Button4's enabled state picks the action: save the whole batch, or add the current entry to
    ''' the grid.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If MySuperDataView1.GetRowsNumber <= 1 Then
            myMsgBoxInfo(nTop, nLeft, "目前系统没有添加进货记录，请先添加进货记录。")
            Exit Sub
        End If

        If Button4.Enabled = True Then
            SaveAllStock()
            ' The hash table is cleared once every entry of the batch is saved.
            If MySuperDataView1.GetRowsNumber <= 1 Then myHashTable.Clear()
        Else
            SaveSelectItem()
        End If

        ReShow()

        ' Button6 stays enabled while entries remain in the grid.
        If MySuperDataView1.GetRowsNumber > 1 Then Button6.Enabled = True
    End Sub

    ''' <summary>
    ''' Deletes the selected entry and its myHashTable entry.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If MySuperDataView1.GetRowsNumber <= 1 Then Exit Sub

        ' Selecting the trailing extra row is ignored. With 4 rows that is row 3, since
        ' GetRowsNumber - 1 = 3.
        If (MySuperDataView1.GetRowsNumber - 1) = MySuperDataView1.GetSelectRowNum Then Exit Sub
        ' Column 1 holds the goods code, which is the key SaveSelectItem used in myHashTable.
        myHashTable.Remove(MySuperDataView1.GetSelectRowsData(1).Trim)
        MySuperDataView1.DeleteRows()
    End Sub
    ''' <summary>
    ''' Resets the entry fields to defaults: count 0, prices 0.00, discount 1, sell price empty and
    ''' a white color label. ComboBox2 is left alone because AutoFillIn calls this while the code is
    ''' being typed.
    ''' </summary>
    Private Sub ReturnControl()
        ComboBox3.Text = ""
        ComboBox5.Text = ""
        TextBox1.Text = CStr(0)
        TextBox2.Text = "0.00"
        TextBox3.Text = "0.00"
        TextBox8.Text = ""
        ComboBox7.Text = ""
        ComboBox4.Text = ""
        TextBox5.Text = ""
        TextBox4.Text = CStr(1)
        ComboBoxSeason_ShowList()
        ComboBoxUnit_ShowList()
        ComboBoxSize_ShowList()
        Label34.BackColor = Color.FromName("White")
    End Sub
    ''' <summary>
    ''' Returns the BlockName stored with the code in goodStock. InStock_Sub overwrites it on each
    ''' save, so it names the last batch that held the code. Any exception is swallowed and gives
    ''' "".
    ''' </summary>
    Private Function GetGoodsBlockName(ByVal p As String) As String
        Dim strSQL_01 As String
        Dim ds As DataSet
        Dim TableName As String = "SYXX"
        GetGoodsBlockName = ""
        Try
            strSQL_01 = "select BlockName from goodStock where GoodID='" & SqlText(p) & "'"
            ds = FIni_DB_Select(strSQL_01, TableName)
            If ds.Tables(TableName).Rows.Count > 0 Then
                GetGoodsBlockName = ds.Tables(TableName).Rows(0).Item(0)
            Else
                GetGoodsBlockName = ""
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Maps the season character to index 0–3 in spring, summer, autumn, winter order; any other
    ''' text gives 0.
    ''' </summary>
    Private Function Combobox9_index(ByVal p As String) As Integer
        Combobox9_index = 0
        Select Case p
            Case "春"
                Combobox9_index = 0
            Case "夏"
                Combobox9_index = 1
            Case "秋"
                Combobox9_index = 2
            Case "冬"
                Combobox9_index = 3
        End Select
    End Function
    ''' <summary>
    ''' Index of the first ComboBox10 item equal to p, or 0 when none matches.
    ''' </summary>
    Private Function Combobox10_index(ByVal p As String) As Integer
        Dim id, i As Integer
        id = 0
        For i = 0 To ComboBox10.Items.Count - 1
            If ComboBox10.Items.Item(i) = p Then
                id = i
                Exit For
            End If
        Next
        Combobox10_index = id
    End Function
    ''' <summary>
    ''' Fills the entry fields from the code's last saved batch. It first finds the batch name in
    ''' goodStock, then reads that batch's table. Any failed step resets the fields through
    ''' ReturnControl.
    ''' </summary>
    Private Sub AutoFillIn(ByVal p As String)
        Dim ds As DataSet
        Dim TableName As String = "SYXX"
        Dim BlockName As String
        Dim TableName_02 As String
        Dim GoodID As String = ComboBox2.Text.Trim
        If MIni_CheckStr(GoodID, 25) = False Then
            ReturnControl()
            Exit Sub
        End If
        BlockName = GetGoodsBlockName(GoodID)
        If BlockName = "" Then
            ReturnControl()
            Exit Sub
        End If
        TableName_02 = "goodStock_" & BlockName
        Try

            ' Result columns by index: 0 type, 1 color, 3 size, 4 nameplate price, 5 count, 6
            ' unit, 7 stock price, 8 supplier, 11 name and 12 season; the remaining columns are
            ' selected but not used.
            Dim strSQL_01 As String = "select [a.TypeName], [a.ColorName], [a.ColorEName], [a.Size], [a.OldPrice], [a.InNumber], [a.Unit], [a.StockPrice], [a.Supplier], [a.InDateTime], [a.IsPrint], [a.GoodName], [a.Season]  from goodStock," & TableName_02 & " as a where goodStock.GoodID=a.GoodID and a.GoodID='" & SqlText(p) & "'"

            ds = FIni_DB_Select(strSQL_01, TableName)
            If ds.Tables(TableName).Rows.Count > 0 Then
                ComboBox3.Text = ds.Tables(TableName).Rows(0).Item(0)
                ComboBox5.Text = ds.Tables(TableName).Rows(0).Item(1)
                SetColorLabel(ComboBox5.Text.Trim)
                ' The count is prefilled from the previous entry's count for this code.
                TextBox1.Text = ds.Tables(TableName).Rows(0).Item(5)
                TextBox2.Text = ds.Tables(TableName).Rows(0).Item(4)
                TextBox3.Text = ds.Tables(TableName).Rows(0).Item(7)
                TextBox8.Text = ds.Tables(TableName).Rows(0).Item(11)
                ComboBox7.Text = ds.Tables(TableName).Rows(0).Item(8)
                ComboBox4.Text = ds.Tables(TableName).Rows(0).Item(3)
                ComboBox9.SelectedIndex = Combobox9_index(ds.Tables(TableName).Rows(0).Item(12).ToString.Trim)
                ComboBox10.SelectedIndex = Combobox10_index(ds.Tables(TableName).Rows(0).Item(6).ToString.Trim)
            Else
                ReturnControl()
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
        ' Runs even when no row was found or the query failed.
        GetSellPrice_Discount(p)
    End Sub
    Private Sub ComboBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox2.KeyDown
        Dim str As String = ComboBox2.Text
        If e.KeyData = Keys.Enter Then
            ComboBox2.Text = str
        End If
    End Sub

    ''' <summary>
    ''' Runs on every text change, so each keystroke can cost several database queries in
    ''' AutoFillIn. Text containing quotes is cleared, which raises this event again with empty
    ''' text.
    ''' </summary>
    Private Sub ComboBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.TextChanged
        Dim GoodID As String = ComboBox2.Text.Trim
        If MIni_CheckStr(GoodID, 25) = False Then
            myMsgBoxInfo(nTop, nLeft, "商品编码输入不能包含单双引号。")
            ComboBox2.Text = ""
            Exit Sub
        End If
        AutoFillIn(GoodID)
    End Sub


    Private Sub Label32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label32.Click
        ' Setting the text raises TextChanged, which autofills from this code.
        ComboBox2.Text = "0000002"
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Panel7.Visible = False
    End Sub

    ''' <summary>
    ''' Closes the remark panel and keeps its text as the batch remark.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Panel7.Visible = False
        PubRemark = TextBox6.Text.Trim
        Label6.Text = PubRemark
    End Sub

    ''' <summary>
    ''' Opens the remark panel showing the last saved remark.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Panel7.Visible = True
        TextBox6.Text = PubRemark
    End Sub

    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ComboBoxType_ShowList()
    End Sub

    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        Color_Show()
    End Sub

    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        ComboBoxSupplier_ShowList()
    End Sub

    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        ComboBoxSize_ShowList()
    End Sub

    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        ComboBoxUnit_ShowList()
    End Sub

    Private Sub Label48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label48.Click
        ' Opens the mini form over the main form's Panel1, using its position and size.
        FIni_MiniForm("XXWH_LYCXXSD", My.Forms.Main.Panel1.Left, My.Forms.Main.Panel1.Top, My.Forms.Main.Panel1.Width, My.Forms.Main.Panel1.Height, 4)
    End Sub

    Private Sub PictureBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        Panel6.Visible = False
    End Sub

    ''' <summary>
    ''' Checking it again after a click stops the user from clearing this box; CheckBox4 below
    ''' behaves the same way.
    ''' </summary>
    Private Sub CheckBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox3.Click
        If CheckBox3.Checked = False Then
            CheckBox3.Checked = True
        End If
    End Sub

    Private Sub CheckBox4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox4.Click
        If CheckBox4.Checked = False Then CheckBox4.Checked = True
    End Sub

End Class

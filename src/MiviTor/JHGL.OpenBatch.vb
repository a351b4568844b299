' Loads, totals and prepares stock-in batches on the form. Button2_Click reads a chosen batch from
' its per-batch table (named "goodStock_" plus the batch text) into MySuperDataView1, and
' SetFormDownShow then adds up that grid's columns into the footer labels. Button3_Click clears
' the grid and footer and reopens the entry fields through Yes_FormIni. Each Get…ID function turns
' a display name into a key with a single-row query; it shows a message and returns "" when
' nothing matches. Check_isNull checks the entry fields in a fixed order and stops at the first
' empty one. nTop and nLeft are passed to every message box call.
Partial Public Class JHGL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Position values handed as the first two arguments to every myMsgBox call in this part.
    ''' </summary>
    Private nTop As Single, nLeft As Single
    ''' <summary>
    ''' Emptied by Button3_Click each time a new batch entry starts.
    ''' </summary>
    Private myHashTable As New Hashtable

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label

    ''' <summary>
    ''' Puts the form into entry mode by enabling the buttons, combos, text boxes and check boxes.
    ''' Input fields get the light green background (192,255,192). No_FormIni is called after a
    ''' batch loads, and Button3_Click runs this one on reset.
    ''' </summary>
    Private Sub Yes_FormIni()
        'button的状态
        Button4.Enabled = True
        Button4.BackColor = Color.FromName("Yellow")

        Button5.Enabled = True
        ' The nested CType calls only pass 0–255 channel values to FromArgb. Buttons 5 to 7 share
        ' one colour, and Button8 uses a different green channel.
        Button5.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))

        Button6.Enabled = True
        Button6.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))

        Button7.Enabled = True
        Button7.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))

        Button8.Enabled = True
        Button8.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        'combobox的状态
        ComboBox2.Enabled = True
        ComboBox3.Enabled = True
        ComboBox5.Enabled = True
        'textbox的状态
        TextBox1.Enabled = True
        TextBox1.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextBox2.Enabled = True
        TextBox2.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextBox3.Enabled = True
        TextBox3.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextBox8.Enabled = True
        TextBox8.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        ComboBox7.Enabled = True
        ComboBox8.Enabled = True
        ComboBox8.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        ComboBox4.Enabled = True
        ComboBox9.Enabled = True
        ComboBox9.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        ComboBox10.Enabled = True
        ComboBox10.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextBox4.Enabled = True
        TextBox4.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        ' TextBox5 is the one input left disabled, yet Check_isNull still rejects it when empty.
        TextBox5.Enabled = False
        TextBox5.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        CheckBox1.Enabled = True
        CheckBox2.Enabled = True
        CheckBox3.Enabled = True
        CheckBox4.Enabled = True

        Button1.Enabled = True
        Button1.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    End Sub
    ''' <summary>
    ''' Loads every stock-in row of the selected batch into the grid, then refreshes the footer
    ''' totals.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Without a batch there is no table name to build, so the handler stops here.
        If ComboBox1.Text = "" Then
            myMsgBoxOK(nTop, nLeft, "您还没有选择批次，请先选择批次。")
            Return
        End If

        ' Captured once so that the SQL filter and the final Label42 caption use the same text.
        Dim TheComboBoxText As String = ComboBox1.Text

        ' Name of the table inside the DataSet that FIni_DB_Select returns; every Db.Tables lookup
        ' below uses it.
        Dim PiCi As String = "PICI"
        MySuperDataView1.ClearMydataview()
        Label39.Text = ComboBox1.Text.Trim
        SelectPICI_Info()
        Dim sql As String
        Dim Db As DataSet
        ' The table name comes from the batch text. If FIni_IsExists reports it missing, the
        ' method returns with the grid already cleared and Label39 already set.
        Dim TableName As String = "goodStock_" & ComboBox1.Text.Trim
        If FIni_IsExists(TableName) = False Then Return
        Try
            ' Column positions used below: 0 GoodID, 1 TypeName, 2 ColorName, 3 ColorEName, 4
            ' Size, 5 OldPrice, 6 InNumber, 7 Unit, 8 StockPrice, 9 Supplier, 10 InDateTime, 11
            ' StockPrice again, 12 IsPrint, 13 GoodName. Quotes in the batch name are doubled
            ' before it goes into the filter.
            sql = "select [a.GoodID], [a.TypeName], [a.ColorName], [a.ColorEName], [a.Size], [a.OldPrice], [a.InNumber], [a.Unit], [a.StockPrice], [a.Supplier], [a.InDateTime], [a.StockPrice], [a.IsPrint], [a.GoodName]  from goodStock, " & TableName & " as a " & " where goodStock.GoodID=a.GoodID and a.BlockName='" & Replace(TheComboBoxText, "'", "''") & "'"
            Db = FIni_DB_Select(sql, PiCi)
            Dim I As Integer
            ' With no rows the grid stays empty, but Label42 is still set and the footer is still
            ' recomputed.
            If Db.Tables(PiCi).Rows.Count > 0 Then
                Dim myNumRow As String
                MySuperDataView1.ClearMydataview()
                For I = 0 To Db.Tables(PiCi).Rows.Count - 1
                    myNumRow = I + 1

                    With MySuperDataView1
                        .addNewRow = 15
                        .setUnitValue_TextBox(0, I) = myNumRow
                        .setUnitValue_TextBox(1, I) = Db.Tables(PiCi).Rows(I)(0).ToString.Trim
                        .setUnitValue_TextBox(2, I) = Db.Tables(PiCi).Rows(I)(13).ToString.Trim
                        .setUnitValue_TextBox(3, I) = Db.Tables(PiCi).Rows(I)(1).ToString.Trim
                        .setUnitValue_TextBox(4, I) = Db.Tables(PiCi).Rows(I)(2).ToString.Trim
                        ' Column 5 shows the colour as the cell's background, using the English
                        ' colour name through Color.FromName, rather than as text.
                        .SetCellColor(5, I) = Color.FromName(Db.Tables(PiCi).Rows(I)(3).ToString.Trim)
                        .setUnitValue_TextBox(6, I) = Db.Tables(PiCi).Rows(I)(4).ToString.Trim

                        ' The String-to-Decimal conversion is implicit, so text that is not a
                        ' number throws and the Catch ends the whole load. Example: "12.5" is
                        ' shown as "12.50".
                        Dim myDeciaml As Decimal = Db.Tables(PiCi).Rows(I)(5).ToString.Trim
                        Dim sResult As String = myDeciaml.ToString("F2")
                        .setUnitValue_TextBox(7, I) = sResult

                        .setUnitValue_TextBox(8, I) = Db.Tables(PiCi).Rows(I)(6).ToString.Trim
                        .setUnitValue_TextBox(9, I) = Db.Tables(PiCi).Rows(I)(7).ToString.Trim

                        ' StockPrice goes into column 10, also formatted to two decimals.
                        myDeciaml = Db.Tables(PiCi).Rows(I)(8).ToString.Trim
                        sResult = myDeciaml.ToString("F2")

                        .setUnitValue_TextBox(10, I) = sResult
                        Dim sResult1 As String
                        ' Column 11 ends up as the line total, StockPrice × InNumber. Example:
                        ' 35.5 × 4 is shown as "142.00".
                        sResult1 = Db.Tables(PiCi).Rows(I)(11).ToString.Trim
                        If Not IsNumeric(sResult1) Then
                            .setUnitValue_TextBox(11, I) = ""
                        End If
                        Dim mOldPrice As Decimal = sResult1
                        Dim mInNumber As String
                        mInNumber = Db.Tables(PiCi).Rows(I)(6).ToString.Trim
                        ' When the quantity is not numeric, the line-total cell is left empty.
                        If Not IsNumeric(mInNumber) Then
                            .setUnitValue_TextBox(11, I) = ""
                        Else
                            Dim iInNumber As Decimal = mInNumber
                            mOldPrice = mOldPrice * iInNumber
                            sResult1 = mOldPrice.ToString("F2")
                            .setUnitValue_TextBox(11, I) = sResult1
                        End If

                        .setUnitValue_TextBox(12, I) = Db.Tables(PiCi).Rows(I)(9).ToString.Trim

                        Dim myChar As Char
                        ' Only the first character of IsPrint is kept; "1" ticks the check box in
                        ' column 13.
                        myChar = Db.Tables(PiCi).Rows(I)(12).ToString.Trim
                        If CStr(myChar) = "1" Then
                            .CheckBoxCellValue(13, I) = True
                        Else
                            .CheckBoxCellValue(13, I) = False
                        End If

                        ' A missing InDateTime is shown as an empty cell in column 14.
                        If IsDBNull(Db.Tables(PiCi).Rows(I)(10)) Then
                            .setUnitValue_TextBox(14, I) = ""
                        Else
                            .setUnitValue_TextBox(14, I) = Db.Tables(PiCi).Rows(I)(10).ToString.Trim
                        End If

                    End With
                Next I
                MySuperDataView1.setRowReadOnly(I) = True
                No_FormIni()
            End If
            Label42.Text = "批次号" & TheComboBoxText & "进货列表"
            Db.Clear()
            Db.Dispose()
        Catch ex As Exception
            ' Any query or conversion failure ends up here and returns before SetFormDownShow
            ' runs.
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Return
        End Try

        ' Recomputes the footer from the grid contents, not from the database.
        SetFormDownShow()
    End Sub


    ''' <summary>
    ''' Sums the whole per-batch table with no BlockName filter. Label10 gets ΣInNumber, Label12
    ''' gets ΣInNumber×StockPrice and Label13 gets ΣInNumber×OldPrice. Example: rows (2, 100, 60)
    ''' and (3, 50, 30) give "共 5 件", "￥210.00 元" and "￥350.00 元".
    ''' </summary>
    Private Sub PiCiSum_Ini(ByVal PiCi As String)
        Dim sql As String = "select InNumber, oldprice, stockprice from " & "goodStock_" & ComboBox1.Text.Trim
        Dim Db As DataSet
        Dim myPiCi As String = "PICI"
        Dim sumnumber As Integer = 0
        Dim number As Integer = 0
        Dim sprice As Decimal = 0
        Dim oldprice, stockprice As Decimal

        Dim i As Integer
        oldprice = 0
        stockprice = 0
        Dim price As Decimal = 0
        Try
            Db = FIni_DB_Select(sql, myPiCi)
            ' The label writes after the If always run, so these zero texts are replaced by "共 0
            ' 件" and "￥0.00 元".
            If Db.Tables(myPiCi).Rows.Count <= 0 Then
                Label10.Text = "0 件"
                Label12.Text = "0 元"
                Label13.Text = "0 元"
            Else
                For i = 0 To Db.Tables(myPiCi).Rows.Count - 1
                    ' Implicit conversion to Integer. A DBNull cell throws and lands in the Catch.
                    number = Db.Tables(myPiCi).Rows(i)(0)
                    sumnumber += number
                    oldprice = Db.Tables(myPiCi).Rows(i)(1)
                    ' stockprice accumulates quantity × OldPrice, while sprice below accumulates
                    ' quantity × StockPrice.
                    stockprice = stockprice + number * oldprice
                    price = Db.Tables(myPiCi).Rows(i)(2)
                    sprice = sprice + number * price
                Next i
            End If

            Label10.Text = "共 " & CStr(sumnumber) & " 件"
            Label12.Text = "￥" & sprice.ToString("F2") & " 元"
            Label13.Text = "￥" & stockprice.ToString("F2") & " 元"
            Db.Clear()
            Db.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Return
        End Try

    End Sub

    Private Sub TiQuShow()
        ReShow()
    End Sub
    ''' <summary>
    ''' Adds up the grid into the footer. Label44 gets the total quantity (column 8), Label45 gets Σ
    ''' OldPrice (column 7) × quantity, and Label46 gets the sum of the line totals (column 11). The
    ''' two money sums go through MIni_GetRoundFlg before they are formatted.
    ''' </summary>
    Private Sub SetFormDownShow()
        Dim I As Integer
        Dim NumberTotal As Long = 0
        Dim PriceTotal As Decimal = 0
        Dim FinallyPrice As Decimal = 0
        Dim AllFeypTotal As Long = 0
        Dim AllFeypPrice As Decimal = 0

        With MySuperDataView1
            ' The last grid row is left out of both the count and the sums. Example: when
            ' GetRowsNumber returns 4, the label reads "入库 3 条" and rows 0 to 2 are summed.
            Dim Rows As Integer = CInt(.GetRowsNumber - 1)
            Label43.Text = "入库 " & CStr(Rows) & " 条"
            For I = 0 To CInt(Rows - 1)
                AllFeypTotal = CLng(.setUnitValue_TextBox(8, I))
                NumberTotal = NumberTotal + AllFeypTotal
                ' AllFeypPrice is reused: first it holds the line total, then the unit price from
                ' column 7.
                AllFeypPrice = CType(.setUnitValue_TextBox(11, I), Decimal)
                PriceTotal = PriceTotal + AllFeypPrice
                AllFeypPrice = CType(.setUnitValue_TextBox(7, I), Decimal)
                ' Example: OldPrice 100, quantity 2 and StockPrice 60 give FinallyPrice 200 and
                ' PriceTotal 120, shown as ￥200.00 and ￥120.00.
                FinallyPrice = FinallyPrice + AllFeypPrice * AllFeypTotal
            Next I

            FinallyPrice = MIni_GetRoundFlg(FinallyPrice)
            PriceTotal = MIni_GetRoundFlg(PriceTotal)
            Label44.Text = NumberTotal
            Label45.Text = "￥" & FinallyPrice.ToString("F2")
            Label46.Text = "￥" & PriceTotal.ToString("F2")
        End With
    End Sub
    ''' <summary>
    ''' Starts a new batch entry. It clears the grid and footer, calls stock_List_Ini and
    ''' Create_PICICode, reopens the inputs and empties myHashTable.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        MySuperDataView1.ClearMydataview()
        Label43.Text = "入库 " & CStr(0) & " 条"
        Label44.Text = "0 件"
        Label45.Text = "￥ 0元"
        Label46.Text = "￥ 0元"
        Label6.Text = ""
        stock_List_Ini()
        Create_PICICode()
        Yes_FormIni()
        myHashTable.Clear()
        ' Must come after Yes_FormIni, which enables Button6 and Button8; reversing the order
        ' would leave them enabled.
        Button6.Enabled = False
        Button8.Enabled = False
    End Sub
    ''' <summary>
    ''' Returns the ID of the first GoodsTypeManage row whose TypeName equals p, with quotes
    ''' doubled. It shows a message and returns "" when no row matches, and also returns "" after a
    ''' query error, so callers cannot tell the two apart.
    ''' </summary>
    Private Function GetGoodTypeID(ByVal p As String) As String
        Dim sql As String
        Dim Db As DataSet
        Dim pici As String = "SYXX"
        Dim GoodTypeID As String = ""
        Try
            sql = "select ID " & " from  GoodsTypeManage " & " where TypeName='" & Replace(p, "'", "''") & "'"
            Db = FIni_DB_Select(sql, pici)
            If Db.Tables(pici).Rows.Count <= 0 Then
                myMsgBoxInfo(nTop, nLeft, "商品类型出错请重新输入商品类型。")
                GoodTypeID = ""
            Else
                ' The ID is converted to String implicitly; a DBNull ID throws and ends in the
                ' Catch.
                GoodTypeID = Db.Tables(pici).Rows(0)(0)
            End If
            Return GoodTypeID
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Return GoodTypeID
        End Try

    End Function
    ''' <summary>
    ''' Same lookup pattern against the color table by ColorName. With no As clause the function
    ''' returns Object rather than String.
    ''' </summary>
    Private Function GetGoodColorID(ByVal p As String)
        Dim sql As String
        Dim Db As DataSet
        Dim pici As String = "SYXX"
        Dim GoodTypeID As String = ""
        Try
            sql = "select ColorID " & " from color " & " where ColorName='" & Replace(p, "'", "''") & "'"
            Db = FIni_DB_Select(sql, pici)
            If Db.Tables(pici).Rows.Count <= 0 Then
                myMsgBoxInfo(nTop, nLeft, "颜色选项出错请重新输入颜色选项。")
                GoodTypeID = ""
            Else
                GoodTypeID = Db.Tables(pici).Rows(0)(0)
            End If
            Return GoodTypeID
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Return GoodTypeID
        End Try

    End Function
    ''' <summary>
    ''' Same lookup pattern: Supplier.ID by Name, or "" with a message.
    ''' </summary>
    Private Function GetSupplierNameID(ByVal p As String) As String
        Dim sql As String
        Dim Db As DataSet
        Dim pici As String = "SYXX"
        Dim GoodTypeID As String = ""
        Try
            sql = "select ID " & " from Supplier " & " where Name='" & Replace(p, "'", "''") & "'"
            Db = FIni_DB_Select(sql, pici)
            If Db.Tables(pici).Rows.Count <= 0 Then
                myMsgBoxInfo(nTop, nLeft, "进货商选项出错请重新输入进货商选项。")
                GoodTypeID = ""
            Else
                GoodTypeID = Db.Tables(pici).Rows(0)(0)
            End If
            Return GoodTypeID
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Return GoodTypeID
        End Try

    End Function

    ''' <summary>
    ''' Same lookup pattern: unit.UnitID by UnitName, or "" with a message.
    ''' </summary>
    Private Function GetUnitID(ByVal p As String) As String
        Dim sql As String
        Dim Db As DataSet
        Dim pici As String = "SYXX"
        Dim UnitID As String = ""
        Try
            sql = "select UnitID " & " from unit " & " where UnitName='" & Replace(p, "'", "''") & "'"
            Db = FIni_DB_Select(sql, pici)
            If Db.Tables(pici).Rows.Count <= 0 Then
                myMsgBoxInfo(nTop, nLeft, "单位选项出错请重新选择单位。")
                UnitID = ""
            Else
                UnitID = Db.Tables(pici).Rows(0)(0)
            End If
            Return UnitID
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Return UnitID
        End Try

    End Function
    ''' <summary>
    ''' Returns the batch ID and its Lock value joined by "|", for example ID 12 and Lock 1 give
    ''' "12|1". A missing batch or a query error gives "", so callers must check before splitting.
    ''' </summary>
    Private Function GetPiCiID(ByVal p As String) As String
        Dim sql As String
        Dim Db As DataSet
        Dim pici As String = "SYXX"
        Dim tmp As String = ""
        Try
            sql = "select ID, Lock " & " from BlockOrder " & " where BlockName='" & Replace(p, "'", "''") & "'"
            Db = FIni_DB_Select(sql, pici)
            If Db.Tables(pici).Rows.Count <= 0 Then
                myMsgBoxInfo(nTop, nLeft, "批次选项出错请重新选择批次。")
                tmp = ""
            Else
                tmp = Db.Tables(pici).Rows(0)(0)
                tmp += "|" & Db.Tables(pici).Rows(0)(1)
            End If
            Return tmp

        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Return tmp
        End Try

    End Function
    ''' <summary>
    ''' Returns True only when all thirteen required inputs are non-empty. It checks them in a fixed
    ''' order, and for the first empty one it shows a message, focuses it and returns False. Only an
    ''' exact "" fails, so text made of spaces passes.
    ''' </summary>
    Private Function Check_isNull() As Boolean
        Dim isNul As Boolean = False
        If ComboBox2.Text = "" Then
            myMsgBoxInfo(nTop, nLeft, " 批次号不能为空，请完成输入。")
            ComboBox2.Text = ""
            ComboBox2.Focus()
            Return isNul
        End If
        If ComboBox3.Text = "" Then
            myMsgBoxInfo(nTop, nLeft, " 商品类别不能为空，请完成输入。")
            ComboBox3.Text = ""
            ComboBox3.Focus()
            Return isNul
        End If
        If ComboBox5.Text = "" Then
            myMsgBoxInfo(nTop, nLeft, " 商品颜色不能为空，请完成输入。")
            ComboBox5.Text = ""
            ComboBox5.Focus()
            Return isNul
        End If
        If TextBox1.Text = "" Then
            myMsgBoxInfo(nTop, nLeft, " 进货数量不能为空，请完成输入。")
            TextBox1.Text = ""
            TextBox1.Focus()
            Return isNul
        End If
        If TextBox2.Text = "" Then
            myMsgBoxInfo(nTop, nLeft, " 商品铭牌价不能为空，请完成输入。")
            TextBox2.Text = ""
            TextBox2.Focus()
            Return isNul
        End If
        If TextBox3.Text = "" Then
            myMsgBoxInfo(nTop, nLeft, " 商品进货价不能为空，请完成输入。")
            TextBox3.Text = ""
            TextBox3.Focus()
            Return isNul
        End If
        If TextBox8.Text = "" Then
            myMsgBoxInfo(nTop, nLeft, " 名称不能为空，请完成输入。")
            TextBox8.Text = ""
            TextBox8.Focus()
            Return isNul
        End If
        If ComboBox7.Text = "" Then
            myMsgBoxInfo(nTop, nLeft, " 进货商不能为空，请完成输入。")
            ComboBox7.Text = ""
            ComboBox7.Focus()
            Return isNul
        End If
        If ComboBox4.Text = "" Then
            myMsgBoxInfo(nTop, nLeft, " 尺码不能为空，请完成输入。")
            ComboBox4.Text = ""
            ComboBox4.Focus()
            Return isNul
        End If
        If ComboBox9.Text = "" Then
            myMsgBoxInfo(nTop, nLeft, " 季节不能为空，请完成输入。")
            ComboBox9.Text = ""
            ComboBox9.Focus()
            Return isNul
        End If
        If ComboBox10.Text = "" Then
            myMsgBoxInfo(nTop, nLeft, " 单位不能为空，请完成输入。")
            ComboBox10.Text = ""
            ComboBox10.Focus()
            Return isNul
        End If
        If TextBox4.Text = "" Then
            myMsgBoxInfo(nTop, nLeft, " 折扣不能为空，请完成输入。")
            TextBox4.Text = ""
            TextBox4.Focus()
            Return isNul
        End If
        If TextBox5.Text = "" Then
            myMsgBoxInfo(nTop, nLeft, " 售价不能为空，请完成输入。")
            TextBox5.Text = ""
            TextBox5.Focus()
            Return isNul
        End If
        isNul = True
        Return isNul
    End Function
    ''' <summary>
    ''' Scans column 1 (GoodID, as filled by Button2_Click) from the top and returns the index of
    ''' the first row equal to p, or -1. Unlike SetFormDownShow it also checks the last grid row.
    ''' Example: a GoodID found in the third row returns 2.
    ''' </summary>
    Private Function GetMySuperDataViewDataRow(ByVal p As String) As Integer
        Dim I As Integer = -1
        Dim Row As Integer = 0
        With MySuperDataView1
            Dim Rows As Integer = CInt(.GetRowsNumber - 1)
            For Row = 0 To Rows
                If .setUnitValue_TextBox(1, Row) = p Then
                    I = Row
                    Exit For
                End If
            Next Row
        End With
        Return I
    End Function
End Class

''' <summary>
''' Builds a monthly sales-profit list: for the month picked in DateTimePicker1 it shows each
''' product's sales quantity, revenue-based profit, cost and current stock in MySuperDataView1. Load
''' docks the form into Main's Panel1, stacks Panel3, Panel2 and the grid top to bottom, defines ten
''' read-only columns and shows a progress bar. The query runs from Timer1's tick or from Button1,
''' both through SelectAllXSLR, which hides nothing itself, so each caller hides the progress bar
''' afterwards. SelectAllXSLR reads the month's sales table grouped by product, then for each row
''' calls getCost (which chains GetPici and GetStockPrice) and GetStockNumber, so one product costs
''' several extra queries.
''' </summary>
Public Class LRMX_LIST
    Private mouse_offset As Point
    ''' <summary>
    ''' nTop and nLeft are evaluated once while the form is constructed, before Load resizes it, and
    ''' are used only to place the error box in SelectAllXSLR.
    ''' </summary>
    Private nTop As Single = Me.Height / 2 + Me.Top - MsgFormERROR.Height / 2
    Private nLeft As Single = Me.Width / 2 + Me.Left - MsgFormERROR.Width / 2


    Private Sub LRMX_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Kept invisible while the layout below is applied.
        Me.Visible = False
        MdiParent = Main
        ' Makes the child form cover exactly the area of Main's Panel1.
        With Me
            .Top = Main.Panel1.Top
            .Left = Main.Panel1.Left
            .Width = Main.Panel1.Width
            .Height = Main.Panel1.Height
        End With
        With Panel3
            .Top = 0
            .Left = 0
            .Width = Me.Width
        End With
        With Panel2
            ' Panel2 sits directly under Panel3, and the grid directly under Panel2, so their
            ' heights decide where the grid starts.
            .Top = Panel3.Top + Panel3.Height
            .Left = 0
            .Width = Me.Width
        End With
        'MySuperDataView1 
        With MySuperDataView1
            .Top = Panel2.Top + Panel2.Height
            .Left = 0
            .Width = Me.Width
            ' The grid takes whatever height the two panels leave.
            .Height = Me.Height - Panel2.Height - Panel3.Height
            ' Columns are created in this order, so indexes 0 to 9 used by SetHead,
            ' setColumnsReadOnly and setUnitValue_TextBox follow this list.
            .setTextBoxColumn("序号", "序号")
            .setTextBoxColumn("商品编号", "商品编号")
            .setTextBoxColumn("商品名称", "商品名称")
            .setTextBoxColumn("类型", "类型")
            .setTextBoxColumn("铭牌价格", "铭牌价格")
            .setTextBoxColumn("供货商", "供货商")
            .setTextBoxColumn("销售数量", "销售数量")
            .setTextBoxColumn("利润金额", "利润金额")
            .setTextBoxColumn("成本", "成本")
            .setTextBoxColumn("库存数量", "库存数量")
            ' Below 1100 pixels of form width the visible columns get 80 instead of 100; columns
            ' 1, 2 and 5 get width 0 in both cases. At width 1000 the visible total is 40 + 6 × 80
            ' = 520.
            If Me.Width < 1100 Then
                .SetHead(0, 40)
                .SetHead(1, 0)
                .SetHead(2, 0)
                .SetHead(3, 80)
                .SetHead(4, 80)
                .SetHead(5, 0)
                .SetHead(6, 80)
                .SetHead(7, 80)
                .SetHead(8, 80)
                .SetHead(9, 80)
            Else
                .SetHead(0, 40)
                .SetHead(1, 0)
                .SetHead(2, 0)
                .SetHead(3, 100)
                .SetHead(4, 100)
                .SetHead(5, 0)
                .SetHead(6, 100)
                .SetHead(7, 100)
                .SetHead(8, 100)
                .SetHead(9, 100)
            End If
            .setColumnsReadOnly(0) = True
            .setColumnsReadOnly(1) = True
            .setColumnsReadOnly(2) = True
            .setColumnsReadOnly(3) = True
            .setColumnsReadOnly(4) = True
            .setColumnsReadOnly(5) = True
            .setColumnsReadOnly(6) = True
            .setColumnsReadOnly(7) = True
            .setColumnsReadOnly(8) = True
            .setColumnsReadOnly(9) = True
            .SetEvenColor = Color.FromArgb(204, 218, 255)
            ' Columns 7 to 9, the computed profit, cost and stock values, get their own colour on
            ' top of the even-row colour.
            .SetColumnColor(7) = Color.FromArgb(255, 179, 236)
            .SetColumnColor(8) = Color.FromArgb(255, 179, 236)
            .SetColumnColor(9) = Color.FromArgb(255, 179, 236)
        End With
        With ProgressBar1
            ' Centres the bar over the grid; Button1 repeats this with integer division.
            .Top = (MySuperDataView1.Height - ProgressBar1.Height) / 2 + MySuperDataView1.Top
            .Left = (MySuperDataView1.Width - ProgressBar1.Width) / 2 + MySuperDataView1.Left
            .Visible = True
        End With
        ' The first query therefore covers the current month.
        DateTimePicker1.Value = Now()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        FIni_SelectForm("JYLRFX")
    End Sub

    Private Function GetStockPrice(ByVal p As String, ByVal id As String) As Decimal
        Dim ds As DataSet
        Dim TableName As String

        ' p is inserted as a table name, while id has its single quotes doubled. The first row's
        ' text is converted implicitly to Decimal; no row gives 0.
        Dim sqlselect As String = "select [StockPrice] from " & p & " where GoodID='" & id.Replace("'", "''") & "'"
        TableName = "INFO"
        Try
            ds = FIni_DB_Select(sqlselect, TableName)
            If ds.Tables(TableName).Rows.Count > 0 Then
                Dim v As String = ds.Tables(TableName).Rows(0).Item(0).ToString.Trim
                GetStockPrice = v
            Else
                GetStockPrice = 0
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try

    End Function

    Private Function GetPici(ByVal p As String) As String
        Dim ds As DataSet
        Dim TableName As String
        GetPici = ""
        ' Reads the product's BlockName from goodStock; no row leaves the result empty.
        Dim sqlselect As String = "select [BlockName] from goodStock where GoodID='" & p.Replace("'", "''") & "'"
        TableName = "INFO"
        Try
            ds = FIni_DB_Select(sqlselect, TableName)
            If ds.Tables(TableName).Rows.Count > 0 Then
                Dim v As String = ds.Tables(TableName).Rows(0).Item(0).ToString.Trim
                GetPici = v
            Else
                GetPici = ""
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Function

    Private Function getCost(ByVal p As String) As Decimal
        ' An empty block name returns 0 without querying any block table.
        Dim v As String = GetPici(p)
        If v = "" Then
            getCost = 0
            Exit Function
        End If
        ' The price table name is the block name prefixed with goodStock_, so a block named B
        ' gives goodStock_B.
        Dim s As String = "goodStock_" & v
        Dim c As Decimal = GetStockPrice(s, p)
        getCost = c
    End Function

    Private Function GetStockNumber(ByVal id As String) As Integer
        Dim ds As DataSet
        Dim TableName As String
        Dim n As Integer
        ' InNumber text is converted implicitly to Integer; text that cannot convert throws and
        ' reaches the error message.
        Dim sqlselect As String = "select [InNumber] from goodStock where GoodID='" & id.Replace("'", "''") & "'"
        TableName = "INFO"
        Try
            ds = FIni_DB_Select(sqlselect, TableName)
            If ds.Tables(TableName).Rows.Count > 0 Then
                Dim v As String = ds.Tables(TableName).Rows(0).Item(0).ToString.Trim
                n = v
                GetStockNumber = n
            Else
                GetStockNumber = 0
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Function

    Private Sub SelectAllXSLR()
        Dim ds As DataSet
        Dim TableName As String


        ' The sales table name is sell_ followed by the picked value's four-digit year and
        ' two-digit month.
        Dim sellname As String = "sell_" & DateTimePicker1.Value.ToString("yyyyMM")
        MySuperDataView1.ClearMydataview()
        ' A month without its table shows an information message and leaves the grid empty.
        If FIni_IsExists(sellname) = False Then
            myMsgBoxInfo(0, 0, DateTimePicker1.Value.ToString("yyyy年MM月") & "没有销售记录。")
            Exit Sub
        End If
        ' Result columns by index: 0 revenue as sum of sellprice × outnumber, 1 name, 2 quantity,
        ' 3 GoodID, 4 TypeName, 5 OldPrice, 6 Supplier. Rows with zero outnumber are excluded and
        ' products are ordered by total allsellprice, largest first.
        Dim sqlselect As String = "select sum(sellprice * outnumber),[goodname],sum(outNumber),[GoodID], [TypeName],[OldPrice],[Supplier] from " & sellname & " where outnumber<>0 group by goodname,GoodID,typename,oldprice,supplier   order by sum(allsellprice) desc"
        TableName = "INFO"
        Dim allBeiShu As Decimal = 0
        Try
            MySuperDataView1.ClearMydataview()
            ds = FIni_DB_Select(sqlselect, TableName)
            If ds.Tables(TableName).Rows.Count > 0 Then
                Dim i As Integer = 0
                Dim line As String
                Dim sNumber As Integer
                Dim sGet As Decimal
                For i = 0 To ds.Tables(TableName).Rows.Count - 1
                    With MySuperDataView1
                        ' line is a String reused for each text value; here it holds the 1-based
                        ' row number.
                        line = i + 1
                        .addNewRow = i
                        .setUnitValue_TextBox(0, i) = line
                        .setUnitValue_TextBox(1, i) = ds.Tables(TableName).Rows(i).Item(3).ToString.Trim
                        .setUnitValue_TextBox(2, i) = ds.Tables(TableName).Rows(i).Item(1).ToString.Trim
                        .setUnitValue_TextBox(3, i) = ds.Tables(TableName).Rows(i).Item(4).ToString.Trim
                        line = ds.Tables(TableName).Rows(i).Item(5).ToString.Trim
                        .setUnitValue_TextBox(4, i) = CDec(line).ToString("F2")
                        .setUnitValue_TextBox(5, i) = ds.Tables(TableName).Rows(i).Item(6).ToString.Trim
                        .setUnitValue_TextBox(6, i) = ds.Tables(TableName).Rows(i).Item(2).ToString.Trim
                        Dim c As Decimal
                        ' getCost returns a unit cost from the product's block table, so the cost
                        ' column is unit cost × quantity, e.g. 12.50 × 4 = 50.00.
                        c = getCost(ds.Tables(TableName).Rows(i).Item(3).ToString.Trim)
                        line = ds.Tables(TableName).Rows(i).Item(2).ToString.Trim
                        sNumber = CInt(line)
                        .setUnitValue_TextBox(8, i) = (c * sNumber).ToString("F2")
                        line = ds.Tables(TableName).Rows(i).Item(0).ToString.Trim
                        sGet = CDec(line)
                        c = getCost(ds.Tables(TableName).Rows(i).Item(3).ToString.Trim)
                        Dim nNumber As Integer
                        nNumber = ds.Tables(TableName).Rows(i).Item(2).ToString.Trim
                        ' Profit is revenue minus unit cost × quantity; with revenue 80.00 and the
                        ' example above it is 30.00.
                        sGet = sGet - c * nNumber
                        .setUnitValue_TextBox(7, i) = sGet.ToString("F2")
                        .setUnitValue_TextBox(9, i) = GetStockNumber(ds.Tables(TableName).Rows(i).Item(3).ToString.Trim)
                    End With
                Next i
                ' Called once after all rows are added.
                MySuperDataView1.updateHead()
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            ' Any failure clears the grid, so rows already added are not left showing.
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            MySuperDataView1.ClearMydataview()
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled before querying so the tick runs the query only once.
        Timer1.Enabled = False
        SelectAllXSLR()
        ProgressBar1.Visible = False
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        With ProgressBar1
            ' Backslash is integer division, so an odd difference drops the half pixel.
            .Top = (MySuperDataView1.Height - ProgressBar1.Height) \ 2 + MySuperDataView1.Top
            .Left = (MySuperDataView1.Width - ProgressBar1.Width) \ 2 + MySuperDataView1.Left
            .Visible = True
        End With
        ' The query runs on the UI thread, so the bar stays as shown until SelectAllXSLR returns.
        SelectAllXSLR()
        ProgressBar1.Visible = False
    End Sub
End Class

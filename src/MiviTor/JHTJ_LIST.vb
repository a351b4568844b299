' Shows the purchase records of one stock batch in a grid and exports them to Excel. On load, the
' form fills its MDI parent's Panel1, stacks Panel3, Panel2 and the grid, and defines 13 read-only
' grid columns. It then lists the batch names whose InDate falls in the current month, and Button4
' repeats that listing for the month chosen in DateTimePicker1. Button1 passes the chosen batch
' name to JHPICI_SHOW, which loads table goodStock_ plus that name into the grid, and Button13
' copies the grid cells into a sheet. The load setup, JHPICI_SHOW and the export all rely on the
' same column order, so they must change together.
Imports MiviTor.Module_Ini
Imports MiviTor.Module_WriteEXCEL

Public Class JHTJ_LIST
    Private mouse_offset As Point
    ''' <summary>
    ''' Vertical position that centres MsgFormERROR over this form: the form's centre minus half the
    ''' box height, e.g. Height 600, Top 0 and box height 200 give 300 + 0 - 100 = 200. Field
    ''' initialisers run once when the form is constructed, before Load resizes it, so the value
    ''' does not follow that resize.
    ''' </summary>
    Private nTop As Single = Me.Height / 2 + Me.Top - MsgFormERROR.Height / 2
    Private nLeft As Single = Me.Width / 2 + Me.Left - MsgFormERROR.Width / 2

    ''' <summary>
    ''' Returns True when the batch table goodStock_ plus p has a non-zero sum of InNumber. TName
    ''' first holds the database table name for the query, then is reused as the name of the DataSet
    ''' table that receives the result. If the query fails, for example because the table does not
    ''' exist, the user sees an error and False is returned.
    ''' </summary>
    Private Function GetSumPICINumber(ByVal p As String) As Boolean
        Dim ds As DataSet
        Dim TName As String

        Dim sql_str As String
        Dim comText As String
        Dim BoolReturn As Boolean = False

        '获得本批次进货的总数
        TName = "goodStock_" + p
        sql_str = "select sum([InNumber])  from " & TName
        TName = "INFO"
        comText = ""
        Try
            ds = FIni_DB_Select(sql_str, TName)
            If ds.Tables(TName).Rows.Count > 0 Then
                Dim TempStr As String
                TempStr = ds.Tables(TName).Rows(0).Item(0).ToString.Trim
                ' Returns True whenever the summed text is not exactly "0". An empty table sums to
                ' null, which reads as empty text and returns False.
                If TempStr <> "" AndAlso String.Compare(TempStr.Trim, "0") <> 0 Then
                    BoolReturn = True
                Else
                    BoolReturn = False
                End If
            Else
                BoolReturn = False
            End If

            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            BoolReturn = False
        End Try
        Return BoolReturn
    End Function
    '展示批次号列表
    Private Sub Show_PICIList(ByVal startDate As Date, ByVal endDate As Date)
        Dim ds As DataSet
        Dim RowNum As Integer, RowMax As Integer
        Dim sql_str As String
        Dim TName As String
        Dim comText As String
        ' Dates are wrapped in # delimiters. The end date is padded to 23:59:59 so that records
        ' from the whole last day are included. Rows come back in id order, so the combo lists
        ' batches in that order.
        sql_str = "select BlockName from BlockOrder where InDate between #" + startDate.ToString("yyyy-MM-dd 00:00:00") + "# and #" & endDate.ToString("yyyy-MM-dd 23:59:59") & "#  order by id"
        TName = "SYXX"
        comText = ""
        Try
            ds = FIni_DB_Select(sql_str, TName)
            ' The combo is cleared before the query result is read, so an empty result or a
            ' failing read leaves it empty with no batch selected.
            ComboBox1.Items.Clear()
            ComboBox1.Text = ""
            If ds.Tables(TName).Rows.Count > 0 Then
                RowNum = 0
                RowMax = 0

                For RowNum = 0 To ds.Tables(TName).Rows.Count - 1
                    ComboBox1.Items.Add(ds.Tables(TName).Rows(RowNum).Item(0))
                Next
            End If

            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub
    Private Sub JHTJ_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Assigning MdiParent turns the form into a child window of Main, and the form is then
        ' sized to exactly cover Main.Panel1.
        Me.Visible = False
        Me.MdiParent = Main
        Dim startDate1 As Date, endDate1 As Date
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
            .Top = Panel3.Top + Panel3.Height
            .Left = 0
            .Width = Me.Width


        End With
        ' The grid starts below Panel2 and gets the height that remains after both panels, so it
        ' fills the rest of the form.
        With MySuperDataView1
            .Top = Panel2.Top + Panel2.Height
            .Left = 0
            .Width = Me.Width
            .Height = Me.Height - Panel2.Height - Panel3.Height

            .setTextBoxColumn("序号", "序号")                '文本框列表 列名称
            .setTextBoxColumn("商品编号", "商品编号")
            .setTextBoxColumn("商品名称", "商品名称")
            .setTextBoxColumn("类型", "类型")
            .setTextBoxColumn("颜色", "颜色")
            .setTextBoxColumn("尺码", "尺码")
            .setTextBoxColumn("铭牌价格", "铭牌价格")
            .setTextBoxColumn("数量", "数量")
            .setTextBoxColumn("折扣率", "折扣率")
            .setTextBoxColumn("进货价", "进货价")
            .setTextBoxColumn("进货时间", "进货时间")
            .setTextBoxColumn("进货员工", "进货员工")
            .setTextBoxColumn("备注", "备注")
            ' Forms narrower than 1100 get 60-wide middle columns instead of 80. Columns 1, 2 and
            ' 12 are given size 0 in both layouts.
            If Me.Width < 1100 Then

                .SetHead(0, 40)
                .SetHead(1, 0)                                         '设置列头及大小 
                .SetHead(2, 0)                                         '设置列头及大小 
                .SetHead(3, 60)
                .SetHead(4, 60)                                         '设置列头及大小 
                .SetHead(5, 60)
                .SetHead(6, 60)
                .SetHead(7, 60)
                .SetHead(8, 60)
                .SetHead(9, 60)
                .SetHead(10, 100)
                .SetHead(11, 100)
                .SetHead(12, 0)
            Else

                .SetHead(0, 40)
                .SetHead(1, 0)                                         '设置列头及大小 
                .SetHead(2, 0)                                         '设置列头及大小 
                .SetHead(3, 80)
                .SetHead(4, 80)                                         '设置列头及大小 
                .SetHead(5, 80)
                .SetHead(6, 80)
                .SetHead(7, 80)
                .SetHead(8, 80)
                .SetHead(9, 80)
                .SetHead(10, 100)
                .SetHead(11, 100)
                .SetHead(12, 0)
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
            .setColumnsReadOnly(10) = True
            .setColumnsReadOnly(11) = True
            .setColumnsReadOnly(12) = True
            ' Columns 6 to 9 get a separate colour. They hold the values that JHPICI_SHOW formats
            ' as prices and quantity: tag price, quantity, discount and purchase price.
            .SetEvenColor = Color.FromArgb(204, 218, 255)      '设置奇偶行不同的颜色
            .SetColumnColor(6) = Color.FromArgb(255, 179, 236)
            .SetColumnColor(7) = Color.FromArgb(255, 179, 236)
            .SetColumnColor(8) = Color.FromArgb(255, 179, 236)
            .SetColumnColor(9) = Color.FromArgb(255, 179, 236)
        End With
        DateTimePicker1.Value = Now
        ' The first day of the current month; together with endDate1 this covers the whole month.
        startDate1 = CDate(Now.ToString("yyyy-MM-01"))
        ' The last day is built from DaysInMonth, so a 30-day month gives a string ending in -30
        ' and February follows the leap-year rule.
        endDate1 = CDate(Now.ToString("yyyy-MM-") & DateTime.DaysInMonth(Now.Year, Now.Month))
        '将批次号列表导入 filter=6  根据开始时间和结束时间批次查找
        Show_PICIList(startDate1, endDate1)
        With ProgressBar1
            ' Integer division (\) centres the progress bar inside the grid area.
            .Top = (MySuperDataView1.Height - ProgressBar1.Height) \ 2 + MySuperDataView1.Top
            .Left = (MySuperDataView1.Width - ProgressBar1.Width) \ 2 + MySuperDataView1.Left

            .Visible = False
        End With

    End Sub
    Private Sub JHPICI_SHOW(ByVal p As String)
        Dim ds As DataSet
        Dim RowNum As Integer, RowMax As Integer
        Dim sql_str As String
        Dim TName As String
        Dim TempStr As String
        Dim TempDEC As Decimal
        Dim comText As String
        Dim TNAME1 As String
        Dim TempInt As Integer
        Dim BoolReturn As Boolean = False

        TNAME1 = "goodStock_" + p
        '判断 进货批次 是否存在
        BoolReturn = FIni_IsExists(TNAME1)
        If BoolReturn = False Then
            myMsgBoxInfo(0, 0, "批次号：" & p & "没有进货记录。")
            Return
        End If

        '获得批次号 记录数
        sql_str = "select [GoodID],[GoodName],[TypeName],[ColorName], [Size],[OldPrice],[InNumber],[Discount],[StockPrice],[InDateTime],[EmployeeName] from " & TNAME1 & "  order by InDateTime"
        TName = "INFO"
        comText = ""
        TempDEC = 0
        Try
            ' The grid is cleared first so that rows from a previously shown batch do not remain.
            MySuperDataView1.ClearMydataview()
            ds = FIni_DB_Select(sql_str, TName)
            If ds.Tables(TName).Rows.Count > 0 Then
                RowNum = 0
                RowMax = 0

                For RowNum = 0 To ds.Tables(TName).Rows.Count - 1
                    With MySuperDataView1
                        ' Column 0 holds a 1-based sequence number, and grid columns 1 to 11 take
                        ' query columns 0 to 10 in the order of the select list.
                        TempStr = RowNum + 1
                        .addNewRow = 2 * 7
                        .setUnitValue_TextBox(0, RowNum) = TempStr
                        .setUnitValue_TextBox(1, RowNum) = ds.Tables(TName).Rows(RowNum).Item(0).ToString.Trim
                        .setUnitValue_TextBox(2, RowNum) = ds.Tables(TName).Rows(RowNum).Item(1).ToString.Trim
                        .setUnitValue_TextBox(3, RowNum) = ds.Tables(TName).Rows(RowNum).Item(2).ToString.Trim
                        .setUnitValue_TextBox(4, RowNum) = ds.Tables(TName).Rows(RowNum).Item(3).ToString.Trim
                        .setUnitValue_TextBox(5, RowNum) = ds.Tables(TName).Rows(RowNum).Item(4).ToString.Trim
                        ' The string is converted implicitly to Decimal and shown with two
                        ' decimals, e.g. "12.5" becomes "12.50". Empty or non-numeric text throws,
                        ' which is caught below and clears the grid.
                        TempDEC = ds.Tables(TName).Rows(RowNum).Item(5).ToString.Trim
                        .setUnitValue_TextBox(6, RowNum) = TempDEC.ToString("F2")
                        .setUnitValue_TextBox(7, RowNum) = ds.Tables(TName).Rows(RowNum).Item(6).ToString.Trim
                        TempDEC = ds.Tables(TName).Rows(RowNum).Item(7).ToString.Trim
                        .setUnitValue_TextBox(8, RowNum) = TempDEC.ToString("F2")
                        TempDEC = ds.Tables(TName).Rows(RowNum).Item(8).ToString.Trim
                        .setUnitValue_TextBox(9, RowNum) = TempDEC.ToString("F2")
                        .setUnitValue_TextBox(10, RowNum) = ds.Tables(TName).Rows(RowNum).Item(9).ToString.Trim
                        .setUnitValue_TextBox(11, RowNum) = ds.Tables(TName).Rows(RowNum).Item(10).ToString.Trim
                        ' InNumber is converted to Integer. A quantity of 0 marks the row as
                        ' returned, shown in red in the remark column 12; other rows get an empty
                        ' remark.
                        TempInt = ds.Tables(TName).Rows(RowNum).Item(6).ToString.Trim
                        If TempInt = 0 Then
                            .setUnitValue_TextBox(12, RowNum) = "【已退货】"
                            .SetCellForeColor(12, RowNum) = Color.Red
                        Else
                            .setUnitValue_TextBox(12, RowNum) = ""

                        End If

                    End With
                Next
                ' The grid header is refreshed once, after all rows are filled, and only when the
                ' batch has rows.
                MySuperDataView1.updateHead()
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            ' After a failure part-way through the loop, the grid is cleared so that no
            ' half-filled table stays on screen.
            MySuperDataView1.ClearMydataview()
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        FIni_SelectForm("JHTJFX")

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim startDate1 As Date, endDate1 As Date
        startDate1 = CDate(DateTimePicker1.Value.ToString("yyyy-MM-01"))
        ' Same whole-month range as in Load, but taken from the month of DateTimePicker1.
        endDate1 = CDate(DateTimePicker1.Value.ToString("yyyy-MM-") & DateTime.DaysInMonth(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month))
        '将批次号列表导入 filter=6  根据开始时间和结束时间批次查找
        Show_PICIList(startDate1, endDate1)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ComboBox1.Text = "" Then

            myMsgBoxInfo(nTop, nLeft, "请先选择批次号。")
            Return
        End If
        With ProgressBar1
            .Top = (MySuperDataView1.Height - ProgressBar1.Height) \ 2 + MySuperDataView1.Top
            .Left = (MySuperDataView1.Width - ProgressBar1.Width) \ 2 + MySuperDataView1.Left

            ' The progress bar is shown only while JHPICI_SHOW runs on this same thread, and is
            ' hidden right after it returns.
            .Visible = True
        End With
        JHPICI_SHOW(ComboBox1.Text.Trim)
        ProgressBar1.Visible = False
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click


        Dim RowNum As Integer, CollumNum As Integer
        Dim TempStr As String
        ' The export runs only when the grid reports more than one row and a batch name is
        ' present.
        If MySuperDataView1.GetRowsNumber <= 1 Then
            Return
        End If

        If ComboBox1.Text.Trim = "" Then
            Return
        End If

        '标题
        WEXCEL_Name(1, 13, DateTimePicker1.Value.ToString("yyyy年MM月 批次号") & ComboBox1.Text.Trim & "进货明细")

        WEXCEL_WriteHead(2, 1, "序号")
        WEXCEL_WriteHead(2, 2, "商品编号")
        WEXCEL_WriteHead(2, 3, "商品名称")
        WEXCEL_WriteHead(2, 4, "类型")
        WEXCEL_WriteHead(2, 5, "颜色")
        WEXCEL_WriteHead(2, 6, "尺码")
        WEXCEL_WriteHead(2, 7, "铭牌价格")
        WEXCEL_WriteHead(2, 8, "数量")
        WEXCEL_WriteHead(2, 9, "折扣率")
        WEXCEL_WriteHead(2, 10, "进货价")
        WEXCEL_WriteHead(2, 11, "进货时间")
        WEXCEL_WriteHead(2, 12, "进货员工")
        WEXCEL_WriteHead(2, 13, "备注")

        RowNum = 0
        CollumNum = 1
        TempStr = ""
        ' Grid cell (column c, row r) is written to sheet row r + 3, column c + 1, so grid row 0,
        ' column 0 lands in row 3, column 1, just under the headers.
        For RowNum = 0 To MySuperDataView1.GetRowsNumber - 1
            For CollumNum = 0 To 12
                ' Or evaluates both checks. A DBNull or Nothing cell is written as empty text, and
                ' any other value is trimmed.
                If IsDBNull(MySuperDataView1.setUnitValue_TextBox(CollumNum, RowNum)) Or MySuperDataView1.setUnitValue_TextBox(CollumNum, RowNum) = Nothing Then
                    TempStr = ""
                Else
                    TempStr = MySuperDataView1.setUnitValue_TextBox(CollumNum, RowNum).ToString.Trim
                End If
                WEXCEL_Write(RowNum + 3, CollumNum + 1, TempStr)
            Next
        Next
        ' Called once after all cells are written.
        WEXCEL_Close()

    End Sub


End Class

Option Explicit On

Public Class XSTH_LIST

    Private mouse_offset As Point
    ''' <summary>
    ''' Evaluated once when the form object is created, from the form's size and position at that
    ''' moment and the size of MsgFormERROR, so the resizing done later in Load does not change
    ''' them; they are only used to place the error box in ReturenGoods_Show.
    ''' </summary>
    Private nTop As Single = Me.Height / 2 + Me.Top - MsgFormERROR.Height / 2
    Private nLeft As Single = Me.Width / 2 + Me.Left - MsgFormERROR.Width / 2

    ''' <summary>
    ''' Makes the form an MDI child of Main sized to Main.Panel1, then stacks Panel3, Panel2 and the
    ''' grid top to bottom.
    ''' </summary>
    Private Sub XSTH_LIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Visible = False
        Me.MdiParent = Main

        With Me
            .Top = Main.Panel1.Top
            .Left = Main.Panel1.Left
            .Width = Main.Panel1.Width
            .Height = Main.Panel1.Height
        End With
        With Me.Panel3
            .Top = 0
            .Left = 0
            .Width = Me.Width
        End With
        With Me.Panel2
            .Top = Me.Panel3.Top + Me.Panel3.Height
            .Left = 0
            .Width = Me.Width
        End With
        With Me.MySuperDataView1
            .Top = Me.Panel2.Top + Me.Panel2.Height
            .Left = 0
            .Width = Me.Width
            ' The grid takes whatever height the two panels above it leave, so together the three
            ' fill the form.
            .Height = Me.Height - Me.Panel2.Height - Me.Panel3.Height
            ' The ten columns are created in this order, and every numeric index used below
            ' (SetHead, setColumnsReadOnly, SetColumnColor, setUnitValue_TextBox, the export loop)
            ' refers to this order, 0 to 9.
            .setTextBoxColumn("序号", "序号")
            .setTextBoxColumn("流水号", "流水号")
            .setTextBoxColumn("商品编码", "商品编码")
            .setTextBoxColumn("商品名称", "商品名称")
            .setTextBoxColumn("数量", "数量")
            .setTextBoxColumn("销售总价", "销售总价")
            .setTextBoxColumn("退款总价", "退款总价")
            .setTextBoxColumn("退货时间", "退货时间")
            .setTextBoxColumn("退货员工", "退货员工")
            .setTextBoxColumn("退货原因", "退货原因")
            ' Narrower forms get narrower columns; in both layouts columns 2, 3 and 9 get width 0.
            If Me.Width < 1100 Then
                .SetHead(0, 40)
                .SetHead(1, 60)
                .SetHead(2, 0)
                .SetHead(3, 0)
                .SetHead(4, 60)
                .SetHead(5, 60)
                .SetHead(6, 60)
                .SetHead(7, 80)
                .SetHead(8, 80)
                .SetHead(9, 0)
            Else
                .SetHead(0, 40)
                .SetHead(1, 80)
                .SetHead(2, 0)
                .SetHead(3, 0)
                .SetHead(4, 80)
                .SetHead(5, 80)
                .SetHead(6, 80)
                .SetHead(7, 100)
                .SetHead(8, 100)
                .SetHead(9, 0)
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
            ' Columns 4 to 6 are the quantity and the two money columns.
            .SetColumnColor(4) = Color.FromArgb(255, 179, 236)
            .SetColumnColor(5) = Color.FromArgb(255, 179, 236)
            .SetColumnColor(6) = Color.FromArgb(255, 179, 236)
        End With

        With Me.ProgressBar1
            ' Centres the bar over the grid with integer division: a grid of height 400 and a bar
            ' of height 20 put the bar 190 below the grid's top.
            .Top = (Me.MySuperDataView1.Height - Me.ProgressBar1.Height) \ 2 + Me.MySuperDataView1.Top
            .Left = (Me.MySuperDataView1.Width - Me.ProgressBar1.Width) \ 2 + Me.MySuperDataView1.Left
            .Visible = True
        End With

        ' Starts on the current month, so the first load (and the default export title) uses it.
        Me.DateTimePicker1.Value = Now
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        FIni_SelectForm("THTJFX")
    End Sub
    Private Sub ReturenGoods_Show()
        Dim DS As DataSet
        Dim dt As String
        Dim a As Decimal
        Dim str, TableName As String
        Dim filename As String
        ' Each month has its own table, named with a four-digit year and a two-digit month, so
        ' month 3 ends in "03".
        filename = "returnGoods_" & Me.DateTimePicker1.Value.ToString("yyyyMM")
        ' A missing table means that month has no returns; the grid is cleared of any rows it
        ' already showed.
        If Not FIni_IsExists(filename) Then
            Me.MySuperDataView1.ClearMydataview()
            myMsgBoxInfo(0, 0, Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "没有退货记录。")
            Exit Sub
        End If
        ' The nine selected fields arrive as Item(0) to Item(8) and map to grid columns 1 to 9,
        ' except that column 5 is computed from Item(3) and Item(4). Rows come out in return-time
        ' order.
        dt = "select [OrderID],[GoodID],[GoodName],[OutNumber], [SellPrice],[AllSellPrice],[OutDateTime],[ReasonEName],[Reason] from " & filename & " order by OutDateTime"

        TableName = "INFO"
        a = 0
        Try
            With Me.MySuperDataView1
                ' Clearing first keeps a second load from adding to the rows of the first.
                .ClearMydataview()
                DS = FIni_DB_Select(dt, TableName)
                If DS.Tables(TableName).Rows.Count > 0 Then
                    Dim I As Integer = 0
                    Dim Str1 As String
                    Dim YL As Integer
                    For I = 0 To DS.Tables(TableName).Rows.Count - 1
                        Str1 = CStr(I + 1)
                        .addNewRow = 14
                        .setUnitValue_TextBox(0, I) = Str1
                        .setUnitValue_TextBox(1, I) = DS.Tables(TableName).Rows(I).Item(0).ToString.Trim
                        .setUnitValue_TextBox(2, I) = DS.Tables(TableName).Rows(I).Item(1).ToString.Trim
                        .setUnitValue_TextBox(3, I) = DS.Tables(TableName).Rows(I).Item(2).ToString.Trim
                        .setUnitValue_TextBox(4, I) = DS.Tables(TableName).Rows(I).Item(3).ToString.Trim
                        ' The quantity text is converted implicitly to Integer; text that is not a
                        ' whole number throws and lands in the Catch below.
                        YL = DS.Tables(TableName).Rows(I).Item(3).ToString.Trim
                        a = DS.Tables(TableName).Rows(I).Item(4).ToString.Trim
                        ' Column 5 is quantity times unit price: quantity 3 at 12.5 gives 37.50
                        ' with the "F2" format.
                        a = YL * a
                        .setUnitValue_TextBox(5, I) = a.ToString("F2")
                        ' Column 6 shows Item(5) as stored, with no multiplication.
                        a = DS.Tables(TableName).Rows(I).Item(5).ToString.Trim
                        .setUnitValue_TextBox(6, I) = a.ToString("F2")
                        .setUnitValue_TextBox(7, I) = DS.Tables(TableName).Rows(I).Item(6).ToString.Trim
                        .setUnitValue_TextBox(8, I) = DS.Tables(TableName).Rows(I).Item(7).ToString.Trim
                        .setUnitValue_TextBox(9, I) = DS.Tables(TableName).Rows(I).Item(8).ToString.Trim
                    Next I
                    .updateHead()
                End If
                DS.Clear()
                DS.Dispose()
            End With
        Catch ex As Exception
            ' Any failure in the query or in a conversion shows this message and empties the grid,
            ' so no half-filled rows stay on screen.
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Me.MySuperDataView1.ClearMydataview()
        End Try
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes each tick perform the load once; the bar is hidden only
        ' after ReturenGoods_Show returns.
        Me.Timer1.Enabled = False
        ReturenGoods_Show()
        ProgressBar1.Visible = False

    End Sub

    ''' <summary>
    ''' Re-centres and shows the bar, runs the same load as the timer, then hides the bar.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        With Me.ProgressBar1
            .Top = (Me.MySuperDataView1.Height - Me.ProgressBar1.Height) \ 2 + Me.MySuperDataView1.Top
            .Left = (Me.MySuperDataView1.Width - Me.ProgressBar1.Width) \ 2 + Me.MySuperDataView1.Left
            .Visible = True
        End With
        ReturenGoods_Show()
        ProgressBar1.Visible = False
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        ' With one row or fewer, nothing is exported.
        If MySuperDataView1.GetRowsNumber <= 1 Then Exit Sub
        ' The column headers go in sheet row 2 and the data starts at row 3. Grid row i, column j
        ' becomes sheet cell (i + 3, j + 1) because the sheet is 1-based, so grid cell (0, 0)
        ' lands at (3, 1).
        WEXCEL_Name(1, 10, Me.DateTimePicker1.Value.ToString("yyyy年MM月") & " 销售退货明细")
        WEXCEL_WriteHead(2, 1, "序号")
        WEXCEL_WriteHead(2, 2, "流水号")
        WEXCEL_WriteHead(2, 3, "商品编码")
        WEXCEL_WriteHead(2, 4, "商品名称")
        WEXCEL_WriteHead(2, 5, "数量")
        WEXCEL_WriteHead(2, 6, "销售总价")
        WEXCEL_WriteHead(2, 7, "退款总价")
        WEXCEL_WriteHead(2, 8, "退货时间")
        WEXCEL_WriteHead(2, 9, "退货员工")
        WEXCEL_WriteHead(2, 10, "退货原因")
        Dim i As Integer = 0
        Dim j As Integer = 1
        Dim str As String = ""
        With MySuperDataView1
            For i = 0 To .GetRowsNumber - 1
                For j = 0 To 9
                    ' Or evaluates both tests. DBNull and Nothing cells are written as an empty
                    ' string, and because = Nothing is true for an empty string, empty cells are
                    ' written the same way.
                    If IsDBNull(.setUnitValue_TextBox(j, i)) Or .setUnitValue_TextBox(j, i) = Nothing Then
                        str = ""
                    Else
                        str = .setUnitValue_TextBox(j, i).ToString.Trim
                    End If
                    WEXCEL_Write(i + 3, j + 1, str)
                Next j
            Next i
            ' The sheet is closed once, after every row has been written.
            WEXCEL_Close()
        End With
    End Sub
End Class

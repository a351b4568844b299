' Shows the purchase-return records from the ReturnGoodsStock table in a read-only 14-column grid,
' lays the form out inside the main window, and offers spreadsheet export and a delete-all action
' behind a draggable confirmation panel. Load sizes the controls, defines the columns and shows a
' progress bar; the Timer1 tick then runs the query once and hides the bar. Panel9 is the
' confirmation panel: Button1 centres and shows it, Button12 and PictureBox12 hide it, Panel10
' drags it, and Button13 deletes every record and reloads the grid. Button3 opens another form
' only when the user holds the matching right.
Imports System.Data
Imports System.Data.SqlClient
Public Class CAIGOUTUIHUILIST
    ''' <summary>
    ''' Pointer position inside Panel10 at mouse-down; the drag handler subtracts it so Panel9 keeps
    ''' the same grab point under the cursor.
    ''' </summary>
    Dim mouse_offset As Point
    ''' <summary>
    ''' These two fields are computed once during construction, before Load resizes the form, so
    ''' they hold the starting size and position rather than the final layout; they only place the
    ''' error box in the load routine.
    ''' </summary>
    Dim nTop As Single = (Me.Height / 2 + Me.Top - MsgFormERROR.Height / 2)
    Dim nLeft As Single = (Me.Width / 2 + Me.Left - MsgFormERROR.Width / 2)

    Public Sub New()
        InitializeComponent()
        ' MouseDown is wired here because its handler has no Handles clause; without this line
        ' mouse_offset stays at (0,0) and the panel jumps while dragging.
        AddHandler Panel10.MouseDown, AddressOf Panel10_MouseDown
    End Sub

    Private Sub Panel10_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel10.MouseMove
        ' Both the left and the right button drag the panel.
        If (e.Button = Windows.Forms.MouseButtons.Left) Or (e.Button = Windows.Forms.MouseButtons.Right) Then
            Dim mousePos As Point = Control.MousePosition
            ' MousePosition is in screen coordinates, so the grab offset plus fixed adjustments is
            ' removed; e.g. cursor (500,300) with offset (20,10) gives location (469,257).
            mousePos.Offset(-(mouse_offset.X + 11), -(mouse_offset.Y + 33))
            Panel9.Location = mousePos
            Panel9.Refresh()
        End If
    End Sub

    Private Sub Panel10_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        mouse_offset = New Point(e.X, e.Y)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The form named "PLDBDJ" opens only when entry 6 of the user rights array is exactly "1";
        ' any other value shows the no-permission message.
        If Ini_UserRight(6) = "1" Then
            FIni_SelectForm("PLDBDJ")
        Else
            myMsgBoxInfo(0, 0, "您没有采购退回权限，如需要此权限请联系超级管理员开通。")
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from scratch: clears it, reads every return record ordered by return time,
    ''' and writes one grid row per record, with column 0 holding a 1-based sequence number and
    ''' columns 1–13 holding the query's fields in select order.
    ''' </summary>
    Private Sub CaiGouGuanLiList_Ini()
        Dim varDB_Select_CaiGouGuanLi_Str As String
        Dim varDB_Select_CaiGouGuanLi_Tablename As String
        Dim varDB_Select_CaiGouGuanLi_Ds As DataSet
        Dim i As Integer
        Dim str As String
        Dim decMyPrice As Decimal = 0
        varDB_Select_CaiGouGuanLi_Str = "select [GoodID], [GoodName], [BlockName], [TypeName], [OldPrice], [ReNumber], [RePrice], [ReSumPrice], [Discount], [Supplier], [InPrice], [ReDateTime],[EmployeeName]  from ReturnGoodsStock  order by ReDateTime"
        varDB_Select_CaiGouGuanLi_Tablename = "INFO"
        Try
            MySuperDataView1.ClearMydataview()
            varDB_Select_CaiGouGuanLi_Ds = FIni_DB_Select(varDB_Select_CaiGouGuanLi_Str, varDB_Select_CaiGouGuanLi_Tablename)
            ' With no rows the grid stays empty and updateHead is skipped.
            If varDB_Select_CaiGouGuanLi_Ds.Tables(varDB_Select_CaiGouGuanLi_Tablename).Rows.Count > 0 Then
                i = 0
                For i = 0 To varDB_Select_CaiGouGuanLi_Ds.Tables(varDB_Select_CaiGouGuanLi_Tablename).Rows.Count - 1 Step 1
                    With MySuperDataView1
                        str = i + 1
                        ' Set to 14 before each row is filled, matching the 14 columns defined in
                        ' Load.
                        .addNewRow = 14
                        .setUnitValue_TextBox(0, i) = str
                        .setUnitValue_TextBox(1, i) = varDB_Select_CaiGouGuanLi_Ds.Tables(varDB_Select_CaiGouGuanLi_Tablename).Rows(i).Item(0).ToString.Trim 'GoodID
                        .setUnitValue_TextBox(2, i) = varDB_Select_CaiGouGuanLi_Ds.Tables(varDB_Select_CaiGouGuanLi_Tablename).Rows(i).Item(1).ToString.Trim 'GoodName
                        .setUnitValue_TextBox(3, i) = varDB_Select_CaiGouGuanLi_Ds.Tables(varDB_Select_CaiGouGuanLi_Tablename).Rows(i).Item(2).ToString.Trim 'BlockName
                        .setUnitValue_TextBox(4, i) = varDB_Select_CaiGouGuanLi_Ds.Tables(varDB_Select_CaiGouGuanLi_Tablename).Rows(i).Item(3).ToString.Trim 'TypeName
                        ' The trimmed text is converted implicitly to Decimal, so an empty value
                        ' (such as a null price) or non-numeric text throws, which abandons the
                        ' whole load and reaches the Catch below.
                        decMyPrice = varDB_Select_CaiGouGuanLi_Ds.Tables(varDB_Select_CaiGouGuanLi_Tablename).Rows(i).Item(4).ToString.Trim 'OldPrice
                        ' F2 fixes two decimals, e.g. "12.5" becomes "12.50"; the decimal
                        ' separator follows the current culture.
                        .setUnitValue_TextBox(5, i) = decMyPrice.ToString("F2")
                        .setUnitValue_TextBox(6, i) = varDB_Select_CaiGouGuanLi_Ds.Tables(varDB_Select_CaiGouGuanLi_Tablename).Rows(i).Item(5).ToString.Trim 'ReNumber
                        decMyPrice = varDB_Select_CaiGouGuanLi_Ds.Tables(varDB_Select_CaiGouGuanLi_Tablename).Rows(i).Item(6).ToString.Trim 'RePrice
                        .setUnitValue_TextBox(7, i) = decMyPrice.ToString("F2")
                        decMyPrice = varDB_Select_CaiGouGuanLi_Ds.Tables(varDB_Select_CaiGouGuanLi_Tablename).Rows(i).Item(7).ToString.Trim 'ReSumPrice
                        .setUnitValue_TextBox(8, i) = decMyPrice.ToString("F2")
                        decMyPrice = varDB_Select_CaiGouGuanLi_Ds.Tables(varDB_Select_CaiGouGuanLi_Tablename).Rows(i).Item(8).ToString.Trim ' Discount
                        .setUnitValue_TextBox(9, i) = decMyPrice.ToString("F2")
                        .setUnitValue_TextBox(10, i) = varDB_Select_CaiGouGuanLi_Ds.Tables(varDB_Select_CaiGouGuanLi_Tablename).Rows(i).Item(9).ToString.Trim 'Supplier
                        decMyPrice = varDB_Select_CaiGouGuanLi_Ds.Tables(varDB_Select_CaiGouGuanLi_Tablename).Rows(i).Item(10).ToString.Trim ' InPrice
                        .setUnitValue_TextBox(11, i) = decMyPrice.ToString("F2")
                        ' The return time is shown in the DataRow value's default string form, so
                        ' its format depends on the current culture.
                        .setUnitValue_TextBox(12, i) = varDB_Select_CaiGouGuanLi_Ds.Tables(varDB_Select_CaiGouGuanLi_Tablename).Rows(i).Item(11).ToString.Trim 'ReDateTime
                        .setUnitValue_TextBox(13, i) = varDB_Select_CaiGouGuanLi_Ds.Tables(varDB_Select_CaiGouGuanLi_Tablename).Rows(i).Item(12).ToString.Trim 'EmployeeName
                    End With
                Next i
                MySuperDataView1.updateHead()
            End If
            varDB_Select_CaiGouGuanLi_Ds.Clear()
            varDB_Select_CaiGouGuanLi_Ds.Dispose()
        Catch vError_Select As Exception
            ' Any failure in the query or conversion shows the error box and leaves the grid
            ' cleared rather than partly filled.
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            MySuperDataView1.ClearMydataview()
        End Try
    End Sub
    ''' <summary>
    ''' Frames Panel9 with four thin 3D-bordered labels along its edges, centres it on the form and
    ''' hides it until Button1 shows it.
    ''' </summary>
    Private Sub QueRenShowForm_Inifo()
        Dim lblLeft As New System.Windows.Forms.Label
        Dim lblRight As New System.Windows.Forms.Label
        Dim lblTop As New System.Windows.Forms.Label
        Dim lblBottom As New System.Windows.Forms.Label
        With lblLeft
            .Text = ""
            .BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Panel9.Height
        End With
        With lblRight
            .Text = ""
            .BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            .Top = 0
            .Left = Panel9.Width - 2
            .Height = Panel9.Height
        End With
        With lblTop
            .Text = ""
            .BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = Panel9.Width
            .Height = 2
        End With
        With lblBottom
            .Text = ""
            .BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            .Top = Panel9.Height - 2
            .Left = 0
            .Width = Panel9.Width
            .Height = 2
        End With
        With Panel9
            .Top = (Me.Height - Panel9.Height) / 2
            .Left = (Me.Width - Panel9.Width) / 2
            .Controls.Add(lblLeft)
            .Controls.Add(lblRight)
            .Controls.Add(lblTop)
            .Controls.Add(lblBottom)
            .Visible = False
        End With
    End Sub
    Private Sub CAIGOUTUIHUILIST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form stays hidden while it becomes an MDI child of Main and takes the size and
        ' position of Main.Panel1.
        Me.Visible = False
        Me.MdiParent = Main
        With Me
            .Top = Main.Panel1.Top
            .Left = Main.Panel1.Left
            .Width = Main.Panel1.Width
            .Height = Main.Panel1.Height
        End With
        ' Panel3, Panel2 and the grid are stacked top to bottom at full width.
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
        With MySuperDataView1
            .Top = Panel2.Top + Panel2.Height
            .Left = 0
            .Width = Me.Width
            ' The grid takes whatever height the two panels above it leave.
            .Height = Me.Height - Panel2.Height - Panel3.Height
            .setTextBoxColumn("序号", "序号")
            .setTextBoxColumn("商品编号", "商品编号")
            .setTextBoxColumn("商品名称", "商品名称")
            .setTextBoxColumn("进货批次", "进货批次")
            .setTextBoxColumn("类型", "类型")
            .setTextBoxColumn("铭牌价格", "铭牌价格")
            .setTextBoxColumn("退货数量", "退货数量")
            .setTextBoxColumn("退货价", "退货价")
            .setTextBoxColumn("退货总价", "退货总价")
            .setTextBoxColumn("折扣", "折扣")
            .setTextBoxColumn("供货商", "供货商")
            .setTextBoxColumn("进货价格", "进货价格")
            .setTextBoxColumn("退货时间", "退货时间")
            .setTextBoxColumn("退货员工", "退货员工")
            ' Narrow windows (under 1100 wide) get smaller column widths; in both layouts columns
            ' 10 and 12 have width 0, so they are hidden in the grid but still filled and
            ' exported.
            If Me.Width < 1100 Then
                .SetHead(0, 40)
                .SetHead(1, 100)
                .SetHead(2, 100)
                .SetHead(3, 100)
                .SetHead(4, 50)
                .SetHead(5, 50)
                .SetHead(6, 50)
                .SetHead(7, 50)
                .SetHead(8, 60)
                .SetHead(9, 50)
                .SetHead(10, 0)
                .SetHead(11, 50)
                .SetHead(12, 0)
                .SetHead(13, 80)
            Else
                .SetHead(0, 40)
                .SetHead(1, 100)
                .SetHead(2, 100)
                .SetHead(3, 100)
                .SetHead(4, 60)
                .SetHead(5, 60)
                .SetHead(6, 60)
                .SetHead(7, 60)
                .SetHead(8, 80)
                .SetHead(9, 60)
                .SetHead(10, 0)
                .SetHead(11, 60)
                .SetHead(12, 0)
                .SetHead(13, 100)
            End If
            ' Every column is read-only.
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
            .setColumnsReadOnly(13) = True
            .SetEvenColor = Color.FromArgb(204, 218, 255) '隔行色

            ' Columns 5–9 share one highlight colour; 11–13 use the alternate-row colour.
            .SetColumnColor(5) = Color.FromArgb(255, 179, 236)
            .SetColumnColor(6) = Color.FromArgb(255, 179, 236)
            .SetColumnColor(7) = Color.FromArgb(255, 179, 236)
            .SetColumnColor(8) = Color.FromArgb(255, 179, 236)
            .SetColumnColor(9) = Color.FromArgb(255, 179, 236)
            .SetColumnColor(11) = Color.FromArgb(204, 218, 255)
            .SetColumnColor(12) = Color.FromArgb(204, 218, 255)
            .SetColumnColor(13) = Color.FromArgb(204, 218, 255)
        End With
        ' The progress bar is centred over the grid and stays visible until the timer has loaded
        ' the data.
        With ProgressBar1
            .Top = ((MySuperDataView1.Height - ProgressBar1.Height) \ 2) + MySuperDataView1.Top
            .Left = ((MySuperDataView1.Width - ProgressBar1.Width) \ 2) + MySuperDataView1.Left
            .Visible = True
        End With
        QueRenShowForm_Inifo()
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled first so the query runs only once for each time the timer is enabled, and the
        ' load happens after Load has finished laying out the form.
        Timer1.Enabled = False
        CaiGouGuanLiList_Ini()
        ProgressBar1.Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        With Panel9
            ' Integer division centres Panel9 over the grid, e.g. grid top 60 and height 600 with
            ' a 200-high panel gives top 260.
            .Top = ((MySuperDataView1.Height - Panel9.Height) \ 2) + MySuperDataView1.Top
            .Left = ((MySuperDataView1.Width - Panel9.Width) \ 2) + MySuperDataView1.Left
            .Visible = True
        End With
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Panel9.Visible = False
    End Sub

    Private Sub PictureBox12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        Panel9.Visible = False
    End Sub

    ''' <summary>
    ''' Removes every row of ReturnGoodsStock (the statement has no WHERE clause), then reloads the
    ''' grid and hides the confirmation panel whether or not the delete succeeded.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim vErrorSTR As String
        Try
            vErrorSTR = "DELETE FROM ReturnGoodsStock"
            FIni_DB_Exece(vErrorSTR)
            myMsgBoxOK(0, 0, "删除成功。")
        Catch vError As Exception
            ' A failed delete only shows a message; the reload below still runs.
            myMsgBoxInfo(0, 0, "删除失败，请重试。")
        End Try
        ProgressBar1.Visible = True
        CaiGouGuanLiList_Ini()
        ProgressBar1.Visible = False
        Panel9.Visible = False
    End Sub

    ''' <summary>
    ''' Writes the grid to a spreadsheet through the WEXCEL_ helpers: the title in row 1, headers in
    ''' row 2, and grid row i at sheet row i+3 with grid column j at sheet column j+1, e.g. the
    ''' first cell lands at (3,1).
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Export needs more than one grid row; with zero or one row nothing is written.
        If MySuperDataView1.GetRowsNumber <= 1 Then
            Exit Sub
        End If
        WEXCEL_Name(1, 14, "采购退货明细")
        WEXCEL_WriteHead(2, 1, "序号")
        WEXCEL_WriteHead(2, 2, "商品编号")
        WEXCEL_WriteHead(2, 3, "商品名称")
        WEXCEL_WriteHead(2, 4, "进货批次")
        WEXCEL_WriteHead(2, 5, "类型")
        WEXCEL_WriteHead(2, 6, "铭牌价格")
        WEXCEL_WriteHead(2, 7, "退货数量")
        WEXCEL_WriteHead(2, 8, "退货价")
        WEXCEL_WriteHead(2, 9, "退货总价")
        WEXCEL_WriteHead(2, 10, "折扣")
        WEXCEL_WriteHead(2, 11, "供货商")
        WEXCEL_WriteHead(2, 12, "进货价格")
        WEXCEL_WriteHead(2, 13, "退货时间")
        WEXCEL_WriteHead(2, 14, "退货员工")
        Dim i As Integer = 0
        Dim j As Integer = 1
        Dim strValue As String = ""
        'MySuperDataView1
        For i = 0 To MySuperDataView1.GetRowsNumber - 1 Step 1
            For j = 0 To 13 Step 1
                ' Or evaluates both tests; a Nothing cell, and in VB string comparison an empty
                ' one too, is written as an empty string.
                If IsDBNull(MySuperDataView1.setUnitValue_TextBox(j, i)) = True Or MySuperDataView1.setUnitValue_TextBox(j, i) = Nothing Then
                    strValue = ""
                Else
                    strValue = MySuperDataView1.setUnitValue_TextBox(j, i).ToString.Trim
                End If
                WEXCEL_Write(i + 3, j + 1, strValue)
            Next
        Next
        ' Called once after all cells are written, so the export ends only after every row is in
        ' place.
        WEXCEL_Close()
    End Sub
End Class

' Runs a purchase-return screen that sits inside Main.Panel1 as an MDI child and works on one
' purchase batch at a time. The batch combo lists batches whose goodStock_ table still sums to a
' non-zero InNumber. Picking a batch sets stPubPici, shows the batch's date and remark, and fills
' MySuperDataView1 with its goods. Checked or double-clicked rows are copied into MySuperDataView2
' inside Panel5, where each row's return quantity and price can be edited in Panel9. Button5 then
' posts every row through ReturnGoodsDo. Panel5, Panel9 and Panel11 get label borders at load and
' are dragged by their title panels through the shared mouse_offset.
Partial Public Class PLDBDJ
    ''' <summary>
    ''' Holds the grab point inside whichever title panel was pressed last. The three MouseDown
    ''' handlers write it and the matching MouseMove handlers subtract it, so only one drag is
    ''' tracked at a time.
    ''' </summary>
    Dim mouse_offset As System.Drawing.Point
    ''' <summary>
    ''' These are field initializers, so they run before the constructor body and therefore before
    ''' InitializeComponent. They take the form's size and position from before Load fits the form
    ''' to Main.Panel1, and nothing recomputes them afterwards.
    ''' </summary>
    Dim nTop As Single = Me.Height / 2 + Me.Top - MsgFormERROR.Height / 2
    Dim nLeft As Single = Me.Width / 2 + Me.Left - MsgFormERROR.Width / 2
    '进货批次号
    Dim stPubPici As String

    ''' <summary>
    ''' MouseDown handlers are attached here with AddHandler, while the MouseMove handlers use
    ''' Handles clauses. A drag needs both, because MouseMove only reads the offset that MouseDown
    ''' records.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler Panel12.MouseDown, AddressOf Panel12_MouseDown
        AddHandler Panel6.MouseDown, AddressOf Panel6_MouseDown
        AddHandler Panel10.MouseDown, AddressOf Panel10_MouseDown
    End Sub

    ''' <summary>
    ''' Moves Panel11 while the left or right button is held on Panel12. The new location is the
    ''' screen cursor position minus the grab point and fixed 11 and 33 pixel corrections. Example:
    ''' the cursor at (500, 300) after pressing at (20, 10) puts Panel11 at (469, 257).
    ''' </summary>
    Private Sub Panel12_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel12.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            Dim newMouse As Point = MousePosition
            newMouse.Offset(-(mouse_offset.X + 11), -(mouse_offset.Y + 33))
            Panel11.Location = newMouse
            Panel11.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' e.X and e.Y are relative to the pressed panel, so this is the point the MouseMove handler
    ''' keeps under the cursor.
    ''' </summary>
    Private Sub Panel12_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        mouse_offset = New Point(e.X, e.Y)
    End Sub
    ''' <summary>
    ''' Panel9 is centered on Panel5's size at load and placed in Panel5-relative coordinates.
    ''' Panel5's Left and Top are therefore subtracted as well as the grab point and the fixed
    ''' corrections.
    ''' </summary>
    Private Sub Panel10_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel10.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            Dim newMouse As Point = MousePosition
            newMouse.Offset(-(mouse_offset.X + 11 + Panel5.Left), -(mouse_offset.Y + 33 + Panel5.Top))
            Panel9.Location = newMouse
            Panel9.Refresh()
        End If
    End Sub

    Private Sub Panel10_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        mouse_offset = New Point(e.X, e.Y)
    End Sub
    ''' <summary>
    ''' Drags Panel5, the return-list panel, with the same formula Panel12 uses for Panel11.
    ''' </summary>
    Private Sub Panel6_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel6.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            Dim newMouse As Point = MousePosition
            newMouse.Offset(-(mouse_offset.X + 11), -(mouse_offset.Y + 33))
            Panel5.Location = newMouse
            Panel5.Refresh()
        End If
    End Sub

    Private Sub Panel6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        mouse_offset = New Point(e.X, e.Y)
    End Sub

    ''' <summary>
    ''' Gives Panel11 a sunken border made of four 2-pixel Fixed3D labels along its edges. It also
    ''' centers the panel in the form and hides it until a double-click shows it. Each call adds a
    ''' fresh set of labels, and Load is the only caller.
    ''' </summary>
    Private Sub SuperOrderShowForm_Inifo()
        Dim myMessageBox_Frame_Left As New Label
        Dim myMessageBox_Frame_Right As New Label
        Dim myMessageBox_Frame_Top As New Label
        Dim myMessageBox_Frame_Foot As New Label
        With myMessageBox_Frame_Left
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Panel11.Height
        End With
        With myMessageBox_Frame_Right
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = Panel11.Width - 2
            .Height = Panel11.Height
        End With
        With myMessageBox_Frame_Top
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = Panel11.Width
            .Height = 2
        End With
        With myMessageBox_Frame_Foot
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = Panel11.Height - 2
            .Left = 0
            .Width = Panel11.Width
            .Height = 2
        End With
        With Panel11
            ' Centering example: a form 600 high with a panel 200 high gives Top = (600 - 200) / 2
            ' = 200.
            .Top = (Me.Height - Panel11.Height) / 2
            .Left = (Me.Width - Panel11.Width) / 2
            .Controls.Add(myMessageBox_Frame_Left)
            .Controls.Add(myMessageBox_Frame_Right)
            .Controls.Add(myMessageBox_Frame_Top)
            .Controls.Add(myMessageBox_Frame_Foot)
            .Visible = False
        End With
    End Sub
    ''' <summary>
    ''' Same border, centering and hiding for Panel5, which holds MySuperDataView2 and is shown by
    ''' Button1 or Button15.
    ''' </summary>
    Private Sub ReturnGoodsForm_Inifo()
        Dim myMessageBox_Frame_Left As New Label
        Dim myMessageBox_Frame_Right As New Label
        Dim myMessageBox_Frame_Top As New Label
        Dim myMessageBox_Frame_Foot As New Label
        With myMessageBox_Frame_Left
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Panel5.Height
        End With
        With myMessageBox_Frame_Right
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = Panel5.Width - 2
            .Height = Panel5.Height
        End With
        With myMessageBox_Frame_Top
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = Panel5.Width
            .Height = 2
        End With
        With myMessageBox_Frame_Foot
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = Panel5.Height - 2
            .Left = 0
            .Width = Panel5.Width
            .Height = 2
        End With
        With Panel5
            .Top = (Me.Height - Panel5.Height) / 2
            .Left = (Me.Width - Panel5.Width) / 2
            .Controls.Add(myMessageBox_Frame_Left)
            .Controls.Add(myMessageBox_Frame_Right)
            .Controls.Add(myMessageBox_Frame_Top)
            .Controls.Add(myMessageBox_Frame_Foot)
            .Visible = False
        End With
    End Sub
    ''' <summary>
    ''' Same border setup for Panel9, but centered within Panel5's size rather than the form's. This
    ''' matches the Panel5-relative coordinates that the Panel10 drag uses.
    ''' </summary>
    Private Sub updateReturnGoodsForm_Inifo()
        Dim myMessageBox_Frame_Left As New Label
        Dim myMessageBox_Frame_Right As New Label
        Dim myMessageBox_Frame_Top As New Label
        Dim myMessageBox_Frame_Foot As New Label
        With myMessageBox_Frame_Left
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Panel9.Height
        End With
        With myMessageBox_Frame_Right
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = Panel9.Width - 2
            .Height = Panel9.Height
        End With
        With myMessageBox_Frame_Top
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = Panel9.Width
            .Height = 2
        End With
        With myMessageBox_Frame_Foot
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = Panel9.Height - 2
            .Left = 0
            .Width = Panel9.Width
            .Height = 2
        End With
        With Panel9
            .Top = (Panel5.Height - Panel9.Height) / 2
            .Left = (Panel5.Width - Panel9.Width) / 2
            .Controls.Add(myMessageBox_Frame_Left)
            .Controls.Add(myMessageBox_Frame_Right)
            .Controls.Add(myMessageBox_Frame_Top)
            .Controls.Add(myMessageBox_Frame_Foot)
            .Visible = False
        End With
    End Sub
    ''' <summary>
    ''' Doubles every single quote so a value can sit inside a quoted SQL literal. For example, a'b
    ''' becomes a''b.
    ''' </summary>
    Private Function SqlText(ByVal p As String) As String
        Return Replace(p, "'", "''")
    End Function
    ''' <summary>
    ''' True when the batch table goodStock_&lt;p&gt; still holds stock, judged by the summed
    ''' InNumber text being neither empty (no rows) nor exactly "0". A query error shows a message and returns False, which
    ''' leaves the batch out of the list.
    ''' </summary>
    Private Function GetSumPICINumber(ByVal p As String) As Boolean
        GetSumPICINumber = False
        Dim DS_TempID As DataSet
        Dim stMe As String
        Dim stTableName As String = "goodStock_" & p
        ' SUM without GROUP BY yields one row even for an empty table. The empty-table case
        ' therefore arrives as a DBNull that ToString turns into an empty string.
        Dim stQueryString As String = "select sum([InNumber])  from " & stTableName
        Dim stTempTable As String = "INFO"
        Dim stINBlockName As String = ""
        Try
            DS_TempID = FIni_DB_Select(stQueryString, stTempTable)
            If DS_TempID.Tables(stTempTable).Rows.Count > 0 Then
                stMe = DS_TempID.Tables(stTempTable).Rows(0).Item(0).ToString.Trim
                If stMe <> "" AndAlso String.Compare(stMe.Trim, "0") <> 0 Then
                    GetSumPICINumber = True
                Else
                    GetSumPICINumber = False
                End If
            Else
                GetSumPICINumber = False
            End If
            DS_TempID.Clear()
            DS_TempID.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            GetSumPICINumber = False
        End Try
    End Function
    ''' <summary>
    ''' Refills ComboBox1 with batch names in BlockOrder id order, keeping only those that
    ''' GetSumPICINumber reports as still holding stock. That check is one sum query per batch.
    ''' Because GetSumPICINumber catches its own errors, a failing batch just shows a message and is
    ''' left out while the loop continues.
    ''' </summary>
    Private Sub PiCiList_Ini()
        Dim DS_TempID As DataSet
        Dim stQueryString As String = "select BlockName  from BlockOrder order by id"
        Dim stTempTable As String = "INFO"
        Try
            ' The list is cleared before the query runs, so a failed BlockOrder query leaves an
            ' empty list rather than stale batches.
            Me.ComboBox1.Items.Clear()
            DS_TempID = FIni_DB_Select(stQueryString, stTempTable)
            If DS_TempID.Tables(stTempTable).Rows.Count > 0 Then
                Dim i As Integer = 0
                While (i <= (DS_TempID.Tables(stTempTable).Rows.Count - 1))
                    If GetSumPICINumber(DS_TempID.Tables(stTempTable).Rows(i).Item(0).ToString.Trim) Then
                        Me.ComboBox1.Items.Add(DS_TempID.Tables(stTempTable).Rows(i).Item(0).ToString.Trim)
                    End If
                    i += 1
                End While
            End If
            DS_TempID.Clear()
            DS_TempID.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub
    ''' <summary>
    ''' Fits the form to Main.Panel1 and stacks Panel3, Panel2, the batch grid and Panel4 from top
    ''' to bottom. It then defines both grids' columns, fills the batch list and prepares the three
    ''' floating panels.
    ''' </summary>
    Private Sub PLDBDJ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Visible = False
        Me.MdiParent = Main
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
            .Top = Panel3.Height
            .Left = 0
            .Width = Me.Width
        End With

        With Panel4
            .Top = Me.Height - Panel4.Height
            .Left = 0
            .Width = Me.Width
        End With

        With MySuperDataView1
            .Top = Panel2.Top + Panel2.Height
            .Left = 0
            .Width = Me.Width
            ' The grid takes the height the three panels leave. Example: a form 700 high with
            ' Panel4 at 40, Panel2 at 50 and Panel3 at 60 gives 550.
            .Height = Me.Height - Panel4.Height - Panel2.Height - Panel3.Height

            ' The rest of this file reads the check state at column 1 and the goods fields at
            ' these columns: code 2, name 3, type 4, colour 5, size 6, nameplate price 7, purchase
            ' price 8, quantity 9, supplier 10, employee 11, total 12, time 13, remark 14.
            .setTextBoxColumn("序号", "序号")
            .setTextBoxColumn("商品编号", "商品编号")
            .setTextBoxColumn("商品名称", "商品名称")
            .setTextBoxColumn("类型", "类型")
            .setTextBoxColumn("色", "色")
            .setTextBoxColumn("码", "码")
            .setTextBoxColumn("铭牌价格", "铭牌价格")
            .setTextBoxColumn("进货单价", "进货单价")
            .setTextBoxColumn("数量", "数量")
            .setTextBoxColumn("供货商", "供货商")
            .setTextBoxColumn("进货员工", "进货员工")
            .setTextBoxColumn("合计金额", "合计金额")
            .setTextBoxColumn("进货时间", "进货时间")
            .setTextBoxColumn("备注", "备注")
            .setCheckBoxColumn("退", "退", CheckState.Checked)
            ' The width set depends on the form width, with the narrower set used below 1100
            ' pixels. The narrow set gives columns 1 and 14 a width of 0, and the wide set does
            ' the same for columns 3, 10 and 13.
            If Me.Width < 1100 Then
                .SetHead(0, 40) '序号(每行前面的标题,宽度)
                .SetHead(1, 0) '编号
                .SetHead(2, 100) '商品编号
                .SetHead(3, 100) '商品名称
                .SetHead(4, 50) '类型
                .SetHead(5, 50) '色
                .SetHead(6, 50) '码
                .SetHead(7, 60)  '铭牌价格
                .SetHead(8, 60)  '进货单价
                .SetHead(9, 60)  '数量
                .SetHead(10, 60) '供货商
                .SetHead(11, 80) '进货员工
                .SetHead(12, 80)  '合计金额
                .SetHead(13, 90) '进货时间
                .SetHead(14, 0) '备注
            Else
                .SetHead(0, 40) '序号(每行前面的标题,宽度)
                .SetHead(1, 150) '编号
                .SetHead(2, 150) '商品编号
                .SetHead(3, 0) '商品名称
                .SetHead(4, 60) '类型
                .SetHead(5, 60) '色
                .SetHead(6, 60) '码
                .SetHead(7, 80)  '铭牌价格
                .SetHead(8, 80)  '进货单价
                .SetHead(9, 80)  '数量
                .SetHead(10, 0)  '供货商
                .SetHead(11, 100)  '进货员工
                .SetHead(12, 90)  '合计金额
                .SetHead(13, 0)  '进货时间
                .SetHead(14, 100) '备注
            End If

            ' Column 1, which holds the check state, is read-only like the others. Its value is
            ' changed in code by the Click and DoubleClick handlers, the radio buttons and the
            ' grid fill.
            .setRowReadOnly(0) = True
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
            .setColumnsReadOnly(14) = True
            '设置隔行换色
            .SetEvenColor = Color.FromArgb(204, 218, 255)
            .SetColumnColor(7) = Color.FromArgb(255, 179, 236)
            .SetColumnColor(8) = Color.FromArgb(204, 218, 255)
            .SetColumnColor(9) = Color.FromArgb(255, 179, 236)
            .SetColumnColor(12) = Color.FromArgb(255, 179, 236)
        End With
        ' Label3 and Label5 show the selected batch's date and remark, so they start empty until a
        ' batch is chosen.
        Label3.Text = ""
        Label5.Text = ""
        PiCiList_Ini()
        SuperOrderShowForm_Inifo()
        ReturnGoodsForm_Inifo()
        updateReturnGoodsForm_Inifo()

        ' This is the return-list grid inside Panel5, placed just under the Panel6 title bar.
        ' Columns: 0 row number, 1 goods code, 2 name, 3 total stock from goodStock, 4 purchased
        ' quantity, 5 purchase price, 6 purchase total, 7 return quantity, 8 return price, 9
        ' return total. Columns 1 and 2 get a width of 0.
        With MySuperDataView2
            .Top = Panel6.Height
            .Left = 2
            .Width = Panel6.Width

            .setTextBoxColumn("序号", "序号")
            .setTextBoxColumn("商品编号", "商品编号")
            .setTextBoxColumn("商品名称", "商品名称")
            .setTextBoxColumn("库存数量", "库存数量")
            .setTextBoxColumn("进货数量", "进货数量")
            .setTextBoxColumn("进货单价", "进货单价")
            .setTextBoxColumn("进货合计", "金额合计")
            .setTextBoxColumn("退货数量", "退货数量")
            .setTextBoxColumn("退货单价", "退货单价")
            .setTextBoxColumn("退货合计", "退货合计")

            .SetHead(0, 40) '序号(每行前面的标题,宽度)
            .SetHead(1, 0)
            .SetHead(2, 0)
            .SetHead(3, 60)
            .SetHead(4, 60)
            .SetHead(5, 80)
            .SetHead(6, 80)
            .SetHead(7, 60)
            .SetHead(8, 80)
            .SetHead(9, 80)

            ' Every column is read-only. Return quantity, price and total change only through
            ' Panel9, which Button6 opens and Button13 commits.
            .setRowReadOnly(0) = True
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
            .SetColumnColor(3) = Color.FromArgb(204, 218, 255)
            .SetColumnColor(4) = Color.FromArgb(255, 179, 236)
            .SetColumnColor(5) = Color.FromArgb(204, 218, 255)
            .SetColumnColor(6) = Color.FromArgb(255, 179, 236)
            .SetColumnColor(7) = Color.FromArgb(204, 218, 255)
            .SetColumnColor(8) = Color.FromArgb(255, 179, 236)
            .SetColumnColor(9) = Color.FromArgb(255, 179, 236)
        End With
        ' Panel7 sits directly below the return grid and takes its width.
        With Panel7
            .Top = MySuperDataView2.Top + MySuperDataView2.Height
            .Left = 2
            .Width = MySuperDataView2.Width
        End With
    End Sub
    ''' <summary>
    ''' Looks up the batch by name in BlockOrder and shows its InDate in Label3 and its Remark in
    ''' Label5. It returns True only when a row is found. No row, or a query error, leaves the
    ''' preset False. The batch grid is cleared first in every case.
    ''' </summary>
    Private Function GetPiCiInfo(ByVal p As String) As Boolean
        GetPiCiInfo = False
        Dim DS_TempID As DataSet
        Dim stQueryString As String = "select  [InDate], [Remark]  from BlockOrder where BlockName='" & SqlText(p) & "'"
        Dim stTempTable As String = "INFO"
        Try
            MySuperDataView1.ClearMydataview()
            DS_TempID = FIni_DB_Select(stQueryString, stTempTable)
            If DS_TempID.Tables(stTempTable).Rows.Count > 0 Then
                Label3.Text = DS_TempID.Tables(stTempTable).Rows(0).Item(0).ToString.Trim
                Label5.Text = DS_TempID.Tables(stTempTable).Rows(0).Item(1).ToString.Trim
                GetPiCiInfo = True
            Else
                GetPiCiInfo = False
            End If
            DS_TempID.Clear()
            DS_TempID.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Function
    ''' <summary>
    ''' Fills MySuperDataView1 from table p, in id order, keeping only rows whose InNumber is above
    ''' zero. Note that p is the full goodStock_ table name, not the bare batch name. Each row's
    ''' check box starts in RadioButton1's state, so a select-all choice carries over to the next
    ''' batch. On any error the grid is cleared and the count shows zero.
    ''' </summary>
    Private Sub GetPiCiListInfo(ByVal p As String)
        Dim DS_TempID As DataSet
        Dim stQueryString As String = "select [GoodID], [GoodName], [TypeName], [ColorName], [Size], [OldPrice], [StockPrice], [InNumber], [Supplier], [EmployeeName], [InDateTime], [Remark]  from " & p & " where InNumber>0 order by id"
        Dim stTempTable As String = "INFO"
        Dim ckState As Boolean = RadioButton1.Checked
        Try
            MySuperDataView1.ClearMydataview()
            DS_TempID = FIni_DB_Select(stQueryString, stTempTable)
            If DS_TempID.Tables(stTempTable).Rows.Count > 0 Then
                Dim i As Integer = 0
                Dim stMe As String
                Dim mm As Integer
                Dim ss As Integer
                Dim dd As Decimal
                With MySuperDataView1
                    While (i <= (DS_TempID.Tables(stTempTable).Rows.Count - 1))
                        mm = DS_TempID.Tables(stTempTable).Rows(i).Item(7).ToString.Trim
                        If mm <> 0 Then
                            stMe = i + 1
                            .addNewRow = 15
                            .setUnitValue_TextBox(0, i) = stMe.ToString
                            .CheckBoxCellValue(1, i) = ckState
                            .setUnitValue_TextBox(2, i) = DS_TempID.Tables(stTempTable).Rows(i).Item(0).ToString.Trim '商品编码
                            .setUnitValue_TextBox(3, i) = DS_TempID.Tables(stTempTable).Rows(i).Item(1).ToString.Trim '商品名称
                            .setUnitValue_TextBox(4, i) = DS_TempID.Tables(stTempTable).Rows(i).Item(2).ToString.Trim '类型
                            .setUnitValue_TextBox(5, i) = DS_TempID.Tables(stTempTable).Rows(i).Item(3).ToString.Trim ' 色
                            .setUnitValue_TextBox(6, i) = DS_TempID.Tables(stTempTable).Rows(i).Item(4).ToString.Trim '码
                            .setUnitValue_TextBox(7, i) = DS_TempID.Tables(stTempTable).Rows(i).Item(5).ToString.Trim '进货铭牌
                            .setUnitValue_TextBox(8, i) = DS_TempID.Tables(stTempTable).Rows(i).Item(6).ToString.Trim   '进货单价
                            .setUnitValue_TextBox(9, i) = DS_TempID.Tables(stTempTable).Rows(i).Item(7).ToString.Trim   '数量
                            .setUnitValue_TextBox(10, i) = DS_TempID.Tables(stTempTable).Rows(i).Item(8).ToString.Trim  '供货商
                            .setUnitValue_TextBox(11, i) = DS_TempID.Tables(stTempTable).Rows(i).Item(9).ToString.Trim  '进货员工
                            ' The row total is purchase price times quantity, to two decimals. For
                            ' example, a price of 12.5 and a quantity of 4 put 50.00 in column 12.
                            stMe = DS_TempID.Tables(stTempTable).Rows(i).Item(6).ToString.Trim
                            dd = CDec(stMe)
                            stMe = DS_TempID.Tables(stTempTable).Rows(i).Item(7).ToString.Trim
                            ss = CInt(stMe)
                            dd = dd * ss
                            .setUnitValue_TextBox(12, i) = dd.ToString("F2")  '合计
                            .setUnitValue_TextBox(13, i) = DS_TempID.Tables(stTempTable).Rows(i).Item(10).ToString.Trim '进货时间
                            .setUnitValue_TextBox(14, i) = DS_TempID.Tables(stTempTable).Rows(i).Item(11).ToString.Trim  '备注
                        End If
                        i += 1
                    End While
                    MySuperDataView1.updateHead()
                    ' i has advanced once for every row the query returned, so the label shows
                    ' that row count.
                    Label7.Text = "共 " & i & " 条记录"
                End With

            Else
                Label7.Text = "共 " & 0 & " 条记录"
            End If
            DS_TempID.Clear()
            DS_TempID.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            MySuperDataView1.ClearMydataview()
            Label7.Text = "共 " & 0 & " 条记录"
        End Try
    End Sub
    ''' <summary>
    ''' A name that fails CheckStr with 10 is ignored without a message. stPubPici changes only
    ''' after GetPiCiInfo finds the batch. A name missing from BlockOrder therefore leaves the grid
    ''' cleared but keeps the previous batch as the target for details and posting.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim stPICI As String = Me.ComboBox1.Text.Trim
        If CheckStr(stPICI, 10) <> True Then
            Exit Sub
        End If
        If GetPiCiInfo(stPICI) Then
            stPubPici = stPICI
            ' Each batch's goods live in their own table, named goodStock_ plus the batch name.
            Dim pp As String = "goodStock_" & stPICI
            GetPiCiListInfo(pp)
        End If
    End Sub

    ''' <summary>
    ''' Checks every data row. The loop stops at GetRowsNumber - 2 because the last row index is
    ''' excluded from data handling throughout this file, and a count of 1 or less means there are
    ''' no data rows.
    ''' </summary>
    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        If MySuperDataView1.GetRowsNumber <= 1 Then
            Exit Sub
        End If
        If RadioButton1.Checked Then
            Dim i As Integer
            For i = 0 To MySuperDataView1.GetRowsNumber - 2
                MySuperDataView1.CheckBoxCellValue(1, i) = True
            Next
        End If
    End Sub

    ''' <summary>
    ''' Mirror of RadioButton1_Click that clears every data row's check box.
    ''' </summary>
    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        If MySuperDataView1.GetRowsNumber <= 1 Then
            Exit Sub
        End If
        If RadioButton2.Checked Then
            Dim i As Integer
            For i = 0 To MySuperDataView1.GetRowsNumber - 2
                MySuperDataView1.CheckBoxCellValue(1, i) = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Reads one goods row from batch table p by GoodID and returns its ColorEName. It shows Unit,
    ''' Season, Discount and SellPrice in Label27, Label31, Label33 and Label35. With no match, all
    ''' four labels are emptied and an empty string is returned. A failed query shows a message,
    ''' leaves the labels unchanged and returns empty.
    ''' </summary>
    Private Function GetPiCiEnColor(ByVal p As String, ByVal id As String) As String
        Dim DS_TempID As DataSet
        Dim stTempTable As String
        Dim stEnColor As String
        Dim stQueryString() = New String(4) {"select [ColorEName], [Unit], [Season],[Discount], [SellPrice] from ", p, " where GoodID='", SqlText(id), "'"}
        Dim stQuery As String = String.Concat(stQueryString)
        stTempTable = "INFO"
        stEnColor = ""
        Try
            DS_TempID = FIni_DB_Select(stQuery, stTempTable)
            If DS_TempID.Tables(stTempTable).Rows.Count > 0 Then
                stEnColor = DS_TempID.Tables(stTempTable).Rows(0).Item(0).ToString.Trim
                Label27.Text = DS_TempID.Tables(stTempTable).Rows(0).Item(1).ToString.Trim
                Label31.Text = DS_TempID.Tables(stTempTable).Rows(0).Item(2).ToString.Trim
                Label33.Text = DS_TempID.Tables(stTempTable).Rows(0).Item(3).ToString.Trim
                Label35.Text = DS_TempID.Tables(stTempTable).Rows(0).Item(4).ToString.Trim
            Else
                stEnColor = ""
                Label27.Text = ""
                Label31.Text = ""
                Label33.Text = ""
                Label35.Text = ""
            End If
            DS_TempID.Clear()
            DS_TempID.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
        Return stEnColor
    End Function

    ''' <summary>
    ''' Clicking any data row flips its check box. Clicks on an empty grid or on the last row index
    ''' are ignored.
    ''' </summary>
    Private Sub MySuperDataView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MySuperDataView1.Click
        If MySuperDataView1.GetRowsNumber <= 1 Then Exit Sub
        If (MySuperDataView1.GetRowsNumber - 1) = MySuperDataView1.GetSelectRowNum Then
            Exit Sub
        End If
        Dim i As Integer
        Dim ckb As Boolean
        i = MySuperDataView1.GetSelectRowNum
        ckb = MySuperDataView1.CheckBoxCellValue(1, i)
        If ckb Then
            MySuperDataView1.CheckBoxCellValue(1, i) = False
        Else
            MySuperDataView1.CheckBoxCellValue(1, i) = True
        End If


    End Sub

    ''' <summary>
    ''' Acts on the selected batch-grid row in one of two ways, depending on Panel5. While the
    ''' return list is hidden, it fills the Panel11 detail labels and shows Panel11. While the list
    ''' is shown, it appends the row to MySuperDataView2 unless that goods code is already listed.
    ''' Either way the row ends up checked.
    ''' </summary>
    Private Sub MySuperDataView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MySuperDataView1.DoubleClick
        If MySuperDataView1.GetRowsNumber <= 1 Then Exit Sub
        If (MySuperDataView1.GetRowsNumber - 1) = MySuperDataView1.GetSelectRowNum Then
            Exit Sub
        End If
        If Panel5.Visible = False Then
            Label9.Text = MySuperDataView1.GetSelectRowsData(2).Trim '商品编码
            Label11.Text = MySuperDataView1.GetSelectRowsData(3).Trim '商品名称
            Label12.Text = stPubPici.Trim  '批次编码
            Label14.Text = MySuperDataView1.GetSelectRowsData(5) '颜色
            Dim stEnColor As String
            Dim pp As String = "goodStock_" & stPubPici.Trim
            stEnColor = GetPiCiEnColor(pp, MySuperDataView1.GetSelectRowsData(2).Trim)
            ' Label16 shows the goods colour, built from the ColorEName text with Color.FromName.
            ' When there is no name, it falls back to the fixed tone (255, 224, 192).
            If stEnColor = "" Then
                Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
            Else
                Label16.BackColor = System.Drawing.Color.FromName(stEnColor.Trim)
            End If

            Label17.Text = MySuperDataView1.GetSelectRowsData(6).Trim '尺码
            Label19.Text = MySuperDataView1.GetSelectRowsData(7).Trim '铭牌
            Label21.Text = MySuperDataView1.GetSelectRowsData(9).Trim '数量
            Label23.Text = MySuperDataView1.GetSelectRowsData(8).Trim '进货单价
            Label25.Text = MySuperDataView1.GetSelectRowsData(12).Trim '进货合计

            Label37.Text = MySuperDataView1.GetSelectRowsData(11).Trim '进货员工姓名
            Label39.Text = MySuperDataView1.GetSelectRowsData(13).Trim '进货时间
            Label29.Text = MySuperDataView1.GetSelectRowsData(10).Trim  '供货商
            Label41.Text = MySuperDataView1.GetSelectRowsData(14).Trim  '备注

            Dim i As Integer
            i = MySuperDataView1.GetSelectRowNum
            MySuperDataView1.CheckBoxCellValue(1, i) = True
            Panel11.Visible = True
        Else
            Dim j As Integer
            Dim dd As Decimal
            Dim ss As Integer
            Dim stMe As String
            For j = 0 To MySuperDataView2.GetRowsNumber - 1
                ' Column 1 of the return list holds the goods code. A match ends the handler with
                ' nothing added, so each code appears once through this path.
                If String.Compare(MySuperDataView2.setUnitValue_TextBox(1, j).Trim, MySuperDataView1.GetSelectRowsData(2)) = 0 Then
                    Exit Sub
                End If
            Next
            stMe = MySuperDataView1.GetSelectRowsData(2).Trim
            ' Column 3 gets the goods' total stock from goodStock, not the batch quantity.
            ss = GetStockNumber(stMe)
            ' j is read before addNewRow, so the values go to the index that was last before the
            ' new row was added.
            j = MySuperDataView2.GetRowsNumber - 1
            With MySuperDataView2
                .addNewRow = 15
                .setUnitValue_TextBox(0, j) = (j + 1).ToString
                .setUnitValue_TextBox(1, j) = stMe '编码
                .setUnitValue_TextBox(2, j) = MySuperDataView1.GetSelectRowsData(3).Trim '商品名称
                .setUnitValue_TextBox(3, j) = ss.ToString
                .setUnitValue_TextBox(4, j) = MySuperDataView1.GetSelectRowsData(9).Trim
                stMe = MySuperDataView1.GetSelectRowsData(8).Trim
                dd = CDec(stMe)
                .setUnitValue_TextBox(5, j) = dd.ToString("F2") '单价

                stMe = MySuperDataView1.GetSelectRowsData(9).Trim
                ss = CInt(stMe)
                stMe = MySuperDataView1.GetSelectRowsData(8).Trim
                dd = CDec(stMe)
                dd = dd * ss
                .setUnitValue_TextBox(6, j) = dd.ToString("F2")  '合计

                ' The return quantity and price default to the full batch quantity and the
                ' purchase price. Column 9 therefore starts equal to column 6; for example, 4 at
                ' 12.50 gives 50.00 in both.
                .setUnitValue_TextBox(7, j) = MySuperDataView1.GetSelectRowsData(9).Trim
                stMe = MySuperDataView1.GetSelectRowsData(8).Trim
                dd = CDec(stMe)
                .setUnitValue_TextBox(8, j) = dd.ToString("F2")
                .SetCellForeColor(8, j) = Color.Red
                dd = dd * ss
                .setUnitValue_TextBox(9, j) = dd.ToString("F2")
                .SetCellForeColor(9, j) = Color.Red
            End With
            j = MySuperDataView1.GetSelectRowNum
            MySuperDataView1.CheckBoxCellValue(1, j) = True
            ' The count is GetRowsNumber - 1 because the last row index is not data.
            Label45.Text = "共 " & (MySuperDataView2.GetRowsNumber - 1) & " 条记录"

        End If
    End Sub

    ''' <summary>
    ''' Closes the detail panel and leaves both grids as they are.
    ''' </summary>
    Private Sub PictureBox13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        Panel11.Visible = False
    End Sub

    ''' <summary>
    ''' Closing Panel5 empties the return list, so the next opening starts empty. Button4 does the
    ''' same.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        MySuperDataView2.ClearMydataview()
        Panel5.Visible = False
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        MySuperDataView2.ClearMydataview()
        Panel5.Visible = False
    End Sub

    ''' <summary>
    ''' Returns the goods' InNumber from the overall goodStock table, not a batch table. No row
    ''' gives 0. A query or conversion error shows a message and returns Integer's default of 0, the
    ''' same value as no row.
    ''' </summary>
    Private Function GetStockNumber(ByVal p As String) As Integer
        Dim DS_TempID As DataSet
        Dim stMe As String
        Dim stQueryString As String = "select [InNumber]  from goodStock where GoodID='" & SqlText(p) & "'"
        Dim stTempTable As String = "INFO"
        Dim stTempName As String = ""
        Try
            DS_TempID = FIni_DB_Select(stQueryString, stTempTable)
            If DS_TempID.Tables(stTempTable).Rows.Count > 0 Then
                stMe = DS_TempID.Tables(stTempTable).Rows(0).Item(0).ToString.Trim
                GetStockNumber = CInt(stMe)
            Else
                GetStockNumber = 0
            End If
            DS_TempID.Clear()
            DS_TempID.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Function
    ''' <summary>
    ''' Starts the return list from the currently selected batch-grid row. It writes that row at
    ''' index 0 with return quantity and price defaulting to the purchase values, then hides Panel11
    ''' and shows Panel5. It writes index 0 whatever the list already holds.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Dim dd As Decimal
        Dim ss As Integer
        Dim stMe As String
        stMe = MySuperDataView1.GetSelectRowsData(2).Trim
        ss = GetStockNumber(stMe)
        With MySuperDataView2
            .addNewRow = 15
            .setUnitValue_TextBox(0, 0) = 1
            .setUnitValue_TextBox(1, 0) = stMe '编码
            .setUnitValue_TextBox(2, 0) = MySuperDataView1.GetSelectRowsData(3).Trim '商品名称
            .setUnitValue_TextBox(3, 0) = ss.ToString
            .setUnitValue_TextBox(4, 0) = MySuperDataView1.GetSelectRowsData(9).Trim
            stMe = MySuperDataView1.GetSelectRowsData(8).Trim
            dd = CDec(stMe)
            .setUnitValue_TextBox(5, 0) = dd.ToString("F2") '单价

            stMe = MySuperDataView1.GetSelectRowsData(9).Trim
            ss = CInt(stMe)
            stMe = MySuperDataView1.GetSelectRowsData(8).Trim
            dd = CDec(stMe)
            dd = dd * ss
            .setUnitValue_TextBox(6, 0) = dd.ToString("F2")  '合计

            .setUnitValue_TextBox(7, 0) = MySuperDataView1.GetSelectRowsData(9).Trim
            stMe = MySuperDataView1.GetSelectRowsData(8).Trim
            dd = CDec(stMe)
            .setUnitValue_TextBox(8, 0) = dd.ToString("F2")
            .SetCellForeColor(8, 0) = Color.Red
            ' dd still holds the purchase price and ss the purchase quantity here, so the return
            ' total equals the purchase total. For example, 12.50 times 4 gives 50.00.
            dd = dd * ss
            .setUnitValue_TextBox(9, 0) = dd.ToString("F2")
            .SetCellForeColor(9, 0) = Color.Red
        End With
        Label45.Text = "共 " & (MySuperDataView2.GetRowsNumber - 1) & " 条记录"
        Panel11.Visible = False
        Panel5.Visible = True

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Panel11.Visible = False
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        MySuperDataView2.DeleteRows_X(MySuperDataView2.GetSelectRowNum)
    End Sub

    ''' <summary>
    ''' Opens Panel9 to edit the selected return-list row. The batch, goods code and name appear as
    ''' labels, the return quantity and price go in TextBox6 and TextBox7, and the current total
    ''' goes in Label50. The grid is disabled while Panel9 is open, so the row that Button13 writes
    ''' back to cannot change. Button12 and Button13 re-enable it.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If MySuperDataView2.GetRowsNumber <= 1 Then
            Exit Sub
        End If
        If MySuperDataView2.GetSelectRowNum = (MySuperDataView2.GetRowsNumber - 1) Then
            Exit Sub
        End If
        Label47.Text = stPubPici
        Label59.Text = MySuperDataView2.GetSelectRowsData(1).Trim
        Label51.Text = MySuperDataView2.GetSelectRowsData(2).Trim
        ' Setting these texts fires their TextChanged handlers, which may recompute Label50.
        ' Label50 is assigned afterwards, so it shows the stored column 9 value.
        TextBox6.Text = MySuperDataView2.GetSelectRowsData(7).Trim '退货数量  
        TextBox7.Text = MySuperDataView2.GetSelectRowsData(8).Trim '退货单价
        Label50.Text = MySuperDataView2.GetSelectRowsData(9).Trim ' 合计
        Panel9.Visible = True
        MySuperDataView2.Enabled = False
    End Sub



    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Panel9.Visible = False
        MySuperDataView2.Enabled = True
    End Sub

    ''' <summary>
    ''' Validates the edited return and writes it back to the selected row. The quantity must pass
    ''' StrIsNumeric and MIni_CheckInteger and must not exceed the purchased quantity in column 4.
    ''' The price must pass StrIsNumeric. Any failure shows a message and leaves Panel9 open.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim nStockNumber, nInNumber, i As Integer
        Dim stMe As String
        Dim dd, cc As Decimal
        stMe = TextBox6.Text.Trim
        If StrIsNumeric(stMe, 10) = False Then
            myMsgBoxInfo(nTop, nLeft, "退货数量输入必须是数字，请重新输入。")
            Exit Sub
        End If
        dd = CDec(stMe)
        If MIni_CheckInteger(dd) = False Then
            myMsgBoxInfo(nTop, nLeft, "退货数量输入必须是正整数字，请重新输入。")
            Exit Sub
        End If
        nStockNumber = CInt(MySuperDataView2.GetSelectRowsData(3).Trim)
        nInNumber = CInt(MySuperDataView2.GetSelectRowsData(4).Trim)
        i = CInt(stMe)
        If i > nInNumber Then
            myMsgBoxInfo(nTop, nLeft, "退货数量大于进货数量，请重新输入。")
            Exit Sub
        End If

        stMe = TextBox7.Text.Trim
        If StrIsNumeric(stMe, 12) = False Then
            myMsgBoxInfo(nTop, nLeft, "退货单价输入必须是数字，请重新输入。")
            Exit Sub
        End If
        dd = CDec(stMe)
        ' The total is read from Label50, which the TextChanged handlers keep at quantity times
        ' price. For example, 3 at 12.5 shows 37.50.
        cc = CDec(Label50.Text.Trim)
        Dim j As Integer = MySuperDataView2.GetSelectRowNum
        With MySuperDataView2
            .setUnitValue_TextBox(7, j) = i '退货数量
            .setUnitValue_TextBox(8, j) = dd.ToString("F2") '退货单价
            .setUnitValue_TextBox(9, j) = cc.ToString("F2") '合计
        End With
        Panel9.Visible = False
        MySuperDataView2.Enabled = True
    End Sub

    ''' <summary>
    ''' Recomputes Label50 as quantity times price, but only when both boxes hold valid values.
    ''' While either is invalid, Label50 keeps its last value.
    ''' </summary>
    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged
        Dim i As Integer
        Dim dd As Decimal
        Dim stMe As String = TextBox6.Text.Trim
        If StrIsNumeric(stMe, 10) = False Then
            Exit Sub
        End If
        dd = CDec(stMe)
        If MIni_CheckInteger(dd) = False Then
            Exit Sub
        End If
        i = CInt(stMe)
        stMe = TextBox7.Text.Trim
        If StrIsNumeric(stMe, 12) = False Then
            Exit Sub
        End If
        dd = CDec(stMe)
        dd = dd * i
        Label50.Text = dd.ToString("F2") '合计

    End Sub

    ''' <summary>
    ''' Same calculation as TextBox6_TextChanged, run when the price changes, so editing either box
    ''' updates the total.
    ''' </summary>
    Private Sub TextBox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged
        Dim i As Integer
        Dim dd As Decimal
        Dim stMe As String = TextBox6.Text.Trim
        If StrIsNumeric(stMe, 10) = False Then
            Exit Sub
        End If
        dd = CDec(stMe)
        If MIni_CheckInteger(dd) = False Then
            Exit Sub
        End If
        i = CInt(stMe)
        stMe = TextBox7.Text.Trim
        If StrIsNumeric(stMe, 12) = False Then
            Exit Sub
        End If
        dd = CDec(stMe)
        dd = dd * i
        Label50.Text = dd.ToString("F2") '合计
    End Sub

    ''' <summary>
    ''' Builds the ReturnGoodsStock INSERT for return-list row i. It looks up the goods code in the
    ''' stPubPici batch table and takes type, colour, colour name, size, nameplate price, unit,
    ''' supplier and season from there. It returns an empty string when the code is not found, or
    ''' after a message when anything throws, and ReturnGoodsDo treats an empty string as failure.
    ''' </summary>
    Private Function GetGoodsAllInfo(ByVal i As Integer) As String
        Dim DS_TempID As DataSet
        Dim stMeNewGoodAll As String = ""
        Dim stMeGoodAll As String
        Dim stTempTable As String
        Dim stTableName As String = "goodStock_" & stPubPici
        Dim stQueryString() = New String(4) {"select [ColorEName], [Unit], [Season], [Discount], [SellPrice], [TypeName], [ColorName], [Size], [OldPrice], [Supplier], [StockPrice] from ", stTableName, " where GoodID='", SqlText(MySuperDataView2.setUnitValue_TextBox(1, i).Trim), "'"}
        Dim stQuery As String = String.Concat(stQueryString)
        stTempTable = "INFO"
        Dim dCPrice As Decimal = 0
        Dim dPCPrice As Decimal = 0
        Dim dJiaGeMe As Decimal = 0
        Try
            DS_TempID = FIni_DB_Select(stQuery, stTempTable)
            If DS_TempID.Tables(stTempTable).Rows.Count > 0 Then
                stMeNewGoodAll = MySuperDataView2.setUnitValue_TextBox(8, i).Trim
                dCPrice = CDec(stMeNewGoodAll)

                stMeNewGoodAll = DS_TempID.Tables(stTempTable).Rows(0).Item(10).ToString.Trim
                dPCPrice = CDec(stMeNewGoodAll) '批次价格

                ' The ratio of return price to batch price is stored as Discount. For example,
                ' returning at 10.00 goods bought at 12.50 gives 0.8. A batch price of 0 makes the
                ' Decimal division throw, which lands in the catch and returns an empty string.
                dJiaGeMe = dCPrice / dPCPrice

                stMeGoodAll = "insert into ReturnGoodsStock ([GoodID], [GoodName], [BlockName], [TypeName], [ColorName], [ColorEName], [Size], [OldPrice], [ReNumber], [Unit], [RePrice], [ReSumPrice], [Supplier], [Season], [Discount], [InPrice], [ReDateTime], [EmployeeName], [Remark], [IsPrint]) values ('" & _
                  SqlText(MySuperDataView2.setUnitValue_TextBox(1, i).Trim) & "', '" & SqlText(MySuperDataView2.setUnitValue_TextBox(2, i).Trim) & "', '" & _
                  SqlText(stPubPici) & _
                  "','" & SqlText(DS_TempID.Tables(stTempTable).Rows(0).Item(5).ToString.Trim) & _
                  "','" & SqlText(DS_TempID.Tables(stTempTable).Rows(0).Item(6).ToString.Trim) & _
                    "','" & SqlText(DS_TempID.Tables(stTempTable).Rows(0).Item(0).ToString.Trim) & _
                  "','" & SqlText(DS_TempID.Tables(stTempTable).Rows(0).Item(7).ToString.Trim) & "',"

                ' Nameplate price, return quantity, return price and return total are inserted as
                ' bare numbers, so each must be plain numeric text. Text values are escaped with
                ' SqlText and placed in quotes.
                stMeGoodAll = stMeGoodAll & DS_TempID.Tables(stTempTable).Rows(0).Item(8).ToString.Trim

                stMeGoodAll = stMeGoodAll & "," & MySuperDataView2.setUnitValue_TextBox(7, i).Trim '退货数量

                stMeGoodAll = stMeGoodAll & ", '" & SqlText(DS_TempID.Tables(stTempTable).Rows(0).Item(1).ToString.Trim)

                stMeGoodAll = stMeGoodAll & "'," & MySuperDataView2.setUnitValue_TextBox(8, i).Trim '退货单价

                stMeGoodAll = stMeGoodAll & ", " & MySuperDataView2.setUnitValue_TextBox(9, i).Trim '退货合计

                stMeGoodAll = stMeGoodAll & ", '" & SqlText(DS_TempID.Tables(stTempTable).Rows(0).Item(9).ToString.Trim) '供货商

                ' The last values are season, the ratio as Discount, the batch price as InPrice
                ' and the current time as a #-delimited date literal. They are followed by
                ' Ini_UserName as the employee, an empty remark and '0' for IsPrint.
                stMeGoodAll = stMeGoodAll & "','" & SqlText(DS_TempID.Tables(stTempTable).Rows(0).Item(2).ToString.Trim) & "'," & dJiaGeMe & "," & dPCPrice & ",#" & _
                    Now.ToString("yyyy-MM-dd HH:mm:ss") & "#,'" & SqlText(Ini_UserName) & "','','0')"
                GetGoodsAllInfo = stMeGoodAll
            Else
                GetGoodsAllInfo = ""
            End If
            DS_TempID.Clear()
            DS_TempID.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            GetGoodsAllInfo = ""
        End Try
    End Function
    Private Function UpdateGoodStock(ByVal p As String) As Boolean
        UpdateGoodStock = False
    End Function
    ''' <summary>
    ''' Posts one return-list row. It subtracts the return quantity from InNumber in the batch table
    ''' and in goodStock, then inserts the record from GetGoodsAllInfo and passes the return total
    ''' to MoneyBox_Add. A failing MoneyBox_Add only shows a message and still counts as success.
    ''' Any exception returns False.
    ''' </summary>
    Private Function ReturnGoodsDo(ByVal i As Integer) As Boolean
        ReturnGoodsDo = False
        Try
            '修改商品库存总表和更新该商品进货批次表
            Dim stMe As String = MySuperDataView2.setUnitValue_TextBox(7, i).Trim
            Dim nInNumber As Integer = CInt(stMe)
            Dim stMeGoodAll, stQueryGoodStock As String
            Dim stTableName As String = "goodStock_" & stPubPici
            ' Example: a return quantity of 3 yields set InNumber=InNumber-3 for that GoodID in
            ' both tables, so the same amount leaves the batch and the overall stock.
            stQueryGoodStock = "update " & stTableName & " set InNumber=InNumber-" & nInNumber & " where GoodID='" & SqlText(MySuperDataView2.setUnitValue_TextBox(1, i).Trim) & "'"
            FIni_DB_Exece(stQueryGoodStock) '更新该批次商品库存
            stQueryGoodStock = "update goodStock set InNumber=InNumber-" & nInNumber & " where GoodID='" & SqlText(MySuperDataView2.setUnitValue_TextBox(1, i).Trim) & "'"
            FIni_DB_Exece(stQueryGoodStock) '更新商品库存总表
            stMeGoodAll = GetGoodsAllInfo(i)
            If stMeGoodAll = "" Then
                ReturnGoodsDo = False
                Return False
            End If
            FIni_DB_Exece(stMeGoodAll)
            Dim stw As Decimal = CDec(MySuperDataView2.setUnitValue_TextBox(9, i).Trim)
            If MoneyBox_Add(stw) = False Then
                myMsgBoxInfo(0, 0, "钱箱修改失败！")
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Posts every data row of the return list through ReturnGoodsDo, in order. A failing row shows
    ''' a message with its zero-based index and goods code, and later rows are still tried.
    ''' Afterwards, whatever the outcome, the grids, panels, batch selection, Label3 and Label5 are
    ''' reset. One summary message then reports success or failure.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim i As Integer = 0
        Dim jj As Boolean = True
        For i = 0 To MySuperDataView2.GetRowsNumber - 2
            If ReturnGoodsDo(i) <> True Then
                myMsgBoxInfo(nTop, nLeft, "系统错误，第" & i & "条商品编码" & MySuperDataView2.setUnitValue_TextBox(1, i).Trim & " 采购退货失败，请查找原因重试，或联系我们客服帮您解决此问题。")
                jj = False
                MySuperDataView2.SetColumnColor(0) = Color.Red
                MySuperDataView2.SetColumnColor(1) = Color.Red
                MySuperDataView2.SetColumnColor(2) = Color.Red
                With MySuperDataView2
                    .SetCellColor(i, 0) = Color.Red
                    .SetCellColor(i, 1) = Color.Red
                    .SetCellColor(i, 2) = Color.Red
                End With
            End If
        Next
        MySuperDataView2.ClearMydataview()
        Panel11.Visible = False
        Panel5.Visible = False
        MySuperDataView1.ClearMydataview()
        ComboBox1.Text = ""
        Label3.Text = ""
        Label5.Text = ""
        If jj Then
            myMsgBoxOK(nTop, nLeft, "采购退货成功。")
        Else
            myMsgBoxInfo(nTop, nLeft, "采购退货失败，请到查询手动做采购退货，如有疑问请联系我们客服帮您解决此问题。")
        End If


    End Sub
    ''' <summary>
    ''' Appends batch-grid row i to the return list, reading cells by row index rather than by
    ''' selection. The defaults match the double-click path, except that column 9 is copied from the
    ''' batch grid's column 12 instead of being recalculated.
    ''' </summary>
    Private Sub addReList(ByVal i As Integer)
        Dim dd As Decimal
        Dim ss, j As Integer
        Dim stMe As String
        stMe = MySuperDataView1.setUnitValue_TextBox(2, i).Trim
        ss = GetStockNumber(stMe)
        j = MySuperDataView2.GetRowsNumber - 1
        With MySuperDataView2
            .addNewRow = 15
            .setUnitValue_TextBox(0, j) = (j + 1).ToString
            .setUnitValue_TextBox(1, j) = stMe '编码
            .setUnitValue_TextBox(2, j) = MySuperDataView1.setUnitValue_TextBox(3, i).Trim '商品名称
            .setUnitValue_TextBox(3, j) = ss.ToString
            .setUnitValue_TextBox(4, j) = MySuperDataView1.setUnitValue_TextBox(9, i).Trim
            stMe = MySuperDataView1.setUnitValue_TextBox(8, i).Trim
            dd = CDec(stMe)
            .setUnitValue_TextBox(5, j) = dd.ToString("F2") '单价

            stMe = MySuperDataView1.setUnitValue_TextBox(9, i).Trim
            ss = CInt(stMe)
            stMe = MySuperDataView1.setUnitValue_TextBox(8, i).Trim
            dd = CDec(stMe)
            dd = dd * ss
            .setUnitValue_TextBox(6, j) = dd.ToString("F2")  '合计

            .setUnitValue_TextBox(7, j) = MySuperDataView1.setUnitValue_TextBox(9, i).Trim
            stMe = MySuperDataView1.setUnitValue_TextBox(8, i).Trim
            dd = CDec(stMe)
            .setUnitValue_TextBox(8, j) = dd.ToString("F2")
            .SetCellForeColor(8, j) = Color.Red
            .setUnitValue_TextBox(9, j) = MySuperDataView1.setUnitValue_TextBox(12, i).Trim
            .SetCellForeColor(9, j) = Color.Red
        End With
        Label45.Text = "共 " & (MySuperDataView2.GetRowsNumber - 1) & " 条记录"

    End Sub
    ''' <summary>
    ''' Copies every checked batch-grid row into the return list through addReList and shows Panel5.
    ''' If the list still has no data rows, the user is told to select goods first. Rows already
    ''' listed stay, and new ones are appended after them.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim j As Integer
        For j = 0 To MySuperDataView1.GetRowsNumber - 2
            If MySuperDataView1.CheckBoxCellValue(1, j) Then
                addReList(j)
            End If
        Next
        If MySuperDataView2.GetRowsNumber > 1 Then
            Panel5.Visible = True
        Else
            myMsgBoxInfo(nTop, nLeft, "请先选择要做采购退回的商品。")
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        FIni_SelectForm("CAIGOUTUIHUILIST")
    End Sub
End Class

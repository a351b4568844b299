''' <summary>
''' Runs the daily-expense screen: a grid of Payment records with add, edit and delete that also
''' moves the balance in the MoneyBox table, a filter by month and fee type, an Excel export, and a
''' floating panel (Panel7) for editing FeesType records. The Load handler sizes every control to
''' the main window's Panel1, fills the current month's payments and the fee-type combo boxes, and
''' shows the box balance and this month's sales and purchase totals. panel6ButtonIni and
''' Panel7_ButtonIni put each editor back into browse mode. The save handlers Button10_Click and
''' Button5_Click read whether the Add button (Button2 or Button8) is still enabled to choose
''' between INSERT and UPDATE. myFeesInfo holds Payment IDs in grid-row order, so the grid must not
''' be reloaded between selecting a row and saving or deleting it.
''' </summary>
Public Class QXJFYGL

    ''' <summary>
    ''' Mouse position inside Panel9 when a button went down, in Panel9's own coordinates; the drag
    ''' handler subtracts it so Panel7 keeps the same grab point under the cursor.
    ''' </summary>
    Private mouse_offset As Point
    ''' <summary>
    ''' These field initialisers run once, when the instance is created and before the constructor
    ''' body calls InitializeComponent. They are never updated afterwards, and every message-box
    ''' call in the class passes them as the box position.
    ''' </summary>
    Private nTop As Single = Me.Height / 2 + Me.Top - MsgFormERROR.Height / 2
    Private nLeft As Single = Me.Width / 2 + Me.Left - MsgFormERROR.Width / 2
    ''' <summary>
    ''' Filled by ComboBox1_Ini in step with the combo items, so index i holds the FeesType ID of
    ''' the name added as item i.
    ''' </summary>
    Private myFeesList As New ArrayList                                 '用于存放费用类型ID的链表
    ''' <summary>
    ''' Holds Payment IDs in the same order as MySuperDataView1's rows. Edit and delete read it with
    ''' GetSelectRowNum, so it is cleared and refilled whenever the grid is.
    ''' </summary>
    Private myFeesInfo As New ArrayList                                 '存放后台数据列表用的链表

    Public Sub New()
        InitializeComponent()
        ' MouseDown is wired here by hand because Panel9_MouseDown has no Handles clause, while
        ' MouseMove is wired through Handles.
        AddHandler Panel9.MouseDown, AddressOf Panel9_MouseDown
    End Sub

    Private Sub Panel9_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel9.MouseMove
        ' Panel9 acts as the drag handle for the whole Panel7, and a drag with either the left or
        ' the right button moves it.
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            Dim currentform_location As Point = MousePosition
            ' MousePosition is in screen coordinates. After the grab offset and fixed adjustments
            ' of 11 and 33 pixels are taken off, the result becomes Panel7's location, e.g. mouse
            ' at (500,300) grabbed at (20,10) puts the panel at (469,257).
            currentform_location.Offset(-(mouse_offset.X + 11), -(mouse_offset.Y + 33))
            Me.Panel7.Location = currentform_location
            Me.Panel7.Refresh()
        End If
    End Sub

    Private Sub Panel9_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        mouse_offset = New Point(e.X, e.Y)
    End Sub

    ''' <summary>
    ''' Gives Panel7 a raised frame out of four 2-pixel Fixed3D labels along its edges, centres it
    ''' in the form and hides it. Button3_Click and PictureBox1_Click show it later.
    ''' </summary>
    Private Sub Panel7_ShowIni()
        Dim tlabelL As Label = New Label        '边框标签，用于制作标题
        Dim tlabelR As Label = New Label        '边框标签，用于制作标题
        Dim tlabelU As Label = New Label        '边框标签，用于制作标题
        Dim tlabelD As Label = New Label        '边框标签，用于制作标题
        '重新绘制边框
        '左
        With tlabelL
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Panel7.Height
        End With
        '右
        With tlabelR
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = Panel7.Width - 2
            .Height = Panel7.Height
        End With
        '上
        With tlabelU
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = Panel7.Width
            .Height = 2
        End With
        '下
        With tlabelD
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = Panel7.Height - 2
            .Left = 0
            .Width = Panel7.Width
            .Height = 2
        End With
        With Panel7
            ' The Double result of "/" is rounded into Top, e.g. a 600-pixel form with a 250-pixel
            ' panel gives Top 175.
            .Top = (Me.Height - Panel7.Height) / 2
            .Left = (Me.Width - Panel7.Width) / 2
            '加入标签到面板，不然四个边框看不见
            .Controls.Add(tlabelL)
            .Controls.Add(tlabelR)
            .Controls.Add(tlabelU)
            .Controls.Add(tlabelD)
            .Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Puts the fee-type editor into browse mode: inputs and Save are locked, Add/Edit/Delete and
    ''' the grid are usable, and the direction list is rebuilt.
    ''' </summary>
    Private Sub Panel7_ButtonIni()
        TextBox2.Enabled = False
        TextBox3.Enabled = False
        ComboBox2.Enabled = False
        Button5.Enabled = False
        Button8.Enabled = True                      '增加
        Button1.Enabled = True                      '修改
        Button4.Enabled = True                      '删除
        MySuperDataView2.Enabled = True             '可以选择
        ' Item order matters. Button5_Click saves index 0 ("支出") as Direction 1 and index 1 as
        ' Direction 0, and MySuperDataView2_Click selects index 1 for rows shown as "【收入】".
        With ComboBox2
            .Items.Clear()
            .Items.Add("支出")
            .Items.Add("存入")
            .SelectedIndex = 0
            .DropDownStyle = ComboBoxStyle.DropDownList
        End With
    End Sub

    ''' <summary>
    ''' Loads every FeesType name into ComboBox1 (the filter) and ComboBox4 (the payment editor) and
    ''' records each ID in myFeesList. It does not clear ComboBox1 or ComboBox4 itself, so
    ''' Button5_Click clears them before calling it again.
    ''' </summary>
    Private Sub ComboBox1_Ini()                     '费用类型下拉菜单
        Dim myrs1 As DataSet
        Dim stSQL As String = "select [ID], [Name] from  FeesType"
        Dim nTB As String = "INFO"
        Try
            ComboBox2.Items.Clear()                 '每次清空列表项目
            myFeesList.Clear()
            myrs1 = FIni_DB_Select(stSQL, nTB)
            If myrs1.Tables(nTB).Rows.Count > 0 Then
                Dim i As Integer = 0
                For i = 0 To myrs1.Tables(nTB).Rows.Count - 1
                    ' Column 1 is Name and column 0 is ID, so both combos and myFeesList grow by
                    ' one entry per row in the same order.
                    ComboBox1.Items.Add(myrs1.Tables(nTB).Rows(i)(1).ToString.Trim)
                    ComboBox4.Items.Add(myrs1.Tables(nTB).Rows(i)(1).ToString.Trim)
                    myFeesList.Add(myrs1.Tables(nTB).Rows(i)(0).ToString.Trim)
                Next
            End If
            myrs1.Clear()                           '释放内存
            myrs1.Dispose()
        Catch ex As Exception
            ' On a failed query the method returns here, so ComboBox1 keeps its previous style,
            ' selection and enabled state.
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Exit Sub
        End Try
        With ComboBox1
            .DropDownStyle = ComboBoxStyle.DropDownList
            If .Items.Count > 0 Then .SelectedIndex = 0
            ' ComboBox1 stays locked until CheckBox2 (filter by type) is checked, and
            ' CheckBox2_CheckedChanged then turns it on.
            .Enabled = False
        End With
    End Sub


    ''' <summary>
    ''' Browse state for the payment editor: Add, Edit and Delete are on, Save and Cancel are off,
    ''' the input fields are locked and the grid can be clicked again.
    ''' </summary>
    Private Sub panel6ButtonIni()
        Me.Button2.Enabled = True                   '增加
        Me.Button9.Enabled = True                   '修改
        Me.Button10.Enabled = False                  '保存
        Me.Button12.Enabled = False                  '取消
        Me.Button13.Enabled = True                  '删除
        Me.ComboBox4.Enabled = False
        Me.Label18.Enabled = False
        Me.TextBox5.Enabled = False
        Me.TextBox6.Enabled = False
        Me.MySuperDataView1.Enabled = True
    End Sub

    '初始化日常费用列表
    Private Sub Payment_month_Ini()
        ' Reloads MySuperDataView1 with the Payment rows of the current calendar month. It uses
        ' the same column mapping as showFeesList, which Button7_Click uses for filtered queries.
        Dim myrs1 As DataSet
        Dim nCOUNT As String
        Dim stSQL As String
        Dim nTB As String, nDateBegin As String, nDateEnd As String
        Dim mDeciaml As Decimal

        nDateBegin = Now.ToString("yyyy-MM-01 00:00:00")
        ' The range runs from day 01 at 00:00:00 to the month's last day at 23:59:59, with
        ' DaysInMonth supplying that day, e.g. 30 for a 30-day month. The values go into
        ' #-delimited date literals.
        nDateEnd = Now.ToString("yyyy-MM-") & DateTime.DaysInMonth(Now.Year, Now.Month) & " 23:59:59"
        stSQL = "select [InTime],[Name],[Direction],[Money],[MoneyBox],[EmployeeName],[Remark],[ID] from " & _
                " Payment where InTime between #" & nDateBegin & "# and #" & nDateEnd & "#"
        nTB = "INFO"

        Try
            ' The grid and myFeesInfo are cleared together so that row i and ID i stay matched.
            MySuperDataView1.ClearMydataview()                  '清空原有数据
            myFeesInfo.Clear()
            myrs1 = FIni_DB_Select(stSQL, nTB)
            If myrs1.Tables(nTB).Rows.Count > 0 Then
                Dim i As Integer = 0
                For i = 0 To myrs1.Tables(nTB).Rows.Count - 1
                    ' The serial in column 0 starts at 0 here, while ShowPayInfoList starts its
                    ' serial at 1.
                    nCOUNT = i
                    With MySuperDataView1
                        .addNewRow = 8
                        .setUnitValue_TextBox(0, i) = nCOUNT
                        .setUnitValue_TextBox(1, i) = myrs1.Tables(nTB).Rows(i)(0).ToString.Trim
                        .setUnitValue_TextBox(2, i) = myrs1.Tables(nTB).Rows(i)(1).ToString.Trim
                        nCOUNT = myrs1.Tables(nTB).Rows(i)(2).ToString.Trim
                        ' Direction 0 is shown as green "【收入】". Any other numeric value is shown
                        ' as red "【支出】", and a non-numeric value makes CDbl throw, which ends in
                        ' the catch.
                        If CDbl(nCOUNT) = 0 Then
                            .setUnitValue_TextBox(3, i) = "【收入】"
                            .SetCellForeColor(3, i) = Color.Green
                        Else
                            .setUnitValue_TextBox(3, i) = "【支出】"
                            .SetCellForeColor(3, i) = Color.Red
                        End If
                        nCOUNT = myrs1.Tables(nTB).Rows(i)(3).ToString.Trim
                        mDeciaml = CDec(nCOUNT)
                        ' Money is shown with two decimals, e.g. 12.5 becomes "12.50".
                        ' Button13_Click later sends this text back into the MoneyBox update.
                        .setUnitValue_TextBox(4, i) = mDeciaml.ToString("F2")
                        nCOUNT = myrs1.Tables(nTB).Rows(i)(4).ToString.Trim
                        mDeciaml = CDec(nCOUNT)
                        ' Grid column 5 gets EmployeeName (field 5) and column 6 gets Remark
                        ' (field 6). The MoneyBox value parsed just above is not put into any
                        ' cell.
                        .setUnitValue_TextBox(5, i) = myrs1.Tables(nTB).Rows(i)(5).ToString.Trim
                        .setUnitValue_TextBox(6, i) = myrs1.Tables(nTB).Rows(i)(6).ToString.Trim
                    End With
                    ' Field 7 is the record ID, which is kept outside the grid so that edit and
                    ' delete can address the row.
                    myFeesInfo.Add(myrs1.Tables(nTB).Rows(i)(7).ToString.Trim)
                Next
            End If
            myrs1.Clear()
            myrs1.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Attaches the form to the MDI parent, sizes it to Main.Panel1, stacks Panel1, Panel6, the
    ''' payment grid and a row of four summary boxes top to bottom, then fills the data.
    ''' </summary>
    Private Sub QXJFYGL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Visible = False
        ' The form stays invisible while MdiParent is set and the layout is done.
        Me.MdiParent = Main
        Dim nMLeft As Integer                                   '平分顶部
        Dim ymoney As Decimal
        Dim yMoney1 As String
        Me.Top = Main.Panel1.Top
        Me.Left = Main.Panel1.Left
        Me.Width = Main.Panel1.Width
        Me.Height = Main.Panel1.Height
        With Panel1
            .Top = 0
            .Left = 0
            .Width = Me.Width
        End With

        With Panel6
            .Top = Panel1.Top + Panel1.Height
            .Left = 0
            .Width = Me.Width
        End With

        '设置分隔线宽度
        With HLine1
            .Left = 10
            .Width = Panel6.Width - 20
            .Height = 2
        End With

        '初始化上排按钮
        panel6ButtonIni()
        '设置文本框
        With TextBox6
            .Width = Panel6.Width - (Panel6.Width - Button3.Left - Button3.Width) - TextBox6.Left
        End With

        '设置列表框
        With MySuperDataView1
            .Top = Panel6.Top + Panel6.Height
            .Left = 0
            .Width = Me.Width
            ' The grid takes whatever height is left after the header panels and the summary row,
            ' which is one label plus one panel tall.
            .Height = Me.Height - Panel6.Height - Label3.Height - Panel3.Height - Panel1.Height
            .setTextBoxColumn("序号", "序号")
            .setTextBoxColumn("时间", "时间")                  '修改刷新数据的时候也要修改InfoList.Sub ShowPayInfoList()
            .setTextBoxColumn("名称", "名称")
            .setTextBoxColumn("费用方向", "费用方向")
            .setTextBoxColumn("金额", "金额")
            .setTextBoxColumn("员工名称", "员工名称")
            .setTextBoxColumn("备注", "备注")
            .SetHead(0, 40) : .SetHead(1, 0) : .SetHead(2, 0) : .SetHead(3, 0) : .SetHead(4, 100) : .SetHead(5, 150) : .SetHead(6, 0)
            .setRowReadOnly(0) = True
            .setColumnsReadOnly(0) = True
            .setColumnsReadOnly(1) = True
            .setColumnsReadOnly(2) = True
            .setColumnsReadOnly(3) = True
            .setColumnsReadOnly(4) = True
            .setColumnsReadOnly(5) = True
            .setColumnsReadOnly(6) = True
            .SetColumnColor(3) = Color.FromArgb(204, 218, 255)
            .SetColumnColor(4) = Color.FromArgb(255, 179, 236)
        End With
        ' The grid is filled before the summary boxes are placed, and they take their Top from the
        ' grid's final Top and Height.
        Payment_month_Ini()                     '初始化日常费用列表

        '显示本月销售、进货、钱箱余额、钱箱管理
        nMLeft = (Me.Width - 6) / 4
        With Label3
            .Top = MySuperDataView1.Top + MySuperDataView1.Height
            .Left = 0
            .Width = nMLeft
        End With
        With Panel3
            .Top = Label3.Top + Label3.Height
            .Left = 0
            .Width = Label3.Width
        End With
        With Label7
            ' Each value label is centred inside its panel from its current size.
            .Top = (Panel3.Height - Label7.Height) / 2
            .Left = (Panel3.Width - Label7.Width) / 2
        End With
        With Label4
            .Top = Label3.Top
            .Left = Label3.Left + Label3.Width + 3
            .Width = nMLeft
        End With
        With Panel2
            .Top = Label4.Top + Label4.Height
            .Left = Label4.Left
            .Width = Label4.Width
        End With
        With Label8
            .Top = (Panel2.Height - Label8.Height) / 2
            .Left = (Panel2.Width - Label8.Width) / 2
        End With
        With Label5
            .Top = Label3.Top
            .Left = Label4.Left + Label4.Width + 3
            .Width = nMLeft
        End With
        With Panel4
            .Top = Label3.Top + Label3.Height
            .Left = Label5.Left
            .Width = Label5.Width
        End With
        With Label9
            .Top = (Panel4.Height - Label9.Height) / 2
            .Left = (Panel4.Width - Label9.Width) / 2
        End With
        With Label6
            .Top = Label3.Top
            .Left = Label5.Left + Label5.Width + 3
            .Width = nMLeft
        End With
        With Panel5
            .Top = Label6.Top + Label6.Height
            .Left = Label6.Left
            .Width = nMLeft
        End With
        With PictureBox1
            .Top = (Panel5.Height - PictureBox1.Height) / 2
            .Left = (Panel5.Width - PictureBox1.Width) / 2
        End With
        '初始化费用类型管理列表   Panel7
        ComboBox1_Ini()                     '费用类型下拉菜单，放在这里处理是因为用到Panel7.visible
        '显示费用类型管理的面板
        Panel7_ShowIni()
        ' The fee-type combos are filled before the panel is framed and put into browse mode.
        Panel7_ButtonIni()
        '定义显示模式
        With Me.MySuperDataView2
            .setTextBoxColumn("序号", "序号")                  '修改刷新数据的时候也要修改InfoList.Sub ShowPayInfoList()
            .setTextBoxColumn("ID", "ID")
            .setTextBoxColumn("费用名称", "费用名称")
            .setTextBoxColumn("费用方向", "费用方向")
            .setTextBoxColumn("金额", "金额")
            .SetHead(0, 40) : .SetHead(1, 80) : .SetHead(2, 0) : .SetHead(3, 0) : .SetHead(4, 100)
            .setRowReadOnly(0) = True
            .setColumnsReadOnly(0) = True
            .setColumnsReadOnly(1) = True
            .setColumnsReadOnly(2) = True
            .setColumnsReadOnly(3) = True
            .setColumnsReadOnly(4) = True
            .SetColumnColor(2) = Color.FromArgb(204, 218, 255)
            .SetColumnColor(4) = Color.FromArgb(255, 179, 236)
        End With

        '显示钱箱总金额
        yMoney1 = GetMoneyBox(nTop, nLeft)          '钱箱总金额
        ' GetMoneyBox's result is converted with CDec so the balance is shown with exactly two
        ' decimals. Sales and purchases come back already numeric and are formatted the same way.
        ymoney = CDec(yMoney1)
        Me.Label9.Text = ymoney.ToString("F2")      '显示钱箱金额
        Me.Label7.Text = MoneyBox_GetSellPrice(nTop, nLeft).ToString(("F2"))        '本月销售
        Me.Label8.Text = MoneyBox_GetInGoodsPrice(nTop, nLeft).ToString(("F2"))     '本月进货
    End Sub

    ''' <summary>
    ''' Draws a 1-pixel red frame just inside the label. The width and height are reduced by 1 so
    ''' the right and bottom edges fall inside the client area. Label8 and Label9 use the same
    ''' handler pattern.
    ''' </summary>
    Private Sub Label7_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Label7.Paint
        Dim g As Graphics = e.Graphics
        Dim p As New Pen(Color.Red)
        g.DrawRectangle(p, 0, 0, Label7.ClientSize.Width - 1, Label7.ClientSize.Height - 1)
    End Sub

    Private Sub Label8_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Label8.Paint
        Dim g As Graphics = e.Graphics
        Dim p As New Pen(Color.Red)
        g.DrawRectangle(p, 0, 0, Label8.ClientSize.Width - 1, Label8.ClientSize.Height - 1)
    End Sub

    Private Sub Label9_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Label9.Paint
        Dim g As Graphics = e.Graphics
        Dim p As New Pen(Color.Red)
        g.DrawRectangle(p, 0, 0, Label9.ClientSize.Width - 1, Label9.ClientSize.Height - 1)
    End Sub

    ''' <summary>
    ''' Keeps at least one of the two filter boxes checked, and CheckBox1 controls whether the month
    ''' picker is usable.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = False Then
            If CheckBox2.Checked = False Then
                ' Re-checking raises CheckedChanged again, which takes the Else branch and leaves
                ' the date picker enabled.
                CheckBox1.Checked = True
            Else
                Me.DateTimePicker1.Enabled = False
            End If
        Else
            Me.DateTimePicker1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Mirror of CheckBox1_CheckedChanged for the fee-type filter and ComboBox1.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = False Then
            If CheckBox1.Checked = False Then
                CheckBox2.Checked = True
            Else
                Me.ComboBox1.Enabled = False
            End If
        Else
            Me.ComboBox1.Enabled = True
        End If
    End Sub

    '初始化 费用类型信息
    Private Sub ShowPayInfoList()
        ' Rebuilds MySuperDataView2 from all FeesType rows, showing a serial from 1, the ID, the
        ' name, the direction and the signed default amount.
        Dim myrs1 As DataSet
        Dim nCOUNT As String, yMoney As String, stSQL As String, nTB As String
        Dim mDeciaml As Decimal

        stSQL = "select [ID], [Name], [Direction], [Money] from  FeesType"
        nTB = "INFO"

        Try
            MySuperDataView2.ClearMydataview()          '清空原有数据

            myrs1 = FIni_DB_Select(stSQL, nTB)
            If myrs1.Tables(nTB).Rows.Count > 0 Then
                Dim i As Integer = 0
                For i = 0 To myrs1.Tables(nTB).Rows.Count - 1
                    nCOUNT = i + 1
                    With MySuperDataView2
                        .addNewRow = 4
                        .setUnitValue_TextBox(0, i) = nCOUNT
                        ' The ID is shown padded to four digits, e.g. 7 becomes "0007".
                        ' Button4_Click and Button5_Click turn it back into 7 with CInt.
                        .setUnitValue_TextBox(1, i) = myrs1.Tables(nTB).Rows(i)(0).ToString.Trim.PadLeft(4, "0"c)
                        .setUnitValue_TextBox(2, i) = myrs1.Tables(nTB).Rows(i)(1).ToString.Trim
                        nCOUNT = myrs1.Tables(nTB).Rows(i)(2).ToString.Trim
                        If CDbl(nCOUNT) = 0 Then
                            .setUnitValue_TextBox(3, i) = "【收入】"
                            .SetCellForeColor(3, i) = Color.Green
                            ' The sign reuses nCOUNT: "+" for income and "-" for expense, and the
                            ' amount is appended to it below.
                            nCOUNT = "+"
                            .SetCellForeColor(4, i) = Color.Green
                        Else
                            .setUnitValue_TextBox(3, i) = "【支出】"
                            .SetCellForeColor(3, i) = Color.Red
                            nCOUNT = "-"
                            .SetCellForeColor(4, i) = Color.Red
                        End If
                        ' A missing default amount is shown as zero with its sign, e.g. "-0.00".
                        If IsDBNull(myrs1.Tables(nTB).Rows(i)(3)) Then
                            nCOUNT = nCOUNT & "0.00"
                        Else
                            yMoney = myrs1.Tables(nTB).Rows(i)(3).ToString.Trim
                            mDeciaml = CDec(yMoney)
                            nCOUNT = nCOUNT & mDeciaml.ToString("F2")
                        End If

                        .setUnitValue_TextBox(4, i) = nCOUNT

                    End With
                Next
            End If
            myrs1.Clear()                           '释放内存
            myrs1.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Opens the fee-type panel and reloads its grid so it shows the current FeesType table.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Panel7.Visible = True
        ShowPayInfoList()

    End Sub

    ''' <summary>
    ''' Closing only hides Panel7, so its position and editor state are kept. PictureBox4_Click does
    ''' the same.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Panel7.Visible = False
    End Sub


    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Panel7.Visible = False
    End Sub

    '增加类型
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        TextBox2.Enabled = True
        TextBox3.Enabled = True
        ComboBox2.Enabled = True
        TextBox2.Text = ""
        TextBox3.Text = ""
        Button1.Enabled = False
        ' Button8 stays enabled in add mode because Button5_Click takes an enabled Button8 to mean
        ' INSERT rather than UPDATE.
        Button8.Enabled = True
        Button5.Enabled = True
        Button4.Enabled = False
    End Sub

    ''' <summary>
    ''' Saves the fee-type editor. It validates the name and amount, maps the combo to a Direction
    ''' code and either inserts or updates FeesType depending on whether Button8 is enabled. It then
    ''' reloads the payment combos and the type grid and returns to browse mode.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click               '保存
        Dim stSQL As String, stTEXT As String
        Dim nDirection As String
        Dim nID As Integer
        Dim stName As String, stMoney As String
        stTEXT = TextBox2.Text.Trim
        ' A rejected name clears the field and returns before any database work, so the editor
        ' stays in its current mode.
        If CheckStr(stTEXT, 10) = False Then
            myMsgBoxInfo(nTop, nLeft, "费用名称 输入错误，不能包含单双引号，不能为空，请重新输入！")
            TextBox2.Text = ""
            Exit Sub
        End If

        stTEXT = TextBox3.Text.Trim
        If StrIsNumeric(stTEXT, 10) = False Then
            myMsgBoxInfo(nTop, nLeft, "费用金额 输入错误，必须为数字，请重新输入！")
            TextBox3.Text = ""
            Exit Sub
        End If
        ' Index 0 ("支出") is stored as Direction 1 and index 1 as Direction 0, matching the 0 =
        ' income, 1 = expense codes read elsewhere in the class.
        If ComboBox2.SelectedIndex = 0 Then
            nDirection = 1
        Else
            nDirection = 0
        End If

        Try
            ' Single quotes are doubled so the name can sit inside a quoted SQL literal.
            stName = Replace(TextBox2.Text.Trim, "'", "''")
            ' CDec parses with the current culture, and the invariant-culture output always uses
            ' "." as decimal separator, e.g. 12,5 typed under a comma culture becomes 12.5 in the
            ' SQL.
            stMoney = CDec(TextBox3.Text.Trim).ToString(System.Globalization.CultureInfo.InvariantCulture)
            If Button8.Enabled = True Then                                      '增加
                stSQL = "insert into FeesType ([Name],[Direction],[Money]) values ('" & stName & "','" & nDirection & "'," & stMoney & ")"
            Else                                                                '修改
                ' In edit mode the grid is disabled (Button1_Click), so the selected row is the
                ' one whose values were loaded into the editor, and column 1 holds its padded ID.
                stTEXT = MySuperDataView2.GetSelectRowsData(1).Trim             '获取ID
                nID = CInt(stTEXT)
                stSQL = "update FeesType set [Name]='" & stName & "',  [Direction]='" & nDirection & "', [Money]=" & stMoney & " where ID=" & nID
            End If
            FIni_DB_Exece(stSQL)

            ' ComboBox1_Ini does not clear these two lists, so they are emptied here first to
            ' avoid duplicate names.
            Me.ComboBox1.Items.Clear()
            Me.ComboBox4.Items.Clear()
            ComboBox1_Ini()                         '费用类型下拉菜单，放在这里处理是因为用到Panel7.visible
            myMsgBoxOK(nTop, nLeft, "添加成功！")
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
        End Try

        ' Reached whether the save succeeded or failed, so the editor always returns to browse
        ' mode with a fresh grid.
        Panel7_ButtonIni()
        '初始化列表、并显示之
        ShowPayInfoList()
    End Sub

    ''' <summary>
    ''' Enters edit mode for the fee type selected in MySuperDataView2. A non-empty name in
    ''' TextBox2, which MySuperDataView2_Click fills, is the only test that a row was selected.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click          '修改
        Dim stTEXT As String
        stTEXT = TextBox2.Text.Trim
        If CheckStr(stTEXT, 10) = False Then
            myMsgBoxInfo(nTop, nLeft, "请先用鼠标选择所要修改的费用类别！")
            Exit Sub
        End If
        TextBox2.Enabled = True
        TextBox3.Enabled = True
        ComboBox2.Enabled = True
        Button1.Enabled = True
        ' Disabling Button8 makes Button5_Click issue an UPDATE, and locking the grid keeps the
        ' selected ID fixed until Save or Cancel.
        Button8.Enabled = False
        Button5.Enabled = True
        Button4.Enabled = False
        MySuperDataView2.Enabled = False
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Panel7_ButtonIni()
    End Sub

    ''' <summary>
    ''' Copies the clicked fee type into the editor. The grid's last row is not treated as data, so
    ''' clicking it only clears the name.
    ''' </summary>
    Private Sub MySuperDataView2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MySuperDataView2.Click
        If MySuperDataView2.GetRowsNumber <= 1 Then Exit Sub
        If MySuperDataView2.GetSelectRowNum = MySuperDataView2.GetRowsNumber - 1 Then       '最后一行，忽略
            TextBox2.Text = ""
            Exit Sub
        End If
        TextBox2.Text = MySuperDataView2.GetSelectRowsData(2).Trim
        ' The leading "+" or "-" added by ShowPayInfoList is removed so the amount passes the
        ' numeric check on save.
        TextBox3.Text = MySuperDataView2.GetSelectRowsData(4).Trim.TrimStart("+"c, "-"c)
        ' "【收入】" maps to index 1 and anything else to index 0, the reverse of the mapping
        ' Button5_Click uses when saving.
        If MySuperDataView2.GetSelectRowsData(3).Trim = "【收入】" Then
            ComboBox2.SelectedIndex = 1
        Else
            ComboBox2.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected fee type by the ID in grid column 1, then resets the editor and reloads
    ''' the grid even if the delete failed.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click          '删除
        If MySuperDataView2.GetSelectRowNum = MySuperDataView2.GetRowsNumber - 1 Then       '最后一行，忽略
            myMsgBoxInfo(nTop, nLeft, "最后一行不能删除，请重新选择~！")
            Exit Sub
        End If
        Dim stSQL As String, stTEXT As String, nID As Integer
        Try
            stTEXT = MySuperDataView2.GetSelectRowsData(1).Trim                         '获取ID
            nID = CInt(stTEXT)
            stSQL = "DELETE FROM FeesType  where ID=" & nID                             '删除
            FIni_DB_Exece(stSQL)
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
        End Try

        Panel7_ButtonIni()
        '初始化列表、并显示之
        ShowPayInfoList()
    End Sub


    ''' <summary>
    ''' Enters add mode for a payment. Button2 stays enabled because Button10_Click takes that to
    ''' mean INSERT, and Edit and Delete are locked.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Button2.Enabled = True                   '增加
        Me.Button9.Enabled = False                   '修改
        Me.Button10.Enabled = True                  '保存
        Me.Button12.Enabled = True                  '取消
        Me.Button13.Enabled = False                  '删除
        Me.ComboBox4.Enabled = True
        Me.Label18.Enabled = True
        Me.TextBox5.Enabled = True
        Me.TextBox6.Enabled = True
        ' When the index actually changes, ComboBox4_SelectedIndexChanged runs and fills the
        ' direction label and default amount for the first type.
        If Me.ComboBox4.Items.Count > 0 Then Me.ComboBox4.SelectedIndex = 0
        Me.TextBox6.Text = ""
        Me.DateTimePicker1.Value = Now
    End Sub

    ''' <summary>
    ''' Enters edit mode for the selected payment, refusing an empty grid or the last, non-data row.
    ''' Any error while querying the grid silently leaves the mode unchanged.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Try
            If MySuperDataView1.GetRowsNumber <= 1 Then             '列表中无数据
                myMsgBoxInfo(nTop, nLeft, "列表中没有数据，无法完成修改命令。")
                Exit Sub
            End If
            If MySuperDataView1.GetRowsNumber - 1 = MySuperDataView1.GetSelectRowNum Then      '最后一行，忽略
                myMsgBoxInfo(nTop, nLeft, "不能选择最后一行修改，请重新选择~！")
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        ' Disabling Button2 makes Button10_Click take the UPDATE path, and locking the grid keeps
        ' GetSelectRowNum pointing at the row whose ID is in myFeesInfo.
        Me.Button2.Enabled = False                   '增加
        Me.Button9.Enabled = True                   '修改
        Me.Button10.Enabled = True                  '保存
        Me.Button12.Enabled = True                  '取消
        Me.Button13.Enabled = False                  '删除
        MySuperDataView1.Enabled = False                  '不可选择
        Me.ComboBox4.Enabled = True
        Me.Label18.Enabled = True
        Me.TextBox5.Enabled = True
        Me.TextBox6.Enabled = True
        '修改时，不必重新初始化
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        panel6ButtonIni()
    End Sub

    ''' <summary>
    ''' Returns the Direction code stored for a fee type name, as text. It returns "1" (expense)
    ''' when the name is not found or the query fails, after showing an error.
    ''' </summary>
    Private Function GetDirection(ByVal p As String) As String          '获取费用类型的方向
        Dim myrs1 As DataSet
        Dim stSQL As String
        Dim nTB As String
        GetDirection = "1"
        stSQL = "select Direction from FeesType where Name='" & Replace(p, "'", "''") & "'"
        nTB = "INFO"
        Try
            myrs1 = FIni_DB_Select(stSQL, nTB)
            If myrs1.Tables(nTB).Rows.Count > 0 Then
                GetDirection = myrs1.Tables(nTB).Rows(0)(0).ToString.Trim
            End If
            myrs1.Clear()
            myrs1.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Returns the stored amount of a Payment record signed by its direction: income is positive
    ''' and expense negative. It returns 0 when the ID is not found or the query fails.
    ''' </summary>
    Private Function GetOldMoney(ByVal p As String) As Decimal
        Dim myrs1 As DataSet
        Dim stSQL As String, nTB As String, str1 As String

        GetOldMoney = 0
        ' p is put into the SQL unquoted, as a numeric ID taken from myFeesInfo.
        stSQL = "select [Money], [Direction] from Payment where ID=" & p
        nTB = "INFO"
        Try
            myrs1 = FIni_DB_Select(stSQL, nTB)
            If myrs1.Tables(nTB).Rows.Count > 0 Then
                str1 = myrs1.Tables(nTB).Rows(0)(0).ToString.Trim
                GetOldMoney = CDec(str1)
                ' An expense (Direction 1) is returned negative, so the box takes back what the entry did.
                If myrs1.Tables(nTB).Rows(0)(1).ToString.Trim = "1" Then GetOldMoney = -GetOldMoney
            End If
            myrs1.Clear()                           '释放内存
            myrs1.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Saves the payment editor. It validates the amount and remark, resolves the type's direction,
    ''' then writes the Payment row and adjusts the MoneyBox balance with two separate statements.
    ''' Afterwards it reloads the month list and the balance label.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim stTEXT As String, stSQL As String, stSQL2 As String
        Dim nAmount As Decimal, myMoneyBox As Decimal
        stTEXT = TextBox5.Text.Trim                 '金额
        If StrIsNumeric(stTEXT, 10) = False Then
            myMsgBoxInfo(nTop, nLeft, "金额输入错误，包含非法字符，请重新输入~！")
            TextBox5.Text = ""
            Exit Sub
        End If

        stTEXT = TextBox6.Text.Trim                 '备注
        If MIni_CheckStr(stTEXT, 10) = False Then
            myMsgBoxInfo(nTop, nLeft, "备注输入错误，包含非法字符或超长，请重新输入~！")
            TextBox6.Text = ""
            Exit Sub
        End If

        ' The direction comes from the FeesType table by name, not from Label18, so it always
        ' follows the type's stored setting.
        stTEXT = GetDirection(ComboBox4.Text.Trim)  '费用类型
        myMoneyBox = GetMoneyBox(nTop, nLeft)                           '钱箱管理
        nAmount = CDec(TextBox5.Text.Trim)
        nAmount = MIni_GetRoundFlg(nAmount)
        ' myMoneyBox becomes the balance after this entry and is stored in the row's MoneyBox
        ' field, e.g. a balance of 500 with a 30 expense stores 470.
        If CDbl(stTEXT) = 0 Then        '0为收入
            myMoneyBox = myMoneyBox + nAmount
        Else                            '1为支出
            myMoneyBox = myMoneyBox - nAmount
        End If

        Try
            ' Button2 is enabled only in add mode (Button2_Click) and disabled in edit mode
            ' (Button9_Click).
            If Button2.Enabled = True Then      '增加
                stSQL = "insert into Payment ([Name],[Direction],[Money],[MoneyBox],[EmployeeName],[Remark],[InTime]) values ('" & _
                        Replace(ComboBox4.Text.Trim, "'", "''") & "','" & stTEXT & "'," & nAmount.ToString("F2") & "," & myMoneyBox.ToString("F2") & ",'" & _
                        Ini_UserName & "','" & Replace(TextBox6.Text.Trim, "'", "''") & "',#" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "#)"
                If CDbl(stTEXT) = 0 Then        '钱箱增加 0为收入
                    ' For a new entry the box simply moves by the amount: up for income, down for
                    ' expense.
                    stSQL2 = "update MoneyBox set [Money]=[Money]+" & nAmount
                Else                            '钱箱减去 1为支出
                    stSQL2 = "update MoneyBox set [Money]=[Money]-" & nAmount
                End If

            Else                                '修改
                '找到以前的记录，列表中保留了记录ID
                Dim nOldMoney As Decimal                                        '以前的金额
                ' The selected grid row index doubles as the index into myFeesInfo, which holds
                ' that row's Payment ID.
                nOldMoney = GetOldMoney(myFeesInfo.Item(MySuperDataView1.GetSelectRowNum))
                stSQL = "update Payment set [Name]='" & Replace(ComboBox4.Text.Trim, "'", "''") & _
                        "',  [Direction]='" & stTEXT & _
                        "', [Money]=" & nAmount.ToString("F2") & _
                        ", [MoneyBox]=" & myMoneyBox.ToString("F2") & _
                        ", [Remark]='" & Replace(TextBox6.Text.Trim, "'", "''") & _
                        "' where ID=" & myFeesInfo(MySuperDataView1.GetSelectRowNum)
                If CDbl(stTEXT) = 0 Then
                    ' For an edit the old entry is backed out with its own direction and the new
                    ' one applied, e.g. income changed from 100 to 120 gives [Money]-(100)+120, a
                    ' net +20, and an expense of 30 changed to an income of 30 [Money]-(-30)+30.
                    stSQL2 = "update MoneyBox set [Money]=[Money]-(" & nOldMoney & ")+" & nAmount
                Else                            '钱箱减去 1为支出
                    stSQL2 = "update MoneyBox set [Money]=[Money]-(" & nOldMoney & ")-" & nAmount
                End If
            End If
            ' The Payment write runs first. If it throws, the MoneyBox update is skipped and only
            ' the error box is shown.
            FIni_DB_Exece(stSQL)
            FIni_DB_Exece(stSQL2)
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
        End Try

        '初始化列表、并显示之
        Payment_month_Ini()
        ' The list reload, browse-mode reset and balance refresh happen whether or not the writes
        ' succeeded.
        panel6ButtonIni()

        stTEXT = GetMoneyBox(nTop, nLeft)
        nAmount = CDec(stTEXT)
        Me.Label9.Text = nAmount.ToString("F2")

        Me.Button2.Enabled = True                   '增加
    End Sub

    ''' <summary>
    ''' Shows the chosen fee type's direction in Label18 and puts its default amount into TextBox5.
    ''' If the name is not found, both stay unchanged.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        Dim myrs1 As DataSet
        Dim stSQL As String, nTB As String
        Dim mDeciaml As Decimal
        stSQL = "select [Direction],[Money] from FeesType where Name='" & Replace(ComboBox4.Text.Trim, "'", "''") & "'"
        nTB = "INFO"
        mDeciaml = 0
        Dim nCOUNT As String = ""
        Try
            myrs1 = FIni_DB_Select(stSQL, nTB)
            If myrs1.Tables(nTB).Rows.Count > 0 Then
                nCOUNT = myrs1.Tables(nTB).Rows(0)(0).ToString.Trim
                ' Only Direction 1 is shown as expense here, while the grid loaders treat any
                ' non-zero value as expense.
                If CDbl(nCOUNT) = 1 Then                                '0为收入    1为支出
                    Me.Label18.Text = "【支出】"
                    Me.Label18.ForeColor = Color.Red
                Else
                    Me.Label18.Text = "【收入】"
                    Me.Label18.ForeColor = Color.Green
                End If

                ' A missing default amount shows as "0.00" instead of leaving the old amount in
                ' the box.
                If IsDBNull(myrs1.Tables(nTB).Rows(0)(1)) Then
                    mDeciaml = 0
                    Me.TextBox5.Text = mDeciaml.ToString("F2")
                Else
                    nCOUNT = myrs1.Tables(nTB).Rows(0)(1).ToString.Trim
                    mDeciaml = CDec(nCOUNT)
                    Me.TextBox5.Text = mDeciaml.ToString("F2")
                End If

            End If
            myrs1.Clear()
            myrs1.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Copies the clicked payment's type name, amount and remark into the editor, skipping an empty
    ''' grid and the last, non-data row.
    ''' </summary>
    Private Sub MySuperDataView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MySuperDataView1.Click
        If MySuperDataView1.GetRowsNumber <= 1 Then Exit Sub
        If MySuperDataView1.GetSelectRowNum = MySuperDataView1.GetRowsNumber - 1 Then       '最后一行，忽略
            Exit Sub
        End If
        With MySuperDataView1
            ComboBox4.Text = .GetSelectRowsData(2).Trim
            ' The amount is set after ComboBox4, so if the name change raises
            ' SelectedIndexChanged, the row's own amount replaces the type's default.
            TextBox5.Text = .GetSelectRowsData(4).Trim
            TextBox6.Text = .GetSelectRowsData(6).Trim
        End With
    End Sub

    ''' <summary>
    ''' Deletes the selected payment and undoes its effect on the MoneyBox balance, then reloads the
    ''' month list and the balance label.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click                      '删除
        Dim myIndex As Integer
        If MySuperDataView1.GetRowsNumber <= 1 Then Exit Sub
        myIndex = MySuperDataView1.GetRowsNumber - 1
        If myIndex = MySuperDataView1.GetSelectRowNum Then Exit Sub       '最后一行
        Dim stSQL As String
        Try
            ' The ID comes from myFeesInfo at the selected row index, so this relies on the grid
            ' not being re-sorted or reloaded since it was filled.
            stSQL = "DELETE FROM Payment where ID=" & myFeesInfo.Item(MySuperDataView1.GetSelectRowNum)       '删除
            FIni_DB_Exece(stSQL)
            '钱箱改变
            If MySuperDataView1.GetSelectRowsData(3) = "【收入】" Then
                stSQL = "update MoneyBox set [Money]=[Money]-" & MySuperDataView1.GetSelectRowsData(4)
            Else
                stSQL = "update MoneyBox set [Money]=[Money]+" & MySuperDataView1.GetSelectRowsData(4)
            End If
            ' The reversal uses the formatted amount text in grid column 4, e.g. deleting an
            ' income of "30.00" subtracts 30.00 and deleting an expense of the same amount adds it
            ' back.
            FIni_DB_Exece(stSQL)
            Payment_month_Ini()                     '初始化日常费用列表
            Dim ymoood As Decimal
            stSQL = GetMoneyBox(nTop, nLeft)
            ymoood = CDec(stSQL)
            Me.Label9.Text = ymoood.ToString("F2")
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' True while PictureBox1 is at its normal size, so each hover grows it once and each leave
    ''' shrinks it once.
    ''' </summary>
    Private PictureBox1_Flg As Boolean = True                           '实现PictureBox1效果的变量

    ''' <summary>
    ''' Undoes the hover growth: the box moves 5 pixels right and down and loses 10 pixels in each
    ''' dimension.
    ''' </summary>
    Private Sub PictureBox1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        With PictureBox1
            If PictureBox1_Flg = False Then
                .Top = PictureBox1.Top + 5
                .Left = PictureBox1.Left + 5
                .Height = PictureBox1.Height - 10
                .Width = PictureBox1.Width - 10
                PictureBox1_Flg = True
            End If
        End With
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        With PictureBox1
            If PictureBox1_Flg = True Then
                ' Grows the box by 5 pixels on every side around its centre, e.g. 64x64 at
                ' (100,50) becomes 74x74 at (95,45). The flag stops repeated MouseMove events from
                ' growing it further.
                .Top = PictureBox1.Top - 5
                .Left = PictureBox1.Left - 5
                .Height = PictureBox1.Height + 10
                .Width = PictureBox1.Width + 10
                PictureBox1_Flg = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Fills MySuperDataView1 and myFeesInfo from any Payment query that returns the same eight
    ''' fields in the same order as Payment_month_Ini's query, with the same cell mapping.
    ''' </summary>
    Private Sub showFeesList(ByVal stSql As String)
        Dim myrs1 As DataSet
        Dim nTB As String, nCOUNT As String
        Dim mDeciaml As Decimal
        nTB = "INFO"
        Try
            MySuperDataView1.ClearMydataview()          '清空原有数据
            myFeesInfo.Clear()
            myrs1 = FIni_DB_Select(stSql, nTB)
            If myrs1.Tables(nTB).Rows.Count > 0 Then
                Dim i As Integer = 0
                For i = 0 To myrs1.Tables(nTB).Rows.Count - 1
                    nCOUNT = i
                    With MySuperDataView1
                        .addNewRow = 8
                        .setUnitValue_TextBox(0, i) = nCOUNT
                        .setUnitValue_TextBox(1, i) = myrs1.Tables(nTB).Rows(i)(0).ToString.Trim
                        .setUnitValue_TextBox(2, i) = myrs1.Tables(nTB).Rows(i)(1).ToString.Trim
                        nCOUNT = myrs1.Tables(nTB).Rows(i)(2).ToString.Trim
                        If CDbl(nCOUNT) = 0 Then
                            .setUnitValue_TextBox(3, i) = "【收入】"
                            .SetCellForeColor(3, i) = Color.Green
                        Else
                            .setUnitValue_TextBox(3, i) = "【支出】"
                            .SetCellForeColor(3, i) = Color.Red
                        End If
                        nCOUNT = myrs1.Tables(nTB).Rows(i)(3).ToString.Trim
                        mDeciaml = CDec(nCOUNT)
                        .setUnitValue_TextBox(4, i) = mDeciaml.ToString("F2")
                        nCOUNT = myrs1.Tables(nTB).Rows(i)(4).ToString.Trim
                        mDeciaml = CDec(nCOUNT)
                        .setUnitValue_TextBox(5, i) = myrs1.Tables(nTB).Rows(i)(5).ToString.Trim
                        .setUnitValue_TextBox(6, i) = myrs1.Tables(nTB).Rows(i)(6).ToString.Trim
                    End With
                    myFeesInfo.Add(myrs1.Tables(nTB).Rows(i)(7).ToString.Trim)
                Next
            End If
            myrs1.Clear()
            myrs1.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Builds a Payment query from the filter checkboxes: the picker's whole month, the ComboBox1
    ''' type name, both, or neither. It then shows the result through showFeesList.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim stSQL As String, stDateBegin As String, stDateEnd As String

        stSQL = "select [InTime],[Name],[Direction],[Money],[MoneyBox],[EmployeeName],[Remark],[ID] from  Payment where "
        ' The range covers the picker's month from day 01 at 00:00:00 to its last day at 23:59:59,
        ' the same pattern Payment_month_Ini uses for the current month.
        stDateBegin = DateTimePicker1.Value.ToString("yyyy-MM-01 00:00:00")
        stDateEnd = DateTimePicker1.Value.ToString("yyyy-MM-") & DateTime.DaysInMonth(Me.DateTimePicker1.Value.Year, DateTimePicker1.Value.Month) & " 23:59:59"
        If CheckBox1.Checked = True Then
            If CheckBox2.Checked = True Then
                stSQL = stSQL & "InTime between #" & stDateBegin & "# and #" & stDateEnd & "# and  Name='" & Replace(Me.ComboBox1.Text.Trim, "'", "''") & "'"
            Else
                stSQL = stSQL & "InTime between #" & stDateBegin & "# and #" & stDateEnd & "#"
            End If
        Else
            If CheckBox2.Checked = True Then
                stSQL = stSQL & "Name='" & Replace(Me.ComboBox1.Text.Trim, "'", "''") & "'"
            Else
                ' With neither filter the query is rebuilt without a WHERE clause, because the
                ' base string above ends in "where".
                stSQL = "select [InTime],[Name],[Direction],[Money],[MoneyBox],[EmployeeName],[Remark],[ID] from  Payment "
            End If
        End If
        showFeesList(stSQL)
    End Sub

    ''' <summary>
    ''' The picture in the fourth summary box is a second way to open the fee-type panel, with the
    ''' same effect as Button3_Click.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Panel7.Visible = True
        ShowPayInfoList()
    End Sub

    ''' <summary>
    ''' Writes the payment grid to an Excel sheet through the WEXCEL helpers: a title named after
    ''' the picker's month, headers in sheet row 2, and the data from sheet row 3 on. It skips the
    ''' export when the grid has no data rows.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Dim nCol As Integer, nRow As Integer, str1 As String
        If MySuperDataView1.GetRowsNumber <= 1 Then Exit Sub
        WEXCEL_Name(1, 7, Me.DateTimePicker1.Value.ToString("yyyy年MM月") & "日常费用明细")
        '标题
        WEXCEL_WriteHead(2, 1, "序号")
        WEXCEL_WriteHead(2, 2, "时间")
        WEXCEL_WriteHead(2, 3, "名称")
        WEXCEL_WriteHead(2, 4, "费用方向")
        WEXCEL_WriteHead(2, 5, "金额")
        WEXCEL_WriteHead(2, 6, "员工名称")
        WEXCEL_WriteHead(2, 7, "备注")
        nCol = 0
        nRow = 1
        str1 = ""
        ' The outer variable nCol walks grid rows and the inner nRow walks the seven grid columns.
        ' Grid row r and column c go to sheet row r+3 and column c+1, and the last grid row is
        ' written too.
        For nCol = 0 To MySuperDataView1.GetRowsNumber - 1
            For nRow = 0 To 6
                ' Empty or DBNull cells are written as an empty string so every sheet cell gets a
                ' value.
                If IsDBNull(MySuperDataView1.setUnitValue_TextBox(nRow, nCol)) Or MySuperDataView1.setUnitValue_TextBox(nRow, nCol) = Nothing Then
                    str1 = ""
                Else
                    str1 = MySuperDataView1.setUnitValue_TextBox(nRow, nCol).ToString.Trim
                End If
                WEXCEL_Write(nCol + 3, nRow + 1, str1)
            Next
        Next
        ' Closes the Excel session once all cells are written.
        WEXCEL_Close()
    End Sub
End Class

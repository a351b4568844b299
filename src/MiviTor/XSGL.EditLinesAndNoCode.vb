' Handles the sales form's row editing, entry of items without a product code, dragging of the
' floating dialog panels and the function-key shortcuts. Three data views share one set of
' helpers, and each helper picks the active view by testing nFlg_A, nFlg_B and nFlg_C in that
' order, acting on the first one that is zero and doing nothing if none is. Panel7 is the edit
' dialog: it is filled from the selected row, kept consistent by TextChanged handlers that derive
' discount, sale price and total from one another, and written back by Button11. Panel9 is the
' no-code dialog: it computes its total in Label42 as the user types, and Button13 appends a row
' built from that total. Dragging works by recording the grab point in mouse_offset on MouseDown
' and reading it on MouseMove.
Partial Public Class XSGL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by the shared MouseDown handler and read by every MouseMove handler, so a drag always
    ''' uses the grab point from the most recent press on any of the seven title panels.
    ''' </summary>
    Dim mouse_offset As Point       '鼠标偏移
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label

    ''' <summary>
    ''' Deletes the selected rows of the active view; when no flag is zero, nothing is deleted.
    ''' </summary>
    Private Sub DelectSelectRow()
        If nFlg_A = 0 Then
            Me.MySuperDataView1.DeleteRows()
        ElseIf nFlg_B = 0 Then
            myDV2.DeleteRows()
        ElseIf nFlg_C = 0 Then
            myDV3.DeleteRows()
        End If
    End Sub
    ''' <summary>
    ''' Refuses to delete when the active view has fewer than two rows, the same guard the F3
    ''' shortcut uses.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Me.GetViewRowsNum() < 2 Then
            Return
        End If
        '删除选中行
        Me.DelectSelectRow()
    End Sub

    ''' <summary>
    ''' Closes the edit dialog without writing anything back to the row.
    ''' </summary>
    Private Sub PictureBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        Panel7.Visible = False
    End Sub

    Private Sub Button10_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Panel7.Visible = False
    End Sub
    'GetSelectData
    Private Function GetSelectData(ByVal n As Integer) As String
        Dim s As String = ""
        If nFlg_A = 0 Then
            s = Me.MySuperDataView1.GetSelectRowsData(n)
        ElseIf nFlg_B = 0 Then
            s = myDV2.GetSelectRowsData(n)
        ElseIf nFlg_C = 0 Then
            s = myDV3.GetSelectRowsData(n)
        End If
        Return s
    End Function
    'GetViewRowsNum
    Private Function GetViewRowsNum() As Integer
        Dim N As Integer = 0
        If nFlg_A = 0 Then
            N = Me.MySuperDataView1.GetRowsNumber
        ElseIf nFlg_B = 0 Then
            N = myDV2.GetRowsNumber
        ElseIf nFlg_C = 0 Then
            N = myDV3.GetRowsNumber
        End If
        Return N
    End Function
    'GetSelectRowsNumA
    Private Function GetSelectRowsNumA() As Integer
        Dim N As Integer = 0
        If nFlg_A = 0 Then
            N = Me.MySuperDataView1.GetSelectRowNum()
        ElseIf nFlg_B = 0 Then
            N = myDV2.GetSelectRowNum()
        ElseIf nFlg_C = 0 Then
            N = myDV3.GetSelectRowNum()
        End If
        Return N

    End Function
    'UpdateViewSelectRows
    Private Sub UpdateViewSelectRows()
        Dim Sn As String
        If Me.GetViewRowsNum() < 2 Then
            Return
        End If
        Label26.Text = GetSelectData(1)     '名称
        Label24.Text = GetSelectData(2)     '商品代码
        Label35.Text = GetSelectData(6)     '现价
        TextBox3.Text = GetSelectData(9)    '数量
        ' Assigning TextBox4 and TextBox5 fires their TextChanged handlers, which recompute the
        ' other box and the total depending on which radio button is checked, before Label31 is
        ' overwritten with the stored total below.
        Sn = GetSelectData(7)               '折扣
        TextBox4.Text = Sn
        TextBox5.Text = GetSelectData(8)    '折后价
        Label31.Text = GetSelectData(11)    '合计
        ' Centres the panel over MySuperDataView1 even when myDV2 or myDV3 is the active view; for
        ' example, a view at Top 50 with Height 400 and a panel of Height 200 gives Top = (400 -
        ' 200) / 2 + 50 = 150.
        With Panel7
            .Top = CInt((Me.MySuperDataView1.Height - Panel7.Height) / 2 + Me.MySuperDataView1.Top)
            .Left = CInt((Me.MySuperDataView1.Width - Panel7.Width) / 2 + Me.MySuperDataView1.Left)
        End With
        Panel7.Visible = True
    End Sub
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        UpdateViewSelectRows()
    End Sub
    ''' <summary>
    ''' Recomputes the row total as sale price times quantity; for example, TextBox5 "12.50" and
    ''' TextBox3 "3" give Label31 "37.50".
    ''' </summary>
    Private Sub UpdateSum()
        Dim n As Integer
        Dim dn As Decimal
        Dim f As Decimal, p As Decimal
        Dim s As String
        s = TextBox3.Text.Trim
        ' Each failed check leaves Label31 unchanged rather than clearing it.
        If s = "" Then
            Return
        End If
        If Not StrIsNumeric(TextBox3.Text.Trim(), 9) Then
            Return
        End If
        s = TextBox3.Text.Trim()
        f = CDec(s)
        n = InStr(s, ".")
        ' Quantity must be at least 1 and must contain no decimal point, so "2.0" is rejected even
        ' though its value is whole.
        If f < 1 Or n <> 0 Then
            Return
        End If
        If Not StrIsNumeric(TextBox5.Text.Trim(), 9) Then
            Return
        End If
        s = TextBox3.Text.Trim()
        n = CInt(s)
        s = TextBox4.Text.Trim()
        Decimal.TryParse(s, dn)
        s = TextBox5.Text.Trim()
        p = CDec(s)
        p = p * n
        Label31.Text = p.ToString("F2")
    End Sub
    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        UpdateSum()
    End Sub
    ''' <summary>
    ''' In discount mode the rate drives the sale price; for example, current price "20.00" in
    ''' Label35 and rate "0.85" give TextBox5 "17.00", and a rate above 1 is ignored.
    ''' </summary>
    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        If RadioButton1.Checked Then
            Dim s As String
            Dim f As Single, p As Decimal
            If Not StrIsNumeric(TextBox4.Text.Trim(), 4) Then
                Return
            End If
            s = TextBox4.Text.Trim()
            f = CSng(s)
            If f > 1 Then
                Return
            End If
            s = Label35.Text.Trim()
            p = CDec(s)
            p = p * f
            ' Writing TextBox5 fires TextBox5_TextChanged, which only acts when RadioButton2 is
            ' checked, so the two handlers do not keep triggering each other while RadioButton1 is
            ' selected.
            TextBox5.Text = p.ToString("F2")
            Call UpdateSum()
        End If
    End Sub
    ''' <summary>
    ''' In price mode the sale price drives the rate: "17.00" against a current price of "20.00"
    ''' gives 17 / 20 = "0.85".
    ''' </summary>
    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged
        If RadioButton2.Checked Then
            Dim s As String
            Dim p As Decimal, d As Decimal
            If Not StrIsNumeric(TextBox5.Text.Trim(), 9) Then
                Return
            End If
            s = TextBox5.Text.Trim
            p = CDec(s)
            s = Label35.Text.Trim
            d = CDec(s)
            ' A zero current price would divide by zero, and a sale price above the current price
            ' would give a rate above 1, so both cases set the rate to 0.
            If d = 0 Then
                p = 0
            ElseIf p > d Then
                p = 0
            Else
                p = p / d
            End If
            ' Writing TextBox4 fires TextBox4_TextChanged, which only acts when RadioButton1 is
            ' checked.
            TextBox4.Text = p.ToString("F2")
            Call UpdateSum()
        End If
    End Sub
    ''' <summary>
    ''' One MouseDown handler serves all seven title panels, so the grab point is stored in a single
    ''' shared field.
    ''' </summary>
    Private Sub Panel16_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel16.MouseDown, Panel18.MouseDown, Panel20.MouseDown, Panel8.MouseDown, Panel10.MouseDown, Panel12.MouseDown, Panel14.MouseDown
        mouse_offset = New Point(e.X, e.Y)
    End Sub
    ''' <summary>
    ''' The new location is the cursor's screen position minus the grab point and fixed 11 and 33
    ''' pixel adjustments, and additionally minus Panel13's Left and Top; the same formula applies
    ''' to Panel18 and Panel16.
    ''' </summary>
    Private Sub Panel20_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel20.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            Dim ptLocation As Point = Control.MousePosition
            With ptLocation
                .Offset(-(mouse_offset.X + 11 + Panel13.Left), -(mouse_offset.Y + 33 + Panel13.Top))
            End With
            Me.Panel19.Location = ptLocation
            Me.Panel19.Refresh()
        End If
    End Sub
    Private Sub Panel18_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel18.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            Dim ptLocation As Point = Control.MousePosition
            With ptLocation
                .Offset(-(mouse_offset.X + 11 + Panel13.Left), -(mouse_offset.Y + 33 + Panel13.Top))
            End With
            Me.Panel17.Location = ptLocation
            Me.Panel17.Refresh()
        End If
    End Sub
    Private Sub Panel16_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel16.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            Dim ptLocation As Point = Control.MousePosition
            With ptLocation
                .Offset(-(mouse_offset.X + 11 + Panel13.Left), -(mouse_offset.Y + 33 + Panel13.Top))
            End With
            Me.Panel15.Location = ptLocation
            Me.Panel15.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Without the Panel13 term, the cursor at screen (500, 300) grabbed at (20, 10) places Panel7
    ''' at (500 - 31, 300 - 43) = (469, 257); Panel10, Panel12 and Panel14 use the same formula.
    ''' </summary>
    Private Sub Panel8_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel8.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            Dim ptLocation As Point = Control.MousePosition
            With ptLocation
                .Offset(-(mouse_offset.X + 11), -(mouse_offset.Y + 33))
            End With
            Me.Panel7.Location = ptLocation
            Me.Panel7.Refresh()
        End If
    End Sub
    Private Sub Panel10_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel10.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            Dim ptLocation As Point = Control.MousePosition
            With ptLocation
                .Offset(-(mouse_offset.X + 11), -(mouse_offset.Y + 33))
            End With
            Me.Panel9.Location = ptLocation
            Me.Panel9.Refresh()
        End If
    End Sub
    Private Sub Panel12_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel12.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            Dim ptLocation As Point = Control.MousePosition
            With ptLocation
                .Offset(-(mouse_offset.X + 11), -(mouse_offset.Y + 33))
            End With
            Me.Panel11.Location = ptLocation
            Me.Panel11.Refresh()
        End If
    End Sub
    Private Sub Panel14_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel14.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            Dim ptLocation As Point = Control.MousePosition
            With ptLocation
                .Offset(-(mouse_offset.X + 11), -(mouse_offset.Y + 33))
            End With
            Me.Panel13.Location = ptLocation
            Me.Panel13.Refresh()
        End If
    End Sub
    Private Function GetSelectViewRow() As Integer
        GetSelectViewRow = 0
        If nFlg_A = 0 Then
            GetSelectViewRow = Me.MySuperDataView1.GetSelectRowNum()
        ElseIf nFlg_B = 0 Then
            GetSelectViewRow = myDV2.GetSelectRowNum()
        ElseIf nFlg_C = 0 Then
            GetSelectViewRow = myDV3.GetSelectRowNum()
        End If
    End Function
    'SetSelectViewRow
    Private Sub SetSelectViewRow(ByVal n As Integer)
        Dim s As String
        Dim m As Integer
        Dim s0 As Single
        Dim t As Decimal, p As Decimal
        s = TextBox3.Text.Trim()
        m = CInt(s)
        s = TextBox4.Text.Trim()
        s0 = CSng(s)
        s = TextBox5.Text.Trim
        t = CDec(s)
        s = Label31.Text.Trim
        p = CDec(s)
        If nFlg_A = 0 Then
            Me.MySuperDataView1.setUnitValue_TextBox(9, n) = CStr(m)
            ' The discount goes through Single, so "0.850" is stored as "0.85".
            Me.MySuperDataView1.setUnitValue_TextBox(7, n) = CStr(s0)
            Me.MySuperDataView1.setUnitValue_TextBox(8, n) = CStr(t)
            Me.MySuperDataView1.setUnitValue_TextBox(11, n) = CStr(p)
        ElseIf nFlg_B = 0 Then
            myDV2.setUnitValue_TextBox(9, n) = CStr(m)
            myDV2.setUnitValue_TextBox(7, n) = CStr(s0)
            myDV2.setUnitValue_TextBox(8, n) = CStr(t)
            myDV2.setUnitValue_TextBox(11, n) = CStr(p)
        ElseIf nFlg_C = 0 Then
            myDV3.setUnitValue_TextBox(9, n) = CStr(m)
            myDV3.setUnitValue_TextBox(7, n) = CStr(s0)
            myDV3.setUnitValue_TextBox(8, n) = CStr(t)
            myDV3.setUnitValue_TextBox(11, n) = CStr(p)
        End If
    End Sub
    ''' <summary>
    ''' Validates quantity, discount and sale price in that order, clearing the offending box and
    ''' stopping at the first failure, then saves the row and refreshes the summary labels.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim n As Integer, m As Integer, k As Integer
        Dim dn As Decimal, s0 As Single
        Dim s As String, f As Decimal
        If Not StrIsNumeric(TextBox3.Text.Trim(), 9) Then
            myMsgBoxInfo(nTop, nLeft, "数量输入错误，输入必须是大于0的整数。")
            TextBox3.Text = ""
            Return
        End If
        s = TextBox3.Text.Trim()
        s0 = CSng(s)
        m = InStr(s, ".")
        ' Quantity must be 1 or more with no decimal point.
        If s0 < 1 Or m <> 0 Then
            myMsgBoxInfo(nTop, nLeft, "数量输入错误，输入必须是大于0的整数。")
            TextBox3.Text = ""
            Return
        End If
        If Not StrIsNumeric(TextBox4.Text.Trim(), 4) Then
            myMsgBoxInfo(nTop, nLeft, "折扣输入错误，输入必须是小于大于0的小数。")
            TextBox4.Text = ""
            Return
        End If
        s = TextBox4.Text.Trim()
        s0 = CSng(s)
        ' Only an upper bound of 1 is checked for the discount at this point.
        If s0 > 1 Then
            myMsgBoxInfo(nTop, nLeft, "折扣输入错误，输入必须是小于大于0的小数。")
            TextBox4.Text = ""
            Return
        End If
        If Not StrIsNumeric(TextBox5.Text.Trim(), 9) Then
            myMsgBoxInfo(nTop, nLeft, "售价输入错误，输入必须是大于0的数。")
            TextBox5.Text = ""
            Return
        End If
        s = TextBox5.Text.Trim()
        s0 = CSng(s)
        ' A sale price of 0 passes; only negative values are refused.
        If s0 < 0 Then
            myMsgBoxInfo(nTop, nLeft, "售价输入错误，输入必须是大于0的数。")
            TextBox5.Text = ""
            Return
        End If
        ' The row index is read at save time, so it is whichever row is selected when OK is
        ' pressed.
        n = GetSelectViewRow()
        Call SetSelectViewRow(n)
        Panel7.Visible = False
        ' Recomputes the amount due and the quantity and original-price summary from the view
        ' after the edited row has been written.
        dn = GetSellPrice()
        Label9.Text = dn.ToString("F2")
        k = GetSellNum()
        f = GetOldSellPrice()
        Label10.Text = "数量" & k & "个 原价" & f & "元"
        Call myMsgBoxOK(nTop, nLeft, Label24.Text & "商品销售信息修改成功。")
    End Sub
    ''' <summary>
    ''' Discount mode: only the discount box is editable, so changes flow through
    ''' TextBox4_TextChanged into the sale price.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        TextBox4.ReadOnly = False
        TextBox5.ReadOnly = True
    End Sub
    ''' <summary>
    ''' Price mode: only the sale-price box is editable, so changes flow through
    ''' TextBox5_TextChanged into the discount.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        TextBox4.ReadOnly = True
        TextBox5.ReadOnly = False
    End Sub
    ''' <summary>
    ''' Opens the no-code dialog with quantity 1 and price and total at 0.00; setting TextBox6 and
    ''' TextBox7 also fires TextBox7_TextChanged, which recomputes Label42.
    ''' </summary>
    Private Sub NoCodeSell()
        Label39.Text = "无码商品"
        TextBox6.Text = CStr(1)
        TextBox7.Text = CStr("0.00")
        Label42.Text = CStr("0.00")
        Panel9.Visible = True
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        NoCodeSell()
    End Sub

    ''' <summary>
    ''' Closing the dialog by the picture box or Button12 discards the entered quantity and price.
    ''' </summary>
    Private Sub PictureBox12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        Panel9.Visible = False
        TextBox6.Text = ""
        TextBox7.Text = ""
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Panel9.Visible = False
        TextBox6.Text = ""
        TextBox7.Text = ""
    End Sub
    ''' <summary>
    ''' Appends a no-code row to MySuperDataView1: the row index is the row count minus one taken
    ''' before addNewRow, so a view with 3 rows fills row 2 and numbers it "3" in column 0.
    ''' </summary>
    Private Sub NoCodeInsertToViewOne()
        Dim n As Integer = CInt(MySuperDataView1.GetRowsNumber() - 1)
        Dim dn As Decimal, df As Decimal, dAllPrice As Decimal
        Dim dJian As Decimal, s As String, ns As Integer
        With Me.MySuperDataView1
            .addNewRow = 13
            .setUnitValue_TextBox(0, n) = CStr(n + 1)
            .setUnitValue_TextBox(1, n) = "无码商品"
            .setUnitValue_TextBox(2, n) = "无码商品"
            ' Columns 3 to 7 get fixed zero placeholders because there is no catalogue entry to
            ' take them from.
            .setUnitValue_TextBox(3, n) = "0"
            .setUnitValue_TextBox(4, n) = "0"
            .setUnitValue_TextBox(5, n) = "0"
            .setUnitValue_TextBox(6, n) = "0.00"
            .setUnitValue_TextBox(7, n) = "0.00"
            '售价
            s = TextBox7.Text.Trim
            dn = CDec(s)
            .setUnitValue_TextBox(8, n) = dn.ToString("F2")
            dJian = dn
            '数量
            s = TextBox6.Text.Trim
            ns = CInt(s)
            .setUnitValue_TextBox(9, n) = CStr(ns)
            .setUnitValue_TextBox(10, n) = Ini_UserName
            '合计
            s = Label42.Text.Trim
            ' The total comes from Label42 as TextBox7_TextChanged last computed it from TextBox6
            ' and TextBox7.
            df = CDec(s)
            .setUnitValue_TextBox(11, n) = df.ToString("F2")
            'Bz
            .setUnitValue_TextBox(12, n) = ""
            'Mark
            .setUnitValue_TextBox(13, n) = "●"
            ' Column 13 is marked with an orange dot to set no-code rows apart.
            .SetCellForeColor(13, n) = Color.FromArgb(255, 77, 0)
        End With
        ' When the customer-display flag converts to 0, the unit price is sent through the Com_
        ' routines, with the port opened and closed around that single write.
        If CDbl(Ini_CustomerMonitor_Flg) = 0 Then
            ComOpen(Ini_CustomerMonitor_Name, Ini_CustomerMonitor_BTL)
            Com_Write(dJian)
            Com_DanJian_Light()
            ComClose()
        End If
        '实收金额
        dn = GetSellPrice()
        Label9.Text = dn.ToString("F2")
        '数量
        Dim m As Integer
        m = GetSellNum()
        df = GetOldSellPrice()
        Label10.Text = "数量" & m & "个 原价" & df & "元"
        '清空
        TextBox6.Text = ""
        TextBox7.Text = ""
    End Sub
    ''' <summary>
    ''' Same row layout as NoCodeInsertToViewOne, but for myDV2.
    ''' </summary>
    Private Sub NoCodeInsertToViewTwo()
        Dim n As Integer = CInt(myDV2.GetRowsNumber() - 1)
        Dim dn As Decimal, df As Decimal, dAllPrice As Decimal
        Dim dJian As Decimal, s As String, ns As Integer
        With myDV2
            .addNewRow = 13
            .setUnitValue_TextBox(0, n) = CStr(n + 1)
            .setUnitValue_TextBox(1, n) = "无码商品"
            .setUnitValue_TextBox(2, n) = "无码商品"
            .setUnitValue_TextBox(3, n) = "0"
            .setUnitValue_TextBox(4, n) = "0"
            .setUnitValue_TextBox(5, n) = "0"
            .setUnitValue_TextBox(6, n) = "0.00"
            .setUnitValue_TextBox(7, n) = "0.00"
            '售价
            s = TextBox7.Text.Trim
            dn = CDec(s)
            .setUnitValue_TextBox(8, n) = dn.ToString("F2")
            dJian = dn
            '数量
            s = TextBox6.Text.Trim
            ns = CInt(s)
            .setUnitValue_TextBox(9, n) = CStr(ns)
            .setUnitValue_TextBox(10, n) = Ini_UserName
            '合计
            s = Label42.Text.Trim
            df = CDec(s)
            .setUnitValue_TextBox(11, n) = df.ToString("F2")
            'Bz
            .setUnitValue_TextBox(12, n) = ""
            'Mark
            .setUnitValue_TextBox(13, n) = "●"
            .SetCellForeColor(13, n) = Color.FromArgb(255, 77, 0)
        End With
        If CDbl(Ini_CustomerMonitor_Flg) = 0 Then
            ComOpen(Ini_CustomerMonitor_Name, Ini_CustomerMonitor_BTL)
            Com_Write(dJian)
            Com_DanJian_Light()
            ComClose()
        End If
        '实收金额
        dn = GetSellPrice()
        Label9.Text = dn.ToString("F2")
        '数量
        Dim m As Integer
        m = GetSellNum()
        df = GetOldSellPrice()
        Label10.Text = "数量" & m & "个 原价" & df & "元"

    End Sub
    ''' <summary>
    ''' Same row layout as NoCodeInsertToViewOne, but for myDV3.
    ''' </summary>
    Private Sub NoCodeInsertToViewThree()
        Dim n As Integer = CInt(myDV3.GetRowsNumber() - 1)
        Dim dn As Decimal, df As Decimal, dAllPrice As Decimal
        Dim dJian As Decimal, s As String, ns As Integer
        With myDV3
            .addNewRow = 13
            .setUnitValue_TextBox(0, n) = CStr(n + 1)
            .setUnitValue_TextBox(1, n) = "无码商品"
            .setUnitValue_TextBox(2, n) = "无码商品"
            .setUnitValue_TextBox(3, n) = "0"
            .setUnitValue_TextBox(4, n) = "0"
            .setUnitValue_TextBox(5, n) = "0"
            .setUnitValue_TextBox(6, n) = "0.00"
            .setUnitValue_TextBox(7, n) = "0.00"
            '售价
            s = TextBox7.Text.Trim
            dn = CDec(s)
            .setUnitValue_TextBox(8, n) = dn.ToString("F2")
            dJian = dn
            '数量
            s = TextBox6.Text.Trim
            ns = CInt(s)
            .setUnitValue_TextBox(9, n) = CStr(ns)
            .setUnitValue_TextBox(10, n) = Ini_UserName
            '合计
            s = Label42.Text.Trim
            df = CDec(s)
            .setUnitValue_TextBox(11, n) = df.ToString("F2")
            'Bz
            .setUnitValue_TextBox(12, n) = ""
            'Mark
            .setUnitValue_TextBox(13, n) = "●"
            .SetCellForeColor(13, n) = Color.FromArgb(255, 77, 0)
        End With
        If CDbl(Ini_CustomerMonitor_Flg) = 0 Then
            ComOpen(Ini_CustomerMonitor_Name, Ini_CustomerMonitor_BTL)
            Com_Write(dJian)
            Com_DanJian_Light()
            ComClose()
        End If
        '实收金额
        dn = GetSellPrice()
        Label9.Text = dn.ToString("F2")
        '数量
        Dim m As Integer
        m = GetSellNum()
        df = GetOldSellPrice()
        Label10.Text = "数量" & m & "个 原价" & df & "元"
    End Sub
    ''' <summary>
    ''' Routes the no-code insert to the active view using the same flag order as the other helpers.
    ''' </summary>
    Public Sub NoCodeInsertToView()
        If nFlg_A = 0 Then
            NoCodeInsertToViewOne()
        ElseIf nFlg_B = 0 Then
            NoCodeInsertToViewTwo()
        ElseIf nFlg_C = 0 Then
            '无码商品
            NoCodeInsertToViewThree()
        End If
    End Sub
    ''' <summary>
    ''' Validates the no-code quantity as a whole number and the price as numeric; on failure it
    ''' resets the offending box to 1 and keeps the dialog open.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim s As String, n As Integer, d As Decimal
        s = TextBox6.Text.Trim
        If Not StrIsNumeric(s, 10) Then
            myMsgBoxInfo(nTop, nLeft, Label24.Text & "销售数量必须是数字，请重试。")
            TextBox6.Text = CStr(1)
            Return
        End If
        d = CDec(s)
        ' MIni_CheckInteger decides whether the decimal quantity counts as an integer; the later
        ' CInt calls in the insert depend on it.
        If Not MIni_CheckInteger(d) Then
            myMsgBoxInfo(nTop, nLeft, Label24.Text & "销售数量必须是正整数，请重试。")
            TextBox6.Text = CStr(1)
            Return
        End If

        s = TextBox7.Text.Trim
        If Not StrIsNumeric(s, 10) Then
            myMsgBoxInfo(nTop, nLeft, Label24.Text & "售价必须是数字，请重试。")
            TextBox7.Text = CStr(1)
            Return
        End If
        ' Label42 must already hold the total for the current boxes, since the insert copies it
        ' into column 11.
        NoCodeInsertToView()
        Panel9.Visible = False
        TextBox6.Text = ""
        TextBox7.Text = ""
    End Sub
    ''' <summary>
    ''' The total is recomputed whenever the price or the quantity box changes.
    ''' Example: 3.50 × 4 = 14.00. If either box is invalid, Label42 keeps its previous value.
    ''' </summary>
    Private Sub TextBox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged, TextBox6.TextChanged
        Dim n As Integer, dn As Decimal
        Dim s As String
        '数量
        s = TextBox6.Text.Trim
        If Not StrIsNumeric(s, 10) Then
            Return
        End If
        Dim d As Decimal
        d = CDec(s)
        If Not MIni_CheckInteger(d) Then
            Return
        End If
        ' Runs after the integer check, so CInt does not round a fractional quantity.
        n = CInt(s)
        '售价
        s = TextBox7.Text.Trim
        If Not StrIsNumeric(s, 10) Then
            Return
        End If
        dn = CDec(s)
        dn = dn * n
        Label42.Text = dn.ToString("F2")
    End Sub
    ''' <summary>
    ''' Button5 opens Panel11, and Button15 and PictureBox13 close it; F10 toggles the same panel.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Panel11.Visible = True
    End Sub
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Panel11.Visible = False
    End Sub
    Private Sub PictureBox13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        Panel11.Visible = False
    End Sub
    Private Sub SetCellForeColorOne(ByVal x As Integer, ByVal y As Integer, ByVal c As Color)
        Me.MySuperDataView1.SetCellForeColor(x, y) = c
    End Sub
    Private Sub SetCellForeColorTwo(ByVal x As Integer, ByVal y As Integer, ByVal c As Color)
        myDV2.SetCellForeColor(x, y) = c
    End Sub
    Private Sub SetCellForeColorThree(ByVal x As Integer, ByVal y As Integer, ByVal c As Color)
        myDV3.SetCellForeColor(x, y) = c
    End Sub
    ''' <summary>
    ''' Colours cell (x, y) of the active view; x is passed first, as the column, matching the
    ''' column-first order of setUnitValue_TextBox.
    ''' </summary>
    Private Sub SetCellForeColor(ByVal x As Integer, ByVal y As Integer, ByVal c As Color)
        If nFlg_A = 0 Then
            SetCellForeColorOne(x, y, c)
        ElseIf nFlg_B = 0 Then
            SetCellForeColorTwo(x, y, c)
        ElseIf nFlg_C = 0 Then
            SetCellForeColorThree(x, y, c)
        End If
    End Sub
    ''' <summary>
    ''' KeyData includes modifier keys, so only unmodified function keys match these cases.
    ''' </summary>
    Private Sub XSGL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case (e.KeyData)
            Case Keys.F2
                ' F2, F3 and F4 all need at least two rows, the same guard as the buttons.
                If Me.GetViewRowsNum() < 2 Then
                    Return
                End If
                '修改选中行
                Me.UpdateViewSelectRows()
            Case Keys.F3
                If Me.GetViewRowsNum() < 2 Then
                    Return
                End If
                '删除选中行
                Me.DelectSelectRow()
            Case Keys.F4
                If Me.GetViewRowsNum() < 2 Then
                    Return
                End If
                '清空所有行
                Me.ClearViewALl()
            Case Keys.F10
                ' F10 toggles Panel11 open or closed.
                If Panel11.Visible = True Then
                    Panel11.Visible = False
                Else
                    Panel11.Visible = True
                End If
            Case Keys.F6 '无码商品销售
                NoCodeSell()
            Case Keys.F8 '折扣设置
                SetSellGift()
            Case Keys.F7 '销售退货
                ' Returns require Ini_UserRight(25) to be "1"; without it a message is shown and
                ' no dialog opens.
                If Ini_UserRight(25) = "1" Then
                    ' Centres the dialog on this form; for example, Left 100, Width 1000 and
                    ' dialog Width 400 give 100 + 500 - 200 = 400. These locals shadow any nLeft
                    ' and nTop of wider scope within this case.
                    Dim nLeft As Single = CSng(Me.Width / 2 + Me.Left - XSGL_TGGL.Width / 2)
                    Dim nTop As Single = CSng(Me.Height / 2 + Me.Top - XSGL_TGGL.Height / 2)
                    XSGL_TGGL.XSGL_TGGL_Ini(CInt(nLeft), CInt(nTop))
                    ' The dialog opens as an MDI child of Main.
                    XSGL_TGGL.MdiParent = Main
                    XSGL_TGGL.Show()
                Else
                    myMsgBoxInfo(0, 0, "您没有销售退货权限，如需要此权限请联系超级管理员开通。")
                End If
            Case Keys.F9 '特价设置
                SetBargainPrice()
            Case Keys.F5 '结算主程序
                SellFunction()
        End Select
    End Sub
End Class

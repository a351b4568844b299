' Runs an order-goods screen on a Windows Forms form. It loads pending orders into the
' MySuperDataView1 grid and keeps two parallel lists holding each row's order ID and member ID. It
' builds three pop-up panels (Panel4, Panel5, Panel8), each framed with 3D border labels, placed
' against the grid and left hidden. It also lets the user drag those panels, and Panel10, by a
' header panel inside each one. The drag depends on mouse_offset, which the shared MouseDown
' handler sets and which every MouseMove handler reads, so a press must come before any move.
Partial Class XSDH
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents Label134 As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents Label138 As System.Windows.Forms.Label
    Friend WithEvents Label140 As System.Windows.Forms.Label
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents Label141 As System.Windows.Forms.Label
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents Label136 As System.Windows.Forms.Label
    Friend WithEvents Button13 As System.Windows.Forms.Button
    ''' <summary>
    ''' Cursor position inside the pressed header panel, taken from MouseDown. One field serves all
    ''' four drag handlers because only one panel is dragged at a time.
    ''' </summary>
    Dim mouse_offset As Point

    ''' <summary>
    ''' Dragging Panel6 moves Panel4. The screen cursor position is shifted back by the grab point
    ''' plus fixed amounts of 11 and 33. For example, a cursor at (500,400) with a grab at (20,10)
    ''' puts Panel4 at (469,357).
    ''' </summary>
    Private Sub Panel6_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel6.MouseMove
        ' Only a lone left or right button drags. e.Button holds flags, so with both buttons
        ' pressed it equals neither value, and the panel stays put. With no button pressed, the
        ' handler does nothing.
        If (e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right) Then
            Dim point = MousePosition
            point.Offset(-(mouse_offset.X + 11), -(mouse_offset.Y + 33))
            Me.Panel4.Location = point
            ' Repaints at once so the panel redraws smoothly while the mouse moves.
            Me.Panel4.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Same drag logic as Panel6, but here the Panel7 header moves Panel5.
    ''' </summary>
    Private Sub Panel7_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel7.MouseMove
        If (e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right) Then
            Dim point = MousePosition
            point.Offset(-(mouse_offset.X + 11), -(mouse_offset.Y + 33))
            Me.Panel5.Location = point
            Me.Panel5.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Frames Panel4 with four Fixed3D labels (left, right, top, bottom), each 2 pixels thick,
    ''' sized from the panel's current size. It then places the panel and hides it, so Panel4 must
    ''' already have its final size when this runs.
    ''' </summary>
    Private Sub OrderMiniFormIni()
        Dim lbl_A, lbl_B As Label

        Dim OrderMiniFormlbl_L As New Label
        Dim OrderMiniFormlbl_R As New Label
        lbl_A = New Label
        lbl_B = New Label

        With OrderMiniFormlbl_L
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Me.Panel4.Height
        End With
        With OrderMiniFormlbl_R
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            ' The right edge sits 2 pixels in from the panel width. Only its height is set here.
            .Left = Me.Panel4.Width - 2
            .Height = Me.Panel4.Height
        End With
        With lbl_A
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = Me.Panel4.Width
            .Height = 2
        End With
        With lbl_B
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = Me.Panel4.Height - 2
            .Left = 0
            .Width = Me.Panel4.Width
            .Height = 2
        End With

        With Panel4
            ' Vertical position is half of (form height + Label21 height + grid height - panel
            ' height). For example, (600 + 30 + 400 - 200) / 2 puts Top at 415. "/" yields a
            ' Double that is converted to the Integer Top.
            .Top = (Me.Height + Label21.Height + MySuperDataView1.Height - Panel4.Height) / 2
            ' Centres the panel across the grid width. For example, a grid 800 wide and a panel
            ' 300 wide give Left 250.
            .Left = (MySuperDataView1.Width - Panel4.Width) / 2
            .Controls.Add(OrderMiniFormlbl_L)
            .Controls.Add(OrderMiniFormlbl_R)
            .Controls.Add(lbl_A)
            .Controls.Add(lbl_B)
            ' Starts hidden. This routine only builds the frame and sets the position.
            .Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Fills the grid with every order whose State is '0'. Grid row i and entry i of
    ''' OrderGoodsIDList and MemberIDList describe the same order.
    ''' </summary>
    Private Sub OrderGoodsViewList_Ini()
        Dim orderKSGoodsTabla As DataSet
        ' Fields are read by position, so the column order here must match the Item indexes below.
        ' Index 10 (State) is not copied, and indexes 11 and 12 feed the ID lists.
        Dim str_Command As String = "select [GoodID], [GoodName], [Describe], [OrderNumber], [OrderPrice], [memberName], [Tel], [EmployeeName], [OrderDate], [EndDate], [State], [OrderGoodsID],[memberID]  from OrderGoods  where State='0'"
        Dim orderKSGoodsTableName As String = "INFO"
        Dim i As Integer
        Dim num As String
        Try
            '开始遍历表
            orderKSGoodsTabla = FIni_DB_Select(str_Command, orderKSGoodsTableName)
            ' With zero matching rows, the grid and both ID lists keep their previous contents
            ' instead of being emptied.
            If orderKSGoodsTabla.Tables(orderKSGoodsTableName).Rows.Count > 0 Then
                MySuperDataView1.ClearMydataview()
                OrderGoodsIDList.Clear()
                MemberIDList.Clear()
                ' The grid and lists are cleared together before refilling, which keeps the
                ' row-to-ID pairing aligned.
                For i = 0 To orderKSGoodsTabla.Tables(orderKSGoodsTableName).Rows.Count - 1
                    ' Column 0 holds a 1-based row number, converted to a string.
                    num = i + 1
                    With MySuperDataView1
                        ' Set once per row before that row's cells are written. The value 12
                        ' matches the twelve cells, 0 to 11, filled below.
                        .addNewRow = 12
                        .setUnitValue_TextBox(0, i) = num
                        .setUnitValue_TextBox(1, i) = orderKSGoodsTabla.Tables(orderKSGoodsTableName).Rows(i).Item(0).ToString.Trim
                        .setUnitValue_TextBox(2, i) = orderKSGoodsTabla.Tables(orderKSGoodsTableName).Rows(i).Item(1).ToString.Trim
                        .setUnitValue_TextBox(3, i) = orderKSGoodsTabla.Tables(orderKSGoodsTableName).Rows(i).Item(2).ToString.Trim
                        .setUnitValue_TextBox(4, i) = orderKSGoodsTabla.Tables(orderKSGoodsTableName).Rows(i).Item(3).ToString.Trim
                        .setUnitValue_TextBox(5, i) = orderKSGoodsTabla.Tables(orderKSGoodsTableName).Rows(i).Item(4).ToString.Trim
                        .setUnitValue_TextBox(6, i) = orderKSGoodsTabla.Tables(orderKSGoodsTableName).Rows(i).Item(5).ToString.Trim
                        .setUnitValue_TextBox(7, i) = orderKSGoodsTabla.Tables(orderKSGoodsTableName).Rows(i).Item(6).ToString.Trim
                        .setUnitValue_TextBox(8, i) = orderKSGoodsTabla.Tables(orderKSGoodsTableName).Rows(i).Item(7).ToString.Trim
                        .setUnitValue_TextBox(9, i) = orderKSGoodsTabla.Tables(orderKSGoodsTableName).Rows(i).Item(8).ToString.Trim
                        .setUnitValue_TextBox(10, i) = orderKSGoodsTabla.Tables(orderKSGoodsTableName).Rows(i).Item(9).ToString.Trim
                        ' Every loaded order shows the fixed status text "等待" (waiting), because
                        ' the query selects only State '0'.
                        .setUnitValue_TextBox(11, i) = "等待"
                    End With
                    ' Each list Add runs once per grid row, in the same order, so looking up an ID
                    ' by grid row index returns the matching order.
                    OrderGoodsIDList.Add(orderKSGoodsTabla.Tables(orderKSGoodsTableName).Rows(i).Item(11).ToString.Trim)
                    MemberIDList.Add(orderKSGoodsTabla.Tables(orderKSGoodsTableName).Rows(i).Item(12).ToString.Trim)
                Next i
            End If
            ' Releases the DataSet only on success. If an exception is thrown, this step is
            ' skipped.
            orderKSGoodsTabla.Clear()
            orderKSGoodsTabla.Dispose()
        Catch err As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Clears ComboBox2 first so repeated calls do not duplicate the four filter choices: all
    ''' unprocessed, unprocessed, sold and cancelled orders.
    ''' </summary>
    Private Sub ShowStateIni()
        Me.ComboBox2.Items.Clear()
        With Me.ComboBox2
            .Items.Add("显示全部未处理订单记录")
            .Items.Add("显示未处理订单记录")
            .Items.Add("显示已销售订单记录")
            .Items.Add("显示已退定订单记录")
            ' Selects the first choice. Setting SelectedIndex raises the control's
            ' SelectedIndexChanged event.
            .SelectedIndex = 0
        End With
    End Sub

#Region "撤消定单商品小菜单"

    ''' <summary>
    ''' Same border-and-centre setup as OrderMiniFormIni, applied to Panel5. Panel5's size must be
    ''' final before the call.
    ''' </summary>
    Private Sub CancelOrderGoodsForm_Ini()
        Dim lbl_A, lbl_B As Label

        Dim CancelOrderGoodsFormlbl_L As New Label
        Dim CancelOrderGoodsFormlbl_R As New Label
        lbl_A = New Label
        lbl_B = New Label

        With CancelOrderGoodsFormlbl_L
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Me.Panel5.Height
        End With
        With CancelOrderGoodsFormlbl_R
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = Me.Panel5.Width - 2
            .Height = Me.Panel5.Height
        End With
        With lbl_A
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = Me.Panel5.Width
            .Height = 2
        End With
        With lbl_B
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = Me.Panel5.Height - 2
            .Left = 0
            .Width = Me.Panel5.Width
            .Height = 2
        End With

        With Panel5
            ' Uses the same centring formula as Panel4, so equal-sized panels open at the same
            ' spot.
            .Top = (Me.Height + Label21.Height + MySuperDataView1.Height - Panel5.Height) / 2
            .Left = (MySuperDataView1.Width - Panel5.Width) / 2
            .Controls.Add(CancelOrderGoodsFormlbl_L)
            .Controls.Add(CancelOrderGoodsFormlbl_R)
            .Controls.Add(lbl_A)
            .Controls.Add(lbl_B)
            .Visible = False
        End With
    End Sub
#End Region

    'Panel9 MouseMove
    Private Sub Panel9_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel9.MouseMove
        ' Dragging Panel9 moves Panel8, using the shared grab offset.
        If (e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right) Then
            Dim point = MousePosition
            point.Offset(-(mouse_offset.X + 11), -(mouse_offset.Y + 33))
            Me.Panel8.Location = point
            Me.Panel8.Refresh()
        End If
    End Sub

    'Panel11 MouseMove
    Private Sub Panel11_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel11.MouseMove
        ' Dragging Panel11 moves Panel10. None of the framing routines here sets up Panel10.
        If (e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right) Then
            Dim point = MousePosition
            point.Offset(-(mouse_offset.X + 11), -(mouse_offset.Y + 33))
            Me.Panel10.Location = point
            Me.Panel10.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' One handler records the press point for all four header panels. e.X and e.Y are relative to
    ''' whichever header was pressed, and the MouseMove handlers then subtract that point.
    ''' </summary>
    Private Sub Panel11_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel11.MouseDown, Panel6.MouseDown, Panel7.MouseDown, Panel9.MouseDown
        mouse_offset = New Point(e.X, e.Y)
    End Sub

    ''' <summary>
    ''' Frames, positions and hides Panel8 exactly as the other two setup routines do, using
    ''' Panel8's own size.
    ''' </summary>
    Private Sub GoNoCodeSellFormIni()
        Dim lbl_A, lbl_B As Label

        Dim GoNoCodeSellFormlbl_L As New Label
        Dim GoNoCodeSellFormlbl_R As New Label
        lbl_A = New Label
        lbl_B = New Label

        With GoNoCodeSellFormlbl_L
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Me.Panel8.Height
        End With
        With GoNoCodeSellFormlbl_R
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = Me.Panel8.Width - 2
            .Height = Me.Panel8.Height
        End With
        With lbl_A
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = Me.Panel8.Width
            .Height = 2
        End With
        With lbl_B
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = Me.Panel8.Height - 2
            .Left = 0
            .Width = Me.Panel8.Width
            .Height = 2
        End With

        With Panel8
            ' Same vertical centring as the other panels: half of form, Label21 and grid heights
            ' minus the panel height.
            .Top = (Me.Height + Label21.Height + MySuperDataView1.Height - Panel8.Height) / 2
            .Left = (MySuperDataView1.Width - Panel8.Width) / 2
            .Controls.Add(GoNoCodeSellFormlbl_L)
            .Controls.Add(GoNoCodeSellFormlbl_R)
            .Controls.Add(lbl_A)
            .Controls.Add(lbl_B)
            .Visible = False
        End With
    End Sub

End Class

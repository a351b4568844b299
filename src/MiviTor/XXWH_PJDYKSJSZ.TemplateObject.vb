' Lets the user place and bind the labels of a layout that sits on Panel4, acting on whichever
' control is held in SelectControl. Arrow picture boxes nudge that control by the step in a
' NumericUpDown, clamp it to fixed edges and echo the new position into a text box. Button11 and
' Button2 apply typed coordinates, snapping Y to a 20-pixel row. Button2 also binds a Label to a
' bracketed column name derived from the ComboBox1 text. SelectControl must be set before any of
' these run; PictureBox24 deletes it and resets it to Nothing.
Partial Public Class XXWH_PJDYKSJSZ
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Typed as Object, so Top, Left, Width and Text are resolved at run time; the arrow and
    ''' Button11 handlers accept any control with those members, while Button2 and PictureBox24
    ''' assign it to a Label variable, so there it must be a Label.
    ''' </summary>
    Private SelectControl As Object
    ''' <summary>
    ''' Upper bound for Y: typed Y values above it are rejected, and a downward step is refused once
    ''' Top has reached it.
    ''' </summary>
    Private HeightLimit As Integer
    ''' <summary>
    ''' WithEvents is what lets the Handles clauses below attach these controls' events to their
    ''' handlers.
    ''' </summary>
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox22 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox24 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox25 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel13 As System.Windows.Forms.Panel

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' Both fields are checked as numeric before either is converted, so the CInt calls below
        ' cannot fail on text.
        If StrIsNumeric(Me.TextBox2.Text, 5) = False Then
            myMsgBoxInfo(0, 0, "Y坐标位置输入必须为数字，请重试。")
            Exit Sub
        End If
        If StrIsNumeric(Me.TextBox1.Text, 5) = False Then
            myMsgBoxInfo(0, 0, "X坐标位置输入必须为数字，请重试。")
            Exit Sub
        End If
        Dim MyToIntTopValue As Integer
        MyToIntTopValue = CInt(Me.TextBox1.Text.Trim)
        ' X must lie between 0 and WidthLimit; Y is checked next against 20 and HeightLimit, so a
        ' Y under 20 is refused here even though Button2 accepts 0.
        If MyToIntTopValue > WidthLimit Or MyToIntTopValue < 0 Then
            myMsgBoxInfo(0, 0, "X坐标位置输入超界，请重试。")
            Exit Sub
        End If
        MyToIntTopValue = CInt(Me.TextBox2.Text.Trim)
        If MyToIntTopValue > HeightLimit Or MyToIntTopValue < 20 Then
            myMsgBoxInfo(0, 0, "Y坐标位置输入超界，请重试。")
            Exit Sub
        End If

        SelectControl.text = Me.TextBox3.Text.Trim
        MyToIntTopValue = CInt(Me.TextBox2.Text.Trim)
        ' Integer division snaps Y down to a 20-pixel row, and 3 is added as an offset inside the
        ' row: a typed 57 gives 57 \ 20 = 2, then 2 * 20 + 3 = 43.
        MyToIntTopValue = MyToIntTopValue \ 20
        SelectControl.top = MyToIntTopValue * 20 + 3
        ' The trimmed string is assigned directly; late binding converts it to the integer Left.
        SelectControl.left = Me.TextBox1.Text.Trim

        Panel7.Visible = False
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        ' Toggles the format list: items are added each time it is shown and cleared when it is
        ' hidden, so opening it repeatedly never piles up duplicates.
        If Me.ListBox2.Visible = False Then
            With Me.ListBox2
                ' These are .NET custom date and time format strings, first with separators and
                ' then with Chinese unit characters.
                .Items.Add("yyyy-MM")
                .Items.Add("yyyy-MM-dd")
                .Items.Add("HH:mm:ss")
                .Items.Add("yyyy-MM-dd HH:mm:ss")

                .Items.Add("yyyy年MM月")
                .Items.Add("yyyy年MM月dd日")
                .Items.Add("HH时mm分ss秒")
                .Items.Add("yyyy年MM月dd日 HH时mm分ss秒")
                .Visible = True
            End With
        Else
            Me.ListBox2.Items.Clear()
            Me.ListBox2.Visible = False
        End If
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        ' The chosen format lands in TextBox3, which Button11 writes into the selected control's
        ' Text.
        Me.TextBox3.Text = Me.ListBox2.SelectedItem.ToString()
        Me.ListBox2.Visible = False
    End Sub

    Private Sub PictureBox17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox17.Click
        If SelectControl Is Nothing Then Exit Sub
        ' Moves the control down by the NumericUpDown3 step, stopping at HeightLimit and capping
        ' Top at 1460: with Top 1450 and step 20, 1470 exceeds 1460, so Top becomes 1460.
        If SelectControl.top >= Me.HeightLimit Then
            Exit Sub
        End If
        Dim iV As Integer
        iV = Convert.ToInt32(Me.NumericUpDown3.Value)
        If SelectControl.top < 1460 Then
            If (SelectControl.top + iV) > 1460 Then
                SelectControl.Top = 1460
            Else
                SelectControl.Top = SelectControl.top + iV
            End If
            ' The new Top is echoed into TextBox2 so a following Button11 starts from the current
            ' position.
            Me.TextBox2.Text = SelectControl.top
        End If
    End Sub

    Private Sub PictureBox18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox18.Click
        If SelectControl Is Nothing Then Exit Sub
        If SelectControl.top <= 0 Then
            Exit Sub
        End If
        Dim iV As Integer
        iV = Convert.ToInt32(Me.NumericUpDown3.Value)
        ' Moves up only while Top is above 40, so a control at 40 or less does not move, and the
        ' result never goes below 20: Top 50 with step 40 gives 10, which is raised to 20.
        If SelectControl.top > 40 Then
            If (SelectControl.top - iV) < 20 Then
                SelectControl.top = 20
            Else
                SelectControl.top = SelectControl.top - iV
            End If
            Me.TextBox2.Text = SelectControl.top
        End If
    End Sub

    ''' <summary>
    ''' Button1 and PictureBox23 both only hide Panel10, leaving the selected control as it is.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Panel10.Visible = False
    End Sub

    Private Sub PictureBox23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox23.Click
        Panel10.Visible = False
    End Sub

    Private Sub PictureBox22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox22.Click
        ' Moves left by the NumericUpDown1 step, clamped at 0: Left 5 with step 10 becomes 0
        ' rather than -5.
        If SelectControl.left <= 0 Then
            Exit Sub
        End If
        Dim iV As Integer
        iV = Convert.ToInt32(Me.NumericUpDown1.Value)
        If SelectControl.left < iV Then
            SelectControl.left = 0
        Else
            SelectControl.left = SelectControl.left - iV
        End If
        Me.TextBox5.Text = SelectControl.left
    End Sub

    Private Sub PictureBox21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox21.Click
        ' Moves right while keeping the right edge inside WidthLimit: with WidthLimit 800, Width
        ' 100, Left 690 and step 20, 810 exceeds 800, so Left becomes 700.
        If SelectControl.left >= (Me.WidthLimit - SelectControl.width) Then
            Exit Sub
        End If
        Dim iV As Integer
        iV = Convert.ToInt32(Me.NumericUpDown1.Value)
        If (SelectControl.left + SelectControl.width + iV) > Me.WidthLimit Then
            SelectControl.left = Me.WidthLimit - SelectControl.width
        Else
            SelectControl.left = SelectControl.left + iV
        End If
        Me.TextBox5.Text = SelectControl.left
    End Sub

    Private Sub PictureBox20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox20.Click
        ' Same upward rule as PictureBox18 (move only above 40, floor of 20), but it steps by
        ' NumericUpDown2 and reports into TextBox4, the Y field that Button2 reads.
        If SelectControl.top <= 0 Then
            Exit Sub
        End If
        Dim iV As Integer
        iV = Convert.ToInt32(Me.NumericUpDown2.Value)
        If SelectControl.top > 40 Then
            If (SelectControl.top - iV) < 20 Then
                SelectControl.top = 20
            Else
                SelectControl.top = SelectControl.top - iV
            End If
            Me.TextBox4.Text = SelectControl.top
        End If
    End Sub

    Private Sub PictureBox19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox19.Click
        ' Same downward rule as PictureBox17 (cap of 1460), using NumericUpDown2 and TextBox4.
        If SelectControl.top >= Me.HeightLimit Then
            Exit Sub
        End If
        Dim iV As Integer
        iV = Convert.ToInt32(Me.NumericUpDown2.Value)
        If SelectControl.top < 1460 Then
            If (SelectControl.top + iV) > 1460 Then
                SelectControl.Top = 1460
            Else
                SelectControl.Top = SelectControl.top + iV
            End If
            Me.TextBox4.Text = SelectControl.top
        End If
    End Sub

    Private Sub PictureBox22_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox22.MouseDown
        ' Each press and release loads a new image from the img folder under the startup path,
        ' swapping between two pictures to show a pressed arrow.
        Me.PictureBox22.BackgroundImage = System.Drawing.Bitmap.FromFile(Application.StartupPath & "/img/0782.gif")
    End Sub

    Private Sub PictureBox22_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox22.MouseUp
        Me.PictureBox22.BackgroundImage = System.Drawing.Bitmap.FromFile(Application.StartupPath & "/img/078.gif")
    End Sub

    Private Sub PictureBox21_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox21.MouseDown
        Me.PictureBox21.BackgroundImage = System.Drawing.Bitmap.FromFile(Application.StartupPath & "/img/0772.gif")
    End Sub

    Private Sub PictureBox21_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox21.MouseUp
        Me.PictureBox21.BackgroundImage = System.Drawing.Bitmap.FromFile(Application.StartupPath & "/img/077.gif")
    End Sub

    Private Sub PictureBox20_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox20.MouseDown
        Me.PictureBox20.BackgroundImage = System.Drawing.Bitmap.FromFile(Application.StartupPath & "/img/0782.gif")
    End Sub

    Private Sub PictureBox20_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox20.MouseUp
        Me.PictureBox20.BackgroundImage = System.Drawing.Bitmap.FromFile(Application.StartupPath & "/img/078.gif")
    End Sub

    Private Sub PictureBox19_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox19.MouseDown
        Me.PictureBox19.BackgroundImage = System.Drawing.Bitmap.FromFile(Application.StartupPath & "/img/0772.gif")
    End Sub

    Private Sub PictureBox19_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox19.MouseUp
        Me.PictureBox19.BackgroundImage = System.Drawing.Bitmap.FromFile(Application.StartupPath & "/img/077.gif")
    End Sub

    Private Function GetSelectOrder(ByVal p As String) As String
        ' Returns the bracketed column for the first field name found anywhere in p, testing in
        ' the listed order; for example, "商品名称" gives "[GoodName]". When nothing matches it
        ' returns an empty string.
        Dim SelectOrder As String = ""
        If InStr(p, "员工姓名") > 0 Then
            SelectOrder = "[SalesMan]"
        ElseIf InStr(p, "员工编号") > 0 Then
            SelectOrder = "[SalesID]"
        ElseIf InStr(p, "流水号") > 0 Then
            SelectOrder = "[OrderID]"
        ElseIf InStr(p, "商品编号") > 0 Then
            SelectOrder = "[GoodID]"
        ElseIf InStr(p, "商品名称") > 0 Then
            SelectOrder = "[GoodName]"
        ElseIf InStr(p, "商品颜色") > 0 Then
            SelectOrder = "[GoodColor]"
        ElseIf InStr(p, "商品尺码") > 0 Then
            SelectOrder = "[GoodSize]"
        ElseIf InStr(p, "商品铭牌价") > 0 Then
            SelectOrder = "[OriginalPrice]"
        ElseIf InStr(p, "折扣") > 0 Then
            SelectOrder = "[Discount]"
        ElseIf InStr(p, "此商品销售数量") > 0 Then
            SelectOrder = "[SalesQuantity]"
        ElseIf InStr(p, "商品售价") > 0 Then
            SelectOrder = "[CurrentPrice]"
        ElseIf InStr(p, "此订单售价") > 0 Then
            SelectOrder = "[AllCurrentPrice]"
        ElseIf InStr(p, "此订单铭牌价") > 0 Then
            SelectOrder = "[AllOriginalPrice]"
        ElseIf InStr(p, "此订单优惠金额") > 0 Then
            SelectOrder = "[AllPreferentialAmount]"
        ElseIf InStr(p, "此订单销售数量") > 0 Then
            SelectOrder = "[AllSalesQuantity]"
        ElseIf InStr(p, "此订单付款金额") > 0 Then
            SelectOrder = "[Payment]"
        ElseIf InStr(p, "此订单找零金额") > 0 Then
            SelectOrder = "[Change]"
        ElseIf InStr(p, "会员编号") > 0 Then
            SelectOrder = "[VIPID]"
        ElseIf InStr(p, "会员姓名") > 0 Then
            SelectOrder = "[VIPName]"
        ElseIf InStr(p, "会员积分") > 0 Then
            SelectOrder = "[VIPIntegral]"
        End If
        Return SelectOrder
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Validates Y and then X; unlike Button11, a Y as low as 0 is accepted here.
        If StrIsNumeric(Me.TextBox4.Text, 5) = False Then
            myMsgBoxInfo(0, 0, "Y坐标位置输入必须为数字，请重试。")
            Exit Sub
        End If
        If StrIsNumeric(Me.TextBox5.Text, 5) = False Then
            myMsgBoxInfo(0, 0, "X坐标位置输入必须为数字，请重试。")
            Exit Sub
        End If
        Dim MyToIntTopValue As Integer
        MyToIntTopValue = CInt(Me.TextBox4.Text.Trim)
        If MyToIntTopValue > HeightLimit Or MyToIntTopValue < 0 Then
            myMsgBoxInfo(0, 0, "Y坐标位置输入超界，请重试。")
            Exit Sub
        End If
        MyToIntTopValue = CInt(Me.TextBox5.Text.Trim)
        If MyToIntTopValue > WidthLimit Or MyToIntTopValue < 0 Then
            myMsgBoxInfo(0, 0, "X坐标位置输入超界，请重试。")
            Exit Sub
        End If

        Dim MyLabel As System.Windows.Forms.Label
        ' Assigning SelectControl to a Label variable requires the selected control to be a Label.
        MyLabel = Me.SelectControl

        Dim ConstOrder As String
        ConstOrder = GetSelectOrder(Me.ComboBox1.Text.Trim)

        Dim MyOrderExtrude As String = Me.ComboBox1.Text.Trim
        ' The combo text is passed through MIni_Right and then MIni_Left with the bracket
        ' characters, and the result becomes the label's visible text.
        MyOrderExtrude = MIni_Right(MyOrderExtrude, "[")
        MyOrderExtrude = MIni_Left(MyOrderExtrude, "]")

        Dim MyToIntTopValue2 As Integer
        MyToIntTopValue2 = CInt(Me.TextBox4.Text.Trim)
        MyToIntTopValue2 = MyToIntTopValue2 \ 20
        ' The column is stored in the control's Name: "Label7" bound to "商品名称" becomes
        ' "Label7_[GoodName]". A name that already has "_[" goes through MIni_Left before the new
        ' suffix is added. An unmatched field still appends "_" with an empty column.
        If InStr(MyLabel.Name, "_[") = 0 Then
            MyLabel.Name = MyLabel.Name & "_" & ConstOrder
        Else
            MyLabel.Name = MIni_Left(MyLabel.Name, "_") & "_" & ConstOrder
        End If
        With MyLabel
            ' Uses the same 20-pixel row snap plus 3 as Button11.
            .Top = MyToIntTopValue2 * 20 + 3
            .Left = CInt(Me.TextBox5.Text.Trim)

            ' White background and red text set a bound label apart from the rest.
            .BackColor = System.Drawing.Color.White
            .ForeColor = System.Drawing.Color.Red

            .Text = MyOrderExtrude
        End With

        Me.Panel10.Visible = False
    End Sub

    Private Sub PictureBox24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox24.Click
        Dim myChartLabel As System.Windows.Forms.Label
        myChartLabel = SelectControl

        ' Removes the selected label from Panel4. Setting SelectControl to Nothing afterwards
        ' makes PictureBox17 and PictureBox18 exit early until another control is selected.
        Me.Panel4.Controls.Remove(myChartLabel)

        SelectControl = Nothing
    End Sub

    Private Sub PictureBox24_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox24.MouseDown
        ' Showing a border while the button is held and removing it on release gives pressed
        ' feedback; the same pattern repeats for the picture boxes below.
        Me.PictureBox24.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub PictureBox24_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox24.MouseUp
        Me.PictureBox24.BorderStyle = BorderStyle.None
    End Sub

    Private Sub PictureBox25_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox25.MouseDown
        Me.PictureBox25.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub PictureBox25_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox25.MouseUp
        Me.PictureBox25.BorderStyle = BorderStyle.None
    End Sub

    Private Sub PictureBox4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseDown
        Me.PictureBox4.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub PictureBox4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseUp
        Me.PictureBox4.BorderStyle = BorderStyle.None
    End Sub

    Private Sub PictureBox5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseDown
        Me.PictureBox5.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub PictureBox5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseUp
        Me.PictureBox5.BorderStyle = BorderStyle.None
    End Sub

    Private Sub PictureBox6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseDown
        Me.PictureBox6.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub PictureBox6_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseUp
        Me.PictureBox6.BorderStyle = BorderStyle.None
    End Sub

    Private Sub PictureBox11_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox11.MouseDown
        Me.PictureBox11.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub PictureBox11_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox11.MouseUp
        Me.PictureBox11.BorderStyle = BorderStyle.None
    End Sub

    Private Sub PictureBox12_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox12.MouseDown
        Me.PictureBox12.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub PictureBox12_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox12.MouseUp
        Me.PictureBox12.BorderStyle = BorderStyle.None
    End Sub

    Private Sub PictureBox13_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox13.MouseDown
        Me.PictureBox13.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub PictureBox13_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox13.MouseUp
        Me.PictureBox13.BorderStyle = BorderStyle.None
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Button3 and PictureBox30 both just hide Panel13.
        Me.Panel13.Visible = False
    End Sub

    Private Sub PictureBox30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox30.Click
        Me.Panel13.Visible = False
    End Sub

End Class

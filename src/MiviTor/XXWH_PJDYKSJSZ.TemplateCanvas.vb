' Lets the user place labels on Panel4 and then select, edit, align and nudge them. Label kinds
' are free text, date-time placeholders, select items, and full-width cycle markers, and each is
' snapped to the horizontal grid lines. A MouseUp on Panel4 creates the kind chosen by nDesignFlg
' and then disarms it. Clicking a label makes it the shared SelectControl. A second click on the
' same label within 300 ms opens a centred editor panel filled from that label: Panel7 for text
' and date, Panel10 for select items. Picture-box buttons align or nudge SelectControl, toggle the
' grid lines, and swap pressed and released images.
Partial Public Class XXWH_PJDYKSJSZ
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown4 As System.Windows.Forms.NumericUpDown

    ''' <summary>
    ''' Picks what the next MouseUp on Panel4 creates: 0 text, 1 date-time, 2 select item, 4
    ''' cycle-up, 5 cycle-down. Panel4_MouseUp then sets it to 3, which matches no case, so each
    ''' arming places only one label.
    ''' </summary>
    Dim nDesignFlg As Integer

    ''' <summary>
    ''' Grid line controls, read late-bound through Top and Visible. The snapping loops compare
    ''' neighbouring entries, so the entries are expected in increasing Top order.
    ''' </summary>
    Dim NetLineArrayList As New ArrayList

    ''' <summary>
    ''' Right limit for PictureBox16_Click: the selected label's right edge is kept at or before
    ''' this value.
    ''' </summary>
    Dim WidthLimit As Integer   '运动范围
    ''' <summary>
    ''' Counter appended to the names of text ("T") labels and of both cycle kinds ("CUP", "CDown").
    ''' Each of these increments it, so the three kinds share one number sequence.
    ''' </summary>
    Dim TextNumber As Integer   '文本编号
    ''' <summary>
    ''' Shared in the same way by date-time ("D") and select-item ("S") labels.
    ''' </summary>
    Dim TimeNumber As Integer   '时间编号
    ''' <summary>
    ''' Millisecond stamp of the last single click handled by LabelTextClick or SelectTextClick.
    ''' Both handlers read and write it.
    ''' </summary>
    Dim lastTime As Int64       '双击时间
    ''' <summary>
    ''' True while the grid lines are shown; PictureBox10_Click flips it.
    ''' </summary>
    Dim bNetLineGlg As Boolean
    ''' <summary>
    ''' Adds a yellow free-text label at the click point. For each adjacent pair of grid lines, if y
    ''' lies between their Tops, the label is placed 3 px below the upper line. With lines at 0, 20
    ''' and 40, y=27 gives Top 23, and y=20 matches the first pair and gives 3. With fewer than two
    ''' lines, or y outside every pair, the raw y is kept.
    ''' </summary>
    Private Sub CreateText(ByVal x As Single, ByVal y As Single)
        Dim PC1 As New Label()
        Dim t As Single
        t = y
        Dim ix As Integer = 0
        For ix = 0 To NetLineArrayList.Count - 2
            If y <= NetLineArrayList(ix + 1).top And y >= NetLineArrayList(ix).top Then
                t = NetLineArrayList(ix).Top + 3
                Exit For
            End If
        Next
        With PC1
            .Top = t
            .Left = x
            .AutoSize = True
            .BorderStyle = BorderStyle.None
            .BackColor = Color.FromArgb(255, 255, 128)
            .TextAlign = ContentAlignment.MiddleCenter
            .Text = "双击输入内容"
            .Name = "T" & TextNumber
        End With
        TextNumber += 1
        Me.Panel4.Controls.Add(PC1)
        ' Only Click is wired. LabelTextClick works out double-clicks itself from click timing.
        AddHandler PC1.Click, AddressOf LabelTextClick
    End Sub
    ''' <summary>
    ''' Snaps exactly like CreateText. The text is a .NET date-time format pattern shown as a
    ''' placeholder, and the "D" prefix is what LabelTextDoubleClick checks to make the text
    ''' read-only.
    ''' </summary>
    Private Sub CreateDateTime(ByVal x As Single, ByVal y As Single)
        Dim PC1 As New Label()
        Dim t As Single
        t = y
        Dim ix As Integer = 0
        For ix = 0 To NetLineArrayList.Count - 2
            If y <= NetLineArrayList(ix + 1).top And y >= NetLineArrayList(ix).top Then
                t = NetLineArrayList(ix).Top + 3
                Exit For
            End If
        Next
        With PC1
            .Top = t
            .Left = x
            .AutoSize = True
            .BorderStyle = BorderStyle.None
            .BackColor = Color.FromArgb(255, 255, 128)
            .TextAlign = ContentAlignment.MiddleCenter
            .Text = "yyyy-MM-dd HH:mm:ss"
            .Name = "D" & TimeNumber
        End With
        TimeNumber += 1
        Me.Panel4.Controls.Add(PC1)
        AddHandler PC1.Click, AddressOf LabelTextClick
    End Sub
    ''' <summary>
    ''' Pink select-item label, snapped like CreateText. Its clicks go to SelectTextClick, so its
    ''' editor is Panel10 rather than Panel7.
    ''' </summary>
    Private Sub CreteSelectItem(ByVal x As Single, ByVal y As Single)
        Dim PC1 As New Label()
        Dim t As Single
        t = y
        Dim ix As Integer = 0
        For ix = 0 To NetLineArrayList.Count - 2
            If y <= NetLineArrayList(ix + 1).top And y >= NetLineArrayList(ix).top Then
                t = NetLineArrayList(ix).Top + 3
                Exit For
            End If
        Next
        With PC1
            .Top = t
            .Left = x
            .AutoSize = True
            .BorderStyle = BorderStyle.None
            .BackColor = Color.FromArgb(255, 192, 192)
            .TextAlign = ContentAlignment.MiddleCenter
            .Text = "双击选择内容"
            ' Uses TimeNumber, so select and date-time numbers interleave, e.g. D0, S1, D2.
            .Name = "S" & TimeNumber
        End With
        TimeNumber += 1
        Me.Panel4.Controls.Add(PC1)
        AddHandler PC1.Click, AddressOf SelectTextClick
    End Sub
    ''' <summary>
    ''' Green full-width marker. x is ignored and Left is always 0; only the snapped Top follows the
    ''' click. CreateCycleDown differs only in the "CDown" name prefix.
    ''' </summary>
    Private Sub CreateCycleUp(ByVal x As Single, ByVal y As Single)
        Dim PC1 As New Label()
        Dim t As Single
        t = y
        Dim ix As Integer = 0
        For ix = 0 To NetLineArrayList.Count - 2
            If y <= NetLineArrayList(ix + 1).top And y >= NetLineArrayList(ix).top Then
                t = NetLineArrayList(ix).Top + 3
                Exit For
            End If
        Next
        With PC1
            .Top = t
            .Left = 0
            .AutoSize = True
            .BorderStyle = BorderStyle.None
            .BackColor = Color.FromArgb(192, 255, 192)
            .TextAlign = ContentAlignment.MiddleCenter
            .Text = "———————————————"
            .Name = "CUP" & TextNumber
        End With
        TextNumber += 1
        Me.Panel4.Controls.Add(PC1)

        ' CycleClick only selects, so cycle markers have no double-click editor.
        AddHandler PC1.Click, AddressOf CycleClick
    End Sub
    Private Sub CreateCycleDown(ByVal x As Single, ByVal y As Single)
        Dim PC1 As New Label()
        Dim t As Single
        t = y
        Dim ix As Integer = 0
        For ix = 0 To NetLineArrayList.Count - 2
            If y <= NetLineArrayList(ix + 1).top And y >= NetLineArrayList(ix).top Then
                t = NetLineArrayList(ix).Top + 3
                Exit For
            End If
        Next
        With PC1
            .Top = t
            .Left = 0
            .AutoSize = True
            .BorderStyle = BorderStyle.None
            .BackColor = Color.FromArgb(192, 255, 192)
            .TextAlign = ContentAlignment.MiddleCenter
            .Text = "———————————————"
            .Name = "CDown" & TextNumber
        End With
        TextNumber += 1
        Me.Panel4.Controls.Add(PC1)
        AddHandler PC1.Click, AddressOf CycleClick
    End Sub
    ''' <summary>
    ''' Moves the selection frame: clears the previous SelectControl's border, gives this label a
    ''' single border and stores it. lastTime is not touched, so cycle clicks take no part in
    ''' double-click timing.
    ''' </summary>
    Private Sub CycleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If SelectControl IsNot Nothing Then
            SelectControl.BorderStyle = BorderStyle.None
        End If
        Dim ChartSign As Label
        ChartSign = CType(sender, Label)

        With ChartSign
            .BorderStyle = BorderStyle.FixedSingle
        End With
        SelectControl = ChartSign

    End Sub

    ''' <summary>
    ''' Click handler for select-item labels. A double-click is a click on the label already held in
    ''' SelectControl (compared by Name) that comes less than 300 ms after lastTime.
    ''' </summary>
    Private Sub SelectTextClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ChartSign As Label
        ChartSign = CType(sender, Label)

        '设置双击
        Dim nowTime As Int64
        Dim Millisecond As Int64 = Now.Millisecond
        Dim second As Int64 = Now.Second
        Dim mintune As Int64 = Now.Minute
        Dim hour As Int64 = Now.Hour
        Dim day As Int64 = Now.Day
        ' Milliseconds counted from the day of the month downward. The -1 offsets shift every
        ' stamp by the same constant, so within one month the difference is the real gap. For
        ' example, 10:15:30.200 followed by 10:15:30.450 gives 250, which is under 300.
        nowTime = (day - 1) * 24 * 60 * 60 * 1000 + (hour - 1) * 60 * 60 * 1000 + (mintune - 1) * 60 * 1000 + (second - 1) * 1000 + Millisecond
        If SelectControl IsNot Nothing Then
            If SelectControl.name = ChartSign.Name Then
                If nowTime - lastTime < 300 Then        '满足双击
                    '设置双击操作
                    ComboBox1.SelectedIndex = 1
                    ' The label's position goes into TextBox5 and TextBox4 before Panel10 is
                    ' shown.
                    TextBox5.Text = ChartSign.Left
                    TextBox4.Text = ChartSign.Top
                    SelectTextDoubleClick(sender, e)
                    ' Returns before the border and lastTime updates, so the label stays selected
                    ' for the editor, which works on SelectControl.
                    Exit Sub
                End If
            End If

            SelectControl.BorderStyle = BorderStyle.None
        End If
        With ChartSign
            .BorderStyle = BorderStyle.FixedSingle
        End With
        SelectControl = ChartSign
        lastTime = nowTime

    End Sub
    ''' <summary>
    ''' Returns the index of the first ComboBox1 item whose trimmed text contains the selected
    ''' label's trimmed text (InStr &gt; 0). If no item matches, the Integer default 0 is returned.
    ''' </summary>
    Private Function GetComboBox1SelectedIndex() As Integer
        Dim ix As Integer
        Dim Key As String = SelectControl.text.Trim
        For ix = 0 To Me.ComboBox1.Items.Count - 1
            If InStr(Me.ComboBox1.Items(ix).ToString.Trim, Key) > 0 Then
                GetComboBox1SelectedIndex = ix
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Preselects the matching ComboBox1 entry, centres Panel10 inside Panel3 and resets both
    ''' NumericUpDowns. For example, Panel3 400 high and Panel10 200 high give Top 100.
    ''' </summary>
    Private Sub SelectTextDoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ComboBox1.SelectedIndex = GetComboBox1SelectedIndex()
        With Panel10
            .Top = ((Panel3.Height - Panel10.Height) / 2)
            .Left = ((Panel3.Width - Panel10.Width) / 2)
            .Visible = True
        End With
        NumericUpDown1.Value = 1
        NumericUpDown2.Value = 20
    End Sub

    ''' <summary>
    ''' Same click and double-click scheme as SelectTextClick, sharing lastTime and SelectControl. A
    ''' double-click copies the label's Text, Left and Top into TextBox3, TextBox1 and TextBox2,
    ''' then opens Panel7.
    ''' </summary>
    Private Sub LabelTextClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ChartSign As Label
        ChartSign = CType(sender, Label)

        '设置双击
        Dim nowTime As Int64
        Dim Millisecond As Int64 = Now.Millisecond
        Dim second As Int64 = Now.Second
        Dim mintune As Int64 = Now.Minute
        Dim hour As Int64 = Now.Hour
        Dim day As Int64 = Now.Day
        nowTime = (day - 1) * 24 * 60 * 60 * 1000 + (hour - 1) * 60 * 60 * 1000 + (mintune - 1) * 60 * 1000 + (second - 1) * 1000 + Millisecond
        If SelectControl IsNot Nothing Then
            If SelectControl.name = ChartSign.Name Then
                If nowTime - lastTime < 300 Then        '满足双击
                    '设置双击操作
                    TextBox3.Text = ChartSign.Text
                    TextBox1.Text = ChartSign.Left
                    TextBox2.Text = ChartSign.Top
                    LabelTextDoubleClick(sender, e)
                    Exit Sub
                End If
            End If

            SelectControl.BorderStyle = BorderStyle.None
        End If
        With ChartSign
            .BorderStyle = BorderStyle.FixedSingle
        End With
        SelectControl = ChartSign
        lastTime = nowTime

    End Sub
    ''' <summary>
    ''' Names containing "D" (date-time labels) get a read-only TextBox3 and show Label4; other text
    ''' labels stay editable. Panel7 is then centred in Panel3 the same way as Panel10.
    ''' </summary>
    Private Sub LabelTextDoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If InStr(SelectControl.name, "D") > 0 Then
            TextBox3.ReadOnly = True
            Me.Label4.Visible = True
        Else
            TextBox3.ReadOnly = False
            Me.Label4.Visible = False
        End If
        With Panel7
            .Top = ((Panel3.Height - Panel7.Height) / 2)
            .Left = ((Panel3.Width - Panel7.Width) / 2)
            .Visible = True
        End With
        ' NumericUpDown4 is the step used by the left and right nudge buttons, so every opening
        ' resets the step to 1.
        NumericUpDown4.Value = 1
        NumericUpDown3.Value = 20
    End Sub
    ''' <summary>
    ''' e.X and e.Y are relative to Panel4, the same space the labels are placed in. The cursor
    ''' reset and flag 3 end design mode after one MouseUp, even when the flag matched no case.
    ''' </summary>
    Private Sub Panel4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel4.MouseUp
        Select Case nDesignFlg
            Case 0
                '创建标签
                CreateText(e.X, e.Y)
            Case 1
                '创建时间
                CreateDateTime(e.X, e.Y)
            Case 2
                '创建选择项
                CreteSelectItem(e.X, e.Y)
            Case 4
                '创建周期
                CreateCycleUp(e.X, e.Y)
            Case 5
                CreateCycleDown(e.X, e.Y)
        End Select
        Panel4.Cursor = Cursors.Default
        nDesignFlg = 3
    End Sub
    ''' <summary>
    ''' Shows or hides all grid lines together. PictureBox10's single border marks the visible
    ''' state.
    ''' </summary>
    Private Sub PictureBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        Dim ix As Integer = 0
        If bNetLineGlg Then
            For ix = 0 To NetLineArrayList.Count - 1
                NetLineArrayList(ix).Visible = False
                bNetLineGlg = False
            Next
            Me.PictureBox10.BorderStyle = BorderStyle.None
        Else
            For ix = 0 To NetLineArrayList.Count - 1
                NetLineArrayList(ix).Visible = True
                bNetLineGlg = True
            Next
            Me.PictureBox10.BorderStyle = BorderStyle.FixedSingle
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected label to Panel4's left edge, then clears the selection, so another align
    ''' or nudge needs a new click.
    ''' </summary>
    Private Sub PictureBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        If SelectControl Is Nothing Then Exit Sub
        SelectControl.left = 0
        SelectControl.BorderStyle = BorderStyle.None
        SelectControl = Nothing
    End Sub

    ''' <summary>
    ''' Centres the label horizontally. The Double result is rounded on assignment, e.g. (301 - 100)
    ''' / 2 = 100.5 becomes 100 under banker's rounding.
    ''' </summary>
    Private Sub PictureBox12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        If SelectControl Is Nothing Then Exit Sub
        SelectControl.left = (Panel4.Width - SelectControl.Width) / 2
        SelectControl.BorderStyle = BorderStyle.None
        SelectControl = Nothing
    End Sub

    ''' <summary>
    ''' Right-aligns the label: Left = Panel4.Width minus the label's width.
    ''' </summary>
    Private Sub PictureBox13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        If SelectControl Is Nothing Then Exit Sub
        SelectControl.left = Panel4.Width - SelectControl.Width
        SelectControl.BorderStyle = BorderStyle.None
        SelectControl = Nothing
    End Sub

    ''' <summary>
    ''' Closes the text editor panel and changes nothing else; Button4 does the same.
    ''' </summary>
    Private Sub PictureBox15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox15.Click
        Panel7.Visible = False
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Panel7.Visible = False
    End Sub

    ''' <summary>
    ''' Pressed look: MouseDown loads the pressed image and MouseUp restores the normal one from the
    ''' img folder under the start path, reading the file on every event. PictureBox14 and 18 share
    ''' one image pair, and 16 and 17 share the other.
    ''' </summary>
    Private Sub PictureBox14_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox14.MouseDown
        PictureBox14.BackgroundImage = Image.FromFile(Application.StartupPath & "/img/0782.gif")
    End Sub

    Private Sub PictureBox14_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox14.MouseUp
        PictureBox14.BackgroundImage = Image.FromFile(Application.StartupPath & "/img/078.gif")
    End Sub

    Private Sub PictureBox16_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox16.MouseDown
        PictureBox16.BackgroundImage = Image.FromFile(Application.StartupPath & "/img/0772.gif")
    End Sub

    Private Sub PictureBox16_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox16.MouseUp
        PictureBox16.BackgroundImage = Image.FromFile(Application.StartupPath & "/img/077.gif")
    End Sub

    Private Sub PictureBox18_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox18.MouseDown
        PictureBox18.BackgroundImage = Image.FromFile(Application.StartupPath & "/img/0782.gif")
    End Sub

    Private Sub PictureBox18_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox18.MouseUp
        PictureBox18.BackgroundImage = Image.FromFile(Application.StartupPath & "/img/078.gif")
    End Sub

    Private Sub PictureBox17_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox17.MouseDown
        PictureBox17.BackgroundImage = Image.FromFile(Application.StartupPath & "/img/0772.gif")
    End Sub

    Private Sub PictureBox17_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox17.MouseUp
        PictureBox17.BackgroundImage = Image.FromFile(Application.StartupPath & "/img/077.gif")
    End Sub

    ''' <summary>
    ''' Moves the label left by NumericUpDown4's value, clamped at 0, and shows the new Left in
    ''' TextBox1. With step 20, Left 50 becomes 30, Left 5 becomes 0, and Left 0 is left unchanged.
    ''' </summary>
    Private Sub PictureBox14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox14.Click
        If SelectControl Is Nothing Then Exit Sub
        If SelectControl.left <= 0 Then Exit Sub
        Dim distance As Integer = NumericUpDown4.Value
        If SelectControl.left < distance Then
            SelectControl.left = 0
        Else
            SelectControl.left = SelectControl.left - distance
        End If
        TextBox1.Text = SelectControl.left
    End Sub

    ''' <summary>
    ''' Moves the label right while keeping its right edge at or before WidthLimit. With WidthLimit
    ''' 300, width 80, Left 210 and step 20, the sum is 310 &gt; 300, so Left becomes 220.
    ''' </summary>
    Private Sub PictureBox16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox16.Click
        If SelectControl Is Nothing Then Exit Sub
        If SelectControl.left >= WidthLimit - SelectControl.width Then Exit Sub
        Dim distance As Integer = NumericUpDown4.Value
        If SelectControl.left + distance + SelectControl.width > WidthLimit Then
            SelectControl.left = WidthLimit - SelectControl.width
        Else
            SelectControl.left = SelectControl.left + distance
        End If
        TextBox1.Text = SelectControl.left
    End Sub

End Class

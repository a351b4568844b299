''' <summary>
''' A borderless, rounded window that finds phone numbers stored more than once in the same group
''' and lets the user delete the chosen records. On load it counts records for each mobile and group
''' pair and adds one combo entry for each pair with a count above one. Picking an entry parses the
''' group name and number back out of the entry text and loads every matching record into the grid,
''' ticked. The delete button removes one database record for each ticked row, then removes those
''' rows from the grid and drops the combo entry once the grid is empty. Dragging with either mouse
''' button moves the form.
''' </summary>
Public Class XXWH_OFFREPEAT

    ''' <summary>
    ''' Holds the cursor position inside the form at mouse down, so the move handler keeps that grab
    ''' point under the cursor.
    ''' </summary>
    Dim mouse_offset As Point '#### Declare these at the class level
    Dim nFlg1 As Boolean = False
    Dim nFlg2 As Boolean = False
    Dim nFlg3 As Boolean = False
    Dim nFlg4 As Boolean = False
    Dim nFlg5 As Boolean = False
    Dim nFlg6 As Boolean = False
    Dim NowButton As String

    '下面两个代码是定位错误信息框位置
    Dim nTop As Single = Me.Height / 2 + Me.Top - MsgFormERROR.Height / 2
    ''' <summary>
    ''' Both values are computed while the form is being constructed, before it is placed; the Paint
    ''' handler recomputes them, so only message boxes shown before the first paint use these
    ''' values.
    ''' </summary>
    Dim nLeft As Single = Me.Width / 2 + Me.Left - MsgFormERROR.Width / 2

    ''' <summary>
    ''' Set through XXWH_OFFREPEAT_Ini, which must be called before the form loads, because Load
    ''' copies these to Top and Left; otherwise the form is placed at 0,0.
    ''' </summary>
    Dim MyTop As Integer
    Dim MyLeft As Integer
    ''' <summary>
    ''' Cached on the first hover so the reference check in PictureBox2_MouseMove can skip
    ''' reassigning the same image.
    ''' </summary>
    Dim CloseMoveImage As System.Drawing.Image

    Public Sub New()
        InitializeComponent()
        ' Wired here rather than with Handles; without it mouse_offset stays at 0,0 and the form
        ' jumps to the cursor when dragged.
        AddHandler Me.MouseDown, AddressOf XXWH_OFFREPEAT_MouseDown
    End Sub

    ''' <summary>
    ''' Joins four quarter-circle arcs, clockwise from the top-left corner, each in an (r-1)-square
    ''' box; closing the figure adds the straight edges. For a 300x200 rectangle and r=20, after the
    ''' offset Right is 299 and Bottom is 199, so the corner boxes sit at x=-1 or 279 and y=-1 or
    ''' 179, each 19x19.
    ''' </summary>
    Private Function GetRoundedRectPath(ByVal Rectangle As Rectangle, ByVal r As Integer) As Drawing2D.GraphicsPath
        ' Rectangle is a structure passed ByVal, so this shift changes only the local copy.
        Rectangle.Offset(-1, -1)

        Dim rTL As New Rectangle(Rectangle.Location, New Size(r - 1, r - 1))
        Dim gP As New Drawing2D.GraphicsPath

        gP.AddArc(rTL, 180, 90)

        rTL.X = Rectangle.Right - r
        gP.AddArc(rTL, 270, 90)

        rTL.Y = Rectangle.Bottom - r
        gP.AddArc(rTL, 0, 90)

        rTL.X = Rectangle.Left
        gP.AddArc(rTL, 90, 90)
        gP.CloseFigure()

        Return gP
    End Function

    Private Sub XXWH_OFFREPEAT_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        Me.Refresh()
    End Sub

    Public Sub XXWH_OFFREPEAT_Ini(ByVal mtop As Integer, ByVal mleft As Integer)
        MyTop = mtop
        MyLeft = mleft
    End Sub

    Private Sub XXWH_OFFREPEAT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim RR_REC As Drawing2D.GraphicsPath
        RR_REC = GetRoundedRectPath(Me.ClientRectangle, 20)
        ' Clipping the window to the path hides the corner pixels and stops them from taking
        ' clicks.
        Me.Region = New Region(RR_REC)

        Top = MyTop
        Left = MyLeft
        Dim DataSet1 As DataSet
        Dim DataSet2 As DataSet
        Dim strSQL As String
        Dim DataName As String = "SYXX"
        Dim Counter As Integer = 0

        Try
            ' Grouping by mobile and group makes count(*) the number of times a number appears
            ' within one group.
            strSQL = "select count(*), Mobile, GroupID  from SMSMobileNote, SMSGroup where 	SMSGroup.id = SMSMobileNote.GroupID group  by Mobile, SMSMobileNote.GroupID"
            DataSet1 = FIni_DB_Select(strSQL, DataName)
            If DataSet1.Tables(DataName).Rows.Count <= 0 Then
                myMsgBoxInfo(nTop, nLeft, "组数据已经空，请检查或初始化系统，如果问题无法解决请联系我们的客服！")
                Exit Sub
            End If

            Dim i As Integer = 0
            Dim GroupName As String
            Dim sMobile As String
            For i = 0 To DataSet1.Tables(DataName).Rows.Count - 1
                ' A count of 3 for one number in one group gives a single entry; pairs with a
                ' count of 1 are skipped.
                If DataSet1.Tables(DataName).Rows(i)(0) > 1 Then
                    strSQL = "SYXX"
                    sMobile = "select GroupName from SMSGroup where id=" & DataSet1.Tables(DataName).Rows(i)(2)
                    ' strSQL now holds "SYXX" and is passed as the table name, the same as
                    ' DataName, which is why the check below reads DataSet2 through DataName.
                    DataSet2 = FIni_DB_Select(sMobile, strSQL)
                    If DataSet2.Tables(DataName).Rows.Count <= 0 Then
                        myMsgBoxInfo(nTop, nLeft, "组数据已经空，请检查或初始化系统，如果问题无法解决请联系我们的客服！")
                    Else
                        ' ComboBox1_SelectedIndexChanged parses this layout, so changing the
                        ' parentheses or the "---" marker breaks loading the grid.
                        GroupName = "(" + DataSet2.Tables(strSQL).Rows(0)(0) + ")组 --- --- 手机号(" + DataSet1.Tables(DataName).Rows(i)(1) + ")重复"
                        ComboBox1.Items.Add(GroupName)
                        Counter += 1
                    End If
                    DataSet2.Clear()
                    DataSet2.Dispose()

                End If
            Next
            ' Counter includes only pairs whose group name was found.
            ComboBox1.Text = "号码本存在重复记录 " & Counter & " 项"
            DataSet1.Clear()
            DataSet1.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "数据库错误，请恢复数据库或联系我们的客服帮您解决！")
        End Try

        '本代码把所有数据显示出来,如果数据库小于100万条，勉强可用
        With MySuperDataView1
            ' Later code addresses cells as 0 serial, 1 tick box, 2 name, 3 mobile and 4 group.
            .setTextBoxColumn("序号", "序号")
            .setTextBoxColumn("姓名", "姓名")
            .setTextBoxColumn("手机号", "手机号")
            .setTextBoxColumn("组别", "组别")
            .setCheckBoxColumn("", "选", 1)

            .SetHead(0, 40)
            .SetHead(1, 0)
            .SetHead(2, 0)
            .SetHead(3, 0)
            .SetHead(4, 0)

            .setRowReadOnly(0) = True
            .setColumnsReadOnly(0) = True
        End With
    End Sub

    Private Sub XXWH_OFFREPEAT_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        If e.Button = MouseButtons.Left Or e.Button = MouseButtons.Right Then
            ' The location is the screen cursor position minus the grab offset: with a grab at
            ' (30,10) and the cursor at (500,300), the form moves to (470,290).
            Dim pos As Point = sender.findform.mouseposition
            pos.Offset(0 - mouse_offset.X, 0 - mouse_offset.Y)
            sender.findform.location = pos
            Me.Refresh()
        End If
    End Sub

    Private Sub XXWH_OFFREPEAT_MouseDown(sender As Object, e As MouseEventArgs)
        mouse_offset = New Point(e.X, e.Y)
    End Sub

    Private Sub XXWH_OFFREPEAT_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Using borderPen As New Pen(Color.Gray)
            ' The width is reduced by 2 and the height by 1 so that the right and bottom lines
            ' fall inside the client area.
            e.Graphics.DrawRectangle(borderPen, Me.ClientRectangle.X, Me.ClientRectangle.Y, Me.ClientRectangle.Width - 2, Me.ClientRectangle.Height - 1)
        End Using

        '下面两个代码是定位错误信息框位置
        nTop = Me.Height / 2 + Me.Top - MsgFormERROR.Height / 2
        ' Recomputed on each paint so message boxes stay centred over the form after it moves.
        nLeft = Me.Width / 2 + Me.Left - MsgFormERROR.Width / 2
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub PictureBox2_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseDown

        ' The image is read again from a path relative to the current working directory on each
        ' press.
        PictureBox2.BackgroundImage = System.Drawing.Image.FromFile("./img/child_Close3.gif")
    End Sub

    Private Sub PictureBox2_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.BackgroundImage = System.Drawing.Image.FromFile("./img/child_Close2.gif")
    End Sub

    Private Sub PictureBox2_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseMove
        If CloseMoveImage Is Nothing Then CloseMoveImage = System.Drawing.Image.FromFile("./img/child_close.gif")
        If PictureBox2.BackgroundImage IsNot CloseMoveImage Then PictureBox2.BackgroundImage = CloseMoveImage
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim DataSet1 As DataSet
        Dim strSQL As String
        Dim DataName As String = "SYXX"
        Dim Counter As Integer = 0
        Dim GroupName As String = StrDivision(ComboBox1.Text, "(", ")")


        Dim mIndex As Integer
        ' InStr is 1-based. For "(A)组 --- --- 手机号(138)重复" it returns 6, and Right drops the first
        ' 6 characters, leaving "-- --- 手机号(138)重复". This cuts off the group's parentheses, so the
        ' next parenthesised part is the mobile number.
        mIndex = InStr(ComboBox1.Text, "---")
        Dim strText As String
        strText = Microsoft.VisualBasic.Strings.Right(ComboBox1.Text, ComboBox1.Text.Length - mIndex)
        Dim Mobile As String = StrDivision(strText, "(", ")")

        Try
            ' Doubling single quotes keeps names containing apostrophes valid inside the SQL
            ' string literals.
            strSQL = "select Name, Mobile, GroupName  from  SMSMobileNote, SMSGroup where SMSGroup.id = SMSMobileNote.GroupID and Mobile='" & Replace(Mobile, "'", "''") & "' and GroupName='" & Replace(GroupName, "'", "''") & "'"
            DataSet1 = FIni_DB_Select(strSQL, DataName)
            If DataSet1.Tables(DataName).Rows.Count <= 0 Then
                myMsgBoxInfo(nTop, nLeft, "组数据已经空，请检查或初始化系统，如果问题无法解决请联系我们的客服！")
                Exit Sub
            End If

            MySuperDataView1.ClearMydataview()
            Dim i As Integer = 0
            For i = 0 To DataSet1.Tables(DataName).Rows.Count - 1
                With MySuperDataView1
                    .addNewRow = 5
                    .setUnitValue_TextBox(0, i) = i + 1
                    ' Every loaded row starts ticked, so pressing delete without changes targets
                    ' all records shown for the pair.
                    .CheckBoxCellValue(1, i) = True
                    .setUnitValue_TextBox(2, i) = DataSet1.Tables(DataName).Rows(i)(0)
                    .setUnitValue_TextBox(3, i) = DataSet1.Tables(DataName).Rows(i)(1)
                    .setUnitValue_TextBox(4, i) = DataSet1.Tables(DataName).Rows(i)(2)
                End With
            Next
            DataSet1.Clear()
            DataSet1.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请恢复数据库或联系我们的客服帮您解决！")
        End Try

    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Dim DataSet1 As DataSet
        Dim strSQL As String
        Dim DataName As String = "SYXX"
        Dim Counter As Integer = 0


        ' A row count of 2 or less is treated as having no data rows, and GetRowsNumber - 2 is
        ' used as the last row index.
        If MySuperDataView1.GetRowsNumber <= 2 Then
            myMsgBoxInfo(nTop, nLeft, "没有选择重复数据，请先选择重复数据！")
            Exit Sub
        End If

        Counter = MySuperDataView1.GetRowsNumber - 2
        Try

            Dim i As Integer
            For i = 0 To Counter
                If MySuperDataView1.CheckBoxCellValue(1, i) = True Then
                    ' Each ticked row is matched by name, mobile and group name, and only the
                    ' first ID returned is deleted, so each ticked row removes one record.
                    strSQL = "select SMSMobileNote.ID  from  SMSMobileNote, SMSGroup where SMSGroup.id = SMSMobileNote.GroupID and Name='" & Replace(MySuperDataView1.setUnitValue_TextBox(2, i), "'", "''") & "' and Mobile='" & Replace(MySuperDataView1.setUnitValue_TextBox(3, i), "'", "''") & "' and GroupName='" & Replace(MySuperDataView1.setUnitValue_TextBox(4, i), "'", "''") & "'"
                    DataSet1 = FIni_DB_Select(strSQL, DataName)
                    If DataSet1.Tables(DataName).Rows.Count <= 0 Then
                        myMsgBoxInfo(nTop, nLeft, "组数据已经空，请检查或初始化系统，如果问题无法解决请联系我们的客服！")
                        DataSet1.Clear()
                        DataSet1.Dispose()
                        Exit Sub
                    End If

                    strSQL = "delete from SMSMobileNote where id=" & DataSet1.Tables(DataName).Rows(0)(0)
                    FIni_DB_Exece(strSQL)
                End If
            Next

            '上面代码删除了存在的所有重复记录，但是重复记录却全部显示在列表中，因此需要把列表中的重复记录删除
            For i = Counter To 0 Step -1
                ' Walking backwards keeps the indices of rows still to be checked from shifting as
                ' rows are removed.
                If MySuperDataView1.CheckBoxCellValue(1, i) = True Then
                    MySuperDataView1.DeleteRows_X(i)
                End If
            Next
            MySuperDataView1.reWrite()

            If MySuperDataView1.GetRowsNumber <= 2 Then
                ' The entry is removed by matching the current combo text, once the grid has no
                ' data rows left.
                ComboBox1.Items.Remove(ComboBox1.Text)
            End If

            ' The summary now counts the remaining entries.
            Counter = ComboBox1.Items.Count
            ComboBox1.Text = "号码本存在重复记录 " & Counter & " 项"

        Catch ex As Exception
            ' Deletions made before a failure are not undone.
            myMsgBoxError(nTop, nLeft, "数据库错误，请恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub
End Class

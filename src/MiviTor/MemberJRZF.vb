' Shows a rounded, draggable window for sending holiday greeting text messages to members. On load
' it reads the greeting template into TextBox1, fills MySuperDataView1 with each member joined to
' their level, with every row checked, and works out today's holiday name, trying the lunar
' calendar before the Gregorian one. The template's %name%, %company% and %holiday% placeholders
' are filled from the grid, from GetGSM and from that holiday name. Button1 sends one test message
' to the configured number. Button13 checks each ticked row and passes the accepted messages to an
' SMSSend_One dialog.
Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class MemberJRZF
    ''' <summary>
    ''' Pointer position inside the form, recorded on mouse down. The MouseMove handler subtracts it
    ''' so the grabbed point stays under the cursor while dragging.
    ''' </summary>
    Dim mouse_offset As Point
    ''' <summary>
    ''' Screen position that the opener sets before the form loads. Load moves the form there, and
    ''' the error boxes are also shown at this position.
    ''' </summary>
    Public nTop, nLeft As Single
    ''' <summary>
    ''' Holiday name found during Load, or empty if today has none. Both send buttons put it in
    ''' place of %holiday%.
    ''' </summary>
    Dim MemberJRZF_stJRM As String

    Public Sub New()
        InitializeComponent()
        ' MouseDown is wired here rather than with Handles. Dragging depends on it, because it
        ' must record mouse_offset before MouseMove reads it.
        AddHandler Me.MouseDown, AddressOf MemberJRZF_MouseDown
    End Sub

    ''' <summary>
    ''' Builds the clip outline from four corner arcs of size r-1, going clockwise from top-left;
    ''' CloseFigure adds the straight edges between them. For a 300x200 client area and r=20, the
    ''' offset rectangle spans -1..299 by -1..199, so the arcs sit at (-1,-1), (279,-1), (279,179)
    ''' and (-1,179).
    ''' </summary>
    Private Function GetRoundedRectPath(ByVal Rectangle As Rectangle, ByVal r As Integer) As GraphicsPath
        ' Rectangle is a structure passed ByVal, so this shift changes only the local copy, not
        ' the caller's ClientRectangle.
        Rectangle.Offset(-1, -1)
        Dim myLoca As Point = Rectangle.Location '取矩形的左上角点坐标
        Dim myRectSize As New Size(r - 1, r - 1) '取矩形的大小
        Dim myRect As New Rectangle(myLoca, myRectSize) '定义矩形myRect
        Dim path As New GraphicsPath '定义路径path
        path.AddArc(myRect, 180, 90) '增加边缘，使用Arc方法
        myRect.X = Rectangle.Right - r '重新设定矩形的位于右上角

        '增加边缘
        path.AddArc(myRect, 270, 90)
        myRect.Y = Rectangle.Bottom - r '重新设定矩形的位于右下角

        '增加边缘
        path.AddArc(myRect, 0, 90)

        myRect.X = Rectangle.Left '重新设定矩形的位于左下角
        path.AddArc(myRect, 90, 90)
        path.CloseFigure()
        Return path
    End Function


    Private Sub MemberJRZF_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        ' Repaints on focus so the gray border from the Paint handler is drawn again.
        Me.Refresh()
    End Sub

    Private Sub GetMemberJRSMS()
        Dim nMem As Integer

        Dim stSql, stSheet As String
        Dim vDs As DataSet

        stSql = "select HolidayBless from SMSWatch"
        stSheet = "SYXX"

        Try
            ' If the query returns several rows, each one overwrites TextBox1 in turn, so the last
            ' row's template is the one shown.
            vDs = FIni_DB_Select(stSql, stSheet)
            If vDs.Tables(stSheet).Rows.Count > 0 Then
                nMem = 0
                Dim j As Integer = 0
                For nMem = j To vDs.Tables(stSheet).Rows.Count - 1
                    TextBox1.Text = vDs.Tables(stSheet).Rows(nMem).Item(0).ToString()
                Next
            End If
            vDs.Clear()
            vDs.Dispose()
        Catch myerr As Exception
            ' When an exception is thrown before Clear and Dispose run, the dataset is left
            ' undisposed and TextBox1 keeps its earlier text.
            myMsgBoxError(nTop, nLeft, "数据库错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    Private Sub GetMemberJRInfo()
        Dim nMem As Integer
        Dim stTmp As String
        Dim stSql, stSheet As String
        Dim vDs As DataSet

        stSql = "select memberID, memberName, b.memberlevelName, Mobile, birthday " & _
                " from member_Info as a, member_level as b where  b.memberLevelID=a.memberlevelID "
        stSheet = "SYXX"

        Try
            vDs = FIni_DB_Select(stSql, stSheet)
            ' With no members the grid is not cleared, so rows from an earlier fill would remain.
            If vDs.Tables(stSheet).Rows.Count > 0 Then
                nMem = 0
                MySuperDataView1.ClearMydataview()
                Dim j As Integer = 0
                For nMem = j To vDs.Tables(stSheet).Rows.Count - 1
                    With MySuperDataView1
                        ' Column 0 gets a 1-based row number: data row 0 is shown as "1".
                        stTmp = nMem + 1
                        .addNewRow = 4
                        .setUnitValue_TextBox(0, nMem) = stTmp
                        ' Every member starts ticked, so Button13 sends to all of them unless the
                        ' user unticks rows.
                        .CheckBoxCellValue(1, nMem) = True
                        ' Query columns map to grid columns in order: memberID to 2, memberName to
                        ' 3, level name to 4, Mobile to 5 and birthday to 6. Button13 reads the
                        ' name from column 3 and the phone number from column 5.
                        .setUnitValue_TextBox(2, nMem) = vDs.Tables(stSheet).Rows(nMem).Item(0)
                        .setUnitValue_TextBox(3, nMem) = vDs.Tables(stSheet).Rows(nMem).Item(1)
                        .setUnitValue_TextBox(4, nMem) = vDs.Tables(stSheet).Rows(nMem).Item(2)
                        .setUnitValue_TextBox(5, nMem) = vDs.Tables(stSheet).Rows(nMem).Item(3)
                        .setUnitValue_TextBox(6, nMem) = vDs.Tables(stSheet).Rows(nMem).Item(4)
                    End With
                Next
                MySuperDataView1.updateHead()
            End If
            vDs.Clear()
            vDs.Dispose()
        Catch myerr As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try

    End Sub
    Private Sub MemberJRZF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The region clips the form to the rounded outline, so anything drawn outside the corners
        ' is not shown.
        Dim FormPath As GraphicsPath = GetRoundedRectPath(Me.ClientRectangle, 20) '调用GetRoundedRectPath 方法（自定义函数）
        Me.Region = New Region(FormPath) '设置窗体区域，实现窗体不规则形状
        With Me
            .Top = nTop
            .Left = nLeft
        End With
        ' The columns are defined before GetMemberJRInfo runs because that method writes cells by
        ' column index.
        Call GetMemberJRSMS()
        With MySuperDataView1
            .setTextBoxColumn("序号", "序号")
            .setTextBoxColumn("会员编号", "会员编号")
            .setTextBoxColumn("会员名称", "会员名称")
            .setTextBoxColumn("等级", "等级")
            .setTextBoxColumn("手机", "手机")
            .setTextBoxColumn("生日", "生日")
            .setCheckBoxColumn("", "选", 1)
            .SetHead(0, 40)
            .SetHead(1, 0)
            .SetHead(2, 0)
            .SetHead(3, 0)
            .SetHead(4, 0)
            .SetHead(5, 0)
            .SetHead(6, 0)
            ' The checkbox column is read-only as well, and MySuperDataView1_Click flips its
            ' ticks.
            .setColumnsReadOnly(1) = True
            .setColumnsReadOnly(2) = True
            .setColumnsReadOnly(3) = True
            .setColumnsReadOnly(4) = True
            .setColumnsReadOnly(5) = True
            .setColumnsReadOnly(6) = True
        End With
        Call GetMemberJRInfo()
        Try
            MemberJRZF_stJRM = Pub_DT_GetNLHoliday(get_nl(Now).Trim)
        Catch ex As Exception
            ' get_nl's lunar table ends with the lunar year 2100: later dates have no lunar holiday.
            MemberJRZF_stJRM = ""
        End Try
        ' The Gregorian lookup is used only when the lunar lookup gives nothing, so a lunar
        ' holiday wins on a day that has both. The Gregorian key is the month and day, for example
        ' "10-01".
        If MemberJRZF_stJRM = "" Then
            MemberJRZF_stJRM = Pub_DT_GetYLHoliday(Now.ToString("MM-dd"))
        End If
        ' If neither lookup finds a holiday the form still opens, and %holiday% will be replaced
        ' with an empty string.
        If MemberJRZF_stJRM = "" Then
            MsgBox("今天不是节日，无需发送祝福短信。", MsgBoxStyle.OkOnly, "提示")
        Else
            Me.Label2.Text = "【" & MemberJRZF_stJRM & "】祝福短信发送"
        End If
    End Sub

    Private Sub MemberJRZF_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            Dim mouse_position As Point = sender.findform.mouseposition
            ' Converts the cursor's screen position to the form's new top-left corner. If the form
            ' was grabbed at (50,10) and the cursor is at (400,300), the form moves to (350,290).
            mouse_position.Offset(0 - mouse_offset.X, 0 - mouse_offset.Y)
            sender.findform.location = mouse_position
            Me.Refresh()
        End If
    End Sub

    Private Sub MemberJRZF_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        mouse_offset = New Point(e.X, e.Y)
    End Sub

    Private Sub MemberJRZF_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim grafic As Graphics = e.Graphics
        Using pen As New Pen(Color.Gray)
            grafic.DrawRectangle(pen, 0, 0, Me.ClientRectangle.Width - 2, Me.ClientRectangle.Height - 1)
        End Using
    End Sub

    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        ' The close button changes image with the pointer: the pressed image on mouse down, the
        ' hover image while the pointer moves over it, and the normal image on leave.
        FIni_SetBackImage(PictureBox2, "./img/child_Close3.gif")
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        FIni_SetBackImage(PictureBox2, "./img/child_Close2.gif")
    End Sub

    Private Sub PictureBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove
        FIni_SetBackImage(PictureBox2, "./img/child_close.gif")
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Returns the company name from the first row of System_Ini, trimmed. It returns an empty
    ''' string when there are no rows, when the value is DBNull or when any exception occurs,
    ''' because the Catch block is empty.
    ''' </summary>
    Private Function GetGSM() As String
        Dim stCom As String

        Dim stSql, stSheet As String
        Dim vDs As DataSet
        stCom = ""
        stSql = "select Ini_Company from System_Ini"
        stSheet = "SYXX"
        Try
            vDs = FIni_DB_Select(stSql, stSheet)
            If vDs.Tables(stSheet).Rows.Count > 0 Then
                If Not IsDBNull(vDs.Tables(stSheet).Rows(0).Item(0)) Then
                    stCom = vDs.Tables(stSheet).Rows(0).Item(0).ToString().Trim()
                End If
            End If
            vDs.Clear()
            vDs.Dispose()
        Catch myerr As Exception
        End Try
        Return stCom
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim stSMSContent As String = TextBox1.Text.Trim
        ' The test message uses the literal "XXX" as the member name, because it is not tied to
        ' any member row.
        Dim stSendContent As String = Replace(stSMSContent, "%name%", "XXX")
        stSendContent = Replace(stSendContent, "%company%", GetGSM())
        stSendContent = Replace(stSendContent, "%holiday%", MemberJRZF_stJRM)

        ' The placeholders are filled before these settings checks, so GetGSM queries the database
        ' even when the send is stopped here.
        If Ini_SMS_Name = "" Or Ini_SMS_PW = "" Then
            MsgBox("系统没有设置云讯用户名和密码，请先设置。", MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        If Ini_SMS_JKTEL = "" Then
            MsgBox("系统没有设置接收短信手机号，请先设置。", MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        If MsgBox("此测试短信将发送到【" & Ini_SMS_JKTEL & "】测试短信内容【" & stSendContent & "】", MsgBoxStyle.YesNo, "测试短信") = MsgBoxResult.Yes Then
            Dim nErr As Integer = Pub_SMS_Send(Ini_SMS_Name, Ini_SMS_PW, Ini_SMS_JKTEL, stSendContent)
            ' SMSErrorShow receives the result code from Pub_SMS_Send. The code treats a False
            ' return as a failed send.
            If SMSErrorShow(nErr, "发送测试短信") = False Then
                MsgBox("发送测试短信失败，请按照解决问题后再重新发送。", MsgBoxStyle.OkOnly, "测试短信")
                Exit Sub
            Else
                MsgBox("发送测试短信成功，请正确接收到测试短信后，再做批量发送。", MsgBoxStyle.OkOnly, "测试短信")
                Exit Sub
            End If
        End If
    End Sub

    Private Sub MySuperDataView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MySuperDataView1.Click
        ' Clicks on the view's last row are ignored. Button13 skips that row in the same way by
        ' stopping at GetRowsNumber - 2.
        If MySuperDataView1.GetSelectRowNum = MySuperDataView1.GetRowsNumber - 1 Then
            Exit Sub
        Else
            '获取选择行
            Dim nSelRow As Integer = MySuperDataView1.GetSelectRowNum()
            '判断选择行是否有钩
            If MySuperDataView1.CheckBoxCellValue(1, nSelRow) = True Then
                '去钩
                MySuperDataView1.CheckBoxCellValue(1, nSelRow) = False
            Else
                '加钩
                MySuperDataView1.CheckBoxCellValue(1, nSelRow) = True
            End If
        End If
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        ' The template is not trimmed here, unlike in Button1, so whitespace around it counts
        ' toward the 70-character limit.
        Dim stSMSTemple As String = TextBox1.Text
        Dim stSMSFinish As String = ""
        Dim i As Integer = 0
        Dim stCom As String = GetGSM()

        Dim nErrNum As Integer = 0
        Dim stJKTEL As String = ""
        If Ini_SMS_Name = "" Or Ini_SMS_PW = "" Then
            MsgBox("系统没有设置云讯用户名和密码，请先设置。", MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        Else
            Dim SMSSend_One As New SMSSend_One
            SMSSend_One.SMSSend_One_arraryList.Clear()
            ' Every ticked row is handled on its own. Each rejected row shows its own message box,
            ' and the remaining rows are still processed.
            For i = 0 To MySuperDataView1.GetRowsNumber - 2
                If MySuperDataView1.CheckBoxCellValue(1, i) Then
                    stSMSFinish = Replace(stSMSTemple, "%name%", MySuperDataView1.setUnitValue_TextBox(3, i).ToString.Trim)
                    stSMSFinish = Replace(stSMSFinish, "%company%", stCom)
                    stSMSFinish = Replace(stSMSFinish, "%holiday%", MemberJRZF_stJRM)
                    stJKTEL = MySuperDataView1.setUnitValue_TextBox(5, i).ToString.Trim
                    ' A number is accepted only if it is exactly 11 characters long and IsNumeric
                    ' accepts it.
                    If stJKTEL.Length > 11 Or stJKTEL.Length < 11 Then
                        nErrNum = nErrNum + 1
                        MsgBox("[" & stJKTEL & "]手机号不正确")
                    Else
                        If Not IsNumeric(stJKTEL) Then
                            nErrNum = nErrNum + 1
                            MsgBox("[" & stJKTEL & "]手机号不正确")
                        Else
                            ' The message must be shorter than 70 characters after substitution,
                            ' so a 70-character message is rejected.
                            If stSMSFinish.Length >= 70 Then
                                nErrNum = nErrNum + 1
                                MsgBox(stSMSFinish & " 此条短信超长。")
                            Else
                                ' Each entry is the phone number followed directly by the message
                                ' text. Because the number is always 11 characters at this point,
                                ' the first 11 characters of an entry are the number.
                                SMSSend_One.SMSSend_One_arraryList.Add(stJKTEL & stSMSFinish)
                            End If
                        End If
                    End If
                End If
            Next
            If SMSSend_One.SMSSend_One_arraryList.Count > 0 Then
                With SMSSend_One
                    .Visible = False
                    ' Centers the dialog in the screen's working area. For a 1920x1040 area and a
                    ' 600x400 dialog, nTop is 320 and nLeft is 660.
                    .nTop = (My.Computer.Screen.WorkingArea.Height - SMSSend_One.Height) / 2
                    .nLeft = (My.Computer.Screen.WorkingArea.Width - SMSSend_One.Width) / 2
                    .ShowDialog()
                    .Close()
                    .Dispose()
                End With
            End If
        End If
    End Sub
End Class

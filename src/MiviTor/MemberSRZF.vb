' Shows a borderless, rounded, draggable window that lists members whose birthday month and day
' match today's and lets the user send them a templated greeting by SMS. On load it positions
' itself from nTop and nLeft, loads the greeting template into TextBox1, defines the grid's seven
' columns and then fills one row per birthday member with its checkbox ticked. The %name% and
' %company% placeholders in the template are filled from the grid's name column and the
' Ini_Company setting. The test button sends one filled-in sample to the configured test phone,
' and the batch button queues each valid checked row for an SMSSend_One dialog.
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports MyDataView.My_DataGridView_S

Public Class MemberSRZF
    Public nTop As Single
    Public nLeft As Single

    ''' <summary>
    ''' Holds the cursor position relative to the form at the last MouseDown, so MouseMove can keep
    ''' that point under the cursor while dragging.
    ''' </summary>
    Private mouse_offset As Point  '记录鼠标的按下时的坐标

    Public Sub New()
        InitializeComponent()
        ' MouseDown is wired here instead of with Handles; without it mouse_offset stays at (0,0)
        ' and a drag snaps the form's corner to the cursor.
        AddHandler Me.MouseDown, AddressOf MemberSRZF_MouseDown
    End Sub

    ''' <summary>
    ''' r is used as the arc's bounding size, not a radius: r = 20 gives arcs in a 19x19 box after
    ''' the one-pixel shrink.
    ''' </summary>
    Private Function GetRoundedRectPath(ByVal Rectangle As Rectangle, ByVal r As Integer) As GraphicsPath
        Dim diameter As Integer = r
        ' Offset moves the whole rectangle up and left by one pixel. For a 300x200 client area
        ' Right becomes 299 and Bottom 199, so the right arcs start at X = 279 and the bottom arcs
        ' at Y = 179.
        Rectangle.Offset(-1, -1)
        Dim arc As Rectangle = New Rectangle(Rectangle.Location, New Size(diameter - 1, diameter - 1))
        Dim path As GraphicsPath = New GraphicsPath

        path.AddArc(arc, 180, 90)
        arc.X = Rectangle.Right - diameter
        path.AddArc(arc, 270, 90)
        arc.Y = Rectangle.Bottom - diameter
        path.AddArc(arc, 0, 90)
        arc.X = Rectangle.Left
        path.AddArc(arc, 90, 90)
        path.CloseFigure()

        Return path
    End Function
    Private Sub MemberSRZF_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Reads the birthday greeting template into TextBox1. Each row overwrites the text, so with
    ''' several rows the last one read wins. With no rows the box is left unchanged.
    ''' </summary>
    Private Sub GetMemberSRSMS()
        Dim mydataset As DataSet
        Dim ii As Integer
        Dim mysql As String
        Dim mytable As String

        mysql = "select BirthdayBless from SMSWatch"

        mytable = "SYXX"
        Dim jj As Integer
        Try

            mydataset = FIni_DB_Select(mysql, mytable)
            If mydataset.Tables(mytable).Rows.Count > 0 Then
                jj = 0
                For jj = 0 To mydataset.Tables(mytable).Rows.Count - 1
                    TextBox1.Text = mydataset.Tables(mytable).Rows(jj).Item(0).ToString
                Next

                ii = jj
            End If
            mydataset.Clear()
            mydataset.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "数据库错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    Private Sub GetMemberSRInfo()


        Dim mydataset As DataSet
        Dim ii As Integer
        Dim mytable As String
        Dim sql_str As String
        ' Month and Day compare only the month and day of the stored birthday, so the year is
        ' ignored. Only birthdays whose month and day are today's are returned.
        sql_str = "select memberID, memberName, b.memberlevelName, Mobile, birthday  " _
                & "from member_Info as a, member_level as b " _
                & "where  b.memberLevelID=a.memberlevelID" _
                & " and Month(birthday) = " & Now.Month & " and Day(birthday) = " & Now.Day


        mytable = "SYXX"
        Try
            mydataset = FIni_DB_Select(sql_str, mytable)
            If mydataset.Tables(mytable).Rows.Count > 0 Then
                Dim jj As Integer
                jj = 0
                Dim Myrowsig As String
                With MySuperDataView1

                    ' Clears the rows before refilling, so calling this again does not duplicate
                    ' members.
                    .ClearMydataview()
                    For jj = 0 To mydataset.Tables(mytable).Rows.Count - 1
                        ' Column 0 gets a 1-based sequence number, and column 1 starts ticked so
                        ' every member is selected for sending by default.
                        Myrowsig = jj + 1
                        .addNewRow = 4
                        .setUnitValue_TextBox(0, jj) = Myrowsig
                        .CheckBoxCellValue(1, jj) = True
                        ' Columns 2 to 6 take memberID, memberName, memberlevelName, Mobile and
                        ' birthday in query order. Button13_Click relies on column 3 being the
                        ' name and column 5 the phone.
                        .setUnitValue_TextBox(2, jj) = mydataset.Tables(mytable).Rows(jj).Item(0)
                        .setUnitValue_TextBox(3, jj) = mydataset.Tables(mytable).Rows(jj).Item(1)
                        .setUnitValue_TextBox(4, jj) = mydataset.Tables(mytable).Rows(jj).Item(2)
                        .setUnitValue_TextBox(5, jj) = mydataset.Tables(mytable).Rows(jj).Item(3)
                        .setUnitValue_TextBox(6, jj) = mydataset.Tables(mytable).Rows(jj).Item(4)
                    Next
                    .updateHead()
                End With
                ii = jj
            End If
            mydataset.Clear()
            mydataset.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub
    Private Sub MemberSRZF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The region is cut from the client rectangle at load, so it will not follow later
        ' resizes.
        Dim path As GraphicsPath = GetRoundedRectPath(Me.ClientRectangle, 20)
        Me.Region = New Region(path)
        ' nTop and nLeft must be set by the caller before the form loads, or the form opens at
        ' (0,0).
        Me.Top = nTop
        Me.Left = nLeft



        ' The template is loaded first and the grid filled last, because GetMemberSRInfo writes to
        ' the columns defined in between.
        GetMemberSRSMS()

        With Me.MySuperDataView1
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
            ' Every column except the sequence column is read-only, so ticks change only through
            ' the click handler below.
            .setColumnsReadOnly(1) = True
            .setColumnsReadOnly(2) = True
            .setColumnsReadOnly(3) = True
            .setColumnsReadOnly(4) = True
            .setColumnsReadOnly(5) = True
            .setColumnsReadOnly(6) = True
        End With
        GetMemberSRInfo()   '生日祝福
    End Sub
    Private Sub MemberSRZF_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            '如果是按下左右键触发的事件，则移动窗体
            '按下鼠标的全局坐标减去按下时的相对坐标，得到窗体的左上角的坐标
            Dim point As Point = sender.findform.mouseposition
            point.Offset(0 - mouse_offset.X, 0 - mouse_offset.Y)
            sender.findform.location = point
            Me.Refresh()
        End If
    End Sub

    Private Sub MemberSRZF_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        mouse_offset = New Point(e.X, e.Y)
    End Sub
    Private Sub MemberSRZF_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim g As Graphics = e.Graphics
        Dim pen As New Drawing.Pen(Color.Gray)

        ' This draws around the whole client area. The -2 and -1 keep the right and
        ' bottom lines inside it.
        g.DrawRectangle(pen, 0, 0, Me.ClientRectangle.Width - 2, Me.ClientRectangle.Height - 1)
        pen.Dispose()
    End Sub

    ''' <summary>
    ''' The three handlers swap the close button image for its pressed, normal and hover states.
    ''' </summary>
    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        FIni_SetBackImage(PictureBox2, "./img/child_Close3.gif")
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        FIni_SetBackImage(PictureBox2, "./img/child_Close2.gif")
    End Sub

    Private Sub PictureBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove
        FIni_SetBackImage(PictureBox2, "./img/child_close.gif")
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Me.Close()
        Me.Dispose()
    End Sub


    Private Sub MySuperDataView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MySuperDataView1.Click
        ' Clicks on the last row index are ignored, which matches the batch loop stopping before
        ' that row.
        If MySuperDataView1.GetSelectRowNum = MySuperDataView1.GetRowsNumber - 1 Then
            Exit Sub
        End If
        Dim myrowsid As Integer
        myrowsid = MySuperDataView1.GetSelectRowNum()

        ' Toggles the tick of the selected row.
        If MySuperDataView1.CheckBoxCellValue(1, myrowsid) Then
            MySuperDataView1.CheckBoxCellValue(1, myrowsid) = False
        Else
            MySuperDataView1.CheckBoxCellValue(1, myrowsid) = True
        End If


    End Sub

    ''' <summary>
    ''' Returns the trimmed Ini_Company value from the first row. It returns "" when there is no
    ''' row, the value is DBNull or the query throws, because the exception is swallowed.
    ''' </summary>
    Private Function GetGSM() As String
        Dim myDataset As DataSet
        Dim mysql As String
        Dim mytable As String

        GetGSM = ""
        mysql = "select Ini_Company from System_Ini"

        mytable = "SYXX"
        Try
            myDataset = FIni_DB_Select(mysql, mytable)
            If myDataset.Tables(mytable).Rows.Count > 0 Then
                If Not IsDBNull(myDataset.Tables(mytable).Rows(0).Item(0)) Then
                    GetGSM = myDataset.Tables(mytable).Rows(0).Item(0).ToString.Trim
                End If
            End If
            myDataset.Clear()
            myDataset.Dispose()
        Catch ex As Exception

        End Try
    End Function
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim mymessage As String
        mymessage = TextBox1.Text
        Dim mymessagesend As String
        mymessagesend = ""
        Dim jj, sjj As Integer
        jj = 0
        Dim gsm As String
        gsm = GetGSM()
        Dim mysend As Integer
        mysend = 0
        sjj = 0
        Dim mytel As String
        mytel = ""
        If Ini_SMS_Name = "" Or Ini_SMS_PW = "" Then
            MsgBox("系统没有设置艾克美用户名和密码，请先设置。", vbOKOnly, "提示")
            Exit Sub
        End If
        Dim m_SMSSend_One As SMSSend_One
        m_SMSSend_One = New SMSSend_One
        m_SMSSend_One.SMSSend_One_arraryList.Clear()

        ' Stops at GetRowsNumber - 2, so the last row index is never read.
        For jj = 0 To MySuperDataView1.GetRowsNumber - 2
            If MySuperDataView1.CheckBoxCellValue(1, jj) Then
                ' Replace compares case-sensitively here, so only the exact lowercase placeholders
                ' are filled.
                mymessagesend = Replace(mymessage, "%name%", MySuperDataView1.setUnitValue_TextBox(3, jj).ToString.Trim)
                mymessagesend = Replace(mymessagesend, "%company%", gsm)
                mytel = MySuperDataView1.setUnitValue_TextBox(5, jj).ToString.Trim
                ' A phone must be exactly 11 characters and numeric, and the filled message at
                ' most 69 characters. Each failing checked row adds to sjj and shows its own
                ' message box instead of stopping the loop.
                If mytel.Length > 11 Or mytel.Length < 11 Then
                    sjj = sjj + 1
                    MsgBox("[" + mytel + "]手机号不正确")
                ElseIf Not IsNumeric(mytel) Then
                    sjj = sjj + 1
                    MsgBox("[" + mytel + "]手机号不正确")
                ElseIf mymessagesend.Length >= 70 Then
                    sjj = sjj + 1
                    MsgBox(mymessagesend + " 此条短信超长。")
                Else
                    ' Each queued entry is the 11-character phone followed directly by the
                    ' message, with no separator.
                    m_SMSSend_One.SMSSend_One_arraryList.Add(mytel + mymessagesend)
                End If

            End If
        Next
        If m_SMSSend_One.SMSSend_One_arraryList.Count > 0 Then

            With m_SMSSend_One
                .Visible = False
                ' Centers the dialog on the working area. With a 1920x1040 area and a 400x300
                ' dialog, nTop is 370 and nLeft is 760.
                .nTop = (My.Computer.Screen.WorkingArea.Height - m_SMSSend_One.Height) / 2
                .nLeft = (My.Computer.Screen.WorkingArea.Width - m_SMSSend_One.Width) / 2
                .ShowDialog()
                .Close()
                .Dispose()
            End With
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim mymessagesend, mymessage As String
        mymessage = TextBox1.Text.Trim
        ' The test fills %name% with a fixed placeholder. Unlike the batch send, it makes no
        ' length or phone format check.
        mymessagesend = Replace(mymessage, "%name%", "XXX")
        mymessagesend = Replace(mymessagesend, "%company%", GetGSM())
        If Ini_SMS_Name = "" Or Ini_SMS_PW = "" Then
            MsgBox("系统没有设置艾克美用户名和密码，请先设置。", vbOKOnly, "提示")
            Exit Sub
        End If
        If Ini_SMS_JKTEL = "" Then
            MsgBox("系统没有设置接收短信手机号，请先设置。", vbOKOnly, "提示")
            Exit Sub
        End If
        Dim myflag As Integer
        If MsgBox("此测试短信将发送到【" + Ini_SMS_JKTEL + "】测试短信内容【" + mymessagesend + "】", MsgBoxStyle.YesNo, "测试短信") = vbYes Then
            ' The send result is passed to SMSErrorShow; a False return from it is reported as a
            ' failed test.
            myflag = Pub_SMS_Send(Ini_SMS_Name, Ini_SMS_PW, Ini_SMS_JKTEL, mymessagesend)
            If Not SMSErrorShow(myflag, "发送测试短信") Then
                MsgBox("发送测试短信失败，请按照解决问题后再重新发送。", vbOKOnly, "测试短信")
            Else
                MsgBox("发送测试短信成功，请正确接收到测试短信后，再做批量发送。", vbOKOnly, "测试短信")
                Exit Sub
            End If
        End If
    End Sub
End Class

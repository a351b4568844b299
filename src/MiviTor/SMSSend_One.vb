''' <summary>
''' Sends a batch of text messages on a background thread while this window shows the progress, and
''' draws the window with rounded corners and a drag-to-move behaviour. Before the form loads, the
''' caller fills SMSSend_One_arraryList with entries and sets nTop and nLeft. In each entry the
''' first 11 characters are the phone number and the rest is the text. Load starts MyMainThreadSMS,
''' which checks each number, passes valid ones to Pub_SMS_Send, logs the result and hands every
''' result line through InvokeOnForm to ShowSendLine on the UI thread. Once every entry has been
''' tried, the list is cleared and the exit button is enabled again.
''' </summary>
Public Class SMSSend_One
    ''' <summary>
    ''' This is the cursor position inside the form at the last MouseDown, in client coordinates.
    ''' MouseMove subtracts it from the screen position so that the grabbed point stays under the
    ''' cursor while dragging.
    ''' </summary>
    Dim mouse_offset As Point
    ''' <summary>
    ''' nTop and nLeft are applied only once, in Load, so they must be set before the form is first
    ''' shown.
    ''' </summary>
    Public nTop As Single
    Public nLeft As Single

    ''' <summary>
    ''' The worker reads this list by index and clears it when it finishes. sendCount is fixed at
    ''' the start, so an entry added after Load is never sent and is removed by the final Clear.
    ''' </summary>
    Public SMSSend_One_arraryList As New ArrayList  '包含手机号和内容的arraylist
    Private MyThread As Threading.Thread            '后台进行群消息发送的进程

    Public Sub New()
        InitializeComponent()
        ' MouseDown is wired here by hand rather than through Handles. It records the drag offset
        ' that MouseMove uses.
        AddHandler Me.MouseDown, AddressOf SMSSend_One_MouseDown
    End Sub

    '****************************************************************************************************/
    '*函数名:    GetRoundedRectPath                                                                      */
    '*时间:      2009-5-24 17:48:19                                                                      */
    '*参数:      [in]显示写法{类型}[out]目标 [inout]既作参数有作为目标                                  */
    '*参数: Rectangle {Rectangle} []
    '*参数: r {int} []
    '*返回值: GraphicsPath {System.Drawing.Drawing2D.GraphicsPath}
    '*功能描述:  获取圆角GraphicsPath                                                                    */
    '*调用:      内部/外部                                                                               */
    Private Function GetRoundedRectPath(ByVal Rectangle As Rectangle, ByVal r As Int32) As  _
                                                                   System.Drawing.Drawing2D.GraphicsPath
        ' /*单位是像素*/
        Rectangle.Offset(-1, -1)  ' /*控件大小有时不会自己调节，要手动设置大于控件的大小*/
        Dim loc As Point = Rectangle.Location
        ' Each corner arc sits in an (r-1) by (r-1) box. For r = 20 and a 300x200 client area, the
        ' offset rectangle has Right 299 and Bottom 199, so the boxes start at (-1,-1), (279,-1),
        ' (279,179) and (-1,179).
        Dim sizexy As New Size(r - 1, r - 1) '/*这里不-1在边缘出现白点，即看不到边缘阴影*/
        Dim arc As New Rectangle(loc, sizexy)
        Dim path As New System.Drawing.Drawing2D.GraphicsPath

        '/*Add(x, y, width, height, startAngle, sweepAngle )*/
        '/*左上*/
        path.AddArc(arc, 180, 90)
        '/*右上*/
        arc.X = Rectangle.Right - r
        ' The arcs are added with start angles 180, 270, 0 and 90, and each one reuses the
        ' previous box moved along one axis. GraphicsPath joins consecutive arcs with straight
        ' lines into one outline.
        path.AddArc(arc, 270, 90)

        '/*左下*/
        arc.Y = Rectangle.Bottom - r
        path.AddArc(arc, 0, 90)

        '/*右下*/
        arc.X = Rectangle.Left
        path.AddArc(arc, 90, 90)
        path.CloseFigure() ' /*CloseFigure是关,AddArc是开*/
        Return path
    End Function

    Private Sub SMSSend_One_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        Me.Refresh()
    End Sub

    '-------------------------------------------------
    '   函数名：CheckTel(ByVal stTel As String) As Boolean
    '   说明：检查电话号码是否正确
    '
    '-------------------------------------------------
    Private Function CheckTel(ByVal stTel As String) As Boolean
        ' Any failed test returns False at once, so only a number that passes all four checks
        ' reaches True.
        CheckTel = False
        If IsNumeric(stTel) = False Then
            CheckTel = False
            Exit Function
        End If

        If stTel.Length <> 11 Then
            CheckTel = False
            Exit Function
        End If

        If stTel.Chars(0) <> "1" Then
            CheckTel = False
            Exit Function
        End If

        ' For example, "13812345678" passes every test. "12812345678" fails here because its
        ' second digit is 2, and "1381234567" fails the length test because it has only 10 digits.
        If stTel.Chars(1) <> "3" And stTel.Chars(1) <> "5" And stTel.Chars(1) <> "8" Then
            CheckTel = False
            Exit Function
        End If

        CheckTel = True
    End Function

    '------------------------------------------------------------------------
    '   函数名：MyMainThreadSMS
    '   MyMainThreadSMS() 线程主程序
    '
    '   MyMainThreadSMS()
    '   说   明：用于批量发送短信主线程程序
    '------------------------------------------------------------------------
    Private Sub MyMainThreadSMS()
        Dim i As Integer = 0
        Dim sendCount As Integer = SMSSend_One_arraryList.Count  '本次所需要发送短信总数
        Dim intErrorCode As Integer
        Dim stTemp As String
        Dim stFlag As String
        Dim stAll As String
        Dim stTel As String
        Dim stMessage As String

        ' The loop counts from 1 so that i is the number of entries handled so far, which is shown
        ' in the label; entries are read at index i-1.
        For i = 1 To sendCount
            Try
                stAll = SMSSend_One_arraryList(i - 1).ToString.Trim
                ' For example, "13800000000 hello" gives stTel "13800000000" and stMessage "
                ' hello", because Right takes 17 - 11 = 6 characters and so keeps the separating
                ' space.
                stTel = Microsoft.VisualBasic.Strings.Left(stAll, 11)
                ' An entry shorter than 11 characters gives Right a negative length, which throws;
                ' the Catch below then records that entry as failed.
                stMessage = Microsoft.VisualBasic.Strings.Right(stAll, stAll.Length - 11)

                If CheckTel(stTel) = False Then
                    stTemp = " 【失败】 " & stTel & " " & stMessage
                Else
                    ' Only numbers that pass CheckTel reach Pub_SMS_Send. Its result code is
                    ' judged by SMSErrorShow, and a False result marks the entry as failed.
                    intErrorCode = Pub_SMS_Send(Ini_SMS_Name, Ini_SMS_PW, stTel, stMessage)
                    ''显示发送成功
                    If SMSErrorShow(intErrorCode, "发送短信") = False Then
                        stTemp = " 【失败】 " & stTel & " " & stMessage
                    Else
                        stTemp = " 【成功】 " & stTel & " " & stMessage
                    End If
                End If

                '记录日志文件
                ModuleThread_WriteLog(stTemp)
                ''日志信息在列表第一行
                InvokeOnForm(New ShowSendLineDelegate(AddressOf ShowSendLine), stTemp, i, sendCount)
                ' The thread pauses 200 ms after each entry handled without an exception, so a
                ' batch of 50 takes at least 10 seconds.
                Threading.Thread.Sleep(200)
            Catch ex As Exception
                ' The raw entry is shown here because the exception may have come before the
                ' split. The progress bar still advances, so the bar and the count reach the total
                ' even when entries fail.
                stTemp = " 【失败】 " & Convert.ToString(SMSSend_One_arraryList(i - 1)) & " " & ex.Message
                InvokeOnForm(New ShowSendLineDelegate(AddressOf ShowSendLine), stTemp, i, sendCount)
                ModuleThread_WriteLog(stTemp)
            End Try
        Next
        '清除arraylist数据
        SMSSend_One_arraryList.Clear()  '清除arraylist数据
        ' This runs only after every entry has been tried, so the exit button stays disabled for
        ' the whole batch.
        InvokeOnForm(New MethodInvoker(AddressOf EnableReturnButton))
    End Sub

    Private Delegate Sub ShowSendLineDelegate(ByVal stLine As String, ByVal nSent As Integer, ByVal nCount As Integer)

    Private Sub ShowSendLine(ByVal stLine As String, ByVal nSent As Integer, ByVal nCount As Integer)
        ' The newest result is inserted at the top, prefixed with the local time.
        ListBox1.Items.Insert(0, Now.ToString("yyyy-MM-dd HH:mm:ss") & stLine)
        ListBox1.Refresh()
        ' Each call takes one step toward the Maximum set in Load, so the bar is full exactly when
        ' nSent equals nCount.
        ProgressBar1.PerformStep()
        Label2.Text = "共" & nCount & "条短信 已发送" & nSent & "条"
    End Sub

    Private Sub EnableReturnButton()
        Button13.Enabled = True
    End Sub

    Private Sub InvokeOnForm(ByVal method As [Delegate], ByVal ParamArray args() As Object)
        Try
            ' Invoke blocks the worker until the UI thread has run the delegate, so lines appear
            ' in send order. If the handle is not yet created, the call is skipped without
            ' waiting.
            If Me.IsHandleCreated AndAlso Not Me.IsDisposed Then Me.Invoke(method, args)
        Catch ex As ObjectDisposedException
            ' The form has been closed; nothing left to show.
        Catch ex As InvalidOperationException
            ' The form has been closed; nothing left to show.
        End Try
    End Sub

    Private Sub SMSSend_One_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ''设置窗体和子控件边缘的圆角效果
        Dim myPath As Drawing2D.GraphicsPath = GetRoundedRectPath(Me.ClientRectangle, 20)
        ' The window is clipped to the rounded outline, so pixels outside the corners are neither
        ' drawn nor clickable.
        Me.Region = New Region(myPath)

        ''确定窗体在mainform的位置  
        With Me
            ' The position comes from the public nTop and nLeft fields that the caller sets.
            .Top = nTop
            .Left = nLeft
        End With

        ''直接调用其它线程中的控件时会引起主线程的异常，为了能够成功运行，取消这种跨线程的检查
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False

        ''退出按钮应无效化
        Button13.Enabled = False

        ' When nothing is queued, no thread starts and the exit button is enabled at once.
        If SMSSend_One_arraryList.Count = 0 Then
            MsgBox("没有短信要发送，请退出此窗口。")
            Button13.Enabled = True
            Exit Sub
        End If

        ''progress控件开始运行
        ProgressBar1.Maximum = SMSSend_One_arraryList.Count
        ' With Maximum set to N and a step of 1, the N calls to ShowSendLine fill the bar exactly.
        ProgressBar1.Step = 1
        Label2.Text = "共" & SMSSend_One_arraryList.Count & "条短信"

        ''启动后台进程进行发送。
        MyThread = New Threading.Thread(AddressOf MyMainThreadSMS)
        ' A new Thread is a foreground thread by default, so closing the window does not stop it;
        ' it keeps sending until the loop ends.
        MyThread.Start()
    End Sub

    '----------------------------------------------------------------
    '函数名：SMSSend_One_MouseMove
    '功  能：鼠标移动到窗口位置
    '  
    '--------------------------------------------------------------- 
    Private Sub SMSSend_One_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = MouseButtons.Left Or e.Button = MouseButtons.Right Then
            ' sender is this form, reached through a late-bound FindForm call, and MousePosition
            ' is the cursor in screen coordinates. For example, pressing at (10,5) and moving the
            ' cursor to (400,300) places the form at (390,295).
            Dim newpoint As Point = sender.findform.mouseposition
            newpoint.Offset(0 - mouse_offset.X, 0 - mouse_offset.Y)
            sender.findform.location = newpoint
            Me.Refresh()
        End If
    End Sub

    Private Sub SMSSend_One_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        mouse_offset = New Point(e.X, e.Y)
    End Sub

    '-------------------------------------------------
    '   函数名：SMSSend_One_Paint
    '功  能：描绘窗口边框
    '
    '   说   明：
    '-------------------------------------------------
    Private Sub SMSSend_One_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        'Define a pen  
        Dim myPen As New Pen(Color.Gray)
        '   Draw a rectangle.   
        e.Graphics.DrawRectangle(myPen, 0, 0, _
                   Me.ClientRectangle.Width - 2, Me.ClientRectangle.Height - 1)
        ' A new pen is created on every paint, so it is disposed here each time.
        myPen.Dispose()
    End Sub

    '-------------------------------------------------
    '   函数名:PictureBox2_MouseDown
    '   说   明： 窗体关闭图片处理
    '
    '------------------------------------------------
    Private Sub PictureBox2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        ' Three images give the close picture its pressed, leave and hover looks. The paths are
        ' resolved against the working directory.
        FIni_SetBackImage(PictureBox2, "./img/child_Close3.gif")
    End Sub

    '-------------------------------------------------
    '   函数名:PictureBox2_MouseLeave
    '   说   明： 窗体关闭图片处理
    '
    '------------------------------------------------
    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        FIni_SetBackImage(PictureBox2, "./img/child_Close2.gif")
    End Sub

    '-------------------------------------------------
    '   函数名：PictureBox2_MouseMove
    '功  能：窗体关闭图片处理
    '
    '   说   明：
    '-------------------------------------------------
    Private Sub PictureBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove
        FIni_SetBackImage(PictureBox2, "./img/child_close.gif")
    End Sub

    '-------------------------------------------------
    '   函数名：PictureBox2_Click
    '功  能：窗体关闭
    '
    '-------------------------------------------------
    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' The form is closed and then disposed. A worker still running afterwards sees IsDisposed
        ' in InvokeOnForm, so its UI updates are skipped.
        Me.Close()
        Me.Dispose()
    End Sub

    '-------------------------------------------------
    '   函数名：Button13_Click
    '功  能：窗体关闭
    '
    '-------------------------------------------------
    Private Sub Button13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button13.Click
        ' This is the same close path as the picture button. It can be reached only once Button13
        ' is enabled, which happens after the batch ends or when the list was empty.
        Me.Close()
        Me.Dispose()
    End Sub
End Class

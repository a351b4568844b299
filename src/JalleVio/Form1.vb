''' <summary>
''' A borderless tray window that signs a user in to a remote query server, starts or stops the
''' remote query service, and while it runs pushes sales, stock, profit, incoming-order, return and
''' member data from a background thread. Seven UI timers each set a "due" flag under its own mutex;
''' the worker thread polls those flags about once a minute, runs the matching upload when its
''' checkbox is ticked, then clears the flag. Login must succeed before Panel1 is enabled and the
''' service can be started. PubName, PubPW and PubRight carry the credentials and checkbox choices
''' into the server calls. Progress markers in the XML settings are reset at most once per day, when
''' the service starts.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Cursor position inside the form at the last mouse press, kept so dragging moves the window
    ''' without the grab point jumping.
    ''' </summary>
    Private mouse_offset As Point
    ''' <summary>
    ''' Each mutex guards only the flag of the same suffix, so a timer tick on the UI thread and the
    ''' worker thread clearing that flag never interleave on it.
    ''' </summary>
    Private Mutex_Sale As New System.Threading.Mutex()
    Private Mutex_Stock As New System.Threading.Mutex()
    Private Mutex_Profit As New System.Threading.Mutex()
    Private Mutex_InStock As New System.Threading.Mutex()
    Private Mutex_Return As New System.Threading.Mutex()
    Private Mutex_Member As New System.Threading.Mutex()
    Private Mutex_Ini As New System.Threading.Mutex()
    ''' <summary>
    ''' Loop guard for MyMainThread; nothing in this class sets it to False, so the worker ends only
    ''' when it is aborted.
    ''' </summary>
    Private bMyThread As Boolean = True
    ''' <summary>
    ''' The due flags start True, so the first pass of the worker runs every enabled upload at once
    ''' instead of waiting for the first tick.
    ''' </summary>
    Private bSale_Flg As Boolean = True
    Private bStock_Flg As Boolean = True
    Private bProfit_Flg As Boolean = True
    Private bInStock_Flg As Boolean = True
    Private bReturn_Flg As Boolean = True
    Private bMember_Flg As Boolean = True
    Private bIni_Flg As Boolean = True
    Private MyThread As System.Threading.Thread

    Public Sub New()
        InitializeComponent()
        ' MouseDown is wired by hand here while MouseMove uses Handles; both are needed for
        ' dragging to work.
        AddHandler MouseDown, AddressOf Form1_MouseDown
    End Sub

    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        mouse_offset = New Point(e.X, e.Y)
    End Sub

    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        ' Either button drags. Example: pressed at (30,10) inside the form with the cursor now at
        ' screen (500,300), the form moves to (470,290).
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            ' sender is late-bound Object, so FindForm and MousePosition are resolved at run time.
            Dim newcoord As Point = sender.findform.mouseposition
            newcoord.Offset(0 - mouse_offset.X, 0 - mouse_offset.Y)
            sender.findform.location = newcoord
            Me.Refresh()
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me
            ' Centres the form; the "/" gives a Double that is rounded on assignment, e.g.
            ' (1080-401)/2 = 339.5 becomes 340.
            .Top = (My.Computer.Screen.Bounds.Height - .Height) / 2
            .Left = (My.Computer.Screen.Bounds.Width - .Width) / 2
            .Icon = My.Resources.Cservice
        End With
        '托盘图标
        With NotifyIcon1
            .Visible = True
            .Text = "示例网络查询服务-未登录服务器"
            .Icon = My.Resources.Cservice2
        End With
        With HLine
            .Left = 20
            ' Leaves a 20-pixel margin on each side of the form for the separator line.
            .Width = Me.Width - 40
            .Height = 2
            .BorderStyle = BorderStyle.Fixed3D
            .BackColor = Color.White
        End With
        With Button2
            .Left = (Me.Width - Button2.Width) / 2
        End With
        '把记录在Db中缺省的用户名和密码设置到对话框中
        GetUserInfo()
        Panel1.Enabled = False

        Timer1.Interval = 10 * 60 * 1000 '10分钟通讯一次
        Timer1.Enabled = True

        Timer2.Interval = 30 * 60 * 1000 '30分钟通讯一次
        Timer2.Enabled = True

        Timer3.Interval = 11 * 60 * 1000 '11分钟通讯一次
        Timer3.Enabled = True

        Timer4.Interval = 60 * 60 * 1000 '检查入库单
        Timer4.Enabled = True

        ' 1.2 minutes evaluates to 72,000 ms.
        Timer5.Interval = 1.2 * 60 * 1000 '退货明细
        Timer5.Enabled = True

        ' Ticks hourly, but Timer6_Tick only raises the member flag during the 12 o'clock hour.
        Timer6.Interval = 60 * 60 * 1000 '会员信息
        Timer6.Enabled = True

        Timer7.Interval = 30 * 60 * 1000 '30分钟通讯一次
        Timer7.Enabled = True
    End Sub

    ''' <summary>
    ''' Fills the name and password boxes and the six upload checkboxes from the first row of
    ''' NetQuery; any missing row or thrown error shows the same database message.
    ''' </summary>
    Private Sub GetUserInfo()
        Dim DbName As String = "SYXX"
        Try
            Dim sSqlText As String = "select [Name],[PW],[ClentQuan]  from NetQuery"
            ' The table name passed here is also the key used to find the result table in the
            ' DataSet.
            Dim DsReturn As DataSet = FIni_DB_Select(sSqlText, DbName)
            If DsReturn.Tables(DbName).Rows.Count() <= 0 Then
                MsgBox("数据库错误，请恢复数据库或联系示例客服帮助解决。")
            Else
                If IsDBNull(DsReturn.Tables(DbName).Rows(0)(0)) Then
                    TextBox1.Text = ""
                Else
                    TextBox1.Text = DsReturn.Tables(DbName).Rows(0)(0).ToString.Trim()
                End If

                If IsDBNull(DsReturn.Tables(DbName).Rows(0)(1)) Then
                    TextBox2.Text = ""
                Else
                    TextBox2.Text = DsReturn.Tables(DbName).Rows(0)(1).ToString.Trim()
                End If
                ' A null choice column ticks all six boxes and leaves PubRight unchanged.
                If IsDBNull(DsReturn.Tables(DbName).Rows(0)(2)) Then
                    CheckBox1.Checked = True
                    CheckBox2.Checked = True
                    CheckBox3.Checked = True
                    CheckBox4.Checked = True
                    CheckBox5.Checked = True
                    CheckBox6.Checked = True
                Else
                    ' Character n of this value drives checkbox n+1, where "0" means ticked; e.g.
                    ' "010011" ticks boxes 1, 3 and 4. A value shorter than six characters throws
                    ' and ends in the Catch, after earlier boxes were already set.
                    Dim sMySet As String = DsReturn.Tables(DbName).Rows(0)(2).ToString.Trim()
                    PubRight = sMySet.Trim()
                    If sMySet(0) = "0" Then
                        CheckBox1.Checked = True
                    Else
                        CheckBox1.Checked = False
                    End If

                    If sMySet(1) = "0" Then
                        CheckBox2.Checked = True
                    Else
                        CheckBox2.Checked = False
                    End If

                    If sMySet(2) = "0" Then
                        CheckBox3.Checked = True
                    Else
                        CheckBox3.Checked = False
                    End If

                    If sMySet(3) = "0" Then
                        CheckBox4.Checked = True
                    Else
                        CheckBox4.Checked = False
                    End If

                    If sMySet(4) = "0" Then
                        CheckBox5.Checked = True
                    Else
                        CheckBox5.Checked = False
                    End If
                    If sMySet(5) = "0" Then
                        CheckBox6.Checked = True
                    Else
                        CheckBox6.Checked = False
                    End If
                End If
            End If
            DsReturn.Clear()
            DsReturn.Dispose()
        Catch ex As Exception
            MsgBox("数据库错误，请恢复数据库或联系示例客服帮助解决。")
        End Try
    End Sub

    Private Sub Form1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim g As Graphics = e.Graphics
        Using borderPen As New Pen(Color.Gray)
            ' The clip rectangle is used, so a full repaint outlines the whole client area while a
            ' partial repaint outlines only the invalidated region.
            g.DrawRectangle(borderPen, e.ClipRectangle.X, e.ClipRectangle.Y, e.ClipRectangle.Width - 2, e.ClipRectangle.Height - 1)
        End Using
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' Closing is refused until the user has logged out, i.e. while Button1 shows the logout
        ' caption.
        If Button1.Text <> "登录" Then
            MsgBox("关闭前，请先注销与服务器的链接。")
            Exit Sub
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' The three handlers below swap press, hover and normal images for the close button; the
    ''' minimize button repeats the pattern.
    ''' </summary>
    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        Me.PictureBox2.BackgroundImage = My.Resources.child_close3
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        Me.PictureBox2.BackgroundImage = My.Resources.child_Close2
    End Sub

    Private Sub PictureBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove
        Me.PictureBox2.BackgroundImage = My.Resources.child_close
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hiding rather than closing keeps the timers and worker thread running; the tray icon
        ' brings the window back.
        Me.Visible = False
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        Me.PictureBox1.BackgroundImage = My.Resources.child_min3
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        Me.PictureBox1.BackgroundImage = My.Resources.child_min
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        Me.PictureBox1.BackgroundImage = My.Resources.child_min2
    End Sub
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Minimizing also hides the window, so only the tray icon remains until it is
        ' double-clicked.
        If WindowState = FormWindowState.Minimized Then
            Me.Visible = False
        End If
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Me.Visible = True
        Me.Show()
        Me.Focus()
        WindowState = System.Windows.Forms.FormWindowState.Normal
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.vendor.example/serviceZhuce.aspx")
    End Sub
    ''' <summary>
    ''' Stores PubName and PubPW, with single quotes doubled, into every row of NetQuery; returns
    ''' the database call's result, or False if it throws.
    ''' </summary>
    Private Function SaveNamePW() As Boolean
        Dim bReturn As Boolean = False
        Try
            '''''''将用户名和密码记录在db中
            Dim sSqlText As String = "UPDATE NetQuery set [Name]='" + Replace(PubName, "'", "''") + "', [PW]='" + Replace(PubPW, "'", "''") + "'"

            bReturn = FIni_DB_Exece(sSqlText)
        Catch ex As Exception
            bReturn = False
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Button1's caption doubles as login/logout state: the login caption means signed out.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Button1.Text = "登录" Then
            If TextBox1.Text.Trim() = "" Then
                MsgBox("用户名不能为空")
                Exit Sub
            End If
            If TextBox2.Text.Trim() = "" Then
                MsgBox("密码不能为空")
                Exit Sub
            End If
            ' Trimmed limits of 11 characters for the name and 9 for the password are checked
            ' before any server call.
            If TextBox1.Text.Trim.Length() > 11 Then
                MsgBox("用户名超长")
                Exit Sub
            End If
            If TextBox2.Text.Trim.Length() > 9 Then
                MsgBox("密码超长")
                Exit Sub
            End If
            If netQuery_Login(TextBox1.Text.Trim(), TextBox2.Text.Trim()) Then
                With Label4
                    ' The name label takes the place of the hidden name box, with the status label
                    ' 2 pixels to its right.
                    .Top = Label2.Top
                    .Left = TextBox1.Left
                    .Text = TextBox1.Text.Trim()
                    .Visible = True
                End With
                With Label5
                    .Top = Label2.Top
                    .Left = Label4.Left + Label4.Width + 2
                    .Text = "已经成功连接服务器"
                    .Visible = True
                End With
                TextBox1.Visible = False
                Label3.Visible = False
                TextBox2.Visible = False
                LinkLabel1.Visible = False
                Button1.Text = "注销"
                Panel1.Enabled = True
                Me.Refresh()
                ' PubName and PubPW must be set before SaveNamePW, which reads them instead of the
                ' text boxes.
                PubName = TextBox1.Text.Trim()
                PubPW = TextBox2.Text.Trim()
                SaveNamePW()
                MsgBox("登录服务器成功，您可开启远程查询功能。")
            Else
                MsgBox("登录服务器失败，请重新输入用户名和密码。")
            End If
        Else
            If MyThread IsNot Nothing Then
                ' Logging out stops the worker first so no upload runs against a session that is
                ' about to close.
                MyThread.Abort()
            End If
            TextBox1.Visible = True
            Label3.Visible = True
            TextBox2.Visible = True
            LinkLabel1.Visible = True
            Button1.Text = "登录"
            Label4.Visible = False
            Label5.Visible = False
            Panel1.Enabled = False
            ' The server service is closed only if it was started; otherwise logout changes just
            ' the local UI.
            If Button2.Text = "断  开" Then
                If netQuery_Close(PubName, PubPW) Then '注销登录
                    MsgBox("成功与服务器断开。")
                Else
                    MsgBox("与服务器断开失败，请重试。")
                End If
                CheckBox1.Enabled = True
                CheckBox2.Enabled = True
                CheckBox3.Enabled = True
                CheckBox4.Enabled = True
                CheckBox5.Enabled = True
                CheckBox6.Enabled = True
                Button2.Text = "开  启"
                NotifyIcon1.Icon = My.Resources.Cservice2
            End If

        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Button2.Text = "开  启" Then
            ' PubRight, the checkbox choices loaded in GetUserInfo, is sent along with the
            ' credentials.
            If netQuery_Open(PubName, PubPW, PubRight) Then '开启远程查询服务
                MsgBox("开启成功。")
                ' The checkboxes are locked while the service runs and unlocked only when it is
                ' stopped here or by logout.
                CheckBox1.Enabled = False
                CheckBox2.Enabled = False
                CheckBox3.Enabled = False
                CheckBox4.Enabled = False
                CheckBox5.Enabled = False
                CheckBox6.Enabled = False
                Button2.Text = "断  开"
                NotifyIcon1.Icon = My.Resources.Cservice

                ' Compares day-of-month only: stored "07" with today "08" resets every progress
                ' marker, while a restart on the same day keeps them.
                If FIni_XML_Read("NowDate").Trim() <> Now.ToString("dd") Then
                    FIni_XML_Write("saleNumber", "0")
                    FIni_XML_Write("SaleID", "")
                    FIni_XML_Write("NowDate", Now.ToString("dd"))
                    FIni_XML_Write("ProfitID", "")
                    FIni_XML_Write("OrderBlockNum", "0") '进货明细
                    FIni_XML_Write("returnID", "0") '退货明细
                    FIni_XML_Write("memberNumber", "0") '会员信息
                End If

                ' A new worker is created on every start; the previous one was aborted on stop or
                ' logout.
                MyThread = New System.Threading.Thread(AddressOf MyMainThread)
                MyThread.Start()
            Else
                MsgBox("开启失败，请重试。")
            End If

        Else
            ' The worker is aborted before the server close call, matching the logout path.
            MyThread.Abort()
            If netQuery_Close(PubName, PubPW) Then '关闭远程查询服务
                MsgBox("成功与服务器断开。")
            Else
                MsgBox("与服务器断开失败，请重试。")
            End If
            CheckBox1.Enabled = True
            CheckBox2.Enabled = True
            CheckBox3.Enabled = True
            CheckBox4.Enabled = True
            CheckBox5.Enabled = True
            CheckBox6.Enabled = True
            Button2.Text = "开  启"
            NotifyIcon1.Icon = My.Resources.Cservice2
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Runs the member query and upload on the UI thread on demand, without touching the member
        ' flag or deleting the generated file.
        Query_Member()
        netQuery_Member()

    End Sub

    '' 这个线程用来定时发送数据，最小时间>1分钟，
    Private Sub MyMainThread()
        ' Each pass checks the due flags in a fixed order (settings, sales, stock, profit,
        ' incoming orders, returns, members) with 100 ms gaps, then sleeps a minute, so a flag
        ' raised by a timer is handled up to about a minute later.
        System.Threading.Thread.Sleep(1000) '1秒钟
        While (True)
            If bMyThread = False Then
                Exit While
            End If
            If bIni_Flg Then
                ' The settings XML is built first and then sent; the flag is cleared only after
                ' both calls return.
                Create_IniXML()
                netQuery_SsyIni()
                Mutex_Ini.WaitOne()
                bIni_Flg = False
                Mutex_Ini.ReleaseMutex()
            End If


            ' Unchecked categories keep their flag True, so they run on the first pass after being
            ' re-enabled.
            If bSale_Flg = True And CheckBox1.Checked = True Then
                Dim sSaleID As String = FIni_XML_Read("SaleID")
                If sSaleID = "" Then
                    ' An empty marker becomes "0" through implicit conversion, starting from the
                    ' beginning.
                    sSaleID = 0
                End If
                Dim arrRlt As ArrayList = Query_Sale(sSaleID)

                Mutex_Sale.WaitOne()
                bSale_Flg = False
                Mutex_Sale.ReleaseMutex()
            End If

            '''''''''''''''stock'''''''''
            System.Threading.Thread.Sleep(100)
            If bStock_Flg = True And CheckBox2.Checked = True Then
                selectStock_XML()
                netQuery_Stock()
                Try
                    ' Delete errors are swallowed so a locked or missing file still lets the flag
                    ' be cleared.
                    System.IO.File.Delete(Application.StartupPath & "\etc\myStock.xml")
                Catch ex As Exception

                End Try
                Mutex_Stock.WaitOne()
                bStock_Flg = False
                Mutex_Stock.ReleaseMutex()
            End If

            '''''''''''''''profit'''''''''
            System.Threading.Thread.Sleep(100)
            If bProfit_Flg = True And CheckBox3.Checked Then
                Dim sProfitID As String = FIni_XML_Read("ProfitID")
                If sProfitID = "" Then
                    sProfitID = 0
                End If

                Select_Profit(sProfitID)

                Mutex_Profit.WaitOne()
                bProfit_Flg = False
                Mutex_Profit.ReleaseMutex()
            End If

            System.Threading.Thread.Sleep(100)
            If bInStock_Flg = True And CheckBox4.Checked Then
                Dim BlockDs As ArrayList = FindBlockOrder()
                If BlockDs.Count > 0 Then
                    Dim sBlockNum As String = FIni_XML_Read("OrderBlockNum")
                    Dim iBlockNum As Integer = CInt(sBlockNum)
                    ' Incoming orders are sent only when the count grew past the stored count;
                    ' e.g. 5 found with 3 stored sends all 5 and stores "5". The daily reset back
                    ' to "0" makes the next run send again.
                    If BlockDs.Count > iBlockNum Then
                        '//have new in stock order
                        CreateInStock_XML(BlockDs)
                        netQuery_InStock()

                        FIni_XML_Write("OrderBlockNum", BlockDs.Count.ToString.Trim())
                        If IO.File.Exists(Application.StartupPath & "\etc\myInStock.xml") Then
                            IO.File.Delete(Application.StartupPath & "\etc\myInStock.xml")
                        End If
                    End If
                End If

                Mutex_InStock.WaitOne()
                bInStock_Flg = False
                Mutex_InStock.ReleaseMutex()
            End If

            System.Threading.Thread.Sleep(100)
            If bReturn_Flg And CheckBox5.Checked Then
                Dim sReturnID As String = FIni_XML_Read("returnID")
                If sReturnID = "" Then
                    sReturnID = 0
                End If


                Query_Return(sReturnID)


                Mutex_Return.WaitOne()
                bReturn_Flg = False
                Mutex_Return.ReleaseMutex()
            End If
            System.Threading.Thread.Sleep(100)
            If bMember_Flg And CheckBox6.Checked Then
                Dim sMemberNumber As String = FIni_XML_Read("memberNumber")
                ' The flag is cleared only when GetMemberNumber returns False; otherwise it stays
                ' True and the check repeats on every pass.
                If GetMemberNumber(sMemberNumber) = False Then
                    Dim newMEm As Integer = Query_Member()
                    netQuery_Member()
                    Try
                        System.IO.File.Delete(Application.StartupPath & "\etc\myMember.xml")
                    Catch ex As Exception

                    End Try
                    ' The new member count from Query_Member becomes the marker compared next
                    ' time.
                    FIni_XML_Write("memberNumber", newMEm)

                    Mutex_Member.WaitOne()
                    bMember_Flg = False
                    Mutex_Member.ReleaseMutex()
                End If
            End If
            ' This one-minute sleep sets the worker's polling granularity, finer than every timer
            ' interval.
            System.Threading.Thread.Sleep(1000 * 60) '1分钟
        End While
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Mutex_Sale.WaitOne()
        bSale_Flg = True
        Mutex_Sale.ReleaseMutex()
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Mutex_Stock.WaitOne()
        bStock_Flg = True
        Mutex_Stock.ReleaseMutex()
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Mutex_Profit.WaitOne()
        bProfit_Flg = True
        Mutex_Profit.ReleaseMutex()
    End Sub

    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        Mutex_InStock.WaitOne()
        bInStock_Flg = True
        Mutex_InStock.ReleaseMutex()
    End Sub

    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        Mutex_Return.WaitOne()
        bReturn_Flg = True
        Mutex_Return.ReleaseMutex()
    End Sub

    Private Sub Timer6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer6.Tick
        ' The hour is checked as a two-digit 24-hour string, so only a tick between 12:00 and
        ' 12:59 raises the member flag.
        If Now.ToString("HH").Trim() <> "12" Then
            Exit Sub
        End If
        Mutex_Member.WaitOne()
        bMember_Flg = True
        Mutex_Member.ReleaseMutex()
    End Sub

    Private Sub Timer7_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer7.Tick
        Mutex_Ini.WaitOne()
        bIni_Flg = True
        Mutex_Ini.ReleaseMutex()
    End Sub
End Class

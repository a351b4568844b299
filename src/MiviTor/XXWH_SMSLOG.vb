''' <summary>
''' Lets a user view and prune the log files kept in the smslog folder under the application's
''' start-up path. On load, the form places itself inside the Main MDI parent's Panel1, lays out its
''' controls, fills ComboBox2 with retention choices and calls ShowAllLogFile, which lists every
''' file and shows the last one through FIni_ReadSMSLog. Button1 maps the chosen ComboBox2 text to
''' one of six DeleteFile_ methods. Each of them deletes the files whose name prefix falls outside
''' its kept period, reports the count, then clears ListBox1 and calls ShowAllLogFile to rebuild it.
''' Clicking a list entry loads that file into RichTextBox1.
''' </summary>
Public Class XXWH_SMSLOG
    ''' <summary>
    ''' Keeps only the file named exactly today's yyyyMMdd plus ".log". The test compares the whole
    ''' trimmed name, so a file for today with any other extension or suffix is deleted too. The
    ''' count kk decides which message is shown.
    ''' </summary>
    Private Sub DeleteFile_Day()
        '将smslog文件下的所有文件删除 => 保留当天
        Dim _date As String = Now.ToString("yyyyMMdd") & ".log"
        Dim dtr As New IO.DirectoryInfo(Application.StartupPath & "\smslog\")
        Dim flsb() As IO.FileInfo = dtr.GetFiles()
        Dim flsb1 As IO.FileInfo
        Dim kk As Integer = 0
        For Each flsb1 In flsb
            If flsb1.Name.Trim <> _date Then
                flsb1.Delete()
                kk += 1
            End If
        Next
        ' When nothing was deleted, the method returns before clearing ListBox1, so the list keeps
        ' its current entries and selection.
        If kk = 0 Then
            myMsgBoxInfo(0, 0, "没有可删除日志。")
            Exit Sub
        End If
        myMsgBoxOK(0, 0, "删除" & kk & "个日志文件")
        ListBox1.Items.Clear()
        Call ShowAllLogFile()
    End Sub
    ''' <summary>
    ''' Keeps files whose trimmed name starts with the current yyyyMM. Only the first six characters
    ''' are compared, so "yyyyMMdd.log" from this month survives. Any name shorter than six
    ''' characters, or one that does not start with this month, is deleted.
    ''' </summary>
    Private Sub DeleteFile_Month()
        '将smslog文件下的所有文件删除 => 保留当月
        Dim _date As String = Now.ToString("yyyyMM")
        Dim atr As String = ""
        Dim dtr As New IO.DirectoryInfo(Application.StartupPath & "\smslog\")
        Dim flsb() As IO.FileInfo = dtr.GetFiles()
        Dim flsb1 As IO.FileInfo
        Dim kk As Integer = 0
        For Each flsb1 In flsb
            atr = Microsoft.VisualBasic.Left(flsb1.Name.Trim, 6)
            If atr <> _date Then
                flsb1.Delete()
                kk += 1
            End If
        Next
        If kk = 0 Then
            myMsgBoxInfo(0, 0, "没有可删除日志。")
            Exit Sub
        End If
        myMsgBoxOK(0, 0, "删除" & kk & "个日志文件")
        ListBox1.Items.Clear()
        Call ShowAllLogFile()
    End Sub
    ''' <summary>
    ''' Follows the same pattern as the month version but compares the first four characters, so
    ''' every file whose name starts with the current yyyy survives.
    ''' </summary>
    Private Sub DeleteFile_Year()
        '将smslog文件下的所有文件删除 => 保留当年
        Dim _date As String = Now.ToString("yyyy")
        Dim atr As String = ""
        Dim dtr As New IO.DirectoryInfo(Application.StartupPath & "\smslog\")
        Dim flsb() As IO.FileInfo = dtr.GetFiles()
        Dim flsb1 As IO.FileInfo
        Dim kk As Integer = 0
        For Each flsb1 In flsb
            atr = Microsoft.VisualBasic.Left(flsb1.Name.Trim, 4)
            If atr <> _date Then
                flsb1.Delete()
                kk += 1
            End If
        Next
        If kk = 0 Then
            myMsgBoxInfo(0, 0, "没有可删除日志。")
            Exit Sub
        End If
        myMsgBoxOK(0, 0, "删除" & kk & "个日志文件")
        ListBox1.Items.Clear()
        Call ShowAllLogFile()
    End Sub
    ''' <summary>
    ''' Keeps three months: the current one and the two before it.
    ''' </summary>
    Private Sub DeleteFile_3Month()
        '将smslog文件下的所有文件删除 => 保留三个月
        Dim _date As String = Now.ToString("yyyyMM")
        Dim _date_2, _date_1 As String
        Dim atr As String = ""
        ' AddMonths carries across the year boundary. When Now is in a January, _date_1 and
        ' _date_2 become December and November of the previous year rather than an invalid month.
        _date_1 = Now.AddMonths(-1).ToString("yyyyMM")
        ' The yyyyMM text is kept as a String, so the comparison below matches a name prefix
        ' with that text, such as "202312".
        _date_2 = Now.AddMonths(-2).ToString("yyyyMM")

        Dim dtr As New IO.DirectoryInfo(Application.StartupPath & "\smslog\")
        Dim flsb() As IO.FileInfo = dtr.GetFiles()
        Dim flsb1 As IO.FileInfo
        Dim kk As Integer = 0
        For Each flsb1 In flsb
            atr = Microsoft.VisualBasic.Left(flsb1.Name.Trim, 6)
            ' A file is deleted only when its six-character prefix differs from all three kept
            ' months; "And" evaluates every comparison, which only costs a few string tests.
            If (atr <> _date) And (atr <> _date_1) And (atr <> _date_2) Then
                flsb1.Delete()
                kk += 1
            End If
        Next
        If kk = 0 Then
            myMsgBoxInfo(0, 0, "没有可删除日志。")
            Exit Sub
        End If
        myMsgBoxOK(0, 0, "删除" & kk & "个日志文件")
        ListBox1.Items.Clear()
        Call ShowAllLogFile()
    End Sub
    ''' <summary>
    ''' Keeps six months, using month offsets 0 through -5.
    ''' </summary>
    Private Sub DeleteFile_6Month()
        '将smslog文件下的所有文件删除 => 保留半年
        Dim _date As String = Now.ToString("yyyyMM")
        Dim _date_5, _date_4, _date_3, _date_2, _date_1 As String
        Dim atr As String = ""
        _date_1 = Now.AddMonths(-1).ToString("yyyyMM")
        _date_2 = Now.AddMonths(-2).ToString("yyyyMM")
        _date_3 = Now.AddMonths(-3).ToString("yyyyMM")
        _date_4 = Now.AddMonths(-4).ToString("yyyyMM")
        _date_5 = Now.AddMonths(-5).ToString("yyyyMM")

        Dim dtr As New IO.DirectoryInfo(Application.StartupPath & "\smslog\")
        Dim flsb() As IO.FileInfo = dtr.GetFiles()
        Dim flsb1 As IO.FileInfo
        Dim kk As Integer = 0
        For Each flsb1 In flsb
            atr = Microsoft.VisualBasic.Left(flsb1.Name.Trim, 6)
            If (atr <> _date) And (atr <> _date_1) And (atr <> _date_2) And (atr <> _date_3) And (atr <> _date_4) And (atr <> _date_5) Then
                flsb1.Delete()
                kk += 1
            End If
        Next
        If kk = 0 Then
            myMsgBoxInfo(0, 0, "没有可删除日志。")
            Exit Sub
        End If
        myMsgBoxOK(0, 0, "删除" & kk & "个日志文件")
        ListBox1.Items.Clear()
        Call ShowAllLogFile()
    End Sub
    ''' <summary>
    ''' Keeps the current month plus the eleven before it, a rolling window that can span two
    ''' calendar years, unlike DeleteFile_Year, which keeps only the current calendar year.
    ''' </summary>
    Private Sub DeleteFile_1Year()
        '将smslog文件下的所有文件删除 => 保留一年
        Dim _date As String = Now.ToString("yyyyMM")
        Dim _date_11, _date_10, _date_9, _date_8, _date_7, _date_6, _date_5, _date_4, _date_3, _date_2, _date_1 As String
        Dim atr As String = ""
        _date_1 = Now.AddMonths(-1).ToString("yyyyMM")
        _date_2 = Now.AddMonths(-2).ToString("yyyyMM")
        _date_3 = Now.AddMonths(-3).ToString("yyyyMM")
        _date_4 = Now.AddMonths(-4).ToString("yyyyMM")
        _date_5 = Now.AddMonths(-5).ToString("yyyyMM")
        _date_6 = Now.AddMonths(-6).ToString("yyyyMM")
        _date_7 = Now.AddMonths(-7).ToString("yyyyMM")
        _date_8 = Now.AddMonths(-8).ToString("yyyyMM")
        _date_9 = Now.AddMonths(-9).ToString("yyyyMM")
        _date_10 = Now.AddMonths(-10).ToString("yyyyMM")
        _date_11 = Now.AddMonths(-11).ToString("yyyyMM")

        Dim dtr As New IO.DirectoryInfo(Application.StartupPath & "\smslog\")
        Dim flsb() As IO.FileInfo = dtr.GetFiles()
        Dim flsb1 As IO.FileInfo
        Dim kk As Integer = 0
        For Each flsb1 In flsb
            atr = Microsoft.VisualBasic.Left(flsb1.Name.Trim, 6)
            If (atr <> _date) And (atr <> _date_1) And (atr <> _date_2) And (atr <> _date_3) And (atr <> _date_4) And (atr <> _date_5) And (atr <> _date_6) And (atr <> _date_7) And (atr <> _date_8) And (atr <> _date_9) And (atr <> _date_10) And (atr <> _date_11) Then
                flsb1.Delete()
                kk += 1
            End If
        Next
        If kk = 0 Then
            myMsgBoxInfo(0, 0, "没有可删除日志。")
            Exit Sub
        End If
        myMsgBoxOK(0, 0, "删除" & kk & "个日志文件")
        ListBox1.Items.Clear()
        Call ShowAllLogFile()
    End Sub
    ''' <summary>
    ''' Dispatches on the trimmed combo text, which must equal one of the six strings added in the
    ''' Load handler; any other text matches no Case and nothing is deleted.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim kk As String = ComboBox2.Text.Trim
        Select Case kk
            Case "保留当天"
                Call DeleteFile_Day()
            Case "保留当月"
                Call DeleteFile_Month()
            Case "保留当年"
                Call DeleteFile_Year()
            Case "保留三个月"
                Call DeleteFile_3Month()
            Case "保留半年"
                Call DeleteFile_6Month()
            Case "保留一年"
                Call DeleteFile_1Year()
        End Select
    End Sub

    Private Sub XXWH_SMSLOG_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form stays hidden while it is attached to Main and moved and resized to
        ' Main.Panel1's bounds.
        Me.Visible = False
        Me.MdiParent = Main
        With Me
            .Top = Main.Panel1.Top
            .Left = Main.Panel1.Left
            .Width = Main.Panel1.Width
            .Height = Main.Panel1.Height
        End With
        With Panel1
            .Top = 0
            .Left = 0
            .Width = Me.Width
        End With
        With ListBox1
            .Top = Panel1.Top + Panel1.Height
            .Left = 0
            .Height = Me.Height - Panel1.Height
        End With
        With RichTextBox1
            .Top = ListBox1.Top
            .Left = ListBox1.Width
            .Width = Me.Width - ListBox1.Width
            .Height = ListBox1.Height
            ' A RightMargin far wider than the box keeps long log lines from wrapping.
            .RightMargin = 100000
        End With
        With Label2
            ' Label2 is centred over the list box and Label3 over the text box. Both start hidden,
            ' and ShowAllLogFile or the click handler turn them on.
            .Left = (ListBox1.Width - Label2.Width) / 2
            .Top = (ListBox1.Height - Label2.Height) / 2
            .Visible = False
        End With
        With Label3
            .Top = Label2.Top
            .Left = (RichTextBox1.Width - Label3.Width) / 2 + ListBox1.Width
            .Visible = False
        End With
        With ComboBox2
            .Items.Add("保留当天")
            .Items.Add("保留当月")
            .Items.Add("保留当年")
            .Items.Add("保留三个月")
            .Items.Add("保留半年")
            .Items.Add("保留一年")
            ' Index 1 makes "保留当月" the default choice.
            .SelectedIndex = 1
        End With

        Call ShowAllLogFile()
    End Sub
    ''' <summary>
    ''' Creates the folder on first use, then appends every file name to ListBox1 without clearing
    ''' it first, so the delete methods clear the list before calling this.
    ''' </summary>
    Private Sub ShowAllLogFile()
        Dim dtr As New IO.DirectoryInfo(Application.StartupPath & "\smslog\")
        If dtr.Exists = False Then
            dtr.Create()
            Label2.Visible = True
        End If
        Dim flsb() As IO.FileInfo = dtr.GetFiles()
        ' Label2 stays visible only if the loop below adds no entries, since each iteration hides
        ' it.
        Label2.Visible = True

        Dim flsb1 As IO.FileInfo
        Dim kk As Integer = 0
        Dim kix As String = ""
        For Each flsb1 In flsb
            ListBox1.Items.Add(flsb1.Name)
            Label2.Visible = False
            kix = flsb1.Name.Trim
            ' Selecting each new index leaves the last file selected, and kix holds that same
            ' name, so the selection and the text loaded after the loop agree. With two files, kk
            ' goes 0 then 1 and index 1 ends up selected.
            ListBox1.SelectedIndex = kk
            kk += 1
        Next
        '显示详细日志信息
        If FIni_ReadSMSLog(kix, RichTextBox1) = False Then Label3.Visible = True

    End Sub

    Private Sub ListBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.Click
        ' There is nothing to load when the list is empty.
        If ListBox1.Items.Count < 1 Then Exit Sub
        Dim fname As String = ListBox1.SelectedItem.ToString.Trim
        ' The text is cleared and Label3 hidden before reading, so a failed read leaves an empty
        ' box with Label3 shown rather than the previous file's text.
        RichTextBox1.Text = ""
        Label3.Visible = False
        If FIni_ReadSMSLog(fname, RichTextBox1) = False Then Label3.Visible = True

    End Sub
End Class

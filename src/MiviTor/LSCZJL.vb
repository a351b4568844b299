''' <summary>
''' Form shown inside the main MDI window that lists the files in the "log" folder under the startup
''' path, shows one in a rich text box, and deletes older files by a retention rule picked from a
''' combo box. On load it takes over Main.Panel1's area, lays out a top panel, the list on the left
''' and the viewer on the right, fills the six retention choices, and calls ShowAllLogFile.
''' ShowAllLogFile lists every file, selects the last one, and reads it through FIni_ReadLog.
''' Clicking a list entry reads that file instead. The delete button maps the chosen text to one
''' DeleteFile_ routine, which compares a date built from Now with each file name, deletes files
''' that do not match, reports the count, and reloads the list if anything was removed. Label2 marks
''' an empty folder and Label3 a log that could not be read.
''' </summary>
Public Class LSCZJL

    Private Sub LSCZJL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form is hidden while it is moved and sized over Main.Panel1, so it is not seen in
        ' its designer position first.
        Me.Visible = False
        Me.MdiParent = Main
        With Me
            .Top = Main.Panel1.Top
            .Left = Main.Panel1.Left
            .Width = Main.Panel1.Width
            .Height = Main.Panel1.Height
        End With
        With Me.Panel1
            .Top = 0
            .Left = 0
            .Width = Me.Width
        End With

        ' The list fills the height left under Panel1. Its width stays as designed, and the viewer
        ' and Label3 are placed from that width.
        With Me.ListBox1
            .Top = Panel1.Top + Panel1.Height
            .Left = 0
            .Height = Me.Height - Panel1.Height
        End With

        With Me.RichTextBox1
            .Top = ListBox1.Top
            .Left = ListBox1.Width
            .Width = Me.Width - ListBox1.Width
            .Height = ListBox1.Height
            ' A right margin far wider than the box lets long log lines run on instead of wrapping
            ' at the visible edge.
            .RightMargin = 100000
        End With

        With Me.Label2
            .Left = (ListBox1.Width - Label2.Width) / 2
            .Top = (ListBox1.Height - Label2.Height) / 2
            .Visible = False
        End With

        With Me.Label3
            .Top = Label2.Top
            ' Centres Label3 over the viewer. The list's width is added because the viewer starts
            ' at that offset.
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
            ' Index 1 makes "保留当月" (keep the current month) the default rule.
            .SelectedIndex = 1
        End With


        ShowAllLogFile()
    End Sub


    Private Sub ShowAllLogFile()
        Dim dirs As New IO.DirectoryInfo(Application.StartupPath & "\log\")
        ' A missing folder is created so that GetFiles below has a folder to read. A new folder
        ' has no files, so the empty-folder hint Label2 is shown.
        If dirs.Exists = False Then
            dirs.Create()
            Me.Label2.Visible = True
        End If

        Dim flies() As IO.FileInfo
        flies = dirs.GetFiles()

        ' Label2 starts out visible and is hidden as soon as one file is listed, so it stays only
        ' for an empty folder.
        Me.Label2.Visible = True

        '判断数量
        Dim fileName As String = ""
        Dim i As Integer = 0
        ' Items are appended without clearing, so callers that reload must clear ListBox1 first,
        ' as the delete routines do. Each pass selects the new entry, so the last file ends up
        ' selected and its name ends up in fileName.
        For Each fi As IO.FileInfo In flies
            Me.ListBox1.Items.Add(fi.Name)
            Me.Label2.Visible = False

            fileName = fi.Name.Trim
            Me.ListBox1.SelectedIndex = i
            i = i + 1
        Next

        ' Reads only the last listed file. A False result shows Label3 in place of its text.
        If FIni_ReadLog(fileName, Me.RichTextBox1) = False Then
            Me.Label3.Visible = True
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FIni_WriteLog("bbbbbbb中文测试213123" & vbCrLf)

    End Sub

    Private Sub ListBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.Click
        ' An empty list has no item to read, so the click is ignored.
        If Me.ListBox1.Items.Count < 1 Then Exit Sub
        Dim fileName As String = Me.ListBox1.SelectedItem.ToString.Trim

        Me.RichTextBox1.Text = ""
        If FIni_ReadLog(fileName, Me.RichTextBox1) = False Then
            ' Label3 is shown only while the selected log cannot be read.
            Me.Label3.Visible = True
        Else
            Me.Label3.Visible = False
        End If
    End Sub

    '删除保留当天
    Private Sub DeleteFile_Day()
        ' The only file kept is the one named exactly for today. For example, on 5 March 2024 that
        ' is "20240305.log".
        Dim nowDate As String = Now.ToString("yyyyMMdd") & ".log"
        Dim i As Integer

        Dim dirs As New IO.DirectoryInfo(Application.StartupPath & "\log\")
        Dim flies() As IO.FileInfo
        flies = dirs.GetFiles()

        i = 0
        '判断数量
        For Each fi As IO.FileInfo In flies
            If fi.Name.Trim <> nowDate Then
                fi.Delete()
                i = i + 1
            End If
        Next

        ' i counts deletions. With none, only a notice is shown and the list is left as it is.
        If i = 0 Then
            myMsgBoxInfo(0, 0, "没有可删除日志。")
        Else
            myMsgBoxOK(0, 0, "删除" & i & "个日志文件")

            ' The list is cleared before ShowAllLogFile, which only appends, so deleted names do
            ' not remain and kept names are not doubled.
            Me.ListBox1.Items.Clear()
            ShowAllLogFile()
        End If
    End Sub

    '删除月份,保留当月
    Private Sub DeleteFile_Month()
        Dim nowDate As String = Now.ToString("yyyyMM")
        Dim i As Integer
        Dim logDate As String = ""

        Dim dirs As New IO.DirectoryInfo(Application.StartupPath & "\log\")
        Dim flies() As IO.FileInfo
        flies = dirs.GetFiles()

        i = 0
        '判断数量
        For Each fi As IO.FileInfo In flies
            ' Strings.Left returns the whole name when the name is shorter than 6 characters, so
            ' such names never match and are deleted.
            logDate = Strings.Left(fi.Name.Trim, 6)
            If logDate <> nowDate Then
                fi.Delete()
                i = i + 1
            End If
        Next

        If i = 0 Then
            myMsgBoxInfo(0, 0, "没有可删除日志。")
        Else
            myMsgBoxOK(0, 0, "删除" & i & "个日志文件")
            Me.ListBox1.Items.Clear()
            ShowAllLogFile()
        End If
    End Sub

    '删除保留当年
    Private Sub DeleteFile_Year()
        ' Only the year is kept. For example, "20231231.log" is deleted on 1 January 2024, and
        ' every 2024 file stays.
        Dim nowDate As String = Now.ToString("yyyy")
        Dim i As Integer
        Dim logDate As String = ""

        Dim dirs As New IO.DirectoryInfo(Application.StartupPath & "\log\")
        Dim flies() As IO.FileInfo
        flies = dirs.GetFiles()
        i = 0
        '判断数量
        For Each fi As IO.FileInfo In flies
            logDate = Strings.Left(fi.Name.Trim, 4)
            If logDate <> nowDate Then
                fi.Delete()
                i = i + 1
            End If
        Next

        If i = 0 Then
            myMsgBoxInfo(0, 0, "没有可删除日志。")
        Else
            myMsgBoxOK(0, 0, "删除" & i & "个日志文件")

            Me.ListBox1.Items.Clear()
            ShowAllLogFile()
        End If
    End Sub


    '删除保留三个月
    Private Sub DeleteFile_3Month()
        Dim nowDate As String = Now.ToString("yyyyMM")
        ' nowDate_1 holds a month as a number, e.g. 202402 for March 2024, and is compared with
        ' logDate as text. AddMonths crosses years: January 2024 minus one
        ' gives 202312.
        Dim nowDate_1 As Integer = Now.AddMonths(-1).ToString("yyyyMM")
        Dim nowDate_2 As Integer = Now.AddMonths(-2).ToString("yyyyMM")
        Dim i As Integer
        Dim logDate As String = ""

        Dim dirs As New IO.DirectoryInfo(Application.StartupPath & "\log\")
        Dim flies() As IO.FileInfo
        flies = dirs.GetFiles()

        i = 0
        '判断数量
        For Each fi As IO.FileInfo In flies
            logDate = Strings.Left(fi.Name.Trim, 6)
            ' The first 6 characters of the name are kept if they match this month or one of the
            ' two before it. For example, in March 2024, 202403, 202402 and 202401 stay, and
            ' "20231231.log" is deleted. Each Integer turns back into the same six digits, so the
            ' text comparison lines up.
            If logDate <> nowDate And logDate <> nowDate_1.ToString And logDate <> nowDate_2.ToString Then
                fi.Delete()
                i = i + 1
            End If
        Next

        If i = 0 Then
            myMsgBoxInfo(0, 0, "没有可删除日志。")
        Else
            myMsgBoxOK(0, 0, "删除" & i & "个日志文件")

            Me.ListBox1.Items.Clear()
            ShowAllLogFile()
        End If
    End Sub

    '删除保留半年
    Private Sub DeleteFile_6Month()
        Dim nowDate As String = Now.ToString("yyyyMM")
        ' The current month plus five earlier months are kept. For example, in March 2024 that is
        ' 202310 through 202403.
        Dim nowDate_1 As Integer = Now.AddMonths(-1).ToString("yyyyMM")
        Dim nowDate_2 As Integer = Now.AddMonths(-2).ToString("yyyyMM")
        Dim nowDate_3 As Integer = Now.AddMonths(-3).ToString("yyyyMM")
        Dim nowDate_4 As Integer = Now.AddMonths(-4).ToString("yyyyMM")
        Dim nowDate_5 As Integer = Now.AddMonths(-5).ToString("yyyyMM")

        Dim i As Integer
        Dim logDate As String = ""

        Dim dirs As New IO.DirectoryInfo(Application.StartupPath & "\log\")
        Dim flies() As IO.FileInfo
        flies = dirs.GetFiles()

        i = 0
        '判断数量
        For Each fi As IO.FileInfo In flies
            logDate = Strings.Left(fi.Name.Trim, 6)
            If logDate <> nowDate And logDate <> nowDate_1.ToString And logDate <> nowDate_2.ToString And logDate <> nowDate_3.ToString And logDate <> nowDate_4.ToString And logDate <> nowDate_5.ToString Then
                fi.Delete()
                i = i + 1
            End If
        Next

        If i = 0 Then
            myMsgBoxInfo(0, 0, "没有可删除日志。")
        Else
            myMsgBoxOK(0, 0, "删除" & i & "个日志文件")

            Me.ListBox1.Items.Clear()
            ShowAllLogFile()
        End If
    End Sub

    '删除保留一年
    Private Sub DeleteFile_1Year()
        Dim nowDate As String = Now.ToString("yyyyMM")
        ' The current month plus eleven earlier months are kept. For example, in March 2024 that
        ' is 202304 through 202403, so a file starting 202303 is deleted.
        Dim nowDate_1 As Integer = Now.AddMonths(-1).ToString("yyyyMM")
        Dim nowDate_2 As Integer = Now.AddMonths(-2).ToString("yyyyMM")
        Dim nowDate_3 As Integer = Now.AddMonths(-3).ToString("yyyyMM")
        Dim nowDate_4 As Integer = Now.AddMonths(-4).ToString("yyyyMM")
        Dim nowDate_5 As Integer = Now.AddMonths(-5).ToString("yyyyMM")

        Dim nowDate_6 As Integer = Now.AddMonths(-6).ToString("yyyyMM")
        Dim nowDate_7 As Integer = Now.AddMonths(-7).ToString("yyyyMM")
        Dim nowDate_8 As Integer = Now.AddMonths(-8).ToString("yyyyMM")
        Dim nowDate_9 As Integer = Now.AddMonths(-9).ToString("yyyyMM")

        Dim nowDate_10 As Integer = Now.AddMonths(-10).ToString("yyyyMM")
        Dim nowDate_11 As Integer = Now.AddMonths(-11).ToString("yyyyMM")

        Dim i As Integer
        Dim logDate As String = ""

        Dim dirs As New IO.DirectoryInfo(Application.StartupPath & "\log\")
        Dim flies() As IO.FileInfo
        flies = dirs.GetFiles()

        i = 0
        '判断数量
        For Each fi As IO.FileInfo In flies
            logDate = Strings.Left(fi.Name.Trim, 6)
            If logDate <> nowDate And logDate <> nowDate_1.ToString And logDate <> nowDate_2.ToString And logDate <> nowDate_3.ToString And logDate <> nowDate_4.ToString And logDate <> nowDate_5.ToString And logDate <> nowDate_6.ToString And logDate <> nowDate_7.ToString And logDate <> nowDate_8.ToString And logDate <> nowDate_9.ToString And logDate <> nowDate_10.ToString And logDate <> nowDate_11.ToString Then
                fi.Delete()
                i = i + 1
            End If
        Next

        If i = 0 Then
            myMsgBoxInfo(0, 0, "没有可删除日志。")
        Else
            myMsgBoxOK(0, 0, "删除" & i & "个日志文件")

            Me.ListBox1.Items.Clear()
            ShowAllLogFile()
        End If
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only text that equals one of the six listed choices selects a routine. Any other text
        ' falls through the Select Case and nothing is deleted.
        Dim str As String = Me.ComboBox2.Text.Trim

        Select Case str
            Case "保留当天"
                DeleteFile_Day()
            Case "保留当月"
                DeleteFile_Month()
            Case "保留当年"
                DeleteFile_Year()
            Case "保留三个月"
                DeleteFile_3Month()
            Case "保留半年"
                DeleteFile_6Month()
            Case "保留一年"
                DeleteFile_1Year()
        End Select
    End Sub
End Class

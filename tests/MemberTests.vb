Imports Xunit
Imports MiviTor

' Members and SMS: VIPXFTJ, VIPXFTJ_GL, MemberSRZF, MemberJRZF, SMSSend_One, XXWH_SMSLOG, XXWH_SMSMOBILENOTE, XXWH_OFFREPEAT,
' opened from Main's menu, against the stand-in server (started in this process once, as ServerTests does).
Public Class MemberTests
    Implements IDisposable

    Public Sub New()
        TestDb.Fresh()
        If Server.Server.DataDir Is Nothing Then Server.Server.Start(IO.Path.Combine(IO.Path.GetTempPath(), "member-tests-" & Guid.NewGuid.ToString("N")))
        Module_Ini.Ini_SMSService_IP = "127.0.0.1"
        Module_Ini.Ini_SMSService_Post = "9002"
        Module_Ini.Ini_SMS_Name = "shop"
        Module_Ini.Ini_SMS_PW = "123456"
    End Sub

    ''' <summary>
    ''' xUnit calls Dispose after each test, and CloseAll runs here so forms one test left open are
    ''' not found by the next test's Opened calls.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    ''' <summary>
    ''' The parameters fill the placeholders in order: id, name, level, mobile, birthday, then
    ''' today's date as the join date. Age, sex, contacts, points, balance and discount are fixed.
    ''' Level defaults to 1. Assert.True fails the test at once if the insert wrapper reports
    ''' failure.
    ''' </summary>
    Private Sub AddMember(ByVal id As String, ByVal name As String, ByVal mobile As String, ByVal birthday As Date, Optional ByVal level As Integer = 1)
        Assert.True(FIni_DB_Exece("insert into member_Info (memberID, memberName, memberLevelID, Age, Sex, Mobile, Tel, Email, ID_Card, Address, birthday, grade, balance, InDataTime, Discount) values (?, ?, ?, '30', '男', ?, '', '', '', '', ?, 0, 0, ?, 1)", id, name, level, mobile, birthday, Now.Date))
    End Sub

    ' Fires the greeting form's send button; returns the messages shown, and in sent SMSSend_One's list once it is done.
    Private Shared Function Send(ByVal z As Form, ByRef sent As String()) As String()
        ' If no SMSSend_One form ever appears, r stays an empty array, so the caller gets an empty
        ' list rather than Nothing.
        Dim r As String() = {}
        ' The lambda ignores every form that is not SMSSend_One. For that form it waits until
        ' Button13 is enabled again, which is taken as the end of sending, copies the list lines
        ' and closes the form.
        Dim m As String() = Ui.Fire(z, "Button13_Click", handle:=Function(o)
                                                             Dim q As SMSSend_One = TryCast(o, SMSSend_One)
                                                             If q Is Nothing Then Return True
                                                             Assert.True(Ui.Until(Function() q.Button13.Enabled, 20))
                                                             r = q.ListBox1.Items.Cast(Of String).ToArray
                                                             q.Close()
                                                             Return True
                                                         End Function)
        ' VB lambdas cannot use a ByRef parameter, so the lines are gathered in the local r and
        ' copied into sent only after Fire returns.
        sent = r
        Return m
    End Function

    ''' <summary>DJJGL's row of voucher id: its amount, valid-until, used-at and state.</summary>
    Private Function Voucher(ByVal f As DJJGL, ByVal id As String) As String()
        ' Voucher looks for the first grid row whose column 1 equals id. First throws if no row
        ' matches, which fails the test. Columns 2 to 5 are returned in that order.
        Dim g As MySuperDataView.MySuperDataView = f.MySuperDataView1
        Dim y As Integer = Enumerable.Range(0, g.GetRowsNumber).First(Function(i) g.setUnitValue_TextBox(1, i) = id)
        Return {g.setUnitValue_TextBox(2, y), g.setUnitValue_TextBox(3, y), g.setUnitValue_TextBox(4, y), g.setUnitValue_TextBox(5, y)}
    End Function

    <Fact>
    Public Sub Vouchers_AddedAndCancelled_BadOrRepeatedIdRefused_StatesAsTheTillSeesThem()
        Assert.Empty(Ui.Menu("代金券管理"))
        Dim f As DJJGL = Ui.Opened(Of DJJGL)()
        ' In these tests the grid count is one above the number of data rows. An empty list gives
        ' 1, and four vouchers give 5.
        Assert.Equal(1, f.MySuperDataView1.GetRowsNumber)
        ' V3's date is today and V4's is yesterday, so the pair brackets the expiry boundary. V1
        ' and V2 run a year ahead.
        For Each v In {Tuple.Create("V1", "50", Now.AddYears(1)), Tuple.Create("V2", "30", Now.AddYears(1)), Tuple.Create("V3", "10", Now), Tuple.Create("V4", "10", Now.AddDays(-1))}
            f.TextBox1.Text = v.Item1
            f.TextBox2.Text = v.Item2
            f.DateTimePicker1.Value = v.Item3
            Assert.Equal({"代金券[" & v.Item1 & "]添加成功。"}, Ui.Fire(f, "Button1_Click"))
        Next
        ' Valid-until is stored as the last second of the chosen day: date plus one day minus one
        ' second. So a voucher dated today, like V3, still reads as active.
        Assert.Equal({"50", Now.AddYears(1).Date.AddDays(1).AddSeconds(-1).ToString, "", "激活"}, Voucher(f, "V1"))
        Assert.Equal("激活", Voucher(f, "V3")(3))      ' valid to the end of today
        Assert.Equal("过期", Voucher(f, "V4")(3))

        ' The four refusals cover an empty ID, 21 characters (one over the limit), "v1" clashing
        ' with the stored V1 despite the different case, and an amount of 0. None of them adds a
        ' row, so the count stays 5.
        For Each bad In {({"", "5", "代金券ID不能为空，不能包含单双引号，不能超过20个字符，请重新输入。"}),
                         ({New String("X"c, 21), "5", "代金券ID不能为空，不能包含单双引号，不能超过20个字符，请重新输入。"}),
                         ({"v1", "5", "代金券ID[v1]已经存在，请重新输入。"}),
                         ({"V5", "0", "金额输入错误，请输入大于0的数字。"})}
            f.TextBox1.Text = bad(0)
            f.TextBox2.Text = bad(1)
            Assert.Equal({bad(2)}, Ui.Fire(f, "Button1_Click"))
        Next
        Assert.Equal(5, f.MySuperDataView1.GetRowsNumber)

        ' Row 1 is V2, the second voucher added. Row 4 is the extra row past the data, which gives
        ' the select-first message.
        Pick(f.MySuperDataView1, 1)
        Assert.Equal({"代金券[V2]已注销。"}, Ui.Fire(f, "Button2_Click"))
        Assert.Equal("注销", Voucher(f, "V2")(3))
        Pick(f.MySuperDataView1, 4)
        Assert.Equal({"请先选择要注销的代金券。"}, Ui.Fire(f, "Button2_Click"))
        ' Paid with at the till (XSGL's SetDaiJingUsed), then opened again.
        FIni_DB_Exece("update Coupon set UseTime = #" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "#, OFlg = 0 where CouponID = 'V1'")
        ' Switching to another menu and back makes Opened return a DJJGL whose list is read after
        ' the update.
        Ui.Menu("销售管理")
        Ui.Menu("代金券管理")
        Assert.Equal("使用", Voucher(Ui.Opened(Of DJJGL)(), "V1")(3))
    End Sub

    <Fact>
    Public Sub VIPOverview_FillsOnOpening_SearchesAndPages_OpensMaintenance()
        ' Members 1 to 101 get IDs 00001 to 00101 and mobiles 138 plus the number in eight digits,
        ' e.g. member 70 has 13800000070. Page 1 shows 100 members plus the extra row (101). Page
        ' 2 then starts at 00101, giving 2 pages.
        For i As Integer = 1 To 101
            AddMember(i.ToString("00000"), "会员" & i, "138" & i.ToString("00000000"), #1/1/1990#)
        Next
        Ui.Menu("VIP管理")
        Dim f As VIPXFTJ = Opened(Of VIPXFTJ)()
        Assert.Equal({"第1页", "共2页"}, {f.Label14.Text, f.Label13.Text})
        Assert.Equal(101, f.MySuperDataView1.GetRowsNumber)
        Assert.Equal("13800000001", f.Label21.Text)
        Ui.Fire(f, "Button13_Click")
        Assert.Equal({"第2页", "00101"}, {f.Label14.Text, f.MySuperDataView1.setUnitValue_TextBox(1, 0)})
        Ui.Fire(f, "Button12_Click")
        Assert.Equal(101, f.MySuperDataView1.GetRowsNumber)
        ' A name search with an empty box is refused. "会员7" then matches 会员7 and 会员70 to 会员79: 11
        ' members plus the extra row makes 12, on one page. Row 1 is 会员70, hence 13800000070.
        f.ComboBox1.SelectedItem = "会员姓名"
        Assert.Contains("请先输入查询条件。", Ui.Fire(f, "Button5_Click"))
        f.TextBox2.Text = "会员7"
        Ui.Fire(f, "Button5_Click")
        Assert.Equal({"共1页", "12"}, {f.Label13.Text, CStr(f.MySuperDataView1.GetRowsNumber)})
        Pick(f.MySuperDataView1, 1)
        Ui.Fire(f, "MySuperDataView1_Click")
        Assert.Equal("13800000070", f.Label21.Text)
        ' Button1 on the overview opens the maintenance form VIPXFTJ_GL.
        Ui.Fire(f, "Button1_Click")
        Assert.NotNull(Opened(Of VIPXFTJ_GL)())
    End Sub

    ' A modal form closed while its Load still shows a message stays open under Mono: DialogResult closes it.
    ' A member kept without a birthday shows its own details when picked, not the previous member's.
    <Fact>
    Public Sub VIPOverview_MemberWithoutBirthday_ShowsItsDetails()
        AddMember("00001", "张三", "13800000001", #1/1/1990#)
        ' Member 00002 is inserted with no birthday, age, sex or join date, so those columns are
        ' left empty in the table.
        Assert.True(FIni_DB_Exece("insert into member_Info (memberID, memberName, memberLevelID, Mobile, grade, balance) values ('00002', '李四', 1, '13800000002', 0, 0)"))
        Ui.Menu("VIP管理")
        Dim f As VIPXFTJ = Opened(Of VIPXFTJ)()
        Assert.Equal("13800000001", f.Label21.Text)
        Pick(f.MySuperDataView1, 1)
        ' Picking the second member must raise no message. Label10 must come out empty, not keep
        ' 张三's value.
        Assert.Empty(Ui.Fire(f, "MySuperDataView1_Click"))
        Assert.Equal({"13800000002", ""}, {f.Label21.Text, f.Label10.Text})
    End Sub

    <Fact>
    Public Sub HolidayGreetings_ListsAllMembers_NoHoliday_SaysSo_ProgramGoesOn()
        AddMember("00001", "张三", "13800000001", #1/1/1990#)
        ' The random eight-character tail makes this run's line distinguishable from lines left by
        ' earlier runs in the shared logs.
        Dim text As String = "%name%节日快乐%holiday% " & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim rows As Integer, sent As String() = {}
        ' Only the MemberJRZF form is handled. It records the row count, sets the text, sends
        ' through the greeting form, and then closes itself through DialogResult.
        Dim seen As String() = Ui.Menu("会员节日祝福短信", handle:=Function(f)
                                                               Dim z As MemberJRZF = TryCast(f, MemberJRZF)
                                                               If z Is Nothing Then Return True
                                                               rows = z.MySuperDataView1.GetRowsNumber
                                                               z.TextBox1.Text = text
                                                               Send(z, sent)
                                                               f.DialogResult = DialogResult.Cancel
                                                               Return True
                                                           End Function)
        ' Two rows: the single member plus the extra row.
        Assert.Equal(2, rows)
        Dim holiday As String = Pub_DT_GetYLHoliday(Now.ToString("MM-dd"))
        ' The first 19 characters of the sent line are skipped. The rest must show the name and
        ' today's holiday (possibly empty) substituted for the two placeholders.
        Assert.Equal(" 【成功】 13800000001 " & text.Replace("%name%", "张三").Replace("%holiday%", holiday), sent.Single.Substring(19))
        ' The no-holiday message is checked only when today has no holiday name. On a holiday the
        ' test cannot expect it.
        If Pub_DT_GetYLHoliday(Now.ToString("MM-dd")) = "" Then Assert.Contains("今天不是节日，无需发送祝福短信。", seen)
        Assert.NotNull(Opened(Of Main)())
    End Sub

    ' The lunar holidays are found from the text get_nl gives: 2020-01-25 is 正月初一, 2019-10-07 九月初九,
    ' and past 2020 2026-02-17 正月初一 and 2026-10-18 九月初九.
    <Fact>
    Public Sub LunarHolidays_FoundFromTheLunarDate()
        Assert.Equal("春节", Pub_DT_GetNLHoliday(get_nl(#1/25/2020#)))
        Assert.Equal("重阳节", Pub_DT_GetNLHoliday(get_nl(#10/7/2019#)))
        Assert.Equal("春节", Pub_DT_GetNLHoliday(get_nl(#2/17/2026#)))
        Assert.Equal("重阳节", Pub_DT_GetNLHoliday(get_nl(#10/18/2026#)))
    End Sub

    <Fact>
    Public Sub MemberMaintenance_SearchAddEditDeleteExport_OpensSMSAndPoints()
        ' Member 00001 is given level 2, and the later edit gives 00002 level 3. The edit must
        ' keep that level.
        Assert.True(FIni_DB_Exece("insert into member_level (memberLevelName, Discount, Grade_rule, Grade_Return, Return_Flg) values ('金卡', 0.9, 0, 0, '0')"))
        Assert.True(FIni_DB_Exece("insert into member_level (memberLevelName, Discount, Grade_rule, Grade_Return, Return_Flg) values ('银卡', 0.95, 0, 0, '0')"))
        AddMember("00001", "张三", "13800000001", #1/1/1990#, 2)
        Ui.Menu("VIP管理")
        Ui.Menu("会员资料")
        Dim g As VIPXFTJ_GL = Opened(Of VIPXFTJ_GL)()
        g.ComboBox1.SelectedItem = "VIP姓名"
        Assert.Contains("请先输入查询条件。", Ui.Fire(g, "Button1_Click"))
        g.TextBox1.Text = "张三"
        Ui.Fire(g, "Button1_Click")
        ' The name search returns 00001 alone, so the count is 2 with the extra row.
        Assert.Equal({"00001", "2"}, {g.MySuperDataView1.setUnitValue_TextBox(1, 0), CStr(g.MySuperDataView1.GetRowsNumber)})
        ' add: the next ID, bad and used IDs refused, then saved and the overview refreshed
        Ui.Fire(g, "Button3_Click")
        ' With only 00001 stored, the proposed ID is 00002.
        Assert.Equal("00002", g.TextBox2.Text)
        g.TextBox3.Text = "李四"
        g.TextBox6.Text = "13800000002"
        ' "12a" is refused for not being all digits; 00001 is refused because it is already used.
        g.TextBox2.Text = "12a"
        Assert.Contains("会员编号必须是数字，最大长度为8位，请重新输入。", Ui.Fire(g, "Button5_Click"))
        g.TextBox2.Text = "00001"
        Assert.Contains("会员ID已经存在，请重新设置。", Ui.Fire(g, "Button5_Click"))
        g.TextBox2.Text = "00002"
        Assert.Contains("添加新会员成功！请返回继续其他操作。", Ui.Fire(g, "Button5_Click"))
        Assert.Equal(1, CInt(Value("select count(*) from member_Info where memberName = ? and Mobile = ?", "李四", "13800000002")))
        ' The overview now holds two members plus the extra row.
        Assert.Equal(3, Opened(Of VIPXFTJ)().MySuperDataView1.GetRowsNumber)
        ' edit the selected member: its level, points, balance, join date and birthday stay
        Assert.True(FIni_DB_Exece("update member_Info set memberLevelID = 3, grade = 50, balance = 20, InDataTime = '2020-01-02', birthday = '1991-03-04' where memberID = '00002'"))
        Pick(g.MySuperDataView1, 1)
        ' Timer1_Tick is raised directly after each Pick, before the edit and delete buttons,
        ' instead of waiting for the timer.
        Ui.Fire(g, "Timer1_Tick")
        Ui.Fire(g, "Button4_Click")
        g.TextBox3.Text = "李四四"
        Assert.Contains("修改会员成功！请返回继续其他操作。", Ui.Fire(g, "Button5_Click"))
        Assert.Equal(1, CInt(Value("select count(*) from member_Info where memberID = '00002' and memberName = '李四四' and memberLevelID = 3 and grade = 50 and balance = 20")))
        Assert.Equal({#1/2/2020#, #3/4/1991#}, {CDate(Value("select InDataTime from member_Info where memberID = '00002'")), CDate(Value("select birthday from member_Info where memberID = '00002'"))})
        ' export, then delete the selected member
        Ui.Fire(g, "Button13_Click")
        ' Any file in the excel folder holding the edited name counts as the export.
        Assert.Contains(IO.Directory.GetFiles(IO.Path.Combine(Application.StartupPath, "excel")), Function(x) IO.File.ReadAllText(x).Contains("李四四"))
        Pick(g.MySuperDataView1, 1)
        Ui.Fire(g, "Timer1_Tick")
        Assert.Contains("删除会员成功！请返回继续其他操作。", Ui.Fire(g, "Button6_Click"))
        Assert.Equal(0, CInt(Value("select count(*) from member_Info where memberID = '00002'")))
        ' After the delete only 00001 remains, so the SMS centre opened by Button8 lists
        ' 13800000001.
        Ui.Fire(g, "Button8_Click")
        Assert.Contains("13800000001", Opened(Of XXWH_SMSCENTER)().TextBox3.Text)
        Ui.Fire(g, "Button10_Click")
        Assert.NotNull(Opened(Of XXWH_VSWSD)())
        ' with the members' table gone, the search for the next free ID ends with the error shown
        Assert.True(FIni_DB_Exece("alter table member_Info rename to member_Gone"))
        Assert.Contains("系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！", Ui.Fire(g, "Button3_Click"))
    End Sub

    <Fact>
    Public Sub BirthdayGreetings_ListTickTestAndSend_ThroughSMSSendOne()
        ' Four members have today's month and day as their birthday (00005's is 28 years back);
        ' 00004's was yesterday. So the form lists 4 rows plus the extra row, making 5. 00002's
        ' mobile is only seven digits, and 00003's starts with 12.
        AddMember("00001", "张三", "13800000001", Now.Date)
        AddMember("00002", "李四", "1380000", Now.Date)
        AddMember("00003", "王五", "12000000000", Now.Date)
        AddMember("00004", "赵六", "13800000004", Now.Date.AddDays(-1))
        AddMember("00005", "钱七", "13800000005", Now.Date.AddYears(-28))
        Dim text As String = "%name%生日快乐 " & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim seen As New List(Of String), sent As String() = {}
        seen.AddRange(Ui.Menu("会员生日祝福短信", handle:=Function(f)
                                                      Dim z As MemberSRZF = TryCast(f, MemberSRZF)
                                                      If z Is Nothing Then Return True
                                                      Assert.Equal(5, z.MySuperDataView1.GetRowsNumber)
                                                      ' Rows start ticked. The first click unticks row 1
                                                      ' and the second ticks it again, so all four remain
                                                      ' chosen for sending.
                                                      Pick(z.MySuperDataView1, 1)
                                                      Ui.Fire(z, "MySuperDataView1_Click")
                                                      Assert.False(z.MySuperDataView1.CheckBoxCellValue(1, 1))
                                                      Ui.Fire(z, "MySuperDataView1_Click")
                                                      Assert.True(z.MySuperDataView1.CheckBoxCellValue(1, 1))
                                                      ' Blanking the receiving phone and then the account
                                                      ' name gives the two settings messages. The name is
                                                      ' restored before sending.
                                                      Ini_SMS_JKTEL = ""
                                                      seen.AddRange(Ui.Fire(z, "Button1_Click"))
                                                      Ini_SMS_Name = ""
                                                      seen.AddRange(Ui.Fire(z, "Button1_Click"))
                                                      Ini_SMS_Name = "shop"
                                                      ' Seventy characters are reported as too long for
                                                      ' one message.
                                                      z.TextBox1.Text = New String("长"c, 70)
                                                      seen.AddRange(Ui.Fire(z, "Button13_Click"))
                                                      z.TextBox1.Text = text
                                                      seen.AddRange(Send(z, sent))
                                                      z.Close()
                                                      Return True
                                                  End Function))
        Assert.Contains("系统没有设置接收短信手机号，请先设置。", seen)
        Assert.Contains("系统没有设置艾克美用户名和密码，请先设置。", seen)
        Assert.Contains(New String("长"c, 70) & " 此条短信超长。", seen)
        Assert.Contains("[1380000]手机号不正确", seen)
        ' Three lines result. 00001 and 00005 succeed, 12000000000 is sent but fails, and the
        ' seven-digit number is refused with a message before sending.
        Assert.Equal(3, sent.Length)
        Assert.Contains(sent, Function(x) x.EndsWith(" 【成功】 13800000001 " & text.Replace("%name%", "张三")))
        Assert.Contains(sent, Function(x) x.EndsWith(" 【成功】 13800000005 " & text.Replace("%name%", "钱七")))
        Assert.Contains(sent, Function(x) x.EndsWith(" 【失败】 12000000000 " & text.Replace("%name%", "王五")))
        ' text.Substring(6) drops the six-character "%name%", leaving the part that appears
        ' unchanged in the substituted outbox line.
        Assert.Contains("13800000001", IO.File.ReadAllLines(IO.Path.Combine(Server.Server.DataDir, "outbox.txt")).First(Function(l) l.Contains(text.Substring(6))))
        ' The day's log is named yyyyMMdd.log under smslog.
        Dim log As String() = IO.File.ReadAllLines(IO.Path.Combine(Application.StartupPath, "smslog", Now.ToString("yyyyMMdd") & ".log"))
        Assert.Contains(log, Function(l) l.EndsWith("【成功】 13800000001 " & text.Replace("%name%", "张三")))
    End Sub

    <Fact>
    Public Sub SMSSend_EmptyQueue_SaysSo()
        Dim seen As String() = Ui.Menu("短信发送", handle:=Function(f)
                                                         ' Setting DialogResult to Cancel closes the modal
                                                         ' form.
                                                         f.DialogResult = DialogResult.Cancel
                                                         Return True
                                                     End Function)
        Assert.Contains("没有短信要发送，请退出此窗口。", seen)
    End Sub

    <Fact>
    Public Sub SMSLog_ShowsLogs_DeletesOldOnes()
        ' The folder is emptied first, so exactly the two files written here are listed.
        Dim dir As String = IO.Path.Combine(Application.StartupPath, "smslog")
        If IO.Directory.Exists(dir) Then IO.Directory.Delete(dir, True)
        IO.Directory.CreateDirectory(dir)
        IO.File.WriteAllText(IO.Path.Combine(dir, "20200101.log"), "旧短信" & vbCrLf)
        IO.File.WriteAllText(IO.Path.Combine(dir, Now.ToString("yyyyMMdd") & ".log"), "今天的短信" & vbCrLf)
        Ui.Menu("历史短信记录")
        Dim f As XXWH_SMSLOG = Opened(Of XXWH_SMSLOG)()
        Assert.Equal(2, f.ListBox1.Items.Count)
        ' Selecting an item and raising ListBox1_Click loads that file into RichTextBox1.
        f.ListBox1.SelectedItem = "20200101.log"
        Ui.Fire(f, "ListBox1_Click")
        Assert.Contains("旧短信", f.RichTextBox1.Text)
        ' Keeping the current month deletes the 2020 file and keeps today's. A second click then
        ' finds nothing to delete.
        f.ComboBox2.SelectedItem = "保留当月"
        Assert.Contains("删除1个日志文件", Ui.Fire(f, "Button1_Click"))
        Assert.Equal({Now.ToString("yyyyMMdd") & ".log"}, f.ListBox1.Items.Cast(Of String).ToArray)
        Assert.Contains("没有可删除日志。", Ui.Fire(f, "Button1_Click"))
    End Sub

    ' A file in smslog whose name does not start with six digits is deleted by the three-month choice like any other old file.
    <Fact>
    Public Sub SMSLog_ThreeMonths_DeletesAFileNotNamedByDate()
        Dim dir As String = IO.Path.Combine(Application.StartupPath, "smslog")
        If IO.Directory.Exists(dir) Then IO.Directory.Delete(dir, True)
        IO.Directory.CreateDirectory(dir)
        IO.File.WriteAllText(IO.Path.Combine(dir, "readme.txt"), "说明" & vbCrLf)
        IO.File.WriteAllText(IO.Path.Combine(dir, Now.ToString("yyyyMMdd") & ".log"), "今天的短信" & vbCrLf)
        Ui.Menu("历史短信记录")
        Dim f As XXWH_SMSLOG = Opened(Of XXWH_SMSLOG)()
        ' Under the three-month choice, today's log stays and readme.txt goes.
        f.ComboBox2.SelectedItem = "保留三个月"
        Assert.Contains("删除1个日志文件", Ui.Fire(f, "Button1_Click"))
        Assert.Equal({Now.ToString("yyyyMMdd") & ".log"}, f.ListBox1.Items.Cast(Of String).ToArray)
    End Sub

    <Fact>
    Public Sub OffRepeat_FindsPhoneBookDuplicatesByGroup_DeletesTheTicked()
        Ui.Menu("手机号码簿")
        Dim b As XXWH_SMSMOBILENOTE = Opened(Of XXWH_SMSMOBILENOTE)()
        ' Button1 creates the group 朋友. The three numbers are added under the same name, with
        ' 13800000001 twice.
        b.ComboBox1.Text = "朋友"
        Ui.Fire(b, "Button1_Click")
        For Each m As String In {"13800000001", "13800000001", "13800000002"}
            b.TextBox2.Text = "甲"
            b.TextBox1.Text = m
            Assert.Empty(Ui.Fire(b, "Button2_Click"))
        Next
        ' Items read as the mobile, two spaces, then the name.
        Assert.Equal("13800000001  甲", b.ListBox1.GetItemText(b.ListBox1.Items(0)))
        b.Close()
        Dim seen As New List(Of String)
        seen.AddRange(Ui.Menu("过滤重复号码", handle:=Function(f)
                                                     Dim o As XXWH_OFFREPEAT = TryCast(f, XXWH_OFFREPEAT)
                                                     If o Is Nothing Then Return True
                                                     ' The one duplicate number in the group is listed
                                                     ' once. Button16 pressed before choosing it gives
                                                     ' the nothing-selected message.
                                                     Assert.Equal({"(朋友)组 --- --- 手机号(13800000001)重复"}, o.ComboBox1.Items.Cast(Of String).ToArray)
                                                     seen.AddRange(Ui.Fire(o, "Button16_Click"))
                                                     seen.AddRange(Ui.Msgs(Sub() o.ComboBox1.SelectedIndex = 0))
                                                     ' Three rows: the two duplicates plus the extra row.
                                                     ' Rows start ticked, so unticking row 0 deletes only
                                                     ' row 1, leaving 2 of the 3 entries.
                                                     Assert.Equal(3, o.MySuperDataView1.GetRowsNumber)
                                                     o.MySuperDataView1.CheckBoxCellValue(1, 0) = False
                                                     seen.AddRange(Ui.Fire(o, "Button16_Click"))
                                                     o.Close()
                                                     Return True
                                                 End Function))
        Assert.Contains("没有选择重复数据，请先选择重复数据！", seen)
        Assert.Equal(1, CInt(Value("select count(*) from SMSMobileNote where Mobile = '13800000001'")))
        Assert.Equal(2, CInt(Value("select count(*) from SMSMobileNote")))
    End Sub
End Class

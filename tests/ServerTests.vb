Imports Xunit
Imports MiviTor

' MiviTor (010)'s own client code against the stand-in server (stubs/Server, started in this process once,
' with the same guard as JalleVioTests). The netQuery uploads are covered by JalleVioTests.
Public Class ServerTests
    ''' <summary>
    ''' Runs before every test. The server is started only while Server.Server.DataDir is Nothing,
    ''' so later instances reuse the one already running. The GUID in the folder name keeps each
    ''' run's files apart. The Ini fields are reset on every construction, which undoes any port a
    ''' test changed, such as 9003 below.
    ''' </summary>
    Public Sub New()
        If Server.Server.DataDir Is Nothing Then Server.Server.Start(IO.Path.Combine(IO.Path.GetTempPath(), "server-tests-" & Guid.NewGuid.ToString("N")))
        Module_Ini.Ini_Service_IP = "127.0.0.1"
        Module_Ini.Ini_Service_Port = "9001"
        Module_Ini.Ini_SMSService_IP = "127.0.0.1"
        Module_Ini.Ini_SMSService_Post = "9002"
    End Sub

    <Fact>
    Public Sub TestNet_OnlineOnlyWhenTheServiceAnswers()
        ' Against the port set in the constructor TestNet returns True. Changing only
        ' Ini_Service_Port makes it False, so the result depends on that endpoint answering.
        Assert.True(Module_Str.TestNet())
        Module_Ini.Ini_Service_Port = "9003"   ' nothing listens there
        Assert.False(Module_Str.TestNet())
    End Sub

    <Fact>
    Public Sub IniForm_ContactUpdate_TakesTheServicesContacts()
        TestDb.Fresh()
        Using f As New IniForm
            ' UpdateCustomerservice is not public, so it is reached by reflection with NonPublic
            ' and Instance flags. The form is disposed at once, and only what the call wrote is
            ' checked.
            GetType(IniForm).GetMethod("UpdateCustomerservice", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)
        End Using
        ' The served contacts file is the expected value. Its six fields joined by "*" must match
        ' both the Ini_KF_ fields and the ZaldaRixInfo row, in the order Address, TEL, QQ, MSN,
        ' Email, URL.
        Dim contacts As String = IO.File.ReadAllText(IO.Path.Combine(Server.Server.DataDir, "contacts.txt")).Trim
        Assert.Equal(contacts, String.Join("*", Module_Ini.Ini_KF_Address, Module_Ini.Ini_KF_TEL, Module_Ini.Ini_KF_QQ, Module_Ini.Ini_KF_MSN, Module_Ini.Ini_KF_Email, Module_Ini.Ini_KF_URL))
        Dim row As DataRow = Rows("select Address, KFTel, QQ, MSN, Email, Url from ZaldaRixInfo")(0)
        Assert.Equal(contacts, String.Join("*", row.ItemArray))
    End Sub

    <Fact>
    Public Sub SMS_GoodMessageSent_BadNumberRefusedAndShown()
        Dim outbox As String = IO.Path.Combine(Server.Server.DataDir, "outbox.txt")
        ' The random eight-character suffix makes this text unique, so the EndsWith and
        ' DoesNotContain checks on the shared outbox cannot match a line left by an earlier test.
        Dim text As String = "测试短信 " & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim n As Integer = ModuleThread.Pub_SMS_Send("shop", "123456", "13800000000", text)
        ' A return value of -1 makes SMSErrorShow return True with no message. For -24, a number
        ' of only seven digits, it returns False with the one invalid-number message, and nothing
        ' is appended to the outbox.
        Assert.Equal(-1, n)
        Assert.Empty(Msgs(Sub() Assert.True(ModuleThread.SMSErrorShow(n, "发送"))))
        Assert.EndsWith("13800000000|" & text & vbLf, IO.File.ReadAllText(outbox))
        n = ModuleThread.Pub_SMS_Send("shop", "123456", "1380000", text & "x")
        Assert.Equal(-24, n)
        Assert.Equal({"发送：短信发送失败，手机号码不合法。"}, Msgs(Sub() Assert.False(ModuleThread.SMSErrorShow(n, "发送"))))
        Assert.DoesNotContain(text & "x", IO.File.ReadAllText(outbox))
    End Sub

    ' MyMainThread's sales brief at 11 and 17 o'clock counts today's sales of the month's table, not earlier days'.
    <Fact>
    Public Sub SalesBrief_CountsTodaysSalesOnly()
        TestDb.Fresh()
        ' Sales tables are named sell_ plus the six-digit year and month. The NonPublic/Static
        ' flags are needed because GetRBZS, ThreadNum and ThreadJE are private shared members.
        Dim ym As String = Now.ToString("yyyyMM"), f As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static
        Module_Ini.FIni_CreatTable_SellMonth(ym)
        ' Both rows sell 2 at 100, one now and one a second before today's midnight. Only today's
        ' row may count, so the totals must be 2 and 100 rather than 4 and 200. ThreadJE equals
        ' one row's SellPrice, not 2 × 100.
        For Each t As Date In {Now, Now.Date.AddSeconds(-1)}
            Assert.True(FIni_DB_Exece("insert into sell_" & ym & " (OrderID, GoodID, OutNumber, SellPrice, OutDateTime) values ('000001', 'G1', 2, 100, ?)", t))
        Next
        GetType(ModuleThread).GetMethod("GetRBZS", f).Invoke(Nothing, Nothing)
        Assert.Equal({2D, 100D}, {CDec(GetType(ModuleThread).GetField("ThreadNum", f).GetValue(Nothing)), CDec(GetType(ModuleThread).GetField("ThreadJE", f).GetValue(Nothing))})
    End Sub

    <Fact>
    Public Sub NetQueryLogin_AcceptedOnlyForTheAccount()
        ' The program names the vendor's host: as with the start command's http_proxy, it reaches the stand-in.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9080")
        ' Only the password differs between the two calls, so the False comes from the credential
        ' check and not from a failed connection.
        Assert.True(Module_Ini.netQuery_Login("shop", "123456"))
        Assert.False(Module_Ini.netQuery_Login("shop", "654321"))
    End Sub
End Class

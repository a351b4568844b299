Imports Xunit
Imports JalleVio.Module_Ini

' JalleVio (011) through Form1's own handlers and its Module_Ini / Module_SQL, against the stand-in
' server (stubs/Server, started in this process) and a fresh database made from the shipped schema.
Public Class JalleVioTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new class instance for each test, so every test starts with a fresh Form1.
    ''' </summary>
    Private ReadOnly f As New JalleVio.Form1
    Private ReadOnly Web As String
    ''' <summary>
    ''' Ym names the month tables such as sell_yyyyMM. Stamp puts the inserted rows at the current
    ''' time, within today.
    ''' </summary>
    Private ReadOnly Ym As String = Now.ToString("yyyyMM"), Stamp As String = Now.ToString("yyyy-MM-dd HH:mm:ss")

    Public Sub New()
        TestDb.Fresh()
        ' The server is started once per process: DataDir stays Nothing until then. Each run gets
        ' its own temp folder.
        If Server.Server.DataDir Is Nothing Then Server.Server.Start(IO.Path.Combine(IO.Path.GetTempPath(), "jallevio-tests-" & Guid.NewGuid.ToString("N")))
        Web = IO.Path.Combine(Server.Server.DataDir, "web")
        For Each r As String In IO.Directory.GetFiles(Web)
            ' The web folder holds one file per request received. Clearing it lets each test count
            ' only its own requests.
            IO.File.Delete(r)
        Next
        ' The program names the vendor's host: as with the start command's http_proxy, it reaches the stand-in.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9080")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' A form still logged in (button not reading 登录) is logged out first, and its message is
        ' swallowed by Msgs.
        If Not f.IsDisposed AndAlso f.Button1.Text <> "登录" Then Msgs(AddressOf f.Button1.PerformClick)
        f.Dispose()
    End Sub

    Private Function Login(ByVal name As String, ByVal pw As String) As String()
        f.TextBox1.Text = name
        f.TextBox2.Text = pw
        Return Msgs(AddressOf f.Button1.PerformClick)
    End Function

    Private Function CloseClicked() As String()
        ' PictureBox2_Click is not public, so it is called through reflection with the form's
        ' PictureBox2 as sender.
        Return Msgs(Sub() GetType(JalleVio.Form1).GetMethod("PictureBox2_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.PictureBox2, EventArgs.Empty}))
    End Function

    ' Sets the publishing counters of etc\NetQuery.xml (name, value, ...).
    Private Shared Sub Counters(ByVal ParamArray kv() As String)
        ' The arguments come in name-value pairs. An odd count would index past the end.
        For i As Integer = 0 To kv.Length - 1 Step 2
            FIni_XML_Write(kv(i), kv(i + 1))
        Next
    End Sub

    ' What the stand-in received for one page (url line, then the posted form or uploaded file).
    Private Function Received(ByVal page As String) As String()
        Return IO.Directory.GetFiles(Web, page & "-*").OrderBy(Function(r) r).Select(Function(r) IO.File.ReadAllText(r)).ToArray
    End Function

    <Fact>
    Public Sub Login_RefusesBadInput_AcceptsTheAccount()
        Assert.Empty(Msgs(AddressOf f.Show))
        Assert.Equal({"用户名不能为空"}, Login("", "123456"))
        ' A 12-character name and a 10-character password are refused before anything is sent.
        Assert.Equal({"用户名超长"}, Login("shop56789012", "123456"))
        Assert.Equal({"密码超长"}, Login("shop", "1234567890"))
        Assert.Equal({"登录服务器失败，请重新输入用户名和密码。"}, Login("shop", "654321"))
        Assert.Equal("登录", f.Button1.Text)
        Assert.Equal({"登录服务器成功，您可开启远程查询功能。"}, Login("shop", "123456"))
        Assert.Equal("注销", f.Button1.Text)
        Assert.True(f.Panel1.Enabled)
        Dim row As DataRow = FIni_DB_Select("select [Name],[PW] from NetQuery", "Q").Tables("Q").Rows(0)
        Assert.Equal("shop|123456", row(0) & "|" & row(1))
        ' Two login requests arrive, one for each attempt that passed the local checks.
        Assert.Equal(2, Received("netQueryLogin").Length)
    End Sub

    <Fact>
    Public Sub CloseRefusedUntilLogout()
        Msgs(AddressOf f.Show)
        Login("shop", "123456")
        Assert.Equal({"开启成功。"}, Msgs(AddressOf f.Button2.PerformClick))
        ' Closing while logged in is refused, and the form stays undisposed.
        Assert.Equal({"关闭前，请先注销与服务器的链接。"}, CloseClicked())
        Assert.False(f.IsDisposed)
        Assert.Equal({"成功与服务器断开。"}, Msgs(AddressOf f.Button1.PerformClick))
        Assert.Equal("登录", f.Button1.Text)
        Assert.Equal("开  启", f.Button2.Text)
        Assert.True(f.TextBox1.Visible)
        ' Logging out sends one close request and brings back the login controls.
        Assert.Single(Received("netQueryClose"))
        ' Once logged out, closing shows nothing and disposes the form.
        Assert.Empty(CloseClicked())
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub PublishStartResetsCountersAndStop()
        Counters("NowDate", "00", "SaleID", "5", "ProfitID", "4", "OrderBlockNum", "2", "returnID", "3", "memberNumber", "9")
        Msgs(AddressOf f.Show)
        Login("shop", "123456")
        Assert.Equal({"开启成功。"}, Msgs(AddressOf f.Button2.PerformClick))
        Assert.Equal("断  开", f.Button2.Text)
        Assert.False(f.CheckBox1.Enabled)
        ' Starting the publish resets the counters: NowDate becomes today's day, SaleID and
        ' ProfitID come back empty, and the others become 0.
        Assert.Equal(Now.ToString("dd") & "||0|0|0|", String.Join("|", {"NowDate", "SaleID", "OrderBlockNum", "returnID", "memberNumber", "ProfitID"}.Select(AddressOf FIni_XML_Read)))
        ' The worker's first pass sends the summary.
        For i As Integer = 1 To 100
            If Received("netQuerySysIni").Length > 0 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Single(Received("netQuerySysIni"))
        Assert.Equal({"成功与服务器断开。"}, Msgs(AddressOf f.Button2.PerformClick))
        Assert.Equal("开  启", f.Button2.Text)
        Assert.True(f.CheckBox1.Enabled)
        ' One start and one stop give exactly one open and one close request.
        Assert.Single(Received("netQueryOpen"))
        Assert.Single(Received("netQueryClose"))
    End Sub

    <Fact>
    Public Sub PublishUploadsTheShopsRows()
        ' The till's monthly sales table and a purchase batch table, as MiviTor creates them.
        MiviTor.Module_Ini.FIni_CreatTable_SellMonth(Ym)
        MiviTor.Module_Ini.FIni_CreatTable_PICI("B1")
        For Each o As String In {"000001", "000002"}
            FIni_DB_Exece("insert into sell_" & Ym & " (OrderID,GoodID,GoodName,TypeName,OutNumber,SellPrice,AllSellPrice,OutDateTime,EmployeeName) values ('" & o & "','G1','衬衫','上衣',1,100,100,'" & Stamp & "','admin')")
        Next
        FIni_DB_Exece("insert into returnGoods_" & Ym & " (OrderID,GoodID,GoodName,OutNumber,SellPrice,AllSellPrice,OutDateTime,Reason) values ('000003','G1','衬衫',1,100,100,'" & Stamp & "','尺码不合')")
        FIni_DB_Exece("insert into goodStock (GoodID,GoodName,BlockName,TypeName,InNumber,Discount,SellPrice,Supplier) values ('G1','衬衫','B1','上衣',8,1,100,'厂家')")
        FIni_DB_Exece("insert into BlockOrder (BlockName,InDate) values ('B1','" & Stamp & "')")
        FIni_DB_Exece("insert into goodStock_B1 (GoodID,GoodName,BlockName,TypeName,InNumber,StockPrice,SellPrice,InDateTime) values ('G1','衬衫','B1','上衣',10,60,100,'" & Stamp & "')")
        FIni_DB_Exece("insert into member_Info (memberID,memberName,memberLevelID,Mobile) values ('000000001','张三',1,'13800000000')")
        ' Today's counters: sale 1 and its profit were sent already.
        Counters("NowDate", Now.ToString("dd"), "SaleID", "1", "ProfitID", "1", "OrderBlockNum", "0", "returnID", "0", "memberNumber", "0")
        Msgs(AddressOf f.Show)
        Login("shop", "123456")
        Assert.Equal({"开启成功。"}, Msgs(AddressOf f.Button2.PerformClick))
        ' The member count is stored last in a pass.
        For i As Integer = 1 To 300
            If IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "etc", "NetQuery.xml")).Contains("<memberNumber>1<") Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' Each counter moves past the rows sent: two sales and profits, one return, one batch, one
        ' member.
        Assert.Equal("2|2|1|1|1", String.Join("|", {"SaleID", "ProfitID", "returnID", "OrderBlockNum", "memberNumber"}.Select(AddressOf FIni_XML_Read)))
        ' SaleMoney counts both sales at 100, the one already sent included: 200.
        Assert.Contains("<SaleMoney>200</SaleMoney>", Received("netQuerySysIni").Single)
        ' Today's batch B1: 10 pieces at 60 each.
        Assert.Contains("<InStock>600.00</InStock>", Received("netQuerySysIni").Single)
        Assert.Contains("name=shop&pw=123456&OrderID=000002&GoodID=G1&GoodName=衬衫", Received("netQuerysale").Single)
        Assert.Contains("OrderID=000003&GoodID=G1", Received("netQueryReturn").Single)
        Assert.Contains("Reason=尺码不合", Received("netQueryReturn").Single)
        Assert.Contains("<GoodID>G1</GoodID>", Received("netQueryStock").Single)
        ' Profit is price minus cost, 100 - 60 = 40. StockNum 8 comes from goodStock, not from the
        ' batch's 10.
        Assert.Contains("GoodName=衬衫&Number=1&Cost=60&StockNum=8&Profit=40&type=上衣", Received("netQueryProft").Single)
        Assert.Contains("<StockPrice>60</StockPrice>", Received("netQueryInStock").Single)
        Assert.Contains("<memberName>张三</memberName>", Received("netQueryMember").Single)
        Msgs(AddressOf f.Button2.PerformClick)
    End Sub

    <Fact>
    Public Sub LastSecondOfTheDayAndAnAmpersandAreSent()
        ' A sale and a return made at 23:59:59 today; the goods name holds an ampersand.
        Dim lastSecond As String = Now.ToString("yyyy-MM-dd 23:59:59")
        MiviTor.Module_Ini.FIni_CreatTable_SellMonth(Ym)
        FIni_DB_Exece("insert into sell_" & Ym & " (OrderID,GoodID,GoodName,TypeName,OutNumber,SellPrice,AllSellPrice,OutDateTime,EmployeeName) values ('000001','G1','衬衫&T恤','上衣',1,100,100,'" & lastSecond & "','admin')")
        FIni_DB_Exece("insert into returnGoods_" & Ym & " (OrderID,GoodID,GoodName,OutNumber,SellPrice,AllSellPrice,OutDateTime,Reason) values ('000002','G1','衬衫',1,100,100,'" & lastSecond & "','尺码不合')")
        Counters("SaleID", "0", "returnID", "0")
        ' The requests carry the account from these shared values, and they are cleared afterwards
        ' so later tests start logged out.
        PubName = "shop"
        PubPW = "123456"
        JalleVio.Module_SQL.Query_Sale("0")
        JalleVio.Module_SQL.Query_Return("0")
        PubName = ""
        PubPW = ""
        ' Both counters reaching 1 shows the rows at 23:59:59 were counted within today.
        Assert.Equal("1|1", String.Join("|", {"SaleID", "returnID"}.Select(AddressOf FIni_XML_Read)))
        ' The ampersand is sent as %26, so it stays inside the GoodName field instead of splitting
        ' the form.
        Assert.Contains("&GoodName=衬衫%26T恤&TypeName=上衣&", Received("netQuerysale").Single)
        Assert.Contains("OrderID=000002&GoodID=G1", Received("netQueryReturn").Single)
    End Sub
End Class

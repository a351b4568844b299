Imports System.Net.Sockets
Imports System.Text
Module ModuleThread
    Public loginSMS_MyThread As System.Threading.Thread
    Private ThreadNum As Integer = 0
    Private ThreadJE As Decimal = 0
    Public Sub MyMainThread()
        Dim n As Integer = 0

        Do While True
            n = Now.Hour
            If n = 11 Or n = 17 Then
                If Ini_NetConnet_Flg = True And Ini_SMS_Name <> "" And Ini_SMS_JKTEL <> "" And Ini_SMS_SaleJBTZ = True Then
                    '发送销售简报
                    Call GetRBZS()
                    Call Pub_SMS_JBTZ(ThreadNum, ThreadJE)
                End If
            End If
            System.Threading.Thread.Sleep(3600000)
        Loop
    End Sub

    Public Sub ModuleThread_WriteLog(ByVal p As String)
        Dim dir As String
        dir = Application.StartupPath & "\smslog\"
        If Not System.IO.Directory.Exists(dir) Then
            System.IO.Directory.CreateDirectory(dir)
        End If

        Dim fna As String
        fna = Now.ToString("yyyyMMdd") & ".log"

        Dim pth As String
        pth = Application.StartupPath & "\smslog\" & fna
        Dim f As New IO.FileInfo(pth)

        Dim Txt As String
        Txt = Now.ToString("yyyy-MM-dd HH:mm:ss") & "      " & p
        Dim sw As System.IO.StreamWriter = f.AppendText()
        sw.WriteLine(Txt)
        sw.Flush()
        sw.Close()
    End Sub
    Private Sub GetRBZS()
        Dim ds As DataSet
        Dim sq As String
        Dim d As String

        Dim tbl As String
        tbl = "sell_" & Now.ToString("yyyyMM")
        If FIni_IsExists(tbl) = False Then
            ThreadNum = 0
            ThreadJE = 0
            Return
        End If

        ' Only today's rows of the month's table make the daily brief.
        sq = "select sum(OutNumber), sum(SellPrice) from " & tbl & " where OutDateTime >= ?"


        d = "PICI"

        Try
            ds = FIni_DB_Select(sq, d, Now.Date)
            If ds.Tables(d).Rows.Count > 0 Then
                ThreadNum = ds.Tables(d).Rows(0).Item(0).ToString.Trim
                ThreadJE = ds.Tables(d).Rows(0).Item(1).ToString.Trim
            Else
                ThreadNum = 0
                ThreadJE = 0
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            ThreadNum = 0
            ThreadJE = 0
            Return
        End Try


    End Sub
    Public Sub Pub_SMS_Close()
        Ini_SMS_LoginTZ = False
        Ini_SMS_SaleTZ = False
        Ini_SMS_DelStockTZ = False
        Ini_SMS_DelSaleTZ = False
        Ini_SMS_ZeroStockTZ = False
        Ini_SMS_OrderTZ = False
        Ini_SMS_HolidayTZ = False
        Ini_SMS_SaleJBTZ = False
        Ini_SMS_MemberSRTZ = False
    End Sub
    Public Function Pub_SMS_Login(ByVal name As String, ByVal pw As String) As Integer

        Pub_SMS_Login = 0
        Dim SMS As New TcpClient
        Try


            SMS.Connect(Ini_SMSService_IP, Convert.ToInt16(Ini_SMSService_Post))

            Dim strstream As System.IO.Stream = SMS.GetStream
            Dim utf8 As UTF8Encoding = New UTF8Encoding()
            Dim strSend() As Byte '发送信息
            Dim strReceive(256) As Byte '接收信息
            Dim txt As String

            txt = "002" & "|" & name & "|" & pw
            strSend = utf8.GetBytes(txt)
            strstream.Write(strSend, 0, strSend.Length)

            '接收服务器信息
            strstream.Read(strReceive, 0, 256)  '发送信息到客户数组

            Console.WriteLine(Encoding.Default.GetString(strReceive))
            txt = Encoding.UTF8.GetString(strReceive)
            txt = MIni_Right(txt, "|")

            Pub_SMS_Login = CInt(txt)

            SMS.Close()

        Catch ex As Exception
            SMS.Close()
            Pub_SMS_Login = -1
            Return Pub_SMS_Login
        End Try

        Return Pub_SMS_Login
    End Function
    Public Function Pub_SMS_Send(ByVal name As String, ByVal pw As String, ByVal tel As String, ByVal content As String) As Integer


        Pub_SMS_Send = 0
        Dim SMS As New TcpClient
        Try

            SMS.Connect(Ini_SMSService_IP, Convert.ToInt16(Ini_SMSService_Post))

            Dim strstream As System.IO.Stream = SMS.GetStream
            Dim utf8 As UTF8Encoding = New UTF8Encoding()
            Dim strSend() As Byte '发送信息
            Dim strReceive(256) As Byte '接收信息
            Dim txt As String

            txt = "001" & "|" & name & "|" & pw & "|" & tel & "|" & content
            strSend = utf8.GetBytes(txt)
            strstream.Write(strSend, 0, strSend.Length)

            '接收服务器信息
            strstream.Read(strReceive, 0, 256)  '发送信息到客户数组

            Console.WriteLine(Encoding.Default.GetString(strReceive))
            txt = Encoding.UTF8.GetString(strReceive)
            txt = MIni_Right(txt, "|")

            Pub_SMS_Send = CInt(txt)

            SMS.Close()

        Catch ex As Exception
            SMS.Close()
            Pub_SMS_Send = -1
            Return Pub_SMS_Send
        End Try

        Return Pub_SMS_Send

    End Function
    Public Function SMSErrorShow(ByVal n As Integer, ByVal tx As String) As Boolean
        SMSErrorShow = False
        Select Case n
            Case -1
                SMSErrorShow = True
            Case 1
                MsgBox(tx & "：短信发送失败，请稍后重试或联系恒远软件客服寻求帮助。", MsgBoxStyle.OkOnly, "提示")
            Case -2
                MsgBox(tx & "：短信发送失败，账户或密码不争取，请重试。", MsgBoxStyle.OkOnly, "提示")
            Case -4
                MsgBox(tx & "：短信发送失败，账户余额不足，请尽快充值。", MsgBoxStyle.OkOnly, "提示")
            Case -5
                MsgBox(tx & "：短信发送失败，提交数据格式不争取，请重试。", MsgBoxStyle.OkOnly, "提示")
            Case -6
                MsgBox(tx & "：短信发送失败，提交参数不争取，请重试。", MsgBoxStyle.OkOnly, "提示")
            Case -7
                MsgBox(tx & "：短信发送失败，权限受限。", MsgBoxStyle.OkOnly, "提示")
            Case -8
                MsgBox(tx & "：短信发送失败，流量控制错误。", MsgBoxStyle.OkOnly, "提示")
            Case -9
                MsgBox(tx & "：短信发送失败，扩展码权限错误。", MsgBoxStyle.OkOnly, "提示")
            Case -10
                MsgBox(tx & "：短信发送失败，短信内容超长。", MsgBoxStyle.OkOnly, "提示")
            Case -11
                MsgBox(tx & "：短信发送失败，内部数据库错误。", MsgBoxStyle.OkOnly, "提示")
            Case -12
                MsgBox(tx & "：短信发送失败，序列号状态错误。", MsgBoxStyle.OkOnly, "提示")
            Case -20
                MsgBox(tx & "：短信发送失败，单手机号提交过多。禁止一个手机号相同内容连续提交限制20次内。", MsgBoxStyle.OkOnly, "提示")
            Case -22
            Case -23
                MsgBox(tx & "：短信发送失败，短信内容超长。", MsgBoxStyle.OkOnly, "提示")
            Case -24
                MsgBox(tx & "：短信发送失败，手机号码不合法。", MsgBoxStyle.OkOnly, "提示")
        End Select

    End Function
    Public Function Pub_SMS_LoginTZ() As Boolean
        Pub_SMS_LoginTZ = False
        If Ini_SMS_Name = "" Or Ini_SMS_PW = "" Or Ini_SMS_JKTEL = "" Then
            Pub_SMS_LoginTZ = False
            Return Pub_SMS_LoginTZ
        End If
        Dim n As Integer = Pub_SMS_Send(Ini_SMS_Name, Ini_SMS_PW, Ini_SMS_JKTEL, "恒远通知：恒远服装管理系统于" & Now.ToString("HH时mm分ss秒") & "启动，登录员工名：" & Ini_UserName)
        SMSErrorShow(n, "发送登录通知")
        Pub_SMS_LoginTZ = True
    End Function
    Private Function GetMemberSRZF() As String
        Dim ds As DataSet
        Dim sq As String
        Dim d As String
        GetMemberSRZF = ""
        sq = "select BirthdayBless  from SMSWatch"
        d = "SMS"

        Try
            ds = FIni_DB_Select(sq, d)
            If ds.Tables(d).Rows.Count < 1 Then
                GetMemberSRZF = ""
            Else
                If IsDBNull(ds.Tables(d).Rows(0).Item(0)) = True Then
                    GetMemberSRZF = ""
                Else
                    GetMemberSRZF = ds.Tables(d).Rows(0).Item(0).ToString.Trim
                End If
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            GetMemberSRZF = ""
        End Try
    End Function
    Private Function GetGSM() As String
        Dim ds As DataSet
        Dim sq As String
        Dim d As String
        GetGSM = ""
        sq = "select Ini_Company  from System_Ini"
        d = "SMS"

        Try
            ds = FIni_DB_Select(sq, d)
            If ds.Tables(d).Rows.Count < 1 Then
                GetGSM = ""
            Else
                If IsDBNull(ds.Tables(d).Rows(0).Item(0)) = True Then
                    GetGSM = ""
                Else
                    GetGSM = ds.Tables(d).Rows(0).Item(0).ToString.Trim
                End If
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            GetGSM = ""
        End Try
    End Function
    Private Function GetMemberJRZF() As String
        Dim ds As DataSet
        Dim sq As String
        Dim d As String
        GetMemberJRZF = ""
        sq = "select HolidayBless  from SMSWatch"
        d = "SMS"

        Try
            ds = FIni_DB_Select(sq, d)
            If ds.Tables(d).Rows.Count < 1 Then
                GetMemberJRZF = ""
            Else
                If IsDBNull(ds.Tables(d).Rows(0).Item(0)) = True Then
                    GetMemberJRZF = ""
                Else
                    GetMemberJRZF = ds.Tables(d).Rows(0).Item(0).ToString.Trim
                End If
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            GetMemberJRZF = ""
        End Try
    End Function
    Public Function Pub_SMS_SaleTZ(ByVal p As String) As Boolean
        Pub_SMS_SaleTZ = False
        If Ini_SMS_Name = "" Or Ini_SMS_PW = "" Or Ini_SMS_JKTEL = "" Then
            Pub_SMS_SaleTZ = False
            Return Pub_SMS_SaleTZ
        End If
        Dim n As Integer
        n = Pub_SMS_Send(Ini_SMS_Name, Ini_SMS_PW, Ini_SMS_JKTEL, "恒远通知：" & Now.ToString("HH时mm分ss秒") & "发生一笔销售,销售金额为" & p & "  销售员工：" & Ini_UserName)
        SMSErrorShow(n, "发送销售通知")
        Pub_SMS_SaleTZ = True
    End Function
    Public Function Pub_SMS_DelStockTZ(ByVal name As String, ByVal jg As String) As Boolean
        Pub_SMS_DelStockTZ = False
        If Ini_SMS_Name = "" Or Ini_SMS_PW = "" Or Ini_SMS_JKTEL = "" Then
            Pub_SMS_DelStockTZ = False
            Return Pub_SMS_DelStockTZ
        End If
        Dim n As Integer
        n = Pub_SMS_Send(Ini_SMS_Name, Ini_SMS_PW, Ini_SMS_JKTEL, "恒远通知：删除库存 商品名：" & name & " 单价：" & jg & " 销售员工：" & Ini_UserName)
        SMSErrorShow(n, "发送删除库存记录通知")
    End Function
    Public Function Pub_SMS_DelSaleTZ(ByVal id As String, ByVal name As String, ByVal n As String, ByVal jg As String) As Boolean
        Pub_SMS_DelSaleTZ = False
        If Ini_SMS_Name = "" Or Ini_SMS_PW = "" Or Ini_SMS_JKTEL = "" Then
            Pub_SMS_DelSaleTZ = False
            Return Pub_SMS_DelSaleTZ
        End If
        Dim n1 As Integer
        n1 = Pub_SMS_Send(Ini_SMS_Name, Ini_SMS_PW, Ini_SMS_JKTEL, "恒远通知：删除销售记录 商品ID" & id & " 商品名：" & name & " 销售单价：" & jg & " 数量：" & n & "  销售员工：" & Ini_UserName)
        SMSErrorShow(n1, "发送删除销售记录通知")
    End Function

    Public Function Pub_SMS_StockZeroTZ(ByVal id As String) As Boolean
        Pub_SMS_StockZeroTZ = False
        If Ini_SMS_Name = "" Or Ini_SMS_PW = "" Or Ini_SMS_JKTEL = "" Then
            Pub_SMS_StockZeroTZ = False
            Return Pub_SMS_StockZeroTZ
        End If
        Dim n As Integer
        n = Pub_SMS_Send(Ini_SMS_Name, Ini_SMS_PW, Ini_SMS_JKTEL, "恒远通知：库存为零 商品ID" & id & " 需要补货.")
        SMSErrorShow(n, "发送库存为零通知")
    End Function
    Public Function Pub_SMS_OrderTZ(ByVal name As String, ByVal n As String, ByVal fk As String) As Boolean
        Pub_SMS_OrderTZ = False
        If Ini_SMS_Name = "" Or Ini_SMS_PW = "" Or Ini_SMS_JKTEL = "" Then
            Pub_SMS_OrderTZ = False
            Return Pub_SMS_OrderTZ
        End If
        Dim n1 As Integer
        n1 = Pub_SMS_Send(Ini_SMS_Name, Ini_SMS_PW, Ini_SMS_JKTEL, "恒远通知：定货 商品名：" & name & " 数量：" & n & " 预付金：" & fk & "  员工：" & Ini_UserName)
        SMSErrorShow(n1, "发送定货发送通知")
    End Function
    Public Function Pub_SMS_JRTZ(ByVal MemberName As String, ByVal tel As String, ByVal jrm As String) As Boolean
        Pub_SMS_JRTZ = False
        If Ini_SMS_Name = "" Or Ini_SMS_PW = "" Or tel = "" Then
            Pub_SMS_JRTZ = False
            Return Pub_SMS_JRTZ
        End If
        Dim txt, gsm As String
        txt = GetMemberJRZF()
        If txt = "" Then
            txt = "尊贵的会员：%name%你好，在%holiday%日到来之际，%company%真诚的祝福您节日快乐！万事如意！"
        End If
        gsm = GetGSM()
        If gsm = "" Then
            gsm = "恒远软件"
        End If
        txt = Replace(txt, "%name%", MemberName)
        txt = Replace(txt, "%company%", gsm)
        txt = Replace(txt, "%holiday%", jrm)

        Dim n1 As Integer
        n1 = Pub_SMS_Send(Ini_SMS_Name, Ini_SMS_PW, tel, txt)


    End Function

    Public Function Pub_SMS_JBTZ(ByVal n As String, ByVal zj As String) As Boolean
        Pub_SMS_JBTZ = False
        If Ini_SMS_Name = "" Or Ini_SMS_PW = "" Or Ini_SMS_JKTEL = "" Then
            Pub_SMS_JBTZ = False
            Return Pub_SMS_JBTZ
        End If
        Dim n1 As Integer
        n1 = Pub_SMS_Send(Ini_SMS_Name, Ini_SMS_PW, Ini_SMS_JKTEL, "恒远通知：销售简报 " & "截止" & Now.ToString("yyyy-MM-dd HH:mm:ss") & " 共销售商品数：" & n & " 总销售金额：" & zj & "元 登录员工：" & Ini_UserName)
        SMSErrorShow(n1, "发送当日销售简报通知")


    End Function
    Public Function Pub_SMS_SRTZ(ByVal MemberName As String, ByVal tel As String) As Boolean
        Pub_SMS_SRTZ = False
        If Ini_SMS_Name = "" Or Ini_SMS_PW = "" Or tel = "" Then
            Pub_SMS_SRTZ = False
            Return Pub_SMS_SRTZ
        End If
        Dim txt, gsm As String
        txt = GetMemberSRZF()
        If txt = "" Then
            txt = "尊贵的会员：%name%你好，今天是您的生日，%company%真诚的祝福您生日快乐！万事如意！"
        End If
        gsm = GetGSM()
        If gsm = "" Then
            gsm = "恒远软件"
        End If
        txt = Replace(txt, "%name%", MemberName)
        txt = Replace(txt, "%company%", gsm)

        Dim n1 As Integer
        n1 = Pub_SMS_Send(Ini_SMS_Name, Ini_SMS_PW, tel, txt)

    End Function
End Module

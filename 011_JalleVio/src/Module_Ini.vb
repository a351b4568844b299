Option Strict Off
Option Explicit On


Module Module_Ini

    Public Ini_DB_Name As String = "", Ini_DB_PW As String = "YOUR_DB_PASSWORD", Ini_DB_Path As String = Application.StartupPath & "\db\opdb.mdb"
    Public PubName As String = "", PubPW As String = "", PubRight As String = "", _
                    Pub_XML_Path As String = Application.StartupPath & "\etc\NetQuery.xml", Pub_IniXML_Path As String = Application.StartupPath & "\etc\NetQIni.xml"

   
    Public Function FIni_XML_Read(ByVal p As String) As String
        Dim myVal As String = "0"
        Dim ds As New DataSet
        Try
            ds.ReadXml(Pub_XML_Path)
            myVal = ds.Tables("query").Rows(0).Item(p)
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            ds.Clear()
            ds.Dispose()
            MsgBox("初始化XML配置文件错误")
        End Try
        Return myVal
    End Function
    Public Function FIni_XML_Write(ByVal p As String, ByVal value As String) As Boolean
        Dim myVal As Boolean = False
        Dim ds As New DataSet
        Try
            ds.ReadXml(Pub_XML_Path)
            ds.Tables("query").Rows(0).Item(p) = value
            ds.WriteXml(Pub_XML_Path)
            ds.Clear()
            ds.Dispose()
            myVal = True
        Catch ex As Exception
            ds.Clear()
            ds.Dispose()
            myVal = False
            MsgBox("初始化XML配置文件错误")
        End Try
        Return myVal
    End Function
    Public Function FIni_IniXML_Write(ByVal p As String, ByVal value As String) As Boolean
        Dim myVal As Boolean = False
        Dim ds As New DataSet
        Try
            ds.ReadXml(Pub_IniXML_Path)
            ds.Tables("query").Rows(0).Item(p) = value
            ds.WriteXml(Pub_IniXML_Path)
            ds.Clear()
            ds.Dispose()
            myVal = True
        Catch ex As Exception
            ds.Clear()
            ds.Dispose()
            myVal = False
            MsgBox("初始化XML配置文件错误")
        End Try
        Return myVal
    End Function
    Public Function FIni_DB_Test() As Boolean
        Dim myVal As Boolean = False
        Dim str_DB_Name As String = "adasd.db"

        Try
            Dim DB_StrConn As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Ini_DB_Path & ";Jet OLEDB:Database Password=" & Ini_DB_PW
            Dim myConn As New System.Data.OleDb.OleDbConnection(DB_StrConn)
            myConn.Open()
            myConn.Close()
            myConn.Dispose()
            myVal = True
            Return myVal
        Catch
            Return myVal
        End Try

    End Function
    Public Function FIni_DB_Select(ByVal stSql As String, ByVal stName As String) As DataSet
        Dim ds As New DataSet
        Try
            If stSql = Nothing And stName = Nothing Then
                Return ds
            End If
            Dim str_DB_Name As String = "adasd.db"
            Dim DB_StrConn As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Ini_DB_Path & ";Jet OLEDB:Database Password=" & Ini_DB_PW
            Dim myConn As New OleDb.OleDbConnection(DB_StrConn)
            myConn.Open()
            Dim strSQL As String = stSql
            Dim myCmd As New OleDb.OleDbDataAdapter(strSQL, myConn)
            myCmd.Fill(ds, stName)
            myConn.Close()
            myConn.Dispose()
            myCmd.Dispose()
            Return ds
        Catch ex As Exception
            MsgBox("数据库操作出错~!")
            Return ds
        End Try


    End Function
    Public Function FIni_DB_Exece(ByVal stSql As String) As Boolean
        Dim myVal As Boolean = False
        Try
            If stSql = Nothing Then Exit Function
            Dim DB_StrConn As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Ini_DB_Path & ";Jet OLEDB:Database Password=" & Ini_DB_PW
            Dim myConn As New System.Data.OleDb.OleDbConnection(DB_StrConn)
            myConn.Open()
            Dim myCommand As New System.Data.OleDb.OleDbCommand(stSql, myConn)
            myCommand.ExecuteNonQuery()
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()
            myVal = True
        Catch Ex As Exception
            myVal = False
        End Try
        Return myVal
    End Function

    Public Function FIni_IsExists(ByVal p As String) As Boolean
        Dim myVal As Boolean = False
        Dim ds As New DataSet
        Dim stSql As String = "select name from MSysObjects  where  Flags=0   AND   Type=1  and name='" & Replace(p, "'", "''") & "'"
        Dim stName As String = "Ini_Data"
        Try
            ds = FIni_DB_Select(stSql, stName)
            If ds.Tables(stName).Rows.Count <= 0 Then
                myVal = False
            Else
                myVal = True
            End If
            ds.Clear()
            ds.Dispose()
        Catch Ex As Exception
            myVal = False
        End Try
        Return myVal
    End Function
    Public Function FIni_DropTableDo(ByVal p As String) As Boolean
        Dim myVal As Boolean = False
        Try
            Dim myStr As String = "DROP TABLE " & p
            FIni_DB_Exece(myStr)
            myVal = True
            Return myVal
        Catch
            myVal = False
            Return myVal
        End Try
    End Function
    Public Function netQuery_Login(ByVal name As String, ByVal pw As String) As Boolean
        Dim myVal As Boolean = False
        Try
            Dim req As System.Net.WebRequest
            Dim resp As System.Net.WebResponse
            Dim SendString As String, mypost As String, SendByte() As Byte, returnStr As String
            Dim sendStream As System.IO.Stream
            Dim srRead As System.IO.StreamReader
            req = System.Net.WebRequest.Create("http://www.netquery.example/lyb/netQueryLogin.php?action=save")
            req.Method = "POST"
            SendString = "name=" & name & "&" & "pw=" & pw 'post的数值串形为id=x&name=y..
            SendByte = System.Text.Encoding.UTF8.GetBytes(SendString)
            req.ContentType = "application/x-www-form-urlencoded"
            req.ContentLength = SendByte.Length
            sendStream = req.GetRequestStream()
            sendStream.Write(SendByte, 0, SendByte.Length)
            'Response 对象
            sendStream.Close()
            resp = req.GetResponse()
            sendStream = resp.GetResponseStream()
            srRead = New System.IO.StreamReader(sendStream)
            returnStr = srRead.ReadToEnd() '将读到的缓冲抽入返回串
            If InStr(returnStr, "ok") > 0 Then
                myVal = True
            Else
                myVal = False
            End If
            srRead.Close()
            sendStream.Close()
            resp.Close()
        Catch
            myVal = False
        End Try
        Return myVal
    End Function
    Public Function netQuery_Open(ByVal name As String, ByVal pw As String, ByVal right As String) As Boolean
        Dim myVal As Boolean = False
        Try
            Dim req As System.Net.WebRequest
            Dim resp As System.Net.WebResponse
            Dim SendString As String, mypost As String, SendByte() As Byte, returnStr As String
            Dim sendStream As System.IO.Stream
            Dim srRead As System.IO.StreamReader
            req = System.Net.WebRequest.Create("http://www.netquery.example/lyb/netQueryOpen.php?action=save")
            req.Method = "POST"
            SendString = "name=" & name & "&" & "pw=" & pw & "&" & "right=" & right 'post的数值串形为id=x&name=y..
            SendByte = System.Text.Encoding.UTF8.GetBytes(SendString)
            req.ContentType = "application/x-www-form-urlencoded"
            req.ContentLength = SendByte.Length
            sendStream = req.GetRequestStream()
            sendStream.Write(SendByte, 0, SendByte.Length)
            'Response 对象
            sendStream.Close()
            resp = req.GetResponse()
            sendStream = resp.GetResponseStream()
            srRead = New System.IO.StreamReader(sendStream)
            returnStr = srRead.ReadToEnd() '将读到的缓冲抽入返回串
            If InStr(returnStr, "ok") > 0 Then
                myVal = True
            Else
                myVal = False
            End If
            srRead.Close()
            sendStream.Close()
            resp.Close()
        Catch ex As Exception
            myVal = False
        End Try
        Return myVal
    End Function
    Public Function netQuery_Close(ByVal name As String, ByVal pw As String) As Boolean
        Dim myVal As Boolean = False
        Try
            Dim req As System.Net.WebRequest
            Dim resp As System.Net.WebResponse
            Dim SendString As String, mypost As String, SendByte() As Byte, returnStr As String
            Dim sendStream As System.IO.Stream
            Dim srRead As System.IO.StreamReader
            req = System.Net.WebRequest.Create("http://www.netquery.example/lyb/netQueryClose.php?action=save")
            req.Method = "POST"
            SendString = "name=" & name & "&" & "pw=" & pw 'post的数值串形为id=x&name=y..
            SendByte = System.Text.Encoding.UTF8.GetBytes(SendString)
            req.ContentType = "application/x-www-form-urlencoded"
            req.ContentLength = SendByte.Length
            sendStream = req.GetRequestStream()
            sendStream.Write(SendByte, 0, SendByte.Length)
            'Response 对象
            sendStream.Close()
            resp = req.GetResponse()
            sendStream = resp.GetResponseStream()
            srRead = New System.IO.StreamReader(sendStream)
            returnStr = srRead.ReadToEnd() '将读到的缓冲抽入返回串
            If InStr(returnStr, "ok") > 0 Then
                myVal = True
            Else
                myVal = False
            End If
            srRead.Close()
            sendStream.Close()
            resp.Close()
        Catch
            myVal = False
        End Try
        Return myVal
    End Function
    Public Function netQuery_Sale(ByVal myArr As ArrayList) As Boolean
        Dim myVal As Boolean = False
        If PubName = "" Or PubPW = "" Then
            myVal = False
            Return myVal
        End If

        Try
            Dim req As System.Net.WebRequest
            Dim resp As System.Net.WebResponse
            Dim SendString As String, mypost As String, SendByte() As Byte, returnStr As String
            Dim sendStream As System.IO.Stream
            Dim srRead As System.IO.StreamReader
            req = System.Net.WebRequest.Create("http://www.netquery.example/lyb/netQuerysale.php?action=save")
            req.Method = "POST"
            SendString = "name=" & PubName & "&pw=" & PubPW & _
                        "&OrderID=" & myArr(0) & "&GoodID=" & myArr(1) & _
                        "&GoodName=" & myArr(2) & "&TypeName=" & myArr(3) & _
                        "&ColorName=" & myArr(4) & "&Size=" & myArr(5) & _
                        "&OldPrice=" & myArr(6) & "&OutNumber=" & myArr(7) & _
                        "&Unit=" & myArr(8) & "&Supplier=" & myArr(9) & "&Discount=" & myArr(10) & _
                        "&SellPrice=" & myArr(11) & "&AllSellPrice=" & myArr(12) & "&OutDateTime=" & myArr(13) & _
                        "&EmployeeName=" & myArr(14) & "&MemberID=" & myArr(15) & "&memberName=" & myArr(16) & _
                        "&MemberPoint=" & myArr(17) & "&CashType=" & myArr(18)
            'post的数值串形为id=x&name=y..
            SendByte = System.Text.Encoding.UTF8.GetBytes(SendString)
            req.ContentType = "application/x-www-form-urlencoded"
            req.ContentLength = SendByte.Length
            sendStream = req.GetRequestStream()
            sendStream.Write(SendByte, 0, SendByte.Length)
            'Response 对象
            sendStream.Close()
            resp = req.GetResponse()
            sendStream = resp.GetResponseStream()
            srRead = New System.IO.StreamReader(sendStream)
            returnStr = srRead.ReadToEnd() '将读到的缓冲抽入返回串
            If InStr(returnStr, "ok") > 0 Then
                myVal = True
            Else
                myVal = False
            End If
            srRead.Close()
            sendStream.Close()
            resp.Close()
        Catch
            myVal = False
        End Try
        Return myVal
    End Function
    Public Function netQuery_Return(ByVal myArr As ArrayList) As Boolean
        Dim myVal As Boolean = False
        If PubName = "" Or PubPW = "" Then
            myVal = False
            Return myVal
        End If

        Try
            Dim req As System.Net.WebRequest
            Dim resp As System.Net.WebResponse
            Dim SendString As String, mypost As String, SendByte() As Byte, returnStr As String
            Dim sendStream As System.IO.Stream
            Dim srRead As System.IO.StreamReader
            req = System.Net.WebRequest.Create("http://www.netquery.example/lyb/netQueryReturn.php?action=save")
            req.Method = "POST"
            SendString = "name=" & PubName & "&pw=" & PubPW & _
                        "&OrderID=" & myArr(0) & "&GoodID=" & myArr(1) & _
                        "&GoodName=" & myArr(2) & "&TypeName=" & myArr(3) & _
                        "&ColorName=" & myArr(4) & "&Size=" & myArr(5) & _
                        "&OldPrice=" & myArr(6) & "&OutNumber=" & myArr(7) & _
                        "&Unit=" & myArr(8) & "&Supplier=" & myArr(9) & "&Discount=" & myArr(10) & _
                        "&SellPrice=" & myArr(11) & "&AllSellPrice=" & myArr(12) & "&OutDateTime=" & myArr(13) & _
                        "&EmployeeName=" & myArr(14) & "&MemberID=" & myArr(15) & _
                        "&MemberPoint=" & myArr(16) & "&CashType=" & myArr(17) & _
                        "&Reason=" & myArr(18) & "&ReasonEName=" & myArr(19) & "&REGoodsFlg=" & myArr(20)
            'post的数值串形为id=x&name=y..
            SendByte = System.Text.Encoding.UTF8.GetBytes(SendString)
            req.ContentType = "application/x-www-form-urlencoded"
            req.ContentLength = SendByte.Length
            sendStream = req.GetRequestStream()
            sendStream.Write(SendByte, 0, SendByte.Length)
            'Response 对象
            sendStream.Close()
            resp = req.GetResponse()
            sendStream = resp.GetResponseStream()
            srRead = New System.IO.StreamReader(sendStream)
            returnStr = srRead.ReadToEnd() '将读到的缓冲抽入返回串
            If InStr(returnStr, "ok") > 0 Then
                myVal = True
            Else
                myVal = False
            End If
            srRead.Close()
            sendStream.Close()
            resp.Close()
        Catch
            myVal = False
        End Try
        Return myVal
    End Function
    Public Function netQuery_SsyIni() As Boolean
        Dim myVal As Boolean = False
        If PubName = "" Or PubPW = "" Then
            myVal = False
            Return myVal
        End If
        If System.IO.File.Exists(Application.StartupPath & "\etc\NetQIni.xml") = False Then
            myVal = False
            Return myVal
        End If
        Try
            My.Computer.Network.UploadFile(Application.StartupPath & "\etc\NetQIni.xml", "http://www.netquery.example/lyb/netQuerySysIni.php?action=save&name=" & PubName & "&pw=" & PubPW, "", "", False, 500)
            myVal = True
        Catch ex As Exception
            myVal = False
        End Try
        Return myVal
    End Function
    Public Function netQuery_Stock() As Boolean
        Dim myVal As Boolean = False
        If PubName = "" Or PubPW = "" Then
            myVal = False
            Return myVal
        End If
        If System.IO.File.Exists(Application.StartupPath & "\etc\myStock.xml") = False Then
            myVal = False
            Return myVal
        End If
        Try
            My.Computer.Network.UploadFile(Application.StartupPath & "\etc\myStock.xml", "http://www.netquery.example/lyb/netQueryStock.php?action=save&name=" & PubName & "&pw=" & PubPW, "", "", False, 500)
            myVal = True
        Catch ex As Exception
            myVal = False
        End Try
        Return myVal
    End Function
    Public Function netQuery_Profit(ByVal myArr As ArrayList) As Boolean
        Dim myVal As Boolean = False
        If PubName = "" Or PubPW = "" Then
            myVal = False
            Return myVal
        End If

        Try
            Dim req As System.Net.WebRequest
            Dim resp As System.Net.WebResponse
            Dim SendString As String, mypost As String, SendByte() As Byte, returnStr As String
            Dim sendStream As System.IO.Stream
            Dim srRead As System.IO.StreamReader
            req = System.Net.WebRequest.Create("http://www.netquery.example/lyb/netQueryProft.php?action=save")
            req.Method = "POST"
            SendString = "name=" & PubName & "&pw=" & PubPW & _
                        "&GoodName=" & myArr(0) & "&Number=" & myArr(1) & _
                        "&Cost=" & myArr(2) & "&StockNum=" & myArr(3) & "&Profit=" & myArr(4) & "&type=" & myArr(5) 'post的数值串形为id=x&name=y..
            SendByte = System.Text.Encoding.UTF8.GetBytes(SendString)
            req.ContentType = "application/x-www-form-urlencoded"
            req.ContentLength = SendByte.Length
            sendStream = req.GetRequestStream()
            sendStream.Write(SendByte, 0, SendByte.Length)
            'Response 对象
            sendStream.Close()
            resp = req.GetResponse()
            sendStream = resp.GetResponseStream()
            srRead = New System.IO.StreamReader(sendStream)
            returnStr = srRead.ReadToEnd() '将读到的缓冲抽入返回串
            If InStr(returnStr, "ok") > 0 Then
                myVal = True
            Else
                myVal = False
            End If
            srRead.Close()
            sendStream.Close()
            resp.Close()
        Catch
            myVal = False
        End Try
        Return myVal
    End Function

    Public Function netQuery_InStock() As Boolean
        Dim myVal As Boolean = False
        If PubName = "" Or PubPW = "" Then
            myVal = False
            Return myVal
        End If
        If System.IO.File.Exists(Application.StartupPath & "\etc\myInStock.xml") = False Then
            myVal = False
            Return myVal
        End If
        Try
            My.Computer.Network.UploadFile(Application.StartupPath & "\etc\myInStock.xml", "http://www.netquery.example/lyb/netQueryInStock.php?action=save&name=" & PubName & "&pw=" & PubPW, "", "", False, 500)
            myVal = True
        Catch ex As Exception
            myVal = False
        End Try
        Return myVal
    End Function
    Public Function netQuery_Member() As Boolean
        Dim myVal As Boolean = False
        If PubName = "" Or PubPW = "" Then
            myVal = False
            Return myVal
        End If
        If System.IO.File.Exists(Application.StartupPath & "\etc\myMember.xml") = False Then
            myVal = False
            Return myVal
        End If
        Try
            My.Computer.Network.UploadFile(Application.StartupPath & "\etc\myMember.xml", "http://www.netquery.example/lyb/netQueryMember.php?action=save&name=" & PubName & "&pw=" & PubPW, "", "", False, 500)
            myVal = True
        Catch ex As Exception
            myVal = False
        End Try
        Return myVal
    End Function
End Module

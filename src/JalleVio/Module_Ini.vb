Option Strict Off
Option Explicit On


''' <summary>
''' Holds the shared settings and the helpers the rest of the program calls for the two XML stores,
''' the database and the web service. The database, XML and web helpers catch their own exceptions
''' and report failure through their return values.
''' </summary>
Module Module_Ini

    ''' <summary>
    ''' Every database helper below builds its Jet connection string from Ini_DB_Path and Ini_DB_PW
    ''' at call time, so a change to either takes effect on the next call.
    ''' </summary>
    Public Ini_DB_Name As String = "", Ini_DB_PW As String = "YOUR_DB_PASSWORD", Ini_DB_Path As String = Application.StartupPath & "\db\opdb.mdb"
    ''' <summary>
    ''' PubName and PubPW start empty. The upload helpers that read them return False at once while
    ''' either is empty, so both must be filled before those calls. FIni_XML_Read and FIni_XML_Write
    ''' use Pub_XML_Path, and FIni_IniXML_Write uses Pub_IniXML_Path.
    ''' </summary>
    Public PubName As String = "", PubPW As String = "", PubRight As String = "", _
                    Pub_XML_Path As String = Application.StartupPath & "\etc\NetQuery.xml", Pub_IniXML_Path As String = Application.StartupPath & "\etc\NetQIni.xml"

   
    ''' <summary>
    ''' Returns column p of the first row of the "query" table loaded from Pub_XML_Path. Any failure
    ''' shows a message box and returns "0": a missing file, no such table, no row or an unknown
    ''' column. Callers therefore cannot tell a stored "0" from an error.
    ''' </summary>
    Public Function FIni_XML_Read(ByVal p As String) As String
        Dim myVal As String = "0"
        Dim ds As New DataSet
        Try
            ds.ReadXml(Pub_XML_Path)
            ' ReadXml builds the table from the file, so each child element of the first record
            ' becomes a column. With Option Strict Off the cell is converted to String implicitly.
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
    ''' <summary>
    ''' Reads the whole file, changes one cell and writes the DataSet back over Pub_XML_Path.
    ''' Setting a column the file lacks throws before WriteXml, so only keys already present can be
    ''' changed. In that case a message box is shown, False is returned and the file is not touched.
    ''' </summary>
    Public Function FIni_XML_Write(ByVal p As String, ByVal value As String) As Boolean
        Dim myVal As Boolean = False
        Dim ds As New DataSet
        Try
            ds.ReadXml(Pub_XML_Path)
            ds.Tables("query").Rows(0).Item(p) = value
            ' WriteXml replaces the file's contents with everything ReadXml loaded, plus the one
            ' changed cell.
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
    ''' <summary>
    ''' Same read, change and write-back cycle as FIni_XML_Write, but on Pub_IniXML_Path, with the
    ''' same rule that only existing keys can be set.
    ''' </summary>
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
    ''' <summary>
    ''' Opens and closes one connection to check that the database file and password work. Any
    ''' exception gives False with no message, unlike FIni_DB_Select.
    ''' </summary>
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
    ''' <summary>
    ''' Runs stSql and loads the rows into a table named stName, which callers read back by that
    ''' name. When both arguments are empty, an empty DataSet is returned without touching the
    ''' database.
    ''' </summary>
    Public Function FIni_DB_Select(ByVal stSql As String, ByVal stName As String) As DataSet
        Dim ds As New DataSet
        Dim myConn As OleDb.OleDbConnection = Nothing
        Try
            ' In VB a string compared with Nothing equals it when empty, so "" and Nothing both
            ' count here. If only one argument is empty, the query still runs.
            If stSql = Nothing And stName = Nothing Then
                Return ds
            End If
            Dim str_DB_Name As String = "adasd.db"
            Dim DB_StrConn As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Ini_DB_Path & ";Jet OLEDB:Database Password=" & Ini_DB_PW
            myConn = New OleDb.OleDbConnection(DB_StrConn)
            myConn.Open()
            Dim strSQL As String = stSql
            Dim myCmd As New OleDb.OleDbDataAdapter(strSQL, myConn)
            ' Fill creates the stName table in the DataSet if it is absent and adds the result
            ' rows to it.
            myCmd.Fill(ds, stName)
            myConn.Close()
            myConn.Dispose()
            myCmd.Dispose()
            Return ds
        Catch ex As Exception
            ' On failure a message box is shown and the DataSet is returned, possibly without a
            ' stName table. ds.Tables(stName) then gives Nothing, so callers that go straight to
            ' Rows throw into their own Catch, which FIni_IsExists relies on.
            If myConn IsNot Nothing Then myConn.Dispose()
            MsgBox("数据库操作出错~!")
            Return ds
        End Try


    End Function
    ''' <summary>
    ''' Runs a statement that returns no rows. It returns True only when ExecuteNonQuery finished.
    ''' Failures return False with no message.
    ''' </summary>
    Public Function FIni_DB_Exece(ByVal stSql As String) As Boolean
        Dim myVal As Boolean = False
        Dim myConn As System.Data.OleDb.OleDbConnection = Nothing
        Dim myCommand As System.Data.OleDb.OleDbCommand = Nothing
        Try
            ' Exit Function returns the function's implicit value, which for a Boolean never
            ' assigned is False, so an empty stSql gives False.
            If stSql = Nothing Then Exit Function
            Dim DB_StrConn As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Ini_DB_Path & ";Jet OLEDB:Database Password=" & Ini_DB_PW
            myConn = New System.Data.OleDb.OleDbConnection(DB_StrConn)
            myConn.Open()
            myCommand = New System.Data.OleDb.OleDbCommand(stSql, myConn)
            myCommand.ExecuteNonQuery()
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()
            myVal = True
        Catch Ex As Exception
            If myCommand IsNot Nothing Then myCommand.Dispose()
            If myConn IsNot Nothing Then myConn.Dispose()
            myVal = False
        End Try
        Return myVal
    End Function

    ''' <summary>
    ''' Returns True when the database holds a table named p. It looks the name up in the Jet system
    ''' table MSysObjects, filtered on Type=1 and Flags=0.
    ''' </summary>
    Public Function FIni_IsExists(ByVal p As String) As Boolean
        Dim myVal As Boolean = False
        Dim ds As New DataSet
        ' Quotes in p are doubled, so a name such as O'Brien becomes O''Brien inside the literal
        ' and cannot end it early.
        Dim stSql As String = "select name from MSysObjects  where  Flags=0   AND   Type=1  and name='" & Replace(p, "'", "''") & "'"
        Dim stName As String = "Ini_Data"
        Try
            ds = FIni_DB_Select(stSql, stName)
            ' If the select failed, Tables(stName) is Nothing and this line throws, so a failed
            ' lookup also returns False and callers treat the table as missing.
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
    ''' <summary>
    ''' Drops table p through FIni_DB_Exece and returns that method's result. p follows DROP TABLE
    ''' as given, with no quoting.
    ''' </summary>
    Public Function FIni_DropTableDo(ByVal p As String) As Boolean
        Dim myVal As Boolean = False
        Try
            Dim myStr As String = "DROP TABLE " & p
            myVal = FIni_DB_Exece(myStr)
            Return myVal
        Catch
            myVal = False
            Return myVal
        End Try
    End Function
    ' Escapes what would split or change a posted value (% & = +); every other character is sent as before.
    Public Function FIni_PostValue(ByVal p As String) As String
        ' Percent is replaced first so the escapes added afterwards are not escaped again.
        ' "a+b=c&d%" becomes "a%2Bb%3Dc%26d%25". Replacing & before % would have turned %26 into
        ' %2526.
        Return Replace(Replace(Replace(Replace(p, "%", "%25"), "&", "%26"), "=", "%3D"), "+", "%2B")
    End Function
    ''' <summary>
    ''' Posts name and pw as a form. It returns True when the reply text contains "ok" anywhere.
    ''' Network errors, HTTP error statuses that make GetResponse throw and any other exception give
    ''' False.
    ''' </summary>
    Public Function netQuery_Login(ByVal name As String, ByVal pw As String) As Boolean
        Dim myVal As Boolean = False
        Dim resp As System.Net.WebResponse = Nothing
        Try
            Dim req As System.Net.WebRequest
            Dim SendString As String, mypost As String, SendByte() As Byte, returnStr As String
            Dim sendStream As System.IO.Stream
            Dim srRead As System.IO.StreamReader
            req = System.Net.WebRequest.Create("http://www.netquery.example/lyb/netQueryLogin.php?action=save")
            req.Method = "POST"
            ' Fields are joined as key=value pairs with &, so both values go through
            ' FIni_PostValue. Otherwise a & or = inside a value would split it or add a field.
            SendString = "name=" & FIni_PostValue(name) & "&" & "pw=" & FIni_PostValue(pw) 'post的数值串形为id=x&name=y..
            ' ContentLength must be the byte count, not the character count: a two-character
            ' Chinese name is six bytes in UTF-8.
            SendByte = System.Text.Encoding.UTF8.GetBytes(SendString)
            req.ContentType = "application/x-www-form-urlencoded"
            req.ContentLength = SendByte.Length
            ' ContentLength has to be set before GetRequestStream. The request stream has to be
            ' closed before GetResponse, which waits for the server's reply.
            sendStream = req.GetRequestStream()
            sendStream.Write(SendByte, 0, SendByte.Length)
            'Response 对象
            sendStream.Close()
            resp = req.GetResponse()
            sendStream = resp.GetResponseStream()
            srRead = New System.IO.StreamReader(sendStream)
            returnStr = srRead.ReadToEnd() '将读到的缓冲抽入返回串
            ' InStr gives the 1-based position of "ok", or 0 when it is absent, so any reply
            ' containing those two letters counts as success.
            If InStr(returnStr, "ok") > 0 Then
                myVal = True
            Else
                myVal = False
            End If
            srRead.Close()
            sendStream.Close()
            resp.Close()
        Catch
            ' The response exists only if GetResponse succeeded, so it is closed only in that
            ' case.
            If resp IsNot Nothing Then resp.Close()
            myVal = False
        End Try
        Return myVal
    End Function
    ''' <summary>
    ''' Same request cycle and "ok" test as netQuery_Login against a different endpoint, with a
    ''' third field, right, sent after name and pw.
    ''' </summary>
    Public Function netQuery_Open(ByVal name As String, ByVal pw As String, ByVal right As String) As Boolean
        Dim myVal As Boolean = False
        Dim resp As System.Net.WebResponse = Nothing
        Try
            Dim req As System.Net.WebRequest
            Dim SendString As String, mypost As String, SendByte() As Byte, returnStr As String
            Dim sendStream As System.IO.Stream
            Dim srRead As System.IO.StreamReader
            req = System.Net.WebRequest.Create("http://www.netquery.example/lyb/netQueryOpen.php?action=save")
            req.Method = "POST"
            SendString = "name=" & FIni_PostValue(name) & "&" & "pw=" & FIni_PostValue(pw) & "&" & "right=" & right 'post的数值串形为id=x&name=y..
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
            If resp IsNot Nothing Then resp.Close()
            myVal = False
        End Try
        Return myVal
    End Function
    ''' <summary>
    ''' Same request cycle and "ok" test as netQuery_Login, posting only name and pw to a different
    ''' endpoint.
    ''' </summary>
    Public Function netQuery_Close(ByVal name As String, ByVal pw As String) As Boolean
        Dim myVal As Boolean = False
        Dim resp As System.Net.WebResponse = Nothing
        Try
            Dim req As System.Net.WebRequest
            Dim SendString As String, mypost As String, SendByte() As Byte, returnStr As String
            Dim sendStream As System.IO.Stream
            Dim srRead As System.IO.StreamReader
            req = System.Net.WebRequest.Create("http://www.netquery.example/lyb/netQueryClose.php?action=save")
            req.Method = "POST"
            SendString = "name=" & FIni_PostValue(name) & "&" & "pw=" & FIni_PostValue(pw) 'post的数值串形为id=x&name=y..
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
            If resp IsNot Nothing Then resp.Close()
            myVal = False
        End Try
        Return myVal
    End Function
    ''' <summary>
    ''' Posts one sale record with the stored PubName and PubPW rather than parameters. myArr is
    ''' read by position, items 0 to 18, so it needs at least 19 items. With fewer, the indexer
    ''' throws and the result is False. Query_Sale passes 20 items, and item 19, the row ID, is not
    ''' sent.
    ''' </summary>
    Public Function netQuery_Sale(ByVal myArr As ArrayList) As Boolean
        Dim myVal As Boolean = False
        If PubName = "" Or PubPW = "" Then
            myVal = False
            Return myVal
        End If

        Dim resp As System.Net.WebResponse = Nothing
        Try
            Dim req As System.Net.WebRequest
            Dim SendString As String, mypost As String, SendByte() As Byte, returnStr As String
            Dim sendStream As System.IO.Stream
            Dim srRead As System.IO.StreamReader
            req = System.Net.WebRequest.Create("http://www.netquery.example/lyb/netQuerysale.php?action=save")
            req.Method = "POST"
            ' Positions matter: item 16 is memberName, 17 is MemberPoint and 18 is CashType. Each
            ' item is converted to String implicitly before it is escaped.
            SendString = "name=" & FIni_PostValue(PubName) & "&pw=" & FIni_PostValue(PubPW) & _
                        "&OrderID=" & FIni_PostValue(myArr(0)) & "&GoodID=" & FIni_PostValue(myArr(1)) & _
                        "&GoodName=" & FIni_PostValue(myArr(2)) & "&TypeName=" & FIni_PostValue(myArr(3)) & _
                        "&ColorName=" & FIni_PostValue(myArr(4)) & "&Size=" & FIni_PostValue(myArr(5)) & _
                        "&OldPrice=" & FIni_PostValue(myArr(6)) & "&OutNumber=" & FIni_PostValue(myArr(7)) & _
                        "&Unit=" & FIni_PostValue(myArr(8)) & "&Supplier=" & FIni_PostValue(myArr(9)) & "&Discount=" & FIni_PostValue(myArr(10)) & _
                        "&SellPrice=" & FIni_PostValue(myArr(11)) & "&AllSellPrice=" & FIni_PostValue(myArr(12)) & "&OutDateTime=" & FIni_PostValue(myArr(13)) & _
                        "&EmployeeName=" & FIni_PostValue(myArr(14)) & "&MemberID=" & FIni_PostValue(myArr(15)) & "&memberName=" & FIni_PostValue(myArr(16)) & _
                        "&MemberPoint=" & FIni_PostValue(myArr(17)) & "&CashType=" & FIni_PostValue(myArr(18))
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
            If resp IsNot Nothing Then resp.Close()
            myVal = False
        End Try
        Return myVal
    End Function
    ''' <summary>
    ''' Posts one returned-goods record with the stored credentials. myArr needs items 0 to 20,
    ''' which is exactly the 21 items Query_Return builds.
    ''' </summary>
    Public Function netQuery_Return(ByVal myArr As ArrayList) As Boolean
        Dim myVal As Boolean = False
        If PubName = "" Or PubPW = "" Then
            myVal = False
            Return myVal
        End If

        Dim resp As System.Net.WebResponse = Nothing
        Try
            Dim req As System.Net.WebRequest
            Dim SendString As String, mypost As String, SendByte() As Byte, returnStr As String
            Dim sendStream As System.IO.Stream
            Dim srRead As System.IO.StreamReader
            req = System.Net.WebRequest.Create("http://www.netquery.example/lyb/netQueryReturn.php?action=save")
            req.Method = "POST"
            ' The first 16 positions match netQuery_Sale. There is no memberName here, so
            ' MemberPoint is item 16 and CashType is 17, followed by Reason, ReasonEName and
            ' REGoodsFlg at 18 to 20.
            SendString = "name=" & FIni_PostValue(PubName) & "&pw=" & FIni_PostValue(PubPW) & _
                        "&OrderID=" & FIni_PostValue(myArr(0)) & "&GoodID=" & FIni_PostValue(myArr(1)) & _
                        "&GoodName=" & FIni_PostValue(myArr(2)) & "&TypeName=" & FIni_PostValue(myArr(3)) & _
                        "&ColorName=" & FIni_PostValue(myArr(4)) & "&Size=" & FIni_PostValue(myArr(5)) & _
                        "&OldPrice=" & FIni_PostValue(myArr(6)) & "&OutNumber=" & FIni_PostValue(myArr(7)) & _
                        "&Unit=" & FIni_PostValue(myArr(8)) & "&Supplier=" & FIni_PostValue(myArr(9)) & "&Discount=" & FIni_PostValue(myArr(10)) & _
                        "&SellPrice=" & FIni_PostValue(myArr(11)) & "&AllSellPrice=" & FIni_PostValue(myArr(12)) & "&OutDateTime=" & FIni_PostValue(myArr(13)) & _
                        "&EmployeeName=" & FIni_PostValue(myArr(14)) & "&MemberID=" & FIni_PostValue(myArr(15)) & _
                        "&MemberPoint=" & FIni_PostValue(myArr(16)) & "&CashType=" & FIni_PostValue(myArr(17)) & _
                        "&Reason=" & FIni_PostValue(myArr(18)) & "&ReasonEName=" & FIni_PostValue(myArr(19)) & "&REGoodsFlg=" & FIni_PostValue(myArr(20))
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
            If resp IsNot Nothing Then resp.Close()
            myVal = False
        End Try
        Return myVal
    End Function
    ''' <summary>
    ''' Uploads etc\NetQIni.xml, the file FIni_IniXML_Write updates by default, with both
    ''' credentials escaped into the query string.
    ''' </summary>
    Public Function netQuery_SsyIni() As Boolean
        Dim myVal As Boolean = False
        If PubName = "" Or PubPW = "" Then
            myVal = False
            Return myVal
        End If
        ' The path is built here rather than taken from Pub_IniXML_Path, so changing that field
        ' does not change which file is uploaded. A missing file returns False without any network
        ' call.
        If System.IO.File.Exists(Application.StartupPath & "\etc\NetQIni.xml") = False Then
            myVal = False
            Return myVal
        End If
        Try
            ' The arguments after the address are an empty user name and password, no progress
            ' dialog and a 500 millisecond connection timeout. True only means UploadFile returned
            ' without throwing, since the server's reply is not examined.
            My.Computer.Network.UploadFile(Application.StartupPath & "\etc\NetQIni.xml", "http://www.netquery.example/lyb/netQuerySysIni.php?action=save&name=" & FIni_PostValue(PubName) & "&pw=" & FIni_PostValue(PubPW), "", "", False, 500)
            myVal = True
        Catch ex As Exception
            myVal = False
        End Try
        Return myVal
    End Function
    ''' <summary>
    ''' Uploads etc\myStock.xml, which selectStock_XML writes, with the same checks and the same
    ''' meaning of True as netQuery_SsyIni.
    ''' </summary>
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
            My.Computer.Network.UploadFile(Application.StartupPath & "\etc\myStock.xml", "http://www.netquery.example/lyb/netQueryStock.php?action=save&name=" & FIni_PostValue(PubName) & "&pw=" & FIni_PostValue(PubPW), "", "", False, 500)
            myVal = True
        Catch ex As Exception
            myVal = False
        End Try
        Return myVal
    End Function
    ''' <summary>
    ''' Posts one profit record. myArr must hold six items in the order Select_Profit builds them:
    ''' goods name, quantity, total cost, stock on hand, profit and type.
    ''' </summary>
    Public Function netQuery_Profit(ByVal myArr As ArrayList) As Boolean
        Dim myVal As Boolean = False
        If PubName = "" Or PubPW = "" Then
            myVal = False
            Return myVal
        End If

        Dim resp As System.Net.WebResponse = Nothing
        Try
            Dim req As System.Net.WebRequest
            Dim SendString As String, mypost As String, SendByte() As Byte, returnStr As String
            Dim sendStream As System.IO.Stream
            Dim srRead As System.IO.StreamReader
            req = System.Net.WebRequest.Create("http://www.netquery.example/lyb/netQueryProft.php?action=save")
            req.Method = "POST"
            SendString = "name=" & FIni_PostValue(PubName) & "&pw=" & FIni_PostValue(PubPW) & _
                        "&GoodName=" & FIni_PostValue(myArr(0)) & "&Number=" & FIni_PostValue(myArr(1)) & _
                        "&Cost=" & FIni_PostValue(myArr(2)) & "&StockNum=" & FIni_PostValue(myArr(3)) & "&Profit=" & FIni_PostValue(myArr(4)) & "&type=" & FIni_PostValue(myArr(5)) 'post的数值串形为id=x&name=y..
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
            If resp IsNot Nothing Then resp.Close()
            myVal = False
        End Try
        Return myVal
    End Function

    ''' <summary>
    ''' Uploads etc\myInStock.xml, which CreateInStock_XML writes, with the same checks and the same
    ''' meaning of True as netQuery_SsyIni.
    ''' </summary>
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
            My.Computer.Network.UploadFile(Application.StartupPath & "\etc\myInStock.xml", "http://www.netquery.example/lyb/netQueryInStock.php?action=save&name=" & FIni_PostValue(PubName) & "&pw=" & FIni_PostValue(PubPW), "", "", False, 500)
            myVal = True
        Catch ex As Exception
            myVal = False
        End Try
        Return myVal
    End Function
    ''' <summary>
    ''' Uploads etc\myMember.xml, which Query_Member writes. A missing file or empty credentials
    ''' return False before any upload.
    ''' </summary>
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
            My.Computer.Network.UploadFile(Application.StartupPath & "\etc\myMember.xml", "http://www.netquery.example/lyb/netQueryMember.php?action=save&name=" & FIni_PostValue(PubName) & "&pw=" & FIni_PostValue(PubPW), "", "", False, 500)
            myVal = True
        Catch ex As Exception
            myVal = False
        End Try
        Return myVal
    End Function
End Module

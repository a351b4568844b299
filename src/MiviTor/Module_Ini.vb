Imports System.Data.OleDb
Imports System.IO
Imports System.Net


Module Module_Ini
    '主题上使用的窗体
    '设定CLS模式为主窗体
    Public PubForm As Form

    Public PubMiniForm As Form
    '加密串
    Private Const Ini_String_Cipher = "1uHJKLZ7ohjkcvfgerabqt3lnm4IOPVASDzpNQWs89di2ERTY0FGx6wUB5yXCM"

    Public Ini_DB_Name As String = ""
    Public Ini_DB_PW As String = "YOUR_DB_PASSWORD"
    Public Ini_DB_Path As String = Application.StartupPath & "\db\opdb.mdb"

    '试用软件
    Public Ini_TryInfoIn As String = Application.StartupPath & "\info.dat"

    Public Ini_Version As String    '版本号
    Public Ini_Type As Char     '类型1:正式版，0:试用
    Public Ini_Register_Name As String  '注册人
    Public Ini_Register_PW As String    '授权用户密码
    Public Ini_Register_Code As String  '注册码
    Public Ini_Register_Date As Date    '注册时间
    Public Ini_Install_Date As Date     '安装时间
    Public Ini_System_GoodID As String     '商品条码
    Public Ini_NewVer_UpDataFlg As Boolean = False '升级后更新标志

    '几个id参数
    Public Ini_YPID As String     '易票联的ID
    Public Ini_SBID As String     ' 盛宝银通ID
    Public Ini_GouSBID As String      '购盛宝的id
    Public Ini_GouLoginPW As String      '  购的登陆密码
    Public Ini_GouID As String      '购的id
    Public Ini_GouOrderID As String      '购的订单号


    ' 网络查询参数
    Public Ini_SMSService_IP As String = My.Settings.Ini_SMSService_IP
    Public Ini_SMSService_Post As String = "9002"
    Public Ini_Service_IP As String = My.Settings.Ini_Service_IP
    Public Ini_Service_Port As String = "9001"
    Public Ini_Service_Path As String
    Public Ini_NetConnet_Flg As Boolean = False

    '登录ID
    Public Ini_Login_ID As String
    '登录时间
    Public Ini_Login_Date As Date

    '加密配置文件
    Public Ini_IniFile_Path As String = Application.StartupPath & "\etc\optop_ini.dat"

    ' log文件
    Public Ini_LogFile_Path As String = Application.StartupPath & "\log\optop.log"

    'XML配置文件
    Public Ini_XML_Path As String = Application.StartupPath & "\etc\optop_ini.xml"
    Public Pub_NetQueryXML_Path As String = Application.StartupPath & "\etc\NetQuery.xml"
    Public Ini_XML_LastName As String  '上次登录用户名
    Public Ini_XML_Updata As Integer   '是否自动升级

    Public Ini_RoundFlg As Integer ' 四舍五入标识
    Public Ini_decimal As Integer  ' 小数点位数

    ' 窗体宽度、高度设置
    Public Ini_Form_Width As Integer
    Public Ini_Form_height As Integer

    '工号
    Public Ini_UserCode As String
    '姓名
    Public Ini_UserName As String
    '权限 0:普通员工，1:管理员，2:经理
    Public Ini_UserRight As String
    Public Ini_UserTypeID As String
    Public Ini_UserTypeName As String
    '用户头像
    Public Ini_UserHeadImage As String


    '######## 打印相关设置####
    'DataGrid的行数 最大页数
    Public Ini_PagesNumber As Integer = 500
    ' 默认的打印机
    Public Ini_Printer_Name As String
    ' 小票宽度
    Public Ini_Printer_Width As String
    ' 小票真实宽度
    Public Ini_Printer_RealityWidth As String
    ' 单据打印份数
    Public Ini_Printer_Times As Integer
    ' 单据模板选择
    Public Ini_Printer_Template As String
    ' 使用打印机标志
    Public Ini_Printer_Flg As String
    ' 打印口
    Public Ini_Printer_COMName As String
    ' 波特率
    Public Ini_Printer_COMBTL As String
    '   钱箱号码
    Public Ini_MoneyBox_MBType As Integer
    ' 使用钱箱标志
    Public Ini_MoneyBox_Flg As Integer
    'customerMonitor
    Public Ini_CustomerMonitor_Flg As String
    Public Ini_CustomerMonitor_Name As String
    Public Ini_CustomerMonitor_BTL As String

    '控件位置
    Private nTop As Single = (SystemInformation.PrimaryMonitorSize.Height - 209) / 2
    Private nLeft As Single = (SystemInformation.PrimaryMonitorSize.Width - 474) / 2

    '判断钱箱
    Public Ini_bXPOpen_Flg As Boolean
    Public Ini_bMoneyBoxOpen_Flg As Boolean
    Public Ini_bGXOpen_Flg As Boolean
    ' 小票打印机的类型
    Public Ini_stXPinterName As String = "SP-5890XIII"
    '管理员用户登录官方客服注册
    Public Ini_PayType_Flg As Boolean        '注册类型

    '低于0库存出售商品的时候
    Public Ini_StockIsZero_Flg As Boolean

    '获取客服信息
    Public Ini_KF_Address As String
    Public Ini_KF_TEL As String
    Public Ini_KF_QQ As String
    Public Ini_KF_MSN As String
    Public Ini_KF_Email As String
    Public Ini_KF_URL As String

    '短信提醒
    '工具：短信提醒...手机号码
    Public Ini_SMS_JKTEL As String

    '登录提醒开关
    Public Ini_SMS_LoginTZ As Boolean
    '销售提醒开关
    Public Ini_SMS_SaleTZ As Boolean
    '删除库存商品提醒开关
    Public Ini_SMS_DelStockTZ As Boolean
    '删除销售单商品提醒开关
    Public Ini_SMS_DelSaleTZ As Boolean
    '库存为0开关
    Public Ini_SMS_ZeroStockTZ As Boolean
    '预约订单开关
    Public Ini_SMS_OrderTZ As Boolean
    '节假休息开关
    Public Ini_SMS_HolidayTZ As Boolean
    '销售奖金提醒
    Public Ini_SMS_SaleJBTZ As Boolean
    '会员生日短信
    Public Ini_SMS_MemberSRTZ As Boolean

    '设置提示短信：用户名，登陆密码
    '用户名
    Public Ini_SMS_Name As String = My.Settings.Ini_SMS_Name

    '登陆密码
    Public Ini_SMS_PW As String = My.Settings.Ini_SMS_PW

    '登录时同时登录本公司帐号
    Public Ini_SMS_LoginMD As Boolean

    '短信提醒线程标志
    Public Ini_SMS_ThreadFlg As Boolean = False

    '短信帐户  留言帐号
    Public Ini_ZaldarixLYB_Number As Object = 0

    ''''''''''''''''''''''''''''''''''''''''函数集合'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    ''' <summary>
    ''' 加密
    ''' </summary>
    ''' <param name="p">输入的字符</param>
    ''' <returns>输出的密文</returns>
    ''' <remarks></remarks>
    Function FIni_Cipher_char_in(ByVal p As Char) As Char
        ' Shifts one character five places forward within Ini_String_Cipher and returns the
        ' character found there. FIni_Cipher_in calls it once per character. The result depends
        ' only on the character's position in that table.
        FIni_Cipher_char_in = ""
        ' A Char compared to Nothing is compared to Chr(0), so only the NUL character leaves early
        ' here.
        If p = Nothing Then

            Exit Function
        End If
        Dim f As Char
        Dim intRight As Integer = 5
        ' L is the last valid index of the table, so the wrap test below measures how many
        ' positions remain after the current one.
        Dim L As Integer = Ini_String_Cipher.Length - 1
        Dim index As Integer
        ' IndexOf returns -1 for a character that is not in the table. The branch below then gives
        ' index 4, because L - (-1) is at least 5 and -1 + 5 = 4.
        index = Ini_String_Cipher.IndexOf(p)
        ' If at least five positions follow the character, the index simply moves forward. For
        ' example, index 0 becomes 5 and index 10 becomes 15.
        If L - index >= intRight Then
            index = index + intRight
        Else
            ' Near the end of the table, the index counts from the start by the shortfall. The
            ' last character (index L) gives 5 - 0 = 5, and index L - 2 gives 5 - 2 = 3.
            index = intRight - (L - index)
        End If
        f = Ini_String_Cipher.Chars(index)
        Return f
    End Function
    ''' <summary>
    ''' 解密
    ''' </summary>
    ''' <param name="p">输入文字</param>
    ''' <returns>返回文字</returns>
    ''' <remarks></remarks>
    Function FIni_Cipher_char_out(ByVal p As Char) As Char
        ' Moves one character five places back within Ini_String_Cipher and returns it.
        ' FIni_Cipher_out calls it for each character of a string.
        FIni_Cipher_char_out = ""
        If p = Nothing Then

            Exit Function
        End If
        Dim f As Char
        Dim intright As Integer = 5
        Dim L As Integer = Ini_String_Cipher.Length - 1
        Dim index As Integer
        ' A character missing from the table gives -1 here. The else branch below then yields L -
        ' 6.
        index = Ini_String_Cipher.IndexOf(p)
        ' From index 5 upward, the index moves straight back by five. For example, 15 becomes 10
        ' and 5 becomes 0.
        If index - intright >= 0 Then
            index = index - intright
        Else
            ' Below index 5, the index is counted back from L by the shortfall. Index 2 gives L -
            ' 3, and index 0 gives L - 5.
            index = L - (intright - index)
        End If

        f = Ini_String_Cipher.Chars(index)
        Return f
    End Function

    ''' <summary>
    '''加密
    ''' </summary>
    ''' <param name="st">明文字符串</param>
    ''' <returns>密文字符串</returns>
    ''' <remarks></remarks>
    Function FIni_Cipher_in(ByVal st As String) As String
        ' Builds the result one character at a time, each from FIni_Cipher_char_in, so the output
        ' always has the same length as the input.
        FIni_Cipher_in = ""
        ' VB's = treats Nothing and "" as equal, so both a null and an empty input return "" here.
        If st = Nothing Then
            Exit Function
        End If
        Dim p As Char = ""
        Dim i As Integer = 0
        For i = 0 To st.Length - 1
            p = FIni_Cipher_char_in(st(i))
            FIni_Cipher_in += p
        Next
        Return FIni_Cipher_in
    End Function

    ''' <summary>
    '''解密
    ''' </summary>
    ''' <param name="st">密文字符串</param>
    ''' <returns>明文字符串</returns>
    ''' <remarks></remarks>
    Function FIni_Cipher_out(ByVal st As String) As String
        ' Reverses FIni_Cipher_in character by character through FIni_Cipher_char_out. The output
        ' length equals the input length.
        FIni_Cipher_out = ""
        ' Null and empty input both return "", because the = comparison treats them alike.
        If st = Nothing Then
            Exit Function
        End If
        Dim p As Char = ""
        Dim i As Integer = 0
        For i = 0 To st.Length - 1
            p = FIni_Cipher_char_out(st(i))
            FIni_Cipher_out += p
        Next
        Return FIni_Cipher_out
    End Function
    ''' <summary>
    ''' 初始化二级加密文件
    ''' </summary>
    ''' <param name="st">要写入的字符串</param>
    ''' <returns>是否成功标志</returns>
    ''' <remarks></remarks>
    Function FIni_Binary_Write(ByVal st As String) As Boolean
        ' Writes st into the file at Ini_IniFile_Path and returns True. It returns False, without
        ' touching the file, when st is null or empty.
        FIni_Binary_Write = False

        If st = Nothing Then
            Exit Function
        End If
        ' File.Open with OpenOrCreate creates the file if it is absent. It also positions the
        ' writer at the start of the file.
        Dim writer As New System.IO.BinaryWriter(File.Open(Ini_IniFile_Path, FileMode.OpenOrCreate), System.Text.Encoding.Default)
        ' BinaryWriter.Write(String) writes a length prefix before the text bytes, so the file
        ' content is not plain text.
        writer.Write(st)
        writer.Close()
        Return True
    End Function

    ''' <summary>
    '''初始化二级加密文件
    ''' </summary>
    ''' <returns>打开读取的字符串</returns>
    ''' <remarks></remarks>
    Function FIni_Binary_Read() As String
        ' Reads the file at Ini_IniFile_Path character by character into one string. OpenOrCreate
        ' creates an empty file if none exists, in which case the result is "".
        FIni_Binary_Read = ""
        Dim r As String = ""
        Dim reader As New System.IO.BinaryReader(File.Open(Ini_IniFile_Path, FileMode.OpenOrCreate))
        ' PeekChar returns -1 at end of stream, which ends the loop without consuming a character.
        While reader.PeekChar <> -1
            r = r & reader.ReadChar
            MsgBox(Asc(r.Chars(0)), vbOKOnly, "提示")
        End While
        reader.Close()
        Return r
    End Function

    ''' <summary>
    '''初始化一级加密文件
    ''' </summary>
    ''' <returns>打开读取的字符串</returns>
    ''' <remarks></remarks>
    Function FIni_File_Read() As String
        ' r stays Nothing when reading throws, so callers receive Nothing rather than "" for a
        ' missing or unreadable file.
        Dim r As String = Nothing
        Try
            ' ReadAllText uses the system's default ANSI code page here.
            r = System.IO.File.ReadAllText(Ini_IniFile_Path, System.Text.Encoding.Default)
            Return r
        Catch ex As Exception
            Return r
        End Try
    End Function

    ''' <summary>
    ''' 初始化一级加密文件
    ''' </summary>
    ''' <param name="st">要写入的字符串(文件内容)</param>
    ''' <returns>是否成功标志</returns>
    ''' <remarks></remarks>
    Function FIni_File_Write(ByVal st As String) As Boolean
        ' Replaces the whole content of the file at Ini_IniFile_Path, creating it if needed. Any
        ' IO exception is swallowed and reported as False.
        Dim r As Boolean = False
        Try
            System.IO.File.WriteAllText(Ini_IniFile_Path, st)
            r = True
            Return r
        Catch ex As Exception
            Return r
        End Try
    End Function
    ''' <summary>
    ''' 初始化读取配置文件
    ''' </summary>
    ''' <remarks></remarks>
    Sub FIni_XML_Read()
        ' Loads the XML file at Ini_XML_Path into a DataSet and copies two values from the first
        ' row of its login table into module fields. Any failure shows a message box and leaves
        ' those fields as they were.
        Dim xmlDataSet As New DataSet                                               'XML数据集
        Try
            xmlDataSet.ReadXml(Ini_XML_Path)                                    'XML配置文件路径
            ' These lines need a login table with at least one row. A missing table, row or column
            ' throws and lands in the Catch below.
            Ini_XML_LastName = CStr(xmlDataSet.Tables("login").Rows(0)("lastName"))    '上次登录用户名
            ' CInt throws if upDataCheck holds no integer text, which is also handled by the
            ' Catch.
            Ini_XML_Updata = CInt(xmlDataSet.Tables("login").Rows(0)("upDataCheck"))    '是否自动升级
            xmlDataSet.Clear()
            xmlDataSet.Dispose()
        Catch ex As Exception
            xmlDataSet.Clear()
            xmlDataSet.Dispose()
            MsgBox("初始化XML配置文件错误", vbOKOnly, "提示")
        Finally
        End Try

    End Sub
    ''' <summary>
    '''提取短信数量
    ''' </summary>    
    ''' <remarks></remarks>
    Function FIni_SMS_XML_Read() As String
        ' Returns the SMSLOAD value from the first login row of Ini_XML_Path. It returns "0"
        ' whenever the file, table, row or column cannot be read.
        Dim xmlDataSet As New DataSet       'XML数据集
        Dim v As String = ""
        Try
            xmlDataSet.ReadXml(Ini_XML_Path)                                        'XML配置文件路径
            v = CStr(xmlDataSet.Tables("login").Rows(0)("SMSLOAD"))                 '短信数量
            xmlDataSet.Clear()
            xmlDataSet.Dispose()
        Catch ex As Exception
            ' "0" is the fallback, so callers always get a numeric string, even on failure.
            v = CStr(0)
            xmlDataSet.Clear()
            xmlDataSet.Dispose()
            MsgBox("初始化XML配置文件错误", vbOKOnly, "提示")
        Finally
        End Try
        Return v
    End Function

    ''' <summary>
    ''' 初始化配置文件
    ''' </summary>
    ''' <param name="p">写入的字段标识</param>
    ''' <param name="value">写入的值</param>
    ''' <remarks></remarks>
    Function FIni_SMS_XML_Write(ByVal p As String, ByVal value As String) As Boolean
        ' Reads Ini_XML_Path, sets column p of the first login row to value, and writes the whole
        ' DataSet back to the same file. It returns True only when both the read and the write
        ' succeed.
        Dim r As Boolean = False
        Dim ds As New DataSet    'xml数据
        Try
            ds.ReadXml(Ini_XML_Path)
            ' p must name an existing column. An unknown name throws, so the file is not
            ' rewritten.
            ds.Tables("login").Rows(0)(p) = value
            ' WriteXml rewrites the file from the DataSet, so every table loaded by ReadXml is
            ' written back along with the changed value.
            ds.WriteXml(Ini_XML_Path)
            ds.Clear()
            ds.Dispose()
            r = True
        Catch ex As Exception
            ds.Clear()
            ds.Dispose()
            r = False
            MsgBox("初始化XML配置文件错误", vbOKOnly, "提示")
        Finally
        End Try
        Return r
    End Function

    ''' <summary>
    ''' Works like FIni_SMS_XML_Write, but against Pub_NetQueryXML_Path and the first row of its
    ''' query table. On any error it shows a message box and returns False.
    ''' </summary>
    Function FIni_NetQueryXML_Write(ByVal p As String, ByVal value As String) As Boolean
        Dim r As Boolean = False
        Dim ds As New DataSet    'xml数据
        Try
            ds.ReadXml(Pub_NetQueryXML_Path)
            ds.Tables("query").Rows(0)(p) = value
            ds.WriteXml(Pub_NetQueryXML_Path)
            ds.Clear()
            ds.Dispose()
            r = True
        Catch ex As Exception
            ds.Clear()
            ds.Dispose()
            r = False
            MsgBox("初始化XML配置文件错误", vbOKOnly, "提示")
        Finally
        End Try
        Return r
    End Function
    '''<summary>
    ''' 验证控制文件
    '''</summary>
    Function FIni_File_Test() As Boolean
        ' Reports only whether a file exists at Ini_IniFile_Path. The file's content is not
        ' checked.
        FIni_File_Test = False
        If IO.File.Exists(Ini_IniFile_Path) Then
            FIni_File_Test = True
        Else
            FIni_File_Test = False
        End If
        Return FIni_File_Test
    End Function
    ''' <summary>
    ''' Appends p to a per-day log file named yyyyMMdd.log in the log folder, creating the folder
    ''' first when needed. Each entry is prefixed with a timestamp and six spaces.
    ''' </summary>
    Sub FIni_WriteLog(ByVal p As String)
        Dim dir As String = Application.StartupPath & "\log\"
        If System.IO.Directory.Exists(dir) = False Then
            System.IO.Directory.CreateDirectory(dir)   '新建目录
        End If
        ' A new file starts each calendar day. For example, a call on 5 March 2024 would write to
        ' 20240305.log.
        Dim filename As String = Now.ToString("yyyyMMdd") & ".log"
        Dim fi As New System.IO.FileInfo(Application.StartupPath & "\log\" & filename)
        ' No line break is added here. Callers must end p with CR LF, as myMsgBoxOK does, or
        ' entries run together.
        Dim st As String = Now.ToString("yyyy-MM-dd HH:mm:ss") & "      " & p
        Dim fs As System.IO.StreamWriter
        ' AppendText creates the file if it is absent and otherwise writes after the existing
        ' content.
        fs = fi.AppendText
        fs.Write(st)
        fs.Flush()
        fs.Close()
    End Sub
    ''' <summary>
    ''' Loads the log file named p from the log folder into the RichTextBox, after whatever text the
    ''' box already holds. It returns False when the file does not exist.
    ''' </summary>
    Function FIni_ReadLog(ByVal p As String, ByVal t As RichTextBox) As Boolean
        Dim st As String = ""
        FIni_ReadLog = False
        Dim fi As New System.IO.FileInfo(Application.StartupPath & "\log\" & p)
        If fi.Exists = False Then Exit Function
        Dim sw As System.IO.StreamReader
        sw = fi.OpenText()
        st = sw.ReadLine
        While st IsNot Nothing
            ' Each line is re-terminated with CR LF, because ReadLine strips the original line
            ' ending.
            t.Text = t.Text & st & Chr(13) & Chr(10)
            st = sw.ReadLine()
        End While
        sw.Close()
        FIni_ReadLog = True
    End Function
    ''' <summary>
    ''' Same behavior as FIni_ReadLog, but reads from the smslog folder instead of the log folder.
    ''' </summary>
    Function FIni_ReadSMSLog(ByVal p As String, ByVal t As RichTextBox) As Boolean
        Dim st As String = ""
        FIni_ReadSMSLog = False
        Dim fi As New System.IO.FileInfo(Application.StartupPath & "\smslog\" & p)
        If fi.Exists = False Then Exit Function
        Dim sw As System.IO.StreamReader
        sw = fi.OpenText()
        st = sw.ReadLine
        While st IsNot Nothing
            t.Text = t.Text & st & Chr(13) & Chr(10)
            st = sw.ReadLine()
        End While
        sw.Close()
        FIni_ReadSMSLog = True
    End Function
    ''' <summary>
    ''' 验证数据库
    ''' </summary>
    ''' <remarks></remarks>
    Function FIni_DB_Test() As Boolean
        ' Opens and immediately closes a Jet connection built from Ini_DB_Path and Ini_DB_PW. It
        ' returns True only if the open succeeds, so a missing file or a rejected password both
        ' give False.
        Dim r As Boolean = False
        Dim p As String
        p = "adasd.db"
        Try
            Dim connectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Ini_DB_Path & ";Jet OLEDB:Database Password=" & Ini_DB_PW
            Dim myConnection As OleDbConnection = New OleDbConnection(connectionString)
            myConnection.Open()
            myConnection.Close()
            myConnection.Dispose()
            r = True
            Return r
        Catch ex As Exception
            Return r
        End Try
    End Function

    ''' <summary>
    ''' Compacts the Access database into a temporary file through the JRO JetEngine. If that file
    ''' appears, it then deletes the original and moves the compacted copy into its place.
    ''' </summary>
    Function FIni_DB_Repair() As Boolean
        FIni_DB_Repair = False
        Try

            Dim jroEngine As JRO.JetEngine = New JRO.JetEngineClass

            Dim systemDB As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Ini_DB_Path & ";Jet OLEDB:Database Password=" & Ini_DB_PW
            Dim newDB As String = Application.StartupPath & "\db\opdb.dll.tem"
            ' Engine Type=5 asks Jet to write the compacted copy in Jet 4.0 format. The same
            ' password is applied to the new file.
            Dim newsystemDB As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & newDB & ";Jet OLEDB:Engine Type=5" & ";Jet OLEDB:Database Password=" & Ini_DB_PW
            ' If compaction throws, the original database is left untouched and False is returned.
            jroEngine.CompactDatabase(systemDB, newsystemDB)

            ' The original is deleted only after the compacted copy exists. A failure between
            ' Delete and Move would still leave the copy at newDB.
            If System.IO.File.Exists(newDB) Then
                System.IO.File.Delete(Ini_DB_Path)
                System.IO.File.Move(newDB, Ini_DB_Path)
                Return True
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' 数据库的查询
    ''' </summary>
    ''' <param name="stSql">SQL语句</param>
    ''' <param name="stName">返回数据库名字</param>
    ''' <returns>返回数据库</returns>
    ''' <remarks></remarks>
    Function FIni_DB_Select(ByVal stSql As String, ByVal stName As String, ByVal ParamArray pValues() As Object) As DataSet
        ' Runs a SELECT against the Access database and fills a table named stName in a new
        ' DataSet. On any error it shows a message box and returns a DataSet with no such table,
        ' so callers' ds.Tables(stName) is then Nothing.
        Dim ds As New DataSet
        Dim myConnection As OleDbConnection = Nothing
        Try
            ' The early return happens only when both arguments are empty. An empty name with a
            ' real query still runs.
            If stSql = Nothing And stName = Nothing Then
                Return ds
            End If
            Dim p As String
            p = "adasd.db"
            Dim connectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Ini_DB_Path & ";Jet OLEDB:Database Password=" & Ini_DB_PW
            myConnection = New OleDbConnection(connectionString)
            myConnection.Open()
            Dim selectSql As String = stSql
            Dim dam As OleDbDataAdapter = New OleDbDataAdapter(selectSql, myConnection)
            ' OleDb binds parameters by position, not by name. pValues must therefore be in the
            ' same order as the ? placeholders in stSql. Extra or missing values make the command
            ' fail.
            For Each v As Object In pValues
                dam.SelectCommand.Parameters.AddWithValue("?", v)
            Next

            dam.Fill(ds, stName)
            myConnection.Close()
            myConnection.Dispose()
            dam.Dispose()
            Return ds
        Catch ex As Exception
            ' The connection is disposed even when Open or Fill fails, so no connection stays open
            ' after an error.
            If myConnection IsNot Nothing Then myConnection.Dispose()
            MsgBox("数据库操作出错~!", vbOKOnly, "提示")
            Return ds
        End Try

    End Function
    ''' <summary>
    '''数据库的操作
    ''' </summary>
    ''' <param name="stSql">SQL语句</param>
    ''' <returns>成功返回true,失败返回false</returns>
    ''' <remarks></remarks>
    Function FIni_DB_Exece(ByVal stSql As String, ByVal ParamArray pValues() As Object) As Boolean
        ' Executes a non-query statement with positional ? parameters and returns True on success.
        ' Empty stSql returns False without opening a connection.
        Dim b As Boolean = False
        Dim myConnection As OleDbConnection = Nothing
        Try
            If stSql = Nothing Then
                Exit Function
            End If
            Dim connectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Ini_DB_Path & ";Jet OLEDB:Database Password=" & Ini_DB_PW
            myConnection = New OleDbConnection(connectionString)
            myConnection.Open()
            Dim cmd As New OleDbCommand(stSql, myConnection)
            ' As in FIni_DB_Select, the values are attached in order, and each one fills the next
            ' ? in stSql.
            For Each v As Object In pValues
                cmd.Parameters.AddWithValue("?", v)
            Next
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            myConnection.Close()
            myConnection.Dispose()
            b = True
            Return b
        Catch ex As Exception
            If myConnection IsNot Nothing Then myConnection.Dispose()
            ' Errors are reported through the custom error dialog and returned as False, so
            ' callers' own Catch blocks do not see database exceptions raised here.
            myMsgBoxError(nTop, nLeft, "数据库操作出错~!")
            b = False
            Return b
        End Try
    End Function
    ''' <summary>
    ''' 初始化折扣信息
    ''' </summary>
    ''' <remarks></remarks>
    Function FIni_iniDiscount() As Boolean
        ' Loads the rounding flag and decimal count from the first System_Ini row, ordered by ID,
        ' into Ini_RoundFlg and Ini_decimal. The status label on IniForm shows a failure when no
        ' row is found.
        Dim ds As New DataSet
        Dim n As String
        Dim sqlNs As String
        sqlNs = "select Ini_SellRound, Ini_decimal  from System_Ini order by ID"
        n = "Ini_Data"
        Try
            ' If the query itself fails, FIni_DB_Select returns a DataSet without the Ini_Data
            ' table. The Rows access below then throws, and the Catch reports the failure.
            ds = FIni_DB_Select(sqlNs, n)
            If ds.Tables(n).Rows.Count = 0 Then
                IniForm.Label1.Text = "初始化信息加载... ...失败"
                myMsgBoxError(nTop, nLeft, "初始化信息加载！ 请查询相关帮助手册或联系客服人员寻求帮助。")
            Else
                ' 四舍五入参数
                Ini_RoundFlg = CInt(ds.Tables(n).Rows(0)(0))
                ' Both columns must hold values that CInt accepts. A null or non-numeric value
                ' throws and is handled in the Catch.
                Ini_decimal = CInt(ds.Tables(n).Rows(0)(1))
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            IniForm.Label1.Text = "初始化信息加载... ...失败"
            myMsgBoxError(nTop, nLeft, "初始化信息加载！ 请查询相关帮助手册或联系客服人员寻求帮助。")
        Finally
        End Try

    End Function
    ''' <summary>
    ''' 判断表是否存在
    ''' </summary>
    ''' <param name="p">表的名字</param>
    ''' <returns>存在true,不存在false</returns>
    ''' <remarks></remarks>
    Function FIni_IsExists(ByVal p As String) As Boolean
        ' Looks up p in MSysObjects, restricted to entries with Type=1 and Flags=0. It returns
        ' True when at least one row matches.
        Dim n As Boolean = False
        Dim ds As New DataSet
        Dim s As String
        Dim sqlNs As String
        ' Single quotes in p are doubled, so a name such as O'Neil is matched literally as O''Neil
        ' inside the quoted SQL string.
        sqlNs = "select name from MSysObjects " & " where  Flags=0   AND   Type=1  and name='" & Replace(p, "'", "''") & "'"
        s = "Ini_Data"
        Try
            ' When the lookup cannot run, the returned DataSet has no Ini_Data table, so the Rows
            ' access throws and the result stays False.
            ds = FIni_DB_Select(sqlNs, s)
            If ds.Tables(s).Rows.Count <= 0 Then
                n = False
            Else
                n = True
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            n = False
        Finally
        End Try
        Return n
    End Function
    ''' <summary>
    '''删除表
    ''' </summary>
    ''' <param name="p">表名</param>
    ''' <remarks></remarks>
    Sub FIni_DropTableDo(ByVal p As String)
        ' Builds a DROP TABLE statement from p and passes it to FIni_DB_Exece. That call shows its
        ' own error dialog on failure.
        Try
            Dim sqlNs As String
            ' The table name is inserted into the statement as given, so p must already be a valid
            ' Access table name.
            sqlNs = "DROP TABLE " & p
            FIni_DB_Exece(sqlNs)
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
        Finally
        End Try
    End Sub

    ''' <summary>
    '''创建退货商品数据
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function FIni_CreatTable_returnGoods(ByVal p As String) As Boolean
        ' Creates a table named returnGoods_ followed by p, through FIni_DB_Exece. For example, p
        ' "202403" produces returnGoods_202403. Database errors are reported inside FIni_DB_Exece,
        ' not by this Catch.
        Dim b As Boolean = False
        Try
            Dim sqlNs As String

            sqlNs = "CREATE TABLE  returnGoods_" & p
            sqlNs = sqlNs & "("
            ' ID is an autoincrement primary key, so rows inserted into this table never need to
            ' supply it.
            sqlNs = sqlNs & "[ID] autoincrement  primary key,"
            sqlNs = sqlNs & "[OrderID] char(6),"
            sqlNs = sqlNs & "[GoodID] char(25),"
            sqlNs = sqlNs & "[GoodName] char(30),"
            sqlNs = sqlNs & "[TypeName] char(5),"
            sqlNs = sqlNs & "[ColorName] char(10),"
            sqlNs = sqlNs & "[ColorEName] char(25),"
            sqlNs = sqlNs & "[Size] char(10),"
            sqlNs = sqlNs & "[OldPrice] MONEY ,"
            sqlNs = sqlNs & "[OutNumber] INTEGER,"
            sqlNs = sqlNs & "[Unit] char(6),"
            sqlNs = sqlNs & "[Supplier] char(20),"
            sqlNs = sqlNs & "[Season] char(2),"
            sqlNs = sqlNs & "[Discount] REAL,"
            sqlNs = sqlNs & "[SellPrice] MONEY,"
            sqlNs = sqlNs & "[AllSellPrice] MONEY,"
            sqlNs = sqlNs & "[OutDateTime] DATETIME,"
            sqlNs = sqlNs & "[EmployeeName] char(5),"
            sqlNs = sqlNs & "[MemberID] char(9),"
            sqlNs = sqlNs & "[MemberPoint] INTEGER,"
            sqlNs = sqlNs & "[CashType] char(10),"
            sqlNs = sqlNs & "[Reason] char(50),"
            sqlNs = sqlNs & "[ReasonEName] char(5),"
            sqlNs = sqlNs & "[REGoodsFlg] char(1),"
            sqlNs = sqlNs & "[Remark] char(5)"
            sqlNs = sqlNs & ")"

            FIni_DB_Exece(sqlNs)

        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Creates a table named sell_ followed by p. It has the same sale columns as the return-goods
    ''' table plus memberName, and it drops the Reason, ReasonEName and REGoodsFlg columns.
    ''' </summary>
    Function FIni_CreatTable_SellMonth(ByVal p As String) As Boolean
        Dim b As Boolean = False
        Try
            Dim sqlNs As String

            sqlNs = "CREATE TABLE sell_" & p
            sqlNs = sqlNs & "("
            sqlNs = sqlNs & "[ID] autoincrement  primary key,"
            sqlNs = sqlNs & "[OrderID] char(6),"
            sqlNs = sqlNs & "[GoodID] char(25),"
            sqlNs = sqlNs & "[GoodName] char(30),"
            sqlNs = sqlNs & "[TypeName] char(5),"
            sqlNs = sqlNs & "[ColorName] char(10),"
            sqlNs = sqlNs & "[ColorEName] char(25),"
            sqlNs = sqlNs & "[Size] char(10),"
            sqlNs = sqlNs & "[OldPrice] MONEY ,"
            sqlNs = sqlNs & "[OutNumber] INTEGER,"
            sqlNs = sqlNs & "[Unit] char(6),"
            sqlNs = sqlNs & "[Supplier] char(20),"
            sqlNs = sqlNs & "[Season] char(2),"
            sqlNs = sqlNs & "[Discount] REAL,"
            sqlNs = sqlNs & "[SellPrice] MONEY,"
            sqlNs = sqlNs & "[AllSellPrice] MONEY,"
            sqlNs = sqlNs & "[OutDateTime] DATETIME,"
            sqlNs = sqlNs & "[EmployeeName] char(5),"
            sqlNs = sqlNs & "[MemberID] char(9),"
            sqlNs = sqlNs & "[memberName] char(10),"
            sqlNs = sqlNs & "[MemberPoint] INTEGER,"
            sqlNs = sqlNs & "[CashType] char(10),"
            sqlNs = sqlNs & "[Remark] char(5)"
            sqlNs = sqlNs & ")"

            FIni_DB_Exece(sqlNs)

        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
        Finally
        End Try
    End Function

    ''' <summary>
    '''创建进货商品数据
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function FIni_CreatTable_PICI(ByVal pici As String) As Boolean
        ' Creates a table named goodStock_ followed by pici, holding incoming stock rows with
        ' purchase price, quantity and print flag. Execution errors surface through FIni_DB_Exece.
        Dim b As Boolean = False
        Try
            Dim sqlNs As String

            sqlNs = "CREATE TABLE  goodStock_" & pici
            sqlNs = sqlNs & "("
            sqlNs = sqlNs & "[ID] autoincrement  primary key,"
            sqlNs = sqlNs & "[GoodID] char(25),"
            sqlNs = sqlNs & "[GoodName] char(30),"
            sqlNs = sqlNs & "[BlockName] char(10),"
            sqlNs = sqlNs & "[TypeName] char(5),"
            sqlNs = sqlNs & "[ColorName] char(10),"
            sqlNs = sqlNs & "[ColorEName] char(25),"
            sqlNs = sqlNs & "[Size] char(10),"
            sqlNs = sqlNs & "[OldPrice] MONEY ,"
            sqlNs = sqlNs & "[InNumber] INTEGER,"
            sqlNs = sqlNs & "[Unit] char(6),"
            sqlNs = sqlNs & "[StockPrice] MONEY,"
            sqlNs = sqlNs & "[Supplier] char(20),"
            sqlNs = sqlNs & "[Season] char(2),"
            sqlNs = sqlNs & "[Discount] REAL,"
            sqlNs = sqlNs & "[SellPrice] MONEY,"
            sqlNs = sqlNs & "[InDateTime] DATETIME,"
            sqlNs = sqlNs & "[EmployeeName] char(5),"
            sqlNs = sqlNs & "[Remark] char(50),"
            sqlNs = sqlNs & "[IsPrint] char(1)"
            sqlNs = sqlNs & ")"

            FIni_DB_Exece(sqlNs)

        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
        Finally

        End Try
    End Function
    ''' <summary>
    '''初始化配置信息
    ''' </summary>
    ''' <remarks></remarks>
    Function FIni_initializtion() As Boolean
        ' Reads version, licence, registration dates and service address from the first row of the
        ' Sysytem_Ini table into module fields, and updates the status label on IniForm. This
        ' replaces the Ini_Service_IP and Ini_Service_Port defaults set at startup.
        Dim ds As New DataSet
        Dim n As String
        Dim sqlNs As String
        sqlNs = "select Ini_Version, Ini_Type,Ini_Register_Name,Ini_Register_Code,Ini_Register_Date,Ini_Install_Date,Ini_Service_IP,Ini_Service_Port,Ini_Service_Path from Sysytem_Ini"
        n = "Ini_Data"
        Try
            ' The nine selected columns are read by position below, so their order in the SELECT
            ' list must match the indexes 0 to 8.
            ds = FIni_DB_Select((sqlNs), (n))
            If ds.Tables((n)).Rows.Count = 0 Then
                IniForm.Label1.Text = "初始化信息加载... ...失败"
                myMsgBoxError(nTop, nLeft, "初始化信息加载！ 请查询相关帮助手册或联系客服人员寻求帮助。")
            Else
                Ini_Version = CStr(ds.Tables((n)).Rows(0)(0))
                ' CChar keeps only the first character of the stored value. For example, "1" gives
                ' '1'.
                Ini_Type = CChar(ds.Tables((n)).Rows(0)(1))
                Ini_Register_Name = CStr(ds.Tables((n)).Rows(0)(2))
                Ini_Register_Code = CStr(ds.Tables((n)).Rows(0)(3))
                ' CDate throws for a null or unparseable date, and the Catch then marks loading as
                ' failed.
                Ini_Register_Date = CDate(ds.Tables((n)).Rows(0)(4))
                Ini_Install_Date = CDate(ds.Tables((n)).Rows(0)(5))
                Ini_Service_IP = CStr(ds.Tables((n)).Rows(0)(6))
                Ini_Service_Port = CStr(ds.Tables((n)).Rows(0)(7))
                Ini_Service_Path = CStr(ds.Tables((n)).Rows(0)(8))
                IniForm.Label1.Text = "初始化信息加载... ...正确"

            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            IniForm.Label1.Text = "初始化信息加载... ...失败"
            MsgBox("初始化信息加载！ 请查询相关帮助手册或联系客服人员寻求帮助。", vbOKOnly, "提示")
        Finally

        End Try

    End Function

#Region "信息提示窗体"
    ''' <summary>
    '''失败信息
    ''' </summary>
    ''' <param name="x">窗体位置水平</param>
    ''' <param name="y">窗体位置垂直</param>
    ''' <param name="msg">message</param>
    ''' <remarks></remarks>
    Sub myMsgBoxError(ByVal x As Single, ByVal y As Single, ByVal msg As String)
        ' Shows MsgFormERROR modally with msg, centered on the working area. The x and y arguments
        ' are not used for the position.
        Dim msgboxERROR As New MsgFormERROR
        With msgboxERROR
            .Visible = False
            .Msg.Text = msg
            ' Example: with a working area 1040 pixels high and a 200-pixel form, nTop is (1040 -
            ' 200) / 2 = 420.
            .nTop = (My.Computer.Screen.WorkingArea.Height - .Height) / 2
            .nLeft = (My.Computer.Screen.WorkingArea.Width - .Width) / 2
            ' ShowDialog blocks until the user closes the box. Close and Dispose then release it,
            ' because modal forms are not disposed automatically.
            .ShowDialog()
            .Close()
            .Dispose()
        End With

    End Sub
    ''' <summary>
    ''' 成功信息
    ''' </summary>
    ''' <param name="x">窗体位置水平</param>
    ''' <param name="y">窗体位置垂直</param>
    ''' <param name="msg">message</param>
    ''' <remarks></remarks>
    Sub myMsgBoxOK(ByVal x As Single, ByVal y As Single, ByVal msg As String)
        ' Shows MsgFormOK centered like myMsgBoxError. It first writes msg and the current
        ' Ini_UserName to the daily log, so every success message leaves a log line.
        Dim msgboxOK As New MsgFormOK
        ' The trailing CR LF is needed because FIni_WriteLog adds no line break of its own.
        Call FIni_WriteLog(msg & "  操作用户【" & Ini_UserName & "】" & Chr(13) & Chr(10))
        With msgboxOK
            .Visible = False
            .Msg.Text = msg
            .nTop = (My.Computer.Screen.WorkingArea.Height - .Height) / 2
            .nLeft = (My.Computer.Screen.WorkingArea.Width - .Width) / 2
            .ShowDialog()
            .Close()
            .Dispose()
        End With

    End Sub
    ''' <summary>
    '''  提示信息
    ''' </summary>
    ''' <param name="x">窗体位置水平</param>
    ''' <param name="y">窗体位置垂直</param>
    ''' <param name="msg">message</param>
    ''' <remarks></remarks>
    Sub myMsgBoxInfo(ByVal x As Single, ByVal y As Single, ByVal msg As String)
        ' Shows MsgFormInfo modally, centered on the working area. Unlike myMsgBoxOK, it writes
        ' nothing to the log.
        Dim msgboxInfo As New MsgFormInfo
        With msgboxInfo
            .Visible = False
            .Msg.Text = msg
            .nTop = (My.Computer.Screen.WorkingArea.Height - .Height) / 2
            .nLeft = (My.Computer.Screen.WorkingArea.Width - .Width) / 2
            .ShowDialog()
            .Close()
            .Dispose()
        End With
    End Sub

#End Region

    ''' <summary>
    '''留言版系统
    ''' </summary>
    ''' <remarks></remarks>
    Sub myZaldaRixLYB()
        ' Opens the ZaldaRix_LYB form as a modal dialog centered on the working area, then
        ' disposes it after it closes.
        Dim User9_LYB As New ZaldaRix_LYB
        With User9_LYB
            .Visible = False
            .nTop = (My.Computer.Screen.WorkingArea.Height - User9_LYB.Height) / 2
            .nLeft = (My.Computer.Screen.WorkingArea.Width - User9_LYB.Width) / 2
            .ShowDialog()
            .Close()
            .Dispose()
        End With
    End Sub

    '''<summary>
    ''' 会员收入短信发送
    ''' </summary>
    Sub myZaldaRixHYSRDX()

        ' Opens the MemberSRZF form modally, centered the same way, and disposes it after it
        ' closes.
        Dim MemberSRDX As New MemberSRZF
        With MemberSRDX
            .Visible = False
            .nTop = (My.Computer.Screen.WorkingArea.Height - MemberSRDX.Height) / 2
            .nLeft = (My.Computer.Screen.WorkingArea.Width - MemberSRDX.Width) / 2
            .ShowDialog()
            .Close()
            .Dispose()
        End With
    End Sub
    '''<summary>
    ''' 会员can增发短信发送
    ''' </summary>
    Sub myZaldaRixHYJRDX()
        ' Opens the MemberJRZF form modally and releases it afterwards.
        Dim MemberJRDX As New MemberJRZF
        With MemberJRDX
            .Visible = False
            .nTop = (My.Computer.Screen.WorkingArea.Height - MemberJRDX.Height) / 2
            .nLeft = (My.Computer.Screen.WorkingArea.Width - MemberJRDX.Width) / 2
            .ShowDialog()
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' 单个发送短信发送
    ''' </summary>
    Sub myZaldaRixSMS_One()
        ' Opens the SMSSend_One form modally, centered on the working area, and disposes it once
        ' the user closes it.
        Dim SMS_One As New SMSSend_One
        With SMS_One
            .Visible = False
            .nTop = (My.Computer.Screen.WorkingArea.Height - SMS_One.Height) / 2
            .nLeft = (My.Computer.Screen.WorkingArea.Width - SMS_One.Width) / 2
            .ShowDialog()
            .Close()
            .Dispose()
        End With
    End Sub


    ''' <summary>
    ''' 更换图片框的背景图片，并释放原来的图片
    ''' </summary>
    Sub FIni_SetBackImage(ByVal pb As PictureBox, ByVal path As String)
        ' The old image is kept so it can be disposed after the new one is in place. That way the
        ' control never points at a disposed image.
        Dim oldImage As Image = pb.BackgroundImage
        ' Image.FromFile keeps the file locked while the image is alive. The previous file is
        ' released when its image is disposed on the next line.
        pb.BackgroundImage = Image.FromFile(path)
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub

    ''' <summary>
    ''' Closes, disposes and clears PubMiniForm, so the next FIni_MiniForm call starts from Nothing.
    ''' It does nothing when no mini form is open.
    ''' </summary>
    Sub FIni_MiniFormClear()
        If PubMiniForm IsNot Nothing Then
            PubMiniForm.Close()
            PubMiniForm.Dispose()
            PubMiniForm = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Closes, disposes and clears PubForm. It is safe to call when no main form is open.
    ''' </summary>
    Sub FIni_PubFormClear()
        If PubForm IsNot Nothing Then
            PubForm.Close()
            PubForm.Dispose()
            PubForm = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Hides the current main form unless its Name is BackImage. The background form therefore
    ''' stays visible while others are hidden.
    ''' </summary>
    Sub FIni_PubFormVisible()
        If PubForm IsNot Nothing Then
            If StrComp(PubForm.Name, "BackImage") <> 0 Then
                PubForm.Visible = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Replaces PubMiniForm with a new form chosen by value, sizes it, and shows it as an MDI child
    ''' of Main. x, y, w and h describe the area to center in, and n is passed to forms that take a
    ''' selection or goods ID.
    ''' </summary>
    Sub FIni_MiniForm(ByVal value As String, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, ByVal n As Integer)
        ' Any previous mini form is closed and disposed first, so there is never more than one
        ' instance.
        If PubMiniForm IsNot Nothing Then
            PubMiniForm.Close()
            PubMiniForm.Dispose()
            PubMiniForm = Nothing
        End If
        If PubMiniForm Is Nothing Then
            ' value must match one of these cases. Otherwise PubMiniForm stays Nothing when it
            ' reaches the MdiParent assignment below.
            Select Case value
                Case "XXWH_VSWSD"
                    Dim p As New XXWH_VSWSD
                    With p
                        .Width = 616
                        .Height = 402
                    End With
                    ' For these two forms, n selects the starting case. Their position is left to
                    ' the form.
                    p.Click_OnCase(n)
                    PubMiniForm = p
                Case "XXWH_LYCXXSD"
                    Dim p As New XXWH_LYCXXSD
                    With p
                        .Width = 616
                        .Height = 402
                    End With
                    p.Click_OnCase(n)
                    PubMiniForm = p
                Case "XXWH_GPSD"
                    Dim p As New XXWH_GPSD
                    With p
                        .Width = 714
                        .Height = 459
                    End With
                    ' Centers the form in the given area. For example, w = 1000, x = 50 and Width
                    ' = 714 give a left of (1000 - 714) / 2 + 50 = 193.
                    p.XXWH_GPSD_Ini((w - p.Width) / 2 + x, (h - p.Height) / 2 + y)
                    PubMiniForm = p
                Case "XXWH_YHJQXSD"
                    Dim p As New XXWH_YHJQXSD
                    With p
                        .Width = 733
                        .Height = 474
                    End With
                    p.XXWH_YHJQXSD_Ini((w - p.Width) / 2 + x, (h - p.Height) / 2 + y)
                    PubMiniForm = p
                Case "XXWH_SJCSHDRDC"
                    Dim p As New XXWH_SJCSHDRDC
                    With p
                        .Width = 578
                        .Height = 329
                    End With
                    p.XXWH_SJCSHDRDC_Ini((w - p.Width) / 2 + x, (h - p.Height) / 2 + y)
                    PubMiniForm = p
                Case "JHGL_SPXZ"
                    Dim p As New JHGL_SPXZ
                    With p
                        .Width = 819
                        .Height = 555
                    End With
                    p.JHGL_SPXZ_Ini((w - p.Width) / 2 + x, (h - p.Height) / 2 + y)
                    ' After positioning, n is handed to ReturnGoodsID.
                    p.ReturnGoodsID(n)

                    PubMiniForm = p
                Case "XXWH_LBSZ_CMZGL"
                    Dim p As New XXWH_LBSZ_CMZGL
                    With p
                        .Width = 619
                        .Height = 411
                    End With
                    p.XXWH_LBSZ_CMZGL_Ini((w - p.Width) / 2 + x, (h - p.Height) / 2 + y)
                    PubMiniForm = p
                Case "VIPXFTJ_GL"
                    Dim p As New VIPXFTJ_GL
                    With p
                        .Width = 843
                        .Height = 617
                    End With
                    p.VIPXFTJ_GL_Ini((w - p.Width) / 2 + x, (h - p.Height) / 2 + y)
                    PubMiniForm = p

                Case "XXWH_SMSMOBILENOTE"
                    Dim p As New XXWH_SMSMOBILENOTE
                    With p
                        .Width = 713
                        .Height = 583
                    End With
                    p.XXWH_SMSMOBILENOTE_Ini((w - p.Width) / 2 + x, (h - p.Height) / 2 + y)
                    PubMiniForm = p
                Case "XXWH_SMSCENTER"
                    Dim p As New XXWH_SMSCENTER
                    With p
                        .Width = 810
                        .Height = 429
                    End With
                    ' This form receives y first and x second, unlike the other _Ini calls that
                    ' take the centered x and y positions.
                    p.XXWH_SMSCENTER_Ini(y, x)
                    PubMiniForm = p
                Case "Printer_ProcessShow"
                    Dim p As New Printer_ProcessShow
                    ' The progress form is placed at x, y directly, without centering or resizing.
                    p.SetPos(x, y)
                    PubMiniForm = p
            End Select
        End If
        ' Every branch ends here, so each mini form becomes an MDI child of Main, is made visible
        ' and receives focus.
        PubMiniForm.MdiParent = Main
        PubMiniForm.Visible = True
        PubMiniForm.Focus()
    End Sub
    ''' <summary>
    '''窗体菜单寻找
    ''' </summary>
    Private Function FIni_FindForm(ByVal value As String) As Boolean
        ' Creates the main form that matches value and stores it in PubForm. It returns True for
        ' forms that should fill Main.Panel1 and False for fixed-size forms that get centered.
        FIni_FindForm = False
        ' A value with no matching case leaves PubForm unchanged and returns False. Callers clear
        ' PubForm first, so it would then be Nothing.
        Select Case value
            Case "XXWH_SMSLOG"
                PubForm = New XXWH_SMSLOG
                FIni_FindForm = True
            Case "XSTH_LIST"
                PubForm = New XSTH_LIST
                FIni_FindForm = True
            Case "JHTJ_LIST"
                PubForm = New JHTJ_LIST
                FIni_FindForm = True
            Case "LRMX_LIST"
                PubForm = New LRMX_LIST
                FIni_FindForm = True
            Case "CAIGOUTUIHUILIST"
                PubForm = New CAIGOUTUIHUILIST
                FIni_FindForm = True
            Case "BackImage"
                PubForm = New BackImage
                FIni_FindForm = True
                '销售管理
            Case "XSGL"
                PubForm = New XSGL
                FIni_FindForm = True
            Case "JHGL"
                PubForm = New JHGL
                FIni_FindForm = True
            Case "XSDH"
                PubForm = New XSDH
                FIni_FindForm = True
            Case "VIPXFTJ"
                PubForm = New VIPXFTJ
                FIni_FindForm = True
                '商品信息
            Case "SPLL"
                PubForm = New SPLL
                FIni_FindForm = True
            Case "RXSMX"
                PubForm = New RXSMX
                FIni_FindForm = True
            Case "PLDBDJ"
                PubForm = New PLDBDJ
                FIni_FindForm = True
            Case "KCBDDJ"
                PubForm = New KCBDDJ
                FIni_FindForm = True
            Case "PDDZBLR"
                PubForm = New PDDZBLR
                FIni_FindForm = True
            Case "KCLWZFX"
                PubForm = New KCLWZFX
                FIni_FindForm = True
                '员工管理
            Case "QXJFYGL"
                PubForm = New QXJFYGL
                FIni_FindForm = True
            Case "DJJGL"
                PubForm = New DJJGL
                FIni_FindForm = True
            Case "JYLRFX"
                PubForm = New JYLRFX
                FIni_FindForm = True
            Case "JHTJFX"
                PubForm = New JHTJFX
                FIni_FindForm = True
            Case "KCTJXG"
                ' The key KCTJXG creates a KCTJFX form.
                PubForm = New KCTJFX
                FIni_FindForm = True
            Case "THTJFX"
                PubForm = New THTJFX
                FIni_FindForm = True
            Case "XSTJFX"
                PubForm = New XSTJFX
                FIni_FindForm = True
            Case "LSCZJL"
                PubForm = New LSCZJL
                FIni_FindForm = True

            Case "XXWH_PJDYKSJSZ"
                PubForm = New XXWH_PJDYKSJSZ
                FIni_FindForm = True
            Case "VSWSD"
                ' Both this key and XXWH_LYCXXSD return False, so the callers size these forms to
                ' 616 x 402 and center them.
                PubForm = New XXWH_VSWSD
                FIni_FindForm = False

            Case "XXWH_LYCXXSD"
                PubForm = New XXWH_LYCXXSD
                FIni_FindForm = False
        End Select

    End Function
    ''' <summary>
    '''入口窗体
    ''' </summary>
    ''' <param name="value">菜单名字</param>
    ''' <remarks></remarks>
    Sub FIni_OpenForm(ByVal value As String)
        ' Always discards the current main form and builds a new one, even when the same value is
        ' requested again. FIni_SelectForm is the variant that keeps a matching form.
        If PubForm IsNot Nothing Then
            PubForm.Close()
            PubForm.Dispose()
            PubForm = Nothing
        End If
        ' FIni_FindForm fills PubForm. Its Boolean decides whether the form is stretched over
        ' Main.Panel1 or centered at a fixed size.
        Dim b As Boolean = FIni_FindForm(value)
        PubForm.MdiParent = Main
        PubForm.Visible = True
        If b Then
            PubForm.Top = Main.Panel1.Top
            PubForm.Left = Main.Panel1.Left
            PubForm.Width = Main.Panel1.Width
            PubForm.Height = Main.Panel1.Height
        Else
            With PubForm
                '窗体设定
                .Width = 616
                .Height = 402
                ' Example: with a Panel1 height of 600, the 402-pixel form gets a Top of (600 -
                ' 402) / 2 = 99.
                .Top = (Main.Panel1.Height - PubForm.Height) / 2

                .Left = (Main.Panel1.Width - PubForm.Width) / 2
            End With
        End If
    End Sub
    ''' <summary>
    ''' Opens a fresh XSGL form as the main form and prefills member and text fields. An empty p
    ''' starts an order with no code; otherwise p is loaded through F5InsertToView.
    ''' </summary>
    Sub FIni_OpenXSGLForm(ByVal p As String, ByVal n As String, ByVal m As String, ByVal s As Decimal, ByVal MemberID As String)
        If PubForm IsNot Nothing Then
            PubForm.Close()
            PubForm.Dispose()
            PubForm = Nothing
        End If
        Dim value As New XSGL
        value.MdiParent = Main
        value.Visible = True
        ' In this branch the order price is set after NoCodeInsertToView. In the other branch it
        ' is set before F5InsertToView, so each insert method sees a different sPubOrderPrice
        ' state.
        If p = "" Then
            value.TextBox6.Text = n
            value.TextBox7.Text = m
            value.pubMemberID = MemberID
            value.TextBox1.Text = MemberID
            value.NoCodeInsertToView()
            value.sPubOrderPrice = s
        Else
            value.sPubOrderPrice = s
            value.TextBox6.Text = n
            value.TextBox7.Text = m
            value.pubMemberID = MemberID
            value.TextBox1.Text = MemberID
            value.F5InsertToView(p)
        End If
        ' The form is stored in PubForm, so later calls to FIni_PubFormClear or FIni_SelectForm
        ' close it like any other main form.
        PubForm = value
        PubForm.Top = Main.Panel1.Top
        PubForm.Left = Main.Panel1.Left
        PubForm.Width = Main.Panel1.Width
        PubForm.Height = Main.Panel1.Height
    End Sub
    ''' <summary>
    ''' 菜单打开窗体
    ''' </summary>
    ''' <param name="value">窗体</param>
    ''' <remarks></remarks>
    Sub FIni_SelectForm(ByVal value As String)
        ' Hides the panel while a menu form is shown. Forms that fill the panel copy its bounds
        ' below.
        Main.Panel1.Visible = False
        If PubForm IsNot Nothing Then
            ' A form whose Name equals value is kept as it is. Selecting the menu item that is
            ' already open therefore keeps its state instead of rebuilding it.
            If StrComp(PubForm.Name, value) <> 0 Then
                PubForm.Close()
                PubForm.Dispose()
                PubForm = Nothing
            End If
        End If
        ' Only when no matching form remains is a new one created and laid out, using the same
        ' rules as FIni_OpenForm.
        If PubForm Is Nothing Then
            Dim b As Boolean = FIni_FindForm(value)
            PubForm.MdiParent = Main
            PubForm.Visible = True
            If b Then
                PubForm.Top = Main.Panel1.Top
                PubForm.Left = Main.Panel1.Left
                PubForm.Width = Main.Panel1.Width
                PubForm.Height = Main.Panel1.Height
            Else
                With PubForm
                    '窗体设定
                    .Width = 616
                    .Height = 402
                    .Top = (Main.Panel1.Height - PubForm.Height) / 2

                    .Left = (Main.Panel1.Width - PubForm.Width) / 2
                End With
            End If
        End If

    End Sub

#Region "网络查询调用"
    ''' <summary>
    ''' POSTs name and pw as URL-encoded form fields and returns True when the response text
    ''' contains "ok" anywhere. Any network or server error returns False.
    ''' </summary>
    Function netQuery_Login(ByVal name As String, ByVal pw As String) As Boolean
        netQuery_Login = False
        Dim request As WebRequest
        Dim dataStream As Stream
        Dim buffer() As Byte
        Dim parameters As String
        Dim myreponse As WebResponse = Nothing
        Try
            request = WebRequest.Create("http://www.vendor.example/lyb/netQueryLogin.php?action=save")
            request.Method = "POST"
            ' UrlEncode keeps & and = inside the values from breaking the field structure. For
            ' example, a password a&b is sent as a%26b.
            parameters = "name=" & WebUtility.UrlEncode(name) & "&pw=" & WebUtility.UrlEncode(pw)
            buffer = System.Text.Encoding.UTF8.GetBytes(parameters)
            request.ContentType = "application/x-www-form-urlencoded"
            ' ContentLength must be set to the byte count before the request stream is opened.
            request.ContentLength = buffer.Length()
            dataStream = request.GetRequestStream()
            dataStream.Write(buffer, 0, buffer.Length())
            dataStream.Close()
            myreponse = request.GetResponse()

            Dim reader As StreamReader
            dataStream = myreponse.GetResponseStream
            reader = New StreamReader(dataStream)
            '将处理的结果返回
            Dim s As String = reader.ReadToEnd()
            ' InStr matches "ok" anywhere in the response, so any reply text containing those two
            ' letters counts as success.
            If InStr(s, "ok") > 0 Then
                netQuery_Login = True
            Else
                netQuery_Login = False
            End If
            reader.Close()
            dataStream.Close()
            myreponse.Close()
        Catch ex As Exception
            ' The response is closed on the error path too, which frees its connection for later
            ' requests.
            If myreponse IsNot Nothing Then myreponse.Close()
            netQuery_Login = False
        End Try
    End Function

#End Region


End Module

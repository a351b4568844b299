Imports System.Net.Mail
Imports System.IO
Imports System.Net.Sockets
Imports System.Data.OleDb

Module Module_Pub
    ''' <summary>
    ''' Sends the fixed probe "111|test" through SocktSendStr and returns True on any non-empty
    ''' reply. SocktSendStr returns "" on every connection or I/O failure, so False covers both an
    ''' unreachable server and an empty reply.
    ''' </summary>
    Public Function TestNet() As Boolean
        TestNet = False
        Dim msg As String = "111|test"

        msg = SocktSendStr(msg)
        If (msg = "") Then
            TestNet = False
            Exit Function
        End If
        TestNet = True
    End Function
    ''' <summary>
    ''' Opens a new TCP connection to the module's IP and PORT on each call and writes p as UTF-8.
    ''' It then does a single Read and returns whatever that Read delivers, at most 256 bytes,
    ''' decoded as UTF-8. Any exception gives "".
    ''' </summary>
    Public Function SocktSendStr(ByVal p As String) As String
        SocktSendStr = ""
        Dim tcpClient As New TcpClient()
        Try
            ' Convert.ToInt16 limits PORT to 32767. A larger value throws OverflowException, which
            ' the Catch turns into "".
            tcpClient.Connect(IP, Convert.ToInt16(PORT))
            ' An upper bound of 256 gives 257 elements, but Read is capped at 256.
            Dim recvBytes(256) As Byte

            Dim networkStream As System.IO.Stream
            networkStream = tcpClient.GetStream()
            Dim encode As System.Text.UTF8Encoding = New System.Text.UTF8Encoding()
            Dim sendBytes As Byte() = encode.GetBytes(p)
            networkStream.Write(sendBytes, 0, sendBytes.Length)

            ' Read returns 0 when the peer closes without sending anything, so the result is ""
            ' and TestNet treats it as a failure.
            Dim n As Integer = networkStream.Read(recvBytes, 0, 256)
            Dim st As String
            ' The console copy is decoded with the system default code page, so non-ASCII text can
            ' print differently from the UTF-8 value that is returned.
            System.Console.WriteLine(System.Text.Encoding.Default.GetString(recvBytes, 0, n))
            st = System.Text.Encoding.UTF8.GetString(recvBytes, 0, n)
            tcpClient.Close()
            SocktSendStr = st
        Catch ex As Exception
            SocktSendStr = ""
        Finally
            ' Closing in Finally also releases the client when Connect, Write or Read throws.
            tcpClient.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns the trimmed SBID of the VersionInfo row with the lowest ID, or "" when there are no
    ''' rows or the value is NULL. If FIni_DB_Select fails, it has already shown its own message and
    ''' returns a DataSet without the "GOU" table. Tables(tbNAME) is then Nothing and .Rows throws,
    ''' so this Catch shows a second message and returns "".
    ''' </summary>
    Public Function GetSBID() As String
        GetSBID = ""
        Dim ds As New DataSet
        Dim tbNAME As String
        Dim sqlstr As String

        sqlstr = "select SBID  from VersionInfo order by ID"
        tbNAME = "GOU"
        Try
            ds = FIni_DB_Select(sqlstr, tbNAME)
            If (ds.Tables(tbNAME).Rows.Count = 0) Then
                GetSBID = ""
            Else
                If (IsDBNull(ds.Tables(tbNAME).Rows(0).Item(0))) Then
                    GetSBID = ""
                Else
                    GetSBID = ds.Tables(tbNAME).Rows(0).Item(0).ToString.Trim()
                End If
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            MsgBox("数据库出错。", , "错误")
            GetSBID = ""
        End Try
    End Function


    ''' <summary>
    ''' Opens a fresh password-protected Jet OLE DB connection to Ini_DB_Path on every call. It
    ''' fills the query result into a new DataSet under the table name stName. Errors are shown in a
    ''' message box and swallowed, so callers get a DataSet without that table.
    ''' </summary>
    Public Function FIni_DB_Select(ByVal stSql As String, ByVal stName As String) As DataSet
        FIni_DB_Select = New DataSet
        Dim Conn As OleDbConnection = Nothing
        Try
            ' VB's = treats a Nothing string as "". This exit therefore needs both arguments null
            ' or empty, and with only one of them empty the query still runs.
            If stSql = Nothing And stName = Nothing Then Exit Function
            Dim FilePath As String
            FilePath = "adasd.db"

            Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Ini_DB_Path + ";Jet OLEDB:Database Password=" + Ini_DB_PW)
            Conn.Open()
            Dim Da As OleDbDataAdapter
            Da = New OleDbDataAdapter(stSql, Conn)
            Da.Fill(FIni_DB_Select, stName)
            Conn.Close()
            Conn.Dispose()
            Da.Dispose()
        Catch ex As Exception
            MsgBox("数据库出错。", , "错误")
        Finally
            If Conn IsNot Nothing Then Conn.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Executes one non-query statement on its own connection. Errors are shown and swallowed here,
    ''' so no exception reaches the caller and success cannot be detected.
    ''' </summary>
    Public Sub FIni_DB_Exece(ByVal stSql As String)
        Dim Conn As OleDbConnection = Nothing
        Dim Com As OleDbCommand = Nothing
        Try
            If stSql = Nothing Then Exit Sub
            Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Ini_DB_Path + ";Jet OLEDB:Database Password=" + Ini_DB_PW)
            Conn.Open()
            Com = New OleDbCommand(stSql, Conn)
            Com.ExecuteNonQuery()

            Com.Dispose()
            Conn.Close()
            Conn.Dispose()
        Catch ex As Exception
            MsgBox("数据库出错。", , "错误")
        Finally
            If Com IsNot Nothing Then Com.Dispose()
            If Conn IsNot Nothing Then Conn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the text after the first occurrence of c, or "" when str is empty or c is absent.
    ''' InStr is 1-based: for "a=b=c" and "=", st is 2 and Right takes 5-2=3 characters, giving
    ''' "b=c". Only st characters are dropped, so a c longer than one character leaves its tail in
    ''' the result.
    ''' </summary>
    Public Function MIni_Right(ByVal str As String, ByVal c As String) As String
        MIni_Right = ""
        Dim st As Integer
        If str = "" Then Exit Function
        st = InStr(str, c)
        If st > 0 Then
            MIni_Right = Right(str, str.Length - st)
        End If
    End Function

    ''' <summary>
    ''' Returns the text before the first occurrence of c. For "key=val", st is 4 and Left takes 3
    ''' characters, giving "key".
    ''' </summary>
    Public Function MIni_Left(ByVal str As String, ByVal c As String) As String
        MIni_Left = ""
        Dim st As Integer
        If str = "" Then Exit Function
        st = InStr(str, c)
        If st > 0 Then
            MIni_Left = Left(str, st - 1)
        End If
    End Function

    ''' <summary>
    ''' Strips trailing NUL and space characters, scanning backward and stopping at the first other
    ''' character. "AB \0\0" becomes "AB", and leading characters are kept. An empty string skips
    ''' the loop and returns "", while Nothing throws on p.Length.
    ''' </summary>
    Public Function RemoveChar(ByVal p As String) As String
        RemoveChar = ""
        Dim pp As String
        Dim N As Integer
        pp = p

        For N = p.Length - 1 To 0 Step -1
            If p.Chars(N) = Chr(&H0) Or p.Chars(N) = " " Then
                p = p.Remove(N, 1)
            Else
                Exit For
            End If
        Next

        RemoveChar = p
    End Function

    ''' <summary>
    ''' Returns the text after "=" on the first line containing Key, looking only between a line
    ''' containing p1 and the next line containing p2. Matching is by substring, so a Key of "Ver"
    ''' also hits a "Version=" line. A p2 line ends the scan even before any p1 line, and a missing
    ''' file, section or key returns "".
    ''' </summary>
    Public Function GetUFValue(ByVal name As String, ByVal p1 As String, ByVal p2 As String, ByVal Key As String) As String
        GetUFValue = ""
        Dim isP1 As Boolean
        Dim fi As FileInfo
        Dim st As String
        Dim sr As StreamReader

        st = ""
        fi = New FileInfo(name)
        If (fi.Exists = False) Then Exit Function
        isP1 = False

        sr = fi.OpenText
        st = sr.ReadLine()
        While (st IsNot Nothing)
            If (InStr(st, p1) > 0) Then
                isP1 = True
                st = sr.ReadLine()
                Continue While
            End If
            If (InStr(st, p2) > 0) Then
                isP1 = False
                Exit While
            End If

            If (isP1) Then
                If (InStr(st, Key) > 0) Then
                    GetUFValue = MIni_Right(st, "=")
                    Exit While
                End If
            End If
            st = sr.ReadLine()
        End While

        sr.Close()
    End Function

    Public Function CreateDIR(ByVal name As String) As Boolean
        CreateDIR = False
        Dim isP1 As Boolean
        Dim fi As FileInfo
        Dim st As String
        Dim sr As StreamReader


        st = ""
        fi = New FileInfo(name)
        If (fi.Exists = False) Then Exit Function
        isP1 = False

        sr = fi.OpenText
        Try
        st = sr.ReadLine()
        While (st IsNot Nothing)
            If (InStr(st, "<DIR>") > 0) Then
                isP1 = True
                st = sr.ReadLine()
                Continue While
            End If
            If (InStr(st, "</DIR>") > 0) Then
                isP1 = False
                Exit While
            End If

            If (isP1) Then
                Dim baseDir As String = Application.StartupPath & "\upData\"
                st = baseDir & st
                ' Skips entries whose resolved path leaves upData, for example ones that climb out
                ' with "..". GetFullPath exceptions for invalid characters are not caught here, so
                ' they propagate after Finally closes the reader.
                If (IsInsideFolder(baseDir, st)) Then
                    Dim f As New DirectoryInfo(st)
                    If (f.Exists = False) Then
                        f.Create()
                    End If
                    CreateDIR = True
                End If
            End If
            st = sr.ReadLine()
        End While

        Finally
            sr.Close()
        End Try
    End Function

    ''' <summary>
    ''' GetFullPath resolves "." and ".." so both paths are compared in absolute form. Appending a
    ''' separator to each keeps "upDataX" from matching the prefix "upData\". The comparison ignores
    ''' case, as Windows paths do.
    ''' </summary>
    Private Function IsInsideFolder(ByVal baseDir As String, ByVal target As String) As Boolean
        Dim root As String = Path.GetFullPath(baseDir)
        If Not root.EndsWith(Path.DirectorySeparatorChar.ToString()) Then root &= Path.DirectorySeparatorChar
        Dim full As String = Path.GetFullPath(target)
        If Not full.EndsWith(Path.DirectorySeparatorChar.ToString()) Then full &= Path.DirectorySeparatorChar
        Return full.StartsWith(root, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Counts every line, including blank ones, between "&lt;FILE&gt;" and the first
    ''' "&lt;/FILE&gt;". Returns 0 when the file or the section is missing.
    ''' </summary>
    Public Function GetFileNuber(ByVal name As String) As Integer
        GetFileNuber = 0
        Dim isP1 As Boolean
        Dim fi As FileInfo
        Dim st As String
        Dim sr As StreamReader

        st = ""
        fi = New FileInfo(name)
        If (fi.Exists = False) Then Exit Function
        isP1 = False

        sr = fi.OpenText
        st = sr.ReadLine()
        While (st IsNot Nothing)
            If (InStr(st, "<FILE>") > 0) Then
                isP1 = True
                st = sr.ReadLine()
                Continue While
            End If
            If (InStr(st, "</FILE>") > 0) Then
                isP1 = False
                Exit While
            End If

            If (isP1) Then
                GetFileNuber += 1
            End If
            st = sr.ReadLine()
        End While

        sr.Close()
    End Function

    ''' <summary>
    ''' FileInfo.Exists is False for a directory path, so only an existing file returns True.
    ''' </summary>
    Public Function FileExists(ByVal p As String) As Boolean
        FileExists = False
        Dim _FileInfo As New FileInfo(p)
        If (_FileInfo.Exists = False) Then
            FileExists = False
            Exit Function
        End If
        FileExists = True
    End Function

    Public Function GetFileSize(ByVal p As String) As Integer
        GetFileSize = 0
        Dim _FileInfo As FileInfo = New FileInfo(p)
        ' Length throws FileNotFoundException for a missing file, so callers check FileExists
        ' first. CInt throws OverflowException for files larger than Integer.MaxValue bytes.
        GetFileSize = CInt(_FileInfo.Length)
    End Function

    ''' <summary>
    ''' Recursively empties folder p but keeps p itself. A subfolder is deleted only after its own
    ''' contents were all removed. Returns False when p is missing or any entry failed, and it still
    ''' continues with the remaining entries. An exception from d.Delete() is not caught and leaves
    ''' the function.
    ''' </summary>
    Public Function DeleteTempFile(ByVal p As String) As Boolean
        DeleteTempFile = True
        Dim _Dir As DirectoryInfo
        Dim st As String
        Dim _FileInfo As FileInfo
        st = ""
        _Dir = New DirectoryInfo(p)
        If (_Dir.Exists = False) Then
            DeleteTempFile = False
            Exit Function
        End If

        For Each st In Directory.GetFileSystemEntries(p)
            _FileInfo = New FileInfo(st)
            ' GetFileSystemEntries returns files and folders together, and the Directory attribute
            ' tells them apart.
            If ((_FileInfo.Attributes And FileAttributes.Directory) = FileAttributes.Directory) Then
                If (DeleteTempFile(st)) Then
                    Dim d As New DirectoryInfo(st)
                    d.Delete()
                Else
                    DeleteTempFile = False
                End If
            Else
                Try
                    _FileInfo.Delete()
                Catch ex As Exception
                    DeleteTempFile = False
                End Try
            End If
        Next
    End Function


    ''' <summary>
    ''' Math.Round uses round-half-to-even by default, so 0.125 gives 0.12 rather than 0.13.
    ''' </summary>
    Public Function MIni_GetRound(ByVal num As Single) As Single
        MIni_GetRound = CSng(Math.Round(num, 2))
    End Function


    ''' <summary>
    ''' GetProcessesByName matches a name without its extension, so "notepad" finds running
    ''' instances and "notepad.exe" finds none.
    ''' </summary>
    Public Function CheckSystem_Run(ByVal p As String) As Boolean
        CheckSystem_Run = False
        Dim myProcesses As System.Diagnostics.Process()
        Dim myProcessesByName As String = p
        myProcesses = System.Diagnostics.Process.GetProcessesByName(myProcessesByName)
        If myProcesses.Length > 0 Then
            CheckSystem_Run = True
        Else
            CheckSystem_Run = False
        End If
    End Function

    Public Function GetGouOrderID(ByVal p As String) As String
        GetGouOrderID = ""
        Dim ds As New DataSet
        Dim tbNAME As String
        Dim sqlstr As String

        ' Doubling single quotes keeps a DogID containing ' inside the SQL literal. p.Trim runs
        ' before the Try, so a Nothing p throws to the caller.
        sqlstr = "select DogOrderID  from VersionInfo where DogID='" & p.Trim.Replace("'", "''") & "'"
        tbNAME = "GOU"
        Try
            ds = FIni_DB_Select(sqlstr, tbNAME)
            ' Only the first matching row is read, and a failed query gives the same double
            ' message as GetSBID.
            If (ds.Tables(tbNAME).Rows.Count = 0) Then
                GetGouOrderID = ""
            Else
                If (IsDBNull(ds.Tables(tbNAME).Rows(0).Item(0))) Then
                    GetGouOrderID = ""
                Else
                    GetGouOrderID = ds.Tables(tbNAME).Rows(0).Item(0).ToString.Trim()
                End If
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            MsgBox("数据库出错。", , "错误")
            GetGouOrderID = ""
        End Try
    End Function


    ''' <summary>
    ''' Substitution table for FIni_Cipher_char_in. Its 62 characters make the last index 61.
    ''' </summary>
    Private Const Ini_String_Cipher As String = "1uHJKLZ7ohjkcvfgerabqt3lnm4IOPVASDzpNQWs89di2ERTY0FGx6wUB5yXCM"
    ''' <summary>
    ''' Target of SocktSendStr. PORT is kept as text and converted on every call.
    ''' </summary>
    Private IP As String = "203.0.113.10"
    Private PORT As String = "9001"
    Private Ini_DB_Name As String = ""
    Private Ini_DB_PW As String = "<DB_PASSWORD>"
    ''' <summary>
    ''' Evaluated when the module is initialized, so the database is expected in a "db" folder
    ''' beside the executable.
    ''' </summary>
    Private Ini_DB_Path As String = Application.StartupPath & "\db\opdb.mdb"

    '密码
    Public Function FIni_Cipher_char_in(ByVal p As Char) As Char
        ' NUL maps to NUL and returns early.
        FIni_Cipher_char_in = Chr(&H0)
        If (p = Chr(&H0)) Then Exit Function

        Dim Me_Ini_Count As Integer
        Dim pp As Integer
        Dim Me_Ini_Xor As Integer
        Me_Ini_Count = 5
        Me_Ini_Xor = Ini_String_Cipher.Length - 1

        ' Shifts the character five places forward in the table. Index 10 gives 15. Near the end,
        ' index 58 leaves 61-58=3 < 5 places, so the result is 5-3=2. A character not in the table
        ' gets -1, and since 61+1 ≥ 5 it maps to index 4.
        pp = Ini_String_Cipher.IndexOf(p)
        If (Me_Ini_Xor - pp >= Me_Ini_Count) Then
            pp += Me_Ini_Count
        Else
            pp = Me_Ini_Count - (Me_Ini_Xor - pp)
        End If
        FIni_Cipher_char_in = Ini_String_Cipher(pp)
    End Function

    Public Function FIni_Cipher_in(ByVal st As String) As String
        FIni_Cipher_in = ""
        If (st = Nothing) Then Exit Function

        Dim Me_String As Char = Chr(&H0)
        Dim Me_count As Integer = 0

        ' Encodes each character independently, so the output has the same length as st. Nothing
        ' or "" returns "".
        For Me_count = 0 To st.Length - 1
            Me_String = FIni_Cipher_char_in(st.Chars(Me_count))
            FIni_Cipher_in += CType(Me_String, String)
        Next
    End Function

    Public Sub WriteGouPWtoDB(ByVal p As String)
        Dim pp As String
        Dim stSql As String


        ' Every encoded character comes from the table, which has no single quote, so pp cannot
        ' close the SQL literal early.
        pp = FIni_Cipher_in(p)
        Try
            ' The statement has no WHERE clause, so every VersionInfo row gets the same LoginPW.
            ' Errors never reach this Catch because FIni_DB_Exece already handles them.
            stSql = "update VersionInfo set [LoginPW]='" & pp & "'"
            FIni_DB_Exece(stSql)
        Catch ex As Exception

        End Try
    End Sub

End Module

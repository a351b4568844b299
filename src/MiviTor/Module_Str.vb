Imports System.Net.Sockets
Imports System.Text
Imports System.Management

Module Module_Str
    ''' <summary>
    ''' Alphabet of 62 characters for the shift cipher in FIni_Cipher_char_in and
    ''' FIni_Cipher_char_out. Each character is replaced by the one five places further on, wrapping
    ''' at the end. Ini_Cipher below has 60 characters, so positions in the two alphabets do not
    ''' line up.
    ''' </summary>
    Private Const Ini_String_Cipher As String = "1uHJKLZ7ohjkcvfgerabqt3lnm4IOPVASDzpNQWs89di2ERTY0FGx6wUB5yXCM"
    ''' <summary>
    ''' Alphabet of 60 characters used by GetKeyStr and GetRID for registration codes; its length
    ''' matches the mod 60 wrap in GetRID.
    ''' </summary>
    Private Const Ini_Cipher As String = "1uHJKLZ7ohjkcvfgerabqt3lnm4IOPVASDzpNQWs89dERTY0FGx6wUB5yXCM"

    Public PubName As String
    Public PubPW As String
    Public PubGouPW As String = "PUBGOU_PASSWORD_PLACEHOLDER"
    '批次信息（JHGL 读取后清空）
    Public ModStr_PiCiID As String = ""
    Public ModStr_PiCiDate As String = ""
    Public ModStr_PiCiRemark As String = ""

    '小票打印的一条商品
    Public Structure Ini_Struct_PrintData
        ''' <summary>
        ''' Prices and discount are kept as text and passed to the printer exactly as given; only
        ''' the quantity is numeric and goes through CStr in Ini_PrintXiaoPiao.
        ''' </summary>
        Dim stGoodID, stGoodName, stGoodColor, stGoodSize, stOriginalPrice, stDiscount, stCurrentPrice As String
        Dim stSalesQuantity As Integer
    End Structure

    ''' <summary>
    ''' Enciphers one character at a time through FIni_Cipher_char_in, so the output always has the
    ''' same length as the input.
    ''' </summary>
    Private Function FIni_Cipher_in(ByVal st As String) As String 'st 加密
        Dim s As String = ""
        ' In VB, comparing a String to Nothing with = is also true for "", so both Nothing and an
        ' empty string return "".
        If st = Nothing Then
            Return s
        End If
        Dim a As Char = Nothing
        Dim n As Integer = 0
        For n = 0 To st.Length - 1
            a = FIni_Cipher_char_in(st.Chars(n))
            s = s & a
        Next
        Return s
    End Function
    ''' <summary>
    ''' Inverse of FIni_Cipher_in; FIni_CheckGouIni uses it to read the dongle login password stored
    ''' in VersionInfo.
    ''' </summary>
    Private Function FIni_Cipher_out(ByVal st As String) As String 'st 解密
        Dim s As String = ""
        If st = Nothing Then
            Return s
        End If
        Dim a As Char = Nothing
        Dim n As Integer = 0
        For n = 0 To st.Length - 1
            a = FIni_Cipher_char_out(st.Chars(n))
            s = s & a
        Next
        Return s
    End Function
    ''' <summary>
    ''' Moves a character five positions forward in Ini_String_Cipher and wraps past the last index
    ''' (61). For example, index 10 gives 15, and index 58 gives 5 - (61 - 58) = 2.
    ''' </summary>
    Private Function FIni_Cipher_char_in(ByVal p As Char) As Char 'char 加密
        Dim c As Char = Nothing
        ' A Char equal to Nothing is ChrW(0), and it is returned unchanged as ChrW(0).
        If p = Nothing Then
            Return c
        End If
        Dim n As Integer
        Dim m As Integer = 5
        Dim t As Integer = Ini_String_Cipher.Length - 1
        n = Ini_String_Cipher.IndexOf(p)
        ' t - n is how many positions remain after n; if at least five remain, a plain add stays
        ' in range.
        If t - n >= m Then
            n = n + m
        Else
            n = m - (t - n)
        End If
        c = Ini_String_Cipher.Chars(n)
        Return c
    End Function

    ''' <summary>
    ''' Moves a character five positions back in Ini_String_Cipher and wraps below zero, undoing
    ''' FIni_Cipher_char_in. For example, 15 gives 10, and 2 gives 61 - (5 - 2) = 58.
    ''' </summary>
    Private Function FIni_Cipher_char_out(ByVal p As Char) As Char 'char 解密
        Dim c As Char = Nothing
        If p = Nothing Then
            Return c
        End If
        Dim n As Integer
        Dim m As Integer = 5
        Dim t As Integer = Ini_String_Cipher.Length - 1
        n = Ini_String_Cipher.IndexOf(p)
        If n - m >= 0 Then
            n = n - m
        Else
            n = t - (m - n)
        End If
        c = Ini_String_Cipher.Chars(n)
        Return c
    End Function

    ''' <summary>
    ''' Sends the probe "111|test" to the service and counts any non-empty reply as a working
    ''' connection; the reply's content is not checked.
    ''' </summary>
    Function TestNet() As Boolean
        Dim netstate As Boolean = False
        Dim st As String = "111|test"
        st = MIni_SocktSendStr(st)
        If st = "" Then '没有数据
            netstate = False
        Else '有数据
            netstate = True
        End If
        Return netstate
    End Function

    ''' <summary>
    ''' Opens a new TCP connection per call and writes p as UTF-8. It then does a single Read of at
    ''' most 256 bytes and returns that as the reply, so a longer or split reply is cut at what the
    ''' first read delivers.
    ''' </summary>
    Function MIni_SocktSendStr(ByVal p As String) As String
        Dim st As String = ""
        Dim tcpClient As New System.Net.Sockets.TcpClient()
        Try


            ' The port text must convert to Int16, so a value above 32767 or a non-number throws,
            ' and the call returns "".
            tcpClient.Connect(Ini_Service_IP, Convert.ToInt16(Ini_Service_Port))

            Dim networkStream As NetworkStream = tcpClient.GetStream()

            Dim sendBytes As [Byte]()
            Dim encoder As New System.Text.UTF8Encoding()
            Dim bytes As [Byte]() = New [Byte](256) {}
            sendBytes = encoder.GetBytes(p)
            networkStream.Write(sendBytes, 0, sendBytes.Length)

            Dim count As Integer = networkStream.Read(bytes, 0, 256)
            System.Console.WriteLine(System.Text.Encoding.Default.GetString(bytes, 0, count))
            ' The console echo decodes the bytes with the system default code page, but the
            ' returned value is decoded as UTF-8 to match how the request was encoded.
            st = System.Text.Encoding.UTF8.GetString(bytes, 0, count)
            tcpClient.Close()
            Return st
        Catch ex As Exception
            ' Any connect, write or read failure comes back as "", which TestNet and
            ' Ini_CheckUpData both read as failure.
            tcpClient.Close()
            st = ""
            Return st
        End Try

    End Function
    ''' <summary>
    ''' Returns the text after the first occurrence of a one-character separator. For example,
    ''' ("a-bc", "-") finds InStr = 2 and returns Right(str, 2) = "bc". If the separator is missing,
    ''' the result is "", not the whole string.
    ''' </summary>
    Public Function MIni_Right(ByVal str As String, ByVal c As String) As String
        Dim n As Integer
        Dim s As String = ""
        If str = "" Then
            Return s
        End If
        n = InStr(str, c)
        If n > 0 Then
            s = Right(str, str.Length - n)
        End If
        Return s
    End Function
    ''' <summary>
    ''' Returns the text before the first occurrence of c. For example, ("a-bc", "-") gives "a". If
    ''' c is missing, or str is empty, the result is "".
    ''' </summary>
    Public Function MIni_Left(ByVal str As String, ByVal c As String) As String
        Dim n As Integer
        Dim s As String = ""
        If str = "" Then
            Return s
        End If
        n = InStr(str, c)
        If n > 0 Then
            s = Left(str, n - 1)
        End If
        Return s
    End Function
    ''' <summary>
    ''' Maps Environment.OSVersion platform, major, minor and build numbers to a fixed name; any
    ''' combination not listed gives "UnKnown".
    ''' </summary>
    Public Function GetCurrentPlatform() As String
        Dim osv As System.OperatingSystem = Environment.OSVersion
        Dim sResult As String = ""

        '//判断操作系统
        Select Case (osv.Platform)
            Case PlatformID.Win32Windows

                '//9x系列
                Select Case (osv.Version.Minor)
                    Case 0
                        sResult = "Windows95"

                    Case 10
                        If (osv.Version.Build = 2222) Then
                            sResult = "Windows982ndEdition"
                        Else
                            sResult = "Windows98"
                        End If

                    Case 90
                        sResult = "WindowsME"

                    Case Else
                        sResult = "UnKnown"
                End Select

            Case PlatformID.Win32NT

                '//NT系列
                Select Case (osv.Version.Major)
                    Case 3
                        sResult = "WindowsNT351"

                    Case 4
                        sResult = "WindowsNT40"

                    Case 5

                        '//实测：U版Windows2000下，Major=5,Minor=0
                        '//实测：D版Windows2000下，Major=5,Minor=2
                        Select Case (osv.Version.Minor)
                            Case 0
                                sResult = "Windows2000"

                            Case 1
                                sResult = "WindowsXP"

                            Case 2
                                sResult = "Windows2003"

                            Case Else
                                sResult = "UnKnown"
                        End Select

                    Case 6
                        Select Case (osv.Version.Minor)
                            Case 0
                                sResult = "WindowsVista"

                            Case 1
                                sResult = "Windows7"

                            Case Else
                                sResult = "UnKnown"
                        End Select

                    Case Else
                        sResult = "UnKnown"

                End Select

            Case PlatformID.WinCE
                sResult = "WindowsCE"

            Case Else
                sResult = "UnKnown"
        End Select

        Return sResult
    End Function
#Region "smallfun"
    ''' <summary>
    ''' Accepts a string only if it has no single quote, no double quote (Chr(34)) and no more than
    ''' n characters. Unlike CheckStr, an empty string passes.
    ''' </summary>
    Public Function MIni_CheckStr(ByVal str As String, ByVal n As Integer) As Boolean
        Dim v As Boolean = False
        If str.IndexOf("'") <> -1 Then
            Return v
        End If
        If str.IndexOf(Chr(34)) <> -1 Then
            Return v
        End If
        If str.Length > n Then
            Return v
        End If
        v = True
        Return v
    End Function
    ''' <summary>
    ''' Same rules as MIni_CheckStr, but Nothing or "" is rejected first.
    ''' </summary>
    Public Function CheckStr(ByVal str As String, ByVal n As Integer) As Boolean
        Dim v As Boolean = False
        If str = Nothing Or str = "" Then
            Return v
        End If
        If str.IndexOf("'") <> -1 Then
            Return v
        End If
        If str.IndexOf(Chr(34)) <> -1 Then
            Return v
        End If
        If str.Length > n Then
            Return v
        End If
        v = True
        Return v
    End Function
    ''' <summary>
    ''' The IsNumeric test runs first, so text that is not a number fails before its length is
    ''' looked at.
    ''' </summary>
    Public Function StrIsNumeric(ByVal str As String, ByVal n As Integer) As Boolean
        Dim v As Boolean = False
        If Not IsNumeric(str) Then
            Return v
        End If
        If str.Length > n Then
            Return v
        End If
        If str = "" Then
            Return v
        End If
        v = True
        Return v
    End Function
    ''' <summary>
    ''' Hashes p into a non-negative decimal string. h starts at the length and, for each character,
    ''' is shifted left 5, XORed with itself shifted right 27 and XORed with the ANSI code. For
    ''' example, "A" gives (1 &lt;&lt; 5) Xor 0 Xor 65 = 97, returned as "97".
    ''' </summary>
    Public Function GetHashID(ByVal p As String) As String
        Dim h As Integer = p.Length
        Dim i As Integer = 0
        For i = 0 To p.Length - 1
            h = (h << 5) Xor (h >> 27) Xor Asc(p(i))
        Next
        ' Masking with Integer.MaxValue clears the sign bit, so the text is always between 0 and
        ' 2147483647.
        Dim h2 As Double = h And Integer.MaxValue
        Dim q As String = ""
        q = h2.ToString()
        Return q
    End Function
    ''' <summary>
    ''' 得到唯一ID
    ''' </summary>
    ''' <param name="p"></param>
    ''' <returns name="q"></returns>
    ''' <remarks></remarks>
    Public Function PubGetGoodID(ByVal p As String) As String
        ' Same scheme as GetHashID but with shifts of 4 and 29, so results differ. For example,
        ' "A" gives 16 Xor 65 = 81, and "" gives "0". p must not be Nothing, because p.Length is
        ' read first.
        Dim h As Integer = p.Length
        Dim i As Integer = 0
        For i = 0 To p.Length - 1
            h = (h << 4) Xor (h >> 29) Xor Asc(p(i))
        Next
        Dim q As String = ""
        Dim h2 As Double = h And Integer.MaxValue
        q = h2.ToString()
        Return (q)
    End Function
    ''' <summary>
    ''' 功能：去除末尾的空格和空符号
    ''' </summary>
    ''' <param name="p"></param>
    ''' <returns name="remove_str"></returns>
    ''' <remarks></remarks>
    Public Function RemoveChar(ByVal p As String) As String
        ' Walks back from the end and removes spaces and ChrW(0) characters until another
        ' character is met. Leading and inner spaces stay, and an all-blank string becomes "".
        Dim remove_str As String = ""
        Dim temp_str As String = p
        Dim i As Integer
        For i = p.Length - 1 To 0 Step -1
            If p.Chars(i) = Nothing Or p.Chars(i) = " " Then
                p = p.Remove(i, 1)
            Else
                Exit For
            End If
        Next
        remove_str = p
        Return remove_str
    End Function
    ''' <summary>
    ''' Counts occurrences of p by cutting s just after the first character of each match and
    ''' searching again. For example, ("a-b-c", "-") returns 2.
    ''' </summary>
    Public Function FIni_FindCharNumber(ByVal pStr As String, ByVal p As String) As Integer
        Dim n As Integer
        Dim m As Integer = 0
        Dim s As String = pStr
        n = 0
        m = InStr(s, p)
        While m > 0
            n = n + 1
            s = Right(s, s.Length - m)
            m = InStr(s, p)
        End While
        FIni_FindCharNumber = n
    End Function
    ''' <summary>
    ''' Takes four characters of p, starting at the 1-based position given by the digit stn,
    ''' wrapping to the start when fewer remain. For length 10 and stn "3", 7 &gt; 4 gives
    ''' characters 3 to 6. For stn "8", j1 = 3, giving characters 8 to 10 plus character 1.
    ''' </summary>
    Private Function GetCodeStr(ByVal p As String, ByVal stn As String) As String
        Dim j1 As Integer
        Dim s As String = ""
        Dim js As Integer
        js = CInt(stn)
        j1 = 0
        If (p.Length - js) > 4 Then
            s = Right(p, p.Length - js + 1)
            s = Left(s, 4)
        ElseIf (p.Length - js) < 4 Then
            j1 = p.Length - js + 1
            s = Right(p, j1)
            s = s & Left(p, 4 - j1)
        ElseIf (p.Length - js) = 4 Then
            s = Right(p, 4)
        End If
        Return s
    End Function
    ''' <summary>
    ''' Builds four characters. Each is the 1-based position of pKey(k) in Ini_Cipher plus the k-th
    ''' digit of pCode, reduced mod 60 once it passes 59, then used as an index into Ini_Cipher. For
    ''' example, position 58 plus digit 5 is 63, which gives index 3.
    ''' </summary>
    Private Function GetRID(ByVal pKey As String, ByVal pCode As String) As String
        Dim n As String = ""
        Dim j As String = ""
        Dim j1 As Integer
        Dim m As Integer
        j1 = InStr(Ini_Cipher, pKey(0))
        ' pCode must be all digits. The implicit conversion of a non-digit to Integer throws, and
        ' every caller catches that and fails.
        m = Left(pCode, 1)
        j1 = j1 + m
        If j1 > 59 Then
            j1 = j1 Mod 60
        End If
        n = Ini_Cipher(j1)
        j1 = InStr(Ini_Cipher, pKey(1))
        ' Right(pCode, 3) followed by Left(…, 1) picks the second digit; the same pattern with
        ' Right 2 picks the third.
        j = Right(pCode, 3) 'pCode的后3位
        m = Left(j, 1)
        j1 = j1 + m
        If j1 > 59 Then
            j1 = j1 Mod 60
        End If
        n = n & Ini_Cipher(j1)
        j1 = InStr(Ini_Cipher, pKey(2))
        j = Right(pCode, 2) 'pCode的后2位
        m = Left(j, 1)
        j1 = j1 + m
        If j1 > 59 Then
            j1 = j1 Mod 60
        End If
        n = n & Ini_Cipher(j1)
        j1 = InStr(Ini_Cipher, pKey(3))
        m = Right(pCode, 1)
        j1 = j1 + m
        If j1 > 59 Then
            j1 = j1 Mod 60
        End If
        n = n & Ini_Cipher(j1)
        GetRID = n
    End Function
    ''' <summary>
    ''' Recomputes the first registration segment, using the first of id's last four characters as
    ''' the start digit, with the key taken from the registration string. It matches only if the
    ''' recomputed segment equals R1 by ordinal comparison; any exception counts as a mismatch.
    ''' </summary>
    Private Function CheckOne(ByVal R1 As String, ByVal id As String, ByVal pKey As String) As Boolean

        Dim b As Boolean = False
        Dim v1 As String = Right(id, 4)
        Dim v2 As String = ""
        Dim key As String = ""
        Dim rid As String = ""
        Try
            key = pKey
            v2 = Left(v1, 1)
            v2 = GetCodeStr(id, v2)
            rid = GetRID(key, v2)
            If String.Compare(rid, R1) = 0 Then
                b = True
            Else
                b = False
            End If
            Return b
        Catch ex As Exception
            b = False
            Return b
        End Try
    End Function
    ''' <summary>
    ''' As CheckOne, but the start digit is the second of id's last four characters.
    ''' </summary>
    Private Function CheckTwo(ByVal R1 As String, ByVal id As String, ByVal pKey As String) As Boolean

        Dim b As Boolean = False
        Dim v1 As String = Right(id, 4)
        Dim v2 As String = ""
        Dim key As String = ""
        Dim rid As String = ""
        Try
            key = pKey
            v2 = Right(v1, 3)
            v2 = Left(v2, 1)
            v2 = GetCodeStr(id, v2)
            rid = GetRID(key, v2)
            If String.Compare(rid, R1) = 0 Then
                b = True
            Else
                b = False
            End If
            Return b
        Catch ex As Exception
            b = False
            Return b
        End Try
    End Function
    ''' <summary>
    ''' As CheckOne, but the start digit is the third of id's last four characters.
    ''' </summary>
    Private Function CheckThree(ByVal R1 As String, ByVal id As String, ByVal pKey As String) As Boolean

        Dim b As Boolean = False
        Dim v1 As String = Right(id, 4)
        Dim v2 As String = ""
        Dim key As String = ""
        Dim rid As String = ""
        Try
            key = pKey
            v2 = Right(v1, 2)
            v2 = Left(v2, 1)
            v2 = GetCodeStr(id, v2)
            rid = GetRID(key, v2)
            If String.Compare(rid, R1) = 0 Then
                b = True
            Else
                b = False
            End If
            Return b
        Catch ex As Exception
            b = False
            Return b
        End Try
    End Function
    ''' <summary>
    ''' As CheckOne, but the start digit is the last character of id.
    ''' </summary>
    Private Function CheckFour(ByVal R1 As String, ByVal id As String, ByVal pKey As String) As Boolean

        Dim b As Boolean = False
        Dim v1 As String = Right(id, 4)
        Dim v2 As String = ""
        Dim key As String = ""
        Dim rid As String = ""
        Try
            key = pKey
            v2 = Right(v1, 1)
            v2 = GetCodeStr(id, v2)
            rid = GetRID(key, v2)
            If String.Compare(rid, R1) = 0 Then
                b = True
            Else
                b = False
            End If
            Return b
        Catch ex As Exception
            b = False
            Return b
        End Try
    End Function
    ''' <summary>
    ''' Picks four random characters from Ini_Cipher as the key. Random.Next's upper bound is
    ''' exclusive, so only indices 0 to 58 are drawn.
    ''' </summary>
    Private Function GetKeyStr() As String
        Dim s As String = ""
        Dim r As Integer
        Dim rd As New Random()
        r = rd.Next(0, 59)
        s = Ini_Cipher(r)
        r = rd.Next(0, 59)
        s = s & Ini_Cipher(r)
        r = rd.Next(0, 59)
        s = s & Ini_Cipher(r)
        r = rd.Next(0, 59)
        s = s & Ini_Cipher(r)
        Return s
    End Function
    ''' <summary>
    ''' Produces "KEY-R1-R2-R3-R4". Each of p's last four characters, taken in order, must be a
    ''' digit that picks a four-character window of p through GetCodeStr, and that window is turned
    ''' into a segment by GetRID. Because the key is random, the same p gives a different string on
    ''' each call.
    ''' </summary>
    Public Function GetRegisterID(ByVal p As String) As String
        Dim Ini_Register_id As String = ""
        Dim pV As String = ""
        Dim v1 As String = ""
        ' A p shorter than four characters, or with non-digits at the end, makes a later step
        ' throw, so the result is "".
        pV = Right(p, 4)
        Try
            Dim key As String = GetKeyStr()
            Ini_Register_id = key
            v1 = Left(pV, 1)
            v1 = GetCodeStr(p, v1)
            Ini_Register_id = Ini_Register_id & "-" & GetRID(key, v1)
            v1 = Right(pV, 3)
            v1 = Left(v1, 1)
            v1 = GetCodeStr(p, v1)
            Ini_Register_id = Ini_Register_id & "-" & GetRID(key, v1)
            v1 = Right(pV, 2)
            v1 = Left(v1, 1)
            v1 = GetCodeStr(p, v1)
            Ini_Register_id = Ini_Register_id & "-" & GetRID(key, v1)
            v1 = Right(pV, 1)
            v1 = GetCodeStr(p, v1)
            Ini_Register_id = Ini_Register_id & "-" & GetRID(key, v1)
            Return Ini_Register_id
        Catch ex As Exception
            Ini_Register_id = ""
            Return Ini_Register_id
        End Try
    End Function
    ''' <summary>
    ''' Accepts a registration string for machine id only if it has exactly four "-" separators and
    ''' each of the four segments recomputes from id and the key carried in the first field. This is
    ''' why every string GetRegisterID makes for id will pass, whatever random key it used.
    ''' </summary>
    Public Function CheckRegisterID(ByVal p As String, ByVal id As String) As Boolean
        If FIni_FindCharNumber(p, "-") <> 4 Then
            Return False
        End If
        ' Each field is reached by repeating MIni_Right past one more "-", then cutting at the
        ' next "-" with MIni_Left. The fifth field, r4, is the remainder.
        Dim v As String = MIni_Left(p, "-")
        Dim r1 As String = MIni_Right(p, "-")
        r1 = MIni_Left(r1, "-")
        Dim r2 As String = MIni_Right(p, "-")
        r2 = MIni_Right(r2, "-")
        r2 = MIni_Left(r2, "-")
        Dim r3 As String = MIni_Right(p, "-")
        r3 = MIni_Right(r3, "-")
        r3 = MIni_Right(r3, "-")
        r3 = MIni_Left(r3, "-")
        Dim r4 As String = MIni_Right(p, "-")
        r4 = MIni_Right(r4, "-")
        r4 = MIni_Right(r4, "-")
        r4 = MIni_Right(r4, "-")
        ' The checks stop at the first segment that fails, so later segments are not computed.
        If CheckOne(r1, id, v) <> True Then
            Return False
        End If
        If CheckTwo(r2, id, v) <> True Then
            Return False
        End If
        If CheckThree(r3, id, v) <> True Then
            Return False
        End If
        If CheckFour(r4, id, v) <> True Then
            Return False
        End If
        Return True
    End Function
#End Region
#Region "MiviTor"
    ''' <summary>
    ''' 取 pS 中第一个 pB 之后、下一个 pE 之前的文字，找不到时返回 ""
    ''' </summary>
    Public Function StrDivision(ByVal pS As String, ByVal pB As String, ByVal pE As String) As String
        ' For example, ("a[x]b", "[", "]") returns "x". The search for pE starts after pB, so
        ' ("|a|b", "|", "|") returns "a".
        StrDivision = ""
        If pS = "" Then Exit Function
        Dim n As Integer = pS.IndexOf(pB)
        If n < 0 Then Exit Function
        n = n + pB.Length
        Dim m As Integer = pS.IndexOf(pE, n)
        If m < 0 Then Exit Function
        StrDivision = pS.Substring(n, m - n)
    End Function
    ''' <summary>
    ''' 按系统设置取舍：Ini_RoundFlg = 0 四舍五入（与其他 Flg 相同，0 为开启），否则舍去；保留 Ini_decimal 位小数
    ''' </summary>
    Public Function MIni_GetRoundFlg(ByVal p As Decimal) As Decimal
        ' With Ini_decimal = 1 and p = 2.35, rounding gives 2.4 and truncation gives 2.3.
        ' Truncation goes toward zero, so -2.35 gives -2.3.
        Try
            If Ini_RoundFlg = 0 Then Return Math.Round(p, Ini_decimal, MidpointRounding.AwayFromZero)
            Return Decimal.Truncate(p * CDec(10 ^ Ini_decimal)) / CDec(10 ^ Ini_decimal)
        Catch ex As Exception
            ' If Ini_decimal is out of the range Math.Round or Decimal allows, the value comes
            ' back unrounded.
            Return p
        End Try
    End Function
    ''' <summary>
    ''' 金额四舍五入，保留二位小数
    ''' </summary>
    Public Function MIni_GetDecimal(ByVal p As Decimal) As Decimal
        ' AwayFromZero makes 2.345 become 2.35, where the default banker's rounding would give
        ' 2.34.
        Return Math.Round(p, 2, MidpointRounding.AwayFromZero)
    End Function
    ''' <summary>
    ''' 是否为整数（不小于零；JHGL 的空数量按 0 检查）
    ''' </summary>
    Public Function MIni_CheckInteger(ByVal p As Object) As Boolean
        ' "3" and "3.0" pass, because the value equals its truncation; "-1", "2.5", "" and "abc"
        ' fail.
        Try
            If Not IsNumeric(p) Then Return False
            Dim d As Decimal = CDec(p)
            Return d >= 0 And d = Decimal.Truncate(d)
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' 饼图、柱图的颜色，0 到 10
    ''' </summary>
    Public Function MIni_GetColor(ByVal i As Integer) As Color
        ' The array is rebuilt on each call. Indices outside 0 to 10 fall back to Gray, the same
        ' colour as index 10.
        Dim c() As Color = {Color.Red, Color.Orange, Color.Yellow, Color.LimeGreen, Color.DeepSkyBlue, Color.Blue, _
            Color.BlueViolet, Color.Magenta, Color.Brown, Color.Olive, Color.Gray}
        If i < 0 Or i > 10 Then Return Color.Gray
        Return c(i)
    End Function
    ''' <summary>
    ''' 星期几，p 为 CStr(DayOfWeek)：0 星期日 … 6 星期六
    ''' </summary>
    Public Function MIni_GetWeekDays(ByVal p As String) As String
        Dim w() As String = {"星期日", "星期一", "星期二", "星期三", "星期四", "星期五", "星期六"}
        ' Non-numeric or out-of-range input returns "" instead of throwing.
        If Not IsNumeric(p) OrElse CInt(p) < 0 OrElse CInt(p) > 6 Then Return ""
        Return w(CInt(p))
    End Function
    ''' <summary>
    ''' 权限串第 n 位（从 0 起）为 "1" 时有权限
    ''' </summary>
    Public Function MIni_CheckRight(ByVal p As Object, ByVal n As Integer) As Boolean
        ' For example, "0101" with n = 1 is True, and n = 4 is False because it is past the end. p
        ' must not be Nothing, since ToString is called on it.
        Dim s As String = p.ToString
        If n < 0 Or n >= s.Length Then Return False
        Return s.Chars(n) = "1"
    End Function
    Public Function CheckSystem_Run(ByVal p As String) As Boolean
        CheckSystem_Run = False
        Dim myProcesses As System.Diagnostics.Process()
        ' GetProcessesByName matches the process name without an extension, so p is given like
        ' "open", not "open.exe".
        myProcesses = System.Diagnostics.Process.GetProcessesByName(p)
        If myProcesses.Length > 0 Then
            CheckSystem_Run = True
        End If
    End Function
    ''' <summary>
    ''' Reads SBID from the first VersionInfo row by ID and returns it trimmed. No row or DBNull
    ''' gives "", and a database error shows a message box and also returns "".
    ''' </summary>
    Public Function Ini_GetSBID() As String
        Ini_GetSBID = ""
        Dim ds As DataSet
        Dim tbNAME As String = "GOU"
        Try
            ds = FIni_DB_Select("select SBID  from VersionInfo order by ID", tbNAME)
            If ds.Tables(tbNAME).Rows.Count > 0 Then
                If Not IsDBNull(ds.Tables(tbNAME).Rows(0).Item(0)) Then
                    Ini_GetSBID = ds.Tables(tbNAME).Rows(0).Item(0).ToString.Trim()
                End If
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            MsgBox("数据库出错。", , "错误")
            Ini_GetSBID = ""
        End Try
    End Function
    ''' <summary>
    ''' 本系统的唯一 ID（由 Ini_SBID 得出）
    ''' </summary>
    Public Function Get_Ini_System_GoodID() As String
        ' Appending "" turns a Nothing Ini_SBID into "", which keeps PubGetGoodID from calling
        ' Length on Nothing.
        Return PubGetGoodID(Ini_SBID & "")
    End Function
    ''' <summary>
    ''' 加密狗检测：找到狗（Ini_GouSBID）、用 VersionInfo 的密码登录、读出的内容与 DogID、DogOrderID 相同时才为 True
    ''' </summary>
    Public Function FIni_CheckGouIni() As Boolean
        ' Stores the deciphered login password, dongle ID and order ID into module fields as a
        ' side effect, even when the check later fails.
        FIni_CheckGouIni = False
        Dim ds As DataSet
        Dim tbNAME As String = "GOU"
        Try
            ds = FIni_DB_Select("select [LoginPW],[DogID],[DogOrderID] from VersionInfo order by ID", tbNAME)
            If ds.Tables(tbNAME).Rows.Count = 0 Then Exit Function
            Ini_GouLoginPW = FIni_Cipher_out(ds.Tables(tbNAME).Rows(0).Item(0).ToString.Trim)
            Ini_GouID = ds.Tables(tbNAME).Rows(0).Item(1).ToString.Trim
            Ini_GouOrderID = ds.Tables(tbNAME).Rows(0).Item(2).ToString.Trim
            ds.Dispose()
            ' Requiring both IDs to be non-empty also guarantees buf below has at least one byte,
            ' so buf(0) exists.
            If Ini_GouID = "" Or Ini_GouOrderID = "" Then Exit Function
            If DogAPI.NTFindFirst(Ini_GouSBID) <> 0 Then Exit Function
            If DogAPI.NTLogin(Ini_GouLoginPW) <> 0 Then Exit Function
            Dim st As String = Ini_GouID & Ini_GouOrderID
            ' The buffer is sized to the default-code-page byte count of ID followed by order ID,
            ' and that many bytes are read from offset 0 of the dongle.
            Dim buf(Encoding.Default.GetByteCount(st) - 1) As Byte
            If DogAPI.NTRead(0, buf.Length, buf(0)) = 0 Then
                FIni_CheckGouIni = (Encoding.Default.GetString(buf) = st)
            End If
            ' Logout is reached only after a successful find and login; the earlier Exit Function
            ' lines leave without it.
            DogAPI.NTLogout()
        Catch ex As Exception
            FIni_CheckGouIni = False
        End Try
    End Function
    ''' <summary>
    ''' 询问服务器是否有新版本：发送 010|Ini_SBID|Ini_Version，回答 010|1 才为 True
    ''' </summary>
    Public Function Ini_CheckUpData() As Boolean
        ' RemoveChar strips trailing spaces and ChrW(0) from the reply before comparison. A
        ' network failure gives "", so it returns False.
        Dim st As String = RemoveChar(MIni_SocktSendStr("010|" & Ini_SBID & "|" & Ini_Version))
        Return st = "010|1"
    End Function
    ''' <summary>
    ''' 打印销售小票，与设置窗口的打印测试相同：Ini_Printer_Flg 0 用打印机驱动，其他用串口打印机
    ''' </summary>
    Public Function Ini_PrintXiaoPiao(ByVal pOrderID As String, ByVal pList As ArrayList, ByVal pAllCurrentPrice As Decimal, _
            ByVal pAllOriginalPrice As Decimal, ByVal pPreferential As Decimal, ByVal pAllQuantity As Integer, ByVal pPayment As String, _
            ByVal pChange As String, ByVal pVIPID As String, ByVal pVIPName As String, ByVal pVIPIntegral As String) As Boolean
        ' Gathers all receipt data into one Hashtable. "1" holds the line count, per-line keys end
        ' in _1 to _n, and totals are formatted with two decimals. Every printed copy is built
        ' from that same table.
        Ini_PrintXiaoPiao = False
        Try
            Dim h As New Hashtable
            h.Add("1", CStr(pList.Count))
            h.Add("[SalesMan]", Ini_UserName & "")                  '\\营业员
            h.Add("[SalesID]", Ini_UserCode & "")                   '\\营业号
            h.Add("[OrderID]", pOrderID & "")                       '\\小票号
            For i As Integer = 0 To pList.Count - 1
                ' Each pList item must be an Ini_Struct_PrintData, or the conversion throws and
                ' the function returns False.
                Dim d As Ini_Struct_PrintData = pList(i)
                Dim n As String = "_" & CStr(i + 1)
                h.Add("[GoodID]" & n, d.stGoodID & "")
                h.Add("[GoodName]" & n, d.stGoodName & "")
                h.Add("[GoodColor]" & n, d.stGoodColor & "")
                h.Add("[GoodSize]" & n, d.stGoodSize & "")
                h.Add("[OriginalPrice]" & n, d.stOriginalPrice & "")
                h.Add("[Discount]" & n, d.stDiscount & "")
                h.Add("[SalesQuantity]" & n, CStr(d.stSalesQuantity))
                h.Add("[CurrentPrice]" & n, d.stCurrentPrice & "")
            Next
            h.Add("[AllCurrentPrice]", pAllCurrentPrice.ToString("F2"))         '\\总现价
            h.Add("[AllOriginalPrice]", pAllOriginalPrice.ToString("F2"))       '\\总吊牌价
            h.Add("[AllPreferentialAmount]", pPreferential.ToString("F2"))      '\\总优惠金额
            h.Add("[AllSalesQuantity]", CStr(pAllQuantity))                     '\\总销售数量
            h.Add("[Payment]", pPayment & "")                                   '\\付款
            h.Add("[Change]", pChange & "")                                     '\\找钱
            h.Add("[VIPID]", pVIPID & "")                                       '\\会员号
            h.Add("[VIPName]", pVIPName & "")                                   '\\会员姓名
            h.Add("[VIPIntegral]", pVIPIntegral & "")                           '\\会员总积分
            Dim t As Integer
            ' At least one copy is printed even if Ini_Printer_Times is zero or negative. A new
            ' printer object is filled for each copy.
            For t = 1 To Math.Max(1, Ini_Printer_Times)
                If Ini_Printer_Flg = 0 Then     '高速并口
                    Dim stPrinter As New Class_MyPrinter
                    ' Hashtable enumeration order is not defined, so values reach the printer
                    ' object by key, in no fixed order.
                    For Each k As DictionaryEntry In h
                        stPrinter.addOtherData(k.Key, k.Value)
                    Next
                    stPrinter.printStart("", "")
                Else        'COM口
                    Dim stPrinter As New Class_COM_Printer
                    For Each k As DictionaryEntry In h
                        stPrinter.addOtherData(k.Key, k.Value)
                    Next
                    stPrinter.printStart("")
                End If
            Next
            Ini_PrintXiaoPiao = True
        Catch ex As Exception
            ' A failure in a later copy still returns False, even if earlier copies were already
            ' printed.
            Ini_PrintXiaoPiao = False
        End Try
    End Function
    ''' <summary>
    ''' 打开钱箱：MoneyBox.Flg 0 收银时打开；MBType 0 打印机钱箱（共用串口上的钱箱命令），1 外部程序 open.exe，2 不使用
    ''' </summary>
    Public Sub ComOpenMoneyBox()
        Try
            ' Only flag 0 opens the drawer. Type 2, or any other type, does nothing.
            If Ini_MoneyBox_Flg <> 0 Then Exit Sub
            If Ini_MoneyBox_MBType = 0 Then
                ' The drawer command goes out on the customer monitor's COM port settings and is
                ' sent only if that port opened. ComClose runs either way.
                If Module_COM.ComOpen(Ini_CustomerMonitor_Name, Ini_CustomerMonitor_BTL) Then Module_COM.Com_OpenMoneyBox()
                Module_COM.ComClose()
            ElseIf Ini_MoneyBox_MBType = 1 Then
                ' Launches open.exe from the program folder without waiting for it to finish. Any
                ' error in this Sub is swallowed, so the caller never sees a drawer failure.
                Shell(Application.StartupPath & "\open.exe", AppWinStyle.NormalFocus, False)
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region
End Module

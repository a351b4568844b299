''' <summary>
''' Prints receipts on a serial-port printer by filling a text template with values from a key/value
''' table. The constructor seeds sample values and loads the port name, baud rate and default
''' template from the first database row. Callers can override values with addOtherData before
''' calling printStart. printStart opens the port and reads the template line by line, turning each
''' &lt;H&gt; segment into text placed at a column. It repeats a block of collected detail columns
''' once per row, writes each finished line, then closes the port. myHashList carries data between
''' these steps: the template values, the detail row count under key "1" and a running vertical
''' position under key "y".
''' </summary>
Public Class Class_COM_Printer
    Inherits System.Windows.Forms.Form

    Private stPrinterName As String = ""  '打印机名称
    Private stTemplate As String = ""     '模板文件名
    Private stOldTemplate As String = ""  '默认模板文件名
    Private stComName As String = ""    '串口名称
    ''' <summary>
    ''' Baud rate text from the database; ComOpen converts it with CInt, so an empty or non-numeric
    ''' value makes opening fail.
    ''' </summary>
    Private stComBTL As String = ""     '比特率
    ''' <summary>
    ''' Opened at the start of each printStart job and closed at its end.
    ''' </summary>
    Private MyCom As New System.IO.Ports.SerialPort
    ''' <summary>
    ''' Maps template placeholders such as "[GoodName]" to text. Detail values use keys with a
    ''' 1-based row suffix such as "[GoodName]_1". Key "1" holds the detail row count, and key "y"
    ''' is overwritten during printing with a running vertical position.
    ''' </summary>
    Private myHashList As New System.Collections.Hashtable()  '替换数字 

    ''' <summary>
    ''' Inserts a value or replaces an existing one, so callers can overwrite the sample values set
    ''' in New with real data.
    ''' </summary>
    Public Sub addOtherData(ByVal key As String, ByVal value As String)
        If myHashList.Item(key) Is Nothing Then
            myHashList.Add(key, value)
        Else
            myHashList.Item(key) = value
        End If
    End Sub

    ''' <summary>
    ''' Sets 8 data bits, no parity, one stop bit and the system default code page, then opens the
    ''' port. Any exception yields False instead of propagating, including CInt failing on an empty
    ''' or non-numeric baud string or the port being unavailable.
    ''' </summary>
    Private Function ComOpen(ByVal name As String, ByVal btl As String) As Boolean
        ComOpen = False
        Try
            With Me.MyCom
                .PortName = name
                .BaudRate = CInt(btl)
                .Parity = IO.Ports.Parity.None
                .DataBits = 8
                .StopBits = IO.Ports.StopBits.One
                .Encoding = System.Text.Encoding.Default
                .Open()
            End With
            ComOpen = True
        Catch ex As Exception
            ComOpen = False
        End Try
    End Function

    Private Sub ComClose()
        Me.MyCom.Close()
    End Sub

    ''' <summary>
    ''' Writes the text followed by the port's NewLine, then sends the three-byte escape sequence
    ''' below after every line; only the first three elements of the four-element array are sent.
    ''' </summary>
    Private Sub ComWrite(ByVal p As String)
        Me.MyCom.WriteLine(p)
        Dim buf(3) As Byte
        buf(0) = CByte(&H1B) '/27d
        buf(1) = CByte(&H4A)
        buf(2) = CByte(&H1)
        Me.MyCom.Write(buf, 0, 3)
    End Sub

    ''' <summary>
    ''' Same as ComWrite but without the trailing byte sequence.
    ''' </summary>
    Private Sub ComWriteNo(ByVal p As String)
        Me.MyCom.WriteLine(p)
    End Sub

    ''' <summary>
    ''' Sends only the three-byte sequence that ComWrite appends after each line.
    ''' </summary>
    Private Sub ComCtr()
        Dim buf(3) As Byte
        buf(0) = CByte(&H1B) '/27d
        buf(1) = CByte(&H4A)
        buf(2) = CByte(&H1)
        Me.MyCom.Write(buf, 0, 3)
    End Sub

    ''' <summary>
    ''' Sends a two-byte escape sequence; the array has room for three bytes but only two are
    ''' written.
    ''' </summary>
    Private Sub ComCut()
        Dim buf(2) As Byte
        buf(0) = CByte(&H1B) '/27d
        buf(1) = CByte(&H69)
        Me.MyCom.Write(buf, 0, 2)
    End Sub

    ''' <summary>
    ''' Seeds placeholder values so a template can print before a caller supplies real data; these
    ''' keys must match the bracketed names used in templates.
    ''' </summary>
    Public Sub New()
        With myHashList
            .Add("[SalesMan]", "张三")
            .Add("[SalesID]", "123456")
            .Add("[OrderID]", "654321")
            .Add("[GoodID]", "1234567890123")
            .Add("[GoodName]", "大衣")
            .Add("[GoodColor]", "红色")
            .Add("[GoodSize]", "LM")
            .Add("[OriginalPrice]", "1000.00")
            .Add("[Discount]", "0.89")
            .Add("[SalesQuantity]", "1")
            .Add("[CurrentPrice]", "890")
            .Add("[AllCurrentPrice]", "890")
            .Add("[AllOriginalPrice]", "1000.00")
            .Add("[AllPreferentialAmount]", "110")
            .Add("[AllSalesQuantity]", "1")
            .Add("[Payment]", "1000")
            .Add("[Change]", "110")
            .Add("[VIPID]", "李四")
            .Add("[VIPName]", "123456789")
            .Add("[VIPIntegral]", "1233")
        End With

        '配置文件信息
        Dim MySqlDataSet As DataSet
        Dim MySQLDBNAME As String = "SYXX"
        Dim MYSQL As String
        Dim MyString As String = ""
        Try
            ' Only the first row by id is used; its three columns map by position to port name,
            ' default template and baud rate.
            MYSQL = "select [ComName],[Template],[BaudRate]" & _
                    " from XPPrinter order by id"

            MySqlDataSet = FIni_DB_Select(MYSQL, MySQLDBNAME)
            ' With no rows the message is shown and New returns with all three settings still
            ' empty.
            If MySqlDataSet.Tables(MySQLDBNAME).Rows.Count <= 0 Then
                Call myMsgBoxInfo(0, 0, "系统里没有小票打印机的配置信息，请先设置打印机信息。")
                Exit Sub
            Else
                If IsDBNull(MySqlDataSet.Tables(MySQLDBNAME).Rows(0).Item(0).ToString.Trim) = True Then
                    Me.stComName = ""
                Else
                    Me.stComName = MySqlDataSet.Tables(MySQLDBNAME).Rows(0).Item(0).ToString.Trim
                End If
                If IsDBNull(MySqlDataSet.Tables(MySQLDBNAME).Rows(0).Item(1).ToString.Trim) = True Then
                    Me.stOldTemplate = ""
                Else
                    Me.stOldTemplate = MySqlDataSet.Tables(MySQLDBNAME).Rows(0).Item(1).ToString.Trim
                End If
                If IsDBNull(MySqlDataSet.Tables(MySQLDBNAME).Rows(0).Item(2).ToString.Trim) = True Then
                    Me.stComBTL = ""
                Else
                    Me.stComBTL = MySqlDataSet.Tables(MySQLDBNAME).Rows(0).Item(2).ToString.Trim
                End If

            End If
            MySqlDataSet.Clear()
            MySqlDataSet.Dispose()
        Catch ex As Exception
            ' Any failure here, for example inside FIni_DB_Select, is reported and leaves the
            ' settings as they were.
            Call myMsgBoxError(0, 0, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
        End Try
    End Sub


    ''' <summary>
    ''' Places p at column Round(s / 6). stS is cut or padded with spaces to that many columns,
    ''' counting multi-byte characters as two, and then p is appended. For example, stS "Qty" with s
    ''' = 60 gives "Qty" plus seven spaces, then p. With s = 0 the loop does not run, stS is dropped
    ''' and p alone is returned. Math.Round rounds halves to even, so s = 15 gives 2 columns.
    ''' </summary>
    Private Function GetTextPos(ByVal stS As String, ByVal p As String, ByVal s As Single) As String
        'stS    原始行文字       p 带格式的每列开头字符（<T|><C|>)
        Dim MyLen As Integer = Math.Round(s / 6, 0)  '小票截取指定的长度 (6.0/300)
        Dim I As Integer

        GetTextPos = ""
        Dim myStrLen As Integer = stS.Length '文字个数
        Dim newS As String = ""

        If myStrLen = 0 Then
            For I = 0 To MyLen - 1
                newS = newS & " "
            Next
            newS = newS & p
            GetTextPos = newS
        Else
            I = 0
            While MyLen > 0
                If I > myStrLen - 1 Then
                    newS = newS & " "
                    MyLen = MyLen - 1
                Else
                    newS = newS & stS.Chars(I)
                    ' Characters of more than one byte in the system code page (GBK, UTF-8) use
                    ' two columns. One at the edge can overrun by one column.
                    If System.Text.Encoding.Default.GetByteCount(stS.Chars(I).ToString) > 1 Then
                        MyLen = MyLen - 2
                    Else
                        MyLen = MyLen - 1
                    End If
                End If
                I = I + 1
            End While
            newS = newS & p
            GetTextPos = newS
        End If

    End Function

    ''' <summary>
    ''' p names a file under the Template folder without its extension; an empty p falls back to the
    ''' default template read from the database.
    ''' </summary>
    Public Sub printStart(ByVal p As String)
        '打印
        If p <> "" Then
            If System.IO.File.Exists(Application.StartupPath & "\Template\" & p & ".template") = False Then
                Call myMsgBoxInfo(0, 0, "打开小票模板(" & p & ")错误，请重新选择模板。")
                Exit Sub
            Else
                Me.stTemplate = p
            End If
        Else
            Me.stTemplate = Me.stOldTemplate
            If System.IO.File.Exists(Application.StartupPath & "\Template\" & Me.stTemplate & ".template") = False Then
                Call myMsgBoxInfo(0, 0, "打开小票默认模板错误，请重新选择模板。")
                Exit Sub
            End If
        End If

        Try
            ' If the port cannot be opened, nothing is printed and the template is never read.
            If ComOpen(Me.stComName, Me.stComBTL) = False Then
                Call myMsgBoxError(0, 0, "打印出错，请重试。请检查打印机是否连接正常?")
                Call ComClose()
                Exit Sub
            End If

            Dim tFileStreamReader As System.IO.StreamReader = Nothing

            Dim myFIleStr As String = Nothing

            '解析每行数据，绘制字符串
            Dim myXpos As Double = 0
            Dim myYPos As Double = 0
            Dim myTitle As Integer = 0  '0 标题 1表示明细标题 2 表示明细内容 

            ' Holds the detail column segments collected while myTitle is 1; they are replayed for
            ' each detail row and cleared afterwards.
            Dim myArrayList As New System.Collections.ArrayList() '创建一个可索引的集合。
            Dim myFont As New System.Drawing.Font("宋体", 9, System.Drawing.FontStyle.Regular)
            Dim myMemoPrint As String = ""

            Try
                Dim tFileInfo As System.IO.FileInfo = Nothing
                Dim tFileStream As System.IO.FileStream = Nothing
                tFileInfo = New System.IO.FileInfo(Application.StartupPath & "\Template\" & Me.stTemplate & ".template")
                tFileStreamReader = tFileInfo.OpenText()
                ' The first template line is discarded; rendering starts from the second.
                myFIleStr = tFileStreamReader.ReadLine
                myFIleStr = tFileStreamReader.ReadLine  '取第二行
                '处理第一行
                Dim mystr As String = ""
                Dim mystrH As String = ""
                Dim mystrH_H As String = ""
                Dim myRKey As String = ""
                Dim myRKeyNo As String = ""
                Dim myRValue As String = ""

                Dim myTemp As Integer = 0
                Dim myFontSize As Integer = 0
                Dim myMB As String = ""
                Dim myTempINT As Integer = 0
                Dim myW As String = ""
                Dim myPrintLineNo As Integer = 0  '打印行的行号
                Dim I As Integer = 0
                Dim myStrHead As String = ""

                Dim myCOMP_ID As String = ""  '同一列的规格一样，不用换行

                '每行
                While myFIleStr Is Nothing = False

                    myMemoPrint = ""
                    ' Only the text inside <START>...</START> is used; a line where StrDivision
                    ' yields nothing ends rendering, even if more lines follow.
                    mystr = StrDivision(myFIleStr, "<START>", "</START>")
                    If mystr = "" Then Exit While
                    '每行的最大宽度
                    myW = MIni_Right(mystr, "|")
                    myW = MIni_Right(myW, "|")
                    myW = MIni_Right(myW, "|")
                    myW = MIni_Left(myW, "<")

                    ' After the first line, extra vertical space is added when the width grows by
                    ' more than 20. For example, previous width 40 and current 100 give (100 - 40)
                    ' \ 20 = 3, so the loop adds 2 twice. myYPos then grows by 4 before the usual
                    ' +2 at the end of the line.
                    If myYPos <> 0 Then
                        myFontSize = (CInt(myW) - myTemp) \ 20  '相差空格数  1个中文等于2个英文,1个中文和1个英文算一行
                        If myFontSize > 1 Then
                            For I = 0 To myFontSize - 2
                                myYPos = myYPos + 2
                            Next
                        End If
                    End If
                    myTemp = CInt(myW)
                    ' Each pass handles one <H>...</H> segment and then cuts it off the front of
                    ' mystr.
                    Do Until False
                        mystrH = StrDivision(mystr, "<H>", "</H>")
                        If mystrH = "" Then Exit Do
                        '取具体的单个描述<T|材料|0.11><C|S|[Goods_Memo]|2.11><T|材料2|0.11>
                        If myTitle = 0 Or mystrH.Chars(0) = "C" Then
                            If InStr(mystrH, "[", CompareMethod.Binary) > 0 And mystrH.Chars(0) = "S" Then
                                mystrH_H = StrDivision(mystrH, "[", "]")        '带[]的值  例如[A]
                                myRKey = "[" & mystrH_H & "]"
                                myRValue = myHashList.Item(myRKey).ToString.Trim()       '返回的值
                                mystrH = Replace(mystrH, myRKey, myRValue)
                                '最后提取出带格式开头<S|0.2|1>
                                myMB = StrDivision(mystrH, "S|", "|")
                            ElseIf mystrH.Chars(0) = "D" Then
                                mystrH_H = StrDivision(mystrH, "D|", "|")
                                myRKey = mystrH_H
                                myRValue = Now.ToString(mystrH_H)       '返回的值
                                mystrH = Replace(mystrH, myRKey, myRValue)
                                '最后提取出带格式开头<D|20|3>
                                myMB = StrDivision(mystrH, "D|", "|")
                            ElseIf mystrH.Chars(0) = "T" Then
                                myMB = StrDivision(mystrH, "T|", "|")
                            Else
                                ' A C segment that arrives after columns were collected starts the
                                ' detail rows and is kept as the separator printed after them.
                                If myArrayList.Count > 0 Then
                                    myTitle = 2  '明细数据开始了
                                    myStrHead = mystrH
                                End If
                                myMB = StrDivision(mystrH, "C|", "|")
                                ' Text containing the long dash run is replaced with 30 ASCII
                                ' hyphens.
                                If InStr(myMB, "——————————", CompareMethod.Binary) > 0 Then
                                    myMB = "------------------------------"
                                End If
                            End If
                        End If
                        ' Header text and the first C segment are placed on the current line. The
                        ' first C segment also switches to collecting columns and records the
                        ' detail start position under "y".
                        If myTitle = 0 Or (mystrH.Chars(0) = "C" And myArrayList.Count = 0) Then '标题打印
                            '一个字符算一半的宽度，一个中文字符为两个字符的宽度，因此用宽度除以2作为每行截取的字符数
                            If mystrH.Chars(0) = "C" AndAlso myArrayList.Count = 0 Then
                                myTitle = 1  '明细标题开始了
                                myHashList.Item("y") = myYPos + 2
                            End If
                            '取[]内的值

                            myW = MIni_Right(mystrH, "|")
                            myW = MIni_Right(myW, "|")
                            myW = MIni_Left(myW, "|")
                            myXpos = CDbl(myW)  '打印机比例
                            myMemoPrint = GetTextPos(myMemoPrint, myMB, myXpos)

                        ElseIf myTitle = 1 Then '明细标题
                            ' While collecting, segments are stored unrendered and only printed
                            ' once the detail block ends.
                            myArrayList.Add(mystrH)
                        Else
                            '打印行数
                            myTempINT = CInt(myHashList.Item("1"))
                            '打印明细
                            For myPrintLineNo = 0 To myTempINT - 1
                                myMemoPrint = ""
                                '打印每条行
                                For J As Integer = 0 To myArrayList.Count - 1
                                    mystrH = myArrayList.Item(J).ToString.Trim
                                    '取[]内的值
                                    myW = MIni_Right(mystrH, "|")
                                    myW = MIni_Right(myW, "|")
                                    myW = MIni_Left(myW, "|")
                                    myXpos = CDbl(myW)  '打印机比例
                                    ' The value after the third '|' groups columns. Consecutive
                                    ' columns with the same value share a line, and a change moves
                                    ' myYPos down by 2.
                                    myW = MIni_Right(mystrH, "|")
                                    myW = MIni_Right(myW, "|")
                                    myW = MIni_Right(myW, "|")
                                    If J = 0 Then '第一行
                                        myYPos = CDbl(myHashList.Item("y"))
                                        myCOMP_ID = myW
                                    Else
                                        '如果不同，定格起始行     20110317
                                        If myCOMP_ID <> myW Then
                                            myYPos = myYPos + 2
                                            myCOMP_ID = myW
                                        End If
                                    End If
                                    If InStr(mystrH, "[", CompareMethod.Binary) > 0 And mystrH.Chars(0) = "S" Then
                                        mystrH_H = StrDivision(mystrH, "[", "]")        '带[]的值  例如[A]
                                        myRKey = "[" & mystrH_H & "]"
                                        ' Because + binds tighter than &, the row number is
                                        ' computed first and is 1-based: row 0 looks up
                                        ' "[GoodName]_1".
                                        myRKeyNo = myRKey & "_" & myPrintLineNo + 1  '[cursor]_[GoodsIndex]
                                        myRValue = myHashList.Item(myRKeyNo).ToString.Trim      '返回的值
                                        mystrH = Replace(mystrH, myRKey, myRValue)
                                        '最后提取出带格式开头<S|0.2|1>
                                        myMB = StrDivision(mystrH, "S|", "|")
                                    ElseIf mystrH.Chars(0) = "D" Then
                                        mystrH_H = StrDivision(mystrH, "D|", "|")
                                        myRKey = mystrH_H
                                        myRValue = Now.ToString(mystrH_H)       '返回的值
                                        mystrH = Replace(mystrH, myRKey, myRValue)
                                        '最后提取出带格式开头<D|20|3>
                                        myMB = StrDivision(mystrH, "D|", "|")
                                    ElseIf mystrH.Chars(0) = "T" Then
                                        myMB = StrDivision(mystrH, "T|", "|")
                                    Else
                                        myMB = StrDivision(mystrH, "C|", "|")
                                        If InStr(myMB, "——————————", CompareMethod.Binary) > 0 Then
                                            myMB = "------------------------------"
                                        End If
                                    End If
                                    ' If the text built so far already reaches past this column's
                                    ' start, it is printed first. For example, 12 characters with
                                    ' myXpos 60 (column 10) flush the line, and this column starts
                                    ' a new one.
                                    If myMemoPrint.Length > myXpos / 6 Then
                                        '打印出来
                                        Call ComWrite(myMemoPrint)
                                        myMemoPrint = ""
                                    End If
                                    myMemoPrint = GetTextPos(myMemoPrint, myMB, myXpos)

                                    myHashList.Item("y") = myYPos
                                Next
                                ' After each row the position advances and is saved, so the next
                                ' row's first column reads it back from "y".
                                myYPos = myYPos + 2
                                myHashList.Item("y") = myYPos
                                '打印明细
                                Call ComWrite(myMemoPrint)
                            Next


                            ' After all rows, the stored C segment is printed alone at its x
                            ' position. The state then returns to header mode, so later segments
                            ' and any further detail block are handled the same way.
                            myMB = StrDivision(myStrHead, "C|", "|")
                            If InStr(myMB, "——————————", CompareMethod.Binary) > 0 Then
                                myMB = "------------------------------"
                            End If
                            '取[]内的值
                            myW = MIni_Right(myStrHead, "|")
                            myW = MIni_Right(myW, "|")
                            myW = MIni_Left(myW, "|")
                            myXpos = CDbl(myW)  '打印机比例
                            myMemoPrint = GetTextPos("", myMB, myXpos)
                            Call ComWrite(myMemoPrint)
                            myMemoPrint = ""
                            myTitle = 0
                            myArrayList.Clear()
                        End If
                        ' InStr is 1-based, so adding 3 gives the position of the last character
                        ' of "</H>", and Right keeps what follows. For "<H>ab</H><H>cd</H>" (18
                        ' characters), InStr gives 6, the cut point is 9, and "<H>cd</H>" remains.
                        myTempINT = InStr(mystr, "</H>", CompareMethod.Binary) + 3
                        If myTempINT >= mystr.Length Then Exit Do
                        mystr = Microsoft.VisualBasic.Right(mystr, mystr.Length - myTempINT)
                    Loop
                    ' Text still pending at the end of a template line is written; blank pending
                    ' text is skipped.
                    myYPos = myYPos + 2
                    If myMemoPrint.Trim <> "" Then
                        Call ComWrite(myMemoPrint)
                    End If
                    myFIleStr = tFileStreamReader.ReadLine
                End While

                ' Six blank lines feed the paper past the last printed text.
                Call ComWrite("")
                Call ComWrite("")
                Call ComWrite("")
                Call ComWrite("")
                Call ComWrite("")
                Call ComWrite("")
                tFileStreamReader.Close()
            Catch ex As Exception
                Call myMsgBoxInfo(0, 0, "小票模板(" & Me.stTemplate & ".template)读取错误，请重新设置模板。")
            Finally
                ' Also closes the reader on the error path; a second Close after the normal path
                ' has no effect.
                If tFileStreamReader IsNot Nothing Then tFileStreamReader.Close()
            End Try
            Call ComClose()
            Call ComOpenMoneyBox()
        Catch ex As Exception
            Call myMsgBoxError(0, 0, "打印出错，请重试。请检查打印机是否连接正常？")
        End Try
    End Sub

End Class

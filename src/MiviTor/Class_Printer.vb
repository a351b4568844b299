' Prints sales receipts from text templates, and prints a printer test slip, through
' System.Drawing.Printing. Class_MyPrinter reads the configured printer and default template from
' the first XPPrinter row. It takes values through addOtherData, and printStart then runs a
' PrintDocument whose PrintPage handler parses the template and draws it one character at a time.
' Placeholder values, the row count under key "1" and the running Y under key "y" share one
' Hashtable. Class_Printer_Test reads the same configuration, prints a fixed test text or a blank
' page, and reports the outcome when printing ends.
Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Collections
Imports System.Data
Imports System.IO
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.Information
''' <summary>
''' Call order is: construct, call addOtherData for each real value, then call printStart.
''' </summary>
Public Class Class_MyPrinter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Comes from the first XPPrinter row and is replaced by any non-empty printer name passed to
    ''' printStart.
    ''' </summary>
    Private stPrinterName As String = ""
    ''' <summary>
    ''' The template name in effect for the current print job; pd_PrintPage builds the file path
    ''' from it.
    ''' </summary>
    Private stTemplate As String = ""
    ''' <summary>
    ''' The configured default template, used when printStart is given an empty template name.
    ''' </summary>
    Private stOldTemplate As String = ""

    ''' <summary>
    ''' Keys are bracketed tags such as "[GoodName]" for single values, "[Field]_n" for row n of a
    ''' repeating block, "1" for the row count and "y" for the Y where block rows start.
    ''' </summary>
    Dim myHashList As Hashtable = New Hashtable

    Public Sub New()
        Dim sql As String
        Dim fds As DataSet
        Const TABLE_NAME As String = "SYXX"
        Dim DataName As String = ""

        ' Sample values fill every single-value tag, so a template prints even before real data
        ' arrives; addOtherData overwrites them key by key.
        myHashList.Add("[SalesMan]", "张三")
        myHashList.Add("[SalesID]", "123456")
        myHashList.Add("[OrderID]", "654321")
        myHashList.Add("[GoodID]", "1234567890123")
        myHashList.Add("[GoodName]", "大衣")
        myHashList.Add("[GoodColor]", "红色")
        myHashList.Add("[GoodSize]", "LM")
        myHashList.Add("[OriginalPrice]", "1000.00")
        myHashList.Add("[Discount]", "0.89")
        myHashList.Add("[SalesQuantity]", "1")
        myHashList.Add("[CurrentPrice]", "890")
        myHashList.Add("[AllCurrentPrice]", "890")
        myHashList.Add("[AllOriginalPrice]", "1000.00")
        myHashList.Add("[AllPreferentialAmount]", "110")
        myHashList.Add("[AllSalesQuantity]", "1")
        myHashList.Add("[Payment]", "1000")
        myHashList.Add("[Change]", "110")
        myHashList.Add("[VIPID]", "李四")
        myHashList.Add("[VIPName]", "123456789")
        myHashList.Add("[VIPIntegral]", "1233")


        Try
            sql = "select [PrinterName],[Template] from XPPrinter order by id"
            fds = Module_Ini.FIni_DB_Select(sql, TABLE_NAME)
            ' With no rows, both names stay empty, so printStart then needs a printer name passed
            ' in.
            If fds.Tables(TABLE_NAME).Rows.Count <= 0 Then
                Module_Ini.myMsgBoxInfo(0, 0, "系统里没有小票打印机的配置信息，请先设置打印机信息。")
                Exit Sub
            End If

            If IsDBNull(fds.Tables(TABLE_NAME).Rows(0)(0).ToString.Trim) Then
                stPrinterName = ""
            Else
                stPrinterName = fds.Tables(TABLE_NAME).Rows(0)(0).ToString.Trim
            End If
            If IsDBNull(fds.Tables(TABLE_NAME).Rows(0)(1).ToString.Trim) Then
                stOldTemplate = ""
            Else
                stOldTemplate = fds.Tables(TABLE_NAME).Rows(0)(1).ToString.Trim
            End If
            ' The DataSet is cleared and disposed only when reading succeeds; an exception skips
            ' these lines.
            fds.Clear()
            fds.Dispose()
        Catch ex As Exception
            Module_Ini.myMsgBoxError(0, 0, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
        End Try

    End Sub


    ''' <summary>
    ''' p is a template name without folder or extension, and pPName a printer name; either may be
    ''' empty to use the configured value.
    ''' </summary>
    Sub printStart(ByVal p As String, ByVal pPName As String)
        If p <> "" Then
            ' Templates live in StartupPath\Template\<name>.template, so p = "A" needs the file
            ' Template\A.template.
            If Not File.Exists(Application.StartupPath & "\Template\" & p & ".template") Then
                Module_Ini.myMsgBoxInfo(0, 0, "打开小票模板(" & p & ")错误，请重新选择模板。")
                Exit Sub
            Else
                stTemplate = p
            End If
        Else
            stTemplate = stOldTemplate
            If Not File.Exists(Application.StartupPath & "\Template\" & stTemplate & ".template") Then
                Module_Ini.myMsgBoxInfo(0, 0, "打开小票默认模板错误，请重新选择模板。")
                Exit Sub
            End If
        End If

        ' A non-empty pPName replaces the stored printer for this and later calls.
        If pPName <> "" Then
            stPrinterName = pPName
        Else
            If stPrinterName = "" Then
                Module_Ini.myMsgBoxInfo(0, 0, "连接打印机错误，请选择打印机。")
                Exit Sub
            End If
        End If


        Try
            Dim pd As PrintDocument        '声明pd为一个PrintDocument对象实体
            pd = New PrintDocument()
            ' StandardPrintController prints without the status dialog that a PrintDocument shows
            ' by default; the handlers below show their own progress form instead.
            Dim spc As PrintController = New StandardPrintController()
            pd.PrintController = spc
            pd.DocumentName = "小票打印"    ' 所以一个打印操作也就是一个PrintDocument对象
            pd.PrinterSettings.PrinterName = stPrinterName
            ' Print() raises BeginPrint, then PrintPage, then EndPrint, all on this thread before
            ' it returns.
            AddHandler pd.PrintPage, AddressOf pd_PrintPage
            AddHandler pd.BeginPrint, AddressOf pd_BeginPrint
            AddHandler pd.EndPrint, AddressOf pd_EndPrint
            pd.Print()
            pd.Dispose()
        Catch ex As Exception
            Module_Ini.myMsgBoxError(0, 0, "打印出错，请重试。请检查打印机是否连接正常？")
        End Try

    End Sub

    ''' <summary>
    ''' Removes the progress form opened in pd_BeginPrint once the job has ended.
    ''' </summary>
    Private Sub pd_EndPrint(ByVal sender As Object, ByVal e As PrintEventArgs)
        Module_Ini.FIni_MiniFormClear()
    End Sub

    Private Sub pd_BeginPrint(ByVal sender As Object, ByVal ev As PrintEventArgs)
        ' Centres a 431 by 130 box on the primary screen; for a 1920 by 1080 screen that gives x =
        ' 744.5 and y = 475.
        Dim x As Single = (Screen.PrimaryScreen.Bounds.Width - 431) / 2  '得到屏幕的宽，对于普通窗口应改为可用工作区
        Dim y As Single = (Screen.PrimaryScreen.Bounds.Height - 130) / 2  '得到屏幕的高，对于普通窗口应改为可用工作区
        Module_Ini.FIni_MiniForm("Printer_ProcessShow", x, y, 0, 0, 1)
    End Sub

    ''' <summary>
    ''' Adds the key or overwrites it. For a two-row block, a caller sets "1" to "2" and supplies
    ''' "[GoodName]_1" and "[GoodName]_2" alongside the single-value tags.
    ''' </summary>
    Public Sub addOtherData(ByVal key As String, ByVal value As String)
        If Not myHashList.ContainsKey(key) Then
            myHashList.Add(key, value)
        Else
            myHashList(key) = value
        End If
    End Sub

    ''' <summary>
    ''' Reads the template, fills in placeholders and draws every line on one page. Y moves down by
    ''' one font height per template line, plus extra lines for gaps in the template's own vertical
    ''' positions.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim line As String = Nothing
        Dim X As Double = 0
        Dim Y As Double = 0
        Dim i, j As Integer

        ' Every vertical step on the page is GetHeight of this font, so changing its size changes
        ' the line spacing everywhere.
        Dim PrintFont As Font = New Font("宋体", 9, FontStyle.Regular)

        Dim stArry_List As ArrayList = New ArrayList   '声明数组列表

        ' Flg is 0 for ordinary drawing and 1 while segments are buffered after an opening C
        ' segment. It is 2 once the closing C segment arrives and the buffered rows are printed.
        Dim Flg As Integer = 0
        Dim MyChar As Char

        Dim MyStream As StreamReader = Nothing
        Try
            Dim MyFileInfo As FileInfo = New FileInfo(Application.StartupPath & "\Template\" & stTemplate & ".template")
            MyStream = MyFileInfo.OpenText()

            ' The first template line is read and dropped; parsing starts at the second line.
            line = MyStream.ReadLine
            line = MyStream.ReadLine

            Dim string_first As String = ""
            Dim string_Top As Integer = 0
            Dim string_flg As String = ""
            Dim string_key As String = ""
            Dim string_value As String = ""
            Dim LinesKey As String = ""
            Dim string_Print As String = ""
            Dim LinesPos As Integer = 0
            Dim LinesPos0 As Integer = 0
            Dim LinesF As String = ""
            Dim LinesF0 As String = ""
            Dim LinesS As String = ""
            Dim strPageSize As Integer = 0
            While Not line Is Nothing '一行一行读取文本直到文本的未尾
                ' Only the text marked by <START> and </START> is used, and the first line that
                ' yields none ends the template.
                string_first = strDivision(line, "<START>", "</START>")
                If string_first = "" Then
                    Exit While
                End If
                ' Three MIni_Right calls and one MIni_Left call pick the field holding this line's
                ' vertical position in template units.
                string_flg = MIni_Right(string_first, "|")
                string_flg = MIni_Right(string_flg, "|")
                string_flg = MIni_Right(string_flg, "|")
                string_flg = MIni_Left(string_flg, "<")
                ' Skipped for the first line, while Y is still 0. Example: previous position 40
                ' and current 100 give (100 - 40) \ 20 = 3. The loop adds 2 heights, and the
                ' height added after the line makes 3.
                If Y <> 0 Then
                    strPageSize = CType(string_flg, Integer)
                    strPageSize = (strPageSize - LinesPos0) \ 20
                    If strPageSize > 1 Then
                        For LinesPos = 0 To strPageSize - 2
                            Y = Y + PrintFont.GetHeight(ev.Graphics)
                        Next
                    End If
                End If
                LinesPos0 = CType(string_flg, Integer)


                ' Each pass handles one <H>...</H> segment and then cuts it off string_first,
                ' until none remain.
                While 1 = 1
                    string_value = strDivision(string_first, "<H>", "</H>")
                    If string_value = "" Then
                        Exit While
                    End If
                    ' The first letter sets the kind: S holds a [tag] placeholder, D a date
                    ' format, T fixed text and C a block marker. Once a block is open, only C
                    ' segments are handled here.
                    If Flg = 0 Or string_value.Chars(0) = "C" Then
                        If InStr(string_value, "[") > 0 And string_value.Chars(0) = "S" Then
                            string_flg = strDivision(string_value, "[", "]")
                            LinesF = "[" & string_flg & "]"
                            ' A tag missing from myHashList makes ToString throw, which ends the
                            ' page in the Catch below with the template-error message.
                            LinesS = myHashList(LinesF).ToString.Trim
                            string_value = Replace(string_value, LinesF, LinesS)
                            string_key = strDivision(string_value, "S|", "|")
                        ElseIf string_value.Chars(0) = "D" Then
                            ' The format text after "D|" is replaced by the current time in that
                            ' format; "yyyy-MM-dd" would print today's date.
                            string_flg = strDivision(string_value, "D|", "|")
                            LinesF = string_flg
                            LinesS = Now.ToString(string_flg)
                            string_value = Replace(string_value, LinesF, LinesS)
                            string_key = strDivision(string_value, "D|", "|")
                        ElseIf string_value.Chars(0) = "T" Then
                            string_key = strDivision(string_value, "T|", "|")
                        Else
                            ' A C segment met while rows are buffered closes the block and is kept
                            ' to print after the rows.
                            If stArry_List.Count > 0 Then
                                Flg = 2
                                string_Print = string_value
                            End If
                            string_key = strDivision(string_value, "C|", "|")
                        End If
                    End If

                    If Flg = 0 Or (string_value.Chars(0) = "C" And stArry_List.Count = 0) Then

                        ' An opening C segment starts buffering and records where the first row
                        ' goes: one line below the current Y.
                        If string_value.Chars(0) = "C" AndAlso stArry_List.Count = 0 Then
                            Flg = 1
                            myHashList("y") = Y + PrintFont.GetHeight(ev.Graphics)
                        End If
                        ' This field gives the X position of the segment, where drawing of its
                        ' first character starts.
                        string_flg = MIni_Right(string_value, "|")
                        string_flg = MIni_Right(string_flg, "|")
                        string_flg = MIni_Left(string_flg, "|")
                        X = CType(string_flg, Double)

                        ' Drawn one character at a time with the same 12 and 6 unit steps as
                        ' explained below.
                        For LinesPos = 0 To string_key.Length - 1
                            MyChar = string_key.Chars(LinesPos)
                            ev.Graphics.DrawString(MyChar, PrintFont, Brushes.Black, X, Y)
                            ' A character of more than one byte in the system code page (Asc was
                            ' negative only for GBK's). Such characters, like the Chinese text here,
                            ' step 12 units and single-byte ones step 6. Characters are drawn one
                            ' at a time so columns follow these fixed steps rather than font
                            ' measurement.
                            If System.Text.Encoding.Default.GetByteCount(MyChar.ToString) > 1 Then
                                X += 12
                            Else
                                X += 6
                            End If
                        Next
                    Else
                        If Flg = 1 Then
                            ' Buffered segments are drawn only later, once for each row.
                            stArry_List.Add(string_value)
                        Else
                            '报表
                            Dim LinesL As Integer = CType(myHashList("1"), Integer)
                            ' Row count comes from key "1"; if it is missing, CType of Nothing
                            ' gives 0 and no rows print.
                            For i = 0 To LinesL - 1

                                For j = 0 To stArry_List.Count - 1
                                    string_value = stArry_List.Item(j).ToString.Trim
                                    string_flg = MIni_Right(string_value, "|")
                                    string_flg = MIni_Right(string_flg, "|")
                                    string_flg = MIni_Left(string_flg, "|")
                                    X = CType(string_flg, Double)
                                    string_flg = MIni_Right(string_value, "|")
                                    string_flg = MIni_Right(string_flg, "|")
                                    string_flg = MIni_Right(string_flg, "|")
                                    ' Every row starts at the stored "y". Later segments move down
                                    ' a line only when the field picked by three MIni_Right calls
                                    ' differs from the previous segment's field, so segments with
                                    ' equal values share a line.
                                    If j = 0 Then
                                        Y = CType(myHashList("y"), Double)
                                        LinesF0 = string_flg
                                    Else
                                        If LinesF0 <> string_flg Then
                                            Y = Y + PrintFont.GetHeight(ev.Graphics)
                                            LinesF0 = string_flg
                                        End If
                                    End If

                                    If InStr(string_value, "[") > 0 And string_value.Chars(0) = "S" Then
                                        string_flg = strDivision(string_value, "[", "]")
                                        LinesF = "[" & string_flg & "]"
                                        ' For row i + 1 the lookup key is the tag plus "_" and the
                                        ' row number, for example "[GoodName]_2" in the second
                                        ' row.
                                        LinesKey = LinesF & "_" & CType(i + 1, String)
                                        LinesS = myHashList(LinesKey).ToString.Trim
                                        string_value = Replace(string_value, LinesF, LinesS)
                                        string_key = strDivision(string_value, "S|", "|")
                                    ElseIf string_value.Chars(0) = "D" Then
                                        string_flg = strDivision(string_value, "D|", "|")
                                        LinesF = string_flg
                                        LinesS = Now.ToString(string_flg)
                                        string_value = Replace(string_value, LinesF, LinesS)
                                        string_key = strDivision(string_value, "D|", "|")
                                    ElseIf string_value.Chars(0) = "T" Then
                                        string_key = strDivision(string_value, "T|", "|")
                                    Else
                                        string_key = strDivision(string_value, "C|", "|")
                                    End If

                                    For LinesPos = 0 To string_key.Length - 1
                                        MyChar = string_key.Chars(LinesPos)
                                        ev.Graphics.DrawString(MyChar, PrintFont, Brushes.Black, X, Y)
                                        If System.Text.Encoding.Default.GetByteCount(MyChar.ToString) > 1 Then
                                            X += 12
                                        Else
                                            X += 6
                                        End If
                                    Next

                                    myHashList("y") = Y
                                Next

                                ' After each row, Y moves down one line and is saved as the start
                                ' of the next row.
                                Y = Y + PrintFont.GetHeight(ev.Graphics)
                                myHashList("y") = Y
                            Next

                            ' The closing C segment's text is drawn on the line after the last
                            ' row.
                            string_key = strDivision(string_Print, "C|", "|")
                            string_flg = MIni_Right(string_Print, "|")
                            string_flg = MIni_Right(string_flg, "|")
                            string_flg = MIni_Left(string_flg, "|")
                            X = CType(string_flg, Double)

                            For LinesPos = 0 To string_key.Length - 1
                                MyChar = string_key.Chars(LinesPos)
                                ev.Graphics.DrawString(MyChar, PrintFont, Brushes.Black, X, Y)
                                If System.Text.Encoding.Default.GetByteCount(MyChar.ToString) > 1 Then
                                    X += 12
                                Else
                                    X += 6
                                End If
                            Next
                            ' Returns to ordinary drawing with an empty buffer, so a later C
                            ' segment can open another block.
                            Flg = 0
                            stArry_List.Clear()
                        End If
                    End If

                    ' InStr is 1-based, so adding 3 gives the index of the tag's last character.
                    ' For "<H>a</H><H>b</H>", 5 + 3 = 8 and Right keeps the last 8 characters,
                    ' "<H>b</H>".
                    LinesPos = InStr(string_first, "</H>") + 3
                    If LinesPos >= string_first.Length Then
                        Exit While
                    End If
                    string_first = Strings.Right(string_first, string_first.Length - LinesPos)
                End While

                ' Each template line takes at least one font height, whatever it drew.
                Y = Y + PrintFont.GetHeight(ev.Graphics)

                line = MyStream.ReadLine
            End While
            MyStream.Close()
        Catch ex As Exception
            ' Any parse, lookup or conversion error ends drawing for this page; lines already
            ' drawn still print.
            Module_Ini.myMsgBoxInfo(0, 0, "小票模板(" & stTemplate & ".template)读取错误，请重新设置模板。")
        Finally
            If MyStream IsNot Nothing Then
                MyStream.Close()
            End If
            PrintFont.Dispose()
        End Try

        ' line is cleared first, so HasMorePages is always False and each job prints one page.
        line = Nothing
        If Not line Is Nothing Then
            ev.HasMorePages = True
        Else
            ev.HasMorePages = False
        End If
    End Sub

End Class

''' <summary>
''' Test slip printer; the flag passed to printStart decides whether text is drawn and whether the
''' result is announced.
''' </summary>
Public Class Class_Printer_Test
    Inherits System.Windows.Forms.Form

    Private stPrinterName As String = ""
    Private stTemplate As String = ""
    Private stOldTemplate As String = ""

    ''' <summary>
    ''' Set by pd_PrintPage when drawing finishes without an exception, and read by pd_EndPrint.
    ''' </summary>
    Private bPrint_Flg As Boolean = False
    ''' <summary>
    ''' Copy of printStart's flg: True draws the test text and reports the outcome, False prints a
    ''' blank page silently.
    ''' </summary>
    Private bFlg As Boolean = False

    ''' <summary>
    ''' Loads the same configuration as Class_MyPrinter, though printStart replaces the printer name
    ''' before any use.
    ''' </summary>
    Public Sub New()
        Dim sql As String
        Dim fds As DataSet
        Const TABLE_NAME As String = "SYXX"
        Dim DataName As String = ""

        Try
            sql = "select [PrinterName],[Template] from XPPrinter order by id"
            fds = Module_Ini.FIni_DB_Select(sql, TABLE_NAME)
            If fds.Tables(TABLE_NAME).Rows.Count <= 0 Then
                Module_Ini.myMsgBoxInfo(0, 0, "系统里没有小票打印机的配置信息，请先设置打印机信息。")
                Exit Sub
            End If

            If IsDBNull(fds.Tables(TABLE_NAME).Rows(0)(0).ToString.Trim) Then
                stPrinterName = ""
            Else
                stPrinterName = fds.Tables(TABLE_NAME).Rows(0)(0).ToString.Trim
            End If
            If IsDBNull(fds.Tables(TABLE_NAME).Rows(0)(1).ToString.Trim) Then
                stOldTemplate = ""
            Else
                stOldTemplate = fds.Tables(TABLE_NAME).Rows(0)(1).ToString.Trim
            End If
            fds.Clear()
            fds.Dispose()
        Catch ex As Exception
            Module_Ini.myMsgBoxError(0, 0, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
        End Try
    End Sub

    Public Sub printStart(ByVal pPName As String, ByVal flg As Boolean)
        bFlg = flg
        ' The configured printer is not used as a fallback; an empty or Nothing name shows a
        ' message and stops.
        If pPName <> "" And pPName Is Nothing = False Then
            stPrinterName = pPName
        Else
            Module_Ini.myMsgBoxInfo(0, 0, "连接打印机错误，请选择打印机。")
            Exit Sub
        End If

        Try
            Dim pd As PrintDocument        '声明pd为一个PrintDocument对象实体
            pd = New PrintDocument()
            pd.DocumentName = "小票打印测试"
            Dim spc As PrintController = New StandardPrintController()
            pd.PrintController = spc
            pd.PrinterSettings.PrinterName = stPrinterName
            AddHandler pd.PrintPage, AddressOf pd_PrintPage
            AddHandler pd.BeginPrint, AddressOf pd_BeginPrint
            AddHandler pd.EndPrint, AddressOf pd_EndPrint
            ' Print() runs all handlers before returning, so bPrint_Flg is set by the time
            ' pd_EndPrint reads it.
            pd.Print()
        Catch ex As Exception
            Module_Ini.myMsgBoxError(0, 0, "打印出错，请重试。请检查打印机是否连接正常?")
        End Try
    End Sub

    ''' <summary>
    ''' Announces the result only in test mode; bPrint_Flg reflects the page just drawn.
    ''' </summary>
    Private Sub pd_EndPrint(ByVal sender As Object, ByVal e As PrintEventArgs)
        If bFlg Then
            If bPrint_Flg Then
                Module_Ini.myMsgBoxOK(0, 0, "打印测试 OK！")
            Else
                Module_Ini.myMsgBoxError(0, 0, "打印测试 失败！请检查打印机是否连接正常。")
            End If
        End If

    End Sub

    Private Sub pd_BeginPrint(ByVal sender As Object, ByVal ev As PrintEventArgs)
    End Sub

    ''' <summary>
    ''' Draws a heading, five identical lines and a closing line at fixed steps, using the same
    ''' per-character spacing as the receipt printer.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim line As String = Nothing
        Dim X As Double = 0
        Dim Y As Double = 0
        Dim i As Integer

        Dim PrintChar As String = ""
        Dim PrintFont As Font = New Font("宋体", 9)

        Dim LinesPos As Integer

        Dim MyChar As Char

        ' In test mode, any drawing exception leaves bPrint_Flg False, which pd_EndPrint reports
        ' as a failure.
        If bFlg Then
            LinesPos = 0

            Try
                '第一行
                PrintChar = "测 试 凭 证"
                For LinesPos = 0 To PrintChar.Length - 1
                    MyChar = PrintChar.Chars(LinesPos)
                    ev.Graphics.DrawString(MyChar, PrintFont, Brushes.Black, X, Y)
                    If System.Text.Encoding.Default.GetByteCount(MyChar.ToString) > 1 Then
                        X += 12
                    Else
                        X += 6
                    End If
                Next
                Y = Y + PrintFont.GetHeight(ev.Graphics)

                i = 0

                ' Five lines, each starting again at X = 0 and one font height lower.
                For i = 0 To 4
                    X = 0
                    PrintChar = "打印测试 OK"
                    For LinesPos = 0 To PrintChar.Length - 1
                        MyChar = PrintChar.Chars(LinesPos)
                        ev.Graphics.DrawString(MyChar, PrintFont, Brushes.Black, X, Y)
                        If System.Text.Encoding.Default.GetByteCount(MyChar.ToString) > 1 Then
                            X += 12
                        Else
                            X += 6
                        End If
                    Next
                    Y = Y + PrintFont.GetHeight(ev.Graphics)
                Next

                X = 0
                PrintChar = "测试 OK"
                For LinesPos = 0 To PrintChar.Length - 1
                    MyChar = PrintChar.Chars(LinesPos)
                    ev.Graphics.DrawString(MyChar, PrintFont, Brushes.Black, X, Y)
                    If System.Text.Encoding.Default.GetByteCount(MyChar.ToString) > 1 Then
                        X += 12
                    Else
                        X += 6
                    End If
                Next

                bPrint_Flg = True
            Catch ex As Exception
                bPrint_Flg = False
            End Try
        Else
            ' Nothing is drawn in this mode, so the page goes out blank and bPrint_Flg is always
            ' True.
            Try
                X = 0
                Y = 0
                bPrint_Flg = True
            Catch ex As Exception
                bPrint_Flg = False
            End Try
        End If
        ' As in Class_MyPrinter, the job is always a single page.
        line = Nothing
        If Not line Is Nothing Then
            ev.HasMorePages = True
        Else
            ev.HasMorePages = False
        End If
    End Sub


End Class

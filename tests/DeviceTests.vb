Imports Xunit
Imports MiviTor

' The receipts and devices screen (系统 → 打印外设配置, XXWH_PJDYKSJSZ): receipt templates, the receipt printer,
' the customer display and the cash drawer, and the receipt a sale prints with the saved settings.
' No printer is installed and no serial port opens here: the serial devices are checked through the code's own
' error path, the receipt through the page the print routine draws.
Public Class DeviceTests
    Implements IDisposable
    ''' <summary>
    ''' The template files sit in a Template folder beside the running program, and the tests read
    ''' and write them there.
    ''' </summary>
    Private ReadOnly dir As String = IO.Path.Combine(Application.StartupPath, "Template")
    ''' <summary>
    ''' A port name that cannot be opened: serial actions on it fail and show the error messages
    ''' asserted below.
    ''' </summary>
    Private Const NoPort As String = "/dev/nonexistent"

    Public Sub New()
        TestDb.Fresh()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
        ' PubForm is shared state that outlives a test, so it is reset with the forms.
        PubForm = Nothing
        ' These two files are the only ones the template tests leave behind. File.Delete does
        ' nothing when a file is absent, so tests that made neither are fine.
        For Each n As String In {"Template/T0000.template", "Template/copy1.template"}
            IO.File.Delete(IO.Path.Combine(Application.StartupPath, n))
        Next
    End Sub

    Private Function Open() As XXWH_PJDYKSJSZ
        Ui.Menu("打印外设配置")
        Return Opened(Of XXWH_PJDYKSJSZ)()
    End Function

    ' Picks a tool, then clicks the canvas at (x, y); returns the object placed.
    Private Function Place(ByVal f As XXWH_PJDYKSJSZ, ByVal tool As String, ByVal x As Integer, ByVal y As Integer) As Label
        ' The first call picks the tool. The MouseUp on Panel4 at (x, y) then puts the object
        ' down, and it is added as Panel4's last control, which is what is returned.
        Fire(f, tool, e:=New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Fire(f, "Panel4_MouseUp", e:=New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
        Return CType(f.Panel4.Controls(f.Panel4.Controls.Count - 1), Label)
    End Function

    <Fact>
    Public Sub Template_OpenNewPlaceObjects_Save_MakeDefault()
        Dim f As XXWH_PJDYKSJSZ = Open()
        ' The screen opens with the shipped template selected and its "销售小票" label on the canvas.
        Assert.Equal("default", f.ListBox1.SelectedItem)
        Assert.Contains(f.Panel4.Controls.OfType(Of Label), Function(l) l.Text = "销售小票")
        Fire(f, "PictureBox4_Click")
        Fire(f, "Button7_Click")
        ' PictureBox4 then Button7 start a new template, named T0000 in this fresh database.
        Assert.Equal("T0000", f.TextBox8.Text)
        Fire(f, "Button10_Click")
        Dim t As Label = Place(f, "PictureBox1_MouseUp", 10, 30)
        Fire(f, "LabelTextClick", t)
        ' The editing panel is shown after the second click on the text object.
        Fire(f, "LabelTextClick", t)
        Assert.True(f.Panel7.Visible)
        f.TextBox3.Text = "欢迎光临"
        f.TextBox2.Text = "y"
        ' A non-numeric Y is refused with this message and nothing is saved. The numeric 40 below
        ' is then taken.
        Assert.Equal({"Y坐标位置输入必须为数字，请重试。"}, Fire(f, "Button11_Click"))
        f.TextBox2.Text = "40"
        Fire(f, "Button11_Click")
        Place(f, "PictureBox2_MouseUp", 0, 70)
        Dim s As Label = Place(f, "PictureBox3_MouseUp", 0, 90)
        Fire(f, "SelectTextClick", s)
        Fire(f, "SelectTextClick", s)
        ' Index 2 of ComboBox1, with the sizes in TextBox4/5 applied by Button2, is what the save
        ' below records as S|[OrderID] at x 60.
        f.ComboBox1.SelectedIndex = 2
        f.TextBox4.Text = "80"
        f.TextBox5.Text = "60"
        Fire(f, "Button2_Click")
        Place(f, "PictureBox26_MouseUp", 0, 110)
        ' Each object is saved as an <H>kind|text|x|y</H> line. Objects placed by a click at y 70,
        ' 90 and 110 are saved at 63, 83 and 103, seven less, while the text given Y 40 is saved
        ' at 43.
        Assert.Equal({"当前模板(T0000)保存成功，"}, Fire(f, "PictureBox5_Click"))
        Dim text As String = IO.File.ReadAllText(IO.Path.Combine(dir, "T0000.template"))
        Assert.Contains("<H>T|欢迎光临|10|43</H>", text)
        Assert.Contains("<H>D|yyyy-MM-dd HH:mm:ss|0|63</H>", text)
        Assert.Contains("<H>S|[OrderID]|60|83</H>", text)
        Assert.Contains("<H>C|———————————————|0|103</H>", text)
        ' Making it the default stores the name in XPPrinter.Template, which the query below
        ' reads.
        Assert.Equal({"默认模板(T0000)设置成功。"}, Fire(f, "PictureBox6_Click"))
        Assert.Equal("T0000", Rows("select Template from XPPrinter")(0).Item(0))
        ' An alignment clears the selection; the nudge buttons then do nothing.
        Fire(f, "LabelTextClick", t)
        Fire(f, "PictureBox12_Click")
        For Each n As String In {"PictureBox14_Click", "PictureBox16_Click", "PictureBox17_Click", "PictureBox18_Click"}
            ' An empty result means the handler showed no message.
            Assert.Empty(Fire(f, n))
        Next
    End Sub

    <Fact>
    Public Sub Template_RowAtTopZero_SavedAsItsOwnGroup()
        Dim f As XXWH_PJDYKSJSZ = Open()
        Fire(f, "PictureBox4_Click")
        Fire(f, "Button7_Click")
        Fire(f, "Button10_Click")
        ' Moving the object to Top 0 after placing it tests the case of a row lying at the very
        ' top of the canvas.
        Place(f, "PictureBox2_MouseUp", 0, 30).Top = 0
        Place(f, "PictureBox2_MouseUp", 0, 70)
        Assert.Equal({"当前模板(T0000)保存成功，"}, Fire(f, "PictureBox5_Click"))
        Dim text As String = IO.File.ReadAllText(IO.Path.Combine(dir, "T0000.template"))
        ' The row at 0 closes its own START group, and the next row opens a new group after a line
        ' feed.
        Assert.Contains("|0</H></START>" & Chr(10) & "<START><H>D|", text)
    End Sub

    <Fact>
    Public Sub Template_SaveAs_Open_Delete()
        Dim f As XXWH_PJDYKSJSZ = Open()
        Fire(f, "PictureBox4_Click")
        Assert.Equal("default", f.TextBox7.Text)
        f.TextBox7.Text = "copy1"
        ' Save As takes its default name from the current template, here "default", and writes the
        ' copy under the name typed.
        Assert.Equal({"当前模板(copy1)保存成功，"}, Fire(f, "Button8_Click"))
        Assert.Contains("copy1", f.ListBox1.Items.Cast(Of String))
        ' The copy holds exactly the lines of the template it came from.
        Assert.Equal(IO.File.ReadAllLines(IO.Path.Combine(dir, "default.template")), IO.File.ReadAllLines(IO.Path.Combine(dir, "copy1.template")))
        Fire(f, "Button9_Click")
        f.ListBox1.SelectedItem = "copy1"
        Fire(f, "ListBox1_Click")
        Assert.Contains(f.Panel4.Controls.OfType(Of Label), Function(l) l.Text = "销售小票")
        Fire(f, "PictureBox29_Click")
        Dim g As DataGridView = f.MySuperDataView1.Controls.OfType(Of DataGridView).First
        ' The grid's column 1 holds the template names, so the row whose column 1 is "copy1" is
        ' made current before Button14 reads it.
        g.CurrentCell = g.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value) = "copy1").Cells(1)
        Fire(f, "Button14_Click")
        Assert.Equal("copy1", f.Label34.Text)
        Fire(f, "Button15_Click")
        Assert.False(IO.File.Exists(IO.Path.Combine(dir, "copy1.template")))
        ' Only the chosen template is deleted; the shipped one stays.
        Assert.True(IO.File.Exists(IO.Path.Combine(dir, "default.template")))
    End Sub

    <Fact>
    Public Sub ReceiptPrinter_SavedIntoXPPrinter_TestPrints_BadWidth()
        Dim f As XXWH_PJDYKSJSZ = Open()
        Fire(f, "PictureBox7_Click")
        Assert.True(f.Panel13.Visible)
        f.CheckBox1.Checked = True
        ' Turning the printer on before any test print is refused, and the box is unchecked again.
        Assert.Equal({"开启小票打印机之前请先测试打印机是否正常。"}, Fire(f, "CheckBox1_Click"))
        Assert.False(f.CheckBox1.Checked)
        f.ComboBox2.Text = ""
        ' An empty printer name fails the test print before any printing is tried.
        Assert.Equal({"连接打印机错误，请选择打印机。"}, Fire(f, "Button6_Click"))
        f.ComboBox3.Text = "5x"
        Assert.Equal({"小票宽度输入必须是数字，请重试。"}, Fire(f, "Button5_Click"))
        f.ComboBox3.Text = "74"
        f.TextBox6.Text = "68"
        f.NumericUpDown5.Value = 2
        Assert.Equal({"小票打印机设置成功。"}, Fire(f, "Button5_Click"))
        ' With the Windows-printer settings saved, the row holds an empty name, 2 copies and Flg
        ' 1.
        Assert.Equal({"", "2", "1"}, Rows("select PrinterName, Times, Flg from XPPrinter")(0).ItemArray.Select(Function(o) CStr(o)))
        Fire(f, "PictureBox7_Click")
        ' Reopening the panel reloads width and margin from what was saved.
        Assert.Equal({"74", "68"}, {f.ComboBox3.Text, f.TextBox6.Text})
        f.CheckBox5.Checked = True
        Fire(f, "CheckBox5_Click")
        f.ComboBox4.Text = NoPort
        f.ComboBox8.Text = "9600"
        Assert.Equal({"打印出错，请重试。请检查打印机是否连接正常?"}, Fire(f, "Button6_Click"))
        f.CheckBox1.Checked = True
        ' After a test print was tried on the serial port, switching the printer on shows no
        ' message, even though that print failed.
        Assert.Empty(Fire(f, "CheckBox1_Click"))
        Assert.Equal({"小票打印机设置成功。"}, Fire(f, "Button5_Click"))
        Assert.Equal({NoPort, "9600", "2"}, Rows("select ComName, BaudRate, Flg from XPPrinter")(0).ItemArray.Select(Function(o) CStr(o)))
        ' Saving with the serial option gives Flg 2, in the table and in the shared
        ' Ini_Printer_Flg.
        Assert.Equal("2", Ini_Printer_Flg)
    End Sub

    <Fact>
    Public Sub Template_TestPrint_OnTheConfiguredPrinter()
        Dim f As XXWH_PJDYKSJSZ = Open()
        ' The template test print is decided by the shared flag: "1" refuses, "0" goes through the
        ' printer name (empty here, so the connect error), and "2" through the serial port saved
        ' in XPPrinter.
        Ini_Printer_Flg = "1"
        Assert.Equal({"未开启小票打印机，请先开启打印机。"}, Fire(f, "PictureBox25_Click"))
        Ini_Printer_Flg = "0"
        Assert.Equal({"连接打印机错误，请选择打印机。"}, Fire(f, "PictureBox25_Click"))
        FIni_DB_Exece("update XPPrinter set ComName = ?", NoPort)
        Ini_Printer_Flg = "2"
        Assert.Equal({"打印出错，请重试。请检查打印机是否连接正常?"}, Fire(f, "PictureBox25_Click"))
    End Sub

    <Fact>
    Public Sub CustomerDisplay_SavedIntoCustomerMonitor_Tests_BadBaud()
        Dim f As XXWH_PJDYKSJSZ = Open()
        Fire(f, "PictureBox8_Click")
        f.ComboBox5.Text = NoPort
        f.ComboBox6.Text = "96OO"
        ' "96OO" ends in letters, not zeros, so it is refused as a bad baud rate.
        Assert.Equal({"波特率设置错误，请重新设置。"}, Fire(f, "Button21_Click"))
        f.ComboBox6.Text = "9600"
        f.CheckBox3.Checked = True
        Assert.Equal({"设置成功！请返回继续其他操作。"}, Fire(f, "Button21_Click"))
        Assert.Equal({NoPort, "9600", "0"}, Rows("select ComName, Parity, Flg from CustomerMonitor")(0).ItemArray.Select(Function(o) CStr(o)))
        ' The display test only asks the user to confirm. It shows this question even with a port
        ' that cannot open.
        Assert.Equal({"您是否看到了'88888888'显示？如果看到测试成功，否则测试失败。"}, Fire(f, "Button19_Click"))
    End Sub

    <Fact>
    Public Sub CashDrawer_SavedIntoMoneyBox_TestRunsTheOpener()
        Dim f As XXWH_PJDYKSJSZ = Open()
        Fire(f, "PictureBox9_Click")
        ' The external-program drawer is the one picked when the panel opens, and it is saved as
        ' MBType 1.
        Assert.True(f.RadioButton2.Checked)
        f.CheckBox2.Checked = True
        Assert.Equal({"钱箱设置成功。"}, Fire(f, "Button18_Click"))
        Assert.Equal({"1", "0"}, Rows("select MBType, Flg from MoneyBox")(0).ItemArray.Select(Function(o) CStr(o)))
        Assert.Empty(Fire(f, "Button16_Click"))   ' Shells open.exe beside the program (stubs/open)
        ' Running the opener leaves the screen open and shows no message.
        Assert.Same(f, Opened(Of XXWH_PJDYKSJSZ)())
        f.RadioButton1.Checked = True
        Ini_Printer_Flg = "1"
        ' With the printer-driven drawer picked and the printer flag at "1", the test asks for the
        ' receipt printer to be set up first.
        Assert.Equal({"请先设置小票打印机。"}, Fire(f, "Button16_Click"))
    End Sub

    <Fact>
    Public Sub SaleAfterRestart_PrintsWithSavedPrinterSettings()
        ' Only the table is changed, and the shared flag is set apart from it, so the check below
        ' shows that opening the screen reloads the globals from XPPrinter.
        Assert.True(FIni_DB_Exece("update XPPrinter set PrinterName = ?, Times = ?, Flg = ?", "小票机", 2, "0"))
        Ini_Printer_Flg = "1"
        Ui.Menu("打印外设配置")
        Assert.Equal({"小票机", "0", "2"}, {Ini_Printer_Name, Ini_Printer_Flg, CStr(Ini_Printer_Times)})
        Dim list As New ArrayList From {
            New Ini_Struct_PrintData With {.stGoodName = "衬衫", .stSalesQuantity = 2, .stCurrentPrice = "90.00"},
            New Ini_Struct_PrintData With {.stGoodName = "长裤", .stSalesQuantity = 1, .stCurrentPrice = "120.00"}}
        Dim ok As Boolean
        ' two copies sent to the saved printer, which is not installed here
        Assert.Equal({"打印出错，请重试。请检查打印机是否连接正常？", "打印出错，请重试。请检查打印机是否连接正常？"},
                     Msgs(Sub() ok = Ini_PrintXiaoPiao("2026121500001", list, 300D, 320D, 20D, 3, "400", "100", "", "", "")))
        ' The routine returns True even though both copies failed.
        Assert.True(ok)
    End Sub

    ' The box the ink of the receipt page lies in, printed from a template (the shipped one unless named) with n items;
    ' dark counts the inked pixels.
    Private Function Ink(ByVal n As Integer, Optional ByVal template As String = "default", Optional ByRef dark As Integer = 0) As Rectangle
        Dim p As New Class_MyPrinter
        ' Key "1" carries the item count, and each item's fields are keyed by name plus its
        ' 1-based index.
        p.addOtherData("1", CStr(n))
        For i As Integer = 1 To n
            For Each k As String In {"[GoodName]_", "[SalesQuantity]_", "[CurrentPrice]_"}
                p.addOtherData(k & i, "1")
            Next
        Next
        ' printStart fails to connect, since no printer exists, and the page is then drawn by
        ' calling pd_PrintPage directly onto a bitmap.
        Assert.Equal({"连接打印机错误，请选择打印机。"}, Msgs(Sub() p.printStart(template, "")))
        ' The box starts inside out (Right 0, Bottom 0, Left 200, Top 800), so the first dark
        ' pixel sets all four sides. An untouched page returns it unchanged.
        Dim r As New Rectangle(200, 800, -200, -800)
        Using b As New Bitmap(200, 800), g As Graphics = Graphics.FromImage(b)
            g.Clear(Color.White)
            Assert.Empty(Fire(p, "pd_PrintPage", e:=New Printing.PrintPageEventArgs(g, New Rectangle(0, 0, 200, 800), New Rectangle(0, 0, 200, 800), Nothing)))
            For y As Integer = 0 To b.Height - 1
                For x As Integer = 0 To b.Width - 1
                    ' Any pixel whose red channel is below 128 counts as ink. The bounds keep the
                    ' extreme x and y seen.
                    If b.GetPixel(x, y).R < 128 Then dark += 1 : r = Rectangle.FromLTRB(Math.Min(r.Left, x), Math.Min(r.Top, y), Math.Max(r.Right, x), Math.Max(r.Bottom, y))
                Next
            Next
        End Using
        Return r
    End Function

    ' A row per item; the rule of 15 wide dashes takes 12 units a character (it overlapped at 6 under Mono).
    <Fact>
    Public Sub Receipt_Page_HasARowPerItem_WideCharactersStepTwice()
        Dim one As Rectangle = Ink(1)
        ' Two more items push the bottom down by 20 to 60 pixels, one row each.
        Assert.InRange(Ink(3).Bottom - one.Bottom, 20, 60)
        ' Fifteen wide dashes at 12 units each reach 180, so the right edge of the ink lies
        ' between 170 and 190.
        Assert.InRange(one.Right, 170, 190)
    End Sub

    ' A rule after the item table (a third C cell) does not print the items again: it adds the same ink to a
    ' receipt of one item as to one of three.
    <Fact>
    Public Sub Receipt_RuleAfterTheItems_PrintsThemOnce()
        ' Both templates leave out the date-time row, whose seconds would change the ink between prints.
        Dim plain As String() = IO.File.ReadAllLines(IO.Path.Combine(dir, "default.template")).Where(Function(l) Not l.Contains("<H>D|")).ToArray()
        Dim file As String = IO.Path.Combine(dir, "rules.template"), base As String = IO.Path.Combine(dir, "plain.template")
        IO.File.WriteAllLines(base, plain)
        ' The rules template is the plain one plus a third C row at y 243, after the item table.
        IO.File.WriteAllLines(file, plain.Concat({"<START><H>C|———————————————|0|243</H></START>"}))
        Dim one, three, ruleOne, ruleThree As Integer
        Try
            ' Each call adds its pixel count into the variable passed by reference.
            Ink(1, "plain", one) : Ink(3, "plain", three) : Ink(1, "rules", ruleOne) : Ink(3, "rules", ruleThree)
        Finally
            ' The two files are deleted even when a print fails.
            IO.File.Delete(file) : IO.File.Delete(base)
        End Try
        Assert.Equal(ruleOne - one, ruleThree - three)
    End Sub
End Class

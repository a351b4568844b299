' Holds the receipt printer settings dialog and the receipt template editor of this form.
' PictureBox7_Click fills the dialog from the first XPPrinter row through GetXiaoPiaoWidth, and
' Button5_Click writes it back for either a driver printer or a serial-port printer. Button5_Click
' also updates the shared Ini_Printer_* values that the test print in PictureBox25_Click branches
' on. Paper width and printable width are kept as the pixel widths of Panel26 and Panel4,
' converted to and from physical units with the screen's horizontal DPI. Template fields are
' controls on Panel4: ListBox1 lists saved names, stTemplateName_Ini names the open one, and
' Button7_Click resolves the Panel16 confirmation raised by PictureBox4 or ListBox1 according to
' bCheckClear_Flg, clearing the canvas first; WriteTemplate saves the fields in reading order to a
' text file under the Template folder.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports VB_DATABASE
Imports System.Data
Imports System.Data.OleDb
Imports System.IO

Partial Public Class XXWH_PJDYKSJSZ
    Inherits System.Windows.Forms.Form

    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Holds the saved template names without the ".template" extension; GetTemplateName,
    ''' PictureBox5_Click and ListBox1_Click all compare against the trimmed text of its items.
    ''' </summary>
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Confirmation panel raised by PictureBox4_Click and ListBox1_Click and hidden again by
    ''' Button7_Click; TextBox7 on it shows the name of the template currently open.
    ''' </summary>
    Friend WithEvents Panel16 As System.Windows.Forms.Panel

    ''' <summary>
    ''' Set to True after Button6_Click sends a driver-printer test page; the serial-port test path
    ''' leaves it unchanged.
    ''' </summary>
    Private bTestSP_Flg As Boolean
    ''' <summary>
    ''' Tells Button7_Click what the Panel16 confirmation is for: True means switch to the template
    ''' selected in ListBox1, and False means start a new, empty template.
    ''' </summary>
    Private bCheckClear_Flg As Boolean
    ''' <summary>
    ''' Name of the template being edited, without extension. An empty string means none is open,
    ''' which makes ListBox1_Click load a template directly and makes PictureBox5_Click refuse to
    ''' save.
    ''' </summary>
    Private stTemplateName_Ini As String
    '=====================================================================================
    Private Sub GetXiaoPiaoWidth()
        ' Loads the receipt printer settings into the dialog controls, reading only the first row
        ' by ID. The widths shown are not read from the table; they are derived from the current
        ' pixel widths of Panel26 and Panel4, so they reflect the layout as Button5_Click last
        ' sized it.
        Const SBSql As String = "select [PrinterName],[Times],[Flg],[ComName],[BaudRate] " & _
                                " from XPPrinter " & _
                                " order by ID"
        Const SBTableName As String = "SYXX"
        Try
            ' A failing query raises here and lands in the Catch, which shows a generic error box.
            ' With zero rows the controls are left as they were.
            Dim SBDataSet As DataSet = FIni_DB_Select(SBSql, SBTableName)
            If SBDataSet.Tables(SBTableName).Rows.Count > 0 Then

                Dim iWidth As Integer = 0     '物理长度
                Dim iBank As Integer = 0      '物理长度
                Dim fPixels As Single   '像素


                Dim stGraphics As System.Drawing.Graphics
                ' The Graphics object is created from the form's window handle and used only for
                ' its DpiX; it is disposed once both widths are converted.
                stGraphics = System.Drawing.Graphics.FromHwnd(Me.Handle)   '创建今天的桌面

                ' Panel26's pixel width is turned back into physical units with the screen's
                ' horizontal DPI, the inverse of the PhysicalToPixels call in Button5_Click. CInt
                ' then rounds to the nearest whole number with halves going to even, so 56.5
                ' becomes 56 and 57.5 becomes 58.
                fPixels = Panel26.Width             '获取当前的实际宽度，单位：像素
                fPixels = PixelsToPhysical(fPixels, stGraphics.DpiX) '获取当前宽度，单位：寸
                iWidth = CInt(fPixels)
                ComboBox3.Text = iWidth  '宽度值

                fPixels = Panel4.Width
                fPixels = PixelsToPhysical(fPixels, stGraphics.DpiX) '获取当前宽度，单位：寸
                iBank = CInt(fPixels)
                TextBox6.Text = iBank  '空白处的宽度值
                stGraphics.Dispose()

                ' Flg holds the codes Button5_Click writes: 0 is a driver printer with cutter, 2
                ' is a serial printer with cutter and 1 is without cutter. So 0 and 2 both tick
                ' CheckBox1.
                If IsDBNull(SBDataSet.Tables(SBTableName).Rows(0).Item(2)) Then        '是否切刀
                    CheckBox1.Checked = False
                Else
                    If SBDataSet.Tables(SBTableName).Rows(0).Item(2) = "0" Or SBDataSet.Tables(SBTableName).Rows(0).Item(2) = "2" Then
                        CheckBox1.Checked = True
                    Else
                        CheckBox1.Checked = False
                    End If
                End If

                If IsDBNull(SBDataSet.Tables(SBTableName).Rows(0).Item(0)) Then   '打印机名称
                    ComboBox2.Text = "<请选择打印机驱动>"
                Else
                    ComboBox2.Text = SBDataSet.Tables(SBTableName).Rows(0).Item(0).ToString.Trim
                End If

                ' A null copy count defaults to 1. Otherwise the value goes through CDec, and a
                ' number outside NumericUpDown5's Minimum to Maximum range makes the assignment
                ' throw into the Catch.
                If IsDBNull(SBDataSet.Tables(SBTableName).Rows(0).Item(1)) Then   '打印份数
                    NumericUpDown5.Value = 1
                Else
                    NumericUpDown5.Value = CDec(SBDataSet.Tables(SBTableName).Rows(0).Item(1).ToString.Trim)
                End If

                If IsDBNull(SBDataSet.Tables(SBTableName).Rows(0).Item(3)) Then   '串口
                    ComboBox4.Text = "<请选择打印机串口>"
                Else
                    ComboBox4.Text = SBDataSet.Tables(SBTableName).Rows(0).Item(3).ToString.Trim
                End If

                ' With no stored baud rate the third entry of ComboBox8 is selected; otherwise the
                ' stored value is placed as text, even when it matches no list item.
                If IsDBNull(SBDataSet.Tables(SBTableName).Rows(0).Item(4)) Then   '波特率
                    ComboBox8.SelectedIndex = 2
                Else
                    ComboBox8.Text = SBDataSet.Tables(SBTableName).Rows(0).Item(4).ToString.Trim
                End If
            End If
            ' Reached only when no exception occurred.
            SBDataSet.Clear()
            SBDataSet.Dispose()
        Catch ee As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub
    '=================================================================================
    '=================================================================================
    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        ' Opens the receipt printer dialog (Panel13): fills it from the database, lists the
        ' installed printers and enables the side that matches the current Ini_Printer_Flg.
        GetXiaoPiaoWidth()
        '====
        Dim jReturn As Integer
        ' The baud rate text loaded by GetXiaoPiaoWidth is kept here and written back as the last
        ' step. Anything the checkbox changes below do to ComboBox8 is then replaced by the stored
        ' value.
        Dim sTxt As String = ComboBox8.Text
        jReturn = 0
        ' ComboBox2's list is rebuilt from the printers installed on this machine on every
        ' opening; CheckPrinter later accepts a printer name only if it appears in this list.
        ComboBox2.Items.Clear()
        For jReturn = 0 To PrinterSettings.InstalledPrinters.Count() - 1
            ComboBox2.Items.Add(PrinterSettings.InstalledPrinters.Item(jReturn))
        Next

        ' Draws HL1 as a 2-pixel strip along the bottom edge of Panel33, spanning its full width.
        With HL1
            .Top = Panel33.Height - 2
            .Left = 0
            .Width = Panel33.Width
            .Height = 2
        End With

        ' Flag 1 (no cutter) also opens on the driver side. Any value other than 0, 1 or 2 leaves
        ' both checkboxes and panels as they were.
        If Ini_Printer_Flg = 0 Or Ini_Printer_Flg = 1 Then          '0:普通打印机，1:没有，2:COM口 
            CheckBox4.Checked = True
            Panel33.Enabled = True
            CheckBox5.Checked = False
            Panel34.Enabled = False
        ElseIf Ini_Printer_Flg = 2 Then
            CheckBox4.Checked = False
            Panel33.Enabled = False
            CheckBox5.Checked = True
            Panel34.Enabled = True
        End If


        ' Centres Panel13 inside Panel3. The division gives a Double that is rounded into the
        ' Integer property, so (300 - 101) / 2 = 99.5 becomes 100.
        With Panel13
            .Top = (Panel3.Height - Panel13.Height) / 2
            .Left = (Panel3.Width - Panel13.Width) / 2
            .Visible = True
        End With
        ComboBox8.Text = sTxt
    End Sub

    ''' <summary>
    ''' Gives a pressed look: the image button gets a border while the mouse button is down and
    ''' loses it on release. The same pair is repeated for PictureBox8 and PictureBox9.
    ''' </summary>
    Private Sub PictureBox7_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox7.MouseDown
        PictureBox7.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub PictureBox7_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox7.MouseUp
        PictureBox7.BorderStyle = BorderStyle.None
    End Sub

    Private Sub PictureBox8_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox8.MouseDown
        PictureBox8.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub PictureBox8_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox8.MouseUp
        PictureBox8.BorderStyle = BorderStyle.None
    End Sub

    Private Sub PictureBox9_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox9.MouseDown
        PictureBox9.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub PictureBox9_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox9.MouseUp
        PictureBox9.BorderStyle = BorderStyle.None
    End Sub
    '=================================================================================
    Private Function CheckPrinter(ByVal p As String) As Boolean
        ' Returns True when p exactly matches, case included, the trimmed text of any ComboBox2
        ' item, and False for an empty list. p itself is not trimmed here, so callers pass it
        ' already trimmed.
        CheckPrinter = False
        Dim jReturn As Integer = 0
        For jReturn = 0 To ComboBox2.Items.Count - 1
            If ComboBox2.Items(jReturn).ToString.Trim = p Then
                CheckPrinter = True
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Saves the dialog. CheckBox4 selects the driver-printer branch and otherwise the serial-port
    ''' branch runs; each branch validates its width fields, resizes the preview panels, then runs
    ''' one UPDATE on XPPrinter and updates the shared Ini_Printer_* values.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If CheckBox4.Checked = True Then
            Dim stPrinterName As String
            ' A name not found among the installed printers is saved as an empty string rather
            ' than rejected.
            If CheckPrinter(ComboBox2.Text.Trim) = False Then
                stPrinterName = ""
            Else
                stPrinterName = ComboBox2.Text.Trim
            End If

            ' Both widths must pass StrIsNumeric before the CInt calls below, which run outside
            ' any Try.
            If StrIsNumeric(ComboBox3.Text.Trim, 5) = False Then
                myMsgBoxInfo(0, 0, "小票宽度输入必须是数字，请重试。")
                Return
            End If

            If StrIsNumeric(TextBox6.Text.Trim, 5) = False Then
                myMsgBoxInfo(0, 0, "小票实际宽度输入必须是数字，请重试。")
                Return
            End If

            '==============
            Dim stGraphics As System.Drawing.Graphics
            stGraphics = System.Drawing.Graphics.FromHwnd(Me.Handle)   '创建今天的桌面

            Dim iPWidth As Integer = CInt(ComboBox3.Text)      '选择物理的宽度
            Dim iPBank As Integer = CInt(TextBox6.Text)        '空白处宽度

            ' Converts the physical widths to pixels with the screen DPI and re-centres both
            ' panels in Panel3: Panel26 stands for the paper and Panel4 for the printable area
            ' holding the template fields. The UPDATE below does not store these widths;
            ' GetXiaoPiaoWidth and WriteTemplate read the pixel widths back from the panels.
            Panel26.Width = PhysicalToPixels(iPWidth, stGraphics.DpiX)
            Panel26.Left = (Panel3.Width - Panel26.Width) / 2

            Panel4.Width = PhysicalToPixels(iPBank, stGraphics.DpiX)
            Panel4.Left = (Panel3.Width - Panel4.Width) / 2
            stGraphics.Dispose()


            ' Driver printer codes are 0 with cutter and 1 without; the serial branch uses 2
            ' instead of 0 for the cutter case.
            Dim iPrinterFlg As Integer = 0
            If CheckBox1.Checked = True Then        '是切刀
                iPrinterFlg = 0
            Else
                iPrinterFlg = 1
            End If

            Dim stSql As String
            ' These shared values change before the UPDATE runs, so they keep the new settings
            ' even when the database write fails and the error box is shown.
            Ini_Printer_Name = stPrinterName
            Ini_Printer_Times = NumericUpDown5.Value
            Ini_Printer_Flg = iPrinterFlg

            Try

                ' The UPDATE has no WHERE clause, so every row of XPPrinter receives these values.
                ' Single quotes in the printer name are doubled so they stay inside the SQL
                ' literal, and Flg is written as quoted text.
                stSql = "UPDATE XPPrinter set [PrinterName]='" & Replace(stPrinterName, "'", "''") & _
                    "',Times=" & NumericUpDown5.Value & _
                    ", Flg='" & iPrinterFlg & "'"
                FIni_DB_Exece(stSql)

                Panel13.Visible = False
                myMsgBoxOK(0, 0, "小票打印机设置成功。")
            Catch ee As Exception
                myMsgBoxError(0, 0, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
            End Try
            '==============

        Else
            ' In the serial branch a port and a baud rate must be chosen. The widths here come
            ' from ComboBox7 and TextBox9 rather than the driver-side fields.
            If ComboBox4.Text = "" Then
                myMsgBoxInfo(0, 0, "请选择串口名称。")
                Return
            End If

            If ComboBox8.Text = "" Then
                myMsgBoxInfo(0, 0, "请选择串口波特率。")
                Return
            End If

            If StrIsNumeric(ComboBox7.Text.Trim, 5) = False Then
                myMsgBoxInfo(0, 0, "小票宽度输入必须是数字，请重试。")
                Return
            End If

            If StrIsNumeric(TextBox9.Text.Trim, 5) = False Then
                myMsgBoxInfo(0, 0, "小票实际宽度输入必须是数字，请重试。")
                Return
            End If
            '==============
            Dim stGraphics As System.Drawing.Graphics
            stGraphics = System.Drawing.Graphics.FromHwnd(Me.Handle)   '创建今天的桌面

            Dim iPWidth As Integer = CInt(ComboBox7.Text)      '选择物理的宽度
            Dim iPBank As Integer = CInt(TextBox9.Text)        '空白处宽度

            Panel26.Width = PhysicalToPixels(iPWidth, stGraphics.DpiX)
            Panel26.Left = (Panel3.Width - Panel26.Width) / 2

            Panel4.Width = PhysicalToPixels(iPBank, stGraphics.DpiX)
            Panel4.Left = (Panel3.Width - Panel4.Width) / 2
            stGraphics.Dispose()


            Dim iPrinterFlg As Integer = 0
            If CheckBox1.Checked = True Then        '是切刀
                iPrinterFlg = 2
            Else
                iPrinterFlg = 1
            End If

            Dim stSql As String

            Try

                ' CInt on the baud rate text runs inside the Try, so a non-numeric baud rate ends
                ' in the generic error box rather than a validation message. ComName, BaudRate and
                ' Flg are set on all rows, while PrinterName and Times keep their stored values.
                stSql = "UPDATE XPPrinter set [ComName]='" & Replace(ComboBox4.Text.Trim, "'", "''") & _
                    "',BaudRate=" & CInt(ComboBox8.Text.Trim) & _
                    ", Flg='" & iPrinterFlg & "'"
                FIni_DB_Exece(stSql)

                Panel13.Visible = False

                ' Unlike the driver branch, these shared values are updated only after the UPDATE
                ' succeeds.
                Ini_Printer_COMName = ComboBox4.Text.Trim
                Ini_Printer_COMBTL = ComboBox8.Text.Trim
                Ini_Printer_Flg = iPrinterFlg
                myMsgBoxOK(0, 0, "小票打印机设置成功。")
            Catch ee As Exception
                myMsgBoxError(0, 0, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
            End Try

        End If
    End Sub
    '=================================================================================
    '=================================================================================
    '打印配置测试
    '=================================================================================
    Private Sub PictureBox25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox25.Click
        ' Prints a test receipt with fixed sample data through the open template; an empty
        ' stTemplateName_Ini is passed on as it is.
        Dim stTemplate As String = stTemplateName_Ini
        '====
        '看是否我们设置为开启
        If Ini_Printer_Flg = 1 Then
            ' Flag 1 is also what Button5_Click stores for a driver printer without cutter, so
            ' that setting is reported here as a printer that is not enabled.
            myMsgBoxInfo(0, 0, "未开启小票打印机，请先开启打印机。")
            Return
        End If

        ' Flag 0 prints through Class_MyPrinter; every other value, 2 included, goes to the serial
        ' printer class.
        If Ini_Printer_Flg = 0 Then     '高速并口
            Dim stPrinter As Class_MyPrinter
            stPrinter = New Class_MyPrinter
            With stPrinter
                ' Keys are bracketed field names. The per-item fields carry suffixes _1 to _5,
                ' giving five identical sample line items, followed by totals and member fields.
                .addOtherData("1", "5")
                .addOtherData("[SalesMan]", "张三")                               '\\营业员
                .addOtherData("[SalesID]", "123456")                              '\\营业号
                .addOtherData("[OrderID]", "654321")                              '\\小票号
                '\\---
                .addOtherData("[GoodID]_1", "1234567890123")                       '\\货号
                .addOtherData("[GoodName]_1", "牛逼大衣")                         '\\商品名称   
                .addOtherData("[GoodColor]_1", "红色")                            '\\颜色	
                .addOtherData("[GoodSize]_1", "LM")                               '\\尺码
                .addOtherData("[OriginalPrice]_1", "1000.00")                     '\\吊牌价
                .addOtherData("[Discount]_1", "0.89")                             '\\折扣
                .addOtherData("[SalesQuantity]_1", "1")                           '\\单品数量
                .addOtherData("[CurrentPrice]_1", "890")                          '\\现行价
                '\\---
                .addOtherData("[GoodID]_2", "1234567890123")                       '\\货号
                .addOtherData("[GoodName]_2", "牛逼大衣")                         '\\商品名称   
                .addOtherData("[GoodColor]_2", "红色")                            '\\颜色	
                .addOtherData("[GoodSize]_2", "LM")                               '\\尺码
                .addOtherData("[OriginalPrice]_2", "1000.00")                     '\\吊牌价
                .addOtherData("[Discount]_2", "0.89")                             '\\折扣
                .addOtherData("[SalesQuantity]_2", "1")                           '\\单品数量
                .addOtherData("[CurrentPrice]_2", "890")                          '\\现行价
                '\\---
                .addOtherData("[GoodID]_3", "1234567890123")                       '\\货号
                .addOtherData("[GoodName]_3", "牛逼大衣")                         '\\商品名称   
                .addOtherData("[GoodColor]_3", "红色")                            '\\颜色	
                .addOtherData("[GoodSize]_3", "LM")                               '\\尺码
                .addOtherData("[OriginalPrice]_3", "1000.00")                     '\\吊牌价
                .addOtherData("[Discount]_3", "0.89")                             '\\折扣
                .addOtherData("[SalesQuantity]_3", "1")                           '\\单品数量
                .addOtherData("[CurrentPrice]_3", "890")                          '\\现行价
                '\\---
                .addOtherData("[GoodID]_4", "1234567890123")                       '\\货号
                .addOtherData("[GoodName]_4", "牛逼大衣")                         '\\商品名称   
                .addOtherData("[GoodColor]_4", "红色")                            '\\颜色	
                .addOtherData("[GoodSize]_4", "LM")                               '\\尺码
                .addOtherData("[OriginalPrice]_4", "1000.00")                     '\\吊牌价
                .addOtherData("[Discount]_4", "0.89")                             '\\折扣
                .addOtherData("[SalesQuantity]_4", "1")                           '\\单品数量
                .addOtherData("[CurrentPrice]_4", "890")                          '\\现行价
                '\\---
                .addOtherData("[GoodID]_5", "1234567890123")                       '\\货号
                .addOtherData("[GoodName]_5", "牛逼大衣")                         '\\商品名称   
                .addOtherData("[GoodColor]_5", "红色")                            '\\颜色	
                .addOtherData("[GoodSize]_5", "LM")                               '\\尺码
                .addOtherData("[OriginalPrice]_5", "1000.00")                     '\\吊牌价
                .addOtherData("[Discount]_5", "0.89")                             '\\折扣
                .addOtherData("[SalesQuantity]_5", "1")                           '\\单品数量
                .addOtherData("[CurrentPrice]_5", "890")                          '\\现行价
                '\\---
                .addOtherData("[AllCurrentPrice]", "890")                 '\\总现价
                .addOtherData("[AllOriginalPrice]", "1000.00")            '\\总吊牌价
                .addOtherData("[AllPreferentialAmount]", "110")           '\\总优惠金额
                .addOtherData("[AllSalesQuantity]", "1")                  '\\总销售数量
                .addOtherData("[Payment]", "1000")                          '\\付款
                .addOtherData("[Change]", "110")                         '\\找钱
                '\\---
                .addOtherData("[VIPID]", "王三")                         '\\会员号
                .addOtherData("[VIPName]", "123456789")                  '\\会员姓名
                .addOtherData("[VIPIntegral]", "1233")                   '\\会员总积分       
            End With
            ' Class_MyPrinter.printStart takes a second argument, passed empty here, while the
            ' serial class below takes only the template name.
            stPrinter.printStart(stTemplate, "")
        Else        'COM口
            Dim stPrinter As Class_COM_Printer
            stPrinter = New Class_COM_Printer
            With stPrinter
                ' Same sample data as the driver branch, key for key.
                .addOtherData("1", "5")
                .addOtherData("[SalesMan]", "张三")                               '\\营业员
                .addOtherData("[SalesID]", "123456")                              '\\营业号
                .addOtherData("[OrderID]", "654321")                              '\\小票号
                '\\---
                .addOtherData("[GoodID]_1", "1234567890123")                       '\\货号
                .addOtherData("[GoodName]_1", "牛逼大衣")                         '\\商品名称   
                .addOtherData("[GoodColor]_1", "红色")                            '\\颜色	
                .addOtherData("[GoodSize]_1", "LM")                               '\\尺码
                .addOtherData("[OriginalPrice]_1", "1000.00")                     '\\吊牌价
                .addOtherData("[Discount]_1", "0.89")                             '\\折扣
                .addOtherData("[SalesQuantity]_1", "1")                           '\\单品数量
                .addOtherData("[CurrentPrice]_1", "890")                          '\\现行价
                '\\---
                .addOtherData("[GoodID]_2", "1234567890123")                       '\\货号
                .addOtherData("[GoodName]_2", "牛逼大衣")                         '\\商品名称   
                .addOtherData("[GoodColor]_2", "红色")                            '\\颜色	
                .addOtherData("[GoodSize]_2", "LM")                               '\\尺码
                .addOtherData("[OriginalPrice]_2", "1000.00")                     '\\吊牌价
                .addOtherData("[Discount]_2", "0.89")                             '\\折扣
                .addOtherData("[SalesQuantity]_2", "1")                           '\\单品数量
                .addOtherData("[CurrentPrice]_2", "890")                          '\\现行价
                '\\---
                .addOtherData("[GoodID]_3", "1234567890123")                       '\\货号
                .addOtherData("[GoodName]_3", "牛逼大衣")                         '\\商品名称   
                .addOtherData("[GoodColor]_3", "红色")                            '\\颜色	
                .addOtherData("[GoodSize]_3", "LM")                               '\\尺码
                .addOtherData("[OriginalPrice]_3", "1000.00")                     '\\吊牌价
                .addOtherData("[Discount]_3", "0.89")                             '\\折扣
                .addOtherData("[SalesQuantity]_3", "1")                           '\\单品数量
                .addOtherData("[CurrentPrice]_3", "890")                          '\\现行价
                '\\---
                .addOtherData("[GoodID]_4", "1234567890123")                       '\\货号
                .addOtherData("[GoodName]_4", "牛逼大衣")                         '\\商品名称   
                .addOtherData("[GoodColor]_4", "红色")                            '\\颜色	
                .addOtherData("[GoodSize]_4", "LM")                               '\\尺码
                .addOtherData("[OriginalPrice]_4", "1000.00")                     '\\吊牌价
                .addOtherData("[Discount]_4", "0.89")                             '\\折扣
                .addOtherData("[SalesQuantity]_4", "1")                           '\\单品数量
                .addOtherData("[CurrentPrice]_4", "890")                          '\\现行价
                '\\---
                .addOtherData("[GoodID]_5", "1234567890123")                       '\\货号
                .addOtherData("[GoodName]_5", "牛逼大衣")                         '\\商品名称   
                .addOtherData("[GoodColor]_5", "红色")                            '\\颜色	
                .addOtherData("[GoodSize]_5", "LM")                               '\\尺码
                .addOtherData("[OriginalPrice]_5", "1000.00")                     '\\吊牌价
                .addOtherData("[Discount]_5", "0.89")                             '\\折扣
                .addOtherData("[SalesQuantity]_5", "1")                           '\\单品数量
                .addOtherData("[CurrentPrice]_5", "890")                          '\\现行价
                '\\---
                .addOtherData("[AllCurrentPrice]", "890")                 '\\总现价
                .addOtherData("[AllOriginalPrice]", "1000.00")            '\\总吊牌价
                .addOtherData("[AllPreferentialAmount]", "110")           '\\总优惠金额
                .addOtherData("[AllSalesQuantity]", "1")                  '\\总销售数量
                .addOtherData("[Payment]", "1000")                          '\\付款
                .addOtherData("[Change]", "110")                         '\\找钱
                '\\---
                .addOtherData("[VIPID]", "王三")                         '\\会员号
                .addOtherData("[VIPName]", "123456789")                  '\\会员姓名
                .addOtherData("[VIPIntegral]", "1233")                   '\\会员总积分       
            End With
            stPrinter.printStart(stTemplate)



        End If
        '====        
    End Sub
    '=================================================================================
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Sends a fixed test page that uses no template. The driver branch prints to the name in
        ' ComboBox2, and the serial branch to the chosen port and baud rate.
        If CheckBox4.Checked = True Then
            Dim stSPName As String
            stSPName = ComboBox2.Text
            ' Any text containing "<", such as the placeholder set by GetXiaoPiaoWidth, becomes an
            ' empty printer name before printing.
            If InStr(stSPName, "<") > 0 Then stSPName = ""
            Dim printdoc As Class_Printer_Test = New Class_Printer_Test
            printdoc.printStart(stSPName, True)
            '===
            bTestSP_Flg = True
            '===
        Else
            ' Both serial values are required; unlike Button5_Click, the baud rate is passed on as
            ' text without a numeric check.
            If ComboBox4.Text.Trim = "" Then
                myMsgBoxInfo(0, 0, "请先选择串口名。")
                Return
            End If

            If ComboBox8.Text.Trim = "" Then
                myMsgBoxInfo(0, 0, "请先选择串口波特率。")
                Return
            End If

            Dim printdoc As Class_COM_Printer_Test = New Class_COM_Printer_Test
            printdoc.printStart(ComboBox4.Text.Trim, ComboBox8.Text.Trim, True)

        End If
    End Sub
    '=================================================================================
    '=================================================================================
    '保存当前模板
    '=================================================================================
    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ' Saving needs an open template; the name comes from stTemplateName_Ini, not from the
        ' ListBox1 selection.
        If stTemplateName_Ini = "" Then
            myMsgBoxInfo(0, 0, "请先选择要保持的模板。")
            Return
        End If
        '===
        If WriteTemplate(stTemplateName_Ini) = False Then
            ' WriteTemplate shows its own message when an S field has no variable set and then
            ' returns False, so in that case this box follows it.
            myMsgBoxInfo(0, 0, "当前模板保存失败，请检查重新保存。")
            Return
        End If

        Dim bfind As Boolean = False
        Dim jREturn As Integer
        ' The name is added to the list only if no item matches, so saving an existing template
        ' again does not add a duplicate.
        For jREturn = 0 To ListBox1.Items.Count - 1
            If ListBox1.Items(jREturn).ToString.Trim = stTemplateName_Ini Then
                bfind = True
            End If
        Next
        If bfind = False Then
            ListBox1.Items.Add(stTemplateName_Ini)
        End If
        myMsgBoxOK(0, 0, "当前模板(" & stTemplateName_Ini & ")保存成功，")
    End Sub
    '=================================================================================
    Private Sub ClearTemplate()
        ' Removes from Panel4 the template controls whose name contains T, D, S or C. The loop
        ' counts down because each Remove shifts later controls to lower indexes; counting up
        ' would skip the control that slides into the removed slot.
        Dim iReturn As Integer
        For iReturn = Me.Panel4.Controls.Count - 1 To 0 Step -1
            Dim curButtons As System.Windows.Forms.Label
            curButtons = Me.Panel4.Controls(iReturn)

            ' The last test uses the InStr position itself, which converts to True whenever it is
            ' not zero, so it acts like the other three.
            If InStr(curButtons.Name, "T") > 0 Or InStr(curButtons.Name, "D") > 0 Or InStr(curButtons.Name, "S") > 0 Or InStr(curButtons.Name, "C") Then
                Me.Panel4.Controls.Remove(curButtons)
                curButtons.Dispose()
            End If
        Next
    End Sub
    '=================================================================================
    '新建/删除模板
    '=================================================================================
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        ' The new/delete button shows the confirmation panel with the open template name and marks
        ' the request as a new template. The list selection is cleared so the request is not taken
        ' for a switch.
        TextBox7.Text = stTemplateName_Ini
        Panel16.Visible = True
        bCheckClear_Flg = False
        Dim iReturn As Integer = 0
        iReturn = ListBox1.SelectedIndex
        If iReturn >= 0 Then
            ListBox1.SetSelected(iReturn, False)
        End If
    End Sub
    '=================================================================================
    Private Function GetTemplateName() As String
        ' Returns the first name from T0000 to T9999 that is not already in ListBox1, filling
        ' gaps: with T0000 and T0002 listed it returns T0001. If all 10,000 names are taken it
        ' returns an empty string.
        GetTemplateName = ""
        Dim iReturn As Integer = 0

        Dim bfind As Boolean
        iReturn = 0
        bfind = False

        For iReturn = 0 To 9999
            bfind = False
            ' PadLeft brings the index to four digits, so 7 gives T0007.
            Dim stID As String = "T" & iReturn.ToString.PadLeft(4, "0")
            Dim jReturn As Integer = 0
            For jReturn = 0 To ListBox1.Items.Count - 1
                If stID = ListBox1.Items(jReturn).ToString.Trim Then
                    bfind = True
                    Exit For
                End If
            Next
            If bfind = False Then
                GetTemplateName = stID
                Exit For
            End If
        Next

    End Function
    '=================================================================================
    Private Sub ListBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.Click

        ' With no template open, a click loads the selected file at once. With one open, clicking
        ' another name raises the confirmation panel in switch mode, and clicking the open one
        ' does nothing; the selection stays so Button7_Click can read it.
        If stTemplateName_Ini = "" Then
            If ListBox1.SelectedIndex < 0 Then
                Return
            End If
            ' List items carry no extension, so ".template" is added to build the file name for
            ' ShowMyTemplate, matching the name WriteTemplate saves under.
            Dim stTName As String = ListBox1.SelectedItem.ToString.Trim & ".template"
            ShowMyTemplate(stTName)
        Else
            Dim iReturn As Integer
            iReturn = ListBox1.SelectedIndex
            If iReturn < 0 Then
                Return
            End If

            If stTemplateName_Ini = ListBox1.Items(iReturn).ToString.Trim Then
                Return
            End If
            TextBox7.Text = stTemplateName_Ini
            Panel16.Visible = True
            bCheckClear_Flg = True

        End If
    End Sub
    '=================================================================================
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Confirms the Panel16 prompt. The canvas is cleared first in both modes, so unsaved
        ' layout changes are lost either way.
        ClearTemplate()
        If bCheckClear_Flg = True Then
            ' In switch mode the template selected in ListBox1 is loaded. Any exception, such as
            ' having no selected item, is swallowed and leaves an empty canvas.
            Try
                Dim stTName As String = ListBox1.SelectedItem.ToString.Trim & ".template"
                ShowMyTemplate(stTName)
            Catch ee As Exception

            End Try
        Else
            ' In new mode stTemplateName_Ini is emptied, so PictureBox5_Click refuses to save
            ' until it is set again. TextBox8 is prefilled with the first free T-number, and
            ' Panel19 is shown centred vertically in Panel3 and horizontally over Panel4.
            stTemplateName_Ini = ""
            TextBox8.Text = GetTemplateName()
            With Panel19
                .Top = (Panel3.Height - Panel19.Height) / 2
                .Left = ((Panel4.Width - Panel19.Width) / 2) + Panel4.Left
                .Visible = True
            End With
            Dim iReturn As Integer

            iReturn = ListBox1.SelectedIndex
            If iReturn >= 0 Then
                ListBox1.SetSelected(iReturn, False)
            End If
        End If
        ' Panel16 is hidden in both modes.
        Panel16.Visible = False
    End Sub
    '=================================================================================
    Private Function WriteTemplate(ByVal p As String) As Boolean
        ' Writes the controls on Panel4 to the template file named p and returns True on success.
        ' Controls with L in their name are left out; the rest are ordered top to bottom, then
        ' left to right, so the file lists fields in reading order.
        WriteTemplate = False
        Dim curLabel As Label
        Dim iReturn As Integer
        Dim jReturn As Integer

        ' Holds Panel4 control indexes, not the controls themselves, kept sorted by Top and then
        ' Left as each one is inserted.
        Dim MyArrayList As New ArrayList()  '//创建一个动态一维数组

        jReturn = 0
        iReturn = 0

        Try

            For iReturn = 0 To Me.Panel4.Controls.Count - 1
                curLabel = Me.Panel4.Controls(iReturn)
                If InStr(curLabel.Name, "L") = 0 Then

                    If MyArrayList.Count = 0 Then
                        MyArrayList.Add(iReturn)
                    Else
                        Dim bInsert As Boolean = False
                        ' This is an insertion sort. Scanning from the end, the new index goes
                        ' right after the first entry that is above it, or on the same row and to
                        ' its left; with tops 10 and 30 listed, a control at top 20 passes 30,
                        ' lands after 10 and goes in at position 1. If no such entry exists it
                        ' goes to the front.
                        For jReturn = MyArrayList.Count - 1 To 0 Step -1
                            Dim lReturn As Integer
                            Dim Label2 As Label
                            lReturn = MyArrayList(jReturn)
                            Label2 = Me.Panel4.Controls(lReturn)
                            If curLabel.Top > Label2.Top Then
                                MyArrayList.Insert(jReturn + 1, iReturn)
                                bInsert = True
                                Exit For
                            ElseIf curLabel.Top = Label2.Top Then
                                If curLabel.Left > Label2.Left Then
                                    MyArrayList.Insert(jReturn + 1, iReturn)
                                    bInsert = True
                                    Exit For
                                End If
                            End If
                        Next
                        If bInsert = False Then
                            MyArrayList.Insert(0, iReturn)
                        End If
                    End If
                End If
            Next


            '//取得宽度总的宽度值=====================================================
            Dim stGraphics As System.Drawing.Graphics
            ' k1 comes from Panel26 and k2 from Panel4, converted back from pixels the same way
            ' GetXiaoPiaoWidth does, and both go into the WIDTH header as WA and WT.
            Dim k1 As Integer       '小票机物理有效宽度
            Dim k2 As Integer       '小票机打印宽度

            Dim fPixels As Single   '像素
            stGraphics = System.Drawing.Graphics.FromHwnd(Me.Handle)   '创建今天的桌面
            fPixels = Panel26.Width
            fPixels = PixelsToPhysical(fPixels, stGraphics.DpiX) '获取当前宽度，单位：寸
            k1 = CInt(fPixels)

            fPixels = Panel4.Width
            fPixels = PixelsToPhysical(fPixels, stGraphics.DpiX) '获取当前宽度，单位：寸
            k2 = CInt(fPixels)
            stGraphics.Dispose()

            ' The file begins with the width header and a newline, then opens the first START
            ' group. With no fields at all the result is the header followed by <START></START>.
            Dim stTitle As String = "<WIDTH><WA>" & k1 & "</WA><WT>" & k2 & "</WT></WIDTH>" & Chr(10)
            stTitle = stTitle & "<START>"

            '//=============以下=======================================================
            Dim bStartFlg As Integer = 0
            Dim Label1 As Label
            For jReturn = 0 To MyArrayList.Count - 1
                iReturn = MyArrayList(jReturn)
                Label1 = Me.Panel4.Controls(iReturn)
                ' A new <START> group opens whenever Top differs from the previous entry.
                ' The first entry opens no new group.
                If Label1.Top <> bStartFlg And jReturn > 0 Then
                    ' Tops 10, 10 and 40 give two groups separated by a newline: the first holds
                    ' two H entries and the second holds one.
                    stTitle = stTitle & "</START>" & Chr(10) & "<START>"
                End If
                bStartFlg = Label1.Top
                Dim stTW As String = ""
                ' Fields whose name starts with S store the part of the name that MIni_Right
                ' returns after the underscore instead of their text. Without an underscore,
                ' saving stops with a message and False before the file is opened, so an existing
                ' file stays unchanged.
                If VB.Left(Label1.Name, 1) = "S" Then
                    If InStr(Label1.Name, "_") > 0 Then
                        stTW = MIni_Right(Label1.Name, "_").Trim
                    Else
                        myMsgBoxInfo(0, 0, "保存前请先设置变量内容。")
                        WriteTemplate = False
                        Return WriteTemplate
                    End If
                Else
                    stTW = Label1.Text.Trim
                End If
                ' Each entry is <H>prefix|value|Left|Top</H>, where prefix is the first letter of
                ' the control name. Left and Top are Panel4 pixels, unlike the physical widths in
                ' the header.
                stTitle = stTitle & "<H>" & VB.Left(Label1.Name, 1) & "|" & stTW & "|" & Label1.Left & "|" & Label1.Top & "</H>"
            Next
            stTitle = stTitle & "</START>"
            '//=============以上=======================================================
            Dim FileHandle As System.IO.FileInfo = New System.IO.FileInfo(Application.StartupPath & "\Template\" & p.Trim & ".template")
            Dim Line As System.IO.StreamWriter = FileHandle.CreateText
            Line.Write(stTitle)   '//写新行
            Line.Flush()
            Line.Close()
            WriteTemplate = True
        Catch ee As Exception
            ' Any exception while sorting, measuring or writing becomes a False result with no
            ' message here; PictureBox5_Click then shows its own failure box.
            WriteTemplate = False
        End Try
    End Function
End Class

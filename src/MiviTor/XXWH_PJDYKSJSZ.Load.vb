' Sets up a receipt-template designer form inside the main window, loads the saved templates and
' places each template item as a clickable label on a design panel. The Load handler runs first.
' It sizes the form to Main.Panel1, lays out the panels, fills the combo boxes, builds the helper
' panels, and then calls ListBox1_ShowIni. ListBox1_ShowIni lists the .template files and passes
' the default one (named by GetMyTemplate from the XPPrinter table) to ShowMyTemplate.
' ShowMyTemplate resizes Panel4 and Panel26 from the file's widths, adds the labels and records
' stTemplateName_Ini. The toolbar picture boxes only change hover borders, the Panel4 cursor and
' the numeric mode kept in nDesignFlg.
Imports System
Imports System.IO
Imports System.IO.Ports

Partial Public Class XXWH_PJDYKSJSZ
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws a 3D frame inside Panel16 from four 2-pixel labels laid along its left, right, top and
    ''' bottom edges, then centers Panel16 on the form and hides it. Load calls this only after the
    ''' form has taken Main.Panel1's size, so the centering uses that final area.
    ''' </summary>
    Private Sub Tishi_Inifo()
        Dim mylabel1 As New Label
        Dim mylabel2 As New Label

        Dim mylabel3 As New Label
        Dim mylabel4 As New Label

        With mylabel1
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Panel16.Height

        End With
        With mylabel2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = Panel16.Width - 2
            .Height = Panel16.Height

        End With
        With mylabel3
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = Panel16.Width
            .Height = 2

        End With
        With mylabel4
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = Panel16.Height - 2
            .Left = 0
            .Width = Panel16.Width
            .Height = 2

        End With

        With Panel16
            ' The "/" operator gives a Double, which VB rounds when it is stored in the integer
            ' Top and Left properties.
            .Top = (Me.Height - Panel16.Height) / 2
            .Left = (Me.Width - Panel16.Width) / 2
            .Controls.Add(mylabel1)
            .Controls.Add(mylabel2)
            .Controls.Add(mylabel3)
            .Controls.Add(mylabel4)
            .Visible = False
        End With
    End Sub
    ''' <summary>
    ''' Returns the default template's file name, built from the Template column of the XPPrinter
    ''' row with the lowest id. For example, a stored " Shop1 " becomes "Shop1.template", which
    ''' ListBox1_ShowIni compares with the file names on disk. It returns "" when there are no rows
    ''' or the value is null. It also returns "" after any exception, once it has shown an error
    ''' box.
    ''' </summary>
    Private Function GetMyTemplate() As String
        Dim Data_Set As DataSet
        Dim Data_Sheet As String

        GetMyTemplate = ""
        Data_Sheet = "SYXX"
        Try
            Dim sql As String = "select [Template] from XPPrinter order by id"
            Data_Set = FIni_DB_Select(sql, Data_Sheet)
            If Data_Set.Tables(Data_Sheet).Rows.Count > 0 Then
                If IsDBNull(Data_Set.Tables(Data_Sheet).Rows(0).Item(0)) = True Then
                    GetMyTemplate = ""

                Else
                    GetMyTemplate = Data_Set.Tables(Data_Sheet).Rows(0).Item(0).ToString.Trim & ".template"
                End If
            End If
            ' Clear and Dispose run only when the query succeeds; if an exception is thrown, the
            ' Catch handles it and these two calls are skipped.
            Data_Set.Clear()
            Data_Set.Dispose()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")

        End Try
    End Function
    ''' <summary>
    ''' Maps a bracketed field name to a run of '#' characters that stands in for the value on the
    ''' design panel. The branches are tested in order, and the first field name found anywhere in p
    ''' wins. For example, "[GoodID]" gives 15 '#'. An unknown name gives "", so its label shows no
    ''' text. The counts match the ComboBox1 entries filled in Load.
    ''' </summary>
    Private Function GetSelectLeng(ByVal p As String) As String
        GetSelectLeng = ""
        If InStr(p, "[SalesMan]") > 0 Then
            GetSelectLeng = "#####"
        ElseIf InStr(p, "[SalesID]") > 0 Then
            GetSelectLeng = "######"
        ElseIf InStr(p, "[OrderID]") > 0 Then
            GetSelectLeng = "######"
        ElseIf InStr(p, "[GoodID]") > 0 Then
            GetSelectLeng = "###############"
        ElseIf InStr(p, "[GoodName]") > 0 Then
            GetSelectLeng = "######"
        ElseIf InStr(p, "[GoodColor]") > 0 Then
            GetSelectLeng = "#####"
        ElseIf InStr(p, "[GoodSize]") > 0 Then
            GetSelectLeng = "#####"
        ElseIf InStr(p, "[OriginalPrice]") > 0 Then
            GetSelectLeng = "######"
        ElseIf InStr(p, "[Discount]") > 0 Then
            GetSelectLeng = "###"
        ElseIf InStr(p, "[SalesQuantity]") > 0 Then
            GetSelectLeng = "####"
        ElseIf InStr(p, "[CurrentPrice]") > 0 Then
            GetSelectLeng = "######"
        ElseIf InStr(p, "[AllCurrentPrice]") > 0 Then
            GetSelectLeng = "######"
        ElseIf InStr(p, "[AllOriginalPrice]") > 0 Then
            GetSelectLeng = "######"
        ElseIf InStr(p, "[AllPreferentialAmount]") > 0 Then
            GetSelectLeng = "#####"
        ElseIf InStr(p, "[AllSalesQuantity]") > 0 Then
            GetSelectLeng = "####"
        ElseIf InStr(p, "[Payment]") > 0 Then
            GetSelectLeng = "######"
        ElseIf InStr(p, "[Change]") > 0 Then
            GetSelectLeng = "###"
        ElseIf InStr(p, "[VIPID]") > 0 Then
            GetSelectLeng = "#########"
        ElseIf InStr(p, "[VIPName]") > 0 Then
            GetSelectLeng = "#####"
        ElseIf InStr(p, "[VIPIntegral]") > 0 Then
            GetSelectLeng = "######"
        End If
    End Function
    ''' <summary>
    ''' Sets Panel26's width from w using PhysicalToPixels at the screen's horizontal DPI, read from
    ''' a Graphics created for this form, and then recenters Panel26 inside Panel3.
    ''' </summary>
    Private Sub XPTemplate_WidthA(ByVal w As Single)
        Dim g As Graphics = Graphics.FromHwnd(Me.Handle)
        With Panel26
            .Width = PhysicalToPixels(w, g.DpiX)
            .Left = (Panel3.Width - Panel26.Width) / 2

        End With
        g.Dispose()


    End Sub
    ''' <summary>
    ''' Does the same for Panel4. Panel4 is the panel that holds the template labels, so its width
    ''' is the template's &lt;WT&gt; value.
    ''' </summary>
    Private Sub XPTemplate_WidthT(ByVal w As Single)
        Dim g As Graphics = Graphics.FromHwnd(Me.Handle)
        With Panel4
            .Width = PhysicalToPixels(w, g.DpiX)
            .Left = (Panel3.Width - Panel4.Width) / 2

        End With
        g.Dispose()
    End Sub
    ''' <summary>
    ''' Reads a template file from the Template folder under the startup path. The first line must
    ''' contain "&lt;WIDTH&gt;&lt;WA&gt;" and carry numeric &lt;WA&gt; and &lt;WT&gt; values. Every
    ''' line, the first included, is then searched for a &lt;START&gt;…&lt;/START&gt; section. Each
    ''' &lt;H&gt;…&lt;/H&gt; item in that section becomes one label on Panel4. All failures,
    ''' including conversion errors, end with the same "reload the template" message.
    ''' </summary>
    Private Sub ShowMyTemplate(ByVal p As String)
        Dim mystr As String
        Dim myWA As Single
        Dim myWT As Single
        Dim kkk As Integer
        Dim mylabel As Label
        Dim myTemplate As String
        Dim myQuotedStr As String
        Dim myCoordinate As String
        Dim myY As Integer
        Dim myX As Integer
        Dim lll As Integer
        Dim myTable As String
        Dim mytext As StreamReader = Nothing
        Try
            myTable = ""
            Dim myfile As New FileInfo(Application.StartupPath & "\" & "Template" & "\" & p)
            mytext = myfile.OpenText
            mystr = mytext.ReadLine
            ' Checks the header first, before any panel is resized, so a file with a bad header
            ' leaves the current layout unchanged.
            If InStr(mystr, "<WIDTH><WA>") = 0 Then
                myMsgBoxInfo(0, 0, "小票模板(" & p & ")读取错误，请重新设置模板。")
                Exit Sub
            End If
            myTable = StrDivision(mystr, "<WA>", "</WA>")
            If myTable = "" Then
                myMsgBoxInfo(0, 0, "小票模板(" & p & ")读取错误，请重新设置模板。")
                Exit Sub
            End If
            ' CSng throws on text that is not a number, and the exception goes to the Catch below.
            myWA = CSng(myTable)
            myTable = StrDivision(mystr, "<WT>", "</WT>")
            If myTable = "" Then
                myMsgBoxInfo(0, 0, "小票模板(" & p & ")读取错误，请重新设置模板。")
                Exit Sub
            End If
            myWT = CSng(myTable)
            XPTemplate_WidthA(myWA)
            XPTemplate_WidthT(myWT)

            myQuotedStr = ""
            myCoordinate = ""
            kkk = 0
            myX = 0
            myY = 0
            myTemplate = ""

            ' mystr still holds the header line when the loop starts, so any <START> section on
            ' that line is also processed.
            While Not mystr Is Nothing

                myTable = StrDivision(mystr, "<START>", "</START>")
                Do
                    ' An empty result means no further <H> item remains, and it also stops the
                    ' loop at an empty <H></H>. Either way, the code moves on to the next line.
                    myQuotedStr = StrDivision(myTable, "<H>", "</H>")
                    If myQuotedStr = "" Then Exit Do
                    
                    mylabel = New label
                    ' Items whose kind letter is S and that contain "[" are variable fields. The
                    ' coordinate steps split the item at its '|' separators: two MIni_Right calls
                    ' and then MIni_Left give X, and three MIni_Right calls give Y. This fits an
                    ' item of the form S|[Field]|X|Y.
                    If InStr(myQuotedStr, "[") > 0 And myQuotedStr(0) = "S" Then
                        myTemplate = StrDivision(myQuotedStr, "S|", "|")
                        myCoordinate = MIni_Right(myQuotedStr, "|")
                        myCoordinate = MIni_Right(myCoordinate, "|")
                        myCoordinate = MIni_Left(myCoordinate, "|")
                        ' The String is converted implicitly to Integer here. A coordinate that is
                        ' not a number throws and ends the whole load through the Catch.
                        myX = myCoordinate
                        myCoordinate = MIni_Right(myQuotedStr, "|")
                        myCoordinate = MIni_Right(myCoordinate, "|")
                        myCoordinate = MIni_Right(myCoordinate, "|")
                        myY = myCoordinate
                        With mylabel
                            .Top = myY
                            .Left = myX
                            .AutoSize = True
                            .BorderStyle = BorderStyle.None
                            .BackColor = Color.FromArgb(255, 192, 192)
                            .TextAlign = ContentAlignment.MiddleCenter
                            ' The label shows '#' placeholders instead of the field name, so its
                            ' auto-sized width approximates the printed value's width.
                            .Text = GetSelectLeng(myTemplate)
                            ' The name keeps the field text after "S{index}_". kkk numbers every
                            ' item in the file, so no two names repeat within a single load.
                            .Name = "S" & kkk & "_" & myTemplate

                        End With
                        Panel4.Controls.Add(mylabel)
                        AddHandler mylabel.Click, AddressOf SelectTextClick

                    ElseIf myQuotedStr(0) = "D" Then
                        myTemplate = StrDivision(myQuotedStr, "D|", "|")
                        myCoordinate = MIni_Right(myQuotedStr, "|")
                        myCoordinate = MIni_Right(myCoordinate, "|")
                        myCoordinate = MIni_Left(myCoordinate, "|")
                        myX = myCoordinate
                        myCoordinate = MIni_Right(myQuotedStr, "|")
                        myCoordinate = MIni_Right(myCoordinate, "|")
                        myCoordinate = MIni_Right(myCoordinate, "|")
                        myY = myCoordinate
                        With mylabel
                            .Top = myY
                            .Left = myX
                            .AutoSize = True
                            .BorderStyle = BorderStyle.None
                            .BackColor = Color.FromArgb(255, 255, 128)
                            .TextAlign = ContentAlignment.MiddleCenter
                            .Text = myTemplate
                            .Name = "D" & kkk

                        End With
                        Panel4.Controls.Add(mylabel)
                        AddHandler mylabel.Click, AddressOf LabelTextClick

                    ElseIf myQuotedStr(0) = "T" Then
                        myTemplate = StrDivision(myQuotedStr, "T|", "|")
                        myCoordinate = MIni_Right(myQuotedStr, "|")
                        myCoordinate = MIni_Right(myCoordinate, "|")
                        myCoordinate = MIni_Left(myCoordinate, "|")
                        myX = myCoordinate
                        myCoordinate = MIni_Right(myQuotedStr, "|")
                        myCoordinate = MIni_Right(myCoordinate, "|")
                        myCoordinate = MIni_Right(myCoordinate, "|")
                        myY = myCoordinate
                        With mylabel
                            .Top = myY
                            .Left = myX
                            .AutoSize = True
                            .BorderStyle = BorderStyle.None
                            .BackColor = Color.FromArgb(255, 255, 128)
                            .TextAlign = ContentAlignment.MiddleCenter
                            .Text = myTemplate
                            .Name = "T" & kkk

                        End With
                        Panel4.Controls.Add(mylabel)
                        AddHandler mylabel.Click, AddressOf LabelTextClick

                    Else
                        myTemplate = StrDivision(myQuotedStr, "C|", "|")
                        myCoordinate = MIni_Right(myQuotedStr, "|")
                        myCoordinate = MIni_Right(myCoordinate, "|")
                        myCoordinate = MIni_Left(myCoordinate, "|")
                        myX = myCoordinate
                        myCoordinate = MIni_Right(myQuotedStr, "|")
                        myCoordinate = MIni_Right(myCoordinate, "|")
                        myCoordinate = MIni_Right(myCoordinate, "|")
                        myY = myCoordinate
                        With mylabel
                            .Top = myY
                            .Left = myX
                            .AutoSize = True
                            .BorderStyle = BorderStyle.None
                            .BackColor = Color.FromArgb(192, 255, 192)
                            .TextAlign = ContentAlignment.MiddleCenter
                            .Text = myTemplate
                            .Name = "C" & kkk

                        End With
                        Panel4.Controls.Add(mylabel)
                        AddHandler mylabel.Click, AddressOf CycleClick

                    End If
                    kkk = kkk + 1
                    ' lll is the 1-based position of the first "</H>" plus 3, which is the length
                    ' of the text up to the end of that closing tag. For "<H>a</H><H>b</H>" (16
                    ' characters), InStr gives 5, so lll is 8, and Right keeps the last 8
                    ' characters, "<H>b</H>".
                    lll = InStr(myTable, "</H>") + 3
                    ' When nothing follows the last closing tag, the line is finished, and the
                    ' code stops before Right would be asked for zero or fewer characters.
                    If lll >= myTable.Length Then Exit Do
                    myTable = Strings.Right(myTable, myTable.Length - lll)
                Loop

                mystr = mytext.ReadLine

            End While


            mytext.Close()
            ' The current template name is recorded only after every line has been read without
            ' error. It is the part of the file name before the first ".".
            stTemplateName_Ini = MIni_Left(p, ".")
        Catch ex As Exception
            myMsgBoxInfo(0, 0, "小票模板(" & p & ")读取错误，请重新设置模板。")

        Finally
            ' The early Exit Sub paths also pass through Finally, so the reader is closed on every
            ' path. Closing a StreamReader a second time has no further effect.
            If mytext IsNot Nothing Then mytext.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Creates the Template folder if it is missing and adds every *.template file, without its
    ''' extension, to ListBox1. The file whose name equals GetMyTemplate's result is selected and
    ''' loaded into the designer. kkk counts only template files, so it stays equal to the ListBox
    ''' index of the file just added.
    ''' </summary>
    Private Sub ListBox1_ShowIni()
        Dim kkk As Integer
        Dim myDirectory As New DirectoryInfo(Application.StartupPath & "\" & "Template" & "\")
        Dim myFiles() As FileInfo
        If Not myDirectory.Exists Then
            myDirectory.Create()
            Label2.Visible = True
        End If
        Dim myPrinter As String
        myPrinter = GetMyTemplate()
        myFiles = myDirectory.GetFiles()
        Label2.Visible = True
        Dim S As String = ""
        kkk = 0
        For Each myfile As FileInfo In myFiles
            ' A length of 9 is exactly ".template", so only files with that suffix are listed.
            If Strings.Right(myfile.Name, 9) = ".template" Then
                S = MIni_Left(myfile.Name, ".")
                ListBox1.Items.Add(S)
                If myfile.Name = myPrinter Then
                    ListBox1.SelectedIndex = kkk
                    ShowMyTemplate(myfile.Name)
                End If
                kkk = kkk + 1
            End If
        Next
    End Sub
    Private Sub ToolTip_Ini()
        With ToolTip1
            .IsBalloon = True
            .UseAnimation = True = True
            .SetToolTip(PictureBox4, "新建模板")
            .SetToolTip(PictureBox5, "保存模板")
            .SetToolTip(PictureBox6, "设置默认模板")
            .SetToolTip(PictureBox29, "清理模板")
            .SetToolTip(PictureBox25, "模板打印测试")
            .SetToolTip(PictureBox10, "显示\隐藏标尺")
            .SetToolTip(PictureBox11, "居左")
            .SetToolTip(PictureBox12, "居中")
            .SetToolTip(PictureBox13, "居右")
            .SetToolTip(PictureBox24, "删除对象")
            .SetToolTip(PictureBox7, "小票打印机设置")
            .SetToolTip(PictureBox8, "顾显设置")
            .SetToolTip(PictureBox9, "钱箱设置")
            .SetToolTip(PictureBox1, "文本对象")
            .SetToolTip(PictureBox2, "日期对象")
            .SetToolTip(PictureBox3, "变量对象")
            .SetToolTip(PictureBox26, "上线对象")
            .SetToolTip(PictureBox27, "下线对象")
        End With
    End Sub
    ''' <summary>
    ''' Fills ComboBox4 with the serial port names reported by the system and selects the first one.
    ''' When no ports exist, the box stays empty and has no selection.
    ''' </summary>
    Private Sub GetMyCom()
        Dim i As Integer
        Dim obj As String()
        obj = SerialPort.GetPortNames()
        i = 0
        If obj.Length > 0 Then

            For i = 0 To obj.Length - 1
                ComboBox4.Items.Add(obj(i))
            Next i
            ComboBox4.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' The form stays hidden while it is laid out and becomes an MDI child covering Main.Panel1.
    ''' The order matters: the containers (Panel5 as the top strip, Panel2 as the left column,
    ''' Panel3 as the design area) must be sized before anything is centered in them. The template
    ''' is loaded last, because it may override the default panel widths.
    ''' </summary>
    Private Sub XXWH_PJDYKSJSZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Visible = False
        Me.MdiParent = Main
        With Me
            .Top = Main.Panel1.Top
            .Left = Main.Panel1.Left
            .Width = Main.Panel1.Width
            .Height = Main.Panel1.Height
        End With

        With Panel5
            .Top = 0
            .Left = 0
            .Width = Me.Width

        End With
        With Panel2
            .Top = Panel5.Height
            .Left = 0
            .Height = Me.Height - Panel5.Height

        End With
        With Panel3
            .Top = Panel5.Height
            .Left = Panel2.Width
            .Height = Me.Height - Panel5.Height
            .Width = Me.Width - Panel2.Width

        End With
        With Panel1
            .Top = 0
            .Left = 0
            .Width = Panel2.Width

        End With

      

        ' These values are provisional. The width is replaced further down, but the 1500-pixel
        ' height remains and is later copied to HeightLimit.
        With Panel4
            .Top = 10
            .Width = 310
            .Left = (Panel3.Width - Panel4.Width) / 2
            .Height = 1500

        End With
        ' Panel26 starts 10 pixels left of Panel4's centered position, but its width and left
        ' position are recalculated below.
        With Panel26
            .Top = Panel4.Top
            .Left = (Panel3.Width - Panel4.Width) / 2 - 10
            .Width = 300
            .Height = Panel4.Height
        End With

        DrawNetLine()

        AddNewShowForm_Inifo()
        AddNewSelectForm_Inifo()
        XiaoPiaoPrinter_Set()
        Tishi_Inifo()
        CreateTemplate_Inifo()
        TemplateForm_Inifo()
        TemplateDeleteForm_Inifo()
        MoneyBoxForm_Inifo()
        CustomerMonitor_Inifo()
        ' ComboBox3 and ComboBox7 offer the same two choices, 58 and 74, and both default to 58.
        With ComboBox3
            .Items.Add("58")
            .Items.Add("74")
            .SelectedIndex = 0
        End With
        With ComboBox7
            .Items.Add("58")
            .Items.Add("74")
            .SelectedIndex = 0
        End With

        GetMyCom()

        With ComboBox8
            .Items.Add("2400")
            .Items.Add("3600")
            .Items.Add("9600")
            .Items.Add("19200")
            ' Index 2 selects 9600 as the default speed.
            .SelectedIndex = 2
        End With

        

        ' The '#' counts in these entries match the ones GetSelectLeng returns for the
        ' corresponding bracketed field names.
        With ComboBox1
            .Items.Add("员工姓名[#####]")
            .Items.Add("员工编号[######]")
            .Items.Add("流水号[######]")
            .Items.Add("商品编号[###############]")
            .Items.Add("商品名称[######]")
            .Items.Add("商品颜色[#####]")
            .Items.Add("商品尺码[#####]")
            .Items.Add("商品铭牌价[######]")
            .Items.Add("折扣[###]")
            .Items.Add("此商品销售数量[####]")
            .Items.Add("商品售价[######]")
            .Items.Add("此订单售价[######]")
            .Items.Add("此订单铭牌价[######]")
            .Items.Add("此订单优惠金额[#####]")
            .Items.Add("此订单销售数量[####]")
            .Items.Add("此订单付款金额[######]")
            .Items.Add("此订单找零金额[###]")
            .Items.Add("会员编号[#########]")
            .Items.Add("会员姓名[#####]")
            .Items.Add("会员积分[######]")

        End With
        ' ListBox2 is placed directly under TextBox3 at the same width and starts hidden, so it
        ' can appear as a dropdown for that box.
        With ListBox2
            .Top = TextBox3.Top + TextBox3.Height
            .Left = TextBox3.Left
            .Width = TextBox3.Width
            .Height = 164
            .Visible = False
        End With

       

        ' The scroll bar is docked by hand along Panel3's right edge and spans the full height
        ' below Panel5.
        With VScrollBar1
            .Top = 0
            .Left = Panel3.Width - VScrollBar1.Width
            .Height = Me.Height - Panel5.Height

        End With

        Panel3.Controls.Add(VScrollBar1)
        Dim g As Graphics = Graphics.FromHwnd(Me.Handle)

        ' The defaults are 48 for Panel4 and 58 for Panel26, converted at the screen DPI.
        ' WidthLimit and HeightLimit record these defaults before ListBox1_ShowIni runs, so a
        ' loaded template's <WT> width does not update them.
        Panel4.Width = PhysicalToPixels(48.0F, g.DpiX)

        Panel4.Left = (Panel3.Width - Panel4.Width) / 2
        WidthLimit = Panel4.Width

        HeightLimit = Panel4.Height
        Panel26.Width = PhysicalToPixels(58.0F, g.DpiX)

        Dim j As Single = PhysicalToPixels(10.0F, g.DpiX)

        Panel26.Left = (Panel3.Width - Panel26.Width) / 2
        g.Dispose()

        With ListBox1
            .Height = Panel3.Height - ListBox1.Top - 12
        End With
        ' This call may run ShowMyTemplate, which resizes and recenters Panel4 and Panel26 from
        ' the default template's widths.
        ListBox1_ShowIni()

        With MySuperDataView1
            .setTextBoxColumn("序号", "序号")
            .setTextBoxColumn("模板名称", "模板名称")
            .setTextBoxColumn("最近修改时间", "最近修改时间")

            .SetHead(0, 40)
            .SetHead(1, 150)
            .SetHead(2, 0)

            .setRowReadOnly(0) = True

            .setColumnsReadOnly(0) = True
            .setColumnsReadOnly(1) = True
            .setColumnsReadOnly(2) = True

        End With

        ToolTip_Ini()
    End Sub

   
    
    ''' <summary>
    ''' Moves both design panels together so the labels on Panel4 stay lined up with Panel26. Each
    ''' scroll step shifts them 10 pixels from a top of 12; for example, a value of 5 gives a top of
    ''' -38.
    ''' </summary>
    Private Sub VScrollBar1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VScrollBar1.ValueChanged
        Dim a As Integer

        a = 12 - VScrollBar1.Value * 10
        Panel4.Top = a
        Panel26.Top = a

    End Sub

   
    ''' <summary>
    ''' Only the hovered tool button shows a border. Each MouseMove handler sets its own border and
    ''' clears the others, and MouseLeave clears its own.
    ''' </summary>
    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        PictureBox1.BorderStyle = BorderStyle.None
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        PictureBox1.BorderStyle = BorderStyle.FixedSingle
        PictureBox2.BorderStyle = BorderStyle.None
        PictureBox3.BorderStyle = BorderStyle.None
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.BorderStyle = BorderStyle.None

    End Sub

    Private Sub PictureBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove
        PictureBox2.BorderStyle = BorderStyle.FixedSingle
        PictureBox1.BorderStyle = BorderStyle.None
        PictureBox3.BorderStyle = BorderStyle.None
    End Sub

    Private Sub PictureBox3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        PictureBox3.BorderStyle = BorderStyle.None
    End Sub
    Private Sub PictureBox3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseMove
        PictureBox3.BorderStyle = BorderStyle.FixedSingle
        PictureBox1.BorderStyle = BorderStyle.None
        PictureBox2.BorderStyle = BorderStyle.None

    End Sub

    Private Sub PictureBox26_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox26.MouseLeave
        PictureBox26.BorderStyle = BorderStyle.None
    End Sub

    Private Sub PictureBox26_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox26.MouseMove
        PictureBox26.BorderStyle = BorderStyle.FixedSingle
        PictureBox3.BorderStyle = BorderStyle.None
        PictureBox1.BorderStyle = BorderStyle.None
        PictureBox2.BorderStyle = BorderStyle.None

    End Sub

    Private Sub PictureBox27_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox27.MouseLeave
        PictureBox27.BorderStyle = BorderStyle.None

    End Sub

    Private Sub PictureBox27_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox27.MouseMove
        PictureBox27.BorderStyle = BorderStyle.FixedSingle
        PictureBox26.BorderStyle = BorderStyle.None
        PictureBox3.BorderStyle = BorderStyle.None
        PictureBox1.BorderStyle = BorderStyle.None
        PictureBox2.BorderStyle = BorderStyle.None

    End Sub

  
    ''' <summary>
    ''' Leaving the toolbar panel clears all five tool borders, in case a MouseLeave on a picture
    ''' box was missed.
    ''' </summary>
    Private Sub Panel2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel2.MouseLeave

        PictureBox3.BorderStyle = BorderStyle.None
        PictureBox1.BorderStyle = BorderStyle.None
        PictureBox2.BorderStyle = BorderStyle.None
        PictureBox26.BorderStyle = BorderStyle.None
        PictureBox27.BorderStyle = BorderStyle.None

    End Sub

    ''' <summary>
    ''' Choosing a tool switches Panel4 to a cross cursor and stores the tool's mode. By the
    ''' tooltips, the modes are 0 for text, 1 for date, 2 for variable, 4 for the upper line and 5
    ''' for the lower line; no tool here sets 3.
    ''' </summary>
    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        Panel4.Cursor = Cursors.Cross
        nDesignFlg = 0
    End Sub

    Private Sub PictureBox2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseUp
        Panel4.Cursor = Cursors.Cross
        nDesignFlg = 1
    End Sub

    Private Sub PictureBox3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseUp
        Panel4.Cursor = Cursors.Cross
        nDesignFlg = 2
    End Sub

    Private Sub PictureBox26_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox26.MouseUp
        Panel4.Cursor = Cursors.Cross
        nDesignFlg = 4
    End Sub

    Private Sub PictureBox27_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox27.MouseUp
        Panel4.Cursor = Cursors.Cross
        nDesignFlg = 5
    End Sub

    
End Class

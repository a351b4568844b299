' Handlers for a settings form: saving print templates and listing their names in ListBox1,
' choosing a default template stored in XPPrinter, and listing and deleting .template files in the
' Template folder under the startup path. They also configure a serial-port customer display
' (CustomerMonitor table) and a cash drawer (MoneyBox table). Each setting works the same way: a
' click centres a panel and fills its controls from the database, a close button hides it, and a
' save button runs one UPDATE through FIni_DB_Exece. The save buttons also copy the new values
' into shared Ini_ variables so the rest of the program sees them without rereading the database.
Imports System.IO
Imports System.Drawing.Printing  '打印机的类
Imports System.Data.OleDb
Imports Microsoft.VisualBasic ' 引用VB类库
Imports System.Windows.Forms
Imports Microsoft.Office.Interop
Imports System.IO.Ports

Partial Public Class XXWH_PJDYKSJSZ
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shown whenever MySuperDataView1_Show rebuilds the template list.
    ''' </summary>
    Friend WithEvents Label2 As System.Windows.Forms.Label

    ''' <summary>
    ''' Saves the template named in TextBox7 through WriteTemplate; on failure it only reports and
    ''' returns, leaving the list and panels untouched. On success the name is added to ListBox1
    ''' only when no existing entry matches it (trimmed, case-sensitive), and the editor is cleared.
    ''' Then either the selected template is reloaded or a new name is requested in Panel19,
    ''' depending on bCheckClear_Flg.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim MyIsSame As Boolean
        'TextBox7
        If WriteTemplate(TextBox7.Text.Trim()) = False Then
            myMsgBoxInfo(0, 0, "当前模板保存失败，请检查重新保存。")
            Exit Sub
        Else
            '保存成功
            MyIsSame = False
            '检查是否已存在
            For i = 0 To ListBox1.Items.Count - 1
                ' The loop keeps scanning after a match; the result is the same, it just sets the
                ' flag again.
                If ListBox1.Items(i).ToString().Trim() = TextBox7.Text.Trim() Then
                    MyIsSame = True
                End If
            Next
            If MyIsSame = False Then
                ListBox1.Items.Add(TextBox7.Text.Trim())
            End If

            myMsgBoxOK(0, 0, "当前模板(" & TextBox7.Text.Trim() & ")保存成功，")
            ClearTemplate() '清空


            ' Reopens the template selected in the list. If nothing is selected, SelectedItem is
            ' Nothing and ToString throws; the empty Catch then leaves the freshly cleared editor
            ' as it is.
            If bCheckClear_Flg = True Then
                Dim stName As String
                Try
                    stName = ListBox1.SelectedItem.ToString().Trim() & ".template"
                    ShowMyTemplate(stName)
                Catch ex As Exception
                End Try
            Else
                ' Resets the working name and proposes a new one from GetTemplateName. Panel19 is
                ' centred vertically on Panel3 and horizontally on Panel4, with the offset by
                ' Panel4.Left placing it over Panel4 on the form.
                stTemplateName_Ini = ""
                TextBox8.Text = GetTemplateName()

                With Panel19
                    .Top = (Panel3.Height - Panel19.Height) / 2
                    .Left = (Panel4.Width - Panel19.Width) / 2 + Panel4.Left
                    .Visible = True
                End With

                ' The index is guarded because SetSelected throws for -1 when nothing is selected.
                ' Deselecting leaves SelectedIndex at -1.
                Dim myIndex As Integer
                myIndex = ListBox1.SelectedIndex
                If myIndex >= 0 Then
                    ListBox1.SetSelected(myIndex, False)
                End If

            End If

            ' Reached on every successful save, whichever branch ran above.
            Panel16.Visible = False

        End If

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Panel19.Visible = False
    End Sub

    Private Sub PictureBox28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox28.Click
        Panel19.Visible = False
    End Sub

    ''' <summary>
    ''' Accepts the proposed name as the working template name. It is appended as a new entry even
    ''' if the list already holds that name, and the last index, which is that entry, is selected.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        stTemplateName_Ini = TextBox8.Text.Trim()
        ListBox1.Items.Add(stTemplateName_Ini)
        ListBox1.SelectedIndex = ListBox1.Items.Count - 1
        Panel19.Visible = False
    End Sub

    ''' <summary>
    ''' The UPDATE has no WHERE clause, so every XPPrinter row gets the name. Single quotes are
    ''' doubled so a name like a'b is stored as a'b rather than breaking the literal. Panel13 is
    ''' hidden only after the update succeeds.
    ''' </summary>
    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        Try
            Dim stSQL As String
            stSQL = "UPDATE XPPrinter set [Template]='" & Replace(stTemplateName_Ini, "'", "''") & "'"
            FIni_DB_Exece(stSQL)
            Panel13.Visible = False
            myMsgBoxOK(0, 0, "默认模板(" & stTemplateName_Ini & ")设置成功。")
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
        End Try
    End Sub

    ''' <summary>
    ''' Returns False without touching ComboBox5 when no ports exist, so old items stay. Otherwise
    ''' it replaces the items with the port names and returns True.
    ''' </summary>
    Private Function ShowCom_Ini() As Boolean
        Dim bFlag As Boolean
        bFlag = False
        Dim i As Integer
        Dim stComName As String

        i = 0
        If SerialPort.GetPortNames().Length = 0 Then
            ShowCom_Ini = False
            Exit Function
        End If

        ComboBox5.Items.Clear()
        For i = 0 To SerialPort.GetPortNames().Length - 1
            stComName = SerialPort.GetPortNames()(i)
            ComboBox5.Items.Add(stComName)
        Next

        bFlag = True
        ShowCom_Ini = bFlag
    End Function

    '显示系统的设置信息
    Private Sub CustomerMonitor_Ini()
        Dim SQL, SqlText, Matip As String
        Dim ds As DataSet, i As Integer

        Matip = "SYXX"

        Try
            SQL = "select ComName, Parity, Flg from CustomerMonitor"
            ds = FIni_DB_Select(SQL, Matip)
            If ds.Tables(Matip).Rows.Count <= 0 Then
                myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Else
                If ds.Tables(Matip).Rows(0).Item(2).ToString().Trim() = 1 Then
                    CheckBox3.Checked = False
                    ComboBox5.Text = ds.Tables(Matip).Rows(0).Item(0).ToString().Trim()
                    ComboBox6.Text = ds.Tables(Matip).Rows(0).Item(1).ToString().Trim()
                Else
                    CheckBox3.Checked = True
                    ComboBox5.Text = ds.Tables(Matip).Rows(0).Item(0).ToString().Trim()
                    ComboBox6.Text = ds.Tables(Matip).Rows(0).Item(1).ToString().Trim()
                End If
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    ''' <summary>
    ''' The order matters: ports are listed first, then the fixed baud choices, then the stored
    ''' settings. Loading last lets the saved text overwrite what the combos show. With no serial
    ''' port the method stops before the panel appears.
    ''' </summary>
    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        Dim bFlag As Boolean
        bFlag = ShowCom_Ini()
        If bFlag = False Then
            myMsgBoxInfo(0, 0, "您的电脑没有串口，无法使用顾显。")
            Exit Sub
        End If

        With ComboBox6.Items
            .Clear()
            .Add(2400)
            .Add(4800)
            .Add(9600)
            .Add(14400)
        End With
        CustomerMonitor_Ini() '显示系统的设置信息
        With Panel30
            .Top = (Panel3.Height - Panel30.Height) / 2
            .Left = (Panel3.Width - Panel30.Width) / 2
            .Visible = True
        End With

    End Sub

    Private Sub PictureBox32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox32.Click
        Panel22.Visible = False
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Panel22.Visible = False
    End Sub

    ''' <summary>
    ''' Creates the Template folder when missing, clears the grid and adds one row per file whose
    ''' name ends in ".template" (a case-sensitive check on the last 9 characters). Each row holds a
    ''' 1-based number, the text MIni_Left returns for the name and ".", and the last write time as
    ''' yyyy-MM-dd HH:mm:ss. For example, the third matching file goes to row index 2 with number 3.
    ''' </summary>
    Private Sub MySuperDataView1_Show()
        Dim i As Integer
        Dim FileNames As String
        Dim MyPath As String

        MyPath = Application.StartupPath & "\Template\"
        Dim DirInfo As New DirectoryInfo(MyPath)
        Dim MyFile() As FileInfo
        If DirInfo.Exists = False Then
            DirInfo.Create()
            Label2.Visible = True
        End If
        MySuperDataView1.ClearMydataview()

        FileNames = GetMyTemplate() '获取目前模板

        MyFile = DirInfo.GetFiles()

        Dim FileNamesTmp As String
        FileNamesTmp = ""

        Label2.Visible = True
        i = 0

        For Each MyFileInfo As FileInfo In MyFile
            If Microsoft.VisualBasic.Right(MyFileInfo.Name, 9) = ".template" Then
                'MIni_Left
                FileNamesTmp = MIni_Left(MyFileInfo.Name, ".")
                With MySuperDataView1
                    .addNewRow = 3
                    .setUnitValue_TextBox(0, i) = i + 1
                    .setUnitValue_TextBox(1, i) = FileNamesTmp
                    .setUnitValue_TextBox(2, i) = MyFileInfo.LastWriteTime.ToString("yyyy-MM-dd HH:mm:ss")
                End With
                i = i + 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' The list is rebuilt on every open, so files added or removed on disk since the last view
    ''' appear.
    ''' </summary>
    Private Sub PictureBox29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox29.Click
        MySuperDataView1_Show()
        With Panel22
            .Top = (Me.Height - Panel22.Height) / 2
            .Left = (Me.Width - Panel22.Width) / 2
            .Visible = True
        End With
    End Sub

    ''' <summary>
    ''' Copies column 1 (the template name) of the selected row into the confirmation panel Panel25
    ''' before deleting.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click

        Label34.Text = MySuperDataView1.GetSelectRowsData(1).Trim()
        Panel25.Visible = True
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Panel25.Visible = False
    End Sub

    ''' <summary>
    ''' The path is rebuilt from the same grid column shown in Label34. File.Delete does not throw
    ''' when the file is already gone. The list is then rebuilt so the deleted row disappears.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click

        Dim stFileName As String

        stFileName = Application.StartupPath & "\Template\" & MySuperDataView1.GetSelectRowsData(1).Trim() & ".template"
        File.Delete(stFileName)
        Panel25.Visible = False
        MySuperDataView1_Show()

    End Sub

    ''' <summary>
    ''' Sets the printable width for a paper width: 58 gives 48 and 74 gives 68. Any other choice
    ''' leaves TextBox6 unchanged.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        If ComboBox3.Text = "58" Then
            TextBox6.Text = 48
        ElseIf ComboBox3.Text = "74" Then
            TextBox6.Text = 68
        End If
    End Sub

    ''' <summary>
    ''' Click fires after the tick has already toggled, so setting Checked back to False undoes it.
    ''' Ticking is refused until bTestSP_Flg is True; unticking is always allowed.
    ''' </summary>
    Private Sub CheckBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.Click
        If Me.CheckBox1.Checked = True And bTestSP_Flg = False Then
            Me.CheckBox1.Checked = False
            myMsgBoxInfo(0, 0, "开启小票打印机之前请先测试打印机是否正常。")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Reads the first MoneyBox row by ID. MBType picks RadioButton1, 2 or 3 for 0, 1 or 2; NULL
    ''' counts as 0, and a value with no matching Case changes no radio button. Flg maps NULL or 1
    ''' to an unticked CheckBox2 and 0 to ticked. Non-numeric text makes CType throw and shows the
    ''' error. The panel is positioned outside the Try, so it opens even after a failed read.
    ''' </summary>
    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        Dim Matip, SQL, SqlText As String
        Dim ds As DataSet
        Dim i As Boolean
        Dim y, x As Integer

        Matip = "SYXX"
        i = False

        x = 0
        y = 0
        SqlText = ""
        Try
            SQL = "select [MBType],[Flg] from MoneyBox order by ID"
            ds = FIni_DB_Select(SQL, Matip)
            If ds.Tables(Matip).Rows.Count > 0 Then

                If IsDBNull(ds.Tables(Matip).Rows(0).Item(0)) Then
                    y = 0
                Else
                    SqlText = ds.Tables(Matip).Rows(0).Item(0).ToString().Trim()
                    y = CType(SqlText, Integer)
                    If y < 0 And y > 2 Then
                        y = 0
                    Else
                        y = CType(SqlText, Integer)
                    End If
                End If
                Select Case y
                    Case 0 : RadioButton1.Checked = True
                    Case 1 : RadioButton2.Checked = True
                    Case 2 : RadioButton3.Checked = True
                End Select
                If IsDBNull(ds.Tables(Matip).Rows(0).Item(1)) Then
                    CheckBox2.Checked = False
                Else
                    SqlText = ds.Tables(Matip).Rows(0).Item(1).ToString().Trim()
                    y = CType(SqlText, Integer)
                    If y < 0 And y > 1 Then
                        CheckBox2.Checked = False
                    Else
                        Select Case y
                            Case 0 : CheckBox2.Checked = True
                            Case 1 : CheckBox2.Checked = False
                        End Select
                    End If
                End If

            End If

            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")

        End Try

        With Panel27
            .Top = (Panel3.Height - Panel27.Height) / 2
            .Left = (Panel3.Width - Panel27.Width) / 2
            .Visible = True
        End With

    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Panel27.Visible = False
    End Sub

    Private Sub PictureBox35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox35.Click
        Panel27.Visible = False
    End Sub

    ''' <summary>
    ''' The third drawer type has nothing to test, so the test button is disabled and CheckBox2
    ''' cleared. RadioButton1 and RadioButton2 re-enable the button.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        If RadioButton3.Checked = True Then
            CheckBox2.Checked = False
            Button16.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Uses the same inverted mapping as the reader: a ticked CheckBox2 stores Flg 0. For example,
    ''' RadioButton2 with CheckBox2 unticked writes MBType '1' and Flg=1. The shared Ini_ values
    ''' change before the update runs, so they hold the new choice even if the write fails. The
    ''' UPDATE has no WHERE, so it sets every MoneyBox row.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Dim No1_Flg, No2_Flg As Integer

        No1_Flg = 0 : No2_Flg = 0
        If CheckBox2.Checked = True Then No1_Flg = 0 Else No1_Flg = 1
        If RadioButton1.Checked = True Then
            No2_Flg = 0
        ElseIf RadioButton2.Checked = True Then
            No2_Flg = 1
        ElseIf RadioButton3.Checked = True Then
            No2_Flg = 2
        End If

        Ini_MoneyBox_MBType = No2_Flg
        Ini_MoneyBox_Flg = No1_Flg

        Try
            Dim stSQL As String
            stSQL = "UPDATE MoneyBox set [MBType]='" & No2_Flg & "',Flg=" & No1_Flg
            FIni_DB_Exece(stSQL)
            Panel13.Visible = False
            myMsgBoxOK(0, 0, "钱箱设置成功。")
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
        End Try
    End Sub

    ''' <summary>
    ''' Tests the drawer type chosen. For RadioButton1 the result depends on Ini_Printer_Flg: 1 asks
    ''' for a receipt printer, 0 sends a test print to Ini_stXPinterName without preview, and any
    ''' other value calls ComOpenMoneyBox. RadioButton2 starts open.exe from the startup folder
    ''' without waiting for it to exit. RadioButton3 does nothing.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        If RadioButton1.Checked = True Then
            If Ini_Printer_Flg = 1 Then
                myMsgBoxInfo(0, 0, "请先设置小票打印机。")
                Exit Sub
            ElseIf Ini_Printer_Flg = 0 Then
                Dim MyTest As New Class_Printer_Test
                MyTest.printStart(Ini_stXPinterName, False) 'False为不预览
            Else
                '钱箱内
                ComOpenMoneyBox()
            End If

        ElseIf RadioButton2.Checked = True Then
            Dim strPath As String
            strPath = Application.StartupPath & "\open.exe"
            Shell(strPath, AppWinStyle.NormalFocus, False)
        ElseIf RadioButton3.Checked = True Then

        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        Button16.Enabled = True
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        Button16.Enabled = True
    End Sub

    ''' <summary>
    ''' Saving proceeds only when StrIsNumeric accepts ComboBox6's text with argument 5. That text
    ''' is then converted to an Integer and written to the parity column. A ticked CheckBox3 stores
    ''' Flg 0 and an unticked one stores 1, matching CustomerMonitor_Ini. The shared
    ''' Ini_CustomerMonitor values are set before the UPDATE, which has no WHERE clause.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Dim stSQL, ComName, Ini_Check_Flg As String
        Dim Parity As Integer

        ComName = ComboBox5.Text.Trim
        If StrIsNumeric(ComboBox6.Text.Trim(), 5) = False Then
            myMsgBoxInfo(0, 0, "波特率设置错误，请重新设置。")
            ComboBox6.Focus()
            Exit Sub
        End If

        Parity = ComboBox6.Text.Trim

        If CheckBox3.Checked = True Then
            Ini_Check_Flg = 0
            Ini_CustomerMonitor_Flg = 0
        Else
            Ini_Check_Flg = 1
            Ini_CustomerMonitor_Flg = 1
        End If

        Ini_CustomerMonitor_Name = ComName
        Ini_CustomerMonitor_BTL = Parity

        Try
            stSQL = "update CustomerMonitor set ComName='" & Replace(ComName, "'", "''") & "', parity='" & Parity & "', Flg='" & Ini_Check_Flg & "'"
            FIni_DB_Exece(stSQL)
            myMsgBoxOK(0, 0, "设置成功！请返回继续其他操作。")
        Catch ex As Exception
            myMsgBoxError(0, 0, "顾显设置错误，请重新设置或联系我们的客服帮您解决此问题！")
        End Try
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Panel30.Visible = False
    End Sub

    Private Sub PictureBox37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox37.Click
        Panel30.Visible = False
    End Sub

    ''' <summary>
    ''' Tests with the combos' current values rather than the saved ones: it opens the port, sends
    ''' 88888888, closes it and asks the user whether the display showed it.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Dim Com_Name, Com_BTL As String
        Com_Name = ComboBox5.Text.Trim
        Com_BTL = ComboBox6.Text.Trim
        ComOpen(Com_Name, Com_BTL)

        Com_Write(88888888)
        ComClose()
        myMsgBoxInfo(0, 0, "您是否看到了'88888888'显示？如果看到测试成功，否则测试失败。")
    End Sub

    ''' <summary>
    ''' CheckBox4 and CheckBox5 act as a pair: ticking one enables its panel and unticks and
    ''' disables the other. Unticking either one changes nothing.
    ''' </summary>
    Private Sub CheckBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.Click
        If CheckBox4.Checked = True Then
            Panel33.Enabled = True
            CheckBox5.Checked = False
            Panel34.Enabled = False
        End If
    End Sub

    Private Sub CheckBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.Click
        If CheckBox5.Checked = True Then
            Panel34.Enabled = True
            CheckBox4.Checked = False
            Panel33.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Uses the same 58→48 and 74→68 mapping as ComboBox3, but on TextChanged, so typed text
    ''' triggers it too.
    ''' </summary>
    Private Sub ComboBox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox7.TextChanged
        If ComboBox7.Text = "58" Then
            TextBox9.Text = 48
        ElseIf ComboBox7.Text = "74" Then
            TextBox9.Text = 68
        End If
    End Sub
End Class

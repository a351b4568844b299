Partial Public Class XXWH_LYCXXSD
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents MySuperDataView1 As MySuperDataView.MySuperDataView

    ''' <summary>
    ''' Looked up by the value in column 0 of MySuperDataView1 minus one, so a row showing 3 reads
    ''' item 2.
    ''' </summary>
    Private LBDJ_SizeGroupList As New ArrayList  '尺码/杯罩/大杯排序表
    ''' <summary>
    ''' Indexed by the row number selected in MySuperDataView2 to get the ColorID used by the update
    ''' and the delete.
    ''' </summary>
    Private ColorIDList As New ArrayList
    ''' <summary>
    ''' Indexed by the row number selected in MySuperDataView1. Its Count is the bound that Button9
    ''' and Button30 use to reject rows past the class list.
    ''' </summary>
    Private ClassIDList As New ArrayList
    Private bChiMaFlg As Boolean = True
    Private bColorFlg As Boolean = True
    Private bJinHuoShangFlg As Boolean = True
    Private bKSZLFlg As Boolean = True
    Private nFlg1, nFlg2, nFlg3, nFlg4, nFlg5 As Boolean
    ''' <summary>
    ''' Passed to OnClick_Case when Timer1 ticks.
    ''' </summary>
    Private nClick As Integer
    Private NowButton As String = ""
    Private mouse_offset As Point
    ''' <summary>
    ''' 1 while the colour page is idle, 0 while a colour is being added or edited.
    ''' MySuperDataView1_Click reads it.
    ''' </summary>
    Private nColorFlg As Integer
    ''' <summary>
    ''' Position passed to every message box on this form.
    ''' </summary>
    Private nTop, nLeft As Single

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Dim myStr, myStr2 As String
        Dim strColorCName As String
        ' Set to 1 so clicks on MySuperDataView1 copy the selected colour back into the inputs;
        ' Button10 sets 0 while editing so the typed text is kept.
        nColorFlg = 1
        strColorCName = TextBox2.Text.Trim
        If Not CheckStr(strColorCName, 4) Then '先检查数据
            TextBox2.Text = ""
            TextBox2.Focus()
            ' The form is reset before the message so the cleared box is not left in edit mode.
            ColorMiniForm()
            myMsgBoxInfo(nTop, nLeft, "颜色中文名称输入错误，输入不能为空或包含单双引号。")
            Exit Sub
        End If
        Try
            ' Button10 disables Button6 to enter edit mode, so an enabled Button6 means a new
            ' colour is being added.
            If Button6.Enabled Then
                myStr2 = "新建"
                ' ColorEName has its quotes doubled. ColorName is put in as it is, relying on
                ' CheckStr to have rejected quotes.
                myStr = "insert into  color (ColorName, ColorEName) VALUES ('" & strColorCName _
                & "', '" & ComboBox1.Text.Replace("'", "''") & "') "
            Else
                myStr2 = "修改"
                ' The selected row of MySuperDataView2 is matched to ColorIDList by position.
                myStr = "update  color  set ColorName='" & strColorCName & "', ColorEName='" & ComboBox1.Text.Replace("'", "''") _
                & "' where ColorID=" & ColorIDList.Item(MySuperDataView2.GetSelectRowNum)
            End If
            ' The success message depends only on no exception being thrown. The returned value is
            ' not checked.
            FIni_DB_Exece(myStr)
            ' Reload so ColorIDList and the grid again match the table after the insert or update.
            ColorList_Ini()
            myMsgBoxOK(nTop, nLeft, myStr2 & "颜色成功！请返回继续其他操作。")
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请恢复系统或退出重试，如任然有问题请联系我们的客服帮您解决此问题！")
        End Try
        ' Runs after success and after failure alike, so the colour inputs are always reset.
        ColorMiniForm()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' With 5 grid rows, selecting row 4 (the last) is refused.
        If MySuperDataView2.GetSelectRowNum = (MySuperDataView2.GetRowsNumber - 1) Then
            myMsgBoxInfo(nTop, nLeft, "最后一行选择无效，请重新选择。")
            Exit Sub
        End If
        nColorFlg = 0
        TextBox2.Enabled = True
        ComboBox1.Enabled = True
        Button20.Enabled = False
        Button6.Enabled = False
        Button19.Enabled = True
        Button21.Enabled = True
        ' SetMeEnable stays False until ColorMiniForm sets it back to True. This keeps the
        ' selected row that Button19 uses for its update the same as the one chosen here.
        MySuperDataView2.SetMeEnable = False
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        ' Leaves without touching the database.
        ColorMiniForm()
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Dim myStr As String
        ' With one row or fewer there is no colour row to delete.
        If MySuperDataView2.GetRowsNumber <= 1 Then Exit Sub
        ' The last grid row is rejected for edit and delete.
        If MySuperDataView2.GetSelectRowNum = (MySuperDataView2.GetRowsNumber - 1) Then
            myMsgBoxInfo(nTop, nLeft, "最后一行选择无效，请重新选择。")
            Exit Sub
        End If
        Try
            ' Deletes by the ColorID at the selected row's position, then reloads so the list and
            ' grid match the table again.
            myStr = "delete from color  where ColorID=" & ColorIDList.Item(MySuperDataView2.GetSelectRowNum)
            FIni_DB_Exece(myStr)
            ColorList_Ini()
            myMsgBoxOK(nTop, nLeft, "删除颜色成功！请返回继续其他操作。")
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请恢复系统或退出重试，如任然有问题请联系我们的客服帮您解决此问题！")
        End Try
        ColorMiniForm()
    End Sub


    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        ' These locals hide the fields of the same name; the division result is rounded to
        ' Integer, so a gap of 495 gives 247.5 and then 248.
        Dim nLeft, nTop As Integer
        nLeft = (Main.Panel1.Width - XXWH_LBSZ_CMZGL.Width) / 2
        nTop = (Main.Panel1.Height - XXWH_LBSZ_CMZGL.Height) / 2
        ' The arguments go left, then top.
        XXWH_LBSZ_CMZGL.XXWH_LBSZ_CMZGL_Ini(nLeft, nTop)
        XXWH_LBSZ_CMZGL.MdiParent = Main
        XXWH_LBSZ_CMZGL.Show()
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        With XXWH_LBSZ_CMZGL
            ' Centres the window over this form in screen coordinates rather than over the main
            ' panel.
            .XXWH_LBSZ_CMZGL_Ini((Me.Width - XXWH_LBSZ_CMZGL.Width) / 2 + Me.Left, (Me.Height - XXWH_LBSZ_CMZGL.Height) / 2 + Me.Top)
            .MdiParent = Main
            ' Setting Visible shows the window the same way Show does in Button29.
            .Visible = True
        End With
    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        SizeCode_Ini()
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        ' With one row or fewer, there is nothing to delete.
        If MySuperDataView3.GetRowsNumber <= 1 Then Exit Sub
        If MySuperDataView3.GetSelectRowNum = (MySuperDataView3.GetRowsNumber - 1) Then
            myMsgBoxInfo(nTop, nLeft, "最后一行不能删除，请重新选择。")
            Exit Sub
        End If
        Dim SizeCodeName, Size As String
        Dim myStr As String
        Try
            ' Column 1 holds the group name and column 2 its content.
            SizeCodeName = MySuperDataView3.GetSelectRowsData(1).Trim
            Size = MySuperDataView3.GetSelectRowsData(2).Trim
            ' Matches on name and content together, so every size-group row with that pair is
            ' removed.
            myStr = "DELETE FROM SizeGroup" _
            & " where Name='" & SizeCodeName.Replace("'", "''") & "' and Content='" & Size.Replace("'", "''") & "'"
            FIni_DB_Exece(myStr)
            ' The grid row is removed locally instead of reloading, so the grid matches the table
            ' only if the delete removed exactly this one row.
            MySuperDataView3.DeleteRows_X(MySuperDataView3.GetSelectRowNum)
            myMsgBoxOK(nTop, nLeft, "删除成功！请返回继续其他操作。")
        Catch ex As Exception
            myMsgBoxInfo(nTop, nLeft, "删除失败！请返回继续其他操作。")
        End Try
    End Sub

    Private Sub MySuperDataView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MySuperDataView1.Click
        If MySuperDataView1.GetSelectRowNum = (MySuperDataView1.GetRowsNumber - 1) Then
            Label5.Text = ""
        Else
            ' CDbl turns the cell text into a number before the minus one is applied.
            Label5.Text = LBDJ_SizeGroupList.Item(CDbl(MySuperDataView1.GetSelectRowsData(0)) - 1)
        End If
        ' Only copies when the colour grid has rows, so an empty grid is not read.
        If MySuperDataView2.GetRowsNumber > 0 And nColorFlg = 1 Then
            TextBox2.Text = MySuperDataView2.GetSelectRowsData(1)
            ' ComboBox1 gets the Name of the value that SetCellColor returns for column 2 of the
            ' selected colour row.
            ComboBox1.Text = MySuperDataView2.SetCellColor(2, MySuperDataView2.GetSelectRowNum).Name
        End If
    End Sub

    Private Sub MySuperDataView2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MySuperDataView2.Click
        '在颜色窗口中选择一行
        TextBox2.Text = MySuperDataView2.GetSelectRowsData(1)
    End Sub

    Private Sub MySuperDataView4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MySuperDataView4.Click
        ' Column 1 is the unit name. The same box is then edited by Button12 and saved by
        ' Button26.
        TextBox1.Text = MySuperDataView4.GetSelectRowsData(1)
    End Sub

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        ' A new unit starts from an empty box; the selected unit's name is not carried over.
        TextBox1.Text = ""
        TextBox1.Enabled = True
        ' Disabling Button12 is the mark that Button26 reads to choose an insert.
        Button23.Enabled = False
        Button12.Enabled = False
        Button26.Enabled = True
        Button27.Enabled = True
    End Sub


    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' The last grid row cannot be edited.
        If MySuperDataView4.GetSelectRowNum = (MySuperDataView4.GetRowsNumber - 1) Then
            myMsgBoxInfo(nTop, nLeft, "最后一行不能修改！请返回继续其他操作。")
            Exit Sub
        End If
        ' Button12 stays enabled here, so Button26 treats the save as an update.
        TextBox1.Enabled = True
        Button23.Enabled = False
        Button26.Enabled = True
        Button27.Enabled = True
        '修改单位
    End Sub

    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        Dim myStr As String
        Dim bAdd As Boolean = Not Button12.Enabled   ' 新增时 Button23_Click 禁用了 Button12，修改时没有
        ' The buttons go back to idle before the database work, so the page is idle again even
        ' when the save fails.
        Button23.Enabled = True
        Button12.Enabled = True
        Button26.Enabled = False
        Button27.Enabled = False
        TextBox1.Enabled = False
        If bAdd Then
            '新增
            Try
                ' Quotes are doubled rather than rejected, so a name like O'Neil is stored as
                ' typed. No CheckStr is run here.
                myStr = "insert into unit(UnitName) values('" & TextBox1.Text.Trim.Replace("'", "''") & "')"
                FIni_DB_Exece(myStr)
                DanWei_InI()
                myMsgBoxOK(nTop, nLeft, "单位添加成功！请返回继续其他操作。")
            Catch ex As Exception
                myMsgBoxError(nTop, nLeft, "系统错误，请恢复系统或退出重试，如任然有问题请联系我们的客服帮您解决此问题！")
            End Try
        Else
            Try
                ' The row is found by the old name in grid column 1, so every unit with that name
                ' is renamed. The grid selection must still be the row that was chosen when
                ' Button12 was clicked.
                myStr = "update unit set UnitName='" & TextBox1.Text.Trim.Replace("'", "''") _
                 & "' where UnitName='" & MySuperDataView4.GetSelectRowsData(1).Replace("'", "''") & "'"
                FIni_DB_Exece(myStr)
                DanWei_InI()
                myMsgBoxOK(nTop, nLeft, "单位修改成功！请返回继续其他操作。")
            Catch ex As Exception
                myMsgBoxError(nTop, nLeft, "系统错误，请恢复系统或退出重试，如任然有问题请联系我们的客服帮您解决此问题！")
            End Try
        End If
    End Sub

    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        ' Cancel restores the same button state as after a save, without touching the database.
        Button23.Enabled = True
        Button12.Enabled = True
        Button26.Enabled = False
        Button27.Enabled = False
        TextBox1.Enabled = False
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' With one row or fewer, there is nothing to delete.
        If MySuperDataView4.GetRowsNumber <= 1 Then Exit Sub
        If MySuperDataView4.GetSelectRowNum = (MySuperDataView4.GetRowsNumber - 1) Then
            myMsgBoxInfo(nTop, nLeft, "最后一行不能删除！请返回继续其他操作。")
            Exit Sub
        End If
        Dim myStr As String
        Try
            ' Deleting by name removes every unit that has the same name.
            myStr = "DELETE from unit where UnitName='" & MySuperDataView4.GetSelectRowsData(1).Replace("'", "''") & "'"
            FIni_DB_Exece(myStr)
            DanWei_InI()
            myMsgBoxOK(nTop, nLeft, "单位修改成功！请返回继续其他操作。")
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请恢复系统或退出重试，如任然有问题请联系我们的客服帮您解决此问题！")
        End Try
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        With XXWH_GPSD
            ' The form's Load applies this position only the first time that form instance is
            ' shown. Later calls update the stored fields but do not move an already loaded
            ' window.
            .XXWH_GPSD_Ini(Me.Left, Me.Top)
            .MdiParent = Main
            .Visible = True
        End With
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        ' Reloads the supplier list shown on this form.
        JinhuoSang_Ini()
    End Sub

    Private Sub LYCXXSD_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Records the cursor position relative to the form.
        mouse_offset = New Point(e.X, e.Y)
    End Sub

    '颜色页：输入框复位
    Private Sub ColorMiniForm()
        ' Shared end state for save, delete and cancel on the colour page: idle flag, empty locked
        ' inputs, and the grid enabled.
        nColorFlg = 1
        TextBox2.Text = ""
        TextBox2.Enabled = False
        ComboBox1.Enabled = False
        Button6.Enabled = True
        Button10.Enabled = True
        Button20.Enabled = True
        Button19.Enabled = False
        Button21.Enabled = False
        MySuperDataView2.SetMeEnable = True
    End Sub

    '颜色页：ComboBox1 列出 color.ColorEName 可用的颜色名（Color.FromName）
    Private Sub filllistboxwithcolors()
        ComboBox1.Items.Clear()
        For Each c As KnownColor In [Enum].GetValues(GetType(KnownColor))
            ' IsSystemColor drops UI colours such as Control, so the list holds only named colours
            ' that Color.FromName can resolve.
            If Not Color.FromKnownColor(c).IsSystemColor Then ComboBox1.Items.Add(c.ToString)
        Next
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Button6 is left enabled, which is how Button19 knows to insert. The grid stays enabled,
        ' unlike in Button10.
        nColorFlg = 0
        TextBox2.Text = ""
        TextBox2.Enabled = True
        ComboBox1.Enabled = True
        Button10.Enabled = False
        Button20.Enabled = False
        Button19.Enabled = True
        Button21.Enabled = True
    End Sub

    '按名称取 ID（类别或尺码组），没有时为 0
    Private Function GetNameID(ByVal sql As String, ByVal name As String) As Integer
        Dim ds As DataSet = FIni_DB_Select(sql, "SYXX", name)
        GetNameID = 0
        ' Only column 0 of the first row is read. A name that matches nothing gives 0, and
        ' Button30 and Button32 then store 0. For uplevel, that is the same value a ticked
        ' CheckBox1 or CheckBox2 stores.
        If ds.Tables("SYXX").Rows.Count > 0 Then GetNameID = ds.Tables("SYXX").Rows(0).Item(0)
        ds.Dispose()
    End Function

    Private Function GetSizeContent(ByVal name As String) As String
        Dim ds As DataSet = FIni_DB_Select("select Content from SizeGroup where Name=?", "SYXX", name)
        GetSizeContent = ""
        ' Returns an empty string when no group has that name.
        If ds.Tables("SYXX").Rows.Count > 0 Then GetSizeContent = ds.Tables("SYXX").Rows(0).Item(0).ToString
        ds.Dispose()
    End Function

    '类别页：列出所属类别（GoodsTypeManage）和尺码组（SizeGroup）
    Private Sub GoodsTypeCombo_Ini(ByVal cbType As ComboBox, ByVal cbSize As ComboBox)
        ' Both lists are rebuilt in ID order, so calling this again does not duplicate items.
        cbType.Items.Clear()
        cbSize.Items.Clear()
        For Each r As DataRow In FIni_DB_Select("select TypeName from GoodsTypeManage order by ID", "SYXX").Tables("SYXX").Rows
            cbType.Items.Add(r(0).ToString)
        Next
        For Each r As DataRow In FIni_DB_Select("select Name from SizeGroup order by ID", "SYXX").Tables("SYXX").Rows
            cbSize.Items.Add(r(0).ToString)
        Next
    End Sub

    '新建类别：打开 Panel8
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Try
            GoodsTypeCombo_Ini(ComboBox5, ComboBox4)
            TextBox6.Text = ""
            Label39.Text = ""
            ' Panel7 is hidden so that only one editor panel is open at a time.
            Panel7.Visible = False
            Panel8.Visible = True
            TextBox6.Focus()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    '修改类别：打开 Panel7，选中所选类别现在的所属类别和尺码组
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Try
            ' Rows at or past ClassIDList.Count have no class ID.
            If MySuperDataView1.GetSelectRowNum >= ClassIDList.Count Then
                myMsgBoxInfo(nTop, nLeft, "最后一行选择无效，请重新选择。")
                Exit Sub
            End If
            GoodsTypeCombo_Ini(ComboBox2, ComboBox3)
            ' A parent shown as "所有服装" ticks CheckBox1, which disables ComboBox2.
            CheckBox1.Checked = (MySuperDataView1.GetSelectRowsData(2) = "所有服装")
            ' IndexOf gives -1 when the text is not in the list, which leaves the combo with no
            ' selection.
            ComboBox2.SelectedIndex = ComboBox2.Items.IndexOf(MySuperDataView1.GetSelectRowsData(2))
            ComboBox3.SelectedIndex = ComboBox3.Items.IndexOf(MySuperDataView1.GetSelectRowsData(3).Trim)
            Panel8.Visible = False
            Panel7.Visible = True
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    '修改所选类别的所属类别和尺码组
    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click
        Dim n As Integer
        Try
            n = MySuperDataView1.GetSelectRowNum
            ' Leaves without a message when the row has no class ID.
            If n >= ClassIDList.Count Then Exit Sub
            ' The values follow the placeholders in order: uplevel, SizeGroupID, then ID. IIf
            ' evaluates both branches, so the parent lookup query runs even when CheckBox1 is
            ' ticked.
            FIni_DB_Exece("update GoodsTypeManage set uplevel=?, SizeGroupID=? where ID=?", _
                IIf(CheckBox1.Checked, 0, GetNameID("select ID from GoodsTypeManage where TypeName=?", ComboBox2.Text)), _
                GetNameID("select ID from SizeGroup where Name=?", ComboBox3.Text), ClassIDList(n))
            GoodsTypeList_Ini()
            myMsgBoxOK(nTop, nLeft, "修改类别成功！请返回继续其他操作。")
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请恢复系统或退出重试，如任然有问题请联系我们的客服帮您解决此问题！")
        End Try
        ' The panel closes after success and after failure alike.
        Panel7.Visible = False
    End Sub

    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        Panel7.Visible = False
    End Sub

    '新建类别
    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        If Not CheckStr(TextBox6.Text.Trim, 20) Then
            myMsgBoxInfo(nTop, nLeft, "类别名称输入错误，输入不能为空或包含单双引号。")
            TextBox6.Focus()
            Exit Sub
        End If
        Try
            ' As in Button30, IIf runs the parent lookup even when CheckBox2 is ticked. An
            ' unmatched size group stores 0.
            FIni_DB_Exece("insert into GoodsTypeManage (TypeName, uplevel, SizeGroupID) values (?, ?, ?)", TextBox6.Text.Trim, _
                IIf(CheckBox2.Checked, 0, GetNameID("select ID from GoodsTypeManage where TypeName=?", ComboBox5.Text)), _
                GetNameID("select ID from SizeGroup where Name=?", ComboBox4.Text))
            GoodsTypeList_Ini()
            myMsgBoxOK(nTop, nLeft, "新建类别成功！请返回继续其他操作。")
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请恢复系统或退出重试，如任然有问题请联系我们的客服帮您解决此问题！")
        End Try
        ' The panel closes after success and after failure alike.
        Panel8.Visible = False
    End Sub

    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        Panel8.Visible = False
    End Sub

    '顶级类别没有所属类别
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ComboBox2.Enabled = Not CheckBox1.Checked
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' Same rule for the new-class panel.
        ComboBox5.Enabled = Not CheckBox2.Checked
    End Sub

    '显示所选尺码组的尺码
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        Try
            ' MySuperDataView1_Click also writes Label5, so whichever runs last decides what it
            ' shows.
            Label5.Text = GetSizeContent(ComboBox3.Text)
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        Try
            ' Label39 belongs to the new-class panel and is cleared by Button8.
            Label39.Text = GetSizeContent(ComboBox4.Text)
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer turns itself off first, so OnClick_Case runs once each time the timer is
        ' enabled.
        Timer1.Enabled = False
        Call OnClick_Case(nClick)
    End Sub

End Class

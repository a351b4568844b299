Partial Public Class VIPXFTJ

    '每页会员数
    Private Const nPageRows As Integer = 100

    '查询条件（Button5 按 ComboBox1 的项目设定）及其参数值
    Private memberWhere As String = ""
    ''' <summary>
    ''' Each ? in memberWhere takes the value at the same position in memberValues. Button5 sets
    ''' both together, and the count query and the list query both append them, so their page counts
    ''' and rows always match.
    ''' </summary>
    Private memberValues() As Object = {}

    '总页数
    Private Function GetAllPagesNumber() As Integer
        Dim ds As DataSet
        ' Stays 1 if the count query fails, after the error message is shown.
        GetAllPagesNumber = 1
        Try
            ds = FIni_DB_Select("select count(*) from member_Info, member_level where member_level.memberLevelID=member_Info.memberLevelID" & memberWhere, "SYXX", memberValues)
            ' For example, 250 members give 250 / 100 = 2.5, which rounds up to 3 pages. Zero
            ' members still give 1 page, so page 1 stays valid.
            GetAllPagesNumber = Math.Max(1, Math.Ceiling(CInt(ds.Tables("SYXX").Rows(0).Item(0)) / nPageRows))
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Function

    Private Sub ComboBox1_Ini()
        ' DropDownList limits ComboBox1.Text to these exact names, which Button5 matches literally
        ' in its Select Case.
        ComboBox1.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox1.Items.Clear()
        ComboBox1.Items.AddRange(New String() {"全部会员", "会员编码", "会员姓名", "会员折扣", "会员电话", "会员地址", "会员生日", "会员积分", "会员性别"})
        ComboBox1.SelectedIndex = 0
    End Sub

    '会员列表：第 NowPagesNumber 页
    Private Sub memberViewList_Ini()
        Dim ds As DataSet
        Dim r As DataRow
        Dim i, n As Integer
        ' Every matching member is fetched and paging happens in memory. Ordering by memberID
        ' keeps each page's contents stable between calls.
        Dim mySQL As String = "select memberID, memberName, member_level.memberLevelName, Mobile, grade, balance, InDataTime from member_Info, member_level where member_level.memberLevelID=member_Info.memberLevelID" & memberWhere & " order by memberID"
        Try
            ds = FIni_DB_Select(mySQL, "SYXX", memberValues)
            MySuperDataView1.ClearMydataview()
            n = 0
            ' Page 2 of 250 rows runs i from 100 to Min(200, 250) - 1 = 199, and page 3 runs from
            ' 200 to 249. A page past the last row runs no iterations.
            For i = (NowPagesNumber - 1) * nPageRows To Math.Min(NowPagesNumber * nPageRows, ds.Tables("SYXX").Rows.Count) - 1
                r = ds.Tables("SYXX").Rows(i)
                With MySuperDataView1
                    .addNewRow = 9
                    ' Column 0 shows the overall row number, so page 2 starts at 101, while n
                    ' counts rows within the view.
                    .setUnitValue_TextBox(0, n) = CStr(i + 1)
                    .setUnitValue_TextBox(1, n) = r.Item(0).ToString.Trim
                    .setUnitValue_TextBox(2, n) = r.Item(1).ToString.Trim
                    .setUnitValue_TextBox(3, n) = r.Item(2).ToString.Trim
                    .setUnitValue_TextBox(4, n) = r.Item(3).ToString.Trim
                    .setUnitValue_TextBox(5, n) = ""
                    .setUnitValue_TextBox(6, n) = r.Item(4).ToString.Trim
                    ' A null balance or date leaves that cell unset.
                    If Not IsDBNull(r.Item(5)) Then .setUnitValue_TextBox(7, n) = CDec(r.Item(5)).ToString("F2")
                    If Not IsDBNull(r.Item(6)) Then .setUnitValue_TextBox(8, n) = CDate(r.Item(6)).ToString("yyyy-MM-dd")
                End With
                n += 1
            Next
            MySuperDataView1.updateHead()
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    '会员保存后（VIPXFTJ_GL）刷新列表
    Public Sub VIPXFTJ_memberViewList_Ini()
        AllPagesNumber = GetAllPagesNumber()
        ' Pulls the current page back when the result has shrunk. AllPagesNumber is at least 1, so
        ' the page never drops below 1 here.
        If NowPagesNumber > AllPagesNumber Then NowPagesNumber = AllPagesNumber
        Label14.Text = "第" & NowPagesNumber & "页"
        Label13.Text = "共" & AllPagesNumber & "页"
        Button12.Enabled = NowPagesNumber > 1
        Button13.Enabled = NowPagesNumber < AllPagesNumber
        ' The page counts must be set first because the list reads NowPagesNumber. The left panel
        ' then reads the selection of the refreshed list.
        Call memberViewList_Ini()
        Call memberLeft_Show()
    End Sub

    '左侧会员资料清空
    Private Sub member_Panel3_Ini()
        For Each c As Control In Panel3.Controls
            ' Every control on Panel3 except the two lines has its text cleared.
            If c IsNot HLine1 And c IsNot HLine2 Then c.Text = ""
        Next
    End Sub

    '左侧显示所选会员资料和本月消费
    Private Sub memberLeft_Show()
        Dim id As String = ""
        ' Column 1 holds the member ID written by memberViewList_Ini. & "" turns Nothing into an
        ' empty string, and with an empty id only GetMemberInfo runs.
        If MySuperDataView1.GetRowsNumber > 1 Then id = (MySuperDataView1.GetSelectRowsData(1) & "").Trim
        Call GetMemberInfo(id)
        If id <> "" Then Call GetMemberSellInfo(id)
    End Sub

    '本窗体没有短信小窗体的控件
    Private Sub SMSMiniForm_Ini()
    End Sub

    Private Sub SMSMiniFormSet_Ini()
    End Sub

    '本窗体没有积分、余额设定的控件
    Private Sub GradeAndBalanceSet_Ini()
    End Sub

    Private Sub ToolTip_Ini()
        Dim tip As New ToolTip(components)
        tip.SetToolTip(Label10, "生日")
        tip.SetToolTip(Label24, "性别")
        tip.SetToolTip(Label23, "年龄")
        tip.SetToolTip(Label21, "手机")
        tip.SetToolTip(Label26, "身份证")
        tip.SetToolTip(Label22, "地址")
        tip.SetToolTip(Label28, "Email")
        tip.SetToolTip(Label30, "预存余额")
        tip.SetToolTip(Button1, "会员资料管理")
    End Sub

    '查询：按 ComboBox1 所选项目查询会员，从第一页显示
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim t1 As String = TextBox1.Text.Trim
        Dim t2 As String = TextBox2.Text.Trim
        ' Only text boxes that are currently visible must be filled in.
        If (TextBox2.Visible And t2 = "") Or (TextBox1.Visible And t1 = "") Then
            myMsgBoxInfo(nTop, nLeft, "请先输入查询条件。")
            Exit Sub
        End If
        ' Discount needs t2 to be numeric, and points need both t1 and t2 to be numeric. The other
        ' choices are passed through unchecked.
        If (ComboBox1.Text = "会员折扣" And Not IsNumeric(t2)) Or (ComboBox1.Text = "会员积分" And Not (IsNumeric(t1) And IsNumeric(t2))) Then
            myMsgBoxInfo(nTop, nLeft, "查询条件输入错误。")
            Exit Sub
        End If
        Select Case ComboBox1.Text
            Case "会员编码"
                memberWhere = " and memberID like ?"
                ' The % on both sides matches the text anywhere in the field.
                memberValues = New Object() {"%" & t2 & "%"}
            Case "会员姓名"
                memberWhere = " and memberName like ?"
                memberValues = New Object() {"%" & t2 & "%"}
            Case "会员折扣"
                memberWhere = " and member_level.Discount = ?"
                memberValues = New Object() {CDbl(t2)}
            Case "会员电话"
                memberWhere = " and (Mobile like ? or Tel like ?)"
                memberValues = New Object() {"%" & t2 & "%", "%" & t2 & "%"}
            Case "会员地址"
                memberWhere = " and Address like ?"
                memberValues = New Object() {"%" & t2 & "%"}
            Case "会员生日"
                memberWhere = " and birthday between ? and ?"
                ' The end becomes 23:59:59 of DateTimePicker2's day, so a birthday on the last day
                ' is included. A range of 2000-01-01 to 2000-01-31 ends at 2000-01-31 23:59:59.
                memberValues = New Object() {DateTimePicker1.Value.Date, DateTimePicker2.Value.Date.AddDays(1).AddSeconds(-1)}
            Case "会员积分"
                memberWhere = " and grade between ? and ?"
                memberValues = New Object() {CInt(t1), CInt(t2)}
            Case "会员性别"
                memberWhere = " and Sex = ?"
                memberValues = New Object() {IIf(RadioButton1.Checked, "男", "女")}
            Case Else
                ' "全部会员" lands here and removes every filter.
                memberWhere = ""
                memberValues = New Object() {}
        End Select
        ' Each new query starts again at page 1.
        NowPagesNumber = 1
        Call VIPXFTJ_memberViewList_Ini()
    End Sub

    '上一页
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' Guards against going below page 1 even if the button is somehow enabled.
        If NowPagesNumber <= 1 Then Exit Sub
        NowPagesNumber = NowPagesNumber - 1
        Call VIPXFTJ_memberViewList_Ini()
    End Sub

    '下一页
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        ' Guards against going past the last page that was counted.
        If NowPagesNumber >= AllPagesNumber Then Exit Sub
        NowPagesNumber = NowPagesNumber + 1
        Call VIPXFTJ_memberViewList_Ini()
    End Sub

    '选择会员时左侧显示其资料
    Private Sub MySuperDataView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MySuperDataView1.Click
        ' Refreshes the left panel for whichever row is now selected.
        Call memberLeft_Show()
    End Sub
End Class

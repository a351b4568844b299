''' <summary>
''' 会员等级（折扣）及积分设置：member_level 的 Discount、Grade_rule、Grade_Return、Return_Flg。
''' </summary>
Public Class XXWH_VSWSD
    ''' <summary>
    ''' Tab to show, 1 or 2, set by Click_OnCase; Load applies it, so calling Click_OnCase before
    ''' Show still picks the tab.
    ''' </summary>
    Private nPage As Integer = 1
    Private dsLevel As DataSet
    Private Const stTable As String = "SYXX"

    ''' <summary>
    ''' n = 1 会员等级，n = 2 积分设置
    ''' </summary>
    Public Sub Click_OnCase(ByVal n As Integer)
        ' Values outside 1 to 2 fall back to 1, so 0 or 3 show the first tab; the tab index is n -
        ' 1.
        If n < 1 Or n > 2 Then n = 1
        nPage = n
        TabControl1.SelectedIndex = n - 1
    End Sub

    Private Sub XXWH_VSWSD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = Main
        TabControl1.SelectedIndex = nPage - 1
        Level_Ini()
    End Sub

    Private Sub Level_Ini()
        Try
            ' Columns are read by position later: 0 id, 1 name, 2 Discount, 3 Grade_rule, 4
            ' Grade_Return, 5 Return_Flg.
            dsLevel = FIni_DB_Select("select memberLevelID, memberLevelName, Discount, Grade_rule, Grade_Return, Return_Flg from member_level order by memberLevelID", stTable)
            ComboBox1.Items.Clear()
            For Each r As DataRow In dsLevel.Tables(stTable).Rows
                ComboBox1.Items.Add(r(1).ToString.Trim)
            Next
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    ''' <summary>
    ''' Gives the first row whose trimmed name equals p, or Nothing when nothing is loaded or found;
    ''' callers use Nothing to choose insert over update and to refuse deleting or saving points.
    ''' </summary>
    Private Function GetLevel(ByVal p As String) As DataRow
        GetLevel = Nothing
        If dsLevel Is Nothing OrElse dsLevel.Tables(stTable) Is Nothing Then Exit Function
        For Each r As DataRow In dsLevel.Tables(stTable).Rows
            If r(1).ToString.Trim = p Then Return r
        Next
    End Function

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim r As DataRow = GetLevel(ComboBox1.Text.Trim)
        ' Typed text that matches no level leaves the boxes showing the last level.
        If r Is Nothing Then Exit Sub
        TextBox1.Text = r(2).ToString.Trim
        TextBox2.Text = r(3).ToString.Trim
        TextBox3.Text = r(4).ToString.Trim
        ' Return_Flg is stored as the text "1" or "0", written the same way by Button3.
        CheckBox1.Checked = (r(5).ToString.Trim = "1")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim stName As String = ComboBox1.Text.Trim
        If CheckStr(stName, 10) = False Then
            myMsgBoxInfo(0, 0, "请输入会员等级名称，不能包含单双引号。")
            Exit Sub
        End If
        ' OrElse stops before CDec on text StrIsNumeric rejects; the discount d must satisfy 0 < d
        ' <= 1, so 0.85 passes while 0 and 1.2 fail.
        If StrIsNumeric(TextBox1.Text.Trim, 5) = False OrElse CDec(TextBox1.Text.Trim) <= 0 OrElse CDec(TextBox1.Text.Trim) > 1 Then
            myMsgBoxInfo(0, 0, "折扣输入错误，请输入0到1之间的数。")
            Exit Sub
        End If
        Dim b As Boolean
        If GetLevel(stName) Is Nothing Then
            ' A new level takes Grade_rule 100, Grade_Return 0 and Return_Flg '0' until Button3
            ' sets them.
            b = FIni_DB_Exece("insert into member_level (memberLevelName, Discount, Grade_rule, Grade_Return, Return_Flg) values (?, ?, 100, 0, '0')", stName, CDec(TextBox1.Text.Trim))
        Else
            ' An existing level only has its Discount changed; its points settings stay.
            b = FIni_DB_Exece("update member_level set Discount = ? where memberLevelName = ?", CDec(TextBox1.Text.Trim), stName)
        End If
        If b Then
            Level_Ini()
            ' Level_Ini cleared the items, so the name is set back to keep it selected.
            ComboBox1.Text = stName
            myMsgBoxOK(0, 0, "会员等级【" & stName & "】保存成功。")
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim stName As String = ComboBox1.Text.Trim
        ' Or evaluates both checks; the row named 非会员 can never be deleted here.
        If GetLevel(stName) Is Nothing Or stName = "非会员" Then
            myMsgBoxInfo(0, 0, "请选择要删除的会员等级（非会员不能删除）。")
            Exit Sub
        End If
        If FIni_DB_Exece("delete from member_level where memberLevelName = ?", stName) Then
            Level_Ini()
            ComboBox1.Text = ""
            myMsgBoxOK(0, 0, "会员等级【" & stName & "】已删除。")
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim stName As String = ComboBox1.Text.Trim
        If GetLevel(stName) Is Nothing Then
            myMsgBoxInfo(0, 0, "请先选择会员等级。")
            Exit Sub
        End If
        ' Grade_rule must be a positive whole number; Grade_Return only has to pass StrIsNumeric,
        ' so 0 is allowed.
        If StrIsNumeric(TextBox2.Text.Trim, 5) = False OrElse CInt(TextBox2.Text.Trim) <= 0 OrElse StrIsNumeric(TextBox3.Text.Trim, 5) = False Then
            myMsgBoxInfo(0, 0, "积分规则输入错误，请输入整数。")
            Exit Sub
        End If
        If FIni_DB_Exece("update member_level set Grade_rule = ?, Grade_Return = ?, Return_Flg = ? where memberLevelName = ?", CInt(TextBox2.Text.Trim), CInt(TextBox3.Text.Trim), IIf(CheckBox1.Checked, "1", "0"), stName) Then
            Level_Ini()
            ComboBox1.Text = stName
            myMsgBoxOK(0, 0, "会员等级【" & stName & "】积分设置保存成功。")
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub
End Class

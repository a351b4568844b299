''' <summary>
''' 手机号码簿：SMSGroup 分组及 SMSMobileNote 号码。
''' </summary>
Public Class XXWH_SMSMOBILENOTE
    ''' <summary>A number of the list: shows its name (Text, the DisplayMember) and reads as the number alone.</summary>
    Private Class NoteItem
        Public Property Mobile As String
        Public Property Text As String
        Public Overrides Function ToString() As String
            ' Button3 deletes by this value and Button4 joins these values, so both use the bare
            ' number whatever name is shown.
            Return Mobile
        End Function
    End Class

    ''' <summary>
    ''' Position given by XXWH_SMSMOBILENOTE_Ini, which must run before the form loads, since Load
    ''' applies it; if it is never called the form opens at 0, 0.
    ''' </summary>
    Private myLeft As Integer
    Private myTop As Integer
    ''' <summary>
    ''' SMSGroup rows (column 0 id, column 1 GroupName) as last loaded by Group_Ini; GetGroupID
    ''' resolves the combo box text against them, so they must be reloaded after a group is added.
    ''' </summary>
    Private dsGroup As DataSet
    Private Const stTable As String = "SYXX"

    Public Sub XXWH_SMSMOBILENOTE_Ini(ByVal x As Integer, ByVal y As Integer)
        myLeft = x
        myTop = y
    End Sub

    Private Sub XXWH_SMSMOBILENOTE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = Main
        Me.Left = myLeft
        Me.Top = myTop
        Group_Ini()
    End Sub

    Private Sub Group_Ini()
        Try
            dsGroup = FIni_DB_Select("select id, GroupName from SMSGroup order by id", stTable)
            ComboBox1.Items.Clear()
            For Each r As DataRow In dsGroup.Tables(stTable).Rows
                ComboBox1.Items.Add(r(1).ToString.Trim)
            Next
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    ''' <summary>
    ''' Gives the id of the first group, in id order, whose trimmed name equals the trimmed combo
    ''' box text; it gives "" when nothing is loaded or the text names no group, such as a new name
    ''' just typed, and that "" is how Button1 tells a new name.
    ''' </summary>
    Private Function GetGroupID() As String
        GetGroupID = ""
        If dsGroup Is Nothing OrElse dsGroup.Tables(stTable) Is Nothing Then Exit Function
        For Each r As DataRow In dsGroup.Tables(stTable).Rows
            If r(1).ToString.Trim = ComboBox1.Text.Trim Then Return r(0).ToString
        Next
    End Function

    Private Sub Mobile_Ini()
        ' Cleared first, so an unknown group or a failed query leaves the list empty.
        ListBox1.Items.Clear()
        Dim id As String = GetGroupID()
        If id = "" Then Exit Sub
        Try
            Dim ds As DataSet = FIni_DB_Select("select Mobile, Name from SMSMobileNote where GroupID = ? order by id", stTable, CInt(id))
            For Each r As DataRow In ds.Tables(stTable).Rows
                ' Shown text is number, two spaces, name: Mobile 13000000000 with Name A gives
                ' "13000000000  A".
                ListBox1.Items.Add(New NoteItem With {.Mobile = r(0).ToString.Trim, .Text = r(0).ToString.Trim & "  " & r(1).ToString.Trim})
            Next
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Mobile_Ini()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim stName As String = ComboBox1.Text.Trim
        ' Or evaluates both checks; a name already in dsGroup is refused with the same message as
        ' an invalid one, so this button never adds a second group of the same name.
        If CheckStr(stName, 20) = False Or GetGroupID() <> "" Then
            myMsgBoxInfo(0, 0, "请输入新的分组名称，不能包含单双引号。")
            Exit Sub
        End If
        If FIni_DB_Exece("insert into SMSGroup (GroupName) values (?)", stName) Then
            ' Reload so the new row's id enters dsGroup, then put the name back, since Group_Ini
            ' cleared the combo box items.
            Group_Ini()
            ComboBox1.Text = stName
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim id As String = GetGroupID()
        Dim stTel As String = TextBox1.Text.Trim
        If id = "" Then
            myMsgBoxInfo(0, 0, "请先选择分组。")
            Exit Sub
        End If
        ' Needs exactly 11 characters that IsNumeric accepts; the name in TextBox2 may be empty.
        If stTel.Length <> 11 Or IsNumeric(stTel) = False Then
            myMsgBoxInfo(0, 0, "[" & stTel & "]手机号不正确")
            Exit Sub
        End If
        If FIni_DB_Exece("insert into SMSMobileNote (Name, Mobile, GroupID) values (?, ?, ?)", TextBox2.Text.Trim, stTel, CInt(id)) Then
            TextBox1.Text = ""
            TextBox2.Text = ""
            Mobile_Ini()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim id As String = GetGroupID()
        If id = "" Or ListBox1.SelectedItem Is Nothing Then Exit Sub
        ' Deletes every row with that number in the group, so a number entered twice goes in one
        ' step.
        If FIni_DB_Exece("delete from SMSMobileNote where Mobile = ? and GroupID = ?", ListBox1.SelectedItem.ToString, CInt(id)) Then
            Mobile_Ini()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim st As String = ""
        For Each o As Object In ListBox1.Items
            ' Each number is followed by a semicolon: two numbers give "13000000000;13100000000;",
            ' and an empty list gives an empty box.
            st = st & o.ToString & ";"
        Next
        ' Uses the default instance of the sending form, so an open one is reused and its TextBox3
        ' replaced.
        XXWH_SMSCENTER.XXWH_SMSCENTER_Ini(Me.Top, Me.Left)
        XXWH_SMSCENTER.TextBox3.Text = st
        XXWH_SMSCENTER.MdiParent = Main
        XXWH_SMSCENTER.Show()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub
End Class

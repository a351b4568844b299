''' <summary>
''' 供应商/品牌设定：Supplier 表（Name, Tel, Linkman, Address）。
''' </summary>
Public Class XXWH_GPSD
    Private myLeft As Integer
    Private myTop As Integer
    ''' <summary>
    ''' Rows are kept in the same order as ListBox1 items, so a list index selects its row directly.
    ''' </summary>
    Private dsSupplier As DataSet
    Private Const stTable As String = "SYXX"

    ''' <summary>
    ''' Stores the position that XXWH_GPSD_Load applies. It must be called before the form first
    ''' loads.
    ''' </summary>
    Public Sub XXWH_GPSD_Ini(ByVal x As Integer, ByVal y As Integer)
        myLeft = x
        myTop = y
    End Sub

    Private Sub XXWH_GPSD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = Main
        Me.Left = myLeft
        Me.Top = myTop
        Supplier_Ini()
    End Sub

    Private Sub Supplier_Ini()
        Try
            ' If this query throws, ListBox1 is not cleared and keeps its old items.
            dsSupplier = FIni_DB_Select("select Name, Tel, Linkman, Address from Supplier order by ID", stTable)
            ListBox1.Items.Clear()
            For Each r As DataRow In dsSupplier.Tables(stTable).Rows
                ListBox1.Items.Add(r(0).ToString.Trim)
            Next
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' SelectedIndex is -1 while the list is being cleared during a reload, so that case is
        ' skipped.
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Dim r As DataRow = dsSupplier.Tables(stTable).Rows(ListBox1.SelectedIndex)
        TextBox1.Text = r(0).ToString.Trim
        TextBox2.Text = r(1).ToString.Trim
        TextBox3.Text = r(2).ToString.Trim
        TextBox4.Text = r(3).ToString.Trim
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim stName As String = TextBox1.Text.Trim
        If CheckStr(stName, 20) = False Then
            myMsgBoxInfo(0, 0, "请输入供应商/品牌名称，不能包含单双引号。")
            Exit Sub
        End If
        Dim b As Boolean
        ' The save is an update when the trimmed name is already in the list and an insert
        ' otherwise. A changed name therefore adds a new supplier rather than renaming the old
        ' one.
        If ListBox1.Items.Contains(stName) Then
            b = FIni_DB_Exece("update Supplier set Tel = ?, Linkman = ?, Address = ? where Name = ?", TextBox2.Text.Trim, TextBox3.Text.Trim, TextBox4.Text.Trim, stName)
        Else
            b = FIni_DB_Exece("insert into Supplier (Name, Tel, Linkman, Address) values (?, ?, ?, ?)", stName, TextBox2.Text.Trim, TextBox3.Text.Trim, TextBox4.Text.Trim)
        End If
        If b Then
            Supplier_Ini()
            myMsgBoxOK(0, 0, "供应商/品牌【" & stName & "】保存成功。")
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ListBox1.SelectedItem Is Nothing Then Exit Sub
        Dim stName As String = ListBox1.SelectedItem.ToString
        ' Deleting by name removes every Supplier row with that name. The list is reloaded only
        ' when the call reports success.
        If FIni_DB_Exece("delete from Supplier where Name = ?", stName) Then
            Supplier_Ini()
            myMsgBoxOK(0, 0, "供应商/品牌【" & stName & "】已删除。")
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class

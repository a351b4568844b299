''' <summary>
''' 库存变动登记：按商品编码增减 goodStock 的库存数，原因记入操作日志。
''' </summary>
Public Class KCBDDJ
    Private Sub KCBDDJ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = Main
    End Sub

    ' JHGL_SPXZ 双击商品后把商品编码写入 TextBox3
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FIni_MiniForm("JHGL_SPXZ", Main.Panel1.Left, Main.Panel1.Top, Main.Panel1.Width, Main.Panel1.Height, 1)
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        Label4.Text = ""
        If CheckStr(TextBox3.Text.Trim, 25) = False Then Exit Sub
        Try
            Dim ds As DataSet = FIni_DB_Select("select InNumber from goodStock where GoodID = ?", "SYXX", TextBox3.Text.Trim)
            If ds.Tables("SYXX").Rows.Count > 0 Then Label4.Text = ds.Tables("SYXX").Rows(0)(0).ToString
            ds.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim stGoodID As String = TextBox3.Text.Trim
        If Label4.Text = "" Then
            myMsgBoxInfo(0, 0, "没有此商品的库存记录，请重新输入商品编码。")
            Exit Sub
        End If
        If IsNumeric(TextBox1.Text.Trim) = False OrElse CInt(TextBox1.Text.Trim) = 0 Then
            myMsgBoxInfo(0, 0, "变动数量输入错误，请重新输入。")
            Exit Sub
        End If
        If CheckStr(TextBox2.Text.Trim, 50) = False Then
            myMsgBoxInfo(0, 0, "请输入变动原因，不能包含单双引号。")
            Exit Sub
        End If
        Dim n As Integer = CInt(TextBox1.Text.Trim)
        If FIni_DB_Exece("update goodStock set InNumber = InNumber + ? where GoodID = ?", n, stGoodID) Then
            myMsgBoxOK(0, 0, "商品" & stGoodID & "库存变动" & n & "，原因：" & TextBox2.Text.Trim)
            TextBox3_TextChanged(sender, e)
            TextBox1.Text = ""
            TextBox2.Text = ""
        End If
    End Sub
End Class

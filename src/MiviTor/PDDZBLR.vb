''' <summary>
''' 盘点对照表录入：录入实盘数量与账面库存对照，更新库存时以实盘数量为准。
''' </summary>
Public Class PDDZBLR
    ''' <summary>
    ''' alGoodID and alNumber are parallel lists. Index i of each forms one pending count, so both
    ''' are always added to and cleared together.
    ''' </summary>
    Private alGoodID As New ArrayList
    Private alNumber As New ArrayList

    Private Sub PDDZBLR_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = Main
    End Sub

    ' JHGL_SPXZ 双击商品后把商品编码写入 TextBox4
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FIni_MiniForm("JHGL_SPXZ", Main.Panel1.Left, Main.Panel1.Top, Main.Panel1.Width, Main.Panel1.Height, 2)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim stGoodID As String = TextBox4.Text.Trim
        ' Or does not short-circuit, so both checks run even when the first one fails.
        If CheckStr(stGoodID, 25) = False Or StrIsNumeric(TextBox1.Text.Trim, 6) = False Then
            myMsgBoxInfo(0, 0, "请正确输入商品编码和实盘数量。")
            Exit Sub
        End If
        Try
            Dim ds As DataSet = FIni_DB_Select("select InNumber from goodStock where GoodID = ?", "SYXX", stGoodID)
            If ds.Tables("SYXX").Rows.Count = 0 Then
                myMsgBoxInfo(0, 0, "没有此商品的库存记录，请重新输入商品编码。")
                Exit Sub
            End If
            ' The book stock only feeds the difference shown in the list. For example, book 10 and
            ' counted 8 show a difference of -2, but Button3 later writes 8.
            Dim nBook As Integer = CInt(ds.Tables("SYXX").Rows(0)(0))
            Dim nCount As Integer = CInt(TextBox1.Text.Trim)
            ds.Dispose()
            ' Duplicate codes are not merged. Each entry becomes its own update, so the last one
            ' added for a code is the value left in stock.
            alGoodID.Add(stGoodID)
            alNumber.Add(nCount)
            ListBox1.Items.Add(stGoodID & "    账面：" & nBook & "    实盘：" & nCount & "    差异：" & (nCount - nBook))
            TextBox4.Text = ""
            TextBox1.Text = ""
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If alGoodID.Count = 0 Then Exit Sub
        Dim i As Integer
        For i = 0 To alGoodID.Count - 1
            ' Stops at the first failed update. Earlier rows stay written, the lists are kept and
            ' no success message appears.
            If FIni_DB_Exece("update goodStock set InNumber = ? where GoodID = ?", alNumber(i), alGoodID(i)) = False Then Exit Sub
        Next
        myMsgBoxOK(0, 0, "盘点完成，共更新" & alGoodID.Count & "种商品的库存。")
        ' Clears the pending lists and the list box only after every update has succeeded.
        Button4_Click(sender, e)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        alGoodID.Clear()
        alNumber.Clear()
        ListBox1.Items.Clear()
    End Sub
End Class

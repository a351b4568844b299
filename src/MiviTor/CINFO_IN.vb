''' <summary>
''' 试用版（普及版）信息：写入 Ini_TryInfoIn 后不再显示。
''' </summary>
Public Class CINFO_IN
    Private Sub CINFO_IN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = "您使用的是普及版 " & Ini_Version & "。如需注册版请联系客服：" & Ini_KF_TEL & "  " & Ini_KF_URL
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only emptiness is checked here. Any non-blank text is saved as it is.
        If TextBox1.Text.Trim = "" Then
            myMsgBoxInfo(0, 0, "请填写店铺名称、联系人及电话。")
            Exit Sub
        End If
        Try
            ' Each save replaces the whole file with "timestamp|text". If the write fails, the
            ' catch keeps the form open so the user can retry.
            IO.File.WriteAllText(Ini_TryInfoIn, Now.ToString("yyyy-MM-dd HH:mm:ss") & "|" & TextBox1.Text.Trim)
            Me.Close()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
        End Try
    End Sub
End Class

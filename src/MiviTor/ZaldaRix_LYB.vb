''' <summary>
''' 留言板：客服联系方式（启动时由 IniForm 取得的 Ini_KF_ 信息）
''' </summary>
Public Class ZaldaRix_LYB
    Public nTop As Single
    Public nLeft As Single

    Private Sub ZaldaRix_LYB_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' nTop and nLeft must be set before the form loads; CInt rounds half to even, so 10.5
        ' gives 10 and 11.5 gives 12.
        Me.Top = CInt(nTop)
        Me.Left = CInt(nLeft)
        Label1.Text = "地址：" & Ini_KF_Address & vbCrLf & "电话：" & Ini_KF_TEL & vbCrLf & "QQ：" & Ini_KF_QQ & vbCrLf & _
                      "MSN：" & Ini_KF_MSN & vbCrLf & "Email：" & Ini_KF_Email & vbCrLf & "网址：" & Ini_KF_URL
    End Sub
End Class

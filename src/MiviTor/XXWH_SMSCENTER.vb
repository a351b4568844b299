''' <summary>
''' 短信中心：向 TextBox3 中的号码（用;分隔）群发短信，由 SMSSend_One 发送并记录日志。
''' </summary>
Public Class XXWH_SMSCENTER
    ''' <summary>
    ''' XXWH_SMSCENTER_Ini takes top first and left second, the reverse of XXWH_SJCSHDRDC_Ini.
    ''' </summary>
    Private myTop As Integer
    Private myLeft As Integer

    Public Sub XXWH_SMSCENTER_Ini(ByVal mtop As Integer, ByVal mleft As Integer)
        myTop = mtop
        myLeft = mleft
    End Sub

    Private Sub XXWH_SMSCENTER_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = Main
        Me.Top = myTop
        Me.Left = myLeft
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim stContent As String = TextBox1.Text.Trim
        ' The account check runs before the content check, so missing credentials are reported
        ' first.
        If Ini_SMS_Name = "" Or Ini_SMS_PW = "" Then
            MsgBox("系统没有设置云讯用户名和密码，请先设置。", MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        ' Content of 70 or more characters is rejected, so 69 is the longest accepted.
        If stContent = "" Or stContent.Length >= 70 Then
            myMsgBoxInfo(0, 0, "短信内容不能为空，最多只能发送70个字。")
            Exit Sub
        End If
        Dim SMSSend_One As New SMSSend_One
        For Each stTel As String In TextBox3.Text.Split(";"c)
            stTel = stTel.Trim
            ' Blank entries from a trailing ";" are skipped silently; each malformed entry gets
            ' its own message while valid ones still queue.
            If stTel.Length = 11 And IsNumeric(stTel) Then
                ' Number and content are joined with no separator, so the first 11 characters of
                ' each item are the number.
                SMSSend_One.SMSSend_One_arraryList.Add(stTel & stContent)
            ElseIf stTel <> "" Then
                MsgBox("[" & stTel & "]手机号不正确")
            End If
        Next
        If SMSSend_One.SMSSend_One_arraryList.Count > 0 Then
            With SMSSend_One
                .Visible = False
                ' The dialog opens only when at least one number was valid, centred in the
                ' screen's working area.
                .nTop = (My.Computer.Screen.WorkingArea.Height - .Height) / 2
                .nLeft = (My.Computer.Screen.WorkingArea.Width - .Width) / 2
                .ShowDialog()
                .Close()
            End With
        End If
        SMSSend_One.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class

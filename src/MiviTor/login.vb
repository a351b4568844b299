''' <summary>
''' Prefills the last user name from the saved settings and checks name and password with
''' FIni_DB_Login; a match opens Main and closes this form, a miss clears the password for a retry.
''' bLogin_Flg lets FormClosed tell a login from leaving.
''' </summary>
Public Class login
    Private bLogin_Flg As Boolean = False

    Private Sub login_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FIni_XML_Read()
        TextBox1.Text = Ini_XML_LastName
        If TextBox1.Text <> "" Then TextBox2.Select()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If FIni_DB_Login(TextBox1.Text.Trim, TextBox2.Text) Then
            ' Set before Close, since Close raises FormClosed, which would otherwise end the
            ' program.
            bLogin_Flg = True
            Main.Show()
            Me.Close()
        Else
            myMsgBoxError(0, 0, "用户名或密码错误，请重新输入。")
            TextBox2.Text = ""
            TextBox2.Focus()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ' The splash (the start form) is only hidden, so leaving without a login ends the program.
    Private Sub login_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        If bLogin_Flg = False Then Application.Exit()
    End Sub
End Class

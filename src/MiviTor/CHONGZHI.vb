''' <summary>
''' 会员账户充值：把金额加到 member_Info.balance。
''' </summary>
Public Class CHONGZHI
    ''' <summary>
    ''' The position is stored by CHONGZHI_Ini and applied only in Load, so CHONGZHI_Ini must be
    ''' called before the form is shown.
    ''' </summary>
    Private myTop As Integer
    Private myLeft As Integer
    Private stMemberID As String = ""
    Private stMemberName As String = ""
    ''' <summary>
    ''' This name is looked up in Application.OpenForms after a top-up. If it is empty or names a
    ''' form that is not an XSGL, the top-up still succeeds but no sale amount is changed.
    ''' </summary>
    Private stFormName As String = ""   '调用的窗体

    Public Sub CHONGZHI_Ini(ByVal x As Integer, ByVal y As Integer)
        myLeft = x
        myTop = y
    End Sub

    ''' <summary>
    ''' money 是要充入的金额；bFlg 为 True 时金额由调用窗体给定，不能修改。
    ''' </summary>
    Public Sub CHONGZHI_InputIni(ByVal money As Decimal, ByVal bFlg As Boolean)
        ' The amount is shown with two decimals, so passing 50 displays "50.00".
        TextBox1.Text = money.ToString("F2")
        TextBox1.ReadOnly = bFlg
    End Sub

    Public Sub CHONGZHI_UserID_UserName(ByVal id As String, ByVal name As String)
        stMemberID = id
        stMemberName = name
        Label1.Text = "会员：" & id & "  " & name
    End Sub

    Public Sub CHONGZHI_FormName(ByVal name As String)
        stFormName = name
    End Sub

    Private Sub CHONGZHI_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = myTop
        Me.Left = myLeft
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If stMemberID = "" Then
            myMsgBoxInfo(0, 0, "没有会员信息，无法充值。")
            Exit Sub
        End If
        ' The amount must pass StrIsNumeric with a limit of 11 and must be above zero. Zero or a
        ' negative amount is rejected before any database work.
        If StrIsNumeric(TextBox1.Text.Trim, 11) = False OrElse CDec(TextBox1.Text.Trim) <= 0 Then
            myMsgBoxInfo(0, 0, "充值金额输入错误，请重新输入。")
            Exit Sub
        End If
        Dim money As Decimal = CDec(TextBox1.Text.Trim)
        ' The addition is done inside the update statement, so it adds to the stored balance. If
        ' the update fails, nothing below runs and the form stays open.
        If FIni_DB_Exece("update member_Info set balance = balance + ? where memberID = ?", money, stMemberID) Then
            ' 充入的多收金额不再作为找零退给顾客：调用的收银窗体的收款减去该金额。
            Dim f As XSGL = TryCast(Application.OpenForms(stFormName), XSGL)
            ' For example, if the cashier form shows 150.00 received and 50.00 is topped up, the
            ' form is left showing 100.00.
            If f IsNot Nothing Then f.TextBox8.Text = (CDec(f.TextBox8.Text.Trim) - money).ToString("F2")
            ' The form closes before the success message is shown.
            Me.Close()
            myMsgBoxOK(0, 0, "会员【" & stMemberName & "】账户充值" & money.ToString("F2") & "元成功。")
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class

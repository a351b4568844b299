' Handles the non-cash payment options of the sales form and the hover and double-click behaviour
' of its lists. Picking a method in ComboBox1 checks a per-user right flag and opens a sub-panel:
' member balance (Panel15), points (Panel17) or voucher (Panel19). Each panel's confirm button
' stores the amount it covers in the shared sOtherPayMoney, writes a summary into Label77 and puts
' the remaining amount due into TextBox8. Every calculation reads the total due from Label58
' through implicit string-to-number conversion. XSGL_GetRealPay and the surplus transfer into the
' member account both depend on sOtherPayMoney being set by the latest confirmed method.
Partial Public Class XSGL
    Inherits System.Windows.Forms.Form

    ' 非现金支付

    Private nGrade_Return As Integer
    ''' <summary>
    ''' Total points read from Label72 when points payment is opened; the points input may not
    ''' exceed it. nGrade_Return, above, holds the points needed per one yuan.
    ''' </summary>
    Private nAllGrade As Integer

    ''' <summary>
    ''' Every rejected branch sets ComboBox1.SelectedIndex to 0 before Exit Sub, which raises this
    ''' handler again for the first item, so no panel or label is left half-configured.
    ''' </summary>
    Private Sub ComboBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.TextChanged
        Dim cCBindex As String = ComboBox1.Text.Trim
        ' 初始化
        Dim mMemberYE As Decimal = 0.0
        ' Text that matches none of the five cases changes nothing.
        Select Case cCBindex
            Case "现金支付"
                With Label77
                    .Text = ""
                    .Visible = False
                End With
                With TextBox8
                    ' Cash restores the full amount due into TextBox8, undoing any remainder left
                    ' there by an earlier non-cash method.
                    .Text = Label58.Text.Trim
                End With
                PictureBox16.Visible = True
            Case "银行卡支付"
                ' A "0" in the user right table means the right is missing; the check comes before
                ' any display change.
                If Ini_UserRight(26) = "0" Then
                    myMsgBoxInfo(0, 0, "您暂未开通 银行卡支付 功能权限。")
                    ComboBox1.SelectedIndex = 0
                    Exit Sub
                End If
                With Label77
                    .Text = "银行卡支付"
                    .Visible = True
                End With
                ' Card payment zeroes both the amount received and Label62 instead of prefilling
                ' the amount due.
                TextBox8.Text = "0.00"
                Label62.Text = "0.00"
                PictureBox16.Visible = False
            Case "会员卡支付"
                If Ini_UserRight(27) = "0" Then
                    myMsgBoxInfo(0, 0, "您暂未开通 会员卡支付 功能权限。")
                    ComboBox1.SelectedIndex = 0
                    Exit Sub
                End If
                ' Member card payment needs a current member ID; pubMemberID is set elsewhere.
                If pubMemberID = "" Then
                    myMsgBoxInfo(0, 0, "不是会员无法使用 会员卡支付。")
                    ComboBox1.SelectedIndex = 0
                    Exit Sub
                Else
                    ' The balance is shown in Label82 and the amount box is prefilled from
                    ' GetMemberIsUseJE; Button16 later checks the entered amount against both.
                    mMemberYE = GetMemberYEtoS()
                    ' 检查是否够用
                    Label82.Text = mMemberYE.ToString("F2")
                    TextBox10.Text = GetMemberIsUseJE(mMemberYE).ToString("F2")
                    Panel15.Visible = True

                    With Label77
                        .Text = "会员卡支付"
                        .Visible = True
                    End With
                    With TextBox8
                        .Text = Label58.Text.Trim
                    End With

                End If
            Case "积分支付"
                If Ini_UserRight(28) = "0" Then
                    myMsgBoxInfo(0, 0, "您暂未开通 积分支付 功能权限。")
                    ComboBox1.SelectedIndex = 0
                    Exit Sub
                End If
                ' 初始化
                Label70.Text = 0
                If pubMemberID = "" Then
                    myMsgBoxInfo(0, 0, "不是会员无法使用 积分支付。")
                    ComboBox1.SelectedIndex = 0
                    Exit Sub
                Else
                    Label83.Text = Label72.Text.Trim
                    ' CInt throws if Label72 does not hold a whole number in Integer range, and
                    ' nothing here catches it.
                    nAllGrade = CInt(Label72.Text.Trim)
                    TextBox9.Text = "0"
                    Label81.Text = "0.00"
                    ' A rate of zero or less means points payment is not enabled, so the panel is
                    ' never shown with a rate that would divide by zero.
                    nGrade_Return = GetMemeberGrade_Return()
                    ' 检查是否支持积分支付
                    If nGrade_Return <= 0 Then
                        myMsgBoxInfo(0, 0, "没有开通积分支付,请采用其他支付方式。")
                        ComboBox1.SelectedIndex = 0
                        Exit Sub
                    Else
                        Panel17.Visible = True
                        Label90.Text = "积分" & CStr(nGrade_Return) & "分兑换1元人民币"
                        With Label77
                            .Text = "积分支付"
                            .Visible = True
                        End With
                        With TextBox8
                            .Text = Label58.Text.Trim
                        End With
                    End If
                End If
            Case "代金券支付"
                If Ini_UserRight(29) = "0" Then
                    myMsgBoxInfo(0, 0, "您暂未开通 代金券支付 功能权限。")
                    ComboBox1.SelectedIndex = 0
                    Exit Sub
                End If
                With Panel19
                    ' Centres the voucher panel over Panel13 and Panel14 together; with heights
                    ' 300 and 200, width 600 and a 100 by 200 panel, Top = 200 and Left = 200.
                    .Top = CInt((Panel13.Height + Panel14.Height - Panel19.Height) / 2)
                    .Left = CInt((Panel13.Width - Panel19.Width) / 2)
                    .Visible = True
                End With
                ' Clearing the status label makes Button20 refuse a voucher until a new lookup
                ' marks it as active.
                TextBox11.Text = ""
                Label97.Text = ""
                Label101.Text = ""
        End Select
    End Sub

    Private Sub PictureBox17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox17.Click
        ' Closing the member panel leaves sOtherPayMoney untouched and restores Label70 from
        ' nThisJFTem.
        Panel15.Visible = False
        ComboBox1.SelectedIndex = 0
        Label70.Text = nThisJFTem
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Panel15.Visible = False
        ComboBox1.SelectedIndex = 0
        Label70.Text = nThisJFTem
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        ' Amount checks run in order: numeric, no more than the amount due, then no more than the
        ' balance. With 80 due, 50 balance and 60 entered, the second check passes and the third
        ' rejects.
        If StrIsNumeric(TextBox10.Text.Trim, 11) = False Then
            myMsgBoxInfo(0, 0, "使用金额输入错误。")
            Exit Sub
        End If
        Dim mUseMoney As Decimal = TextBox10.Text.Trim
        Dim mPayMoney As Decimal = Label58.Text.Trim
        Dim mMemberYE As Decimal = Label82.Text.Trim

        If mPayMoney < mUseMoney Then
            myMsgBoxInfo(0, 0, "使用金额大于付款金额。")
            Exit Sub
        End If

        If mMemberYE < mUseMoney Then
            myMsgBoxInfo(0, 0, "使用金额大于账户余额。")
            Exit Sub
        End If
        ' sOtherPayMoney is what XSGL_GetRealPay and the surplus transfer subtract. With 80 due
        ' and 50 used, TextBox8 becomes 30.00.
        MemberUserYE = mUseMoney
        sOtherPayMoney = mUseMoney
        Label77.Text = "会员卡支付￥" & TextBox10.Text.Trim & "元"
        TextBox8.Text = (mPayMoney - mUseMoney).ToString("F2")
        Label62.Text = "0.00"
        Panel15.Visible = False
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Panel17.Visible = False
        ComboBox1.SelectedIndex = 0
        Label70.Text = nThisJFTem
    End Sub

    Private Sub PictureBox18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox18.Click
        Panel17.Visible = False
        ComboBox1.SelectedIndex = 0
        Label70.Text = nThisJFTem
    End Sub

    ''' <summary>
    ''' Runs on every edit of the points box. Replacing empty text with "0" raises this handler once
    ''' more with that value.
    ''' </summary>
    Private Sub TextBox9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox9.TextChanged
        If pubMemberID = "" Then
            myMsgBoxInfo(0, 0, "不是会员无法使用 积分支付。")
            Panel17.Visible = False
            ComboBox1.SelectedIndex = 0
            Exit Sub
        Else
            If TextBox9.Text.Trim = "" Then TextBox9.Text = "0"
            If StrIsNumeric(TextBox9.Text.Trim, 11) = False Then
                myMsgBoxInfo(0, 0, "兑换积分输入错误。")
                Exit Sub
            Else
                ' Points must be whole, so any decimal point is rejected even when StrIsNumeric
                ' accepts it.
                If InStr(TextBox9.Text.Trim, ".") > 0 Then
                    myMsgBoxInfo(0, 0, "兑换积分输入错误。")
                    Exit Sub
                End If
            End If
        End If

        Dim nHDJF As Integer = TextBox9.Text.Trim
        Dim mSaleNotJF As Integer = Label83.Text.Trim

        Dim nMDJF As Integer

        ' Too many points clears the yuan value and restores the remaining points to the starting
        ' figure copied into Label83.
        If nHDJF > nAllGrade Then
            myMsgBoxInfo(0, 0, "输入积分超过账户积分总额。")
            Label81.Text = "0"
            Label94.Text = Label83.Text
            Exit Sub
        End If
        If nGrade_Return = 0 Then
            Label81.Text = 0
            Label94.Text = Label83.Text
            Exit Sub
        End If
        ' Integer division keeps only whole yuan. With a rate of 100, 1250 points held and 1050
        ' entered, the value is 10 yuan and the remaining points are 50 + 200 = 250, so the unused
        ' remainder stays in the account.
        nMDJF = nHDJF \ nGrade_Return

        Label81.Text = nMDJF
        Label94.Text = nHDJF Mod nGrade_Return + (nAllGrade - nHDJF)
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        ' Label81 holds the whole-yuan value from the points handler; zero means no usable
        ' exchange, and the combo is reset.
        Dim mJFDH_MDJG As Integer = Label81.Text.Trim
        If mJFDH_MDJG <= 0 Then
            myMsgBoxInfo(0, 0, "积分兑换无效，请选择其他支付方式。")
            ComboBox1.SelectedIndex = 0
            Exit Sub
        End If

        Dim mPayMoney As Decimal = Label58.Text.Trim
        ' A points value above the amount due is rejected outright rather than capped.
        If mJFDH_MDJG > mPayMoney Then
            myMsgBoxInfo(0, 0, "积分兑换金额大于应付金额，请重新设置。")
            ComboBox1.SelectedIndex = 0
            Exit Sub
        End If
        sOtherPayMoney = mJFDH_MDJG
        Label77.Text = "积分支付￥" & mJFDH_MDJG & "元"
        TextBox8.Text = (mPayMoney - mJFDH_MDJG).ToString("F2")
        Label62.Text = 0
        ' Copying the remaining points into Label72 makes the next points session start from the
        ' reduced total.
        Label72.Text = Label94.Text
        Panel17.Visible = False
    End Sub

    Private Sub PictureBox19_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox19.MouseDown
        PictureBox19.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub PictureBox19_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox19.MouseUp
        PictureBox19.BorderStyle = BorderStyle.None
    End Sub

    ''' <summary>
    ''' The surplus is the amount received plus sOtherPayMoney minus the amount due. With 100 due, a
    ''' 30 voucher and 80 received, 10 is offered for transfer; with no surplus nothing opens.
    ''' </summary>
    Private Sub PictureBox19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox19.Click ' 转入会员账户
        If StrIsNumeric(TextBox8.Text, 11) = False Then
            myMsgBoxInfo(0, 0, "收款金额输入错误，请重新输入。")
            Exit Sub
        End If
        Dim mInputMoney As Decimal = TextBox8.Text.Trim
        Dim mOtherMoney As Decimal
        Dim mPayMoney As Decimal
        mOtherMoney = sOtherPayMoney
        mPayMoney = Label58.Text.Trim

        If (mInputMoney + mOtherMoney) <= mPayMoney Then
            myMsgBoxInfo(0, 0, "没有多余金额可充入会员账户。")
            Exit Sub
        Else
            mOtherMoney = (mInputMoney + mOtherMoney) - mPayMoney
        End If

        With CHONGZHI
            ' Sets up the top-up form centred over this form, passes the surplus, member ID,
            ' member name and this form's name, then shows it and keeps it on top.
            .CHONGZHI_Ini((Me.Width - CHONGZHI.Width) / 2 + Me.Left, (Me.Height - CHONGZHI.Height) / 2 + Me.Top)
            .CHONGZHI_InputIni(mOtherMoney, True)
            .CHONGZHI_UserID_UserName(pubMemberID, pubMemName)
            .CHONGZHI_FormName("XSGL")
            .Show()
            .TopMost = True
        End With
    End Sub

    ''' <summary>
    ''' Amount still payable after the non-cash part. With 120 due and sOtherPayMoney at 80, it
    ''' returns 40.
    ''' </summary>
    Function XSGL_GetRealPay() As Decimal
        Dim mPaySumMoney As Decimal = Label58.Text.Trim
        Dim mRealPay As Decimal
        mRealPay = mPaySumMoney - sOtherPayMoney
        Return mRealPay
    End Function

    Private Sub PictureBox20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox20.Click ' 关闭 代金券
        ' Closing the voucher panel also zeroes sOtherPayMoney, so no voucher amount is deducted
        ' afterwards.
        Panel19.Visible = False
        ComboBox1.SelectedIndex = 0
        sOtherPayMoney = 0.0
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click ' 取消 代金券
        Panel19.Visible = False
        ComboBox1.SelectedIndex = 0
        sOtherPayMoney = 0.0
    End Sub
    ''' <summary>
    ''' Looks up one voucher by ID and fills Label97 with its amount and Label101 with its status.
    ''' Single quotes in the ID are doubled before it is put into the SQL text.
    ''' </summary>
    Private Sub GetDaiJinJuanInfo(ByVal p As String) ' p 代金券ID
        Dim mReadDS As DataSet
        Dim sReadSQL As String ' 读取 SQL 语句
        Dim sReadTable As String ' 读取 表名
        sReadSQL = "select [Money],[EndTime], [UseTime], [OFlg] from Coupon where CouponID='" & Replace(p, "'", "''") & "'"
        sReadTable = "PICI"
        Try
            mReadDS = FIni_DB_Select(sReadSQL, sReadTable)
            ' With no matching row, both labels are cleared, so Button20 rejects the voucher.
            If mReadDS.Tables(sReadTable).Rows.Count > 0 Then

                ' A null amount is shown as 0.
                If IsDBNull(mReadDS.Tables(sReadTable).Rows(0).Item(0)) Then
                    Label97.Text = 0
                Else
                    Label97.Text = mReadDS.Tables(sReadTable).Rows(0).Item(0).ToString.Trim
                End If

                ' The status is built up in steps, and later checks overwrite earlier ones. The
                ' OFlg field gives active only for "1", a non-empty UseTime marks the voucher
                ' used, and a past EndTime marks it expired. An active, used and past-dated
                ' voucher therefore ends as expired.
                If IsDBNull(mReadDS.Tables(sReadTable).Rows(0).Item(3)) Then
                    Label101.Text = "注销"
                    Label101.ForeColor = Color.Red
                Else
                    If mReadDS.Tables(sReadTable).Rows(0).Item(3).ToString.Trim = "1" Then
                        Label101.Text = "激活"
                        Label101.ForeColor = Color.Green
                    Else
                        Label101.Text = "注销"
                        Label101.ForeColor = Color.Red
                    End If
                End If

                If Not IsDBNull(mReadDS.Tables(sReadTable).Rows(0).Item(2)) And mReadDS.Tables(sReadTable).Rows(0).Item(2).ToString.Trim <> "" Then
                    Label101.Text = "使用"
                    Label101.ForeColor = Color.Red
                End If

                If IsDBNull(mReadDS.Tables(sReadTable).Rows(0).Item(1).ToString.Trim) Then
                    Label101.Text = "注销"
                    Label101.ForeColor = Color.Red
                Else
                    If Not (mReadDS.Tables(sReadTable).Rows(0).Item(1).ToString.Trim = "") Then
                        ' The end time is parsed from its text with the current culture. Text that
                        ' does not parse throws and falls into the Catch block, which leaves the
                        ' labels as already set.
                        Dim mDjenddate As Date = mReadDS.Tables(sReadTable).Rows(0).Item(1).ToString.Trim
                        If mDjenddate < Now Then
                            Label101.Text = "过期"
                            Label101.ForeColor = Color.Red
                        End If
                    End If
                End If
            Else
                Label97.Text = ""
                Label101.Text = ""
            End If
            ' The DataSet is cleared and disposed only on the success path; an exception skips
            ' these calls.
            mReadDS.Clear()
            mReadDS.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub
    ''' <summary>
    ''' Queries the database on every change of the voucher box, so partial IDs are looked up while
    ''' typing and usually find no row.
    ''' </summary>
    Private Sub TextBox11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox11.TextChanged
        If TextBox11.Text.Trim = "" Then
            Exit Sub
        End If
        If CheckStr(TextBox11.Text.Trim, 20) = False Then
            myMsgBoxInfo(nTop, nLeft, "代金券输入不合法，请重新输入。")
            TextBox11.Text = ""
            Exit Sub
        End If
        GetDaiJinJuanInfo(TextBox11.Text.Trim)
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        If TextBox11.Text.Trim = "" Then
            myMsgBoxInfo(nTop, nLeft, "代金券输入不能为空，请重新输入。")
            Exit Sub
        End If
        If CheckStr(TextBox11.Text.Trim, 20) = False Then
            myMsgBoxInfo(nTop, nLeft, "代金券输入不合法，请重新输入。")
            TextBox11.Text = ""
            Exit Sub
        End If
        ' Only the exact active status text, which GetDaiJinJuanInfo alone sets, lets the voucher
        ' be applied.
        If String.Compare(Label101.Text.Trim, "激活") <> 0 Then
            myMsgBoxInfo(nTop, nLeft, "代金券ID[" & TextBox11.Text.Trim & "]已经[" & Label101.Text.Trim & "]不能使用，请更换代金券。")
            Exit Sub
        End If
        Dim mPaySumMoney As Decimal = Label58.Text.Trim
        Dim mDjjMoney As Decimal = Label97.Text.Trim
        Label77.Visible = True
        ' The amount applied is capped at the amount due. A voucher of 80 on 50 due applies 50 and
        ' leaves 0.00; on 120 due it applies 80 and leaves 40.00.
        If mDjjMoney > mPaySumMoney Then
            Label77.Text = "代金券支付" & Label58.Text.Trim & "元"
            sOtherPayMoney = mPaySumMoney
        Else
            Label77.Text = "代金券支付" & Label97.Text.Trim & "元"
            sOtherPayMoney = mDjjMoney
        End If
        If mPaySumMoney - mDjjMoney >= 0 Then
            TextBox8.Text = (mPaySumMoney - mDjjMoney).ToString("F2")
        Else
            TextBox8.Text = "0.00"
        End If
        Label62.Text = 0
        Panel19.Visible = False
    End Sub

    Private Sub PictureBox15_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox15.MouseDown
        PictureBox15.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub PictureBox15_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox15.MouseUp
        PictureBox15.BorderStyle = BorderStyle.None
    End Sub

    Private Sub PictureBox16_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox16.MouseDown
        PictureBox16.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub PictureBox16_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox16.MouseUp
        PictureBox16.BorderStyle = BorderStyle.None
    End Sub
    ' MySuperDataView  双击事件  开始-----------------------------------------------------------------------
    Private Sub Lock_me() ' 锁定界面
        ' Disables the header panel and Panel5 so their controls cannot be used while locked;
        ' UnLock_me re-enables the same two panels.
        Me.Panel_XSHead.Enabled = False
        Me.Panel5.Enabled = False
    End Sub
    Private Sub UnLock_me() ' 解锁界面
        Me.Panel_XSHead.Enabled = True
        Me.Panel5.Enabled = True
    End Sub

    ''' <summary>
    ''' Shared by three list views. Double-clicks are ignored when a view has at most one row or
    ''' when the selected index equals the row count minus one, which is the last row.
    ''' </summary>
    Private Sub MySuperDataView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MySuperDataView1.DoubleClick, myDV2.DoubleClick, myDV3.DoubleClick
        If GetViewRowsNum() <= 1 Then Exit Sub

        If (GetViewRowsNum() - 1) = GetSelectViewRow() Then
            Exit Sub
        End If
        Call UpdateViewSelectRows()
    End Sub

    Private Sub Panel5_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel5.MouseMove
        ' The hover swap only applies to forms 1100 pixels wide or narrower.
        If Me.Width > 1100 Then Exit Sub
        ' The active strip runs from 5 pixels right of Button9 to 5 pixels left of Panel6, with a
        ' 5-pixel margin at top and bottom. Inside it Button1 to Button8 replace the search
        ' controls and Panel6; outside it they swap back.
        If e.X >= Button9.Left + Button9.Width + 5 And e.X <= Panel6.Left - 5 And e.Y >= 5 And e.Y <= Panel5.Height - 5 Then
            Button1.Visible = True
            Button2.Visible = True
            Button3.Visible = True
            Button4.Visible = True
            Button5.Visible = True
            Button6.Visible = True
            Button7.Visible = True
            Button8.Visible = True

            Label6.Visible = False
            Label7.Visible = False
            TextBox2.Visible = False
            Button9.Visible = False
            Label8.Visible = False

            Panel6.Visible = False
        Else
            Button1.Visible = False
            Button2.Visible = False
            Button3.Visible = False
            Button4.Visible = False
            Button5.Visible = False
            Button6.Visible = False
            Button7.Visible = False
            Button8.Visible = False

            Label6.Visible = True
            Label7.Visible = True
            TextBox2.Visible = True
            Button9.Visible = True
            Label8.Visible = True

            Panel6.Visible = True
        End If
    End Sub

    Private Sub MySuperDataView1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MySuperDataView1.MouseMove, myDV2.MouseMove, myDV3.MouseMove
        ' Moving over any of the lists restores the default set of controls, so the buttons do not
        ' stay shown after the pointer leaves Panel5 that way.
        If Me.Width > 1100 Then Exit Sub
        Button1.Visible = False
        Button2.Visible = False
        Button3.Visible = False
        Button4.Visible = False
        Button5.Visible = False
        Button6.Visible = False
        Button7.Visible = False
        Button8.Visible = False

        Label6.Visible = True
        Label7.Visible = True
        TextBox2.Visible = True
        Button9.Visible = True
        Label8.Visible = True

        Panel6.Visible = True
    End Sub

End Class

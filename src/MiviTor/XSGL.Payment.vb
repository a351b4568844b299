' Finishes a sale on the sales form. Pressing Enter or space in TextBox8, or clicking
' PictureBox15, checks the payment against the amount due in Label58 for the method chosen in
' ComboBox1. It then charges the member balance, points or voucher if one of those methods is
' chosen, writes the sale to a monthly sell_ table, and clears member and order state for the next
' customer. TextBox8_TextChanged keeps Label62 equal to the entered amount plus sOtherPayMoney
' minus the amount due, and the member, points and voucher checks require that value to be exactly
' zero. PictureBox16 fills in the exact amount, and the customer display is opened and closed
' around each write.
Imports System.Data.OleDb
Imports MyDataView.MyDataView 'dataview
Imports Microsoft.Office.Interop

Partial Public Class XSGL
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Amount that UpdataMemberYE subtracts from the member's stored balance. The code shown here
    ''' only reads it, so it must be set before a member-card payment is finished.
    ''' </summary>
    Dim MemberUserYE As Decimal


#Region "收款与支付"
    Private Sub TextBox8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox8.KeyPress

        ' Enter (Chr(13)) or a space finishes the sale; other keys pass through to the text box.
        If e.KeyChar = Chr(13) Or e.KeyChar = " " Then

            Dim stPayType As String = ComboBox1.Text.Trim '支付方式
            ' Label58 holds the amount due. It is read once here so it can be shown on the
            ' customer display before any checks run.
            Dim sChargeAmount As Decimal = CDec(Label58.Text.Trim) '获得应收金额
            '与客户液晶屏交互：
            If Ini_CustomerMonitor_Flg = 0 Then
                Module_COM.ComOpen(Ini_CustomerMonitor_Name, Ini_CustomerMonitor_BTL)
                '写入金额
                Module_COM.Com_Write(sChargeAmount)
                '亮收银标示灯
                Module_COM.Com_Sum_Light()
                Module_COM.ComClose()

            End If

            Dim sInputMoney As String
            Dim nInputMoney As Decimal
            Dim nChargeAmount As Decimal '应收金额

            Dim nMemberYE As Decimal '会员余额
            Dim nMemberJF As Decimal '会员积分
            Dim nDaiJinQuan As Decimal '代金券
            Dim sBank_A As Decimal
            Dim sBank_B As Decimal
            Dim sBank_AK As Decimal
            ' The match is on the exact ComboBox1 text. Text that matches no case skips every
            ' check and goes straight to recording the sale.
            Select Case stPayType
                Case "现金支付"

                    With Label77 '清空银行卡标示

                        .Text = ""
                        .Visible = False
                    End With

                    If TextBox8.Text.Trim = "" Then
                        myMsgBoxInfo(nTop, nLeft, "收款输入金额不正确，请重试。")
                        TextBox8.Focus()
                        Exit Sub
                    End If
                    PictureBox16.Visible = True '可以进行找零
                    ' Cash must equal the amount due exactly. For example, 30.00 entered against
                    ' 25.00 due is rejected as too much, so the cashier uses PictureBox16 to set
                    ' the exact amount. This branch does not count sOtherPayMoney.
                    If StrIsNumeric(TextBox8.Text.Trim, 135) = False Or TextBox8.Text = "" Then
                        myMsgBoxInfo(nTop, nLeft, "收款输入金额不正确，请重试。")
                        TextBox8.Focus()
                        Exit Sub
                    End If

                    sInputMoney = TextBox8.Text.Trim
                    nInputMoney = CDec(sInputMoney)

                    sInputMoney = Label58.Text.Trim
                    nChargeAmount = CDec(sInputMoney)

                    If nInputMoney < nChargeAmount Then '收银小于应收金额
                        myMsgBoxInfo(nTop, nLeft, "收款输入金额为" & "￥" & CStr(nInputMoney) & "元 " & "小于应收金额" & "￥" & CStr(nChargeAmount) & "元，请重试。")
                        TextBox8.Focus()
                        Exit Sub
                    ElseIf nInputMoney > nChargeAmount Then '收银大于应收金额
                        myMsgBoxInfo(nTop, nLeft, "收款输入金额为" & "￥" & CStr(nInputMoney) & "元 " & "大于应收金额" & "￥" & CStr(nChargeAmount) & "元，请重试。")
                        TextBox8.Focus()
                        Exit Sub
                    End If


                Case "银行卡支付"

                    With Label77 '清空银行卡标示
                        .Text = "银行卡支付"
                        .Visible = True
                    End With
                    ' Setting TextBox8 fires TextChanged, which sets Label62 to 0 + sOtherPayMoney
                    ' - due. The next line then overwrites Label62, so a card payment always shows
                    ' no change.
                    TextBox8.Text = "0.00" '银行卡一次消费
                    Label62.Text = "0.00"

                    PictureBox16.Visible = False '不能进行找零
                Case "会员卡支付"
                    ' Label62 is the change worked out by TextBox8_TextChanged. Only exactly zero
                    ' moves on: a positive value means change is still owed and a negative value
                    ' means too little was paid.
                    nMemberYE = CDec(Label62.Text.Trim) '判断消费后余额
                    If nMemberYE > 0 Then
                        myMsgBoxInfo(0, 0, "还为向客户找钱。")
                        Exit Sub
                    ElseIf nMemberYE < 0 Then
                        myMsgBoxInfo(0, 0, "客户付款金额不够。")
                        Exit Sub
                    ElseIf nMemberYE = 0 Then
                        sBank_A = CDec(Label58.Text.Trim)
                        If TextBox8.Text.Trim = "" Then
                            ' Assigning 0 to Text stores "0", so the CDec below does not fail on
                            ' an empty box. It also fires TextChanged again.
                            TextBox8.Text = 0
                        End If
                        sBank_B = CDec(TextBox8.Text.Trim)

                        ' Recomputes input + sOtherPayMoney from live values rather than trusting
                        ' Label62. For example, 50 due with 30 already paid another way needs
                        ' exactly 20 in TextBox8.
                        If (sBank_B + sOtherPayMoney) <> sBank_A Then
                            myMsgBoxInfo(0, 0, "客户付款金额不够。")
                            Exit Sub
                        End If
                    End If

                    ' If the balance update fails, the method exits before the sale row is written
                    ' and before any state is cleared, so the cashier can retry.
                    If UpdataMemberYE() = False Then
                        myMsgBoxError(0, 0, "扣除会员账户金额失败，请退回重新操作。")
                        Exit Sub
                    End If

                Case "积分支付"
                    ' Same zero-change rule as the member-card branch, but updataMemberJF writes
                    ' Label94 as the member's new points value.
                    nMemberJF = CDec(Label62.Text.Trim) '判断消费后积分
                    If nMemberJF > 0 Then
                        myMsgBoxInfo(0, 0, "还未向客户找钱。")
                        Exit Sub
                    ElseIf nMemberJF < 0 Then
                        myMsgBoxInfo(0, 0, "客户付款金额不够。")
                        Exit Sub
                    ElseIf nMemberJF = 0 Then
                        sBank_AK = CDec(Label58.Text.Trim)
                        If TextBox8.Text.Trim = "" Then
                            TextBox8.Text = 0
                        End If
                        sBank_B = CDec(TextBox8.Text.Trim)

                        If (sBank_B + sOtherPayMoney) <> sBank_AK Then
                            myMsgBoxInfo(0, 0, "客户付款金额不够。")
                            Exit Sub
                        End If
                    End If

                    If updataMemberJF() = False Then
                        myMsgBoxError(0, 0, "扣除会员账户积分失败，请退回重新操作。")
                        Exit Sub
                    End If

                ' Same zero-change rule. SetDaiJingUsed must succeed before the sale is recorded.
                Case "代金券支付"
                    nDaiJinQuan = CDec(Label62.Text.Trim) '判断消费后代金券状态
                    If nDaiJinQuan > 0 Then
                        myMsgBoxInfo(0, 0, "还未向客户找钱。")
                        Exit Sub
                    ElseIf nDaiJinQuan < 0 Then
                        myMsgBoxInfo(0, 0, "客户付款金额不够。")
                        Exit Sub
                    ElseIf nDaiJinQuan = 0 Then
                        sBank_AK = CDec(Label58.Text.Trim)
                        If TextBox8.Text.Trim = "" Then
                            TextBox8.Text = 0
                        End If
                        sBank_B = CDec(TextBox8.Text.Trim)

                        If sBank_B + sOtherPayMoney <> sBank_AK Then
                            myMsgBoxInfo(0, 0, "客户付款金额不够。")
                            Exit Sub
                        End If
                    End If
                    If SetDaiJingUsed() = False Then
                        myMsgBoxError(0, 0, "代金券操作失败，请退回重新操作。")
                        Exit Sub
                    End If
            End Select

            ' "yyyMM" formats as the four-digit year followed by the two-digit month, so each
            ' calendar month gets its own sell_ table, created on the first sale that finds it
            ' missing.
            Dim sOrderTime As String = Now.ToString("yyyMM")
            Dim sSellTableName As String = "sell_" & sOrderTime
            '检查日期表是否存在  

            If FIni_IsExists(sSellTableName) = False Then
                FIni_CreatTable_SellMonth(sOrderTime) '不存在创建表   
            End If

            ' Runs only after the existence check, so the insert always targets a table that was
            ' just confirmed or created.
            InsertIntoSellMonth(sSellTableName)


            Panel13.Visible = False
            UnLock_me()


            '清除会员信息
            pubMemberID = ""
            pubMemName = ""
            pubMemType = ""

            PictureBox19.Visible = False
            ' With pubMemberID cleared, the discount goes back to the non-member rate for the next
            ' order.
            pubMemDiscount = NoMemberDiscount() '获得没有会员状态下的折扣。
            TextBox1.Text = ""


            ' The ElseIf chain clears at most one of stMID_A, stMID_B or stMID_C: the first one
            ' whose flag is 0.
            If nFlg_A = 0 Then '详细记录一级、二级，删除一条记录则只有一个变化
                stMID_A = ""
            ElseIf nFlg_B = 0 Then
                stMID_B = ""
            ElseIf nFlg_C = 0 Then
                stMID_C = ""
            End If

            '清除订单总价
            If nFlg_A = 0 Then  '分析同一上
                ' The order total is reset only when nFlg_A is 0. Under any other flag state it
                ' carries over.
                sPubOrderPrice = 0

            End If


            ' Cleared so the next order's change calculation in TextBox8_TextChanged does not
            ' include this order's other payments.
            sOtherPayMoney = 0


            '与客户液晶屏交互：
            If Ini_CustomerMonitor_Flg = 0 Then
                Module_COM.ComOpen(Ini_CustomerMonitor_Name, Ini_CustomerMonitor_BTL)
                '显示欢迎用语
                Module_COM.ComIni()
                '关所有标示灯
                Module_COM.Com_AllCLose_Light()
                Module_COM.ComClose()
            End If


        End If
    End Sub


    '实时显示实找金额
    Private Sub TextBox8_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.TextChanged
        ' Despite its name, stPayType here holds the amount typed into TextBox8, not the payment
        ' method.
        Dim stPayType As String = TextBox8.Text.Trim

        Dim sChargeAmount As Decimal

        Dim nInputMoney As Decimal
        Dim nReturnMoney As Decimal

        ' Empty or non-numeric input shows zero change and leaves before any CDec call can throw.
        If StrIsNumeric(stPayType, 10) = False Or stPayType = "" Then
            Label62.Text = "0.00"
            Exit Sub '防止非法出入
        End If
        ' sChargeAmount is also the typed amount; it is only used to echo the input to the
        ' customer display.
        sChargeAmount = CDec(TextBox8.Text.Trim)
        Dim sTemp As String = Label58.Text.Trim
        nReturnMoney = CDec(sTemp)
        nInputMoney = CDec(stPayType)
        ' Change = input + sOtherPayMoney - due. For example, 100 entered, 0 other and 87.50 due
        ' gives 12.50. A negative result means the customer still owes money.
        nReturnMoney = nInputMoney + sOtherPayMoney - nReturnMoney


        ' "F2" always shows two decimals, and the payment checks read this text back with CDec.
        Label62.Text = nReturnMoney.ToString("F2")
        '与客户液晶屏交互：
        If Ini_CustomerMonitor_Flg = 0 Then
            Module_COM.ComOpen(Ini_CustomerMonitor_Name, Ini_CustomerMonitor_BTL)
            '写入金额
            Module_COM.Com_Write(sChargeAmount)
            Module_COM.Com_ShouKuan_Light() '收口标示灯
            Module_COM.ComClose()
        End If

    End Sub

    '会员卡支付后更新会员余额。

    Private Function UpdataMemberYE() As Boolean

        Dim stTemp As String
        ' Starts as False; it becomes True only if FIni_DB_Exece returns without throwing. The
        ' number of rows updated is not checked.
        UpdataMemberYE = False

        Try

            ' The subtraction happens in SQL against the stored balance. Single quotes in
            ' pubMemberID are doubled so the string literal stays intact.
            stTemp = "update member_Info set balance = balance-" & MemberUserYE & " where memberID='" & Replace(pubMemberID, "'", "''") & "'"

            FIni_DB_Exece(stTemp)

            UpdataMemberYE = True
        Catch ex As Exception


            myMsgBoxError(nTop, nLeft, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")

            UpdataMemberYE = False
            Exit Function

        End Try
    End Function

    Private Function updataMemberJF() As Boolean
        Dim sTemp1 As String
        ' Same pattern as UpdataMemberYE: False unless the update call completes without throwing.
        updataMemberJF = False

        Try

            ' Replaces the grade column with Label94's text instead of subtracting from it, so
            ' Label94 must already hold the points left after this sale.
            sTemp1 = "update member_Info set grade =" & Label94.Text.Trim & " where memberID='" & Replace(pubMemberID, "'", "''") & "'"

            FIni_DB_Exece(sTemp1)

            updataMemberJF = True
        Catch ex As Exception


            myMsgBoxError(nTop, nLeft, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")

            updataMemberJF = False
            Exit Function

        End Try
    End Function


    ''' <summary>
    ''' Runs the same checkout as the TextBox8 Enter/space path. In addition, it zeroes the
    ''' Label9/Label10 totals and may send a sale text message.
    ''' </summary>
    Private Sub PictureBox15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox15.Click

        Dim stPayType As String = ComboBox1.Text.Trim '支付方式
        Dim sChargeAmount As Decimal = CDec(Label58.Text.Trim) '获得应收金额
        '与客户液晶屏交互：
        If Ini_CustomerMonitor_Flg = 0 Then
            Module_COM.ComOpen(Ini_CustomerMonitor_Name, Ini_CustomerMonitor_BTL)
            '写入金额
            Module_COM.Com_Write(sChargeAmount)
            '亮收银标示灯
            Module_COM.Com_Sum_Light()
            Module_COM.ComClose()

        End If

        Dim sInputMoney As String
        Dim nInputMoney As Decimal
        Dim nChargeAmount As Decimal '应收金额

        Dim nMemberYE As Decimal '会员余额
        Dim nMemberJF As Decimal '会员积分
        Dim nDaiJinQuan As Decimal '代金券
        Dim sBank_A As Decimal
        Dim sBank_B As Decimal
        Dim sBank_AK As Decimal
        Select Case stPayType
            Case "现金支付"

                With Label77 '清空银行卡标示

                    .Text = ""
                    .Visible = False
                End With

                If TextBox8.Text.Trim = "" Then
                    myMsgBoxInfo(nTop, nLeft, "收款输入金额不正确，请重试。")
                    TextBox8.Focus()
                    Exit Sub
                End If
                PictureBox16.Visible = True '可以进行找零
                If StrIsNumeric(TextBox8.Text.Trim, 135) = False Or TextBox8.Text = "" Then
                    myMsgBoxInfo(nTop, nLeft, "收款输入金额不正确，请重试。")
                    TextBox8.Focus()
                    Exit Sub
                End If

                sInputMoney = TextBox8.Text.Trim
                nInputMoney = CDec(sInputMoney)

                sInputMoney = Label58.Text.Trim
                nChargeAmount = CDec(sInputMoney)

                If nInputMoney < nChargeAmount Then '收银小于应收金额
                    myMsgBoxInfo(nTop, nLeft, "收款输入金额为" & "￥" & CStr(nInputMoney) & "元 " & "小于应收金额" & "￥" & CStr(nChargeAmount) & "元，请重试。")
                    TextBox8.Focus()
                    Exit Sub
                ElseIf nInputMoney > nChargeAmount Then '收银大于应收金额
                    myMsgBoxInfo(nTop, nLeft, "收款输入金额为" & "￥" & CStr(nInputMoney) & "元 " & "大于应收金额" & "￥" & CStr(nChargeAmount) & "元，请重试。")
                    TextBox8.Focus()
                    Exit Sub
                End If


            Case "银行卡支付"

                With Label77 '清空银行卡标示
                    .Text = "银行卡支付"
                    .Visible = True
                End With
                TextBox8.Text = "0.00" '银行卡一次消费
                Label62.Text = "0.00"

                PictureBox16.Visible = False '不能进行找零
            Case "会员卡支付"
                nMemberYE = CDec(Label62.Text.Trim) '判断消费后余额
                If nMemberYE > 0 Then
                    myMsgBoxInfo(0, 0, "还未向客户找钱。")
                    Exit Sub
                ElseIf nMemberYE < 0 Then
                    myMsgBoxInfo(0, 0, "客户付款金额不够。")
                    Exit Sub
                ElseIf nMemberYE = 0 Then
                    sBank_A = CDec(Label58.Text.Trim)
                    If TextBox8.Text.Trim = "" Then
                        TextBox8.Text = 0
                    End If
                    sBank_B = CDec(TextBox8.Text.Trim)

                    If (sBank_B + sOtherPayMoney) <> sBank_A Then
                        myMsgBoxInfo(0, 0, "客户付款金额不够。")
                        Exit Sub
                    End If
                End If

                If UpdataMemberYE() = False Then
                    myMsgBoxError(0, 0, "扣除会员账户金额失败，请退回重新操作。")
                    Exit Sub
                End If

            Case "积分支付"
                nMemberJF = CDec(Label62.Text.Trim) '判断消费后积分
                If nMemberJF > 0 Then
                    myMsgBoxInfo(0, 0, "还未向客户找钱。")
                    Exit Sub
                ElseIf nMemberJF < 0 Then
                    myMsgBoxInfo(0, 0, "客户付款金额不够。")
                    Exit Sub
                ElseIf nMemberJF = 0 Then
                    sBank_AK = CDec(Label58.Text.Trim)
                    If TextBox8.Text.Trim = "" Then
                        TextBox8.Text = 0
                    End If
                    sBank_B = CDec(TextBox8.Text.Trim)

                    If (sBank_B + sOtherPayMoney) <> sBank_AK Then
                        myMsgBoxInfo(0, 0, "客户付款金额不够。")
                        Exit Sub
                    End If
                End If

                If updataMemberJF() = False Then
                    myMsgBoxError(0, 0, "扣除会员账户积分失败，请退回重新操作。")
                    Exit Sub
                End If

            Case "代金券支付"
                nDaiJinQuan = CDec(Label62.Text.Trim) '判断消费后代金券状态
                If nDaiJinQuan > 0 Then
                    myMsgBoxInfo(0, 0, "还未向客户找钱。")
                    Exit Sub
                ElseIf nDaiJinQuan < 0 Then
                    myMsgBoxInfo(0, 0, "客户付款金额不够。")
                    Exit Sub
                ElseIf nDaiJinQuan = 0 Then
                    sBank_AK = CDec(Label58.Text.Trim)
                    If TextBox8.Text.Trim = "" Then
                        TextBox8.Text = 0
                    End If
                    sBank_B = CDec(TextBox8.Text.Trim)

                    If sBank_B + sOtherPayMoney <> sBank_AK Then
                        myMsgBoxInfo(0, 0, "客户付款金额不够。")
                        Exit Sub
                    End If
                End If
                If SetDaiJingUsed() = False Then
                    myMsgBoxError(0, 0, "代金券操作失败，请退回重新操作。")
                    Exit Sub
                End If
        End Select

        Dim sOrderTime As String = Now.ToString("yyyMM")
        Dim sSellTableName As String = "sell_" & sOrderTime
        '检查日期表是否存在  

        If FIni_IsExists(sSellTableName) = False Then
            FIni_CreatTable_SellMonth(sOrderTime) '不存在创建表   
        End If

        InsertIntoSellMonth(sSellTableName)


        Panel13.Visible = False
        UnLock_me()

        ' Resets the running total and item-count display, which the keyboard path leaves as is.
        Label9.Text = "0.00"
        Label10.Text = "数量 0 个  原价 0.00 元"

        '清除会员信息
        pubMemberID = ""
        pubMemName = ""
        pubMemType = ""

        PictureBox19.Visible = False
        pubMemDiscount = NoMemberDiscount() '获得没有会员状态下的折扣。
        TextBox1.Text = ""


        If nFlg_A = 0 Then '详细记录一级、二级，删除一条记录则只有一个变化
            stMID_A = ""
        ElseIf nFlg_B = 0 Then
            stMID_B = ""
        ElseIf nFlg_C = 0 Then
            stMID_C = ""
        End If

        '清除订单总价
        If nFlg_A = 0 Then  '分析同一上
            sPubOrderPrice = 0

        End If


        sOtherPayMoney = 0


        '与客户液晶屏交互：
        If Ini_CustomerMonitor_Flg = 0 Then
            Module_COM.ComOpen(Ini_CustomerMonitor_Name, Ini_CustomerMonitor_BTL)
            '显示欢迎用语
            Module_COM.ComIni()
            '关所有标示灯
            Module_COM.Com_AllCLose_Light()
            Module_COM.ComClose()
        End If

        '销售短信通知
        If Ini_NetConnet_Flg And Ini_SMS_Name <> "" And Ini_SMS_JKTEL <> "" And Ini_SMS_SaleTZ Then
            ' Label58 is not cleared by this method, so it still holds the amount due of the sale
            ' just recorded.
            Pub_SMS_SaleTZ(Label58.Text.Trim)
        End If

    End Sub

#End Region

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click


        ' Index 25 of Ini_UserRight must be "1" to open the returns form; otherwise only a message
        ' is shown.
        If Ini_UserRight(25) = "1" Then
            Dim nLeft As Single
            Dim nTop As Single

            ' Centres the child form over this one. For example, Left 100, Width 800 and child
            ' width 400 give 400 + 100 - 200 = 300.
            nLeft = Me.Width / 2 + Me.Left - XSGL_TGGL.Width / 2
            nTop = Me.Height / 2 + Me.Top - XSGL_TGGL.Height / 2

            XSGL_TGGL.XSGL_TGGL_Ini(nLeft, nTop)
            XSGL_TGGL.MdiParent = Main
            XSGL_TGGL.Show()
        Else
            myMsgBoxInfo(0, 0, "您没有销售退货权限，如需要此权限请联系超级管理员开通。")
        End If

    End Sub

    '找零
    Private Sub PictureBox16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox16.Click
        ' The change must be zero or more, because negative means the customer still owes money.
        Dim nLastMoney As Decimal '最后收入金额
        Dim nBeginMoney As Decimal
        Dim sTemp As String

        nLastMoney = CDec(Label62.Text) '实找金额

        If nLastMoney < 0 Then
            myMsgBoxInfo(0, 0, "收款金额小于应付款金额。")
            Exit Sub
        End If
        ' Keeps the change before Label62 is reset, so the display still shows how much to hand
        ' back.
        nBeginMoney = CDec(Label62.Text)
        If sOtherPayMoney = 0 Then
            ' Setting TextBox8 to the amount due (minus any other payment) makes TextChanged
            ' compute zero change. This is the value that the later payment checks accept.
            TextBox8.Text = Label58.Text
            Label62.Text = "0.00"
        Else
            sTemp = Label58.Text.Trim
            nLastMoney = CDec(sTemp)
            ' For example, 80 due with 30 already paid another way sets TextBox8 to 50.00.
            nLastMoney = nLastMoney - sOtherPayMoney
            TextBox8.Text = nLastMoney.ToString("F2")
            Label62.Text = "0.00"
        End If
        '与客户液晶屏交互：
        If Ini_CustomerMonitor_Flg = 0 Then
            Module_COM.ComOpen(Ini_CustomerMonitor_Name, Ini_CustomerMonitor_BTL)
            '写入金额
            Module_COM.Com_Write(nBeginMoney)
            Module_COM.Com_Return_Light()  '找零标示灯
            Module_COM.ComClose()
        End If

    End Sub

#Region "获得会员余额"


    ''' <summary>
    ''' Returns the member's stored balance. It returns 0 when no row matches, when the value is
    ''' NULL, or after an error message has been shown, so callers cannot tell a zero balance from a
    ''' failure.
    ''' </summary>
    Private Function GetMemberYEtoS() As Decimal
        GetMemberYEtoS = 0
        Dim myTable As DataSet
        Dim stTable As String = "SYXX"

        Try
            Dim stSql As String = "select [balance] from member_Info where  memberID='" & Replace(pubMemberID, "'", "''") & "'"
            myTable = FIni_DB_Select(stSql, stTable)
            ' Rows.Count <= 0 covers a missing member, including an empty pubMemberID.
            If myTable.Tables(stTable).Rows.Count <= 0 Then
                GetMemberYEtoS = 0
            Else

                If IsDBNull(myTable.Tables(stTable).Rows(0).Item(0)) Then
                    GetMemberYEtoS = 0
                Else
                    Dim stTemp = myTable.Tables(stTable).Rows(0).Item(0).ToString.Trim
                    GetMemberYEtoS = CDec(stTemp)
                End If
            End If

            ' Clear and Dispose are skipped if an exception jumps to the Catch block.
            myTable.Clear()
            myTable.Dispose()
        Catch ex As Exception


            myMsgBoxError(0, 0, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")

            GetMemberYEtoS = 0
            Exit Function

        End Try
    End Function


#End Region


#Region "获得会员当前消费可用金额"
    ''' <summary>
    ''' Returns the smaller of the amount due and s. For example, 120 due with s = 80 gives 80, and
    ''' 50 due with s = 80 gives 50.
    ''' </summary>
    Private Function GetMemberIsUseJE(ByVal s As Decimal) As Decimal
        Dim sAmount As Decimal
        GetMemberIsUseJE = 0
        Dim stZJ As String = Label58.Text.Trim '应收金额
        sAmount = CDec(stZJ)
        If sAmount = s Then
            GetMemberIsUseJE = s
        ElseIf sAmount > s Then '应收金额大于可以使用金额

            GetMemberIsUseJE = s
        ElseIf sAmount < s Then '应收小于可以使用金额
            GetMemberIsUseJE = sAmount
        End If
    End Function

    '获得会员返还积分
    Private Function GetMemeberGrade_Return() As Integer
        ' Looks up the points-return value for the level named in pubMemType, counting only levels
        ' whose Return_Flg is '1'. It returns 0 when no row matches, when the value is NULL, or
        ' after an error.
        Dim myTable As DataSet
        Dim stTable As String = "SYXX"

        GetMemeberGrade_Return = 0

        Try
            Dim stSql As String = "select [Grade_Return] from member_level where  memberLevelName='" & Replace(pubMemType, "'", "''") & "' and Return_Flg='1'"
            myTable = FIni_DB_Select(stSql, stTable)
            If myTable.Tables(stTable).Rows.Count > 0 Then

                If IsDBNull(myTable.Tables(stTable).Rows(0).Item(0)) Then

                    GetMemeberGrade_Return = 0

                Else
                    Dim stTemp = myTable.Tables(stTable).Rows(0).Item(0).ToString.Trim
                    ' CInt rounds a fractional stored value to the nearest whole number, with
                    ' halves going to the even number.
                    GetMemeberGrade_Return = CInt(stTemp)
                End If

            End If

            myTable.Clear()
            myTable.Dispose()
        Catch ex As Exception

            myMsgBoxError(0, 0, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
            GetMemeberGrade_Return = 0
            Exit Function

        End Try
    End Function


#End Region


End Class

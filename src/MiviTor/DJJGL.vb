''' <summary>
''' 代金券管理：the Coupon rows that XSGL's 代金券支付 accepts (OFlg 1 激活, no UseTime, EndTime not past).
''' </summary>
Public Class DJJGL
    Private Const stTable As String = "Coupon"
    ''' <summary>
    ''' These offsets are computed in field initializers, when the form is constructed. They
    ''' therefore follow the form's size and position at that moment, not the layout Load applies
    ''' later.
    ''' </summary>
    Private nTop As Single = Me.Height / 2 + Me.Top - MsgFormERROR.Height / 2
    Private nLeft As Single = Me.Width / 2 + Me.Left - MsgFormERROR.Width / 2

    Private Sub DJJGL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = Main
        With Me
            ' The form fills Main.Panel1 exactly.
            .Top = Main.Panel1.Top
            .Left = Main.Panel1.Left
            .Width = Main.Panel1.Width
            .Height = Main.Panel1.Height
        End With
        Panel3.Width = Me.Width
        Panel2.Width = Me.Width
        With Me.MySuperDataView1
            .Width = Me.Width
            ' The grid takes whatever height is left between the two panels.
            .Height = Me.Height - Me.Panel2.Height - Me.Panel3.Height
            .setTextBoxColumn("序号", "序号")
            .setTextBoxColumn("代金券ID", "代金券ID")
            .setTextBoxColumn("金额", "金额")
            .setTextBoxColumn("有效期至", "有效期至")
            .setTextBoxColumn("使用时间", "使用时间")
            .setTextBoxColumn("状态", "状态")
            .SetHead(0, 40)
            .SetHead(1, 160)
            .SetHead(2, 80)
            .SetHead(3, 140)
            .SetHead(4, 140)
            .SetHead(5, 60)
            ' All six columns are display-only. Vouchers are changed only through the add and
            ' cancel buttons.
            For i As Integer = 0 To 5
                .setColumnsReadOnly(i) = True
            Next
            .SetEvenColor = Color.FromArgb(204, 218, 255)
        End With
        Coupon_Show()
    End Sub

    ''' <summary>
    ''' The state as XSGL's GetDaiJinJuanInfo shows it: OFlg 1 激活, any other 注销; a UseTime makes it 使用,
    ''' then a past EndTime 过期.
    ''' </summary>
    Private Function CouponState(ByVal r As DataRow) As String
        ' The column indexes follow the select in Coupon_Show: 2 EndTime, 3 UseTime, 4 OFlg. The
        ' checks run in order and later ones override earlier ones. For example, a used voucher
        ' whose EndTime has passed shows 过期, and an OFlg 0 voucher shows 注销 only while it is
        ' unused and not expired.
        CouponState = IIf(r(4).ToString.Trim = "1", "激活", "注销")
        If r(3).ToString.Trim <> "" Then CouponState = "使用"
        If r(2).ToString.Trim <> "" AndAlso CDate(r(2)) < Now Then CouponState = "过期"
    End Function

    Private Sub Coupon_Show()
        Try
            ' Every column index used by the row loop and CouponState depends on this column
            ' order.
            Dim ds As DataSet = FIni_DB_Select("select CouponID, Money, EndTime, UseTime, OFlg from Coupon order by ID", stTable)
            MySuperDataView1.ClearMydataview()
            For i As Integer = 0 To ds.Tables(stTable).Rows.Count - 1
                Dim r As DataRow = ds.Tables(stTable).Rows(i)
                With MySuperDataView1
                    .addNewRow = 6
                    ' The serial number is 1-based, so the first row shows 1.
                    .setUnitValue_TextBox(0, i) = i + 1
                    .setUnitValue_TextBox(1, i) = r(0).ToString.Trim
                    .setUnitValue_TextBox(2, i) = r(1).ToString.Trim
                    .setUnitValue_TextBox(3, i) = r(2).ToString.Trim
                    .setUnitValue_TextBox(4, i) = r(3).ToString.Trim
                    .setUnitValue_TextBox(5, i) = CouponState(r)
                End With
            Next
            MySuperDataView1.updateHead()
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    ''' <summary>
    ''' 添加: a new voucher, active and unused, valid to the end of the chosen day.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim stID As String = TextBox1.Text.Trim
        ' The limit of 20 is the one XSGL checks when the voucher is paid with.
        If CheckStr(stID, 20) = False Then
            myMsgBoxInfo(nTop, nLeft, "代金券ID不能为空，不能包含单双引号，不能超过20个字符，请重新输入。")
            Exit Sub
        End If
        ' The amount must pass StrIsNumeric with a limit of 10 and must be above zero.
        If StrIsNumeric(TextBox2.Text.Trim, 10) = False OrElse CDec(TextBox2.Text.Trim) <= 0 Then
            myMsgBoxInfo(nTop, nLeft, "金额输入错误，请输入大于0的数字。")
            Exit Sub
        End If
        Try
            ' A duplicate ID stops the add. A query error also stops it, before anything is
            ' inserted.
            If FIni_DB_Select("select CouponID from Coupon where CouponID = ?", stTable, stID).Tables(stTable).Rows.Count > 0 Then
                myMsgBoxInfo(nTop, nLeft, "代金券ID[" & stID & "]已经存在，请重新输入。")
                Exit Sub
            End If
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Exit Sub
        End Try
        ' UseTime is left out of the insert, so CouponState reads the new voucher as unused.
        ' EndTime is the chosen day plus one day minus one second, so day D expires at D 23:59:59.
        If FIni_DB_Exece("insert into Coupon (CouponID, Money, EndTime, OFlg) values (?, ?, ?, 1)", stID, CDec(TextBox2.Text.Trim), DateTimePicker1.Value.Date.AddDays(1).AddSeconds(-1)) Then
            Coupon_Show()
            ' The inputs are cleared only after a successful insert, so a failed insert keeps them
            ' for another try.
            TextBox1.Text = ""
            TextBox2.Text = ""
            myMsgBoxOK(nTop, nLeft, "代金券[" & stID & "]添加成功。")
        End If
    End Sub

    ''' <summary>
    ''' 注销 the selected voucher: OFlg 0, which XSGL refuses.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Column 1 holds CouponID. An empty value means no row is selected.
        Dim stID As String = MySuperDataView1.GetSelectRowsData(1)
        If stID = "" Then
            myMsgBoxInfo(nTop, nLeft, "请先选择要注销的代金券。")
            Exit Sub
        End If
        ' Only OFlg changes here. A voucher that is already used or expired still shows 使用 or 过期
        ' afterwards, because those checks override 注销 in CouponState.
        If FIni_DB_Exece("update Coupon set OFlg = 0 where CouponID = ?", stID) Then
            Coupon_Show()
            myMsgBoxOK(nTop, nLeft, "代金券[" & stID & "]已注销。")
        End If
    End Sub
End Class

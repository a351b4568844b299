Public Class Main

    Private Sub Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "恒远服装管理系统 " & Ini_Version & "  【" & Ini_UserName & "】"
        Me.WindowState = FormWindowState.Maximized
        Main_Resize(sender, e)
        Menu_Ini()
        Device_Ini()
        '短信提醒线程
        If Ini_SMS_ThreadFlg = False Then
            loginSMS_MyThread = New System.Threading.Thread(AddressOf MyMainThread)
            loginSMS_MyThread.IsBackground = True
            loginSMS_MyThread.Start()
            Ini_SMS_ThreadFlg = True
        End If
        FIni_SelectForm("BackImage")
    End Sub

    ' Panel1 marks the MDI client area below the menu, in the coordinates the screens use.
    Private Sub Main_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Panel1.SetBounds(0, 0, Me.ClientSize.Width, Me.ClientSize.Height - MenuStrip1.Height)
    End Sub

    Private Sub Main_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            SystemClose_Show()
        End If
    End Sub

    Private Sub SystemClose_Show()
        Dim p As New SystemClose
        With p
            .nTop = (My.Computer.Screen.WorkingArea.Height - .Height) / 2
            .nLeft = (My.Computer.Screen.WorkingArea.Width - .Width) / 2
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub Mini(ByVal value As String, ByVal n As Integer)
        FIni_MiniForm(value, Panel1.Left, Panel1.Top, Panel1.Width, Panel1.Height, n)
    End Sub

    ''' <summary>
    ''' n is the position of the right in Ini_UserRight (as XXWH_YHJQXSD sets it), -1 for none.
    ''' </summary>
    Private Function MenuAdd(ByVal m As ToolStripMenuItem, ByVal text As String, ByVal n As Integer, ByVal h As EventHandler) As ToolStripMenuItem
        Dim item As New ToolStripMenuItem(text, Nothing, h)
        If n >= 0 Then item.Enabled = MIni_CheckRight(Ini_UserRight, n)
        m.DropDownItems.Add(item)
        Return item
    End Function

    Private Function MenuTop(ByVal text As String) As ToolStripMenuItem
        MenuTop = New ToolStripMenuItem(text)
        MenuStrip1.Items.Add(MenuTop)
    End Function

    Private Sub Menu_Ini()
        Dim m As ToolStripMenuItem
        MenuStrip1.Items.Clear()
        m = MenuTop("销售(&S)")
        MenuAdd(m, "销售管理", 0, Sub() FIni_SelectForm("XSGL"))
        MenuAdd(m, "销售定货", 2, Sub() FIni_SelectForm("XSDH"))
        MenuAdd(m, "日销售明细", 5, Sub() FIni_SelectForm("RXSMX"))
        MenuAdd(m, "销售退货明细", 25, Sub() FIni_SelectForm("XSTH_LIST"))
        m = MenuTop("进货库存(&J)")
        MenuAdd(m, "进货管理", 1, Sub() FIni_SelectForm("JHGL"))
        MenuAdd(m, "进货明细", 1, Sub() FIni_SelectForm("JHTJ_LIST"))
        MenuAdd(m, "采购退回", 6, Sub() FIni_SelectForm("PLDBDJ"))
        MenuAdd(m, "采购退货明细", 6, Sub() FIni_SelectForm("CAIGOUTUIHUILIST"))
        MenuAdd(m, "商品浏览", 4, Sub() Mini("JHGL_SPXZ", 0))
        MenuAdd(m, "库存变动登记", 7, Sub() FIni_SelectForm("KCBDDJ"))
        MenuAdd(m, "盘点对照表录入", 8, Sub() FIni_SelectForm("PDDZBLR"))
        MenuAdd(m, "库存查询", 13, Sub() FIni_SelectForm("KCLWZFX"))
        m = MenuTop("会员(&V)")
        MenuAdd(m, "VIP管理", 3, Sub() FIni_SelectForm("VIPXFTJ"))
        MenuAdd(m, "会员资料", 3, Sub() Mini("VIPXFTJ_GL", 0))
        MenuAdd(m, "会员等级", 3, Sub() FIni_SelectForm("VSWSD"))
        MenuAdd(m, "积分设置", 3, Sub() Mini("XXWH_VSWSD", 2))
        MenuAdd(m, "代金券管理", 30, Sub() FIni_SelectForm("DJJGL"))
        m = MenuTop("统计分析(&T)")
        MenuAdd(m, "经营利润分析", 11, Sub() FIni_SelectForm("JYLRFX"))
        MenuAdd(m, "销售利润明细", 11, Sub() FIni_SelectForm("LRMX_LIST"))
        MenuAdd(m, "进货统计分析", 12, Sub() FIni_SelectForm("JHTJFX"))
        MenuAdd(m, "库存统计分析", 13, Sub() FIni_SelectForm("KCTJXG"))
        MenuAdd(m, "退货统计分析", 14, Sub() FIni_SelectForm("THTJFX"))
        MenuAdd(m, "销售统计分析", 15, Sub() FIni_SelectForm("XSTJFX"))
        MenuAdd(m, "钱箱及费用管理", 10, Sub() FIni_SelectForm("QXJFYGL"))
        m = MenuTop("短信(&M)")
        MenuAdd(m, "短信中心", 23, Sub() Mini("XXWH_SMSCENTER", 0))
        MenuAdd(m, "手机号码簿", 23, Sub() Mini("XXWH_SMSMOBILENOTE", 0))
        MenuAdd(m, "过滤重复号码", 23, AddressOf OffRepeat_Show)
        MenuAdd(m, "历史短信记录", 23, Sub() FIni_SelectForm("XXWH_SMSLOG"))
        MenuAdd(m, "会员生日祝福短信", 23, Sub() myZaldaRixHYSRDX())
        MenuAdd(m, "会员节日祝福短信", 23, Sub() myZaldaRixHYJRDX())
        MenuAdd(m, "短信发送", 23, Sub() myZaldaRixSMS_One())
        m = MenuTop("系统(&X)")
        MenuAdd(m, "商品类别", 18, Sub() Mini("XXWH_LYCXXSD", 1))
        MenuAdd(m, "颜色", 18, Sub() Mini("XXWH_LYCXXSD", 2))
        MenuAdd(m, "尺码", 18, Sub() Mini("XXWH_LYCXXSD", 3))
        MenuAdd(m, "供应商/品牌", 19, Sub() Mini("XXWH_LYCXXSD", 5))
        MenuAdd(m, "单位/季节", 18, Sub() Mini("XXWH_LYCXXSD", 4))
        MenuAdd(m, "尺码组管理", 18, Sub() Mini("XXWH_LBSZ_CMZGL", 0))
        MenuAdd(m, "打印外设配置", 20, Sub() FIni_SelectForm("XXWH_PJDYKSJSZ"))
        MenuAdd(m, "数据备份/导入导出", 21, Sub() Mini("XXWH_SJCSHDRDC", 0))
        MenuAdd(m, "数据库修复", 21, AddressOf DB_Repair)
        MenuAdd(m, "用户及权限设定", 22, Sub() Mini("XXWH_YHJQXSD", 0))
        MenuAdd(m, "历史操作记录", 16, Sub() FIni_SelectForm("LSCZJL"))
        MenuAdd(m, "留言板", -1, Sub() myZaldaRixLYB())
        MenuAdd(m, "退出系统", -1, Sub() SystemClose_Show())
    End Sub

    Private Sub OffRepeat_Show()
        Dim p As New XXWH_OFFREPEAT
        p.XXWH_OFFREPEAT_Ini((My.Computer.Screen.WorkingArea.Height - p.Height) / 2, (My.Computer.Screen.WorkingArea.Width - p.Width) / 2)
        p.ShowDialog()
        p.Dispose()
    End Sub

    Private Sub DB_Repair()
        If FIni_DB_Repair() Then
            myMsgBoxOK(0, 0, "数据库修复完成。")
        Else
            myMsgBoxError(0, 0, "数据库修复失败，请重试操作或联系我们的客服帮您解决此问题！")
        End If
    End Sub

    ''' <summary>
    ''' 读取小票打印机、顾客显示屏、钱箱的设置（与 XXWH_PJDYKSJSZ 同样的查询）
    ''' </summary>
    Private Sub Device_Ini()
        Dim ds As DataSet
        Dim t As String = "SYXX"
        Try
            ds = FIni_DB_Select("select [PrinterName],[Times],[Flg],[ComName],[BaudRate],[Template] from XPPrinter order by ID", t)
            If ds.Tables(t).Rows.Count > 0 Then
                With ds.Tables(t).Rows(0)
                    Ini_Printer_Name = .Item(0).ToString.Trim
                    If IsNumeric(.Item(1)) Then Ini_Printer_Times = CInt(.Item(1))
                    Ini_Printer_Flg = .Item(2).ToString.Trim
                    Ini_Printer_COMName = .Item(3).ToString.Trim
                    Ini_Printer_COMBTL = .Item(4).ToString.Trim
                    Ini_Printer_Template = .Item(5).ToString.Trim
                End With
            End If
            ds = FIni_DB_Select("select ComName, Parity, Flg from CustomerMonitor", t)
            If ds.Tables(t).Rows.Count > 0 Then
                With ds.Tables(t).Rows(0)
                    Ini_CustomerMonitor_Name = .Item(0).ToString.Trim
                    Ini_CustomerMonitor_BTL = .Item(1).ToString.Trim
                    Ini_CustomerMonitor_Flg = .Item(2).ToString.Trim
                End With
            End If
            ds = FIni_DB_Select("select [MBType],[Flg] from MoneyBox order by ID", t)
            If ds.Tables(t).Rows.Count > 0 Then
                With ds.Tables(t).Rows(0)
                    If IsNumeric(.Item(0)) Then Ini_MoneyBox_MBType = CInt(.Item(0))
                    If IsNumeric(.Item(1)) Then Ini_MoneyBox_Flg = CInt(.Item(1))
                End With
            End If
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub
End Class

' Shows a bordered, drop-shadowed startup window while the program initialises, then hands control
' to the login form. Form1_Load sizes and centres the window, creates working folders, derives the
' edition label and version from Ini_SBID, loads SMS watch settings, and starts both IniThread and
' Timer1. IniThread tests the database, runs the FIni_CheckGouIni check and the network test, and
' fills shared Ini_* globals (customer-service contacts, payment and zero-stock flags, discounts),
' setting bIniShow_Flg as its very last step. Timer1_Tick polls that flag on the UI thread and,
' once it is set, hides this form and shows login.
Imports System.Runtime.InteropServices
Imports System.Threading

Public Class IniForm
    ''' <summary>
    ''' Win32 class style bit that gives windows of this class a drop shadow; it is ORed into the
    ''' existing style in Form1_Load.
    ''' </summary>
    Private Const CS_DROPSHADOW As Integer = &H20000
    ''' <summary>
    ''' Ansi entry points for reading and writing a window-class value; because they act on the
    ''' class, the changed style applies to every window sharing this form's class, not just this
    ''' instance.
    ''' </summary>
    <DllImport("user32", EntryPoint:="SetClassLongA", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function SetClassLong(ByVal hwnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    End Function

    <DllImport("user32", EntryPoint:="GetClassLongA", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function GetClassLong(ByVal hwnd As Integer, ByVal nIndex As Integer) As Integer
    End Function

    ''' <summary>
    ''' Index passed to Get/SetClassLong to select the class style word.
    ''' </summary>
    Private Const GCL_STYLE As Integer = -26
    ''' <summary>
    ''' Written True only by IniThread after all its steps finish; Timer1_Tick reads it to decide
    ''' when to leave the startup screen.
    ''' </summary>
    Dim bIniShow_Flg As Boolean = False

    ''' <summary>
    ''' Adds one black label as a 1-pixel line: horizontal (full form width) when bFlg is True,
    ''' vertical (full form height) otherwise.
    ''' </summary>
    Private Sub DrayLine_Do(ByVal x As Integer, ByVal y As Integer, ByVal bFlg As Boolean)
        Dim lblb As New Label()
        Me.Controls.Add(lblb)
        With lblb
            .Left = x
            .Top = y
            .BackColor = Color.Black
            .BorderStyle = BorderStyle.Fixed3D
        End With

        If bFlg = True Then
            With lblb
                .Width = Me.Width
                .Height = 1
            End With
        Else
            With lblb
                .Width = 1
                .Height = Me.Height
            End With
        End If
    End Sub

    ''' <summary>
    ''' Draws a frame from four labels: left and right edges at x 0 and Width-1, top and bottom at y
    ''' 0 and Height-1. It uses the current size, so it must run after the form has been resized.
    ''' </summary>
    Private Sub DrawLine()
        DrayLine_Do(0, 0, False)
        DrayLine_Do(Me.Width - 1, 0, False)
        DrayLine_Do(0, 0, True)
        DrayLine_Do(0, Me.Height - 1, True)
    End Sub

    Private Sub WriteInfo(ByVal p As String)
        Label1.Text = p
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Kept hidden while it is resized, centred and labelled; it is made visible just before
        ' the worker thread starts.
        Me.Visible = False
        Me.Width = 550
        Me.Height = 450

        ' Uses / so the result is a Double converted back to Integer; on a 1920x1080 screen Left =
        ' (1920-550)/2 = 685 and Top = (1080-450)/2 = 315, while an odd gap such as 1281-550 = 731
        ' gives 365.5, which rounds to the even 366.
        Me.Left = (SystemInformation.PrimaryMonitorSize.Width - Me.Width) / 2
        Me.Top = (SystemInformation.PrimaryMonitorSize.Height - Me.Height) / 2

        ' Reads the current class style and adds CS_DROPSHADOW rather than overwriting, so
        ' existing style bits are kept.
        SetClassLong(Me.Handle, GCL_STYLE, GetClassLong(Me.Handle, GCL_STYLE) Or CS_DROPSHADOW)

        ' When this check returns True the form closes before any folder or setting is touched.
        If Module_Str.CheckSystem_Run("ZaldaRix-FZ-S+") = True Then
            Me.Close()
            Exit Sub
        End If

        ' Each working folder under the startup path is created only if it does not already exist.
        If IO.Directory.Exists(Application.StartupPath & "\log") = False Then
            IO.Directory.CreateDirectory(Application.StartupPath & "\log")
        End If
        If IO.Directory.Exists(Application.StartupPath & "\upData") = False Then
            IO.Directory.CreateDirectory(Application.StartupPath & "\upData")
        End If

        If IO.Directory.Exists(Application.StartupPath & "\sky") = False Then
            IO.Directory.CreateDirectory(Application.StartupPath & "\sky")
        End If
        If IO.Directory.Exists(Application.StartupPath & "\smslog") = False Then
            IO.Directory.CreateDirectory(Application.StartupPath & "\smslog")
        End If


        DrawLine()

        Dim tmpStr As String
        Dim tmpPro As Long


        ' The first two "-"-separated pieces of Ini_SBID are joined into Ini_GouSBID, which is
        ' passed to DogAPI.NTFindFirst below.
        Ini_SBID = Module_Str.Ini_GetSBID

        Ini_GouSBID = Module_Str.MIni_Left(Ini_SBID, "-")
        tmpStr = Module_Str.MIni_Right(Ini_SBID, "-")
        tmpStr = Module_Str.MIni_Left(tmpStr, "-")
        Ini_GouSBID = Ini_GouSBID + "-" + tmpStr

        ' Three MIni_Right steps, each applied to the previous result, leave the piece shown as
        ' the version and kept in Ini_Version.
        tmpStr = Module_Str.MIni_Right(Ini_SBID, "-")
        tmpStr = Module_Str.MIni_Right(tmpStr, "-")
        tmpStr = Module_Str.MIni_Right(tmpStr, "-")


        tmpPro = DogAPI.NTFindFirst(Ini_GouSBID)


        ' A zero result picks the first label text and any other value the second; IniThread later
        ' overwrites Label2 from its own check.
        If tmpPro = 0 Then
            Label2.Text = "注册版 " & tmpStr
        Else
            Label2.Text = "普及版 " & tmpStr
        End If
        ' Stored so IniThread can rebuild Label2 with the same version text.
        Ini_Version = tmpStr


        Dim objYLThread As Thread

        ' Integer division centres the bar; for example a 300-pixel bar on the 550-pixel form gets
        ' Left = 125. Label1 is then placed 2 pixels below it.
        ProgressBar1.Left = (Me.Width - ProgressBar1.Width) \ 2
        ProgressBar1.Style = ProgressBarStyle.Marquee

        With Label1
            .Top = ProgressBar1.Top + ProgressBar1.Height + 2
            .Left = ProgressBar1.Left
        End With

        WriteInfo("系统初始化 请稍后 ... ...")


        ' Loaded on the UI thread before the worker starts.
        Ini_System_GoodID = Module_Str.Get_Ini_System_GoodID

        Me.Visible = True

        ' Startup work runs on a separate thread so the marquee bar keeps animating; SMS_JK_ini
        ' below runs on the UI thread at the same time.
        objYLThread = New Thread(AddressOf IniThread)
        objYLThread.Start()

        SMS_JK_ini()

        ' Enabled last so polling starts only after the thread has been launched.
        Timer1.Enabled = True
    End Sub

    Private Sub SMS_JK_ini()
        ' Every SMS setting is reset first, so a missing row, a null column or a failed query
        ' leaves the number empty and every flag False.
        Ini_SMS_JKTEL = ""
        Ini_SMS_LoginTZ = False
        Ini_SMS_SaleTZ = False
        Ini_SMS_DelStockTZ = False
        Ini_SMS_DelSaleTZ = False
        Ini_SMS_ZeroStockTZ = False
        Ini_SMS_OrderTZ = False
        Ini_SMS_HolidayTZ = False
        Ini_SMS_SaleJBTZ = False
        Ini_SMS_MemberSRTZ = False

        Dim ds_Tel As DataSet

        Dim strOdbc_db As String
        Dim test_Data As String

        ' Column order matters: the reads below go by ordinal position 0 to 9, and only the first
        ' returned row is used.
        strOdbc_db = "select WatchMobile, FirstLoginFlg, EachSellFlg , DeleteStockNoteFlg, DeleteSellNoteFlg, SellEmptyFlg, BuyerOrderFlg, HolidayBlessFlg,  SellBriefingFlg,  BirthdayBlessFlg  from SMSWatch"
        test_Data = "SMS"

        Try
            ds_Tel = FIni_DB_Select(strOdbc_db, test_Data)
            If ds_Tel.Tables(test_Data).Rows.Count >= 1 Then
                If IsDBNull(ds_Tel.Tables(test_Data).Rows(0)(0)) = False Then
                    Ini_SMS_JKTEL = ds_Tel.Tables(test_Data).Rows(0)(0)
                End If

                If IsDBNull(ds_Tel.Tables(test_Data).Rows(0)(1)) = False Then
                    Ini_SMS_LoginTZ = ds_Tel.Tables(test_Data).Rows(0)(1)
                End If
                If IsDBNull(ds_Tel.Tables(test_Data).Rows(0)(2)) = False Then
                    Ini_SMS_SaleTZ = ds_Tel.Tables(test_Data).Rows(0)(2)
                End If
                If IsDBNull(ds_Tel.Tables(test_Data).Rows(0)(3)) = False Then
                    Ini_SMS_DelStockTZ = ds_Tel.Tables(test_Data).Rows(0)(3)
                End If
                If IsDBNull(ds_Tel.Tables(test_Data).Rows(0)(4)) = False Then
                    Ini_SMS_DelSaleTZ = ds_Tel.Tables(test_Data).Rows(0)(4)
                End If
                If IsDBNull(ds_Tel.Tables(test_Data).Rows(0)(5)) = False Then
                    Ini_SMS_ZeroStockTZ = ds_Tel.Tables(test_Data).Rows(0)(5)
                End If
                If IsDBNull(ds_Tel.Tables(test_Data).Rows(0)(6)) = False Then
                    Ini_SMS_OrderTZ = ds_Tel.Tables(test_Data).Rows(0)(6)
                End If
                If IsDBNull(ds_Tel.Tables(test_Data).Rows(0)(7)) = False Then
                    Ini_SMS_HolidayTZ = ds_Tel.Tables(test_Data).Rows(0)(7)
                End If
                If IsDBNull(ds_Tel.Tables(test_Data).Rows(0)(8)) = False Then
                    Ini_SMS_SaleJBTZ = ds_Tel.Tables(test_Data).Rows(0)(8)
                End If
                If IsDBNull(ds_Tel.Tables(test_Data).Rows(0)(9)) = False Then
                    Ini_SMS_MemberSRTZ = ds_Tel.Tables(test_Data).Rows(0)(9)
                End If
            End If

            ' Skipped when an exception is thrown, because the catch block is empty and the
            ' defaults set above stay in place.
            ds_Tel.Clear()
            ds_Tel.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the first VersionInfo row by ID has a non-null RegisterID; an empty
    ''' table gives False, and a query error shows a message box and also gives False.
    ''' </summary>
    Private Function CheckIsRegister() As Boolean
        Dim bReturn As Boolean = False
        Dim ds_Info As New DataSet

        Dim strOdbc_db As String
        Dim test_Data As String
        strOdbc_db = "select RegisterID  from VersionInfo order by ID"
        test_Data = "GOU"

        Try
            ds_Info = FIni_DB_Select(strOdbc_db, test_Data)
            If ds_Info.Tables(test_Data).Rows.Count = 0 Then
                bReturn = False
            Else
                If IsDBNull(ds_Info.Tables(test_Data).Rows(0)(0)) = True Then
                    bReturn = False
                Else
                    bReturn = True
                End If
            End If
            ds_Info.Clear()
            ds_Info.Dispose()
        Catch ex As Exception
            MsgBox("数据库出错。", MsgBoxStyle.OkOnly, "错误")
            bReturn = False
        End Try

        Return bReturn
    End Function

    ''' <summary>
    ''' Requests contact details with "009|NULL"; a reply shorter than 10 characters after
    ''' RemoveChar leaves the globals and the table as they were.
    ''' </summary>
    Private Sub UpdateCustomerservice()
        Dim strList As String
        Dim strAddress As String
        Dim strKFTel As String
        Dim strQQ As String
        Dim strMSN As String
        Dim strEmail As String
        Dim strUrl As String


        strList = "009|NULL"
        strList = Module_Str.MIni_SocktSendStr(strList)
        strList = Module_Str.RemoveChar(strList)

        If strList.Length < 10 Then
            Exit Sub
        End If

        ' The fields follow the "|" and are separated by "*": the nth field takes n-1 further
        ' MIni_Right("*") steps before a closing MIni_Left("*"), so the address is field 1 and the
        ' e-mail field 5.
        strAddress = Module_Str.MIni_Right(strList, "|")
        strAddress = Module_Str.MIni_Left(strAddress, "*")
        ' The globals are set before the database write, so they keep the new values even if the
        ' update below fails.
        Ini_KF_Address = strAddress

        strKFTel = Module_Str.MIni_Right(strList, "|")
        strKFTel = Module_Str.MIni_Right(strKFTel, "*")
        strKFTel = Module_Str.MIni_Left(strKFTel, "*")
        Ini_KF_TEL = strKFTel

        strQQ = Module_Str.MIni_Right(strList, "|")
        strQQ = Module_Str.MIni_Right(strQQ, "*")
        strQQ = Module_Str.MIni_Right(strQQ, "*")
        strQQ = Module_Str.MIni_Left(strQQ, "*")
        Ini_KF_QQ = strQQ

        strMSN = Module_Str.MIni_Right(strList, "|")
        strMSN = Module_Str.MIni_Right(strMSN, "*")
        strMSN = Module_Str.MIni_Right(strMSN, "*")
        strMSN = Module_Str.MIni_Right(strMSN, "*")
        strMSN = Module_Str.MIni_Left(strMSN, "*")
        Ini_KF_MSN = strMSN

        strEmail = Module_Str.MIni_Right(strList, "|")
        strEmail = Module_Str.MIni_Right(strEmail, "*")
        strEmail = Module_Str.MIni_Right(strEmail, "*")
        strEmail = Module_Str.MIni_Right(strEmail, "*")
        strEmail = Module_Str.MIni_Right(strEmail, "*")
        strEmail = Module_Str.MIni_Left(strEmail, "*")
        Ini_KF_Email = strEmail

        ' The URL is the sixth field and has no closing MIni_Left, so it keeps everything left
        ' after the fifth "*".
        strUrl = Module_Str.MIni_Right(strList, "|")
        strUrl = Module_Str.MIni_Right(strUrl, "*")
        strUrl = Module_Str.MIni_Right(strUrl, "*")
        strUrl = Module_Str.MIni_Right(strUrl, "*")
        strUrl = Module_Str.MIni_Right(strUrl, "*")
        strUrl = Module_Str.MIni_Right(strUrl, "*")
        Ini_KF_URL = strUrl

        Dim strOdbc_DB As String


        Try
            ' Single quotes are doubled so a value holding one still forms a valid string literal.
            ' The statement has no WHERE clause, so it writes every row of ZaldaRixInfo.
            strOdbc_DB = "update ZaldaRixInfo set Address ='" & Replace(strAddress, "'", "''") & "', KFTel='" & Replace(strKFTel, "'", "''") & "', QQ='" & Replace(strQQ, "'", "''") & "', MSN='" & Replace(strMSN, "'", "''") & "', Email='" & Replace(strEmail, "'", "''") & "', Url='" & Replace(strUrl, "'", "''") & "'"
            Module_Ini.FIni_DB_Exece(strOdbc_DB)

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Reads the stored contacts, used when the network test fails. Each row in id order overwrites
    ''' any non-null column, so every value comes from the last row where that column is not null;
    ''' values are trimmed.
    ''' </summary>
    Private Sub GetCustomerservice()
        Dim ds_Info As DataSet

        Dim strOdbc_db As String
        Dim test_Data As String
        Dim strList As String


        strOdbc_db = "select [Address],[KFTel],[QQ],[MSN],[Email],[Url] from ZaldaRixInfo order by id"
        test_Data = "INFO"
        strList = ""

        Try

            ds_Info = FIni_DB_Select(strOdbc_db, test_Data)


            If ds_Info.Tables(test_Data).Rows.Count > 0 Then
                For i As Integer = 0 To (ds_Info.Tables(test_Data).Rows.Count - 1) Step 1

                    If IsDBNull(ds_Info.Tables(test_Data).Rows(i)(0)) = False Then
                        Ini_KF_Address = ds_Info.Tables(test_Data).Rows(i)(0).ToString.Trim
                    End If
                    If IsDBNull(ds_Info.Tables(test_Data).Rows(i)(1)) = False Then
                        Ini_KF_TEL = ds_Info.Tables(test_Data).Rows(i)(1).ToString.Trim
                    End If
                    If IsDBNull(ds_Info.Tables(test_Data).Rows(i)(2)) = False Then
                        Ini_KF_QQ = ds_Info.Tables(test_Data).Rows(i)(2).ToString.Trim
                    End If
                    If IsDBNull(ds_Info.Tables(test_Data).Rows(i)(3)) = False Then
                        Ini_KF_MSN = ds_Info.Tables(test_Data).Rows(i)(3).ToString.Trim
                    End If
                    If IsDBNull(ds_Info.Tables(test_Data).Rows(i)(4)) = False Then
                        Ini_KF_Email = ds_Info.Tables(test_Data).Rows(i)(4).ToString.Trim
                    End If

                    If IsDBNull(ds_Info.Tables(test_Data).Rows(i)(5)) = False Then
                        Ini_KF_URL = ds_Info.Tables(test_Data).Rows(i)(5).ToString.Trim
                    End If
                Next
            End If

            ds_Info.Clear()
            ds_Info.Dispose()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reads only the first System_Ini row. Each flag is True only when its column is non-null and
    ''' the trimmed text has no "0" in it: "1" gives True, while "0" or "10" give False.
    ''' </summary>
    Private Sub GetPayType()
        Dim ds_Info As DataSet

        Dim strOdbc_db As String
        Dim test_Data As String
        Dim strList As String


        strOdbc_db = "select [Ini_GatheringModeFlg],[Ini_ZeroSell] from System_Ini order by id"
        test_Data = "INFO"
        strList = ""

        Try

            ds_Info = FIni_DB_Select(strOdbc_db, test_Data)
            If ds_Info.Tables(test_Data).Rows.Count > 0 Then
                If IsDBNull(ds_Info.Tables(test_Data).Rows(0)(0)) = False Then
                    strList = ds_Info.Tables(test_Data).Rows(0)(0).ToString.Trim
                    If InStr(strList, "0") > 0 Then
                        Ini_PayType_Flg = False
                    Else
                        Ini_PayType_Flg = True
                    End If
                Else
                    Ini_PayType_Flg = False
                End If

                If IsDBNull(ds_Info.Tables(test_Data).Rows(0)(1)) = False Then
                    strList = ds_Info.Tables(test_Data).Rows(0)(1).ToString.Trim
                    If InStr(strList, "0") > 0 Then
                        Ini_StockIsZero_Flg = False
                    Else
                        Ini_StockIsZero_Flg = True
                    End If
                Else
                    Ini_StockIsZero_Flg = False
                End If
            Else
                Ini_PayType_Flg = False
                Ini_StockIsZero_Flg = False
            End If

            ds_Info.Clear()
            ds_Info.Dispose()

        Catch ex As Exception
            ' A failed query leaves both flags False, the same as having no row.
            Ini_PayType_Flg = False
            Ini_StockIsZero_Flg = False
        End Try

    End Sub

    ''' <summary>
    ''' The worker's steps run in a fixed order: database test, FIni_CheckGouIni check, network and
    ''' update check, contacts, payment flags, discounts, and finally the ready flag. The sleeps
    ''' pace the status messages.
    ''' </summary>
    Private Sub IniThread()
        ' Lets this thread set Label1 and Label2 directly; the setting is shared by the whole
        ' application.
        Control.CheckForIllegalCrossThreadCalls = False

        WriteInfo("数据库初始化... ...")
        Thread.Sleep(700)
        ' On failure the status shows the error and a message box appears; the form closes and the
        ' remaining steps are skipped.
        If FIni_DB_Test() = False Then
            WriteInfo("数据库连接... ...失败")
            MsgBox("数据库连接错误！ 请查询相关帮助手册或联系客服人员寻求帮助。", MsgBoxStyle.OkOnly, "错误")
            Me.Close()
            Exit Sub
        Else
            WriteInfo("数据库连接... ...OK")
            Thread.Sleep(700)
        End If

        '//安全检查， 读狗标示符
        WriteInfo("系统安全检测... ...")
        Thread.Sleep(700)

        ' When FIni_CheckGouIni returns False and CheckIsRegister finds a registered database, a
        ' message box appears and the form is closed; in all other cases Ini_Type becomes "S", or
        ' "Z" when the check passes.
        If Module_Str.FIni_CheckGouIni = False Then
            '如果是注册版则停止。
            If CheckIsRegister() = True Then
                MsgBox("请插入加密狗，启动系统。", MsgBoxStyle.OkOnly, "提示")
                Me.Close()
            End If
            '普及版
            Ini_Type = "S"
            Label2.Text = "普及版 " & Ini_Version
        Else
            '注册版
            Ini_Type = "Z"
            Label2.Text = "注册版 " & Ini_Version
        End If
        Thread.Sleep(700)

        ' The result is kept in a global and decides whether contacts come from the server or from
        ' the stored table.
        Ini_NetConnet_Flg = Module_Str.TestNet()
        If Ini_NetConnet_Flg Then
            WriteInfo("检查新版本... ...")
            Thread.Sleep(700)
            ' Non-"Z" editions get a "T" prefix on Ini_SBID before Ini_CheckUpData runs; this
            ' happens only when the network test passes.
            If Ini_Type <> "Z" Then
                Ini_SBID = "T" & Ini_SBID
            End If
            Ini_NewVer_UpDataFlg = Module_Str.Ini_CheckUpData
            WriteInfo("得到客服信息... ...")
            Thread.Sleep(700)
            UpdateCustomerservice()
        Else
            WriteInfo("得到客服信息... ...")
            Thread.Sleep(700)
            ' With no network, contacts come from ZaldaRixInfo, the table UpdateCustomerservice
            ' writes while online.
            GetCustomerservice()
        End If
        ' Both run whether or not the network is available.
        GetPayType()
        Call Module_Ini.FIni_iniDiscount()

        WriteInfo("初始化化... ...完成")
        Thread.Sleep(1000)
        ' Set after all other work so Timer1 never switches screens while initialisation is still
        ' in progress.
        bIniShow_Flg = True

    End Sub

    ''' <summary>
    ''' Sets the status label from FIni_File_Test: one message when it returns True, another
    ''' otherwise.
    ''' </summary>
    Private Sub FIni_iniFile()
        If Module_Ini.FIni_File_Test() = True Then
            Label1.Text = "配置文件... ...正常"
        Else
            Label1.Text = "配置文件... ...建立"
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so showing other forms from here avoids doing it from the worker.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If bIniShow_Flg = True Then
            ' The timer is disabled before anything else, so login is shown only once even if the
            ' next tick fires while a dialog is open.
            Timer1.Enabled = False
            ' The form is hidden, not closed.
            Me.Visible = False
            login.Show()
            ' For the "S" edition, CINFO_IN is shown modally when the file at Ini_TryInfoIn does
            ' not exist yet.
            If Ini_Type = "S" Then
                If IO.File.Exists(Ini_TryInfoIn) = False Then
                    CINFO_IN.ShowDialog()
                End If
            End If
        End If

    End Sub

End Class

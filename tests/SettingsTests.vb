Imports Xunit
Imports MiviTor

' The settings screens from Main's 系统 menu: basic data, size groups, users and rights, the operation log,
' exit and the database compaction.
Public Class SettingsTests
    Implements IDisposable

    ''' <summary>
    ''' Every test starts from a freshly built database. Dispose closes the forms the test opened,
    ''' so Opened in the next test cannot find a leftover window.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    <Fact>
    Public Sub Categories_ListedWithSizeGroups_RowShowsItsSizes()
        ' 服装 is pointed at size group 1, and T恤 is added under parent 1 with group 9, which has no
        ' SizeGroup row. Only T恤's name and parent columns are checked, not its group column.
        FIni_DB_Exece("update GoodsTypeManage set SizeGroupID = 1 where TypeName = ?", "服装")
        FIni_DB_Exece("insert into GoodsTypeManage (TypeName, upLevel, SizeGroupID) values (?, 1, 9)", "T恤")
        Ui.Menu("商品类别")
        Dim f As XXWH_LYCXXSD = Opened(Of XXWH_LYCXXSD)()
        With f.MySuperDataView1
            Assert.Equal({"服装", "所有服装", "常规"}, {.setUnitValue_TextBox(1, 0), .setUnitValue_TextBox(2, 0), .setUnitValue_TextBox(3, 0)})
            Assert.Equal({"T恤", "服装"}, {.setUnitValue_TextBox(1, 1), .setUnitValue_TextBox(2, 1)})
        End With
        ' Clicking row 0 shows the sizes of its group, 常规, as one backslash-separated text in
        ' Label5.
        Pick(f.MySuperDataView1, 0)
        Fire(f, "MySuperDataView1_Click")
        Assert.Equal("S\M\L\XL\XXL", f.Label5.Text)
    End Sub

    <Fact>
    Public Sub Categories_NewEdit_SavedInGoodsTypeManage_EmptyNameRefused()
        ' 童装 becomes size group 2. The edit below switches T恤 to it, and the final check reads
        ' SizeGroupID 2 back.
        FIni_DB_Exece("insert into SizeGroup (Name, Content) values (?, ?)", "童装", "110\120")
        Ui.Menu("商品类别")
        Dim f As XXWH_LYCXXSD = Opened(Of XXWH_LYCXXSD)()
        Fire(f, "Button8_Click")
        Assert.True(f.Panel8.Visible)
        ' Saving while TextBox6 is still empty is refused with the empty-name message, before any
        ' field is filled in.
        Assert.Contains("类别名称输入错误，输入不能为空或包含单双引号。", Fire(f, "Button32_Click"))
        f.TextBox6.Text = "T恤"
        f.ComboBox5.SelectedItem = "服装"
        f.ComboBox4.SelectedItem = "常规"
        ' Choosing a group in ComboBox4 previews its sizes in Label39 before the category is
        ' saved.
        Assert.Equal("S\M\L\XL\XXL", f.Label39.Text)
        Assert.Contains("新建类别成功！请返回继续其他操作。", Fire(f, "Button32_Click"))
        With f.MySuperDataView1
            ' The new category is grid row 1, below the seeded 服装 at row 0.
            Assert.Equal({"T恤", "服装", "常规"}, {.setUnitValue_TextBox(1, 1), .setUnitValue_TextBox(2, 1), .setUnitValue_TextBox(3, 1)})
        End With
        Pick(f.MySuperDataView1, 1)
        Fire(f, "Button9_Click")
        ' Editing row 1 loads its parent into ComboBox2 and its size group into ComboBox3.
        Assert.Equal({"服装", "常规"}, {f.ComboBox2.Text, f.ComboBox3.Text})
        ' With CheckBox1 ticked the saved row gets upLevel 0, and choosing 童装 gives SizeGroupID 2.
        ' Both values are read back below.
        f.CheckBox1.Checked = True
        f.ComboBox3.SelectedItem = "童装"
        Assert.Equal("110\120", f.Label5.Text)
        Assert.Contains("修改类别成功！请返回继续其他操作。", Fire(f, "Button30_Click"))
        Dim r As DataRow = Rows("select upLevel, SizeGroupID from GoodsTypeManage where TypeName=?", "T恤")(0)
        Assert.Equal({0, 2}, {CInt(r(0)), CInt(r(1))})
    End Sub

    <Fact>
    Public Sub Colours_NewEditDelete_SavedInColor_BadNameRefused()
        Ui.Menu("颜色")
        Dim f As XXWH_LYCXXSD = Opened(Of XXWH_LYCXXSD)()
        Assert.Contains("Blue", f.ComboBox1.Items.Cast(Of String))
        ' SetCellColor(2, y) gives the colour painted in column 2 of row y. ToArgb is compared
        ' because Color equality also compares the colour's name.
        Assert.Equal(Color.Red.ToArgb, f.MySuperDataView2.SetCellColor(2, 2).ToArgb)
        Fire(f, "Button6_Click")
        f.TextBox2.Text = "蓝"
        f.ComboBox1.Text = "Blue"
        Assert.Contains("新建颜色成功！请返回继续其他操作。", Fire(f, "Button19_Click"))
        ' The new colour 蓝/Blue is appended as row 3 and painted blue.
        Assert.Equal(Color.Blue.ToArgb, f.MySuperDataView2.SetCellColor(2, 3).ToArgb)
        Pick(f.MySuperDataView2, 0)
        Fire(f, "Button10_Click")
        f.TextBox2.Text = "深红"
        f.ComboBox1.Text = "DarkRed"
        Assert.Contains("修改颜色成功！请返回继续其他操作。", Fire(f, "Button19_Click"))
        ' Editing row 0 rewrites ColorID 1 in place. Single fails if the edit added a row instead.
        Dim r As DataRow = Rows("select ColorName, ColorEName from color where ColorID=1").Cast(Of DataRow).Single
        Assert.Equal({"深红", "DarkRed"}, {r(0), r(1)})
        Fire(f, "Button6_Click")
        ' A single quote in the Chinese name is refused in the same way as an empty name.
        f.TextBox2.Text = "a'b"
        Assert.Contains("颜色中文名称输入错误，输入不能为空或包含单双引号。", Fire(f, "Button19_Click"))
        Pick(f.MySuperDataView2, 0)
        Assert.Contains("删除颜色成功！请返回继续其他操作。", Fire(f, "Button20_Click"))
        ' Deleting row 0 removes ColorID 1, leaving 白, 红 and the new 蓝 in ID order.
        Assert.Equal({"白", "红", "蓝"}, Rows("select ColorName from color order by ColorID").Cast(Of DataRow).Select(Function(x) x(0)))
    End Sub

    <Fact>
    Public Sub Sizes_Delete_OpensSizeGroupManager()
        FIni_DB_Exece("insert into SizeGroup (Name, Content) values (?, ?)", "童装", "110\120")
        Ui.Menu("尺码")
        Dim f As XXWH_LYCXXSD = Opened(Of XXWH_LYCXXSD)()
        ' The inserted 童装 is row 1 and the seeded group is row 0. Deleting row 0 leaves 童装 as the
        ' only SizeGroup row.
        Assert.Equal("童装", f.MySuperDataView3.setUnitValue_TextBox(1, 1))
        Pick(f.MySuperDataView3, 0)
        Assert.Contains("删除成功！请返回继续其他操作。", Fire(f, "Button14_Click"))
        Assert.Equal("童装", Rows("select Name from SizeGroup").Cast(Of DataRow).Single()(0))
        ' Both buttons must open the size-group manager as an MDI child of Main, listing 童装 first.
        ' Each manager is disposed so that Opened in the next pass finds the newly opened one.
        For Each b As String In {"Button13_Click", "Button29_Click"}
            Fire(f, b)
            Dim g As XXWH_LBSZ_CMZGL = Opened(Of XXWH_LBSZ_CMZGL)()
            Assert.Equal("童装", g.MySuperDataView1.setUnitValue_TextBox(0, 0))
            Assert.Same(Opened(Of Main)(), g.MdiParent)
            g.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub Units_NewEditDelete_SavedInUnit()
        Ui.Menu("单位/季节")
        Dim f As XXWH_LYCXXSD = Opened(Of XXWH_LYCXXSD)()
        Assert.True(f.Panel4.Visible)
        Fire(f, "Button23_Click")
        f.TextBox1.Text = "双"
        Assert.Contains("单位添加成功！请返回继续其他操作。", Fire(f, "Button26_Click"))
        ' 双 lands at row 3, below the three shipped units.
        Assert.Equal("双", f.MySuperDataView4.setUnitValue_TextBox(1, 3))
        Pick(f.MySuperDataView4, 0)
        Fire(f, "Button12_Click")
        f.TextBox1.Text = "个"
        Assert.Contains("单位修改成功！请返回继续其他操作。", Fire(f, "Button26_Click"))
        Pick(f.MySuperDataView4, 0)
        Fire(f, "Button11_Click")
        ' Row 0 is first renamed 个 and then deleted by Button11, so only 条, 套 and 双 remain, in
        ' UnitID order.
        Assert.Equal({"条", "套", "双"}, Rows("select UnitName from unit order by UnitID").Cast(Of DataRow).Select(Function(x) x(0)))
    End Sub

    <Fact>
    Public Sub Suppliers_Listed_OpensSupplierScreen()
        ' The empty Address still gives a full row. Name, phone and contact show in columns 1 to
        ' 3, and Button16 opens XXWH_GPSD, whose list includes the supplier.
        FIni_DB_Exece("insert into Supplier (Name, Tel, Linkman, Address) values (?, ?, ?, ?)", "鸿达", "123", "王", "")
        Ui.Menu("供应商/品牌")
        Dim f As XXWH_LYCXXSD = Opened(Of XXWH_LYCXXSD)()
        Assert.True(f.Panel6.Visible)
        Assert.Equal({"鸿达", "123", "王"}, {f.MySuperDataView5.setUnitValue_TextBox(1, 0), f.MySuperDataView5.setUnitValue_TextBox(2, 0), f.MySuperDataView5.setUnitValue_TextBox(3, 0)})
        Fire(f, "Button16_Click")
        Assert.Contains("鸿达", Opened(Of XXWH_GPSD)().ListBox1.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub SizeGroups_NewEditDelete_SavedInSizeGroup_BadNameRefused()
        Ui.Menu("尺码组管理")
        Dim f As XXWH_LBSZ_CMZGL = Opened(Of XXWH_LBSZ_CMZGL)()
        Fire(f, "Button6_Click")
        ' TextBox3 is left empty and the stored Content is L\XL, so empty size boxes are skipped.
        ' When the group is edited, its sizes come back in consecutive boxes TextBox2 and
        ' TextBox3.
        f.TextBox1.Text = "男装"
        f.TextBox2.Text = "L"
        f.TextBox4.Text = "XL"
        Assert.Contains("新建尺码组成功！请返回继续其他操作。", Fire(f, "Button33_Click"))
        Assert.Equal("L\XL", Rows("select Content from SizeGroup where Name=?", "男装")(0)(0))
        ' The new group is row 1, below the seeded 常规.
        Pick(f.MySuperDataView1, 1)
        Fire(f, "Button10_Click")
        Assert.Equal({"男装", "L", "XL"}, {f.TextBox1.Text, f.TextBox2.Text, f.TextBox3.Text})
        f.TextBox1.Text = "男"
        ' Only the name changes, so the Content L\XL must be kept under the new name 男.
        Assert.Contains("修改尺码组成功！请返回继续其他操作。", Fire(f, "Button33_Click"))
        Assert.Equal("L\XL", Rows("select Content from SizeGroup where Name=?", "男")(0)(0))
        Fire(f, "Button6_Click")
        ' A fresh entry with no name is refused. After Button1, deleting row 0 removes the seeded
        ' group, so only 男 is left.
        Assert.Contains("尺码组名输入错误，尺码组不能为空和包含单双引号，请重新输入。", Fire(f, "Button33_Click"))
        Fire(f, "Button1_Click")
        Pick(f.MySuperDataView1, 0)
        Assert.Contains("删除尺码组成功！请返回继续其他操作。", Fire(f, "Button20_Click"))
        Assert.Equal("男", Rows("select Name from SizeGroup").Cast(Of DataRow).Single()(0))
    End Sub

    <Fact>
    Public Sub SizeGroups_EditThenClickAnotherRow_SavesTheEditedGroup()
        FIni_DB_Exece("insert into SizeGroup (Name, Content) values (?, ?)", "童装", "110\120")
        Ui.Menu("尺码组管理")
        Dim f As XXWH_LBSZ_CMZGL = Opened(Of XXWH_LBSZ_CMZGL)()
        Pick(f.MySuperDataView1, 1)
        Fire(f, "Button10_Click")
        Assert.Equal("童装", f.TextBox1.Text)
        ' Row 1 (童装) was loaded for editing, then row 0 was picked before saving. The save must
        ' still rename 童装's record to 儿童 and leave 常规 as it was.
        Pick(f.MySuperDataView1, 0)
        f.TextBox1.Text = "儿童"
        Assert.Contains("修改尺码组成功！请返回继续其他操作。", Fire(f, "Button33_Click"))
        ' CStr makes the sequence one of strings, so it compares element by element with the
        ' expected string array.
        Assert.Equal({"常规", "儿童"}, Rows("select Name from SizeGroup order by ID").Cast(Of DataRow).Select(Function(x) CStr(x(0))))
    End Sub

    <Fact>
    Public Sub SizeGroups_DeleteTheLast_LeavesAnEmptyList()
        Ui.Menu("尺码组管理")
        Dim f As XXWH_LBSZ_CMZGL = Opened(Of XXWH_LBSZ_CMZGL)()
        Pick(f.MySuperDataView1, 0)
        Assert.Equal({"删除尺码组成功！请返回继续其他操作。"}, Fire(f, "Button20_Click"))
        ' After the only group is deleted, GetRowsNumber still gives 1 while SizeGroup has 0 rows
        ' and Label3 reads 共0条.
        Assert.Equal({1, 0}, {f.MySuperDataView1.GetRowsNumber, Rows("select ID from SizeGroup").Count})
        Assert.Equal("共0条", f.Label3.Text)
    End Sub

    Private Function Users() As XXWH_YHJQXSD
        ' Adds employee 0002 小王 of type 1. Its 32-flag popedom has 1 only at 0-based positions 1
        ' and 22.
        FIni_DB_Exece("insert into employee (employeeID, name, passWD, EmployeetypeID, popedom, mobile, address, pic_APP) values ('0002', '小王', '111111', 1, ?, '139', '', 'logo.gif')", "01000000000000000000001000000000")
        Ui.Menu("用户及权限设定")
        Return Opened(Of XXWH_YHJQXSD)()
    End Function

    <Fact>
    Public Sub Users_RowShowsRights_EditSavesRoleRights()
        Dim f As XXWH_YHJQXSD = Users()
        ' Row 1 is 小王, below the seeded account at row 0.
        Pick(f.MySuperDataView1, 1)
        Fire(f, "MySuperDataView1_Click")
        Assert.Equal("小王", f.TextBox2.Text)
        Assert.Equal({False, True, True, False}, {f.CheckBox1.Checked, f.CheckBox2.Checked, f.CheckBox25.Checked, f.CheckBox24.Checked})
        Fire(f, "Button1_Click")
        ' Button1 enters edit mode, with the stored password repeated in TextBox6, so saving needs
        ' no new password.
        Assert.Equal("111111", f.TextBox6.Text)
        f.ComboBox1.SelectedIndex = 1
        f.TextBox4.Text = "138"
        Assert.Contains("修改成功！请返回继续其他操作。", Fire(f, "Button4_Click"))
        Dim r As DataRow = Rows("select mobile, popedom, EmployeetypeID from employee where employeeID='0002'")(0)
        ' Role index 1 is saved as EmployeetypeID 2. popedom becomes a full string that has no 1
        ' at position 22, so the old two-flag string is not kept.
        Assert.Equal({"138", "11111111111111110111100111111111", "2"}, {r(0), r(1), r(2).ToString})
    End Sub

    <Fact>
    Public Sub Users_Add_RoleDefaultsAndAvatar_BadPasswordsRefused()
        Dim png As String = IO.Path.Combine(Application.StartupPath, "img", "HeadPic", "u5.png")
        ' A copy of logo.gif named u5.png is placed in img\HeadPic so that two clicks on
        ' PictureBox5 select it. Finally deletes the copy whatever the outcome.
        IO.File.Copy(IO.Path.Combine(Application.StartupPath, "img", "HeadPic", "logo.gif"), png, True)
        Try
            Dim f As XXWH_YHJQXSD = Users()
            Fire(f, "Button2_Click")
            Dim id As String = f.TextBox1.Text
            ' A new ID is the year without a leading zero below 10 (format "y"), the two-digit
            ' month, then 01 for the first employee added in that month.
            Assert.Equal(Now.ToString("yMM") & "01", id)
            For i As Integer = 1 To 2
                Fire(f, "PictureBox5_MouseDown", e:=New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
            Next
            f.TextBox2.Text = "小李"
            f.TextBox4.Text = "137"
            f.TextBox3.Text = "123"
            f.TextBox6.Text = "123"
            ' A three-character password is refused first, then a mismatched pair. Only matching
            ' six-character passwords are saved.
            Assert.Contains("密码不能为空必须为6位，不能包含单双引号。请重试。", Fire(f, "Button4_Click"))
            f.TextBox3.Text = "654321"
            f.TextBox6.Text = "654320"
            Assert.Contains("密码和重复密码必须相同。请重试。", Fire(f, "Button4_Click"))
            f.TextBox3.Text = "654321"
            f.TextBox6.Text = "654321"
            Assert.Contains("添加成功！请返回继续其他操作。", Fire(f, "Button4_Click"))
            Dim r As DataRow = Rows("select name, popedom, pic_APP, EmployeetypeID from employee where employeeID=?", id)(0)
            ' The new type-1 user gets a rights string different from 小王's, and pic_APP stores
            ' just the chosen file name.
            Assert.Equal({"小李", "10101100100111110000000011111110", "u5.png", "1"}, {r(0), r(1), r(2), r(3).ToString})
            Pick(f.MySuperDataView1, 2)
            Fire(f, "MySuperDataView1_Click")
            ' Row 2 is the new user. Selecting it loads the avatar as PictureBox1's background
            ' image.
            Assert.NotNull(f.PictureBox1.BackgroundImage)
        Finally
            IO.File.Delete(png)
        End Try
    End Sub

    <Fact>
    Public Sub Users_Delete_RemovesEmployee()
        Dim f As XXWH_YHJQXSD = Users()
        Pick(f.MySuperDataView1, 1)
        Assert.Contains("删除成功！请返回继续其他操作。", Fire(f, "Button3_Click"))
        Assert.Equal(0, Rows("select ID from employee where employeeID='0002'").Count)
        ' With one employee left, GetRowsNumber gives 2. As with the empty size-group list, it is
        ' one above the table's row count.
        Assert.Equal(2, f.MySuperDataView1.GetRowsNumber)
    End Sub

    <Fact>
    Public Sub Log_ShowsDay_DeletesOldByPeriod_NoneLeftMessage()
        Dim dir As String = IO.Path.Combine(Application.StartupPath, "log")
        If IO.Directory.Exists(dir) Then IO.Directory.Delete(dir, True)
        ' FIni_WriteLog recreates the deleted folder, since the dated file is written into it on
        ' the next line.
        FIni_WriteLog("登录测试" & vbCrLf)
        Dim old As String = IO.Path.Combine(dir, "20200101.log")
        IO.File.WriteAllText(old, "旧")
        Ui.Menu("历史操作记录")
        Dim f As LSCZJL = Opened(Of LSCZJL)()
        ' The list holds file names; today's is named yyyyMMdd.log. Clicking it loads the file's
        ' text into RichTextBox1.
        f.ListBox1.SelectedItem = Now.ToString("yyyyMMdd") & ".log"
        Fire(f, "ListBox1_Click")
        Assert.Contains("登录测试", f.RichTextBox1.Text)
        f.ComboBox2.SelectedItem = "保留当月"
        ' 保留当月 deletes the older dated file and reports one deletion. A second run with only
        ' today's file reports that nothing is left to delete.
        Assert.Contains("删除1个日志文件", Fire(f, "Button1_Click_1"))
        Assert.False(IO.File.Exists(old))
        Assert.Equal(1, f.ListBox1.Items.Count)
        Assert.Contains("没有可删除日志。", Fire(f, "Button1_Click_1"))
    End Sub

    ' A file in log whose name does not start with six digits is deleted by the three-month choice like any other old file.
    <Fact>
    Public Sub Log_ThreeMonths_DeletesAFileNotNamedByDate()
        Dim dir As String = IO.Path.Combine(Application.StartupPath, "log")
        If IO.Directory.Exists(dir) Then IO.Directory.Delete(dir, True)
        FIni_WriteLog("登录测试" & vbCrLf)
        IO.File.WriteAllText(IO.Path.Combine(dir, "readme.txt"), "说明")
        Ui.Menu("历史操作记录")
        Dim f As LSCZJL = Opened(Of LSCZJL)()
        f.ComboBox2.SelectedItem = "保留三个月"
        ' readme.txt is the only file besides today's log. The three-month choice deletes it,
        ' leaving today's log alone in the list.
        Assert.Contains("删除1个日志文件", Fire(f, "Button1_Click_1"))
        Assert.Equal({Now.ToString("yyyyMMdd") & ".log"}, f.ListBox1.Items.Cast(Of String).ToArray)
    End Sub

    ' Main's 退出系统 with the SMS thread running and the backup folder dir (Nothing: the shipped one); act works inside SystemClose.
    Private Function Quit(ByVal dir As String, ByVal act As Action(Of Form)) As String()
        ' A non-Nothing dir is stored as System_Ini's backup path before Main quits.
        If dir IsNot Nothing Then FIni_DB_Exece("update System_Ini set Ini_DataBase_Path = ?", dir)
        Ini_SMS_ThreadFlg = False
        Ui.Menu("销售管理")
        ' Opening the till first leaves loginSMS_MyThread running. The exit tests rely on this to
        ' show that quitting ends it.
        Assert.True(ModuleThread.loginSMS_MyThread.IsAlive)
        ' act receives the form passed to handle, and True is returned after it. Quit returns
        ' whatever Ui.Menu returns.
        Return Ui.Menu("退出系统", handle:=Function(f)
                                           act(f)
                                           Return True
                                       End Function)
    End Function

    <Fact>
    Public Sub Exit_WithBackup_CopiesDb_DropsThreeDaysOld_StopsSmsThread()
        Dim cwd As String = Environment.CurrentDirectory, dir As String = IO.Path.Combine(Application.StartupPath, "db")
        ' The backup name is opdb_ plus yyyyMMdd plus .top3 in StartupPath\db. A file dated three
        ' days back is planted to check that it is removed.
        Dim old As String = IO.Path.Combine(dir, "opdb_" & Now.AddDays(-3).ToString("yyyyMMdd") & ".top3")
        Dim backup As String = IO.Path.Combine(dir, "opdb_" & Now.ToString("yyyyMMdd") & ".top3")
        IO.File.WriteAllText(old, "")
        Environment.CurrentDirectory = Application.StartupPath   ' the program is started from inside its folder
        Try
            ' Button9 exits with a backup. Finally restores the working directory and removes both
            ' files even if an assert fails.
            Quit(Nothing, Sub(f) Fire(f, "Button9_Click"))
            Assert.True(IO.File.Exists(backup))
            Assert.False(IO.File.Exists(old))
        Finally
            Environment.CurrentDirectory = cwd
            IO.File.Delete(old)
            IO.File.Delete(backup)
        End Try
        ' The SMS thread's end is polled for up to 3 rather than checked once. Main must be gone
        ' afterwards.
        Assert.True(Until(Function() Not ModuleThread.loginSMS_MyThread.IsAlive, 3))
        Assert.Null(Opened(Of Main)())
    End Sub

    <Fact>
    Public Sub Exit_CancelKeepsMain_WithoutBackupExits()
        ' The folder is removed beforehand, so its absence after exit shows that quitting without
        ' a backup writes nothing there.
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath, "mivi13-nobak") & "/"
        If IO.Directory.Exists(dir) Then IO.Directory.Delete(dir, True)
        ' PictureBox2 cancels: Main stays open and the SMS thread keeps running. Button1 then
        ' exits without a backup.
        Quit(dir, Sub(f) Fire(f, "PictureBox2_Click"))
        Assert.NotNull(Opened(Of Main)())
        Assert.True(ModuleThread.loginSMS_MyThread.IsAlive)
        Quit(dir, Sub(f) Fire(f, "Button1_Click"))
        Assert.False(IO.Directory.Exists(dir))
        Assert.True(Until(Function() Not ModuleThread.loginSMS_MyThread.IsAlive, 3))
        Assert.Null(Opened(Of Main)())
    End Sub

    <Fact>
    Public Sub DbRepair_CompactsDatabase_FailsOnLeftoverTarget()
        ' A successful compaction must leave no opdb.dll.tem behind. An empty file planted under
        ' that name makes the next run fail. The unit row 件 shows the data survives both runs.
        Dim tem As String = IO.Path.Combine(Application.StartupPath, "db", "opdb.dll.tem")
        Assert.Contains("数据库修复完成。", Ui.Menu("数据库修复"))
        Assert.Equal("件", Rows("select UnitName from unit")(0)(0))
        Assert.False(IO.File.Exists(tem))
        IO.File.WriteAllText(tem, "")
        Try
            Assert.Contains("数据库修复失败，请重试操作或联系我们的客服帮您解决此问题！", Ui.Menu("数据库修复"))
            Assert.Equal("件", Rows("select UnitName from unit")(0)(0))
        Finally
            IO.File.Delete(tem)
        End Try
    End Sub

End Class

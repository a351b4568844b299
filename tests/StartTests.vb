Imports Xunit
Imports MiviTor

' The start (IniForm → login), the login (login → Main) and Main's menu, as the program runs them.
Public Class StartTests
    Implements IDisposable
    ''' <summary>
    ''' Holds the texts collected during the last Start, for the tests to read after Start returns.
    ''' </summary>
    Private seen() As String = {}

    Public Sub New()
        TestDb.Fresh()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    Private Function Start() As IniForm
        Dim f As New IniForm
        seen = Msgs(Sub()
                        f.Show()
                        ' Waits up to 20 for either the login form to open or IniForm to hide
                        ' itself. This covers both the success path and the error paths.
                        Until(Function() Opened(Of login)() IsNot Nothing OrElse Not f.Visible, 20)
                    End Sub)
        Return f
    End Function

    <Fact>
    Public Sub Start_ShippedDatabase_OpensLogin_FreeEdition_MakesFolders()
        Dim sky As String = IO.Path.Combine(Application.StartupPath, "sky")
        ' The sky folder is deleted so that its existence after start shows that startup creates
        ' it.
        If IO.Directory.Exists(sky) Then IO.Directory.Delete(sky, True)
        Dim f As IniForm = Start()
        Assert.NotNull(Opened(Of login)())
        Assert.StartsWith("普及版", f.Label2.Text)
        Assert.True(IO.Directory.Exists(sky))
    End Sub

    <Fact>
    Public Sub Start_UnreachableDatabase_ShowsError_NoLogin()
        ' The shared Ini_DB_Path is restored in Finally, because later tests in the process read
        ' it.
        Dim path As String = Ini_DB_Path
        Ini_DB_Path = "/nonexistent/opdb.mdb"
        Try
            Start()
            Assert.Contains("数据库连接错误！ 请查询相关帮助手册或联系客服人员寻求帮助。", seen)
            Assert.Null(Opened(Of login)())
        Finally
            Ini_DB_Path = path
        End Try
    End Sub

    <Fact>
    Public Sub Start_RegisteredCopyWithoutDongle_StopsAtDongleMessage()
        ' With a non-empty RegisterID the start asks for the dongle and stops before login.
        Assert.True(FIni_DB_Exece("update VersionInfo set RegisterID = ?", "REG-0001"))
        Start()
        Assert.Contains("请插入加密狗，启动系统。", seen)
        Assert.Null(Opened(Of login)())
    End Sub

    <Fact>
    Public Sub Login_SeedEmployee_OpensMainWithRights()
        LogIn("123456")
        Assert.NotNull(Opened(Of Main)())
        Dim m As Main = Application.OpenForms.OfType(Of Main).First
        Dim sell As ToolStripMenuItem = CType(m.MenuStrip1.Items(0), ToolStripMenuItem)
        ' The first item of the first menu must be enabled exactly as MIni_CheckRight reports for
        ' right 0. The next line requires that the seed employee has that right.
        Assert.Equal(MIni_CheckRight(Ini_UserRight, 0), sell.DropDownItems(0).Enabled)
        Assert.True(sell.DropDownItems(0).Enabled)
    End Sub

    <Fact>
    Public Sub Login_WrongPassword_Fails()
        Assert.Contains("用户名或密码错误，请重新输入。", LogIn("wrong"))
        Assert.Null(Opened(Of Main)())
    End Sub

    <Fact>
    Public Sub Menu_OpensEachScreen()
        Menu("历史操作记录")
        Dim m As Main = Opened(Of Main)()
        Dim failed As New List(Of String)
        ' Collects the second-level items of every top menu. 退出系统 and 数据库修复 are skipped because
        ' they close Main or rebuild the database.
        For Each item As ToolStripMenuItem In m.MenuStrip1.Items.OfType(Of ToolStripMenuItem).SelectMany(Function(t) t.DropDownItems.OfType(Of ToolStripMenuItem)).ToList
            If item.Text = "退出系统" OrElse item.Text = "数据库修复" Then Continue For
            ' before records the active child, so an item that only reactivates an existing screen
            ' counts as showing nothing.
            Dim shown As New List(Of String), before As Form = m.ActiveMdiChild
            Try
                ' Any form passed to the callback counts as shown, and is recorded by type name.
                ' An exception from the click is recorded as a failure with its base message.
                Msgs(Sub() item.PerformClick(), Function(f)
                                                    shown.Add(f.GetType.Name)
                                                    Return False
                                                End Function)
            Catch ex As Exception
                failed.Add(item.Text & ": " & ex.GetBaseException.Message)
                Continue For
            End Try
            ' If no form reached the callback, the item must have made a new, visible MDI child
            ' active.
            Dim screen As Form = If(shown.Count > 0, Nothing, m.ActiveMdiChild)
            If shown.Count = 0 AndAlso (screen Is Nothing OrElse screen Is before OrElse Not screen.Visible) Then failed.Add(item.Text & ": nothing shown")
        Next
        Assert.Empty(failed)
    End Sub

End Class

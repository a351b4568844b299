Imports Xunit
Imports MiviTor

' The start (IniForm → login), the login (login → Main) and Main's menu, as the program runs them.
Public Class StartTests
    Implements IDisposable
    ' Closes every modal form a step shows (MsgBox, CINFO_IN, the program's message forms) and keeps their text.
    Private ReadOnly closer As New Timer With {.Interval = 300}
    Private ReadOnly seen As New List(Of String)

    Public Sub New()
        TestDb.Fresh()
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                        If Not f.Modal Then Continue For
                                        seen.Add(If(TypeOf f Is MsgFormERROR, CType(f, MsgFormERROR).Msg.Text, f.Text))
                                        f.Close()
                                    Next
                                End Sub
        closer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        closer.Dispose()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Dispose()
        Next
    End Sub

    Private Shared Function Until(ByVal done As Func(Of Boolean), ByVal seconds As Integer) As Boolean
        Dim t As Date = Now.AddSeconds(seconds)
        Do Until done() OrElse Now > t
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Return done()
    End Function

    Private Shared Function Opened(Of T As Form)() As Boolean
        Return Application.OpenForms.OfType(Of T).Any(Function(f) f.Visible)
    End Function

    Private Function Start() As IniForm
        Dim f As New IniForm
        f.Show()
        Until(Function() Opened(Of login)() OrElse Not f.Visible, 20)
        Return f
    End Function

    <Fact>
    Public Sub Start_ShippedDatabase_OpensLogin_FreeEdition_MakesFolders()
        Dim sky As String = IO.Path.Combine(Application.StartupPath, "sky")
        If IO.Directory.Exists(sky) Then IO.Directory.Delete(sky, True)
        Dim f As IniForm = Start()
        Assert.True(Opened(Of login)())
        Assert.StartsWith("普及版", f.Label2.Text)
        Assert.True(IO.Directory.Exists(sky))
    End Sub

    <Fact>
    Public Sub Start_UnreachableDatabase_ShowsError_NoLogin()
        Dim path As String = Ini_DB_Path
        Ini_DB_Path = "/nonexistent/opdb.mdb"
        Try
            Start()
            Until(Function() seen.Contains("错误"), 5)
            Assert.Contains("错误", seen)
            Assert.False(Opened(Of login)())
        Finally
            Ini_DB_Path = path
        End Try
    End Sub

    <Fact>
    Public Sub Start_RegisteredCopyWithoutDongle_StopsAtDongleMessage()
        Assert.True(FIni_DB_Exece("update VersionInfo set RegisterID = ?", "REG-0001"))
        Start()
        Until(Function() seen.Contains("提示"), 5)
        Assert.Contains("提示", seen)
        Assert.False(Opened(Of login)())
    End Sub

    Private Function LogIn(ByVal pw As String) As Boolean
        Dim f As New login
        f.Show()
        f.TextBox1.Text = "admin"
        f.TextBox2.Text = pw
        f.Button1.PerformClick()
        Return Until(Function() Opened(Of Main)(), 3)
    End Function

    <Fact>
    Public Sub Login_SeedEmployee_OpensMainWithRights()
        Assert.True(LogIn("123456"))
        Dim m As Main = Application.OpenForms.OfType(Of Main).First
        Dim sell As ToolStripMenuItem = CType(m.MenuStrip1.Items(0), ToolStripMenuItem)
        Assert.Equal(MIni_CheckRight(Ini_UserRight, 0), sell.DropDownItems(0).Enabled)
        Assert.True(sell.DropDownItems(0).Enabled)
    End Sub

    <Fact>
    Public Sub Login_WrongPassword_Fails()
        Assert.False(LogIn("wrong"))
        Assert.Contains("用户名或密码错误，请重新输入。", seen)
    End Sub

End Class

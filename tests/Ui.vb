' Test helper: runs the programs' handlers the way a user's click runs them, closing the modal forms they show.
Friend Module Ui
    Private Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance

    ''' <summary>Runs act; each modal form it shows is handed to handle (which must close it) or, when handle
    ''' is Nothing or returns False, closed. Returns the texts of the message boxes and the titles of the other forms.</summary>
    Function Msgs(ByVal act As Action, Optional ByVal handle As Func(Of Form, Boolean) = Nothing) As String()
        Dim seen As New List(Of String), done As New HashSet(Of Form)
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   ' Only the topmost modal form: the one below it waits in its Load or handler.
                                   Dim m As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
                                   If m Is Nothing Then Return
                                   Dim msg As Object = m.GetType.GetField("msgbox_text", Flags)?.GetValue(m)
                                   If msg Is Nothing AndAlso m.GetType.Name Like "MsgForm*" Then msg = CType(m.Controls("Msg"), Label).Text
                                   If Not seen.Contains(If(msg, m.Text)) OrElse msg IsNot Nothing Then seen.Add(If(msg, m.Text))
                                   If msg Is Nothing AndAlso handle IsNot Nothing AndAlso done.Add(m) AndAlso handle(m) Then Return
                                   m.DialogResult = DialogResult.Cancel   ' closes a modal form, also while its Load runs
                               End Sub
            t.Start()
            act()
            Application.DoEvents()
        End Using
        Return seen.ToArray
    End Function

    ''' <summary>Calls the form's (private) event handler name with sender s, as a click does; returns the messages shown.</summary>
    Function Fire(ByVal f As Object, ByVal name As String, Optional ByVal s As Object = Nothing, Optional ByVal e As EventArgs = Nothing, Optional ByVal handle As Func(Of Form, Boolean) = Nothing) As String()
        Dim m As Reflection.MethodInfo = f.GetType.GetMethod(name, Flags)
        Return Msgs(Sub() m.Invoke(f, If(m.GetParameters.Length = 0, Nothing, {If(s, f), If(e, EventArgs.Empty)})), handle)
    End Function

    ''' <summary>Logs in as the seed employee when Main is not open, then clicks Main's menu entry text
    ''' (handling the modal forms it shows as Msgs does); returns the messages shown.</summary>
    Function Menu(ByVal text As String, Optional ByVal handle As Func(Of Form, Boolean) = Nothing) As String()
        If Opened(Of MiviTor.Main)() Is Nothing Then LogIn("123456")
        Dim item As ToolStripMenuItem = Opened(Of MiviTor.Main)().MenuStrip1.Items.OfType(Of ToolStripMenuItem).SelectMany(Function(m) m.DropDownItems.OfType(Of ToolStripMenuItem)).First(Function(i) i.Text = text)
        Return Msgs(Sub() item.PerformClick(), handle)
    End Function

    ''' <summary>Logs in as the seed employee admin with password pw; returns the messages shown.</summary>
    Function LogIn(ByVal pw As String) As String()
        Dim l As New MiviTor.login
        l.Show()
        l.TextBox1.Text = "admin"
        l.TextBox2.Text = pw
        LogIn = Msgs(Sub() l.Button1.PerformClick())
        Until(Function() Opened(Of MiviTor.Main)() IsNot Nothing, 3)
    End Function

    ''' <summary>Makes row (column col) of a MySuperDataView the current cell, as a click on it does.</summary>
    Sub Pick(ByVal grid As Control, ByVal row As Integer, Optional ByVal col As Integer = 0)
        Dim g As DataGridView = CType(grid.Controls.Find("DataGridView1", True)(0), DataGridView)
        g.CurrentCell = g.Rows(row).Cells(col)
    End Sub

    ''' <summary>Disposes every open form (a test's Dispose).</summary>
    Sub CloseAll()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Dispose()
        Next
    End Sub

    Function Until(ByVal done As Func(Of Boolean), ByVal seconds As Integer) As Boolean
        Dim t As Date = Now.AddSeconds(seconds)
        Do Until done() OrElse Now > t
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Return done()
    End Function

    Function Opened(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible)
    End Function
End Module

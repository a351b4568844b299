Imports Xunit
Imports MiviTor

' Screens that another screen shows as default instances: each opens once, as an MDI child of
' Main, closes through its own button, and the program goes on to another menu entry.
Public Class ChildScreenTests
    Implements IDisposable
    Private errors As New List(Of String)

    Public Sub New()
        TestDb.Fresh()
        AddHandler Application.ThreadException, AddressOf Failed
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.ThreadException, AddressOf Failed
        CloseAll()
    End Sub

    Private Sub Failed(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        errors.Add(e.Exception.GetType.Name & ": " & e.Exception.Message)
    End Sub

    ''' <summary>Runs the caller's handler; the screen T it shows (its default instance) must load once, as
    ''' one MDI child of Main whose grid columns are laid out once.</summary>
    Private Function Child(Of T As Form)(ByVal caller As Form, ByVal handler As String) As T
        Dim loads As Integer
        AddHandler CType(CallByName(MiviTor.My.MyProject.Forms, GetType(T).Name, CallType.Get), Form).Load, Sub() loads += 1
        Fire(caller, handler)
        Until(Function() False, 1)
        Assert.Equal(1, loads)
        Dim shown As T = Assert.Single(Application.OpenForms.OfType(Of T))
        Assert.Same(Opened(Of Main)(), shown.MdiParent)
        For Each g As DataGridView In shown.Controls.Find("DataGridView1", True)
            Dim heads = g.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToList
            Assert.Equal(heads.Distinct.Count, heads.Count)
        Next
        Return shown
    End Function

    ''' <summary>Closes screen f through its own handler, then opens Main's menu entry next (if any).</summary>
    Private Sub CloseThen(ByVal f As Form, ByVal handler As String, Optional ByVal [next] As String = Nothing)
        Fire(f, handler)
        If [next] IsNot Nothing Then Ui.Menu([next])
        Until(Function() False, 1)
        Assert.DoesNotContain(f, Application.OpenForms.Cast(Of Form))
        Assert.True(Opened(Of Main)().Visible)
        Assert.Empty(errors)
    End Sub

    <Fact>
    Public Sub ScreensShownByOtherScreens_CloseAndLeaveTheProgramRunning()
        Ui.Menu("销售管理")
        CloseThen(Child(Of XSGL_TGGL)(Opened(Of XSGL)(), "Button6_Click"), "Button2_Click", "日销售明细")

        Ui.Menu("VIP管理")
        Dim members As VIPXFTJ_GL = Child(Of VIPXFTJ_GL)(Opened(Of VIPXFTJ)(), "Button1_Click")
        CloseThen(Child(Of XXWH_VSWSD)(members, "Button10_Click"), "Button4_Click")
        CloseThen(members, "PictureBox2_Click", "VIP管理")

        Ui.Menu("手机号码簿")
        Dim book As XXWH_SMSMOBILENOTE = Opened(Of XXWH_SMSMOBILENOTE)()
        CloseThen(Child(Of XXWH_SMSCENTER)(book, "Button4_Click"), "Button2_Click")
        CloseThen(book, "Button5_Click", "历史短信记录")

        Ui.Menu("单位/季节")
        CloseThen(Child(Of XXWH_GPSD)(Opened(Of XXWH_LYCXXSD)(), "Button16_Click"), "Button3_Click", "库存查询")
    End Sub
End Class

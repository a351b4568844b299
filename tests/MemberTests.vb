Imports Xunit
Imports MiviTor

' Members and SMS (issue 11): VIPXFTJ, VIPXFTJ_GL, MemberSRZF, MemberJRZF, SMSSend_One, XXWH_SMSLOG, XXWH_OFFREPEAT,
' opened from Main's menu, against the stand-in server (started in this process once, as ServerTests does).
Public Class MemberTests
    Implements IDisposable

    Public Sub New()
        TestDb.Fresh()
        If Server.Server.DataDir Is Nothing Then Server.Server.Start(IO.Path.Combine(IO.Path.GetTempPath(), "member-tests-" & Guid.NewGuid.ToString("N")))
        Module_Ini.Ini_SMSService_IP = "127.0.0.1"
        Module_Ini.Ini_SMSService_Post = "9002"
        Module_Ini.Ini_SMS_Name = "shop"
        Module_Ini.Ini_SMS_PW = "123456"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Dispose()
        Next
    End Sub

    ' A modal form closed while its Load still shows a message stays open under Mono: DialogResult closes it.
    <Fact>
    Public Sub HolidayGreetings_NoHoliday_SaysSo_ProgramGoesOn()
        Dim seen As String() = Ui.Menu("会员节日祝福短信", handle:=Function(f)
                                                               f.DialogResult = DialogResult.Cancel
                                                               Return True
                                                           End Function)
        If Pub_DT_GetYLHoliday(Now.ToString("MM-dd")) = "" Then Assert.Contains("今天不是节日，无需发送祝福短信。", seen)
        Assert.NotNull(Opened(Of Main)())
    End Sub
End Class

''' <summary>
''' Moves the OK message form to nTop and nLeft when it loads, so set both before showing it.
''' </summary>
Public Class MsgFormOK
    Public nTop As Single
    Public nLeft As Single

    Private Sub MsgFormOK_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = CInt(nTop)
        Me.Left = CInt(nLeft)
    End Sub
End Class

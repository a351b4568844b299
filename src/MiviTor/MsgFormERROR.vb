''' <summary>
''' Moves the error message form to nTop and nLeft when it loads, so set both before showing it.
''' </summary>
Public Class MsgFormERROR
    Public nTop As Single
    Public nLeft As Single

    Private Sub MsgFormERROR_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = CInt(nTop)
        Me.Left = CInt(nLeft)
    End Sub
End Class

''' <summary>
''' Opens as an MDI child of Main and does nothing else.
''' </summary>
Public Class XSTJFX
    Private Sub XSTJFX_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = Main
    End Sub
End Class

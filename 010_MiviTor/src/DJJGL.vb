Public Class DJJGL
    Private Sub DJJGL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = Main
    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XSTJFX
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'XSTJFX
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "XSTJFX"
        Me.Text = "XSTJFX"
        Me.ResumeLayout(False)

    End Sub
End Class

' Shows MY_Pie_Chart and My_MiniForm on one form through their public calls.
Public Class ExampleForm
    Inherits Form

    Friend WithEvents Title As New My_MiniForm.My_MiniForm
    Friend WithEvents Pie As New MY_Pie_Chart.MY_Pie_Chart

    Public Shared Sub Main()
        Application.Run(New ExampleForm)
    End Sub

    Public Sub New()
        Me.Text = "MY_Pie_Chart / My_MiniForm"
        Me.ClientSize = New Size(420, 400)
        Title.SetBounds(0, 0, 420, 30)
        Pie.SetBounds(60, 50, 300, 300)
        Me.Controls.Add(Title)
        Me.Controls.Add(Pie)
    End Sub

    Private Sub ExampleForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Title.SetTitle = "销售构成"
        Title.SetTitleColor = Color.Navy
        Title.SetTitleVisible = True
    End Sub

    ' MY_Pie_Chart draws its wedges when they are set and keeps none, so they are set on every paint.
    Private Sub Pie_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Pie.Paint
        Pie(Color.Tomato, 0, 200) = 1
        Pie(Color.SteelBlue, 200, 100) = 2
        Pie(Color.Gold, 300, 60) = 3
    End Sub
End Class

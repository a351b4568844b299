''' <summary>
''' Lays out a title label and a two-pixel frame made of four thin labels, recomputing every
''' position from the control's current size on Load and on each Paint. The write-only properties
''' change only the title's text, colour and visibility, and leave placement to that layout pass.
''' </summary>
Public Class My_MiniForm

    Private Sub MyIni()
        With Label1
            ' 337 * 0.18 = 60.66, rounded to 61.
            .Top = Me.Height * 0.18
            ' Label1 auto-sizes to its text, so SetTitle doesn't re-centre it until the next Load
            ' or Paint. E.g. (389 - 62) / 2 = 163.5, rounded to 164.
            .Left = (Me.Width - Label1.Width) / 2
        End With
        With Label2
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Me.Height
        End With
        With Label3
            .Top = 0
            .Left = 0
            .Width = Me.Width
            .Height = 2
        End With
        With Label4
            ' Subtracting 2 keeps the 2-pixel strip inside the control: at height 337 it covers
            ' rows 335 and 336.
            .Top = Me.Height - 2
            .Left = 0
            .Width = Me.Width
            .Height = 2
        End With
        ' Width isn't set here, so this right edge keeps whatever width it already has; only its
        ' position and height follow the control.
        With Label5
            .Top = 0
            .Left = Me.Width - 2
            .Height = Me.Height
        End With

    End Sub

    Private Sub UserControl1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MyIni()
    End Sub

    Public WriteOnly Property SetTitle() As String
        Set(ByVal Value As String)
            Label1.Text = Value
        End Set
    End Property

    Public WriteOnly Property SetTitleColor() As Color
        Set(ByVal Value As Color)
            Label1.ForeColor = Value
        End Set
    End Property

    Public WriteOnly Property SetTitleVisible() As Boolean
        Set(ByVal Value As Boolean)
            Label1.Visible = Value
        End Set
    End Property

    Private Sub UserControl1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Re-fitting on each repaint keeps edges following resizes.
        MyIni()
    End Sub
End Class

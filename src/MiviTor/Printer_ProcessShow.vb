' Shows a rounded, borderless progress popup as an MDI child of Main, placed where SetPos said;
' SetPos must run before the form loads, since the load handler reads the position only once.
Imports System.Drawing.Drawing2D

Public Class Printer_ProcessShow
    Dim x As Single = 0
    Dim y As Single = 0
    ''' <summary>
    ''' Builds the outline from four corner arcs; for a 200x100 client area and r = 26 the rectangle
    ''' shifts to (-1,-1), so the right arcs start at X = 173 and the bottom arcs at Y = 73.
    ''' </summary>
    Private Function GetRoundedRectPath(Rectangle As Rectangle, r As Integer) As GraphicsPath
        Rectangle.Offset(-1, -1)
        Dim fRectangle As New Rectangle(Rectangle.Location, New Size(r - 1, r - 1))

        Dim path As New GraphicsPath()
        path.AddArc(fRectangle, 180, 90)

        fRectangle.X = Rectangle.Right - r
        path.AddArc(fRectangle, 270, 90)

        fRectangle.Y = Rectangle.Bottom - r
        path.AddArc(fRectangle, 0, 90)

        path.AddLine(Rectangle.Right - r, Rectangle.Bottom - 1, Rectangle.Left + r, Rectangle.Bottom - 1)

        fRectangle.X = Rectangle.Left
        path.AddArc(fRectangle, 90, 90)
        path.CloseFigure()
        Return path
    End Function
    Public Sub SetPos(ByVal x1 As Single, ByVal y1 As Single)
        x = x1 : y = y1
    End Sub
    Private Sub Printer_ProcessShow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim path As GraphicsPath = GetRoundedRectPath(Me.ClientRectangle, 26)
        Me.Region = New Region(path)

        Me.MdiParent = Main
        With Me
            .Top = CInt(y)
            .Left = CInt(x)


        End With
        Me.ProgressBar1.Style = ProgressBarStyle.Marquee

        ' Two-pixel strip along the bottom edge, spanning the full width.
        With Me.H1
            .Top = Me.Height - 2
            .Left = 0
            .Width = Me.Width
            .Height = 2
        End With
    End Sub
End Class

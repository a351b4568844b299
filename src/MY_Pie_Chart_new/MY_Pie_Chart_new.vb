''' <summary>
''' A user control that draws a pie chart from a stored list of slices. Callers add slices through
''' the SetPieChartKey setter, which takes the color, start angle and sweep as arguments and the
''' label as the assigned value, and empty the list by setting ClearList to True. Load and Resize
''' compute a centered square box, and DrawPieChart reads that box for every slice and label.
''' Neither setter calls Invalidate, so changes appear only at the next paint.
''' </summary>
Public Class MY_Pie_Chart_new

    ''' <summary>
    ''' One slice record, with angles in degrees measured clockwise, as FillPie expects.
    ''' </summary>
    Public Structure stPie_Key
        Dim mColor As Color '색
        Dim startAngle As Single '시작각도
        Dim sweepAngle As Single '그리는각도
        Dim key As String
    End Structure

    ''' <summary>
    ''' nAvg is the smaller side of the control, nLeng is the pie diameter, and x, y is the top-left
    ''' corner of the square that holds the pie.
    ''' </summary>
    Dim nAvg As Single
    Dim nLeng As Single
    Dim x As Single
    Dim y As Single
    Dim nAngle As Single = 0
    ''' <summary>
    ''' Holds boxed stPie_Key values; Paint reads their fields through late binding, which needs
    ''' Option Strict Off.
    ''' </summary>
    Dim ArrayKeyList As New ArrayList


    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub UserControl1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Load uses the same 40 margin as Resize: 531 x 329 gives nLeng 289, x 121, y 20.
        If Me.Width < Me.Height Then
            nAvg = Me.Width
        Else
            nAvg = Me.Height
        End If
        nLeng = nAvg - 40
        x = (Me.Width - nLeng) / 2
        y = (Me.Height - nLeng) / 2
    End Sub


    Private Sub DrawPieChart(ByVal mColor As Color, ByVal startAngle As Single, ByVal sweepAngle As Single, ByVal key As String)
        Dim g As System.Drawing.Graphics = Me.CreateGraphics()
        Dim p As New Pen(Color.Blue, 1)

        Dim width As Single = nLeng
        Dim height As Single = nLeng

        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

        Dim mybrush As New SolidBrush(mColor)
        g.FillPie(mybrush, x, y, width, height, startAngle, sweepAngle)

        ' The pie center sits at (x + r, y + r).
        Dim r As Single = width / 2

        Dim xState As Single
        Dim xEnd As Single
        Dim yState As Single
        Dim yEnd As Single

        ' The leader line points at the slice middle, startAngle + sweep/2. Cos(90 - a) equals Sin(a),
        ' and y grows downward, matching FillPie's clockwise angles: a 90 sweep at startAngle 0 aims
        ' at 45 degrees, lower right.
        xState = x + r + r * Math.Cos(((sweepAngle / 2) + startAngle) * (Math.PI / 180))
        yState = y + r + r * Math.Cos((90 - (sweepAngle / 2 + startAngle)) * (Math.PI / 180))
        ' The end point lies 10 pixels beyond the rim, on the same ray as the start point.
        xEnd = x + r + (r + 10) * Math.Cos((sweepAngle / 2 + startAngle) * (Math.PI / 180))
        yEnd = y + r + (r + 10) * Math.Cos((90 - (sweepAngle / 2 + startAngle)) * (Math.PI / 180))
        g.DrawLine(p, xState, yState, xEnd, yEnd)


        Dim txtX As Single = 0
        Dim txtY As Single = 0
        Dim msg As String
        Dim temp As Single
        msg = key
        temp = 0

        ' Label width is estimated as font size times character count, so size 9 and "ABC" give
        ' 27; on the left half the box is shifted left by that width so it ends at the line.
        If xEnd >= x + nLeng / 2 Then
            txtX = xEnd
        Else
            txtX = xEnd - Me.Font.Size * msg.Length
        End If

        ' Above center, the box is raised by its inner height, Font.Size + 1, so it sits above the
        ' line end.
        If yEnd > y + nLeng / 2 Then
            txtY = yEnd
        Else
            txtY = yEnd - (Me.Font.Size + 3 - 2)
        End If

        temp = msg.Length - msg.Length + txtX

        g.DrawRectangle(p, txtX, txtY, Me.Font.Size * msg.Length, Me.Font.Size + 3)
        ' One brush is recolored: yellow for the box background, then blue for the text.
        mybrush.Color = Color.Yellow
        ' The fill is inset one pixel on every side of the outline, so its width and height are
        ' each 2 smaller.
        g.FillRectangle(mybrush, txtX + 1, txtY + 1, Me.Font.Size * msg.Length - 2, Me.Font.Size + 3 - 2)
        mybrush.Color = Color.Blue
        g.DrawString(key, Me.Font, mybrush, temp, txtY)

        mybrush.Dispose()
        p.Dispose()
        g.Dispose()

        ' Running total of sweeps. Leader lines use startAngle, as the fill does.
        nAngle = nAngle + sweepAngle
    End Sub

    WriteOnly Property ClearList() As Boolean
        Set(ByVal value As Boolean)
            If value = True Then
                Me.ArrayKeyList.Clear()

            End If
        End Set
    End Property

    ''' <summary>
    ''' Usage: SetPieChartKey(Color.Green, 0, 90) = "A" stores one slice labelled "A".
    ''' </summary>
    WriteOnly Property SetPieChartKey(ByVal mColor As Color, ByVal startAngle As Single, ByVal sweepAngle As Single) As String
        Set(ByVal Key As String)

            Dim mtemp As New stPie_Key
            mtemp.mColor = mColor
            mtemp.startAngle = startAngle
            mtemp.sweepAngle = sweepAngle
            mtemp.key = Key
            Me.ArrayKeyList.Add(mtemp)

        End Set
    End Property

    Private Sub MY_Pie_Chart_new_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' With an empty list, a full red disc labelled "0" is drawn. Its leader points at 180
        ' degrees, so xEnd is x - 10 and the label is shifted left; yEnd equals the center, so the
        ' label is raised.
        If ArrayKeyList.Count = 0 Then
            DrawPieChart(Color.Red, 0, 360, "0")
        Else
            ' Slices are drawn in list order, so later slices cover any overlap.
            For i As Integer = 0 To ArrayKeyList.Count - 1
                DrawPieChart(ArrayKeyList(i).mColor, ArrayKeyList(i).startAngle, ArrayKeyList(i).sweepAngle, ArrayKeyList(i).key)
            Next
        End If

    End Sub


    ''' <summary>
    ''' Same as Load. For example, 200 x 300 gives nLeng 160, x 20 and y 70.
    ''' </summary>
    Private Sub MY_Pie_Chart_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If Me.Width < Me.Height Then
            nAvg = Me.Width
        Else
            nAvg = Me.Height
        End If
        nLeng = nAvg - 40
        x = (Me.Width - nLeng) / 2
        y = (Me.Height - nLeng) / 2
    End Sub

End Class

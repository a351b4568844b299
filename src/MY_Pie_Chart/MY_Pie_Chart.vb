Public Class MY_Pie_Chart

#Region " - DrawPieChart 인스턴스를 선언합니다. - "
    '- 변수를 선언합니다. ------------------------------------------------
    Dim nAvg, nLeng, x, y, nAngle As Single
    '- Pie Chart를 그리는 프로시저 ---------------------------------------
    Private Sub UserControl1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '- nAvg 변수에 현재 컨트롤의 Width와 Height 둘 중 작은 변수의 값을 대입합니다.
        'Width가 크면 Height값이 nAvg가 되고, Height가 크면 Width값이
        If Me.Width < Me.Height Then nAvg = Me.Width Else nAvg = Me.Height
        nLeng = nAvg - 40
        x = (Me.Width - nLeng) / 2
        y = (Me.Height - nLeng) / 2
    End Sub

    ''' <summary>
    ''' Wedges are drawn straight onto the control and not stored. Paint does nothing, so a repaint
    ''' clears them and the caller must draw them again.
    ''' </summary>
    Private Sub DrawPieChart(ByVal mColor As Color, ByVal startAngle As Single, ByVal sweepAngle As Single, ByVal key As Integer)
        '-- Dim : 변수를 선언 할 때 사용합니다.
        Dim g As Graphics = CreateGraphics()                                    '- 그리기를 수행할 그래픽 객체를 반환합니다.
        Dim p As New Pen(Color.Blue, 1)                                         '- p : 펜을 선언합니다. 파란색에, 두께가 1인 펜으로 생성합니다.
        '--- Ellipse 매개변수에 대입할 변수를 선언합니다. ----------------
        Dim xt, yt, size1, size2, Rx, Ry, Tx, Ty, Aa, Bb As Single
        Dim Keys, Str As String
        '- 현재 nLeng 변수값을 size1에 대입하고, nLeng 값과 같은 변수로 size2 변수를 초기화합니다.
        size1 = nLeng : size2 = nLeng
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality                   '- g 그래픽 객체를 통해 그려지는 모든 도형의 테두리를 매끈하게 해주는 속성입니다.
        '- 색을 칠하는데 필요한 SolidBrush 객체를 생성합니다.
        Dim myBrush As New SolidBrush(mColor)                                   '- 매개변수로 선언된 색을 칠하기 위한 SolidBrush 객체 myBrush를 생성합니다.
        '- DrawPieChart 인스턴스에서 값을 받아 색을 칠한 원을 그립니다.
        g.FillPie(myBrush, x, y, size1, size2, startAngle, sweepAngle)
        '--- 원을 나타내기 위한 타원의 중심좌표를 구하기 위한 수학식입니다. ---
        Rx = size1 / 2                                                          '- 타원의 반경입니다.
        Ry = Rx
        '- x = 중심점 + 반경 * cos(라디언 값)
        Tx = x + Rx + (Rx * Math.Cos((sweepAngle / 2 + startAngle) * Math.PI / 180))
        ' cos(90 - a) equals sin(a). Angles run clockwise from the x-axis with y down. E.g. nLeng
        ' 200, x = y = 0, startAngle 0, sweep 180: midpoint 90, so Tx = 100, Ty = 200 (bottom of the rim).
        Ty = y + Ry + (Ry * Math.Cos((90 - (sweepAngle / 2 + startAngle)) * Math.PI / 180))
        '- 원에서 라인이 길게 나올 좌표입니다.
        Bb = y + Ry + ((Ry + 10) * Math.Cos((90 - (sweepAngle / 2 + startAngle)) * Math.PI / 180))
        ' The leader ends 10 pixels outside the rim.
        Aa = x + Rx + ((Rx + 10) * Math.Cos((sweepAngle / 2 + startAngle) * Math.PI / 180))
        g.DrawLine(p, Tx, Ty, Aa, Bb)
        '- "Len = blen1 = Len2", "Len3= blen2"
        Dim blen1, blen2 As Single
        blen1 = 0 : blen2 = 0
        '- key 값을 문자열로 변환하여 Keys 문자열 변수에 대입합니다.
        Keys = key

        Dim Lx As Single
        Dim StrX, StrY As Single
        ' On the right half the box starts at the line end. Otherwise it moves left by its width
        ' so it ends there.
        Dim BoolX As Boolean = Aa >= x + nLeng / 2
        If BoolX = True Then
            blen1 = Aa
        Else
            blen1 = Aa - (Me.Font.Size * Keys.Length)
        End If
        ' The same rule applies vertically: below the line end on the lower half, above it
        ' otherwise.
        Dim BoolY As Boolean = Bb > y + nLeng / 2
        If BoolY = True Then
            blen2 = Bb
        Else
            blen2 = Bb - (Me.Font.Size + 3 - 2)
        End If
        Lx = 0
        Lx = (Keys.Length - Keys.Length) + blen1
        '- Rectangle 의 자리를 정하기 위한 부분입니다.
        g.DrawRectangle(p, blen1, blen2, Me.Font.Size * Keys.Length, Me.Font.Size + 3)
        myBrush.Color = Color.Yellow
        '- 글자의 무게에따라 사각형의 무게를 조절 하는 부분입니다.
        '- Rectangle 내부를 노란색으로 색칠 합니다.
        g.FillRectangle(myBrush, (blen1 + 1), (blen2 + 1), (Me.Font.Size * Keys.Length) - 2, (Me.Font.Size + 3) - 2)

        '- 사각형 안에 파란색의 문자열을 출력합니다.
        myBrush.Color = Color.Blue
        g.DrawString(key, Me.Font, myBrush, Lx, blen2)
        ' Running total of sweeps. Labels aim at startAngle, as the fill does.
        nAngle = nAngle + sweepAngle
        myBrush.Dispose()
        p.Dispose()
        g.Dispose()
    End Sub

    '- 파이트 차트를 그리는 속성입니다.
    '- ex) myPieChart1.SetPieChartKey(Color.White, 0, 180) = 1
    Default WriteOnly Property SetPieChartKey(ByVal mColor As Color, ByVal startAngle As Single, ByVal sweepAngle As Single) As Integer
        Set(ByVal Value As Integer)
            DrawPieChart(mColor, startAngle, sweepAngle, Value)
        End Set
    End Property
#End Region

    Private Sub UserControl1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
    End Sub

    'MY_Pie_Chart의 크기를 조절 할 때 실행됩니다.
    Private Sub MY_Pie_Chart_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If Me.Width < Me.Height Then nAvg = Me.Width Else nAvg = Me.Height   '- Width값과 Height 값을 비교하여 nAvg에 크기가 작은 값을 대입합니다.
        ' Leaves 20 pixels per side for the leader and label, as Load does.
        nLeng = nAvg - 40                                       '- Font와의 간격입니다.
        x = (Me.Width - nLeng) / 2                              '- 그래프가 나올 원의 시작x좌표입니다.
        y = (Me.Height - nLeng) / 2                             '- 그래프가 나올 원의 시작y좌표입니다.
    End Sub
End Class

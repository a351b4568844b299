''' <summary>
''' Draws a bar chart control that stores up to 31 values and shows the first nColumnNumber of them
''' as vertical bars spaced along the bottom axis, with a ten-label value scale on the left. On each
''' Paint, setMax first picks the scale top and step from the largest stored value. leftScale and
''' getWordLen then lay out the left labels and the plot's left edge. After that, each column's
''' tick, dotted grid line, name and bar are drawn, with myDrawValue placing each value through
''' getValueHeight. Values, colors, the column count and names are set through properties and are
''' read only at the next Paint.
''' </summary>
Public Class My_Chart_ten

	''' <summary>
	''' Value at the top of the plot and the top label of the left scale; setMax resets it on every
	''' Paint to 180, 450, 900, 1800 and so on.
	''' </summary>
	Private nMaxScale As Integer  '刻度的最大值
	Private nMax As Integer   '最大值
	Private nAddV As Integer   '增加值

    '画画笔
	Private pBackLineColor As New System.Drawing.Pen(Drawing.Color.Black, 1) '#####画布的背景网格颜色 要变
	'定义字体颜色
	Private bsStringColor As New System.Drawing.SolidBrush(Drawing.Color.Green) '定义纬坐标字符画刷颜色  要变
	Private bsWordColor As New System.Drawing.SolidBrush(Drawing.Color.Red) '定义字体画刷颜色  要变
	Private pRectangleColor As New System.Drawing.Pen(Drawing.Color.Blue, 1)

	''' <summary>
	''' Bar colors cycle through these three by zero-based column index Mod 3, so columns 1, 4, 7
	''' and 10 use the first color.
	''' </summary>
	Private pValueColor1 As Drawing.Color = Drawing.Color.FromArgb(0, 192, 0)    '# 第一个数值颜色 要变
	Private pValueColor2 As Drawing.Color = Drawing.Color.FromArgb(0, 192, 192)    '第二个数值颜色 要变
	Private pValueColor3 As Drawing.Color = Drawing.Color.FromArgb(255, 128, 0)   '//第三个数值颜色  要变

	''' <summary>
	''' Values for up to 31 columns in order; getTimeValue maps column index 0 to T1 through 30 to
	''' T31, and setMax scans all 31 even when fewer columns are shown.
	''' </summary>
	Private T1 As Single = 0
	Private T2 As Single = 0
	Private T3 As Single = 0
	Private T4 As Single = 0
	Private T5 As Single = 0
	Private T6 As Single = 0
	Private T7 As Single = 0
	Private T8 As Single = 0
	Private T9 As Single = 0
	Private T10 As Single = 0
	Private T11 As Single = 0
	Private T12 As Single = 0
	Private T13 As Single = 0
	Private T14 As Single = 0
	Private T15 As Single = 0
	Private T16 As Single = 0
	Private T17 As Single = 0
	Private T18 As Single = 0
	Private T19 As Single = 0
	Private T20 As Single = 0
	Private T21 As Single = 0
	Private T22 As Single = 0
	Private T23 As Single = 0
	Private T24 As Single = 0
	Private T25 As Single = 0
	Private T26 As Single = 0
	Private T27 As Single = 0
	Private T28 As Single = 0
	Private T29 As Single = 0
	Private T30 As Single = 0
	Private T31 As Single = 0

	Private nLHeight As Single '轴的间隔高度
	''' <summary>
	''' Also equals the plot rectangle's top y of 20, so each label's text starts at the same y as
	''' its tick.
	''' </summary>
	Private nLF As Integer '上移距离
	''' <summary>
	''' Step between scale labels; setMax sets it together with nMaxScale so that nine steps run
	''' from the top label down to 0.
	''' </summary>
	Private nLAdd As Integer '轴增加值

    ''' <summary>
    ''' Number of bar columns drawn; a column past the 31st has no stored value and reads -1.
    ''' </summary>
    Private nColumnNumber As Integer = 10

    ''' <summary>
    ''' Column names in insertion order; column n shows entry n-1, or its number n when there is no
    ''' such entry.
    ''' </summary>
    Private myArrayList As New ArrayList

    '类初始化
    Public Sub New()

		' 此调用是 Windows 窗体设计器所必需的。
		InitializeComponent()

		' 在 InitializeComponent() 调用之后添加任何初始化。

	End Sub

    '窗口加载
    Private Sub UserControl1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Starting values only; Paint calls setMax before drawing, and setMax replaces nMaxScale
		' and nLAdd.
		nMaxScale = 200
		nMax = 0
		nAddV = 20

		' Ten labels span nine gaps over the plot height of Height - 70. This is set at load and
		' again on every Paint, so it follows a later resize.
		nLHeight = (Me.Height - 70) / 9 '轴的间隔高度
		nLF = 20  '上移距离
		nLAdd = 20  '轴增加值
	End Sub

    Public Property getMaxValue() As Integer
        Get
            Return nMax
        End Get
        Set(ByVal Value As Integer)
            nMax = Value
        End Set
    End Property


	''' <summary>
	''' Returns the plot's left x: a 10 px margin, plus the label width counted as one Font.Size per
	''' digit (three digits when the top is 180 or less), plus the 3 px tick. For example, Font.Size
	''' 9 with nMaxScale 450 gives 27 + 13 = 40, the same x at which leftScale's ticks end.
	''' </summary>
	Private Function getWordLen() As Integer
		Dim re As Integer = 0
		If nMaxScale <= 180 Then
			re = 3 * Me.Font.Size + 10 + 3
		Else
			Dim str As String = nMaxScale
			re = str.Length * Me.Font.Size + 10 + 3
		End If
		Return re
	End Function

    ''' <summary>
    ''' 设置左边刻度
    ''' </summary>
    ''' <remarks></remarks>
	Private Function leftScale() As Integer
		Dim re As Integer
		Dim myGraphics As Graphics
		Dim tLeft As Integer = 0
		Dim forCount As Integer = 0

		' Draws ten labels from the top value downward, one every nLHeight pixels, each with a 3
		' px tick that ends at the plot's left edge.
		myGraphics = Me.CreateGraphics()
		Dim lx_Start As Integer = 10
		Dim ly_Start As Integer = 20

		Dim p As New System.Drawing.Pen(Drawing.Color.Blue, 1)  '定义画笔的颜色
		' At 180 or less the labels are fixed at 180 down to 0 in steps of 20; setMax produces
		' exactly 180 in that case.
		If nMaxScale <= 180 Then
			tLeft = 3 * Me.Font.Size
			Dim iV As Integer = 180
			For forCount = 0 To 9
				Dim Lstr As String = iV
				myGraphics.DrawString(Lstr, Me.Font, bsStringColor, lx_Start, nLF + forCount * nLHeight)
				myGraphics.DrawLine(p, lx_Start + tLeft, ly_Start + forCount * nLHeight, lx_Start + tLeft + 3, ly_Start + forCount * nLHeight)
				iV = iV - 20
			Next
			leftScale = lx_Start + tLeft + 3
		Else
			' Label width follows the digit count of the top value; with 450 and a step of 50 the
			' labels read 450, 400 and so on down to 0.
			Dim Lstr As String = nMaxScale
			tLeft = Lstr.Length * Me.Font.Size
			Dim iV As Integer = nMaxScale
			For forCount = 0 To 9
				Lstr = iV
				myGraphics.DrawString(Lstr, Me.Font, bsStringColor, lx_Start, nLF + forCount * nLHeight)
				myGraphics.DrawLine(p, lx_Start + tLeft, ly_Start + forCount * nLHeight, lx_Start + tLeft + 3, ly_Start + forCount * nLHeight)
				iV = iV - nLAdd
			Next
			leftScale = lx_Start + tLeft + 3
		End If
		p.Dispose()
		myGraphics.Dispose()
		' Paint does not use this result and takes the left edge from getWordLen.
		Return re
	End Function

	''' <summary>
	''' Bar colors are read as each bar is drawn, so a change shows at the next Paint.
	''' </summary>
	Public WriteOnly Property setValueColor1() As Color
		Set(ByVal value As Color)
			pValueColor1 = value
		End Set
	End Property

	Public WriteOnly Property setValueColor2() As Drawing.Color
		Set(ByVal value As Color)
			pValueColor2 = value
		End Set
	End Property

	Public WriteOnly Property setValueColor3() As Color
		Set(ByVal value As Color)
			pValueColor3 = value
		End Set
	End Property

	''' <summary>
	''' Setting a value does not repaint; the value is used at the next Paint, both as a bar height
	''' and in setMax's scan for the scale.
	''' </summary>
	Public Property setT1() As Single
		Get
			Return T1
		End Get
		Set(ByVal value As Single)
			T1 = value
		End Set
	End Property

	Public Property setT2() As Single
		Get
			Return T2
		End Get
		Set(ByVal value As Single)
			T2 = value
		End Set
	End Property

	Public Property setT3() As Single
		Get
			Return T3
		End Get
		Set(ByVal value As Single)
			T3 = value
		End Set
	End Property

	Public Property setT4() As Single
		Get
			Return T4
		End Get
		Set(ByVal value As Single)
			T4 = value
		End Set
	End Property

	Public Property setT5() As Single
		Get
			Return T5
		End Get
		Set(ByVal value As Single)
			T5 = value
		End Set
	End Property

	Public Property setT6() As Single
		Get
			Return T6
		End Get
		Set(ByVal value As Single)
			T6 = value
		End Set
	End Property

	Public Property setT7() As Single
		Get
			Return T7
		End Get
		Set(ByVal value As Single)
			T7 = value
		End Set
	End Property

	Public Property setT8() As Single
		Get
			Return T8
		End Get
		Set(ByVal value As Single)
			T8 = value
		End Set
	End Property

	Public Property setT9() As Single
		Get
			Return T9
		End Get
		Set(ByVal value As Single)
			T9 = value
		End Set
	End Property

	Public Property setT10() As Single
		Get
			Return T10
		End Get
		Set(ByVal value As Single)
			T10 = value
		End Set
	End Property

	Public Property setT11() As Single
		Get
			Return T11
		End Get
		Set(ByVal value As Single)
			T11 = value
		End Set
	End Property
	Public Property setT12() As Single
		Get
			Return T12
		End Get
		Set(ByVal value As Single)
			T12 = value
		End Set
	End Property

	Public Property setT13() As Single
		Get
			Return T13
		End Get
		Set(ByVal value As Single)
			T13 = value
		End Set
	End Property

	Public Property setT14() As Single
		Get
			Return T14
		End Get
		Set(ByVal value As Single)
			T14 = value
		End Set
	End Property

	Public Property setT15() As Single
		Get
			Return T15
		End Get
		Set(ByVal value As Single)
			T15 = value
		End Set
	End Property

	Public Property setT16() As Single
		Get
			Return T16
		End Get
		Set(ByVal value As Single)
			T16 = value
		End Set
	End Property

	Public Property setT17() As Single
		Get
			Return T17
		End Get
		Set(ByVal value As Single)
			T17 = value
		End Set
	End Property

	Public Property setT18() As Single
		Get
			Return T18
		End Get
		Set(ByVal value As Single)
			T18 = value
		End Set
	End Property

	Public Property setT19() As Single
		Get
			Return T19
		End Get
		Set(ByVal value As Single)
			T19 = value
		End Set
	End Property

	Public Property setT20() As Single
		Get
			Return T20
		End Get
		Set(ByVal value As Single)
			T20 = value
		End Set
	End Property

	Public Property setT21() As Single
		Get
			Return T21
		End Get
		Set(ByVal value As Single)
			T21 = value
		End Set
	End Property
	Public Property setT22() As Single
		Get
			Return T22
		End Get
		Set(ByVal value As Single)
			T22 = value
		End Set
	End Property

	Public Property setT23() As Single
		Get
			Return T23
		End Get
		Set(ByVal value As Single)
			T23 = value
		End Set
	End Property

	Public Property setT24() As Single
		Get
			Return T24
		End Get
		Set(ByVal value As Single)
			T24 = value
		End Set
	End Property

	Public Property setT25() As Single
		Get
			Return T25
		End Get
		Set(ByVal value As Single)
			T25 = value
		End Set
	End Property

	Public Property setT26() As Single
		Get
			Return T26
		End Get
		Set(ByVal value As Single)
			T26 = value
		End Set
	End Property

	Public Property setT27() As Single
		Get
			Return T27
		End Get
		Set(ByVal value As Single)
			T27 = value
		End Set
	End Property

	Public Property setT28() As Single
		Get
			Return T28
		End Get
		Set(ByVal value As Single)
			T28 = value
		End Set
	End Property

	Public Property setT29() As Single
		Get
			Return T29
		End Get
		Set(ByVal value As Single)
			T29 = value
		End Set
	End Property

	Public Property setT30() As Single
		Get
			Return T30
		End Get
		Set(ByVal value As Single)
			T30 = value
		End Set
	End Property

	Public Property setT31() As Single
		Get
			Return T31
		End Get
		Set(ByVal value As Single)
			T31 = value
		End Set
	End Property

	''' <summary>
	''' Changes the shared brush in place; this brush colors the value text above each bar.
	''' </summary>
	Public WriteOnly Property setWord_Color() As Color
		Set(ByVal value As Color)
			bsWordColor.Color = value
		End Set
	End Property

	''' <summary>
	''' Colors both the left scale labels and the column names under the axis.
	''' </summary>
	Public WriteOnly Property setLeft_Color() As Color
		Set(ByVal value As Color)
			bsStringColor.Color = value
		End Set
	End Property

	''' <summary>
	''' Colors the dotted vertical grid line at each column center.
	''' </summary>
	Public WriteOnly Property setBcakLine_Color() As Color
		Set(ByVal value As Color)
            pBackLineColor.Color = value
		End Set
	End Property

	''' <summary>
	''' Colors the outline of the plot rectangle.
	''' </summary>
	Public WriteOnly Property setpRectangleColor() As Color
		Set(ByVal value As Color)
			pRectangleColor.Color = value
		End Set
	End Property

    ''' <summary>
    ''' Maps a zero-based column index to its stored value; an index outside 0 to 30 returns -1,
    ''' which myDrawValue draws as a negative value at the baseline.
    ''' </summary>
    Private Function getTimeValue(ByVal key As Integer) As Single
        Dim re As Single = -1
        Select Case key
            Case 0
                re = T1
            Case 1
                re = T2
            Case 2
                re = T3
            Case 3
                re = T4
            Case 4
                re = T5
            Case 5
                re = T6
            Case 6
                re = T7
            Case 7
                re = T8
            Case 8
                re = T9
            Case 9
                re = T10
            Case 10
                re = T11
            Case 11
                re = T12
            Case 12
                re = T13
            Case 13
                re = T14
            Case 14
                re = T15
            Case 15
                re = T16
            Case 16
                re = T17
            Case 17
                re = T18
            Case 18
                re = T19
            Case 19
                re = T20
            Case 20
                re = T21
            Case 21
                re = T22
            Case 22
                re = T23
            Case 23
                re = T24
            Case 24
                re = T25
            Case 25
                re = T26
            Case 26
                re = T27
            Case 27
                re = T28
            Case 28
                re = T29
            Case 29
                re = T30
            Case 30
                re = T31
        End Select
        Return re
    End Function

	''' <summary>
	''' Returns the smallest tx for which key is at most 400 doubled tx-1 times: 400 or less gives
	''' 1, up to 800 gives 2, up to 1600 gives 3. For example, 1000 passes 400 and 800 and stops at
	''' 1600 with 3. Above 1,677,721,600 the next doubling leaves Integer range.
	''' </summary>
	Private Function Get2CiFang(ByVal key As Integer) As Integer
		Dim re As Integer = 0
		Dim tx As Integer = 1
		Dim ti As Integer = 400

		While (True)
			If tx > 1 Then
				ti = ti * 2
			End If
			If key <= ti Then
				re = tx
				Exit While
			End If

			tx = tx + 1
		End While
		Return re
	End Function

    '获取所在的坐标Y
	Private Function getValueHeight(ByVal key As Integer, ByVal y1 As Integer, ByVal y2 As Integer) As Integer
		Dim re As Integer = 0
		Dim th As Single
		Dim hh As Integer

		' hh is the plot height in pixels, from the rectangle top y1 down to the baseline y2.
		hh = y2 - y1
		th = hh / 180
		If nMaxScale <= 160 Then
			th = hh - th * key
			re = th + y1
		Else
			' Paint runs setMax first, which leaves nMaxScale at 180 or more, so this branch maps
			' key linearly, with 0 on y2 and nMaxScale on y1. For example, y1 20, y2 250,
			' nMaxScale 180 and key 90 give 230 - 115 + 20 = 135, halfway up.
			th = hh / nMaxScale
			re = hh - key * th + y1
		End If

		Return re
	End Function

	Private Sub myDrawValue(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal key As Integer)
		Dim myGraphics As Graphics
		Dim key1 As Integer
		Dim tV As Single
		Dim tColor As System.Drawing.Pen

		myGraphics = Me.CreateGraphics()
		tV = getTimeValue(key)
		' A pen 20 px wide makes each bar a 20 px wide line centered on the column's x.
		tColor = New Drawing.Pen(pValueColor1, 20)
        ' The Single value is rounded to an Integer when passed, so the bar top is placed for the
        ' nearest whole value while the text shows two decimals.
        key1 = getValueHeight(tV, y1, y2)
		Select Case key Mod 3
			Case 0
                tColor.Color = pValueColor1
			Case 1
                tColor.Color = pValueColor2
			Case 2
                tColor.Color = pValueColor3
		End Select
		' A negative value, including the -1 returned past index 30, gets its text just above the
		' baseline and a line with both ends on the baseline, so the bar has no height.
		If tV < 0 Then
			myGraphics.DrawString(tV.ToString("F2"), Me.Font, bsWordColor, x1, y2 - 10)  '写数字
            myGraphics.DrawLine(tColor, x1, y2, x2, y2)
		Else
            myGraphics.DrawString(tV.ToString("F2"), Me.Font, bsWordColor, x1, key1 - 10)  '写数字
            ' The bar runs from the mapped top key1 down to the baseline y2, with its text 10 px
            ' above the top.
            myGraphics.DrawLine(tColor, x1, key1, x2, y2)
		End If
		tColor.Dispose()
		myGraphics.Dispose()

	End Sub

	''' <summary>
	''' Finds the largest of the 31 values and sets the scale from it. A largest value of 180 or
	''' less gives top 180 with step 20. Anything larger gives a top of 400 doubled until it holds
	''' the value, plus one step, with the step doubled in the same way.
	''' </summary>
	Private Sub setMax()
		' com1 is an Integer, so each value copied into it is rounded; a largest value of 180.4
		' becomes 180 and keeps the 180 scale, while 180.6 becomes 181 and switches to 450.
		Dim com1 As Integer = T1
		If T1 > T2 Then
			com1 = T1
		Else
			com1 = T2
		End If

		If com1 < T3 Then
			com1 = T3
		End If

		If com1 < T4 Then
			com1 = T4
		End If
		If com1 < T5 Then
			com1 = T5
		End If
		If com1 < T6 Then
			com1 = T6
		End If
		If com1 < T7 Then
			com1 = T7
		End If
		If com1 < T8 Then
			com1 = T8
		End If
		If com1 < T9 Then
			com1 = T9
		End If

		If com1 < T10 Then
			com1 = T10
		End If

		If com1 < T11 Then
			com1 = T11
		End If
		If com1 < T12 Then
			com1 = T12
		End If
		If com1 < T13 Then
			com1 = T13
		End If
		If com1 < T14 Then
			com1 = T14
		End If
		If com1 < T15 Then
			com1 = T15
		End If
		If com1 < T16 Then
			com1 = T16
		End If
		If com1 < T17 Then
			com1 = T17
		End If
		If com1 < T18 Then
			com1 = T18
		End If
		If com1 < T19 Then
			com1 = T19
		End If

		If com1 < T20 Then
			com1 = T20
		End If
		If com1 < T21 Then
			com1 = T21
		End If
		If com1 < T22 Then
			com1 = T22
		End If
		If com1 < T23 Then
			com1 = T23
		End If
		If com1 < T24 Then
			com1 = T24
		End If
		If com1 < T25 Then
			com1 = T25
		End If
		If com1 < T26 Then
			com1 = T26
		End If
		If com1 < T27 Then
			com1 = T27
		End If
		If com1 < T28 Then
			com1 = T28
		End If
		If com1 < T29 Then
			com1 = T29
		End If
		If com1 < T30 Then
			com1 = T30
		End If
		If com1 < T31 Then
			com1 = T31
		End If

		' For example, a largest value of 1000 gives tpi 3, so the loop passes 400/50, 800/100 and
		' 1600/200, and the final addition makes the top 1800 with step 200.
		If com1 > 180 Then
			Dim tpi As Integer = Get2CiFang(com1)
			Dim forCount As Integer
			For forCount = 1 To tpi
				If forCount = 1 Then
					nMaxScale = 400
					nLAdd = 50
				Else
					nMaxScale = 2 * nMaxScale
					nLAdd = 2 * nLAdd
				End If
			Next

		Else
			nMaxScale = 160
			nLAdd = 20
		End If

		' Adding one step leaves headroom above the largest value and keeps the top at exactly
		' nine steps, so the labels end at 0: 180 = 9 × 20 and 450 = 9 × 50.
		nMaxScale = nMaxScale + nLAdd
	End Sub

	''' <summary>
	''' Returns the Chinese numeral for 1 to 10, and an empty string for any other n.
	''' </summary>
	Private Function ChangeNumber(ByVal n As Integer) As String
		Dim re As String = ""
		Select Case n
			Case 1
				re = "一"
			Case 2
				re = "二"
			Case 3
				re = "三"
			Case 4
				re = "四"
			Case 5
				re = "五"
			Case 6
				re = "六"
			Case 7
				re = "七"
			Case 8
				re = "八"
			Case 9
				re = "九"
			Case 10
				re = "十"
		End Select
		Return re
	End Function

    ''' <summary>
    ''' In Paint each column takes four equal x steps, and its bar sits on the middle step.
    ''' </summary>
    Public Property setColumnNumber() As Integer
        Get
            Return nColumnNumber
        End Get
        Set(ByVal value As Integer)
            nColumnNumber = value
        End Set
    End Property

    ''' <summary>
    ''' Reading returns the number of stored names as text; assigning appends the trimmed name
    ''' rather than replacing one, and a Nothing value throws on Trim.
    ''' </summary>
    Public Property AddName() As String
        Get
            Return CStr(myArrayList.Count)
        End Get
        Set(ByVal value As String)
            myArrayList.Add(value.Trim())
        End Set
    End Property

    ''' <summary>
    ''' After clearing, the columns show their numbers in place of names.
    ''' </summary>
    Public Sub ClearName()
        myArrayList.Clear()
    End Sub

	Private Sub UserControl1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
		'定义画笔
		Dim t1_Start As Integer = 0   '起始x
		Dim y1_Start As Integer = 0   '起始y
		Dim p As New System.Drawing.Pen(Drawing.Color.Blue, 1)  '定义画笔的颜色 

		' Set on every Paint, so the grid lines stay dotted whatever color setBcakLine_Color
		' applied.
		pBackLineColor.DashStyle = Drawing2D.DashStyle.Dot

		Dim myGraphics As Graphics
		myGraphics = Me.CreateGraphics()
		' Must run before leftScale and myDrawValue, since both read nMaxScale and nLAdd.
		setMax()
		nLHeight = (Me.Height - 70) / 9 '轴的间隔高度
		Call leftScale()
        t1_Start = getWordLen()
		y1_Start = 20
		' The rectangle runs from getWordLen's x to 15 px short of the right edge, and from y 20
		' down to the baseline at Height - 50, the same y as the lowest scale tick.
		myGraphics.DrawRectangle(pRectangleColor, t1_Start, y1_Start, Me.Width - t1_Start - 15, Me.Height - 70)

        Dim tMaxLen As Integer = Me.Width - t1_Start - 15
        ' For example, a plot width of 400 with 10 columns gives 40 steps of 10 px each.
        Dim tXAdd As Single = tMaxLen / (nColumnNumber * 4)

        ' Rk is the zero-based column index used to fetch the value and choose the color; Rj
        ' counts the same column from 1 for the name.
        Dim Ri As Integer = 0
        Dim Rj As Integer = 1
        Dim Rk As Integer = 0
        Dim Ristr As String
        ' Ri runs from 0 to 4 × nColumnNumber inclusive. Each Ri with Ri Mod 4 = 2 (2, 6, 10 and
        ' so on) is a column center and gets a 4 px tick, a grid line, a name and a bar; every
        ' other Ri gets a 2 px tick.
        For Ri = 0 To nColumnNumber * 4
            If Ri Mod 4 = 2 Then
                myGraphics.DrawLine(p, t1_Start + Ri * tXAdd, y1_Start + Me.Height - 70, t1_Start + Ri * tXAdd, y1_Start + Me.Height - 70 + 4)
                myGraphics.DrawLine(pBackLineColor, t1_Start + Ri * tXAdd, y1_Start, t1_Start + Ri * tXAdd, y1_Start + Me.Height - 70)
                ' An index past the end of the name list throws, and the catch shows the column
                ' number instead.
                Try
                    Ristr = myArrayList(Rj - 1)
                Catch ex As Exception
                    Ristr = Rj
                End Try
                ' The name starts one step to the left of the column center.
                myGraphics.DrawString(Ristr, Me.Font, bsStringColor, t1_Start + (Ri - 1) * tXAdd, y1_Start + Me.Height - 70 + 6)
                Rj = Rj + 1
                Call myDrawValue(t1_Start + Ri * tXAdd, y1_Start, t1_Start + Ri * tXAdd, y1_Start + Me.Height - 70, Rk)
                Rk = Rk + 1
            Else
                myGraphics.DrawLine(p, t1_Start + Ri * tXAdd, y1_Start + Me.Height - 70, t1_Start + Ri * tXAdd, y1_Start + Me.Height - 70 + 2)
            End If
        Next

        p.Dispose()
        myGraphics.Dispose()
    End Sub

    Private Sub My_HistogramChart_MM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click

    End Sub
End Class

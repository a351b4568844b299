' Manages a form's floating panels. It gives each panel a thin 3D border, centres it, hides it at
' setup, and lets the user drag it by a handle panel. A drag begins in the shared MouseDown
' handler, which stores the press point inside the handle in mouse_offset. Each MouseMove handler
' then turns the current screen cursor position into a new Location for its paired panel, so the
' press must come before the move for the offset to be current. None of the setup routines makes a
' panel visible. Two helpers convert between millimetres and pixels at a given dpi, and
' DrawNetLine fills Panel4 with hidden red guide lines that it also stores in NetLineArrayList.
Partial Public Class XXWH_PJDYKSJSZ
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Panel32 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox37 As System.Windows.Forms.PictureBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Panel33 As System.Windows.Forms.Panel
    Friend WithEvents Panel34 As System.Windows.Forms.Panel
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents HL1 As System.Windows.Forms.Label
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown6 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Press point in the pressed handle's own client coordinates. One field serves all eight
    ''' handles, so it always holds the most recent press on any of them, and every MouseMove
    ''' handler reads it.
    ''' </summary>
    Private mouse_offset As Point

    Private Sub Panel32_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel32.MouseMove
        ' Dragging runs only while the left or right button is held. The button is compared by
        ' equality, so holding both buttons at once matches neither case and the panel does not
        ' move.
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            Dim MyPoint As System.Drawing.Point = MousePosition
            ' The cursor's screen position is shifted back by the press offset, the fixed 11 and
            ' 33, Panel2's width and Panel5's height. For example, cursor (500,400), offset
            ' (10,5), Panel2.Width 150 and Panel5.Height 60 give X = 500-(10+11+150) = 329 and Y =
            ' 400-(5+33+60) = 302.
            MyPoint.Offset(-(mouse_offset.X + 11 + Panel2.Width), -(mouse_offset.Y + 33 + Panel5.Height))
            Panel30.Location = MyPoint
            ' Refresh repaints at once rather than waiting for a later paint message, so the panel
            ' keeps up with the cursor during the drag.
            Panel30.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Same drag rule and offset arithmetic as the Panel32 handler; here Panel9 is the handle and
    ''' Panel7 is the panel moved.
    ''' </summary>
    Private Sub Panel9_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel9.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            Dim MyPoint As System.Drawing.Point = MousePosition
            MyPoint.Offset(-(mouse_offset.X + 11 + Panel2.Width), -(mouse_offset.Y + 33 + Panel5.Height))
            Panel7.Location = MyPoint
            Panel7.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Same drag logic: Panel12 is the handle and Panel10 moves.
    ''' </summary>
    Private Sub Panel12_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel12.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            Dim MyPoint As System.Drawing.Point = MousePosition
            MyPoint.Offset(-(mouse_offset.X + 11 + Panel2.Width), -(mouse_offset.Y + 33 + Panel5.Height))
            Panel10.Location = MyPoint
            Panel10.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Same drag logic: Panel15 is the handle and Panel13 moves.
    ''' </summary>
    Private Sub Panel15_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel15.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            Dim MyPoint As System.Drawing.Point = MousePosition
            MyPoint.Offset(-(mouse_offset.X + 11 + Panel2.Width), -(mouse_offset.Y + 33 + Panel5.Height))
            Panel13.Location = MyPoint
            Panel13.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Same drag logic: Panel18 is the handle and Panel16 moves.
    ''' </summary>
    Private Sub Panel18_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel18.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            Dim MyPoint As System.Drawing.Point = MousePosition
            MyPoint.Offset(-(mouse_offset.X + 11 + Panel2.Width), -(mouse_offset.Y + 33 + Panel5.Height))
            Panel16.Location = MyPoint
            Panel16.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Same drag logic: Panel21 is the handle and Panel19 moves.
    ''' </summary>
    Private Sub Panel21_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel21.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            Dim MyPoint As System.Drawing.Point = MousePosition
            MyPoint.Offset(-(mouse_offset.X + 11 + Panel2.Width), -(mouse_offset.Y + 33 + Panel5.Height))
            Panel19.Location = MyPoint
            Panel19.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Same drag logic: Panel24 is the handle and Panel22 moves.
    ''' </summary>
    Private Sub Panel24_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel24.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            Dim MyPoint As System.Drawing.Point = MousePosition
            MyPoint.Offset(-(mouse_offset.X + 11 + Panel2.Width), -(mouse_offset.Y + 33 + Panel5.Height))
            Panel22.Location = MyPoint
            Panel22.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Same drag logic: Panel29 is the handle and Panel27 moves.
    ''' </summary>
    Private Sub Panel29_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel29.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            Dim MyPoint As System.Drawing.Point = MousePosition
            MyPoint.Offset(-(mouse_offset.X + 11 + Panel2.Width), -(mouse_offset.Y + 33 + Panel5.Height))
            Panel27.Location = MyPoint
            Panel27.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Despite its name, this handler serves all eight handle panels. It must fire before their
    ''' MouseMove handlers use mouse_offset. e.X and e.Y are relative to whichever handle was
    ''' pressed.
    ''' </summary>
    Private Sub Panel18_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel9.MouseDown, Panel12.MouseDown, Panel15.MouseDown, Panel18.MouseDown, Panel21.MouseDown, Panel24.MouseDown, Panel29.MouseDown, Panel32.MouseDown
        mouse_offset = New Point(e.X, e.Y)
    End Sub
    '客户监视信息初始化
    Private Sub CustomerMonitor_Inifo()
        ' These four locals shadow any member of the same name, so the HL1 field is left
        ' untouched. Together they draw a 2-pixel Fixed3D frame along Panel30's left, right, top
        ' and bottom edges.
        Dim HL1 As New Label
        Dim HL2 As New Label
        Dim VL1 As New Label
        Dim VL2 As New Label
        With HL1
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Panel30.Height
        End With
        With HL2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            ' The right edge strip starts 2 pixels in from the panel's width, so a 400-pixel-wide
            ' panel puts it at Left 398.
            .Left = Panel30.Width - 2
            .Height = Panel30.Height
        End With

        With VL1
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = Panel30.Width
            .Height = 2
        End With

        With VL2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            ' The bottom strip sits 2 pixels above the panel's height; a 250-pixel-high panel puts
            ' it at Top 248.
            .Top = Panel30.Height - 2
            .Left = 0
            .Width = Panel30.Width
            .Height = 2
        End With

        With Panel30
            ' Centres the panel against the form's size. CInt rounds halves to even, so
            ' (600-301)/2 = 149.5 becomes 150 and (600-299)/2 = 150.5 also becomes 150.
            .Top = CInt((Me.Height - Panel30.Height) / 2)
            .Left = CInt((Me.Width - Panel30.Width) / 2)
            ' Each call adds four new labels, so a second call stacks a second frame on top of the
            ' first.
            .Controls.Add(HL1)
            .Controls.Add(HL2)
            .Controls.Add(VL1)
            .Controls.Add(VL2)
            ' The panel ends hidden; something else must set Visible to show it.
            .Visible = False
        End With
    End Sub
    ''' <summary>
    ''' Same frame, centre and hide steps as the Panel30 routine, applied to Panel10.
    ''' </summary>
    Private Sub AddNewSelectForm_Inifo()
        Dim HL1 As New Label
        Dim HL2 As New Label
        Dim VL1 As New Label
        Dim VL2 As New Label
        With HL1
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Panel10.Height
        End With
        With HL2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = Panel10.Width - 2
            .Height = Panel10.Height
        End With

        With VL1
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = Panel10.Width
            .Height = 2
        End With

        With VL2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = Panel10.Height - 2
            .Left = 0
            .Width = Panel10.Width
            .Height = 2
        End With

        With Panel10
            .Top = CInt((Me.Height - Panel10.Height) / 2)
            .Left = CInt((Me.Width - Panel10.Width) / 2)
            .Controls.Add(HL1)
            .Controls.Add(HL2)
            .Controls.Add(VL1)
            .Controls.Add(VL2)
            .Visible = False
        End With
    End Sub
    ''' <summary>
    ''' Same frame, centre and hide steps, applied to Panel7.
    ''' </summary>
    Private Sub AddNewShowForm_Inifo()
        Dim HL1 As New Label
        Dim HL2 As New Label
        Dim VL1 As New Label
        Dim VL2 As New Label
        With HL1
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Panel7.Height
        End With
        With HL2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = Panel7.Width - 2
            .Height = Panel7.Height
        End With

        With VL1
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = Panel7.Width
            .Height = 2
        End With

        With VL2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = Panel7.Height - 2
            .Left = 0
            .Width = Panel7.Width
            .Height = 2
        End With

        With Panel7
            .Top = CInt((Me.Height - Panel7.Height) / 2)
            .Left = CInt((Me.Width - Panel7.Width) / 2)
            .Controls.Add(HL1)
            .Controls.Add(HL2)
            .Controls.Add(VL1)
            .Controls.Add(VL2)
            .Visible = False
        End With
    End Sub
    ''' <summary>
    ''' Same frame, centre and hide steps, applied to Panel19.
    ''' </summary>
    Private Sub CreateTemplate_Inifo()
        Dim HL1 As New Label
        Dim HL2 As New Label
        Dim VL1 As New Label
        Dim VL2 As New Label
        With HL1
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Panel19.Height
        End With
        With HL2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = Panel19.Width - 2
            .Height = Panel19.Height
        End With

        With VL1
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = Panel19.Width
            .Height = 2
        End With

        With VL2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = Panel19.Height - 2
            .Left = 0
            .Width = Panel19.Width
            .Height = 2
        End With

        With Panel19
            .Top = CInt((Me.Height - Panel19.Height) / 2)
            .Left = CInt((Me.Width - Panel19.Width) / 2)
            .Controls.Add(HL1)
            .Controls.Add(HL2)
            .Controls.Add(VL1)
            .Controls.Add(VL2)
            .Visible = False
        End With
    End Sub
    ''' <summary>
    ''' Same frame, centre and hide steps, applied to Panel22.
    ''' </summary>
    Private Sub TemplateForm_Inifo()
        Dim HL1 As New Label
        Dim HL2 As New Label
        Dim VL1 As New Label
        Dim VL2 As New Label
        With HL1
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Panel22.Height
        End With
        With HL2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = Panel22.Width - 2
            .Height = Panel22.Height
        End With

        With VL1
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = Panel22.Width
            .Height = 2
        End With

        With VL2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = Panel22.Height - 2
            .Left = 0
            .Width = Panel22.Width
            .Height = 2
        End With

        With Panel22
            .Top = CInt((Me.Height - Panel22.Height) / 2)
            .Left = CInt((Me.Width - Panel22.Width) / 2)
            .Controls.Add(HL1)
            .Controls.Add(HL2)
            .Controls.Add(VL1)
            .Controls.Add(VL2)
            .Visible = False
        End With
    End Sub
    ''' <summary>
    ''' Frames and hides Panel25 the same way, but does not centre it.
    ''' </summary>
    Private Sub TemplateDeleteForm_Inifo()
        Dim HL1 As New Label
        Dim HL2 As New Label
        Dim VL1 As New Label
        Dim VL2 As New Label
        With HL1
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Panel25.Height
        End With
        With HL2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = Panel25.Width - 2
            .Height = Panel25.Height
        End With

        With VL1
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = Panel25.Width
            .Height = 2
        End With

        With VL2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = Panel25.Height - 2
            .Left = 0
            .Width = Panel25.Width
            .Height = 2
        End With

        ' Top and Left are not set here, so Panel25 keeps whatever position it already has.
        With Panel25
            .Controls.Add(HL1)
            .Controls.Add(HL2)
            .Controls.Add(VL1)
            .Controls.Add(VL2)
            .Visible = False
        End With
    End Sub
    ''' <summary>
    ''' Frames and hides Panel27 the same way as the other routines.
    ''' </summary>
    Private Sub MoneyBoxForm_Inifo()
        Dim HL1 As New Label
        Dim HL2 As New Label
        Dim VL1 As New Label
        Dim VL2 As New Label
        With HL1
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Panel27.Height
        End With
        With HL2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = Panel27.Width - 2
            .Height = Panel27.Height
        End With

        With VL1
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = Panel27.Width
            .Height = 2
        End With

        With VL2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = Panel27.Height - 2
            .Left = 0
            .Width = Panel27.Width
            .Height = 2
        End With

        With Panel27
            ' Centres Panel27 within Panel3's size rather than the form's, so the result is only
            ' centred if Panel27 sits inside Panel3. For example, Panel3 800×500 and Panel27
            ' 300×200 give Top 150 and Left 250.
            .Top = CInt((Panel3.Height - Panel27.Height) / 2)
            .Left = CInt((Panel3.Width - Panel27.Width) / 2)
            .Controls.Add(HL1)
            .Controls.Add(HL2)
            .Controls.Add(VL1)
            .Controls.Add(VL2)
            .Visible = False
        End With
    End Sub
    '把物理尺寸转换为像素尺寸
    Private Function PhysicalToPixels(ByVal physicalSize As Single, ByVal dpi As Single) As Single
        ' Converts millimetres to pixels using 25.4 mm per inch: 80 mm at 96 dpi gives 80/25.4*96
        ' ≈ 302.36. A dpi of 0 returns 0.
        Return CSng(physicalSize / 25.4 * dpi)
    End Function
    '把像素尺寸转换为物理尺寸
    Private Function PixelsToPhysical(ByVal PixelsSize As Single, ByVal dpi As Single) As Single
        ' Reverses the conversion above: 302.36 pixels at 96 dpi gives about 80 mm. This is
        ' floating-point arithmetic, so a dpi of 0 produces infinity or NaN instead of throwing.
        Return CSng(PixelsSize / dpi * 25.4)
    End Function
    ''' <summary>
    ''' Builds hidden 1-pixel red horizontal lines across Panel4 and appends each one to
    ''' NetLineArrayList, so other code can show them by index.
    ''' </summary>
    Private Sub DrawNetLine()
        Dim MyNewNetLine As Label
        Dim L_int As Integer = 0
        Dim L_Count As Integer
        Dim L_Top As Integer = 20

        ' The count uses a 15-pixel divisor while the lines are spaced 20 pixels apart. A
        ' 300-pixel-high Panel4 gets 20 lines with tops from 20 to 400, so the later ones lie past
        ' the panel's height. CInt rounds halves to even.
        L_Count = CInt(Panel4.Height / 15)
        For L_int = 0 To L_Count - 1
            MyNewNetLine = New Label
            With MyNewNetLine
                ' Names run L0, L1, … in creation order, matching each line's position in
                ' NetLineArrayList. Calling the routine again adds a second set with the same
                ' names and appends them to the list.
                .Name = "L" & L_int
                .Top = L_Top
                .Left = 0
                .Width = Panel4.Width
                .Height = 1
                .BackColor = Color.Red
                .BorderStyle = BorderStyle.None
                ' The lines start hidden; they are added to Panel4 and the list without being
                ' shown.
                .Visible = False
            End With
            Panel4.Controls.Add(MyNewNetLine)
            NetLineArrayList.Add(MyNewNetLine)
            ' Each line sits 20 pixels below the previous one, starting at Top 20.
            L_Top = L_Top + 20
        Next L_int
    End Sub
    '小票打印设置初始化
    Private Sub XiaoPiaoPrinter_Set()
        ' Same frame, centre and hide steps as the other setup routines, applied to Panel13.
        Dim HL1 As New Label
        Dim HL2 As New Label
        Dim VL1 As New Label
        Dim VL2 As New Label
        With HL1
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Panel13.Height
        End With
        With HL2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = Panel13.Width - 2
            .Height = Panel13.Height
        End With

        With VL1
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = 0
            .Left = 0
            .Width = Panel13.Width
            .Height = 2
        End With

        With VL2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
            .Top = Panel13.Height - 2
            .Left = 0
            .Width = Panel13.Width
            .Height = 2
        End With

        With Panel13
            ' Centres against the form's size with the same CInt round-half-to-even behaviour
            ' shown for Panel30.
            .Top = CInt((Me.Height - Panel13.Height) / 2)
            .Left = CInt((Me.Width - Panel13.Width) / 2)
            .Controls.Add(HL1)
            .Controls.Add(HL2)
            .Controls.Add(VL1)
            .Controls.Add(VL2)
            .Visible = False
        End With
    End Sub
End Class

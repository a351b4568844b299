' Lays out and drives a rounded, draggable MDI child form with a column of five navigation buttons
' on the left and one content panel per button on the right. Each button click stores its name in
' NowButton, clears the highlight and flag of the other buttons through RecoverOther, and lets
' SetOtherShowStat show only the panel paired with NowButton. Buttons 1 to 4 then set up their
' grid columns once, guarded by a one-shot Boolean, and reload rows from a database table through
' FIni_DB_Select on every click. Hover handlers share the nFlg1 to nFlg5 flags with
' CheckButtonStat, so a highlight is dropped on mouse leave only when another button is also lit
' and the button is not the current one.
Imports System.Drawing.Drawing2D
Imports MiviTor.Module_Ini
Imports MySuperDataView.MySuperDataView
Imports System.Management
Partial Public Class XXWH_LYCXXSD
    Inherits System.Windows.Forms.Form

    Private Sub LYCXXSD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clips the form to a rounded path built from the client area with a corner argument of
        ' 20, so anything outside the curve is neither drawn nor hit-tested.
        Dim gp As GraphicsPath = GetRoundedRectPath(Me.ClientRectangle, 20)
        Me.Region = New Region(gp)

        Dim i As Single
        ' The form becomes an MDI child of Main before sizing, so Top and Left below are measured
        ' inside Main's client area. Centring uses Main.Panel1: a 1016 by 602 panel gives Left =
        ' (1016 - 616) / 2 = 200 and Top = (602 - 402) / 2 = 100.
        Me.MdiParent = Main
        '定义窗体大小
        With Me
            .Width = 616
            .Height = 402
            .Top = (Main.Panel1.Height - Me.Height) / 2
            .Left = (Main.Panel1.Width - Me.Width) / 2
        End With

        ' Panel2 sits to the right of Panel1 and fills the remaining width less 18 pixels. These
        ' values read Panel1's Left and Height as they are before Panel1 is moved and resized
        ' further down, so reordering these blocks changes Panel2 and the panels copied from it.
        With Panel2
            .Top = Panel1.Top
            .Left = Panel1.Width + Panel1.Left
            .Width = Me.Width - Panel1.Width - 18
            .Height = Panel1.Height
        End With

        ' Panels 3 to 6 are stacked exactly over Panel2 with its size and start hidden.
        ' SetOtherShowStat later leaves at most one of Panel2 to Panel6 visible.
        With Panel3
            .Top = Panel2.Top
            .Left = Panel2.Left
            .Height = Panel2.Height
            .Width = Panel2.Width
            .Visible = False
        End With

        With Panel4
            .Top = Panel2.Top
            .Left = Panel2.Left
            .Height = Panel2.Height
            .Width = Panel2.Width
            .Visible = False
        End With

        With Panel5
            .Top = Panel2.Top
            .Left = Panel2.Left
            .Height = Panel2.Height
            .Width = Panel2.Width
            .Visible = False
        End With

        With Panel6
            .Top = Panel2.Top
            .Left = Panel2.Left
            .Height = Panel2.Height
            .Width = Panel2.Width
            .Visible = False
        End With

        ' Panel1's height becomes the form height minus 42, e.g. 402 - 33 - 9 = 360.
        With Panel1
            .Left = 9
            .Height = Me.Height - 33 - 9
        End With

        ' Button7 spans the top of Panel1 at Label2's height, and the five navigation buttons
        ' share the height that is left.
        With Button7
            .Top = 0
            .Left = 0
            .Width = Panel1.Width
            .Height = Label2.Height
        End With

        ' Each of the five buttons gets an equal share of the height below Button7. With Panel1 at
        ' 360 and Label2 at 30, i = (360 - 30) / 5 = 66. i is a Single, so a fractional share is
        ' rounded when it is assigned to the Integer Height.
        i = (Panel1.Height - Button7.Height) / 5

        ' Each button's Top is the bottom of the one before it, so the buttons stack without gaps
        ' in the order Button5, Button4, Button1, Button2, Button3.
        With Button5
            .Top = Button7.Top + Button7.Height
            .Left = 0
            .Width = Panel1.Width
            .Height = i
        End With

        With Button4
            .Top = Button5.Top + Button5.Height
            .Left = 0
            .Width = Panel1.Width
            .Height = i
        End With

        With Button1
            .Top = Button4.Top + Button4.Height
            .Left = 0
            .Width = Panel1.Width
            .Height = i
        End With

        With Button2
            .Top = Button1.Top + Button1.Height
            .Left = 0
            .Width = Panel1.Width
            .Height = i
        End With

        With Button3
            .Top = Button2.Top + Button2.Height
            .Left = 0
            .Width = Panel1.Width
            .Height = i
        End With

        ' Defines four read-only text columns for MySuperDataView1 before GoodsTypeList_Ini runs.
        ' SetHead gives column 0 a width argument of 40 and the other columns 0, and row 0 is also
        ' locked.
        With MySuperDataView1
            .setTextBoxColumn("序号", "序号")
            .setTextBoxColumn("类名", "类名")
            .setTextBoxColumn("所属类别", "所属类别")
            .setTextBoxColumn("尺码组", "尺码组")
            .SetHead(0, 40)
            .SetHead(1, 0)
            .SetHead(2, 0)
            .SetHead(3, 0)
            .setRowReadOnly(0) = True
            .setColumnsReadOnly(0) = True
            .setColumnsReadOnly(1) = True
            .setColumnsReadOnly(2) = True
            .setColumnsReadOnly(3) = True

        End With


        GoodsTypeList_Ini()

        ' Labels 23 to 26 are 2-pixel strips along the left, right, top and bottom edges of
        ' Panel7, which frame it. Labels 40, 41, 43 and 44 do the same for Panel8.
        With Label23
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Panel7.Height
        End With

        With Label24
            .Top = 0
            .Left = Panel7.Width - 2
            .Width = 2
            .Height = Panel7.Height
        End With

        With Label25
            .Top = 0
            .Left = 0
            .Width = Panel7.Width
            .Height = 2
        End With

        With Label26
            .Top = Panel7.Height - 2
            .Left = 0
            .Width = Panel7.Width
            .Height = 2
        End With

        With Label40
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Panel8.Height
        End With

        With Label41
            .Top = 0
            .Left = Panel8.Width - 2
            .Width = 2
            .Height = Panel8.Height
        End With

        With Label43
            .Top = 0
            .Left = 0
            .Width = Panel8.Width
            .Height = 2
        End With

        With Label44
            .Top = Panel8.Height - 2
            .Left = 0
            .Width = Panel8.Width
            .Height = 2
        End With

        ' Panel7 and Panel8 are centred against Panel2's size. For example, a 300-wide panel in a
        ' 560-wide Panel2 gets Left = 130. Both panels start hidden.
        With Panel7
            .Top = (Panel2.Height - Panel7.Height) / 2
            .Left = (Panel2.Width - Panel7.Width) / 2
        End With

        With Panel8
            .Top = (Panel2.Height - Panel8.Height) / 2
            .Left = (Panel2.Width - Panel8.Width) / 2
        End With

        Panel7.Visible = False
        ' DropDownList lets the user pick only listed items and blocks typed text in these four
        ' combo boxes.
        ComboBox2.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox3.DropDownStyle = ComboBoxStyle.DropDownList

        Panel8.Visible = False
        ComboBox4.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox5.DropDownStyle = ComboBoxStyle.DropDownList

        ' Runs only after all layout and grid setup is finished, passing nClick to OnClick_Case.
        Call OnClick_Case(nClick)

    End Sub

    ''' <summary>
    ''' Drags the form while the left or right button is held. The screen cursor position is
    ''' converted to the parent's client coordinates, because an MDI child's Location is relative to
    ''' that area. It is then shifted back by mouse_offset so the grab point stays under the cursor.
    ''' </summary>
    Private Sub LYCXXSD_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            Dim p As Point = Me.Parent.PointToClient(MousePosition)
            p.Offset(-mouse_offset.X, -mouse_offset.Y)
            ' sender is typed Object, so findform and location are bound late at run time, which
            ' compiles only with Option Strict Off.
            sender.findform.location = p
            Me.Refresh()
        End If
    End Sub

    Private Sub LYCXXSD_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim p As Graphics = e.Graphics
        Using pen As New Pen(Color.Gray)
            ' The gray border is drawn around the client area. DrawRectangle covers Width + 1 pixels,
            ' so the reductions keep the right and bottom lines inside the form.
            p.DrawRectangle(pen, 0, 0, Me.ClientSize.Width - 2, Me.ClientSize.Height - 1)
        End Using
    End Sub

    ''' <summary>
    ''' Minimizes the form. The MouseDown, MouseLeave and MouseMove handlers below swap
    ''' PictureBox1's image through FIni_SetBackImage for the pressed, normal and hover states.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        Call FIni_SetBackImage(PictureBox1, "./img/child_min3.gif")
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        Call FIni_SetBackImage(PictureBox1, "./img/child_min.gif")
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        Call FIni_SetBackImage(PictureBox1, "./img/child_min2.gif")
    End Sub

    ''' <summary>
    ''' Close runs before Dispose, so the form's closing events fire while the form is still intact.
    ''' FIni_MiniFormClear is called last.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Me.Close()
        Me.Dispose()
        Call FIni_MiniFormClear()
    End Sub

    ''' <summary>
    ''' The close control swaps its image through the same pressed, normal and hover handlers as
    ''' PictureBox1.
    ''' </summary>
    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        Call FIni_SetBackImage(PictureBox2, "./img/child_Close3.gif")
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        Call FIni_SetBackImage(PictureBox2, "./img/child_Close2.gif")
    End Sub

    Private Sub PictureBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove
        Call FIni_SetBackImage(PictureBox2, "./img/child_close.gif")
    End Sub

    ''' <summary>
    ''' Removes a button's highlight and clears its flag. Because flg is ByRef, the nFlg variable
    ''' passed in is the one that gets written. A button is left alone when it is the named one or
    ''' is NowButton. StrComp has no compare argument here, so it follows the Option Compare
    ''' setting, while the other checks in this form pass vbTextCompare for a case-insensitive
    ''' match.
    ''' </summary>
    Private Sub RecoverButton(ByRef Button As Button, ByRef flg As Boolean, ByVal name As String)
        If StrComp(Button.Name, name) <> 0 And StrComp(Button.Name, NowButton) <> 0 Then
            Button.BackgroundImage = Nothing
            flg = False
        End If
    End Sub

    ''' <summary>
    ''' Applies RecoverButton to all five navigation buttons. For example, after a click on Button2,
    ''' both name and NowButton are Button2, so Buttons 1, 3, 4 and 5 lose their image and their
    ''' nFlg flags become False.
    ''' </summary>
    Private Sub RecoverOther(ByVal name As String)
        Call RecoverButton(Button1, nFlg1, name)
        Call RecoverButton(Button2, nFlg2, name)
        Call RecoverButton(Button3, nFlg3, name)
        Call RecoverButton(Button4, nFlg4, name)
        Call RecoverButton(Button5, nFlg5, name)
    End Sub

    ''' <summary>
    ''' Returns True when any navigation button other than the named one has its nFlg flag set,
    ''' matching the name without regard to case. With only nFlg3 True, CheckButtonStat("Button3")
    ''' is False and CheckButtonStat("Button1") is True.
    ''' </summary>
    Private Function CheckButtonStat(ByVal name As String) As Boolean
        CheckButtonStat = False
        If StrComp(Button1.Name, name, vbTextCompare) <> 0 Then
            If nFlg1 Then
                CheckButtonStat = True
            End If
        End If

        If StrComp(Button2.Name, name, vbTextCompare) <> 0 Then
            If nFlg2 Then
                CheckButtonStat = True
            End If
        End If

        If StrComp(Button3.Name, name, vbTextCompare) <> 0 Then
            If nFlg3 Then
                CheckButtonStat = True
            End If
        End If

        If StrComp(Button4.Name, name, vbTextCompare) <> 0 Then
            If nFlg4 Then
                CheckButtonStat = True
            End If
        End If

        If StrComp(Button5.Name, name, vbTextCompare) <> 0 Then
            If nFlg5 Then
                CheckButtonStat = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Shows the panel only when the given button name equals NowButton, ignoring case, and hides
    ''' it otherwise.
    ''' </summary>
    Private Sub SetPanelShow(ByVal name As String, ByRef panel As Panel)
        If StrComp(name, NowButton, vbTextCompare) <> 0 Then
            panel.Visible = False
        Else
            panel.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Pairs each button with its panel: Button1 with Panel5, Button2 with Panel4, Button3 with
    ''' Panel6, Button4 with Panel3 and Button5 with Panel2. Every pair is tested against the single
    ''' NowButton value, so at most one of these panels stays visible. If NowButton matches none of
    ''' the five names, all five are hidden.
    ''' </summary>
    Private Sub SetOtherShowStat()
        Call SetPanelShow(Button1.Name, Panel5)
        Call SetPanelShow(Button2.Name, Panel4)
        Call SetPanelShow(Button3.Name, Panel6)
        Call SetPanelShow(Button4.Name, Panel3)
        Call SetPanelShow(Button5.Name, Panel2)
    End Sub

    ''' <summary>
    ''' Loads SizeGroup rows ordered by ID into MySuperDataView3, with a row number in column 0 and
    ''' Name and Content in columns 1 and 2. The grid is cleared first, so each call replaces the
    ''' old rows. An empty result shows one error message and an exception shows another. The
    ''' DataSet is cleared and disposed only when no exception occurs.
    ''' </summary>
    Private Sub SizeCode_Ini()
        Dim ds As DataSet
        Dim strTable As String
        Dim strsql As String
        Dim i As Integer
        Dim TextBoxString_SizeIID As String

        strsql = "select Name, Content from SizeGroup  order by ID"
        strTable = "SYXX"

        Try
            ds = FIni_DB_Select(strsql, strTable)
            If ds.Tables(strTable).Rows.Count > 0 Then
                With MySuperDataView3
                    Call .ClearMydataview()
                    For i = 0 To ds.Tables(strTable).Rows.Count() - 1
                        ' Grid row i shows i + 1, so the first row always reads 1 whatever the
                        ' table's IDs are.
                        TextBoxString_SizeIID = CType(i + 1, String)
                        .addNewRow = 3
                        .setUnitValue_TextBox(0, i) = TextBoxString_SizeIID
                        ' CStr raises an InvalidCastException for a DBNull field, and that lands
                        ' in the Catch branch with the restart message.
                        .setUnitValue_TextBox(1, i) = CStr(ds.Tables(strTable).Rows(i)(0))
                        .setUnitValue_TextBox(2, i) = CStr(ds.Tables(strTable).Rows(i)(1))
                    Next
                    Call .updateHead()
                End With
            Else
                Call myMsgBoxError(nTop, nLeft, "系统错误，请恢复系统重新操作或联系我们的客服帮您解决！")
            End If
            Call ds.Clear()
            Call ds.Dispose()
        Catch ex As Exception
            Call myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    ''' <summary>
    ''' Selects Button1: highlights it, makes it NowButton, un-highlights the others and shows
    ''' Panel5. The column setup runs while bChiMaFlg is True and then sets it False, so later
    ''' clicks skip it. Every click reloads the size rows.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Image.FromFile resolves this relative path against the process's current directory.
        Button1.BackgroundImage = Image.FromFile("./img/JHHBC3.GIF")
        Button1.BackgroundImageLayout = ImageLayout.Stretch
        nFlg1 = True
        NowButton = Button1.Name
        Call RecoverOther(Button1.Name)
        Call SetOtherShowStat()

        If bChiMaFlg Then
            With MySuperDataView3
                .Left = 0
                .Width = Panel2.Width
                Call .setTextBoxColumn("序号", "序号")
                Call .setTextBoxColumn("尺码名称", "尺码名称")
                Call .setTextBoxColumn("条码标识符", "条码标识符")
                Call .SetHead(0, 60)
                Call .SetHead(1, 100)
                Call .SetHead(2, 0)

                .setRowReadOnly(0) = True
                .setColumnsReadOnly(0) = True
                .setColumnsReadOnly(1) = True
                .setColumnsReadOnly(2) = True

            End With
            bChiMaFlg = False
        End If
        Call SizeCode_Ini()
    End Sub

    ''' <summary>
    ''' Fills MySuperDataView4 from the unit table with a row number and UnitName. The query has no
    ''' ORDER BY, so rows appear in the order the database returns them. Empty and failing loads
    ''' show the same two messages as SizeCode_Ini.
    ''' </summary>
    Private Sub DanWei_InI()
        Dim ds As DataSet
        Dim strTable As String
        Dim strsql As String
        Dim i As Integer
        Dim danweiID As String

        strsql = "select UnitName from unit "
        strTable = "SYXX"

        Try
            ds = FIni_DB_Select(strsql, strTable)
            If ds.Tables(strTable).Rows.Count > 0 Then
                With MySuperDataView4
                    Call .ClearMydataview()
                    For i = 0 To ds.Tables(strTable).Rows.Count() - 1
                        danweiID = CType(i + 1, String)
                        .addNewRow = 2
                        .setUnitValue_TextBox(0, i) = danweiID
                        .setUnitValue_TextBox(1, i) = CStr(ds.Tables(strTable).Rows(i)(0))
                    Next
                    Call .updateHead()
                End With
            Else
                Call myMsgBoxError(nTop, nLeft, "系统错误，请恢复系统重新操作或联系我们的客服帮您解决！")
            End If
            Call ds.Clear()
            Call ds.Dispose()
        Catch ex As Exception
            Call myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    ''' <summary>
    ''' Selects Button2 and shows Panel4. After the one-time column setup, it enables Button23,
    ''' Button12 and Button11, disables Button26, Button27 and TextBox1, and then reloads the units.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Button2.BackgroundImage = Image.FromFile("./img/JHHBC3.GIF")
        Button2.BackgroundImageLayout = ImageLayout.Stretch
        nFlg2 = True

        NowButton = Button2.Name
        Call RecoverOther(Button2.Name)
        Call SetOtherShowStat()

        If bKSZLFlg Then
            With MySuperDataView4
                .Left = 0
                .Width = Panel4.Width
                Call .setTextBoxColumn("序号", "序号")
                Call .setTextBoxColumn("单位名称", "单位名称")
                Call .SetHead(0, 60)
                Call .SetHead(1, 0)

                .setRowReadOnly(0) = True
                .setColumnsReadOnly(0) = True
                .setColumnsReadOnly(1) = True

            End With
            bKSZLFlg = False
        End If
        Button23.Enabled = True
        Button12.Enabled = True
        Button26.Enabled = False
        Button27.Enabled = False
        Button11.Enabled = True
        TextBox1.Enabled = False


        Call DanWei_InI()


    End Sub

    ''' <summary>
    ''' Fills MySuperDataView5 from Supplier and writes an empty string for any of Name, Tel,
    ''' Linkman or Address that is DBNull. ClearMydataview sits inside the row-count test, so an
    ''' empty result leaves the previous rows in place and shows no message.
    ''' </summary>
    Private Sub JinhuoSang_Ini()
        Dim ds As DataSet
        Dim strTable As String
        Dim strsql As String
        Dim i As Integer
        Dim str As String

        strsql = "select Name, Tel, Linkman, Address from Supplier "
        strTable = "SYXX"

        Try
            ds = FIni_DB_Select(strsql, strTable)
            If ds.Tables(strTable).Rows.Count > 0 Then
                With MySuperDataView5
                    Call .ClearMydataview()
                    For i = 0 To ds.Tables(strTable).Rows.Count() - 1
                        str = CType(i + 1, String)
                        .addNewRow = 4
                        .setUnitValue_TextBox(0, i) = str
                        If IsDBNull(ds.Tables(strTable).Rows(i)(0)) Then
                            .setUnitValue_TextBox(1, i) = ""
                        Else
                            .setUnitValue_TextBox(1, i) = CStr(ds.Tables(strTable).Rows(i)(0))
                        End If

                        If IsDBNull(ds.Tables(strTable).Rows(i)(1)) Then
                            .setUnitValue_TextBox(2, i) = ""
                        Else
                            .setUnitValue_TextBox(2, i) = CStr(ds.Tables(strTable).Rows(i)(1))
                        End If

                        If IsDBNull(ds.Tables(strTable).Rows(i)(2)) Then
                            .setUnitValue_TextBox(3, i) = ""
                        Else
                            .setUnitValue_TextBox(3, i) = CStr(ds.Tables(strTable).Rows(i)(2))
                        End If

                        If IsDBNull(ds.Tables(strTable).Rows(i)(3)) Then
                            .setUnitValue_TextBox(4, i) = ""
                        Else
                            .setUnitValue_TextBox(4, i) = CStr(ds.Tables(strTable).Rows(i)(3))
                        End If
                    Next
                    Call .updateHead()
                End With
            End If
            Call ds.Clear()
            Call ds.Dispose()
        Catch ex As Exception
            Call myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    ''' <summary>
    ''' Selects Button3 and shows Panel6. The supplier grid takes its width from Panel4, which the
    ''' load handler sized equal to Panel2, just like Panel6.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Button3.BackgroundImage = Image.FromFile("./img/JHHBC3.GIF")
        Button3.BackgroundImageLayout = ImageLayout.Stretch
        nFlg3 = True
        NowButton = Button3.Name
        Call RecoverOther(Button3.Name)
        Call SetOtherShowStat()


        If bJinHuoShangFlg Then
            With MySuperDataView5
                .Left = 0
                .Width = Panel4.Width
                Call .setTextBoxColumn("序号", "序号")
                Call .setTextBoxColumn("名称", "名称")
                Call .setTextBoxColumn("电话", "电话")
                Call .setTextBoxColumn("联系人", "联系人")
                Call .setTextBoxColumn("地址", "地址")

                Call .SetHead(0, 60)
                Call .SetHead(1, 80)
                Call .SetHead(2, 80)
                Call .SetHead(3, 80)
                Call .SetHead(4, 0)

                .setRowReadOnly(0) = True
                .setColumnsReadOnly(0) = True
                .setColumnsReadOnly(1) = True
                .setColumnsReadOnly(2) = True
                .setColumnsReadOnly(3) = True
                .setColumnsReadOnly(4) = True

            End With
            bJinHuoShangFlg = False
        End If
        Call JinhuoSang_Ini()

    End Sub

    ''' <summary>
    ''' Loads colours ordered by ColorID into MySuperDataView2 and rebuilds ColorIDList alongside
    ''' the grid, so ColorIDList(i) holds the ColorID of grid row i. Column 1 shows ColorName, and
    ''' column 2 is coloured by Color.FromName on ColorEName. A name that .NET does not recognise
    ''' gives a colour whose ARGB components are all zero.
    ''' </summary>
    Private Sub ColorList_Ini()
        Dim ds As DataSet
        Dim strTable As String
        Dim strsql As String
        Dim i As Integer
        Dim str As String

        strsql = "select ColorID, ColorName, ColorEName from  color  order by ColorID"
        strTable = "SYXX"

        Try
            ds = FIni_DB_Select(strsql, strTable)
            If ds.Tables(strTable).Rows.Count > 0 Then
                ' ColorIDList and the grid are cleared only when rows come back, so after an empty
                ' result both keep their previous contents.
                ColorIDList.Clear()

                With MySuperDataView2
                    Call .ClearMydataview()

                    For i = 0 To ds.Tables(strTable).Rows.Count() - 1
                        str = CStr(i + 1)
                        .addNewRow = 3
                        .setUnitValue_TextBox(0, i) = str

                        .setUnitValue_TextBox(1, i) = CStr(ds.Tables(strTable).Rows(i)(1))
                        .SetCellColor(2, i) = System.Drawing.Color.FromName(CStr(ds.Tables(strTable).Rows(i)(2)))
                        ColorIDList.Add(ds.Tables(strTable).Rows(i)(0))
                    Next
                    Call .updateHead()
                End With

            Else
                Call myMsgBoxError(nTop, nLeft, "系统错误，请恢复系统重新操作或联系我们的客服帮您解决！")
            End If

            Call ds.Clear()
            Call ds.Dispose()
        Catch ex As Exception

            Call myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    ''' <summary>
    ''' Selects Button4 and shows Panel3. On the first click, the colour grid is also stretched to
    ''' one pixel above the bottom of a Panel2-sized area; for example, a Top of 40 in a 360-high
    ''' panel gives a Height of 319. After reloading, filllistboxwithcolors runs and TextBox2,
    ''' ComboBox1, Button19 and Button21 are disabled.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Button4.BackgroundImage = Image.FromFile("./img/JHHBC3.GIF")
        Button4.BackgroundImageLayout = ImageLayout.Stretch
        nFlg4 = True
        NowButton = Button4.Name
        Call RecoverOther(Button4.Name)
        Call SetOtherShowStat()

        If bColorFlg Then
            With MySuperDataView2
                .Left = 0
                .Width = Panel2.Width
                .Height = Panel2.Height - MySuperDataView2.Top - 1

                Call .setTextBoxColumn("序号", "序号")
                Call .setTextBoxColumn("颜色名称", "颜色名称")
                Call .setTextBoxColumn("颜色", "颜色")
                Call .SetHead(0, 60)
                Call .SetHead(1, 0)
                Call .SetHead(2, 0)

                .setRowReadOnly(0) = True
                .setColumnsReadOnly(0) = True
                .setColumnsReadOnly(1) = True
                .setColumnsReadOnly(2) = True
            End With
            bColorFlg = False
        End If
        Call ColorList_Ini()
        filllistboxwithcolors()
        TextBox2.Enabled = False
        ComboBox1.Enabled = False
        Button19.Enabled = False
        Button21.Enabled = False
    End Sub

    ''' <summary>
    ''' Selects Button5 and shows Panel2. Unlike Buttons 1 to 4, it loads no data here.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Button5.BackgroundImage = Image.FromFile("./img/JHHBC3.GIF")
        Button5.BackgroundImageLayout = ImageLayout.Stretch
        nFlg5 = True
        NowButton = Button5.Name
        Call RecoverOther(Button5.Name)
        Call SetOtherShowStat()
    End Sub

    ''' <summary>
    ''' Hovering lights the button and sets nFlg1, so CheckButtonStat counts it as lit when another
    ''' button's MouseLeave runs. Buttons 2 to 5 follow the same pattern.
    ''' </summary>
    Private Sub Button1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button1.MouseMove
        Button1.BackgroundImage = Image.FromFile("./img/JHHBC3.GIF")
        Button1.BackgroundImageLayout = ImageLayout.Stretch
        nFlg1 = True
    End Sub

    Private Sub Button2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button2.MouseMove
        Button2.BackgroundImage = Image.FromFile("./img/JHHBC3.GIF")
        Button2.BackgroundImageLayout = ImageLayout.Stretch
        nFlg2 = True
    End Sub

    Private Sub Button3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button3.MouseMove
        Button3.BackgroundImage = Image.FromFile("./img/JHHBC3.GIF")
        Button3.BackgroundImageLayout = ImageLayout.Stretch
        nFlg3 = True
    End Sub

    Private Sub Button4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button4.MouseMove
        Button4.BackgroundImage = Image.FromFile("./img/JHHBC3.GIF")
        Button4.BackgroundImageLayout = ImageLayout.Stretch
        nFlg4 = True
    End Sub

    Private Sub Button5_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button5.MouseMove
        Button5.BackgroundImage = Image.FromFile("./img/JHHBC3.GIF")
        Button5.BackgroundImageLayout = ImageLayout.Stretch
        nFlg5 = True
    End Sub

    ''' <summary>
    ''' The highlight is removed on leave only if the button lacks focus, some other button is also
    ''' lit, and it is not NowButton. For example, after clicking Button4, hovering over Button1 and
    ''' then leaving it with only nFlg1 and nFlg4 set clears Button1, because nFlg4 makes
    ''' CheckButtonStat True.
    ''' </summary>
    Private Sub Button1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.MouseLeave
        If Not (Button1.Focused) And CheckButtonStat("Button1") And StrComp(Button1.Name, NowButton, vbTextCompare) <> 0 Then
            Button1.BackgroundImage = Nothing
            nFlg1 = False
        End If
    End Sub

    Private Sub Button2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.MouseLeave
        If Not (Button2.Focused) And CheckButtonStat("Button2") And StrComp(Button2.Name, NowButton, vbTextCompare) <> 0 Then
            Button2.BackgroundImage = Nothing
            nFlg2 = False
        End If
    End Sub

    Private Sub Button3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.MouseLeave
        If Not (Button3.Focused) And CheckButtonStat("Button3") And StrComp(Button3.Name, NowButton, vbTextCompare) <> 0 Then
            Button3.BackgroundImage = Nothing
            nFlg3 = False
        End If
    End Sub

    Private Sub Button4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.MouseLeave
        If Not (Button4.Focused) And CheckButtonStat("Button4") And StrComp(Button4.Name, NowButton, vbTextCompare) <> 0 Then
            Button4.BackgroundImage = Nothing
            nFlg4 = False
        End If
    End Sub

    ''' <summary>
    ''' Button5 uses the same leave rule as the other four, so while it is NowButton it keeps its
    ''' highlight.
    ''' </summary>
    Private Sub Button5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.MouseLeave
        If Not (Button5.Focused) And CheckButtonStat("Button5") And StrComp(Button5.Name, NowButton, vbTextCompare) <> 0 Then
            Button5.BackgroundImage = Nothing
            nFlg5 = False
        End If

    End Sub


End Class

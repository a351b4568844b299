Imports System.Data

''' <summary>
''' Member maintenance form. A read-only grid lists members joined to their level, and Timer1 copies
''' the selected member's full record into the left panel. Buttons switch that panel between a
''' browse mode (ReForm_Ini), an add mode (ReLeftForm2) and an edit mode (ReLeftForm3). Button5
''' saves, inserting when Button3 is still enabled and updating otherwise. Button1 reruns the grid
''' query from the search item in ComboBox1 and the text in TextBox1.
''' </summary>
Public Class VIPXFTJ_GL
    ''' <summary>
    ''' Cursor position inside the form at the last MouseDown. MouseMove subtracts it so the grabbed
    ''' point stays under the cursor while the form is dragged.
    ''' </summary>
    Private mouse_offset As Point
    Private nFlg1 As Boolean = False
    Private nFlg2 As Boolean = False
    Private nFlg3 As Boolean = False
    Private nFlg4 As Boolean = False
    Private nFlg5 As Boolean = False
    Private NowButton As String
    ''' <summary>
    ''' Set by VIPXFTJ_GL_Ini and applied in the Load handler, so that call must come before the
    ''' form is shown for the placement to take effect.
    ''' </summary>
    Private myTop As Integer
    Private myLeft As Integer
    Private SupplierID_List As New ArrayList
    Private OpenFlg As Boolean = True
    ''' <summary>
    ''' Evaluated once when the form object is built, before the constructor body calls
    ''' InitializeComponent. They therefore use the size and position the form has at that moment
    ''' and do not follow later moves. Every message box in this class is placed with them; Button8
    ''' and Button10 declare locals of the same name for their own positioning.
    ''' </summary>
    Private nTop As Single = Me.Height / 2 + Me.Top - MsgFormERROR.Height / 2
    Private nLeft As Single = Me.Width / 2 + Me.Left - MsgFormERROR.Width / 2

    Public Sub New()
        InitializeComponent()
        ' MouseDown is attached here rather than with Handles. Its handler only records
        ' mouse_offset, which the MouseMove handler needs before the first drag step.
        AddHandler Me.MouseDown, AddressOf VIPXFTJ_GL_MouseDown
    End Sub
    '**********************************************************************************
    '-------------圆角函数-------------------------------------------------------
    Private Function GetRoundedRectPath(ByVal Rectangle As Rectangle, ByVal r As Integer) As System.Drawing.Drawing2D.GraphicsPath
        ' Builds one closed figure of four quarter-circle arcs in a box of side r - 1, going
        ' top-left, top-right, bottom-right, bottom-left. AddArc joins each arc to the previous
        ' one with a straight edge, and CloseFigure adds the left side. Rectangle is a structure
        ' passed ByVal, so the -1,-1 shift changes only this copy. Example: a 400 x 300 client
        ' area at 0,0 with r = 20 becomes X = -1, Y = -1, Right = 399, Bottom = 299. The 19 x 19
        ' corner boxes then sit at (-1,-1), (379,-1), (379,279) and (-1,279).
        Dim GraphicPath As New System.Drawing.Drawing2D.GraphicsPath
        Rectangle.Offset(-1, -1)
        Dim CornerRect As New Rectangle(Rectangle.Location, New Size(r - 1, r - 1))
        GraphicPath.AddArc(CornerRect, 180, 90) ' top-left corner
        CornerRect.X = Rectangle.Right - r        ' top-right corner
        GraphicPath.AddArc(CornerRect, 270, 90)
        CornerRect.Y = Rectangle.Bottom - r        ' bottom-right corner
        GraphicPath.AddArc(CornerRect, 0, 90)
        CornerRect.X = Rectangle.Left            ' bottom-left corner
        GraphicPath.AddArc(CornerRect, 90, 90)
        GraphicPath.CloseFigure()
        Return GraphicPath
    End Function
    '******************************************************************************
    '****************************************************
    Private Sub VIPXFTJ_GL_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        ' Repaints so the gray outline from the Paint handler is drawn again when the form regains
        ' focus.
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Stores the requested top-left corner; nothing moves until the Load handler copies it into
    ''' Top and Left.
    ''' </summary>
    Public Sub VIPXFTJ_GL_Ini(ByVal x As Integer, ByVal y As Integer)
        myTop = y
        myLeft = x
    End Sub
    '***********************************************************************************************
    '------------------------------------------------------------
    Private Sub ComboBoxSelectItem_Ini()
        ' GetSQL, CheckSelectItem_OK and ComboBox1_SelectedIndexChanged match these texts
        ' character for character, including the space in 积分 =. An edit here must be repeated
        ' there. Clearing first lets Button2 call this again without duplicate items, and it also
        ' drops the current selection.
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("所有会员")
        ComboBox1.Items.Add("VIP编号")
        ComboBox1.Items.Add("VIP姓名")
        ComboBox1.Items.Add("地址")
        ComboBox1.Items.Add("电话")
        ComboBox1.Items.Add("手机")
        ComboBox1.Items.Add("生日")
        ComboBox1.Items.Add("Email")
        ComboBox1.Items.Add("等级")
        ComboBox1.Items.Add("积分 =")
        ComboBox1.Items.Add("积分<=")
        ComboBox1.Items.Add("积分>=")
    End Sub
    '------------------------------------------------------------
    Private Sub ComboBoxLevel_Ini()
        Dim ds As DataSet
        Dim cnStrDB As String
        Dim mySQL As String
        Dim i As Integer
        Dim valuestr As String
        ' Names come back ordered by memberLevelID. ComboBox2's index 0, which Button3 selects for
        ' a new member, is therefore the lowest-ID level other than 非会员.
        mySQL = "select memberLevelName  from member_level  order by memberLevelID"
        cnStrDB = "SYXX"
        Try
            ' The result table is looked up under the same name that was passed as cnStrDB. An
            ' exception here, or a missing table, ends in the Catch with the general error box.
            ds = FIni_DB_Select(mySQL, cnStrDB)
            If ds.Tables(cnStrDB).Rows.Count <= 0 Then
                myMsgBoxOK(nTop, nLeft, "您还未设置VIP等级信息，请确认完成设置。")
            Else
                ComboBox2.Items.Clear()
                For i = 0 To ds.Tables(cnStrDB).Rows.Count - 1
                    If Not IsDBNull(ds.Tables(cnStrDB).Rows(i).Item(0)) Then
                        valuestr = ds.Tables(cnStrDB).Rows(i).Item(0).ToString.Trim
                        ' 非会员 is kept out of the list, so it cannot be picked here, and Checklevel
                        ' returns -1 for a member stored at that level.
                        If String.Compare(valuestr, "非会员") <> 0 Then
                            ComboBox2.Items.Add(ds.Tables(cnStrDB).Rows(i).Item(0))
                        End If
                    End If
                Next
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub
    '------------------------------------------------------------
    Private Sub MySuperDataViewList_Ini()
        Dim ds As DataSet
        Dim cnStrDB As String
        Dim mySQL As String
        Dim i As Integer
        Dim valuestr As String
        ' The comma join with the WHERE condition acts as an inner join, so a member whose
        ' memberLevelID has no row in member_level does not appear in the list.
        mySQL = "select memberID, memberName, member_level.memberLevelName, Mobile, Sex, InDataTime from member_Info, member_level where member_level.memberLevelID=member_Info.memberLevelID order by memberID"
        cnStrDB = "SYXX"
        Try
            ds = FIni_DB_Select(mySQL, cnStrDB)
            If ds.Tables(cnStrDB).Rows.Count <= 0 Then
                myMsgBoxOK(nTop, nLeft, "您还未设置VIP等级信息，请确认完成设置。")
            Else
                i = 0
                With MySuperDataView1
                    .ClearMydataview()
                    For i = 0 To ds.Tables(cnStrDB).Rows.Count - 1
                        ' Grid column 0 is a 1-based sequence number, not a database value.
                        ' Columns 4 and 5 take Item(4) Sex and Item(3) Mobile, swapped against the
                        ' SELECT order to follow the 性别, 手机号 headers set in the Load handler. CStr
                        ' of a DBNull throws, which stops the loop and shows the error box; the
                        ' rows filled so far stay in the grid.
                        valuestr = CStr(i + 1)
                        .addNewRow = 10
                        .setUnitValue_TextBox(0, i) = valuestr
                        .setUnitValue_TextBox(1, i) = CStr(ds.Tables(cnStrDB).Rows(i).Item(0))
                        .setUnitValue_TextBox(2, i) = CStr(ds.Tables(cnStrDB).Rows(i).Item(1))
                        .setUnitValue_TextBox(3, i) = CStr(ds.Tables(cnStrDB).Rows(i).Item(2))
                        .setUnitValue_TextBox(4, i) = CStr(ds.Tables(cnStrDB).Rows(i).Item(4))
                        .setUnitValue_TextBox(5, i) = CStr(ds.Tables(cnStrDB).Rows(i).Item(3))
                        .setUnitValue_TextBox(6, i) = CStr(ds.Tables(cnStrDB).Rows(i).Item(5))
                    Next
                    .updateHead()
                    ' The code counts GetRowsNumber as one more than the number of member rows.
                    ' With 5 members it is 6, and the label reads 共 5 位.
                    Label43.Text = "共 " & .GetRowsNumber - 1 & " 位"
                End With
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub
    '------------------------------------------------------------
    Private Sub ComboBoxSex_Ini()
        ComboBox3.Items.Clear()
        ComboBox3.Items.Add("男")
        ComboBox3.Items.Add("女")
        ' Index 0 is 男 and index 1 is 女, the same mapping CheckSex returns. Timer1_Tick can
        ' therefore select the item straight from the stored text.
        ComboBox3.DropDownStyle = ComboBoxStyle.DropDownList
    End Sub
    '------------------------------------------------------------
    Private Sub ReForm_Ini()
        ' Browse mode: save (Button5) and cancel (Button7) are off, and add, edit and delete are
        ' on. Timer1 runs, so the panel follows whichever grid row is selected.
        Button3.Enabled = True
        Button4.Enabled = True
        Button5.Enabled = False
        Button6.Enabled = True
        Button7.Enabled = False
        TextBox2.ReadOnly = False
        TextBox3.ReadOnly = True
        TextBox9.ReadOnly = True
        TextBox5.ReadOnly = True
        TextBox6.ReadOnly = True
        TextBox7.ReadOnly = True
        TextBox8.ReadOnly = True
        TextBox11.ReadOnly = True
        TextBox10.ReadOnly = True
        TextBox4.ReadOnly = True
        ComboBox3.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox3.Enabled = False
        ComboBox2.Enabled = False
        ' TextBox12, TextBox13 and TextBox8 are laid exactly over ComboBox3, ComboBox2 and
        ' DateTimePicker1. They show the stored sex, level and birthday as plain text. The add and
        ' edit modes hide them to expose the real controls underneath.
        With TextBox12
            .Top = ComboBox3.Top
            .Left = ComboBox3.Left
            .Width = ComboBox3.Width
            .Height = ComboBox3.Height
            .Visible = True
            .ReadOnly = True
        End With
        With TextBox13
            .Top = ComboBox2.Top
            .Left = ComboBox2.Left
            .Width = ComboBox2.Width
            .Height = ComboBox2.Height
            .Visible = True
            .ReadOnly = True
        End With
        With TextBox8
            .Top = DateTimePicker1.Top
            .Left = DateTimePicker1.Left
            .Width = DateTimePicker1.Width
            .Height = DateTimePicker1.Height
            .Visible = True
            .ReadOnly = True
        End With
        ' Timer1_Tick rereads the selected member on each tick. Re-enabling it here is what
        ' replaces unsaved panel values with the stored ones after a save or cancel.
        Timer1.Enabled = True
        MySuperDataView1.Enabled = True
        Label20.Text = ""
    End Sub
    Private Sub VIPXFTJ_GL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The region is built from the client size at load time, so the rounded outline does not
        ' follow a later resize. ComboBoxLevel_Ini runs before MySuperDataViewList_Ini and before
        ' the first Tick, because Checklevel looks up names among ComboBox2's items.
        Dim FormPath As System.Drawing.Drawing2D.GraphicsPath = GetRoundedRectPath(Me.ClientRectangle, 20)
        Me.Region = New Region(FormPath)
        MdiParent = Main
        With Me
            ' Set after MdiParent, so myTop and myLeft are read as coordinates inside the MDI
            ' parent's client area.
            .Top = myTop
            .Left = myLeft
        End With
        ReForm_Ini()
        With MySuperDataView1
            .Top = 0
            .Left = 0
            .Width = Me.Width - Panel4.Width - 22
            .Height = Panel4.Height - Panel6.Height
            ' The seven text columns are indexed 0 to 6 in every setUnitValue_TextBox call. Column
            ' 1 holds memberID, which GetSelectRowsData(1) reads. Column 5 holds the mobile
            ' number, which GetSMSList collects.
            .setTextBoxColumn("序", "序")
            .setTextBoxColumn("VIP编码", "VIP编码")
            .setTextBoxColumn("姓名", "姓名")
            .setTextBoxColumn("等级", "等级")
            .setTextBoxColumn("性别", "性别")
            .setTextBoxColumn("手机号", "手机号")
            .setTextBoxColumn("加入时间", "加入时间")

            .SetHead(0, 30)
            .SetHead(1, 0)
            .SetHead(2, 0)
            .SetHead(3, 0)
            .SetHead(4, 0)
            .SetHead(5, 0)
            .SetHead(6, 0)

            ' Every column is read-only, so cells are not edited in the grid. Changes go through
            ' the left panel and are written back into the grid by InsertNewMember and
            ' UpdataMember.
            .setRowReadOnly(0) = True
            .setColumnsReadOnly(0) = True
            .setColumnsReadOnly(1) = True
            .setColumnsReadOnly(2) = True
            .setColumnsReadOnly(3) = True
            .setColumnsReadOnly(4) = True
            .setColumnsReadOnly(5) = True
            .setColumnsReadOnly(6) = True
        End With
        ' DropDownList is set after the items exist. A user can only pick one of the listed texts,
        ' so the Select Case matches elsewhere stay in step.
        ComboBoxSelectItem_Ini()
        ComboBox1.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBoxLevel_Ini()
        ComboBox2.DropDownStyle = ComboBoxStyle.DropDownList
        MySuperDataViewList_Ini()
        ComboBoxSex_Ini()
    End Sub
    ''' <summary>
    ''' Either the left or the right button drags the form. The screen cursor is converted to the
    ''' parent's client coordinates and mouse_offset is subtracted. Pressing at (50,10) inside the
    ''' form and moving the cursor to (300,200) in the parent puts the form at (250,190).
    ''' </summary>
    Private Sub VIPXFTJ_GL_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Dim P As Point
        If (e.Button = MouseButtons.Left) Or (e.Button = MouseButtons.Right) Then
            P = Me.Parent.PointToClient(MousePosition)
            P.Offset(0 - mouse_offset.X, 0 - mouse_offset.Y)
            sender.findform.location = P
            Me.Refresh()
        End If
    End Sub

    Private Sub VIPXFTJ_GL_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        mouse_offset = New Point(e.X, e.Y)
    End Sub
    Private Sub VIPXFTJ_GL_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Using pen As New Pen(Color.Gray)
            ' Draws a one-pixel gray outline inside the client area; the rounded Region clips its
            ' corners.
            e.Graphics.DrawRectangle(pen, 0, 0, Me.ClientRectangle.Width - 2, Me.ClientRectangle.Height - 1)
        End Using
    End Sub
    '==================================================================
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' The same close sequence as Button11: Close, Dispose, then the shared FIni_MiniFormClear
        ' call.
        Close()
        Dispose()
        FIni_MiniFormClear()
    End Sub
    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        ' Three images give the pressed, normal and hover states of the close button. The paths
        ' are relative, so they resolve against the process's current directory.
        FIni_SetBackImage(PictureBox2, "./img/child_Close3.gif")
    End Sub
    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        FIni_SetBackImage(PictureBox2, "./img/child_Close2.gif")
    End Sub
    Private Sub PictureBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove
        FIni_SetBackImage(PictureBox2, "./img/child_close.gif")
    End Sub
    '------------------------------------------------------------
    Private Function CheckSex(ByVal p As String) As Integer
        ' Anything other than exactly 男 returns 1 (女), including an empty or untrimmed string.
        ' Timer1_Tick trims before calling.
        CheckSex = 0
        If p = "男" Then
            CheckSex = 0
        Else
            CheckSex = 1
        End If
    End Function
    '------------------------------------------------------------
    Private Function Checklevel(ByVal p As String) As Integer
        ' The level's place among ComboBox2's names (member_level's, 非会员 left out), or -1.
        Checklevel = ComboBox2.FindStringExact(p)
    End Function
    '------------------------------------------------------------
    Private Sub ReLeftForm()
        ' Clears the panel when no member is selected. Label13 and Label19 go back to the zero
        ' texts for grade and balance that Timer1_Tick otherwise fills.
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox9.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7.Text = ""
        TextBox8.Text = ""
        TextBox11.Text = ""
        TextBox10.Text = ""
        TextBox4.Text = ""
        TextBox12.Text = ""
        TextBox13.Text = ""
        Label13.Text = "0"
        Label19.Text = "0.00"
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' An empty ID in grid column 1 means no member row is selected, so the panel is cleared
        ' and no query runs.
        If MySuperDataView1.GetSelectRowsData(1) = "" Then
            ReLeftForm()
            Exit Sub
        End If
        Dim ds As DataSet
        Dim cnStrDB As String
        Dim mySQL As String
        Dim valuestr As String
        Dim Value As Decimal
        valuestr = MySuperDataView1.GetSelectRowsData(1).ToString.Trim
        ' The bracketed SELECT list fixes the Item indexes used below: 0 memberID, 1 memberName, 2
        ' level name, 3 Age, 4 Sex, 5 Mobile, 6 Tel, 7 ID_Card, 8 Address, 9 birthday, 10 grade,
        ' 11 balance, 12 level Discount, 13 Email. Only row 0 is read.
        mySQL = "select [memberID], [memberName], [member_level.memberLevelName], [Age], [Sex], [Mobile], [Tel], [ID_Card], [Address], [birthday], [grade], [balance], [member_level.Discount], [Email]  from member_Info, member_level where member_level.memberLevelID=member_Info.memberLevelID and  memberID='" & SqlStr(valuestr) & "'"
        cnStrDB = "SYXX"
        Try
            ds = FIni_DB_Select(mySQL, cnStrDB)
            ' When no row comes back, the panel keeps whatever it showed before. The Text
            ' assignments below convert an Object implicitly, so a DBNull in one of those columns
            ' throws and goes to the Catch.
            If ds.Tables(cnStrDB).Rows.Count > 0 Then
                TextBox2.Text = ds.Tables(cnStrDB).Rows(0).Item(0)
                TextBox3.Text = ds.Tables(cnStrDB).Rows(0).Item(1)
                TextBox9.Text = ds.Tables(cnStrDB).Rows(0).Item(3)
                ' The hidden ComboBox3 is set as well, so the edit mode opened by Button4 starts
                ' from the stored sex.
                ComboBox3.SelectedIndex = CheckSex(ds.Tables(cnStrDB).Rows(0).Item(4).ToString.Trim)
                TextBox12.Text = ds.Tables(cnStrDB).Rows(0).Item(4).ToString.Trim
                TextBox12.Visible = True
                TextBox5.Text = ds.Tables(cnStrDB).Rows(0).Item(6)
                TextBox6.Text = ds.Tables(cnStrDB).Rows(0).Item(5)
                TextBox7.Text = ds.Tables(cnStrDB).Rows(0).Item(13)
                TextBox8.Text = ds.Tables(cnStrDB).Rows(0).Item(9)
                ' The picker that Button4's edit shows and saves starts from the stored birthday.
                DateTimePicker1.Value = ds.Tables(cnStrDB).Rows(0).Item(9)
                TextBox8.Visible = True
                TextBox11.Text = ds.Tables(cnStrDB).Rows(0).Item(7)
                ' A level missing from ComboBox2 gives -1 and clears its selection, while
                ' TextBox13 still shows the name. Changing the index raises
                ' ComboBox2_SelectedIndexChanged, which writes the level discount into TextBox10.
                ' The assignment a few lines down runs after it and sets the final value.
                ComboBox2.SelectedIndex = Checklevel(ds.Tables(cnStrDB).Rows(0).Item(2).ToString.Trim)
                TextBox13.Text = ds.Tables(cnStrDB).Rows(0).Item(2).ToString.Trim
                TextBox13.Visible = True
                ' The discount goes through a string into a Decimal and is shown with two
                ' decimals, so a stored 0.9 appears as 0.90.
                valuestr = ds.Tables(cnStrDB).Rows(0).Item(12)
                Value = valuestr
                TextBox10.Text = Value.ToString("F2")
                TextBox4.Text = ds.Tables(cnStrDB).Rows(0).Item(8)
                ' Label13 shows grade and Label19 below shows balance, the two values that
                ' InsertNewMember starts at 0.
                Label13.Text = ds.Tables(cnStrDB).Rows(0).Item(10)
                valuestr = ds.Tables(cnStrDB).Rows(0).Item(11)
                Value = valuestr
                Label19.Text = Value.ToString("F2")
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' Same close sequence as clicking PictureBox2.
        Close()
        Dispose()
        FIni_MiniFormClear()
    End Sub
    '------------------------------------------------------------
    Private Sub ReLeftForm2()
        ' Add mode. The text fields are emptied and unlocked, apart from TextBox10, whose discount
        ' comes from the chosen level, and the hidden TextBox8. The overlays are hidden so the
        ' real combos and DateTimePicker1 take input. Timer1 stops so its ticks do not overwrite
        ' what is typed. Button3 stays enabled, which is how Button5 knows to insert.
        Button3.Enabled = True
        Button4.Enabled = False
        Button5.Enabled = True
        Button6.Enabled = False
        Button7.Enabled = True
        TextBox2.Text = ""
        TextBox2.ReadOnly = False
        TextBox3.Text = ""
        TextBox3.ReadOnly = False
        TextBox9.Text = ""
        TextBox9.ReadOnly = False
        TextBox5.Text = ""
        TextBox5.ReadOnly = False
        TextBox6.Text = ""
        TextBox6.ReadOnly = False
        TextBox7.Text = ""
        TextBox7.ReadOnly = False
        TextBox8.Text = ""
        TextBox8.ReadOnly = True
        TextBox8.Visible = False
        TextBox11.Text = ""
        TextBox11.ReadOnly = False
        TextBox10.Text = ""
        TextBox10.ReadOnly = True
        TextBox4.Text = ""
        TextBox4.ReadOnly = False
        TextBox12.Text = ""
        TextBox12.Visible = False
        TextBox13.Text = ""
        TextBox13.Visible = False
        Label13.Text = "0"
        Label19.Text = "0.00"
        ComboBox3.Enabled = True
        ComboBox2.Enabled = True
        Timer1.Enabled = False
    End Sub
    Private Function GetMaxMemberID() As String
        Dim ds As DataSet
        Dim cnStrDB As String
        Dim mySQL As String
        ' Returns the largest memberID as text. It returns an empty string when the table has no
        ' rows (MAX then yields NULL) or when the query fails.
        GetMaxMemberID = ""
        mySQL = "select max(memberID)  from member_Info"
        cnStrDB = "SYXX"
        Try
            ds = FIni_DB_Select(mySQL, cnStrDB)
            If ds.Tables(cnStrDB).Rows.Count <= 0 Then
                GetMaxMemberID = ""
            Else
                If IsDBNull(ds.Tables(cnStrDB).Rows(0).Item(0)) Then
                    GetMaxMemberID = ""
                Else
                    GetMaxMemberID = ds.Tables(cnStrDB).Rows(0).Item(0)
                End If
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Function
    '------------------------------------------------------------
    '获取自动编号
    '------------------------------------------------------------
    Private Function GetAutoMemberID(ByVal p As String) As String
        Dim ds As DataSet
        Dim cnStrDB As String
        Dim mySQL As String
        Dim valuestr As String
        Dim valueInt As Integer
        ' Adds one to a numeric ID string and left-pads the result with zeros to five characters.
        ' It returns that ID if no member holds it yet, otherwise an empty string. Example:
        ' "00041" gives 42, and "00042" comes back when it is free. PadLeft does not shorten, so
        ' 123456 stays six digits. CInt runs before the Try, so a non-numeric p raises to the
        ' caller.
        GetAutoMemberID = ""
        ' An empty p, as from an empty table, returns an empty string and leaves the search to
        ' Button3's loop.
        If p = "" Then
            GetAutoMemberID = ""
            Exit Function
        End If
        valueInt = CInt(p)
        valueInt = valueInt + 1
        valuestr = CStr(valueInt)
        mySQL = "select memberID  from member_Info  where memberID='" & valuestr.PadLeft(5, "0"c) & "'"
        cnStrDB = "SYXX"
        Try
            ds = FIni_DB_Select(mySQL, cnStrDB)
            If ds.Tables(cnStrDB).Rows.Count <= 0 Then
                GetAutoMemberID = valuestr.PadLeft(5, "0"c)
            Else
                GetAutoMemberID = ""
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            ' The ID that could not be checked is offered, so Button3's search for a free ID ends.
            GetAutoMemberID = valuestr.PadLeft(5, "0"c)
        End Try
    End Function
    ''' <summary>
    ''' Starts add mode and proposes a free member ID. With an empty table, GetMaxMemberID gives an
    ''' empty string; the loop then sets valIDMax to "0", asks about "00000", and "00001" is
    ''' returned. If a candidate is taken, each pass adds one to valIDMax and tries the next number.
    ''' The loop ends on a free ID, or on a database error, when GetAutoMemberID hands back the
    ''' unchecked candidate.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim valIDMax As String
        Dim valID As String
        Dim valDis As Decimal
        ReLeftForm2()
        valIDMax = GetMaxMemberID()
        valID = GetAutoMemberID(valIDMax)
        Do While valID = ""
            Dim valueInt As Integer
            If valIDMax = "" Then
                valueInt = 0
            Else
                valueInt = CInt(valIDMax) + 1
            End If
            valIDMax = CStr(valueInt)
            valID = GetAutoMemberID(valIDMax.PadLeft(5, "0"c))
        Loop
        TextBox2.Text = valID
        TextBox3.Text = ""
        TextBox9.Text = ""
        ' Index 0 selects 男 and the first listed level; these assignments need ComboBox3 and
        ' ComboBox2 to be filled.
        ComboBox3.SelectedIndex = 0
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7.Text = ""
        DateTimePicker1.Text = ""
        TextBox11.Text = ""
        ComboBox2.SelectedIndex = 0
        TextBox4.Text = ""
        ' The discount is computed here as well, because ComboBox2_SelectedIndexChanged does not
        ' fire when index 0 was already selected.
        valDis = GetMemberDis(ComboBox2.Text.Trim)
        TextBox10.Text = MIni_GetRoundFlg(valDis).ToString("F2")
    End Sub
    '------------------------------------------------------------
    Private Function GetMemberLevelID(ByVal p As String) As String
        Dim ds As DataSet
        Dim cnStrDB As String
        Dim mySQL As String
        GetMemberLevelID = ""
        ' Looks up a level's ID by its name. It returns an empty string when no level has that
        ' name or the query fails.
        mySQL = "select memberLevelID  from member_level  where memberLevelName='" & SqlStr(p) & "'"
        cnStrDB = "SYXX"
        Try
            ds = FIni_DB_Select(mySQL, cnStrDB)
            If ds.Tables(cnStrDB).Rows.Count <= 0 Then
                GetMemberLevelID = ""
            Else
                GetMemberLevelID = ds.Tables(cnStrDB).Rows(0).Item(0)
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Function
    '------------------------------------------------------------
    Private Function SqlStr(ByVal p As String) As String
        ' Doubles each single quote so the value can sit inside a '...' literal; it's is sent as
        ' it''s.
        Return p.Replace("'", "''")
    End Function
    '------------------------------------------------------------
    Private Sub InsertNewMember()
        Dim valLevel As String
        Dim rowNum As Integer
        Dim valuestr As String
        Dim mydatetime As Date
        Dim todayDate As Date
        ' The level is stored by ID, looked up from the name shown in ComboBox2. grade and balance
        ' start at 0, and InDataTime is today as yyyy-MM-dd. The birthday is the picker value
        ' passed through CStr. Discount is TextBox10's text written without quotes, so it has to
        ' be a plain number such as 0.90. Mobile comes from TextBox6 and Tel from TextBox5, the
        ' same boxes Timer1_Tick fills from those columns.
        valLevel = GetMemberLevelID(ComboBox2.Text.Trim)
        mydatetime = DateTimePicker1.Value
        todayDate = Now()
        Try
            Dim mysql As String = "insert into member_Info (memberID, memberName, memberLevelID, Age, Sex, Mobile, Tel, Email, ID_Card, Address, birthday, grade, balance, InDataTime, Discount) values ('" & SqlStr(TextBox2.Text.Trim) & "','" & SqlStr(TextBox3.Text.Trim) & "','" & SqlStr(valLevel) & "','" & SqlStr(TextBox9.Text.Trim) & "','" & SqlStr(ComboBox3.Text.Trim) & "','" & SqlStr(TextBox6.Text.Trim) & "','" & SqlStr(TextBox5.Text.Trim) & "','" & SqlStr(TextBox7.Text.Trim) & "','" & SqlStr(TextBox11.Text.Trim) & "','" & SqlStr(TextBox4.Text.Trim) & "','" & CStr(mydatetime) & "', " & 0 & " , " & 0 & " ,'" & todayDate.ToString("yyyy-MM-dd") & "', " & TextBox10.Text.Trim & ")"
            FIni_DB_Exece(mysql)
            ' The new row goes into the slot after the last member row. With 5 members,
            ' GetRowsNumber is 6, rowNum is 5 and the sequence number is 6. The grid is not
            ' re-sorted.
            rowNum = MySuperDataView1.GetRowsNumber() - 1
            valuestr = CStr(rowNum + 1)
            With MySuperDataView1
                .addNewRow = 10
                .setUnitValue_TextBox(0, rowNum) = valuestr
                .setUnitValue_TextBox(1, rowNum) = TextBox2.Text.Trim
                .setUnitValue_TextBox(2, rowNum) = TextBox3.Text.Trim
                .setUnitValue_TextBox(3, rowNum) = ComboBox2.Text.Trim
                .setUnitValue_TextBox(4, rowNum) = ComboBox3.Text.Trim
                .setUnitValue_TextBox(5, rowNum) = TextBox6.Text.Trim
                .setUnitValue_TextBox(6, rowNum) = Now().ToString("yyyy-MM-dd")
            End With
            myMsgBoxOK(nTop, nLeft, "添加新会员成功！请返回继续其他操作。")
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
        End Try
    End Sub
    ''' <summary>
    ''' The WHERE clause uses the ID still shown in the grid's selected row, not TextBox2, so
    ''' editing TextBox2 changes that member's ID. grade, balance and InDataTime are left as stored,
    ''' and the grid's join-date column is not touched.
    ''' </summary>
    Private Sub UpdataMember()
        Dim valLevel As String
        Dim rowNum As Integer
        Dim mydatetime As Date
        Dim todayDate As Date
        Dim IDStr As String
        valLevel = GetMemberLevelID(ComboBox2.Text.Trim)
        mydatetime = DateTimePicker1.Value
        todayDate = Now()
        ' The grid row is captured before the update. ReLeftForm3 disabled the grid, so the
        ' selection cannot have moved since Button4 was pressed.
        rowNum = MySuperDataView1.GetSelectRowNum
        Try
            IDStr = MySuperDataView1.GetSelectRowsData(1).ToString.Trim
            Dim mysql As String = "update  member_Info set memberID='" & SqlStr(TextBox2.Text.Trim) & "', memberName='" & SqlStr(TextBox3.Text.Trim) & "', memberLevelID='" & SqlStr(valLevel) & "', Age='" & SqlStr(TextBox9.Text.Trim) & "', Sex='" & SqlStr(ComboBox3.Text.Trim) & "', Mobile='" & SqlStr(TextBox6.Text.Trim) & "', Tel='" & SqlStr(TextBox5.Text.Trim) & "', Email='" & SqlStr(TextBox7.Text.Trim) & "', ID_Card='" & SqlStr(TextBox11.Text.Trim) & "', Address='" & SqlStr(TextBox4.Text.Trim) & "', birthday='" & CStr(mydatetime) & "', Discount=" & TextBox10.Text.Trim & " where memberID='" & SqlStr(IDStr) & "'"
            FIni_DB_Exece(mysql)
            With MySuperDataView1
                .setUnitValue_TextBox(1, rowNum) = TextBox2.Text.Trim
                .setUnitValue_TextBox(2, rowNum) = TextBox3.Text.Trim
                .setUnitValue_TextBox(3, rowNum) = ComboBox2.Text.Trim
                .setUnitValue_TextBox(4, rowNum) = ComboBox3.Text.Trim
                .setUnitValue_TextBox(5, rowNum) = TextBox6.Text.Trim
            End With
            myMsgBoxOK(nTop, nLeft, "修改会员成功！请返回继续其他操作。")
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
        End Try
    End Sub
    '------------------------------------------------------------
    Private Function PDMemberID(ByVal p As String) As Boolean
        Dim ds As DataSet
        Dim cnStrDB As String
        Dim mySQL As String
        ' True when a member with ID p exists. A failed query gives False, so Button5 goes on to
        ' insert.
        PDMemberID = False
        mySQL = "select memberID  from member_Info  where memberID='" & SqlStr(p) & "'"
        cnStrDB = "SYXX"
        Try
            ds = FIni_DB_Select(mySQL, cnStrDB)
            If ds.Tables(cnStrDB).Rows.Count <= 0 Then
                PDMemberID = False
            Else
                PDMemberID = True
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            PDMemberID = False
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Function
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' The checks run in the order ID, name, level. The first failure clears that field (for
        ' the level, its text), focuses it and stops.
        If StrIsNumeric(TextBox2.Text.Trim, 8) = False Then
            myMsgBoxInfo(nTop, nLeft, "会员编号必须是数字，最大长度为8位，请重新输入。")
            TextBox2.Text = ""
            TextBox2.Focus()
            Exit Sub
        End If
        If CheckStr(TextBox3.Text.Trim, 10) = False Then
            myMsgBoxInfo(nTop, nLeft, "会员姓名不能为空，不能包含单双引号，最大长度为2位，请重新输入。")
            TextBox3.Text = ""
            TextBox3.Focus()
            Exit Sub
        End If
        If ComboBox2.Text = "" Then
            myMsgBoxInfo(nTop, nLeft, "会员等级不能为空，请重新输入。")
            ComboBox2.Text = ""
            ComboBox2.Focus()
            Exit Sub
        End If
        ' Add mode leaves Button3 enabled, edit mode disables it, and Button5 is off in browse
        ' mode. This test therefore tells an insert from an update.
        If Button3.Enabled = True Then
            If PDMemberID(TextBox2.Text.Trim) = True Then
                myMsgBoxInfo(nTop, nLeft, "会员ID已经存在，请重新设置。")
                Exit Sub
            End If
            InsertNewMember()
            ' After an insert, the count label is rewritten from the grid's member rows.
            Label43.Text = MySuperDataView1.GetRowsNumber - 1 & " 个"
        Else
            UpdataMember()
        End If
        ' Returns to browse mode, then refreshes PubForm's list when it is a VIPXFTJ. TryCast
        ' gives Nothing otherwise, and the call is skipped.
        ReForm_Ini()
        Dim myfrom As VIPXFTJ = TryCast(PubForm, VIPXFTJ)
        If myfrom IsNot Nothing Then myfrom.VIPXFTJ_memberViewList_Ini()
    End Sub
    '------------------------------------------------------------
    Private Sub ReLeftForm3()
        ' Edit mode. The values Timer1_Tick last loaded stay in place and become editable, and the
        ' overlays are hidden to reveal the combos and picker that the tick also set. Timer1 and
        ' the grid are turned off, so the selection and fields hold still until Button5 or
        ' Button7. Button3 is disabled, which Button5 reads as an update.
        Button3.Enabled = False
        Button4.Enabled = True
        Button5.Enabled = True
        Button6.Enabled = False
        Button7.Enabled = True
        TextBox2.ReadOnly = False
        TextBox3.ReadOnly = False
        TextBox9.ReadOnly = False
        TextBox5.ReadOnly = False
        TextBox6.ReadOnly = False
        TextBox7.ReadOnly = False
        TextBox8.ReadOnly = True
        TextBox8.Visible = False
        TextBox11.ReadOnly = False
        TextBox10.ReadOnly = True
        TextBox4.ReadOnly = False
        TextBox12.Visible = False
        TextBox13.Visible = False
        ComboBox3.Enabled = True
        ComboBox2.Enabled = True
        Timer1.Enabled = False
        MySuperDataView1.Enabled = False
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Needs at least one member row, since GetRowsNumber counts one row more than the members.
        If MySuperDataView1.GetRowsNumber <= 1 Then Exit Sub
        ReLeftForm3()
    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Cancel: browse mode again, and the next tick reloads or clears the panel.
        ReForm_Ini()
    End Sub
    '------------------------------------------------------------
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Nothing happens without a member row or a selected ID. The DELETE uses TextBox2, which
        ' Timer1_Tick refills from the selected row in browse mode, the mode in which Button6 is
        ' enabled. DeleteRows then removes the row from the grid.
        If MySuperDataView1.GetRowsNumber <= 1 Then Exit Sub
        Dim valuestr As String
        Dim rowNum As Integer
        valuestr = MySuperDataView1.GetSelectRowsData(1)
        rowNum = MySuperDataView1.GetSelectRowNum()
        If valuestr = "" Then Exit Sub
        Try
            Dim myStr As String = "DELETE FROM member_Info where memberID='" & SqlStr(TextBox2.Text.Trim) & "'"
            FIni_DB_Exece(myStr)
            MySuperDataView1.DeleteRows()
            myMsgBoxOK(nTop, nLeft, "删除会员成功！请返回继续其他操作。")
            Label43.Text = MySuperDataView1.GetRowsNumber - 1 & " 个"
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
        End Try
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Reset: refilling ComboBox1 clears its selection, and the condition text is emptied.
        ComboBoxSelectItem_Ini()
        TextBox1.Text = ""
    End Sub
    ''' <summary>
    ''' Returns the grid query for a search item, or an empty string for a text that matches no
    ''' Case. Text conditions are quoted through SqlStr. The 积分 cases append TextBox1 as a bare
    ''' number, e.g. grade&gt;=100.
    ''' </summary>
    Private Function GetSQL(ByVal p As String) As String
        GetSQL = ""
        Select Case p
            Case "所有会员"
                GetSQL = "select memberID, memberName, member_level.memberLevelName, Mobile, Sex, InDataTime from member_Info, member_level where member_level.memberLevelID=member_Info.memberLevelID "
            Case "VIP编号"
                GetSQL = "select memberID, memberName, member_level.memberLevelName, Mobile, Sex, InDataTime from member_Info, member_level where member_level.memberLevelID=member_Info.memberLevelID and  memberID='" & SqlStr(TextBox1.Text.Trim) & "'"
            Case "VIP姓名"
                GetSQL = "select memberID, memberName, member_level.memberLevelName, Mobile, Sex, InDataTime from member_Info, member_level where member_level.memberLevelID=member_Info.memberLevelID and  memberName='" & SqlStr(TextBox1.Text.Trim) & "'"
            Case "地址"
                GetSQL = "select memberID, memberName, member_level.memberLevelName, Mobile, Sex, InDataTime from member_Info, member_level where member_level.memberLevelID=member_Info.memberLevelID and  Address='" & SqlStr(TextBox1.Text.Trim) & "'"
            Case "电话"
                GetSQL = "select memberID, memberName, member_level.memberLevelName, Mobile, Sex, InDataTime from member_Info, member_level where member_level.memberLevelID=member_Info.memberLevelID and  Tel='" & SqlStr(TextBox1.Text.Trim) & "'"
            Case "手机"
                GetSQL = "select memberID, memberName, member_level.memberLevelName, Mobile, Sex, InDataTime from member_Info, member_level where member_level.memberLevelID=member_Info.memberLevelID and  Mobile='" & SqlStr(TextBox1.Text.Trim) & "'"
            Case "生日"
                ' The # delimiters are Access date literals spanning the whole day: 1990-04-23
                ' becomes between #1990-04-23 00:00:00 # and #1990-04-23 23:59:59 #.
                GetSQL = "select memberID, memberName, member_level.memberLevelName, Mobile, Sex, InDataTime from member_Info, member_level where member_level.memberLevelID=member_Info.memberLevelID and  birthday between #" & TextBox1.Text.Trim & " 00:00:00 # and #" & TextBox1.Text.Trim & " 23:59:59 #"
            Case "Email"
                GetSQL = "select memberID, memberName, member_level.memberLevelName, Mobile, Sex, InDataTime from member_Info, member_level where member_level.memberLevelID=member_Info.memberLevelID and  Email='" & SqlStr(TextBox1.Text.Trim) & "'"
            Case "等级"
                GetSQL = "select memberID, memberName, member_level.memberLevelName, Mobile, Sex, InDataTime from member_Info, member_level where member_level.memberLevelID=member_Info.memberLevelID and  member_level.memberLevelName='" & SqlStr(TextBox1.Text.Trim) & "'"
            Case "积分 ="
                GetSQL = "select memberID, memberName, member_level.memberLevelName, Mobile, Sex, InDataTime from member_Info, member_level where member_level.memberLevelID=member_Info.memberLevelID and  grade=" & TextBox1.Text.Trim
            Case "积分<="
                GetSQL = "select memberID, memberName, member_level.memberLevelName, Mobile, Sex, InDataTime from member_Info, member_level where member_level.memberLevelID=member_Info.memberLevelID and  grade<=" & TextBox1.Text.Trim
            Case "积分>="
                GetSQL = "select memberID, memberName, member_level.memberLevelName, Mobile, Sex, InDataTime from member_Info, member_level where member_level.memberLevelID=member_Info.memberLevelID and  grade>=" & TextBox1.Text.Trim
        End Select
    End Function
    ''' <summary>
    ''' The grid is cleared before the query, so a search with no matches or a failed query leaves
    ''' it empty, and Label43 is not updated. Rows are written with the same column mapping as in
    ''' MySuperDataViewList_Ini.
    ''' </summary>
    Private Sub SelectMemberInfo(ByVal p As String)
        Dim ds As DataSet
        Dim cnStrDB As String
        Dim mySQL As String
        Dim i As Integer
        Dim valuestr As String
        mySQL = GetSQL(p)
        cnStrDB = "SYXX"
        MySuperDataView1.ClearMydataview()
        Try
            ds = FIni_DB_Select(mySQL, cnStrDB)
            If ds.Tables(cnStrDB).Rows.Count > 0 Then
                i = 0
                With MySuperDataView1
                    For i = 0 To ds.Tables(cnStrDB).Rows.Count - 1
                        valuestr = CStr(i + 1)
                        .addNewRow = 6
                        .setUnitValue_TextBox(0, i) = valuestr
                        .setUnitValue_TextBox(1, i) = CStr(ds.Tables(cnStrDB).Rows(i).Item(0))
                        .setUnitValue_TextBox(2, i) = CStr(ds.Tables(cnStrDB).Rows(i).Item(1))
                        .setUnitValue_TextBox(3, i) = CStr(ds.Tables(cnStrDB).Rows(i).Item(2))
                        .setUnitValue_TextBox(4, i) = CStr(ds.Tables(cnStrDB).Rows(i).Item(4))
                        .setUnitValue_TextBox(5, i) = CStr(ds.Tables(cnStrDB).Rows(i).Item(3))
                        .setUnitValue_TextBox(6, i) = CStr(ds.Tables(cnStrDB).Rows(i).Item(5))
                    Next
                    .updateHead()
                End With
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub
    ''' <summary>
    ''' Validates the condition against the item picked in ComboBox1, whose text is read directly
    ''' rather than passed in. Each failing check shows the same message and returns False. 生日
    ''' passes when CDate can parse the text under the current culture; d is not used otherwise. A
    ''' text matching no Case returns False without a message.
    ''' </summary>
    Private Function CheckSelectItem_OK(ByVal p As String) As Boolean
        CheckSelectItem_OK = False
        Dim s As String = ComboBox1.Text.Trim
        Dim d As Date
        Select Case s
            Case "所有会员"
                CheckSelectItem_OK = True
            Case "VIP编号"
                If CheckStr(p, 20) = False Then
                    CheckSelectItem_OK = False
                    myMsgBoxInfo(nTop, nLeft, "查询条件输入错误。")
                Else
                    CheckSelectItem_OK = True
                End If
            Case "VIP姓名"
                If CheckStr(p, 20) = False Then
                    CheckSelectItem_OK = False
                    myMsgBoxInfo(nTop, nLeft, "查询条件输入错误。")
                Else
                    CheckSelectItem_OK = True
                End If
            Case "地址"
                If CheckStr(p, 20) = False Then
                    CheckSelectItem_OK = False
                    myMsgBoxInfo(nTop, nLeft, "查询条件输入错误。")
                Else
                    CheckSelectItem_OK = True
                End If
            Case "电话"
                If CheckStr(p, 20) = False Then
                    CheckSelectItem_OK = False
                    myMsgBoxInfo(nTop, nLeft, "查询条件输入错误。")
                Else
                    CheckSelectItem_OK = True
                End If
            Case "手机"
                If CheckStr(p, 20) = False Then
                    CheckSelectItem_OK = False
                    myMsgBoxInfo(nTop, nLeft, "查询条件输入错误。")
                Else
                    CheckSelectItem_OK = True
                End If
            Case "生日"
                Try
                    d = CDate(p)
                    CheckSelectItem_OK = True
                Catch ex As Exception
                    CheckSelectItem_OK = False
                    myMsgBoxInfo(nTop, nLeft, "查询条件输入错误。")
                End Try
            Case "Email"
                If CheckStr(p, 20) = False Then
                    CheckSelectItem_OK = False
                    myMsgBoxInfo(nTop, nLeft, "查询条件输入错误。")
                Else
                    CheckSelectItem_OK = True
                End If
            Case "等级"
                If CheckStr(p, 12) = False Then
                    CheckSelectItem_OK = False
                    myMsgBoxInfo(nTop, nLeft, "查询条件输入错误。")
                Else
                    CheckSelectItem_OK = True
                End If
            Case "积分 ="
                If StrIsNumeric(p, 12) = False Then
                    CheckSelectItem_OK = False
                    myMsgBoxInfo(nTop, nLeft, "查询条件输入错误。")
                Else
                    CheckSelectItem_OK = True
                End If
            Case "积分<="
                If StrIsNumeric(p, 12) = False Then
                    CheckSelectItem_OK = False
                    myMsgBoxInfo(nTop, nLeft, "查询条件输入错误。")
                Else
                    CheckSelectItem_OK = True
                End If
            Case "积分>="
                If StrIsNumeric(p, 12) = False Then
                    CheckSelectItem_OK = False
                    myMsgBoxInfo(nTop, nLeft, "查询条件输入错误。")
                Else
                    CheckSelectItem_OK = True
                End If
        End Select
    End Function
    '------------------------------------------------------------
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The condition may be empty only for 所有会员, which ignores TextBox1 in GetSQL.
        If ComboBox1.Text.Trim = "" Then
            myMsgBoxInfo(nTop, nLeft, "请先选择查询项目。")
            ComboBox1.Focus()
            Exit Sub
        End If
        If TextBox1.Text.Trim = "" And String.Compare(ComboBox1.Text.Trim, "所有会员") <> 0 Then
            myMsgBoxInfo(nTop, nLeft, "请先输入查询条件。")
            TextBox1.Focus()
            Exit Sub
        End If
        If CheckSelectItem_OK(TextBox1.Text.Trim) = False Then
            TextBox1.Focus()
            Exit Sub
        End If
        ' Timer1 is paused while the grid is rebuilt and turned back on afterwards, so it is
        ' running after a search even if it was stopped before.
        Timer1.Enabled = False
        SelectMemberInfo(ComboBox1.Text.Trim)
        Timer1.Enabled = True
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Shows an input hint for the chosen search item, keyed on the same texts as
        ' ComboBoxSelectItem_Ini.
        Dim s As String = ComboBox1.Text
        Select Case s
            Case "所有会员"
                Label20.Text = "提示： 不必输入查询项目。"
            Case "VIP编号"
                Label20.Text = "提示： 请输入数字8位编号。"
            Case "VIP姓名"
                Label20.Text = "提示： 请输入会员名称。"
            Case "地址"
                Label20.Text = "提示： 请输入会员住址。"
            Case "电话"
                Label20.Text = "提示： 请输入会员联系电话。"
            Case "手机"
                Label20.Text = "提示： 请输入会员联系手机号码。"
            Case "生日"
                Label20.Text = "提示： 会员生日格式例(1990-04-23)"
            Case "Email"
                Label20.Text = "提示： 请输入会员生日Email。"
            Case "等级"
                Label20.Text = "提示： 请输入会员等级。"
            Case "积分 ="
                Label20.Text = "提示： 请输入会员积分。"
            Case "积分<="
                Label20.Text = "提示： 请输入会员积分上线。"
            Case "积分>="
                Label20.Text = "提示： 请输入会员积分下线。"
        End Select
    End Sub
    Private Function GetSMSList() As String
        ' Collects column 5 (mobile) of member rows 0 to GetRowsNumber - 2 and puts a semicolon
        ' after each. Mobiles 111 and 222 give "111;222;", and an empty grid gives an empty
        ' string.
        GetSMSList = ""
        Dim j As Integer = 0
        If MySuperDataView1.GetRowsNumber > 1 Then
            For j = 0 To MySuperDataView1.GetRowsNumber - 2
                GetSMSList = GetSMSList & MySuperDataView1.setUnitValue_TextBox(5, j) & ";"
            Next
        End If
    End Function
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' These locals shadow the nTop and nLeft fields and centre the SMS form over this one. A
        ' height of 600, a top of 100 and an SMS form 300 high give 300 + 100 - 150 = 250. The
        ' Integer locals take the division result by implicit rounding.
        Dim nTop As Integer = Me.Height / 2 + Me.Top - XXWH_SMSCENTER.Height / 2
        Dim nLeft As Integer = Me.Width / 2 + Me.Left - XXWH_SMSCENTER.Width / 2
        Dim str As String = GetSMSList()
        ' The position is passed through XXWH_SMSCENTER_Ini, and the collected numbers go into its
        ' TextBox3, before it is shown as an MDI child.
        XXWH_SMSCENTER.XXWH_SMSCENTER_Ini(nTop, nLeft)
        XXWH_SMSCENTER.TextBox3.Text = str
        XXWH_SMSCENTER.MdiParent = Main
        XXWH_SMSCENTER.Show()
    End Sub
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Centred the same way as in Button8, but the position is set straight into Top and Left.
        Dim nTop As Integer = Me.Height / 2 + Me.Top - XXWH_VSWSD.Height / 2
        Dim nLeft As Integer = Me.Width / 2 + Me.Left - XXWH_VSWSD.Width / 2
        Dim str As String = GetSMSList()
        XXWH_VSWSD.Top = nTop
        XXWH_VSWSD.Left = nLeft
        XXWH_VSWSD.Click_OnCase(2)
        XXWH_VSWSD.MdiParent = Main
        XXWH_VSWSD.Show()
    End Sub
    Private Function GetMemberDis(ByVal p As String) As Decimal
        Dim ds As DataSet
        Dim cnStrDB As String
        Dim mySQL As String
        ' Returns the Discount of the named level. It returns 1 when no level has that name, when
        ' its Discount is NULL, or when the query fails.
        GetMemberDis = 0
        mySQL = "select Discount from member_level where memberLevelName='" & SqlStr(p) & "'"
        cnStrDB = "SYXX"
        Try
            ds = FIni_DB_Select(mySQL, cnStrDB)
            If ds.Tables(cnStrDB).Rows.Count <= 0 Then
                GetMemberDis = 1
            ElseIf IsDBNull(ds.Tables(cnStrDB).Rows(0).Item(0)) Then
                GetMemberDis = 1
            Else
                GetMemberDis = ds.Tables(cnStrDB).Rows(0).Item(0)
            End If
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            GetMemberDis = 1
        End Try
    End Function
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' Refreshes the discount when the level changes, including when Timer1_Tick sets the
        ' index. valDis is a Single, so the Decimal from GetMemberDis is narrowed before
        ' MIni_GetRoundFlg.
        Dim valDis As Single = GetMemberDis(ComboBox2.Text.Trim)
        TextBox10.Text = MIni_GetRoundFlg(valDis).ToString("F2")
    End Sub
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        ' Exports the grid. WEXCEL_Name is called with 1 and 7 first, and the headers go into
        ' sheet row 2. Grid cell (column j, row i) is written to sheet row i + 3, column j + 1, so
        ' the first member's name lands in row 3, column 3. The row loop runs from 0 to
        ' GetRowsNumber - 1.
        If MySuperDataView1.GetRowsNumber <= 1 Then Exit Sub
        Dim i As Integer = 0
        Dim j As Integer = 1
        Dim valuestr As String = ""
        WEXCEL_Name(1, 7, "会员列表")

        WEXCEL_WriteHead(2, 1, "序")
        WEXCEL_WriteHead(2, 2, "VIP编码")
        WEXCEL_WriteHead(2, 3, "姓名")
        WEXCEL_WriteHead(2, 4, "等级")
        WEXCEL_WriteHead(2, 5, "性别")
        WEXCEL_WriteHead(2, 6, "手机号")
        WEXCEL_WriteHead(2, 7, "加入时间")
        For i = 0 To MySuperDataView1.GetRowsNumber - 1
            For j = 0 To 6
                ' In VB an empty string compares equal to Nothing, so empty cells also take this
                ' branch and are written as empty strings.
                If IsDBNull(MySuperDataView1.setUnitValue_TextBox(j, i)) Or MySuperDataView1.setUnitValue_TextBox(j, i) = Nothing Then
                    valuestr = ""
                Else
                    valuestr = MySuperDataView1.setUnitValue_TextBox(j, i).ToString.Trim
                End If
                WEXCEL_Write(i + 3, j + 1, valuestr)
            Next
        Next
        ' WEXCEL_Close follows the last write.
        WEXCEL_Close()
    End Sub
End Class

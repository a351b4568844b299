' Runs a borderless, rounded MDI child window for maintaining size groups, where each group is a
' name plus up to nine sizes stored in the SizeGroup table as one backslash-joined Content string.
' SizeGroup_Ini reads every row into the grid, splitting Content across columns 1 to 9, and
' records each row's ID in SizeGroupID_List at the same index as its grid row. Edit and delete use
' that index to find the database ID, so the list must be rebuilt after every change. New and edit
' both open Panel3 and share the Button33 save handler, with SizeGroupCU_Flg choosing insert or
' update. The form moves by mouse drag, and its paint handler keeps the message-box position
' centred on the form.
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices

Public Class XXWH_LBSZ_CMZGL
    '窗体的坐标
    Private MyTop As Integer
    Private MyLeft As Integer

    Private mouse_offset As Point

    '多少个尺码组
    Private SizeGroupID_List As New ArrayList
    Private nFlg1 As Boolean = False
    Private nFlg2 As Boolean = False
    Private nFlg3 As Boolean = False
    Private nFlg4 As Boolean = False
    Private nFlg5 As Boolean = False
    Private nFlg6 As Boolean = False
    Private NowButton As String
    '错误窗体，退出提示窗体显示的坐标
    Private nTop As Single = Me.Height / 2 + Me.Top - MsgFormERROR.Height / 2
    Private nLeft As Single = Me.Width / 2 + Me.Left - MsgFormERROR.Width / 2

    '尺码组新建修改时使用1=新建，0=修改
    Private SizeGroupCU_Flg As Integer = 0
    '修改时记录的尺码组ID
    Private EditSizeGroupID As Object = Nothing

    Public Sub New()
        InitializeComponent()
        ' MouseDown is hooked here instead of through a Handles clause. It records where the drag
        ' started, and MouseMove reads that value.
        AddHandler Me.MouseDown, AddressOf XXWH_LBSZ_CMZGL_MouseDown
    End Sub

    ''' <summary>
    ''' Builds a closed path from four corner arcs, each drawn in a square of side r-1. AddArc joins
    ''' consecutive arcs with straight edges, and CloseFigure adds the left edge. Example: a 400x300
    ''' client rectangle with r=20 is first shifted to (-1,-1), giving Right=399 and Bottom=299. The
    ''' arc squares then start at (-1,-1), (379,-1), (379,279) and (-1,279). Rectangle is a
    ''' structure passed ByVal, so the Offset does not change the caller's value.
    ''' </summary>
    Private Function GetRoundedRectPath(ByVal Rectangle As Rectangle, ByVal r As Integer) As GraphicsPath
        Rectangle.Offset(-1, -1)
        Dim Point = Rectangle.Location
        Dim Size = New Size(r - 1, r - 1)
        Dim ArcRectangle = New Rectangle(Point, Size)
        Dim Path = New GraphicsPath
        Path.AddArc(ArcRectangle, 180, 90)
        ArcRectangle.X = Rectangle.Right - r
        Path.AddArc(ArcRectangle, 270, 90)
        ArcRectangle.Y = Rectangle.Bottom - r
        Path.AddArc(ArcRectangle, 0, 90)
        ArcRectangle.X = Rectangle.Left
        Path.AddArc(ArcRectangle, 90, 90)
        Path.CloseFigure()
        Return Path
    End Function

    Private Sub XXWH_LBSZ_CMZGL_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        '强制重画整个界面
        Me.Refresh()
    End Sub
    '初始化窗体
    Sub XXWH_LBSZ_CMZGL_Ini(ByVal mleft As Integer, ByVal mtop As Integer)
        ' Stores the screen position applied in Load. Load calls this method again with the stored
        ' values, so a caller must set the position by calling it before the form loads.
        MyTop = mtop
        MyLeft = mleft
    End Sub
    ''' <summary>
    ''' Reloads every size group from the database into the grid and rebuilds the ID list. After a
    ''' save or delete, this must run before any further edit or delete.
    ''' </summary>
    Private Sub SizeGroup_Ini()
        Dim strsql As String
        Dim tableName As String
        Dim myds As DataSet

        ' Ordering by ID fixes the row order, so each grid row index and the ID list index refer
        ' to the same record.
        strsql = "select ID, Name, Content from SizeGroup  order by ID"
        tableName = "SYXX"
        Try
            myds = Module_Ini.FIni_DB_Select(strsql, tableName)

            ' Both the ID list and the grid are emptied first, so a reload never appends to stale
            ' rows.
            SizeGroupID_List.Clear()
            MySuperDataView1.ClearMydataview()
            ' An empty SizeGroup table leaves the grid and ID list empty.
            If myds.Tables(tableName).Rows.Count <= 0 Then
                MySuperDataView1.updateHead()
                ' The count shown excludes the grid's last row, which edit and delete also treat
                ' as not holding a group.
                Label3.Text = "共" & MySuperDataView1.GetRowsNumber - 1 & "条"
                myds.Dispose()
                Exit Sub
            End If
            Dim i As Integer = 0
            Dim j As Integer = 0
            Dim gn As String
            Dim gnInt As String
            ' Column 0 receives the name (field 1). Field 2 (Content) is split across the
            ' following columns, with j starting at 1 for each row.
            For i = 0 To myds.Tables(tableName).Rows.Count - 1 Step 1
                j = 1
                With MySuperDataView1
                    .addNewRow = 10
                    .setUnitValue_TextBox(0, i) = myds.Tables(tableName).Rows(i)(1)
                    gn = myds.Tables(tableName).Rows(i)(2)
                    ' Each pass takes MIni_Left of the remaining Content as the next cell and
                    ' continues with MIni_Right. When MIni_Left returns an empty string, the
                    ' remainder goes into the current cell and the loop ends.
                    While True
                        gnInt = MIni_Left(gn, "\")
                        If gnInt = "" Then
                            .setUnitValue_TextBox(j, i) = gn
                            Exit While
                        Else
                            .setUnitValue_TextBox(j, i) = gnInt
                            j = j + 1
                            gn = MIni_Right(gn, "\")
                        End If
                    End While
                End With

                ' The ID is added at index i, matching the grid row just written.
                SizeGroupID_List.Add(myds.Tables(tableName).Rows(i)(0))
            Next
            MySuperDataView1.updateHead()
            Label3.Text = "共" & MySuperDataView1.GetRowsNumber - 1 & "条"
            myds.Clear()
            myds.Dispose()

        Catch ex As Exception
            ' Any failure during the load only shows an error box, and the grid may be left partly
            ' filled.
            Call Module_Ini.myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    Private Sub XXWH_LBSZ_CMZGL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This reassigns MyLeft and MyTop to themselves. The actual position comes from an earlier
        ' external call to the Ini method.
        Call Me.XXWH_LBSZ_CMZGL_Ini(MyLeft, MyTop)


        '设置任意形状窗体 


        Dim Path = GetRoundedRectPath(Me.ClientRectangle, 20)  '得到圆角边缘的路径 
        ' Clipping the window to the rounded path gives it rounded corners. The path is computed
        ' once, from the client rectangle at load time.
        Me.Region = New Region(Path)

        ' As an MDI child, the form is positioned in the main form's client coordinates, which is
        ' why the drag code converts through Parent.
        Me.MdiParent = My.Forms.Main
        Me.Top = MyTop
        Me.Left = MyLeft


        ' There are ten text columns: the group name plus nine size slots, matching TextBox1 to
        ' TextBox10 in the edit panel. Columns must exist before SizeGroup_Ini writes cells.
        With MySuperDataView1
            .setTextBoxColumn("组名", "组名")
            .setTextBoxColumn("1", "1")
            .setTextBoxColumn("2", "2")
            .setTextBoxColumn("3", "3")
            .setTextBoxColumn("4", "4")
            .setTextBoxColumn("5", "5")
            .setTextBoxColumn("6", "6")
            .setTextBoxColumn("7", "7")
            .setTextBoxColumn("8", "8")
            .setTextBoxColumn("9", "9")
            .SetHead(0, 60)
            .SetHead(1, 0)
            .SetHead(2, 0)
            .SetHead(3, 0)
            .SetHead(4, 0)
            .SetHead(5, 0)
            .SetHead(6, 0)
            .SetHead(7, 0)
            .SetHead(8, 0)
            .SetHead(9, 0)
            .setRowReadOnly(0) = True
            .setColumnsReadOnly(0) = True
        End With
        Call SizeGroup_Ini()

        ' Two 2-pixel Fixed3D labels act as separator lines along the top and bottom edges of
        ' Panel3.
        Dim r1 As New Label
        Dim r2 As New Label
        Panel3.Controls.Add(r1)
        Panel3.Controls.Add(r2)
        With r1
            .Top = 0
            .Left = 0
            .Width = Panel3.Width
            .Height = 2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
        End With

        With r2
            .Top = Panel3.Height - 2
            .Left = 0
            .Width = Panel3.Width
            .Height = 2
            .Text = ""
            .BorderStyle = BorderStyle.Fixed3D
        End With

        ' The edit panel stays hidden until New or Edit opens it.
        Panel3.Visible = False
    End Sub

    '边框
    Private Sub XXWH_LBSZ_CMZGL_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' While the left or right button is held, the form moves so the cursor keeps the offset
        ' recorded on MouseDown. Example: pressed at (30,10) inside the form with the cursor at
        ' (500,200) in the parent, the form goes to (470,190).
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            Dim p As Point = Me.Parent.PointToClient(MousePosition)
            p.Offset(0 - mouse_offset.X, 0 - mouse_offset.Y)
            sender.findform.location = p
            ' Repainting here also runs the paint handler, which refreshes the message-box
            ' coordinates for the new position.
            Me.Refresh() '强制重画整个界面
        End If
    End Sub

    Private Sub XXWH_LBSZ_CMZGL_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        mouse_offset = New Point(e.X, e.Y)
    End Sub
    '边框
    Private Sub XXWH_LBSZ_CMZGL_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        '标记A
        Using borderPen As New Pen(Color.Gray)
            ' The border is drawn one pixel narrower on the right than at the bottom.
            e.Graphics.DrawRectangle(borderPen, Me.ClientRectangle.X, Me.ClientRectangle.Y, Me.ClientRectangle.Width - 2, Me.ClientRectangle.Height - 1)
        End Using
        ' Centres message boxes on the form. Example: a 600x400 form at (100,50) and a 300x150
        ' MsgFormERROR give nTop = 200+50-75 = 175 and nLeft = 300+100-150 = 250.
        nTop = Me.Height / 2 + Me.Top - MsgFormERROR.Height / 2
        nLeft = Me.Width / 2 + Me.Left - MsgFormERROR.Width / 2
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' Close followed by Dispose. The close button's image changes with the mouse state in the
        ' three handlers below.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        FIni_SetBackImage(PictureBox2, "./img/child_Close3.gif")
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        FIni_SetBackImage(PictureBox2, "./img/child_Close2.gif")
    End Sub

    Private Sub PictureBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove
        FIni_SetBackImage(PictureBox2, "./img/child_close.gif")
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' While the panel is open, new, edit, delete and exit are disabled, so the ID list and
        ' SizeGroupCU_Flg cannot change under an unsaved entry.
        Button6.Enabled = False
        Button10.Enabled = False
        Button20.Enabled = False
        Button21.Enabled = False
        Panel3.Visible = True
        Label4.Text = "新建尺码组"
        Button33.Text = "新建"
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        TextBox10.Text = ""

        ' Flag 1 makes Button33_Click insert rather than update.
        SizeGroupCU_Flg = 1
    End Sub

    ''' <summary>
    ''' Cancels the panel without touching the database and restores the buttons. The flag is left
    ''' as is because both New and Edit set it again when opened.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Button6.Enabled = True
        Button10.Enabled = True
        Button20.Enabled = True
        Button21.Enabled = True
        Panel3.Visible = False
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        TextBox10.Text = ""
    End Sub

    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click

        Dim strc2 As String
        Dim strsql As String

        Dim sizeGroupName As String
        Dim sizeGroupNR As String   '为输入的内容组合的带分割符“\”的尺寸组内容

        Dim NowsizeGroupNumber1_str As String
        Dim NowsizeGroupNumber2_str As String
        Dim NowsizeGroupNumber3_str As String
        Dim NowsizeGroupNumber4_str As String
        Dim NowsizeGroupNumber5_str As String
        Dim NowsizeGroupNumber6_str As String
        Dim NowsizeGroupNumber7_str As String
        Dim NowsizeGroupNumber8_str As String
        Dim NowsizeGroupNumber9_str As String
        Dim NowsizeGroupNumber10_str As String


        sizeGroupName = TextBox1.Text.Trim
        NowsizeGroupNumber1_str = TextBox2.Text.Trim
        NowsizeGroupNumber2_str = TextBox3.Text.Trim
        NowsizeGroupNumber3_str = TextBox4.Text.Trim
        NowsizeGroupNumber4_str = TextBox5.Text.Trim
        NowsizeGroupNumber5_str = TextBox6.Text.Trim
        NowsizeGroupNumber6_str = TextBox7.Text.Trim
        NowsizeGroupNumber7_str = TextBox8.Text.Trim
        NowsizeGroupNumber8_str = TextBox9.Text.Trim
        NowsizeGroupNumber9_str = TextBox10.Text.Trim


        ' Validation stops at the first failing box: that box is cleared and focused, a message is
        ' shown, and nothing is saved. The name goes through CheckStr with 4, and each size goes
        ' through MIni_CheckStr with 5.
        If CheckStr(sizeGroupName, 4) = False Then
            TextBox1.Text = ""
            TextBox1.Focus()
            Call Module_Ini.myMsgBoxInfo(nTop, nLeft, "尺码组名输入错误，尺码组不能为空和包含单双引号，请重新输入。")
            Exit Sub
        End If
        If MIni_CheckStr(NowsizeGroupNumber1_str, 5) = False Then
            TextBox2.Text = ""
            TextBox2.Focus()
            Call Module_Ini.myMsgBoxInfo(nTop, nLeft, "尺码输入错误，尺码组不能包含单双引号，请重新输入。")
            Exit Sub
        End If
        If MIni_CheckStr(NowsizeGroupNumber2_str, 5) = False Then
            TextBox3.Text = ""
            TextBox3.Focus()
            Call Module_Ini.myMsgBoxInfo(nTop, nLeft, "尺码输入错误，尺码组不能包含单双引号，请重新输入。")
            Exit Sub
        End If
        If MIni_CheckStr(NowsizeGroupNumber3_str, 5) = False Then
            TextBox4.Text = ""
            TextBox4.Focus()
            Call Module_Ini.myMsgBoxInfo(nTop, nLeft, "尺码输入错误，尺码组不能包含单双引号，请重新输入。")
            Exit Sub
        End If
        If MIni_CheckStr(NowsizeGroupNumber4_str, 5) = False Then
            TextBox5.Text = ""
            TextBox5.Focus()
            Call Module_Ini.myMsgBoxInfo(nTop, nLeft, "尺码输入错误，尺码组不能包含单双引号，请重新输入。")
            Exit Sub
        End If
        If MIni_CheckStr(NowsizeGroupNumber5_str, 5) = False Then
            TextBox6.Text = ""
            TextBox6.Focus()
            Call Module_Ini.myMsgBoxInfo(nTop, nLeft, "尺码输入错误，尺码组不能包含单双引号，请重新输入。")
            Exit Sub
        End If
        If MIni_CheckStr(NowsizeGroupNumber6_str, 5) = False Then
            TextBox7.Text = ""
            TextBox7.Focus()
            Call Module_Ini.myMsgBoxInfo(nTop, nLeft, "尺码输入错误，尺码组不能包含单双引号，请重新输入。")
            Exit Sub
        End If
        If MIni_CheckStr(NowsizeGroupNumber7_str, 5) = False Then
            TextBox8.Text = ""
            TextBox8.Focus()
            Call Module_Ini.myMsgBoxInfo(nTop, nLeft, "尺码输入错误，尺码组不能包含单双引号，请重新输入。")
            Exit Sub
        End If
        If MIni_CheckStr(NowsizeGroupNumber8_str, 5) = False Then
            TextBox9.Text = ""
            TextBox9.Focus()
            Call Module_Ini.myMsgBoxInfo(nTop, nLeft, "尺码输入错误，尺码组不能包含单双引号，请重新输入。")
            Exit Sub
        End If
        If MIni_CheckStr(NowsizeGroupNumber9_str, 5) = False Then
            TextBox10.Text = ""
            TextBox10.Focus()
            Call Module_Ini.myMsgBoxInfo(nTop, nLeft, "尺码输入错误，尺码组不能包含单双引号，请重新输入。")
            Exit Sub
        End If
        ' Non-empty sizes are joined in box order with "\" between them, and empty boxes are
        ' skipped so gaps collapse. Example: S, empty, M gives "S\M". If all nine boxes are empty,
        ' Content is an empty string.
        sizeGroupNR = ""
        If NowsizeGroupNumber1_str <> "" Then
            sizeGroupNR = NowsizeGroupNumber1_str
        End If
        If NowsizeGroupNumber2_str <> "" Then
            If sizeGroupNR <> "" Then
                sizeGroupNR = sizeGroupNR & "\" & NowsizeGroupNumber2_str
            Else
                sizeGroupNR = NowsizeGroupNumber2_str
            End If
        End If
        If NowsizeGroupNumber3_str <> "" Then
            If sizeGroupNR <> "" Then
                sizeGroupNR = sizeGroupNR & "\" & NowsizeGroupNumber3_str
            Else
                sizeGroupNR = NowsizeGroupNumber3_str
            End If
        End If
        If NowsizeGroupNumber4_str <> "" Then
            If sizeGroupNR <> "" Then
                sizeGroupNR = sizeGroupNR & "\" & NowsizeGroupNumber4_str
            Else
                sizeGroupNR = NowsizeGroupNumber4_str
            End If
        End If
        If NowsizeGroupNumber5_str <> "" Then
            If sizeGroupNR <> "" Then
                sizeGroupNR = sizeGroupNR & "\" & NowsizeGroupNumber5_str
            Else
                sizeGroupNR = NowsizeGroupNumber5_str
            End If
        End If
        If NowsizeGroupNumber6_str <> "" Then
            If sizeGroupNR <> "" Then
                sizeGroupNR = sizeGroupNR & "\" & NowsizeGroupNumber6_str
            Else
                sizeGroupNR = NowsizeGroupNumber6_str
            End If
        End If
        If NowsizeGroupNumber7_str <> "" Then
            If sizeGroupNR <> "" Then
                sizeGroupNR = sizeGroupNR & "\" & NowsizeGroupNumber7_str
            Else
                sizeGroupNR = NowsizeGroupNumber7_str
            End If
        End If
        If NowsizeGroupNumber8_str <> "" Then
            If sizeGroupNR <> "" Then
                sizeGroupNR = sizeGroupNR & "\" & NowsizeGroupNumber8_str
            Else
                sizeGroupNR = NowsizeGroupNumber8_str
            End If
        End If
        If NowsizeGroupNumber9_str <> "" Then
            If sizeGroupNR <> "" Then
                sizeGroupNR = sizeGroupNR & "\" & NowsizeGroupNumber9_str
            Else
                sizeGroupNR = NowsizeGroupNumber9_str
            End If
        End If

        Try
            Dim NanJing_T_str As String = ""
            ' SizeGroupCU_Flg chooses the statement. A value of 1, set by Button6_Click, inserts
            ' and lets the database assign the ID. A value of 0, set by Button10_Click, updates
            ' the row with EditSizeGroupID.
            If SizeGroupCU_Flg = 1 Then
                NanJing_T_str = "新建"

                strc2 = "insert into SizeGroup (Name, Content) VALUES ('" & sizeGroupName & "', '" & sizeGroupNR & "') "
            Else


                NanJing_T_str = "修改"

                ' The ID is the one recorded by Button10_Click for the row whose values were
                ' loaded into the panel.
                strc2 = "update SizeGroup  set name='" & sizeGroupName & "', Content='" & sizeGroupNR & _
                    "' where ID=" & EditSizeGroupID
            End If

            Call Module_Ini.FIni_DB_Exece(strc2)
            ' Reloading after the write re-reads the grid and realigns SizeGroupID_List with the
            ' new row set, including any newly inserted ID.
            Call Me.SizeGroup_Ini()
            Call Module_Ini.myMsgBoxOK(nTop, nLeft, NanJing_T_str & "尺码组成功！请返回继续其他操作。")
            ' On success the form returns to the same state as Cancel.
            Button6.Enabled = True
            Button10.Enabled = True
            Button20.Enabled = True
            Button21.Enabled = True
            Panel3.Visible = False
            TextBox1.Text = ""
            TextBox2.Text = ""
            TextBox3.Text = ""
            TextBox4.Text = ""
            TextBox5.Text = ""
            TextBox6.Text = ""
            TextBox7.Text = ""
            TextBox8.Text = ""
            TextBox9.Text = ""
            TextBox10.Text = ""
        Catch ex As Exception
            ' On failure the panel stays open with its inputs, so the user can retry.
            Call Module_Ini.myMsgBoxError(nTop, nLeft, "系统错误，请恢复系统或退出重试，如任然有问题请联系我们的客服帮您解决此问题！")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Opens the panel in edit mode, prefilled from the selected grid row.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        Dim NanJing_Num As Integer = MySuperDataView1.GetSelectRowNum
        ' The grid's last row is rejected, because SizeGroupID_List has no entry for it.
        If NanJing_Num = MySuperDataView1.GetRowsNumber - 1 Then
            '操作最后一行，则提示选择错误
            Call Module_Ini.myMsgBoxInfo(nTop, nLeft, "最后一行选择无效，请重新选择。")
            Exit Sub
        End If


        Button6.Enabled = False
        Button10.Enabled = False
        Button20.Enabled = False
        Button21.Enabled = False
        Panel3.Visible = True
        Label4.Text = "修改尺码组"
        Button33.Text = "修改"
        ' Grid column k is copied into TextBox k+1, so the name goes to TextBox1 and the nine size
        ' slots go to TextBox2 to TextBox10. Saving rejoins these with "\".
        TextBox1.Text = MySuperDataView1.GetSelectRowsData(0)
        TextBox2.Text = MySuperDataView1.GetSelectRowsData(1)
        TextBox3.Text = MySuperDataView1.GetSelectRowsData(2)
        TextBox4.Text = MySuperDataView1.GetSelectRowsData(3)
        TextBox5.Text = MySuperDataView1.GetSelectRowsData(4)
        TextBox6.Text = MySuperDataView1.GetSelectRowsData(5)
        TextBox7.Text = MySuperDataView1.GetSelectRowsData(6)
        TextBox8.Text = MySuperDataView1.GetSelectRowsData(7)
        TextBox9.Text = MySuperDataView1.GetSelectRowsData(8)
        TextBox10.Text = MySuperDataView1.GetSelectRowsData(9)
        ' The ID is taken by row index, which relies on the ID list having been rebuilt by the
        ' last SizeGroup_Ini.
        EditSizeGroupID = SizeGroupID_List(NanJing_Num)
        SizeGroupCU_Flg = 0


    End Sub

    ''' <summary>
    ''' Deletes the selected group by its ID, then reloads the grid.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Dim strsql As String

        Dim NanJing_Num As Integer = MySuperDataView1.GetSelectRowNum
        ' As in edit, the last grid row has no ID and is refused.
        If NanJing_Num = MySuperDataView1.GetRowsNumber - 1 Then
            '操作最后一行，则提示选择错误
            Call Module_Ini.myMsgBoxInfo(nTop, nLeft, "最后一行选择无效，请重新选择。")
            Exit Sub
        End If


        Try

            ' The selected row index maps to its database ID through SizeGroupID_List.
            strsql = "delete from  SizeGroup where id =" & SizeGroupID_List(MySuperDataView1.GetSelectRowNum)

            Call Module_Ini.FIni_DB_Exece(strsql)
            ' The reload removes the deleted row from both the grid and the ID list, so later
            ' indices shift down by one.
            Call Me.SizeGroup_Ini()
            Call Module_Ini.myMsgBoxOK(nTop, nLeft, "删除尺码组成功！请返回继续其他操作。")
        Catch ex As Exception
            Call Module_Ini.myMsgBoxError(nTop, nLeft, "系统错误，请恢复系统或退出重试，如任然有问题请联系我们的客服帮您解决此问题！")
            Exit Sub
        End Try
    End Sub
End Class

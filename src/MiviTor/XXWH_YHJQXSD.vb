Imports System.IO
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Public Class XXWH_YHJQXSD

    ''' <summary>
    ''' Set on every MouseDown (the handler is attached in New) to the cursor position in the form's
    ''' own client coordinates. MouseMove subtracts it from the cursor so the grabbed point stays
    ''' under the pointer while the form is dragged.
    ''' </summary>
    Dim mouse_offset As Point        '   鼠标位置


    Dim nFlg1 As Boolean = False    '   DataGridView1.CurrentCell.ColumnIndex 响应变量.
    Dim nFlg2 As Boolean = False
    Dim nFlg3 As Boolean = False
    Dim nFlg4 As Boolean = False
    Dim nFlg5 As Boolean = False

    Dim NowButton As String         '   记录当前位置按钮（供21个按钮使用）

    ''' <summary>
    ''' Filled by XXWH_YHJQXSD_Ini and copied to Top/Left in Load, so XXWH_YHJQXSD_Ini must run
    ''' before the form is shown; otherwise the form opens at 0,0 of its MDI parent.
    ''' </summary>
    Dim myTop As Integer            '   保存窗体的top
    Dim myLeft As Integer           '   保存窗体的Left
    ''' <summary>
    ''' nTop and nLeft are computed once, when the instance's fields are initialised. Every message
    ''' box this form opens uses these same coordinates, no matter where the form is placed in Load
    ''' or dragged later.
    ''' </summary>
    Dim nTop As Single = Me.Height / 2 + Me.Top - MsgFormERROR.Height / 2
    Dim nLeft As Single = Me.Width / 2 + Me.Left - MsgFormERROR.Width / 2

    ''' <summary>
    ''' Replaced on every Employee_Ini call. It holds all eight query columns, while the grid shows
    ''' only three. JiSuanID, Button1_Click and MySuperDataView1_Click look up rows in its PubName
    ''' table.
    ''' </summary>
    Dim PubDataSet As DataSet           '   记录所有员工的数据信息
    ''' <summary>
    ''' Must match the table name that Employee_Ini passes to FIni_DB_Select, or every
    ''' Tables(PubName) lookup finds no table.
    ''' </summary>
    Dim PubName As String = "SYXX"      '   记录员工数据表的名称

    ''' <summary>
    ''' Entry 0 is always the default name, added first by HeadShow_Ini, followed by the .png names
    ''' found on disk. The list is filled during Load, so HeadPic_Show cannot be used before Load
    ''' has run.
    ''' </summary>
    Dim HeadPic_List As New ArrayList   '   系统中所有头像的清单列表，全局变量
    ''' <summary>
    ''' Cursor used by the previous/next picture buttons. Form_ReShow resets it to 0 after every
    ''' save or cancel.
    ''' </summary>
    Dim HeadPic_Index As Integer = 0    '   头像索引指针, 默认为第0个
    ''' <summary>
    ''' The file name, not a full path, of the last picture shown through HeadPic_Show.
    ''' Button4_Click writes this value to the pic_APP column.
    ''' </summary>
    Dim HeadPic_Paht As String = "logo.gif"  '     默认的头像

    ''' <summary>
    ''' Button2_Click sets True and Button1_Click sets False. Button4_Click reads it to choose
    ''' between INSERT and UPDATE.
    ''' </summary>
    Dim AddUpdate_Flg As Boolean        '   标记是 添加 True 或者 修改 False

    Public Sub New()
        InitializeComponent()
        ' MouseDown is wired here rather than with Handles. Its only job is to record the grab
        ' point that the MouseMove drag logic needs.
        AddHandler Me.MouseDown, AddressOf XXWH_YHJQXSD_MouseDown
    End Sub

    ''' <summary>
    ''' 形成圆角矩形的轮廓路径
    ''' </summary>
    Private Function GetRoundedRectPath(ByVal Rectangle As Rectangle, _
    ByVal r As Integer) As Drawing2D.GraphicsPath
        ' The other corners are then derived from this shifted rectangle.
        Rectangle.Offset(-1, -1) '这里是为了修正画椭圆的路径，所以，要向上和左便宜1
        Dim p As Point = Rectangle.Location
        Dim GraphicsPath As Drawing2D.GraphicsPath
        Dim x As Rectangle '定义左上边的椭圆
        ' x is the bounding square of one corner arc, (r-1) on each side, and it is moved to each
        ' corner in turn. Example: ClientRectangle 400x300 and r=20 give an offset rectangle at
        ' (-1,-1). The arc boxes then sit at (-1,-1), (379,-1), (379,279) and (-1,279).
        x = New Rectangle(p, New Size(r - 1, r - 1))
        GraphicsPath = New Drawing2D.GraphicsPath '开始形成圆角矩形
        ' The arcs are added clockwise (180°, 270°, 0°, 90° start angles). GraphicsPath joins
        ' consecutive arcs with straight lines, which form the four straight edges.
        GraphicsPath.AddArc(x, 180, 90) '生成左上角椭圆上边的弧
        x.X = Rectangle.Right - r '生成右上角椭圆上边的弧
        GraphicsPath.AddArc(x, 270, 90)
        ' Only Y changes here, so the box moves straight down from the top-right corner to the
        ' bottom-right corner.
        x.Y = Rectangle.Bottom - r
        GraphicsPath.AddArc(x, 0, 90)
        ' Only X changes back, so the last box is the bottom-left corner. CloseFigure then draws
        ' the left edge.
        x.X = Rectangle.Left
        GraphicsPath.AddArc(x, 90, 90)
        GraphicsPath.CloseFigure() '闭合曲线头尾
        Return GraphicsPath
    End Function

    Private Sub XXWH_YHJQXSD_GotFocus(sender As Object, e As System.EventArgs) Handles Me.GotFocus
        ' Forces a full repaint, so the gray border drawn in the Paint handlers is redrawn when
        ' the form regains focus.
        Me.Refresh()
    End Sub

    '''   窗体初始化运行：传入父窗体的位置,作为主体进行计算.
    '''   窗体初始化运行：Parent.position.X和.Y分别代表左上角的坐标.

    Public Sub XXWH_YHJQXSD_Ini(ByVal x As Integer, ByVal y As Integer)
        ' Only stores the values. Load applies them after MdiParent is set, so they are
        ' coordinates inside the MDI parent's client area.
        myTop = y
        myLeft = x

    End Sub

    ''' <summary>
    ''' 员工信息初始化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Employee_Ini()
        ' Reloads both PubDataSet and the grid. It runs at Load and again after every save or
        ' delete.
        Dim MyDataSet As DataSet        '   创建数据集。
        Dim Myzifu As String = "SYXX"
        Dim Mysql As String
        ' The column order is relied on by index elsewhere: 0 employeeID, 1 Name, 2 mobile, 3
        ' address, 4 EmployeetypeName, 5 popedom, 6 pic_APP, 7 passWD. Reordering the SELECT would
        ' break MySuperDataView1_Click and Button1_Click.
        Mysql = "select employeeID, Name, mobile, address, EmployeetypeName, employee.popedom, pic_APP, passWD  from employee, employeeID_type where employee.EmployeetypeID = employeeID_type.EmployeetypeID   order by employeeID"

        Try
            MyDataSet = FIni_DB_Select(Mysql, Myzifu)
            ' PubDataSet is replaced before the row check, so an empty result still becomes the
            ' lookup source.
            PubDataSet = MyDataSet
            ' On an empty table the method returns before ClearMydataview. The grid then keeps
            ' whatever rows it showed before.
            If MyDataSet.Tables(Myzifu).Rows.Count <= 0 Then
                myMsgBoxOK(nTop, nLeft, "系统里还没有员工信息，请确认完成设置。")
                Exit Sub
            End If
            Dim i As Integer = 0            '   初始化循环遍历变量

            ' Clearing first keeps reloads after save or delete from appending to the old rows.
            MySuperDataView1.ClearMydataview()
            '   为新添加行的各个单元格进行赋值
            '   表中字段里：信息，是对应WHERE条件后的一条记录信息，共有三列
            For i = 0 To MyDataSet.Tables(Myzifu).Rows.Count - 1
                With MySuperDataView1
                    .addNewRow = 4
                    ' Grid row i takes columns 0-2 of data row i, the three columns defined in
                    ' Load. The other five columns stay only in PubDataSet.
                    .setUnitValue_TextBox(0, i) = MyDataSet.Tables(Myzifu).Rows(i)(0)
                    .setUnitValue_TextBox(1, i) = MyDataSet.Tables(Myzifu).Rows(i)(1)
                    .setUnitValue_TextBox(2, i) = MyDataSet.Tables(Myzifu).Rows(i)(2)
                End With
            Next
            MySuperDataView1.updateHead()

        Catch ex As Exception
            ' Any failure lands here, including a missing table. Rows already written to the grid
            ' before the failure stay there.
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try

    End Sub

    ''' <summary>
    ''' 窗体再刷新
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Form_ReShow()

        ' Returns the form to view mode: every input is locked, Button1-3 (edit, add, delete) are
        ' enabled, and Button4-5 (save, cancel) are disabled. TextBox1, the employee ID, is never
        ' unlocked by Button1_Click or Button2_Click, so the ID can only be set by code.
        TextBox1.ReadOnly = True
        TextBox2.ReadOnly = True
        TextBox3.ReadOnly = True
        TextBox4.ReadOnly = True
        TextBox5.ReadOnly = True
        TextBox6.ReadOnly = True

        ComboBox1.Enabled = False           '   员工级别
        CheckBox1.Enabled = False           '   权限
        CheckBox2.Enabled = False
        CheckBox3.Enabled = False
        CheckBox4.Enabled = False
        CheckBox5.Enabled = False
        CheckBox6.Enabled = False
        CheckBox7.Enabled = False
        CheckBox8.Enabled = False
        CheckBox9.Enabled = False
        CheckBox10.Enabled = False
        CheckBox11.Enabled = False
        CheckBox12.Enabled = False
        CheckBox13.Enabled = False
        CheckBox14.Enabled = False
        CheckBox15.Enabled = False
        CheckBox16.Enabled = False
        CheckBox17.Enabled = False
        CheckBox19.Enabled = False
        CheckBox20.Enabled = False
        CheckBox21.Enabled = False
        CheckBox22.Enabled = False
        CheckBox23.Enabled = False
        CheckBox24.Enabled = False
        CheckBox25.Enabled = False
        CheckBox26.Enabled = False
        CheckBox27.Enabled = False
        ' CheckBox18 is listed after CheckBox27 here. This matches its position 26 in the popedom
        ' string built by popedomCat.
        CheckBox18.Enabled = False
        CheckBox28.Enabled = False
        CheckBox29.Enabled = False
        CheckBox30.Enabled = False
        CheckBox31.Enabled = False
        CheckBox32.Enabled = False

        Button1.Enabled = True
        Button2.Enabled = True
        Button3.Enabled = True
        Button4.Enabled = False
        Button5.Enabled = False

        ' Re-enables the grid, which Button1_Click disables for the duration of an edit.
        MySuperDataView1.Enabled = True
        ComboBox1.Text = 0
        ' The next previous/next press starts again from the default picture.
        HeadPic_Index = 0
    End Sub

    ''' <summary>
    ''' 员工级别信息，初始化，数据库里只有三个信息，员工级别：0， 1， 2
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Employee_Level_Ini()
        ' Fills ComboBox1 with the type names in EmployeetypeID order.
        ' ComboBox1_SelectedIndexChanged maps list positions 0, 1 and 2 to permission presets, so
        ' that mapping depends on this ORDER BY.
        Dim MyDataSet As DataSet
        Dim Mysql As String
        Dim Myzifu As String

        Mysql = "select EmployeetypeName  from employeeID_type  order by EmployeetypeID"
        Myzifu = "SYXX"

        Try
            MyDataSet = FIni_DB_Select(Mysql, Myzifu)
            ' With no rows, ComboBox1 stays empty and no preset can be chosen through it.
            If MyDataSet.Tables(Myzifu).Rows.Count <= 0 Then
                myMsgBoxOK(nTop, nLeft, "系统没有用户级别信息，可能数据丢失，请重试或初始化系统。")
            Else
                Dim i As Integer = 0    '   初始化循环遍历变量
                For i = 0 To MyDataSet.Tables(Myzifu).Rows.Count - 1
                    ' Items are appended without clearing the list first. The method is only
                    ' called once, from Load, so the list does not repeat.
                    ComboBox1.Items.Add(MyDataSet.Tables(Myzifu).Rows(i)(0))
                Next
            End If

            ' Only the names are kept, and they now live in ComboBox1, so the data set is released
            ' here.
            MyDataSet.Clear()
            MyDataSet.Dispose()

        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    ''' <summary>
    ''' 显示头像
    ''' </summary>
    ''' <param name="n"></param>
    ''' <remarks></remarks>
    Private Sub HeadPic_Show(ByVal n As String)
        ' The index arrives as a String and is converted implicitly for ArrayList.Item; callers
        ' pass integers. The path combines the startup folder, img/HeadPic and the list entry, so
        ' the default name at index 0 is also looked up in that folder.
        PictureBox1.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "/img/HeadPic/" & HeadPic_List.Item(n))
        ' Only the file name is stored. Button4_Click saves it, and MySuperDataView1_Click
        ' rebuilds the same folder path from the saved name.
        HeadPic_Paht = HeadPic_List.Item(n)
    End Sub

    ''' <summary>
    ''' 获取头像，并初始化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub HeadShow_Ini()    '   初始化头像列表
        ' Windows accepts both the backslashes used here and the forward slashes used in
        ' HeadPic_Show.
        Dim HeadPic_Path As Object = Application.StartupPath & "\img\HeadPic\"
        ' The default name always becomes entry 0, before any file found on disk.
        HeadPic_List.Add(HeadPic_Paht)      '   并将默认头像名入全局变量
        ' Dir with a pattern returns the first matching name, or an empty string if none match.
        ' Only .png files are listed, so the default picture is reachable only through index 0.
        Dim HeadPic_Name As String = Dir(HeadPic_Path + "*.png", FileAttribute.Normal)
        Do Until HeadPic_Name = ""  '   遍历所有的图片，直到Dir（）函数返回的值为""
            HeadPic_List.Add(HeadPic_Name)  '  头像名称传入全局变量
            ' Dir with no arguments continues the search started above, so no other Dir call may
            ' run between iterations of this loop.
            HeadPic_Name = Dir()            '   函数获取下一个图片的名称
        Loop
    End Sub

    ''' <summary>
    ''' 窗体大小自动适应
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub XXWH_YHJQXSD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '   设置画圆角矩形的轮廓路径 
        Dim GraphicsPath As Drawing2D.GraphicsPath = GetRoundedRectPath(Me.ClientRectangle, 20)
        '   使整体窗体成为圆角
        Me.Region = New Region(GraphicsPath)

        ' After this, Top/Left are relative to the MDI parent's client area, and Me.Parent becomes
        ' the container that MouseMove converts the cursor into.
        Me.MdiParent = Main
        Me.Top = myTop
        Me.Left = myLeft

        With Panel2
            .Top = 33
            .Left = 11
            ' Panel2 is inset 11 px on the left and right, 33 px at the top and 11 px at the
            ' bottom. For example, an 800x600 form gives Panel2 at (11,33) with size 778x556.
            .Width = Me.Width - 22
            .Height = Me.Height - 44
        End With

        With Panel3
            .Top = 0
            .Left = 0
            ' The division produces a Double that is rounded on assignment. Panel4 takes Width
            ' minus Panel3.Width, so the two halves always add up exactly to Panel2's width.
            .Width = Panel2.Width / 2
            .Height = Panel2.Height
        End With

        With Panel4
            .Top = 0
            .Left = Panel3.Width
            .Width = Panel2.Width - Panel3.Width
            .Height = Panel2.Height
        End With

        With MySuperDataView1
            .Top = Label3.Top + Label3.Height + 2
            .Left = 3
            .Width = Panel3.Width - 6
            ' The grid takes whatever height is left in Panel3 after GroupBox1, one row of buttons
            ' and a 15 px margin. This line reads MySuperDataView1.Top, so it must stay after the
            ' Top assignment above.
            .Height = Panel3.Height - 15 - GroupBox1.Height - Button1.Height - MySuperDataView1.Top

            ' The three columns receive the values Employee_Ini writes into cells 0-2.
            .setTextBoxColumn("员工编号", "员工编号")
            .setTextBoxColumn("员工姓名", "员工姓名")
            .setTextBoxColumn("联系电话", "联系电话")

            .SetHead(0, 0)
            .SetHead(1, 0)
            .SetHead(2, 0)
            .setRowReadOnly(0) = True
            .setColumnsReadOnly(0) = True
            .setColumnsReadOnly(1) = True
            .setColumnsReadOnly(2) = True
        End With

        ' Must run after the columns are defined, because it writes cells by column index.
        Employee_Ini()

        With GroupBox1
            .Top = MySuperDataView1.Top + MySuperDataView1.Height + 5
            ' Centres GroupBox1 in Panel3 using a fixed width of 328.
            .Left = (Panel3.Width - 328) / 2
        End With

        ' All five buttons share one row just below GroupBox1.
        Button1.Top = GroupBox1.Top + GroupBox1.Height + 5
        Button2.Top = GroupBox1.Top + GroupBox1.Height + 5
        Button3.Top = GroupBox1.Top + GroupBox1.Height + 5
        Button4.Top = GroupBox1.Top + GroupBox1.Height + 5
        Button5.Top = GroupBox1.Top + GroupBox1.Height + 5

        '   员工级别描述 获取初始化
        Employee_Level_Ini()
        '   设置为下拉固定列表
        ComboBox1.DropDownStyle = ComboBoxStyle.DropDownList
        '   表单再生成
        Form_ReShow()

        '   使定时器打开
        Timer1.Enabled = True
        '   系统自带的PictureBox1，用于Panel5的头像显示，头像变量初始化
        HeadShow_Ini()
    End Sub

    Private Sub XXWH_YHJQXSD_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' Either the left or the right button drags the form.
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            ' Converts the cursor to the parent's client coordinates, then subtracts the grab
            ' offset to get the new Location. Example: a grab at (50,10) with the cursor at
            ' (300,200) places the form at (250,190).
            Dim mypostion As Point = Me.Parent.PointToClient(MousePosition)

            mypostion.Offset(0 - mouse_offset.X, 0 - mouse_offset.Y)
            ' sender is this form, because the handler is bound to Me.MouseMove, so FindForm
            ' resolves to the same form through late binding.
            sender.findform.location = mypostion
            Me.Refresh()    '刷新窗体，消除痕迹
        End If
    End Sub

    Private Sub XXWH_YHJQXSD_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        mouse_offset = New Point(e.X, e.Y)
    End Sub

    Private Sub XXWH_YHJQXSD_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Using pen As New Pen(Color.Gray)
            ' Draws the gray outline inside the client area. The right edge is pulled in 2 px and
            ' the bottom edge 1 px, so the lines stay visible.
            e.Graphics.DrawRectangle(pen, 0, 0, Me.ClientRectangle.Width - 2, Me.ClientRectangle.Height - 1)
        End Using
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' Closed and disposed first; the module-level reset then runs.
        Me.Close()
        Me.Dispose()
        '   重新初始化小窗口字典。
        FIni_MiniFormClear()
    End Sub

    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        ' Pressed image. The MouseMove and MouseLeave handlers swap in the hover image and the
        ' normal image.
        FIni_SetBackImage(PictureBox2, "./img/child_Close3.gif")
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        '   当鼠标离开控件的时候，恢复图片
        FIni_SetBackImage(PictureBox2, "./img/child_Close2.gif")
    End Sub

    Private Sub PictureBox2_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove
        '   当鼠标进入控件的时候，改变图片
        FIni_SetBackImage(PictureBox2, "./img/child_close.gif")
    End Sub

    Private Sub Panel3_Paint(sender As Object, e As PaintEventArgs) Handles Panel3.Paint
        ' The rectangle follows e.ClipRectangle, the area being repainted. It traces the whole
        ' panel only on a full repaint. Panel4 is drawn the same way.
        e.Graphics.DrawRectangle(New Pen(Color.Gray), e.ClipRectangle.X, e.ClipRectangle.Y, e.ClipRectangle.Width - 1, e.ClipRectangle.Height - 1)
    End Sub

    Private Sub Panel4_Paint(sender As Object, e As PaintEventArgs) Handles Panel4.Paint
        e.Graphics.DrawRectangle(New Pen(Color.Gray), e.ClipRectangle.X, e.ClipRectangle.Y, e.ClipRectangle.Width - 1, e.ClipRectangle.Height - 1)

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

    End Sub

    ''' <summary>
    ''' 获取员工ID信息
    ''' </summary>
    ''' <param name="n">员工的序号N，2位，不足2位前面补0</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function JiSuanID(ByVal n As Integer) As String
        '   查询数据库下个员工号这条记录担保信息，并返回。
        Dim Mysql As String = ""
        ' The custom format "yMM" gives the year within the century without padding, then the
        ' month as two digits.
        Dim times1 As String = Now().Date.ToString("yMM")
        Dim times2 As String
        Dim myRows() As DataRow
        Dim myTable As DataTable

        times2 = n
        ' n is padded to two digits and appended. For example, n=7 adds "07" after the year and
        ' month part. Numbers of 100 or more would add three digits.
        times2 = times1 & times2.PadLeft(2, "0"c)
        '   先查询用户是否已存在
        myTable = PubDataSet.Tables(PubName)
        ' The ID is placed in the filter without quotes, so the comparison follows DataTable
        ' expression rules for the employeeID column's type.
        myRows = myTable.Select("employeeID=" & times2)
        ' A match means the number is taken; the empty string tells Button2_Click to try the next
        ' one.
        If myRows.Length > 0 Then
            Mysql = ""
            Return Mysql
        Else
            Mysql = times2
        End If
        JiSuanID = Mysql
    End Function

    ''' <summary>
    ''' 添加新员工
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        '   标记操作
        AddUpdate_Flg = True

        '   可输入
        TextBox2.ReadOnly = False
        TextBox3.ReadOnly = False
        TextBox4.ReadOnly = False
        TextBox5.ReadOnly = False
        TextBox6.ReadOnly = False
        '   清空
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""

        '   可使用
        ComboBox1.Enabled = True        '   员工级别
        CheckBox1.Enabled = True        '   权限
        CheckBox2.Enabled = True
        CheckBox3.Enabled = True
        CheckBox4.Enabled = True
        CheckBox5.Enabled = True
        CheckBox6.Enabled = True
        CheckBox7.Enabled = True
        CheckBox8.Enabled = True
        CheckBox9.Enabled = True
        CheckBox10.Enabled = True
        CheckBox11.Enabled = True
        CheckBox12.Enabled = True
        CheckBox13.Enabled = True
        CheckBox14.Enabled = True
        CheckBox15.Enabled = True
        CheckBox16.Enabled = True
        CheckBox17.Enabled = True
        CheckBox19.Enabled = True
        CheckBox20.Enabled = True
        CheckBox21.Enabled = True
        CheckBox22.Enabled = True
        CheckBox23.Enabled = True
        CheckBox24.Enabled = True
        CheckBox25.Enabled = True
        CheckBox26.Enabled = True
        CheckBox27.Enabled = True
        CheckBox18.Enabled = True
        CheckBox28.Enabled = True
        CheckBox29.Enabled = True
        CheckBox30.Enabled = True
        CheckBox31.Enabled = True
        CheckBox32.Enabled = True

        '   其他按钮相应禁止或者保持不变
        Button1.Enabled = False
        Button2.Enabled = False
        Button3.Enabled = False
        Button4.Enabled = True
        Button5.Enabled = True

        '   关闭定时器
        Timer1.Enabled = False
        '   获取员工级别 2 0  注意主要是计算员工ID的时候需要
        ComboBox1.SelectedIndex = 0
        '   显示员工编号及最终状态：True 赋值给员工编号 False 通知不能再添加用户按钮
        Dim times As Integer
        Dim times_1 As String = ""

        '   看本月是第几个员工
        For times = 1 To 99
            times_1 = JiSuanID(times)
            If times_1 <> "" Then
                Exit For
            End If
        Next

        If times > 100 Then
            myMsgBoxInfo(nTop, nLeft, "本月新添加员工超限，请清理系统后再添加新员工。")
            Form_ReShow()
            Exit Sub
        End If

        ' TextBox1 stays read-only, so the generated ID is the one that gets saved.
        TextBox1.Text = times_1

        '   获取系统默认头像
        HeadPic_Show(0)

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Leaves edit or add mode without touching the database. Values already typed stay in the
        ' boxes.
        Form_ReShow()
    End Sub

    Private Sub PictureBox4_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseDown
        PictureBox4.BackgroundImage = Image.FromFile(Application.StartupPath & "/img/0782.gif")
        ' The picture at the current index is shown first, and only then does the index step back,
        ' wrapping from 0 to the last entry. Example with 5 entries and index 0: the press shows
        ' entry 0 and sets the index to 4, so the next press shows entry 4.
        HeadPic_Show(HeadPic_Index)
        '   调整头像索引位置后再显示
        If HeadPic_Index = 0 Then
            HeadPic_Index = HeadPic_List.Count - 1
        Else
            HeadPic_Index = HeadPic_Index - 1
        End If
    End Sub

    Private Sub PictureBox4_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseUp
        PictureBox4.BackgroundImage = Image.FromFile(Application.StartupPath & "/img/078.gif")
    End Sub

    Private Sub PictureBox5_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox5.MouseDown
        PictureBox5.BackgroundImage = Image.FromFile(Application.StartupPath & "/img/0772.gif")
        HeadPic_Show(HeadPic_Index)
        '   调整头像索引位置后再显示
        If HeadPic_Index = HeadPic_List.Count - 1 Then
            HeadPic_Index = 0
        Else
            HeadPic_Index = HeadPic_Index + 1
        End If
    End Sub

    Private Sub PictureBox5_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox5.MouseUp
        PictureBox5.BackgroundImage = Image.FromFile(Application.StartupPath & "/img/077.gif")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        '   标记操作
        AddUpdate_Flg = False

        '   可输入
        TextBox2.ReadOnly = False
        TextBox3.ReadOnly = False
        TextBox4.ReadOnly = False
        TextBox5.ReadOnly = False
        TextBox6.ReadOnly = False

        '   可使用
        ComboBox1.Enabled = True        '   员工级别
        CheckBox1.Enabled = True        '   权限
        CheckBox2.Enabled = True
        CheckBox3.Enabled = True
        CheckBox4.Enabled = True
        CheckBox5.Enabled = True
        CheckBox6.Enabled = True
        CheckBox7.Enabled = True
        CheckBox8.Enabled = True
        CheckBox9.Enabled = True
        CheckBox10.Enabled = True
        CheckBox11.Enabled = True
        CheckBox12.Enabled = True
        CheckBox13.Enabled = True
        CheckBox14.Enabled = True
        CheckBox15.Enabled = True
        CheckBox16.Enabled = True
        CheckBox17.Enabled = True
        CheckBox19.Enabled = True
        CheckBox20.Enabled = True
        CheckBox21.Enabled = True
        CheckBox22.Enabled = True
        CheckBox23.Enabled = True
        CheckBox24.Enabled = True
        CheckBox25.Enabled = True
        CheckBox26.Enabled = True
        CheckBox27.Enabled = True
        CheckBox18.Enabled = True
        CheckBox28.Enabled = True
        CheckBox29.Enabled = True
        CheckBox30.Enabled = True
        CheckBox31.Enabled = True
        CheckBox32.Enabled = True

        '   其他按钮相应禁止或者保持不变
        Button1.Enabled = False
        Button2.Enabled = False
        Button3.Enabled = False
        Button4.Enabled = True
        Button5.Enabled = True

        '   关闭定时器
        Timer1.Enabled = False

        '   将现在的员工信息赋值给 TextBox1 中
        '   进行信息设置，SQL查询语句，数据AOAPTER，数据集DS
        MySuperDataView1.Enabled = False  '   修改的主要地方，USERCONTL1失效

        '   声明数据行变量 
        Dim myrow As DataRow
        Dim myrows() As DataRow
        Dim myTable As DataTable

        ' 选择行获取，然后获取第0列的值 
        ' 使用 选择的行号进行当前行号的获取，不能对单元格直接操作
        myTable = PubDataSet.Tables(PubName)
        ' Column 0 of the selected grid row is the employeeID, which finds the full row in
        ' PubDataSet.
        myrows = myTable.Select("employeeID=" & MySuperDataView1.GetSelectRowsData(0))

        If myrows.Length = 0 Then
            ' With no match, the method returns with edit mode already switched on.
            Exit Sub
        End If
        myrow = myrows(0)
        '   对其取值  所有类型转换成字符串，然后再转换回来
        TextBox3.Text = myrow(7)
        TextBox6.Text = myrow(7)

    End Sub

    ''' <summary>
    ''' Builds a 32-character string of '1' and '0', one character per check box in a fixed order.
    ''' MySuperDataView1_Click reads the same positions back with MIni_CheckRight. Example: only
    ''' CheckBox1 and CheckBox25 ticked gives '1' at positions 0 and 22 and '0' everywhere else.
    ''' </summary>
    Private Function popedomCat() As String
        '   处理员工权限信息
        Dim myString As String = ""
        If CheckBox1.Checked = True Then
            myString = "1"
        Else
            myString = "0"
        End If
        If CheckBox2.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox3.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox4.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox5.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox6.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox7.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox8.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox9.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox10.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox11.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox12.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox13.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox14.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox15.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox16.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox17.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        ' CheckBox18 is skipped here, so positions 17-21 belong to CheckBox19-23.
        If CheckBox19.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox20.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox21.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox22.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox23.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        ' CheckBox25 takes position 22, ahead of CheckBox24 at 23. The reader in
        ' MySuperDataView1_Click uses the same swap.
        If CheckBox25.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox24.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox26.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox27.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        ' CheckBox18 takes position 26, and CheckBox28-32 follow at 27-31.
        If CheckBox18.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox28.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox29.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox30.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox31.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        If CheckBox32.Checked = True Then
            myString = myString & "1"
        Else
            myString = myString & "0"
        End If
        Return myString
    End Function

    ''' <summary>
    ''' Turns a type name from ComboBox1 into its EmployeetypeID. It falls back to 1 for an empty
    ''' name, when no row matches, and when the query throws before an ID was read.
    ''' </summary>
    Private Function GetEmployeetTypeID(ByVal Type As String) As Integer
        '   类型Employeetype  是字符串级别，即员工备注的级别1： 具体的类型Integer
        Dim Mydefault As String = 1
        If Type = "" Then
            Mydefault = 1
            Return Mydefault
        End If

        '   SQL命令串，数据适配器，数据集
        Dim Mysql As String
        Dim MyDataSet As DataSet
        Dim Myzifu As String

        '   初始化SQL命名串
        Mysql = "select EmployeetypeID  " & _
                "from  employeeID_type  " & _
                "where EmployeetypeName='" & Type.Replace("'", "''") & "'"
        '   固定值
        Myzifu = "SYXX"

        Try
            MyDataSet = FIni_DB_Select(Mysql, Myzifu)
            If MyDataSet.Tables(Myzifu).Rows.Count <= 0 Then
                myMsgBoxInfo(nTop, nLeft, "系统出错，请恢复系统后重新操作。")
                Mydefault = 1
            Else
                ' If the name is stored more than once, the first row's ID is used.
                Mydefault = MyDataSet.Tables(Myzifu).Rows(0)(0)
            End If

            MyDataSet.Clear()
            MyDataSet.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try

        Return Mydefault
    End Function

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        '   将TextBox值赋值给对应变量
        Dim employeeID As String = TextBox1.Text.Trim
        Dim Name As String = TextBox2.Text.Trim
        Dim passWD As String = TextBox3.Text.Trim
        Dim passWD_1 As String = TextBox6.Text.Trim
        Dim SQL As String
        Dim Address As String = TextBox5.Text.Trim
        Dim EmployeetypeName As String = ComboBox1.Text
        Dim popedom As String = popedomCat()
        Dim pic_APP As String = HeadPic_Paht
        Dim mobile As String = TextBox4.Text.Trim
        Dim EmployeetypeID As String = GetEmployeetTypeID(EmployeetypeName)
        ' Now.Date has no time part, so the time portion is always 00:00:00. The same value is
        ' written to joinedTime on both INSERT and UPDATE.
        Dim ChangeTime As String = Now.Date.ToString("yyyy-MM-dd HH:mm:ss")
        Dim ADDorChange As String

        ' Each check that fails shows a message, clears and focuses the offending box, and exits
        ' before anything is written.
        If CheckStr(Name, 6) = False Then
            myMsgBoxInfo(nTop, nLeft, "员工名称不能为空，不能包含单双引号。请重试。")
            TextBox2.Text = ""
            TextBox2.Focus()
            Exit Sub
        End If

        ' Besides CheckStr, the trimmed password must be exactly 6 characters long.
        If CheckStr(passWD, 6) = False Or passWD.Length <> 6 Then
            myMsgBoxInfo(nTop, nLeft, "密码不能为空必须为6位，不能包含单双引号。请重试。")
            TextBox3.Text = ""
            TextBox3.Focus()
            Exit Sub
        End If


        If CheckStr(passWD_1, 6) = False Or passWD_1.Length <> 6 Then
            myMsgBoxInfo(nTop, nLeft, "密码不能为空必须为6位，不能包含单双引号。请重试。")
            TextBox6.Text = ""
            TextBox6.Focus()
            Exit Sub
        End If


        If CheckStr(mobile, 15) = False Then
            myMsgBoxInfo(nTop, nLeft, "联系电话不能为空，不能包含单双引号。请重试。")
            TextBox4.Text = ""
            TextBox4.Focus()
            Exit Sub
        End If

        If MIni_CheckStr(Address, 50) = False Then
            myMsgBoxInfo(nTop, nLeft, "地址不能包含单双引号。请重试。")
            TextBox5.Text = ""
            TextBox5.Focus()
            Exit Sub
        End If

        ' Compared after Trim, so surrounding spaces do not count. On a mismatch both boxes are
        ' cleared.
        If passWD <> passWD_1 Then
            myMsgBoxInfo(nTop, nLeft, "密码和重复密码必须相同。请重试。")
            TextBox3.Text = ""
            TextBox6.Text = ""
            TextBox3.Focus()
            Exit Sub
        End If

        '   进入执行
        Try
            If AddUpdate_Flg = True Then
                '   添加
                ADDorChange = "添加"
                ' Single quotes in the free-text values are doubled for the SQL literal. popedom
                ' contains only 0 and 1 characters, and EmployeetypeID is a number written without
                ' quotes.
                SQL = "insert into  employee (employeeID, name, passWD, EmployeetypeID, popedom, mobile, address, pic_APP, joinedTime) " & _
                "values ('" & _
                employeeID.Replace("'", "''") & "','" & _
                Name.Replace("'", "''") & "','" & _
                passWD.Replace("'", "''") & "'," & _
                EmployeetypeID & ",'" & _
                popedom & "','" & _
                mobile.Replace("'", "''") & "','" & _
                Address.Replace("'", "''") & "','" & _
                pic_APP.Replace("'", "''") & "','" & _
                ChangeTime & "')"

            Else
                ADDorChange = "修改"
                ' The row is located by employeeID, which cannot be changed in edit mode because
                ' TextBox1 stays read-only.
                SQL = "update  employee  " & _
                      "set  name='" & Name.Replace("'", "''") & "', " & _
                      "passWD='" & passWD.Replace("'", "''") & "', " & _
                      "EmployeetypeID=" & EmployeetypeID & ", " & _
                      "popedom='" & popedom & "', " & _
                      "mobile='" & mobile.Replace("'", "''") & "', " & _
                      "address='" & Address.Replace("'", "''") & "', " & _
                      "pic_APP='" & pic_APP.Replace("'", "''") & "', " & _
                      "joinedTime='" & ChangeTime & "' " & _
                      "where employeeID='" & employeeID.Replace("'", "''") & "'"

            End If

            ' On success, the form returns to view mode and both the grid and PubDataSet are
            ' reloaded, so later lookups see the change.
            FIni_DB_Exece(SQL)
            Form_ReShow()
            Employee_Ini()

            myMsgBoxOK(nTop, nLeft, ADDorChange & "成功！请返回继续其他操作。")
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重试操作或联系我们的客服帮您解决此问题！" & ex.Message)
        End Try

        ' Also runs after a failure, so the form always leaves edit mode. The typed values stay in
        ' the boxes, but Button4 is disabled.
        Form_ReShow()

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            Dim SQL As String = "DELETE " & _
                                "FROM  employee  " & _
                                "where employeeID='" & CStr(MySuperDataView1.GetSelectRowsData(0)).Replace("'", "''") & "'"

            FIni_DB_Exece(SQL)
            Employee_Ini()
            myMsgBoxOK(nTop, nLeft, "删除成功！请返回继续其他操作。")

        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
        End Try
    End Sub

    Private Sub MySuperDataView1_Click(sender As Object, e As EventArgs) Handles MySuperDataView1.Click
        ' Selecting the last grid row does nothing. For example, with 5 grid rows, rows 0-3 load
        ' their details and row 4 is ignored.
        If MySuperDataView1.GetSelectRowNum >= MySuperDataView1.GetRowsNumber - 1 Then
            Exit Sub
        End If

        '   声明数据行变量 
        Dim myrow As DataRow
        Dim myrows() As DataRow
        Dim myTable As DataTable

        ' 选择行获取，然后获取第0列的值 
        ' 使用 选择的行号进行当前行号的获取，不能对单元格直接操作
        myTable = PubDataSet.Tables(PubName)
        myrows = myTable.Select("employeeID=" & MySuperDataView1.GetSelectRowsData(0))

        If myrows.Length = 0 Then
            Exit Sub
        End If
        myrow = myrows(0)
        '   对其取值  所有类型转换成字符串，然后再转换回来
        TextBox1.Text = myrow(0)
        TextBox2.Text = myrow(1)
        TextBox4.Text = myrow(2)
        TextBox5.Text = myrow(3)
        ' Setting the type name can change SelectedIndex and apply a preset. The stored popedom
        ' bits are applied right after, so they overwrite that preset; this order must be kept.
        ComboBox1.Text = myrow(4)

        '   首先做第一快的权限处理
        If MIni_CheckRight(myrow(5), 0) = True Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 1) = True Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 2) = True Then
            CheckBox3.Checked = True
        Else
            CheckBox3.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 3) = True Then
            CheckBox4.Checked = True
        Else
            CheckBox4.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 4) = True Then
            CheckBox5.Checked = True
        Else
            CheckBox5.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 5) = True Then
            CheckBox6.Checked = True
        Else
            CheckBox6.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 6) = True Then
            CheckBox7.Checked = True
        Else
            CheckBox7.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 7) = True Then
            CheckBox8.Checked = True
        Else
            CheckBox8.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 8) = True Then
            CheckBox9.Checked = True
        Else
            CheckBox9.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 9) = True Then
            CheckBox10.Checked = True
        Else
            CheckBox10.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 10) = True Then
            CheckBox11.Checked = True
        Else
            CheckBox11.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 11) = True Then
            CheckBox12.Checked = True
        Else
            CheckBox12.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 12) = True Then
            CheckBox13.Checked = True
        Else
            CheckBox13.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 13) = True Then
            CheckBox14.Checked = True
        Else
            CheckBox14.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 14) = True Then
            CheckBox15.Checked = True
        Else
            CheckBox15.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 15) = True Then
            CheckBox16.Checked = True
        Else
            CheckBox16.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 16) = True Then
            CheckBox17.Checked = True
        Else
            CheckBox17.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 17) = True Then
            CheckBox19.Checked = True
        Else
            CheckBox19.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 18) = True Then
            CheckBox20.Checked = True
        Else
            CheckBox20.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 19) = True Then
            CheckBox21.Checked = True
        Else
            CheckBox21.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 20) = True Then
            CheckBox22.Checked = True
        Else
            CheckBox22.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 21) = True Then
            CheckBox23.Checked = True
        Else
            CheckBox23.Checked = False
        End If

        ' Positions 22 and 23 go to CheckBox25 and CheckBox24, matching the swap in popedomCat.
        If MIni_CheckRight(myrow(5), 22) = True Then
            CheckBox25.Checked = True
        Else
            CheckBox25.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 23) = True Then
            CheckBox24.Checked = True
        Else
            CheckBox24.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 24) = True Then
            CheckBox26.Checked = True
        Else
            CheckBox26.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 25) = True Then
            CheckBox27.Checked = True
        Else
            CheckBox27.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 26) = True Then
            CheckBox18.Checked = True
        Else
            CheckBox18.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 27) = True Then
            CheckBox28.Checked = True
        Else
            CheckBox28.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 28) = True Then
            CheckBox29.Checked = True
        Else
            CheckBox29.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 29) = True Then
            CheckBox30.Checked = True
        Else
            CheckBox30.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 30) = True Then
            CheckBox31.Checked = True
        Else
            CheckBox31.Checked = False
        End If

        If MIni_CheckRight(myrow(5), 31) = True Then
            CheckBox32.Checked = True
        Else
            CheckBox32.Checked = False
        End If

        '   处理头像
        Dim myPicPath As String
        ' Column 6 holds the saved picture file name. If that file is missing, logo.ico from the
        ' img folder is shown instead.
        myPicPath = Application.StartupPath & "/img/HeadPic/" & myrow(6)
        If File.Exists(myPicPath) = False Then
            myPicPath = Application.StartupPath & "/img/logo.ico"
        End If
        ' Only PictureBox1 changes here. HeadPic_Paht keeps its earlier value, and that value is
        ' what Button4_Click writes to pic_APP.
        PictureBox1.BackgroundImage = System.Drawing.Image.FromFile(myPicPath)
    End Sub

    ''' <summary>
    ''' 各种权限设定的初始化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Super_QuanXian_Ini()
        '    （管理员：1）所有权限均有

        CheckBox1.Checked = True            '    销售管理
        CheckBox2.Checked = True            '   进货管理
        CheckBox3.Checked = True            '   销售定货
        CheckBox4.Checked = True            '   VIP管理
        CheckBox5.Checked = True            '   商品浏览
        CheckBox6.Checked = True            '   日销售明细
        CheckBox7.Checked = True            '   采购退回
        CheckBox8.Checked = True            '   库存变动登记
        CheckBox9.Checked = True            '   盘点对照表录入
        CheckBox10.Checked = True           '   网络查询管理
        CheckBox11.Checked = True           '   钱箱及费用管理
        CheckBox12.Checked = True           '   经营利润分析
        CheckBox13.Checked = True           '   进货统计分析
        CheckBox14.Checked = True           '   库存统计分析
        CheckBox15.Checked = True           '   退货统计分析
        CheckBox16.Checked = True           '   销售统计分析
        CheckBox17.Checked = True           '   历史操作记录
        CheckBox19.Checked = True           '   管理系统配置
        CheckBox20.Checked = True           '   基本信息配置
        CheckBox21.Checked = True           '   供应商/品牌设定
        CheckBox22.Checked = True           '   打印外设配置
        CheckBox23.Checked = True           '   数据库管理
        CheckBox25.Checked = True           '   用户及权限设定
        CheckBox24.Checked = True           '   短信中心
        CheckBox26.Checked = True           '   弹出钱箱
        CheckBox27.Checked = True           '   销售退货
        CheckBox18.Checked = True           '   银行卡支付
        CheckBox28.Checked = True           '   会员卡支付
        CheckBox29.Checked = True           '   积分支付
        CheckBox30.Checked = True           '   代金券支付
        CheckBox31.Checked = True           '   代金券管理
        CheckBox32.Checked = True           '   修改售价/折扣

    End Sub

    ''' <summary>
    ''' 用户级别为店长权限设置
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DZ_QuanXian_Ini()
        ' Preset for index 1. Same as the full preset, except CheckBox17, CheckBox23 and
        ' CheckBox25 are cleared.
        CheckBox1.Checked = True            '    销售管理
        CheckBox2.Checked = True            '   进货管理
        CheckBox3.Checked = True            '   销售定货
        CheckBox4.Checked = True            '   VIP管理
        CheckBox5.Checked = True            '   商品浏览
        CheckBox6.Checked = True            '   日销售明细
        CheckBox7.Checked = True            '   采购退回
        CheckBox8.Checked = True            '   库存变动登记
        CheckBox9.Checked = True            '   盘点对照表录入
        CheckBox10.Checked = True           '   网络查询管理
        CheckBox11.Checked = True           '   钱箱及费用管理
        CheckBox12.Checked = True           '   经营利润分析
        CheckBox13.Checked = True           '   进货统计分析
        CheckBox14.Checked = True           '   库存统计分析
        CheckBox15.Checked = True           '   退货统计分析
        CheckBox16.Checked = True           '   销售统计分析
        CheckBox17.Checked = False          '   历史操作记录
        CheckBox19.Checked = True           '   管理系统配置
        CheckBox20.Checked = True           '   基本信息配置
        CheckBox21.Checked = True           '   供应商/品牌设定
        CheckBox22.Checked = True           '   打印外设配置
        CheckBox23.Checked = False          '   数据库管理
        CheckBox25.Checked = False          '   用户及权限设定
        CheckBox24.Checked = True           '   短信中心
        CheckBox26.Checked = True           '   弹出钱箱
        CheckBox27.Checked = True           '   销售退货
        CheckBox18.Checked = True           '   银行卡支付
        CheckBox28.Checked = True           '   会员卡支付
        CheckBox29.Checked = True           '   积分支付
        CheckBox30.Checked = True           '   代金券支付
        CheckBox31.Checked = True           '   代金券管理
        CheckBox32.Checked = True           '   修改售价/折扣
    End Sub

    ''' <summary>
    ''' 用户级别为销售员的权限设置
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub XXY_QuanXian_Ini()

        ' Preset for index 0, which Button2_Click selects for every new employee.
        CheckBox1.Checked = True            '    销售管理
        CheckBox2.Checked = False           '   进货管理
        CheckBox3.Checked = True            '   销售定货
        CheckBox4.Checked = False           '   VIP管理
        CheckBox5.Checked = True            '   商品浏览
        CheckBox6.Checked = True            '   日销售明细
        CheckBox7.Checked = False           '   采购退回
        CheckBox8.Checked = False           '   库存变动登记
        CheckBox9.Checked = True            '   盘点对照表录入
        CheckBox10.Checked = False          '   网络查询管理
        CheckBox11.Checked = False          '   钱箱及费用管理
        CheckBox12.Checked = True           '   经营利润分析
        CheckBox13.Checked = True           '   进货统计分析
        CheckBox14.Checked = True           '   库存统计分析
        CheckBox15.Checked = True           '   退货统计分析
        CheckBox16.Checked = True           '   销售统计分析
        CheckBox17.Checked = False          '   历史操作记录
        CheckBox19.Checked = False          '   管理系统配置
        CheckBox20.Checked = False          '   基本信息配置
        CheckBox21.Checked = False          '   供应商/品牌设定
        CheckBox22.Checked = False          '   打印外设配置
        CheckBox23.Checked = False          '   数据库管理
        CheckBox25.Checked = False          '   用户及权限设定
        CheckBox24.Checked = False          '   短信中心
        CheckBox26.Checked = True           '   弹出钱箱
        CheckBox27.Checked = True           '   销售退货
        CheckBox18.Checked = True           '   银行卡支付
        CheckBox28.Checked = True           '   会员卡支付
        CheckBox29.Checked = True           '   积分支付
        CheckBox30.Checked = True           '   代金券支付
        CheckBox31.Checked = True           '   代金券管理
        CheckBox32.Checked = False           '   修改售价/折扣

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        '   加入值改变事件
        Select Case ComboBox1.SelectedIndex
            Case 0
                XXY_QuanXian_Ini()
            Case 1
                DZ_QuanXian_Ini()
            Case 2
                Super_QuanXian_Ini()
            Case Else

        End Select
    End Sub
End Class

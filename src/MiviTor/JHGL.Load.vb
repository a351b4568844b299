' Sets up the stock-intake (进货) form when it loads. It sizes and lays out the form's panels inside
' the main window's Panel1, and fills the supplier, size-group, season and unit lists. It shows
' the logged-in employee and builds the goods-type tree from parent links. It then picks an unused
' batch number for today. JHGL_Load runs these steps in a fixed order, because later steps
' overwrite labels or move controls that earlier steps set. CheckPiCiNum and Create_PICICode share
' the piCiCheckFailed flag, and the F-key handler sends key presses to the button handlers.
Imports System.Data.OleDb
Imports System.IO.StringReader
Imports System.Data
Imports System.Data.SqlClient
Imports System.Threading
Imports My_TJ_ZHU_TU.FZ
Imports System.Drawing.Drawing2D.GraphicsPath
Imports System.Drawing.Drawing2D

Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Drawing
Partial Public Class JHGL
    Inherits System.Windows.Forms.Form
    '提取所有商品类
    Private Sub ComboBoxSupplier_ShowList()
        Dim dssql As String
        Dim myDataSet As DataSet
        Dim dsName As String
        dssql = "select Name" & _
                " from Supplier" & _
                " order by ID"
        dsName = "SYXX"
        Try
            myDataSet = FIni_DB_Select(dssql, dsName)

            ' Clear and Dispose run only on the success path; after an exception the data set is
            ' left as is and only the generic error box is shown.
            If myDataSet.Tables(dsName).Rows.Count > 0 Then
                Dim i As Integer = 0
                ComboBox7.Items.Clear()
                For i = 0 To myDataSet.Tables(dsName).Rows.Count - 1
                    ComboBox7.Items.Add(myDataSet.Tables(dsName).Rows(i).Item(0))
                Next

            End If
            myDataSet.Clear()
            myDataSet.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub
    '提取所有商品尺码组
    Private Sub ComboBoxSize_ShowList()
        Dim dssql As String
        Dim myDataSet As DataSet
        Dim dsName As String
        dssql = "select Name" & _
                " from SizeGroup" & _
                " order by id"
        dsName = "SYXX"
        Try
            myDataSet = FIni_DB_Select(dssql, dsName)

            If myDataSet.Tables(dsName).Rows.Count > 0 Then
                Dim i As Integer = 0
                ComboBox8.Items.Clear()
                For i = 0 To myDataSet.Tables(dsName).Rows.Count - 1
                    ComboBox8.Items.Add(myDataSet.Tables(dsName).Rows(i).Item(0))
                Next

            End If
            myDataSet.Clear()
            myDataSet.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub
    '提取季节
    Private Sub ComboBoxSeason_ShowList()
        ComboBox9.Items.Clear()

        With ComboBox9
            .Items.Add("春")
            .Items.Add("夏")
            .Items.Add("秋")
            .Items.Add("冬")

        End With
    End Sub
    '提取所有商品单位
    Private Sub ComboBoxUnit_ShowList()
        Dim dssql As String
        Dim myDataSet As DataSet
        Dim myTable As DataTable
        Dim dsName As String
        Dim myHao As Integer
        dssql = "select UnitName" & _
              " from unit " & _
              " order by UnitID"
        dsName = "SYXX"
        Try
            myDataSet = FIni_DB_Select(dssql, dsName)
            If myDataSet.Tables(dsName).Rows.Count <= 0 Then
                myMsgBoxError(nTop, nLeft, "系统错误，请恢复系统重新操作或联系我们的客服帮您解决！")
            Else
                Dim i As Integer = 0
                myHao = 0
                ComboBox10.Items.Clear()

                For i = 0 To myDataSet.Tables(dsName).Rows.Count - 1

                    ComboBox10.Items.Add(myDataSet.Tables(dsName).Rows(i).Item(0))
                Next
            End If

            myDataSet.Clear()
            myDataSet.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")

        End Try
    End Sub
    '控件的ToolTip属性
    Private Sub ToolTip_Ini()
        With ToolTip1
            .IsBalloon = True
            .UseAnimation = True

            .SetToolTip(PictureBox2, "系统帮助自动获取不重复的商品编码。")
            .SetToolTip(PictureBox4, "您可从商品浏览窗口中选择商品编码。")
            .SetToolTip(PictureBox3, "您可从商品类别列表中双击选择商品所属分类。")
            .SetToolTip(Label33, "点击此项可以打开商品分类管理窗口。")
            .SetToolTip(Label35, "点击此项打开颜色管理窗口。")
            .SetToolTip(Label37, "点击此项打开进货商管理窗口。")
            .SetToolTip(Label38, "点击此项打开尺码管理窗口。")
            .SetToolTip(Label48, "点击此项添加新单位。")
            .SetToolTip(Label43, "当前进货表的记录条数，点击提取按钮能显示所选批次的所有进货记录。")
            .SetToolTip(Label44, "当前进货表中进货数量。")
            .SetToolTip(Label45, "当前进货表中铭牌价总合。")
            .SetToolTip(Label46, "当前进货表中进货价总合。")
            .SetToolTip(PictureBox5, "更新商品类别")
            .SetToolTip(PictureBox6, "更新商品颜色")
            .SetToolTip(PictureBox7, "更新进货商")
            .SetToolTip(PictureBox8, "更新尺码")
            .SetToolTip(PictureBox9, "更新单位")
            .SetToolTip(PictureBox11, "关闭")

        End With
    End Sub
    ''' <summary>
    ''' Shows the current user: the code goes to Label47, the name to Label4 and the employee type
    ''' to Label31, read from the join of employee and employeeID_type on EmployeetypeID.
    ''' </summary>
    Private Sub YuanGongInfo_Ini()
        Dim myDataSet As DataSet
        Dim dsName As String
        Dim dssql As String
        dssql = "select name, EmployeetypeName, pic_APP from employee, employeeID_type " & _
                "where employeeID_type.EmployeetypeID=employee.EmployeetypeID and employeeID='" & Replace(Ini_UserCode, "'", "''") & "'"
        dsName = "SYXX"
        Try
            myDataSet = FIni_DB_Select(dssql, dsName)
            If myDataSet.Tables(dsName).Rows.Count <= 0 Then
                myMsgBoxError(nTop, nLeft, "系统错误，请恢复系统重新操作或联系我们的客服帮您解决！")
            Else
                Label47.Text = Ini_UserCode
                Label4.Text = myDataSet.Tables(dsName).Rows(0).Item(0)
                Label31.Text = myDataSet.Tables(dsName).Rows(0).Item(1)
                Dim picName As String
                ' The head picture is read from the img/HeadPic folder under the startup path. If
                ' the file cannot be loaded, the exception is caught after the three labels are
                ' already filled, so they keep their values.
                picName = System.Windows.Forms.Application.StartupPath + "/img/HeadPic/" & myDataSet.Tables(dsName).Rows(0).Item(2)
                PictureBox1.BackgroundImage = Image.FromFile(picName)
            End If

            myDataSet.Clear()
            myDataSet.Dispose()

        Catch ex As Exception

            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")

        End Try
    End Sub
    ''' <summary>
    ''' Set by CheckPiCiNum when its query throws, and reset at the start of each Create_PICICode
    ''' run. This lets the number loop stop instead of showing one error box per candidate.
    ''' </summary>
    Private piCiCheckFailed As Boolean = False
    '检查批次号是否唯一
    Private Function CheckPiCiNum(ByVal pi As String) As Boolean
        Dim dsName As String
        Dim dssql As String
        Dim myDataSet As DataSet

        dssql = "select id from  blockorder where BlockName='" & Replace(pi, "'", "''") & "'"
        dsName = "PICI"
        ' A query error shows a message, returns False and sets piCiCheckFailed, so
        ' Create_PICICode stops trying further numbers.
        CheckPiCiNum = False
        Try
            myDataSet = FIni_DB_Select(dssql, dsName)

            If myDataSet.Tables(dsName).Rows.Count <= 0 Then
                CheckPiCiNum = True
            Else
                CheckPiCiNum = False
            End If

        Catch ex As Exception

            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            CheckPiCiNum = False
            piCiCheckFailed = True
        End Try
    End Function


    '产生批次号； 按年份日期+序号，共10位，不足的补'0' 如：2011092401
    Private Sub Create_PICICode()
        Dim i As Integer = 1
        Dim nPiCiCode As String = ""
        piCiCheckFailed = False

        For i = 1 To 99
            ' Assigning the Integer to a String gives its digits. PadLeft then makes it two wide,
            ' so i = 7 becomes "07" and the code is the yyyyMMdd date plus "07".
            nPiCiCode = i
            nPiCiCode = Now.ToString("yyyyMMdd") & nPiCiCode.PadLeft(2, "0"c)
            If CheckPiCiNum(nPiCiCode) = True Then '没有重复的
                Label39.Text = nPiCiCode
                Label42.Text = "批次号" & nPiCiCode & "进货列表"
                Label10.Text = "0 件"
                Label12.Text = "￥0 元"
                Label13.Text = "￥0 元"
                PubPICI = nPiCiCode

                Exit Sub
            End If
            ' Without this check, a database error would repeat the query and the error box for
            ' every remaining number up to 99.
            If piCiCheckFailed Then Exit Sub
        Next

    End Sub

    '界面控件位置
    Private Sub JieMianPos_Ini()
        If Me.Width >= 1100 Then
            Exit Sub
        End If
        Dim step1 As Single = 0
        If (PictureBox4.Left + PictureBox4.Width + 25) >= Label26.Left Then
            ' step1 is the overlap plus 25. For example, PictureBox4 at Left 400 with Width 20 and
            ' Label26 at 410 gives 420 - 410 + 25 = 35. The combo shrinks by 35 and the pictures
            ' move left by 35, so they end 25 pixels short of the label.
            step1 = (PictureBox4.Left + PictureBox4.Width) - Label26.Left + 25

            ComboBox2.Width = ComboBox2.Width - step1
            PictureBox2.Left = PictureBox2.Left - step1
            PictureBox4.Left = PictureBox4.Left - step1

        End If


        If (PictureBox5.Left + PictureBox5.Width + 25) >= Label27.Left Then
            step1 = (PictureBox5.Left + PictureBox5.Width) - Label27.Left + 25
            ComboBox3.Width = ComboBox3.Width - step1
            PictureBox3.Left = PictureBox3.Left - step1
            Label33.Left = Label33.Left - step1
            PictureBox5.Left = PictureBox5.Left - step1

        End If

        If (PictureBox6.Left + PictureBox6.Width + 25) >= Label28.Left Then
            step1 = (PictureBox6.Left + PictureBox6.Width) - Label28.Left + 25

            ComboBox5.Width = ComboBox5.Width - step1
            Label34.Left = Label34.Left - step1
            Label35.Left = Label35.Left - step1
            PictureBox6.Left = PictureBox6.Left - step1
        End If

        ' Label36 is hidden so ComboBox1 can take its place and use the full width of Button2.
        Label36.Visible = False

        ComboBox1.Left = Label36.Left
        ComboBox1.Width = Button2.Width

    End Sub


    'F3新建，F4保存，F5撤消，F6 删除

    Private Sub JHGL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, Button2.KeyDown, Button1.KeyDown, Button7.KeyDown, Button5.KeyDown, Button4.KeyDown, Button3.KeyDown, Button8.KeyDown, TextBox3.KeyDown, TextBox2.KeyDown, TextBox1.KeyDown, TextBox5.KeyDown, TextBox8.KeyDown, Button6.KeyDown

        Select Case e.KeyData

            Case Keys.F2 '查询

                Button4_Click(sender, e)

            Case Keys.F3

                Button5_Click(sender, e)
            Case Keys.F4

                Button6_Click(sender, e)

            Case Keys.F5
                Button7_Click(sender, e)
            Case Keys.F6

                Button8_Click(sender, e)
            Case Keys.F8
                Button3_Click(sender, e)

        End Select
    End Sub

    Private Sub JHGL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' The form stays hidden while it is re-parented and resized. It then takes the exact
        ' position and size of the main form's Panel1.
        Visible = False
        Me.MdiParent = My.Forms.Main

        '界面布局
        With Me
            .Top = My.Forms.Main.Panel1.Top
            .Left = My.Forms.Main.Panel1.Left
            .Width = My.Forms.Main.Panel1.Width
            .Height = My.Forms.Main.Panel1.Height
        End With

        With Panel1
            .Top = 0
            .Left = 0
            .Width = Me.Width
            .Height = 259
        End With

        With Panel2
            .Top = 0
            .Left = 0
            ' Panel2 is 27 percent of the form width, so 1000 gives 270. Panel3 takes the
            ' remaining width beside it, and both match Panel1's fixed height of 259.
            .Width = Me.Width * 0.27
            .Height = Panel1.Height
        End With

        With Label31
            .Text = ""
        End With

        With Label47
            .Text = ""
        End With

        With Label39
            .Text = ""
        End With

        With Panel3
            .Top = 0
            .Left = Panel2.Width
            .Width = Me.Width - Panel2.Width
            .Height = Panel1.Height
        End With


        With Button2
            ' Mirrors the gap between PictureBox1 and Button2 on the far side. With PictureBox1 at
            ' Left 10 and Width 60, Button2 at 80 and SLine1 at 250, the width is 250 - 10 - 80 =
            ' 160, so Button2 ends 10 pixels before SLine1.
            .Width = SLine1.Left - (Button2.Left - PictureBox1.Width - PictureBox1.Left) - Button2.Left
        End With


        With ComboBox1
            .Width = Button2.Width - Label36.Width
        End With

        With Button1

            ' Right-aligns Button1 with Button2, so Button2's width must be set first.
            .Left = Button2.Left + Button2.Width - Button1.Width
        End With

        With HLine1

            .Width = Panel2.Width - HLine1.Left * 2
        End With

        With HLine4
            .Width = HLine1.Width
        End With

        With HLine2

            .Left = 0
            .Width = Panel3.Width

        End With

        With HLine3

            .Left = 0
            .Width = Panel3.Width

        End With
        With SLine1

            .Top = 12
            .Height = Panel2.Height - 24

        End With

        With Panel4
            .Top = Panel2.Top + Panel2.Height
            .Width = Me.Width

        End With


        With Panel7
            .Top = Button1.Top
            ' Panel7 is centred in Panel2 at Button1's height and starts hidden. The four labels
            ' below draw a 2-pixel Fixed3D frame along its left, right, top and bottom edges.
            .Left = (Panel2.Width - Panel7.Width) / 2
            .Visible = False
        End With

        Dim lb1 As New Label
        Dim lb2 As New Label
        Dim lb3 As New Label
        Dim lb4 As New Label

        Panel7.Controls.Add(lb1)
        Panel7.Controls.Add(lb2)
        Panel7.Controls.Add(lb3)
        Panel7.Controls.Add(lb4)

        With lb1
            .Top = 0
            .Left = 0
            .Width = 2
            .Height = Panel7.Height
            .BorderStyle = BorderStyle.Fixed3D
        End With
        With lb2
            .Top = 0
            .Left = Panel7.Width - 2
            .Width = 2
            .Height = Panel7.Height
            .BorderStyle = BorderStyle.Fixed3D
        End With

        With lb3
            .Top = 0
            .Left = 0
            .Width = Panel7.Width
            .Height = 2
            .BorderStyle = BorderStyle.Fixed3D
        End With

        With lb4
            .Top = Panel7.Height - 2
            .Left = 0
            .Width = Panel7.Width
            .Height = 2
            .BorderStyle = BorderStyle.Fixed3D
        End With

        ' The grid fills the height between Panel4 and Panel5. It defines 15 columns, indexes 0 to
        ' 14, the last being the print check box. Each gets a width from SetHead, and every column
        ' is set read-only.
        With MySuperDataView1
            .Left = 0
            .Width = Me.Width
            .Top = Panel4.Top + Panel4.Height
            .Height = Me.Height - Panel4.Top - Panel4.Height - Panel5.Height
            .setTextBoxColumn("序号", "序号")
            .setTextBoxColumn("商品编号(条码)", "商品编号(条码)")
            .setTextBoxColumn("商品名称", "商品名称")
            .setTextBoxColumn("商品类型", "商品类型")
            .setTextBoxColumn("颜色", "颜色")
            .setTextBoxColumn("色", "色")
            .setTextBoxColumn("尺码", "尺码")
            .setTextBoxColumn("铭牌价(元)", "铭牌价(元)")
            .setTextBoxColumn("数量", "数量")
            .setTextBoxColumn("单位", "单位")
            .setTextBoxColumn("进货成本(元)", "进货成本(元)")
            .setTextBoxColumn("合计(元)", "合计(元)")
            .setTextBoxColumn("供货商", "供货商")
            .setTextBoxColumn("时间", "时间")
            .setCheckBoxColumn("印", "印", 13)
            .SetHead(0, 40)
            .SetHead(1, 120) '编号
            .SetHead(2, 0)    '商品名称
            .SetHead(3, 0)  '商品类型
            .SetHead(4, 40)   '颜色
            .SetHead(5, 20)   '色
            .SetHead(6, 40)   '尺码
            .SetHead(7, 120)  '铭牌价(元)
            .SetHead(8, 50)   '数量
            .SetHead(9, 40)  '单位
            .SetHead(10, 120)  '进货成本(元)
            .SetHead(11, 120)     '合计(元)
            .SetHead(12, 0)   '供货商
            .SetHead(13, 90)    '时间
            .SetHead(14, 0)
            .setRowReadOnly(0) = True
            .setColumnsReadOnly(0) = True
            .setColumnsReadOnly(1) = True
            .setColumnsReadOnly(2) = True
            .setColumnsReadOnly(3) = True
            .setColumnsReadOnly(4) = True
            .setColumnsReadOnly(5) = True
            .setColumnsReadOnly(6) = True
            .setColumnsReadOnly(7) = True
            .setColumnsReadOnly(8) = True
            .setColumnsReadOnly(9) = True
            .setColumnsReadOnly(10) = True
            .setColumnsReadOnly(11) = True
            .setColumnsReadOnly(12) = True
            .setColumnsReadOnly(13) = True
            .setColumnsReadOnly(14) = True


        End With

        With Panel5
            ' Panel5 takes whatever height is left below the grid.
            .Top = MySuperDataView1.Top + MySuperDataView1.Height
            .Left = 0
            .Width = Me.Width
            .Height = Me.Height - MySuperDataView1.Top - MySuperDataView1.Height
        End With


        stock_List_Ini()
        ComboBox1.DropDownStyle = ComboBoxStyle.DropDownList
        ' Label4 and Label6 are cleared before YuanGongInfo_Ini, which fills Label4. Reversing the
        ' order would wipe the employee name.
        Label4.Text = ""
        Label6.Text = ""
        Label42.Text = "进货列表"
        Label10.Text = ""
        Label12.Text = ""
        Label13.Text = ""

        Label4.Text = ""

        Label6.Text = ""


        YuanGongInfo_Ini()

        ComboBoxType_ShowList()

        ComboBoxSupplier_ShowList()

        ReShow()
        ToolTip_Ini()
        Color_Show()
        GoodTypeTree_MiniForm()
        ComboBoxSize_ShowList()
        ComboBox8.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBoxSeason_ShowList()
        ComboBox9.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBoxUnit_ShowList()
        ComboBox10.DropDownStyle = ComboBoxStyle.DropDownList

        ' Runs after the batch labels were cleared, so the new number and zeroed totals it writes
        ' are not overwritten. If no number from 01 to 99 is free, Label42 keeps the plain "进货列表"
        ' text.
        Create_PICICode()
        myHashTable.Clear()
        ' Runs last so it adjusts the final widths. GoodTypeTree_MiniForm has already sized Panel6
        ' from ComboBox3's width before this may shrink it.
        JieMianPos_Ini()

    End Sub
    ''' <summary>
    ''' Adds to pNode, recursively, every row whose upLevel equals n. Each node's Name is the row's
    ''' ID and its Text is the TypeName, and each child's own children are built before the child is
    ''' attached. The upLevel links must form a tree, since the recursion ends only at rows with no
    ''' children.
    ''' </summary>
    Private Sub addTree(ByRef myDataSet As DataSet, ByVal Name As String, ByRef pNode As TreeNode, ByVal n As Integer)
        Dim myRow As DataRow
        Dim i As Integer = 0
        Dim myRows() As DataRow
        Dim myTable As DataTable
        myTable = myDataSet.Tables(Name)
        myRows = myTable.Select("upLevel=" & n)
        If myRows.Length <> 0 Then
            Dim node As TreeNode
            For Each myRow In myRows
                node = New TreeNode()
                node.Name = myRow(0)
                node.Text = myRow(1)
                addTree(myDataSet, Name, node, myRow(0))
                pNode.Nodes.Add(node)
                i += 1

            Next
        End If


    End Sub
    ''' <summary>
    ''' Rebuilds TreeView1 from GoodsTypeManage. Rows with upLevel 0 are the roots and addTree hangs
    ''' the rest under them by ID. If the query returns no rows at all, the tree is neither cleared
    ''' nor reported.
    ''' </summary>
    Private Sub TreeView_Ini()
        Dim myDataSet As DataSet
        Dim dsName As String
        Dim dssql As String
        dssql = "select ID, TypeName, upLevel, SizeGroupID from GoodsTypeManage" & _
              " order by ID"
        dsName = "Size"
        Try
            myDataSet = FIni_DB_Select(dssql, dsName)
            If myDataSet.Tables(dsName).Rows.Count > 0 Then
                Dim n As Integer = 0
                Dim myRow As DataRow
                Dim myTable As DataTable
                TreeView1.Nodes.Clear()

                myTable = myDataSet.Tables(dsName)
                Dim myRows() As DataRow
                myRows = myTable.Select("upLevel=0")
                If myRows.Length <> 0 Then
                    Dim node As TreeNode
                    For Each myRow In myRows
                        node = New TreeNode()
                        node.Name = myRow(0)
                        node.Text = myRow(1)
                        addTree(myDataSet, dsName, node, myRow(0))
                        TreeView1.Nodes.Add(node)
                        ' n counts the roots added so far, so Nodes(n) is the node just added;
                        ' roots get image index 0.
                        TreeView1.Nodes(n).ImageIndex = 0
                        TreeView1.Nodes(n).SelectedImageIndex = 0
                        n += 1
                    Next

                Else
                    myMsgBoxError(nTop, nLeft, "系统错误，没有建立商品类根节点，请重新创建类表。")
                End If

            End If

            myDataSet.Clear()
            myDataSet.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try

    End Sub


    ''' <summary>
    ''' Moves Panel6 onto the form so it can float over Panel3, placing it just under ComboBox3 at
    ''' twice its width. It stays hidden, and it holds the type tree with its close picture in the
    ''' top-right corner.
    ''' </summary>
    Private Sub GoodTypeTree_MiniForm()
        Dim jpg1 As Image
        Dim jpg2 As Image
        Dim jpg3 As Image
        Me.Controls.Add(Panel6)
        Panel6.BringToFront()
        With Panel6
            ' ComboBox3's position is relative to Panel3, so Panel3's Top and Left are added to
            ' convert it to form coordinates.
            .Top = Panel3.Top + ComboBox3.Top + ComboBox3.Height
            .Left = Panel3.Left + ComboBox3.Left
            .Width = ComboBox3.Width * 2
            .Visible = False
        End With

        With TreeView1
            .Top = 0
            .Left = 0
            .Width = Panel6.Width
            .Height = Panel6.Height

        End With
        ' The three icons are read from the img folder under the startup path; a missing file
        ' throws here, and nothing in this method catches it.
        jpg1 = Image.FromFile(System.Windows.Forms.Application.StartupPath & "/img/gif_48_034.gif")
        jpg2 = Image.FromFile(System.Windows.Forms.Application.StartupPath & "/img/gif_48_045.gif")
        jpg3 = Image.FromFile(System.Windows.Forms.Application.StartupPath & "/img/gif_48_063.gif")

        With ImageList1
            .Images.Add(0, jpg1)
            .Images.Add(1, jpg2)
            .Images.Add(2, jpg3)
        End With

        TreeView_Ini()
        ' Non-root nodes fall back to image 1 and selected nodes to image 2; roots keep the 0 set
        ' in TreeView_Ini. ExpandAll then opens every level.
        TreeView1.ImageIndex = 1
        TreeView1.SelectedImageIndex = 2
        With TreeView1
            .ImageIndex = 1
            .SelectedImageIndex = 2
            .ExpandAll() '产生所有节点
        End With

        With PictureBox11
            .Top = 1
            .Left = Panel6.Width - PictureBox11.Width - 1
        End With


    End Sub

    ''' <summary>
    ''' Loads the batch named in ComboBox1 from BlockOrder. It shows the remark in Label6, sets
    ''' Lock_Flg from the Lock field, and updates the batch labels and totals through PiCiSum_Ini.
    ''' If the batch no longer exists, it shows a message and calls stock_List_Ini instead.
    ''' </summary>
    Private Sub SelectPICI_Info()

        Dim dsName As String
        Dim dssql As String
        Dim myDataSet As DataSet

        dsName = "SYXX"
        Try
            dssql = "select ID, Remark, Lock, InDate from BlockOrder " & _
                    " where BlockName='" & Replace(ComboBox1.Text, "'", "''") & "'"

            myDataSet = FIni_DB_Select(dssql, dsName)

            If myDataSet.Tables(dsName).Rows.Count <= 0 Then
                myMsgBoxError(nTop, nLeft, ComboBox1.Text & "此批次已被删除，请重新选择。")
                stock_List_Ini()
            Else
                If IsDBNull(myDataSet.Tables(dsName).Rows(0).Item(1)) Then
                    Label6.Text = ""
                Else
                    Label6.Text = myDataSet.Tables(dsName).Rows(0).Item(1).tostring.trim '备注
                End If
                Dim lock As String
                If IsDBNull(myDataSet.Tables(dsName).Rows(0).Item(2)) Then
                    ' A null Lock counts as 0. Only a value that reads exactly "1" after trimming
                    ' sets Lock_Flg; any other value leaves the batch unlocked.
                    lock = 0
                Else
                    lock = myDataSet.Tables(dsName).Rows(0).Item(2).tostring.trim '0未锁定，1锁定
                End If
                If lock = "1" Then
                    Lock_Flg = True
                Else
                    Lock_Flg = False
                End If
                Label7.Text = "批次号：" & ComboBox1.Text
                PiCiSum_Ini(ComboBox1.Text)
                Label42.Text = "批次号" & ComboBox1.Text & "进货列表"
            End If

            myDataSet.Clear()
            myDataSet.Dispose()
        Catch ex As Exception

            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    ''' <summary>
    ''' Disables every action button and every goods-entry field and paints them ButtonFace. It
    ''' leaves nothing editable until another method re-enables the controls.
    ''' </summary>
    Private Sub No_FormIni()

        Button4.Enabled = False   '        与新建、修改、 删除、撤消、保存时其他按钮的控制关系
        Button4.BackColor = System.Drawing.Color.FromName("ButtonFace")
        Button5.Enabled = False
        Button5.BackColor = System.Drawing.Color.FromName("ButtonFace")
        Button6.Enabled = False
        Button6.BackColor = System.Drawing.Color.FromName("ButtonFace")
        Button7.Enabled = False
        Button7.BackColor = System.Drawing.Color.FromName("ButtonFace")
        Button8.Enabled = False
        Button8.BackColor = System.Drawing.Color.FromName("ButtonFace")

        ComboBox2.Enabled = False '商品编码
        ComboBox3.Enabled = False '商品类型
        ComboBox5.Enabled = False '颜色

        TextBox1.Enabled = False  '色
        TextBox1.BackColor = System.Drawing.Color.FromName("ButtonFace")
        TextBox2.Enabled = False  '铭牌价
        TextBox2.BackColor = System.Drawing.Color.FromName("ButtonFace")
        TextBox3.Enabled = False  '数量
        TextBox3.BackColor = System.Drawing.Color.FromName("ButtonFace")
        TextBox8.Enabled = False  '进货成本
        TextBox8.BackColor = System.Drawing.Color.FromName("ButtonFace")
        ComboBox7.Enabled = False '进货商

        ComboBox8.Enabled = False '尺码组
        ComboBox8.BackColor = System.Drawing.Color.FromName("ButtonFace")
        ComboBox4.Enabled = False

        ComboBox9.Enabled = False '季节
        ComboBox9.BackColor = System.Drawing.Color.FromName("ButtonFace")
        ComboBox10.Enabled = False '单位
        ComboBox10.BackColor = System.Drawing.Color.FromName("ButtonFace")
        TextBox4.Enabled = False
        TextBox4.BackColor = System.Drawing.Color.FromName("ButtonFace")
        TextBox5.Enabled = False
        TextBox5.BackColor = System.Drawing.Color.FromName("ButtonFace")
        CheckBox1.Enabled = False
        CheckBox2.Enabled = False
        CheckBox3.Enabled = False
        CheckBox4.Enabled = False

        Button1.Enabled = False
        Button1.BackColor = System.Drawing.Color.FromName("ButtonFace")
    End Sub
End Class

' Child window for picking a good from stock and returning its goods ID to another open form. The
' caller sets the target with ReturnGoodsID and the position with JHGL_SPXZ_Ini before the form
' loads. Load then builds the goods-type tree, the result grid and the search controls. Clicking a
' type node or the search button builds a WHERE fragment that SetTypeGoods runs against goodStock
' and lists in the grid. Double-clicking a row copies its goods ID into a control on PubForm
' chosen by stReturnGoodsID, then clears the mini form.
Imports System.Drawing.Drawing2D
Public Class JHGL_SPXZ

    Private mouse_offset As Point
    ''' <summary>
    ''' Computed once while the form object is built, so later moves or resizes do not change where
    ''' the error and info boxes appear; nLeft works the same way.
    ''' </summary>
    Private nTop As Single = Me.Height / 2 + Me.Top - MsgFormERROR.Height / 2
    Private nLeft As Single = Me.Width / 2 + Me.Left - MsgFormERROR.Width / 2

    Private myTop As Integer
    Private myLeft As Integer
    ''' <summary>
    ''' Selects which form and control receive the picked ID on double-click: 1, 2 or 3. Any other
    ''' value copies nothing.
    ''' </summary>
    Private stReturnGoodsID As Integer
    Private nFlg1 As Boolean = False
    Private nFlg2 As Boolean = False
    Private nFlg3 As Boolean = False
    Private nFlg4 As Boolean = False
    Private nFlg5 As Boolean = False
    Private nFlg6 As Boolean = False
    Dim NowButton As String

    Public Sub New()
        InitializeComponent()
        ' Records where the press landed on the form so that JHGL_SPXZ_MouseMove can drag the
        ' window by that same point.
        AddHandler Me.MouseDown, AddressOf JHGL_SPXZ_MouseDown
    End Sub

    'r为角的曲率半径(像素)
    Private Function GetRoundedRectPath(ByVal Rectangle As Rectangle, ByVal r As Integer) As GraphicsPath
        ' Moves the outline one pixel up and left. The corner boxes below are r-1 square, and each
        ' arc's ellipse fits that box.
        Rectangle.Offset(-1, -1)
        Dim TopLeft As New Rectangle(Rectangle.Location, New Size(r - 1, r - 1))
        Dim GraphPath As New GraphicsPath
        GraphPath.AddArc(TopLeft, 180, 90)
        ' The box is moved, not rebuilt, so the four arcs go clockwise. For a 400x300 client with
        ' r = 20, the right arcs start at X = 399 - 20 = 379 and the bottom arcs at Y = 299 - 20 =
        ' 279. CloseFigure then joins the arcs with straight edges.
        TopLeft.X = Rectangle.Right - r
        GraphPath.AddArc(TopLeft, 270, 90)
        TopLeft.Y = Rectangle.Bottom - r

        GraphPath.AddArc(TopLeft, 0, 90)
        TopLeft.X = Rectangle.Left
        GraphPath.AddArc(TopLeft, 90, 90)

        GraphPath.CloseFigure()
        Return GraphPath
    End Function
    ''' <summary>
    ''' Stores the target code read by MySuperDataView1_DoubleClick. Call it before the user can
    ''' double-click.
    ''' </summary>
    Public Sub ReturnGoodsID(ByVal p As Integer)
        stReturnGoodsID = p
    End Sub
    ''' <summary>
    ''' Load copies these values to Top and Left, so call this before the form is shown. Without it
    ''' the form opens at 0,0.
    ''' </summary>
    Public Sub JHGL_SPXZ_Ini(ByVal x As Integer, ByVal y As Integer)
        myTop = y
        myLeft = x
    End Sub
    ''' <summary>
    ''' Recursive: each call takes the rows whose upLevel equals n and builds one node per row, with
    ''' Name as the ID and Text as the type name. It then fills that node's subtree before adding it
    ''' to pNode.
    ''' </summary>
    Private Sub addTree(ByRef myDataSet As DataSet, ByVal Name As String, ByRef pNode As TreeNode, ByVal n As Integer)
        Dim row As DataRow
        Dim i As Integer = 0
        Dim myDataTable As DataTable = myDataSet.Tables(Name)
        Dim fRow() As DataRow = myDataTable.Select("upLevel=" & n)

        ' A type with no children ends the recursion here, so leaves get no child nodes.
        If fRow.Length = 0 Then
            Return
        End If

        For Each row In fRow
            Dim mynode As New TreeNode
            mynode.Name = row(0)
            mynode.Text = row(1)
            addTree(myDataSet, Name, mynode, row(0))
            pNode.Nodes.Add(mynode)
            i = i + 1
        Next
    End Sub

    Private Sub TreeView_Ini()
        ' All type rows are read at once. Roots are rows with upLevel 0, and addTree attaches the
        ' rest under their parent ID.
        Dim Sql_S As String = "select ID, TypeName, upLevel, SizeGroupID from GoodsTypeManage order by ID"
        Dim ds_name As String = "Size"
        Dim myDataSet As DataSet
        Try
            myDataSet = FIni_DB_Select(Sql_S, ds_name)
            If myDataSet.Tables(ds_name).Rows.Count <= 0 Then
                myMsgBoxError(nTop, nLeft, "系统错误，请恢复数据库或联系我们的客服帮您解决！")
            Else
                Dim i As Integer = 0
                TreeView1.Nodes.Clear()

                Dim myDataTable As DataTable = myDataSet.Tables(ds_name)
                Dim pRow() As DataRow = myDataTable.Select("upLevel=0")
                Dim mRow As DataRow

                If pRow.Length <> 0 Then
                    For Each mRow In pRow
                        Dim myNode As New TreeNode
                        myNode.Name = mRow(0)
                        myNode.Text = mRow(1)
                        addTree(myDataSet, ds_name, myNode, mRow(0))
                        TreeView1.Nodes.Add(myNode)
                        ' i matches the index of the node just added because the tree was cleared
                        ' first. Root nodes get image 0, while other nodes use the tree-wide
                        ' defaults set in Load.
                        TreeView1.Nodes(i).ImageIndex = 0
                        TreeView1.Nodes(i).SelectedImageIndex = 0
                        i = i + 1
                    Next
                Else
                    myMsgBoxError(nTop, nLeft, "系统错误，没有建立商品类根节点，请重新创建类表。")
                End If
            End If

            myDataSet.Clear()
            myDataSet.Dispose()
        Catch ex As Exception
            ' Any failure during loading, including a missing table in the returned DataSet, ends
            ' up here. The tree is then left as it was when the error happened.
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    Private Sub JHGL_SPXZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clips the window to a rounded outline sized from the client area at load time. A later
        ' resize does not reshape the region.
        Dim path As GraphicsPath = Me.GetRoundedRectPath(Me.ClientRectangle, 20)
        Me.Region = New Region(path)

        Me.MdiParent = Main

        With Me
            .Top = myTop
            .Left = myLeft
        End With

        With Panel2
            .Top = 0
            .Left = 0
            .Width = Panel1.Width
            .Height = 67
        End With

        With TreeView1
            .Top = Panel2.Height + Panel2.Top
            .Left = 0
            .Height = Panel1.Height - Panel2.Height
        End With

        With MySuperDataView1
            .Top = Panel2.Height + Panel2.Top
            .Left = TreeView1.Width
            .Width = Panel1.Width - TreeView1.Width
            ' SetTypeGoods fills these columns by index in this order. Index 1 holds the goods ID
            ' that the double-click handler reads back.
            .setTextBoxColumn("序号", "序号")
            .setTextBoxColumn("商品编号", "商品编号")
            .setTextBoxColumn("品名", "品名")
            .setTextBoxColumn("款号", "款号")
            .setTextBoxColumn("颜色", "颜色")
            .setTextBoxColumn("数量", "数量")
            .setTextBoxColumn("铭牌价", "铭牌价")
            .setTextBoxColumn("供货商", "供货商")
            .SetHead(0, 40)
            .SetHead(1, 80)
            .SetHead(2, 0)
            .SetHead(3, 0)
            .SetHead(4, 0)
            .SetHead(5, 0)
            .SetHead(6, 0)
            .SetHead(7, 0)
            .setRowReadOnly(0) = True
            .setColumnsReadOnly(0) = True
            .setColumnsReadOnly(1) = True
            .setColumnsReadOnly(2) = True
            .setColumnsReadOnly(3) = True
            .setColumnsReadOnly(4) = True
            .setColumnsReadOnly(5) = True
            .setColumnsReadOnly(6) = True
            .setColumnsReadOnly(7) = True
            ' Tints the price column (6) and the quantity column (5).
            .SetColumnColor(6) = Color.FromArgb(255, 179, 236)
            .SetColumnColor(5) = Color.FromArgb(204, 218, 255)
        End With

        Dim img1, img2, img3 As Image

        ' Image.FromFile throws if a file is missing under the startup folder's img directory,
        ' which would stop Load here.
        img1 = Image.FromFile(Application.StartupPath + "/img/" + "gif_48_034.gif")
        img2 = Image.FromFile(Application.StartupPath + "/img/" + "gif_48_045.gif")
        img3 = Image.FromFile(Application.StartupPath + "/img/" + "gif_48_063.gif")

        With ImageList1
            ' Added in order, so the images sit at indexes 0, 1 and 2. Root nodes use 0, other
            ' nodes 1, and the selected node 2.
            .Images.Add(0, img1)
            .Images.Add(1, img2)
            .Images.Add(2, img3)
        End With

        ' The tree must be filled before ExpandAll, or there is nothing to expand.
        TreeView_Ini()
        TreeView1.ImageIndex = 1
        TreeView1.SelectedImageIndex = 2

        With TreeView1
            .ImageIndex = 1
            .SelectedImageIndex = 2
            .ExpandAll()
        End With
        ' The fourth radio button adds no quantity condition to searches.
        RadioButton4.Checked = True

        With ComboBox1
            .Items.Add("商品编码")
            .Items.Add("商品名称")
            .Items.Add("商品类型")
            .Items.Add("数量")
            .Items.Add("销售价大于")
            .Items.Add("销售价小于")
            .Items.Add("供货商")
            .DropDownStyle = ComboBoxStyle.DropDownList
            ' Changing the selection raises ComboBox1_TextChanged, which clears TextBox1.
            .SelectedIndex = 0
        End With
        TextBox1.Text = ""
    End Sub

    Private Sub JHGL_SPXZ_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        ' Dragging with either button moves the window. The cursor is mapped into the parent's
        ' client coordinates and the press offset is subtracted. Pressed at (30,10) with the
        ' cursor at (230,110) in the parent, the form moves to (200,100).
        If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
            Dim myOffSet As New Point
            myOffSet = Me.Parent.PointToClient(MousePosition)

            myOffSet.Offset(0 - mouse_offset.X, 0 - mouse_offset.Y)
            sender.findform.location = myOffSet
            Me.Refresh()
        End If
    End Sub

    Private Sub JHGL_SPXZ_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        mouse_offset = New Point(e.X, e.Y)
    End Sub

    Private Sub JHGL_SPXZ_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Draws a gray border just inside the rounded region.
        e.Graphics.DrawRectangle(New Pen(Color.Gray), 0, 0, Me.ClientSize.Width - 2, Me.ClientSize.Height - 1)
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' Clears the shared PubMiniForm reference before the form closes and is disposed.
        PubMiniForm = Nothing
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        ' The close button swaps images for pressed, left and hovered. These paths are relative to
        ' the current directory, not the startup path used in Load.
        FIni_SetBackImage(PictureBox2, "./img/child_Close3.gif")
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        FIni_SetBackImage(PictureBox2, "./img/child_Close2.gif")
    End Sub

    Private Sub PictureBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove
        FIni_SetBackImage(PictureBox2, "./img/child_close.gif")
    End Sub

    ''' <summary>
    ''' Resets only the search inputs. The grid keeps its current rows.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ComboBox1.SelectedIndex = 0
        TextBox1.Text = ""
        RadioButton4.Checked = True
    End Sub

    ''' <summary>
    ''' Reads colour, size and old price for one good from the per-block table named by
    ''' stTablesName. Single quotes in the ID are doubled. On failure it shows the error and returns
    ''' Nothing.
    ''' </summary>
    Private Function GetGoodsInfoPici(ByVal id As String, ByVal stTablesName As String, ByVal name As String) As DataSet
        Dim sqlstr As String = "select [ColorName], [Size], [OldPrice] from " + stTablesName + " where GoodID= '" + id.Replace("'", "''") + "'"
        Dim myDataSet As DataSet
        Try
            myDataSet = FIni_DB_Select(sqlstr, name)
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            myDataSet = Nothing
        End Try

        Return myDataSet
    End Function

    Private Sub SetTypeGoods(ByVal typeName As String, ByVal ZeroBi As String)
        ' typeName is a condition and ZeroBi is either empty or begins with " and". For example, "
        ' ( TypeName= 'A' ) " plus " and InNumber > 0" gives a query for type A with positive
        ' stock.
        Dim sql_s As String = "select [GoodID], [BlockName], [GoodName], [TypeName], [InNumber], [Supplier] from goodStock where " + typeName + " " + ZeroBi
        Dim name_s As String = "SYXX"
        Dim tp As String
        Dim j As String
        Dim myDataSet, myDataSet1 As DataSet
        Dim n As Int32
        Dim k As Decimal
        Dim kq As String


        Try
            ' Cleared before querying, so a failed query leaves an empty grid rather than stale
            ' rows.
            MySuperDataView1.ClearMydataview()
            myDataSet = FIni_DB_Select(sql_s, name_s)
            If myDataSet.Tables(name_s).Rows.Count > 0 Then
                For n = 0 To myDataSet.Tables(name_s).Rows.Count - 1
                    ' j is the one-based sequence number shown in column 0.
                    j = n + 1
                    ' Each good's colour and price come from a table named goodStock_ plus its
                    ' BlockName, so every row costs one more query.
                    tp = "goodStock_" + myDataSet.Tables(name_s).Rows(n).Item(1).ToString.Trim
                    myDataSet1 = GetGoodsInfoPici(myDataSet.Tables(name_s).Rows(n).Item(0).ToString.Trim, tp, name_s)

                    With MySuperDataView1
                        .addNewRow = 9
                        .setUnitValue_TextBox(0, n) = j
                        .setUnitValue_TextBox(1, n) = myDataSet.Tables(name_s).Rows(n).Item(0).ToString.Trim
                        .setUnitValue_TextBox(2, n) = myDataSet.Tables(name_s).Rows(n).Item(2).ToString.Trim
                        .setUnitValue_TextBox(3, n) = myDataSet.Tables(name_s).Rows(n).Item(3).ToString.Trim
                        ' Only the first row of the batch table is used for colour and price. If
                        ' that table has no rows, those cells are left empty. If GetGoodsInfoPici
                        ' returned Nothing, this throws. The catch then shows the error and the
                        ' remaining goods are not listed.
                        If myDataSet1.Tables(name_s).Rows.Count > 0 Then
                            .setUnitValue_TextBox(4, n) = myDataSet1.Tables(name_s).Rows(0).Item(0).ToString.Trim
                        End If
                        .setUnitValue_TextBox(5, n) = myDataSet.Tables(name_s).Rows(n).Item(4).ToString.Trim
                        ' A null OldPrice leaves the price cell empty. A price of 128.5 is
                        ' shown as "128.50".
                        If myDataSet1.Tables(name_s).Rows.Count > 0 AndAlso Not IsDBNull(myDataSet1.Tables(name_s).Rows(0).Item(2)) Then
                            k = myDataSet1.Tables(name_s).Rows(0).Item(2)
                            kq = k.ToString("F2")
                            .setUnitValue_TextBox(6, n) = kq
                        End If

                        ' A null supplier is shown as an empty cell.
                        If IsDBNull(myDataSet.Tables(name_s).Rows(n).Item(5)) Then
                            .setUnitValue_TextBox(7, n) = ""
                        Else
                            .setUnitValue_TextBox(7, n) = myDataSet.Tables(name_s).Rows(n).Item(5).ToString.Trim
                        End If
                    End With
                    ' The per-row DataSet is released before the next good is read.
                    myDataSet1.Clear()
                    myDataSet1.Dispose()
                Next
            End If
            myDataSet.Clear()
            myDataSet.Dispose()
        Catch ex As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub
    ''' <summary>
    ''' Builds an OR chain of TypeName tests for a node and all of its descendants, using node Text
    ''' rather than ID. Tops with children Shirts and Coats, where Coats has Parka, gives "TypeName=
    ''' 'Tops' or TypeName= 'Shirts' or TypeName= 'Coats' or TypeName= 'Parka'".
    ''' </summary>
    Private Function SetSelectTypeSQL(ByVal e As TreeNode) As String
        Dim s As Integer
        Dim sql As String = ""
        Dim str As String

        ' A leaf returns its own test, which ends the recursion.
        If e.Nodes.Count = 0 Then
            sql = "TypeName= '" + e.Text.Replace("'", "''") + "'"
            Return sql
        End If
        s = 0
        sql = "TypeName= '" + e.Text.Replace("'", "''") + "'"

        For s = 0 To e.Nodes.Count - 1
            str = SetSelectTypeSQL(e.Nodes(s))
            sql = sql + " or " + str
        Next
        Return sql
    End Function

    Private Sub TreeView1_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        Dim b, c As String
        c = ""
        ' The checked radio button picks the stock filter: positive, zero, negative, or none.
        If RadioButton1.Checked = True Then
            c = " and InNumber > 0"
        ElseIf RadioButton2.Checked = True Then
            c = " and InNumber = 0"
        ElseIf RadioButton3.Checked = True Then
            c = " and InNumber < 0"
        ElseIf RadioButton4.Checked = True Then
            c = ""
        End If

        b = SetSelectTypeSQL(e.Node)
        ' The parentheses make the appended " and InNumber ..." apply to every type in the OR
        ' chain. Without them AND binds tighter and would filter only the last type.
        b = " ( " + b + " ) "
        SetTypeGoods(b, c)
    End Sub

    Private Sub SelectGoods(ByVal ComboBoxText As String, ByVal tj As String)
        Dim stTjs As String = ""
        Dim stInNumberTJS As String = ""
        If RadioButton1.Checked = True Then
            stInNumberTJS = " and InNumber > 0"
        ElseIf RadioButton2.Checked = True Then
            stInNumberTJS = " and InNumber = 0"
        ElseIf RadioButton3.Checked = True Then
            stInNumberTJS = " and InNumber < 0"
        ElseIf RadioButton4.Checked = True Then
            stInNumberTJS = ""
        End If

        ' Text fields are matched with LIKE '%...%' after quotes are doubled. Numeric fields
        ' insert tj unquoted, but only after IsNumeric accepts it.
        Select Case ComboBoxText
            Case "商品编码"
                stTjs = "GoodID like '%" + tj.Replace("'", "''") + "%'"
            Case "商品名称"
                stTjs = "GoodName like '%" + tj.Replace("'", "''") + "%'"
            Case "商品类型"
                stTjs = "TypeName like '%" + tj.Replace("'", "''") + "%'"
            Case "数量"
                If IsNumeric(tj) = False Then
                    myMsgBoxInfo(nTop, nLeft, "按数量查询时查询内容输入项必须为数字！")
                    Exit Sub
                End If
                If RadioButton1.Checked = True Then
                    stTjs = "InNumber" + ">=" + tj
                ElseIf RadioButton2.Checked = True Then
                    stTjs = "InNumber" + "=" + tj
                ElseIf RadioButton3.Checked = True Then
                    stTjs = "InNumber" + "=<" + tj
                ElseIf RadioButton4.Checked = True Then
                    stTjs = "InNumber" + "=" + tj
                End If

                stInNumberTJS = ""
            Case "销售价大于"
                If IsNumeric(tj) = False Then
                    myMsgBoxInfo(nTop, nLeft, "按售价查询时查询内容输入项必须为金额数字！")
                    Exit Sub
                End If
                ' Price searches still combine with the stock filter chosen by the radio buttons.
                stTjs = "SellPrice" + ">=" + tj
            Case "销售价小于"
                If IsNumeric(tj) = False Then
                    myMsgBoxInfo(nTop, nLeft, "按售价查询时查询内容输入项必须为金额数字！")
                    Exit Sub
                End If
                stTjs = "SellPrice" + "<=" + tj
            Case "供货商"
                stTjs = "Supplier like '%" + tj.Replace("'", "''") + "%'"
        End Select

        SetTypeGoods(stTjs, stInNumberTJS)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim tj As String = ComboBox1.Text.Trim
        ' If CheckStr rejects the text, the box is cleared and focused, and no query runs.
        If CheckStr(TextBox1.Text, 20) = False Then
            myMsgBoxInfo(nTop, nLeft, "查询条件不能为空，不能包含单双引号，请重新输入。")
            TextBox1.Text = ""
            TextBox1.Focus()
            Exit Sub
        End If

        SelectGoods(ComboBox1.Text, TextBox1.Text)
    End Sub

    Private Sub MySuperDataView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MySuperDataView1.DoubleClick
        Dim a As KCBDDJ
        Dim b As PDDZBLR
        Dim c As JHGL

        ' PubForm is cast to the form type matching the code, so a PubForm of another type throws
        ' here. Column 1 of the selected row is the goods ID.
        Select Case stReturnGoodsID
            Case 1
                a = PubForm
                a.TextBox3.Text = MySuperDataView1.GetSelectRowsData(1)
            Case 2
                b = PubForm
                b.TextBox4.Text = MySuperDataView1.GetSelectRowsData(1)
            Case 3
                c = PubForm
                c.ComboBox2.Text = MySuperDataView1.GetSelectRowsData(1)
        End Select

        ' Closed once the double-click is over: Mono's grid still reads its handle after raising it.
        BeginInvoke(New MethodInvoker(AddressOf FIni_MiniFormClear))
    End Sub


    ''' <summary>
    ''' Switching the search field discards the typed value, because a value typed for one field may
    ''' not suit the next, such as text for a numeric field.
    ''' </summary>
    Private Sub ComboBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.TextChanged
        TextBox1.Text = ""
    End Sub
End Class

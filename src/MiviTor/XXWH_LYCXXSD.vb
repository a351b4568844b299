' Lists garment categories in the MySuperDataView1 grid, builds rounded-rectangle paths for
' drawing, and turns a numeric choice into a click on one of five buttons. GoodsTypeList_Ini
' clears the grid and the two side lists ClassIDList and LBDJ_SizeGroupList, then appends rows
' from four queries in a fixed order. Every grid row it adds is paired with one entry in each
' list, so grid row i, ClassIDList(i) and LBDJ_SizeGroupList(i) describe the same category.
' Click_OnCase only records a clamped choice in nClick, while OnClick_Case presses the matching
' button. GetRoundedRectPath returns a new GraphicsPath that belongs to the caller.
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports My_Chart_ten.My_Chart_ten
Imports MY_Pie_Chart_new.My_Chart
Imports My_TJ_ZHU_TU.My_TJ_ZHU_TU
Imports My_HistogramChart_MM.My_HistogramChart
Partial Public Class XXWH_LYCXXSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These controls are declared WithEvents so that handlers in the class can attach to their
    ''' events with Handles clauses.
    ''' </summary>
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents MySuperDataView2 As MySuperDataView.MySuperDataView
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents MySuperDataView3 As MySuperDataView.MySuperDataView
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents MySuperDataView4 As MySuperDataView.MySuperDataView
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents MySuperDataView5 As MySuperDataView.MySuperDataView
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button

    ''' <summary>
    ''' Builds a closed path of four quarter arcs, one per corner, using r as the corner box size.
    ''' Rectangle is a structure passed ByVal, so the Offset below shifts only the local copy.
    ''' Example: (10,10,100,50) with r = 10 becomes (9,9,100,50), so Right = 109 and Bottom = 59.
    ''' The 9x9 corner box then sits at (9,9), (99,9), (99,49) and (9,49) in turn.
    ''' </summary>
    Private Function GetRoundedRectPath(ByVal Rectangle As Rectangle, ByVal r As Integer) As Drawing2D.GraphicsPath
        Dim GraphicsP As Drawing2D.GraphicsPath
        Dim RR As Rectangle
        Dim Pt As Point
        Dim Sz As Size
        ' Moves the shape up and left by one pixel before any corner is placed, and every later
        ' position is read from the shifted rectangle.
        Rectangle.Offset(-1, -1)
        Pt = Rectangle.Location
        Sz = New Size(r - 1, r - 1)
        RR = New Rectangle(Pt, Sz)
        GraphicsP = New Drawing2D.GraphicsPath
        ' Arcs are added clockwise, starting at the top-left corner (180 to 270 degrees).
        ' GraphicsPath joins each arc to the previous one with a straight edge, and CloseFigure
        ' adds the final left edge back to the start.
        GraphicsP.AddArc(RR, 180, 90)
        RR.X = Rectangle.Right - r
        GraphicsP.AddArc(RR, 270, 90)
        ' Only Y moves here, so X stays on the right for the bottom-right arc. The next step moves
        ' X back to the left for the last corner.
        RR.Y = Rectangle.Bottom - r
        GraphicsP.AddArc(RR, 0, 90)
        RR.X = Rectangle.Left
        GraphicsP.AddArc(RR, 90, 90)
        GraphicsP.CloseFigure()
        Return GraphicsP
    End Function

    ''' <summary>
    ''' Repaints the whole form each time it regains focus, so anything drawn on it is redone.
    ''' </summary>
    Private Sub LYCXXSD_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Rebuilds the category grid from scratch in this order: top-level categories with a size
    ''' group, then top-level ones without one, then child categories with a size group, then child
    ''' ones without. Top-level rows show the fixed parent text '所有服装'. Rows without a size group
    ''' show a blank size column and store a blank string in LBDJ_SizeGroupList.
    ''' </summary>
    Private Sub GoodsTypeList_Ini()
        Dim temp_ds As DataSet
        Dim cur_row As Integer
        Dim mrow As Integer
        Dim sql2, select_table_name As String

        sql2 = "select a.TypeName, '所有服装', Name, a.id, sizegroup.Content from GoodsTypeManage as a  , SizeGroup where" _
            & " a.SizeGroupID=SizeGroup.ID and " _
            & " a.uplevel=0"

        select_table_name = "SYXX"
        Try
            ' Clearing the grid and both lists together keeps their indexes aligned when the
            ' method runs again.
            ClassIDList.Clear()
            LBDJ_SizeGroupList.Clear()
            MySuperDataView1.ClearMydataview()
            temp_ds = FIni_DB_Select(sql2, select_table_name)
            If temp_ds.Tables(select_table_name).Rows.Count > 0 Then
                '定义表头和填充值
                Dim cur_coumn As String
                cur_row = 0

                ' Column 0 gets the 1-based row number, and columns 1 to 3 get the category,
                ' parent and size group names. The id and the size group content go to the two
                ' lists at the same index.
                For cur_row = 0 To temp_ds.Tables(select_table_name).Rows.Count - 1
                    With MySuperDataView1
                        cur_coumn = cur_row + 1
                        .addNewRow = 4
                        .setUnitValue_TextBox(0, cur_row) = cur_coumn
                        .setUnitValue_TextBox(1, cur_row) = temp_ds.Tables(select_table_name).Rows(cur_row).Item(0)
                        .setUnitValue_TextBox(2, cur_row) = temp_ds.Tables(select_table_name).Rows(cur_row).Item(1)
                        .setUnitValue_TextBox(3, cur_row) = temp_ds.Tables(select_table_name).Rows(cur_row).Item(2)
                    End With
                    ClassIDList.Add(temp_ds.Tables(select_table_name).Rows(cur_row).Item(3))
                    LBDJ_SizeGroupList.Add(temp_ds.Tables(select_table_name).Rows(cur_row).Item(4))

                Next
                MySuperDataView1.updateHead()
                ' After a completed For loop, cur_row is one past the last index, so mrow equals
                ' the number of rows added. For example, 3 rows leave cur_row = 3, and the next
                ' block starts at grid row 3. If this query returned no rows, mrow keeps its
                ' default of 0.
                mrow = cur_row
            End If
            temp_ds.Clear()
            temp_ds.Dispose()
        Catch myerror As Exception
            ' On any failure the message is shown and the method returns. The later groups are
            ' then not loaded, and the grid keeps only the rows added so far.
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Exit Sub
        End Try
        ' Top-level categories whose SizeGroupID matches no SizeGroup row drop out of the join
        ' above. They are fetched here with a blank name and blank content.
        sql2 = "select a.TypeName, '所有服装', ' ', a.id, ' ' from GoodsTypeManage as a  where" _
            & " a.uplevel= 0 " _
            & "and a.SizeGroupID not in (select id from sizegroup)"
        Try
            temp_ds = FIni_DB_Select(sql2, select_table_name)
            If temp_ds.Tables(select_table_name).Rows.Count > 0 Then
                '定义表头和填充值
                Dim cur_coumn As String
                ' Rows are written at mrow rather than cur_row, so they follow the rows already in
                ' the grid.
                For cur_row = 0 To temp_ds.Tables(select_table_name).Rows.Count - 1
                    With MySuperDataView1
                        cur_coumn = mrow + 1
                        .addNewRow = 4
                        .setUnitValue_TextBox(0, mrow) = cur_coumn
                        .setUnitValue_TextBox(1, mrow) = temp_ds.Tables(select_table_name).Rows(cur_row).Item(0)
                        .setUnitValue_TextBox(2, mrow) = temp_ds.Tables(select_table_name).Rows(cur_row).Item(1)
                        .setUnitValue_TextBox(3, mrow) = temp_ds.Tables(select_table_name).Rows(cur_row).Item(2)
                    End With
                    mrow += 1
                    ClassIDList.Add(temp_ds.Tables(select_table_name).Rows(cur_row).Item(3))
                    LBDJ_SizeGroupList.Add(temp_ds.Tables(select_table_name).Rows(cur_row).Item(4))
                Next
                MySuperDataView1.updateHead()
            End If
            temp_ds.Clear()
            temp_ds.Dispose()
        Catch myerror As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Exit Sub
        End Try

        ' The self-join pairs each child with its parent through uplevel, which supplies the
        ' parent's type name for column 2. Top-level rows with uplevel 0 were already loaded
        ' above.
        sql2 = "select a.TypeName, b.typename, Name, a.id , sizegroup.Content from GoodsTypeManage as a , GoodsTypeManage as b, SizeGroup where a.SizeGroupID=SizeGroup.ID " _
          & " and a.uplevel= b.id"

        Try
            temp_ds = FIni_DB_Select(sql2, select_table_name)
            If temp_ds.Tables(select_table_name).Rows.Count > 0 Then
                '定义表头和填充值
                Dim cur_coumn As String
                For cur_row = 0 To temp_ds.Tables(select_table_name).Rows.Count - 1
                    With MySuperDataView1
                        cur_coumn = mrow + 1
                        .addNewRow = 4
                        .setUnitValue_TextBox(0, mrow) = cur_coumn
                        .setUnitValue_TextBox(1, mrow) = temp_ds.Tables(select_table_name).Rows(cur_row).Item(0)
                        .setUnitValue_TextBox(2, mrow) = temp_ds.Tables(select_table_name).Rows(cur_row).Item(1)
                        .setUnitValue_TextBox(3, mrow) = temp_ds.Tables(select_table_name).Rows(cur_row).Item(2)
                    End With
                    mrow += 1
                    ClassIDList.Add(temp_ds.Tables(select_table_name).Rows(cur_row).Item(3))
                    LBDJ_SizeGroupList.Add(temp_ds.Tables(select_table_name).Rows(cur_row).Item(4))
                Next
                MySuperDataView1.updateHead()
            End If
            temp_ds.Clear()
            temp_ds.Dispose()
        Catch myerror As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Exit Sub
        End Try
        ' SizeGroup is used only in the subquery, so each category appears once per parent row.
        ' DISTINCT removes any remaining duplicate rows.
        sql2 = "select distinct  a.TypeName, b.typename, ' ', a.id , ' ' from GoodsTypeManage as a , GoodsTypeManage as b where " _
            & " a.uplevel= b.id" _
            & " and a.SizeGroupID not in (select id from sizegroup)"
        Try
            temp_ds = FIni_DB_Select(sql2, select_table_name)
            If temp_ds.Tables(select_table_name).Rows.Count > 0 Then
                '定义表头和填充值
                Dim cur_coumn As String
                For cur_row = 0 To temp_ds.Tables(select_table_name).Rows.Count - 1
                    With MySuperDataView1
                        cur_coumn = mrow + 1
                        .addNewRow = 4
                        .setUnitValue_TextBox(0, mrow) = cur_coumn
                        .setUnitValue_TextBox(1, mrow) = temp_ds.Tables(select_table_name).Rows(cur_row).Item(0)
                        .setUnitValue_TextBox(2, mrow) = temp_ds.Tables(select_table_name).Rows(cur_row).Item(1)
                        .setUnitValue_TextBox(3, mrow) = temp_ds.Tables(select_table_name).Rows(cur_row).Item(2)
                    End With
                    mrow += 1
                    ClassIDList.Add(temp_ds.Tables(select_table_name).Rows(cur_row).Item(3))
                    LBDJ_SizeGroupList.Add(temp_ds.Tables(select_table_name).Rows(cur_row).Item(4))
                Next
                MySuperDataView1.updateHead()
            End If
            temp_ds.Clear()
            temp_ds.Dispose()
        Catch myerror As Exception
            myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Stores the choice in nClick and forces anything outside 1 to 5 to 1, so 0 or 7 becomes 1. It
    ''' does not press any button itself.
    ''' </summary>
    Public Sub Click_OnCase(ByVal n As Integer)
        'n = 1	顶部菜单第一项的顶部简介
        If n < 1 Or n > 5 Then n = 1
        nClick = n
        'n = 2 Do not show again菜单第一项的顶部简介，的隐藏功能菜单栏选择
        'n = 3 Chinese--> English   No define
    End Sub
    ''' <summary>
    ''' Presses the button that matches n. A value outside 1 to 5 matches no Case and does nothing.
    ''' </summary>
    Private Sub OnClick_Case(ByVal n As Integer)
        'n = 1	顶部菜单第一项的顶部简介
        Select Case n
            Case 1
                Button5.PerformClick()
            Case 2
                Button4.PerformClick()
                ' Choice 2 also moves keyboard focus to Button4 after its click has run.
                Button4.Focus()
            Case 3
                Button1.PerformClick()
            Case 4
                Button2.PerformClick()
            Case 5
                Button3.PerformClick()
        End Select

    End Sub
End Class

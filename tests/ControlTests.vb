Imports Xunit

' The controls that MiviTor's screens use, driven the way the screens drive them.
Public Class ControlTests

    ' Shows a control on a form of its own, as a screen does, so that its Load runs.
    Friend Shared Function Host(ByVal c As Control, ByVal w As Integer, ByVal h As Integer) As Form
        ' Manual placement at the screen origin with no border makes the client area exactly w by
        ' h, so the control sized on the next line fills it and nothing is clipped or framed.
        Dim f As New Form With {.StartPosition = FormStartPosition.Manual, .Location = New Point(0, 0), .FormBorderStyle = FormBorderStyle.None, .ClientSize = New Size(w, h)}
        c.Size = New Size(w, h)
        f.Controls.Add(c)
        ' Show, then DoEvents, lets queued messages run before the test drives the control: its
        ' handle exists and it has painted once.
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' What the control has painted on the screen.
    Friend Shared Function Shot(ByVal c As Control) As Bitmap
        ' Refresh repaints at once; DoEvents then flushes any messages still queued, so the screen
        ' holds the latest drawing before it is copied.
        c.Refresh()
        Application.DoEvents()
        Dim b As New Bitmap(c.Width, c.Height)
        Using g As Graphics = Graphics.FromImage(b)
            ' CopyFromScreen reads real screen pixels from the control's top-left corner in screen
            ' coordinates. A window covering the host would be copied instead of the control.
            g.CopyFromScreen(c.PointToScreen(Point.Empty), Point.Empty, c.Size)
        End Using
        Return b
    End Function

    <Fact>
    Public Sub MyDataView_KeysRowsSelectionAndDelete()
        Dim v As New MyDataView.MyDataView
        Using f As Form = Host(v, 600, 200)
            ' Each assignment adds a key column whose caption appears as a Label in Panel1, which
            ' the captions check below relies on.
            v.addKey("批次号") = "商品编号"
            v.addKey("批次号") = "单位"
            v.InitDataGridView = 2
            v.addNewRow = 1
            v.addNewRow = 1
            v.setUnitValue_TextBox(0, 0) = "A1"
            v.setUnitValue_TextBox(1, 0) = "件"
            v.setUnitValue_TextBox(0, 1) = "B2"
            Dim captions = v.Panel1.Controls.OfType(Of Label).Select(Function(l) l.Text).ToList()
            Assert.Contains("商品编号", captions)
            Assert.Contains("单位", captions)
            ' Making row 1 current is what GetSelectRowsData reads from: column 0 of that row is
            ' "B2". SetSelectRowsData writes into the same row, and setUnitValue_TextBox(column,
            ' row) reads it back.
            v.DataGridView1.CurrentCell = v.DataGridView1.Rows(1).Cells(0)
            Assert.Equal("B2", v.GetSelectRowsData(0))
            v.SetSelectRowsData(1) = "双"
            Assert.Equal("双", v.setUnitValue_TextBox(1, 1))
            Dim before As Integer = v.GetRowsNumber
            v.DataGridView1.CurrentCell = v.DataGridView1.Rows(0).Cells(0)
            ' After row 0 goes, the count drops by one. Column 0 of the new top row reads as the
            ' number 0 rather than "B2", so the delete rewrites that column.
            v.DeleteRows()
            Assert.Equal(before - 1, v.GetRowsNumber)
            Assert.Equal(0, CInt(v.setUnitValue_TextBox(0, 0)))
        End Using
    End Sub

    <Fact>
    Public Sub MySuperDataView_ColumnsHeadsCellsAndRows()
        Dim v As New MySuperDataView.MySuperDataView
        Using f As Form = Host(v, 800, 300)
            v.setTextBoxColumn("序号", "序号")
            v.setTextBoxColumn("名称", "名称")
            Dim ds As New DataSet
            ds.Tables.Add("t").Columns.Add("c")
            ds.Tables("t").Rows.Add("红")
            ds.Tables("t").Rows.Add("蓝")
            v.setComboBoxColumn("颜色", "颜色", ds, "t")
            v.setCheckBoxColumn("选", "选", 0)
            For i As Integer = 0 To 3
                v.SetHead(i, 0)
            Next
            Dim heads = v.Panel1.Controls.OfType(Of MyDVHead.MyDVHead).ToList()
            ' The check box column, though added last, is first both among the heads and in the
            ' grid. So the combo column is Columns(3) and 名称 is index 2.
            Assert.Equal({"选", "序号", "名称", "颜色"}, heads.Select(Function(h) h.GetHeadName()).ToArray())
            v.upDateColumnsName(2, "商品")
            ' The rename of column 2 shows on its head control once updateHead has run.
            v.updateHead()
            Assert.Equal("商品", heads(2).GetHeadName())
            ' The combo column takes its items from table t of the DataSet: its two rows give two
            ' items.
            Assert.Equal(2, CType(v.DataGridView1.Columns(3), DataGridViewComboBoxColumn).Items.Count)

            v.addNewRow = 1
            v.addNewRow = 1
            v.setUnitValue_TextBox(2, 0) = "衬衫"
            v.setUnitValue_TextBox(2, 1) = "裤子"
            v.AddComboBoxValue(3, 1) = "蓝"
            v.CheckBoxCellValue(0, 1) = True
            Assert.True(v.CheckBoxCellValue(0, 1))
            ' A check box cell never set reads False.
            Assert.False(v.CheckBoxCellValue(0, 0))
            v.setRowReadOnly(0) = True
            v.setColumnsReadOnly(2) = True
            Assert.True(v.DataGridView1.Rows(0).ReadOnly)
            Assert.True(v.DataGridView1.Columns(2).ReadOnly)
            v.SetCellColor(2, 1) = Color.Red
            Assert.Equal(Color.Red, v.SetCellColor(2, 1))

            v.DataGridView1.CurrentCell = v.DataGridView1.Rows(1).Cells(2)
            ' GetSelectRowNum gives the current row's index, and GetSelectRowsData(3) gives that
            ' row's combo value.
            Assert.Equal(1, v.GetSelectRowNum())
            Assert.Equal("蓝", v.GetSelectRowsData(3))
            v.DataGridView1.CurrentCell = v.DataGridView1.Rows(0).Cells(2)
            v.DeleteRows()
            ' Deleting row 0 moves "裤子" up to row 0. Its first column then reads 1, so numbering
            ' here starts at 1, where MyDataView's read 0.
            Assert.Equal("裤子", v.setUnitValue_TextBox(2, 0))
            Assert.Equal(1, CInt(v.setUnitValue_TextBox(0, 0)))
        End Using
    End Sub

    <Fact>
    Public Sub MyChartTen_ScaleFollowsTheLargestValueAndNames()
        Dim c As New My_Chart_ten.My_Chart_ten
        Using f As Form = Host(c, 500, 300)
            c.setT1 = 50
            c.AddName = " 衬衫 "
            ' The AddName getter returns how many names were added, as a string. ClearName brings
            ' it back to "0".
            Assert.Equal("1", c.AddName)
            Dim low As Bitmap = Shot(c)
            c.setT2 = 3000
            Dim high As Bitmap = Shot(c)
            ' setT2 reads back as a Single.
            Assert.Equal(3000.0F, c.setT2)
            ' The labels of the scale on the left change with the largest value.
            Dim differs As Boolean = False
            ' Only the 41-pixel strip on the left, where the scale labels are drawn, is compared,
            ' and only every other row of it to halve the GetPixel calls.
            For y As Integer = 0 To c.Height - 1 Step 2
                For x As Integer = 0 To 40
                    If low.GetPixel(x, y) <> high.GetPixel(x, y) Then differs = True
                Next
            Next
            Assert.True(differs)
            c.ClearName()
            Assert.Equal("0", c.AddName)
        End Using
    End Sub

    <Fact>
    Public Sub MyPieChartNew_SlicesAreDrawnAndCleared()
        Dim p As New MY_Pie_Chart_new.MY_Pie_Chart_new
        Using f As Form = Host(p, 300, 300)
            ' The arguments are colour, start angle and sweep in degrees, and the value is the
            ' slice's label. Two sweeps of 180 cover the whole disc.
            p.SetPieChartKey(Color.Lime, 0, 180) = "50.00%"
            p.SetPieChartKey(Color.Blue, 180, 180) = "50.00%"
            Dim b As Bitmap = Shot(p)
            ' The lower half of the pie is the first slice, the upper half the second.
            Assert.Equal(Color.Lime.ToArgb(), b.GetPixel(150, 170).ToArgb())
            Assert.Equal(Color.Blue.ToArgb(), b.GetPixel(150, 130).ToArgb())
            p.ClearList = True
            b = Shot(p)
            ' With no slices the whole disc is red.
            Assert.Equal(Color.Red.ToArgb(), b.GetPixel(150, 130).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub MyPieChartNew_SlicesSetBeforeLoadAreDrawn()
        ' A screen may clear and fill the chart before the chart has loaded.
        Dim p As New MY_Pie_Chart_new.MY_Pie_Chart_new
        ' Both calls come before Host, so the chart has not loaded yet. The full 360-degree slice
        ' must still be drawn once it does.
        p.ClearList = True
        p.SetPieChartKey(Color.Lime, 0, 360) = "100.00%"
        Using f As Form = Host(p, 300, 300)
            Dim b As Bitmap = Shot(p)
            Assert.Equal(Color.Lime.ToArgb(), b.GetPixel(150, 130).ToArgb())
        End Using
    End Sub
End Class

' Wraps a DataGridView under a 28-pixel header panel that holds one header control per column,
' drawn in place of the grid's own hidden column headers. Columns are added by the setXxxColumn
' methods, and then SetHead is called per column. SetHead appends a header to HeadList, and
' updateHead lays all of them out left to right from the current column widths. Because updateHead
' pairs HeadList item i with column i, headers must be created in column order from zero. Most
' other members index cells as (column x, row y) and pass straight through to the grid, and the
' grid's mouse and key events are re-raised as this control's own.
Imports System.Windows.Forms
Public Class MySuperDataView
    ''' <summary>
    ''' Running x offset used to place the next header; updateHead resets it and recomputes it from
    ''' the column widths.
    ''' </summary>
    Dim nPos_Left As Integer
    ''' <summary>
    ''' Header controls in creation order; the items are accessed late-bound, so only the members
    ''' used here (HeadPicPath, SetHeadName, position and size) are relied on.
    ''' </summary>
    Private HeadList As New ArrayList

    ''' <summary>
    ''' Text cell whose left border is always suppressed and whose top and bottom borders are kept
    ''' only when requested, so neighbouring cells can read as one continuous block.
    ''' </summary>
    Public Class MYGridViewCustomCell
        Inherits DataGridViewTextBoxCell

        Private lisSigTopLine As Boolean = False
        Private lisSigButtomLine As Boolean = False

        Public Sub New(ByVal isSigTopLine_In As Boolean, ByVal isSigButtomLine_In As Boolean)
            lisSigTopLine = isSigTopLine_In
            lisSigButtomLine = isSigButtomLine_In
        End Sub

        ''' <summary>
        ''' Builds the result in the placeholder the grid supplies. The right edge copies the grid's
        ''' style, and the top and bottom copy it only when their flags are True; otherwise they
        ''' become None.
        ''' </summary>
        Public Overrides Function AdjustCellBorderStyle(ByVal borderStyleInput_In As DataGridViewAdvancedBorderStyle, ByVal borderStylePlaceHolder_In As DataGridViewAdvancedBorderStyle, ByVal verticalBorderAdded_In As Boolean, ByVal horizontalBorderAdded_In As Boolean, ByVal firstVisibleColumn_In As Boolean, ByVal firstVisibleRow_In As Boolean) As DataGridViewAdvancedBorderStyle

            borderStylePlaceHolder_In.Left = DataGridViewAdvancedCellBorderStyle.None
            borderStylePlaceHolder_In.Right = borderStyleInput_In.Right

            If lisSigTopLine = True Then
                borderStylePlaceHolder_In.Top = borderStyleInput_In.Top
            Else
                borderStylePlaceHolder_In.Top = DataGridViewAdvancedCellBorderStyle.None
            End If

            If lisSigButtomLine Then
                borderStylePlaceHolder_In.Bottom = borderStyleInput_In.Bottom
            Else
                borderStylePlaceHolder_In.Bottom = DataGridViewAdvancedCellBorderStyle.None
            End If

            Return borderStylePlaceHolder_In

        End Function

    End Class

    Public Sub New()
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
    End Sub

    Private Sub MyDataView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Header strip sits at the top, full width, 28 pixels high, and the background image is
        ' stretched to fill it.
        With Panel1
            .Top = 0
            .Left = 0
            .Width = Me.Width
            .Height = 28

            .BackgroundImageLayout = ImageLayout.Stretch
        End With

        DataGridView1.Width = Me.Width
        DataGridView1.Height = Me.Height - Panel1.Height
        nPos_Left = 0

        With DataGridView1
            .SetBounds(0, Me.Height, Me.Width, Me.Height - Me.Height)

            .Controls(0).Width = 200

            ' The grid's own header row is hidden, so the top-left header's bottom line is removed
            ' so that it does not show under the custom header strip.
            .AdjustedTopLeftHeaderBorderStyle.Bottom = DataGridViewAdvancedCellBorderStyle.None

            ' Places the grid directly below the header strip, so the two together fill the
            ' control.
            .Top = Panel1.Height
            .Left = 0
            .Width = Me.Width
            .Height = Me.Height - Panel1.Height
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

            .RowHeadersVisible = False
            .ColumnHeadersVisible = False
            .AllowUserToResizeColumns = False
            .AllowUserToAddRows = True

            .ScrollBars = ScrollBars.Vertical
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders

            ' Editing starts only on F2, so single clicks only select and are forwarded as the
            ' control's Click.
            .EditMode = DataGridViewEditMode.EditOnF2
        End With

    End Sub
    '表头图片文件设置
    Public WriteOnly Property HeadPicPath() As String
        Set(ByVal value As String)
            Dim i As Integer

            ' The new image is loaded before the old one is disposed, so if FromFile throws
            ' (missing or invalid file) the panel keeps its current image.
            Dim oldImage As System.Drawing.Image = Panel1.BackgroundImage
            Panel1.BackgroundImage = System.Drawing.Image.FromFile(value)
            If oldImage IsNot Nothing Then oldImage.Dispose()

            ' Passes the same path to every existing header; headers added later do not receive it
            ' from here.
            For i = 0 To HeadList.Count - 1
                HeadList.Item(i).HeadPicPath = value
            Next i


        End Set
    End Property

    Public WriteOnly Property SetEvenColor() As System.Drawing.Color
        Set(ByVal value As Color)
            DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = value
        End Set
    End Property
    '设置第N列的颜色
    Default Public WriteOnly Property SetColumnColor(ByVal x As Integer) As System.Drawing.Color
        Set(ByVal value As Color)
            DataGridView1.Columns(x).DefaultCellStyle.BackColor = value
        End Set
    End Property

    '想数列中添加TextBoxColumn
    Public Sub setTextBoxColumn(ByVal HeaderText As String, ByVal name As String)

        '加入一栏
        DataGridView1.Columns.Add(name, HeaderText)

    End Sub
    '升级标题名称

    Public Sub upDateColumnsName(ByVal x As Integer, ByVal p As String)
        DataGridView1.Columns(x).HeaderText = p
    End Sub


    '向数列中添加CheckBoxColumn
    Public Sub setCheckBoxColumn(ByVal HeaderText As String, ByVal name As String, ByVal x As Integer)
        ' Inserted at index x rather than appended, so every later column shifts right by one and
        ' must still match its header by position.
        Dim MyDataCheckBoxColumn As New DataGridViewCheckBoxColumn
        With MyDataCheckBoxColumn
            .HeaderText = HeaderText
            .Name = name
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            .FlatStyle = FlatStyle.Standard
            .CellTemplate = New DataGridViewCheckBoxCell()

            ' Set on the template, so the beige background applies to cells created from it.
            .CellTemplate.Style.BackColor = Color.Beige

        End With

        DataGridView1.Columns.Insert(x, MyDataCheckBoxColumn)

    End Sub

    '向数列中添加ComboBoxColumn

    Public Sub setComboBoxColumn(ByVal HeaderText As String, ByVal name As String, ByVal myDataSet As DataSet, ByVal n As String)
        Dim myDataGridViewComBoxColumn As New DataGridViewComboBoxColumn
        Dim x As Integer
        With myDataGridViewComBoxColumn
            .HeaderText = HeaderText
            .Name = name
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With


        ' Fills the drop-down with the first field of each row in table n; an empty table gives an
        ' empty list, and an unknown table name leaves Tables(n) as Nothing and throws.
        For x = 0 To myDataSet.Tables(n).Rows.Count - 1 Step 1
            '加入一栏
            myDataGridViewComBoxColumn.Items.Add(myDataSet.Tables(n).Rows(x).Item(0))
        Next x

        DataGridView1.Columns.Add(myDataGridViewComBoxColumn)


    End Sub
    'combobox默认值设置读取
    Public Property AddComboBoxValue(ByVal x As Integer, ByVal y As Integer) As String
        Get
            Return DataGridView1.Rows(y).Cells(x).Value
        End Get
        Set(ByVal value As String)
            DataGridView1.Rows(y).Cells(x).Value = value
        End Set
    End Property
    '单元格 checkbox值读取
    Public Property CheckBoxCellValue(ByVal x As Integer, ByVal y As Integer) As Boolean
        Get
            ' The cell's Object value is converted to Boolean on return, so an unset (Nothing)
            ' cell reads as False.
            Return DataGridView1.Rows(y).Cells(x).Value
        End Get
        Set(ByVal value As Boolean)
            DataGridView1.Rows(y).Cells(x).Value = value
        End Set
    End Property
    '表头设置
    Public Sub SetHead(ByVal x As Integer, ByVal nWidth As Integer)

        ' The header is added to the panel before it is sized and named, and it starts at the
        ' current running offset.
        Dim Head As New MyDVHead.MyDVHead

        Panel1.Controls.Add(Head)

        With Head
            .Width = DataGridView1.Columns(x).Width
            .Top = 0
            .Left = nPos_Left
            .Height = Panel1.Height
            .SetHeadName(DataGridView1.Columns(x).HeaderText)

        End With

        ' A positive nWidth overrides the column's width as well as the header's; zero or a
        ' negative value keeps the grid's width. updateHead then re-lays every header anyway.
        If nWidth > 0 Then
            Head.Width = nWidth
            DataGridView1.Columns(x).Width = nWidth
            nPos_Left = nPos_Left + nWidth
        Else
            nPos_Left = nPos_Left + DataGridView1.Columns(x).Width
        End If

        HeadList.Add(Head)


        Call updateHead()
    End Sub


    ''' <summary>
    ''' Re-lays every header from the live column widths. Example: columns of width 100 and 150 put
    ''' the headers at left 0 and 100, leaving nPos_Left at 250. Call it after column widths change,
    ''' because in Fill mode the grid can resize columns on its own.
    ''' </summary>
    Public Sub updateHead()
        Dim i As Integer
        nPos_Left = 0
        For i = 0 To HeadList.Count - 1 Step 1
            With HeadList.Item(i)
                .top = 0
                .left = nPos_Left
                .width = DataGridView1.Columns(i).Width
                .height = Panel1.Height
                .SetHeadName(DataGridView1.Columns(i).HeaderText)
            End With
            nPos_Left = nPos_Left + DataGridView1.Columns(i).Width
        Next i
    End Sub

    Public Property setAllRowSelected(ByVal x As Integer) As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End If
        End Set
    End Property


    '隐藏行的设置
    Public Property setRowVisible(ByVal y As Integer) As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            DataGridView1.Rows(y).Visible = value

        End Set
    End Property
    '设置第n行只读
    Public Property setRowReadOnly(ByVal y As Integer) As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                DataGridView1.Rows(y).ReadOnly = True
            Else
                DataGridView1.Rows(y).ReadOnly = False
            End If

        End Set
    End Property
    '设置第n列只读
    Public Property setColumnsReadOnly(ByVal y As Integer) As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                DataGridView1.Columns(y).ReadOnly = True
            Else
                DataGridView1.Columns(y).ReadOnly = False
            End If

        End Set
    End Property

    '设置第（X,Y）单元格只读
    Public Property setCellReadOnly(ByVal x As Integer, ByVal y As Integer) As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                DataGridView1.Rows(y).Cells(x).ReadOnly = True
            Else
                DataGridView1.Rows(y).Cells(x).ReadOnly = False
            End If

        End Set
    End Property
    '读取（X,Y）单元格TEXTBOX的值 
    Public Property setUnitValue_TextBox(ByVal x As Integer, ByVal y As Integer) As String
        Get
            Return DataGridView1.Rows(y).Cells(x).Value
        End Get
        Set(ByVal value As String)
            With DataGridView1
                .Rows(y).Cells(x).Value = value
            End With
        End Set

    End Property

    ''' <summary>
    ''' The assigned value is ignored; each assignment grows RowCount by exactly one.
    ''' </summary>
    Public WriteOnly Property addNewRow() As Integer
        Set(ByVal value As Integer)
            DataGridView1.RowCount += 1

        End Set

    End Property


    Public ReadOnly Property GetRowsNumber()
        Get
            Return DataGridView1.Rows.Count

        End Get

    End Property


    Public WriteOnly Property SetCellBorder(ByVal x As Integer, ByVal y As Integer) As Boolean
        Set(ByVal value As Boolean)
            ' Replaces the cell at (x, y) with a custom cell that uses the same flag for both top
            ' and bottom. With True it keeps the grid's top, bottom and right borders; with False
            ' only the right border remains.
            DataGridView1.Rows(y).Cells(x) = New MYGridViewCustomCell(value, value)
        End Set

    End Property

    Public Property InitDataGridView() As Integer
        Get
            Return DataGridView1.ColumnCount
        End Get
        Set(ByVal value As Integer)
            ' Setting ColumnCount adds plain text columns or removes trailing ones to reach the
            ' given count.
            DataGridView1.ColumnCount = value

        End Set
    End Property

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
    End Sub

    ''' <summary>
    ''' Moves down one row in the current column, wrapping from the last row to cell (0, 0). This
    ''' throws if there is no current row.
    ''' </summary>
    Public Sub nextSelect()

        Dim x As Integer
        x = Me.DataGridView1.CurrentRow.Index

        If x = DataGridView1.Rows.Count - 1 Then
            DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(0)
            DataGridView1.Rows(0).Cells(0).Selected = True
        Else
            x = x + 1
            DataGridView1.CurrentCell = DataGridView1.Rows(x).Cells(Me.DataGridView1.CurrentCell.ColumnIndex)
            DataGridView1.Rows(x).Selected = True
        End If
    End Sub

    Private Sub rowsOrder()

        Dim c As Integer

        ' Numbers the first column 1, 2, 3… for all rows except the last, which is the grid's
        ' new-row placeholder while AllowUserToAddRows is True. Example: four rows, three real,
        ' get the values 1, 2 and 3.
        For c = 0 To DataGridView1.Rows.Count - 1 - 1 Step 1
            DataGridView1.Rows(c).Cells(0).Value = c + 1
        Next c

    End Sub

    Public Sub DeleteRows()
        Dim x As Integer
        x = Me.DataGridView1.CurrentRow.Index

        ' The last row is the uncommitted new row, which the grid refuses to remove, so deletion
        ' only happens for the rows above it. The remaining rows are then renumbered.
        If x <> DataGridView1.Rows.Count - 1 Then

            DataGridView1.Rows.Remove(DataGridView1.CurrentRow)
            rowsOrder()

        End If
    End Sub
    '删除第n行

    Public Sub DeleteRows_X(ByVal x As Integer)
        ' Same placeholder rule: only indexes below the last row are removed, and here the rows
        ' are not renumbered.
        If x < DataGridView1.Rows.Count - 1 Then
            DataGridView1.Rows.Remove(DataGridView1.Rows(x))
        End If

    End Sub

    '清空mydataview

    Public Sub ClearMydataview()
        DataGridView1.Rows.Clear()
    End Sub

    '获取当前选定行第n列的值
    Public Function GetSelectRowsData(ByVal i As Integer) As String
        Dim x As Integer
        Dim temp_str As String = ""
        ' A missing current row or a bad column index falls into the catch and yields an empty
        ' string instead of an exception.
        Try
            x = Me.DataGridView1.CurrentRow.Index
            Return DataGridView1.Rows(x).Cells(i).Value
        Catch ex As Exception
            temp_str = ""
            Return temp_str
        End Try

    End Function
    '获取行列
    Public Function GetSelectRowNum() As Integer
        Dim x As Integer
        ' Unlike GetSelectRowsData, this throws when the grid has no current row.
        x = Me.DataGridView1.CurrentRow.Index
        Return x
    End Function

    '设置当前行第n列的值
    Public WriteOnly Property SetSelectRowsData(ByVal i As Integer) As String
        Set(ByVal value As String)
            Dim x As Integer
            ' Writes into the current row, so it throws when no row is current.
            x = Me.DataGridView1.CurrentRow.Index

            DataGridView1.Rows(x).Cells(i).Value = value

        End Set
    End Property

    Public Property SetCellForeColor(ByVal x As Integer, ByVal y As Integer) As System.Drawing.Color
        Get
            Return DataGridView1.Rows(y).Cells(x).Style.ForeColor
        End Get
        Set(ByVal value As Color)
            DataGridView1.Rows(y).Cells(x).Style.ForeColor = value
        End Set
    End Property

    Public Property SetCellColor(ByVal x As Integer, ByVal y As Integer) As System.Drawing.Color
        Get
            Return DataGridView1.Rows(y).Cells(x).Style.BackColor
        End Get
        Set(ByVal value As Color)
            DataGridView1.Rows(y).Cells(x).Style.BackColor = value
        End Set
    End Property


    Public Property SetMeEnable() As Boolean

        Get
            Return DataGridView1.Enabled
        End Get
        Set(ByVal value As Boolean)
            DataGridView1.Enabled = value
        End Set

    End Property


    Public Sub reWrite()

        ' Hides the grid while every row is renumbered so that it is repainted once, after all
        ' values change.
        DataGridView1.Visible = False

        Call rowsOrder()
        DataGridView1.Visible = True

    End Sub

    ''' <summary>
    ''' Keeps the header strip and the grid filling the control's width, and the grid filling the
    ''' height below the 28-pixel strip.
    ''' </summary>
    Private Sub MyDataView_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        Panel1.Width = Me.Width
        DataGridView1.Width = Me.Width
        DataGridView1.Height = Me.Height - Panel1.Height

    End Sub

    ''' <summary>
    ''' The grid covers the control's surface, so its events are re-raised through the base On
    ''' methods; handlers attached to this control's DoubleClick, Click, KeyDown and MouseMove then
    ''' fire.
    ''' </summary>
    Private Sub DataGridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.DoubleClick
        MyBase.OnDoubleClick(e)
    End Sub
    Private Sub DataGridView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Click
        MyBase.OnClick(e)

    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        MyBase.OnKeyDown(e)
    End Sub

    Private Sub DataGridView1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseMove
        MyBase.OnMouseMove(e)
    End Sub
End Class

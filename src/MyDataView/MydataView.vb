' Provides a grid control with a hand-built header strip: Panel1 holds label pairs that act as
' column titles, while DataGridView1 below it shows the data with its own column headers hidden.
' Each addKey call appends a separator and a title label to HeadList and then runs adjustHead,
' which spreads the spare width across the titles. setUnitValue_TextBox later sizes grid column x
' from the xth label pair, so the cells line up under their titles. Row deletion and renumbering
' can be reached from the F2 and F3 keys and from the right-click menu, and both leave the
' trailing new-row placeholder alone.
Option Explicit On
Public Class MyDataView
    ''' <summary>
    ''' X position where addKey places its next label; it grows by 2 for each separator and by 100
    ''' for each title.
    ''' </summary>
    Dim nPos_Left As Integer
    Dim nHeadNumber As Integer
    ''' <summary>
    ''' Labels in creation order: even indexes are 2-pixel separators and odd indexes are titles, so
    ''' key k owns entries 2k and 2k+1.
    ''' </summary>
    Dim HeadList As New ArrayList
    ''' <summary>
    ''' Count of labels in HeadList, which is even after every addKey call.
    ''' </summary>
    Dim nHeadNum As Integer
    ''' <summary>
    ''' Total characters of all title texts; adjustHead reserves 17 pixels per character.
    ''' </summary>
    Dim nTextL As Integer

    Private Sub MyDataView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The header strip sits at the top and is 28 pixels tall, and the grid fills the height
        ' below it.
        Panel1.Top = 0
        Panel1.Left = 0
        Panel1.Width = Me.Width
        Panel1.Height = 28

        DataGridView1.Width = Me.Width
        DataGridView1.Height = Me.Height - Panel1.Height

        nPos_Left = 0
        nHeadNum = 0
        nTextL = 0

        With DataGridView1
            ' These bounds are replaced by the Top, Left, Width and Height assignments that
            ' follow.
            .SetBounds(0, Me.Height, Me.Width, Me.Height - Me.Height)
            .Controls(0).Width = 200
            .AdjustedTopLeftHeaderBorderStyle.Bottom = DataGridViewAdvancedCellBorderStyle.None
            .Top = Panel1.Height
            .Left = 0
            .Width = Me.Width
            .Height = Me.Height - Panel1.Height
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .RowHeadersVisible = False
            ' Column headers stay hidden because the Panel1 labels serve as the headers.
            .ColumnHeadersVisible = False
            .AllowUserToResizeColumns = False
            ' Because users may add rows, the grid always ends in a new-row placeholder, and
            ' rowsOrder, DeleteRows and nextSelect treat the last row as that placeholder.
            .AllowUserToAddRows = True
            .ScrollBars = ScrollBars.Vertical
            ' This replaces the earlier AutoSizeRowsMode setting, so the later value is the one
            ' that applies.
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        End With

        With ContextMenuStrip1
            .RenderMode = ToolStripRenderMode.System
            ' ContextMenuStrip1_ItemClicked matches these texts exactly, so they must be changed
            ' together.
            .Items.Add("删除")
            .Items.Add("刷新")
        End With
    End Sub
    Private Sub adjustHead()
        Dim i As Integer
        Dim nL As Integer = 0
        ' Spare pixels per title after 17 per character and a 26-pixel margin, split over
        ' nHeadNum/2 titles; addKey calls this only after adding a pair, so the divisor is at
        ' least 1.
        Dim nW As Integer = CType((Me.Width - nTextL * 17 - 26) / (nHeadNum / 2), Integer)
        ' Example: width 401 with titles "ab" and "cde" gives nW=(401-85-26)/2=145; the separators
        ' land at 0 and 181, and the titles at 2 (width 179) and 183 (width 196), so nL=379.
        For i = 0 To nHeadNum - 1
            If (i Mod 2) = 0 Then 'i是偶数的情况 is even
                HeadList(i).left = nL
                nL = HeadList(i).Left + HeadList(i).Width
            Else 'i是奇数的情况 is odd 
                HeadList(i).left = nL
                HeadList(i).width = Len(HeadList(i).text) * 17 + nW
                nL += HeadList(i).width
            End If
        Next

        ' nL is now the right edge of the last label, and its gap from the control width is
        ' applied to Panel1.
        If Me.Width - nL < 0 Then
            Panel1.Width = Panel1.Width - (Me.Width - nL)
        ElseIf Me.Width - nL > 0 Then
            Panel1.Width = Panel1.Width + (Me.Width - nL)
            ' The loop leaves i equal to nHeadNum, so the last title absorbs the leftover minus 3
            ' (in the example 196+22-3=215).
            If i = nHeadNum Then
                HeadList(i - 1).width = HeadList(i - 1).width + (Me.Width - nL) - 3
            End If
        End If


    End Sub
    WriteOnly Property HeadPicPath() As String
        Set(ByVal Value As String)
            ' The old image is disposed only after the panel holds the new one; a bad path makes
            ' FromFile throw before anything changes.
            Dim oldImage As Image = Panel1.BackgroundImage
            Panel1.BackgroundImage = Image.FromFile(Value)
            If oldImage IsNot Nothing Then oldImage.Dispose()
        End Set
    End Property
    WriteOnly Property SetEvenColor() As Color
        Set(ByVal Value As Color)
            DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Value
        End Set
    End Property
    ''' <summary>
    ''' Default property indexed by column x, row y and item index n; the setter shows item n as the
    ''' cell value, so n must lie within cb.Items.
    ''' </summary>
    Default Property addUnitValue_ComboBox(ByVal x As Integer, ByVal y As Integer, ByVal n As Integer) As DataGridViewComboBoxCell
        Get
            Return DataGridView1.Rows(y).Cells(x)
        End Get
        Set(ByVal cb As DataGridViewComboBoxCell)
            ' The drop-down takes the column width current at this moment, so the column should be
            ' sized first.
            cb.DropDownWidth = DataGridView1.Columns(x).Width
            DataGridView1.Rows(y).Cells(x) = cb
            DataGridView1.Rows(y).Resizable = DataGridViewTriState.True
            DataGridView1.Rows(y).Cells(x).Value = cb.Items(n)
        End Set
    End Property
    ''' <summary>
    ''' Inserting shifts every column at or after x one place right, which also moves the
    ''' column-to-header pairing that setUnitValue_TextBox relies on.
    ''' </summary>
    Public Sub setCheckBox(ByVal x As Integer)
        Dim col As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn
        DataGridView1.Columns.Insert(x, col)
        DataGridView1.Columns(x).Width = 20
    End Sub

    Property addUnitValue_CheckBOx(ByVal x As Integer, ByVal y As Integer) As DataGridViewCheckBoxCell
        Get
            Return DataGridView1.Rows(y).Cells(x)
        End Get

        Set(ByVal cb As DataGridViewCheckBoxCell)
            DataGridView1.Rows(y).Cells(x) = cb
            DataGridView1.Rows(y).Resizable = DataGridViewTriState.True
        End Set
    End Property
    ''' <summary>
    ''' The getter always returns True, and the setter only switches on full-row selection; False
    ''' leaves the mode unchanged and x is not used.
    ''' </summary>
    Property setAllRowSelected(ByVal x As Integer) As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End If
        End Set
    End Property
    ''' <summary>
    ''' As in setRowReadOnly and setCellReadOnly, the getter returns True whatever the row's state,
    ''' so only the setter has an effect.
    ''' </summary>
    Property setRowVisible(ByVal y As Integer) As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            DataGridView1.Rows(y).Visible = value
        End Set
    End Property
    Property setRowReadOnly(ByVal y As Integer) As Boolean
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
    Property setCellReadOnly(ByVal x As Integer, ByVal y As Integer) As Boolean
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
 
    Property setUnitValue_TextBox(ByVal x As Integer, ByVal y As Integer) As String
        Get
            Return CType(DataGridView1.Rows(y).Cells(x).Value, String)
        End Get
        Set(ByVal s As String)
            Dim i As Integer
            ' Key x owns HeadList entries 2x and 2x+1, so column x takes the combined width of its
            ' separator and title.
            Dim xx As Integer = 2 * x

            With DataGridView1
                .Rows(y).Cells(x).Value = s
                .Columns(x).Width = HeadList(xx).width + HeadList(xx + 1).width
            End With

            ' The loop sums the widths of columns 0..x and leaves i at x+1, so i -= 1 brings it
            ' back to x; any overflow past the control width, plus 3, is cut from column x.
            ' Example: widths 181 and 198 in a 350-wide control overflow by 29, so column 1
            ' becomes 166.
            xx = 0
            For i = 0 To x
                xx = DataGridView1.Columns(i).Width + xx
            Next i
            i -= 1
            If (xx > Me.Width) Then
                DataGridView1.Columns(i).Width = DataGridView1.Columns(i).Width - (xx - Me.Width) - 3
            End If

        End Set
    End Property
    WriteOnly Property addNewRow() As Integer
        Set(ByVal value As Integer)
            ' The assigned value is ignored, and every assignment appends one row.
            DataGridView1.RowCount = DataGridView1.RowCount + 1
        End Set
    End Property
    ReadOnly Property GetRowsNumber
        Get
            ' The count includes the new-row placeholder.
            Return DataGridView1.Rows.Count
        End Get
    End Property
    WriteOnly Property SetCellBorder(ByVal x As Integer, ByVal y As Integer) As Boolean
        Set(ByVal value As Boolean)
            ' The same flag drives both the top and bottom borders, so the cell shows both
            ' horizontal lines or neither.
            DataGridView1.Rows(y).Cells(x) = New MyDataView.MYGridViewCustomCell(value, value)
        End Set
    End Property
    Property InitDataGridView() As Integer
        Get
            Return DataGridView1.ColumnCount
        End Get

        Set(ByVal n As Integer)
            DataGridView1.ColumnCount = n
        End Set
    End Property
    Property addKey(ByVal key As String) As String
        Get
            ' The getter echoes its argument; the setter ignores key and uses the assigned value
            ' as the title text.
            Return key
        End Get
        Set(ByVal value As String)
            ' A 2-pixel sunken separator comes first, so it lands on an even HeadList index.
            Dim p As New Label
            p.Text = ""
            p.Top = 2
            p.Left = nPos_Left
            p.Width = 2
            p.Height = 24
            p.BorderStyle = BorderStyle.Fixed3D
            p.Visible = True
            Panel1.Controls.Add(p)
            nPos_Left = p.Left + p.Width
            HeadList.Add(p)
            p.TabIndex = nHeadNum
            nHeadNum += 1

            ' The title label starts 100 wide, and adjustHead resizes it immediately.
            Dim p1 As New Label
            p1.Top = 0
            p1.Left = nPos_Left
            p1.Text = value
            p1.Width = 100
            p1.Visible = True
            p1.BackColor = System.Drawing.Color.Transparent
            p1.Height = Panel1.Height
            p1.TextAlign = ContentAlignment.MiddleLeft
            p1.ForeColor = System.Drawing.Color.Purple
            nTextL = nTextL + Len(p1.Text)

            nPos_Left = nPos_Left + 100
            Panel1.Controls.Add(p1)
            HeadList.Add(p1)
            p1.TabIndex = nHeadNum
            nHeadNum += 1
            adjustHead()
        End Set
    End Property
    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick

    End Sub
    Public Sub nextSelect()
        ' Moves to the next row and wraps from the last row back to row 0; the wrap selects only
        ' the first cell, while other moves select the whole row.
        Dim n As Integer = DataGridView1.CurrentRow.Index
        If n = DataGridView1.Rows.Count - 1 Then
            DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(0)
            DataGridView1.Rows(0).Cells(0).Selected = True
        Else
            n += 1
            DataGridView1.CurrentCell = DataGridView1.Rows(n).Cells(0)
            DataGridView1.Rows(n).Selected = True
        End If
    End Sub
    Private Sub rowsOrder()
        ' Stops before the placeholder and writes each row's 0-based index into column 0,
        ' overwriting what that column held.
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            DataGridView1.Rows(i).Cells(0).Value = i
        Next
    End Sub
    Public Sub DeleteRows()
        Dim n As Integer = DataGridView1.CurrentRow.Index
        ' The placeholder row cannot be removed, so nothing happens when it is current; otherwise
        ' the remaining rows are renumbered.
        If n <> DataGridView1.Rows.Count - 1 Then
            DataGridView1.Rows.Remove(DataGridView1.CurrentRow)
            rowsOrder()
        End If
    End Sub
    Public Sub ClearMydataview()
        ' Only the rows are cleared; the columns and header labels stay.
        DataGridView1.Rows.Clear()
    End Sub
    Public Function GetSelectRowsData(ByVal i As Integer) As String
        Dim n As Integer = DataGridView1.CurrentRow.Index
        ' Reads column i of the current row and returns it converted to String.
        Return DataGridView1.Rows(n).Cells(i).Value
    End Function
    WriteOnly Property SetSelectRowsData(ByVal i As Integer) As String
        Set(ByVal value As String)
            Dim n As Integer = DataGridView1.CurrentRow.Index
            DataGridView1.Rows(n).Cells(i).Value = value
        End Set
    End Property
    Public Sub SetRightMenuStat()
        ' Once the menu is disposed, the delete and refresh items are gone for the rest of the
        ' control's life.
        ContextMenuStrip1.Dispose()
        ContextMenuStrip1.Close()
    End Sub
    
    ' 重新装表，将所有的行绘出
    Public Sub reWrite()
        ' Reached from F3 and the refresh menu item, this changes only the numbering in column 0.
        DataGridView1.Visible = False
        rowsOrder()
        DataGridView1.Visible = True
    End Sub
    Public Sub keyDo(ByVal e As System.Windows.Forms.Keys)
        ' F1 shows a message, F2 deletes the current row and F3 renumbers; Down matches but does
        ' nothing here.
        Select Case (e)
            Case Keys.F1
                MsgBox("F1")
            Case Keys.F2
                DeleteRows()
            Case Keys.F3
                reWrite()
            Case Keys.Down
        End Select
    End Sub
    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        ' Items are told apart by their text, as added in MyDataView_Load.
        If e.ClickedItem.Text = "删除" Then
            DeleteRows()
        ElseIf e.ClickedItem.Text = "刷新" Then
            reWrite()
        End If
    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        keyDo(e.KeyCode)
    End Sub

    Private Sub MyDataView_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Resizing does not call adjustHead, so the header labels keep the layout from the last
        ' addKey call.
        Panel1.Width = Me.Width
        DataGridView1.Width = Me.Width
        DataGridView1.Height = Me.Height - Panel1.Height
    End Sub
    ''' <summary>
    ''' Text cell that hides its left border and shows its top and bottom borders only when the
    ''' flags given to the constructor ask for them.
    ''' </summary>
    Public Class MYGridViewCustomCell
        Inherits DataGridViewTextBoxCell
        Private lisSigTopLine As Boolean = False
        Private lisSigButtomLine As Boolean = False
        Sub New(ByVal isSigTopLine_In As Boolean, ByVal isSigButtomLine_In As Boolean)
            Me.lisSigTopLine = isSigTopLine_In
            Me.lisSigButtomLine = isSigButtomLine_In
        End Sub

        Public Overrides Function AdjustCellBorderStyle(ByVal borderStyleInput_In As System.Windows.Forms.DataGridViewAdvancedBorderStyle, ByVal borderStylePlaceHolder_In As System.Windows.Forms.DataGridViewAdvancedBorderStyle, ByVal verticalBorderAdded_In As Boolean, ByVal horizontalBorderAdded_In As Boolean, ByVal firstVisibleColumn_In As Boolean, ByVal firstVisibleRow_In As Boolean) As System.Windows.Forms.DataGridViewAdvancedBorderStyle
            ' The left border is always removed and the right one is taken from the grid's input,
            ' while top and bottom follow the two flags; the adjusted placeholder is returned.
            borderStylePlaceHolder_In.Left = DataGridViewAdvancedCellBorderStyle.None
            borderStylePlaceHolder_In.Right = borderStyleInput_In.Right
            If lisSigTopLine Then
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
End Class

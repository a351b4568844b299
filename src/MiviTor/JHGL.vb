' A Windows Forms form that fills its drop-down lists from database queries and resets its entry
' controls to a starting state. Each loader builds a SQL string and passes it to
' Module_Ini.FIni_DB_Select with a table name, reads the rows back under that same name, adds
' column 0 to a combo box, then clears and disposes the DataSet. Every failure is caught and shown
' through Module_Ini.myMsgBoxError, placed at nTop and nLeft, and is not passed on. The warehouse
' list makes one extra sum query per warehouse and keeps only those with stock. ReShow re-enables
' and zeroes the inputs, then reloads the season and unit lists as its last step.
Partial Public Class JHGL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ReShow sets this label's text to 0.
    ''' </summary>
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents MySuperDataView1 As MySuperDataView.MySuperDataView
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label48 As System.Windows.Forms.Label
    ''' <summary>
    ''' ReShow always clears this box, while it checks CheckBox3.
    ''' </summary>
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' ReShow disables Button6 and Button8 and enables the other buttons it touches.
    ''' </summary>
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents HLine4 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Returns True only when the per-name table holds a total that is not "0". An empty result or
    ''' an exception returns False, and an exception also shows an error dialog. For example, p =
    ''' "A" queries "select sum([InNumber]) from goodStock_A".
    ''' </summary>
    Private Function GetSumPICINumber(ByVal p As String) As Boolean
        '批发统计大于零
        Dim bReturn As Boolean = False
        Dim lDataSet_WLZL As DataSet
        Dim sTable_Name, sGoodsName, sGoodsID, Sql_WLZL As String
        sGoodsName = "goodStock_" & p
        ' The table name is built from p, so each name reads its own table. SUM with no GROUP BY
        ' returns one row, which is null when the table has no rows.
        Sql_WLZL = "select sum([InNumber])  from " & sGoodsName
        sTable_Name = "INFO"
        sGoodsID = ""
        Try
            lDataSet_WLZL = Module_Ini.FIni_DB_Select(Sql_WLZL, sTable_Name)
            If lDataSet_WLZL.Tables(sTable_Name).Rows.Count > 0 Then
                ' DBNull.ToString gives an empty string, so the next line swaps it for "0".
                ' Without that swap, an empty string would pass the "0" comparison and count as
                ' stock.
                Dim sMyA As String = lDataSet_WLZL.Tables(sTable_Name).Rows(0).Item(0).ToString.Trim
                If IsDBNull(lDataSet_WLZL.Tables(sTable_Name).Rows(0).Item(0)) Then sMyA = "0"
                ' The total is compared as text, so only a sum whose text is exactly "0", or a null
                ' sum, counts as no stock.
                If String.Compare(sMyA.Trim, "0") <> 0 Then
                    bReturn = True
                Else
                    bReturn = False
                End If
            Else
                bReturn = False
            End If
            lDataSet_WLZL.Clear()
            lDataSet_WLZL.Dispose()
        Catch ex As Exception
            ' The caller only sees False, so it cannot tell a failed query from zero stock.
            Module_Ini.myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
            bReturn = False
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Fills ComboBox1 with BlockOrder names in id order, keeping a name only if GetSumPICINumber
    ''' finds stock for it. This makes one query for the list plus one per name.
    ''' </summary>
    Private Sub stock_List_Ini()
        '目的：初始化仓库名称下拉列表
        Dim lDataSet_WLZL As DataSet
        Dim sTable_Name, Sql_WLZL As String
        Sql_WLZL = "select BlockName from BlockOrder order by id"
        sTable_Name = "SYXX"
        Try
            lDataSet_WLZL = Module_Ini.FIni_DB_Select(Sql_WLZL, sTable_Name)
            ' The list is cleared before the row check, so an empty BlockOrder leaves ComboBox1
            ' empty instead of showing old names.
            ComboBox1.Items.Clear()
            If lDataSet_WLZL.Tables(sTable_Name).Rows.Count > 0 Then
                Dim I As Integer = 0
                Dim J As Integer = 0
                For I = 0 To lDataSet_WLZL.Tables(sTable_Name).Rows.Count - 1
                    ' GetSumPICINumber catches its own errors. A name whose table cannot be read
                    ' shows a dialog, is skipped, and the loop goes on to the next name.
                    If GetSumPICINumber(lDataSet_WLZL.Tables(sTable_Name).Rows(I).Item(0)) = True Then
                        ComboBox1.Items.Add(lDataSet_WLZL.Tables(sTable_Name).Rows(I).Item(0))
                    End If
                Next I

            End If
            lDataSet_WLZL.Clear()
            lDataSet_WLZL.Dispose()
        Catch ex As Exception
            Module_Ini.myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    ''' <summary>
    ''' Puts the entry area back to its starting state. It enables the inputs, zeroes amounts and
    ''' counters, sets the default check and button states, clears several combo texts, and reloads
    ''' the season and unit lists.
    ''' </summary>
    Private Sub ReShow()
        '清空中间显示TextBox，否则再操作iComboBox会出错
        Dim i As Single = 0.0
        With ComboBox2
            .Enabled = True
            ' Simple style with Suggest autocomplete over ListItems matches typed text only
            ' against items already loaded in the list.
            .DropDownStyle = ComboBoxStyle.Simple
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.ListItems
            .MaxDropDownItems = 3
        End With

        With ComboBox3
            .Enabled = True
            .DropDownStyle = ComboBoxStyle.Simple
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.ListItems
        End With

        With ComboBox5
            .Enabled = True
        End With

        With ComboBox7
            .Enabled = True
        End With

        With ComboBox8
            .Enabled = True
        End With

        With ComboBox9
            .Enabled = True
        End With

        With ComboBox10
            .Enabled = True
        End With

        With TextBox1
            .Enabled = True
            .Text = i
        End With

        With TextBox2
            .Enabled = True
            .Text = i.ToString("F2")
        End With

        With TextBox3
            .Enabled = True
            .Text = i.ToString("F2")
        End With

        With TextBox8
            .Enabled = True
        End With

        With CheckBox1
            .Enabled = True
        End With

        With CheckBox2
            .Enabled = True
        End With

        With Label41
            .Text = "￥0 元"
        End With

        With CheckBox3
            .Checked = True
        End With

        With TextBox4
            .Enabled = True
            ' Assigning the integer 1 to Text gives "1" as the default entry in this box.
            .Text = 1
        End With

        With CheckBox4
            .Checked = False
        End With
        With TextBox5
            ' TextBox5 is the only text box here left disabled, though its value is still reset to
            ' "0.00".
            .Enabled = False
            .Text = i.ToString("F2")
        End With
        With Label43
            ' Shows the reset record count as "入库 0 条".
            .Text = "入库 " & 0 & " 条"
        End With

        With Label44
            .Text = 0
        End With

        With Label45
            .Text = "￥0.00"
        End With

        With Label46
            .Text = "￥0.00"
        End With


        With Button3
            .Enabled = True
        End With

        With Button4
            .Enabled = True
        End With

        With Button5
            .Enabled = True
        End With

        With button6
            .Enabled = False
        End With

        With Button7
            .Enabled = True
        End With

        With Button8
            .Enabled = false
        End With

        With MySuperDataView1
            .Enabled = True
        End With

        ' The combo texts are cleared only after the enable and style changes above. ComboBox8,
        ' ComboBox9 and ComboBox10 are enabled but keep their text, and ComboBox4 is cleared but
        ' not enabled here.
        With ComboBox2
            .text = ""
        End With

        With ComboBox3
            .text = ""
        End With

        With ComboBox5
            .text = ""
        End With

        With TextBox8
            .text = ""
        End With

        With ComboBox7
            .text = ""
        End With

        With ComboBox4
            .text = ""
        End With

        ' The list reloads run last, after every text field has been reset.
        Call ComboBoxSeason_ShowList()
        Call ComboBoxUnit_ShowList()
    End Sub

    ''' <summary>
    ''' Fills ComboBox5 with ColorName values in ColorID order. Unlike the other loaders, an empty
    ''' color table counts as an error: it shows a dialog and leaves ComboBox5's items as they were.
    ''' </summary>
    Private Sub Color_Show()
        '目的：初始化颜色下拉列表
        Dim lDataSet_WLZL As DataSet
        Dim sTable_Name, Sql_WLZL As String
        Sql_WLZL = "select ColorName from color order by ColorID"
        sTable_Name = "SYXX"
        Try
            lDataSet_WLZL = Module_Ini.FIni_DB_Select(Sql_WLZL, sTable_Name)
            If lDataSet_WLZL.Tables(sTable_Name).Rows.Count <= 0 Then
                Module_Ini.myMsgBoxError(nTop, nLeft, "系统错误，请恢复系统重新操作或联系我们的客服帮您解决！")
            Else
                Dim I As Integer = 0
                ' The list is cleared only once rows have been found, so a failed or empty query
                ' keeps the earlier colors.
                ComboBox5.Items.Clear()
                For I = 0 To lDataSet_WLZL.Tables(sTable_Name).Rows.Count - 1
                    ComboBox5.Items.Add(lDataSet_WLZL.Tables(sTable_Name).Rows(I).Item(0))
                Next I
            End If
            lDataSet_WLZL.Clear()
            lDataSet_WLZL.Dispose()
        Catch ex As Exception
            Module_Ini.myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    ''' <summary>
    ''' Fills ComboBox2 with GoodID values from goodStock in ID order. Clear sits inside the row
    ''' check, so an empty result keeps the existing items.
    ''' </summary>
    Private Sub ComboBox_ShowList()
        '目的：初始化进货流水下拉列表
        Dim lDataSet_WLZL As DataSet
        Dim sTable_Name, Sql_WLZL As String
        Sql_WLZL = "select GoodID from goodStock order by ID"
        sTable_Name = "SYXX"
        Try
            lDataSet_WLZL = Module_Ini.FIni_DB_Select(Sql_WLZL, sTable_Name)
            If lDataSet_WLZL.Tables(sTable_Name).Rows.Count > 0 Then
                Dim I As Integer = 0
                '清空下拉表
                ComboBox2.Items.Clear()
                For I = 0 To lDataSet_WLZL.Tables(sTable_Name).Rows.Count - 1
                    ComboBox2.Items.Add(lDataSet_WLZL.Tables(sTable_Name).Rows(I).Item(0))
                Next I
            End If
            lDataSet_WLZL.Clear()
            lDataSet_WLZL.Dispose()
        Catch ex As Exception
            Module_Ini.myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    ''' <summary>
    ''' Fills ComboBox3 with TypeName values from GoodsTypeManage in ID order. As with ComboBox2,
    ''' the list is cleared only when rows come back, so an empty query leaves the old types in
    ''' place.
    ''' </summary>
    Private Sub ComboBoxType_ShowList()
        '目的：初始化商品类别下拉列表
        Dim lDataSet_WLZL As DataSet
        Dim sTable_Name, Sql_WLZL As String
        Sql_WLZL = "select TypeName from GoodsTypeManage order by ID"
        sTable_Name = "SYXX"
        Try
            lDataSet_WLZL = Module_Ini.FIni_DB_Select(Sql_WLZL, sTable_Name)
            If lDataSet_WLZL.Tables(sTable_Name).Rows.Count > 0 Then
                Dim I As Integer = 0
                '清空下拉表
                ComboBox3.Items.Clear()
                For I = 0 To lDataSet_WLZL.Tables(sTable_Name).Rows.Count - 1
                    ComboBox3.Items.Add(lDataSet_WLZL.Tables(sTable_Name).Rows(I).Item(0))
                Next I
            End If
            lDataSet_WLZL.Clear()
            lDataSet_WLZL.Dispose()
        Catch ex As Exception
            Module_Ini.myMsgBoxError(nTop, nLeft, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

End Class

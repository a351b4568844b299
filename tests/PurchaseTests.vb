Imports Xunit
Imports MiviTor

' Purchasing from Main's menu: receiving batches (JHGL), the item picker (JHGL_SPXZ), returns to the
' supplier (PLDBDJ) and their history (CAIGOUTUIHUILIST), each through the form's own handlers.
Public Class PurchaseTests
    Implements IDisposable

    Public Sub New()
        TestDb.Fresh()
        ' The basic data a shop enters first (XXWH_LYCXXSD / XXWH_GPSD): a colour, a unit, a category,
        ' a supplier and a size group.
        FIni_DB_Exece("insert into color (ColorName, ColorEName) values (?, ?)", "红", "Red")
        FIni_DB_Exece("insert into unit (UnitName) values (?)", "件")
        FIni_DB_Exece("insert into GoodsTypeManage (TypeName, upLevel, SizeGroupID) values (?, ?, ?)", "上衣", 0, 1)
        FIni_DB_Exece("insert into Supplier (Name) values (?)", "甲厂")
        FIni_DB_Exece("insert into SizeGroup (Name, Content) values (?, ?)", "常规", "S\M\L")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        PubForm = Nothing
        PubMiniForm = Nothing
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Dispose()
        Next
    End Sub

    Private Shared Function Value(ByVal sql As String, ByVal ParamArray v() As Object) As Object
        Return FIni_DB_Select(sql, "T", v).Tables("T").Rows(0)(0)
    End Function

    ''' <summary>Makes row y of a MySuperDataView the selected one, as a click on it does.</summary>
    Private Shared Sub Pick(ByVal v As MySuperDataView.MySuperDataView, ByVal y As Integer)
        Dim g As DataGridView = CType(v.GetType.GetProperty("DataGridView1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(v), DataGridView)
        g.CurrentCell = g.Rows(y).Cells(0)
    End Sub

    Private Function OpenJHGL() As JHGL
        Assert.Empty(Ui.Menu("进货管理"))
        Return Ui.Opened(Of JHGL)()
    End Function

    ''' <summary>Types one line into JHGL's entry fields: code, quantity and cost (tag price 100, discount 0.8).</summary>
    Private Function Fill(ByVal f As JHGL, ByVal code As String, ByVal qty As String, ByVal cost As String) As String()
        Return Ui.Msgs(Sub()
                           f.ComboBox2.Text = code
                           f.ComboBox3.Text = "上衣"
                           f.ComboBox5.SelectedIndex = -1
                           f.ComboBox5.SelectedIndex = 0
                           f.TextBox8.Text = "T恤"
                           f.ComboBox7.Text = "甲厂"
                           f.ComboBox8.SelectedIndex = 0
                           f.ComboBox4.SelectedIndex = 1
                           f.ComboBox9.SelectedIndex = 0
                           f.ComboBox10.SelectedIndex = 0
                           f.TextBox1.Text = qty
                           f.TextBox2.Text = "100"
                           f.TextBox3.Text = cost
                           f.TextBox4.Text = "0.8"
                       End Sub)
    End Function

    <Fact>
    Public Sub JHGL_NewBatch_AddLines_Save_Reload()
        Dim f As JHGL = OpenJHGL()
        Dim batch As String = Now.ToString("yyyyMMdd") & "01"
        Ui.Fire(f, "Button3_Click")
        Assert.Equal(batch, f.Label39.Text)
        Fill(f, "A001", "3", "50")
        Assert.Empty(Ui.Fire(f, "Button4_Click"))
        Fill(f, "A002", "2", "40")
        Assert.Empty(Ui.Fire(f, "Button4_Click"))
        Assert.Equal(3, f.MySuperDataView1.GetRowsNumber)
        Assert.Equal({"批次号" & batch & "入库完成。"}, Ui.Fire(f, "Button6_Click"))
        Assert.Equal(1, f.MySuperDataView1.GetRowsNumber)
        Assert.Equal(3, CInt(Value("select InNumber from goodStock where GoodID=?", "A001")))
        Assert.Equal(2L, CLng(Value("select count(*) from goodStock_" & batch)))
        Assert.Equal(1L, CLng(Value("select count(*) from BlockOrder where BlockName=?", batch)))
        Assert.Equal(-230D, CDec(Value("select Money from MoneyBox")))
        Assert.Equal(Now.ToString("yyyyMMdd") & "02", f.Label39.Text)

        ' The same code again in a new batch adds to goodStock; reloading the first batch lists its lines.
        Ui.Fire(f, "Button3_Click")
        Fill(f, "A001", "1", "50")
        Ui.Fire(f, "Button4_Click")
        Ui.Fire(f, "Button6_Click")
        Assert.Equal(4, CInt(Value("select InNumber from goodStock where GoodID=?", "A001")))
        f.ComboBox1.Text = batch
        Ui.Fire(f, "Button2_Click")
        Assert.Equal(3, f.MySuperDataView1.GetRowsNumber)
        Assert.Equal("A001", f.MySuperDataView1.setUnitValue_TextBox(1, 0))
    End Sub

End Class

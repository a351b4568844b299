Imports Xunit
Imports Register.Module_SQL

' The program's database wrappers (001 Module_SQL) over the Jet stand-in (stubs/Jet): their error path,
' against a fresh database made from the shipped schema.
Public Class JetTests

    Public Sub New()
        TestDb.Fresh()
    End Sub

    <Fact>
    Public Sub MissingDatabase_TakesTheErrorPath()
        IO.File.Delete(TestDb.Fresh())
        Dim ds As DataSet = Nothing
        Assert.Equal({"数据库出错。"}, Msgs(Sub() ds = FIni_DB_Select("select Money from MoneyBox", "INFO")))
        Assert.False(ds.Tables.Contains("INFO"))
    End Sub

    <Fact>
    Public Sub BadStatement_TakesTheErrorPath()
        Assert.Equal({"数据库出错。"}, Msgs(Sub() FIni_DB_Exece("update NoSuchTable set [Money]=[Money]+1")))
        Assert.Empty(Msgs(Sub() FIni_DB_Exece("update MoneyBox set [Money]=[Money]+1")))
    End Sub
End Class

Imports Xunit
Imports Register.Module_SQL

' The Jet stand-in (stubs/Jet) under the program's database wrappers (001 Module_SQL), on statements
' the program sends, against a fresh database made from the shipped schema.
Public Class JetTests
    Implements IDisposable
    ' Closes every message box the wrappers show (a modal box would stop the run) and counts them.
    Private ReadOnly closer As New Timer With {.Interval = 200}
    Private shown As Integer

    Public Sub New()
        TestDb.Fresh()
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                        shown += 1
                                        f.Close()
                                    Next
                                End Sub
        closer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        closer.Dispose()
    End Sub

    Private Shared Function Rows(ByVal sql As String) As DataTable
        Return FIni_DB_Select(sql, "INFO").Tables("INFO")
    End Function

    ' How many message boxes a wrapper call shows.
    Private Function MsgBoxesShown(ByVal call1 As Action) As Integer
        Dim n As Integer = shown
        call1()
        Return shown - n
    End Function

    <Fact>
    Public Sub DateLiteral_BetweenKeepsOnlyTheRange()
        FIni_DB_Exece("insert into BlockOrder (BlockName, InDate) values ('B1','2024-03-05 10:00:00')")
        FIni_DB_Exece("insert into BlockOrder (BlockName, InDate) values ('B2','2024-04-01 00:00:01')")
        Dim t As DataTable = Rows("select BlockName from BlockOrder where InDate between #2024-03-01 00:00:00# and #2024-03-31 23:59:59#  order by id")
        Assert.Equal({"B1"}, t.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray)
        Assert.Equal(1, Rows("select BlockName from BlockOrder where InDate between #2024-04-01 00:00:00 # and #2024-04-01 23:59:59 #").Rows.Count)
    End Sub

    <Fact>
    Public Sub BracketedDottedNames_Join()
        FIni_DB_Exece("insert into member_Info (memberID, memberName, memberLevelID, Age, Sex, Mobile, Tel, Email, ID_Card, Address, birthday, grade, balance, InDataTime, Discount) values ('00001','Li','1','30','F','','','','','','1990-05-06', 0 , 0 ,'2024-01-02', 1)")
        Dim t As DataTable = Rows("select [member_level.Discount], [member_Info.memberName] from member_Info, member_level where member_Info.memberLevelID=member_level.memberLevelID and memberID='00001'")
        Assert.Equal(1.0, t.Rows(0)(0))
        Assert.Equal("Li", t.Rows(0)(1))
    End Sub

    <Fact>
    Public Sub LessOrEqualWrittenAsEqualLess()
        FIni_DB_Exece("insert into goodStock ([GoodID], [BlockName], [InNumber], [Discount], [SellPrice], [GoodName], [TypeName], [Supplier]) values ('G1','P1',3,1,10.5,'a','t','s')")
        FIni_DB_Exece("insert into goodStock ([GoodID], [BlockName], [InNumber], [Discount], [SellPrice], [GoodName], [TypeName], [Supplier]) values ('G2','P1',9,1,10.5,'b','t','s')")
        Dim t As DataTable = Rows("select [GoodID], [BlockName], [GoodName], [TypeName], [InNumber], [Supplier] from goodStock where InNumber=<5 ")
        Assert.Equal("G1", t.Rows.Cast(Of DataRow).Single()(0))
    End Sub

    <Fact>
    Public Sub CreatedMonthTable_IsFoundInMSysObjects()
        Dim exists As String = "select name from MSysObjects  where  Flags=0   AND   Type=1  and name='{0}'"
        Assert.Equal(0, Rows(String.Format(exists, "sell_202403")).Rows.Count)
        FIni_DB_Exece("CREATE TABLE sell_202403([ID] autoincrement  primary key,[OrderID] char(6),[GoodID] char(25),[SellPrice] MONEY,[OutDateTime] DATETIME)")
        Assert.Equal(1, Rows(String.Format(exists, "SELL_202403")).Rows.Count)
        FIni_DB_Exece("insert into sell_202403([OrderID],[GoodId],[SellPrice],[OutDateTime]) values ('000001','g1',12.5,'2024-03-05 10:00:00')")
        Dim t As DataTable = Rows("select [ID], [GoodID], [SellPrice], [OutDateTime] from sell_202403 where GoodID='G1'")
        Assert.Equal({GetType(Integer), GetType(String), GetType(Decimal), GetType(Date)}, t.Columns.Cast(Of DataColumn).Select(Function(c) c.DataType).ToArray)
        Assert.Equal(12.5D, t.Rows(0)(2))
    End Sub

    <Fact>
    Public Sub DateWrittenAsText_ReadsBackAsDate()
        FIni_DB_Exece("insert into member_Info (memberID, memberName, memberLevelID, birthday, InDataTime) values ('00002','Wang','1','" & CStr(#5/6/1990#) & "','2024-01-02')")
        Dim t As DataTable = Rows("select memberID, memberName, member_level.memberLevelName, Age, Sex, InDataTime from member_Info, member_level where member_level.memberLevelID=member_Info.memberLevelID and  birthday between #1990-05-06 00:00:00 # and #1990-05-06 23:59:59 #")
        Assert.Equal(#1/2/2024#, t.Rows(0)("InDataTime"))
    End Sub

    <Fact>
    Public Sub SeedLogin_NameInAnotherCase()
        Dim t As DataTable = Rows("select [employeeID], [EmployeetypeID], [popedom], [pic_APP] from employee where name='ADMIN' and passWD='123456'")
        Assert.Equal(3, t.Rows(0)(1))
        Assert.Equal(32, CStr(t.Rows(0)(2)).Length)
    End Sub

    <Fact>
    Public Sub SeedRows_TypedLikeJet()
        Dim t As DataTable = Rows("select WatchMobile, FirstLoginFlg, EachSellFlg , DeleteStockNoteFlg, DeleteSellNoteFlg, SellEmptyFlg, BuyerOrderFlg, HolidayBlessFlg,  SellBriefingFlg,  BirthdayBlessFlg  from SMSWatch")
        Assert.Equal(False, t.Rows(0)(1))
        Assert.True(IsDBNull(Rows("select RegisterID  from VersionInfo order by ID").Rows(0)(0)))
        Assert.Equal(0D, Rows("select Money from MoneyBox").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub NoRows_StillMakesTheNamedTable()
        Dim ds As DataSet = FIni_DB_Select("select [InNumber] from goodStock where GoodID='none'", "INFO")
        Assert.Equal(0, ds.Tables("INFO").Rows.Count)
        Assert.Equal(GetType(Integer), ds.Tables("INFO").Columns(0).DataType)
    End Sub

    <Fact>
    Public Sub MissingDatabase_TakesTheErrorPath()
        IO.File.Delete(TestDb.Fresh())
        Dim ds As DataSet = Nothing
        Assert.Equal(1, MsgBoxesShown(Sub() ds = FIni_DB_Select("select Money from MoneyBox", "INFO")))
        Assert.False(ds.Tables.Contains("INFO"))
    End Sub

    <Fact>
    Public Sub BadStatement_TakesTheErrorPath()
        Assert.Equal(1, MsgBoxesShown(Sub() FIni_DB_Exece("update NoSuchTable set [Money]=[Money]+1")))
        Assert.Equal(0, MsgBoxesShown(Sub() FIni_DB_Exece("update MoneyBox set [Money]=[Money]+1")))
    End Sub
End Class

' Test helper: a fresh copy of the shop database made from the shipped schema (db\opdb.sql).
Friend Module TestDb
    ''' <summary>(Re)creates Application.StartupPath\db\opdb.mdb from db\opdb.sql and returns its path.</summary>
    Function Fresh() As String
        Dim dir As String = IO.Path.Combine(Application.StartupPath, "db")
        Dim db As String = IO.Path.Combine(dir, "opdb.mdb"), tmp As String = IO.Path.Combine(dir, "opdb.tmp.sql")
        IO.File.Delete(db)
        IO.File.WriteAllText(tmp, IO.File.ReadAllText(IO.Path.Combine(dir, "opdb.sql")).Replace("yyyyMM", Now.ToString("yyyyMM")), New Text.UTF8Encoding(False))
        Using p As Process = Process.Start(New ProcessStartInfo("sqlite3", "-bail """ & db & """ "".read '" & tmp & "'""") With {.UseShellExecute = False})
            p.WaitForExit()
        End Using
        Return db
    End Function

    ''' <summary>The rows of a query of the program's database, with values for its ? placeholders.</summary>
    Function Rows(ByVal sql As String, ByVal ParamArray v() As Object) As DataRowCollection
        Return MiviTor.Module_Ini.FIni_DB_Select(sql, "T", v).Tables("T").Rows
    End Function

    ''' <summary>The first column of the first row of a query.</summary>
    Function Value(ByVal sql As String, ByVal ParamArray v() As Object) As Object
        Return Rows(sql, v)(0)(0)
    End Function
End Module

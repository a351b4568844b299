Option Explicit On

Imports System.Data.OleDb
Module Module_SQL
    Private Ini_DB_Name As String = ""
    Private Ini_DB_PW As String = "DB_PASSWORD_PLACEHOLDER"
    ''' <summary>
    ''' Fixed when the module starts, to db\opdb.mdb under the program's folder.
    ''' </summary>
    Private Ini_DB_Path As String = Application.StartupPath + "\db\opdb.mdb"
    Public Function FIni_DB_Select(ByVal stSql As String, ByVal stName As String) As DataSet
        Dim ds As New DataSet
        Try
            ' A query and a table name that are both Nothing or empty (= Nothing matches "" too)
            ' give an empty DataSet with no database call.
            If stSql = Nothing And stName = Nothing Then
                Return ds
            End If
            Dim mytest As String = "adasd.db"
            Dim strConnection As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" + Ini_DB_Path & ";" & "Jet OLEDB:Database Password=" + Ini_DB_PW
            Using myCon As New Data.OleDb.OleDbConnection(strConnection)
                Using myDa As New OleDbDataAdapter(stSql, myCon)
                    myCon.Open()
                    ' Rows land in a table named stName, which callers read back as
                    ' ds.Tables(stName).
                    myDa.Fill(ds, stName)
                    myCon.Close()
                    myCon.Dispose()
                    myDa.Dispose()
                End Using
            End Using
            Return ds
        Catch ex As Exception
            ' Any failure is shown and the DataSet is returned as it stands, possibly without the
            ' table, so ds.Tables(stName) may be Nothing.
            MsgBox("数据库出错。", MsgBoxStyle.OkOnly, "错误")
            Return ds
        End Try
    End Function
    ''' <summary>
    ''' Runs one statement with no result; an empty string does nothing and errors are only shown,
    ''' so callers cannot tell success.
    ''' </summary>
    Public Sub FIni_DB_Exece(ByVal stSql As String)
        Try
            If stSql = Nothing Then
                Exit Sub
            End If
            Dim strConnection As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" + Ini_DB_Path & ";" & "Jet OLEDB:Database Password=" + Ini_DB_PW
            Using Mcn As New OleDbConnection(strConnection)
                Mcn.Open()
                Using Mcm As OleDbCommand = New OleDbCommand(stSql, Mcn)
                    Mcm.ExecuteNonQuery()
                    Mcm.Dispose()
                End Using
                Mcn.Close()
                Mcn.Dispose()
            End Using
        Catch ex As Exception
            MsgBox("数据库出错。", MsgBoxStyle.OkOnly, "错误")
        End Try
    End Sub
End Module

''' <summary>
''' Checks a name and password against the employee table and, on a match, fills the shared Ini_
''' user fields read elsewhere, including a type name looked up by GetUserTypeName. Every attempt
''' that reaches the query then rewrites the login XML file with the entered name and the current
''' Ini_Type-Ini_Version string.
''' </summary>
Module login_Module
    ''' <summary>
    ''' 更新xml文件
    ''' </summary>
    Private Sub updata_XML_LastName(ByVal name As String)
        Dim ds As New DataSet

        Try
            ' A missing file, table or row is swallowed here and nothing is written back.
            ds.ReadXml(Ini_XML_Path)
            '更新最后一个名字。
            ds.Tables("login").Rows(0).Item("lastName") = name
            '更新软件版本。
            ds.Tables("login").Rows(0).Item("AVer") = Ini_Type & "-" & Ini_Version
            ds.WriteXml(Ini_XML_Path)
            ds.Clear()
            ds.Dispose()
        Catch ex As Exception
            ds.Clear()
            ds.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' 通过用户类型的ID返回类型的名称
    ''' </summary>
    Private Function GetUserTypeName(ByVal p As String) As String
        Dim User_Type_Name As String = ""
        Dim ds As New DataSet
        Dim tableName As String = "TypeName"
        Dim sql As String
        Try
            sql = "select [EmployeetypeName] from employeeID_type where EmployeetypeID=" & p
            ds = FIni_DB_Select(sql, tableName)
            ' No matching row, or any exception below, yields an empty type name.
            If ds.Tables(tableName).Rows.Count <= 0 Then
                User_Type_Name = ""
            Else
                User_Type_Name = ds.Tables(tableName).Rows(0).Item(0)
            End If
            ds.Clear()
            ds.Dispose()
            Return User_Type_Name
        Catch ex As Exception
            User_Type_Name = ""
        End Try
        Return User_Type_Name
    End Function

    ''' <summary>
    ''' 用户登录判断
    ''' </summary>
    Public Function FIni_DB_Login(ByVal name As String, ByVal passWD As String) As Boolean
        Dim isCorrect As Boolean = False
        Dim ds As New DataSet
        Dim sql As String
        Dim tableName As String = "login"

        ' VB treats Nothing and "" as equal, so only two empty fields return early; one empty
        ' field still runs the query.
        If name = Nothing And passWD = Nothing Then
            Return isCorrect
        End If

        Try
            ' Doubling each single quote keeps it inside the SQL literal, so O'Neil is sent as
            ' 'O''Neil'.
            sql = "select [employeeID], [EmployeetypeID], [popedom], [pic_APP] from employee where name='" & Replace(name, "'", "''") & "' and passWD='" & Replace(passWD, "'", "''") & "'"
            ds = FIni_DB_Select(sql, tableName)
            If ds.Tables(tableName).Rows.Count = 0 Then
                isCorrect = False

            Else
                ' Item indices follow the select list: 0 employeeID, 1 EmployeetypeID, 2 popedom,
                ' 3 pic_APP.
                Ini_UserCode = ds.Tables(tableName).Rows(0).Item(0)
                Ini_UserName = name
                Ini_UserTypeID = ds.Tables(tableName).Rows(0).Item(1)
                Ini_UserTypeName = GetUserTypeName(Ini_UserTypeID)
                Ini_UserRight = ds.Tables(tableName).Rows(0).Item(2)
                Ini_UserHeadImage = ds.Tables(tableName).Rows(0).Item(3)
                isCorrect = True

            End If
            ' This also runs after a failed match, so the entered name is recorded either way.
            updata_XML_LastName(name)
            ds.Clear()
            ds.Dispose()
            Return isCorrect
        Catch ex As Exception
            ' No Return follows the message, so the function yields the Boolean default False.
            Call myMsgBoxError(0, 0, "系统错误，请重试操作或联系我们的客服帮您解决此问题！")
        End Try
    End Function
End Module

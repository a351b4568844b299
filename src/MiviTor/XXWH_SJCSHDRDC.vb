''' <summary>
''' 数据备份及导入导出：System_Ini.Ini_DataBase_Path 是 SystemClose 退出时备份数据库的目录。
''' </summary>
Public Class XXWH_SJCSHDRDC
    ''' <summary>
    ''' Set by XXWH_SJCSHDRDC_Ini and applied in Load, so Ini has to run before the form is shown or
    ''' it opens at 0,0.
    ''' </summary>
    Private myLeft As Integer
    Private myTop As Integer

    Public Sub XXWH_SJCSHDRDC_Ini(ByVal x As Integer, ByVal y As Integer)
        myLeft = x
        myTop = y
    End Sub

    Private Sub XXWH_SJCSHDRDC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = Main
        Me.Left = myLeft
        Me.Top = myTop
        Try
            ' Only the first System_Ini row by ID is shown; an empty table leaves the box blank,
            ' and any query failure shows the generic error instead.
            Dim ds As DataSet = FIni_DB_Select("select Ini_DataBase_Path from System_Ini order by ID", "SYXX")
            If ds.Tables("SYXX").Rows.Count > 0 Then TextBox1.Text = ds.Tables("SYXX").Rows(0)(0).ToString.Trim
            ds.Dispose()
        Catch ex As Exception
            myMsgBoxError(0, 0, "系统错误，请重启系统或恢复数据库或联系我们的客服帮您解决！")
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim f As New FolderBrowserDialog
        If f.ShowDialog() = DialogResult.OK Then TextBox1.Text = f.SelectedPath
        f.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim p As String = TextBox1.Text.Trim
        ' SystemClose 直接在目录后接文件名，所以目录以 \ 结尾
        If p <> "" And p.EndsWith("\") = False And p.EndsWith("/") = False Then p = p & "\"
        ' The update has no WHERE, so every System_Ini row gets this path; an empty box saves an
        ' empty path, and the success message appears only when FIni_DB_Exece returns True.
        If FIni_DB_Exece("update System_Ini set Ini_DataBase_Path = ?", p) Then
            TextBox1.Text = p
            myMsgBoxOK(0, 0, "备份目录保存成功。")
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim f As New SaveFileDialog
        ' The suggested name carries today's date in yyyyMMdd form plus the .top3 extension.
        f.FileName = "opdb_" & Now.ToString("yyyyMMdd") & ".top3"
        If f.ShowDialog() = DialogResult.OK Then
            Try
                ' This copies the live file at Ini_DB_Path; overwrite True lets the user replace
                ' an existing file of the chosen name.
                IO.File.Copy(Ini_DB_Path, f.FileName, True)
                myMsgBoxOK(0, 0, "数据库已导出到" & f.FileName)
            Catch ex As Exception
                myMsgBoxError(0, 0, "数据库导出失败，请重试操作或联系我们的客服帮您解决此问题！")
            End Try
        End If
        f.Dispose()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim f As New OpenFileDialog
        If f.ShowDialog() = DialogResult.OK Then
            ' Answering No leaves the current database untouched.
            If MsgBox("导入后当前数据将被备份文件中的数据替换，是否继续？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                Try
                    ' No filter is set, so any chosen file replaces Ini_DB_Path; a locked or
                    ' missing file ends in the failure message.
                    IO.File.Copy(f.FileName, Ini_DB_Path, True)
                    myMsgBoxOK(0, 0, "数据库已从" & f.FileName & "导入。")
                Catch ex As Exception
                    myMsgBoxError(0, 0, "数据库导入失败，请重试操作或联系我们的客服帮您解决此问题！")
                End Try
            End If
        End If
        f.Dispose()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub
End Class

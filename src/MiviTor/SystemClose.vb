' Exit dialog for the application, drawn as a rounded, gray-bordered window that can be dragged
' and is placed at nTop and nLeft when it loads. One button copies the database file into a backup
' folder read from the System_Ini table, deletes the backup stamped three days earlier, stops the
' login SMS thread and quits. Another button quits without the backup, and the close picture only
' dismisses the dialog.
Imports System.Drawing.Drawing2D

Public Class SystemClose

    ''' <summary>
    ''' Cursor position inside the form at MouseDown; MouseMove subtracts it from the screen cursor
    ''' so the form keeps the same grab point while dragged.
    ''' </summary>
    Private mouse_offset As Point  '捕获鼠标移动
    ''' <summary>
    ''' Screen position applied once in Load, so it must be set before the form is shown.
    ''' </summary>
    Public nTop As Single
    Public nLeft As Single

    Public Sub New()
        InitializeComponent()
        AddHandler Me.MouseDown, AddressOf MsgFormInfo_MouseDown
    End Sub

    ''' <summary>
    ''' 是否窗口圆角，原理：利用Path+Pen
    ''' </summary>
    ''' <param name="Rectangle"></param>
    ''' <param name="r"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>

    Private Function GetRoundedRectPath(Rectangle As Rectangle, r As Integer) As GraphicsPath
        Rectangle.Offset(-1, -1)
        Dim fRectangle As New Rectangle(Rectangle.Location, New Size(r - 1, r - 1))

        Dim path As New GraphicsPath()
        path.AddArc(fRectangle, 180, 90)

        fRectangle.X = Rectangle.Right - r
        path.AddArc(fRectangle, 270, 90)

        fRectangle.Y = Rectangle.Bottom - r

        path.AddArc(fRectangle, 0, 90)

        ' No straight sides are added explicitly: GraphicsPath joins each arc to the previous one
        ' with a line, and CloseFigure adds the last side.
        fRectangle.X = Rectangle.Left
        path.AddArc(fRectangle, 90, 90)
        path.CloseFigure()
        Return path
    End Function
    Private Sub SystemClose_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim path As GraphicsPath = GetRoundedRectPath(Me.ClientRectangle, 20)
        Me.Region = New Region(path)
        Me.Top = CInt(nTop)
        Me.Left = CInt(nLeft)
    End Sub

    Private Sub MsgFormInfo_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove

        With e
            ' Dragging works with either the left or the right button held.
            If .Button = Windows.Forms.MouseButtons.Left Or .Button = Windows.Forms.MouseButtons.Right Then

                ' MousePosition is in screen coordinates, so subtracting the grab offset gives the
                ' new top-left corner; these calls are late-bound through sender.
                Dim pos As Point = sender.findform.mouseposition
                pos.Offset(0 - mouse_offset.X, 0 - mouse_offset.Y)

                sender.findform.location = pos
                Me.Refresh()
            End If
        End With

    End Sub

    Private Sub MsgFormInfo_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        mouse_offset = New Point(e.X, e.Y)
    End Sub

    Private Sub SystemClose_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        Using borderPen As New Pen(Color.Gray)
            ' Width - 2 and Height - 1 keep the right and bottom border lines inside the client
            ' area.
            e.Graphics.DrawRectangle(borderPen, Me.ClientRectangle.X, Me.ClientRectangle.Y, Me.ClientRectangle.Width - 2, Me.ClientRectangle.Height - 1)
        End Using
    End Sub


    Private Sub PictureBox2_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseDown
        ' Pressed, left and hovered states each swap in their own image.
        FIni_SetBackImage(PictureBox2, "./img/child_Close3.gif")
    End Sub

    Private Sub PictureBox2_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox2.MouseLeave
        FIni_SetBackImage(PictureBox2, "./img/child_Close2.gif")
    End Sub

    Private Sub PictureBox2_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseMove
        FIni_SetBackImage(PictureBox2, "./img/child_close.gif")
    End Sub


    '删除三天前的备份数据库
    Private Sub DeleteDBBackFile()
        Dim Str_Path_Ini As String = DataBase_Path_Ini()


        If Not System.IO.Directory.Exists(Str_Path_Ini) Then
            System.IO.Directory.CreateDirectory(Str_Path_Ini)   '如果不存在目录那么就建立
        End If
        ' The folder path is concatenated directly with the name, so the stored value has to end
        ' with a separator; only the file stamped exactly three days back is removed, and older
        ' backups stay.
        Dim strFile As String = Str_Path_Ini + "opdb_" + Now.AddDays(-3).ToString("yyyyMMdd") + ".top3"

        If System.IO.File.Exists(strFile) Then
            System.IO.File.Delete(strFile)
        End If

    End Sub

    '-------------------------------------
    '返回 "System_Ini" 表中 "Ini_DataBase_Path" 字段的值

    Private Function DataBase_Path_Ini() As String

        Dim temp_DataSet As DataSet
        Dim mStr_SQL As String
        Dim mStrTitle As String


        DataBase_Path_Ini = ""
        mStr_SQL = "select Ini_DataBase_Path  from  System_Ini  order by ID"
        mStrTitle = "SYXX"


        Try

            ' Only the first row by ID is used; no rows, a null value or any query error all give
            ' an empty string.
            temp_DataSet = FIni_DB_Select(mStr_SQL, mStrTitle)

            If temp_DataSet.Tables(mStrTitle).Rows.Count <= 0 Then

                DataBase_Path_Ini = ""
            Else
                If IsDBNull(temp_DataSet.Tables(mStrTitle).Rows(0).Item(0)) Then
                    DataBase_Path_Ini = ""
                Else
                    DataBase_Path_Ini = CStr(temp_DataSet.Tables(mStrTitle).Rows(0).Item(0))
                End If
            End If

            temp_DataSet.Clear()
            temp_DataSet.Dispose()
        Catch ex As Exception
            DataBase_Path_Ini = ""
        End Try

    End Function


    '将数据库文件复制到配置的备份目录中，根据Now时间来区分,名字如同 opdb_20210901.top3

    Private Sub CopyDBToBackPath()
        Dim Str_Path_Ini As String = DataBase_Path_Ini()
        ' The table is queried again, and the yyyyMMdd stamp of today means one backup file per
        ' calendar day.
        Dim Str_Path_Ini_imdf As String = DataBase_Path_Ini() + "opdb_" + Now.ToString("yyyyMMdd") + ".top3"

        ' An empty configured folder means no backup is taken at all.
        If Str_Path_Ini = "" Then Exit Sub

        If Not System.IO.Directory.Exists(Str_Path_Ini) Then
            System.IO.Directory.CreateDirectory(Str_Path_Ini)   '如果不存在目录那么就建立
        End If

        If Not Str_Path_Ini_imdf = "" Then

            ' A backup already made today is removed first, because File.Copy without the
            ' overwrite flag throws when the target exists.
            If System.IO.File.Exists(Str_Path_Ini_imdf) Then
                System.IO.File.Delete(Str_Path_Ini_imdf)
            End If

            System.IO.File.Copy(Ini_DB_Path, Str_Path_Ini_imdf)

        End If

        '加入删除三天前的备份数据库
        DeleteDBBackFile()

    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        CopyDBToBackPath()   ''复制备份
        Try
            ' Any exception from aborting the login thread is ignored, so shutdown still proceeds.
            ModuleThread.loginSMS_MyThread.Abort()
        Catch ex As Exception

        End Try

        Me.Close()

        Application.Exit()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ModuleThread.loginSMS_MyThread.Abort()
        Catch ex As Exception

        End Try

        Me.Close()

        Application.Exit()
    End Sub


    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        ' Closes only this dialog; the application keeps running.
        Me.Close()
    End Sub
End Class

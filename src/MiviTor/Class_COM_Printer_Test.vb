''' <summary>
''' Prints a fixed test page on a serial port whose name and baud rate are passed in. It uses the
''' same 8N1 settings, system code page and per-line byte sequence as the receipt printer, and opens
''' and closes the port within each printStart call.
''' </summary>
Public Class Class_COM_Printer_Test
    Inherits System.Windows.Forms.Form
    Private MyCom As New System.IO.Ports.SerialPort

    Private bPrint_Flg As Boolean = False  '打印控制标志，是否开始打印标题，主要用于区分明细内部打印标题与明细内容

    Private Function ComOpen(ByVal name As String, ByVal btl As String) As Boolean
        ComOpen = False
        Try
            With Me.MyCom
                .PortName = name
                .BaudRate = CInt(btl)
                .Parity = IO.Ports.Parity.None
                .DataBits = 8
                .StopBits = IO.Ports.StopBits.One
                .Encoding = System.Text.Encoding.Default
                .Open()
            End With
            ComOpen = True
        Catch ex As Exception
            ComOpen = False
        End Try
    End Function

    Private Sub ComClose()
        Me.MyCom.Close()
    End Sub

    ''' <summary>
    ''' Each line is followed by the same three-byte sequence as in the receipt printer; only three
    ''' of the four array elements are sent.
    ''' </summary>
    Private Sub ComWrite(ByVal p As String)
        Me.MyCom.WriteLine(p)
        Dim buf(3) As Byte
        buf(0) = CByte(&H1B) '/27d
        buf(1) = CByte(&H4A)
        buf(2) = CByte(&H1)
        Me.MyCom.Write(buf, 0, 3)
    End Sub

    Private Sub ComCut()
        Dim buf(2) As Byte
        buf(0) = CByte(&H1B) '/27d
        buf(1) = CByte(&H69)
        Me.MyCom.Write(buf, 0, 2)
    End Sub

    Public Sub printStart(ByVal pCName As String, ByVal pCBTL As String, ByVal flg As Boolean)
        '打印
        Try
            If ComOpen(pCName, pCBTL) = False Then
                Call myMsgBoxError(0, 0, "打印出错，请重试。请检查打印机是否连接正常?")
                Call ComClose()
                Exit Sub
            End If

            ' With flg False the port is only opened and closed, which checks the port name and
            ' baud rate without printing.
            If flg = True Then
                Call ComWrite("测 试 凭 证")

                Call ComWrite("测试 OK")
                Call ComWrite("测试 OK")
                Call ComWrite("测试 OK")
                Call ComWrite("测试 OK")
                Call ComWrite("测试 OK")
                Call ComWrite("")
                Call ComWrite("")
                Call ComWrite("")
                Call ComWrite("")
                Call ComWrite("")
                Call ComWrite("")
            End If
            Call ComClose()
        Catch ex As Exception
            ' Closing is attempted on failure, and its own errors are ignored so that the message
            ' below still appears.
            Try
                Call ComClose()
            Catch
            End Try
            Call myMsgBoxError(0, 0, "打印出错，请重试。请检查打印机是否连接正常?")
        End Try
    End Sub
End Class

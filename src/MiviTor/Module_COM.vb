''' <summary>
''' Drives a serial-attached device through one shared SerialPort. ComOpen sets 8 data bits, no
''' parity and one stop bit, then opens the port. Every other method except ComClose writes a short
''' byte command or a formatted number to that port. Only ComOpen and ComIni report success. The Sub
''' writers swallow every exception, so calling them before a successful ComOpen sends nothing and
''' raises nothing.
''' </summary>
Module Module_COM
    Dim MyCom As New System.IO.Ports.SerialPort
    Public Function ComOpen(ByVal name As String, ByVal btl As String) As Boolean
        ComOpen = False
        Try
            With MyCom
                .PortName = name
                ' btl converts implicitly from String. A non-numeric value, or any other failure
                ' while setting up or opening the port, ends in the Catch and returns False.
                .BaudRate = btl
                .Parity = IO.Ports.Parity.None
                .DataBits = 8
                .StopBits = IO.Ports.StopBits.One
                .Open()
            End With
            ComOpen = True
        Catch ex As Exception
            ComOpen = False
        End Try
    End Function


    Public Sub ComClose()
        MyCom.Close()
    End Sub

    Public Function ComIni() As Boolean
        ComIni = False
        Try
            ' Three bytes are sent, and the third is left at its default zero.
            Dim mybf(2) As Byte
            mybf(0) = 27
            mybf(1) = 64
            MyCom.Write(mybf, 0, 3)
            ComIni = True
        Catch ex As Exception
            ComIni = False
        End Try
    End Function

    Public Sub Com_AllCLose_Light()
        '三个灯全灭
        Try
            ' Four bytes are allocated but only three are written; the third byte is the character
            ' 0 here and 1 to 4 in the methods below.
            Dim mybf(3) As Byte
            mybf(0) = 27
            mybf(1) = &H73 '小写字母“s”
            mybf(2) = 48 'asc码48 字符“0”
            MyCom.Write(mybf, 0, 3)
        Catch ex As Exception

        End Try

    End Sub
    Public Sub Com_DanJian_Light()
        '单价灯独亮 
        Try
            Dim mybf(3) As Byte
            mybf(0) = 27
            mybf(1) = &H73
            mybf(2) = 49 'asc码49 字符“1”
            MyCom.Write(mybf, 0, 3)
        Catch ex As Exception

        End Try

    End Sub
    Public Sub Com_Sum_Light()
        '总计
        Try
            Dim mybf(3) As Byte
            mybf(0) = 27
            mybf(1) = &H73
            mybf(2) = 50 'asc码50 字符“2”
            MyCom.Write(mybf, 0, 3)
        Catch ex As Exception

        End Try

    End Sub
    Public Sub Com_ShouKuan_Light()
        '收款
        Try
            Dim mybf(3) As Byte
            mybf(0) = 27
            mybf(1) = &H73
            mybf(2) = 51 'asc码51 字符“3”
            MyCom.Write(mybf, 0, 3)
        Catch ex As Exception

        End Try

    End Sub
    Public Sub Com_Return_Light()
        '找零
        Try
            Dim mybf(3) As Byte
            mybf(0) = 27
            mybf(1) = &H73
            mybf(2) = 52 'asc码52 字符“4”
            MyCom.Write(mybf, 0, 3)
        Catch ex As Exception

        End Try

    End Sub
    Public Sub Com_CLR()
        '清除
        Try
            Dim mybf(1) As Byte
            mybf(0) = 12 'asc码12
            MyCom.Write(mybf, 0, 1)
        Catch ex As Exception

        End Try

    End Sub
    Public Sub Com_OpenMoneyBox()
        '打开钱箱
        Try
            Dim mybf(2) As Byte
            mybf(0) = &H2
            mybf(1) = &H4D
            MyCom.Write(mybf, 0, 2)
        Catch ex As Exception

        End Try

    End Sub
    Public Sub Com_Write(ByVal s As Decimal)
        Dim bf() As Byte
        Dim sz As String
        Dim i As Integer
        Dim x As Integer
        Dim a As Integer
        Dim lx As Integer

        Try
            ' Decimal text keeps its scale, so 12.50 goes out as five characters. Text longer than
            ' nine characters keeps only its first nine, which together with the three-byte header
            ' and the byte 13 fills exactly the 13 bytes written.
            sz = s.ToString
            x = sz.Length
            If x > 9 Then
                x = 9
                sz = Left(sz, 9)
            End If
            i = 0

            ReDim bf(13)
            bf(0) = 27
            bf(1) = &H51
            bf(2) = &H41
            lx = 0
            If InStr(sz, ".") > 0 Then
                lx = x - 1
            Else
                lx = x - 1
            End If
            ' Each character takes one byte after the header: '.' and '-' become their ASCII
            ' codes, and digits become 48 plus the digit, so 12.5 fills bf(3) to bf(6) with 49,
            ' 50, &H2E, 53.
            For i = 0 To lx
                If sz.Chars(i) = "." Then
                    bf(3 + i) = &H2E
                ElseIf sz.Chars(i) = "-" Then
                    bf(3 + i) = &H2D
                Else
                    a = Val(sz.Chars(i))
                    bf(3 + i) = 48 + a
                End If
            Next
            ' When the loop ends, i is lx + 1, so the byte 13 lands right after the last
            ' character, at bf(7) for 12.5; later slots up to index 12 stay zero and are still
            ' sent.
            bf(3 + i) = 13

            MyCom.Write(bf, 0, 13)
        Catch ex As Exception

        End Try

    End Sub
End Module

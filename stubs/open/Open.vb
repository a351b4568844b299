' Stand-in for open.exe, the cash drawer's own opener program that MiviTor runs beside itself for the
' drawer type 外部程序 (MoneyBox.MBType 1); no drawer can be had here, so it opens nothing and only ends
' successfully.
Public Module Open
    Public Sub Main()
    End Sub
End Module

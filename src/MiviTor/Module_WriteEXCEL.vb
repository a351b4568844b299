' Builds a one-sheet Excel report through COM automation, with every routine working on the
' application held in myexcel. WEXCEL_Name must run first: it starts a visible Excel, adds a
' workbook, and merges and fills a title across row 1. It then calls WEXCEL_SetHeadIni to style
' row 2 and rename the sheet after the title. After that, WEXCEL_WriteHead and WEXCEL_Write put
' trimmed text into cells by row and column number, and WEXCEL_Close drops the shared reference.
Imports Microsoft.Office.Interop
Imports system.Data.OleDb
Module Module_WriteEXCEL
    
    Dim myexcel As Excel.Application
    Dim col As Integer
    Dim row As Integer
    Dim dsresults As New DataSet

    ''' <summary>
    ''' Turns a 1-based column number and a row into a lowercase A1 address, so GetPos(3, 2) gives
    ''' "c2"; a number outside 1 to 26 matches no case and returns the initial value.
    ''' </summary>
    Private Function GetPos(ByVal a As Integer, ByVal n As Integer) As String
        Dim mystring As String = ""
        Select Case a

            Case 1
                mystring = "a" & n
            Case 2
                mystring = "b" & n
            Case 3
                mystring = "c" & n
            Case 4
                mystring = "d" & n
            Case 5
                mystring = "e" & n
            Case 6
                mystring = "f" & n
            Case 7
                mystring = "g" & n
            Case 8
                mystring = "h" & n
            Case 9
                mystring = "i" & n
            Case 10
                mystring = "j" & n
            Case 11
                mystring = "k" & n
            Case 12
                mystring = "l" & n
            Case 13
                mystring = "m" & n
            Case 14
                mystring = "n" & n
            Case 15
                mystring = "o" & n
            Case 16
                mystring = "p" & n
            Case 17
                mystring = "q" & n
            Case 18
                mystring = "r" & n
            Case 19
                mystring = "s" & n
            Case 20
                mystring = "t" & n
            Case 21
                mystring = "u" & n
            Case 22
                mystring = "v" & n
            Case 23
                mystring = "w" & n
            Case 24
                mystring = "x" & n
            Case 25
                mystring = "y" & n
            Case 26
                mystring = "z" & n
        End Select
        Return mystring
    End Function
    Public Sub WEXCEL_Name(ByVal a As Integer, ByVal b As Integer, ByVal p As String)
        Dim aa As String
        Dim bb As String


        aa = GetPos(a, 1)
        bb = GetPos(b, 1)
        myexcel = New Excel.Application

        myexcel.Visible = True
        With myexcel
            .Workbooks.Add()
            .Worksheets("sheet1").activate()

            ' Merges row 1 from column a through column b, so the title written to the top-left
            ' cell spans the report width.
            .Range(aa, bb).MergeCells = True
            If IsDBNull(p) Then p = ""
            With .Cells(1, 1)

                .value = p.Trim
            End With
            .Worksheets("sheet1").range(aa & "," & bb).horizontalalignment = 3

            .ActiveSheet.range(aa & "," & bb).font.size = 15
            .ActiveSheet.range(aa & "," & bb).font.name = "黑体"
        End With
        ' Reuses the title as the sheet name, which needs the workbook that was just created here.
        WEXCEL_SetHeadIni(a, b, p)


    End Sub
    Public Sub WEXCEL_WriteHead(ByVal x As Integer, ByVal y As Integer, ByVal name As String)
        If IsDBNull(name) Then name = ""
        myexcel.Cells(x, y).value = name.Trim


    End Sub
    Public Sub WEXCEL_SetHeadIni(ByVal a As Integer, ByVal b As Integer, ByVal name As String)
        Dim aa As String
        Dim bb As String


        aa = GetPos(a, 2)
        bb = GetPos(b, 2)
        If IsDBNull(name) Then name = ""
        With myexcel

            ' Uses a colon range, so the styling covers every row-2 cell from column a to column
            ' b.
            .ActiveSheet.range(aa & ":" & bb).font.size = 15
            .ActiveSheet.range(aa & ":" & bb).font.name = "黑体"
            .ActiveSheet.range(aa & ":" & bb).interior.colorindex = 35
            Dim sheetName As String = name.Trim
            ' Replaces the characters Excel rejects in sheet names, so "Q1: Sales/Costs" becomes
            ' "Q1_ Sales_Costs".
            For Each c As Char In ":\/?*[]"
                sheetName = sheetName.Replace(c, "_"c)
            Next
            ' Excel sheet names are limited to 31 characters.
            If sheetName.Length > 31 Then sheetName = sheetName.Substring(0, 31)
            ' Looks the sheet up by its default name, so this only works on a fresh workbook;
            ' Excel also forbids an apostrophe at either end of a name.
            .Sheets("sheet1").name = sheetName.Trim("'"c)
        End With

    End Sub
    Public Sub WEXCEL_Write(ByVal x As Integer, ByVal y As Integer, ByVal text As String)
        If IsDBNull(text) Then text = ""
        myexcel.Cells(x, y).value = text.Trim
        ' Refits every column of the active sheet on each write, so widths track the longest text
        ' written so far.
        myexcel.ActiveSheet.columns.autofit()

    End Sub

    Public Sub WEXCEL_Close()


        ' Clearing the field and forcing collection and finalization lets the runtime release its
        ' COM wrappers around Excel.
        myexcel = Nothing
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub
End Module

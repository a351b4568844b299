' Stand-in for Microsoft Excel and its interop assembly Microsoft.Office.Interop.Excel (no Excel, no COM
' here): only the Application members src/MiviTor/Module_WriteEXCEL.vb uses. The one sheet keeps the
' cells it is given and, whenever a cell is set or the sheet renamed, writes itself as tab-separated text
' to excel\<sheet name>.txt beside the program, so an export can be read back.
Imports System.IO
Imports System.Collections.Generic

Namespace Microsoft.Office.Interop.Excel

    Public Class Application
        Public Visible As Boolean
        Public ReadOnly Workbooks As New Workbooks
        Private ReadOnly mySheet As New Worksheet

        Public ReadOnly Property ActiveSheet() As Object
            Get
                Return mySheet
            End Get
        End Property

        ''' <summary>
        ''' Any index gives the one sheet, where Excel returns the sheet at that index or name.
        ''' </summary>
        Public ReadOnly Property Worksheets(ByVal index As Object) As Object
            Get
                Return mySheet
            End Get
        End Property

        Public ReadOnly Property Sheets(ByVal index As Object) As Object
            Get
                Return mySheet
            End Get
        End Property

        Public ReadOnly Property Cells(ByVal row As Integer, ByVal col As Integer) As Object
            Get
                Return mySheet.Cells(row, col)
            End Get
        End Property

        Public Function Range(ByVal a As Object, Optional ByVal b As Object = Nothing) As Object
            Return mySheet.Range(a, b)
        End Function
    End Class

    Public Class Workbooks
        Public Function Add() As Object
            ' Returns this collection, not a new workbook as Excel does.
            Return Me
        End Function
    End Class

    Public Class Worksheet
        Private myName As String = "sheet1"
        Private ReadOnly myCells As New Dictionary(Of Integer, Dictionary(Of Integer, String))
        Private maxRow As Integer, maxCol As Integer

        Public Property Name() As String
            Get
                Return myName
            End Get
            Set(ByVal value As String)
                If File.Exists(FileName()) Then File.Delete(FileName())
                myName = value
                Save()
            End Set
        End Property

        Public Sub Activate()
        End Sub

        Public ReadOnly Property Cells(ByVal row As Integer, ByVal col As Integer) As Object
            Get
                Return New Global.Microsoft.Office.Interop.Excel.Range(Me, row, col)
            End Get
        End Property

        Public ReadOnly Property Columns() As Object
            Get
                Return New Global.Microsoft.Office.Interop.Excel.Range(Me, 0, 0)
            End Get
        End Property

        Public Function Range(ByVal a As Object, Optional ByVal b As Object = Nothing) As Object
            ' The arguments are ignored and the range has row 0, so setting its Value writes no
            ' cell, unlike Excel, which fills the range.
            Return New Global.Microsoft.Office.Interop.Excel.Range(Me, 0, 0)
        End Function

        Friend Sub SetCell(ByVal row As Integer, ByVal col As Integer, ByVal value As String)
            If Not myCells.ContainsKey(row) Then myCells(row) = New Dictionary(Of Integer, String)
            myCells(row)(col) = value
            maxRow = Math.Max(maxRow, row)
            maxCol = Math.Max(maxCol, col)
            Save()
        End Sub

        Private Function FileName() As String
            Return Path.Combine(Path.Combine(Global.System.Windows.Forms.Application.StartupPath, "excel"), myName & ".txt")
        End Function

        Private Sub Save()
            Dim sb As New Text.StringBuilder
            For r As Integer = 1 To maxRow
                For c As Integer = 1 To maxCol
                    If c > 1 Then sb.Append(vbTab)
                    If myCells.ContainsKey(r) AndAlso myCells(r).ContainsKey(c) Then sb.Append(myCells(r)(c))
                Next
                sb.Append(vbLf)
            Next
            Directory.CreateDirectory(Path.GetDirectoryName(FileName()))
            File.WriteAllText(FileName(), sb.ToString())
        End Sub
    End Class

    Public Class Range
        Private ReadOnly mySheet As Worksheet
        Private ReadOnly myRow As Integer, myCol As Integer
        Private myValue As Object
        Public MergeCells As Object, HorizontalAlignment As Object
        Public ReadOnly Font As New Font, Interior As New Interior

        Friend Sub New(ByVal sheet As Worksheet, ByVal row As Integer, ByVal col As Integer)
            mySheet = sheet : myRow = row : myCol = col
        End Sub

        Public Property Value() As Object
            Get
                Return myValue
            End Get
            Set(ByVal v As Object)
                myValue = v
                If myRow > 0 Then mySheet.SetCell(myRow, myCol, CStr(v))
            End Set
        End Property

        ''' <summary>
        ''' Does nothing; Excel sizes the columns to their contents.
        ''' </summary>
        Public Sub AutoFit()
        End Sub
    End Class

    Public Class Font
        Public Size As Object, Name As Object
    End Class

    Public Class Interior
        Public ColorIndex As Object
    End Class
End Namespace

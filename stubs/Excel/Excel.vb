' Stands in for Microsoft Excel, the host program that UW Graph drives through
' CreateObject("Excel.Application"), which this machine lacks. It holds only the members that
' MainForm calls late bound; NPOI reads and writes the .xls files. There is no Excel window: on
' Quit, each workbook that was added while the application was shown is saved as Book1.xls,
' Book2.xls, ... in the current folder, as a user answering Save at Excel's prompt would.
Imports System.IO
Imports System.Runtime.InteropServices
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

<ProgId("Excel.Application")>
Public Class Application
    Public ReadOnly Property Workbooks As New Workbooks(Me)
    Public Property Visible As Boolean

    Public Sub Quit()
        If Not Visible Then Exit Sub
        For i As Integer = 0 To Workbooks.Added.Count - 1
            Using file As New FileStream("Book" & (i + 1) & ".xls", FileMode.Create)
                Workbooks.Added(i).Book.Write(file)
            End Using
        Next
    End Sub
End Class

Public Class Workbooks
    Private ReadOnly owner As Application
    Friend ReadOnly Added As New List(Of Workbook)

    Friend Sub New(owner As Application)
        Me.owner = owner
    End Sub

    Public Function Open(path As String) As Workbook
        Using file As New FileStream(path, FileMode.Open, FileAccess.Read)
            Return New Workbook(owner, New HSSFWorkbook(file))
        End Using
    End Function

    Public Function Add() As Workbook
        Dim book As New HSSFWorkbook()
        book.CreateSheet("Sheet1")
        Added.Add(New Workbook(owner, book))
        Return Added(Added.Count - 1)
    End Function
End Class

Public Class Workbook
    Public ReadOnly Property Application As Application
    Friend ReadOnly Book As HSSFWorkbook

    Friend Sub New(application As Application, book As HSSFWorkbook)
        Me.Application = application
        Me.Book = book
    End Sub

    Public ReadOnly Property Sheets(name As String) As Worksheet
        Get
            Return New Worksheet(Book.GetSheet(name))
        End Get
    End Property
End Class

Public Class Worksheet
    Private ReadOnly sheet As ISheet

    Friend Sub New(sheet As ISheet)
        Me.sheet = sheet
    End Sub

    ''' <summary>
    ''' Row and column are 1-based. Reading gives the cell; assigning writes a number or text.
    ''' </summary>
    Public Property Cells(row As Integer, col As Integer) As Object
        Get
            Dim r As IRow = sheet.GetRow(row - 1)
            Return New Range(If(r Is Nothing, Nothing, r.GetCell(col - 1)))
        End Get
        Set(value As Object)
            Dim r As IRow = If(sheet.GetRow(row - 1), sheet.CreateRow(row - 1))
            Dim cell As ICell = r.CreateCell(col - 1)
            If TypeOf value Is String Then
                cell.SetCellValue(CStr(value))
            Else
                cell.SetCellValue(CDbl(value))
            End If
        End Set
    End Property
End Class

Public Class Range
    Private ReadOnly cell As ICell

    Friend Sub New(cell As ICell)
        Me.cell = cell
    End Sub

    ''' <summary>
    ''' A Double for a number, a String for text, Nothing for an empty cell.
    ''' </summary>
    Public ReadOnly Property Value As Object
        Get
            If cell Is Nothing Then Return Nothing
            Select Case cell.CellType
                Case CellType.Numeric
                    Return cell.NumericCellValue
                Case CellType.String
                    Return cell.StringCellValue
            End Select
            Return Nothing
        End Get
    End Property
End Class

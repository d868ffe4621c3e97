' Stand-in for Excel's automation objects (ProgId "Excel.Application"), a host program that isn't here.
' VB's CreateObject("Excel.Application") finds Application by its ProgId among the assemblies of the
' application folder. Only what the suite's exports call is here: a new workbook, its first sheet, cells,
' ranges, merges, number formats, column widths, row heights and SaveAs, which writes the cells to an .xls
' file through NPOI. Fonts, fills, borders and alignment are taken and kept on the range but not written.

Imports System.Runtime.InteropServices
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

Namespace Excel

    <ProgId("Excel.Application")> Public Class Application

        Public ReadOnly Property Workbooks As New Workbooks
        Public Property Visible As Boolean

        Public Sub Quit()
        End Sub

    End Class

    Public Class Workbooks

        Public Function Add() As Workbook
            Return New Workbook
        End Function

    End Class

    Public Class Workbook

        Private ReadOnly mBook As New HSSFWorkbook
        Private ReadOnly mSheets As New List(Of Worksheet)

        Public Sub New()
            mSheets.Add(New Worksheet(mBook, mBook.CreateSheet("Sheet1")))
        End Sub

        ''' <summary>1-based, as in Excel.</summary>
        Public ReadOnly Property Worksheets(ByVal index As Integer) As Worksheet
            Get
                Return mSheets(index - 1)
            End Get
        End Property

    End Class

    Public Class Worksheet

        Friend ReadOnly Book As HSSFWorkbook
        Friend ReadOnly Sheet As ISheet

        Friend Sub New(ByVal book As HSSFWorkbook, ByVal sheet As ISheet)
            Me.Book = book
            Me.Sheet = sheet
        End Sub

        ''' <summary>Reading gives the one-cell range; assigning sets the cell's value.</summary>
        Public Property Cells(ByVal row As Integer, ByVal column As Integer) As Object
            Get
                Return New Range(Me, row, column, row, column)
            End Get
            Set(ByVal value As Object)
                Dim cell As ICell = GetCell(row, column)
                If value Is Nothing OrElse IsDBNull(value) Then
                    cell.SetCellType(CellType.Blank)
                ElseIf TypeOf value Is Date Then
                    cell.SetCellValue(CDate(value))
                    ' As in Excel, a date put in a General cell takes a date format, with the time when it has one.
                    If cell.CellStyle.DataFormat = 0 Then cell.CellStyle = DateStyle(If(CDate(value).TimeOfDay.Ticks = 0, 14S, 22S))
                ElseIf TypeOf value Is Boolean Then
                    cell.SetCellValue(CBool(value))
                ElseIf TypeOf value Is String OrElse Not IsNumeric(value) Then
                    cell.SetCellValue(value.ToString)
                Else
                    cell.SetCellValue(CDbl(value))
                End If
            End Set
        End Property

        Public ReadOnly Property Range(ByVal cell1 As Range, ByVal cell2 As Range) As Range
            Get
                Return New Range(Me, Math.Min(cell1.Row1, cell2.Row1), Math.Min(cell1.Column1, cell2.Column1), Math.Max(cell1.Row2, cell2.Row2), Math.Max(cell1.Column2, cell2.Column2))
            End Get
        End Property

        Public ReadOnly Property Columns(ByVal column As Integer) As Range
            Get
                Return New Range(Me, 1, column, 65536, column)
            End Get
        End Property

        Public ReadOnly Property Rows(ByVal row As Integer) As Range
            Get
                Return New Range(Me, row, 1, row, 256)
            End Get
        End Property

        Public Sub SaveAs(ByVal filename As String)
            Using fs As New FileStream(filename, FileMode.Create, FileAccess.Write)
                Book.Write(fs)
            End Using
        End Sub

        Private ReadOnly mDateStyles As New Dictionary(Of Short, ICellStyle)

        ''' <summary>One style per built-in date format (14 the date, 22 the date and time), shared by its cells.</summary>
        Private Function DateStyle(ByVal format As Short) As ICellStyle
            If Not mDateStyles.ContainsKey(format) Then
                mDateStyles(format) = Book.CreateCellStyle()
                mDateStyles(format).DataFormat = format
            End If
            Return mDateStyles(format)
        End Function

        Friend Function GetRow(ByVal row As Integer) As IRow
            Return If(Sheet.GetRow(row - 1), Sheet.CreateRow(row - 1))
        End Function

        Friend Function GetCell(ByVal row As Integer, ByVal column As Integer) As ICell
            Dim r As IRow = GetRow(row)
            Return If(r.GetCell(column - 1), r.CreateCell(column - 1))
        End Function

    End Class

    ''' <summary>A rectangle of cells, 1-based and inclusive.</summary>
    Public Class Range

        Private ReadOnly mSheet As Worksheet
        Friend ReadOnly Row1, Column1, Row2, Column2 As Integer

        Public ReadOnly Property Font As New Font
        Public ReadOnly Property Interior As New Interior
        Public ReadOnly Property Borders As New Borders
        Public Property HorizontalAlignment As Integer
        Public Property VerticalAlignment As Integer
        Public Property WrapText As Boolean

        Friend Sub New(ByVal sheet As Worksheet, ByVal row1 As Integer, ByVal column1 As Integer, ByVal row2 As Integer, ByVal column2 As Integer)
            mSheet = sheet
            Me.Row1 = row1 : Me.Column1 = column1 : Me.Row2 = row2 : Me.Column2 = column2
        End Sub

        ''' <summary>Gives every cell of the range the format ("@" is text).</summary>
        Public WriteOnly Property NumberFormatLocal As String
            Set(ByVal value As String)
                Dim style As ICellStyle = mSheet.Book.CreateCellStyle()
                style.DataFormat = mSheet.Book.CreateDataFormat().GetFormat(value)
                For r As Integer = Row1 To Row2
                    For c As Integer = Column1 To Column2
                        mSheet.GetCell(r, c).CellStyle = style
                    Next
                Next
            End Set
        End Property

        Public Sub Merge()
            mSheet.Sheet.AddMergedRegion(New CellRangeAddress(Row1 - 1, Row2 - 1, Column1 - 1, Column2 - 1))
        End Sub

        ''' <summary>In characters, for the range's first column.</summary>
        Public WriteOnly Property ColumnWidth As Double
            Set(ByVal value As Double)
                mSheet.Sheet.SetColumnWidth(Column1 - 1, CInt(value * 256))
            End Set
        End Property

        ''' <summary>In points, for the range's first row.</summary>
        Public WriteOnly Property RowHeight As Double
            Set(ByVal value As Double)
                mSheet.GetRow(Row1).HeightInPoints = CSng(value)
            End Set
        End Property

    End Class

    Public Class Font
        Public Property Size As Double
        Public Property Bold As Boolean
        Public Property ColorIndex As Integer
    End Class

    Public Class Interior
        Public Property ColorIndex As Integer
    End Class

    Public Class Borders
        Public Property LineStyle As Integer
    End Class

End Namespace

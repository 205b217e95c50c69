' Stand-in for Microsoft.Office.Interop.Excel, Excel's automation interface, which needs Excel
' itself and COM and can't be had here. It has only the members the summary and comparator forms
' call; it keeps the cells they write, and SaveAs writes a real .xlsx of them through ClosedXML.
' Formatting, sorting and filtering are handed on to ClosedXML's like calls; a filter by cell
' colour hides the rows whose first cell has another fill. Showing the workbook is not done.

Option Strict Off
Option Explicit On

Imports ClosedXML.Excel

Namespace Global.Microsoft.Office.Interop.Excel

    Public Enum Constants
        xlCenter = -4108
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum

    Public Enum XlAutoFilterOperator
        xlAnd = 1
        xlFilterCellColor = 8
    End Enum

    Public Enum XlSortOrder
        xlAscending = 1
    End Enum

    Public Enum XlYesNoGuess
        xlNo = 2
    End Enum

    Public Enum XlSortOrientation
        xlSortColumns = 1
    End Enum

    Public Enum XlSortMethod
        xlPinYin = 1
    End Enum

    Public Enum XlSortDataOption
        xlSortNormal = 0
    End Enum

    Public Class Application
        Public ReadOnly Workbooks As New Workbooks()
        Public Visible As Boolean
        Public DisplayAlerts As Boolean = True
        Public DisplayFullScreen As Boolean

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property
    End Class

    Public Class Workbooks
        Public Function Add() As Workbook
            Return New Workbook()
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly Book As New XLWorkbook()
        Public ReadOnly Sheets As Sheets

        Public Sub New()
            Book.AddWorksheet("Sheet1")
            Sheets = New Sheets(Book)
        End Sub

        Public Sub SaveAs(ByVal filename As String)
            Book.SaveAs(filename)
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly Book As XLWorkbook

        Friend Sub New(ByVal book As XLWorkbook)
            Me.Book = book
        End Sub

        Default Public ReadOnly Property Item(ByVal name As String) As Worksheet
            Get
                Return New Worksheet(Book.Worksheet(name))
            End Get
        End Property
    End Class

    Public Class Worksheet
        Private ReadOnly Sheet As IXLWorksheet

        Friend Sub New(ByVal sheet As IXLWorksheet)
            Me.Sheet = sheet
        End Sub

        Public Function Range(ByVal address As String) As Range
            Return New Range(Sheet.Range(address))
        End Function

        Default Public ReadOnly Property Item(ByVal address As String) As Range
            Get
                Return Range(address)
            End Get
        End Property
    End Class

    Public Class Range
        Private ReadOnly Cells_ As IXLRange
        ' Whole columns ("A:H") are styled as columns, not cell by cell.
        Private ReadOnly Style As IXLStyle

        Friend Sub New(ByVal cells As IXLRange)
            Cells_ = cells
            If cells.RowCount() = XLHelper.MaxRowNumber Then
                Style = cells.Worksheet.Columns(cells.FirstColumn().ColumnNumber(), cells.LastColumn().ColumnNumber()).Style
            Else
                Style = cells.Style
            End If
        End Sub

        Public Property Value As Object
            Get
                ' Returns the first cell's value as text, where Excel gives numbers as Double and
                ' dates as Date.
                Return Cells_.FirstCell().Value.ToString()
            End Get
            Set(ByVal value As Object)
                ' An empty text leaves the cell blank, as in Excel, so sorting puts it last.
                Cells_.Value = XLCellValue.FromObject(If(TypeOf value Is String AndAlso value = "", Nothing, value))
            End Set
        End Property

        Public WriteOnly Property NumberFormat As String
            Set(ByVal value As String)
                Style.NumberFormat.Format = value
            End Set
        End Property

        Public WriteOnly Property VerticalAlignment As Constants
            Set(ByVal value As Constants)
                ' The value is ignored and the cells are always centred, where Excel applies the
                ' alignment passed; the same holds for HorizontalAlignment below.
                Style.Alignment.Vertical = XLAlignmentVerticalValues.Center
            End Set
        End Property

        Public WriteOnly Property HorizontalAlignment As Constants
            Set(ByVal value As Constants)
                Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Center
            End Set
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(Cells_.Worksheet.Range(Cells_.FirstColumn().ColumnLetter() & ":" & Cells_.LastColumn().ColumnLetter()))
            End Get
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Style.Font)
            End Get
        End Property

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders(Style.Border)
            End Get
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(Style.Fill)
            End Get
        End Property

        Public Function Range(ByVal address As String) As Range
            Return New Range(Cells_.Range(address))
        End Function

        Public Function AutoFit() As Object
            Cells_.Worksheet.Columns(Cells_.FirstColumn().ColumnNumber(), Cells_.LastColumn().ColumnNumber()).AdjustToContents()
            Return Nothing
        End Function

        Public Function [Select]() As Object
            Cells_.Select()
            Return Nothing
        End Function

        Public Function AutoFilter(Optional ByVal Field As Object = Nothing, Optional ByVal Criteria1 As Object = Nothing, Optional ByVal [Operator] As XlAutoFilterOperator = XlAutoFilterOperator.xlAnd, Optional ByVal Criteria2 As Object = Nothing, Optional ByVal VisibleDropDown As Object = Nothing) As Object
            If [Operator] = XlAutoFilterOperator.xlFilterCellColor Then
                Dim shown As XLColor = XLColor.FromColor(Criteria1)
                For Each row As IXLRangeRow In Cells_.Rows()
                    If Not row.Cell(CInt(Field)).Style.Fill.BackgroundColor.Equals(shown) Then row.WorksheetRow().Hide()
                Next
            Else
                ' Any filter other than by cell colour only turns the AutoFilter on, ignoring
                ' Field and the criteria that Excel would filter by.
                Cells_.SetAutoFilter()
            End If
            Return Nothing
        End Function

        Public Function Sort(ByVal Key1 As Range, Optional ByVal Order1 As XlSortOrder = XlSortOrder.xlAscending, Optional ByVal Key2 As Object = Nothing, Optional ByVal Type As Object = Nothing, Optional ByVal Order2 As Object = Nothing, Optional ByVal Key3 As Object = Nothing, Optional ByVal Order3 As Object = Nothing, Optional ByVal Header As Object = Nothing, Optional ByVal OrderCustom As Object = Nothing, Optional ByVal MatchCase As Object = Nothing, Optional ByVal Orientation As Object = Nothing, Optional ByVal SortMethod As Object = Nothing, Optional ByVal DataOption1 As Object = Nothing, Optional ByVal DataOption2 As Object = Nothing, Optional ByVal DataOption3 As Object = Nothing) As Object
            Dim column As Integer = Key1.Cells_.FirstColumn().ColumnNumber() - Cells_.FirstColumn().ColumnNumber() + 1
            ' Always sorts ascending on Key1's column alone; Order1, the other keys and the Header
            ' setting, which Excel honours, are ignored.
            Cells_.Sort(column, ClosedXML.Excel.XLSortOrder.Ascending)
            Return Nothing
        End Function
    End Class

    Public Class Font
        Private ReadOnly Style As IXLFont

        Friend Sub New(ByVal style As IXLFont)
            Me.Style = style
        End Sub

        Public WriteOnly Property Bold As Boolean
            Set(ByVal value As Boolean)
                Style.Bold = value
            End Set
        End Property
    End Class

    Public Class Borders
        Private ReadOnly Style As IXLBorder

        Friend Sub New(ByVal style As IXLBorder)
            Me.Style = style
        End Sub

        Public WriteOnly Property LineStyle As XlLineStyle
            Set(ByVal value As XlLineStyle)
                ' Whatever style is passed, outside and inside borders become thin lines, where
                ' Excel sets the style given.
                Style.OutsideBorder = XLBorderStyleValues.Thin
                Style.InsideBorder = XLBorderStyleValues.Thin
            End Set
        End Property
    End Class

    Public Class Interior
        Private ReadOnly Style As IXLFill

        Friend Sub New(ByVal style As IXLFill)
            Me.Style = style
        End Sub

        Public WriteOnly Property Color As Object
            Set(ByVal value As Object)
                Style.BackgroundColor = XLColor.FromColor(value)
            End Set
        End Property
    End Class

End Namespace

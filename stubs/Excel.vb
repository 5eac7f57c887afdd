' Stand-in for Microsoft Excel and its automation types (Microsoft.Office.Interop.Excel), which can't be
' had here: the members that the Excel export of F_Kanal and F_Voda calls. The workbook is read from its
' .xlsx file and written back through ClosedXML; where Excel would show the workbook to the user, the
' file is written instead, each time a sheet is selected, so it holds all that was sent once the export
' has finished.
Imports System.Runtime.InteropServices
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Private ReadOnly opened As New List(Of Workbook)

        Public Property Visible As Boolean

        Public ReadOnly Property ActiveWorkbook As Workbook
            Get
                Return If(opened.Count = 0, Nothing, opened(opened.Count - 1))
            End Get
        End Property

        Public ReadOnly Property Workbooks As Application
            Get
                Return Me
            End Get
        End Property

        Public Function Open(ByVal Filename As String) As Workbook
            Dim book As New Workbook(Filename)
            opened.Add(book)
            Return book
        End Function

        ''' <summary>Ends the stand-in: every open workbook is dropped unsaved.</summary>
        Public Sub Quit()
            For Each book In opened.ToArray()
                book.Close(False)
            Next
            opened.Clear()
        End Sub
    End Class

    Public Class Workbook
        Private ReadOnly fileName As String
        Private book As XLWorkbook

        Friend Sub New(ByVal path As String)
            fileName = path
            book = New XLWorkbook(path)
        End Sub

        Public Property ActiveSheet As Worksheet

        Public ReadOnly Property Sheets(ByVal name As String) As Worksheet
            Get
                Return New Worksheet(Me, book.Worksheet(name))
            End Get
        End Property

        ''' <summary>Writes what was sent so far to the workbook's file.</summary>
        Friend Sub Save()
            If book IsNot Nothing Then book.Save()
        End Sub

        ''' <summary>Closes the workbook; with SaveChanges False what was not yet written is lost.</summary>
        Public Sub Close(Optional ByVal SaveChanges As Boolean = False)
            If SaveChanges Then Save()
            If book IsNot Nothing Then book.Dispose()
            book = Nothing
        End Sub
    End Class

    Public Class Worksheet
        Private ReadOnly parent As Workbook
        Private ReadOnly sheet As IXLWorksheet

        Friend Sub New(ByVal owner As Workbook, ByVal ws As IXLWorksheet)
            parent = owner
            sheet = ws
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return sheet.Name
            End Get
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(sheet)
            End Get
        End Property

        ''' <summary>The sheet's rows: Rows.Count of them, and Rows("3:10") a band of them.</summary>
        Public ReadOnly Property Rows As Range
            Get
                Return New Range(sheet)
            End Get
        End Property

        ''' <summary>Makes the sheet the active one; the workbook is shown, here written to its file.</summary>
        Public Sub [Select]()
            parent.ActiveSheet = Me
            parent.Save()
        End Sub
    End Class

    Public Class Range
        Private ReadOnly sheet As IXLWorksheet
        Private ReadOnly band As String

        Friend Sub New(ByVal ws As IXLWorksheet, Optional ByVal rows As String = Nothing)
            sheet = ws
            band = rows
        End Sub

        ''' <summary>The number of rows a sheet holds.</summary>
        Public ReadOnly Property Count As Integer
            Get
                Return XLHelper.MaxRowNumber
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Rows As String) As Range
            Get
                Return New Range(sheet, Rows)
            End Get
        End Property

        ''' <summary>Empties the cells of a band of rows, their formats kept.</summary>
        Public Sub ClearContents()
            Dim bounds = band.Split(":"c)
            sheet.Range(CInt(bounds(0)), 1, CInt(bounds(1)), XLHelper.MaxColumnNumber).Clear(XLClearOptions.Contents)
        End Sub

        Default Public Property Item(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Object
            Get
                Return sheet.Cell(RowIndex, ColumnIndex).Value
            End Get
            Set(value As Object)
                sheet.Cell(RowIndex, ColumnIndex).Value = If(value Is Nothing OrElse TypeOf value Is DBNull, "", value)
            End Set
        End Property
    End Class

End Namespace

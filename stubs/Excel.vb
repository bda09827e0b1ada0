' Stand-in for Microsoft Excel's automation object, which is not to be had here. CreateObject
' ("Excel.Application") finds it by its ProgId. It holds only the members TableView.Export calls;
' SaveAs writes the cells it was given to the file named as an .xlsx workbook, through the
' DocumentFormat.OpenXml package. Number formats, fonts and column widths are taken and not kept.
Imports System.Runtime.InteropServices
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet

Namespace Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks(Me)
        Public Property ActiveWorkbook As Workbook
        Public Property Selection As Range
        ''' <summary>
        ''' The version is fixed here, while Excel reports the installed one.
        ''' </summary>
        Public ReadOnly Property Version As String = "16.0"

        ''' <summary>
        ''' The index is ignored and the single sheet is returned, unlike Excel, which gives the
        ''' sheet at that 1-based index.
        ''' </summary>
        Public ReadOnly Property Worksheets(ByVal index As Integer) As Worksheet
            Get
                Return ActiveWorkbook.Sheet
            End Get
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me)
            End Get
        End Property

        Public Sub Quit()
            ActiveWorkbook = Nothing
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly app As Application

        Public Sub New(ByVal app As Application)
            Me.app = app
        End Sub

        Public Function Add() As Workbook
            app.ActiveWorkbook = New Workbook With {.Sheet = New Worksheet(app)}
            Return app.ActiveWorkbook
        End Function
    End Class

    Public Class Workbook
        Public Property Sheet As Worksheet

        Public Sub SaveAs(ByVal fileName As String)
            Using doc As SpreadsheetDocument = SpreadsheetDocument.Create(fileName, SpreadsheetDocumentType.Workbook)
                Dim wbp As WorkbookPart = doc.AddWorkbookPart()
                wbp.Workbook = New DocumentFormat.OpenXml.Spreadsheet.Workbook()
                Dim wsp As WorksheetPart = wbp.AddNewPart(Of WorksheetPart)()
                Dim data As New SheetData()
                For Each row As KeyValuePair(Of Integer, SortedDictionary(Of Integer, String)) In Sheet.Values
                    Dim r As New Row With {.RowIndex = CUInt(row.Key)}
                    For Each c As KeyValuePair(Of Integer, String) In row.Value
                        r.Append(New Cell With {.CellReference = ColumnName(c.Key) & row.Key, .DataType = CellValues.InlineString, .InlineString = New InlineString(New Text(c.Value))})
                    Next
                    data.Append(r)
                Next
                wsp.Worksheet = New DocumentFormat.OpenXml.Spreadsheet.Worksheet(data)
                wbp.Workbook.AppendChild(New Sheets(New Sheet With {.Id = wbp.GetIdOfPart(wsp), .SheetId = 1UI, .Name = "Sheet1"}))
            End Using
        End Sub

        Private Shared Function ColumnName(ByVal col As Integer) As String
            Return If(col > 26, ColumnName((col - 1) \ 26), "") & ChrW(AscW("A"c) + (col - 1) Mod 26)
        End Function
    End Class

    Public Class Worksheet
        Private ReadOnly app As Application
        Friend ReadOnly Values As New SortedDictionary(Of Integer, SortedDictionary(Of Integer, String))

        Public Sub New(ByVal app As Application)
            Me.app = app
        End Sub

        ''' <summary>With no index the whole sheet; with a row and column, the value of that cell.</summary>
        Public Property Cells(Optional ByVal row As Integer = 0, Optional ByVal col As Integer = 0) As Object
            Get
                ' The getter ignores row and column and gives a fresh Range, unlike Excel, which
                ' gives the addressed cell.
                Return New Range(app)
            End Get
            Set(ByVal value As Object)
                If Not Values.ContainsKey(row) Then Values(row) = New SortedDictionary(Of Integer, String)
                Values(row)(col) = CStr(value)
            End Set
        End Property

        Public ReadOnly Property Columns(ByVal address As String) As Range
            Get
                Return New Range(app)
            End Get
        End Property
    End Class

    Public Class Range
        Private ReadOnly app As Application

        Public Sub New(ByVal app As Application)
            Me.app = app
        End Sub

        Public Property NumberFormatLocal As String
        Public ReadOnly Property Font As New Font

        Public ReadOnly Property EntireColumn As Range
            Get
                Return Me
            End Get
        End Property

        Public Sub [Select]()
            app.Selection = Me
        End Sub

        ''' <summary>
        ''' Empty here, while Excel widens the column to fit its contents.
        ''' </summary>
        Public Sub AutoFit()
        End Sub
    End Class

    Public Class Font
        Public Property Name As String
        Public Property Size As Single
    End Class
End Namespace

' Stand-in for Microsoft.Office.Interop.Excel, the automation interface of Microsoft Excel, a host
' program that can't be had here. It keeps only what BugTrail's Excel export calls: a new workbook,
' its first worksheet's cells and SaveAs. NPOI (a NuGet package) writes the cells as an .xls file.
' CreateObject("Excel.Application") finds Application by its ProgId.
Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.InteropServices
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlFileFormat
        xlWorkbookNormal
    End Enum

    Public Enum XlSaveAsAccessMode
        xlNoChange
    End Enum

    <ProgId("Excel.Application")>
    Public Class Application
        Public Property Visible As Boolean
        Public ReadOnly Property Workbooks As Workbooks

        Public Sub New()
            Workbooks = New Workbooks(Me)
        End Sub

        Public Sub Quit()
            Workbooks.Items.Clear()
        End Sub
    End Class

    Public Class Workbooks
        Friend ReadOnly Items As New List(Of Workbook)
        Private ReadOnly app As Application

        Friend Sub New(ByVal app As Application)
            Me.app = app
        End Sub

        ' A new workbook holds one empty sheet.
        Public Function Add(Optional ByVal template As Object = Nothing) As Workbook
            Dim book As New Workbook(app)
            Items.Add(book)
            Return book
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly Book As New HSSFWorkbook()
        Public ReadOnly Property Worksheets As Sheets

        Friend Sub New(ByVal app As Application)
            Worksheets = New Sheets()
            Worksheets.Items.Add(New Worksheet(app, Book.CreateSheet("Sheet1")))
        End Sub

        ' Writes the workbook as an Excel 97-2003 (.xls) file; the other settings are not used.
        Public Sub SaveAs(ByVal fileName As Object, Optional ByVal fileFormat As Object = Nothing,
                          Optional ByVal opt3 As Object = Nothing, Optional ByVal opt4 As Object = Nothing,
                          Optional ByVal opt5 As Object = Nothing, Optional ByVal opt6 As Object = Nothing,
                          Optional ByVal accessMode As XlSaveAsAccessMode = XlSaveAsAccessMode.xlNoChange,
                          Optional ByVal opt8 As Object = Nothing, Optional ByVal opt9 As Object = Nothing,
                          Optional ByVal opt10 As Object = Nothing, Optional ByVal opt11 As Object = Nothing,
                          Optional ByVal opt12 As Object = Nothing)
            Using fs As New FileStream(CStr(fileName), FileMode.Create, FileAccess.Write)
                Book.Write(fs)
            End Using
        End Sub
    End Class

    Public Class Sheets
        Friend ReadOnly Items As New List(Of Worksheet)

        ' Sheets are numbered from 1.
        Public Function Item(ByVal index As Object) As Object
            Return Items(CInt(index) - 1)
        End Function
    End Class

    Public Class Worksheet
        Private ReadOnly sheet As ISheet
        Public ReadOnly Property Application As Application

        Friend Sub New(ByVal app As Application, ByVal sheet As ISheet)
            Application = app
            Me.sheet = sheet
        End Sub

        ' Rows and columns are numbered from 1. Numbers are kept as numbers, Nothing/DBNull as a
        ' blank cell and anything else (strings too) as its text.
        Public WriteOnly Property Cells(ByVal row As Object, ByVal col As Object) As Object
            Set(ByVal value As Object)
                Dim r As IRow = If(sheet.GetRow(CInt(row) - 1), sheet.CreateRow(CInt(row) - 1))
                Dim c As ICell = r.CreateCell(CInt(col) - 1)
                If value Is Nothing OrElse IsDBNull(value) Then
                    c.SetCellType(CellType.Blank)
                ElseIf TypeOf value Is String OrElse TypeOf value Is Boolean OrElse Not IsNumeric(value) Then
                    c.SetCellValue(value.ToString())
                Else
                    c.SetCellValue(CDbl(value))
                End If
            End Set
        End Property
    End Class

End Namespace

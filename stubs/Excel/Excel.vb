' Stand-in for Microsoft.Office.Interop.Excel, which needs Excel itself. It hands on to NPOI, which reads and
' writes .xls and .xlsx: a workbook is opened from its file, its cells are read and written by address, and Save
' writes it back to the same file.
Imports System.IO
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

Namespace Microsoft.Office.Interop.Excel

    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks

        ''' <summary>
        ''' Quit does nothing here, unlike Excel, which closes the Excel application.
        ''' </summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Public Function Open(Filename As String) As Workbook
            Return New Workbook(Filename.Replace("\", "/"))
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly file As String
        Friend ReadOnly Book As IWorkbook

        Friend Sub New(file As String)
            Me.file = file
            Using s As FileStream = System.IO.File.OpenRead(file)
                Book = WorkbookFactory.Create(s)
            End Using
        End Sub

        Public ReadOnly Property Worksheets As New Sheets(Me)

        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                Return New Worksheet(Book.GetSheetAt(Book.ActiveSheetIndex))
            End Get
        End Property

        Public Sub Save()
            Using s As FileStream = System.IO.File.Create(file)
                Book.Write(s, False)
            End Using
        End Sub

        Public Sub Close()
            Book.Close()
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly owner As Workbook

        Friend Sub New(owner As Workbook)
            Me.owner = owner
        End Sub

        Default Public ReadOnly Property Item(Index As Object) As Worksheet
            Get
                ' An unknown sheet name gives a Worksheet over Nothing here, and the failure only
                ' comes when one of its cells is used, unlike Excel, which throws at the lookup
                ' itself.
                If TypeOf Index Is String Then Return New Worksheet(owner.Book.GetSheet(CStr(Index)))
                Return New Worksheet(owner.Book.GetSheetAt(CInt(Index) - 1))
            End Get
        End Property
    End Class

    Public Class Worksheet
        Private ReadOnly sheet As ISheet

        Friend Sub New(sheet As ISheet)
            Me.sheet = sheet
        End Sub

        Public Function Range(Cell1 As String) As Range
            Return New Range(sheet, New CellReference(Cell1))
        End Function
    End Class

    Public Class Range
        Private ReadOnly sheet As ISheet, ref As CellReference

        Friend Sub New(sheet As ISheet, ref As CellReference)
            Me.sheet = sheet : Me.ref = ref
        End Sub

        ''' <summary>An empty cell reads as Nothing, a number cell as a Double, any other as its text.</summary>
        Public Property Value As Object
            Get
                Dim c As ICell = sheet.GetRow(ref.Row)?.GetCell(ref.Col)
                If c Is Nothing Then Return Nothing
                Dim t As CellType = If(c.CellType = CellType.Formula, c.CachedFormulaResultType, c.CellType)
                Select Case t
                    ' A date-formatted cell also reads as a Double here, unlike Excel's Value,
                    ' which returns a Date for such a cell.
                    Case CellType.Numeric : Return c.NumericCellValue
                    Case CellType.Boolean : Return c.BooleanCellValue
                    Case CellType.Blank : Return Nothing
                    Case Else
                        Dim s As String = c.StringCellValue
                        Return If(s = "", Nothing, s)
                End Select
            End Get
            Set(value As Object)
                Dim r As IRow = If(sheet.GetRow(ref.Row), sheet.CreateRow(ref.Row))
                Dim c As ICell = If(r.GetCell(ref.Col), r.CreateCell(ref.Col))
                If value Is Nothing OrElse IsDBNull(value) Then
                    c.SetBlank()
                ElseIf TypeOf value Is Double OrElse TypeOf value Is Integer OrElse TypeOf value Is Long OrElse TypeOf value Is Decimal OrElse TypeOf value Is Short Then
                    c.SetCellValue(CDbl(value))
                ElseIf TypeOf value Is Boolean Then
                    c.SetCellValue(CBool(value))
                Else
                    c.SetCellValue(value.ToString())
                End If
            End Set
        End Property
    End Class

End Namespace

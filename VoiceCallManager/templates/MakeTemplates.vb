' Build step of the program: writes the export templates Data\Dummy*.xls and .xlsx, which the exports copy over the
' chosen file before they write rows from row 2. Each line of Templates.txt is "Name=Column,Column,...": a workbook
' whose Sheet1 has those column names in row 1.
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.XSSF.UserModel

Module MakeTemplates
    Sub Main(ByVal args() As String)
        Directory.CreateDirectory(args(1))
        For Each line As String In File.ReadAllLines(args(0))
            Dim parts() As String = line.Split("="c)
            For Each ext As String In {"xls", "xlsx"}
                Dim book As IWorkbook = If(ext = "xls", CType(New HSSFWorkbook(), IWorkbook), New XSSFWorkbook())
                Dim row As IRow = book.CreateSheet("Sheet1").CreateRow(0)
                Dim names() As String = parts(1).Split(","c)
                For i As Integer = 0 To names.Length - 1
                    row.CreateCell(i).SetCellValue(names(i))
                Next
                Using s As FileStream = File.Create(Path.Combine(args(1), parts(0) & "." & ext))
                    book.Write(s, False)
                End Using
            Next
        Next
    End Sub
End Module

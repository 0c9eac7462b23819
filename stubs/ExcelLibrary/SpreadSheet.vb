' Replacement for ExcelLibrary.SpreadSheet (ExcelLibrary is not served by any package registry):
' only the Workbook, Worksheet and Cell members src/frmReportsPro.Export.vb uses. Save writes a real
' .xls (BIFF8) file through NPOI's HSSFWorkbook: strings stay text cells, numbers stay numeric
' cells, dates are date cells carrying the format the caller gives.
Imports System.Collections.Generic
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Namespace ExcelLibrary.SpreadSheet

    Public Class Cell
        Friend ReadOnly Value As Object
        Friend ReadOnly Format As String

        Public Sub New(ByVal value As String)
            Me.Value = value
        End Sub

        Public Sub New(ByVal value As Integer)
            Me.Value = value
        End Sub

        Public Sub New(ByVal value As Double, ByVal format As String)
            Me.Value = value
            Me.Format = format
        End Sub

        Public Sub New(ByVal value As DateTime, ByVal format As String)
            Me.Value = value
            Me.Format = format
        End Sub
    End Class

    Public Class CellCollection
        Friend ReadOnly Items As New SortedDictionary(Of Long, Cell)

        Default Public Property Item(ByVal row As Integer, ByVal column As Integer) As Cell
            Get
                Dim found As Cell = Nothing
                Items.TryGetValue(Key(row, column), found)
                Return found
            End Get
            Set(ByVal value As Cell)
                Items(Key(row, column)) = value
            End Set
        End Property

        Friend Shared Function Key(ByVal row As Integer, ByVal column As Integer) As Long
            Return CLng(row) * 65536L + column
        End Function
    End Class

    Public Class Worksheet
        Friend ReadOnly Name As String
        Public ReadOnly Property Cells As New CellCollection

        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class Workbook
        Public ReadOnly Property Worksheets As New List(Of Worksheet)

        Public Sub Save(ByVal fileName As String)
            Dim book As New HSSFWorkbook()
            Dim styles As New Dictionary(Of String, ICellStyle)

            For Each sheet As Worksheet In Worksheets
                Dim xlsSheet As ISheet = book.CreateSheet(sheet.Name)
                For Each entry As KeyValuePair(Of Long, Cell) In sheet.Cells.Items
                    Dim source As Cell = entry.Value
                    If source Is Nothing Then Continue For
                    Dim rowIndex As Integer = CInt(entry.Key \ 65536L)
                    Dim row As IRow = If(xlsSheet.GetRow(rowIndex), xlsSheet.CreateRow(rowIndex))
                    Dim xlsCell As ICell = row.CreateCell(CInt(entry.Key Mod 65536L))

                    Dim format As String = source.Format
                    If TypeOf source.Value Is DateTime Then
                        ' Excel has no dates before 1900: such a date (e.g. an unparsed one) stays blank.
                        If CDate(source.Value) < New DateTime(1900, 1, 1) Then Continue For
                        xlsCell.SetCellValue(CDate(source.Value))
                        ' Excel reads "MM/DD/YYYY" as a date format only in lower case ("mm/dd/yyyy").
                        format = If(String.IsNullOrEmpty(format), "mm/dd/yyyy", format.ToLowerInvariant())
                    ElseIf TypeOf source.Value Is Integer OrElse TypeOf source.Value Is Double Then
                        xlsCell.SetCellValue(Convert.ToDouble(source.Value))
                    Else
                        xlsCell.SetCellValue(CStr(source.Value))
                    End If

                    If Not String.IsNullOrEmpty(format) Then
                        Dim style As ICellStyle = Nothing
                        If Not styles.TryGetValue(format, style) Then
                            style = book.CreateCellStyle()
                            style.DataFormat = book.CreateDataFormat().GetFormat(format)
                            styles.Add(format, style)
                        End If
                        xlsCell.CellStyle = style
                    End If
                Next
            Next

            Using stream As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                book.Write(stream)
            End Using
        End Sub
    End Class

End Namespace

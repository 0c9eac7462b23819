Imports Microsoft.Win32

Imports System.Data.SqlClient

Imports ExcelLibrary.SpreadSheet
Imports System.IO

Partial Public Class frmReportsPro
    Inherits System.Windows.Forms.Form

    Friend WithEvents tmrSetReport As System.Windows.Forms.Timer
    Friend WithEvents cdlSaveExcelAs As SaveFileDialog

    Private Function GetTableName(ByVal sInput As String) As String

        Dim i As Integer

        Dim sArray() As String
        Dim sReturnValue As String

        sArray = sInput.Split(" "c)

        sReturnValue = ""
        i = 0

        While i < UBound(sArray) - 1
            If sArray(i).Trim <> "" Then
                If sReturnValue = "" Then
                    sReturnValue = sArray(i)
                    If Not sReturnValue.StartsWith("[") Or sReturnValue.EndsWith("]") Then
                        Exit While
                    End If
                Else
                    sReturnValue = sReturnValue & " " & sArray(i)
                    If sReturnValue.EndsWith("]") Then
                        Exit While
                    End If
                End If
            End If
            i = i + 1
        End While

        If sReturnValue <> "" Then
            If Not sReturnValue.StartsWith("[") Then
                sReturnValue = "[" & sReturnValue
            End If
            If Not sReturnValue.EndsWith("]") Then
                sReturnValue = sReturnValue & "]"
            End If
        End If

        Return sReturnValue

    End Function

    Private Function BuildWhereClause(ByVal sLeft As String, ByVal sRight As String, ByVal sField As String) As String

        If sLeft = "" And sRight = "" Then
            Return ""
        End If

        If sField = "" Then
            Return ""
        End If

        sLeft = Replace(sLeft, "'", "''")
        sRight = Replace(sRight, "'", "''")

        If sLeft <> "" And sRight <> "" Then
            Return " AND (" & sField & ">='" & sLeft & "' AND " & sField & "<='" & sRight & "')"
        ElseIf sLeft <> "" And sRight = "" Then
            Return " AND (" & sField & ">='" & sLeft & "') "
        ElseIf sLeft = "" And sRight <> "" Then
            Return " AND (" & sField & "<='" & sRight & "') "
        End If

        Return ""

    End Function

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        RunReport("Print", "")
    End Sub
    Private Sub tmrSetReport_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSetReport.Tick
        tmrSetReport.Enabled = False

        If cboReport.Items.Count > 0 Then
            cboReport.SelectedIndex = 0
        End If
    End Sub

    Public Function WriteXLSFile(ByVal pFileName As String, ByVal pDataSet As DataSet) As Boolean
        Try

            Dim mTable As DataTable
            Dim mRow As DataRow
            Dim mColumn As DataColumn

            'the new Workbook object
            Dim xlWorkbook As New Workbook()

            'the rowindex and column indexer is set at 0
            'to start writing at the beginning of the sheet
            Dim rowIndex As Integer = 0
            Dim colIndex As Integer = 0

            ' This string value is used to save temporary values.
            Dim temporaryString As String = String.Empty

            Dim dblTempDouble As Double = 0

            Dim intTempINT As Integer = 0

            Dim c As Integer
            Dim RecordNumber As Integer = 0
            Dim intSheetCount As Integer = 0

            Dim xlWorksheet As Worksheet
            Dim dtTempDate As DateTime

            If Not pDataSet Is Nothing And pDataSet.Tables.Count > 0 Then
                For Each mTable In pDataSet.Tables
                    intSheetCount = intSheetCount + 1

                    xlWorksheet = New Worksheet("Sheet " & intSheetCount.ToString)

                    rowIndex = 0
                    colIndex = 0

                    'write the headers
                    For Each mColumn In mTable.Columns
                        xlWorksheet.Cells(rowIndex, colIndex) = New Cell(mColumn.ColumnName)
                        colIndex = colIndex + 1
                    Next

                    ' set the rowIndex to 1 to skip the first row of column headers,
                    ' when writing the data.
                    rowIndex = 1

                    ' loop through the datarows in the dataset, and write them to
                    ' the cells.
                    For Each mRow In mTable.Rows
                        colIndex = 0

                        For Each mColumn In mTable.Columns

                            ' Loop through the columns of the datarow, until we reach
                            ' the last column. colIndex is the index of the column.
                            temporaryString = mRow(mColumn.ColumnName).ToString

                            Select Case mColumn.DataType.ToString

                                Case "System.DateTime"
                                    DateTime.TryParse(temporaryString, dtTempDate)
                                    xlWorksheet.Cells(rowIndex, colIndex) = New Cell(dtTempDate, "MM/DD/YYYY")

                                Case "System.Int32"
                                    Int32.TryParse(temporaryString, intTempINT)
                                    xlWorksheet.Cells(rowIndex, colIndex) = New Cell(intTempINT)

                                Case "System.Decimal"
                                    Double.TryParse(temporaryString, dblTempDouble)
                                    xlWorksheet.Cells(rowIndex, colIndex) = New Cell(dblTempDouble, "#,##0.00")

                                Case Else
                                    xlWorksheet.Cells(rowIndex, colIndex) = New Cell(temporaryString)
                            End Select

                            ' Proceed to the next column.
                            colIndex += 1
                        Next

                        ' Proceed to the next row.
                        rowIndex += 1
                    Next

                    xlWorkbook.Worksheets.Add(xlWorksheet)

                    RecordNumber = RecordNumber + rowIndex

                Next
            End If

            If RecordNumber < 100 Then
                xlWorksheet = New Worksheet("Sheet X")

                c = 1
                While c < 100
                    xlWorksheet.Cells(c, 0) = New Cell(" ")
                    c = c + 1
                End While
                xlWorkbook.Worksheets.Add(xlWorksheet)
            End If

            ' Save the xlWorkbook object to the file.
            xlWorkbook.Save(pFileName)

            ' Check if we can access Excel.
            Try
                ' Try to open the file in Microsoft Excel.
                System.Diagnostics.Process.Start(pFileName)
            Catch ex As Exception
                ' Failed to start Excel. May be because the executable is not associated
                ' with the file extension or Excel is not installed.
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error Opening Excel File")
            End Try

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function WriteXLSFileDirectFromDatabase(ByVal pFileName As String, ByVal sSQLReport As String) As Boolean
        Try

            'the new Workbook object
            Dim xlWorkbook As New Workbook()

            'the rowindex and column indexer is set at 0
            'to start writing at the beginning of the sheet
            Dim rowIndex As Integer = 0
            Dim colIndex As Integer = 0

            ' This string value is used to save temporary values.
            Dim temporaryString As String = String.Empty

            Dim dblTempDouble As Double = 0

            Dim intTempINT As Integer = 0

            Dim c As Integer
            Dim RecordNumber As Integer = 0
            Dim intSheetCount As Integer = 0

            Dim xlWorksheet As Worksheet
            Dim dtTempDate As DateTime

            intSheetCount = intSheetCount + 1

            xlWorksheet = New Worksheet("Sheet " & intSheetCount.ToString)


            Using cmdQuery As New SqlCommand(sSQLReport, cnSQL)

                Try
                    cmdQuery.CommandTimeout = 0

                    ' Execute the query to retrieve a DataReader object
                    Using drList As SqlDataReader = cmdQuery.ExecuteReader()

                        ' Ensure we have rows and more than 0 fields
                        If drList.HasRows And drList.FieldCount > 0 Then

                            ' Write the headers. Use the GetName method of the
                            ' reader object to extract the column names
                            For colIndex = 0 To drList.FieldCount - 1
                                xlWorksheet.Cells(rowIndex, colIndex) = New Cell(drList.GetName(colIndex))
                            Next
                            ' As we use rowIndex to save the column headers, we need to
                            ' proceed to the next row before we write the data itself.
                            rowIndex = 1

                            ' Loop through the datarows in the dataset, and write them to
                            ' the cells.
                            While drList.Read()
                                For colIndex = 0 To drList.FieldCount - 1

                                    ' Loop through the columns of the datarow, until we reach
                                    ' the last column. colIndex is the index of the column.
                                    temporaryString = drList.Item(colIndex).ToString

                                    Try
                                        Select Case drList.GetFieldType(colIndex).ToString

                                            Case "System.DateTime"
                                                DateTime.TryParse(temporaryString, dtTempDate)
                                                xlWorksheet.Cells(rowIndex, colIndex) = New Cell(dtTempDate, "MM/DD/YYYY")

                                            Case "System.Int32"
                                                Int32.TryParse(temporaryString, intTempINT)
                                                xlWorksheet.Cells(rowIndex, colIndex) = New Cell(intTempINT)

                                            Case "System.Decimal"
                                                Double.TryParse(temporaryString, dblTempDouble)
                                                xlWorksheet.Cells(rowIndex, colIndex) = New Cell(dblTempDouble, "#,##0.00")

                                            Case Else
                                                xlWorksheet.Cells(rowIndex, colIndex) = New Cell(temporaryString)
                                        End Select
                                    Catch ex As Exception
                                        MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Too many records to fit in one worksheet. We made it to " & rowIndex & " records")
                                        Exit While
                                    End Try

                                    ' Proceed to the next column.

                                Next
                                ' Proceed to the next row.
                                rowIndex = rowIndex + 1
                            End While

                            xlWorkbook.Worksheets.Add(xlWorksheet)

                            RecordNumber = RecordNumber + rowIndex

                        Else
                            MsgBox("There is nothing to print")
                            Exit Function
                        End If
                    End Using
                Catch ex As SqlException
                    MsgBox(ex.Message)
                    Return False
                End Try

            End Using

            If RecordNumber < 100 Then
                xlWorksheet = New Worksheet("Sheet X")

                c = 1
                While c < 100
                    xlWorksheet.Cells(c, 0) = New Cell(" ")
                    c = c + 1
                End While
                xlWorkbook.Worksheets.Add(xlWorksheet)
            End If

            ' Save the xlWorkbook object to the file.
            xlWorkbook.Save(pFileName)

            ' Check if we can access Excel.
            Try
                ' Try to open the file in Microsoft Excel.
                System.Diagnostics.Process.Start(pFileName)
            Catch ex As Exception
                ' Failed to start Excel. May be because the executable is not associated
                ' with the file extension or Excel is not installed.
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error Opening Excel File")
            End Try

            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    Private Function WriteCSVFileDirectFromDatabase(ByVal pFileName As String, ByVal sSQLReport As String, ByVal sepChar As String) As Boolean
        Dim writer As StreamWriter = Nothing
        Try

            Dim field As Integer

            writer = New StreamWriter(pFileName)

            Using cmdQuery As New SqlCommand(sSQLReport, cnSQL)

                Try
                    cmdQuery.CommandTimeout = 0

                    ' Execute the query to retrieve a DataReader object
                    Using drList As SqlDataReader = cmdQuery.ExecuteReader()

                        ' Ensure we have rows and more than 0 fields
                        If drList.HasRows And drList.FieldCount > 0 Then

                            ' Write the headers. Use the GetName method of the
                            ' reader object to extract the column names
                            Dim sep As String = ""
                            Dim builder As System.Text.StringBuilder = New System.Text.StringBuilder()
                            For field = 0 To drList.FieldCount - 1
                                builder.Append(sep).Append(drList.GetName(field))
                                sep = sepChar
                            Next

                            writer.WriteLine(builder.ToString())

                            ' Loop through the datarows in the dataset, and write them to
                            ' the cells.
                            While drList.Read()
                                Dim sep1 As String = ""
                                Dim builder1 As System.Text.StringBuilder = New System.Text.StringBuilder()

                                For field = 0 To drList.FieldCount - 1
                                    builder1.Append(sep1).Append("""").Append(drList(field).ToString.Replace("""", """""")).Append("""")
                                    sep1 = sepChar
                                Next
                                writer.WriteLine(builder1.ToString())

                            End While
                        Else
                            MsgBox("There is nothing to print")
                            Exit Function

                        End If
                    End Using
                Catch ex As SqlException
                    MsgBox(ex.Message)
                    Return False
                End Try

            End Using
        Finally
            If writer IsNot Nothing Then
                writer.Close()
            End If
        End Try
        Try
            ' Try to open the file in Microsoft Excel.
            System.Diagnostics.Process.Start(pFileName)
        Catch ex As Exception
            ' Failed to start Excel. May be because the executable is not associated
            ' with the file extension or Excel is not installed.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error Opening CSV File")
        End Try
        Return True
    End Function

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        ' A cancelled dialog keeps the last file name, so only OK runs the export.
        If cdlSaveExcelAs.ShowDialog() = DialogResult.OK AndAlso cdlSaveExcelAs.FileName <> "" Then
            RunReport("Excel", cdlSaveExcelAs.FileName)
        End If

    End Sub


End Class

' Stand-in for CrystalDecisions.CrystalReports.Engine.ReportDocument (Crystal Reports is not
' served and cannot be rendered here). It cannot read a real .rpt: Load reads the file as text,
' one parameter name per non-blank line. Printing and exporting write the report as plain text:
' a line "name=value" per parameter, then the column names and one line per row of the data
' set's first table, tab separated.
Imports System.Collections.Generic
Imports System.Data
Imports System.IO
Imports System.Text

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ParameterFieldDefinition
        Public Property Name As String
        Friend Property Value As Object
    End Class

    Public Class ParameterFieldDefinitions
        Private ReadOnly mItems As New List(Of ParameterFieldDefinition)

        Default Public ReadOnly Property Item(ByVal index As Integer) As ParameterFieldDefinition
            Get
                Return mItems(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mItems.Count
            End Get
        End Property

        Friend Sub Add(ByVal field As ParameterFieldDefinition)
            mItems.Add(field)
        End Sub

        Friend Sub Clear()
            mItems.Clear()
        End Sub
    End Class

    Public Class ReportDocument
        Private mFileName As String = ""
        Private mDataSource As DataSet
        Private ReadOnly mParameterFields As New ParameterFieldDefinitions

        Public ReadOnly Property ParameterFields As ParameterFieldDefinitions
            Get
                Return mParameterFields
            End Get
        End Property

        Public Sub Load(ByVal fileName As String)
            mFileName = fileName
            mParameterFields.Clear()
            For Each line As String In File.ReadAllLines(fileName)
                If line.Trim() <> "" Then
                    mParameterFields.Add(New ParameterFieldDefinition With {.Name = line.Trim()})
                End If
            Next
        End Sub

        Public Sub SetDataSource(ByVal dataSet As DataSet)
            mDataSource = dataSet
        End Sub

        Public Sub SetParameterValue(ByVal index As Integer, ByVal value As Object)
            mParameterFields(index).Value = value
        End Sub

        ''' <summary>Writes the report text to CRYSTAL_PRINT_FOLDER (the temp folder by default) as
        ''' "&lt;report file name&gt;.printout.txt", so a run can see what was printed.</summary>
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            Dim folder As String = Environment.GetEnvironmentVariable("CRYSTAL_PRINT_FOLDER")
            If String.IsNullOrEmpty(folder) Then folder = Path.GetTempPath()
            Directory.CreateDirectory(folder)
            File.WriteAllText(Path.Combine(folder, Path.GetFileName(mFileName) & ".printout.txt"), ToText())
        End Sub

        Public Sub ExportToDisk(ByVal formatType As CrystalDecisions.Shared.ExportFormatType, ByVal fileName As String)
            File.WriteAllText(fileName, ToText())
        End Sub

        ''' <summary>Releases the loaded report: its file name, data and parameters.</summary>
        Public Sub Close()
            mFileName = ""
            mDataSource = Nothing
            mParameterFields.Clear()
        End Sub

        ''' <summary>The report as text: parameters, then the first table's columns and rows.</summary>
        Friend Function ToText() As String
            Dim sb As New StringBuilder
            For i As Integer = 0 To mParameterFields.Count - 1
                sb.Append(mParameterFields(i).Name).Append("="c).Append(Convert.ToString(mParameterFields(i).Value)).AppendLine()
            Next
            If mDataSource IsNot Nothing AndAlso mDataSource.Tables.Count > 0 Then
                Dim table As DataTable = mDataSource.Tables(0)
                Dim names As New List(Of String)
                For Each column As DataColumn In table.Columns
                    names.Add(column.ColumnName)
                Next
                sb.AppendLine(String.Join(vbTab, names))
                For Each row As DataRow In table.Rows
                    Dim values As New List(Of String)
                    For Each item As Object In row.ItemArray
                        values.Add(Convert.ToString(item))
                    Next
                    sb.AppendLine(String.Join(vbTab, values))
                Next
            End If
            Return sb.ToString()
        End Function
    End Class

End Namespace

''' <summary>
''' The lookup dialog over the table named by gloLookupFile. The pick's values go back in
''' gloLookupResult, separated by Chr(30); Cancel leaves it empty.
''' </summary>
Public Class frmLookup
    Inherits frmLookupReportsPro

    Protected Overrides Function LookupSQL() As String
        Dim sColumns As String = "*"
        ' frmAddEditReportRanges.cmdCopy_Click reads the values of a range in this order.
        If gloLookupFile = "CUSTOM_REPORT_RANGES" Then sColumns = "[RANGE_LABEL],[RANGE_FIELD],[LOOKUP_SQL],[LEFT_PARAMETER],[RIGHT_PARAMETER],[RANGE_TYPE],[LEFT_VARIABLE],[RIGHT_VARIABLE]"
        Return "SELECT " & sColumns & " FROM [" & gloLookupFile & "]"
    End Function

    Protected Overrides Function Pick(ByVal row As DataGridViewRow) As String
        Return String.Join(Chr(30), row.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value.ToString))
    End Function
End Class

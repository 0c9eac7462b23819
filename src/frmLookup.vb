''' <summary>
''' Lists the rows of the table named by gloLookupFile. The pick's values go back in
''' gloLookupResult, separated by Chr(30); Cancel leaves it empty.
''' </summary>
Public Class frmLookup
    Private Sub frmLookup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sColumns As String = "*"
        gloLookupResult = ""
        ' frmAddEditReportRanges.cmdCopy_Click reads the values of a range in this order.
        If gloLookupFile = "CUSTOM_REPORT_RANGES" Then sColumns = "[RANGE_LABEL],[RANGE_FIELD],[LOOKUP_SQL],[LEFT_PARAMETER],[RIGHT_PARAMETER],[RANGE_TYPE],[LEFT_VARIABLE],[RIGHT_VARIABLE]"
        flxLookup.DataSource = LoadLookupTable("SELECT " & sColumns & " FROM [" & gloLookupFile & "]")
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click, flxLookup.CellDoubleClick
        If flxLookup.CurrentRow IsNot Nothing Then
            gloLookupResult = String.Join(Chr(30), flxLookup.CurrentRow.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value.ToString))
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class

''' <summary>
''' Lists the rows of gloLookupSQL; the pick's first column goes back in gloLookupResult, and
''' Cancel leaves it empty.
''' </summary>
Public Class frmLookupReportsPro
    Private Sub frmLookupReportsPro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gloLookupResult = ""
        flxLookup.DataSource = LoadTable(LookupSQL())
    End Sub

    Protected Overridable Function LookupSQL() As String
        Return gloLookupSQL
    End Function

    Protected Overridable Function Pick(ByVal row As DataGridViewRow) As String
        Return row.Cells(0).Value.ToString
    End Function

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click, flxLookup.CellDoubleClick
        If flxLookup.CurrentRow IsNot Nothing Then gloLookupResult = Pick(flxLookup.CurrentRow)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class

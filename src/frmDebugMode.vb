''' <summary>
''' Shows the SQL that RunReport is about to run (handed in through gloFormLoadModifier). Run
''' answers Yes and runs it; Cancel answers No.
''' </summary>
Public Class frmDebugMode
    Private Sub frmDebugMode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtSQL.Text = gloFormLoadModifier
    End Sub
End Class

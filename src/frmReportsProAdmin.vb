' Edits one custom report, chosen through the shared global gloFormLoadModifier. Load reads the
' report's CUSTOM_REPORTS row into the controls and lists the tables its SQL names. It then fills
' the views, ranges and all-reports display-order grids through FillGrid, which keys each query on
' txtReportID. The reorder buttons move grid rows and enable Save; cmdSave_Click writes the name,
' SQL and flags, then renumbers the views and the display order from the grid order through
' SaveOrder. Every query runs on the shared connection cnSQL, and gloFormLoadModifier is also set
' just before the range and export forms are opened.
Partial Public Class frmReportsProAdmin
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtReportName As System.Windows.Forms.TextBox
    Friend WithEvents txtReportID As System.Windows.Forms.TextBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents txtSQL As System.Windows.Forms.RichTextBox
    Friend WithEvents txtReportFileName As System.Windows.Forms.TextBox
    Friend WithEvents lblFileSize As System.Windows.Forms.Label
    Friend WithEvents lblModDate As System.Windows.Forms.Label
    ''' <summary>
    ''' Rows hold UID, name and instructions; the UID in the first column keys the VIEW_ORDER
    ''' updates.
    ''' </summary>
    Friend WithEvents flxViews As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Lists every report, not only this one, ordered by DISPLAY_ORDER; its first column is
    ''' REPORTID, which SaveOrder uses as the key.
    ''' </summary>
    Friend WithEvents flxDisplayOrder As System.Windows.Forms.DataGridView

#Region "File Handling"

    ''' <summary>
    ''' Copies the stored report under a new ID the user types, after checking that the ID is 1 to
    ''' 10 letters or digits and not already taken; the form stays on the original report
    ''' afterwards.
    ''' </summary>
    Private Sub cmdSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveAs.Click
        Dim I As Integer
        Dim SaveAs As String
        Dim Sql As String = ""
        Dim strValidChars As String

        SaveAs = InputBox("Please enter a new 10 digit report code that you would like to save this report as.", "Aave Custom Report " & txtReportID.Text & " AS...")

        strValidChars = "ABCDEFGHIJKLMNOPQRSTUVWXYZ1234567890"

        ' InputBox returns an empty string when cancelled, so Cancel and an empty entry both end
        ' here.
        If SaveAs = "" Then
            Exit Sub
        End If

        If SaveAs.Length > 10 Then
            MsgBox("The code " & SaveAs & " is too long")
            Exit Sub
        End If

        ' Upper-casing before the check lets lower-case letters through: "ab12" becomes "AB12" and
        ' passes, while "AB-1" stops at "-".
        SaveAs = SaveAs.ToUpper

        For I = 0 To SaveAs.Length - 1 Step 1
            If strValidChars.Contains(SaveAs.Substring(I, 1)) = False Then
                MsgBox("The character " & SaveAs.Substring(I, 1) & " is not valid")
                Exit Sub
            End If
        Next

        'Check if the report number is used already
        Dim SQLCMD As New SqlClient.SqlCommand("SELECT * FROM CUSTOM_REPORTS WHERE REPORTID=@NewID", cnSQL)

        ' The Finally disposes the lookup command even when an Exit Sub inside leaves early, so a
        ' taken ID or a read error ends the copy before anything is written.
        Try
            SQLCMD.Parameters.AddWithValue("@NewID", SaveAs)
            Try
                Using rdr As SqlClient.SqlDataReader = SQLCMD.ExecuteReader
                    If rdr.HasRows = True Then
                        MsgBox("That Report ID has already been used")
                        Exit Sub
                    End If
                End Using
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
        Finally
            SQLCMD.Dispose()
            SQLCMD = Nothing
        End Try

        ' One batch copies the options, ranges and views first and the report row last, all from
        ' the same @OldID, in one transaction, so a failure leaves no part of the copy.
        Sql = "INSERT INTO [CUSTOM_REPORT_OPTIONS] " _
        & "([REPORTID],[OPTION_LABEL],[OPTION_TYPE],[OPTION_PARAMETER],[OPTION_FIELD]) " _
        & "SELECT @NewID as RPT_ID," _
        & "[OPTION_LABEL]," _
        & "[OPTION_TYPE]," _
        & "[OPTION_PARAMETER]," _
        & "[OPTION_FIELD] FROM [CUSTOM_REPORT_OPTIONS] " _
        & "WHERE REPORTID = @OldID;" _
        & vbCrLf

        'REPORT RANGES
        Sql = Sql _
        & "INSERT INTO [CUSTOM_REPORT_RANGES] " _
        & "([REPORTID],[RANGE_LABEL],[RANGE_TYPE],[LOOKUP_SQL],[RANGE_FIELD],[LEFT_PARAMETER],[RIGHT_PARAMETER]) " _
        & "SELECT @NewID as RPT_ID ," _
        & "[RANGE_LABEL]," _
        & "[RANGE_TYPE]," _
        & "[LOOKUP_SQL]," _
        & "[RANGE_FIELD]," _
        & "[LEFT_PARAMETER]," _
        & "[RIGHT_PARAMETER] FROM [CUSTOM_REPORT_RANGES] " _
        & "WHERE REPORTID = @OldID;" _
        & vbCrLf

        'REPORT_VIEWS
        Sql = Sql _
        & "INSERT INTO [CUSTOM_REPORT_VIEWS] " _
        & "([REPORTID],[VIEW_INSTRUCTIONS],[VIEW_NAME]) " _
        & "SELECT @NewID as RPT_ID," _
        & "[VIEW_INSTRUCTIONS]," _
        & "[VIEW_NAME] FROM [CUSTOM_REPORT_VIEWS] " _
        & "WHERE REPORTID = @OldID;" _
        & vbCrLf

        'REPORT ITSELF
        Sql = Sql _
        & "INSERT INTO [CUSTOM_REPORTS] " _
        & "([REPORTID],[Report_Name],[Report_File_Name],[Report_File_Data],[Report_SQL],[MultiPractice],[Output],[Report_File_Size],[Report_File_Modified],[Report_Password]) " _
        & "SELECT @NewID,@NewName AS Rpt_Name," _
        & "[Report_File_Name]," _
        & "[Report_File_Data]," _
        & "[Report_SQL]," _
        & "[MultiPractice]," _
        & "[Output]," _
        & "[Report_File_Size]," _
        & "[Report_File_Modified]," _
        & "[Report_Password] FROM [CUSTOM_REPORTS] " _
        & "WHERE REPORTID= @OldID;"

        ' @OldID is the ID loaded into the form, so the copy takes the rows as last saved, not
        ' unsaved edits; only the new name comes from the form, as "Copy of " plus the name box.
        ' BeginTransaction needs cnSQL open with no other transaction pending.
        Dim SQLCMD2 As New SqlClient.SqlCommand(Sql, cnSQL, cnSQL.BeginTransaction())
        SQLCMD2.Parameters.AddWithValue("@NewID", SaveAs)
        SQLCMD2.Parameters.AddWithValue("@OldID", txtReportID.Text)
        SQLCMD2.Parameters.AddWithValue("@NewName", "Copy of " & txtReportName.Text)

        Try
            SQLCMD2.ExecuteNonQuery()
            SQLCMD2.Transaction.Commit()
        Catch ex As Exception
            ' Rollback undoes whichever of the four inserts had already run.
            SQLCMD2.Transaction.Rollback()
            MsgBox(ex.Message)
            Exit Sub
        Finally
            SQLCMD2.Dispose()
            SQLCMD2 = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Show is modeless, so this form stays usable while the export window is open.
    ''' </summary>
    Private Sub cmdExportMulti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        ' The range dialog may have left a range's UID here; the export starts with this report checked.
        gloFormLoadModifier = txtReportID.Text
        frmExportReports.Show()
    End Sub
#End Region

    ''' <summary>
    ''' Each reorder handler passes an offset to MoveRow and enables Save, since the new order
    ''' reaches the database only in cmdSave_Click.
    ''' </summary>
    Private Sub cmdViewRowUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewRowUp.Click
        MoveRow(-1, flxViews)
        cmdSave.Enabled = True
    End Sub
    Private Sub cmdViewRowDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewRowDown.Click
        MoveRow(1, flxViews)
        cmdSave.Enabled = True
    End Sub
    ''' <summary>
    ''' Toggles whether the query box can be edited; cmdSave_Click saves its text either way.
    ''' </summary>
    Private Sub cmdLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock.Click
        If txtSQL.Enabled = True Then
            txtSQL.Enabled = False
        Else
            txtSQL.Enabled = True
        End If

    End Sub
    Private Sub cmdOrderUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrderUp.Click
        MoveRow(-1, flxDisplayOrder)
        cmdSave.Enabled = True
    End Sub

    Private Sub cmdOrderDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrderDown.Click
        MoveRow(1, flxDisplayOrder)
        cmdSave.Enabled = True
    End Sub
    Private Sub cmdTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTop.Click
        If flxDisplayOrder.SelectedCells.Count > 0 Then
            ' An offset of minus the row index aims at row 0: from row 4 the offset is -4.
            MoveRow(flxDisplayOrder.CurrentCell.RowIndex * -1, flxDisplayOrder)
            cmdSave.Enabled = True
        End If
    End Sub

    Private Sub cmdBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBottom.Click
        If flxDisplayOrder.SelectedCells.Count > 0 Then
            ' The offset aims at the last row: with 10 rows and row 3 current it is 10 - 3 - 1 =
            ' 6, landing on index 9.
            MoveRow(flxDisplayOrder.RowCount - flxDisplayOrder.CurrentCell.RowIndex - 1, flxDisplayOrder)
            cmdSave.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' A change to this flag only enables Save; the value is written as DONTCLEAN in cmdSave_Click.
    ''' </summary>
    Private Sub ckDontClean_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckDontClean.CheckedChanged
        cmdSave.Enabled = True
    End Sub
    Private Sub cmdCopyQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyQuery.Click

        ' The clipboard is cleared first, so an empty query box leaves it empty (SetText refuses
        ' empty text).
        My.Computer.Clipboard.Clear()
        If txtSQL.Text <> "" Then My.Computer.Clipboard.SetText(txtSQL.Text)
    End Sub
    Private Sub cmdDeleteCrystal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteCrystal.Click
        ' DefaultButton3 makes Cancel the default.
        If MsgBox("Are you sure you wish to delete the crystal reports rpt file permanently from this report?", MsgBoxStyle.DefaultButton3 + MsgBoxStyle.YesNoCancel, "Confirm Delete") = MsgBoxResult.Yes Then
            ' Only Yes deletes; No, Cancel and closing the box do nothing. The update empties the
            ' file name, data, size and date columns of this report but keeps its row and query.
            Using cmddelete As New SqlClient.SqlCommand("UPDATE [CUSTOM_REPORTS] SET [Report_File_Name]= '', [Report_File_Data] = NULL, [Report_File_Size] = 0, [Report_File_Modified] = NULL WHERE REPORTID = @QCODE", cnSQL)

                cmddelete.Parameters.AddWithValue("@QCODE", txtReportID.Text)
                Try
                    cmddelete.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.ToString, MsgBoxStyle.Exclamation, "Error Deleting Crystal Report")
                    Exit Sub
                End Try
            End Using

            ' The labels are cleared only after the update succeeds; on error the Exit Sub above
            ' leaves them showing the file.
            txtReportFileName.Text = ""
            lblModDate.Text = ""
            lblFileSize.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Opens on the report whose REPORTID is in gloFormLoadModifier.
    ''' </summary>
    Private Sub frmReportsProAdmin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The window is opened again on its one instance, which runs Load again.
        cboPractice.Items.Clear()
        cboTablesReferenced.Items.Clear()
        ' frmAddEditReportRanges reads the columns of the chosen example practice, so one is chosen.
        cboPractice.Items.AddRange(frmReportsPro.cboPractice.Items.Cast(Of Object).ToArray)
        ' Copies the practice list from frmReportsPro's combo; with none there, nothing is
        ' selected.
        If cboPractice.Items.Count > 0 Then cboPractice.SelectedIndex = 0
        ' All later grid fills take the ID from txtReportID, so this read has to come before them.
        Using cmd As New SqlClient.SqlCommand("SELECT * FROM CUSTOM_REPORTS WHERE REPORTID=@REPORTID", cnSQL)
            cmd.Parameters.AddWithValue("@REPORTID", gloFormLoadModifier)
            Try
                Using dr As SqlClient.SqlDataReader = cmd.ExecuteReader
                    If dr.Read Then
                        txtReportID.Text = dr("REPORTID").ToString
                        txtReportName.Text = dr("Report_Name").ToString
                        txtSQL.Text = dr("Report_SQL").ToString
                        ' A NULL or any value other than "1" selects one practice.
                        If dr("MultiPractice").ToString = "1" Then optMultipractice.Checked = True Else optOnePractice.Checked = True
                        ckDontClean.Checked = (dr("DONTCLEAN").ToString = "1")
                        txtReportFileName.Text = dr("Report_File_Name").ToString
                        lblFileSize.Text = dr("Report_File_Size").ToString
                        lblModDate.Text = dr("Report_File_Modified").ToString
                    End If
                End Using
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Using
        ' The tables read after FROM or JOIN, upper case in brackets, as frmAddEditReportRanges
        ' matches them: "[@PracticeDBName].dbo.[Charges]" gives "[CHARGES]".
        For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(txtSQL.Text.ToUpper, "\b(?:FROM|JOIN)\s+(?:(?:\[[^\]]*\]|[\w@]+)\.)*(\[[^\]]*\]|[\w@]+)")
            Dim sTable As String = "[" & m.Groups(1).Value.Trim("["c, "]"c) & "]"
            If Not cboTablesReferenced.Items.Contains(sTable) Then cboTablesReferenced.Items.Add(sTable)
        Next
        ' The label counts distinct table names, not mentions.
        lblNumberOfTables.Text = cboTablesReferenced.Items.Count.ToString
        FillGrid(flxViews, "SELECT UID, VIEW_NAME, VIEW_INSTRUCTIONS FROM CUSTOM_REPORT_VIEWS WHERE REPORTID=@REPORTID ORDER BY VIEW_ORDER")
        LoadRanges()
        ' This query has no @REPORTID, so the parameter FillGrid adds goes unused and every report
        ' is listed.
        FillGrid(flxDisplayOrder, "SELECT REPORTID, Report_Name, DISPLAY_ORDER FROM CUSTOM_REPORTS ORDER BY DISPLAY_ORDER")
    End Sub

    Private Sub LoadRanges()
        FillGrid(flxRanges, "SELECT UID, RANGE_LABEL, RANGE_TYPE, LOOKUP_SQL, RANGE_FIELD, LEFT_PARAMETER, RIGHT_PARAMETER FROM CUSTOM_REPORT_RANGES WHERE REPORTID=@REPORTID ORDER BY RANGE_ORDER")
    End Sub

    ''' <summary>
    ''' Fills the grid's columns, in order, with unbound rows of the query, whose @REPORTID is this
    ''' report's.
    ''' </summary>
    Private Sub FillGrid(ByVal flx As DataGridView, ByVal sSQL As String)
        ' Rows are cleared first, so a failed query leaves only the rows read before the error.
        flx.Rows.Clear()
        Using cmd As New SqlClient.SqlCommand(sSQL, cnSQL)
            cmd.Parameters.AddWithValue("@REPORTID", txtReportID.Text)
            Try
                Using dr As SqlClient.SqlDataReader = cmd.ExecuteReader
                    Do While dr.Read
                        ' GetValues fills the array in select order; a DBNull stays DBNull in the
                        ' cell.
                        Dim values(dr.FieldCount - 1) As Object
                        dr.GetValues(values)
                        flx.Rows.Add(values)
                    Loop
                End Using
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Using
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' The report row is written first; if it fails, the catch skips both order saves.
        Using cmd As New SqlClient.SqlCommand("UPDATE [CUSTOM_REPORTS] SET [Report_Name]=@Name, [Report_SQL]=@SQL, [MultiPractice]=@Multi, [DONTCLEAN]=@DontClean WHERE REPORTID=@REPORTID", cnSQL)
            cmd.Parameters.AddWithValue("@Name", txtReportName.Text)
            cmd.Parameters.AddWithValue("@SQL", txtSQL.Text)
            cmd.Parameters.AddWithValue("@Multi", If(optMultipractice.Checked, 1, 0))
            cmd.Parameters.AddWithValue("@DontClean", If(ckDontClean.Checked, 1, 0))
            cmd.Parameters.AddWithValue("@REPORTID", txtReportID.Text)
            Try
                cmd.ExecuteNonQuery()
                SaveOrder(flxViews, "UPDATE [CUSTOM_REPORT_VIEWS] SET [VIEW_ORDER]=@Order WHERE UID=@Key")
                ' This renumbers DISPLAY_ORDER for every report in the grid, not only this one.
                SaveOrder(flxDisplayOrder, "UPDATE [CUSTOM_REPORTS] SET [DISPLAY_ORDER]=@Order WHERE REPORTID=@Key")
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Numbers the grid's rows from 1 in the order shown, keyed by the first column.
    ''' </summary>
    Private Sub SaveOrder(ByVal flx As DataGridView, ByVal sSQL As String)
        ' Each row is its own command, with no transaction and no catch here. An error goes to
        ' cmdSave_Click's handler, and rows already numbered keep their new order. A grid with 3
        ' rows writes orders 1, 2 and 3.
        For I As Integer = 0 To flx.RowCount - 1
            Using cmd As New SqlClient.SqlCommand(sSQL, cnSQL)
                cmd.Parameters.AddWithValue("@Order", I + 1)
                cmd.Parameters.AddWithValue("@Key", flx.Rows(I).Cells(0).Value)
                cmd.ExecuteNonQuery()
            End Using
        Next
    End Sub

    ''' <summary>
    ''' Serves both Insert and Edit: gloFormLoadModifier is empty for Insert and holds the current
    ''' range row's UID for Edit, set just before the modal dialog opens.
    ''' </summary>
    Private Sub cmdInsertRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInsertRow.Click, cmdEditRange.Click
        gloFormLoadModifier = ""
        If sender Is cmdEditRange Then gloFormLoadModifier = flxRanges.CurrentRow.Cells(colRangeUID.Index).Value.ToString
        ' Only an OK result reloads the range grid.
        If frmAddEditReportRanges.ShowDialog() = Windows.Forms.DialogResult.OK Then LoadRanges()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

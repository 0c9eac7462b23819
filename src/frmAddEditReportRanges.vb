''' <summary>
''' Dialog that creates or edits one row of CUSTOM_REPORT_RANGES, tying a report range to a table
''' column, a formula or a left/right variable pair, plus a label, range type, lookup SQL and two
''' parameter names. Loading copies the table list from frmReportsProAdmin and, when
''' gloFormLoadModifier holds a UID, fills the controls from that row; cmdCopy can also pull in
''' another range through frmLookup. Choosing a table arms tmrLoadAutocomplete, whose tick reads
''' that table's columns from the practice database into acsFields. Nearly every edit handler
''' enables cmdOK, and cmdOK_Click validates, then runs an UPDATE when lblUID holds a UID or an
''' INSERT otherwise, closing with DialogResult OK only after a successful save.
''' </summary>
Public Class frmAddEditReportRanges
    ''' <summary>
    ''' Upper-cased, bracketed column names of the selected table, such as "[QTY]", rebuilt on each
    ''' timer tick; it feeds txtRangeField's autocomplete and is the list cmdOK_Click checks the
    ''' typed field against.
    ''' </summary>
    Private acsFields As AutoCompleteStringCollection

    ''' <summary>
    ''' Escape cancels; F2 saves only while cmdOK is enabled, so F2 does nothing until some edit has
    ''' enabled it.
    ''' </summary>
    Private Sub frmAddEditReportRanges_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            cmdCancel_Click(sender, e)
        ElseIf e.KeyCode = Keys.F2 Then
            If cmdOK.Enabled = True Then
                cmdOK_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmAddEditReportRanges_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim strFieldName As String = ""
        Dim strTable As String = ""
        ' The table list is emptied before it is refilled from the admin form, so reopening the
        ' dialog never duplicates entries.
        ClearFields(True)
        For Each sTableName As String In frmReportsProAdmin.cboTablesReferenced.Items
            cboTables.Items.Add(sTableName)
        Next

        ' A non-empty modifier means edit mode, and the row with that UID is loaded.
        If gloFormLoadModifier <> "" Then
            Dim cmdSelect As New SqlClient.SqlCommand("SELECT * FROM CUSTOM_REPORT_RANGES WHERE UID=@UID", cnSQL)
            Using cmdSelect
                cmdSelect.Parameters.AddWithValue("@UID", gloFormLoadModifier)
                Try
                    Using rsData As SqlClient.SqlDataReader = cmdSelect.ExecuteReader
                        Do While rsData.Read
                            ' The saved mode is inferred by priority: a formula wins, then any
                            ' variable, and only otherwise is RANGE_FIELD treated as a column
                            ' reference.
                            If rsData("RANGE_FORMULA").ToString <> "" Then
                                optFormula.Checked = True
                                txtFormula.Text = rsData("RANGE_FORMULA").ToString
                            ElseIf rsData("LEFT_VARIABLE").ToString <> "" Or rsData("RIGHT_VARIABLE").ToString <> "" Then
                                optVariables.Checked = True
                                txtLeftVariable.Text = rsData("LEFT_VARIABLE").ToString
                                txtRightVariable.Text = rsData("RIGHT_VARIABLE").ToString
                            Else
                                strFieldName = rsData("RANGE_FIELD").ToString

                                ' The stored field is split at its first dot, so "ORDERS.QTY"
                                ' gives table "ORDERS" and field "QTY"; without a dot no table is
                                ' taken from it.
                                If strFieldName.Contains(".") Then

                                    strTable = strFieldName.Substring(0, strFieldName.IndexOf("."))
                                    strFieldName = strFieldName.Substring(strFieldName.IndexOf(".") + 1)
                                End If

                                ' Both parts are wrapped in brackets only where missing, so
                                ' "ORDERS" and "[ORDERS]" both become "[ORDERS]".
                                If strTable.Length > 0 Then
                                    If Not strTable.StartsWith("[") Then
                                        strTable = "[" & strTable
                                    End If
                                    If Not strTable.EndsWith("]") Then
                                        strTable = strTable & "]"
                                    End If
                                End If

                                If strFieldName.Length > 0 Then
                                    If Not strFieldName.StartsWith("[") Then
                                        strFieldName = "[" & strFieldName
                                    End If

                                    If Not strFieldName.EndsWith("]") Then
                                        strFieldName = strFieldName & "]"
                                    End If
                                End If

                                ' The list match is exact, so the table is upper-cased before the
                                ' lookup; a table not in the list leaves the selection unchanged.
                                ' A successful selection fires cboTables_SelectedIndexChanged and
                                ' so starts the column load.
                                If cboTables.Items.Contains(strTable.ToUpper) Then
                                    cboTables.SelectedIndex = cboTables.Items.IndexOf(strTable.ToUpper)
                                End If

                                txtRangeField.Text = strFieldName.ToUpper
                            End If
                            txtRangeLabel.Text = rsData("RANGE_LABEL").ToString
                            txtLookupSQL.Text = rsData("LOOKUP_SQL").ToString
                            ' RANGE_TYPE is stored as the combo's index, so it is applied directly
                            ' as SelectedIndex.
                            If Not IsDBNull(rsData("RANGE_TYPE")) Then cboRangeType.SelectedIndex = CInt(rsData("RANGE_TYPE").ToString)
                            txtLeftParameter.Text = rsData("LEFT_PARAMETER").ToString
                            txtRightParameter.Text = rsData("RIGHT_PARAMETER").ToString
                            lblUID.Text = rsData("UID").ToString
                        Loop

                    End Using
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Return
                End Try
            End Using
        End If
        ' When no table was matched, the first one is chosen, which also starts the column load
        ' for it.
        If cboTables.SelectedIndex < 0 And cboTables.Items.Count > 0 Then
            cboTables.SelectedIndex = 0
        End If
        ' The assignments above fired the TextChanged handlers that enable cmdOK, so it is
        ' disabled again until the user actually edits something.
        cmdOK.Enabled = False
    End Sub

    ''' <summary>
    ''' Resets every input to an empty field-mode range; setting the range type to -1 also hides
    ''' gbSQL through its SelectedIndexChanged handler.
    ''' </summary>
    Private Sub ClearFields(Optional blnClearTables As Boolean = True)
        optField.Checked = True
        txtRangeField.Text = ""
        txtFormula.Text = ""
        txtRangeLabel.Text = ""
        txtLookupSQL.Text = ""
        cboRangeType.SelectedIndex = -1
        txtLeftVariable.Text = ""
        txtRightVariable.Text = ""
        txtLeftParameter.Text = ""
        txtRightParameter.Text = ""
        ' Passing False keeps the table list so a copied range can still be matched against it.
        If blnClearTables Then cboTables.Items.Clear()
        lblUID.Text = ""
    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click
        Dim strSQL As String = ""
        ' Checks run in a fixed order and stop at the first failure, leaving the dialog open with
        ' nothing saved.
        If txtLeftParameter.Text = "" Or txtRightParameter.Text = "" Then
            MsgBox("Parameter names are required")
            Return
        End If

        If txtRangeField.Text = "" And optField.Checked = True Then
            MsgBox("Please specify the field in your query this range refers to.")
            Return
        End If

        If txtRangeLabel.Text = "" Then
            MsgBox("Please specify a label to use.")
            Return
        End If
        If optFormula.Checked = True And txtFormula.Text = "" Then
            MsgBox("Please specify the formula to use")
            Return
        End If

        ' A table is required in every mode, not only field mode.
        If cboTables.SelectedIndex < 0 Then
            MsgBox("Your field must refer to a table in your source query. Please select a table name. If no table names are available, please properly fill in the source query on the administration screen.", MsgBoxStyle.OkOnly, "Ambiguous Field Reference")
            Return
        End If

        If optField.Checked Then
            ' The list entries carry brackets, so a bare name gets them before it is matched
            ' against "[NAME]". Typing is forced to upper case.
            If Not txtRangeField.Text.EndsWith("]") Then
                txtRangeField.Text = txtRangeField.Text & "]"
            End If


            If Not txtRangeField.Text.StartsWith("[") Then
                txtRangeField.Text = "[" & txtRangeField.Text
            End If
            ' The typed field must appear exactly in acsFields, the column list of the currently
            ' selected table, so a field valid for another table is rejected.
            If Not acsFields.Contains(txtRangeField.Text) Then
                MsgBox("The field name you selected does not exist in the table you selected.")
                Return
            End If

        End If

        ' A UID in lblUID means the row already exists and is updated; otherwise a new row is
        ' inserted for the current report.
        If lblUID.Text <> "" Then
            strSQL = "UPDATE [CUSTOM_REPORT_RANGES] SET [RANGE_LABEL]=@RANGE_LABEL,[RANGE_TYPE]=@RANGE_TYPE,[LOOKUP_SQL]=@LOOKUP_SQL,[RANGE_FIELD]=@RANGE_FIELD,[RANGE_FORMULA]=@RANGE_FORMULA,[LEFT_PARAMETER]=@LEFT_PARAMETER,[RIGHT_PARAMETER]=@RIGHT_PARAMETER,[LEFT_VARIABLE]=@LEFT_VARIABLE,[RIGHT_VARIABLE]=@RIGHT_VARIABLE"
            strSQL = strSQL & " WHERE UID=@UID"
        Else
            strSQL = "INSERT INTO [CUSTOM_REPORT_RANGES] ([REPORTID],[RANGE_LABEL],[RANGE_TYPE],[LOOKUP_SQL],[RANGE_FIELD],[RANGE_FORMULA],[LEFT_PARAMETER],[RIGHT_PARAMETER],[LEFT_VARIABLE],[RIGHT_VARIABLE], [RANGE_ORDER])"
            strSQL = strSQL & " VALUES (@REPORTID,@RANGE_LABEL,@RANGE_TYPE,@LOOKUP_SQL,@RANGE_FIELD,@RANGE_FORMULA,@LEFT_PARAMETER,@RIGHT_PARAMETER,@LEFT_VARIABLE,@RIGHT_VARIABLE, @RANGE_ORDER)"
        End If

        Using cmdSave As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnSQL)
            cmdSave.Parameters.AddWithValue("@RANGE_LABEL", txtRangeLabel.Text)
            cmdSave.Parameters.AddWithValue("@RANGE_TYPE", cboRangeType.SelectedIndex)
            cmdSave.Parameters.AddWithValue("@LOOKUP_SQL", txtLookupSQL.Text)
            ' In formula mode RANGE_FIELD is saved empty, which is what lets Load recognise the
            ' formula again.
            If txtFormula.Text <> "" And optFormula.Checked Then
                cmdSave.Parameters.AddWithValue("@RANGE_FIELD", "")
                cmdSave.Parameters.AddWithValue("@RANGE_FORMULA", txtFormula.Text)
            Else
                If cboTables.SelectedIndex > -1 Then
                    ' The field is saved as table and column joined by a dot, such as
                    ' "[ORDERS].[QTY]", the form Load and cmdCopy split apart again.
                    cmdSave.Parameters.AddWithValue("@RANGE_FIELD", cboTables.Text & "." & txtRangeField.Text)
                Else
                    cmdSave.Parameters.AddWithValue("@RANGE_FIELD", txtRangeField.Text)
                End If
                cmdSave.Parameters.AddWithValue("@RANGE_FORMULA", "")
            End If
            cmdSave.Parameters.AddWithValue("@LEFT_PARAMETER", txtLeftParameter.Text)
            cmdSave.Parameters.AddWithValue("@RIGHT_PARAMETER", txtRightParameter.Text)
            ' Variables are kept, trimmed, only in variables mode; other modes blank them so Load
            ' does not pick variables mode.
            If optVariables.Checked Then
                cmdSave.Parameters.AddWithValue("@LEFT_VARIABLE", txtLeftVariable.Text.Trim)
                cmdSave.Parameters.AddWithValue("@RIGHT_VARIABLE", txtRightVariable.Text.Trim)
            Else
                cmdSave.Parameters.AddWithValue("@LEFT_VARIABLE", "")
                cmdSave.Parameters.AddWithValue("@RIGHT_VARIABLE", "")
            End If

            ' Only the parameters named by the chosen statement are added: UID for the update,
            ' REPORTID and RANGE_ORDER for the insert.
            If lblUID.Text <> "" Then
                cmdSave.Parameters.AddWithValue("@UID", lblUID.Text)
            Else
                cmdSave.Parameters.AddWithValue("@REPORTID", frmReportsProAdmin.txtReportID.Text)
            End If

            If lblUID.Text = "" Then
                ' A new range is ordered from the admin grid's row count, so a grid with 4 rows
                ' gives RANGE_ORDER 3.
                cmdSave.Parameters.AddWithValue("@RANGE_ORDER", frmReportsProAdmin.flxRanges.RowCount - 1)
            End If

            ' On a database error the message is shown and the dialog stays open without a
            ' DialogResult.
            Try
                cmdSave.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End Using
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub txtRangeLabel_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRangeLabel.TextChanged
        cmdOK.Enabled = True
    End Sub

    Private Sub cboRangeType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboRangeType.SelectedIndexChanged
        ' Index 1 is the only range type that shows the lookup SQL group.
        If cboRangeType.SelectedIndex = 1 Then
            gbSQL.Visible = True
        Else
            gbSQL.Visible = False
        End If
        cmdOK.Enabled = True
    End Sub

    Private Sub txtLookupSQL_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtLookupSQL.TextChanged
        cmdOK.Enabled = True
    End Sub

    Private Sub txtRangeField_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRangeField.TextChanged
        cmdOK.Enabled = True
    End Sub

    Private Sub txtLeftParameter_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtLeftParameter.TextChanged
        cmdOK.Enabled = True
    End Sub

    Private Sub txtRightParameter_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRightParameter.TextChanged
        cmdOK.Enabled = True
    End Sub

    Private Sub txtFormula_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtFormula.TextChanged
        cmdOK.Enabled = True
    End Sub

    Private Sub txtLeftVariable_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtLeftVariable.TextChanged
        cmdOK.Enabled = True
    End Sub

    Private Sub txtRightVariable_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRightVariable.TextChanged
        cmdOK.Enabled = True
    End Sub
    Private Sub cboTables_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboTables.SelectedIndexChanged
        ' The column load is deferred to the timer's next tick rather than run inside the
        ' selection event; the tick switches the timer off again.
        tmrLoadAutocomplete.Enabled = True
        cmdOK.Enabled = True
    End Sub

    Private Sub tmrLoadAutocomplete_Tick(sender As System.Object, e As System.EventArgs) Handles tmrLoadAutocomplete.Tick
        Dim strCurrentDB As String
        ' Brackets are stripped because information_schema stores bare names, so "[ORDERS]" is
        ' queried as "ORDERS".
        Dim strTable As String = cboTables.Text.Replace("[", "")

        strTable = strTable.Replace("]", "")

        ' The timer is disabled first so each arming produces a single load.
        tmrLoadAutocomplete.Enabled = False
        ' A fresh collection is created every tick, so columns of a previously selected table
        ' never linger.
        acsFields = New AutoCompleteStringCollection


        If cboTables.SelectedIndex > -1 Then
            ' Column names are read from the database named by the admin form's practice box, then
            ' the connection is switched back to the database it was on.
            strCurrentDB = cnSQL.Database
            cnSQL.ChangeDatabase(frmReportsProAdmin.cboPractice.Text)

            Using cmdSelect As New SqlClient.SqlCommand("SELECT COLUMN_NAME FROM information_schema.columns WHERE table_name = @TableName ORDER  BY COLUMN_NAME", cnSQL)
                cmdSelect.Parameters.AddWithValue("@TableName", strTable)
                Try
                    Using rsData As SqlClient.SqlDataReader = cmdSelect.ExecuteReader
                        Do While rsData.Read
                            ' Names are upper-cased and bracketed to match the format
                            ' txtRangeField holds after normalisation.
                            acsFields.Add("[" & rsData.Item(0).ToString.ToUpper & "]")
                        Loop
                    End Using
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End Using
            cnSQL.ChangeDatabase(strCurrentDB)
        End If
        ' Assigned even when no table is selected or the query failed, in which case autocomplete
        ' offers an empty or partial list.
        txtRangeField.AutoCompleteCustomSource = acsFields
    End Sub
    ''' <summary>
    ''' Copies another range's settings into this dialog through frmLookup without touching lblUID,
    ''' so saving still follows whatever mode the dialog was opened in.
    ''' </summary>
    Private Sub cmdCopy_Click(sender As System.Object, e As System.EventArgs) Handles cmdCopy.Click
        Dim strValues() As String
        Dim strFieldName As String = ""
        Dim strTable As String = ""

        gloLookupFile = "CUSTOM_REPORT_RANGES"
        frmLookup.ShowDialog()
        If gloLookupResult <> "" Then
            ClearFields(False)
            ' The lookup result is one string whose values are separated by character code 30, in
            ' the order label, field, lookup SQL, left parameter, right parameter, range type,
            ' left variable, right variable.
            strValues = gloLookupResult.Split(Convert.ToChar(30))
            txtRangeLabel.Text = strValues(0)
            ' Each position is applied only if the split produced it, so a shorter result fills
            ' only the leading values.
            If UBound(strValues) > 0 Then
                strFieldName = strValues(1).ToUpper

                If strFieldName.Contains(".") Then
                    strTable = strFieldName.Substring(0, strFieldName.IndexOf("."))
                    strFieldName = strFieldName.Substring(strFieldName.IndexOf(".") + 1)
                End If

                If strTable.Length > 0 Then
                    If Not strTable.StartsWith("[") Then
                        strTable = "[" & strTable
                    End If
                    If Not strTable.EndsWith("]") Then
                        strTable = strTable & "]"
                    End If
                End If

                If strFieldName.Length > 0 Then
                    If Not strFieldName.StartsWith("[") Then
                        strFieldName = "[" & strFieldName
                    End If

                    If Not strFieldName.EndsWith("]") Then
                        strFieldName = strFieldName & "]"
                    End If
                End If


                If cboTables.Items.Contains(strTable.ToUpper) Then
                    cboTables.SelectedIndex = cboTables.Items.IndexOf(strTable.ToUpper)
                End If

                txtRangeField.Text = strFieldName.ToUpper
            End If
            If UBound(strValues) > 1 Then txtLookupSQL.Text = strValues(2)
            If UBound(strValues) > 2 Then txtLeftParameter.Text = strValues(3)
            If UBound(strValues) > 3 Then txtRightParameter.Text = strValues(4)
            If UBound(strValues) > 4 Then
                ' The range type is applied only when the value is numeric.
                If IsNumeric(strValues(5)) Then
                    cboRangeType.SelectedIndex = CInt(strValues(5))
                End If
            End If
            If UBound(strValues) > 5 Then
                txtLeftVariable.Text = strValues(6)
            End If
            If UBound(strValues) > 6 Then
                txtRightVariable.Text = strValues(7)
            End If
            ' The mode is chosen by the same priority as Load, checked in the reverse order: any
            ' variable selects variables mode, else a formula selects formula mode, else field
            ' mode.
            If txtLeftVariable.Text <> "" Or txtRightVariable.Text <> "" Then
                optVariables.Checked = True
            Else
                If txtFormula.Text <> "" Then
                    optFormula.Checked = True
                Else
                    optField.Checked = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by all three mode buttons, it enables only the inputs belonging to the checked mode.
    ''' </summary>
    Private Sub optField_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optField.CheckedChanged, optFormula.CheckedChanged, optVariables.CheckedChanged
        cboTables.Enabled = optField.Checked
        txtRangeField.Enabled = optField.Checked
        txtFormula.Enabled = optFormula.Checked
        txtLeftVariable.Enabled = optVariables.Checked
        txtRightVariable.Enabled = optVariables.Checked
        cmdOK.Enabled = True
    End Sub
End Class

' Runs the report chosen in cboReport. It reads the report's SQL, its optional report-file bytes
' and its DONTCLEAN flag from CUSTOM_REPORTS, then drops and recreates the helper views listed in
' CUSTOM_REPORT_VIEWS in each target practice database. Range controls on tabRanges become either
' "|"-separated WHERE fragments, which InsertWhereClause2 splices into the SQL, or
' Chr(30)-delimited substitutions applied by ReplaceVariables. Multi-practice reports run the SQL
' once per checked practice and gather all rows into one DataTable. Single-practice reports run in
' the selected practice database or export straight from it. The shared connection cnSQL is moved
' with ChangeDatabase and is set back to the database it started on at the end of each branch.
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class frmReportsPro
    Inherits System.Windows.Forms.Form

#Region "Variables"
    ''' <summary>
    ''' When True, RunReport shows a message box at each stage and shows the final SQL through
    ''' frmDebugMode, abandoning the run unless that dialog returns Yes.
    ''' </summary>
    Dim blnDebugMode As Boolean
#End Region
#Region "Routines"
    ''' <summary>
    ''' "Print" sets gloRptOutputMethod to 2, "Excel" and "CSV" export to sExportFileName, and any
    ''' other value is handled like Preview with gloRptOutputMethod 0. sExportFileName is only read
    ''' for the two export outputs.
    ''' </summary>
    Private Sub RunReport(ByVal sOutput As String, Optional ByVal sExportFileName As String = "")
        'sOutput MUST be 'Print','Preview','Excel' or 'CSV'
        Dim strSourceSQL As String = ""
        Dim sSQLStatement As String = ""
        Dim strFileName As String = ""
        Dim sWhereClause As String = ""
        Dim strRangeEnd As String = ""
        Dim strRangeStart As String = ""
        ' Receives the result rows. In multi-practice mode its columns come from the first
        ' practice's schema, and rows from later practices are appended to it by column position.
        Dim dtOriginalTable As DataTable = New DataTable("Table")
        Dim rsSchema As DataTable
        ' Remembers the database the connection starts on, so every switch into a practice
        ' database can be undone before leaving.
        Dim sReportsProDBName As String = cnSQL.Database
        Dim column As DataColumn
        Dim row As DataRow
        Dim r As Integer
        Dim p As Integer
        Dim tblViews As DataTable = New DataTable("Views")
        ' Each entry is start & Chr(30) & end & Chr(30) & the label's Tag. ReplaceVariables needs
        ' that Tag to hold at least two Chr(30)-separated parameter names.
        Dim listVariables As List(Of String) = New List(Of String)
        ' CleanSQL is applied unless the report row has DONTCLEAN = 1.
        Dim blnClean As Boolean = True
        ' Starts as a one-byte placeholder so the Length test before printing works when the
        ' report has no file data. Anything shorter than 5 bytes counts as no report file.
        Dim arrReport As Byte() = New Byte(0) {}

        Using cmd2 As SqlCommand = New SqlCommand("SELECT * FROM CUSTOM_REPORTS WHERE REPORTID=@REPORTID", cnSQL)
            ' The report row is chosen by the combo's SelectedIndex, so the rows of tblReports
            ' must be in the same order as the items of cboReport.
            cmd2.Parameters.AddWithValue("@REPORTID", tblReports.Rows(cboReport.SelectedIndex).Item("REPORTID").ToString)
            Try
                Using dr2 As SqlDataReader = cmd2.ExecuteReader()
                    ' If several rows match, the last one read wins. If none match, strSourceSQL
                    ' stays empty and the method returns at the length check below.
                    While dr2.Read
                        If Not IsDBNull(dr2.Item("Report_File_Data")) Then arrReport = dr2.Item("Report_File_Data")
                        strSourceSQL = dr2.Item("Report_SQL").ToString
                        strFileName = dr2.Item("Report_File_Name").ToString
                        If Not IsDBNull(dr2.Item("DONTCLEAN")) Then
                            ' DONTCLEAN is compared with 1 through late binding, so any stored
                            ' value equal to 1 disables cleaning.
                            If dr2.Item("DONTCLEAN") = 1 Then blnClean = False
                        End If
                    End While
                End Using
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End Using

        ' A report with no SQL ends the run silently, with no message.
        If strSourceSQL.Length < 1 Then Exit Sub

        If blnDebugMode Then MsgBox("Report Name=" & strFileName)

        'Now, search for any views that must exist temporarily while the report runs.
        Using cmd3 As SqlCommand = New SqlCommand("SELECT * FROM CUSTOM_REPORT_VIEWS WHERE REPORTID=@REPORTID ORDER BY VIEW_ORDER", cnSQL)
            cmd3.Parameters.AddWithValue("@REPORTID", tblReports.Rows(cboReport.SelectedIndex).Item("REPORTID").ToString)
            Try
                Using dr3 As SqlDataReader = cmd3.ExecuteReader()
                    ' Views are dropped and created in VIEW_ORDER order. A report with no view
                    ' rows leaves tblViews empty and skips the whole view step.
                    If dr3.HasRows Then tblViews.Load(dr3)
                End Using
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End Using

        If tblViews.Rows.Count > 0 Then
            If blnDebugMode Then MsgBox("tblViews has rows")
            For r = 0 To tblViews.Rows.Count - 1
                ' The existing view is dropped first so that VIEW_INSTRUCTIONS can create it anew
                ' in every run.
                sSQLStatement = "IF EXISTS(select * FROM sys.views where name = '" & tblViews.Rows(r).Item("VIEW_NAME").ToString & "') DROP VIEW [" & tblViews.Rows(r).Item("VIEW_NAME").ToString & "]"
                ' For a multi-practice report each checked practice database gets its own copy of
                ' the view. CheckedIndices index into sPracticeDBNames, so that array must line up
                ' with the items of lstPractices.
                If tblReports.Rows(cboReport.SelectedIndex).Item("MULTIPRACTICE").ToString = "1" Then

                    For p = 0 To lstPractices.CheckedItems.Count - 1

                        cnSQL.ChangeDatabase(sPracticeDBNames(lstPractices.CheckedIndices(p)))
                        Using cmd4 As SqlCommand = New SqlCommand(sSQLStatement, cnSQL)
                            Try
                                ' Timeout 0 lets the drop wait without limit. The create command
                                ' below keeps the default SqlCommand timeout.
                                cmd4.CommandTimeout = 0
                                cmd4.ExecuteNonQuery()
                            Catch ex As Exception
                                MsgBox(ex.Message)
                                ' The connection is moved back to the reports database before
                                ' leaving, so the form is not left pointing at a practice
                                ' database.
                                cnSQL.ChangeDatabase(sReportsProDBName)
                                Exit Sub
                            End Try
                        End Using

                        'now, build the view:

                        Using cmd5 As SqlCommand = New SqlCommand(tblViews.Rows(r).Item("VIEW_INSTRUCTIONS").ToString, cnSQL)
                            Try
                                cmd5.ExecuteNonQuery()
                            Catch ex As Exception
                                MsgBox(ex.Message)
                                cnSQL.ChangeDatabase(sReportsProDBName)
                                Exit Sub
                            End Try
                        End Using
                    Next
                Else
                    ' In single-practice mode the view is built only in the database at
                    ' cboPractice's index in sPracticeDBNames.
                    cnSQL.ChangeDatabase(sPracticeDBNames(cboPractice.SelectedIndex))
                    Using cmd4 As SqlCommand = New SqlCommand(sSQLStatement, cnSQL)
                        Try
                            cmd4.CommandTimeout = 0
                            cmd4.ExecuteNonQuery()
                        Catch ex As Exception
                            MsgBox(ex.Message)
                            cnSQL.ChangeDatabase(sReportsProDBName)
                            Exit Sub
                        End Try
                    End Using
                    Using cmd5 As SqlCommand = New SqlCommand(tblViews.Rows(r).Item("VIEW_INSTRUCTIONS").ToString, cnSQL)
                        Try
                            cmd5.ExecuteNonQuery()
                        Catch ex As Exception
                            MsgBox(ex.Message)
                            cnSQL.ChangeDatabase(sReportsProDBName)
                            Exit Sub
                        End Try
                    End Using

                End If
            Next
            ' Puts the connection back on the reports database so the steps that follow start from
            ' a known database.
            cnSQL.ChangeDatabase(sReportsProDBName)
        End If

        ' Print and Preview need the stored report file written to disk. The exports skip this, so
        ' they work without one.
        If sOutput <> "Excel" And sOutput <> "CSV" Then
            If blnDebugMode Then MsgBox("Output is not Excel or CSV")
            ' No file name, or fewer than 5 stored bytes, means no report file was imported.
            If strFileName = "" Or arrReport.Length < 5 Then
                MsgBox("A crystal reports rpt file has not been imported for this report. Excel is available, but printing and previewing is not.", vbOKOnly, "Unable to preview report")
                Exit Sub
            End If
            'Note at this point the report .rpt file should be written out to disk. If it is already
            'present, delete it first.

            If blnDebugMode Then MsgBox("shared data folder=" & gloSharedDataFolder)
            If File.Exists(gloSharedDataFolder & strFileName) Then
                If blnDebugMode Then MsgBox("File exists: " & gloSharedDataFolder & strFileName & " deleting")
                Kill(gloSharedDataFolder & strFileName)
            End If

            ' The path is made by plain concatenation, so gloSharedDataFolder must already end
            ' with a path separator.
            Dim fs As FileStream = New FileStream(gloSharedDataFolder & strFileName, FileMode.Create)
            fs.Write(arrReport, 0, arrReport.Length)
            fs.Close()
            ' Keeps the full path of the freshly written file in a global for later use.
            gloRptFileName = gloSharedDataFolder & strFileName
            If blnDebugMode Then MsgBox(gloRptFileName)
        End If

        Dim ctl As Control
        Dim ctlLabel As Control, ctlRight As Control
        Dim l As Integer
        'Define the variable array globally
        ReDim gloRptParameters(0)
        gloRptParameters(0) = "@PracticeName" & Chr(30) & cboPractice.Text

        ' Each control on tabRanges whose name starts with "tx" and whose Tag is not empty adds a
        ' parameter, taking its name from the Tag and its value from its text.
        For Each ctl In tabRanges.Controls
            'First, check to see if the control is a textbox.
            If ctl.Name.StartsWith("tx") Then
                If ctl.Tag.ToString <> "" Then
                    'the control Is a textbox whose tag Is a formatted string for the database
                    ReDim Preserve gloRptParameters(UBound(gloRptParameters) + 1)
                    gloRptParameters(UBound(gloRptParameters)) = ctl.Tag & Chr(30) & ctl.Text

                    'Here we need to see if the textbox is for daterange or numeric range
                    If ctl.Name.StartsWith("txtDL") Or ctl.Name.StartsWith("txtTL") Or ctl.Name.StartsWith("txVDL") Or ctl.Name.StartsWith("txVTL") Then
                        'the control IS a textbox for a range. Now check to see what type. Start by finding
                        'out what kind of range we are working with.
                        ctlLabel = tabRanges.Controls("lblRange" & ctl.Name.Substring(5))
                        ' The label and the right-hand control are found from the name. For
                        ' "txtDL1", Substring(5) is "1", so the label is "lblRange1" and the end
                        ' control is "txtD" & "R" & "1" = "txtDR1". A label with an empty Tag adds
                        ' no range.
                        If ctlLabel.Tag.ToString <> "" Then
                            'Produce a start and end range. 
                            ctlRight = tabRanges.Controls(ctl.Name.Substring(0, 4) & "R" & ctl.Name.Substring(5))
                            ' txtD and txVD are date ranges, txtT are text ranges (quoted by
                            ' BuildWhereClause) and txVT are numeric ranges (put in the SQL as they
                            ' are). An invalid or blank date or number becomes "", leaving that end
                            ' open.
                            If ctl.Name.StartsWith("txtD") Or ctl.Name.StartsWith("txVD") Then
                                ' IsDate checks if it's valid and also if text is blank.
                                If IsDate(ctlRight.Text) Then strRangeEnd = ctlRight.Text Else strRangeEnd = ""
                                ' Each end is checked on its own, so a valid start with a blank
                                ' end leaves only the start bound.
                                If IsDate(ctl.Text) Then strRangeStart = ctl.Text Else strRangeStart = ""
                            ElseIf ctl.Name.StartsWith("txtT") Then
                                strRangeStart = ctl.Text.Trim
                                strRangeEnd = ctlRight.Text.Trim
                            Else
                                ' The typed text is kept as it is, only trimmed. " 18 " gives
                                ' "18", and "abc" gives "".
                                strRangeStart = NumericOrBlank(ctl.Text)
                                strRangeEnd = NumericOrBlank(ctlRight.Text)
                            End If
                            ' Names starting with "txV" feed variable substitution. The others add
                            ' a WHERE fragment.
                            If ctl.Name.Contains("V") Then
                                ' For example, "18" & Chr(30) & "65" & Chr(30) & ctlLabel.Tag. A
                                ' blank start or end replaces its parameter with an empty string.
                                listVariables.Add(strRangeStart & Chr(30) & strRangeEnd & Chr(30) & ctlLabel.Tag)
                            Else
                                ' Every fragment ends with "|", so splitting in InsertWhereClause2
                                ' leaves a trailing empty part, which its length check skips.
                                sWhereClause &= BuildWhereClause(strRangeStart, strRangeEnd, CStr(ctlLabel.Tag)) & "|"
                            End If
                        End If
                    End If
                End If
            End If
        Next

        ' In multi-practice mode the query runs once per checked practice, and every result lands
        ' in the same dtOriginalTable.
        If tblReports.Rows(cboReport.SelectedIndex).Item("MULTIPRACTICE").ToString = "1" Then
            For intPractice As Integer = 0 To lstPractices.CheckedItems.Count - 1
                ' The SQL is re-read from tblReports on each pass, so names substituted for the
                ' previous practice do not carry over.
                strSourceSQL = tblReports.Rows(cboReport.SelectedIndex).Item("Report_SQL").ToString.Replace("@PracticeDBName", sPracticeDBNames(lstPractices.CheckedIndices(intPractice)))
                strSourceSQL = strSourceSQL.Replace("@PracticeDBName", sPracticeDBNames(lstPractices.CheckedIndices(intPractice)))
                ' The practice name is taken from cboPractice at the index checked in
                ' lstPractices, so the two lists must hold the practices in the same order.
                strSourceSQL = strSourceSQL.Replace("@PracticeName", cboPractice.Items(lstPractices.CheckedIndices(intPractice)).ToString)
                If blnClean Then strSourceSQL = CleanSQL(strSourceSQL)
                ' The WHERE fragments are spliced in before the variables are replaced, the same
                ' order as the single-practice branch.
                If sWhereClause <> "" Then strSourceSQL = InsertWhereClause2(strSourceSQL, sWhereClause)
                If listVariables.Count > 0 Then
                    For l = 0 To listVariables.Count - 1
                        strSourceSQL = ReplaceVariables(strSourceSQL, listVariables(l))
                    Next
                End If

                ' The SQL is handed to frmDebugMode through gloFormLoadModifier. Any result other
                ' than Yes abandons the run and moves the connection to gloReportsProDBName.
                If blnDebugMode Then
                    gloFormLoadModifier = strSourceSQL
                    If frmDebugMode.ShowDialog <> DialogResult.Yes Then
                        cnSQL.ChangeDatabase(gloReportsProDBName)
                        Exit Sub
                    End If
                End If

                ' The connection is not switched in this branch, so the query runs in the reports
                ' database and reaches each practice only through the substituted @PracticeDBName.
                Using cmd As SqlCommand = New SqlCommand(strSourceSQL, cnSQL)
                    'no command timeout
                    cmd.CommandTimeout = 0
                    Try
                        Using dr4 As SqlDataReader = cmd.ExecuteReader()
                            ' Columns are defined only from the first practice's result. Every
                            ' later practice must return at least as many columns, with compatible
                            ' types, in the same order.
                            If intPractice = 0 Then

                                'To work with datareader, we copy the structure first.
                                rsSchema = dr4.GetSchemaTable()
                                If Not rsSchema Is Nothing Then
                                    If rsSchema.Rows.Count > 0 Then
                                        For r = 0 To rsSchema.Rows.Count - 1
                                            ' Each column takes its name and .NET type from the
                                            ' schema row. Nulls are allowed and uniqueness is off,
                                            ' so repeated or empty values across practices are
                                            ' accepted.
                                            column = New DataColumn(rsSchema.Rows(r).Item("ColumnName").ToString, CType(rsSchema.Rows(r).Item("DataType"), Type))
                                            column.AllowDBNull = True
                                            column.Unique = False
                                            column.AutoIncrement = False
                                            dtOriginalTable.Columns.Add(column)
                                        Next
                                    End If
                                End If
                            End If
                            While dr4.Read
                                row = dtOriginalTable.NewRow
                                For r = 0 To dtOriginalTable.Columns.Count - 1
                                    ' Values are copied by position, not by name.
                                    row.Item(r) = dr4.Item(r)
                                Next
                                dtOriginalTable.Rows.Add(row)
                            End While
                        End Using
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        ' No database switch is needed here because this branch stays on the
                        ' reports database.
                        Exit Sub
                    End Try
                End Using

            Next
            cnSQL.ChangeDatabase(sReportsProDBName)
            ' An empty result across all checked practices ends the run with a message.
            If dtOriginalTable.Rows.Count = 0 Then
                MsgBox("There is nothing to print")
                Exit Sub
            Else
                ' A new DataSet is built on each run and holds this single table for the viewer or
                ' the Excel writer.
                dsReport = New DataSet
                dsReport.Tables.Add(dtOriginalTable)
                If sOutput = "Print" Then
                    gloRptOutputMethod = 2
                    frmRptViewer.Show()
                ElseIf sOutput = "Excel" Then
                    ' Excel export takes the whole DataSet. CSV export takes the table and uses a
                    ' comma delimiter.
                    WriteXLSFile(sExportFileName, dsReport)
                ElseIf sOutput = "CSV" Then
                    WriteCSVFile(dtOriginalTable, sExportFileName, ",")
                Else
                    gloRptOutputMethod = 0
                    frmRptViewer.Show()
                End If
            End If
        Else
            ' Both placeholders are replaced for the selected practice only, and this happens
            ' before CleanSQL runs.
            strSourceSQL = strSourceSQL.Replace("@PracticeDBName", sPracticeDBNames(cboPractice.SelectedIndex))
            strSourceSQL = strSourceSQL.Replace("@PracticeName", cboPractice.Items(cboPractice.SelectedIndex).ToString)
            If blnClean Then strSourceSQL = CleanSQL(strSourceSQL)

            ' Switches to the practice database so unqualified table names, the exports and the
            ' query below all resolve there.
            cnSQL.ChangeDatabase(sPracticeDBNames(cboPractice.SelectedIndex))

            If sWhereClause <> "" Then strSourceSQL = InsertWhereClause2(strSourceSQL, sWhereClause)
            If listVariables.Count > 0 Then
                For l = 0 To listVariables.Count - 1
                    strSourceSQL = ReplaceVariables(strSourceSQL, listVariables(l))
                Next
            End If

            If blnDebugMode Then
                gloFormLoadModifier = strSourceSQL
                If frmDebugMode.ShowDialog <> DialogResult.Yes Then
                    cnSQL.ChangeDatabase(gloReportsProDBName)
                    Exit Sub
                End If
            End If

            If sOutput = "Excel" Then
                ' Both exports receive the SQL text and read from the database themselves, so
                ' dtOriginalTable is never filled on these paths.
                WriteXLSFileDirectFromDatabase(sExportFileName, strSourceSQL)
            ElseIf sOutput = "CSV" Then
                WriteCSVFileDirectFromDatabase(sExportFileName, strSourceSQL, ",")
            Else
                Using cmd As SqlCommand = New SqlCommand(strSourceSQL, cnSQL)
                    'no command timeout
                    cmd.CommandTimeout = 0
                    Try
                        Using dr5 As SqlDataReader = cmd.ExecuteReader()
                            ' The table is loaded only when rows come back. An empty result leaves
                            ' it with no rows, which triggers the message below.
                            If dr5.HasRows Then dtOriginalTable.Load(dr5)
                        End Using
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        cnSQL.ChangeDatabase(sReportsProDBName)
                        Exit Sub
                    End Try
                End Using

                If dtOriginalTable.Rows.Count = 0 Then
                    MsgBox("There is nothing to print")
                    cnSQL.ChangeDatabase(sReportsProDBName)
                    Exit Sub
                Else
                    dsReport = New DataSet
                    dsReport.Tables.Add(dtOriginalTable)
                    If sOutput = "Print" Then
                        gloRptOutputMethod = 2
                        frmRptViewer.Show()
                    Else
                        gloRptOutputMethod = 0
                        frmRptViewer.Show()
                    End If
                End If
            End If
            ' Returns the connection to the reports database after a normal run.
            cnSQL.ChangeDatabase(sReportsProDBName)
        End If
    End Sub
    ''' <summary>
    ''' Returns the trimmed text unchanged if it parses as a Double in the current culture with
    ''' NumberStyles.Float, and "" otherwise. "1e3" passes as "1e3", while "1,000" and "" both give
    ''' "" because Float does not allow group separators.
    ''' </summary>
    Private Function NumericOrBlank(ByVal sInput As String) As String
        Dim dValue As Double
        sInput = sInput.Trim()
        If Double.TryParse(sInput, Globalization.NumberStyles.Float, Globalization.CultureInfo.CurrentCulture, dValue) Then Return sInput
        Return ""
    End Function
    ''' <summary>
    ''' Flattens the SQL to one line with padded parentheses and single spaces, removes the practice
    ''' placeholders, and uppercases the whole text, quoted literals included. "SELECT(a)" &amp;
    ''' vbCrLf &amp; "FROM t" becomes "SELECT ( A ) FROM T". The padding and single spacing matter
    ''' because InsertWhereClause2 searches for text such as " FROM " and "WHERE ".
    ''' </summary>
    Private Function CleanSQL(ByVal sInput As String) As String
        sInput = sInput.Replace(vbCrLf, " ")
        sInput = sInput.Replace(vbTab, " ")
        sInput = sInput.Replace(Chr(13), " ")
        sInput = sInput.Replace(Chr(10), " ")
        sInput = sInput.Replace(")", " ) ")
        sInput = sInput.Replace("(", " ( ")
        sInput = sInput.Replace("'@PracticeName'", " ")
        sInput = sInput.Replace("@PracticeName", " ")
        'Note: If there are any views created, remove reference to PracticeDBName, because you cannot do cross-database queries on SQL Views or Stored Produres
        sInput = sInput.Replace("[@PracticeDBName].dbo.", " ")
        sInput = sInput.Replace("@PracticeDBName.dbo.", " ")
        ' Each Replace only halves a run of spaces, so it repeats until no double space is left.
        While sInput.IndexOf("  ") > -1
            sInput = sInput.Replace("  ", " ")
        End While
        Return sInput.ToUpper
    End Function
    ''' <summary>
    ''' Uppercases the SQL and inserts the fragment before the first GROUP BY, else before the first
    ''' ORDER BY, else appends it. Semicolons are then removed.
    ''' </summary>
    Private Function InsertWhereClause(ByVal sMainSQL As String, ByVal strWhereSQL As String) As String
        Dim intOriginal As Integer
        Dim intWhere As Integer = 0
        InsertWhereClause = ""

        sMainSQL = sMainSQL.ToUpper
        If sMainSQL.Contains("WHERE ") Then
            intWhere = sMainSQL.IndexOf("WHERE ")
        Else
            ' With no WHERE yet, the first five characters of the fragment are swapped for " WHERE
            ' ", so " AND X=1" becomes " WHERE X=1".
            strWhereSQL = " WHERE " & strWhereSQL.Substring(5)
        End If


        ' The clause is searched for only from the first WHERE onward, but the insert point is
        ' found by searching the whole string.
        If sMainSQL.Substring(intWhere).Contains("GROUP BY ") Then
            intOriginal = sMainSQL.IndexOf("GROUP BY ")
            InsertWhereClause = sMainSQL.Substring(0, intOriginal) & strWhereSQL & sMainSQL.Substring(intOriginal)
        ElseIf sMainSQL.Substring(intWhere).Contains("ORDER BY ") Then
            intOriginal = sMainSQL.IndexOf("ORDER BY ")
            InsertWhereClause = sMainSQL.Substring(0, intOriginal) & strWhereSQL & sMainSQL.Substring(intOriginal)
        Else
            InsertWhereClause = sMainSQL & " " & strWhereSQL
        End If

        If InsertWhereClause.Contains(";") Then
            InsertWhereClause = InsertWhereClause.Replace(";", "")
        End If
    End Function
    Private Function ReplaceVariables(ByVal sSourceSQL As String, ByVal sVariable As String) As String
        'These are the variables we need to look for:
        ' SET @DateRangeStart
        ' SET @DateRangeEnd
        ' SET @DateRangePatServStart
        ' SET @DateRangePatServStart
        ' SET @DateRangeAPIStart
        ' SET @DateRangeAPIEnd
        ' SET @DateRangeSecModStart
        ' SET @DateRangeSecModEnd
        ' Number range variables will look like this:
        ' SET @NumberRangeAgeStart
        ' SET @NumberRangeAgeEnd
        ' SET @NumberRangeCutoffStart
        ' SET @NumberRangeCutoffEnd
        ' Numeric day range variables will have a form that is the same as the date range variables, but the dates entered will
        ' be numeric ranges instead.  Therefore, this routine will deal with ranges of any kind after extracting them from the string.
        'The goal is to find the appropriate variables in the source string and replace the @variable name with the actual value.
        Dim strStartValue As String, strEndValue As String, strStartParameter As String, strEndParameter As String
        ReplaceVariables = ""
        Dim strFields() As String = sVariable.Split(Chr(30))
        strStartValue = "" : strEndValue = "" : strStartParameter = "" : strEndParameter = ""

        ' With fewer than four fields, the SQL is returned unchanged.
        If UBound(strFields) < 3 Then Return sSourceSQL 'something is not right

        strStartValue = strFields(0).Trim
        strEndValue = strFields(1).Trim
        strStartParameter = strFields(2).Trim.ToUpper
        strEndParameter = strFields(3).Trim.ToUpper

        sSourceSQL = sSourceSQL.Replace(strStartParameter, strStartValue)
        sSourceSQL = sSourceSQL.Replace(strEndParameter, strEndValue)

        Return sSourceSQL
    End Function
    ''' <summary>
    ''' Splits the SQL into a beginning, a middle running from the last WHERE, and an end starting
    ''' at the last GROUP BY (else HAVING, else ORDER BY). Each "|"-separated fragment is then
    ''' placed into the middle, either inside a matching subquery or at the end of the outer
    ''' condition. The three pieces are joined back in order.
    ''' </summary>
    Private Function InsertWhereClause2(ByVal sMainSQL As String, ByVal sWhereParts As String) As String
        Dim x As Integer, z As Integer
        Dim strBeginning As String = "", strMiddle As String = "", strEnd As String = "", sClause As String = ""
        Dim asParts As String() = sWhereParts.Split("|"c)
        Dim sTable As String = "", EndSQL As Integer = -1

        ' Semicolons are removed and the text is uppercased, so every keyword search below matches
        ' uppercase only.
        sMainSQL = sMainSQL.ToUpper.Replace(";", "")
        If sMainSQL.Contains("GROUP BY ") Then
            strEnd = sMainSQL.Substring(sMainSQL.LastIndexOf("GROUP BY "))
            strBeginning = sMainSQL.Substring(0, sMainSQL.LastIndexOf("GROUP BY "))
        ElseIf sMainSQL.Contains("HAVING ") Then
            strEnd = sMainSQL.Substring(sMainSQL.LastIndexOf("HAVING "))
            strBeginning = sMainSQL.Substring(0, sMainSQL.LastIndexOf("HAVING "))
        ElseIf sMainSQL.Contains("ORDER BY ") Then
            strEnd = sMainSQL.Substring(sMainSQL.LastIndexOf("ORDER BY "))
            strBeginning = sMainSQL.Substring(0, sMainSQL.LastIndexOf("ORDER BY "))
        Else
            'No group or order, all that remains is the section between the end of the from/join section and the end of the script.
            strBeginning = sMainSQL
            strEnd = ""
        End If
        ' With no WHERE, strMiddle stays empty and the first fragment creates the clause.
        If strBeginning.Contains("WHERE ") Then
            strMiddle = strBeginning.Substring(strBeginning.LastIndexOf("WHERE "))
            strBeginning = strBeginning.Substring(0, strBeginning.LastIndexOf("WHERE "))
        End If

        For z = 0 To UBound(asParts)
            If asParts(z).Trim.Length > 0 Then
                ' Only a fragment that names a column as [table].[column], while the WHERE part
                ' contains a FROM, is matched against the subqueries there.
                If asParts(z).Contains("].[") And strMiddle.Contains(" FROM ") Then
                    'Need to find out which portion of the statement it is part of:
                    sTable = asParts(z).Substring(0, asParts(z).IndexOf("].["))
                    ' For " AND [PATIENTS].[DOB] > 1", the text before "].[" is " AND [PATIENTS".
                    ' Adding "]" and cutting from the last "[" gives "[PATIENTS]".
                    sTable &= "]"
                    sTable = sTable.Substring(sTable.LastIndexOf("["))
                    sTable = sTable.ToUpper
                    'Work to find the table's definition.

                    x = strMiddle.IndexOf(" FROM ")
                    ' Walks each " FROM " in strMiddle in turn until GetTableName's result equals
                    ' sTable, or until no FROM is left.
                    While x > -1
                        'Get all of the parts of the join:
                        sClause = strMiddle.Substring(x)
                        'come up with a table name of the right-most table name.
                        If GetTableName(sClause.Substring(5)) = sTable Then
                            'Got the needed table.
                            'Search to the end of the 'FROM' clause. 
                            EndSQL = GetEndOfStatement(sClause)
                            ' EndSQL is the position of the parenthesis that closes the subquery,
                            ' so the fragment goes just inside it. Without a WHERE of its own, the
                            ' fragment's first five characters are swapped for " WHERE ".
                            If sClause.Substring(0, EndSQL).Contains(" WHERE ") Then
                                strMiddle = strMiddle.Insert(x + EndSQL, " " & asParts(z))
                            Else
                                strMiddle = strMiddle.Insert(x + EndSQL, " WHERE " & asParts(z).Substring(5))
                            End If
                            ' Clearing the part marks it as placed, so the fallback below does not
                            ' add it a second time.
                            asParts(z) = ""
                            Exit While
                        ElseIf strMiddle.Substring(x + 5).Contains(" FROM ") Then
                            'Found another 'FROM'. Search for it and start over. Do this inside it's own loop
                            x = x + strMiddle.Substring(x + 5).IndexOf(" FROM ") + 5
                        Else
                            'Did not find the RIGHT table. exit the loop and put the condition at the end.
                            Exit While
                        End If
                    End While
                    If asParts(z) <> "" Then
                        'did not find it and it got left off.
                        If strMiddle.Contains("WHERE ") Then
                            ' An unmatched fragment is appended to the end of the outer condition,
                            ' after any subquery.
                            strMiddle = strMiddle & " " & asParts(z)
                        Else
                            strMiddle = " WHERE " & asParts(z)
                        End If
                    End If
                Else
                    asParts(z) = asParts(z).Trim
                    If strMiddle.Contains("WHERE ") Then
                        strMiddle &= " " & asParts(z)
                    Else
                        ' With no WHERE yet, the trimmed fragment loses its first four characters,
                        ' so "AND X=1" becomes " WHERE X=1". A fragment of three characters or
                        ' fewer is dropped.
                        If asParts(z).Length > 3 Then strMiddle = " WHERE " & asParts(z).Substring(4)
                    End If
                End If
            End If
        Next
        'Combine the strings together
        Return strBeginning & strMiddle & strEnd
    End Function
    ''' <summary>
    ''' Counts parentheses from the start and returns the index of the first ")" that has no
    ''' matching "(" inside sInput. For " FROM B WHERE (Z=1) ) OR Y", that is the second ")".
    ''' </summary>
    Private Function GetEndOfStatement(ByVal sInput As String) As Integer
        Dim intOpenParen As Integer = 0
        For i = 0 To sInput.Length - 1
            If sInput.Chars(i) = "("c Then
                intOpenParen += 1
            ElseIf sInput.Chars(i) = ")"c Then
                intOpenParen -= 1
                'Return i of the closed paranthesis that finished off the join
                If intOpenParen < 0 Then Return i
            End If
        Next
        ' With no unbalanced ")", the whole length is returned, so the insertion lands at the end
        ' of the text.
        Return sInput.Length
    End Function
#End Region
End Class

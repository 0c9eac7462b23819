' Exports the checked custom reports into one password-protected zip archive at a path the user
' picks in a save dialog. For each checked REPORTID, it reads rows from CUSTOM_REPORT_RANGES,
' CUSTOM_REPORT_VIEWS and CUSTOM_REPORTS and turns them into INSERT statements separated by
' Chr(30). These are written to an .ssq file, and any stored report file blob goes to an .rpt
' file; both sit beside the archive. All of these files are then zipped and deleted. On load, the
' form fills its checklist from CUSTOM_REPORTS. Every query runs on the shared cnSQL connection,
' which none of this code opens, so it must already be open.
Imports System.Data.SqlClient
Imports System.IO
Imports Ionic.Zip

''' <summary>
''' The form holds a checklist of report IDs. OK runs the export and then closes, while Cancel only
''' closes.
''' </summary>
Public Class frmExportReports
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns without doing anything when no report is checked or the dialog is not confirmed. If
    ''' any query for any report fails, it shows a message, deletes the files written so far in this
    ''' run and returns before an archive is saved.
    ''' </summary>
    Private Sub ExportReports()

        Dim sFile As String = ""
        Dim i As Integer
        Dim b() As Byte
        Dim X As Integer
        Dim sRptFileName As String
        Dim sExportPath As String = ""
        Dim FilePath As String
        Dim SqlStr, SSQInsert As String
        ' vX and rptOrder start at zero and are never reset between reports, so placeholder names
        ' stay distinct across the whole export. For example, two views in the first report and
        ' one in the second give @ViewSQL0, @ViewSQL1 and @ViewSQL2.
        Dim multiPractice, Output, DontClean, rptOrder, vX As Integer
        ReDim b(0)
        If lstReports.CheckedItems.Count = 0 Then
            Exit Sub
        End If
        With cdlSave
            .CheckFileExists = False
            .DefaultExt = ".rptpro"
            .Filter = "Report Pro Export|*.rptpro|All Files|*.*"
            .FilterIndex = 0
            ' A single checked report named Sales gives a default file name of Sales.rptpro.
            If lstReports.CheckedItems.Count = 1 Then
                .FileName = lstReports.CheckedItems.Item(0).ToString & ".rptpro"
            Else
                .FileName = "MultipleReports.rptpro"
            End If
            If lstReports.CheckedItems.Count = 1 Then
                .Title = "Specify a file name for these exported reports"
            Else
                .Title = "Specify a file name for this report export"
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                sExportPath = cdlSave.FileName

                ' The trailing backslash is kept, so C:\Exports\Multi.rptpro gives C:\Exports\ and
                ' each loose file is written beside the archive.
                FilePath = sExportPath.Substring(0, sExportPath.LastIndexOf("\") + 1)
                ' This list serves both as the archive's contents and as the cleanup list when a
                ' later step fails.
                Dim filesToZip As New List(Of String)
                Dim sColumns As String = ""
                ' After the loop, X equals the number of checked reports, which the closing
                ' message uses.
                For X = 0 To lstReports.CheckedItems.Count - 1
                    sRptFileName = ""
                    SqlStr = ""
                    ' Resetting b to a one-element array marks "no report file" for this report,
                    ' so a blob from the previous report is never written again.
                    ReDim b(0)
                    Dim dtResults As DataTable
                    Using SQLCmdObj1 As New SqlCommand("SELECT * FROM CUSTOM_REPORT_RANGES WHERE REPORTID=@QCODE", cnSQL)
                        SQLCmdObj1.Parameters.AddWithValue("@QCODE", lstReports.CheckedItems.Item(X).ToString)
                        Try
                            Using SQLReader As SqlDataReader = SQLCmdObj1.ExecuteReader
                                dtResults = New DataTable
                                dtResults.Load(SQLReader)
                            End Using
                        Catch ex As Exception
                            MsgBox(ex.ToString, vbExclamation, "Error on line " & Err.Erl)
                            filesToZip.ForEach(AddressOf File.Delete)
                            Exit Sub
                        End Try
                    End Using
                    ' Each range row becomes one INSERT statement whose values are written as
                    ' literals.
                    If dtResults.Rows.Count > 0 And dtResults.Columns.Count > 0 Then
                        For i = 0 To dtResults.Rows.Count - 1
                            sColumns = ""
                            SSQInsert = ""
                            For c = 0 To dtResults.Columns.Count - 1
                                ' The UID column is left out of both the column list and the value
                                ' list.
                                If dtResults.Columns(c).ColumnName.ToUpper = "UID" Then
                                    'DO NOTHING
                                Else
                                    ' Columns of any type not listed here are skipped in both
                                    ' lists, so column names and values stay aligned.
                                    Select Case dtResults.Columns(c).DataType.ToString
                                        ' NULL stays NULL. Dates and numbers are written in the
                                        ' invariant forms (dates as yyyy-MM-ddTHH:mm:ss), which read
                                        ' the same under any regional settings.
                                        Case "System.String", "System.DateTime"
                                            sColumns = sColumns & ", [" & dtResults.Columns(c).ColumnName & "]"
                                            If IsDBNull(dtResults.Rows(i).Item(c)) Then
                                                SSQInsert = SSQInsert & ", NULL"
                                            Else
                                                SSQInsert = SSQInsert & ", '" & If(TypeOf dtResults.Rows(i).Item(c) Is Date, CDate(dtResults.Rows(i).Item(c)).ToString("s"), dtResults.Rows(i).Item(c).ToString).Replace("'", "''") & "'"
                                            End If
                                        Case "System.Decimal", "System.Byte", "System.Int32", "System.Single"
                                            sColumns = sColumns & ", [" & dtResults.Columns(c).ColumnName & "]"
                                            If IsDBNull(dtResults.Rows(i).Item(c)) Then
                                                SSQInsert = SSQInsert & ", NULL"
                                            Else
                                                SSQInsert = SSQInsert & ", " & Convert.ToString(dtResults.Rows(i).Item(c), Globalization.CultureInfo.InvariantCulture)
                                            End If
                                    End Select
                                End If
                            Next
                            ' Every piece starts with ", ", and Substring(2) drops the first one.
                            ' Columns A (string O'Neil) and B (Int32 5) give INSERT INTO
                            ' [CUSTOM_REPORT_RANGES] ([A], [B]) VALUES ('O''Neil', 5); followed by
                            ' Chr(30). A row with no qualifying column produces no statement.
                            If sColumns.Length > 2 Then
                                SqlStr = SqlStr & "INSERT INTO [CUSTOM_REPORT_RANGES] (" & sColumns.Substring(2) & ") "
                                SqlStr = SqlStr & "VALUES (" & SSQInsert.Substring(2) & "); " & Chr(30)
                            End If
                        Next
                    End If
                    ' The view text is not put inline. The VALUES list holds a placeholder
                    ' @ViewSQLn, and a separate Chr(30)-ended record of the form @ViewSQLn=text
                    ' carries the raw instructions.
                    Using SQLCmdObj2 As New SqlCommand("SELECT * FROM CUSTOM_REPORT_VIEWS WHERE REPORTID=@QCODE", cnSQL)
                        SQLCmdObj2.Parameters.AddWithValue("@QCODE", lstReports.CheckedItems.Item(X).ToString)
                        Try
                            Using SQLReader As SqlDataReader = SQLCmdObj2.ExecuteReader
                                While SQLReader.Read
                                    SqlStr = SqlStr & "INSERT INTO [CUSTOM_REPORT_VIEWS] ([REPORTID],[VIEW_INSTRUCTIONS],[VIEW_NAME], [VIEW_ORDER]) "
                                    SqlStr = SqlStr & "VALUES ('" & lstReports.CheckedItems.Item(X).ToString.Replace("'", "''") & "', @ViewSQL" & vX
                                    ' A null VIEW_ORDER is exported as 0.
                                    If IsDBNull(SQLReader!VIEW_ORDER) Then
                                        SqlStr = SqlStr & ",'" & SQLReader!VIEW_NAME.ToString.Replace("'", "''") & "', 0); " & Chr(30)
                                    Else
                                        SqlStr = SqlStr & ",'" & SQLReader!VIEW_NAME.ToString.Replace("'", "''") & "', " & SQLReader!VIEW_ORDER.ToString & "); " & Chr(30)
                                    End If

                                    SqlStr = SqlStr & "@ViewSQL" & vX & "=" & SQLReader!VIEW_INSTRUCTIONS.ToString & Chr(30)
                                    vX = vX + 1
                                End While
                            End Using
                        Catch ex As Exception
                            ' Leaving here deletes any .ssq or .rpt files already written and
                            ' saves no archive.
                            MsgBox(ex.Message)
                            filesToZip.ForEach(AddressOf File.Delete)
                            Exit Sub
                        End Try
                    End Using
                    ' The report row follows the same placeholder scheme, with Report_SQL carried
                    ' in a separate @RptSQLn=text record.
                    Using SQLCmdObj As New SqlCommand("SELECT [Report_Name],[Report_SQL],[MultiPractice],[Output],[DONTCLEAN] FROM [CUSTOM_REPORTS] WHERE REPORTID=@QCODE", cnSQL)
                        SQLCmdObj.Parameters.AddWithValue("@QCODE", lstReports.CheckedItems.Item(X).ToString)
                        Try
                            Using SQLReader As SqlDataReader = SQLCmdObj.ExecuteReader
                                While SQLReader.Read
                                    ' IsNumeric is False for DBNull and for non-numeric text, so a
                                    ' missing or unusable flag is exported as 0.
                                    If IsNumeric(SQLReader!MultiPractice) Then
                                        multiPractice = SQLReader!MultiPractice
                                    Else
                                        multiPractice = 0
                                    End If

                                    If IsNumeric(SQLReader!Output) Then
                                        Output = SQLReader!Output
                                    Else
                                        Output = 0
                                    End If
                                    If IsNumeric(SQLReader!DONTCLEAN) Then
                                        DontClean = SQLReader!DONTCLEAN
                                    Else
                                        DontClean = 0
                                    End If
                                    SqlStr = SqlStr & "INSERT INTO [CUSTOM_REPORTS] ([REPORTID],[Report_Name],[Report_SQL], [MultiPractice], [Output], [DONTCLEAN]) "
                                    SqlStr = SqlStr & "VALUES ('" & lstReports.CheckedItems.Item(X).ToString.Replace("'", "''") & "','" & SQLReader!Report_Name.ToString.Replace("'", "''") & "', @RptSQL" & rptOrder
                                    SqlStr = SqlStr & ", " & multiPractice & ", " & Output & ", " & DontClean & "); " & Chr(30)
                                    SqlStr = SqlStr & "@RptSQL" & rptOrder & "=" & SQLReader!REPORT_SQL.ToString & Chr(30)
                                    rptOrder = rptOrder + 1
                                End While
                            End Using
                        Catch ex As Exception
                            MsgBox(ex.Message)
                            filesToZip.ForEach(AddressOf File.Delete)
                            Exit Sub
                        End Try
                    End Using

                    FilePath = sExportPath.Substring(0, sExportPath.LastIndexOf("\") + 1)
                    ' The .ssq file is named after the report ID and is written even when SqlStr
                    ' is empty.
                    sFile = FilePath & lstReports.CheckedItems.Item(X).ToString & ".ssq"
                    ' False replaces any file of this name, such as one left by an earlier export.
                    Dim sw As New StreamWriter(sFile, False)
                    sw.Write(SqlStr)
                    sw.Close()
                    filesToZip.Add(sFile)

                    ' Only the first matching row is read. The stored Report_File_Name is picked
                    ' up, but further down it is replaced by a name built from the report ID.
                    Using SQLCmdObj As New SqlCommand("SELECT REPORT_FILE_DATA, Report_File_Name FROM CUSTOM_REPORTS WHERE REPORTID=@REPORTID", cnSQL)
                        SQLCmdObj.Parameters.AddWithValue("@REPORTID", lstReports.CheckedItems.Item(X).ToString)
                        Try
                            Using SQLReader As SqlDataReader = SQLCmdObj.ExecuteReader
                                If SQLReader.HasRows Then
                                    SQLReader.Read()
                                    If Not IsDBNull(SQLReader(0)) Then
                                        b = CType(SQLReader(0), Byte())
                                        sRptFileName = SQLReader(1).ToString
                                    End If
                                End If
                            End Using
                        Catch ex As Exception
                            MsgBox(ex.Message)
                            filesToZip.ForEach(AddressOf File.Delete)
                            Exit Sub
                        End Try
                    End Using
                    ' Because b was reset to one element, a length above 1 means a blob was loaded
                    ' for this report. Its bytes are written unchanged to <REPORTID>.rpt.
                    If b.Length > 1 Then
                        sRptFileName = lstReports.CheckedItems.Item(X).ToString & ".rpt"
                        If System.IO.File.Exists(FilePath & sRptFileName) Then
                            Kill(FilePath & sRptFileName)
                        End If
                        sRptFileName = FilePath & sRptFileName
                        Dim fs As FileStream = New FileStream(sRptFileName, FileMode.Create)
                        fs.Write(b, 0, b.Length)
                        fs.Close()
                        filesToZip.Add(sRptFileName)
                    End If
                Next
                ' Nothing is zipped or deleted when no file was written.
                If filesToZip.Count > 0 Then
                    Using zip As ZipFile = New ZipFile()
                        ' Setting the password before AddFiles applies it to the entries added
                        ' afterwards.
                        zip.Password = "<ZIP_PASSWORD>"


                        ' The empty directory argument places every file at the root of the
                        ' archive under its bare file name.
                        zip.AddFiles(filesToZip, "")

                        zip.Save(sExportPath)
                    End Using
                    ' The loose .ssq and .rpt files are removed once the archive is saved, so only
                    ' the archive remains.
                    For i = 0 To filesToZip.Count - 1
                        Kill(filesToZip.Item(i))
                    Next
                End If
                ' Two checked reports show "2 reports have been successfully exported", while one
                ' shows the single-report message.
                If X > 1 Then
                    MsgBox(X.ToString & " reports have been successfully exported")
                Else
                    MsgBox("Your report has been successfully exported")
                End If

            End If

        End With
    End Sub
    ''' <summary>
    ''' Fills the list in REPORTID order. The ID equal to gloFormLoadModifier is pre-checked, so a
    ''' caller can open the form with one report already selected.
    ''' </summary>
    Private Sub frmExportReports_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lstReports.Items.Clear()
        Using cmd As New SqlCommand("SELECT REPORTID FROM CUSTOM_REPORTS ORDER BY REPORTID", cnSQL)
            Try
                Using rs As SqlDataReader = cmd.ExecuteReader
                    While rs.Read()
                        With lstReports
                            If gloFormLoadModifier = rs(0).ToString Then
                                .Items.Add(rs(0).ToString, True)
                            Else
                                .Items.Add(rs(0).ToString, False)
                            End If

                        End With
                    End While
                End Using

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Checks every item, and does nothing on an empty list.
    ''' </summary>
    Private Sub cmdAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAll.Click
        If lstReports.Items.Count = 0 Then Exit Sub
        For i = 0 To lstReports.Items.Count - 1
            lstReports.SetItemCheckState(i, CheckState.Checked)
        Next
    End Sub

    ''' <summary>
    ''' Unchecks every item, and does nothing on an empty list.
    ''' </summary>
    Private Sub cmdNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNone.Click
        If lstReports.Items.Count = 0 Then Exit Sub
        For i = 0 To lstReports.Items.Count - 1
            lstReports.SetItemCheckState(i, CheckState.Unchecked)
        Next
    End Sub

    ''' <summary>
    ''' The form closes after ExportReports whatever the outcome, including a cancelled dialog or an
    ''' aborted export.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ExportReports()
        Me.Close()
    End Sub
End Class

Imports System.IO
Imports Ionic.Zip
Imports Xunit

Namespace Tests
    ''' <summary>
    ''' Report administration, opened as Settings > Report Administration opens it on the chosen report.
    ''' </summary>
    Public Class AdminTests
        ''' <summary>Clicks; once the modal dialog it opens is up, runs work, which closes it.</summary>
        Private Shared Sub Dialog(click As Action, work As Action)
            ' work runs from a timer tick because click only returns once the modal dialog has
            ' closed. The tick is dispatched by the dialog's own message loop, 200 ms after the
            ' timer starts.
            Dim err As Exception = Nothing
            Dim tmr As New Timer With {.Interval = 200, .Enabled = True}
            AddHandler tmr.Tick, Sub()
                ' The timer is disposed before work runs, so the tick fires only once, even when
                ' work opens a nested dialog through Dialog and keeps pumping messages for longer
                ' than 200 ms.
                tmr.Dispose()
                Try
                    work()
                Catch ex As Exception
                    ' On failure the exception is kept and the last-opened visible modal form is
                    ' closed, so click returns instead of the test waiting on a dialog that stays
                    ' open.
                    err = ex
                    Application.OpenForms.Cast(Of Form).Last(Function(f) f.Modal AndAlso f.Visible).Close()
                End Try
            End Sub
            click()
            ' The error is rethrown only after click has returned, so the failure comes out of the
            ' test method itself, with the original error kept as InnerException.
            If err IsNot Nothing Then Throw New Exception(err.Message, err)
        End Sub

        ''' <summary>Opens administration on the main window's report iReport, runs work, then Close.</summary>
        Private Shared Function Admin(iReport As Integer, work As Action(Of frmReportsProAdmin)) As frmReportsPro
            Reports()
            Dim frm As frmReportsPro = StartMain()
            ' Selecting the report first is what makes administration open on it. In these tests
            ' index 0 is CHARGES and index 2 is BIGAETNA.
            frm.cboReport.SelectedIndex = iReport
            Dialog(Sub() Click(frm, "mnuReportAdmin_Click"), Sub()
                work(frmReportsProAdmin)
                ' Closing the window is what lets Dialog's click return. work receives the form
                ' through its default instance.
                Click(frmReportsProAdmin, "cmdClose_Click")
            End Sub)
            Pump()
            Return frm
        End Function

        Private Shared Function Cells(flx As DataGridView, iCol As Integer) As String()
            ' Returns one column's values as strings, top row first. The tests compare these
            ' arrays with Assert.Equal, so row order matters.
            Return flx.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(iCol).Value.ToString).ToArray
        End Function

        ''' <summary>Adds (Insert) or edits (Edit) a range in frmAddEditReportRanges, then OK.</summary>
        Private Shared Sub Range(adm As frmReportsProAdmin, sButton As String, work As Action(Of frmAddEditReportRanges))
            ' Insert and Edit both run cmdInsertRow_Click. Only the sender tells them apart:
            ' cmdEditRange for an edit, cmdInsertRow otherwise.
            Dialog(Sub() Invoke(adm, "cmdInsertRow_Click", If(sButton = "Edit", adm.cmdEditRange, adm.cmdInsertRow), EventArgs.Empty), Sub()
                Pump()
                work(frmAddEditReportRanges)
                Click(frmAddEditReportRanges, "cmdOK_Click")
                ' A refused OK leaves the dialog open: the test fails instead of waiting.
                Assert.Equal(DialogResult.OK, frmAddEditReportRanges.DialogResult)
            End Sub)
        End Sub

        ''' <summary>Exports the reports sIDs through the admin window's Export; the .rptpro's entries.</summary>
        Private Shared Function Export(adm As frmReportsProAdmin, ParamArray sIDs() As String) As Dictionary(Of String, String)
            ' Every call exports to the same Reports.rptpro in an rp-export folder under the temp
            ' path, and the folder is created if it is missing.
            Dim sFile As String = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath, "rp-export")).FullName, "Reports.rptpro")
            Click(adm, "cmdExportMulti_Click")
            Dim exp As frmExportReports = frmExportReports
            ' The window opens with the report being administered checked.
            Assert.Equal({adm.txtReportID.Text}, exp.lstReports.CheckedItems.Cast(Of String))
            ' Everything is unchecked first, so the archive holds exactly the reports in sIDs. An
            ' ID that is not in the list makes IndexOf return -1, and SetItemChecked then throws.
            Click(exp, "cmdNone_Click")
            For Each sID As String In sIDs
                exp.lstReports.SetItemChecked(exp.lstReports.Items.IndexOf(sID), True)
            Next
            ' This path is queued as the answer taken while cmdOK_Click runs, with forward slashes
            ' turned into backslashes.
            Answers.Enqueue(sFile.Replace("/", "\"))
            Click(exp, "cmdOK_Click")
            Using zip As ZipFile = ZipFile.Read(sFile)
                ' Each entry is decrypted in memory with the archive's password and read as UTF-8
                ' text, keyed by its file name within the archive.
                Return zip.Entries.ToDictionary(Function(z) z.FileName, Function(z)
                    Using ms As New MemoryStream
                        z.ExtractWithPassword(ms, "<ZIP_PASSWORD>")
                        Return Text.Encoding.UTF8.GetString(ms.ToArray)
                    End Using
                End Function)
            End Using
        End Function

        <Fact>
        Public Sub Open_LoadsTheChosenReport()
            ' Index 2 is BIGAETNA. It references one table and has two helper views in order, one
            ' range, and the four reports in display order.
            Admin(2, Sub(adm)
                Assert.Equal({"BIGAETNA", "Big Aetna Charges", "BIGAETNA.rpt", "36"}, {adm.txtReportID.Text, adm.txtReportName.Text, adm.txtReportFileName.Text, adm.lblFileSize.Text})
                Assert.StartsWith("SELECT * FROM BIG_AET", adm.txtSQL.Text)
                Assert.True(adm.optOnePractice.Checked)
                Assert.False(adm.ckDontClean.Checked)
                Assert.Equal({Demo, Second}, adm.cboPractice.Items.Cast(Of String))
                Assert.Equal({"[BIG_AET]"}, adm.cboTablesReferenced.Items.Cast(Of String))
                Assert.Equal("1", adm.lblNumberOfTables.Text)
                Assert.Equal({"BIG_CHARGES", "BIG_AET"}, Cells(adm.flxViews, 1))
                Assert.Equal({"Amount"}, Cells(adm.flxRanges, 1))
                Assert.Equal({"@MinAmount"}, Cells(adm.flxRanges, 5))
                Assert.Equal({"CHARGES", "ALLCHARGES", "BIGAETNA", "NOFILE"}, Cells(adm.flxDisplayOrder, 0))
            End Sub)
        End Sub

        <Fact>
        Public Sub Save_WritesViewOrderDisplayOrderDontCleanAndSql()
            Dim frm As frmReportsPro = Admin(2, Sub(adm)
                ' Moving the second view, BIG_AET, up makes it VIEW_ORDER 1, which is checked
                ' after the save.
                adm.flxViews.CurrentCell = adm.flxViews.Rows(1).Cells(1)
                Click(adm, "cmdViewRowUp_Click")
                ' The order starts as CHARGES, ALLCHARGES, BIGAETNA, NOFILE. Moving NOFILE to the
                ' top gives NOFILE, CHARGES, ALLCHARGES, BIGAETNA. Moving CHARGES (row 1) to the
                ' bottom gives NOFILE, ALLCHARGES, BIGAETNA, CHARGES. Moving up, with the current
                ' row following CHARGES, gives NOFILE, ALLCHARGES, CHARGES, BIGAETNA. Moving
                ' NOFILE down then gives the asserted order.
                adm.flxDisplayOrder.CurrentCell = adm.flxDisplayOrder.Rows(3).Cells(0)
                Click(adm, "cmdTop_Click")
                adm.flxDisplayOrder.CurrentCell = adm.flxDisplayOrder.Rows(1).Cells(0)
                Click(adm, "cmdBottom_Click")
                Click(adm, "cmdOrderUp_Click")
                adm.flxDisplayOrder.CurrentCell = adm.flxDisplayOrder.Rows(0).Cells(0)
                Click(adm, "cmdOrderDown_Click")
                Assert.Equal({"ALLCHARGES", "NOFILE", "CHARGES", "BIGAETNA"}, Cells(adm.flxDisplayOrder, 0))
                adm.ckDontClean.Checked = True
                ' The query box can be edited only after cmdLock_Click, which the assertion checks
                ' before the SQL is replaced.
                Click(adm, "cmdLock_Click")
                Assert.True(adm.txtSQL.Enabled)
                adm.txtSQL.Text = "SELECT * FROM BIG_AET"
                Click(adm, "cmdSave_Click")
            End Sub)
            Assert.Equal("BIG_AET", Sql("SELECT VIEW_NAME FROM [ReportsPro].[dbo].[CUSTOM_REPORT_VIEWS] WHERE VIEW_ORDER = 1"))
            Assert.Equal("SELECT * FROM BIG_AET", Sql("SELECT Report_SQL FROM [ReportsPro].[dbo].[CUSTOM_REPORTS] WHERE REPORTID = 'BIGAETNA' AND DONTCLEAN = 1"))
            ' The main window's report list follows the saved display order, shown by report name.
            Assert.Equal({"Charges In All Practices", "No File", "Charges", "Big Aetna Charges"}, frm.cboReport.Items.Cast(Of String))
        End Sub

        <Fact>
        Public Sub CopyQuery_PutsTheSqlOnTheClipboard()
            Admin(0, Sub(adm)
                Click(adm, "cmdCopyQuery_Click")
                Assert.Equal(ChargesSQL, Clipboard.GetText)
                ' An empty query box empties the clipboard.
                adm.txtSQL.Text = ""
                Click(adm, "cmdCopyQuery_Click")
                Assert.False(Clipboard.ContainsText)
            End Sub)
        End Sub

        <Fact>
        Public Sub DeleteReportFile_LeavesTheReportWithoutOne()
            Dim frm As frmReportsPro = Admin(0, Sub(adm)
                Answers.Enqueue("Yes")
                ' The queued Yes answers the confirmation. Afterwards both the file name and its
                ' size are empty.
                Click(adm, "cmdDeleteCrystal_Click")
                Assert.Equal("", adm.txtReportFileName.Text & adm.lblFileSize.Text)
            End Sub)
            Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM [ReportsPro].[dbo].[CUSTOM_REPORTS] WHERE REPORTID = 'CHARGES' AND Report_File_Data IS NOT NULL")))
            Assert.False(frm.cmdPreview.Enabled)
            ' The button is forced back on so that the preview handler's own check is tested, not
            ' just the disabled button.
            frm.cmdPreview.Enabled = True
            Click(frm, "cmdPreview_Click")
            Assert.StartsWith("A crystal reports rpt file has not been imported", Messages.Last)
        End Sub

        <Fact>
        Public Sub SaveAs_CopiesTheReportUnderANewCode()
            Dim frm As frmReportsPro = Admin(0, Sub(adm)
                ' The code is typed in lower case but stored as CHG2. The copy is named "Copy of"
                ' plus the old name and keeps the report file, and three range rows are written
                ' under the new code.
                Answers.Enqueue("chg2")
                Click(adm, "cmdSaveAs_Click")
            End Sub)
            Assert.Equal("Copy of Charges", Sql("SELECT Report_Name FROM [ReportsPro].[dbo].[CUSTOM_REPORTS] WHERE REPORTID = 'CHG2' AND Report_File_Data IS NOT NULL"))
            Assert.Equal(3, CInt(Sql("SELECT COUNT(*) FROM [ReportsPro].[dbo].[CUSTOM_REPORT_RANGES] WHERE REPORTID = 'CHG2'")))
            Assert.Contains("Copy of Charges", frm.cboReport.Items.Cast(Of String))
        End Sub

        <Fact>
        Public Sub SaveAs_CopiesNothingWhenTheReportRowFails()
            Admin(0, Sub(adm)
                ' "Copy of " makes the name longer than its column.
                adm.txtReportName.Text = New String("N"c, 250)
                Answers.Enqueue("chg2")
                Click(adm, "cmdSaveAs_Click")
            End Sub)
            ' Exactly one message is shown, and it names the column that was too short.
            Assert.Contains("Report_Name", Messages.Single)
            ' With the report row refused, no range rows exist under CHG2, so the ranges are not
            ' copied once that row has failed.
            Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM [ReportsPro].[dbo].[CUSTOM_REPORT_RANGES] WHERE REPORTID = 'CHG2'")))
        End Sub

        <Fact>
        Public Sub Ranges_AddAndEditThroughTheRangeDialog()
            Admin(0, Sub(adm)
                Range(adm, "Insert", Sub(dlg)
                    Assert.Equal({"[CHARGES]"}, dlg.cboTables.Items.Cast(Of String))
                    ' Each OK below is refused with the next message asserted after the dialog
                    ' closes. An empty dialog gives the parameter message, then come the missing
                    ' field, the missing label and the missing table, and finally [NOPE], which
                    ' matches no column of CHARGES.
                    Click(dlg, "cmdOK_Click")
                    dlg.txtLeftParameter.Text = "@MinAmount" : dlg.txtRightParameter.Text = "@MaxAmount"
                    Click(dlg, "cmdOK_Click")
                    dlg.txtRangeField.Text = "[NOPE]"
                    Click(dlg, "cmdOK_Click")
                    dlg.txtRangeLabel.Text = "Amount" : dlg.cboTables.SelectedIndex = -1
                    Click(dlg, "cmdOK_Click")
                    dlg.cboTables.SelectedIndex = 0 : Pump()
                    Click(dlg, "cmdOK_Click")
                    ' A bare name gets its brackets.
                    dlg.txtRangeField.Text = "AMOUNT"
                End Sub)
                Assert.Equal({"Parameter names are required", "Please specify the field in your query this range refers to.", "Please specify a label to use.", "Your field must refer to a table in your source query. Please select a table name. If no table names are available, please properly fill in the source query on the administration screen.", "The field name you selected does not exist in the table you selected."}, Messages)
                ' The bare AMOUNT is stored with brackets and the chosen table as
                ' [CHARGES].[AMOUNT], in the new last row.
                Assert.Equal("[CHARGES].[AMOUNT]", Cells(adm.flxRanges, 4).Last)
                adm.flxRanges.CurrentCell = adm.flxRanges.Rows(1).Cells(1)
                Range(adm, "Edit", Sub(dlg)
                    Assert.Equal({"Insurance", "[INSURANCE_CODE]"}, {dlg.txtRangeLabel.Text, dlg.txtRangeField.Text})
                    dlg.optFormula.Checked = True
                    ' Choosing the formula option with an empty formula is refused before the
                    ' formula is filled in. The saved range then has an empty RANGE_FIELD, as the
                    ' query after the dialog checks.
                    Click(dlg, "cmdOK_Click")
                    dlg.txtFormula.Text = "[CHARGES].[AMOUNT] * 2"
                End Sub)
                Assert.Equal("Please specify the formula to use", Messages.Last)
                ' Copies the BIGAETNA report's variable range.
                Range(adm, "Insert", Sub(dlg)
                    ' The queued Amount picks which range to copy. Its variables @MINAMT and
                    ' @MAXAMT end up in a CHARGES range, and the dialog switches to the variables
                    ' option.
                    Answers.Enqueue("Amount")
                    Click(dlg, "cmdCopy_Click")
                    Assert.True(dlg.optVariables.Checked)
                End Sub)
            End Sub)
            Assert.Equal("[CHARGES].[AMOUNT] * 2", Sql("SELECT RANGE_FORMULA FROM [ReportsPro].[dbo].[CUSTOM_REPORT_RANGES] WHERE REPORTID = 'CHARGES' AND RANGE_LABEL = 'Insurance' AND RANGE_FIELD = ''"))
            Assert.Equal("@MINAMT", Sql("SELECT LEFT_VARIABLE FROM [ReportsPro].[dbo].[CUSTOM_REPORT_RANGES] WHERE REPORTID = 'CHARGES' AND RIGHT_VARIABLE = '@MAXAMT'"))
        End Sub

        <Fact>
        Public Sub Export_ZipsTheCheckedReports()
            Admin(0, Sub(adm)
                ' The range dialog hands a range's key on through the same global.
                Dialog(Sub() Click(adm, "cmdInsertRow_Click"), Sub() Click(frmAddEditReportRanges, "cmdCancel_Click"))
                ' A .ssq left by an earlier export is replaced, not added to.
                File.WriteAllText(Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath, "rp-export")).FullName, "CHARGES.ssq"), "STALE")
                ' CHARGES has a report file and NOFILE has none, so there are three entries: one
                ' .rpt and two .ssq.
                Dim entries = Export(adm, "CHARGES", "NOFILE")
                Assert.Equal({"CHARGES.rpt", "CHARGES.ssq", "NOFILE.ssq"}, entries.Keys.OrderBy(Function(k) k))
                Assert.StartsWith("@PracticeName" & vbLf & "@FromDate" & vbLf, entries("CHARGES.rpt"))
                Assert.StartsWith("INSERT INTO [CUSTOM_REPORT_RANGES]", entries("CHARGES.ssq"))
                Assert.Equal({"2 reports have been successfully exported"}, Messages)
            End Sub)
            ' Only the archive is left in the folder. The .ssq files written for it, the stale one
            ' included, are gone afterwards.
            Assert.Equal({"Reports.rptpro"}, Directory.GetFiles(Path.Combine(Path.GetTempPath, "rp-export")).Select(Function(f) Path.GetFileName(f)))
        End Sub

        <Fact>
        Public Sub SaveAs_RefusesALongBadOrUsedCode()
            Admin(0, Sub(adm)
                ' ABCDEFGHIJK has eleven characters, AB-1 has a hyphen, and charges matches
                ' CHARGES despite its case. The empty answer adds no message, so four tries give
                ' three messages.
                For Each sCode As String In {"ABCDEFGHIJK", "AB-1", "charges", ""}
                    Answers.Enqueue(sCode)
                    Click(adm, "cmdSaveAs_Click")
                Next
            End Sub)
            Assert.Equal({"The code ABCDEFGHIJK is too long", "The character - is not valid", "That Report ID has already been used"}, Messages)
            ' The count stays at the four existing reports, so none of the tries added a report.
            Assert.Equal(4, CInt(Sql("SELECT COUNT(*) FROM [ReportsPro].[dbo].[CUSTOM_REPORTS]")))
        End Sub

        <Fact>
        Public Sub MoveRow_KeepsTheEdgeRowsInPlace()
            Admin(2, Sub(adm)
                Dim flx As DataGridView = adm.flxDisplayOrder
                For Each sButton As String In {"cmdOrderUp_Click", "cmdTop_Click", "cmdOrderDown_Click", "cmdBottom_Click"}
                    ' Up and Top on the first row, and Down and Bottom on the last, each leave the
                    ' order unchanged.
                    flx.CurrentCell = flx.Rows(If(sButton.Contains("Up") Or sButton.Contains("Top"), 0, 3)).Cells(0)
                    Click(adm, sButton)
                    Assert.Equal({"CHARGES", "ALLCHARGES", "BIGAETNA", "NOFILE"}, Cells(flx, 0))
                Next
                ' NOFILE is still current on row 3 after the Bottom click. A move of -9 stops at
                ' the top, so NOFILE lands on row 0 and stays the current row.
                MoveRow(-9, flx)
                Assert.Equal({"NOFILE", "CHARGES", "ALLCHARGES", "BIGAETNA"}, Cells(flx, 0))
                Assert.Equal(0, flx.CurrentCell.RowIndex)
            End Sub)
        End Sub

        <Fact>
        Public Sub Ssq_HoldsTheRangesViewsAndReport()
            Admin(2, Sub(adm)
                ' NULLs stay NULL, in text and number columns alike.
                Sql("UPDATE [ReportsPro].[dbo].[CUSTOM_REPORT_RANGES] SET [RANGE_FORMULA] = NULL, [RANGE_ORDER] = NULL WHERE REPORTID = 'BIGAETNA'")
                ' Records are separated by Chr(30), written here as ~. Each view's SQL and the
                ' report SQL follow as @ViewSQLn= or @RptSQL0= records right after the INSERT that
                ' names them. Views come in VIEW_ORDER, and NULL columns come out as bare NULL.
                Assert.Equal(("INSERT INTO [CUSTOM_REPORT_RANGES] ([REPORTID], [RANGE_LABEL], [RANGE_TYPE], [LOOKUP_SQL], [RANGE_FIELD], [RANGE_FORMULA], [LEFT_PARAMETER], [RIGHT_PARAMETER], [LEFT_VARIABLE], [RIGHT_VARIABLE], [RANGE_ORDER]) " &
                    "VALUES ('BIGAETNA', 'Amount', 0, '', '', NULL, '@MinAmount', '@MaxAmount', '@MINAMT', '@MAXAMT', NULL); ~" &
                    "INSERT INTO [CUSTOM_REPORT_VIEWS] ([REPORTID],[VIEW_INSTRUCTIONS],[VIEW_NAME], [VIEW_ORDER]) VALUES ('BIGAETNA', @ViewSQL0,'BIG_CHARGES', 1); ~" &
                    "@ViewSQL0=CREATE VIEW BIG_CHARGES AS SELECT * FROM CHARGES WHERE AMOUNT > 100~" &
                    "INSERT INTO [CUSTOM_REPORT_VIEWS] ([REPORTID],[VIEW_INSTRUCTIONS],[VIEW_NAME], [VIEW_ORDER]) VALUES ('BIGAETNA', @ViewSQL1,'BIG_AET', 2); ~" &
                    "@ViewSQL1=CREATE VIEW BIG_AET AS SELECT * FROM BIG_CHARGES WHERE INSURANCE_CODE = 'AET'~" &
                    "INSERT INTO [CUSTOM_REPORTS] ([REPORTID],[Report_Name],[Report_SQL], [MultiPractice], [Output], [DONTCLEAN]) VALUES ('BIGAETNA','Big Aetna Charges', @RptSQL0, 0, 0, 0); ~" &
                    "@RptSQL0=SELECT * FROM BIG_AET WHERE AMOUNT BETWEEN @MINAMT AND @MAXAMT~").Replace("~", Chr(30)), Export(adm, "BIGAETNA")("BIGAETNA.ssq"))
            End Sub)
        End Sub
    End Class
End Namespace

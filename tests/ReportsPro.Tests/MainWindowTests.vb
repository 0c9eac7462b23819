Imports System.IO
Imports NPOI.HSSF.UserModel
Imports Xunit

Namespace Tests
    ''' <summary>
    ''' The main window's jobs, through frmReportsPro as the program starts it, on the stand-in.
    ''' </summary>
    Public Class MainWindowTests
        ''' <summary>
        ''' The first start builds the database and records its steps in the status list. The second
        ''' start finds the database already there and lists no steps.
        ''' </summary>
        <Fact>
        Public Sub Start_CreatesDatabaseOnceThenListsPracticesAndTheStartingReports()
            Sql("DROP DATABASE IF EXISTS [ReportsPro]")
            Dim frm As frmReportsPro = StartMain()
            ' On a new database, the start writes seven status lines.
            Assert.Equal(7, frm.lstStatus.Items.Count)
            Assert.Contains("Adding the starting reports", frm.lstStatus.Items.Cast(Of String))
            ' The setup panel is parked at Left -1333, outside the window. A calendar that loses
            ' focus is parked at the same place.
            Assert.Equal(-1333, frm.pnlSetup.Left)
            Assert.Equal({Demo, Second}, frm.cboPractice.Items.Cast(Of String))
            Assert.Equal({Demo, Second}, frm.lstPractices.Items.Cast(Of String))
            Assert.Equal({"Charges", "Charges In All Practices", "Big Aetna Charges"}, frm.cboReport.Items.Cast(Of String))
            Assert.Equal(0, frm.cboReport.SelectedIndex)
            ' After the start, the shared connection points at the ReportsPro database.
            Assert.Equal("ReportsPro", cnSQL.Database)
            CloseAll()
            frm = StartMain()
            Assert.Empty(frm.lstStatus.Items)
        End Sub

        <Fact>
        Public Sub Start_EndsWhenTheLicensingDialogIsCancelled()
            Dim frm As frmReportsPro = My.Forms.frmReportsPro
            ' The queued answer cancels the licensing dialog. The start then ends before the lists
            ' are filled, and the main window is disposed.
            Answers.Enqueue("Cancel")
            StartMain()
            Assert.True(frm.IsDisposed)
            Assert.Empty(frm.cboPractice.Items)
            Assert.Empty(frm.cboReport.Items)
        End Sub

        ''' <summary>
        ''' The first report has three ranges. Their controls are named by kind and side: D for a
        ''' date box, T for a text box, L and R for the two ends, then the range's number.
        ''' </summary>
        <Fact>
        Public Sub ChooseReport_BuildsRangesAndPracticeChoice()
            Reports()
            Dim frm As frmReportsPro = StartMain()
            ' RANGE_ORDER lists Service Date (a calendar), Insurance (a lookup), Patient (a textbox).
            Assert.Equal("Service Date", Range(frm, "lblRange1").Text)
            Assert.IsType(Of MaskedTextBox)(Range(frm, "txtDR1"))
            Assert.NotNull(Range(frm, "cmdDL1"))
            Assert.Equal("Insurance", Range(frm, "lblRange2").Text)
            Assert.IsType(Of TextBox)(Range(frm, "txtTL2"))
            Assert.NotNull(Range(frm, "cmdTR2"))
            Assert.Equal("Patient", Range(frm, "lblRange3").Text)
            Assert.IsType(Of TextBox)(Range(frm, "txtTR3"))
            ' A plain text range gets no lookup button.
            Assert.Null(Range(frm, "cmdTR3"))
            Assert.Equal({frm.tabRanges}, frm.tabsReportsPro.TabPages.Cast(Of TabPage))
            Assert.True(frm.cmdPreview.Enabled)

            ' No practice in the box: Preview and Print follow the checked practices.
            frm.cboReport.SelectedIndex = 1
            ' A multi-practice report adds the Practices tab and hides the single-practice box.
            Assert.Contains(frm.tabPractices, frm.tabsReportsPro.TabPages.Cast(Of TabPage))
            Assert.False(frm.cboPractice.Visible)
            frm.lstPractices.SetItemChecked(1, True)
            Assert.True(frm.cmdPreview.Enabled And frm.cmdPrint.Enabled)
            Click(frm, "cmdPreview_Click")
            Dim sText As String = ViewerText()
            ' Only the second practice is checked, so only its rows (S-codes) reach the viewer.
            ' Rows from the first practice, such as P001, do not.
            Assert.Contains("S103", sText)
            Assert.DoesNotContain("P001", sText)
            My.Forms.frmRptViewer.Close()
            Click(frm, "cmdAllDatabases_Click")
            Assert.Equal(2, frm.lstPractices.CheckedItems.Count)
            Click(frm, "cmdNoneDatabases_Click")
            Assert.Equal(0, frm.lstPractices.CheckedItems.Count)
            Assert.False(frm.cmdPreview.Enabled Or frm.cmdPrint.Enabled)

            ' Index 3 is the NOFILE report that Reports() adds with display order 4. It has no
            ' report file, so the Preview and Print buttons stay off.
            frm.cboReport.SelectedIndex = 3
            Assert.False(frm.cmdPreview.Enabled)
            Assert.False(frm.cmdPrint.Enabled)
            ' Excel needs a practice, not a report file.
            frm.cboPractice.SelectedIndex = 0
            Assert.True(frm.cmdExcel.Enabled)
            Assert.False(frm.cmdPreview.Enabled)

            ' Checking a practice for a multi-practice report without a file leaves them off too.
            CloseAll()
            ' Without the stored file data, the multi-practice report can't turn on Preview or
            ' Print, even after a practice is checked.
            Sql("UPDATE [ReportsPro].[dbo].[CUSTOM_REPORTS] SET [Report_File_Data] = NULL WHERE REPORTID = 'ALLCHARGES'")
            frm = StartMain()
            frm.cboReport.SelectedIndex = 1
            frm.lstPractices.SetItemChecked(0, True)
            Assert.False(frm.cmdPreview.Enabled Or frm.cmdPrint.Enabled)
        End Sub

        <Fact>
        Public Sub Options_FillTheirGridOnceAndACalendarCellTakesThePick()
            Reports()
            ' An option of type 2 gets a calendar cell in the options grid.
            Sql("INSERT INTO [ReportsPro].[dbo].[CUSTOM_REPORT_OPTIONS] ([REPORTID],[OPTION_LABEL],[OPTION_TYPE],[OPTION_PARAMETER],[OPTION_FIELD]) VALUES ('CHARGES', 'Posted', 2, '@Posted', '')")
            Dim frm As frmReportsPro = StartMain()
            ' Leaving the report and coming back must not fill the grid a second time, so the row
            ' count below stays at 2.
            frm.cboReport.SelectedIndex = 1
            frm.cboReport.SelectedIndex = 0
            Assert.Equal({frm.tabOptions, frm.tabRanges}, frm.tabsReportsPro.TabPages.Cast(Of TabPage))
            ' A spacer row, then the option.
            Assert.Equal(2, frm.flxOptions.Rows.Count)
            Assert.Equal("Posted", frm.flxOptions.Rows(1).Cells(frm.colSpace1.Index).Value)
            ' A range's calendar was opened first; the option's calendar cell takes the next pick.
            ClickRange(frm, "cmdDL1")
            ' Clicking the option's calendar cell after a range's calendar button points the
            ' calendar at that cell. The pick then lands in the grid's colLeft, and the range box
            ' gets no date.
            Invoke(frm.flxOptions, "OnCellContentClick", New DataGridViewCellEventArgs(frm.colLookup1.Index, 1))
            frm.cal.SetDate(#4/1/2024#)
            Invoke(frm, "cal_DateSelected", frm.cal, New DateRangeEventArgs(#4/1/2024#, #4/1/2024#))
            Assert.Equal("04/01/2024", frm.flxOptions.Rows(1).Cells(frm.colLeft.Index).Value)
            Assert.False(IsReallyDate(Range(frm, "txtDL1").Text))
            Assert.Empty(Messages)
        End Sub

        <Fact>
        Public Sub Calendar_PresetsFromAValidDateAndWritesThePick()
            Reports()
            Dim frm As frmReportsPro = StartMain()
            Dim txt As MaskedTextBox = CType(Range(frm, "txtDL1"), MaskedTextBox)
            txt.Text = "03/15/2024"
            ClickRange(frm, "cmdDL1")
            ' A complete valid date in the box sets the calendar's starting selection.
            Assert.Equal(#3/15/2024#, frm.cal.SelectionStart)
            ' The calendar panel lines up its right edge with the box's right edge and sits just
            ' below the button.
            Assert.Equal(txt.Right - frm.pnlCalendar.Width, frm.pnlCalendar.Left)
            Assert.Equal(Range(frm, "cmdDL1").Bottom, frm.pnlCalendar.Top)
            frm.cal.SetDate(#4/1/2024#)
            Invoke(frm, "cal_DateSelected", frm.cal, New DateRangeEventArgs(#4/1/2024#, #4/1/2024#))
            Assert.Equal("04/01/2024", txt.Text)
            Invoke(frm, "cal_LostFocus", frm.cal, EventArgs.Empty)
            Assert.Equal(-1333, frm.pnlCalendar.Left)
            ' A partly typed date leaves the calendar where it was.
            Dim txtRight As MaskedTextBox = CType(Range(frm, "txtDR1"), MaskedTextBox)
            txtRight.Text = "05/"
            ClickRange(frm, "cmdDR1")
            ' "05/" is not a valid date, so the calendar keeps its last pick, 4/1/2024. The panel
            ' still moves to line up with the right box.
            Assert.Equal(#4/1/2024#, frm.cal.SelectionStart)
            Assert.Equal(txtRight.Right - frm.pnlCalendar.Width, frm.pnlCalendar.Left)
        End Sub

        <Fact>
        Public Sub Lookup_PicksFromThePracticeOrEveryCheckedPractice()
            Reports()
            Dim frm As frmReportsPro = StartMain()
            ClickRange(frm, "cmdTL2")
            ' On a single-practice report, a lookup needs a chosen practice. Without one, it shows
            ' this message and changes nothing.
            Assert.Equal({"You can only use the lookup feature if you select a practice"}, Messages)
            frm.cboPractice.SelectedIndex = 0
            For Each sEnd As String In {"L", "R"}
                ' Each lookup takes the next queued answer as the picked code and writes it into
                ' the box on the same end.
                Answers.Enqueue("BCBS")
                ClickRange(frm, "cmdT" & sEnd & "2")
                Assert.Equal("BCBS", Range(frm, "txtT" & sEnd & "2").Text)
            Next
            ' The picked code narrows the report to that insurance.
            Click(frm, "cmdPreview_Click")
            Dim sText As String = ViewerText()
            Assert.Contains("P004", sText)
            Assert.DoesNotContain("AET", sText)
            My.Forms.frmRptViewer.Close()

            frm.cboReport.SelectedIndex = 1
            Messages.Clear()
            ClickRange(frm, "cmdTL2")
            ' A multi-practice report shows a different message when no practice is checked.
            Assert.Equal({"You cannot use the lookup function without selecting at least one practice"}, Messages)
            Click(frm, "cmdAllDatabases_Click")
            ' UHC is only in the second practice: the lookup unites both.
            Answers.Enqueue("UHC")
            ClickRange(frm, "cmdTL2")
            Assert.Equal("UHC", Range(frm, "txtTL2").Text)
        End Sub

        <Fact>
        Public Sub Preview_ShowsTheMatchingRowsAndParameters()
            Reports()
            Dim frm As frmReportsPro = StartMain()
            frm.cboPractice.SelectedIndex = 0
            ' The ranges run from 02/01/2024 to 06/30/2024 and from patient P002 to P003. A row
            ' must fall inside both ranges to appear.
            Range(frm, "txtDL1").Text = "02/01/2024"
            Range(frm, "txtDR1").Text = "06/30/2024"
            Range(frm, "txtTL3").Text = "P002"
            Range(frm, "txtTR3").Text = "P003"
            Click(frm, "cmdPreview_Click")
            Dim sText As String = ViewerText()
            ' The viewer text lists each parameter as name=value, with the chosen practice given
            ' as @PracticeName.
            Assert.Contains("@PracticeName=" & Demo, sText)
            Assert.Contains("@FromDate=02/01/2024", sText)
            Assert.Contains("@FromPatient=P002", sText)
            Assert.Contains("P002", sText)
            Assert.Contains("P003", sText)
            ' P001's charge of 03/22 is in the dates but not in the patients; P004's is in neither.
            Assert.DoesNotContain("P001", sText)
            Assert.DoesNotContain("P004", sText)
            ' Before the preview, the report's stored file is written to the shared-data folder
            ' under the report's ID.
            Assert.True(File.Exists(gloSharedDataFolder & "CHARGES.rpt"))
            My.Forms.frmRptViewer.Close()

            Range(frm, "txtDL1").Text = "01/01/2030"
            Click(frm, "cmdPreview_Click")
            Pump()
            ' A start date after every charge leaves no rows, so the preview only shows this
            ' message.
            Assert.Equal({"There is nothing to print"}, Messages)
            frm.cboReport.SelectedIndex = 3
            ' Preview is forced on for NOFILE so the click reaches the check for a missing report
            ' file.
            frm.cmdPreview.Enabled = True
            Click(frm, "cmdPreview_Click")
            Assert.StartsWith("A crystal reports rpt file has not been imported", Messages.Last)
        End Sub

        <Fact>
        Public Sub Preview_CreatesTheReportsViewsInOrderAndReplacesVariables()
            Reports()
            Dim frm As frmReportsPro = StartMain()
            ' Index 2 is the third starting report. Its range has variable boxes (txV), and their
            ' values replace variables in the SQL that creates its views.
            frm.cboReport.SelectedIndex = 2
            frm.cboPractice.SelectedIndex = 0
            Range(frm, "txVTL1").Text = "100"
            Range(frm, "txVTR1").Text = "200"
            Click(frm, "cmdPreview_Click")
            Dim sText As String = ViewerText()
            Assert.Contains("@MinAmount=100", sText)
            ' With a range of 100 to 200, the 125 charge is kept and the 210 charge is left out.
            Assert.Contains("125", sText)
            Assert.DoesNotContain("210", sText)
            ' The preview creates BIG_AET in the chosen practice's database. Queried afterwards,
            ' it holds one row.
            Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM [SELRABEX LYTEC DEMO].dbo.BIG_AET")))
            Assert.Empty(Messages)
        End Sub

        <Fact>
        Public Sub Print_WritesThePrintoutAndClosesTheViewer()
            Reports()
            Dim sFolder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath, "rp-print")).FullName
            ' The environment variable names the folder where the printout is written, as the
            ' report file name plus ".printout.txt".
            Environment.SetEnvironmentVariable("CRYSTAL_PRINT_FOLDER", sFolder)
            Dim frm As frmReportsPro = StartMain()
            frm.cboReport.SelectedIndex = 1
            frm.lstPractices.SetItemChecked(0, True)
            frm.lstPractices.SetItemChecked(1, True)
            Click(frm, "cmdPrint_Click")
            Pump(800)
            Dim sText As String = File.ReadAllText(Path.Combine(sFolder, "ALLCHARGES.rpt.printout.txt"))
            Assert.Contains("P004", sText)
            Assert.Contains("S103", sText)
            ' Printing closes the report viewer afterwards, so no viewer form stays open.
            Assert.False(Application.OpenForms.Cast(Of Form).Any(Function(f) TypeOf f Is frmRptViewer))
        End Sub

        <Fact>
        Public Sub Excel_WritesHeaderAndRowsForOneOrEveryPractice()
            Reports()
            Dim sFile As String = Path.Combine(Path.GetTempPath, "rp-test.xls")
            Dim frm As frmReportsPro = StartMain()
            frm.cboPractice.SelectedIndex = 0
            Range(frm, "txtDL1").Text = "01/01/2024"
            Range(frm, "txtDR1").Text = "03/31/2024"
            Answers.Enqueue(sFile)
            Click(frm, "cmdExcel_Click")
            Dim sheet = ReadXls(sFile)
            Assert.Equal("PATIENT_CODE", sheet.GetRow(0).GetCell(0).StringCellValue)
            ' LastRowNum counts from zero. A value of 3 means the header plus the three charges
            ' from 01/01 to 03/31 in the first practice.
            Assert.Equal(3, sheet.LastRowNum)
            Assert.Equal("P002", sheet.GetRow(3).GetCell(0).StringCellValue)
            Assert.Equal(80.5, sheet.GetRow(3).GetCell(3).NumericCellValue)

            frm.cboReport.SelectedIndex = 1
            Click(frm, "cmdAllDatabases_Click")
            Answers.Enqueue(sFile)
            Click(frm, "cmdExcel_Click")
            sheet = ReadXls(sFile)
            ' With every practice checked, nine charge rows follow the header. The last row is
            ' S103.
            Assert.Equal(9, sheet.LastRowNum)
            Assert.Equal("S103", sheet.GetRow(9).GetCell(0).StringCellValue)
            ' Cancelling the next save writes nothing.
            File.Delete(sFile)
            Answers.Enqueue("Cancel")
            Click(frm, "cmdExcel_Click")
            ' When the save dialog's answer is "Cancel", no file is created.
            Assert.False(File.Exists(sFile))
        End Sub

        Private Function ReadXls(sFile As String) As NPOI.SS.UserModel.ISheet
            Using fs As New FileStream(sFile, FileMode.Open, FileAccess.Read)
                ' HSSFWorkbook reads the whole stream when it is constructed, so the sheet can
                ' still be used after the Using block closes the file.
                Return New HSSFWorkbook(fs).GetSheetAt(0)
            End Using
        End Function

        <Fact>
        Public Sub Csv_WritesHeaderAndQuotedRowsForOneOrEveryPractice()
            Reports()
            Dim sFile As String = Path.Combine(Path.GetTempPath, "rp-test.csv")
            Dim frm As frmReportsPro = StartMain()
            frm.cboPractice.SelectedIndex = 1
            Answers.Enqueue(sFile)
            Click(frm, "cmdCSV_Click")
            Dim lines As String() = File.ReadAllLines(sFile)
            ' The header row holds the column names without quotes. The data rows below quote each
            ' text value.
            Assert.Equal("PATIENT_CODE,INSURANCE_CODE,SERVICE_DATE,AMOUNT", lines(0))
            ' The second practice has four charges, so the file has five lines with the header.
            Assert.Equal(5, lines.Length)
            Assert.StartsWith("""S101"",""UHC"",", lines(1))

            frm.cboReport.SelectedIndex = 1
            Click(frm, "cmdAllDatabases_Click")
            Answers.Enqueue(sFile)
            Click(frm, "cmdCSV_Click")
            lines = File.ReadAllLines(sFile)
            Assert.Equal("PATIENT_CODE,INSURANCE_CODE,SERVICE_DATE,AMOUNT", lines(0))
            ' With every practice checked, the file has one header line and nine rows, the same
            ' row count as the Excel export.
            Assert.Equal(10, lines.Length)
            File.Delete(sFile)
            Answers.Enqueue("Cancel")
            Click(frm, "cmdCSV_Click")
            Assert.False(File.Exists(sFile))
        End Sub
    End Class
End Namespace

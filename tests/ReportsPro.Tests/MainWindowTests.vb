Imports System.IO
Imports NPOI.HSSF.UserModel
Imports Xunit

Namespace Tests
    ''' <summary>
    ''' The main window's jobs, through frmReportsPro as the program starts it, on the stand-in.
    ''' </summary>
    Public Class MainWindowTests
        <Fact>
        Public Sub Start_CreatesDatabaseOnceThenListsPracticesAndReports()
            Sql("DROP DATABASE IF EXISTS [ReportsPro]")
            Dim frm As frmReportsPro = StartMain()
            Assert.Equal(6, frm.lstStatus.Items.Count)
            Assert.Contains("Creating the report views", frm.lstStatus.Items.Cast(Of String))
            Assert.Equal(-1333, frm.pnlSetup.Left)
            Assert.Equal({Demo, Second}, frm.cboPractice.Items.Cast(Of String))
            Assert.Equal({Demo, Second}, frm.lstPractices.Items.Cast(Of String))
            CloseAll()
            Reports()
            frm = StartMain()
            Assert.Empty(frm.lstStatus.Items)
            Assert.Equal({"Charges", "Charges In All Practices", "No File", "Big Aetna Charges"}, frm.cboReport.Items.Cast(Of String))
            Assert.Equal(0, frm.cboReport.SelectedIndex)
            Assert.Equal("ReportsPro", cnSQL.Database)
        End Sub

        <Fact>
        Public Sub ChooseReport_BuildsRangesAndPracticeChoice()
            Reports()
            Dim frm As frmReportsPro = StartMain()
            ' RANGE_ORDER puts Insurance (a lookup) before Service Date (a calendar).
            Assert.Equal("Insurance", Range(frm, "lblRange1").Text)
            Assert.IsType(Of TextBox)(Range(frm, "txtTL1"))
            Assert.NotNull(Range(frm, "cmdTR1"))
            Assert.Equal("Service Date", Range(frm, "lblRange2").Text)
            Assert.IsType(Of MaskedTextBox)(Range(frm, "txtDR2"))
            Assert.NotNull(Range(frm, "cmdDL2"))
            Assert.Equal({frm.tabRanges}, frm.tabsReportsPro.TabPages.Cast(Of TabPage))
            Assert.True(frm.cmdPreview.Enabled)
            frm.cboPractice.SelectedIndex = 0
            Assert.True(frm.cmdExcel.Enabled)

            frm.cboReport.SelectedIndex = 1
            Assert.Contains(frm.tabPractices, frm.tabsReportsPro.TabPages.Cast(Of TabPage))
            Assert.False(frm.cboPractice.Visible)
            Click(frm, "cmdAllDatabases_Click")
            Assert.Equal(2, frm.lstPractices.CheckedItems.Count)
            Click(frm, "cmdNoneDatabases_Click")
            Assert.Equal(0, frm.lstPractices.CheckedItems.Count)

            frm.cboReport.SelectedIndex = 2
            Assert.False(frm.cmdPreview.Enabled)
            Assert.False(frm.cmdPrint.Enabled)
        End Sub

        <Fact>
        Public Sub Calendar_PresetsFromAValidDateAndWritesThePick()
            Reports()
            Dim frm As frmReportsPro = StartMain()
            Dim txt As MaskedTextBox = CType(Range(frm, "txtDL2"), MaskedTextBox)
            txt.Text = "03/15/2024"
            ClickRange(frm, "cmdDL2")
            Assert.Equal(#3/15/2024#, frm.cal.SelectionStart)
            Assert.Equal(txt.Right - frm.pnlCalendar.Width, frm.pnlCalendar.Left)
            Assert.Equal(Range(frm, "cmdDL2").Bottom, frm.pnlCalendar.Top)
            frm.cal.SetDate(#4/1/2024#)
            Invoke(frm, "cal_DateSelected", frm.cal, New DateRangeEventArgs(#4/1/2024#, #4/1/2024#))
            Assert.Equal("04/01/2024", txt.Text)
            Invoke(frm, "cal_LostFocus", frm.cal, EventArgs.Empty)
            Assert.Equal(-1333, frm.pnlCalendar.Left)
            ' A partly typed date leaves the calendar where it was.
            Dim txtRight As MaskedTextBox = CType(Range(frm, "txtDR2"), MaskedTextBox)
            txtRight.Text = "05/"
            ClickRange(frm, "cmdDR2")
            Assert.Equal(#4/1/2024#, frm.cal.SelectionStart)
            Assert.Equal(txtRight.Right - frm.pnlCalendar.Width, frm.pnlCalendar.Left)
        End Sub

        <Fact>
        Public Sub Lookup_PicksFromThePracticeOrEveryCheckedPractice()
            Reports()
            Dim frm As frmReportsPro = StartMain()
            ClickRange(frm, "cmdTL1")
            Assert.Equal({"You can only use the lookup feature if you select a practice"}, Messages)
            frm.cboPractice.SelectedIndex = 0
            Answers.Enqueue("BCBS")
            ClickRange(frm, "cmdTR1")
            Assert.Equal("BCBS", Range(frm, "txtTR1").Text)

            frm.cboReport.SelectedIndex = 1
            Messages.Clear()
            ClickRange(frm, "cmdTL1")
            Assert.Equal({"You cannot use the lookup function without selecting at least one practice"}, Messages)
            Click(frm, "cmdAllDatabases_Click")
            ' UHC is only in the second practice: the lookup unites both.
            Answers.Enqueue("UHC")
            ClickRange(frm, "cmdTL1")
            Assert.Equal("UHC", Range(frm, "txtTL1").Text)
        End Sub

        <Fact>
        Public Sub Preview_ShowsTheMatchingRowsAndParameters()
            Reports()
            Dim frm As frmReportsPro = StartMain()
            frm.cboPractice.SelectedIndex = 0
            Range(frm, "txtDL2").Text = "02/01/2024"
            Range(frm, "txtDR2").Text = "06/30/2024"
            Click(frm, "cmdPreview_Click")
            Dim sText As String = ViewerText()
            Assert.Contains("@PracticeName=" & Demo, sText)
            Assert.Contains("@FromDate=02/01/2024", sText)
            Assert.Contains("P002", sText)
            Assert.Contains("P003", sText)
            Assert.DoesNotContain("P004", sText)
            Assert.True(File.Exists(gloSharedDataFolder & "CHG1.rpt"))
            My.Forms.frmRptViewer.Close()

            Range(frm, "txtDL2").Text = "01/01/2030"
            Click(frm, "cmdPreview_Click")
            Pump()
            Assert.Equal({"There is nothing to print"}, Messages)
            frm.cboReport.SelectedIndex = 2
            frm.cmdPreview.Enabled = True
            Click(frm, "cmdPreview_Click")
            Assert.StartsWith("A crystal reports rpt file has not been imported", Messages.Last)
        End Sub

        <Fact>
        Public Sub Preview_CreatesTheReportsViewsInOrderAndReplacesVariables()
            Reports()
            Dim frm As frmReportsPro = StartMain()
            frm.cboReport.SelectedIndex = 3
            frm.cboPractice.SelectedIndex = 0
            Range(frm, "txVTL1").Text = "100"
            Range(frm, "txVTR1").Text = "200"
            Click(frm, "cmdPreview_Click")
            Dim sText As String = ViewerText()
            Assert.Contains("@MinAmount=100", sText)
            Assert.Contains("125", sText)
            Assert.DoesNotContain("210", sText)
            Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM [SELRABEX LYTEC DEMO].dbo.BIG_AET")))
            Assert.Empty(Messages)
        End Sub

        <Fact>
        Public Sub Print_WritesThePrintoutAndClosesTheViewer()
            Reports()
            Dim sFolder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath, "rp-print")).FullName
            Environment.SetEnvironmentVariable("CRYSTAL_PRINT_FOLDER", sFolder)
            Dim frm As frmReportsPro = StartMain()
            frm.cboReport.SelectedIndex = 1
            frm.lstPractices.SetItemChecked(0, True)
            frm.lstPractices.SetItemChecked(1, True)
            Click(frm, "cmdPrint_Click")
            Pump(800)
            Dim sText As String = File.ReadAllText(Path.Combine(sFolder, "MULTI.rpt.printout.txt"))
            Assert.Contains("P004", sText)
            Assert.Contains("S103", sText)
            Assert.False(Application.OpenForms.Cast(Of Form).Any(Function(f) TypeOf f Is frmRptViewer))
        End Sub

        <Fact>
        Public Sub Excel_WritesHeaderAndRowsForOneOrEveryPractice()
            Reports()
            Dim sFile As String = Path.Combine(Path.GetTempPath, "rp-test.xls")
            Dim frm As frmReportsPro = StartMain()
            frm.cboPractice.SelectedIndex = 0
            Range(frm, "txtDL2").Text = "01/01/2024"
            Range(frm, "txtDR2").Text = "03/31/2024"
            Answers.Enqueue(sFile)
            Click(frm, "cmdExcel_Click")
            Dim sheet = ReadXls(sFile)
            Assert.Equal("PATIENT_CODE", sheet.GetRow(0).GetCell(0).StringCellValue)
            Assert.Equal(3, sheet.LastRowNum)
            Assert.Equal("P002", sheet.GetRow(3).GetCell(0).StringCellValue)
            Assert.Equal(80.5, sheet.GetRow(3).GetCell(3).NumericCellValue)

            frm.cboReport.SelectedIndex = 1
            Click(frm, "cmdAllDatabases_Click")
            Answers.Enqueue(sFile)
            Click(frm, "cmdExcel_Click")
            sheet = ReadXls(sFile)
            Assert.Equal(9, sheet.LastRowNum)
            Assert.Equal("S103", sheet.GetRow(9).GetCell(0).StringCellValue)
        End Sub

        Private Function ReadXls(sFile As String) As NPOI.SS.UserModel.ISheet
            Using fs As New FileStream(sFile, FileMode.Open, FileAccess.Read)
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
            Assert.Equal("PATIENT_CODE,INSURANCE_CODE,SERVICE_DATE,AMOUNT", lines(0))
            Assert.Equal(5, lines.Length)
            Assert.StartsWith("""S101"",""UHC"",", lines(1))

            frm.cboReport.SelectedIndex = 1
            Click(frm, "cmdAllDatabases_Click")
            Answers.Enqueue(sFile)
            Click(frm, "cmdCSV_Click")
            lines = File.ReadAllLines(sFile)
            Assert.Equal("PATIENT_CODE,INSURANCE_CODE,SERVICE_DATE,AMOUNT", lines(0))
            Assert.Equal(10, lines.Length)
        End Sub
    End Class
End Namespace

Imports Xunit

Namespace Tests
    ''' <summary>
    ''' The reports the tests run: the program's own tables, made by its start, through the stand-in.
    ''' </summary>
    Public Module Fixture
        Public Const Demo As String = "SELRABEX LYTEC DEMO"
        Public Const Second As String = "SELRABEX LYTEC SECOND"
        Public Const ChargesSQL As String = "SELECT [CHARGES].[PATIENT_CODE], [CHARGES].[INSURANCE_CODE], [CHARGES].[SERVICE_DATE], [CHARGES].[AMOUNT] FROM [@PracticeDBName].dbo.[CHARGES] ORDER BY [CHARGES].[PATIENT_CODE]"

        ''' <summary>
        ''' A new database, made by the program's start from its schema with the starting reports
        ''' (CHARGES, ALLCHARGES, BIGAETNA), and what the tests need beyond them: a report without
        ''' a file (NOFILE) and a lookup range on the multi-practice report.
        ''' </summary>
        Public Sub Reports()
            Sql("DROP DATABASE IF EXISTS [ReportsPro]")
            StartMain()
            CloseAll()
            Sql("INSERT INTO [ReportsPro].[dbo].[CUSTOM_REPORTS] ([REPORTID],[Report_Name],[Report_SQL],[MultiPractice],[Output],[DONTCLEAN],[DISPLAY_ORDER],[Report_File_Name],[Report_File_Size]) VALUES ('NOFILE', 'No File', @p0, 0, 0, 0, 4, '', 0)", ChargesSQL)
            Sql("INSERT INTO [ReportsPro].[dbo].[CUSTOM_REPORT_RANGES] ([REPORTID],[RANGE_LABEL],[RANGE_TYPE],[LOOKUP_SQL],[RANGE_FIELD],[RANGE_FORMULA],[LEFT_PARAMETER],[RIGHT_PARAMETER],[LEFT_VARIABLE],[RIGHT_VARIABLE],[RANGE_ORDER]) VALUES ('ALLCHARGES', 'Insurance', 1, 'SELECT CODE FROM INSURANCE', '[CHARGES].[INSURANCE_CODE]', '', '@FromIns', '@ToIns', '', '', 0)")
        End Sub

        ''' <summary>The control named sName on the main window's Ranges tab.</summary>
        Public Function Range(frm As frmReportsPro, sName As String) As Control
            Return frm.tabRanges.Controls(sName)
        End Function

        ''' <summary>Clicks a range's lookup or calendar button as the user does.</summary>
        Public Sub ClickRange(frm As frmReportsPro, sButton As String)
            Invoke(frm, "RangeButtonClicked", Range(frm, sButton), EventArgs.Empty)
            Pump(100)
        End Sub

        ''' <summary>What the Crystal stand-in's viewer shows.</summary>
        Public Function ViewerText() As String
            Pump(500)
            Return My.Forms.frmRptViewer.crv.Controls.OfType(Of TextBox).First.Text
        End Function
    End Module
End Namespace

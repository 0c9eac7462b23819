Imports Xunit

Namespace Tests
    ''' <summary>
    ''' The reports the tests run: the program's own tables filled through the stand-in.
    ''' </summary>
    Public Module Fixture
        Public Const Demo As String = "SELRABEX LYTEC DEMO"
        Public Const Second As String = "SELRABEX LYTEC SECOND"
        Public Const ChargesSQL As String = "SELECT [CHARGES].[PATIENT_CODE], [CHARGES].[INSURANCE_CODE], [CHARGES].[SERVICE_DATE], [CHARGES].[AMOUNT] FROM [@PracticeDBName].dbo.[CHARGES] ORDER BY [CHARGES].[PATIENT_CODE]"
        ''' <summary>A report file for the Crystal stand-in: its parameter names.</summary>
        Public ReadOnly RptFile As Byte() = Text.Encoding.ASCII.GetBytes("@PracticeName" & vbLf & "@FromDate" & vbLf & "@ToDate" & vbLf & "@MinAmount" & vbLf)

        ''' <summary>
        ''' Makes sure the program's database exists, then leaves only these reports in it:
        ''' CHG1 (ranges, file), MULTI (multi-practice), NOFILE (no report file) and VIEWS (two
        ''' helper views and a variable range).
        ''' </summary>
        Public Sub Reports()
            If CInt(Sql("SELECT COUNT(*) FROM sys.databases WHERE name = 'ReportsPro'")) = 0 Then
                StartMain()
                CloseAll()
            End If
            For Each sTable As String In {"CUSTOM_REPORTS", "CUSTOM_REPORT_RANGES", "CUSTOM_REPORT_OPTIONS", "CUSTOM_REPORT_VIEWS", "SETTINGS"}
                Sql("DELETE FROM [ReportsPro].[dbo].[" & sTable & "]")
            Next
            AddReport("CHG1", "Charges", ChargesSQL, 0, RptFile, 1)
            AddReport("MULTI", "Charges In All Practices", ChargesSQL, 1, RptFile, 2)
            AddReport("NOFILE", "No File", ChargesSQL, 0, Nothing, 3)
            AddReport("VIEWS", "Big Aetna Charges", "SELECT * FROM BIG_AET WHERE AMOUNT BETWEEN @MINAMT AND @MAXAMT", 0, RptFile, 4)
            For Each sID As String In {"CHG1", "MULTI"}
                AddRange(sID, "Service Date", 2, "", "[CHARGES].[SERVICE_DATE]", "@FromDate", "@ToDate", "", "", 1)
                AddRange(sID, "Insurance", 1, "SELECT CODE FROM INSURANCE", "[CHARGES].[INSURANCE_CODE]", "@FromIns", "@ToIns", "", "", 0)
            Next
            AddRange("VIEWS", "Amount", 0, "", "", "@MinAmount", "@MaxAmount", "@MINAMT", "@MAXAMT", 0)
            Sql("INSERT INTO [ReportsPro].[dbo].[CUSTOM_REPORT_VIEWS] ([REPORTID],[VIEW_NAME],[VIEW_INSTRUCTIONS],[VIEW_ORDER]) VALUES ('VIEWS', 'BIG_CHARGES', 'CREATE VIEW BIG_CHARGES AS SELECT * FROM CHARGES WHERE AMOUNT > 100', 1), ('VIEWS', 'BIG_AET', 'CREATE VIEW BIG_AET AS SELECT * FROM BIG_CHARGES WHERE INSURANCE_CODE = ''AET''', 2)")
        End Sub

        Public Sub AddReport(sID As String, sName As String, sSQL As String, iMulti As Integer, bFile As Byte(), iOrder As Integer)
            Sql("INSERT INTO [ReportsPro].[dbo].[CUSTOM_REPORTS] ([REPORTID],[Report_Name],[Report_SQL],[MultiPractice],[Output],[DONTCLEAN],[DISPLAY_ORDER],[Report_File_Name],[Report_File_Data],[Report_File_Size]) VALUES (@p0,@p1,@p2,@p3,0,0,@p4,@p5,@p6,@p7)",
                sID, sName, sSQL, iMulti, iOrder, If(bFile Is Nothing, "", sID & ".rpt"), If(bFile, CObj(DBNull.Value)), If(bFile Is Nothing, 0, bFile.Length))
        End Sub

        Public Sub AddRange(sID As String, sLabel As String, iType As Integer, sLookup As String, sField As String, sLeft As String, sRight As String, sLeftVar As String, sRightVar As String, iOrder As Integer)
            Sql("INSERT INTO [ReportsPro].[dbo].[CUSTOM_REPORT_RANGES] ([REPORTID],[RANGE_LABEL],[RANGE_TYPE],[LOOKUP_SQL],[RANGE_FIELD],[RANGE_FORMULA],[LEFT_PARAMETER],[RIGHT_PARAMETER],[LEFT_VARIABLE],[RIGHT_VARIABLE],[RANGE_ORDER]) VALUES (@p0,@p1,@p2,@p3,@p4,'',@p5,@p6,@p7,@p8,@p9)",
                sID, sLabel, iType, sLookup, sField, sLeft, sRight, sLeftVar, sRightVar, iOrder)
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

' Runs a Crystal report described by globals. Load shows the loading label and starts
' tmrRunReport. The tick loads the file in gloRptFileName, binds dsReport, sets parameters from
' gloRptParameters and hands the document to the viewer. gloRptOutputMethod then decides the end:
' 2 prints and closes, 1 exports to gloRptExportFileName and closes, and any other value leaves
' the report on screen. The one ReportDocument is shared by the tick and FormClosed, which closes
' it.
Imports System.IO
Public Class frmRptViewer
    ' Kept open while the viewer shows it, and closed with the form, which releases its print job
    ' and temp files.
    Private crd As New CrystalDecisions.CrystalReports.Engine.ReportDocument

    Private Sub frmRptViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblLoading.Visible = True

        ' The report work runs on a later tick, after Load has returned.
        tmrRunReport.Enabled = True
    End Sub

    Private Sub tmrRunReport_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRunReport.Tick
        Dim I As Integer
        Dim x As Integer
        Dim ExportFormatType As CrystalDecisions.Shared.ExportFormatType
        Dim parValues() As String

        ' Turned off first so the tick runs once; the message boxes below would otherwise let
        ' further ticks start the report again.
        tmrRunReport.Enabled = False

        If gloRptFileName = "" Then
            MsgBox("No Report File Specified")
            Me.Close()
            Exit Sub
        End If

        If File.Exists(gloRptFileName) = False Then
            MsgBox("The Report file specified:" & gloRptFileName & " could not be found in the specified directory")
            Me.Close()
            Exit Sub
        End If

        Try
            crd.Load(gloRptFileName)
            crd.SetDataSource(dsReport)

            If gloRptParameters IsNot Nothing Then
                For I = 0 To UBound(gloRptParameters)

                    If gloRptParameters(I) IsNot Nothing Then
                        If gloRptParameters(I) <> "" Then

                            ' Each entry is a name and a value split by Chr(30), as in "PRACTICE"
                            ' & Chr(30) & "A1". The name matches the report's field ignoring case,
                            ' only the first match is set, and unknown names are skipped.
                            parValues = gloRptParameters(I).Split(Chr(30))

                            If crd.ParameterFields.Count > 0 Then
                                For x = 0 To crd.ParameterFields.Count - 1
                                    If crd.ParameterFields(x).Name.ToUpper = parValues(0).ToUpper Then
                                        crd.SetParameterValue(x, parValues(1))
                                        Exit For
                                    End If
                                Next
                            End If

                        End If

                    End If
                Next
            End If

            crv.ReportSource = crd
            lblLoading.Visible = False


            If gloRptOutputMethod = 2 Then 'Print Directly to printer
                ' One collated copy; start and end page 0 print every page.
                crd.PrintToPrinter(1, True, 0, 0)
                Me.Close()

            ElseIf gloRptOutputMethod = 1 Then 'Export To Disk

                ' Codes above 9 or below 0 fall back to CSV.
                Select Case gloRptExportFormat
                    Case 0 'Text File
                        ExportFormatType = CrystalDecisions.Shared.ExportFormatType.Text
                    Case 1 'PDF
                        ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
                    Case 2 'Excel
                        ExportFormatType = CrystalDecisions.Shared.ExportFormatType.Excel
                    Case 3 'HTML
                        ExportFormatType = CrystalDecisions.Shared.ExportFormatType.HTML40
                    Case 4 'CSV
                        ExportFormatType = CrystalDecisions.Shared.ExportFormatType.CharacterSeparatedValues
                    Case 5 'Rich Text
                        ExportFormatType = CrystalDecisions.Shared.ExportFormatType.RichText
                    Case 6 'Tab Separated Text
                        ExportFormatType = CrystalDecisions.Shared.ExportFormatType.TabSeperatedText
                    Case 7 'Excel Record
                        ExportFormatType = CrystalDecisions.Shared.ExportFormatType.ExcelRecord
                    Case 8 'Word
                        ExportFormatType = CrystalDecisions.Shared.ExportFormatType.WordForWindows
                    Case 9 'XML
                        ExportFormatType = CrystalDecisions.Shared.ExportFormatType.Xml
                    Case Else
                        ExportFormatType = CrystalDecisions.Shared.ExportFormatType.CharacterSeparatedValues

                End Select

                crd.ExportToDisk(ExportFormatType, gloRptExportFileName)
                Me.Close()
            End If

        Catch ex As Exception
            ' After an error the form stays open; if the error came after the source was set, the
            ' viewer still shows the report.
            MsgBox(ex.Message)


        End Try

    End Sub

    Private Sub frmRptViewer_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Runs on every close, including the early closes in the tick.
        crd.Close()
    End Sub
End Class

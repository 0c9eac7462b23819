' Stand-in for CrystalDecisions.Windows.Forms.CrystalReportViewer (Crystal Reports is not served):
' a UserControl with the properties src/frmRptViewer.Designer.vb sets. When ReportSource is set it
' shows the report's text (parameters, then the first table's rows) in a read-only TextBox.
Imports System.Drawing
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly mText As New TextBox
        Private mReportSource As Object

        Public Sub New()
            mText.Multiline = True
            mText.ReadOnly = True
            mText.ScrollBars = ScrollBars.Both
            mText.WordWrap = False
            mText.Font = New Font(FontFamily.GenericMonospace, 9.0!)
            mText.Dock = DockStyle.Fill
            Controls.Add(mText)
        End Sub

        Public Property ActiveViewIndex As Integer = -1
        Public Property ShowParameterPanelButton As Boolean = True
        Public Property ShowRefreshButton As Boolean = True

        Public Property ReportSource As Object
            Get
                Return mReportSource
            End Get
            Set(ByVal value As Object)
                mReportSource = value
                Dim report As ReportDocument = TryCast(value, ReportDocument)
                mText.Text = If(report Is Nothing, "", report.ToText().Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf))
            End Set
        End Property
    End Class

End Namespace

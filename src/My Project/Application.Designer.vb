Option Strict On
Option Explicit On

Namespace My

    'frmReportsPro is the main form.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ReportsPro.frmReportsPro
        End Sub
    End Class
End Namespace

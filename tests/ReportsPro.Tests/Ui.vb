Imports System.Data.SqlClient
Imports System.Reflection

Namespace Tests
    ''' <summary>
    ''' Test helpers: answers the program's modal boxes and dialogs as a user would, pumps the UI,
    ''' calls private handlers and reaches the database beside the program's own connection.
    ''' </summary>
    Public Module Ui
        ''' <summary>Texts of the message boxes shown, in order.</summary>
        Public Messages As New List(Of String)
        ''' <summary>
        ''' Answers for the next boxes: a DialogResult name for a message box, the text for an
        ''' input box, the file name (or Cancel) for a file dialog. With none queued, OK.
        ''' </summary>
        Public Answers As New Queue(Of String)
        Private WithEvents tmrAnswer As Timer

        Private Sub tmrAnswer_Tick(sender As Object, e As EventArgs) Handles tmrAnswer.Tick
            For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
                If Not frm.Modal OrElse Not frm.Visible Then Continue For
                Dim sAnswer As String = If(Answers.Count > 0, Answers.Peek, "OK")
                Select Case frm.GetType.Name
                    Case "MessageBoxForm"
                        Messages.Add(Field(frm, "msgbox_text").ToString)
                        frm.DialogResult = CType([Enum].Parse(GetType(DialogResult), sAnswer), DialogResult)
                    Case "DialogForm"
                        ' Mono's FileDialog turns a close by anything but its own button into Cancel.
                        Dim dlg As FileDialog = CType(Field(frm, "owner"), FileDialog)
                        GetType(FileDialog).GetField("disable_form_closed_event", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(dlg, True)
                        If sAnswer = "Cancel" Then
                            frm.DialogResult = DialogResult.Cancel
                        Else
                            dlg.FileName = sAnswer
                            frm.DialogResult = DialogResult.OK
                        End If
                    Case "Form"
                        ' Microsoft.VisualBasic's InputBox.
                        frm.Controls.OfType(Of TextBox).First.Text = sAnswer
                        frm.DialogResult = DialogResult.OK
                    Case "frmSettings"
                        ' The licensing dialog: no key passes the activation check, so a test
                        ' begins behind it by setting the key box's green state itself.
                        Dim dlg As frmSettings = CType(frm, frmSettings)
                        If sAnswer = "Cancel" Then
                            dlg.cmdCancel.PerformClick()
                        Else
                            dlg.txtActivationKey.BackColor = Color.LightGreen
                            dlg.cmdOK.PerformClick()
                        End If
                    Case "frmLookupReportsPro", "frmLookup"
                        ' Picks the row whose first value is the answer.
                        Dim flx As DataGridView = frm.Controls.OfType(Of DataGridView).First
                        flx.CurrentCell = flx.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value.ToString = sAnswer).Cells(0)
                        CType(frm.AcceptButton, Button).PerformClick()
                    Case Else
                        Continue For
                End Select
                If Answers.Count > 0 Then Answers.Dequeue()
                Exit For
            Next
        End Sub

        Private Function Field(obj As Object, sName As String) As Object
            Dim t As Type = obj.GetType
            Do Until t.GetField(sName, BindingFlags.NonPublic Or BindingFlags.Instance) IsNot Nothing
                t = t.BaseType
            Loop
            Return t.GetField(sName, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(obj)
        End Function

        ''' <summary>Calls a handler or routine of a form, private or not.</summary>
        Public Function Invoke(obj As Object, sName As String, ParamArray args() As Object) As Object
            Try
                Return obj.GetType.GetMethod(sName, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(obj, args)
            Catch ex As TargetInvocationException
                Throw ex.InnerException
            End Try
        End Function

        ''' <summary>Clicks a handler that takes (sender, EventArgs).</summary>
        Public Sub Click(frm As Form, sHandler As String)
            Invoke(frm, sHandler, frm, EventArgs.Empty)
        End Sub

        ''' <summary>Runs the message loop (timers, modal boxes) for a while.</summary>
        Public Sub Pump(Optional ms As Integer = 300)
            If tmrAnswer Is Nothing Then tmrAnswer = New Timer With {.Interval = 50, .Enabled = True}
            Dim dtEnd As Date = Now.AddMilliseconds(ms)
            Do While Now < dtEnd
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Loop
        End Sub

        ''' <summary>
        ''' Opens the main window as the program's start does, on the stand-in; the licensing
        ''' dialog it shows is answered with the next answer.
        ''' </summary>
        Public Function StartMain() As frmReportsPro
            Pump(0)
            My.Forms.frmReportsPro.Show()
            Pump()
            Return My.Forms.frmReportsPro
        End Function

        Public Sub CloseAll()
            For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
                frm.Dispose()
            Next
            For Each p As PropertyInfo In My.Forms.GetType.GetProperties
                p.SetValue(My.Forms, Nothing)
            Next
            If cnSQL IsNot Nothing Then cnSQL.Dispose()
            Messages.Clear()
            Answers.Clear()
        End Sub

        ''' <summary>Runs SQL on its own connection; returns the first value of the first row.</summary>
        Public Function Sql(sSQL As String, ParamArray args() As Object) As Object
            Using cn As New SqlConnection(Configuration.ConfigurationManager.ConnectionStrings("ReportsPro").ConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(sSQL, cn)
                    For i As Integer = 0 To args.Length - 1
                        cmd.Parameters.AddWithValue("@p" & i, args(i))
                    Next
                    Return cmd.ExecuteScalar
                End Using
            End Using
        End Function
    End Module
End Namespace

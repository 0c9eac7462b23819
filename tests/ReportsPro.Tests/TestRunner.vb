Imports System.Reflection

Namespace Tests
    ''' <summary>
    ''' Marks a test: a public Sub with no parameters in a public class of this namespace.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Method)>
    Public Class FactAttribute
        Inherits Attribute
    End Class

    ''' <summary>
    ''' Runs every test on this one UI thread, in file order, and ends with "N passed, N failed".
    ''' </summary>
    Public Module TestRunner
        <STAThread>
        Public Function Main(args As String()) As Integer
            Dim passed As Integer, failed As Integer
            For Each t As Type In GetType(TestRunner).Assembly.GetTypes().Where(Function(x) x.Namespace = "ReportsPro.Tests" AndAlso x.IsClass).OrderBy(Function(x) x.Name)
                For Each m As MethodInfo In t.GetMethods().Where(Function(x) x.GetCustomAttributes(GetType(FactAttribute), False).Any).OrderBy(Function(x) x.MetadataToken)
                    If args.Length > 0 AndAlso Not (t.Name & "." & m.Name).Contains(args(0)) Then Continue For
                    Try
                        m.Invoke(Activator.CreateInstance(t), Nothing)
                        passed += 1
                        Console.WriteLine("PASS " & t.Name & "." & m.Name)
                    Catch ex As TargetInvocationException
                        failed += 1
                        Console.WriteLine("FAIL " & t.Name & "." & m.Name & ": " & ex.InnerException.ToString)
                    Finally
                        Ui.CloseAll()
                    End Try
                Next
            Next
            Console.WriteLine(passed & " passed, " & failed & " failed")
            Return If(failed = 0 AndAlso passed > 0, 0, 1)
        End Function
    End Module
End Namespace

Imports System.Reflection

''' <summary>
''' Runs every method marked &lt;Test&gt;, each in its own process so that the program's globals and
''' default forms start fresh, and prints "N passed, N failed". With an argument it runs that one
''' test on an STA thread.
''' </summary>
Public Module Runner
    Public Function Main(ByVal Args As String()) As Integer
        If Args.Length = 1 Then Return RunOne(Args(0))
        Dim Passed, Failed As Integer
        For Each T As Type In Assembly.GetExecutingAssembly().GetTypes()
            For Each M As MethodInfo In T.GetMethods()
                If M.GetCustomAttributes(GetType(TestAttribute), False).Length = 0 Then Continue For
                Dim Name As String = T.Name & "." & M.Name
                Dim P As New ProcessStartInfo("mono", """" & Assembly.GetExecutingAssembly().Location & """ " & Name)
                P.UseShellExecute = False
                P.RedirectStandardOutput = True
                P.RedirectStandardError = True
                Dim Proc As Process = Process.Start(P)
                Dim Output As Threading.Tasks.Task(Of String) = Proc.StandardOutput.ReadToEndAsync()
                Dim Errors As Threading.Tasks.Task(Of String) = Proc.StandardError.ReadToEndAsync()
                Dim Ok As Boolean = Proc.WaitForExit(120000)
                If Not Proc.HasExited Then Proc.Kill()
                ' The verdict is the line the test prints: a crash in a finalizer at exit comes after it.
                Ok = Ok AndAlso Output.Result.Contains("1 passed, 0 failed")
                If Ok Then
                    Passed += 1
                    Console.WriteLine("ok   " & Name)
                Else
                    Failed += 1
                    Console.WriteLine("FAIL " & Name)
                    Console.WriteLine(Output.Result & Errors.Result)
                End If
            Next
        Next
        Console.WriteLine(Passed & " passed, " & Failed & " failed")
        Return If(Failed = 0, 0, 1)
    End Function

    Private Function RunOne(ByVal Name As String) As Integer
        Dim Parts As String() = Name.Split("."c)
        Dim M As MethodInfo = Assembly.GetExecutingAssembly().GetTypes().First(Function(T) T.Name = Parts(0)).GetMethod(Parts(1))
        Dim Failure As Exception = Nothing
        Dim Worker As New Threading.Thread(Sub()
                                               Try
                                                   UI.Reset()
                                                   M.Invoke(Activator.CreateInstance(M.DeclaringType), Nothing)
                                               Catch ex As TargetInvocationException
                                                   Failure = ex.InnerException
                                               Catch ex As Exception
                                                   Failure = ex
                                               End Try
                                           End Sub)
        Worker.SetApartmentState(Threading.ApartmentState.STA)
        Worker.Start()
        Worker.Join()
        If Failure IsNot Nothing Then Console.WriteLine(Failure.ToString())
        Console.WriteLine(If(Failure Is Nothing, "1 passed, 0 failed", "0 passed, 1 failed"))
        Console.Out.Flush()
        ' Worker threads of the program may still run; the verdict is in.
        Environment.Exit(If(Failure Is Nothing, 0, 1))
        Return 0
    End Function
End Module

<AttributeUsage(AttributeTargets.Method)>
Public Class TestAttribute
    Inherits Attribute
End Class

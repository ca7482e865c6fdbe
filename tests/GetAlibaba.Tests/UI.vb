Imports System.Reflection

''' <summary>
''' Helpers for driving the program's forms in the test's own process: answers message boxes (and
''' records their text), pumps the message loop, lays out the files beside the program.
''' </summary>
Public Module UI
    ''' <summary>Texts of the message boxes shown so far, "caption|text".</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Answers for the next message boxes; when empty, Yes / OK is clicked.</summary>
    Public ReadOnly Answers As New Queue(Of DialogResult)
    Private Watcher As Threading.Timer
    Private ReadOnly BoxType As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.MessageBox+MessageBoxForm")

    Public ReadOnly Property Dir As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    ''' <summary>Fresh settings files, empty Task and Data folders, the message box watcher.</summary>
    Public Sub Reset()
        For Each Name As String In {"Config.xml", "Root.xml", "TaskTimes.xml"}
            IO.File.Copy(IO.Path.Combine(Dir, "Pristine", Name), IO.Path.Combine(Dir, Name), True)
        Next
        For Each Folder As String In {"Task", "Data"}
            Dim P As String = IO.Path.Combine(Dir, Folder)
            If IO.Directory.Exists(P) Then IO.Directory.Delete(P, True)
            IO.Directory.CreateDirectory(P)
        Next
        Watcher = New Threading.Timer(AddressOf AnswerBoxes, Nothing, 100, 100)
    End Sub

    Private Sub AnswerBoxes(ByVal State As Object)
        Dim Open As Form()
        Try
            Open = Application.OpenForms.Cast(Of Form)().ToArray()
        Catch ex As InvalidOperationException
            Return
        End Try
        For Each F As Form In Open
            If F.GetType() IsNot BoxType OrElse F.Tag = "answered" OrElse Not F.IsHandleCreated Then Continue For
            F.Tag = "answered"
            Dim Text As String = BoxType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F)
            Dim Buttons As MessageBoxButtons = BoxType.GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F)
            Dim Answer As DialogResult
            SyncLock Messages
                Messages.Add(F.Text & "|" & Text)
                If Answers.Count > 0 Then
                    Answer = Answers.Dequeue()
                ElseIf Buttons = MessageBoxButtons.YesNo OrElse Buttons = MessageBoxButtons.YesNoCancel Then
                    Answer = DialogResult.Yes
                Else
                    Answer = DialogResult.OK
                End If
            End SyncLock
            Dim Click As MethodInfo = BoxType.GetMethod(If(Answer = DialogResult.OK, "Ok", Answer.ToString()) & "Click", BindingFlags.NonPublic Or BindingFlags.Instance)
            F.BeginInvoke(New MethodInvoker(Sub() Click.Invoke(F, New Object() {Nothing, EventArgs.Empty})))
        Next
    End Sub

    ''' <summary>Pumps the message loop until the condition holds; fails after the given seconds.</summary>
    Public Sub WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 20, Optional ByVal What As String = "condition")
        Dim Until As Date = Now.AddSeconds(Seconds)
        Do Until Condition()
            If Now > Until Then Throw New TimeoutException("timed out waiting for " & What)
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Pumps the message loop for a while.</summary>
    Public Sub Pump(Optional ByVal Milliseconds As Integer = 300)
        Dim Until As Date = Now.AddMilliseconds(Milliseconds)
        Do While Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>True when a message box containing the text was shown.</summary>
    Public Function Shown(ByVal Text As String) As Boolean
        SyncLock Messages
            Return Messages.Any(Function(M) M.Contains(Text))
        End SyncLock
    End Function

    ''' <summary>Writes a task file as FrmTaskAdd does, with its counts and state.</summary>
    Public Function WriteTask(ByVal Name As String, Optional ByVal State As Integer = 0, Optional ByVal AllNum As Integer = 10, Optional ByVal FinishNum As Integer = 0) As String
        Dim P As String = IO.Path.Combine(Dir, "Task", Name & ".xml")
        IO.File.WriteAllText(P, "<?xml version=""1.0"" encoding=""utf-8""?>" &
            "<Task Version=""10.9""><TaskName>" & Name & "</TaskName><AllNum>" & AllNum & "</AllNum><FinishNum>" & FinishNum &
            "</FinishNum><Plan>0</Plan><LossTime>00:00:00</LossTime><ItemContext>测试</ItemContext><SoUrl>https://s.1688.com/company/company_search.htm?keywords=test</SoUrl>" &
            "<IfGetCompanyInfo>False</IfGetCompanyInfo><TaskState>" & State & "</TaskState><DbPath>" & Application.StartupPath & "\Data\" & Name & ".mdb</DbPath>" &
            "<PageNum>0</PageNum><InfoNum>0</InfoNum><GetEmail>0</GetEmail><SearchType>Co</SearchType></Task>")
        Return Application.StartupPath & "\Task\" & Name & ".xml"
    End Function

    ''' <summary>An empty task database, a copy of Mode.dll as FrmTaskAdd makes it; returns its connection string.</summary>
    Public Function NewDatabase(ByVal Name As String) As String
        IO.File.Copy(IO.Path.Combine(Dir, "Mode.dll"), IO.Path.Combine(Dir, "Data", Name & ".mdb"))
        Return Database(Name)
    End Function

    ''' <summary>The connection string the program uses for a task's database.</summary>
    Public Function Database(ByVal Name As String) As String
        Return "Provider = Microsoft.Jet.OLEDB.4.0;Data Source =" & Dir & "\Data\" & Name & ".mdb"
    End Function

    ''' <summary>
    ''' Clicks an item that is to end the program: the test passes when the process ends in that click
    ''' and Holds is true then; it fails when the click returns.
    ''' </summary>
    Public Sub ClickToEnd(ByVal Item As ToolStripItem, ByVal Holds As Func(Of Boolean))
        Dim Ending As Boolean = True
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub(s, e)
                                                            If Not Ending Then Return
                                                            ' The runtime's finalizers dispose the forms after this: a thread that cannot dispose one now would hang the exit.
                                                            Dim Left As New Form
                                                            Dim Disposer As New Threading.Thread(AddressOf Left.Dispose) With {.IsBackground = True}
                                                            Disposer.Start()
                                                            If Not Disposer.Join(5000) Then
                                                                Console.WriteLine("check failed: the exit hangs")
                                                            ElseIf Application.OpenForms.Count > 0 Then
                                                                ' A form left open is disposed by the finalizer, where Mono's tool-strip hosts throw.
                                                                Console.WriteLine("check failed: the exit leaves " & Application.OpenForms.Count & " forms open")
                                                            Else
                                                                Console.WriteLine(If(Holds(), "1 passed, 0 failed", "check failed after the exit"))
                                                            End If
                                                        End Sub
        Item.PerformClick()
        Ending = False
        Throw New Exception("check failed: the program still runs after " & Item.Text)
    End Sub

    Public Sub Check(ByVal Condition As Boolean, ByVal Message As String)
        If Not Condition Then Throw New Exception("check failed: " & Message)
    End Sub
End Module

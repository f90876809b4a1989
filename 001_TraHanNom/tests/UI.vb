Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs the program's window code on one thread with a message loop, as the program runs it: the
''' forms' default instances, the timers and the posted messages all belong to that thread.
''' </summary>
Public Module UI
    Private ReadOnly Context As SynchronizationContext = StartThread()

    Private Function StartThread() As SynchronizationContext
        Dim Made As SynchronizationContext = Nothing
        Dim Failure As Exception = Nothing
        Dim Ready As New ManualResetEvent(False)
        Dim T As New Thread(Sub()
                                Try
                                    Made = New WindowsFormsSynchronizationContext()
                                    AddHandler Application.ThreadException, Sub(s, e) Console.WriteLine("Window thread: " & e.Exception.ToString())
                                Catch ex As Exception
                                    Failure = ex
                                Finally
                                    Ready.Set()
                                End Try
                                If Failure Is Nothing Then Application.Run()
                            End Sub)
        T.IsBackground = True
        T.SetApartmentState(ApartmentState.STA)
        T.Start()
        Ready.WaitOne()
        If Failure IsNot Nothing Then Throw New Exception("No window thread (is DISPLAY set?)", Failure)
        Return Made
    End Function

    Public Function Run(Of T)(ByVal Work As Func(Of T)) As T
        Dim Result As T = Nothing
        Dim Failure As Exception = Nothing
        Context.Send(Sub()
                         Try
                             Result = Work()
                         Catch ex As Exception
                             Failure = ex
                         End Try
                     End Sub, Nothing)
        If Failure IsNot Nothing Then Throw New Exception(Failure.Message, Failure)
        Return Result
    End Function

    Public Sub Run(ByVal Work As Action)
        Run(Function()
                Work()
                Return True
            End Function)
    End Sub

    ''' <summary>
    ''' Starts Work on the window thread without waiting, for work that opens a modal dialog.
    ''' </summary>
    Public Sub Post(ByVal Work As Action)
        Context.Post(Sub() Work(), Nothing)
    End Sub

    ''' <summary>
    ''' Waits off the window thread, letting its timers and messages run, until Test holds there.
    ''' </summary>
    Public Function WaitFor(ByVal Test As Func(Of Boolean), Optional ByVal Seconds As Integer = 10) As Boolean
        Dim Until As Date = Now.AddSeconds(Seconds)
        Do
            If Run(Test) Then Return True
            Thread.Sleep(50)
        Loop While Now < Until
        Return False
    End Function

    ''' <summary>
    ''' Raises a control's event as a user's mouse or key would, through its protected On... method.
    ''' </summary>
    Public Sub Raise(ByVal Target As Object, ByVal OnMethod As String, ByVal Args As EventArgs)
        Target.GetType().GetMethod(OnMethod, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, {Args})
    End Sub

    ''' <summary>
    ''' Calls a private handler of a form the way its event would.
    ''' </summary>
    Public Function CallPrivate(ByVal Target As Object, ByVal Name As String, ParamArray Args As Object()) As Object
        Return Target.GetType().GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Target, Args)
    End Function

    ''' <summary>
    ''' Answers the message box the window thread is showing and returns its text.
    ''' </summary>
    Public Function AnswerMessageBox(ByVal Answer As DialogResult) As String
        Dim Box As Form = Nothing
        WaitFor(Function()
                    Box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                    Return Box IsNot Nothing
                End Function)
        Return Run(Function()
                       Dim Text As String = Box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Box)
                       Box.DialogResult = Answer
                       Return Text
                   End Function)
    End Function

    ''' <summary>
    ''' One value read straight from a library file.
    ''' </summary>
    Public Function Query(ByVal File As String, ByVal Sql As String, ParamArray Args As Object()) As Object
        Using Con As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & IO.Path.Combine(Application.StartupPath, "data", File))
            Con.Open()
            Using Cmd As New Mono.Data.Sqlite.SqliteCommand(Sql, Con)
                For Each A In Args
                    Cmd.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter With {.Value = A})
                Next
                Return Cmd.ExecuteScalar()
            End Using
        End Using
    End Function
End Module

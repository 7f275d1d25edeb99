Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test code on one UI thread, where the program's forms and their default instances live,
''' in the program's working folder (data/earthmodel.mv1).
''' </summary>
Public Module UI
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly Thread As Thread = StartThread()

    Private Function StartThread() As Thread
        Dim t As New Thread(Sub()
                                For Each a In Work.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Public Sub Run(ByVal Test As Action)
        Dim Failure As Exception = Nothing
        Dim Done As New ManualResetEventSlim
        Work.Add(Sub()
                     Try
                         IO.Directory.SetCurrentDirectory(IO.Path.GetDirectoryName(GetType(FormStart).Assembly.Location))
                         Test()
                     Catch ex As Exception
                         Failure = ex
                     Finally
                         For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                             f.Close()
                         Next
                         Application.DoEvents()
                         Done.Set()
                     End Try
                 End Sub)
        Done.Wait()
        If Failure IsNot Nothing Then Throw New Exception(Failure.Message, Failure)
    End Sub

    ''' <summary>The start form as the program's start creates it: the application framework's main form.</summary>
    Public Function StartForm() As FormStart
        Dim AppType = GetType(FormStart).Assembly.GetType("MDSimulator12.My.MyApplication")
        Dim App = Activator.CreateInstance(AppType, True)
        AppType.GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(App, Nothing)
        Dim Main As FormStart = AppType.GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(App)
        Main.Show()
        Pump(300)
        Return Main
    End Function

    ''' <summary>Lets the message loop run for the given milliseconds (timers, workers' completion).</summary>
    Public Sub Pump(ByVal Milliseconds As Integer)
        Dim Until = DateTime.Now.AddMilliseconds(Milliseconds)
        Do
            Application.DoEvents()
            Thread.Sleep(5)
        Loop While DateTime.Now < Until
    End Sub

    ''' <summary>Calls a private member of a form, as its event would.</summary>
    Public Function Invoke(ByVal Target As Object, ByVal Name As String, ParamArray Args() As Object) As Object
        Return Target.GetType().GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Target, Args)
    End Function
End Module

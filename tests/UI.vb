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
                         Modal.Answered = Nothing
                         Test()
                         If Modal.Answered IsNot Nothing Then Throw Modal.Answered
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
        ' A new program run: the start form fills MD's input list afresh.
        NudArray.Clear()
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

    ''' <summary>Reads a private field of a form.</summary>
    Public Function Field(ByVal Target As Object, ByVal Name As String) As Object
        Return Target.GetType().GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Target)
    End Function

    ''' <summary>Calls a private member of a form, as its event would.</summary>
    Public Function Invoke(ByVal Target As Object, ByVal Name As String, ParamArray Args() As Object) As Object
        Return Target.GetType().GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Target, Args)
    End Function
End Module

Public Module Modal
    ''' <summary>What an answer to a window threw; UI.Run throws it once the test is through.</summary>
    Friend Answered As Exception

    ''' <summary>Holds a key down or lets it go, as the window's WM_KEYDOWN and WM_KEYUP do.</summary>
    Public Sub Key(ByVal KeyCode As Keys, ByVal Down As Boolean)
        Dim m = Message.Create(IntPtr.Zero, If(Down, &H100, &H101), New IntPtr(CInt(KeyCode)), IntPtr.Zero)
        Application.FilterMessage(m)
    End Sub

    ''' <summary>Holds P over several timer ticks: Paused must read the one flip of the pause all along.</summary>
    Public Sub HoldPauseKey(ByVal Paused As Func(Of Boolean))
        Dim Before = Paused()
        Key(Keys.P, True)
        Try
            UI.Pump(300)
            For n = 1 To 5
                Assert.NotEqual(Before, Paused())
                UI.Pump(130)
            Next
        Finally
            Key(Keys.P, False)
        End Try
    End Sub

    ''' <summary>Once a shown window of the named type (or the given window) is up, hands it to Answer (on the UI thread).</summary>
    Public Sub OnModal(Of TForm As Form)(ByVal Wanted As Object, ByVal Answer As Action(Of TForm))
        Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim Found = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso (f Is Wanted OrElse f.GetType().Name.Equals(Wanted)))
                               If Found Is Nothing Then Exit Sub
                               t.Stop()
                               t.Dispose()
                               Try
                                   Answer(CType(Found, TForm))
                               Catch ex As Exception
                                   ' The window's caller may swallow it, or leave the window open: close it and fail the test.
                                   If Answered Is Nothing Then Answered = ex
                                   If Found.Visible Then Found.Close()
                               End Try
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Types Path into the file dialog when it opens and presses its open/save button.</summary>
    Public Sub AnswerFileDialog(ByVal Dialog As FileDialog, ByVal Path As String)
        Dim Field = Function(Owner As Type, n As String) Owner.GetField(n, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Dialog)
        OnModal(Field(GetType(CommonDialog), "form"), Sub(f As Form)
                                                           CType(Field(GetType(FileDialog), "fileNameComboBox"), Control).Text = Path
                                                           UI.Invoke(Field(GetType(FileDialog), "openSaveButton"), "OnClick", EventArgs.Empty)
                                                       End Sub)
    End Sub

    ''' <summary>Closes the next Count message boxes as they open; returns a box that then holds their texts.</summary>
    Public Function AnswerMessageBox(Optional ByVal Count As Integer = 1, Optional ByVal Said As Text.StringBuilder = Nothing) As Text.StringBuilder
        If Said Is Nothing Then Said = New Text.StringBuilder
        OnModal("MessageBoxForm", Sub(f As Form)
                                      Said.Append(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)).Append(vbLf)
                                      f.Close()
                                      If Count > 1 Then AnswerMessageBox(Count - 1, Said)
                                  End Sub)
        Return Said
    End Function
End Module

''' <summary>
''' The display boxes and measuring of a 3D view, the simulation's or the replay's: all off, all on;
''' a measure started from the menu, its start clicked on the globe, its end put at the target.
''' </summary>
Public Module Views
    Public Sub CheckBoxesAndMeasuring(ByVal AllOn As Control, ByVal AllOff As Control, ByVal StartItem As ToolStripItem, ByVal View As PictureBox, ByVal EndAtTarget As ToolStripItem)
        UI.Invoke(AllOff, "OnClick", EventArgs.Empty)
        UI.Pump(300)
        Assert.DoesNotContain(True, GraphParam.FlagDraw.Skip(1))
        UI.Invoke(AllOn, "OnClick", EventArgs.Empty)
        UI.Pump(300)
        Assert.True(GraphParam.FlagDraw(CHKINDEX_EQUATOR))

        StartItem.PerformClick()
        Dim p As New Point((View.Width - WIDTH_INFOAREA_SIM) \ 2, (View.Height - HEIGHT_INFOAREA_SIM) \ 2)
        Cursor.Position = View.PointToScreen(p)
        UI.Pump(300)
        UI.Invoke(View, "OnClick", New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0))
        Assert.Equal(2, ModeDistance)
        EndAtTarget.PerformClick()
        UI.Pump(300)
        Assert.Equal(3, ModeDistance)
        Assert.Equal(GraphParam.StatBM.pos, GraphParam.VtxMeasure(1))
        Assert.True(GetDownrangeBetween2Pnt(GraphParam.VtxMeasure(0), GraphParam.VtxMeasure(1)) > 0)
    End Sub
End Module

''' <summary>
''' Runs the simulation window from the start screen and checks its launch, steering, display and
''' save behaviour. Run drives one complete automatic-launch engagement at top speed and collects
''' the statuses seen, the record count and a refused overwrite. It also saves the replay file and
''' CSV shared by tests here and by the replay tests, and its Ensure does all this once per test
''' process. Simulate fills in the start form, opens the simulation with the start button, and hands
''' the window to a test body before closing it. RunUntil speeds the simulation up and pumps
''' messages until a condition holds or a time limit passes, while the tests read the window's
''' private state and the shared GraphParam values.
''' </summary>
Public Class SimulationTests

    ''' <summary>シミュレーション開始 opens the simulation paused; once it closes, the mini-map runs again.</summary>
    <Fact>
    Public Sub StartButtonHandsOverToTheSimulationAndBack()
        UI.Run(Sub()
                   Dim f = UI.StartForm()
                   ' Set only by the handler, which proves the simulation window really appeared.
                   Dim Opened As Boolean
                   Modal.OnModal("FormSim", Sub(s As FormSim)
                                                Opened = True
                                                UI.Pump(300)
                                                ' The simulation opens paused and has already drawn
                                                ' a frame.
                                                Assert.True(UI.Field(s, "CalcParam").FlagPause)
                                                Assert.NotNull(s.DispWindow.Image)
                                                ' Holding P must flip the pause once over all the
                                                ' held ticks.
                                                Modal.HoldPauseKey(Function() UI.Field(s, "CalcParam").FlagPause)
                                                s.Close()
                                            End Sub)
                   f.ButtonStart.PerformClick()
                   Assert.True(Opened)
                   ' Cleared so that the check below proves the mini-map was drawn anew after the
                   ' simulation closed.
                   f.MiniMap.Image = Nothing
                   UI.Pump(1000)
                   Assert.True(f.Timer1.Enabled)
                   Assert.NotNull(f.MiniMap.Image)
               End Sub)
    End Sub

    ''' <summary>
    ''' The start screen's default engagement with automatic launch, run at the highest speed to its
    ''' end: the statuses it went through, and the replay file and CSV it was saved as.
    ''' </summary>
    Public Class Run
        ''' <summary>
        ''' Each status in the order it was first seen; a status that returns later is not added
        ''' again.
        ''' </summary>
        Public Shared ReadOnly Statuses As New List(Of Long)
        ''' <summary>
        ''' Unique temporary paths; the CSV shares the replay's name with another extension.
        ''' </summary>
        Public Shared ReadOnly Replay As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".ms12")
        Public Shared ReadOnly Csv As String = Path.ChangeExtension(Replay, ".csv")
        ''' <summary>
        ''' The message text shown when saving over the existing replay.
        ''' </summary>
        Public Shared Refusal As String
        Public Shared Records As Long
        ''' <summary>
        ''' Set before the run, so a run that fails or times out is never repeated; later callers
        ''' get whatever it filled in.
        ''' </summary>
        Private Shared Done As Boolean

        Public Shared Sub Ensure()
            If Done Then Return
            Done = True
            UI.Run(Sub()
                       Dim f = UI.StartForm()
                       ' Index 1 chooses automatic launch.
                       f.CBoxIMLaunch.SelectedIndex = 1
                       Modal.OnModal("FormSim", Sub(s As FormSim)
                                                    s.TrackBarSpeed.Value = s.TrackBarSpeed.Maximum
                                                    ' The window opens paused, so one click sets it
                                                    ' running at the highest speed.
                                                    UI.Invoke(s.ButtonPause, "OnClick", EventArgs.Empty)
                                                    ' Runs until the simulation reports its end, or for
                                                    ' 300 s at most; after a timeout the statuses are
                                                    ' short and the status tests fail.
                                                    Dim Until = DateTime.Now.AddSeconds(300)
                                                    Do
                                                        UI.Pump(100)
                                                        If Not Statuses.Contains(GraphParam.SimStat) Then Statuses.Add(GraphParam.SimStat)
                                                    Loop Until UI.Field(s, "CalcResult").FlagSimEnd OrElse DateTime.Now > Until
                                                    UI.Pump(300)
                                                    ' Adds the final status if it changed during the
                                                    ' pump after the loop.
                                                    If Statuses.Last() <> GraphParam.SimStat Then Statuses.Add(GraphParam.SimStat)
                                                    ' BufferRecordPos is the last filled record index,
                                                    ' so the count is one more.
                                                    Records = UI.Field(s, "BufferRecordPos") + 1
                                                    ' The same save button writes both files; only the
                                                    ' answered file name differs.
                                                    Modal.AnswerFileDialog(s.SaveFileDialog1, Replay)
                                                    UI.Invoke(s.ButtonSave, "OnClick", EventArgs.Empty)
                                                    Modal.AnswerFileDialog(s.SaveFileDialog1, Csv)
                                                    UI.Invoke(s.ButtonSave, "OnClick", EventArgs.Empty)
                                                    ' Past the dialog's own overwrite question, to the program's refusal.
                                                    s.SaveFileDialog1.OverwritePrompt = False
                                                    ' Saving again to the replay path must be refused
                                                    ' with a message, which is caught here.
                                                    Dim Said = Modal.AnswerMessageBox()
                                                    Modal.AnswerFileDialog(s.SaveFileDialog1, Replay)
                                                    UI.Invoke(s.ButtonSave, "OnClick", EventArgs.Empty)
                                                    ' Trimmed because each caught message text ends in a
                                                    ' line feed.
                                                    Refusal = Said.ToString().Trim()
                                                    s.Close()
                                                End Sub)
                       f.ButtonStart.PerformClick()
                   End Sub)
        End Sub
    End Class

    <Fact>
    Public Sub AutomaticLaunchRunsFromUndetectedThroughEngagingToSuccess()
        Run.Ensure()
        ' The run starts undetected, passes through tracking and engaging, and ends in success.
        Assert.Equal(STATUS_NOTFOUND, Run.Statuses.First())
        Assert.Contains(STATUS_TRACKING, Run.Statuses)
        Assert.Contains(STATUS_ENGAGING, Run.Statuses)
        Assert.Equal(STATUS_SUCCESS, Run.Statuses.Last())
    End Sub

    <Fact>
    Public Sub RunIsSavedAsAReplayFileThatIsNeverOverwritten()
        Run.Ensure()
        ' More than 100 records and a replay file over 1000 bytes show the run was saved in full.
        Assert.True(Run.Records > 100)
        Assert.Equal("リプレイファイルを既存のファイルに上書きすることはできません", Run.Refusal)
        Dim Bytes = File.ReadAllBytes(Run.Replay)
        Assert.True(Bytes.Length > 1000)
    End Sub

    <Fact>
    Public Sub RunIsSavedAsACsvOfTheTargetsFlight()
        Run.Ensure()
        Dim Lines = File.ReadAllLines(Run.Csv)
        Assert.StartsWith("""ミサイルの名称"",""ノドン""", Lines(0))
        ' The settings rows come first; the data starts at the row headed by the time column.
        Dim Header = Array.FindIndex(Lines, Function(l) l.StartsWith("""時刻(秒)"""))
        ' The header and the first data row both have 17 fields, and more than 100 rows follow the
        ' header.
        Assert.Equal(17, Lines(Header).Split(","c).Length)
        Assert.Equal(17, Lines(Header + 1).Split(","c).Length)
        Assert.True(Lines.Length - Header > 100)
    End Sub

    ''' <summary>Opens the simulation from the start screen and runs View in it.</summary>
    Private Shared Sub Simulate(ByVal Setup As Action(Of FormStart), ByVal View As Action(Of FormSim))
        ' Setup fills the start form, and the window handler is registered before the start button
        ' is clicked.
        UI.Run(Sub()
                   Dim f = UI.StartForm()
                   Setup(f)
                   Modal.OnModal("FormSim", Sub(s As FormSim)
                                                Try
                                                    UI.Pump(300)
                                                    View(s)
                                                Finally
                                                    ' Closing the window in Finally lets the start
                                                    ' button's click return even when View fails.
                                                    s.Close()
                                                End Try
                                            End Sub)
                   f.ButtonStart.PerformClick()
               End Sub)
    End Sub

    ''' <summary>Runs the simulation at the highest speed until Done holds.</summary>
    Private Shared Sub RunUntil(ByVal s As FormSim, ByVal Done As Func(Of Boolean))
        s.TrackBarSpeed.Value = s.TrackBarSpeed.Maximum
        ' The pause button toggles, so it is clicked only when the simulation is paused; clicking
        ' while it runs would stop it.
        If UI.Field(s, "CalcParam").FlagPause Then UI.Invoke(s.ButtonPause, "OnClick", EventArgs.Empty)
        ' A 120 s limit; on timeout RunUntil simply returns and the caller's assertions fail.
        Dim Until = DateTime.Now.AddSeconds(120)
        Do
            UI.Pump(50)
        Loop Until Done() OrElse DateTime.Now > Until
    End Sub

    <Fact>
    Public Sub ManualLaunchOnSpaceSteeringKeysAndImpactPrediction()
        Simulate(Sub(f)
                     ' The custom target entry in its first flight phase.
                     f.CBoxBM.SelectedIndex = BMINDEX_CST
                     f.CBoxBMPhase.SelectedIndex = 0
                     NudArray(41L).Value = 1
                     NudArray(42L).Value = 1
                 End Sub,
                 Sub(s)
                     ' After the boost: the arrow keys and B push the target, and its impact is predicted.
                     RunUntil(s, Function() GraphParam.TimeCount > 1250000)
                     ' By then a target point has been computed, so it is no longer the zero
                     ' vector.
                     Assert.False(GraphParam.VtxBMTgt.x = 0 And GraphParam.VtxBMTgt.y = 0 And GraphParam.VtxBMTgt.z = 0)
                     ' Holding Up and B for 400 ms gives the target both boost vectors; once they
                     ' are released, VecBstU drops back to zero.
                     Modal.Key(Keys.Up, True)
                     Modal.Key(Keys.B, True)
                     UI.Pump(400)
                     Assert.True(VSizeD(GraphParam.VecBstU) > 0)
                     Assert.True(VSizeD(GraphParam.VecBstH) > 0)
                     Modal.Key(Keys.Up, False)
                     Modal.Key(Keys.B, False)
                     UI.Pump(400)
                     Assert.Equal(0.0, VSizeD(GraphParam.VecBstU))

                     ' Manual launch: launchable waits for Space.
                     RunUntil(s, Function() GraphParam.SimStat = STATUS_POSSIBLE)
                     ' A further second at launchable shows that nothing launches without Space.
                     UI.Pump(1000)
                     Assert.Equal(STATUS_POSSIBLE, GraphParam.SimStat)
                     Assert.False(GraphParam.StatIM.flaglaunch)
                     ' Pressing and releasing Space launches the interceptor, and the status turns
                     ' to engaging.
                     Modal.Key(Keys.Space, True)
                     UI.Pump(400)
                     Modal.Key(Keys.Space, False)
                     UI.Pump(400)
                     Assert.True(GraphParam.StatIM.flaglaunch)
                     Assert.Equal(STATUS_ENGAGING, GraphParam.SimStat)
                 End Sub)
    End Sub

    <Fact>
    Public Sub CamerasDisplayBoxesMeasuringAndHelp()
        Simulate(Sub(f)
                     ' Index 1 sets the external-radar control, which enables its camera and gaze.
                     f.CBoxIMControl.SelectedIndex = 1
                 End Sub,
                 Sub(s)
                     ' The external radar's camera cannot look at the external radar: the gaze moves to the target.
                     s.RButtonGaze6.Checked = True
                     s.RButtonCam5.Checked = True
                     Assert.False(s.RButtonGaze6.Checked)
                     Assert.True(s.RButtonGaze3.Checked)
                     ' Camera 2 is mode 1, in which the zoom bar is disabled.
                     s.RButtonCam2.Checked = True
                     UI.Pump(300)
                     Assert.Equal(1, GraphParam.CamMode)
                     Assert.False(s.TrackBarZoom.Enabled)
                     s.RButtonCam1.Checked = True
                     UI.Pump(300)
                     Assert.Equal(0, GraphParam.CamMode)

                     ' Clearing the M box also clears the IM and BM boxes.
                     s.CHKBoxMarkerM.Checked = False
                     Assert.False(s.CHKBoxMarkerIM.Checked Or s.CHKBoxMarkerBM.Checked)
                     Views.CheckBoxesAndMeasuring(s.ButtonCheckAll, s.ButtonClearAll, s.RClickMenuPntStart, s.DispWindow, s.標的ミサイルの位置を終点にするToolStripMenuItem)

                     ' Help is visible right after the click, in a single window.
                     UI.Invoke(s.ButtonHelp, "OnClick", EventArgs.Empty)
                     Assert.True(Application.OpenForms.OfType(Of FormHelpSIM)().Single().Visible)
                 End Sub)
    End Sub

    <Fact>
    Public Sub WithoutALaunchTheTargetImpacts()
        ' The default start settings, with no launch made, run to their end.
        Simulate(Sub(f)
                 End Sub,
                 Sub(s)
                     RunUntil(s, Function() UI.Field(s, "CalcResult").FlagSimEnd)
                     UI.Pump(300)
                     Assert.False(GraphParam.StatIM.flaglaunch)
                     ' The interceptor never launched, and the target's crash ends the run.
                     Assert.Equal(STATUS_BM_CRASH, GraphParam.SimStat)
                 End Sub)
    End Sub

End Class

''' <summary>
''' Drives the replay window end to end, using a replay file that SimulationTests.Run saves once and
''' shares. The Replay helper answers the start form's open dialog with a file name and hands the
''' replay window to a test body when it appears. It closes the window afterwards and checks that
''' the start form's timer runs again. The tests read the replay's private fields and shared records
''' and compare them with the simulation run: record count, statuses, CSV values and settings. Other
''' tests rewrite a saved file to check a rejected file, an external-radar run and the trail length.
''' </summary>
Public Class ReplayTests

    ''' <summary>リプレイ開始 with the given file; Play runs inside the replay window.</summary>
    Private Shared Sub Replay(ByVal FileName As String, ByVal Play As Action(Of FormReplay))
        ' The answers are set up before the click, because the click opens the dialog and then the
        ' replay window, and the timer handlers must already be polling when they appear.
        UI.Run(Sub()
                   Dim f = UI.StartForm()
                   Modal.AnswerFileDialog(f.OpenFileDialogReplay, FileName)
                   Modal.OnModal("FormReplay", Sub(r As FormReplay)
                                                   Try
                                                       Play(r)
                                                   Finally
                                                       ' Closing the window in Finally lets the click
                                                       ' return even when Play fails; OnModal keeps the
                                                       ' failure and UI.Run throws it afterwards.
                                                       r.Close()
                                                   End Try
                                               End Sub)
                   f.ButtonReplay.PerformClick()
                   UI.Pump(500)
                   ' Once the replay window has closed, the start screen's timer must be running
                   ' again.
                   Assert.True(f.Timer1.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub ReplayReadsTheSavedRunAndPlaysSeeksAndRewinds()
        ' Builds the shared simulation run and its replay file on first use; later tests reuse
        ' them.
        SimulationTests.Run.Ensure()
        Replay(SimulationTests.Run.Replay,
               Sub(r)
                   ' The replay holds every record the simulation buffered; Run.Records is that
                   ' buffer's last position plus one.
                   Assert.Equal(SimulationTests.Run.Records, FormReplay.ReplayRecord.Length)
                   ' The run was made with automatic launch chosen (index 1), and the replay's
                   ' settings keep that choice.
                   Assert.Equal(1, FormReplay.ReplaySetting.CBoxIMFireSelect)
                   Assert.True(r.TimeCountIMF > 0)
                   ' A replay opens paused.
                   Assert.True(UI.Field(r, "FlagPause"))
                   r.TrackBarSpeed.Value = r.TrackBarSpeed.Maximum
                   ' A left click on the pause button starts playback, and at the highest speed
                   ' 600 ms moves it past time 0.
                   UI.Invoke(r.ButtonPause, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                   UI.Pump(600)
                   Dim Now As Long = UI.Field(r, "TimeCountNow")
                   Assert.True(Now > 0)
                   ' The status shown is the one stored in the record at the current time, so
                   ' TimeCountNow indexes ReplayRecord directly.
                   Assert.Equal(FormReplay.ReplayRecord(Now).SimStat, GraphParam.SimStat)
                   Assert.StartsWith("時刻：", r.Label13.Text)

                   ' The seek bar's maximum maps to the last record: with N records, TimeCountNow
                   ' becomes N - 1.
                   r.TrackBarTimeSeek.Value = r.TrackBarTimeSeek.Maximum
                   UI.Invoke(r.TrackBarTimeSeek, "OnScroll", EventArgs.Empty)
                   UI.Pump(300)
                   Assert.Equal(FormReplay.ReplayRecord.Length - 1, UI.Field(r, "TimeCountNow"))
                   ' The last record holds the run's final status, the success that the simulation
                   ' tests expect.
                   Assert.Equal(STATUS_SUCCESS, GraphParam.SimStat)
                   ' Played to its end, the replay pauses there.
                   Assert.True(UI.Field(r, "FlagPause"))

                   ' Stop rewinds to index 0 and leaves the replay paused.
                   UI.Invoke(r.ButtonStop, "OnClick", EventArgs.Empty)
                   Assert.Equal(0, UI.Field(r, "TimeCountNow"))
                   Assert.True(UI.Field(r, "FlagPause"))
                   ' Holding P over several timer ticks must flip the pause once, not once per
                   ' tick.
                   Modal.HoldPauseKey(Function() UI.Field(r, "FlagPause"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ReplayExportsCsvShowsItsSettingsAndHelp()
        SimulationTests.Run.Ensure()
        ' A fresh temporary name, so the export never meets an existing file.
        Dim Csv = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".csv")
        Replay(SimulationTests.Run.Replay,
               Sub(r)
                   ' The dialog is answered before the click, and the export is written by the
                   ' time Invoke returns, so the file can be read at once.
                   Modal.AnswerFileDialog(r.SaveFileDialog1, Csv)
                   UI.Invoke(r.ButtonSave, "OnClick", EventArgs.Empty)
                   Dim Rows = File.ReadAllLines(Csv)
                   ' The first row names the missile, as in the simulation's own CSV.
                   Assert.StartsWith("""ミサイルの名称"",""ノドン""", Rows(0))
                   ' The total acceleration at 0 s, the target's thrust included, as the simulation's CSV has it.
                   Dim Total = Function(Lines As String()) Lines(Array.FindIndex(Lines, Function(l) l.StartsWith("""時刻(秒)""")) + 1).Split(","c)(Array.IndexOf(CSVItem, "加速度(全体)(G)"))
                   ' Total finds the header row, takes the row after it, and picks the column at
                   ' the index of the total-acceleration item in CSVItem.
                   Assert.Equal(Total(File.ReadAllLines(SimulationTests.Run.Csv)), Total(Rows))
                   ' A row every CSV interval: ten times the interval, about a tenth of the rows.
                   r.NudCSVItv.Value = 1D
                   ' A second file, so the first export stays available for comparison.
                   Modal.AnswerFileDialog(r.SaveFileDialog1, Csv & ".csv")
                   UI.Invoke(r.ButtonSave, "OnClick", EventArgs.Empty)
                   ' With an interval of 1 the export must shrink; the bound allows at most a
                   ' fifth of the first export's lines, e.g. 200 for 1000.
                   Assert.InRange(File.ReadAllLines(Csv & ".csv").Length, 1, Rows.Length \ 5)

                   Dim Shown As String = Nothing
                   ' The settings window is caught as it opens; its interceptor name is read and
                   ' the window is closed.
                   Modal.OnModal("FormDispConfig", Sub(d As FormDispConfig)
                                                       Shown = d.LabelIMName.Text
                                                       d.Close()
                                                   End Sub)
                   UI.Invoke(r.ButtonDisp, "OnClick", EventArgs.Empty)
                   ' The window shows the name of the interceptor chosen in the replay's settings.
                   Assert.Equal(IMName(FormReplay.ReplaySetting.CBoxIMSelect), Shown)

                   UI.Invoke(r.ButtonHelp, "OnClick", EventArgs.Empty)
                   ' Help is already visible when Invoke returns, and exactly one help window is
                   ' open.
                   Assert.True(Application.OpenForms.OfType(Of FormHelpReplay)().Single().Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub AFileThatIsNoReplayEndsInTheStartScreen()
        ' GetTempFileName creates the file; three bytes leave it too short for the replay layout.
        Dim TooShort = Path.GetTempFileName()
        File.WriteAllBytes(TooShort, New Byte() {1, 2, 3})
        ' Reads through the replay layout, but holds the settings and launch step and no records.
        Dim NoRecords = Path.GetTempFileName()
        Dim FileNo = FreeFile()
        FileOpen(FileNo, NoRecords, OpenMode.Binary)
        ' A default-valued SimConfig, written in binary mode where the replay's settings block
        ' sits.
        FilePut(FileNo, New SimConfig)
        FilePut(FileNo, 0L)
        FileClose(FileNo)
        ' Both files must fail the same way.
        For Each NotReplay In {TooShort, NoRecords}
            UI.Run(Sub()
                       Dim f = UI.StartForm()
                       Modal.AnswerFileDialog(f.OpenFileDialogReplay, NotReplay)
                       ' Registered before the click so the failure message is caught and closed;
                       ' its text is trimmed because each caught text ends in a line feed.
                       Dim Said = Modal.AnswerMessageBox()
                       f.ButtonReplay.PerformClick()
                       UI.Pump(500)
                       Assert.Equal("ファイルを開くのに失敗しました", Said.ToString().Trim())
                       ' No replay window opens, and the start screen carries on: its timer runs
                       ' and its mini-map is drawn.
                       Assert.Empty(Application.OpenForms.OfType(Of FormReplay)())
                       Assert.True(f.Timer1.Enabled)
                       Assert.NotNull(f.MiniMap.Image)
                   End Sub)
        Next
    End Sub

    <Fact>
    Public Sub ReplayCamerasDisplayBoxesAndMeasuring()
        SimulationTests.Run.Ensure()
        Replay(SimulationTests.Run.Replay,
               Sub(r)
                   ' Gives the replay time to draw before its controls are checked.
                   UI.Pump(300)
                   ' The run was in direct control with no thrusters: no external radar, no thruster acceleration.
                   Assert.Equal(0, FormReplay.ReplaySetting.CBoxControlModeSelect)
                   ' Or evaluates every operand, so each of the four controls must be disabled.
                   Assert.False(r.RButtonCam5.Enabled Or r.RButtonGaze6.Enabled Or r.CHKBoxMarkerRE.Enabled Or r.CHKBoxAccelThrustFB.Enabled)
                   Assert.False(r.CHKBoxMarkerRE.Checked Or r.CHKBoxAccelThrustFB.Checked)
                   ' Camera buttons map to the mode one below their number: camera 3 is mode 2 and
                   ' puts the camera at the target's position, and camera 1 is mode 0.
                   r.RButtonCam3.Checked = True
                   UI.Pump(300)
                   Assert.Equal(2, GraphParam.CamMode)
                   Assert.Equal(GraphParam.StatBM.pos, PosCam)
                   r.RButtonCam1.Checked = True
                   UI.Pump(300)
                   Assert.Equal(0, GraphParam.CamMode)

                   ' The same display-box and measuring checks that the simulation window passes.
                   Views.CheckBoxesAndMeasuring(r.ButtonCheckAll, r.ButtonClearAll, r.RClickMenuPntStart, r.DispWindow, r.標的ミサイルの位置を終点にするToolStripMenuItem)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExternalRadarCameraLeavesTheExternalRadarGaze()
        SimulationTests.Run.Ensure()
        ' The saved run, as a run with an external radar (LOR).
        Dim Lor = Path.ChangeExtension(SimulationTests.Run.Replay, ".lor.ms12")
        File.Copy(SimulationTests.Run.Replay, Lor, True)
        Dim Setting As SimConfig
        Dim FileNo = FreeFile()
        FileOpen(FileNo, Lor, OpenMode.Binary)
        ' The settings sit at the start of the file: they are read at byte 1, the control mode is
        ' set to 1, and they are written back at byte 1, leaving the records as they were.
        FileGet(FileNo, Setting, 1)
        Setting.CBoxControlModeSelect = 1
        FilePut(FileNo, Setting, 1)
        FileClose(FileNo)
        Replay(Lor,
               Sub(r)
                   ' Gaze 6 first, then camera 5: switching to the external radar's camera must
                   ' move the gaze off it and onto gaze 3.
                   r.RButtonGaze6.Checked = True
                   r.RButtonCam5.Checked = True
                   Assert.False(r.RButtonGaze6.Checked)
                   Assert.True(r.RButtonGaze3.Checked)
               End Sub)
    End Sub

    <Fact>
    Public Sub TrailSpansTheTrailLengthOrTheWholeRun()
        SimulationTests.Run.Ensure()
        ' Both trail modes, each with a track length of 300.
        For Each Auto In {True, False}
            UI.Run(Sub()
                       Dim f = UI.StartForm()
                       f.CHKBoxAutoTrail.Checked = Auto
                       f.NudTrackLength.Value = 300
                       Modal.AnswerFileDialog(f.OpenFileDialogReplay, SimulationTests.Run.Replay)
                       Modal.OnModal("FormReplay", Sub(r As FormReplay)
                                                       ' An automatic trail spans every record; otherwise
                                                       ' the trail is ten times the track length, 300 × 10
                                                       ' = 3000.
                                                       Assert.Equal(If(Auto, FormReplay.ReplayRecord.Length, 3000), UI.Field(r, "TrailLength"))
                                                       r.Close()
                                                   End Sub)
                       f.ButtonReplay.PerformClick()
                   End Sub)
        Next
    End Sub

End Class

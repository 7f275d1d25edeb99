Imports System.IO

Public Class SimulationTests

    ''' <summary>シミュレーション開始 opens the simulation paused; once it closes, the mini-map runs again.</summary>
    <Fact>
    Public Sub StartButtonHandsOverToTheSimulationAndBack()
        UI.Run(Sub()
                   Dim f = UI.StartForm()
                   Dim Opened As Boolean
                   Modal.OnModal("FormSim", Sub(s As FormSim)
                                                Opened = True
                                                UI.Pump(300)
                                                Assert.True(UI.Field(s, "CalcParam").FlagPause)
                                                Assert.NotNull(s.DispWindow.Image)
                                                s.Close()
                                            End Sub)
                   f.ButtonStart.PerformClick()
                   Assert.True(Opened)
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
        Public Shared ReadOnly Statuses As New List(Of Long)
        Public Shared ReadOnly Replay As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".ms12")
        Public Shared ReadOnly Csv As String = Path.ChangeExtension(Replay, ".csv")
        Public Shared Refusal As String
        Public Shared Records As Long
        Private Shared Done As Boolean

        Public Shared Sub Ensure()
            If Done Then Return
            Done = True
            UI.Run(Sub()
                       Dim f = UI.StartForm()
                       f.CBoxIMLaunch.SelectedIndex = 1
                       Modal.OnModal("FormSim", Sub(s As FormSim)
                                                    s.TrackBarNF1.Value = s.TrackBarNF1.Maximum
                                                    UI.Invoke(s.ButtonPause, "OnClick", EventArgs.Empty)
                                                    Dim Until = DateTime.Now.AddSeconds(300)
                                                    Do
                                                        UI.Pump(100)
                                                        If Not Statuses.Contains(GraphParam.SimStat) Then Statuses.Add(GraphParam.SimStat)
                                                    Loop Until UI.Field(s, "CalcResult").FlagSimEnd OrElse DateTime.Now > Until
                                                    UI.Pump(300)
                                                    If Statuses.Last() <> GraphParam.SimStat Then Statuses.Add(GraphParam.SimStat)
                                                    Records = UI.Field(s, "BufferRecordPos") + 1
                                                    Modal.AnswerFileDialog(s.SaveFileDialog1, Replay)
                                                    UI.Invoke(s.ButtonSave, "OnClick", EventArgs.Empty)
                                                    Modal.AnswerFileDialog(s.SaveFileDialog1, Csv)
                                                    UI.Invoke(s.ButtonSave, "OnClick", EventArgs.Empty)
                                                    ' Past the dialog's own overwrite question, to the program's refusal.
                                                    s.SaveFileDialog1.OverwritePrompt = False
                                                    Dim Said = Modal.AnswerMessageBox()
                                                    Modal.AnswerFileDialog(s.SaveFileDialog1, Replay)
                                                    UI.Invoke(s.ButtonSave, "OnClick", EventArgs.Empty)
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
        Assert.Equal(STATUS_NOTFOUND, Run.Statuses.First())
        Assert.Contains(STATUS_TRACKING, Run.Statuses)
        Assert.Contains(STATUS_ENGAGING, Run.Statuses)
        Assert.Equal(STATUS_SUCCESS, Run.Statuses.Last())
    End Sub

    <Fact>
    Public Sub RunIsSavedAsAReplayFileThatIsNeverOverwritten()
        Run.Ensure()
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
        Assert.True(Lines.Length > 100)
    End Sub

End Class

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

End Class

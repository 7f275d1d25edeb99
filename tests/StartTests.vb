''' <summary>
''' Checks that the start form, built the way the program's start builds it, is visible, is the
''' project's default FormStart instance and holds its preset lists.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartFormLoadsThroughTheProgramsStartWithItsPresets()
        UI.Run(Sub()
                   Dim f = UI.StartForm()
                   Assert.True(f.Visible)
                   Assert.Same(f, MDSimulator12.My.MyProject.Forms.FormStart)
                   Assert.Equal(IMName.Length, f.CBoxIM.Items.Count)
                   Assert.Equal(8, f.CBoxBM.Items.Count)
                   Assert.Equal(53.0, FormStart.IMIniSetting(1, 0))
               End Sub)
    End Sub

End Class

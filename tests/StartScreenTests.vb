''' <summary>
''' Checks the start screen on its own: the mini-map's globe and text panel, presets that fill and
''' lock inputs, and the trajectory preview. It also covers key and mouse control of the mini-map,
''' settings files and numeric key filtering. Each test builds a fresh start form through
''' UI.StartForm, drives its controls directly or through private handlers, and reads private fields
''' and the shared globals the form sets. ClickMiniMapCentre moves the real cursor over the middle
''' of the globe so that the form computes the 3D point under it, clicks there, and returns that
''' point for the click-mode tests to compare with.
''' </summary>
Public Class StartScreenTests

    <Fact>
    Public Sub MiniMapShowsTheGlobeAndTheTrajectoryPanel()
        UI.Run(Sub()
                   Dim f = UI.StartForm()
                   UI.Pump(1000)
                   ' After a second the preview trajectory has been computed and the mini-map
                   ' holds a frame.
                   Assert.True(UI.Field(f, "FlagCalcTrajectoryFinish"))
                   Dim Frame As Bitmap = f.MiniMap.Image
                   Assert.NotNull(Frame)
                   ' The text panel's grey at the bottom, drawn over the black sky.
                   Assert.Equal(Color.FromArgb(&H64, &H64, &H64).ToArgb(), Frame.GetPixel(Frame.Width - 2, Frame.Height - 2).ToArgb())
               End Sub)
    End Sub

    <Fact>
    Public Sub PresetsFillAndLockTheirInputsAndCustomEntriesUnlockThem()
        UI.Run(Sub()
                   Dim f = UI.StartForm()
                   ' A preset fills the diameter from column 0 of its initial settings, locks the
                   ' input, and sets its type label.
                   f.CBoxIM.SelectedIndex = IMINDEX_THAAD
                   UI.Pump(300)
                   Assert.Equal(CDec(FormStart.IMIniSetting(IMINDEX_THAAD, 0)), NudArray(NUDINDEX_IMDIA).Value)
                   Assert.False(NudArray(NUDINDEX_IMDIA).Enabled)
                   Assert.Equal(IMTypeName(IMTYPE_THAAD), f.LabelIMType.Text)
                   ' A custom entry unlocks the input again.
                   f.CBoxIM.SelectedIndex = IMINDEX_CSTS
                   UI.Pump(300)
                   Assert.True(NudArray(NUDINDEX_IMDIA).Enabled)

                   ' Target presets fill and lock input 36 in the same way.
                   f.CBoxBM.SelectedIndex = BMINDEX_SCUD
                   UI.Pump(300)
                   Assert.Equal(CDec(FormStart.BMIniSetting(BMINDEX_SCUD, 0)), NudArray(36L).Value)
                   Assert.False(NudArray(36L).Enabled)
                   ' The cruise-missile box and the flight phase steer each other and the target choice.
                   f.CHKBoxCruise.Checked = True
                   ' Ticking cruise selects flight phase 1 and the custom target; choosing phase 0
                   ' unticks it.
                   Assert.Equal(1, f.CBoxBMPhase.SelectedIndex)
                   Assert.Equal(BMINDEX_CST, f.CBoxBM.SelectedIndex)
                   f.CBoxBMPhase.SelectedIndex = 0
                   Assert.False(f.CHKBoxCruise.Checked)
               End Sub)
    End Sub

    <Fact>
    Public Sub TrajectoryPreviewFollowsTheTargetInputs()
        UI.Run(Sub()
                   Dim f = UI.StartForm()
                   UI.Pump(800)
                   ' The preview trajectory reaches the ground, with a downrange between 100000
                   ' and 5000000 and a positive flight time.
                   Assert.True(UI.Field(f, "FlagBMHit"))
                   Dim Range As Double = UI.Field(f, "DownRange")
                   Assert.InRange(Range, 100000.0, 5000000.0)
                   Assert.True(UI.Field(f, "FlightTime") > 0)
                   ' Changing input 45 recomputes the preview, so the downrange changes.
                   NudArray(45L).Value = 30
                   UI.Pump(800)
                   Assert.NotEqual(Range, UI.Field(f, "DownRange"))
               End Sub)
    End Sub

    <Fact>
    Public Sub MiniMapKeysMoveTheCameraAndTheCentre()
        UI.Run(Sub()
                   Dim f = UI.StartForm()
                   ' Keys go through Application.FilterMessage, so the form's message filter sees
                   ' them without focus; F12 changes the camera distance and T raises the gaze
                   ' latitude.
                   Dim Dist = CamDist
                   Modal.Key(Keys.F12, True)
                   UI.Pump(300)
                   Modal.Key(Keys.F12, False)
                   Assert.NotEqual(Dist, CamDist)
                   Dim Lat = LatGaze
                   Modal.Key(Keys.T, True)
                   UI.Pump(300)
                   Modal.Key(Keys.T, False)
                   Assert.True(LatGaze > Lat)
               End Sub)
    End Sub

    ''' <summary>Moves the mouse over the middle of the globe and clicks there.</summary>
    Private Shared Function ClickMiniMapCentre(ByVal f As FormStart) As DX.VECTOR_D
        ' The middle across, and the middle of the height that lies above the bottom 120 pixels.
        Dim p As New Point(f.MiniMap.Width \ 2, (f.MiniMap.Height - 120) \ 2)
        ' The real cursor is moved because the form computes the globe point under it while
        ' hovering; the point is read after the pump and before the click.
        Cursor.Position = f.MiniMap.PointToScreen(p)
        UI.Pump(300)
        Dim Hit = PosCursor3D
        UI.Invoke(f.MiniMap, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0))
        Return Hit
    End Function

    <Fact>
    Public Sub ClickPlacesTheInterceptorAtTheClickedPoint()
        UI.Run(Sub()
                   Dim f = UI.StartForm()
                   f.CBoxClickMode.SelectedIndex = 0
                   Dim Hit = ClickMiniMapCentre(f)
                   ' A non-zero hit shows that the cursor was over the globe.
                   Assert.False(Hit.x = 0 And Hit.y = 0 And Hit.z = 0)
                   Dim Head = CalcArgForVec(Hit)
                   ' The inputs hold whole degrees without a sign: an argv of 0.6 or -0.6 rad is
                   ' 34.38 degrees, stored as 34.
                   Assert.Equal(Math.Truncate(Math.Abs(Head.argv * R2D)), NudArray(NUDINDEX_IMLAT1).Value)
                   Assert.Equal(Math.Truncate(Math.Abs(Head.argh * R2D)), NudArray(NUDINDEX_IMLON1).Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub ClickModesMeasureAndMoveTheCentre()
        UI.Run(Sub()
                   Dim f = UI.StartForm()
                   ' Mode 3 starts a measure (ModeDistance 1), the click sets its start (2), and
                   ' the menu item puts its end at the target (3).
                   f.CBoxClickMode.SelectedIndex = 3
                   Assert.Equal(1, ModeDistance)
                   ClickMiniMapCentre(f)
                   Assert.Equal(2, ModeDistance)
                   UI.Pump(300)
                   f.標的ミサイルの位置を終点にするToolStripMenuItem.PerformClick()
                   Assert.Equal(3, ModeDistance)
                   Assert.True(GetDownrangeBetween2Pnt(VtxMeasure(0), VtxMeasure(1)) > 0)
                   ' Bearings rest on CalcArgForVec: on the equator a quarter turn from x the longitude is 90 degrees, at a pole 0.
                   Assert.Equal(90.0, CalcArgForVec(VGetD(0, 0, RADIUS)).argh * R2D, 9)
                   ' At the pole on y, argh is exactly 0.
                   Assert.Equal(0.0, CalcArgForVec(VGetD(0, RADIUS, 0)).argh)
                   UI.Pump(300)
                   ' Putting the interceptor at the measure's end copies input 30's value into its
                   ' latitude and returns measuring to mode 1.
                   f.終点に迎撃ミサイルを配置ToolStripMenuItem.PerformClick()
                   Assert.Equal(NudArray(30L).Value, NudArray(NUDINDEX_IMLAT1).Value)
                   Assert.Equal(1, ModeDistance)

                   ' Mode 4 moves the centre: the click brings the gaze point within 1000 of the
                   ' clicked point.
                   f.CBoxClickMode.SelectedIndex = 4
                   Assert.Equal(0, ModeDistance)
                   Dim Hit = ClickMiniMapCentre(f)
                   Assert.True(VSizeD(VSubD(PosGaze, Hit)) < 1000)
               End Sub)
    End Sub

    <Fact>
    Public Sub SettingsSaveLoadAndResetRestoreTheInputs()
        UI.Run(Sub()
                   Dim f = UI.StartForm()
                   Dim Path = IO.Path.GetTempFileName() & ".mscon"
                   ' Non-default values in a combo box, a whole-number input, a decimal input and
                   ' a checkbox.
                   f.CBoxIM.SelectedIndex = IMINDEX_CSTT
                   NudArray(NUDINDEX_IMLAT1).Value = 12
                   NudArray(47L).Value = 3.5D
                   f.CHKBoxRotation.Checked = False
                   Modal.AnswerFileDialog(f.SaveFileDialog1, Path)
                   f.ButtonSave.PerformClick()
                   Assert.True(File.Exists(Path))

                   ' Reset brings back the defaults: latitude 33, the first interceptor, and
                   ' rotation ticked.
                   f.ButtonReset.PerformClick()
                   Assert.Equal(33, NudArray(NUDINDEX_IMLAT1).Value)
                   Assert.Equal(0, f.CBoxIM.SelectedIndex)
                   Assert.True(f.CHKBoxRotation.Checked)

                   Modal.AnswerFileDialog(f.OpenFileDialogConfig, Path)
                   ' Loading the saved file restores all four values.
                   f.ButtonLoad.PerformClick()
                   Assert.Equal(12, NudArray(NUDINDEX_IMLAT1).Value)
                   Assert.Equal(3.5D, NudArray(47L).Value)
                   Assert.Equal(IMINDEX_CSTT, f.CBoxIM.SelectedIndex)
                   Assert.False(f.CHKBoxRotation.Checked)

                   ' A file too short to hold settings: its message, and the inputs stay as they were.
                   Dim Diameter = NudArray(NUDINDEX_IMDIA).Value
                   ' Three bytes are too short to hold the settings.
                   File.WriteAllBytes(Path, New Byte() {1, 2, 3})
                   Modal.AnswerFileDialog(f.OpenFileDialogConfig, Path)
                   Dim Said = Modal.AnswerMessageBox()
                   f.ButtonLoad.PerformClick()
                   ' Trimmed because each caught message text ends in a line feed.
                   Assert.Equal("ファイルを開くのに失敗しました", Said.ToString().Trim())
                   Assert.Equal(12, NudArray(NUDINDEX_IMLAT1).Value)
                   Assert.Equal(Diameter, NudArray(NUDINDEX_IMDIA).Value)
                   Assert.Equal(3.5D, NudArray(47L).Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub NumericInputsTakeOnlyNumberKeysAndTrailLengthSnaps()
        UI.Run(Sub()
                   Dim f = UI.StartForm()
                   ' Digits, keypad digits, minus, period, Backspace and the arrow keys pass
                   ' without being suppressed.
                   For Each k In {Keys.D5, Keys.NumPad0, Keys.OemMinus, Keys.OemPeriod, Keys.Back, Keys.Left}
                       Dim e As New KeyEventArgs(k)
                       UI.Invoke(NudArray(1L), "OnKeyDown", e)
                       Assert.False(e.SuppressKeyPress)
                   Next
                   ' Letters, Space and plus are suppressed.
                   For Each k In {Keys.A, Keys.Space, Keys.Oemplus}
                       Dim e As New KeyEventArgs(k)
                       UI.Invoke(NudArray(1L), "OnKeyDown", e)
                       Assert.True(e.SuppressKeyPress)
                   Next
                   ' The trail length snaps: 250 becomes 200.
                   f.NudTrackLength.Value = 250
                   Assert.Equal(200, f.NudTrackLength.Value)
               End Sub)
    End Sub

End Class

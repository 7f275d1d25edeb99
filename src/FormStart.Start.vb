' Menu handlers take the end point of a distance measurement, VtxMeasure(1), and turn it into
' latitude and longitude. They write degrees, minutes and hemisphere into the controls for the
' interceptor, the target or the external radar, call SetObjPosFromNUD, and switch measuring off.
' The start button stops the timers and waits for CalcTrajectory. It then ends DX Library and
' shows FormSim modally. Afterwards it restores the saved camera and gaze state and reinitialises
' DX Library on MiniMap.
Imports System.Math
Imports DxLibDLL.DX

Partial Public Class FormStart
    Inherits System.Windows.Forms.Form

#Region "設定関連操作"
    Private Sub 終点に迎撃ミサイルを配置ToolStripMenuItem_Click( _
            ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終点に迎撃ミサイルを配置ToolStripMenuItem.Click
        ' CalcArgForVec gives latitude (.argv) and longitude (.argh) in radians. GetAbs drops the
        ' sign and the combo box records it instead, so -12.25° becomes 12 degrees, 15 minutes,
        ' South.
        With CalcArgForVec(VtxMeasure(1))
            'NUDコントロールにセット
            NudArray(NUDINDEX_IMLAT1).Value = CInt(Truncate(GetAbs(.argv * R2D)))
            ' Minutes come from the whole degrees already stored in NudArray(NUDINDEX_IMLAT1), so that line must
            ' run first. For example, 35.5° gives 35 degrees and 30 minutes.
            NudArray(NUDINDEX_IMLAT2).Value = CInt(Truncate(60 * (GetAbs(.argv * R2D) - NudArray(NUDINDEX_IMLAT1).Value)))
            If .argv >= 0 Then
                CBoxIMLat.SelectedIndex = CBOXINDEX_LAT_NORTH
            Else
                CBoxIMLat.SelectedIndex = CBOXINDEX_LAT_SOUTH
            End If
            NudArray(NUDINDEX_IMLON1).Value = CInt(Truncate(GetAbs(.argh * R2D)))
            NudArray(NUDINDEX_IMLON2).Value = CInt(Truncate(60 * (GetAbs(.argh * R2D) - NudArray(NUDINDEX_IMLON1).Value)))
            If .argh >= 0 Then
                CBoxIMLon.SelectedIndex = CBOXINDEX_LON_EAST
            Else
                CBoxIMLon.SelectedIndex = CBOXINDEX_LON_WEST
            End If
        End With
        ' Called only after all four fields and both hemispheres are set, so it sees the new
        ' values. The target uses index 1 and the radar uses 3.
        SetObjPosFromNUD(0)
        '計測モードをオフに
        FlagMeasureContext(0) = False
        FlagMeasureContext(1) = False
        ' Clearing both flags and ModeDistance means the next measurement starts with no points
        ' chosen.
        ModeDistance = DISTANCE_NOPOS
    End Sub
    Private Sub 終点に標的ミサイルを配置ToolStripMenuItem_Click( _
            ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終点に標的ミサイルを配置ToolStripMenuItem.Click

        With CalcArgForVec(VtxMeasure(1))
            'NUDコントロールにセット
            NudArray(NUDINDEX_BMLAT1).Value = CInt(Truncate(GetAbs(.argv * R2D)))
            NudArray(NUDINDEX_BMLAT2).Value = CInt(Truncate(60 * (GetAbs(.argv * R2D) - NudArray(NUDINDEX_BMLAT1).Value)))
            If .argv >= 0 Then
                CBoxBMLat.SelectedIndex = CBOXINDEX_LAT_NORTH
            Else
                CBoxBMLat.SelectedIndex = CBOXINDEX_LAT_SOUTH
            End If
            NudArray(NUDINDEX_BMLON1).Value = CInt(Truncate(GetAbs(.argh * R2D)))
            NudArray(NUDINDEX_BMLON2).Value = CInt(Truncate(60 * (GetAbs(.argh * R2D) - NudArray(NUDINDEX_BMLON1).Value)))
            If .argh >= 0 Then
                CBoxBMLon.SelectedIndex = CBOXINDEX_LON_EAST
            Else
                CBoxBMLon.SelectedIndex = CBOXINDEX_LON_WEST
            End If
        End With
        SetObjPosFromNUD(1)
        '計測モードをオフに
        FlagMeasureContext(0) = False
        FlagMeasureContext(1) = False
        ModeDistance = DISTANCE_NOPOS
    End Sub
    Private Sub 終点に外部レーダーを配置ToolStripMenuItem_Click( _
            ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終点に外部レーダーを配置ToolStripMenuItem.Click

        With CalcArgForVec(VtxMeasure(1))
            'NUDコントロールにセット
            If CBoxIMControl.SelectedIndex <> CONTROLMODE_DIRECT Then
                NudArray(NUDINDEX_RDLAT1).Value = CInt(Truncate(GetAbs(.argv * R2D)))
                NudArray(NUDINDEX_RDLAT2).Value = CInt(Truncate(60 * (GetAbs(.argv * R2D) - NudArray(NUDINDEX_RDLAT1).Value)))
                If .argv >= 0 Then
                    CBoxRDLat.SelectedIndex = CBOXINDEX_LAT_NORTH
                Else
                    CBoxRDLat.SelectedIndex = CBOXINDEX_LAT_SOUTH
                End If
                NudArray(NUDINDEX_RDLON1).Value = CInt(Truncate(GetAbs(.argh * R2D)))
                NudArray(NUDINDEX_RDLON2).Value = CInt(Truncate(60 * (GetAbs(.argh * R2D) - NudArray(NUDINDEX_RDLON1).Value)))
                If .argh >= 0 Then
                    CBoxRDLon.SelectedIndex = CBOXINDEX_LON_EAST
                Else
                    CBoxRDLon.SelectedIndex = CBOXINDEX_LON_WEST
                End If
            End If
        End With
        SetObjPosFromNUD(3)
        '計測モードをオフに
        FlagMeasureContext(0) = False
        FlagMeasureContext(1) = False
        ModeDistance = DISTANCE_NOPOS
    End Sub

#End Region
    Private Sub ButtonStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStart.Click
        Dim f As New FormSim
        ' These shared camera values are saved here and written back after FormSim closes.
        Dim posg_bak As VECTOR_D = PosGaze
        Dim hdgg_bak As VECTOR_D = GazeHdg
        Dim angcv_bak As Double = AngCVCam
        Dim angch_bak As Double = AngCHCam
        Dim camd_bak As Double = CamDist
        Dim mode_bak As Long = GazeMoveMode
        ModeDistance = DISTANCE_NOPOS

        ' Timers stay off until DX Library is reinitialised at the end of this handler.
        Timer1.Enabled = False
        Timer2.Enabled = False

        ' DoEvents keeps messages flowing so the worker's completion can be handled while waiting
        ' for IsBusy to clear.
        Do
            Application.DoEvents()
        Loop While CalcTrajectory.IsBusy

        SetDxLibEndPostQuitMessageFlag(0)
        DxLib_End()

        f.ShowDialog()
        f.Dispose()

        '変数の書き込み処理
        FlagFormLoad = False
        ChkBoxArray.Clear()
        ModeDistance = DISTANCE_NOPOS
        ' Gives four clip distances falling from 10^8 through about 215443 and 464 to 1.
        ReDim ClipDist(3)
        Dim i As Long
        For i = 0 To 3
            ClipDist(i) = Pow(10, 8 * (3 - i) / 3)
        Next
        CamDist = camd_bak
        AngCVCam = angcv_bak
        AngCHCam = angch_bak
        PosGaze = posg_bak
        LonGaze = CalcArgForVec(PosGaze).argh * R2D
        LatGaze = CalcArgForVec(PosGaze).argv * R2D
        GazeHdg = hdgg_bak
        ' The Earth model sits at the origin, so the normalised gaze position points straight up
        ' from the surface.
        CamUpVec = VNormD(PosGaze)
        ' The camera sits CamDist away from the gaze point along CalcLaunchVec, given PI and the
        ' vertical camera angle in radians.
        PosCam = VAddD(PosGaze, _
            VScaleD(CalcLaunchVec(PosGaze, PI, AngCVCam * D2R), CamDist))
        GazeMoveMode = mode_bak
        CBoxMoveMode.SelectedIndex = GazeMoveMode

        ' Graph mode, Z depth and target window must be set before DxLib_Init.
        PictHandle = MiniMap.Handle
        SetGraphMode(MiniMap.Size.Width, MiniMap.Size.Height, 32)
        SetZBufferBitDepth(24)
        SetUserWindow(PictHandle)
        SetUseDirectInputFlag(0)
        SetUseFPUPreserveFlag(1)
        SetBackgroundColor(0, 0, 0)

        ' On failure the form closes with the timers still disabled.
        If DxLib_Init() = -1 Then
            Me.Close()
            Exit Sub
        End If

        SetDxLibEndPostQuitMessageFlag(1)
        SetDrawScreen(DX_SCREEN_BACK)
        SetAlwaysRunFlag(1)

        ModelEarth = MV1LoadModel("data/earthmodel.mv1")
        MV1SetPosition(ModelEarth, VGet(0, 0, 0))
        MV1SetRotationXYZ(ModelEarth, VGet(0, PI / 2, 0))
        ' Frame index -1 with a 100×100 grid.
        MV1SetupCollInfo(ModelEarth, -1, 100, 100)
        SetUseZBuffer3D(1)
        SetWriteZBuffer3D(1)
        SetUseLighting(0)
        Font1 = CreateFontToHandle("MS UI Gothic", 12, 1)
        Font2 = CreateFontToHandle("MS Gothic", 11, 4)
        ScreenHandle = MakeScreen(MiniMap.Size.Width, MiniMap.Size.Height, 1)
        ' Drawing resumes only after the model, fonts and screen have been recreated.
        Timer1.Enabled = True
        Timer2.Enabled = True
    End Sub
    Private Sub NudTrackLength_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NudTrackLength.ValueChanged
        ' The value is rounded down to a multiple of 100, so 250 becomes 200. The assignment
        ' raises this event again, but the Mod test is then 0, so it stops there.
        If NudTrackLength.Value Mod 100 <> 0 Then
            NudTrackLength.Value = 100 * (Convert.ToInt64(NudTrackLength.Value) \ 100)
        End If
    End Sub
End Class

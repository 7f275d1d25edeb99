' The form's simulation settings pass between its controls and a SimConfig value, which is written
' to and read from a binary file through the Visual Basic file-number functions. GetSimConfig
' collects the NudArray values, combo-box indexes and check-box states into one SimConfig. Saving
' writes that value with FilePut, and loading reads it back with FileGet and puts each field into
' the control it was taken from, so the field-to-control pairing must be the same in both methods.
' Replay stops both timers, waits for the trajectory worker and ends DxLib before it shows the
' replay form. It then restores the saved camera state and starts DxLib again on the MiniMap
' control.
Imports System.Threading
Imports DxLibDLL

Partial Public Class FormStart
    Inherits System.Windows.Forms.Form

    ''' <summary>設定ファイルを読み込んで設定を初期化する</summary>
    Private Sub ButtonLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLoad.Click
        '所定のファイルから設定を読み直す

        Dim intFileNo As Integer
        Dim SimConfigDATA As SimConfig
        Dim SimConfigDefault As SimConfig

        ' If the dialog is cancelled, the method returns and no control is changed.
        Dim dr As DialogResult = OpenFileDialogConfig.ShowDialog()
        Dim FileName As String

        If dr = Windows.Forms.DialogResult.OK Then
            FileName = OpenFileDialogConfig.FileName
        Else
            Exit Sub
        End If

        Try
            ' The Finally block closes this file number on every path, including the Exit Sub in
            ' the Catch.
            intFileNo = FreeFile()
            ' LockReadWrite keeps other processes from reading or writing the file while it is
            ' open.
            FileOpen(intFileNo, FileName, OpenMode.Binary, OpenAccess.Read, OpenShare.LockReadWrite)

            ' FileGet fills the whole structure from the start of the file, in the layout that
            ' ButtonSave_Click writes with FilePut. A file that is too short or has a different
            ' layout makes this throw, and the user sees the open-error message.
            FileGet(intFileNo, SimConfigDATA)
        Catch ex As Exception
            MessageBox.Show("ファイルを開くのに失敗しました", "エラー")
            Exit Sub
        Finally
            'ファイルを閉じる
            FileClose(intFileNo)
        End Try

        ' The assignments run in order. If one throws, for example because a control rejects a
        ' stored value, the controls before it keep their new values and the ones after it are not
        ' set, so the settings can end up partly loaded.
        Try
            NudArray(NUDINDEX_IMLAT1).value = SimConfigDATA.IMLat1 'IM着弾地点緯度
            NudArray(NUDINDEX_IMLAT2).value = SimConfigDATA.IMLat2 'IM着弾地点緯度
            NudArray(NUDINDEX_IMLON1).value = SimConfigDATA.IMLon1 'IM着弾地点経度
            NudArray(NUDINDEX_IMLON2).value = SimConfigDATA.IMLon2 'IM着弾地点経度
            NudArray(NUDINDEX_IMDIA).value = SimConfigDATA.IMDia 'IM直径
            NudArray(NUDINDEX_IMMASS).value = SimConfigDATA.IMMass 'IM質量
            NudArray(NUDINDEX_IMCD).value = SimConfigDATA.IMCd 'IM抗力係数
            NudArray(NUDINDEX_IMBSTG).value = SimConfigDATA.IMBstG 'IM加速度
            NudArray(NUDINDEX_IMBSTTIME).value = SimConfigDATA.IMBstTime 'IM加速時間
            NudArray(NUDINDEX_IMNGTIME).value = SimConfigDATA.IMNGTime '惰性飛行時間
            NudArray(NUDINDEX_IMTURNG1).value = SimConfigDATA.IMTurnG1 '旋回段階1加速度
            NudArray(NUDINDEX_IMTURNG2).value = SimConfigDATA.IMTurnG2 '旋回段階2加速度
            ' IMTurnG3 is paired with the NUDINDEX_IMKWG control, and GetSimConfig reads it back
            ' from that same index, so a save followed by a load returns it to this control.
            NudArray(NUDINDEX_IMKWG).value = SimConfigDATA.IMTurnG3 '旋回段階3加速度
            NudArray(NUDINDEX_IMSRANGE).value = SimConfigDATA.IMSKRange '誘導開始距離
            NudArray(NUDINDEX_IMSSIGHT).value = SimConfigDATA.IMSKSight '誘導角度
            NudArray(NUDINDEX_IMSALT).value = SimConfigDATA.IMSKAlt '誘導高度
            NudArray(NUDINDEX_IMHA).value = SimConfigDATA.IMHA 'IM発射方向方位角
            NudArray(NUDINDEX_IMLA).value = SimConfigDATA.IMLA 'IM発射方向迎角
            NudArray(NUDINDEX_IMNAV).value = SimConfigDATA.IMCNAV '誘導補正係数
            NudArray(NUDINDEX_IMDELAY).value = SimConfigDATA.IMDelay 'IM迎撃反応時間
            NudArray(NUDINDEX_IMSMPITV).value = SimConfigDATA.IMSmpItv '誘導変更時間
            NudArray(NUDINDEX_RDRANGE1).value = SimConfigDATA.RDRange1 'レーダー最大探知距離
            NudArray(NUDINDEX_RDLAT1).value = SimConfigDATA.RDLat1 'レーダー設置場所緯度
            NudArray(NUDINDEX_RDLAT2).value = SimConfigDATA.RDLat2 'レーダー設置場所緯度
            NudArray(NUDINDEX_RDLON1).value = SimConfigDATA.RDLon1 'レーダー設置場所経度
            NudArray(NUDINDEX_RDLON2).value = SimConfigDATA.RDLon2 'レーダー設置場所経度
            NudArray(NUDINDEX_RDALT).value = SimConfigDATA.RDAlt 'レーダー設置場所高度
            NudArray(NUDINDEX_RDRANGE2).value = SimConfigDATA.RDRange2 'レーダー走査距離
            NudArray(NUDINDEX_RDCALC).value = SimConfigDATA.RDCalc 'レーダー処理時間
            NudArray(NUDINDEX_BMLAT1).value = SimConfigDATA.BMLat1 '弾道ミサイル発射地点緯度
            NudArray(NUDINDEX_BMLAT2).value = SimConfigDATA.BMLat2 '弾道ミサイル発射地点緯度
            NudArray(NUDINDEX_BMLON1).value = SimConfigDATA.BMLon1 '弾道ミサイル発射地点経度
            NudArray(NUDINDEX_BMLON2).value = SimConfigDATA.BMLon2 '弾道ミサイル発射地点経度
            NudArray(NUDINDEX_BMALT).value = SimConfigDATA.BMAlt 'BM発射地点高度
            NudArray(NUDINDEX_BMVLC).value = SimConfigDATA.BMVlc 'BM発射速度（初速）
            NudArray(NUDINDEX_BMDIA).value = SimConfigDATA.BMDia 'BM直径
            NudArray(NUDINDEX_BMMASS).value = SimConfigDATA.BMMass 'BM質量
            NudArray(NUDINDEX_BMCD).value = SimConfigDATA.BMCd 'BM抗力係数
            NudArray(NUDINDEX_BMBSTG).value = SimConfigDATA.BMBstG 'BM加速度
            NudArray(NUDINDEX_BMBSTTIME).value = SimConfigDATA.BMBstTime 'BM加速時間
            ' The three thrust fields pair with the TURNG, ACCELG and BRAKEG controls in the same
            ' way as in GetSimConfig.
            NudArray(NUDINDEX_BMTURNG).value = SimConfigDATA.BMThrustGLRUD
            NudArray(NUDINDEX_BMACCELG).value = SimConfigDATA.BMThrustForward
            NudArray(NUDINDEX_BMBRAKEG).value = SimConfigDATA.BMThrustBackward
            NudArray(NUDINDEX_BMHA).value = SimConfigDATA.BMHA 'BM発射方向方位角
            NudArray(NUDINDEX_BMLA).value = SimConfigDATA.BMLA 'BM発射方向迎角
            NudArray(NUDINDEX_HITTHRESH).value = SimConfigDATA.HitThreshold '命中判定距離

            ' The stored integers are used directly as list positions. A value of -1 clears the
            ' selection, and a value past the end of a list throws into the Catch below.
            CBoxIM.SelectedIndex = SimConfigDATA.CBoxIMSelect
            CBoxIMLat.SelectedIndex = SimConfigDATA.CBoxIMLatSelect
            CBoxIMLon.SelectedIndex = SimConfigDATA.CBoxIMLonSelect
            CBoxIMLaunch.SelectedIndex = SimConfigDATA.CBoxIMFireSelect
            CBoxIMControl.SelectedIndex = SimConfigDATA.CBoxControlModeSelect
            CBoxRDLat.SelectedIndex = SimConfigDATA.CBoxRDLatSelect
            CBoxRDLon.SelectedIndex = SimConfigDATA.CBoxRDLonSelect
            CBoxBM.SelectedIndex = SimConfigDATA.CBoxBMSelect
            CBoxBMLat.SelectedIndex = SimConfigDATA.CBoxBMLatSelect
            CBoxBMLon.SelectedIndex = SimConfigDATA.CBoxBMLonSelect
            CBoxBMPhase.SelectedIndex = SimConfigDATA.CBoxBMPhaseSelect
            If SimConfigDATA.CHKBoxCMMode = True Then
                Me.CHKBoxCruise.Checked = True
            Else
                Me.CHKBoxCruise.Checked = False
            End If
            If SimConfigDATA.CHKBoxAeroBrake = True Then
                Me.CHKBoxDrag.Checked = True
            Else
                Me.CHKBoxDrag.Checked = False
            End If
            If SimConfigDATA.CHKBoxEarthRot = True Then
                Me.CHKBoxRotation.Checked = True
            Else
                Me.CHKBoxRotation.Checked = False
            End If
        Catch ex As Exception
            ' Nothing is rolled back, so whatever was assigned before the failure stays in the
            ' controls.
            MessageBox.Show("不正な設定ファイルのため、初期設定を完了できません", "エラー")
        End Try

    End Sub

    ''' <summary>The current settings, as a run and a settings file keep them.</summary>
    Friend Function GetSimConfig() As SimConfig
        Dim SimSetting As SimConfig
        ' Each line here must mirror the matching line in ButtonLoad_Click, because a file saved
        ' from this value is later loaded field by field into the controls.
        SimSetting.IMLat1 = NudArray(NUDINDEX_IMLAT1).value
        SimSetting.IMLat2 = NudArray(NUDINDEX_IMLAT2).value
        SimSetting.IMLon1 = NudArray(NUDINDEX_IMLON1).value
        SimSetting.IMLon2 = NudArray(NUDINDEX_IMLON2).value
        SimSetting.IMDia = NudArray(NUDINDEX_IMDIA).value
        SimSetting.IMMass = NudArray(NUDINDEX_IMMASS).value
        SimSetting.IMCd = NudArray(NUDINDEX_IMCD).value
        SimSetting.IMBstG = NudArray(NUDINDEX_IMBSTG).value
        SimSetting.IMBstTime = NudArray(NUDINDEX_IMBSTTIME).value
        SimSetting.IMNGTime = NudArray(NUDINDEX_IMNGTIME).value
        SimSetting.IMTurnG1 = NudArray(NUDINDEX_IMTURNG1).value
        SimSetting.IMTurnG2 = NudArray(NUDINDEX_IMTURNG2).value
        SimSetting.IMTurnG3 = NudArray(NUDINDEX_IMKWG).value
        SimSetting.IMSKRange = NudArray(NUDINDEX_IMSRANGE).value
        SimSetting.IMSKSight = NudArray(NUDINDEX_IMSSIGHT).value
        SimSetting.IMSKAlt = NudArray(NUDINDEX_IMSALT).value
        SimSetting.IMHA = NudArray(NUDINDEX_IMHA).value
        SimSetting.IMLA = NudArray(NUDINDEX_IMLA).value
        SimSetting.IMCNAV = NudArray(NUDINDEX_IMNAV).value
        SimSetting.IMDelay = NudArray(NUDINDEX_IMDELAY).value
        SimSetting.IMSmpItv = NudArray(NUDINDEX_IMSMPITV).value
        SimSetting.RDRange1 = NudArray(NUDINDEX_RDRANGE1).value
        SimSetting.RDLat1 = NudArray(NUDINDEX_RDLAT1).value
        SimSetting.RDLat2 = NudArray(NUDINDEX_RDLAT2).value
        SimSetting.RDLon1 = NudArray(NUDINDEX_RDLON1).value
        SimSetting.RDLon2 = NudArray(NUDINDEX_RDLON2).value
        SimSetting.RDAlt = NudArray(NUDINDEX_RDALT).value
        SimSetting.RDRange2 = NudArray(NUDINDEX_RDRANGE2).value
        SimSetting.RDCalc = NudArray(NUDINDEX_RDCALC).value
        SimSetting.BMLat1 = NudArray(NUDINDEX_BMLAT1).value
        SimSetting.BMLat2 = NudArray(NUDINDEX_BMLAT2).value
        SimSetting.BMLon1 = NudArray(NUDINDEX_BMLON1).value
        SimSetting.BMLon2 = NudArray(NUDINDEX_BMLON2).value
        SimSetting.BMAlt = NudArray(NUDINDEX_BMALT).value
        SimSetting.BMVlc = NudArray(NUDINDEX_BMVLC).value
        SimSetting.BMDia = NudArray(NUDINDEX_BMDIA).value
        SimSetting.BMMass = NudArray(NUDINDEX_BMMASS).value
        SimSetting.BMCd = NudArray(NUDINDEX_BMCD).value
        SimSetting.BMBstG = NudArray(NUDINDEX_BMBSTG).value
        SimSetting.BMBstTime = NudArray(NUDINDEX_BMBSTTIME).value
        SimSetting.BMThrustGLRUD = NudArray(NUDINDEX_BMTURNG).value
        SimSetting.BMThrustForward = NudArray(NUDINDEX_BMACCELG).value
        SimSetting.BMThrustBackward = NudArray(NUDINDEX_BMBRAKEG).value
        SimSetting.BMHA = NudArray(NUDINDEX_BMHA).value
        SimSetting.BMLA = NudArray(NUDINDEX_BMLA).value
        SimSetting.HitThreshold = NudArray(NUDINDEX_HITTHRESH).value
        ' SelectedIndex is -1 when a combo box has no selection, and that -1 is saved as it is.
        SimSetting.CBoxIMSelect = CBoxIM.SelectedIndex
        SimSetting.CBoxIMLatSelect = CBoxIMLat.SelectedIndex
        SimSetting.CBoxIMLonSelect = CBoxIMLon.SelectedIndex
        SimSetting.CBoxIMFireSelect = CBoxIMLaunch.SelectedIndex
        SimSetting.CBoxControlModeSelect = CBoxIMControl.SelectedIndex
        SimSetting.CBoxRDLatSelect = CBoxRDLat.SelectedIndex
        SimSetting.CBoxRDLonSelect = CBoxRDLon.SelectedIndex
        SimSetting.CBoxBMSelect = CBoxBM.SelectedIndex
        SimSetting.CBoxBMLatSelect = CBoxBMLat.SelectedIndex
        SimSetting.CBoxBMLonSelect = CBoxBMLon.SelectedIndex
        SimSetting.CBoxBMPhaseSelect = CBoxBMPhase.SelectedIndex
        ' The check-box states are copied as Booleans and restored the same way on load.
        If CHKBoxCruise.Checked = True Then
            SimSetting.CHKBoxCMMode = True
        Else
            SimSetting.CHKBoxCMMode = False
        End If
        If CHKBoxDrag.Checked = True Then
            SimSetting.CHKBoxAeroBrake = True
        Else
            SimSetting.CHKBoxAeroBrake = False
        End If
        If CHKBoxRotation.Checked = True Then
            SimSetting.CHKBoxEarthRot = True
        Else
            SimSetting.CHKBoxEarthRot = False
        End If
        Return SimSetting
    End Function

    ''' <summary>現在の設定を設定ファイル(*.mscon)に保存する</summary>
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Dim intFileNo As Integer

        ' If the dialog is cancelled, the method returns without writing anything.
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        Try
            ' The old file is deleted first because FileOpen in Binary mode writes over the
            ' existing bytes without truncating. A shorter new record would otherwise leave bytes
            ' from the old file after it.
            If IO.File.Exists(SaveFileDialog1.FileName) Then IO.File.Delete(SaveFileDialog1.FileName)
            intFileNo = FreeFile()
            ' The file is opened write-only and locked until the Finally block closes it.
            FileOpen(intFileNo, SaveFileDialog1.FileName, OpenMode.Binary, OpenAccess.Write, OpenShare.LockReadWrite)
            ' The same binary layout that ButtonLoad_Click reads with FileGet.
            FilePut(intFileNo, GetSimConfig())
        Catch ex As Exception
            ' The error is only reported, and the Finally block still closes the file number.
            MessageBox.Show("ファイルの保存に失敗しました", "エラー")
        Finally
            FileClose(intFileNo)
        End Try
    End Sub

    ''' <summary>
    ''' シミュレーションを再生する
    ''' </summary>
    Private Sub ButtonReplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReplay.Click
        'リプレイモードでシミュレーションを実行する
        Dim fr As New FormReplay
        ' These locals hold the shared camera state before the replay runs. After the replay form
        ' closes, the main view resumes from exactly this camera, whatever values the replay
        ' leaves in the shared variables.
        Dim tmpPosGaze As DxLibDLL.DX.VECTOR_D
        Dim tmpGazeHDG As DxLibDLL.DX.VECTOR_D
        Dim tmpAngCVCam, tmpAngCHCam, tmpCamDist As Double
        Dim tmpGazeMoveMode As Long

        tmpPosGaze = PosGaze
        tmpGazeHDG = GazeHdg
        tmpAngCVCam = AngCVCam
        tmpAngCHCam = AngCHCam
        tmpCamDist = CamDist
        tmpGazeMoveMode = GazeMoveMode

        ' Both timers are disabled before DxLib is ended, so no tick can draw through DxLib while
        ' it is shut down.
        ModeDistance = DISTANCE_NOPOS
        Timer1.Enabled = False
        Timer2.Enabled = False
        ' This loop waits until the trajectory worker has finished, so it is not running when
        ' DxLib is ended. It pumps messages, so the worker's completion event can run.
        Do
            If CalcTrajectory.IsBusy = False Then
                Exit Do
            End If
            ' DoEvents also lets other queued UI events on this form run during the wait.
            Application.DoEvents()
        Loop
        ' Turning this flag off stops DxLib_End from posting a quit message, which would end the
        ' application. The flag is turned back on once DxLib has been started again below.
        DX.SetDxLibEndPostQuitMessageFlag(DX.FALSE)
        DX.DxLib_End()

        '使用ファイルの指定
        Dim dr As DialogResult = OpenFileDialogReplay.ShowDialog()
        ' If the user cancels here, no replay runs, but DxLib is still started again and the
        ' camera is still restored below.
        If dr = Windows.Forms.DialogResult.OK Then
            Try
                ' ReplayFileName is set before ShowDialog so that FormReplay can read it when it
                ' opens. Any exception from the replay is swallowed, and Dispose always runs.
                ReplayFileName = OpenFileDialogReplay.FileName
                fr.ShowDialog()
            Catch ex As Exception
            Finally
                fr.Dispose()
            End Try
        End If

        FlagFormLoad = False

        ChkBoxArray.Clear()

        '早く表示ができるように、スケールを小さくする
        ModeDistance = DISTANCE_NOPOS
        ' ClipDist gets four logarithmically spaced entries, 10^(8(3−i)/3): i=0 gives 1e8, i=1
        ' gives about 215443, i=2 gives about 464.2, and i=3 gives 1.
        ReDim ClipDist(3)
        For i As Long = 0 To 3
            ClipDist(i) = 10 ^ (8 * (3 - i) / 3)
        Next

        CamDist = tmpCamDist
        AngCVCam = tmpAngCVCam
        AngCHCam = tmpAngCHCam
        PosGaze = tmpPosGaze
        ' The gaze longitude and latitude are worked out again from the restored PosGaze, using
        ' the angles from CalcArgForVec scaled by R2D, so that they match the restored position.
        LonGaze = CalcArgForVec(PosGaze).argh * R2D
        LatGaze = CalcArgForVec(PosGaze).argv * R2D
        GazeHdg = tmpGazeHDG
        ' The Earth model is placed at the origin below, so the normalised gaze position makes the
        ' camera's up direction point straight away from the centre.
        CamUpVec = VNormD(PosGaze)
        ' The camera sits CamDist along the direction that CalcLaunchVec returns for the gaze
        ' point, heading π and the vertical camera angle in radians. This line needs PosGaze,
        ' AngCVCam and CamDist to be restored first.
        PosCam = VAddD(PosGaze, VScaleD(CalcLaunchVec(PosGaze, Math.PI, AngCVCam * D2R), CamDist))
        GazeMoveMode = tmpGazeMoveMode
        CBoxMoveMode.SelectedIndex = GazeMoveMode

        '表示の再構成
        PictHandle = MiniMap.Handle
        ' DxLib is set up to draw into the MiniMap control. The graph mode and user window must be
        ' set before DxLib_Init is called.
        DX.SetGraphMode(MiniMap.Size.Width, MiniMap.Size.Height, 32)
        DX.SetZBufferBitDepth(24)
        DX.SetUserWindow(PictHandle)
        DX.SetUseDirectInputFlag(DX.FALSE)
        DX.SetUseFPUPreserveFlag(DX.TRUE)
        DX.SetBackgroundColor(0, 0, 0)
        ' If DxLib cannot be started, the form closes and the timers stay off.
        If DX.DxLib_Init() = -1 Then
            Me.Close()
            Exit Sub
        End If
        ' With the flag turned back on, a later DxLib_End during normal shutdown posts the quit
        ' message again.
        DX.SetDxLibEndPostQuitMessageFlag(DX.TRUE)
        DX.SetDrawScreen(DX.DX_SCREEN_BACK)
        DX.SetAlwaysRunFlag(1)
        ' DxLib_End released every handle from the earlier session, so the Earth model, both fonts
        ' and the off-screen draw target are all created again here.
        ModelEarth = DX.MV1LoadModel("data/earthmodel.mv1")
        DX.MV1SetPosition(ModelEarth, DX.VGet(0, 0, 0))
        DX.MV1SetRotationXYZ(ModelEarth, DX.VGet(0, DX.DX_PI / 2, 0))
        ' Frame index -1 sets up collision information for the whole Earth model.
        DX.MV1SetupCollInfo(ModelEarth, -1, 100, 100)
        DX.SetUseZBuffer3D(DX.TRUE)
        DX.SetWriteZBuffer3D(DX.TRUE)
        DX.SetUseLighting(DX.FALSE)
        Font1 = DX.CreateFontToHandle("MS UI Gothic", 12, 1)
        Font2 = DX.CreateFontToHandle("MS Gothic", 11, 4)
        ScreenHandle = DX.MakeScreen(MiniMap.Size.Width, MiniMap.Size.Height, DX.TRUE)


        ' The timers are turned on last, once DxLib and every handle they use are ready.
        Timer1.Enabled = True
        Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' シミュレーション設定を初期化する
    ''' </summary>
    Private Sub ButtonReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReset.Click
        '初期化
        CBoxIM.SelectedIndex = IMINDEX_SM31A
        ' Only the controls named in this method are reset. Others, such as the IM diameter, mass
        ' and drag coefficient, keep their current values.
        CBoxIMLat.SelectedIndex = CBOXINDEX_LAT_NORTH
        CBoxIMLon.SelectedIndex = CBOXINDEX_LON_EAST
        NudArray(NUDINDEX_IMLAT1).value = 33 'IM着弾地点緯度
        NudArray(NUDINDEX_IMLAT2).value = 0 'IM着弾地点緯度
        NudArray(NUDINDEX_IMLON1).value = 136 'IM着弾地点経度
        NudArray(NUDINDEX_IMLON2).value = 0 'IM着弾地点経度
        NudArray(NUDINDEX_IMHA).value = 0 'IM発射方向方位角
        NudArray(NUDINDEX_IMLA).value = 90 'IM発射方向迎角
        CBoxIMLaunch.SelectedIndex = LAUNCHMODE_MANUAL
        CBoxIMControl.SelectedIndex = CONTROLMODE_DIRECT
        NudArray(NUDINDEX_RDRANGE1).value = 1000 'レーダー最大探知距離
        CBoxRDLat.SelectedIndex = CBOXINDEX_LAT_NORTH
        CBoxRDLon.SelectedIndex = CBOXINDEX_LON_EAST
        NudArray(NUDINDEX_RDLAT1).value = 31 'レーダー設置場所緯度
        NudArray(NUDINDEX_RDLAT2).value = 42 'レーダー設置場所緯度
        NudArray(NUDINDEX_RDLON1).value = 129 'レーダー設置場所経度
        NudArray(NUDINDEX_RDLON2).value = 43 'レーダー設置場所経度
        NudArray(NUDINDEX_RDALT).value = 0.6 'レーダー設置場所高度
        NudArray(NUDINDEX_RDRANGE2).value = 2000 'レーダー走査距離
        NudArray(NUDINDEX_RDCALC).value = 60 'レーダー処理時間
        CBoxBM.SelectedIndex = BMINDEX_NDN
        CBoxBMLat.SelectedIndex = CBOXINDEX_LAT_NORTH
        CBoxBMLon.SelectedIndex = CBOXINDEX_LON_EAST
        NudArray(NUDINDEX_BMLAT1).value = 40 'BM発射地点緯度
        NudArray(NUDINDEX_BMLAT2).value = 0 'BM発射地点緯度
        NudArray(NUDINDEX_BMLON1).value = 126 'BM発射地点経度
        NudArray(NUDINDEX_BMLON2).value = 0 'BM発射地点経度
        NudArray(NUDINDEX_BMALT).value = 100.0 'BM発射地点高度
        NudArray(NUDINDEX_BMVLC).value = 3000 'BM発射速度
        NudArray(NUDINDEX_BMHA).value = 105.6 'BM発射方向方位角
        NudArray(NUDINDEX_BMLA).value = 6.9 'BM発射方向迎角
        CBoxBMPhase.SelectedIndex = PHASE_BOOST
        CHKBoxCruise.Checked = False
        CHKBoxDrag.Checked = True
        CHKBoxRotation.Checked = True
        ' The defaults turn the drag and rotation options on and the cruise option off.
        NudArray(NUDINDEX_HITTHRESH).value = 1.0 '命中判定距離
    End Sub

End Class

' Runs the replay window: each Timer1 tick moves TimeCountNow through ReplayRecord by the speed
' slider's step, copies that frame into MD.GraphParam, rebuilds the trails, sets the gaze, camera
' and distance points, and redraws through DxLib. A BackgroundWorker, CalcTgt, works out the
' StatBM landing point from the current frame off the UI thread. Its completion handler stores the
' point in MD.GraphParam.VtxBMTgt, and later ticks read that value to enable or disable the
' landing-point menu items. The seek bar and the tick share TimeCountNow: scrolling sets it and
' rebuilds the trail, and each tick writes the bar position back. Closing the form ends DxLib.
Imports DxLibDLL

Partial Public Class FormReplay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any error from closing the help form is swallowed, so DxLib_End in Finally runs whether or
    ''' not f_help could be closed.
    ''' </summary>
    Private Sub FormReplay_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            f_help.Close()
        Catch ex As Exception

        Finally
            DX.DxLib_End() '終了
        End Try
    End Sub


    ''' <summary>
    ''' Timer1 drives the whole replay. It reads ReplayRecord at TimeCountNow, so ReplayRecord must
    ''' hold at least one record, or the index at the last frame becomes -1.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim i, IdxTarget As Long
        Dim MData1 As New MD.MData
        Dim temp_vec As New DX.VECTOR_D
        Dim IdxCam As Long
        Dim SpeedR As Long
        Dim TimeF As Long

        ' The slider value is the number of recorded frames stepped per tick; 1 is shown as normal
        ' speed.
        SpeedR = TrackBarSpeed.Value
        If SpeedR = 1 Then '標準速ならコンテナの値を表示
            Label14.Text = "リプレイ速度：標準速"
        Else
            Label14.Text = "リプレイ速度：" + CStr(SpeedR) + "倍速"
        End If

        ' FlagKeyP keeps the previous tick's key state, so holding P toggles pause once rather
        ' than on every tick.
        Dim KeyP As Boolean = (DX.CheckHitKey(DX.KEY_INPUT_P) = 1)
        If KeyP And Not FlagKeyP Then 'Pキー押されたら(押し続けている間は1回だけ)
            ButtonPause_MouseClick(ButtonPause, New System.Windows.Forms.MouseEventArgs(System.Windows.Forms.MouseButtons.None, 1, ButtonPause.Location.X, ButtonPause.Location.Y, 0)) 'ボタン1クリック扱い
        End If
        FlagKeyP = KeyP

        ' Example: with SpeedR 3 and TimeCountNow 5, i runs 5 to 7 and TimeCountNow ends at 8,
        ' unless pause is set or the last record is reached first.
        If TimeCountNow < ReplayRecord.Length - 1 Then
            For i = TimeCountNow To TimeCountNow + SpeedR - 1
                If i > ReplayRecord.Length - 1 Then
                    Exit For
                End If
                ' The landing-point job is started only on ticks where the frame count is a
                ' multiple of 10, and only if the worker is idle. RunWorkerAsync on a busy
                ' BackgroundWorker throws, so the IsBusy test is required.
                If TimeCountNow Mod 10 = 0 Or TimeCountNow = 0 Then
                    If CalcTgt.IsBusy = False Then
                        MData1.Largv = MD.CalcArgAgainstSurface(ReplayRecord(i).StatBM.pos, ReplayRecord(i).StatBM.hdg).argv
                        MData1.Largh = MD.CalcArgAgainstSurface(ReplayRecord(i).StatBM.pos, ReplayRecord(i).StatBM.hdg).argh
                        MData1.Cd = ReplaySetting.BMCd
                        ' BMDia is multiplied by 0.01 before it is handed to the course
                        ' calculation.
                        MData1.Diameter = ReplaySetting.BMDia * 0.01
                        MData1.dt = 0.1
                        MData1.FlagAeroBrake = ReplaySetting.CHKBoxAeroBrake
                        MData1.FlagCM = ReplaySetting.CHKBoxCMMode
                        MData1.FlagEarthRot = ReplaySetting.CHKBoxEarthRot
                        MData1.InitialVlc = MD.VSizeD(ReplayRecord(i).StatBM.vecv)
                        MData1.Mass = ReplaySetting.BMMass
                        MData1.Phase = 1
                        MData1.PosIni = ReplayRecord(i).StatBM.pos
                        CalcTgt.RunWorkerAsync(MData1)
                    End If
                End If
                ' The check sits after the worker launch but before the increment, so a pause set
                ' during this tick stops the frame from advancing further.
                If FlagPause Then '一時停止中の時は、中断
                    Exit For
                End If
                ' Guard inside the loop so a large SpeedR cannot push TimeCountNow past the last
                ' record.
                If TimeCountNow < ReplayRecord.Length - 1 Then
                    TimeCountNow = TimeCountNow + 1
                End If
            Next
        Else
            ' End of the recording: pin the index to the last record, compute the landing point
            ' once more from it, then pause the replay by simulating a pause-button click.
            TimeCountNow = ReplayRecord.Length - 1
            If CalcTgt.IsBusy = False Then
                MData1.Largv = MD.CalcArgAgainstSurface(ReplayRecord(TimeCountNow).StatBM.pos, ReplayRecord(TimeCountNow).StatBM.hdg).argv
                MData1.Largh = MD.CalcArgAgainstSurface(ReplayRecord(TimeCountNow).StatBM.pos, ReplayRecord(TimeCountNow).StatBM.hdg).argh
                MData1.Cd = ReplaySetting.BMCd
                MData1.Diameter = ReplaySetting.BMDia * 0.01
                MData1.dt = 0.1
                MData1.FlagAeroBrake = ReplaySetting.CHKBoxAeroBrake
                MData1.FlagCM = ReplaySetting.CHKBoxCMMode
                MData1.FlagEarthRot = ReplaySetting.CHKBoxEarthRot
                MData1.InitialVlc = MD.VSizeD(ReplayRecord(TimeCountNow).StatBM.vecv)
                MData1.Mass = ReplaySetting.BMMass
                MData1.Phase = 1
                MData1.PosIni = ReplayRecord(TimeCountNow).StatBM.pos
                CalcTgt.RunWorkerAsync(MData1)
            End If
            If FlagPause = False Then
                ButtonPause_MouseClick(ButtonPause, New System.Windows.Forms.MouseEventArgs(System.Windows.Forms.MouseButtons.None, 1, ButtonPause.Location.X, ButtonPause.Location.Y, 0)) 'ボタン1クリック扱い
            End If
        End If

        ' GraphParam is the single state object handed to DrawSimReplay, so every per-frame value
        ' below is copied into it before drawing.
        MD.GraphParam.StatBM = ReplayRecord(TimeCountNow).StatBM
        MD.GraphParam.StatIM = ReplayRecord(TimeCountNow).StatIM

        '航跡
        For i = 0 To 1000
            ' Trail sample i lies (i+1)/1000 of TrailLength frames behind now. For example, with
            ' TimeCountNow 2000 and TrailLength 500, sample 0 rounds to 2000 and is pulled back to
            ' 1999, and sample 1000 gives 2000 - 500.5 + 0.5 = 1500. The trail therefore covers
            ' frames 1500 to 1999.
            TimeF = Int(TimeCountNow - (i + 1) * TrailLength / 1000 + 0.5) '航跡終端時刻
            If TimeF >= TimeCountNow Then
                TimeF = TimeCountNow - 1
            End If
            ' Clamp at the first record so that early frames repeat record 0 instead of indexing
            ' below zero.
            If TimeF < 0 Then
                TimeF = 0
            End If


            MD.GraphParam.VtxIMTraject(i).pos = MD.CnvVecDtoF(ReplayRecord(TimeF).StatIM.pos)
            MD.GraphParam.VtxBMTraject(i).pos = MD.CnvVecDtoF(ReplayRecord(TimeF).StatBM.pos)
            ' The Sur arrays hold each trail point projected to the surface by GetSurfacePos, so
            ' ground tracks are drawn alongside the airborne paths.
            MD.GraphParam.VtxIMTjctSur(i).pos = MD.CnvVecDtoF(MD.GetSurfacePos(ReplayRecord(TimeF).StatIM.pos))
            MD.GraphParam.VtxBMTjctSur(i).pos = MD.CnvVecDtoF(MD.GetSurfacePos(ReplayRecord(TimeF).StatBM.pos))
            ' Sample 0 is the newest trail point, and it is kept in double precision as the
            ' trail's start.
            If i = 0 Then
                MD.GraphParam.VtxIMTrailStart = ReplayRecord(TimeF).StatIM.pos
                MD.GraphParam.VtxBMTrailStart = ReplayRecord(TimeF).StatBM.pos
            End If
        Next

        ' Skipped for a single record, which would otherwise divide by zero. Example: Maximum
        ' 1000, TimeCountNow 250 and 501 records give a bar value of 500.
        If ReplayRecord.Length > 1 Then
            TrackBarTimeSeek.Value = TrackBarTimeSeek.Maximum * TimeCountNow / (ReplayRecord.Length - 1)
        End If

        ' The shown time is the record's TimeCount scaled by DT2, with one decimal. With a DT2 of,
        ' say, 0.01, a TimeCount of 250 reads 2.5.
        Label13.Text = "時刻：" + (ReplayRecord(TimeCountNow).TimeCount * DT2).ToString("0.0") + "秒"

        ' The radio buttons map to IdxCam 0–5. The fallback 5 has no case in the camera Select
        ' below, so PosCam then keeps its previous value.
        If RButtonCam1.Checked Then
            IdxCam = 0
        ElseIf RButtonCam2.Checked Then
            IdxCam = 1
        ElseIf RButtonCam3.Checked Then
            IdxCam = 2
        ElseIf RButtonCam4.Checked Then
            IdxCam = 3
        ElseIf RButtonCam5.Checked Then
            IdxCam = 4
        Else
            IdxCam = 5
        End If

        If RButtonGaze1.Checked Then
            IdxTarget = 0
        ElseIf RButtonGaze2.Checked Then
            IdxTarget = 1
        ElseIf RButtonGaze3.Checked Then
            IdxTarget = 2
        ElseIf RButtonGaze4.Checked Then
            IdxTarget = 3
        ElseIf RButtonGaze5.Checked Then
            IdxTarget = 4
        ElseIf RButtonGaze6.Checked Then
            IdxTarget = 5
        Else
            IdxTarget = 6
        End If

        MD.GazeMoveMode = CBoxMoveMode.SelectedIndex
        Select Case IdxTarget '注視点
            Case 0 '自由設定
                ' In free gaze the tick restores the saved gaze point, moves it, and saves it
                ' again. This keeps free movement independent of what other modes wrote to
                ' PosGaze; the restore is skipped on the first tick because nothing has been saved
                ' yet.
                If FlagFirstTimerEvent = False Then '初回処理時以外保存しているデータを取り出す
                    MD.PosGaze = MD.PosGazeBackupSim
                End If
                MD.MoveGazePnt(MD.GazeMoveMaxSpeed(CBoxMoveSpeed.SelectedIndex))
                MD.PosGazeBackupSim = MD.PosGaze 'データを保存しておく
            Case 1 '標的ミサイル発射点
                MD.PosGaze = MD.GraphParam.StatIM.pos
            Case 2 '防空目標発射点
                MD.PosGaze = MD.GraphParam.StatBM.pos
            ' The gaze is set here only for cameras 2 and 3, one heading vector ahead of the
            ' StatIM or StatBM position. With any other camera, PosGaze keeps its last value.
            Case 3 '各カメラ視線方向
                If RButtonCam2.Checked = True Then
                    MD.PosGaze = MD.VAddD(MD.GraphParam.StatIM.pos, MD.GraphParam.StatIM.hdg)
                ElseIf RButtonCam3.Checked = True Then

                    MD.PosGaze = MD.VAddD(MD.GraphParam.StatBM.pos, MD.GraphParam.StatBM.hdg)
                End If
            Case 4 'OPSレーダー1
                MD.PosGaze = MD.GraphParam.VtxRDR(0)
            Case 5 'OPSレーダー2
                MD.PosGaze = MD.GraphParam.VtxRDR(1)
            Case 6 '航跡追跡モード
                MD.RotateGazePnt()
        End Select

        MD.GraphParam.GazeMode = IdxTarget

        Select Case IdxCam '対地カメラ位置指定
            Case 0 '対地カメラモード1,視線方向指定
                ' With the heading option the camera direction comes from the StatIM heading when
                ' gaze 2 is checked and from the StatBM heading otherwise. Without it, the
                ' direction comes from CalcLaunchVec at the gaze point with zero angles.
                If CBoxDRStd.Enabled = True And CBoxDRStd.SelectedIndex = DIRECTION_HEADING Then
                    If RButtonGaze2.Checked = True Then
                        temp_vec = MD.GraphParam.StatIM.hdg
                    Else
                        temp_vec = MD.GraphParam.StatBM.hdg
                    End If

                Else
                    temp_vec = MD.CalcLaunchVec(MD.PosGaze, 0, 0)

                End If
                MD.MoveCamPnt(True, temp_vec, 5, 63710007.89927244)
            Case 1 '標的ミサイル発射点
                MD.PosCam = MD.GraphParam.StatIM.pos
            Case 2 '防空目標発射点
                MD.PosCam = MD.GraphParam.StatBM.pos
            Case 3 'OPSレーダー1
                MD.PosCam = MD.GraphParam.VtxRDR(0)
            Case 4 'OPSレーダー2
                MD.PosCam = MD.GraphParam.VtxRDR(1)

        End Select
        MD.GraphParam.CamMode = IdxCam

        ' Zoom only applies to the rotating camera mode, matching TrackBarZoom_Scroll, which
        ' changes CamDist only in that mode.
        If MD.GraphParam.CamMode = MD.CAMMODE_ROT Then
            TrackBarZoom.Enabled = True
        Else
            TrackBarZoom.Enabled = False
        End If

        If MD.GraphParam.CamMode = MD.CAMMODE_ROT And MD.GraphParam.GazeMode = MD.GAZEMODE_GND Then
            ButtonCamReset.Enabled = True
        Else
            ButtonCamReset.Enabled = False
        End If

        ' The camera's up vector is the unit vector from the origin through the gaze point, so
        ' "up" is radial at whatever point is being watched.
        MD.CamUpVec = MD.VNormD(MD.PosGaze) 'カメラの上方向指定
        'Chk表示CheckBox配列から
        For i = 1 To 46
            MD.GraphParam.FlagDraw(i) = MD.ChkBoxArray(i).checked
        Next

        'ここから描画処理
        DxLibDLL.DX.SetDrawScreen(DX.DX_SCREEN_BACK) '裏画面描画
        DxLibDLL.DX.ClearDrawScreen() '画面クリア
        '視線方向更新 カメラ位置指定カメラのみ
        DxLibDLL.DX.SetCameraPositionAndTargetAndUpVecD(MD.PosCam, MD.PosGaze, MD.CamUpVec)
        ' The near plane comes from the last ClipDist element and the far plane from the first.
        DxLibDLL.DX.SetCameraNearFar(MD.ClipDist(UBound(MD.ClipDist)), MD.ClipDist(0)) 'クリップ面更新
        ' The projection centre is half the window size after subtracting 150 pixels of width and
        ' 60 of height.
        DxLibDLL.DX.SetCameraScreenCenterD((DispWindow.Size.Width - 150) * 0.5, (DispWindow.Size.Height - 60) * 0.5) 'ウィンドウサイズから中心座標計算
        DxLibDLL.DX.SetupCamera_Perspective(0.7853982F)

        '距離測定の終端座標指定のコンテキストメニュー表示
        Select Case MD.ModeDistance
            Case 0
                DispWindow.ContextMenuStrip = ContextMenuStrip1
            Case 1
                DispWindow.ContextMenuStrip = ContextMenuStrip2
            Case 2
                DispWindow.ContextMenuStrip = ContextMenuStrip3
            Case 3
                DispWindow.ContextMenuStrip = ContextMenuStrip4
        End Select


        ' A zero VtxBMTgt is how the worker marks that no landing point was found. In that case
        ' the landing-point menu items are disabled, and any measurement end set to point 7
        ' (landing point) falls back to point 2.
        If MD.GraphParam.VtxBMTgt.x = 0 And MD.GraphParam.VtxBMTgt.y = 0 And MD.GraphParam.VtxBMTgt.z = 0 Then
            標的ミサイルの着弾点を始点にするToolStripMenuItem.Enabled = False
            標的ミサイルの着弾点を終点にするToolStripMenuItem.Enabled = False
            If MD.DistanceModePoint(0) = 7 Then
                MD.DistanceModePoint(0) = 2
            End If
            If MD.DistanceModePoint(1) = 7 Then
                MD.DistanceModePoint(1) = 2
            End If
        Else
            標的ミサイルの着弾点を始点にするToolStripMenuItem.Enabled = True
            標的ミサイルの着弾点を終点にするToolStripMenuItem.Enabled = True
        End If

        ' The cursor is read every tick, so the 3D pick point follows the mouse even when it is
        ' not moving.
        MD.GraphParam.PosCursor2D = GetMousePosition() 'マウスカーソルの2D座標取得

        MD.PosCursor3D = MD.GetWorldPosFrom3DEarth(2, MD.GraphParam.PosCursor2D) '地球上の3D座標取得

        ' Mode 2 fixes only the start point from the chosen source. Mode 3 fixes both ends.
        ' Sources 1 and 2 read the current record, so those endpoints move as the replay plays.
        Select Case MD.ModeDistance
            Case 2
                Select Case MD.DistanceModePoint(0)
                    Case 1 '標的ミサイル発射点
                        MD.GraphParam.VtxMeasure(0) = ReplayRecord(TimeCountNow).StatIM.pos
                    Case 2 '防空目標発射点
                        MD.GraphParam.VtxMeasure(0) = ReplayRecord(TimeCountNow).StatBM.pos
                    Case 3 'OPSレーダー発射点1
                        MD.GraphParam.VtxMeasure(0) = MD.GraphParam.VtxRDR(0)
                    Case 4 'OPSレーダー発射点2
                        MD.GraphParam.VtxMeasure(0) = MD.GraphParam.VtxRDR(1)
                    Case 5 '標的ミサイル初期位置
                        MD.GraphParam.VtxMeasure(0) = MD.GraphParam.VtxIMIni
                    Case 6 '防空目標初期位置
                        MD.GraphParam.VtxMeasure(0) = MD.GraphParam.VtxBMIni
                    Case 7 '防空目標着弾点
                        MD.GraphParam.VtxMeasure(0) = MD.GraphParam.VtxBMTgt
                End Select

            Case 3
                Select Case MD.DistanceModePoint(0)
                    Case 1 '標的ミサイル発射点
                        MD.GraphParam.VtxMeasure(0) = ReplayRecord(TimeCountNow).StatIM.pos
                    Case 2 '防空目標発射点
                        MD.GraphParam.VtxMeasure(0) = ReplayRecord(TimeCountNow).StatBM.pos
                    Case 3 'OPSレーダー発射点1
                        MD.GraphParam.VtxMeasure(0) = MD.GraphParam.VtxRDR(0)
                    Case 4 'OPSレーダー発射点2
                        MD.GraphParam.VtxMeasure(0) = MD.GraphParam.VtxRDR(1)
                    Case 5 '標的ミサイル初期位置
                        MD.GraphParam.VtxMeasure(0) = MD.GraphParam.VtxIMIni
                    Case 6 '防空目標初期位置
                        MD.GraphParam.VtxMeasure(0) = MD.GraphParam.VtxBMIni
                    Case 7 '防空目標着弾点
                        MD.GraphParam.VtxMeasure(0) = MD.GraphParam.VtxBMTgt
                End Select

                Select Case MD.DistanceModePoint(1)
                    Case 1 '標的ミサイル発射点
                        MD.GraphParam.VtxMeasure(1) = ReplayRecord(TimeCountNow).StatIM.pos
                    Case 2 '防空目標発射点
                        MD.GraphParam.VtxMeasure(1) = ReplayRecord(TimeCountNow).StatBM.pos
                    Case 3 'OPSレーダー発射点1
                        MD.GraphParam.VtxMeasure(1) = MD.GraphParam.VtxRDR(0)
                    Case 4 'OPSレーダー発射点2
                        MD.GraphParam.VtxMeasure(1) = MD.GraphParam.VtxRDR(1)
                    Case 5 '標的ミサイル初期位置
                        MD.GraphParam.VtxMeasure(1) = MD.GraphParam.VtxIMIni
                    Case 6 '防空目標初期位置
                        MD.GraphParam.VtxMeasure(1) = MD.GraphParam.VtxBMIni
                    Case 7 '防空目標着弾点
                        MD.GraphParam.VtxMeasure(1) = MD.GraphParam.VtxBMTgt
                End Select

        End Select

        ' In DISTANCE_POS1 mode the end point follows the 3D cursor until FlagMeasureContext(1) is
        ' set by a context menu choice.
        If MD.ModeDistance = MD.DISTANCE_POS1 Then
            If MD.FlagMeasureContext(1) = False Then
                MD.GraphParam.VtxMeasure(1) = MD.PosCursor3D
            End If
        End If

        MD.GraphParam.TimeCount = ReplayRecord(TimeCountNow).TimeCount
        ' TimeCountIMF is a form field passed through unchanged as the launch time for the drawing
        ' code.
        MD.GraphParam.TimeIMLaunch = TimeCountIMF

        MD.GraphParam.VtxEngPnt = ReplayRecord(TimeCountNow).VtxEngPnt
        MD.GraphParam.FlagEPFinish = ReplayRecord(TimeCountNow).FlagEPFinish
        MD.GraphParam.FlagFound(0) = ReplayRecord(TimeCountNow).FlagFoundRS '方位捕捉フラグ
        MD.GraphParam.FlagFound(1) = ReplayRecord(TimeCountNow).FlagFoundRE 'フック信号検出フラグ

        MD.GraphParam.FlagDLK(0) = ReplayRecord(TimeCountNow).FlagDlkRS
        MD.GraphParam.FlagDLK(1) = ReplayRecord(TimeCountNow).FlagDlkRE
        MD.GraphParam.SimStat = ReplayRecord(TimeCountNow).SimStat '現在状態
        MD.GraphParam.AngularV = ReplayRecord(TimeCountNow).AngularV
        'ここまで

        If ReplayRecord(TimeCountNow).StatIM.flagbst Then
            ' The turn limit is the G allowance times GRAVITY, scaled by DT2 and divided by v;
            ' 20 G at a v of 1000 gives 1.96e-6. Boost uses G1. After boost, IM type 0 uses G3
            ' while flagkw is set and G2 otherwise, and other types always use G2.
            MD.GraphParam.MaxTurnIM = ReplaySetting.IMTurnG1 * MD.GRAVITY * MD.DT2 / ReplayRecord(TimeCountNow).StatIM.v
        ElseIf MD.IMType(ReplaySetting.CBoxIMSelect) = MD.IMTYPE_SM3 Then
            If ReplayRecord(TimeCountNow).StatIM.flagkw Then
                MD.GraphParam.MaxTurnIM = ReplaySetting.IMTurnG3 * MD.GRAVITY * MD.DT2 / ReplayRecord(TimeCountNow).StatIM.v
            Else
                MD.GraphParam.MaxTurnIM = ReplaySetting.IMTurnG2 * MD.GRAVITY * MD.DT2 / ReplayRecord(TimeCountNow).StatIM.v
            End If
        Else
            MD.GraphParam.MaxTurnIM = ReplaySetting.IMTurnG2 * MD.GRAVITY * MD.DT2 / ReplayRecord(TimeCountNow).StatIM.v
        End If

        ' The record's NearestDistSq is copied as is into DistNearest.
        MD.GraphParam.DistNearest = ReplayRecord(TimeCountNow).NearestDistSq
        MD.GraphParam.VecAeroBrake = ReplayRecord(TimeCountNow).VecABM
        MD.GraphParam.VecBst = ReplayRecord(TimeCountNow).StatBM.hdgthrust
        MD.GraphParam.VecBstH = ReplayRecord(TimeCountNow).VecBstH
        MD.GraphParam.VecBstS = ReplayRecord(TimeCountNow).VecBstS
        MD.GraphParam.VecBstU = ReplayRecord(TimeCountNow).VecBstU
        MD.GraphParam.VecCentri = ReplayRecord(TimeCountNow).VecCentri
        MD.GraphParam.VecCoriolis = ReplayRecord(TimeCountNow).VecCoriolis
        MD.GraphParam.VecGravity = ReplayRecord(TimeCountNow).VecGBM


        ' Camera, gaze and cursor values live in MD module fields and are copied into GraphParam
        ' last, after every step above has settled them for this frame.
        MD.GraphParam.ModeDistance = MD.ModeDistance
        MD.GraphParam.PosCursor3D = MD.PosCursor3D
        MD.GraphParam.PosCam = MD.PosCam
        MD.GraphParam.PosGaze = MD.PosGaze
        MD.GraphParam.CamUpVec = MD.CamUpVec
        MD.DrawSimReplay(MD.GraphParam, 2, 3)

        ' Cleared only after the first full tick, so the free-gaze restore step stays off for that
        ' one tick.
        If FlagFirstTimerEvent Then '初回処理済みフラグ
            FlagFirstTimerEvent = False
        End If

    End Sub

    ''' <summary>
    ''' Converts the screen cursor position to DispWindow client coordinates, the space
    ''' GetWorldPosFrom3DEarth is given.
    ''' </summary>
    Private Function GetMousePosition() As Point
        Return DispWindow.PointToClient(Cursor.Position)
    End Function

    ''' <summary>
    ''' Runs on a worker thread. It receives a copy of the MData structure built in the tick and
    ''' returns CalcBMCourse's result through e.Result.
    ''' </summary>
    Private Sub CalcTgt_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles CalcTgt.DoWork
        Dim MData1 As MD.MData
        MData1 = CType(e.Argument, MD.MData)
        e.Result = MD.CalcBMCourse(MData1, MData1.dt)
    End Sub

    ''' <summary>
    ''' Runs back on the UI thread. The last point of the computed trajectory becomes the landing
    ''' point, but when FlagHit is False it is replaced with the zero vector that the tick treats as
    ''' "no landing point".
    ''' </summary>
    Private Sub CalcTgt_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles CalcTgt.RunWorkerCompleted
        Dim BMRes As MD.BMResult
        BMRes = CType(e.Result, MD.BMResult)

        MD.GraphParam.VtxBMTgt = BMRes.PosTjct(UBound(BMRes.PosTjct))
        If BMRes.FlagHit = False Then
            MD.GraphParam.VtxBMTgt = MD.VGetD(0, 0, 0) '着弾点がない場合(コースが地表に届かない場合)
        End If
    End Sub


    ''' <summary>
    ''' The zoom slider sets the camera distance only in rotating camera mode. Positions 1 to 10
    ''' scale 5 geometrically up to 5 times the constant, reaching it exactly at 10. Positions above
    ''' 10 scale CAM_DIST_DEFAULT by 20 raised to (i-10)/9, so position 19 gives 20 times the
    ''' default.
    ''' </summary>
    Private Sub TrackBarZoom_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBarZoom.Scroll
        Dim i As Long
        i = TrackBarZoom.Value
        If MD.GraphParam.CamMode = MD.CAMMODE_ROT Then
            If i >= 1 And i <= 10 Then
                MD.CamDist = 5 * 637100.0789927244 ^ ((i - 1) / 9)
            ElseIf i > 10 Then
                MD.CamDist = MD.CAM_DIST_DEFAULT * 20 ^ ((i - 10) / 9)
            End If

            ' Inside RADIUS the step is a tenth of the current distance, so zooming slows near the
            ' surface. Outside it a fixed step is used.
            If MD.CamDist <= MD.RADIUS Then
                MD.CamDistStep = 0.1 * MD.CamDist
            Else
                MD.CamDistStep = 637100.0789927244
            End If

        End If

    End Sub

    ''' <summary>
    ''' The end of the bar selects the last record exactly. Any other position scales the last
    ''' record's TimeCount by the bar fraction, divides it by 1000 and rounds to a record index.
    ''' </summary>
    Private Sub TrackBarTimeSeek_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBarTimeSeek.Scroll
        Dim i As Long
        Dim TimeF As Long
        If TrackBarTimeSeek.Value = TrackBarTimeSeek.Maximum Then
            TimeCountNow = ReplayRecord.Length - 1
        Else
            TimeCountNow = Int(ReplayRecord(ReplayRecord.Length - 1).TimeCount * TrackBarTimeSeek.Value / TrackBarTimeSeek.Maximum / 1000 + 0.5)
        End If

        ' Rebuilds the trail at once, so a paused replay shows the trail for the new position.
        ' Unlike the tick, a sample that rounds to the current frame is kept at TimeCountNow
        ' rather than moved one frame back.
        For i = 0 To 1000
            TimeF = Int(TimeCountNow - (i + 1) * TrailLength / 1000 + 0.5) '航跡終端時刻
            If TimeF > TimeCountNow Then
                TimeF = TimeCountNow
            ElseIf TimeF < 0 Then
                TimeF = 0
            End If

            MD.GraphParam.VtxIMTraject(i).pos = MD.CnvVecDtoF(ReplayRecord(TimeF).StatIM.pos)
            MD.GraphParam.VtxBMTraject(i).pos = MD.CnvVecDtoF(ReplayRecord(TimeF).StatBM.pos)
            MD.GraphParam.VtxIMTjctSur(i).pos = MD.CnvVecDtoF(MD.GetSurfacePos(ReplayRecord(TimeF).StatIM.pos))
            MD.GraphParam.VtxBMTjctSur(i).pos = MD.CnvVecDtoF(MD.GetSurfacePos(ReplayRecord(TimeF).StatBM.pos))
            If i = 0 Then
                MD.GraphParam.VtxIMTrailStart = ReplayRecord(TimeF).StatIM.pos
                MD.GraphParam.VtxBMTrailStart = ReplayRecord(TimeF).StatBM.pos
            End If
        Next
    End Sub

    ''' <summary>
    ''' Switching to lat/lon move mode reseeds the free-gaze state from the current gaze point. The
    ''' camera angle is reset to 0, the heading points north from that point, and latitude and
    ''' longitude are converted to degrees with R2D.
    ''' </summary>
    Private Sub CBoxMoveMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBoxMoveMode.SelectedIndexChanged
        MD.GazeMoveMode = CBoxMoveMode.SelectedIndex
        If MD.GazeMoveMode = MD.GAZE_MOVE_LATLON Then '自由移動モードの初期化
            MD.AngCHCam = 0
            MD.GazeHdg = MD.CalcLaunchVec(MD.PosGaze, 0, 0) '指定地点から慣性向き真北
            MD.LatGaze = MD.CalcArgForVec(MD.PosGaze).argv * MD.R2D
            MD.LonGaze = MD.CalcArgForVec(MD.PosGaze).argh * MD.R2D
        End If
    End Sub

    ''' <summary>
    ''' Handles gaze buttons 1 and 4 to 7 only. The move-mode combo is usable only with free gaze
    ''' and ground camera 1; any other combination forces it back to lat/lon mode. When that changes
    ''' the selected index, it also fires the reseed handler above.
    ''' </summary>
    Private Sub RButtonGaze1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RButtonGaze7.CheckedChanged, RButtonGaze6.CheckedChanged, RButtonGaze5.CheckedChanged, RButtonGaze4.CheckedChanged, RButtonGaze1.CheckedChanged
        If RButtonGaze1.Checked = True And RButtonCam1.Checked = True Then
            CBoxMoveMode.Enabled = True
        Else
            CBoxMoveMode.Enabled = False
        End If

        If RButtonCam1.Checked = True And RButtonGaze1.Checked = True Then

        Else
            CBoxMoveMode.SelectedIndex = GAZE_MOVE_LATLON
            MD.GazeMoveMode = CBoxMoveMode.SelectedIndex
        End If

    End Sub

End Class

' Drives the simulation window once per timer tick: it reads the speed slider and keyboard into
' CalcParam, restarts the CalcMissile background worker with that state, and places the camera and
' gaze point. It then copies the worker's latest CalcResult into GraphParam and draws the scene
' through DxLib. CalcParam carries input to the worker, CalcResult carries its output back, and
' GraphParam is the snapshot handed to DrawSimReplay. The form closing shuts DxLib down, and
' GetMousePosition supplies window-relative cursor coordinates for distance measurement.
Imports DxLibDLL.DX
Partial Public Class FormSim
    Inherits System.Windows.Forms.Form


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim VecLaunchGaze As VECTOR_D '視線方向

        'シミュレーション倍率取得
        CalcParam.SkipRate = TrackBarSpeed.Value

        ' The slider value is the skip rate itself, so a value of 4 shows "4倍速" and only a value
        ' of 1 shows standard speed.
        If CalcParam.SkipRate <> 1 Then
            Label14.Text = "シミュレーション速度：" & CalcParam.SkipRate & "倍速"
        Else
            Label14.Text = "シミュレーション速度：標準速"
        End If

        '仰角変更のためのキーチェック ↑
        If CheckHitKey(KEY_INPUT_UP) = 1 Then
            ' Each key flag is level-held: it is True on every tick the key is down and False
            ' otherwise, so holding a key keeps steering for as long as it is held.
            CalcParam.FlagKeyUp = True
        Else
            CalcParam.FlagKeyUp = False
        End If
        '仰角変更のためのキーチェック ↓
        If CheckHitKey(KEY_INPUT_DOWN) = 1 Then
            CalcParam.FlagKeyDown = True
        Else
            CalcParam.FlagKeyDown = False
        End If
        '方位角変更のためのキーチェック ←
        If CheckHitKey(KEY_INPUT_LEFT) = 1 Then 'KEY_INPUT_LEFT= 203のとき
            CalcParam.FlagKeyLeft = True
        Else
            CalcParam.FlagKeyLeft = False
        End If
        '方位角変更のためのキーチェック →
        If CheckHitKey(KEY_INPUT_RIGHT) = 1 Then 'KEY_INPUT_RIGHT= 205のとき
            CalcParam.FlagKeyRight = True
        Else
            CalcParam.FlagKeyRight = False
        End If
        '加速キーのチェック
        If CheckHitKey(KEY_INPUT_B) = 1 Then
            CalcParam.FlagKeyAccel = True
        Else
            CalcParam.FlagKeyAccel = False
        End If
        '減速キーのチェック
        If CheckHitKey(KEY_INPUT_N) = 1 Then
            CalcParam.FlagKeyBrake = True
        Else
            CalcParam.FlagKeyBrake = False
        End If

        'SPACEキーのチェック
        If CheckHitKey(KEY_INPUT_SPACE) = 1 Then
            ' Firing follows the same held-key rule as the other flags and is not edge-triggered
            ' like P.
            CalcParam.FlagFireIM = True
        Else
            CalcParam.FlagFireIM = False
        End If

        ' P flips the pause state once a press: a key still held from the last tick is passed over.
        Dim KeyP As Boolean = (CheckHitKey(KEY_INPUT_P) = 1)
        ' Example: P held for three ticks gives KeyP True each time, but FlagKeyP is False only on
        ' the first of them, so pause flips once.
        If KeyP And Not FlagKeyP Then
            If CalcParam.FlagPause = True Then
                CalcParam.FlagPause = False
            Else
                CalcParam.FlagPause = True
            End If

        End If
        ' The current key state must be stored after the test; setting it before the test would
        ' make the edge check never succeed.
        FlagKeyP = KeyP

        ' The button caption changes only while a run is in progress and time has advanced; before
        ' start or after the end it keeps its last text.
        If CalcParam.FlagSimEnd = False And CalcParam.TimeCount > 0 Then
            If CalcParam.FlagPause = True Then
                ButtonPause.Text = "再開"
            Else
                ButtonPause.Text = "一時停止"
            End If
        End If

        ' Saving is allowed only when there is simulated time and the run is either finished or
        ' paused.
        If (CalcParam.TimeCount > 0 And (CalcParam.FlagSimEnd = True Or CalcParam.FlagPause = True)) Then
            ButtonSave.Enabled = True
        Else
            ButtonSave.Enabled = False
        End If

        ' The worker is restarted only when it is idle and has reported a finished pass, since
        ' RunWorkerAsync throws on a busy worker.
        If Not CalcMissile.IsBusy AndAlso FlagCalcMissileFinish = True Then
            ' A TimeCount of 0 means no result yet, so CalcParam keeps its start values; otherwise
            ' the last result becomes the next pass's input so the simulation continues from where
            ' it stopped.
            If CalcResult.TimeCount > 0 Then 'バックグラウンド処理でループ中にシミュレーション時間データあり
                CalcParam.TimeCount = CalcResult.TimeCount
                CalcParam.StatusBM = CalcResult.StatBM
                CalcParam.StatusIM = CalcResult.StatIM
                CalcParam.VecTgt = CalcResult.VecTgt
                CalcParam.RotAxisIM = CalcResult.RotAxisIM
                CalcParam.DeltaAngleIM = CalcResult.DeltaAngleIM
                CalcParam.FlagSimEnd = CalcResult.FlagSimEnd
                CalcParam.VtxBMTraject = CalcResult.VtxBMTraject
                CalcParam.VtxIMTraject = CalcResult.VtxIMTraject
            End If
            CalcMissile.RunWorkerAsync(CalcParam)

        End If


        ' Radio buttons map to camera modes 0 to 4, and the Else branch gives 5 when none of the
        ' first five is checked.
        Dim IdxCam As Long '視点指定
        If RButtonCam1.Checked = True Then
            IdxCam = 0 'Cameraモード ID
        ElseIf RButtonCam2.Checked = True Then
            IdxCam = 1 'Cameraモード ID
        ElseIf RButtonCam3.Checked = True Then
            IdxCam = 2 'Cameraモード ID
        ElseIf RButtonCam4.Checked = True Then
            IdxCam = 3 'Cameraモード ID
        ElseIf RButtonCam5.Checked = True Then
            IdxCam = 4 'Cameraモード ID
        Else
            IdxCam = 5 'Cameraモード ID
        End If

        Dim IdxTarget As Long '視点注視先指定
        If RButtonGaze1.Checked = True Then
            IdxTarget = 0 '注視先モード ID
        ElseIf RButtonGaze2.Checked = True Then
            IdxTarget = 1 '注視先モード ID
        ElseIf RButtonGaze3.Checked = True Then
            IdxTarget = 2 '注視先モード ID
        ElseIf RButtonGaze4.Checked = True Then
            IdxTarget = 3 '注視先モード ID
        ElseIf RButtonGaze5.Checked = True Then
            IdxTarget = 4 '注視先モード ID
        ElseIf RButtonGaze6.Checked = True Then
            IdxTarget = 5 '注視先モード ID
        Else
            IdxTarget = 6 '注視先モード ID
        End If

        GazeMoveMode = CBoxMoveMode.SelectedIndex

        '視点位置計算
        Select Case IdxTarget '注視先指定？では入力
            Case 0
                ' In free gaze mode, later ticks restore the point saved by this mode, so a
                ' position set by another gaze mode is discarded. MoveGazePnt then moves it at the
                ' maximum speed chosen in the speed combo, and the result is saved again.
                If FlagFirstTimerEvent = False Then
                    PosGaze = PosGazeBackupSim
                End If
                MoveGazePnt(GazeMoveMaxSpeed(CBoxMoveSpeed.SelectedIndex))
                PosGazeBackupSim = PosGaze
            Case 1
                PosGaze = CalcResult.StatIM.pos 'IM位置
            Case 2
                PosGaze = CalcResult.StatBM.pos 'BM位置
            Case 3
                ' The gaze point is set one heading vector ahead of the missile the camera rides
                ' on; with any other camera, PosGaze keeps its previous value.
                If RButtonCam2.Checked = True Then
                    PosGaze = VAddD(CalcResult.StatIM.pos, CalcResult.StatIM.hdg) 'IM位置の進行方向
                ElseIf RButtonCam3.Checked = True Then
                    PosGaze = VAddD(CalcResult.StatBM.pos, CalcResult.StatBM.hdg) 'BM位置の進行方向
                End If
            Case 4
                PosGaze = VtxRDR(0) 'レーダ進行方向
            Case 5
                PosGaze = VtxRDR(1) 'レーダアンテナ
            Case 6
                RotateGazePnt()
        End Select
        '視点位置設定
        GraphParam.GazeMode = IdxTarget 'モードを記録

        Select Case IdxCam '注視先指定？では入力
            Case 0
                ' When the heading reference is selected, the camera direction is the heading of
                ' the missile being gazed at; otherwise it is derived from the gaze point through
                ' CalcLaunchVec.
                If CBoxDRStd.Enabled = True And CBoxDRStd.SelectedIndex = DIRECTION_HEADING Then
                    If RButtonGaze2.Checked = True Then
                        VecLaunchGaze = CalcResult.StatIM.hdg 'IM位置の進行方向
                    ElseIf RButtonGaze3.Checked = True Then
                        VecLaunchGaze = CalcResult.StatBM.hdg 'In位置の進行方向
                    End If
                Else
                    VecLaunchGaze = CalcLaunchVec(PosGaze, 0, 0)
                End If
                MoveCamPnt(True, VecLaunchGaze, 5, 63710007.89927244) '視点位置の計算
            Case 1
                PosCam = CalcResult.StatIM.pos 'IM位置
            Case 2
                PosCam = CalcResult.StatBM.pos 'BM位置
            Case 3
                PosCam = VtxRDR(0) 'レーダ進行方向
            Case 4
                PosCam = VtxRDR(1) 'レーダアンテナ
        End Select

        '視点位置設定
        GraphParam.CamMode = IdxCam 'モードを記録

        ' Zoom only applies to the rotating camera mode, so the slider is disabled for every other
        ' mode.
        If GraphParam.CamMode = CAMMODE_ROT Then 'Cameraモード1のとき
            TrackBarZoom.Enabled = True
        Else
            TrackBarZoom.Enabled = False
        End If

        ' ButtonCamReset acts only when both the camera and the gaze are in free mode 0.
        If GraphParam.CamMode = CAMMODE_ROT And GraphParam.GazeMode = GAZEMODE_GND Then 'Gazeモード1 AND Cameraモード1のとき
            ButtonCamReset.Enabled = True
        Else
            ButtonCamReset.Enabled = False
        End If

        CamUpVec = VNormD(PosGaze) '注視位置から地球の中心を通る線をカメラの上方向にする

        Dim i As Long 'ループ用
        ' Indices 1 to 46 are copied, so ChkBoxArray must hold entries at those indices and
        ' FlagDraw must be sized to at least 47.
        For i = 1 To 46
            GraphParam.FlagDraw(i) = ChkBoxArray.Item(i).checked '描画オブジェクト
        Next

        GraphParam.PosCam = PosCam
        GraphParam.PosGaze = PosGaze
        GraphParam.CamUpVec = CamUpVec

        Call SetDrawScreen(DX_SCREEN_BACK)
        ' The camera calls that follow use the last ClipDist entry as the near plane and the first
        ' as the far plane. They centre the view in the window less 150 by 60 pixels, so a 950x660
        ' window gives a centre of (400, 300).
        Call ClearDrawScreen() '裏画面消す
        'Set Camera Position and Terget
        SetCameraPositionAndTargetAndUpVecD(GraphParam.PosCam, GraphParam.PosGaze, GraphParam.CamUpVec)
        'Set Clip range of Camera
        SetCameraNearFar(ClipDist(ClipDist.Length - 1), ClipDist(0))
        'Set Screen Center of Camera
        SetCameraScreenCenterD((DispWindow.Size.Width - 150) * 0.5, (DispWindow.Size.Height - 60) * 0.5)
        'Set FOV of Camera
        SetupCamera_Perspective(0.7853982F)

        ' Each distance mode from 0 to 3 gets its own context menu; any other value leaves the
        ' previous menu attached.
        Select Case ModeDistance
            Case 0
                DispWindow.ContextMenuStrip = ContextMenuStrip1

            Case 1
                DispWindow.ContextMenuStrip = ContextMenuStrip2

            Case 2
                DispWindow.ContextMenuStrip = ContextMenuStrip3

            Case 3
                DispWindow.ContextMenuStrip = ContextMenuStrip4

        End Select

        '標的が存在しない場合は標的着弾点をプルダウンで選択できない
        If (GraphParam.VtxBMTgt.x = 0 And GraphParam.VtxBMTgt.y = 0 And GraphParam.VtxBMTgt.z = 0) Then
            標的ミサイルの着弾点を始点にするToolStripMenuItem.Enabled = False
            標的ミサイルの着弾点を終点にするToolStripMenuItem.Enabled = False
            '始点、終点の場合
            If DistanceModePoint(0) = 7 Then
                ' Code 7 stands for the target impact point, so a start or end point using it
                ' falls back to code 2 whenever the menu items for it are disabled.
                DistanceModePoint(0) = 2 '被標的船を始点に変更
            End If
            If DistanceModePoint(1) = 7 Then
                DistanceModePoint(1) = 2 '被標的船を終点に変更
            End If
        Else
            標的ミサイルの着弾点を始点にするToolStripMenuItem.Enabled = True
            標的ミサイルの着弾点を終点にするToolStripMenuItem.Enabled = True
        End If
        ' The 2D cursor position is converted to a point on the earth model so that measurement
        ' can follow the mouse.
        GraphParam.PosCursor2D = GetMousePosition() 'マウスの２次元位置取得
        PosCursor3D = GetWorldPosFrom3DEarth(1, GraphParam.PosCursor2D) 'マウスの３次元位置取得

        ' Mode 2 fixes only the start vertex and mode 3 fixes both vertices. Codes 1 to 7 each
        ' pick a source, and any other code leaves that vertex as it was.
        Select Case ModeDistance '測定モードの時
            Case 2
                Select Case DistanceModePoint(0)
                    Case 1
                        GraphParam.VtxMeasure(0) = CalcResult.StatIM.pos
                    Case 2
                        GraphParam.VtxMeasure(0) = CalcResult.StatBM.pos
                    Case 3
                        GraphParam.VtxMeasure(0) = GraphParam.VtxRDR(0)
                    Case 4
                        GraphParam.VtxMeasure(0) = GraphParam.VtxRDR(1)
                    Case 5
                        GraphParam.VtxMeasure(0) = GraphParam.VtxIMIni
                    Case 6
                        GraphParam.VtxMeasure(0) = GraphParam.VtxBMIni
                    Case 7
                        GraphParam.VtxMeasure(0) = GraphParam.VtxBMTgt
                End Select
            Case 3
                Select Case DistanceModePoint(0)
                    Case 1
                        GraphParam.VtxMeasure(0) = CalcResult.StatIM.pos
                    Case 2
                        GraphParam.VtxMeasure(0) = CalcResult.StatBM.pos
                    Case 3
                        GraphParam.VtxMeasure(0) = GraphParam.VtxRDR(0)
                    Case 4
                        GraphParam.VtxMeasure(0) = GraphParam.VtxRDR(1)
                    Case 5
                        GraphParam.VtxMeasure(0) = GraphParam.VtxIMIni
                    Case 6
                        GraphParam.VtxMeasure(0) = GraphParam.VtxBMIni
                    Case 7
                        GraphParam.VtxMeasure(0) = GraphParam.VtxBMTgt
                End Select
                Select Case DistanceModePoint(1)
                    Case 1
                        GraphParam.VtxMeasure(1) = CalcResult.StatIM.pos
                    Case 2
                        GraphParam.VtxMeasure(1) = CalcResult.StatBM.pos
                    Case 3
                        GraphParam.VtxMeasure(1) = GraphParam.VtxRDR(0)
                    Case 4
                        GraphParam.VtxMeasure(1) = GraphParam.VtxRDR(1)
                    Case 5
                        GraphParam.VtxMeasure(1) = GraphParam.VtxIMIni
                    Case 6
                        GraphParam.VtxMeasure(1) = GraphParam.VtxBMIni
                    Case 7
                        GraphParam.VtxMeasure(1) = GraphParam.VtxBMTgt
                End Select
        End Select
        ' In this mode the end vertex tracks the cursor on every tick until FlagMeasureContext(1)
        ' is set, which freezes it.
        If ModeDistance = DISTANCE_POS1 Then
            If FlagMeasureContext(1) = False Then '距離モードが更新中のみ
                GraphParam.VtxMeasure(1) = PosCursor3D
            End If
        End If
        ' GraphParam is refreshed only after the worker has reported a finished pass; until then
        ' the previous snapshot is drawn again.
        If (FlagCalcMissileFinish = True) Then 'バックグラウンド処理でループ中
            GraphParam.TimeCount = CalcResult.TimeCount
            GraphParam.TimeIMLaunch = CalcResult.TimeIMLaunch
            GraphParam.StatBM = CalcResult.StatBM
            GraphParam.StatIM = CalcResult.StatIM
            GraphParam.VtxEngPnt = CalcResult.VtxEngPnt
            GraphParam.FlagFound = CalcResult.FlagFound
            GraphParam.FlagDLK = CalcResult.FlagDLK
            GraphParam.SimStat = CalcResult.SimStat
            GraphParam.ModeDistance = ModeDistance
            GraphParam.PosCursor3D = PosCursor3D '距離測定モードでの再生時用

        End If

        ' The scene is drawn from GraphParam alone, so any state it needs must be copied into
        ' GraphParam above.
        Call DrawSimReplay(GraphParam, 1, 3) '3D描画

        ' Clearing the flag only at the end of the tick lets free gaze mode skip restoring its
        ' backup on the first tick and use the initial PosGaze.
        If FlagFirstTimerEvent = True Then '初回のみ実施
            FlagFirstTimerEvent = False
        End If

    End Sub

    ''' <summary>
    ''' Exceptions from closing the help form are swallowed, and the Finally block ensures DxLib_End
    ''' runs in every case.
    ''' </summary>
    Private Sub FormSim_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            f_help.Close()

        Catch ex As Exception
        Finally
            DxLib_End()
        End Try

    End Sub

    Private Function GetMousePosition() As Point
        ' Cursor.Position is in screen coordinates, so it is converted to DispWindow's client
        ' area, where the scene is drawn.
        Return DispWindow.PointToClient(Cursor.Position)
    End Function

End Class

' Each Timer1 tick drives one frame of the minimap: it copies preset values into the numeric
' inputs and sets which inputs can be edited, rebuilds the radar range data, moves the gaze and
' camera, and starts a background trajectory calculation whenever CalcTrajectory is idle. Once
' FlagCalcTrajectoryFinish is set, it renders the scene three times into ScreenHandle, each pass
' with its own near/far slice from ClipDist, and pastes each pass onto the back buffer. It then
' adds the HUD and the info-area text and flips. Results reach the drawing only through shared
' fields such as VtxBMTrajectory, VtxTrajectTop, DownRange and FlightTime, which this handler
' reads but never writes.
Imports DxLibDLL
Imports DxLibDLL.DX

Partial Public Class FormStart
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The worker is only started here and never waited on, so a frame may draw trajectory data
    ''' from an earlier set of inputs.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As System.EventArgs) Handles Timer1.Tick


        'それぞれのベクトル、スカラーの宣言
        Dim TmpMsg(6) As String, VtxTmpR_IM(1) As Double
        ' Prompts are indexed so that click modes 0 to 2 use their own index, mode 3 uses 3 to 5
        ' for ModeDistance 1 to 3, and mode 4 uses 6. The Select near the end adds that offset.
        TmpMsg(0) = "左クリックした位置に迎撃ミサイルを配置します"
        TmpMsg(1) = "左クリックした位置に標的ミサイルを配置します"
        TmpMsg(2) = "左クリックした位置に外部レーダーを配置します"
        TmpMsg(3) = "左クリックした位置を始点に指定します"
        TmpMsg(4) = "左クリックした位置を終点に指定します"
        TmpMsg(5) = "左クリックで始点と終点をリセットします"
        TmpMsg(6) = "左クリックした位置にマップ中心を移動します"

        '位置、方向の反映
        SetObjPosFromNUD(0)
        SetObjPosFromNUD(1)
        SetObjPosFromNUD(3)

        Dim K As Long

        ' CBoxIM entries 0 to 4 are presets. They load inputs 5..21 from IMIniSetting columns K -
        ' 5 (for example K = 13 reads column 8), and input 17 is never overwritten. IMType decides
        ' which other inputs are skipped: SM3 skips only 17, THAAD also skips 13, and any other
        ' type also skips 13 and 16.
        If CBoxIM.SelectedIndex <= 4 Then
            For K = 5 To 21
                If IMType(CBoxIM.SelectedIndex) = IMTYPE_SM3 Then
                    If K <> 17 Then NudArray(K).Value = IMIniSetting(CBoxIM.SelectedIndex, K - 5)
                ElseIf IMType(CBoxIM.SelectedIndex) = IMTYPE_THAAD Then
                    If K <> 13 And K <> 17 Then NudArray(K).Value = IMIniSetting(CBoxIM.SelectedIndex, K - 5)
                Else
                    If K <> 13 And K <> 16 And K <> 17 Then NudArray(K).Value = IMIniSetting(CBoxIM.SelectedIndex, K - 5)
                End If
            Next
        End If

        ' Presets lock every input from 5 to 21 except 17. Custom entries disable the same inputs
        ' the preset copy skips for their type: none extra for SM3, 13 for THAAD, and 13 and 16
        ' otherwise.
        If CBoxIM.SelectedIndex <= 4 Then
            For K = 5 To 21
                If K = 17 Then
                    NudArray(K).Enabled = True
                Else
                    NudArray(K).Enabled = False
                End If
            Next
        Else
            If IMType(CBoxIM.SelectedIndex) = IMTYPE_SM3 Then
                For K = 5 To 21
                    NudArray(K).Enabled = True
                Next
            ElseIf IMType(CBoxIM.SelectedIndex) = IMTYPE_THAAD Then
                For K = 5 To 21
                    If K <> 13 Then
                        NudArray(K).enabled = True
                    Else
                        NudArray(K).enabled = False
                    End If
                Next
            Else
                For K = 5 To 21
                    If K <> 13 And K <> 16 Then
                        NudArray(K).enabled = True
                    Else
                        NudArray(K).enabled = False
                    End If
                Next
            End If
        End If

        ' IMTypeName is indexed by the type code from IMType, not by the combo position.
        LabelIMType.Text = IMTypeName(IMType(CBoxIM.SelectedIndex))


        ' Presets 0..6 load inputs 36..43 from columns 0..7, force CHKBoxCruise off and phase 0, and
        ' lock inputs 34..43.
        If CBoxBM.SelectedIndex <= 6 Then
            For K = 36 To 43
                NudArray(K).Value = BMIniSetting(CBoxBM.SelectedIndex, K - 36)
            Next
            CHKBoxCruise.Checked = False
            CBoxBMPhase.Enabled = False
            CBoxBMPhase.SelectedIndex = PHASE_BOOST
            For K = 34 To 43
                NudArray(K).Enabled = False
            Next
        Else
            CBoxBMPhase.Enabled = True
            ' Phase 0 locks inputs 34 and 35. Other phases lock 39 and 40, or, with CHKBoxCruise on,
            ' leave only 34 and 35 editable.
            If CBoxBMPhase.SelectedIndex = PHASE_BOOST Then
                For K = 34 To 43
                    If K <> 34 And K <> 35 Then
                        NudArray(K).enabled = True
                    Else
                        NudArray(K).enabled = False
                    End If
                Next
            Else
                For K = 34 To 43
                    If CHKBoxCruise.Checked = False Then
                        If K <> 39 And K <> 40 Then
                            NudArray(K).enabled = True
                        Else
                            NudArray(K).enabled = False
                        End If
                    Else
                        If K <> 34 And K <> 35 And K <> 44 Then
                            NudArray(K).enabled = False
                        Else
                            NudArray(K).enabled = True
                        End If
                    End If
                Next
            End If
        End If

        ' Both ranges are multiplied by 1000 before CalcRDSphere, the same factor the info area
        ' divides out when it prints km. For example, 300 becomes 300000. At CBoxIMControl index 0
        ' the second range is forced to 0, whatever its input holds.
        VtxTmpR_IM(0) = NudArray(NUDINDEX_RDRANGE1).Value * 1000
        Select Case CBoxIMControl.SelectedIndex
            Case 0
                VtxTmpR_IM(1) = 0
            Case Else
                VtxTmpR_IM(1) = NudArray(NUDINDEX_RDRANGE2).value * 1000
        End Select

        CalcRDSphere(VtxTmpR_IM)

        ' GazeMoveMaxSpeed is indexed by the CBoxMoveSpeed position.
        MoveGazePnt(GazeMoveMaxSpeed(CBoxMoveSpeed.SelectedIndex))

        'カメラの補正上方向ベクトル
        CamUpVec = VNormD(PosGaze)

        MoveCamPnt(False, VGetD(0, 1, 0), 1000, 63710007.89927244)

        '弾道の計算
        If CalcTrajectory.IsBusy = False Then
            ' PrmCalc is rebuilt from the inputs on each idle tick. An edit made while the worker
            ' is busy is therefore picked up by a later run instead of being lost.
            Dim PrmCalc As MData
            ' Both angle inputs are scaled by D2R, the inverse of the R2D used to print the
            ' azimuth in 度 below.
            PrmCalc.Largv = NudArray(NUDINDEX_BMLA).value * D2R
            ' The input is in multiples of standard gravity, GRAVITY.
            PrmCalc.BstG = NudArray(NUDINDEX_BMBSTG).value * GRAVITY
            PrmCalc.BstTime = NudArray(NUDINDEX_BMBSTTIME).value
            PrmCalc.Cd = NudArray(NUDINDEX_BMCD).value
            ' The diameter input is divided by 100, so an entry of 88 becomes 0.88.
            PrmCalc.Diameter = NudArray(NUDINDEX_BMDIA).value / 100
            PrmCalc.Largh = NudArray(NUDINDEX_BMHA).value * D2R

            ' The checkbox states are copied into plain fields because the worker runs off the UI
            ' thread, where WinForms controls must not be read.
            If CHKBoxCruise.Checked = True Then
                PrmCalc.FlagCM = True
            Else
                PrmCalc.FlagCM = False
            End If
            If CHKBoxDrag.Checked = True Then
                PrmCalc.FlagAeroBrake = True
            Else
                PrmCalc.FlagAeroBrake = False
            End If
            If CHKBoxRotation.Checked = True Then
                PrmCalc.FlagEarthRot = True
            Else
                PrmCalc.FlagEarthRot = False
            End If

            PrmCalc.InitialVlc = CDbl(NudArray(NUDINDEX_BMVLC).value)

            PrmCalc.Mass = CDbl(NudArray(NUDINDEX_BMMASS).value)

            ' The phase value is the CBoxBMPhase position, so the combo order must match the phase
            ' codes.
            PrmCalc.Phase = CBoxBMPhase.SelectedIndex

            PrmCalc.PosIni = VtxBMIni

            ' The step is fixed at 0.1 whatever the timer interval is.
            PrmCalc.dt = 0.1

            '弾道の計算
            CalcTrajectory.RunWorkerAsync(PrmCalc)
        End If

        '2回目以降、画面キャプチャ時穴の空いた画像が表示されることがあるのでその対策
        Call SetDrawScreen(-2)
        Call ClearDrawScreen()

        SetCameraPositionAndTargetAndUpVecD(PosCam, PosGaze, CamUpVec)
        ' Near is the last ClipDist entry and far is the first, so this one camera spans the whole
        ' depth. It is set up before the cursor lookup below, and the slice loop later replaces
        ' its near/far values.
        SetCameraNearFar(CSng((ClipDist(ClipDist.Length - 1))), CSng(ClipDist(0)))

        'ミニマップのdxlibのカメラの中心を設定
        SetCameraScreenCenterD(MiniMap.Size.Width * 0.5, (MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP) * 0.5)

        SetupCamera_Perspective(CSng(45 * D2R))

        PosCursor3D = GetWorldPosFrom3DEarth(0, GetMousePosition())

        If CBoxClickMode.SelectedIndex = CLICKMODE_DISTANCE Then
            ' An all-zero PosCursor3D means the cursor is off the globe. The same test gates the
            ' cursor lat/lon and the ModeDistance 2 readout below.
            If PosCursor3D.x <> 0.0# Or PosCursor3D.y <> 0.0# Or PosCursor3D.z <> 0.0# Then
                ContextMenuStrip1.Enabled = True
                ' ModeDistance 1 enables only the start-point items, 2 only the end-point items,
                ' and 3 only the items that place an object at the end point. Any other value
                ' leaves the items as they were.
                Select Case ModeDistance
                    Case 1
                        迎撃ミサイルの位置を始点にするToolStripMenuItem.Enabled = True
                        標的ミサイルの位置を始点にするToolStripMenuItem.Enabled = True
                        外部レーダーの位置を始点にするToolStripMenuItem.Enabled = True
                        ' The impact-point item needs a landed trajectory. It is off when
                        ' FlagCMforCalc is set or FlagBMHit is clear, the same condition that
                        ' hides the range text below.
                        If FlagCMforCalc = True Or FlagBMHit = False Then
                            標的ミサイルの着弾点を始点にするToolStripMenuItem.Enabled = False
                        Else
                            標的ミサイルの着弾点を始点にするToolStripMenuItem.Enabled = True
                        End If
                        迎撃ミサイルの位置を終点にするToolStripMenuItem.Enabled = False
                        標的ミサイルの位置を終点にするToolStripMenuItem.Enabled = False
                        外部レーダーの位置を終点にするToolStripMenuItem.Enabled = False
                        標的ミサイルの着弾点を終点にするToolStripMenuItem.Enabled = False
                        終点に迎撃ミサイルを配置ToolStripMenuItem.Enabled = False
                        終点に標的ミサイルを配置ToolStripMenuItem.Enabled = False
                        終点に外部レーダーを配置ToolStripMenuItem.Enabled = False
                    Case 2
                        迎撃ミサイルの位置を始点にするToolStripMenuItem.Enabled = False
                        標的ミサイルの位置を始点にするToolStripMenuItem.Enabled = False
                        外部レーダーの位置を始点にするToolStripMenuItem.Enabled = False
                        標的ミサイルの着弾点を始点にするToolStripMenuItem.Enabled = False
                        迎撃ミサイルの位置を終点にするToolStripMenuItem.Enabled = True
                        標的ミサイルの位置を終点にするToolStripMenuItem.Enabled = True
                        外部レーダーの位置を終点にするToolStripMenuItem.Enabled = True
                        If FlagCMforCalc = True Or FlagBMHit = False Then
                            標的ミサイルの着弾点を終点にするToolStripMenuItem.Enabled = False
                        Else
                            標的ミサイルの着弾点を終点にするToolStripMenuItem.Enabled = True
                        End If
                        終点に迎撃ミサイルを配置ToolStripMenuItem.Enabled = False
                        終点に標的ミサイルを配置ToolStripMenuItem.Enabled = False
                        終点に外部レーダーを配置ToolStripMenuItem.Enabled = False
                    Case 3
                        迎撃ミサイルの位置を始点にするToolStripMenuItem.Enabled = False
                        標的ミサイルの位置を始点にするToolStripMenuItem.Enabled = False
                        外部レーダーの位置を始点にするToolStripMenuItem.Enabled = False
                        標的ミサイルの着弾点を始点にするToolStripMenuItem.Enabled = False
                        迎撃ミサイルの位置を終点にするToolStripMenuItem.Enabled = False
                        標的ミサイルの位置を終点にするToolStripMenuItem.Enabled = False
                        外部レーダーの位置を終点にするToolStripMenuItem.Enabled = False
                        標的ミサイルの着弾点を終点にするToolStripMenuItem.Enabled = False
                        終点に迎撃ミサイルを配置ToolStripMenuItem.Enabled = True
                        終点に標的ミサイルを配置ToolStripMenuItem.Enabled = True
                        終点に外部レーダーを配置ToolStripMenuItem.Enabled = True
                End Select
                ' This runs after the Select, so direct control mode overrides whatever the case
                ' enabled for the external-radar items.
                If CBoxIMControl.SelectedIndex = CONTROLMODE_DIRECT Then
                    外部レーダーの位置を始点にするToolStripMenuItem.Enabled = False
                    外部レーダーの位置を終点にするToolStripMenuItem.Enabled = False
                    終点に外部レーダーを配置ToolStripMenuItem.Enabled = False
                End If
            Else
                ContextMenuStrip1.Enabled = False
            End If
        End If

        If CBoxClickMode.SelectedIndex = CLICKMODE_DISTANCE And ModeDistance = DISTANCE_POS1 Then
            ' VtxMeasure(1) follows the cursor on every tick unless FlagMeasureContext(1) is set.
            ' This includes the all-zero vector when the cursor is off the globe.
            If FlagMeasureContext(1) = False Then VtxMeasure(1) = PosCursor3D
        End If

        ' Nothing is drawn and the screen is never flipped until the first trajectory calculation
        ' has finished.
        If FlagCalcTrajectoryFinish = True Then
            Dim J2 As Long
            ' Pass J2 uses ClipDist(J2 + 1) as near and ClipDist(J2) as far, so ClipDist needs at
            ' least four entries. For example, pass 0 spans ClipDist(1) to ClipDist(0). Each pass
            ' renders into ScreenHandle and is then pasted onto the back buffer, so later passes
            ' are laid over earlier ones and each gets its own depth range.
            For J2 = 0 To 2
                SetDrawScreen(ScreenHandle)
                ' Clearing ScreenHandle on each pass keeps one slice's pixels out of the next
                ' paste.
                ClearDrawScreen()

                ' The camera must be set again after SetDrawScreen, because DxLib resets its
                ' camera settings on that call.
                SetCameraPositionAndTargetAndUpVecD(PosCam, PosGaze, CamUpVec)
                SetCameraNearFar(CSng(ClipDist(J2 + 1)), CSng(ClipDist(J2)))

                'ミニマップのdxlibのカメラの中心を設定
                SetCameraScreenCenterD(MiniMap.Size.Width * 0.5, (MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP) * 0.5)
                SetupCamera_Perspective(CSng(45 * D2R))

                MV1DrawModel(ModelEarth)
                DrawPrimitive3D(VtxEq, VtxEq.Length, DX_PRIMTYPE_LINESTRIP, DX_NONE_GRAPH, 0)

                If CHKBoxCity.Checked = True Then DrawCity(VtxCity, CityName, PosCam, PosGaze, ModelEarth)

                DrawLine3DD(VGetD(0, 2 * RADIUS, 0), VGetD(0, -2 * RADIUS, 0), &H800000UI)

                ' The alpha of 160 covers the radial lines and both sphere wireframes, until
                ' NOBLEND restores opaque drawing.
                SetDrawBlendMode(DX_BLENDMODE_ALPHA, 160)
                DrawLine3DD(VtxRDR(1), VGetD(0, 0, 0), &HFF00UI)    '外部レーダーから地球の中心へ線を引く
                If FlagCalcTrajectoryFinish = True Then
                    DrawLine3DD(VtxBMIni, VGetD(0, 0, 0), &HFFFF00UI)
                    DrawLine3DD(VGetD(0, 0, 0), VtxTrajectTop, &HFF7F00UI)
                    ' The last VtxBMTrajectory point serves as the trajectory's end here, for the
                    ' cross and label, and for the impact lat/lon. The array must therefore hold
                    ' at least one point.
                    DrawLine3DD(VGetD(0, 0, 0), CnvVecFtoD(VtxBMTrajectory(VtxBMTrajectory.Length - 1).pos), &HFF7F00UI)
                End If

                If CHKBoxRSphere.Checked = True Then        'レーダー探知範囲描画
                    ' For each row J, segments from K to K + 1 join neighbours along the row
                    ' (skipped on the first and last rows), and segments from K to row J + 1 join
                    ' rows (not from the last row). Because K + 1 reaches 20, each row must hold
                    ' 21 vertices.
                    For J = 0 To Nvtl(0)
                        For K = 0 To 19
                            If J <> 0 And J <> Nvtl(0) Then
                                DrawLine3DD(VtxRDSphere(0, K, J), VtxRDSphere(0, K + 1, J), GetColor(0, 255, 255))
                            End If
                            If J < Nvtl(0) Then DrawLine3DD(VtxRDSphere(0, K, J), VtxRDSphere(0, K, J + 1), GetColor(0, 255, 255))
                        Next
                    Next
                    ' The second sphere, like the second radar circle and the mode-2 prompt, is
                    ' hidden under direct control.
                    If CBoxIMControl.SelectedIndex <> CONTROLMODE_DIRECT Then
                        For J = 0 To Nvtl(1)
                            For K = 0 To 19
                                If J <> 0 And J <> Nvtl(1) Then
                                    DrawLine3DD(VtxRDSphere(1, K, J), VtxRDSphere(1, K + 1, J), GetColor(150, 255, 0))
                                End If
                                If J < Nvtl(1) Then DrawLine3DD(VtxRDSphere(1, K, J), VtxRDSphere(1, K, J + 1), GetColor(150, 255, 0))
                            Next
                        Next
                    End If
                End If

                SetDrawBlendMode(DX_BLENDMODE_NOBLEND, 255)

                DrawCircle3D(VtxIMIni, PosCam, PosGaze, 1, &HFFFF, 0)
                If FlagCalcTrajectoryFinish = True Then
                    DrawPrimitive3D(VtxBMTrajectory, VtxBMTrajectory.Length, DX_PRIMTYPE_LINESTRIP, DX_NONE_GRAPH, 0)
                    DrawPrimitive3D(VtxBMCourse, VtxBMCourse.Length, DX_PRIMTYPE_LINESTRIP, DX_NONE_GRAPH, 0)
                    DrawCross3D(CnvVecFtoD(VtxBMTrajectory(VtxBMTrajectory.Length - 1).pos), PosCam, PosGaze, &HFF7F00, 0)
                    If FlagCMforCalc = False And FlagBMHit = True Then  '着弾点と射程を表示
                        ' The range label is rounded to whole units after scaling by 0.001, so a
                        ' DownRange of 1234567 shows "1235".
                        DrawStringWithFont3D(CnvVecFtoD(VtxBMTrajectory(VtxBMTrajectory.Length - 1).pos), 5, -5, PosCam, PosGaze, (DownRange * 0.001).ToString("0"), Font2, &HFF7F00, 0, ModelEarth)
                    End If
                    ' The apex height is the length of VtxTrajectTop minus RADIUS, scaled by
                    ' 0.001. A point 250000 above RADIUS shows "250".
                    If FlagCMforCalc = False Then
                        DrawCross3D(VtxTrajectTop, PosCam, PosGaze, &HFF7F00, 0)    '頂点表示
                        '頂点の高度を表示
                        DrawStringWithFont3D(VtxTrajectTop, 5, -5, PosCam, PosGaze, ((VSizeD(VtxTrajectTop) - RADIUS) * 0.001).ToString("0"), Font2, &HFF7F00, 0, ModelEarth)
                    End If
                End If
                DrawCircle3D(VtxBMIni, PosCam, PosGaze, 1, &HFFFF00, 0)
                DrawCircle3D(VtxRDR(0), PosCam, PosGaze, 1, &HFFFF, 0)
                If CBoxIMControl.SelectedIndex <> CONTROLMODE_DIRECT Then DrawCircle3D(VtxRDR(1), PosCam, PosGaze, 1, &HFF00, 0)
                If CHKBoxGuide.Checked = True Then DrawGuide3D(0.1, GazeMoveMode)

                DrawCross3D(PosGaze, PosCam, PosGaze, &HFFFFFF, 0)

                ' The great circle is drawn only from ModeDistance 2 upward, when both VtxMeasure
                ' points are in use.
                If ModeDistance >= 2 Then
                    DrawGreatCircle(VtxMeasure(0), VtxMeasure(1), &HFFFFFF)
                End If

                SetDrawScreen(DX_SCREEN_BACK)
                ' With TransFlag 1, pixels in DxLib's transparent colour (black by default) are
                ' skipped. The cleared background of a later slice therefore does not hide the
                ' slices already pasted.
                DrawGraph(0, 0, ScreenHandle, 1)
            Next
            ' The HUD is drawn once, after all slices, directly on the back buffer.
            If CHKBoxHUD.Checked = True Then DrawHUD(PosCam, VSubD(PosGaze, PosCam), &HFFFFFF, 0, False)

            ' This fills the bottom strip of height HEIGHT_INFOAREA_MINIMAP. That strip was left
            ' out when the camera screen centre was set, so the 3D view is centred above it.
            DxLibDLL.DX.DrawBox(0, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP, MiniMap.Size.Width, MiniMap.Size.Height, &H646464UI, 1)

            '各種諸元等を表示
            Select Case CBoxClickMode.SelectedIndex
                Case 0, 1
                    DxLibDLL.DX.DrawStringToHandle(1, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP + 1, TmpMsg(CBoxClickMode.SelectedIndex), &HFFFFFFUI, Font2)
                Case 2
                    ' Under direct control the external-radar prompt is not shown.
                    If CBoxIMControl.SelectedIndex <> CONTROLMODE_DIRECT Then
                        DxLibDLL.DX.DrawStringToHandle(1, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP + 1, TmpMsg(CBoxClickMode.SelectedIndex), &HFFFFFFUI, Font2)
                    End If
                Case 3
                    ' A ModeDistance outside 1 to 3 shows no prompt.
                    Select Case ModeDistance
                        Case 1
                            DxLibDLL.DX.DrawStringToHandle(1, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP + 1, TmpMsg(CBoxClickMode.SelectedIndex), &HFFFFFFUI, Font2)
                        Case 2
                            DxLibDLL.DX.DrawStringToHandle(1, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP + 1, TmpMsg(CBoxClickMode.SelectedIndex + 1), &HFFFFFFUI, Font2)
                        Case 3
                            DxLibDLL.DX.DrawStringToHandle(1, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP + 1, TmpMsg(CBoxClickMode.SelectedIndex + 2), &HFFFFFFUI, Font2)
                    End Select
                Case 4
                    DxLibDLL.DX.DrawStringToHandle(1, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP + 1, TmpMsg(CBoxClickMode.SelectedIndex + 2), &HFFFFFFUI, Font2)
            End Select
            DxLibDLL.DX.DrawStringToHandle(1, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP + 25, "弾道情報", &HFFFFFFUI, Font2)
            ' When FlagCMforCalc is set, only the 弾道情報 heading is shown, with no range, height or
            ' flight time.
            If FlagCMforCalc = False Then
                If FlagBMHit = True Then    '着弾している場合、射程と着弾点を計算して表示する
                    DxLibDLL.DX.DrawStringToHandle(1, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP + 37, "射程:" & (DownRange * 0.001).ToString("0.000") & "km", &HFFFFFFUI, Font2)
                    DxLibDLL.DX.DrawStringToHandle(1, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP + 85, "着弾点", &HFFFFFFUI, Font2)
                    ' The lat/lon text is taken from the same last trajectory point that the cross
                    ' marks.
                    DxLibDLL.DX.DrawStringToHandle(1, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP + 97, GetWorldGeoPos(CnvVecFtoD(VtxBMTrajectory(VtxBMTrajectory.Length - 1).pos), 1).Lat, &HFFFFFFUI, Font2)
                    DxLibDLL.DX.DrawStringToHandle(1, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP + 109, GetWorldGeoPos(CnvVecFtoD(VtxBMTrajectory(VtxBMTrajectory.Length - 1).pos), 1).Lon, &HFFFFFFUI, Font2)
                Else
                    DxLibDLL.DX.DrawStringToHandle(1, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP + 37, "射程:N/A", &HFFFFFFUI, Font2)
                End If
                DxLibDLL.DX.DrawStringToHandle(1, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP + 49, "高度:" & ((VSizeD(VtxTrajectTop) - RADIUS) * 0.001).ToString("0.000") & "km", &HFFFFFFUI, Font2)
                DxLibDLL.DX.DrawStringToHandle(1, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP + 61, "飛翔時間:" & FlightTime.ToString("0.0") & "秒", &HFFFFFFUI, Font2)
            End If
            DxLibDLL.DX.DrawStringToHandle(115, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP + 25, "中心の位置", &HFFFFFFUI, Font2)
            DxLibDLL.DX.DrawStringToHandle(115, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP + 37, GetWorldGeoPos(PosGaze, 1).Lat, &HFFFFFFUI, Font2)
            DxLibDLL.DX.DrawStringToHandle(115, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP + 49, GetWorldGeoPos(PosGaze, 1).Lon, &HFFFFFFUI, Font2)
            DxLibDLL.DX.DrawStringToHandle(230, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP + 25, "マウスカーソルの位置", &HFFFFFFUI, Font2)
            ' The cursor coordinates are left blank when the lookup returned the all-zero vector.
            If PosCursor3D.x <> 0.0# Or PosCursor3D.y <> 0.0# Or PosCursor3D.z <> 0.0# Then
                DxLibDLL.DX.DrawStringToHandle(230, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP + 37, GetWorldGeoPos(PosCursor3D, 1).Lat, &HFFFFFFUI, Font2)
                DxLibDLL.DX.DrawStringToHandle(230, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP + 49, GetWorldGeoPos(PosCursor3D, 1).Lon, &HFFFFFFUI, Font2)
            End If
            DxLibDLL.DX.DrawStringToHandle(115, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP + 85, "始点から終点までの方位と距離", &HFFFFFFUI, Font2)
            ' ModeDistance 2 measures to the live cursor and only when it is on the globe. Mode 3
            ' uses the two fixed points. The azimuth is converted with R2D, and the distance is
            ' scaled by 0.001 for km.
            If CBoxClickMode.SelectedIndex = CLICKMODE_DISTANCE Then
                If ModeDistance <> DISTANCE_NOPOS Then
                    Select Case ModeDistance
                        Case 2
                            If PosCursor3D.x <> 0.0# Or PosCursor3D.y <> 0.0# Or PosCursor3D.z <> 0.0# Then
                                DxLibDLL.DX.DrawStringToHandle(115, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP + 97, "方位:" & (GetDirectionFrom1to2(VtxMeasure(0), VtxMeasure(1)) * R2D).ToString("0.0") & "度", &HFFFFFFUI, Font2)
                                DxLibDLL.DX.DrawStringToHandle(115, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP + 109, "距離:" & (GetDownrangeBetween2Pnt(VtxMeasure(0), VtxMeasure(1)) * 0.001).ToString("0.0") & "km", &HFFFFFFUI, Font2)
                            End If
                        Case 3
                            DxLibDLL.DX.DrawStringToHandle(115, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP + 97, "方位:" & (GetDirectionFrom1to2(VtxMeasure(0), VtxMeasure(1)) * R2D).ToString("0.0") & "度", &HFFFFFFUI, Font2)
                            DxLibDLL.DX.DrawStringToHandle(115, MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP + 109, "距離:" & (GetDownrangeBetween2Pnt(VtxMeasure(0), VtxMeasure(1)) * 0.001).ToString("0.0") & "km", &HFFFFFFUI, Font2)
                    End Select
                End If
            End If
            ' The flip happens only inside the finished-calculation branch, so the visible screen
            ' stays unchanged until the first trajectory is ready.
            DxLibDLL.DX.ScreenFlip()
        End If
    End Sub

End Class

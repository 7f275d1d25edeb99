' This partial form class reacts to the form's controls and to two background calculations. When
' the missile calculation completes, its result is copied into MD.GraphParam as float vertices and
' vectors, and its record batch is appended to the growing SimRecordTotal buffer.
' FlagCalcMissileFinish and FlagCalcTgtFinish are cleared for the duration of each copy. The
' target calculation runs MD.CalcBMCourse on a worker and publishes the end of its trajectory as
' the target symbol. The remaining handlers keep the camera and gaze radio buttons and the nested
' HUD checkboxes consistent: a parent checkbox enables and checks its children, and unchecking it
' clears and disables them. They also drive the zoom scale, the camera reset and the pause toggle.
Imports DxLibDLL.DX

Partial Public Class FormSim
    Inherits System.Windows.Forms.Form

    'シミュレーション計算内部パラメータ---------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------

    '並列計算結果のコピー処理
    Private Sub CalcMissile_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles CalcMissile.RunWorkerCompleted
        ' The flag stays false for the whole copy below and becomes true only at the end of this
        ' handler, so code that reads it can tell whether GraphParam is still being updated.
        FlagCalcMissileFinish = False
        CalcResult = CType(e.Result, FormSim.SimResult)
        '軌道計算結果のコピー
        For i As Long = 0 To LOOP_NUMBER
            '慣性系軌道
            MD.GraphParam.VtxBMTraject(i).pos = MD.CnvVecDtoF(Me.CalcResult.VtxBMTraject(i))
            ' Both loops run from 0 to LOOP_NUMBER inclusive, so every vertex array involved must
            ' hold at least LOOP_NUMBER + 1 elements. CnvVecDtoF converts the double-precision
            ' result vectors to the float vertex positions used for drawing.
            MD.GraphParam.VtxIMTraject(i).pos = MD.CnvVecDtoF(Me.CalcResult.VtxIMTraject(i))
        Next
        ' These are the same trajectory points passed through GetSurfacePos before conversion,
        ' which gives the projected track drawn alongside each trajectory.
        For j As Long = 0 To LOOP_NUMBER
            '慣性系球面軌道投射
            MD.GraphParam.VtxBMTjctSur(j).pos = MD.CnvVecDtoF(MD.GetSurfacePos(Me.CalcResult.VtxBMTraject(j)))
            MD.GraphParam.VtxIMTjctSur(j).pos = MD.CnvVecDtoF(MD.GetSurfacePos(Me.CalcResult.VtxIMTraject(j)))
        Next
        '軌跡始点
        MD.GraphParam.VtxBMTrailStart = Me.CalcResult.VtxBMTraject(0)
        ' The trail start points are stored as the double-precision vectors themselves, with no
        ' float conversion.
        MD.GraphParam.VtxIMTrailStart = Me.CalcResult.VtxIMTraject(0)
        'ベクトル類の情報更新
        MD.GraphParam.VecAeroBrake = Me.CalcResult.VecAeroBrake
        ' The force and acceleration vectors are copied unchanged from the result for the vector
        ' display.
        MD.GraphParam.VecBst = Me.CalcResult.VecBst
        MD.GraphParam.VecBstH = Me.CalcResult.VecBstH
        MD.GraphParam.VecBstS = Me.CalcResult.VecBstS
        MD.GraphParam.VecBstU = Me.CalcResult.VecBstU
        MD.GraphParam.VecCentri = Me.CalcResult.VecCentri
        MD.GraphParam.VecCoriolis = Me.CalcResult.VecCoriolis
        MD.GraphParam.VecGravity = Me.CalcResult.VecGravity
        '角速度を更新
        MD.GraphParam.AngularV = Me.CalcResult.AngularV
        '最大方向変換能力を更新
        MD.GraphParam.MaxTurnIM = Me.CalcResult.MaxTurnIM
        '相対距離を更新
        MD.GraphParam.DistNearest = Me.CalcResult.DistNearest
        ' These two flags are passed straight through from the calculation result for the drawing
        ' code to read.
        MD.GraphParam.FlagEPFinish = Me.CalcResult.FlagEPFinish
        MD.GraphParam.FlagIMLaunchable = Me.CalcResult.FlagIMLaunchable

        '記録バッファサイズのチェック
        If Me.BufferRecordPos + Me.CalcResult.SimRecordEndPos + 1 >= Me.SimRecordTotal.Length - 1 Then
            '領域の拡張
            ReDim Preserve Me.SimRecordTotal(Me.SimRecordTotal.Length + FormSim.RECORD_BUFFER_STEP - 1)
        End If
        '記録バッファへの記録
        For i As Long = 0 To Me.CalcResult.SimRecordEndPos
            ' The capacity check above grows SimRecordTotal by RECORD_BUFFER_STEP elements at most
            ' once per call, and only when the batch would reach the last slot. The batch is
            ' written starting one past BufferRecordPos, so slot BufferRecordPos itself is never
            ' overwritten. For example, with BufferRecordPos 0 and SimRecordEndPos 4, records 0..4
            ' land in slots 1..5.
            Me.SimRecordTotal(Me.BufferRecordPos + 1 + i) = Me.CalcResult.SimRecord(i)
        Next
        ' After the advance, BufferRecordPos indexes the last filled slot. In the example above it
        ' becomes 5, and the next batch starts at slot 6.
        Me.BufferRecordPos += Me.CalcResult.SimRecordEndPos + 1

        '計算終了の場合一時停止を無効にする
        If Me.CalcResult.FlagSimEnd Then
            ' Once the simulation has ended, pausing has no meaning, so the button is disabled.
            ' Nothing in this class enables it again.
            Me.ButtonPause.Enabled = False
        End If

        ' Only now is the copied state complete and consistent.
        FlagCalcMissileFinish = True
    End Sub
    ''' <summary>
    ''' This handler runs on the worker thread, so it only computes and does not touch controls. The
    ''' time step comes from the MData object passed as the argument rather than from form state.
    ''' </summary>
    Private Sub CalcTgt_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles CalcTgt.DoWork
        Dim InObj As MD.MData = CType(e.Argument, MD.MData)
        e.Result = MD.CalcBMCourse(InObj, InObj.dt)
    End Sub
    Private Sub CalcTgt_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles CalcTgt.RunWorkerCompleted
        ' The last point of PosTjct is taken as the target position, so PosTjct must contain at
        ' least one element or the indexing throws.
        Dim ResultTgt As MD.BMResult = CType(e.Result, MD.BMResult)
        ' The flag is cleared for the duration of the update, following the same pattern as the
        ' missile result handler.
        FlagCalcTgtFinish = False
        '計算が途中で終了した場合はターゲットシンボルを消去
        MD.GraphParam.VtxBMTgt = ResultTgt.PosTjct(ResultTgt.PosTjct.Length - 1)
        If ResultTgt.FlagHit = False Then
            ' The zero vector is the value that marks no target symbol.
            MD.GraphParam.VtxBMTgt = MD.VGetD(0#, 0#, 0#)
        End If
        FlagCalcTgtFinish = True
    End Sub

    'ユーザーズハンドブックから引用の関数----------------------------------------------------------------------------
    '----------------------------------------------------------------------------------------------------------------
    Public Function CalcSeekerONOFF(ByVal MI As VECTOR_D, _
                            ByVal Hdg As VECTOR_D, _
                            ByVal Sight As Double, _
                            ByVal Range As Double, _
                            ByVal MB As VECTOR_D) As Boolean
        Dim ErrorAngle As Double
        Dim VecPos As VECTOR_D
        ' VecPos is the vector from MI to MB, and the angle between it and Hdg is the
        ' off-boresight error.
        VecPos = MD.VSubD(MB, MI)
        ' Math.Acos returns radians from 0 to π, so Sight must also be given in radians. Taking
        ' its absolute value lets a negative half-angle act like a positive one.
        ErrorAngle = Math.Acos(MD.VGetCosD(Hdg, VecPos))
        ' The result is true only when all three tests pass: within the half-angle, within Range,
        ' and DetectUpperHorizon returns true. Comparing squared length to Range * Range avoids a
        ' square root. Because And does not short-circuit, DetectUpperHorizon runs even when an
        ' earlier test has already failed. Example: Sight 0.1 rad, an error of 0.05 rad, a
        ' distance of 8 and a Range of 10 give 64 <= 100, so the result is true if the horizon
        ' test passes.
        If ErrorAngle <= Math.Abs(Sight) And
        MD.VSquareSizeD(VecPos) <= Range * Range And
        MD.DetectUpperHorizon(MI, MB) = True Then
            Return True
        Else
            Return False
        End If
    End Function


    '画面上でのプルダウンメニュー----------------------------------------------------------------------------------------------------------
    '---------------------------------------------------------------------------------------------------------------------------------------
    Private Sub CBoxMoveMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoxMoveMode.SelectedIndexChanged
        ' The combo box index is used directly as the gaze move mode value, so the item order must
        ' match the mode constants.
        MD.GazeMoveMode = CBoxMoveMode.SelectedIndex

        '追従視点移動モードがベクトル固定の場合は初期化
        If MD.GazeMoveMode = MD.GAZE_MOVE_LATLON Then
            ' In latitude/longitude mode the view is rebuilt from PosGaze: the camera heading
            ' angle goes back to 0, the heading is recomputed, and the latitude and longitude are
            ' set from the gaze position's angles.
            MD.AngCHCam = 0
            MD.GazeHdg = MD.CalcLaunchVec(MD.PosGaze, 0, 0)
            ' R2D converts the radian angles from CalcArgForVec into degrees.
            MD.LatGaze = MD.CalcArgForVec(MD.PosGaze).argv * MD.R2D
            MD.LonGaze = MD.CalcArgForVec(MD.PosGaze).argh * MD.R2D
        End If
    End Sub

    ''' <summary>
    ''' The move mode combo box is usable only when Cam1 and Gaze1 are both selected.
    ''' </summary>
    Private Sub RButtonGaze1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RButtonGaze7.CheckedChanged, RButtonGaze6.CheckedChanged, RButtonGaze5.CheckedChanged, RButtonGaze4.CheckedChanged, RButtonGaze1.CheckedChanged
        If RButtonGaze1.Checked = True And
        RButtonCam1.Checked = True Then
            CBoxMoveMode.Enabled = True
        Else
            CBoxMoveMode.Enabled = False
        End If
        If RButtonCam1.Checked = False Or
        RButtonGaze1.Checked = False Then
            ' Any other combination forces latitude/longitude mode. If the index actually changes,
            ' assigning SelectedIndex raises SelectedIndexChanged, which also resets the gaze
            ' heading. The assignment on the next line keeps MD.GazeMoveMode in step even when the
            ' index is already at that value.
            CBoxMoveMode.SelectedIndex = GAZE_MOVE_LATLON
            MD.GazeMoveMode = CBoxMoveMode.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Each camera radio button defines which gaze buttons are allowed. If the gaze button
    ''' currently checked becomes disallowed, a fallback is checked instead. This handler runs for
    ''' both the button losing and the button gaining the check, and each run reads the current
    ''' state. Checking a fallback raises the gaze handlers, which then update the move mode and
    ''' CBoxDRStd.
    ''' </summary>
    Private Sub RButtonCam1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RButtonCam6.CheckedChanged, RButtonCam5.CheckedChanged, RButtonCam4.CheckedChanged, RButtonCam3.CheckedChanged, RButtonCam2.CheckedChanged, RButtonCam1.CheckedChanged
        If RButtonCam1.Checked = True Then
            RButtonGaze1.Enabled = True
            RButtonGaze2.Enabled = True
            RButtonGaze3.Enabled = True
            RButtonGaze4.Enabled = False
            RButtonGaze5.Enabled = True
            ' In direct control mode Gaze6 is left in whatever enabled state it already had,
            ' because this branch only ever enables it.
            If CalcParam.ControlMode <> CONTROLMODE_DIRECT Then
                RButtonGaze6.Enabled = True
            End If
            RButtonGaze7.Enabled = False
            If RButtonGaze4.Checked = True Or
            RButtonGaze7.Checked = True Then
                RButtonGaze1.Checked = True
            End If
        ElseIf RButtonCam2.Checked = True Then
            RButtonGaze1.Enabled = False
            RButtonGaze2.Enabled = False
            RButtonGaze3.Enabled = True
            RButtonGaze4.Enabled = True
            RButtonGaze5.Enabled = True
            If CalcParam.ControlMode <> CONTROLMODE_DIRECT Then
                RButtonGaze6.Enabled = True
            Else
                RButtonGaze6.Enabled = False
            End If
            RButtonGaze7.Enabled = False
            ' And binds tighter than Or in VB, so the direct-mode test pairs only with the
            ' RButtonCam6 check on the line after it. Any of the other three tests alone is enough
            ' to move the selection to Gaze4.
            If RButtonGaze1.Checked = True Or
            RButtonGaze2.Checked = True Or
            CalcParam.ControlMode = CONTROLMODE_DIRECT And
            RButtonCam6.Checked = True Or
            RButtonGaze7.Checked = True Then
                ' Gaze4 is the fallback for both Cam2 and Cam3, and it is enabled in both
                ' branches.
                RButtonGaze4.Checked = True
            End If
        ElseIf RButtonCam3.Checked = True Then
            RButtonGaze1.Enabled = False
            RButtonGaze2.Enabled = True
            RButtonGaze3.Enabled = False
            RButtonGaze4.Enabled = True
            RButtonGaze5.Enabled = True
            If CalcParam.ControlMode <> CONTROLMODE_DIRECT Then
                RButtonGaze6.Enabled = True
            End If
            RButtonGaze7.Enabled = False
            If RButtonGaze1.Checked = True Or
            RButtonGaze3.Checked = True Or
            CalcParam.ControlMode = CONTROLMODE_DIRECT And
            RButtonCam6.Checked = True Or
            RButtonGaze7.Checked = True Then
                RButtonGaze4.Checked = True
            End If
        ElseIf RButtonCam4.Checked = True Then
            RButtonGaze1.Enabled = False
            RButtonGaze2.Enabled = True
            RButtonGaze3.Enabled = True
            RButtonGaze4.Enabled = False
            RButtonGaze5.Enabled = False
            If CalcParam.ControlMode <> CONTROLMODE_DIRECT Then
                RButtonGaze6.Enabled = True
            End If
            RButtonGaze7.Enabled = True
            ' The Cam4, Cam5 and final branches fall back to Gaze3, which each of those branches
            ' enables.
            If RButtonGaze1.Checked = True Or
            RButtonGaze4.Checked = True Or
            RButtonGaze5.Checked = True Or
            CalcParam.ControlMode = CONTROLMODE_DIRECT And
            RButtonCam6.Checked = True Then
                RButtonGaze3.Checked = True
            End If
        ElseIf RButtonCam5.Checked = True Then
            RButtonGaze1.Enabled = False
            RButtonGaze2.Enabled = True
            RButtonGaze3.Enabled = True
            RButtonGaze4.Enabled = False
            RButtonGaze5.Enabled = True
            If CalcParam.ControlMode <> CONTROLMODE_DIRECT Then
                ' Unlike the other branches, Cam5 disables Gaze6 outside direct mode, and the
                ' fallback test below includes Gaze6 for that reason.
                RButtonGaze6.Enabled = False
            End If
            RButtonGaze7.Enabled = True
            If RButtonGaze1.Checked = True Or
            RButtonGaze4.Checked = True Or
            RButtonGaze6.Checked = True Then
                RButtonGaze3.Checked = True
            End If
        Else
            ' This final branch covers Cam6 and the case where no camera button is checked.
            RButtonGaze1.Enabled = False
            RButtonGaze2.Enabled = True
            RButtonGaze3.Enabled = True
            RButtonGaze4.Enabled = False
            RButtonGaze5.Enabled = True
            If CalcParam.ControlMode <> CONTROLMODE_DIRECT Then
                RButtonGaze6.Enabled = True
            End If
            RButtonGaze7.Enabled = True
            If RButtonGaze1.Checked = True Or
            RButtonGaze4.Checked = True Or
            CalcParam.ControlMode = CONTROLMODE_DIRECT And
            RButtonCam6.Checked = True Then
                RButtonGaze3.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler is wired to Cam1 and to Gaze2, Gaze3 and Gaze7 only. A change on another camera
    ''' button reaches it only through the Cam1 event or through a gaze fallback set by the camera
    ''' handler.
    ''' </summary>
    Private Sub CBoxDRStdEnable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RButtonGaze7.CheckedChanged, RButtonGaze3.CheckedChanged, RButtonGaze2.CheckedChanged, RButtonCam1.CheckedChanged
        ' CBoxDRStd is enabled for Cam1 with Gaze2 or Gaze3, and for Cam2 or Cam3 with Gaze7.
        ' Every other combination disables it.
        If RButtonCam1.Checked = True And
        (RButtonGaze2.Checked = True Or
        RButtonGaze3.Checked = True) Then
            Me.CBoxDRStd.Enabled = True
        ElseIf (RButtonCam2.Checked = True Or
        RButtonCam3.Checked = True) And
        RButtonGaze7.Checked = True Then
            Me.CBoxDRStd.Enabled = True
        Else
            Me.CBoxDRStd.Enabled = False
        End If
    End Sub

    'キーボードによる操作を無効とする-----------------------------------------------------------------------------------------------------
    '---------------------------------------------------------------------------------------------------------------------------------------
    Private Sub CBoxDRStd_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBoxMoveMode.KeyDown, CBoxMoveSpeed.KeyDown, CBoxDRStd.KeyDown
        '上下左右キーの操作を無効にする
        e.SuppressKeyPress = True
    End Sub


    '---HUD画面表示チェックボックス-------------------------------------------------------------------------------------------------------
    '---------------------------------------------------------------------------------------------------------------------------------------
    Private Sub CHKBoxMarkerM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKBoxMarkerM.CheckedChanged
        ' The HUD cascades share one order of steps: on check, each child is enabled before it is
        ' checked; on uncheck, each child is unchecked before it is disabled. As a result, a
        ' disabled child is never left checked by these handlers.
        If Me.CHKBoxMarkerM.Checked = True Then
            Me.CHKBoxMarkerBM.Enabled = True
            Me.CHKBoxMarkerBM.Checked = True
            Me.CHKBoxMarkerIM.Enabled = True
            Me.CHKBoxMarkerIM.Checked = True
        Else
            Me.CHKBoxMarkerBM.Checked = False
            Me.CHKBoxMarkerBM.Enabled = False
            Me.CHKBoxMarkerIM.Checked = False
            Me.CHKBoxMarkerIM.Enabled = False
        End If
    End Sub

    Private Sub CHKBoxMarkerR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKBoxMarkerR.CheckedChanged
        If Me.CHKBoxMarkerR.Checked = True Then
            Me.CHKBoxMarkerRS.Enabled = True
            Me.CHKBoxMarkerRS.Checked = True
            ' In direct control mode the RE child is left untouched in both branches, so it keeps
            ' whatever state it had before.
            If CalcParam.ControlMode <> CONTROLMODE_DIRECT Then
                Me.CHKBoxMarkerRE.Enabled = True
                Me.CHKBoxMarkerRE.Checked = True
            End If
        Else
            Me.CHKBoxMarkerRS.Checked = False
            Me.CHKBoxMarkerRS.Enabled = False
            If CalcParam.ControlMode <> CONTROLMODE_DIRECT Then
                Me.CHKBoxMarkerRE.Checked = False
                Me.CHKBoxMarkerRE.Enabled = False
            End If
        End If
    End Sub

    Private Sub CHKBoxTrail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKBoxTrail.CheckedChanged
        If Me.CHKBoxTrail.Checked = True Then
            Me.CHKBoxTrailBM.Enabled = True
            Me.CHKBoxTrailBM.Checked = True
            Me.CHKBoxTrailIM.Enabled = True
            Me.CHKBoxTrailIM.Checked = True
        Else
            Me.CHKBoxTrailBM.Checked = False
            Me.CHKBoxTrailBM.Enabled = False
            Me.CHKBoxTrailIM.Checked = False
            Me.CHKBoxTrailIM.Enabled = False
        End If
    End Sub

    Private Sub CHKBoxRoute_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKBoxRoute.CheckedChanged
        If Me.CHKBoxRoute.Checked = True Then
            Me.CHKBoxRouteIM.Enabled = True
            Me.CHKBoxRouteIM.Checked = True
            Me.CHKBoxRouteBM.Enabled = True
            Me.CHKBoxRouteBM.Checked = True
        Else
            Me.CHKBoxRouteIM.Checked = False
            Me.CHKBoxRouteIM.Enabled = False
            Me.CHKBoxRouteBM.Checked = False
            Me.CHKBoxRouteBM.Enabled = False
        End If
    End Sub

    Private Sub CHKBoxRSphere_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKBoxRSphere.CheckedChanged
        If Me.CHKBoxRSphere.Checked = True Then
            Me.CHKBoxRSphereS.Enabled = True
            Me.CHKBoxRSphereS.Checked = True
            If CalcParam.ControlMode <> CONTROLMODE_DIRECT Then
                Me.CHKBoxRSphereE.Enabled = True
                Me.CHKBoxRSphereE.Checked = True
            End If
        Else
            Me.CHKBoxRSphereS.Checked = False
            Me.CHKBoxRSphereS.Enabled = False
            If CalcParam.ControlMode <> CONTROLMODE_DIRECT Then
                Me.CHKBoxRSphereE.Checked = False
                Me.CHKBoxRSphereE.Enabled = False
            End If
        End If
    End Sub

    Private Sub CHKBoxSymbol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKBoxSymbol.CheckedChanged
        If Me.CHKBoxSymbol.Checked = True Then
            Me.CHKBoxSymbolBM.Enabled = True
            Me.CHKBoxSymbolBM.Checked = True
            Me.CHKBoxSymbolIM.Enabled = True
            Me.CHKBoxSymbolIM.Checked = True
            Me.CHKBoxSymbolEng.Enabled = True
            Me.CHKBoxSymbolEng.Checked = True
            Me.CHKBoxSymbolGaze.Enabled = True
            Me.CHKBoxSymbolGaze.Checked = True
            ' When FlagCM is set, the target child is not enabled on check, but the Else branch
            ' below still clears and disables it.
            If CalcParam.FlagCM = False Then
                Me.CHKBoxSymbolTgt.Enabled = True
                Me.CHKBoxSymbolTgt.Checked = True
            End If
        Else
            Me.CHKBoxSymbolBM.Checked = False
            Me.CHKBoxSymbolBM.Enabled = False
            Me.CHKBoxSymbolIM.Checked = False
            Me.CHKBoxSymbolIM.Enabled = False
            Me.CHKBoxSymbolEng.Checked = False
            Me.CHKBoxSymbolEng.Enabled = False
            Me.CHKBoxSymbolTgt.Checked = False
            Me.CHKBoxSymbolTgt.Enabled = False
            Me.CHKBoxSymbolGaze.Checked = False
            Me.CHKBoxSymbolGaze.Enabled = False
        End If
    End Sub

    Private Sub CHKBoxAlt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKBoxAlt.CheckedChanged
        If Me.CHKBoxAlt.Checked = True Then
            Me.CHKBoxAltBM.Enabled = True
            Me.CHKBoxAltBM.Checked = True
            Me.CHKBoxAltIM.Enabled = True
            Me.CHKBoxAltIM.Checked = True
            Me.CHKBoxAltStartBM.Enabled = True
            Me.CHKBoxAltStartBM.Checked = True
            Me.CHKBoxAltEng.Enabled = True
            Me.CHKBoxAltEng.Checked = True
            If CalcParam.ControlMode <> CONTROLMODE_DIRECT Then
                Me.CHKBoxAltRE.Enabled = True
                Me.CHKBoxAltRE.Checked = True
            End If
        Else
            Me.CHKBoxAltBM.Checked = False
            Me.CHKBoxAltBM.Enabled = False
            Me.CHKBoxAltIM.Checked = False
            Me.CHKBoxAltIM.Enabled = False
            Me.CHKBoxAltStartBM.Checked = False
            Me.CHKBoxAltStartBM.Enabled = False
            Me.CHKBoxAltEng.Checked = False
            Me.CHKBoxAltEng.Enabled = False
            If CalcParam.ControlMode <> CONTROLMODE_DIRECT Then
                Me.CHKBoxAltRE.Checked = False
                Me.CHKBoxAltRE.Enabled = False
            End If
        End If
    End Sub

    Private Sub CHKBoxDistance_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKBoxDistance.CheckedChanged
        If Me.CHKBoxDistance.Checked = True Then
            Me.CHKBoxDistanceBM.Enabled = True
            Me.CHKBoxDistanceBM.Checked = True
            Me.CHKBoxDistanceEng.Enabled = True
            Me.CHKBoxDistanceEng.Checked = True
            Me.CHKBoxDistanceIM.Enabled = True
            Me.CHKBoxDistanceIM.Checked = True
            Me.CHKBoxDistanceRS.Enabled = True
            Me.CHKBoxDistanceRS.Checked = True
            Me.CHKBoxDistanceStartBM.Enabled = True
            Me.CHKBoxDistanceStartBM.Checked = True
            Me.CHKBoxDistanceStartIM.Enabled = True
            Me.CHKBoxDistanceStartIM.Checked = True
            ' The target child is gated by FlagCM and the RE child by control mode. The other six
            ' children always follow the parent.
            If CalcParam.FlagCM = False Then
                Me.CHKBoxDistanceTgt.Enabled = True
                Me.CHKBoxDistanceTgt.Checked = True
            End If
            If CalcParam.ControlMode <> CONTROLMODE_DIRECT Then
                Me.CHKBoxDistanceRE.Enabled = True
                Me.CHKBoxDistanceRE.Checked = True
            End If
        Else
            Me.CHKBoxDistanceBM.Checked = False
            Me.CHKBoxDistanceBM.Enabled = False
            Me.CHKBoxDistanceEng.Checked = False
            Me.CHKBoxDistanceEng.Enabled = False
            Me.CHKBoxDistanceIM.Checked = False
            Me.CHKBoxDistanceIM.Enabled = False
            Me.CHKBoxDistanceRS.Checked = False
            Me.CHKBoxDistanceRS.Enabled = False
            Me.CHKBoxDistanceStartBM.Checked = False
            Me.CHKBoxDistanceStartBM.Enabled = False
            Me.CHKBoxDistanceStartIM.Checked = False
            Me.CHKBoxDistanceStartIM.Enabled = False
            ' This pair runs enable-then-check in the reverse order of its neighbours. Since the
            ' value set is False for both, the resulting state is the same.
            Me.CHKBoxDistanceTgt.Enabled = False
            Me.CHKBoxDistanceTgt.Checked = False
            If CalcParam.ControlMode <> CONTROLMODE_DIRECT Then
                Me.CHKBoxDistanceRE.Checked = False
                Me.CHKBoxDistanceRE.Enabled = False
            End If
        End If
    End Sub

    Private Sub CHKBoxLos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKBoxLos.CheckedChanged
        If Me.CHKBoxLos.Checked = True Then
            Me.CHKBoxLosIMBM.Enabled = True
            Me.CHKBoxLosIMBM.Checked = True
            Me.CHKBoxLosRBM.Enabled = True
            Me.CHKBoxLosRBM.Checked = True
            Me.CHKBoxLosRIM.Enabled = True
            Me.CHKBoxLosRIM.Checked = True
        Else
            Me.CHKBoxLosIMBM.Checked = False
            Me.CHKBoxLosIMBM.Enabled = False
            Me.CHKBoxLosRBM.Checked = False
            Me.CHKBoxLosRBM.Enabled = False
            Me.CHKBoxLosRIM.Checked = False
            Me.CHKBoxLosRIM.Enabled = False
        End If
    End Sub


    '加速度ベクトル表示のチェックボックス選択-------------------------------------------------------------------------------------------------
    '----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub CHKBoxAccelBM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKBoxAccelBM.CheckedChanged
        ' Gravity is always available. Each other component is offered only when the parameters
        ' show it can be non-zero: boost in phase 0, forward/back thrust when acceleration or
        ' brake G is non-zero, lateral and vertical thrust when turn G is non-zero, aero brake
        ' when that flag is set, and Coriolis and centrifugal with earth rotation.
        If CHKBoxAccelBM.Checked = True Then
            CHKBoxAccelGravity.Enabled = True
            CHKBoxAccelGravity.Checked = True
            If CalcParam.FlagCM = False Then
                ' All of these are skipped when FlagCM is set, leaving only gravity.
                If CalcParam.Phase = 0 Then
                    CHKBoxAccelBst.Checked = True
                    CHKBoxAccelBst.Enabled = True
                End If
                If CalcParam.AccelGBM <> 0 Or
                CalcParam.BrakeGBM <> 0 Then
                    CHKBoxAccelThrustFB.Checked = True
                    CHKBoxAccelThrustFB.Enabled = True
                End If
                If CalcParam.TurnGBM <> 0 Then
                    CHKBoxAccelThrustLR.Checked = True
                    CHKBoxAccelThrustLR.Enabled = True
                    CHKBoxAccelThrustUD.Checked = True
                    CHKBoxAccelThrustUD.Enabled = True
                End If
                If CalcParam.FlagAeroBrake = True Then
                    CHKBoxAccelABrake.Checked = True
                    CHKBoxAccelABrake.Enabled = True
                End If
                If CalcParam.FlagEarthRot = True Then
                    CHKBoxAccelCoriolis.Checked = True
                    CHKBoxAccelCoriolis.Enabled = True
                    CHKBoxAccelCentri.Checked = True
                    CHKBoxAccelCentri.Enabled = True
                End If
            End If
        Else
            ' Unchecking the parent clears and disables every accel component, whatever the
            ' parameters are.
            CHKBoxAccelGravity.Enabled = False
            CHKBoxAccelGravity.Checked = False
            CHKBoxAccelBst.Enabled = False
            CHKBoxAccelBst.Checked = False
            CHKBoxAccelCoriolis.Enabled = False
            CHKBoxAccelCoriolis.Checked = False
            CHKBoxAccelThrustFB.Enabled = False
            CHKBoxAccelThrustFB.Checked = False
            CHKBoxAccelABrake.Enabled = False
            CHKBoxAccelABrake.Checked = False
            CHKBoxAccelThrustLR.Enabled = False
            CHKBoxAccelThrustLR.Checked = False
            CHKBoxAccelCentri.Enabled = False
            CHKBoxAccelCentri.Checked = False
            CHKBoxAccelThrustUD.Enabled = False
            CHKBoxAccelThrustUD.Checked = False
        End If

    End Sub


    ''' <summary>
    ''' Checking each parent runs its cascade first, which enables and checks the children allowed
    ''' in the current mode. The loop afterwards sets only entries that are enabled, so options
    ''' disabled by mode or parameters stay unchecked. Setting Checked to a value it already has
    ''' raises no CheckedChanged, so parents that are already checked do not re-run their cascade.
    ''' </summary>
    Private Sub ButtonCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCheckAll.Click
        If CalcParam.FlagCM = False Then
            Me.CHKBoxAccelBM.Checked = True
        End If
        Me.CHKBoxAlt.Checked = True
        Me.CHKBoxAxis.Checked = True
        Me.CHKBoxCity.Checked = True
        Me.CHKBoxCursorPos.Checked = True
        Me.CHKBoxDistance.Checked = True
        Me.CHKBoxEquator.Checked = True
        Me.CHKBoxGuide.Checked = True
        Me.CHKBoxHUD.Checked = True
        Me.CHKBoxLos.Checked = True
        Me.CHKBoxMarkerM.Checked = True
        Me.CHKBoxMarkerR.Checked = True
        Me.CHKBoxRoute.Checked = True
        Me.CHKBoxRSphere.Checked = True
        Me.CHKBoxSky.Checked = True
        Me.CHKBoxSymbol.Checked = True
        Me.CHKBoxTrail.Checked = True

        ' The loop covers entries 1 through 46, and entry 0 is never visited.
        For i As Long = 1 To 46
            If MD.ChkBoxArray(i).enabled = True Then
                MD.ChkBoxArray(i).checked = True
            End If
        Next
    End Sub
    Private Sub ButtonClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClearAll.Click
        ' Entries are cleared whether or not they are enabled. Their enabled state is changed only
        ' by the parent handlers below, and only for parents whose Checked value actually changes
        ' from True to False.
        For i As Long = 1 To 46
            MD.ChkBoxArray(i).checked = False
        Next
        ' Accel is unchecked unconditionally, even though Check All sets it only when FlagCM is
        ' false.
        Me.CHKBoxAccelBM.Checked = False
        Me.CHKBoxAlt.Checked = False
        Me.CHKBoxAxis.Checked = False
        Me.CHKBoxCity.Checked = False
        Me.CHKBoxCursorPos.Checked = False
        Me.CHKBoxDistance.Checked = False
        Me.CHKBoxEquator.Checked = False
        Me.CHKBoxGuide.Checked = False
        Me.CHKBoxHUD.Checked = False
        Me.CHKBoxLos.Checked = False
        Me.CHKBoxMarkerM.Checked = False
        Me.CHKBoxMarkerR.Checked = False
        Me.CHKBoxRoute.Checked = False
        Me.CHKBoxRSphere.Checked = False
        Me.CHKBoxSky.Checked = False
        Me.CHKBoxSymbol.Checked = False
        Me.CHKBoxTrail.Checked = False
    End Sub

    ''' <summary>
    ''' Zoom applies only in the rotating camera mode. In any other mode the trackbar moves but
    ''' CamDist and CamDistStep keep their values.
    ''' </summary>
    Private Sub TrackBarZoom_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarZoom.Scroll
        Dim Position As Long
        Position = Me.TrackBarZoom.Value

        If MD.GraphParam.CamMode = MD.CAMMODE_ROT Then
            If Position >= 1 And
            Position <= 10 Then
                ' The zoom scale is logarithmic. Position 1 gives 5, and position 10 gives 5 *
                ' 637100.0789927244 = CAM_DIST_DEFAULT, which is the base used on the next
                ' branch, so both pieces meet at 10. Position 19 gives CAM_DIST_DEFAULT * 20 =
                ' 63710007.899... Positions below 1 leave CamDist unchanged.
                MD.CamDist = 5 * 637100.0789927244 ^ ((Position - 1) / 9)
            ElseIf Position > 10 Then
                MD.CamDist = MD.CAM_DIST_DEFAULT * 20 ^ ((Position - 10) / 9)
            End If

            ' Inside RADIUS the movement step is 10% of the distance, so 1000 gives a step of 100.
            ' Beyond RADIUS the step is fixed.
            If MD.CamDist <= MD.RADIUS Then
                MD.CamDistStep = MD.CamDist * 0.1
            Else
                ' This constant equals CAM_DIST_DEFAULT / 5 from the scale above.
                MD.CamDistStep = 637100.0789927244
            End If
        End If
    End Sub

    '広域視点移動ボタン押下時操作
    Private Sub ButtonCamReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCamReset.Click
        ' The reset applies only in the rotating camera mode with ground gaze, and otherwise it
        ' does nothing.
        If MD.GraphParam.CamMode = MD.CAMMODE_ROT And
        MD.GraphParam.GazeMode = MD.GAZEMODE_GND Then
            MD.AngCHCam = 0
            MD.GazeHdg = MD.CalcLaunchVec(MD.PosGaze, 0, 0)
            ' The new heading is passed through VRotQD twice: first with the cross product of
            ' heading and PosGaze and the vertical angle converted to radians, then with PosGaze
            ' and π. The second pass uses an angle of π, a half turn.
            MD.PosCam = MD.VRotQD(MD.VRotQD(MD.GazeHdg, MD.VCrossD(MD.GazeHdg, MD.PosGaze), MD.AngCVCam * MD.D2R), MD.PosGaze, Math.PI)
            ' The direction is scaled by CamDist and offset from PosGaze, which places the camera
            ' relative to the gaze point at the current zoom distance.
            MD.PosCam = MD.VAddD(MD.PosGaze, MD.VScaleD(MD.PosCam, MD.CamDist))
        End If
    End Sub

    'シミュレーションの一時停止
    Private Sub ButtonPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPause.Click
        ' Pause toggles only while the simulation is running. Once FlagSimEnd is set, clicks are
        ' ignored, and the button is already disabled by the missile result handler.
        If CalcParam.FlagSimEnd = False Then
            If CalcParam.FlagPause = True Then
                CalcParam.FlagPause = False
            Else
                CalcParam.FlagPause = True
            End If
        End If
    End Sub

End Class

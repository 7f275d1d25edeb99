' Event handlers that keep the replay form's option controls consistent with each other and reset
' the camera. Choosing a camera radio button decides which gaze radio buttons may be picked and
' moves the selection off any that became disabled. Each parent checkbox either enables and ticks
' its child checkboxes or clears and disables them, and some children are also gated by values
' read from ReplaySetting. The Check All and Clear All buttons drive those same handlers by
' flipping the parents, and because setting Checked in code raises CheckedChanged again, one user
' action can cascade through several handlers here. The camera reset button recomputes PosCam from
' PosGaze in only one camera/gaze mode combination.
Imports System.Math
Imports System.Runtime.InteropServices
Imports DxLibDotNet

Partial Public Class FormReplay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the whole gaze button state from the current Checked values rather than from
    ''' sender, so it gives the same result whichever camera button raised the event and however
    ''' many times it runs during one switch. Each branch sets Enabled on every gaze button, with
    ''' Gaze6 depending on MD.GraphParam.ControlMode, then moves the selection to a fallback button
    ''' if the chosen one is now unavailable.
    ''' </summary>
    Private Sub RButtonCam1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        RButtonCam1.CheckedChanged, _
        RButtonCam2.CheckedChanged, _
        RButtonCam3.CheckedChanged, _
        RButtonCam4.CheckedChanged, _
        RButtonCam5.CheckedChanged, _
        RButtonCam6.CheckedChanged

        '選択されたカメラに応じて視線方向の選択可否を制御
        If RButtonCam1.Checked = True Then
            '  慣性系カメラ
            RButtonGaze1.Enabled = True
            RButtonGaze2.Enabled = True
            RButtonGaze3.Enabled = True
            RButtonGaze4.Enabled = False
            RButtonGaze5.Enabled = True
            '  ControlModeが0以外の場合、制約を解除
            If MD.GraphParam.ControlMode <> MD.CONTROLMODE_DIRECT Then
                ' In direct control mode this branch leaves Gaze6's Enabled state as it was, while
                ' in any other mode Gaze6 is enabled.
                RButtonGaze6.Enabled = True
            End If
            RButtonGaze7.Enabled = False
            '  無効となった視線方向が選択されていれば切替
            If (RButtonGaze4.Checked = True) Or (RButtonGaze7.Checked = True) Then
                ' Gaze4 and Gaze7 are the two buttons disabled above, so a selection left on
                ' either would point at an unavailable view; Gaze1 is the fallback for this
                ' camera.
                RButtonGaze1.Checked = True
            End If
        ElseIf RButtonCam2.Checked = True Then
            '  ターゲット追跡カメラ
            RButtonGaze1.Enabled = False
            RButtonGaze2.Enabled = False
            RButtonGaze3.Enabled = True
            RButtonGaze4.Enabled = True
            RButtonGaze5.Enabled = True
            '  ControlModeが0以外の場合、制約を解除
            If MD.GraphParam.ControlMode <> MD.CONTROLMODE_DIRECT Then
                RButtonGaze6.Enabled = True
            Else
                ' Unlike the Cam1, Cam3, Cam4 and final paths, this branch also disables Gaze6
                ' explicitly in direct mode.
                RButtonGaze6.Enabled = False
            End If
            RButtonGaze7.Enabled = False
            '  無効となった視線方向が選択されていれば切替
            If (RButtonGaze1.Checked = True) Or (RButtonGaze2.Checked = True) _
                Or (MD.GraphParam.ControlMode = MD.CONTROLMODE_DIRECT And RButtonCam6.Checked = True) Or (RButtonGaze7.Checked = True) Then
                ' Gaze4 is the fallback here because Gaze1 and Gaze2 were just disabled.
                RButtonGaze4.Checked = True
            End If
        ElseIf RButtonCam3.Checked = True Then
            '  ミサイル追跡カメラ
            RButtonGaze1.Enabled = False
            RButtonGaze2.Enabled = True
            RButtonGaze3.Enabled = False
            RButtonGaze4.Enabled = True
            RButtonGaze5.Enabled = True
            '  ControlModeが0以外の場合、制約を解除
            If MD.GraphParam.ControlMode <> MD.CONTROLMODE_DIRECT Then
                RButtonGaze6.Enabled = True
            End If
            RButtonGaze7.Enabled = False
            '  無効となった視線方向が選択されていれば切替
            If (RButtonGaze1.Checked = True) Or (RButtonGaze3.Checked = True) _
                Or (MD.GraphParam.ControlMode = MD.CONTROLMODE_DIRECT And RButtonCam6.Checked = True) Or (RButtonGaze7.Checked = True) Then
                RButtonGaze4.Checked = True
            End If
        ElseIf RButtonCam4.Checked = True Then
            '  BMカメラ
            RButtonGaze1.Enabled = False
            RButtonGaze2.Enabled = True
            RButtonGaze3.Enabled = True
            RButtonGaze4.Enabled = False
            RButtonGaze5.Enabled = False
            '  ControlModeが0以外の場合、制約を解除
            If MD.GraphParam.ControlMode <> MD.CONTROLMODE_DIRECT Then
                RButtonGaze6.Enabled = True
            End If
            ' Gaze7 is enabled only on the Cam4, Cam5 and final paths; the first three camera
            ' branches disable it.
            RButtonGaze7.Enabled = True
            '  無効となった視線方向が選択されていれば切替
            If (RButtonGaze1.Checked = True) Or (RButtonGaze4.Checked = True) _
                Or (RButtonGaze5.Checked = True) _
                Or (MD.GraphParam.ControlMode = MD.CONTROLMODE_DIRECT And RButtonCam6.Checked = True) Then
                ' Gaze3 becomes the fallback on this path, replacing a selection on Gaze1, Gaze4
                ' or Gaze5, all of which this branch disables.
                RButtonGaze3.Checked = True
            End If
        ElseIf RButtonCam5.Checked = True Then
            '  BM追跡カメラ
            RButtonGaze1.Enabled = False
            RButtonGaze2.Enabled = True
            RButtonGaze3.Enabled = True
            RButtonGaze4.Enabled = False
            RButtonGaze5.Enabled = True
            If MD.GraphParam.ControlMode <> MD.CONTROLMODE_DIRECT Then
                RButtonGaze6.Enabled = False
            End If
            RButtonGaze7.Enabled = True
            '  無効となった視線方向が選択されていれば切替
            If (RButtonGaze1.Checked = True) Or (RButtonGaze4.Checked = True) _
                Or (RButtonGaze6.Checked = True) Then
                RButtonGaze3.Checked = True
            End If
        Else
            '  追従カメラ
            RButtonGaze1.Enabled = False
            RButtonGaze2.Enabled = True
            RButtonGaze3.Enabled = True
            RButtonGaze4.Enabled = False
            RButtonGaze5.Enabled = True
            '  ControlModeが0以外の場合、制約を解除
            If MD.GraphParam.ControlMode <> MD.CONTROLMODE_DIRECT Then
                RButtonGaze6.Enabled = True
            End If
            RButtonGaze7.Enabled = True
            '  無効となった視線方向が選択されていれば切替
            If (RButtonGaze1.Checked = True) Or (RButtonGaze4.Checked = True) _
                Or (MD.GraphParam.ControlMode = MD.CONTROLMODE_DIRECT And RButtonCam6.Checked = True) Then
                RButtonGaze3.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shares RButtonCam1.CheckedChanged with the camera handler above and also reacts to Gaze2 and
    ''' Gaze3 changes. CBoxDRStd is enabled only for Cam1 together with Gaze2 or Gaze3; for example,
    ''' Cam1 with Gaze5, or Cam2 with Gaze3, disables it. Because Cam1 raises the event when it is
    ''' unchecked as well, leaving Cam1 also disables the combo box.
    ''' </summary>
    Private Sub CBoxDRStdEnable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles RButtonCam1.CheckedChanged, RButtonGaze2.CheckedChanged, RButtonGaze3.CheckedChanged

        If RButtonCam1.Checked = True And _
            (RButtonGaze2.Checked = True Or RButtonGaze3.Checked = True) Then
            '  慣性系カメラでEng, BM視線のいずれかの場合、DR標準選択を有効
            CBoxDRStd.Enabled = True
        Else
            CBoxDRStd.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' SuppressKeyPress also marks the key as handled, so keystrokes never change these three combo
    ''' boxes; their selection can still change by mouse or from code.
    ''' </summary>
    Private Sub CBoxDRStd_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles CBoxDRStd.KeyDown, CBoxMoveMode.KeyDown, CBoxMoveSpeed.KeyDown

        '  コンボボックスのキー入力ブロック
        e.SuppressKeyPress = True
    End Sub

    ''' <summary>
    ''' Parent and children always end in the same state: ticking the parent enables and ticks both
    ''' children, and clearing it clears and disables them, so any child choice the user made
    ''' beforehand is overwritten either way.
    ''' </summary>
    Private Sub CHKBoxMarkerM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles CHKBoxMarkerM.CheckedChanged

        'チェック状態に応じて選択可否制御
        If CHKBoxMarkerM.Checked = True Then
            CHKBoxMarkerBM.Enabled = True
            CHKBoxMarkerBM.Checked = True
            CHKBoxMarkerIM.Enabled = True
            CHKBoxMarkerIM.Checked = True
        Else
            CHKBoxMarkerBM.Checked = False
            CHKBoxMarkerBM.Enabled = False
            CHKBoxMarkerIM.Checked = False
            CHKBoxMarkerIM.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The RE child follows the parent only when ReplaySetting.CBoxControlModeSelect is non-zero;
    ''' when it is 0 this handler never touches RE, which keeps its current Enabled and Checked
    ''' state.
    ''' </summary>
    Private Sub CHKBoxMarkerR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles CHKBoxMarkerR.CheckedChanged

        'チェック状態に応じて選択可否制御
        If CHKBoxMarkerR.Checked = True Then
            CHKBoxMarkerRS.Enabled = True
            CHKBoxMarkerRS.Checked = True
            If ReplaySetting.CBoxControlModeSelect <> 0 Then
                CHKBoxMarkerRE.Enabled = True
                CHKBoxMarkerRE.Checked = True
            End If
        Else
            CHKBoxMarkerRS.Checked = False
            CHKBoxMarkerRS.Enabled = False
            If ReplaySetting.CBoxControlModeSelect <> 0 Then
                CHKBoxMarkerRE.Checked = False
                CHKBoxMarkerRE.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same all-on or all-off rule as the marker handler, applied to the BM and IM trail boxes.
    ''' </summary>
    Private Sub CHKBoxTrail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles CHKBoxTrail.CheckedChanged

        'チェック状態に応じて選択可否制御
        If CHKBoxTrail.Checked = True Then
            CHKBoxTrailBM.Enabled = True
            CHKBoxTrailBM.Checked = True
            CHKBoxTrailIM.Enabled = True
            CHKBoxTrailIM.Checked = True
        Else
            CHKBoxTrailBM.Checked = False
            CHKBoxTrailBM.Enabled = False
            CHKBoxTrailIM.Checked = False
            CHKBoxTrailIM.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule again: both route children mirror the parent, overwriting their earlier state.
    ''' </summary>
    Private Sub CHKBoxRoute_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles CHKBoxRoute.CheckedChanged

        'チェック状態に応じて選択可否制御
        If CHKBoxRoute.Checked = True Then
            CHKBoxRouteIM.Enabled = True
            CHKBoxRouteIM.Checked = True
            CHKBoxRouteBM.Enabled = True
            CHKBoxRouteBM.Checked = True
        Else
            CHKBoxRouteIM.Checked = False
            CHKBoxRouteIM.Enabled = False
            CHKBoxRouteBM.Checked = False
            CHKBoxRouteBM.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as CHKBoxMarkerR: S always follows the parent, and E follows it only when
    ''' CBoxControlModeSelect is non-zero.
    ''' </summary>
    Private Sub CHKBoxRSphere_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles CHKBoxRSphere.CheckedChanged

        'チェック状態に応じて選択可否制御
        If CHKBoxRSphere.Checked = True Then
            CHKBoxRSphereS.Enabled = True
            CHKBoxRSphereS.Checked = True
            If ReplaySetting.CBoxControlModeSelect <> 0 Then
                CHKBoxRSphereE.Enabled = True
                CHKBoxRSphereE.Checked = True
            End If
        Else
            CHKBoxRSphereS.Checked = False
            CHKBoxRSphereS.Enabled = False
            If ReplaySetting.CBoxControlModeSelect <> 0 Then
                CHKBoxRSphereE.Checked = False
                CHKBoxRSphereE.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tgt is enabled and ticked only when ReplaySetting.CHKBoxCMMode is False, yet it is cleared
    ''' and disabled on every uncheck; with CMMode True, ticking the parent turns on the other four
    ''' children and leaves Tgt untouched.
    ''' </summary>
    Private Sub CHKBoxSymbol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles CHKBoxSymbol.CheckedChanged

        'チェック状態に応じて選択可否制御
        If CHKBoxSymbol.Checked = True Then
            CHKBoxSymbolBM.Enabled = True
            CHKBoxSymbolBM.Checked = True
            CHKBoxSymbolIM.Enabled = True
            CHKBoxSymbolIM.Checked = True
            CHKBoxSymbolEng.Enabled = True
            CHKBoxSymbolEng.Checked = True
            CHKBoxSymbolGaze.Enabled = True
            CHKBoxSymbolGaze.Checked = True
            If ReplaySetting.CHKBoxCMMode = False Then
                CHKBoxSymbolTgt.Enabled = True
                CHKBoxSymbolTgt.Checked = True
            End If
        Else
            CHKBoxSymbolBM.Checked = False
            CHKBoxSymbolBM.Enabled = False
            CHKBoxSymbolIM.Checked = False
            CHKBoxSymbolIM.Enabled = False
            CHKBoxSymbolEng.Checked = False
            CHKBoxSymbolEng.Enabled = False
            CHKBoxSymbolTgt.Checked = False
            CHKBoxSymbolTgt.Enabled = False
            CHKBoxSymbolGaze.Checked = False
            CHKBoxSymbolGaze.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Four children always follow the parent, while AltRE follows it only when
    ''' CBoxControlModeSelect is non-zero.
    ''' </summary>
    Private Sub CHKBoxAlt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles CHKBoxAlt.CheckedChanged

        'チェック状態に応じて選択可否制御
        If CHKBoxAlt.Checked = True Then
            CHKBoxAltBM.Enabled = True
            CHKBoxAltBM.Checked = True
            CHKBoxAltIM.Enabled = True
            CHKBoxAltIM.Checked = True
            CHKBoxAltStartBM.Enabled = True
            CHKBoxAltStartBM.Checked = True
            CHKBoxAltEng.Enabled = True
            CHKBoxAltEng.Checked = True
            If ReplaySetting.CBoxControlModeSelect <> 0 Then
                CHKBoxAltRE.Enabled = True
                CHKBoxAltRE.Checked = True
            End If
        Else
            CHKBoxAltBM.Checked = False
            CHKBoxAltBM.Enabled = False
            CHKBoxAltIM.Checked = False
            CHKBoxAltIM.Enabled = False
            CHKBoxAltStartBM.Checked = False
            CHKBoxAltStartBM.Enabled = False
            CHKBoxAltEng.Checked = False
            CHKBoxAltEng.Enabled = False
            If ReplaySetting.CBoxControlModeSelect <> 0 Then
                CHKBoxAltRE.Checked = False
                CHKBoxAltRE.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Up to eight children follow the parent: six always, Tgt only when CHKBoxCMMode is False, and
    ''' RE only when CBoxControlModeSelect is non-zero. For example, with CMMode True and the select
    ''' at 0, ticking the parent turns on six boxes. On uncheck, Tgt is always cleared while RE is
    ''' still gated.
    ''' </summary>
    Private Sub CHKBoxDistance_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles CHKBoxDistance.CheckedChanged

        'チェック状態に応じて選択可否制御
        If CHKBoxDistance.Checked = True Then
            CHKBoxDistanceBM.Enabled = True
            CHKBoxDistanceBM.Checked = True
            CHKBoxDistanceEng.Enabled = True
            CHKBoxDistanceEng.Checked = True
            CHKBoxDistanceIM.Enabled = True
            CHKBoxDistanceIM.Checked = True
            CHKBoxDistanceRS.Enabled = True
            CHKBoxDistanceRS.Checked = True
            CHKBoxDistanceStartBM.Enabled = True
            CHKBoxDistanceStartBM.Checked = True
            CHKBoxDistanceStartIM.Enabled = True
            CHKBoxDistanceStartIM.Checked = True
            If ReplaySetting.CHKBoxCMMode = False Then
                CHKBoxDistanceTgt.Enabled = True
                CHKBoxDistanceTgt.Checked = True
            End If
            If ReplaySetting.CBoxControlModeSelect <> 0 Then
                CHKBoxDistanceRE.Enabled = True
                CHKBoxDistanceRE.Checked = True
            End If
        Else
            CHKBoxDistanceBM.Checked = False
            CHKBoxDistanceBM.Enabled = False
            CHKBoxDistanceEng.Checked = False
            CHKBoxDistanceEng.Enabled = False
            CHKBoxDistanceIM.Checked = False
            CHKBoxDistanceIM.Enabled = False
            CHKBoxDistanceRS.Checked = False
            CHKBoxDistanceRS.Enabled = False
            CHKBoxDistanceStartBM.Checked = False
            CHKBoxDistanceStartBM.Enabled = False
            CHKBoxDistanceStartIM.Checked = False
            CHKBoxDistanceStartIM.Enabled = False
            CHKBoxDistanceTgt.Enabled = False
            CHKBoxDistanceTgt.Checked = False
            If ReplaySetting.CBoxControlModeSelect <> 0 Then
                CHKBoxDistanceRE.Checked = False
                CHKBoxDistanceRE.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' The three LOS children follow the parent unconditionally.
    ''' </summary>
    Private Sub CHKBoxLos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles CHKBoxLos.CheckedChanged

        'チェック状態に応じて選択可否制御
        If CHKBoxLos.Checked = True Then
            CHKBoxLosIMBM.Enabled = True
            CHKBoxLosIMBM.Checked = True
            CHKBoxLosRBM.Enabled = True
            CHKBoxLosRBM.Checked = True
            CHKBoxLosRIM.Enabled = True
            CHKBoxLosRIM.Checked = True
        Else
            CHKBoxLosIMBM.Checked = False
            CHKBoxLosIMBM.Enabled = False
            CHKBoxLosRBM.Checked = False
            CHKBoxLosRBM.Enabled = False
            CHKBoxLosRIM.Checked = False
            CHKBoxLosRIM.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Gravity always follows the parent. The other accel boxes are enabled only outside CM mode,
    ''' and each only when its setting applies: Bst when CBoxBMPhaseSelect is 0, ThrustFB when
    ''' forward or backward thrust is non-zero, LR and UD when BMThrustGLRUD is non-zero, and ABrake
    ''' or the Coriolis and Centri pair when the matching ReplaySetting flag is True. For example,
    ''' with CMMode False, phase select 1, only BMThrustForward non-zero and both flags False,
    ''' ticking enables Gravity and ThrustFB. Unticking clears and disables all eight.
    ''' </summary>
    Private Sub CHKBoxAccelBM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles CHKBoxAccelBM.CheckedChanged

        'チェック状態に応じて選択可否制御
        If CHKBoxAccelBM.Checked = True Then
            CHKBoxAccelGravity.Enabled = True
            CHKBoxAccelGravity.Checked = True
            If ReplaySetting.CHKBoxCMMode = False Then
                If ReplaySetting.CBoxBMPhaseSelect = 0 Then
                    CHKBoxAccelBst.Checked = True
                    CHKBoxAccelBst.Enabled = True
                End If
                If (ReplaySetting.BMThrustForward <> 0 Or ReplaySetting.BMThrustBackward <> 0) Then
                    CHKBoxAccelThrustFB.Checked = True
                    CHKBoxAccelThrustFB.Enabled = True
                End If
                If ReplaySetting.BMThrustGLRUD <> 0 Then
                    CHKBoxAccelThrustLR.Checked = True
                    CHKBoxAccelThrustLR.Enabled = True
                    CHKBoxAccelThrustUD.Checked = True
                    CHKBoxAccelThrustUD.Enabled = True
                End If
                If (ReplaySetting.CHKBoxAeroBrake = True) Then
                    CHKBoxAccelABrake.Checked = True
                    CHKBoxAccelABrake.Enabled = True
                End If
                If ReplaySetting.CHKBoxEarthRot = True Then
                    CHKBoxAccelCoriolis.Checked = True
                    CHKBoxAccelCoriolis.Enabled = True
                    CHKBoxAccelCentri.Checked = True
                    CHKBoxAccelCentri.Enabled = True
                End If
            End If
        Else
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
    ''' Parents are ticked before the array loop so that their handlers have already enabled and
    ''' ticked their children; the loop then ticks any array entry whose Enabled is True at that
    ''' point. CHKBoxAccelBM is skipped in CM mode, so its children stay as they are. Setting a
    ''' parent that is already ticked raises no CheckedChanged, so that line alone does not re-tick
    ''' its children.
    ''' </summary>
    Private Sub ButtonCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCheckAll.Click
        'CMモードでない場合はBM加速度の表示をON
        If ReplaySetting.CHKBoxCMMode = False Then
            CHKBoxAccelBM.Checked = True
        End If
        'すべてのチェックボックスをON
        CHKBoxAlt.Checked = True
        CHKBoxAxis.Checked = True
        CHKBoxCity.Checked = True
        CHKBoxCursorPos.Checked = True
        CHKBoxDistance.Checked = True
        CHKBoxEquator.Checked = True
        CHKBoxGuide.Checked = True
        CHKBoxHUD.Checked = True
        CHKBoxLos.Checked = True
        CHKBoxMarkerM.Checked = True
        CHKBoxMarkerR.Checked = True
        CHKBoxRoute.Checked = True
        CHKBoxRSphere.Checked = True
        CHKBoxSky.Checked = True
        CHKBoxSymbol.Checked = True
        CHKBoxTrail.Checked = True

        'チェックボックス配列のうち有効な項目をすべてON
        Dim i As Int64
        ' The array is read from index 1 through 46 inclusive, so entries 1 to 46 must exist and
        ' be set; index 0 is not visited.
        For i = 1 To 46
            If ChkBoxArray(i).enabled = True Then
                ChkBoxArray(i).checked = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clearing runs in the opposite order: array entries are unticked first, then each parent is
    ''' cleared. A parent that changes from ticked to unticked runs its handler, which also disables
    ''' its children, while a parent that was already clear raises no event, so its children keep
    ''' their current Enabled state.
    ''' </summary>
    Private Sub ButtonClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClearAll.Click
        'チェックボックス配列の項目をすべてOFF
        Dim i As Int64
        For i = 1 To 46
            ' Unlike Check All, this loop ignores Enabled and unticks disabled entries too.
            ChkBoxArray(i).checked = False
        Next

        'すべてのチェックボックスをOFF
        CHKBoxAccelBM.Checked = False
        CHKBoxAlt.Checked = False
        CHKBoxAxis.Checked = False
        CHKBoxCity.Checked = False
        CHKBoxCursorPos.Checked = False
        CHKBoxDistance.Checked = False
        CHKBoxEquator.Checked = False
        CHKBoxGuide.Checked = False
        CHKBoxHUD.Checked = False
        CHKBoxLos.Checked = False
        CHKBoxMarkerM.Checked = False
        CHKBoxMarkerR.Checked = False
        CHKBoxRoute.Checked = False
        CHKBoxRSphere.Checked = False
        CHKBoxSky.Checked = False
        CHKBoxSymbol.Checked = False
        CHKBoxTrail.Checked = False
    End Sub

    ''' <summary>
    ''' Acts only when CamMode is CAMMODE_ROT and GazeMode is GAZEMODE_GND; in any other combination
    ''' the button does nothing. Only the horizontal angle AngCHCam is reset, while the vertical
    ''' angle AngCVCam and CamDist are reused below as they are.
    ''' </summary>
    Private Sub ButtonCamReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCamReset.Click
        'カメラ・視線とも慣性系の場合、カメラ位置を再計算する。
        If (MD.GraphParam.CamMode = MD.CAMMODE_ROT And MD.GraphParam.GazeMode = MD.GAZEMODE_GND) Then
            AngCHCam = 0                                                                            'カメラの水平角を初期化
            GazeHdg = CalcLaunchVec(PosGaze, 0, 0)                                                  '視線方向を表す方向ベクトル(慣性系)
            ' The gaze heading is rotated by AngCVCam degrees about the axis given by VCrossD of
            ' the heading and PosGaze, then by PI about PosGaze. D2R converts degrees to
            ' radians, so 30 becomes about 0.5236. The result is the direction from the gaze point
            ' to the camera.
            PosCam = (VRotQD(VRotQD(GazeHdg, VCrossD(GazeHdg, PosGaze), AngCVCam * D2R), PosGaze, PI))  'Gaze→Camの慣性系変換をクォータニオンで行う。
            ' PosCam holds the gaze-to-camera direction from the step above and is then
            ' overwritten with the camera position, so the two steps must stay in this order
            ' because the same variable holds both values.
            PosCam = VAddD(PosGaze, VScaleD(PosCam, CamDist))                                       'Gaze位置にカメラ距離分のオフセットを加算
        End If
    End Sub

End Class

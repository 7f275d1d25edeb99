' Prepares a simulation run when the form loads. Values from the NudArray inputs and the FormStart
' selections are turned into per-step quantities in CalcParam, and the values the display needs
' are copied into GraphParam. It sets the start position, heading, speed and up vector of the IM
' and the BM, sizes the target, radar and trajectory arrays, and clears and disables view options
' that the chosen modes leave without meaning. DxLib is then set up to draw into DispWindow and
' initialised, and the earth model, an off-screen screen and two fonts are created. Timer1 is
' enabled last, so its handler runs only once this state is in place; if DxLib_Init fails, the
' form closes before the timer starts.
Option Strict Off
Option Explicit On
Imports DxLibDLL.DX
Partial Public Class FormSim
    Inherits System.Windows.Forms.Form
#Region "フォームロード処理"

    '==========================================================================================================================================
    'フォームロード
    '==========================================================================================================================================
    Private Sub FormSim_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Nothing in this method clears this flag, so it is still True when the first Timer1 tick
        ' arrives.
        FlagFirstTimerEvent = True

        '全般データの設定
        CalcParam.TrackUpdateItv = (1000000.0 * NudArray(NUDINDEX_TRACKLEN).Value) / 100000L + 0.5 'トラックバー更新間隔（1秒相当）

        CalcParam.TimeCount = 0%

        ' Gives SimRecordTotal 10000 slots, indexes 0 to 9999.
        ReDim SimRecordTotal(9999) '記録用配列の計算回数変更（10秒相当）

        ' The start value -1 lies outside the 0 to 9999 index range of SimRecordTotal.
        BufferRecordPos = -1 '記録時間に関する初期化

        'チェックボックスをデータ格納用配列に登録する
        ChkBoxArray.Add(CHKBoxMarkerIM)
        ' Together with the Add above, these calls fix each box's 1-based position in ChkBoxArray.
        ' The CHKINDEX_ lookups further down depend on this order, so new boxes belong at the end.
        ChkBoxArray.Add(CHKBoxMarkerBM)
        ChkBoxArray.Add(CHKBoxMarkerRS)
        ChkBoxArray.Add(CHKBoxMarkerRE)
        ChkBoxArray.Add(CHKBoxTrailIM)
        ChkBoxArray.Add(CHKBoxTrailBM)
        ChkBoxArray.Add(CHKBoxRouteIM)
        ChkBoxArray.Add(CHKBoxRouteBM)
        ChkBoxArray.Add(CHKBoxRSphereS)
        ChkBoxArray.Add(CHKBoxRSphereE)
        ChkBoxArray.Add(CHKBoxSymbolIM)
        ChkBoxArray.Add(CHKBoxSymbolBM)
        ChkBoxArray.Add(CHKBoxSymbolEng)
        ChkBoxArray.Add(CHKBoxSymbolTgt)
        ChkBoxArray.Add(CHKBoxSymbolGaze)
        ChkBoxArray.Add(CHKBoxAltIM)
        ChkBoxArray.Add(CHKBoxAltBM)
        ChkBoxArray.Add(CHKBoxAltRE)
        ChkBoxArray.Add(CHKBoxAltStartBM)
        ChkBoxArray.Add(CHKBoxAltEng)
        ChkBoxArray.Add(CHKBoxDistanceIM)
        ChkBoxArray.Add(CHKBoxDistanceBM)
        ChkBoxArray.Add(CHKBoxDistanceRS)
        ChkBoxArray.Add(CHKBoxDistanceRE)
        ChkBoxArray.Add(CHKBoxDistanceEng)
        ChkBoxArray.Add(CHKBoxDistanceTgt)
        ChkBoxArray.Add(CHKBoxDistanceStartIM)
        ChkBoxArray.Add(CHKBoxDistanceStartBM)
        ChkBoxArray.Add(CHKBoxLosRBM)
        ChkBoxArray.Add(CHKBoxLosRIM)
        ChkBoxArray.Add(CHKBoxLosIMBM)
        ChkBoxArray.Add(CHKBoxAccelGravity)
        ChkBoxArray.Add(CHKBoxAccelBst)
        ChkBoxArray.Add(CHKBoxAccelCoriolis)
        ChkBoxArray.Add(CHKBoxAccelThrustFB)
        ChkBoxArray.Add(CHKBoxAccelABrake)
        ChkBoxArray.Add(CHKBoxAccelThrustLR)
        ChkBoxArray.Add(CHKBoxAccelCentri)
        ChkBoxArray.Add(CHKBoxAccelThrustUD)
        ChkBoxArray.Add(CHKBoxHUD)
        ChkBoxArray.Add(CHKBoxGuide)
        ChkBoxArray.Add(CHKBoxCity)
        ChkBoxArray.Add(CHKBoxSky)
        ChkBoxArray.Add(CHKBoxCursorPos)
        ChkBoxArray.Add(CHKBoxAxis)
        ChkBoxArray.Add(CHKBoxEquator)

        'IMの距離モードを初期化
        ModeDistance = DISTANCE_NOMODE%


        'IMのパラメータ設定
        CalcParam.DiaIM = NudArray(NUDINDEX_IMDIA).value / 100 'IM直径（m単位に変換）
        ' Mass and drag area are taken as entered, with no unit conversion.
        CalcParam.MassIM = NudArray(NUDINDEX_IMMASS).value 'IM質量
        CalcParam.CdIM = NudArray(NUDINDEX_IMCD).value 'IM空気抵抗換算面積
        ' GRAVITY × DT2 gives the speed gained in one 0.0001 s step rather than an
        ' acceleration; an entry of 10 gives about 0.0098 m/s per step.
        CalcParam.BstGIM = NudArray(NUDINDEX_IMBSTG).Value * GRAVITY * DT2 'IM加速度（0.01Gをm/s2単位に換算）
        ' Dividing by DT2 multiplies by 10000 and yields a count of steps, so 3 becomes 30000.
        CalcParam.BstTimeIM = NudArray(NUDINDEX_IMBSTTIME).value / DT2 'IM加速時間（0.1秒を1万分の1秒単位に換算）
        ' Burnout speed is the speed gained per step times the number of boost steps. With 10 and
        ' 3 entered, this is about 0.0098 × 30000 ≈ 294 m/s.
        CalcParam.VboIM = CalcParam.BstGIM * CalcParam.BstTimeIM 'IMの加速終了速度
        CalcParam.NGTimeIM = NudArray(NUDINDEX_IMNGTIME).value / DT2 'IM誘導時間（0.1秒を1万分の1秒単位に換算）
        ' Like BstGIM, each turn value is a speed change per step rather than an acceleration.
        CalcParam.TurnG1IM = GRAVITY * NudArray(NUDINDEX_IMTURNG1).value * DT2 'IM旋回加速度1（0.01Gを換算）
        CalcParam.TurnG2IM = GRAVITY * NudArray(NUDINDEX_IMTURNG2).value * DT2 'IM旋回加速度2（0.01Gを換算）
        CalcParam.TurnG3IM = GRAVITY * NudArray(NUDINDEX_IMKWG).value * DT2 'IM旋回加速度3(0.01Gを換算）
        CalcParam.SKRange = NudArray(NUDINDEX_IMSRANGE).Value * 1000 'IMレーダーの探知範囲(km単位を換算）
        CalcParam.SKSight = NudArray(NUDINDEX_IMSSIGHT).Value * D2R 'IMレーダーの視野角（度単位をラジアンへ換算）
        ' For the PAC3 type, SKAlt is the bare RADIUS. Every other type adds the entered
        ' kilometres, as metres, on top of RADIUS.
        If IMType(FormStart.CBoxIM.SelectedIndex) <> IMTYPE_PAC3 Then
            CalcParam.SKAlt = NudArray(NUDINDEX_IMSALT).value * 1000 + RADIUS 'IMの高度（m単位に変換）
        Else
            CalcParam.SKAlt = RADIUS
        End If
        CalcParam.Cnav = NudArray(NUDINDEX_IMNAV).value 'IMのCnav比例項パラメータ
        'IMの飛行状態を初期化
        CalcParam.StatusIM.flagbst = False 'IM加速状態フラグ
        CalcParam.StatusIM.FlagKw = False 'キルウエポン状態フラグ
        ' The horizontal and launch angles are entered in degrees and passed to CalcLaunchVec in
        ' radians through D2R.
        CalcParam.StatusIM.hdg = CalcLaunchVec(VtxIMIni, CDbl(NudArray(NUDINDEX_IMHA).value * D2R), CDbl(NudArray(NUDINDEX_IMLA).value * D2R)) 'IMの初期方位角
        CalcParam.StatusIM.v = 0 'IMの初期速度
        CalcParam.StatusIM.pos = VtxIMIni 'IMの初期位置
        GraphParam.VtxIMIni = VtxIMIni
        ' The heading is rotated by -PI_HALF about VtxIMIni × hdg, an axis perpendicular to both
        ' the position and the heading, and the result is normalised to give the up vector.
        CalcParam.StatusIM.upvec = VNormD(VRotQD(CalcParam.StatusIM.hdg, VCrossD(VtxIMIni, CalcParam.StatusIM.hdg), -PI_HALF))
        ' An all-zero result can come from a heading parallel to VtxIMIni, where the cross product
        ' is zero; GetVerticalVectorD(hdg) is used in its place.
        If CalcParam.StatusIM.upvec.x = 0 And CalcParam.StatusIM.upvec.y = 0 And CalcParam.StatusIM.upvec.z = 0 Then CalcParam.StatusIM.upvec = GetVerticalVectorD(CalcParam.StatusIM.hdg)
        CalcParam.StatusIM.FlagLaunch = False 'IM発射状態フラグ(初期状態は発射せず)

        'データサンプリング間隔のパラメータ設定
        CalcParam.SampleItv = NudArray(NUDINDEX_IMSMPITV).value / 0.1 'データサンプリング間隔（0.1秒を1万分の1秒単位に換算）
        CalcParam.Delay = NudArray(NUDINDEX_IMDELAY).value / 0.1 'タイムラグの時間（0.1秒を1万分の1秒単位に換算）

        'BMのパラメータ設定
        CalcParam.DiaBM = NudArray(NUDINDEX_BMDIA).value / 100 'BM直径（m単位に変換）
        CalcParam.MassBM = NudArray(NUDINDEX_BMMASS).value 'BM質量
        CalcParam.CdBM = NudArray(NUDINDEX_BMCD).value 'BM空気抵抗換算面積
        ' The BM boost, turn, forward-acceleration and brake values all use the same per-step
        ' conversion as the IM: entry × GRAVITY × DT2.
        CalcParam.BstGBM = NudArray(NUDINDEX_BMBSTG).value * GRAVITY * DT2 'BM推進力（0.01Gをm/s2単位に換算）
        CalcParam.BstTimeBM = NudArray(NUDINDEX_BMBSTTIME).value / DT2 'BM推進時間（0.1秒を1万分の1秒単位に換算）
        CalcParam.TurnGBM = NudArray(NUDINDEX_BMTURNG).Value * GRAVITY * DT2 'BM旋回推力（0.01Gをm/s2単位に換算）
        CalcParam.AccelGBM = NudArray(NUDINDEX_BMACCELG).Value * GRAVITY * DT2 '前後加速の精,進力（0.01g単位をm/s2単位に換算）
        CalcParam.BrakeGBM = NudArray(NUDINDEX_BMBRAKEG).Value * GRAVITY * DT2 '前後加速の制動力（0.01g単位をm/s2単位に換算）
        ' The pitch-over from vertical down to the launch angle is spread evenly over the boost
        ' steps. For example, a launch angle of 45 with BstTimeBM = 30000 turns 45 × D2R / 30000 ≈
        ' 2.6e-5 rad per step.
        CalcParam.DeltaAngleBM = (90 - NudArray(NUDINDEX_BMLA).value) * D2R / CalcParam.BstTimeBM 'BMの旋回角
        ' The axis is perpendicular to the launch position and to the horizontal heading
        ' (elevation 0). Rotating about it therefore tilts the heading within the vertical plane
        ' of the chosen direction.
        CalcParam.RotAxisBM = VCrossD(VtxBMIni, CalcLaunchVec(VtxBMIni, NudArray(NUDINDEX_BMHA).value * D2R, 0.0)) 'BM旋回軸
        ' The phase index chooses the BM start state in the Select Case below, and GraphParam
        ' keeps its own copy of it.
        CalcParam.Phase = FormStart.CBoxBMPhase.SelectedIndex
        GraphParam.Phase = CalcParam.Phase

        'BMの初期状態を設定
        Select Case CalcParam.Phase
            ' Before launch, the BM stands still and points straight up (elevation PI_HALF). Its
            ' thrust vector is BstGBM per step along that same heading.
            Case 0 '発射前の場合
                CalcParam.StatusBM.flagbst = True 'BM加速状態フラグ(初期状態は加速中)
                CalcParam.StatusBM.hdg = CalcLaunchVec(VtxBMIni, CDbl(NudArray(NUDINDEX_BMHA).value * D2R), PI_HALF) 'BMの初期方位角
                CalcParam.StatusBM.v = 0 'BMの初期速度
                CalcParam.StatusBM.hdgthrust = VScaleD(CalcLaunchVec(VtxBMIni, CDbl(NudArray(NUDINDEX_BMHA).value * D2R), PI_HALF), CalcParam.BstGBM) '加速時の推進力ベクトル
                CalcParam.StatusBM.vecv = VGetD(0, 0, 0) 'BMの初期速度ベクトル
            ' Any other phase index starts the BM already in flight, with boost off and the
            ' entered speed along its launch heading.
            Case Else '発射後の場合
                CalcParam.StatusBM.flagbst = False 'フラグセット
                CalcParam.StatusBM.hdg = CalcLaunchVec(VtxBMIni, CDbl(NudArray(NUDINDEX_BMHA).value * D2R), CDbl(NudArray(NUDINDEX_BMLA).value * D2R)) 'BMの初期方位角
                CalcParam.StatusBM.v = NudArray(NUDINDEX_BMVLC).value 'BMの初期速度
                CalcParam.StatusBM.vecv = VScaleD(CalcParam.StatusBM.hdg, CalcParam.StatusBM.v) 'BMの初期速度ベクトル
        End Select
        CalcParam.StatusBM.pos = VtxBMIni 'BMの初期位置
        GraphParam.VtxBMIni = VtxBMIni
        ' The axis here is built from the horizontal heading, not from position × hdg. It
        ' therefore stays non-zero in phase 0, where the heading points straight up, and the
        ' rotated vector then lies horizontal.
        CalcParam.StatusBM.upvec = VNormD(VRotQD(CalcParam.StatusBM.hdg, VCrossD(VtxBMIni, CalcLaunchVec(VtxBMIni, CDbl(NudArray(NUDINDEX_BMHA).Value * D2R), 0.0)), -PI_HALF))
        ' This is the same all-zero fallback as for the IM.
        If CalcParam.StatusBM.upvec.x = 0 And CalcParam.StatusBM.upvec.y = 0 And CalcParam.StatusBM.upvec.z = 0 Then CalcParam.StatusBM.upvec = GetVerticalVectorD(CalcParam.StatusBM.hdg)
        ' Index 1 turns automatic firing on and index 0 turns it off. Any other index leaves both
        ' flags as they were.
        Select Case FormStart.CBoxIMLaunch.SelectedIndex
            Case 1
                CalcParam.FlagAutoFire = True
                GraphParam.FlagAutoFire = True
            Case 0
                CalcParam.FlagAutoFire = False
                GraphParam.FlagAutoFire = False
        End Select

        '他のIMタイプ集計よう変数設定
        CalcParam.TypeIM = IMType(FormStart.CBoxIM.SelectedIndex)
        ' GraphParam keeps both the combo box index and the IMType value it maps to.
        GraphParam.IdxIM = FormStart.CBoxIM.SelectedIndex
        GraphParam.IdxTypeIM = CalcParam.TypeIM
        GraphParam.IdxBM = FormStart.CBoxBM.SelectedIndex

        '同時発射を選択している場合(最大限加速フェーズにちょっと制約がある)
        If FormStart.CHKBoxCruise.Checked = True Then
            ' This overrides the BM heading set by the phase code above with the horizontal one
            ' (elevation 0). RotAxisCM and RotAngleCM are then derived from that new heading and
            ' from the BM start position.
            CalcParam.FlagCM = True
            GraphParam.FlagCM = True
            CalcParam.StatusBM.hdg = CalcLaunchVec(VtxBMIni, CDbl(NudArray(NUDINDEX_BMHA).value * D2R), 0) 'BMの初期方位角
            CalcParam.RotAxisCM = VCrossD(CalcParam.StatusBM.pos, CalcParam.StatusBM.hdg) 'BMの旋回軸 BombAimPointを求めるために使用
            ' This is the arc angle covered in one step, the distance v × DT2 over the radius:
            ' 2000 m/s at 6.4e6 m gives about 3.1e-8 rad. Phase 0 has v = 0, so there the angle is
            ' 0.
            CalcParam.RotAngleCM = ((CalcParam.StatusBM.v * DT2) / VSizeD(CalcParam.StatusBM.pos)) '1t毎の移動角度 BombAimPointを求めるために使用
        Else
            CalcParam.FlagCM = False
            GraphParam.FlagCM = False
        End If

        'オプション設定時の処理
        '***エアブレーキ処理***
        If FormStart.CHKBoxDrag.Checked = True Then
            ' Each option flag is written to both CalcParam and GraphParam, so the calculation
            ' side and the drawing side hold the same setting.
            CalcParam.FlagAeroBrake = True
            GraphParam.FlagAB = True
        Else
            CalcParam.FlagAeroBrake = False
            GraphParam.FlagAB = False
        End If

        '***地球の自転***
        If FormStart.CHKBoxRotation.Checked = True Then
            CalcParam.FlagEarthRot = True
            GraphParam.FlagEarthRot = True
        Else
            CalcParam.FlagEarthRot = False
            GraphParam.FlagEarthRot = False
        End If

        'その他の状態初期化
        CalcParam.dt = DT2 '0.0001秒でのシミュレーションに設定
        CalcParam.FlagPause = True '計算停止状態をセット
        CalcParam.FlagSimEnd = False
        ' TimeCount is set to 0 a second time here, together with the other run-state fields.
        CalcParam.TimeCount = 0

        ' The hit threshold is stored squared: an entry of 50 is stored as 2500.
        CalcParam.HitThreshSq = (NudArray(NUDINDEX_HITTHRESH).value) ^ 2
        GraphParam.HitThreshSq = CalcParam.HitThreshSq

        'バッファ配列計算
        Dim LoopCalcMax As Long
        ' LoopCalcMax works out to 1 plus the whole number of sample intervals that fit in the
        ' delay. For example, SampleItv 5 and Delay 12 give Int(17 / 5) = 3. SampleItv must be
        ' non-zero here.
        LoopCalcMax = Int((CalcParam.SampleItv + CalcParam.Delay) / CalcParam.SampleItv)

        '軌道計算モードの設定
        CalcParam.ControlMode = FormStart.CBoxIMControl.SelectedIndex
        GraphParam.ControlMode = CalcParam.ControlMode

        'シミュレーション管理変数初期化
        CalcParam.CalcTime = NudArray(NUDINDEX_RDCALC).Value / DT2 'シミュレーション時間を10000倍値に変換
        ' Each radar array gets two slots, index 0 and index 1, and the same length is used in
        ' CalcParam, CalcResult and GraphParam.
        ReDim CalcParam.VtxRDR(1)
        ReDim CalcParam.RDRangeSq(1)
        ReDim CalcParam.FlagFound(1)
        ReDim CalcParam.FlagDLK(1)
        ReDim CalcResult.FlagFound(1)
        ReDim CalcResult.FlagDLK(1)
        ReDim GraphParam.FlagFound(1)
        ReDim GraphParam.FlagDLK(1)
        ReDim GraphParam.VtxRDR(1)
        ' This assignment replaces the array just created by ReDim, so the length that remains is
        ' that of VtxRDR, and CalcParam and GraphParam refer to the same array.
        CalcParam.VtxRDR = VtxRDR
        GraphParam.VtxRDR = VtxRDR
        ' The ReDim copies the three dimensions of VtxRDSphere, and the next line then replaces
        ' that array with VtxRDSphere itself.
        ReDim GraphParam.VtxRDSphere(VtxRDSphere.GetLength(0) - 1, VtxRDSphere.GetLength(1) - 1, VtxRDSphere.GetLength(2) - 1)
        GraphParam.VtxRDSphere = VtxRDSphere
        ReDim GraphParam.RDRange(1)
        ' Radar ranges are entered in kilometres and stored in metres, and the calculation side
        ' keeps only the square. For example, 100 km becomes 100000 m, squared 1e10.
        GraphParam.RDRange(0) = 1000 * NudArray(NUDINDEX_RDRANGE1).value
        CalcParam.RDRangeSq(0) = GraphParam.RDRange(0) * GraphParam.RDRange(0)

        ReDim GraphParam.Nvtl(1)
        GraphParam.Nvtl = Nvtl
        ' Radar index 1 gets a range only outside direct mode. In direct mode, both its range and
        ' its squared range are set to 0.
        If CalcParam.ControlMode <> CONTROLMODE_DIRECT Then 'RD航法の場合（IMレーダー探知時）
            GraphParam.RDRange(1) = 1000 * NudArray(NUDINDEX_RDRANGE2).value
            CalcParam.RDRangeSq(1) = GraphParam.RDRange(1) * GraphParam.RDRange(1)
        Else
            GraphParam.RDRange(1) = 0
            CalcParam.RDRangeSq(1) = 0
        End If
        GraphParam.CNav = CalcParam.Cnav
        ' These ReDims give 40 slots, indexes 0 to 39, before the arrays are replaced by VtxCity
        ' and CityName.
        ReDim GraphParam.VtxCity(39)
        ReDim GraphParam.NameCity(39)
        GraphParam.VtxCity = VtxCity
        GraphParam.NameCity = CityName
        ReDim GraphParam.FlagDraw(46)
        ReDim GraphParam.VtxMeasure(1)

        '計算状態変数
        FlagCalcMissileFinish = True


        ' VecTgt gets LoopCalcMax + 1 entries. Each entry is filled with the vector from the IM
        ' start to the BM start, so every slot holds a direction before any sample is taken.
        ReDim CalcParam.VecTgt(LoopCalcMax)
        ReDim CalcResult.VecTgt(LoopCalcMax)
        For i As Long = 0 To LoopCalcMax
            CalcParam.VecTgt(i) = VSubD(VtxBMIni, VtxIMIni)
        Next
        ' The trajectory arrays get 1001 points, indexes 0 to 1000; the loops below fill indexes 0
        ' to LOOP_NUMBER.
        ReDim CalcParam.VtxBMTraject(1000)
        ReDim CalcParam.VtxIMTraject(1000)
        ReDim CalcResult.VtxBMTraject(1000)
        ReDim CalcResult.VtxIMTraject(1000)
        ReDim GraphParam.VtxBMTraject(1000)
        ReDim GraphParam.VtxBMTjctSur(1000)
        ReDim GraphParam.VtxIMTraject(1000)
        ReDim GraphParam.VtxIMTjctSur(1000)
        'グラフィック関連変数初期化
        For j As Long = 0 To LOOP_NUMBER
            ' Every trajectory point starts at its missile's own start position. BM vertices get
            ' the colour (255, 255, 0) and IM vertices (0, 255, 255), both fully opaque.
            CalcParam.VtxBMTraject(j) = CalcParam.StatusBM.pos
            CalcParam.VtxIMTraject(j) = CalcParam.StatusIM.pos
            GraphParam.VtxBMTraject(j).norm = VecNorm
            GraphParam.VtxBMTraject(j).dif = GetColorU8(255, 255, 0, 255)
            GraphParam.VtxIMTraject(j).norm = VecNorm
            GraphParam.VtxIMTraject(j).dif = GetColorU8(0, 255, 255, 255)
        Next
        For j As Long = 0 To LOOP_NUMBER
            ' The surface-track vertices use the same colours as the trajectories, but with an
            ' alpha of 160 instead of 255.
            GraphParam.VtxBMTjctSur(j).norm = VecNorm
            GraphParam.VtxBMTjctSur(j).dif = GetColorU8(255, 255, 0, 160)
            GraphParam.VtxIMTjctSur(j).norm = VecNorm
            GraphParam.VtxIMTjctSur(j).dif = GetColorU8(0, 255, 255, 160)
        Next

        '視線移動モードコンボボックスの設定を初期化
        CBoxMoveMode.SelectedIndex = GazeMoveMode

        ' The direction standard is fixed to DIRECTION_DIRECTION, and the user cannot change it.
        CBoxDRStd.SelectedIndex = DIRECTION_DIRECTION
        CBoxDRStd.Enabled = False

        CBoxMoveSpeed.SelectedIndex = GAZESPEED_2

        ' In direct mode, camera button 5, gaze button 6 and the four RE-related boxes are turned
        ' off. Each box is unchecked before it is disabled. Other modes enable the two buttons.
        If CalcParam.ControlMode = CONTROLMODE_DIRECT Then
            RButtonCam5.Enabled = False
            RButtonGaze6.Enabled = False
            ' ChkBoxArray is a 1-based Collection in the order of the Add calls: 4 is CHKBoxMarkerRE,
            ' 10 CHKBoxRSphereE, 18 CHKBoxAltRE, 24 CHKBoxDistanceRE. Reordering the Adds
            ' changes which boxes these lines clear.
            ChkBoxArray(CHKINDEX_MARKER_RDE).checked = False
            ChkBoxArray(CHKINDEX_RSPHERE_RE).checked = False
            ChkBoxArray(CHKINDEX_ALT_RE).checked = False
            ChkBoxArray(CHKINDEX_DISTANCE_RE).checked = False
            ChkBoxArray(CHKINDEX_MARKER_RDE).enabled = False
            ChkBoxArray(CHKINDEX_RSPHERE_RE).enabled = False
            ChkBoxArray(CHKINDEX_ALT_RE).enabled = False
            ChkBoxArray(CHKINDEX_DISTANCE_RE).enabled = False
        Else
            RButtonCam5.Enabled = True
            RButtonGaze6.Enabled = True
        End If
        ' Gaze buttons 4 and 7 are disabled in every mode.
        RButtonGaze4.Enabled = False
        RButtonGaze7.Enabled = False

        ' This overrides the selection made from GazeMoveMode above. GazeMoveMode is then read
        ' back from the combo box, so both end up as GAZE_MOVE_LATLON.
        CBoxMoveMode.SelectedIndex = GAZE_MOVE_LATLON
        GazeMoveMode = CBoxMoveMode.SelectedIndex
        AngCHGaze = 0
        AngCVGaze = 0

        'セーブデータ用変数にシミュレーション開始時の設定データを記録
        SimSetting = FormStart.GetSimConfig()
        If CalcParam.ControlMode = CONTROLMODE_DIRECT Then
            ' ノーズカメラの場合は、外部レーダーを設置できないので非アクティブとする

            外部レーダーの位置を始点にするToolStripMenuItem.Enabled = False
            外部レーダーの位置を終点にするToolStripMenuItem.Enabled = False
        End If

        ' The DxLib calls from here down to SetUseLarge3DPositionSupport must run before
        ' DxLib_Init. They turn off the log file and make DxLib draw into DispWindow's handle at
        ' the window's size, with 32-bit colour and a 24-bit Z buffer.
        PictHandle = DispWindow.Handle
        SetOutApplicationLogValidFlag(0)
        SetGraphMode(DispWindow.Size.Width, DispWindow.Size.Height, 32)
        SetUserWindow(PictHandle)
        SetZBufferBitDepth(24)
        SetUseDirectInputFlag(0)
        SetUseLarge3DPositionSupport(1)

        ' If initialisation returns -1, the form closes and the method returns before the model,
        ' screen, fonts or Timer1 are set up.
        If DxLib_Init() = -1 Then
            Me.Close()
            Exit Sub
        End If

        '地球モデル
        ModelEarth = MV1LoadModel("data/earthmodel.mv1") 'モデルの読み込み
        ' GraphParam keeps the model handle. The earth is placed at the origin and rotated by PI /
        ' 2 about the Y axis.
        GraphParam.ModelID = ModelEarth
        MV1SetPositionD(ModelEarth, VGetD(0, 0, 0)) 'モデルの位置設定
        MV1SetRotationXYZ(ModelEarth, VGet(0, Math.PI / 2, 0)) 'モデルの方位角
        ' Frame index -1 sets up collision data for the whole model.
        MV1SetupCollInfo(ModelEarth, -1, 100, 100)

        SetUseZBuffer3D(1)
        SetWriteZBuffer3D(1)
        SetUseLighting(0)

        ' Creates an off-screen drawing target at the window's size, with an alpha channel (last
        ' argument 1).
        ScreenHandle = MakeScreen(DispWindow.Size.Width, DispWindow.Size.Height, 1)

        ' The font handles are 12 and 11 in size, with thicknesses 1 and 4.
        Font1 = CreateFontToHandle("MS UI Gothic", 12, 1)
        Font2 = CreateFontToHandle("MS Gothic", 11, 4)

        ' Without the cruise option, only the acceleration boxes for forces whose settings are
        ' zero or off are cleared and disabled. With the cruise option, every acceleration box is
        ' cleared and disabled, together with the BM acceleration, target symbol and target
        ' distance boxes.
        If CalcParam.FlagCM = False Then
            ' The boost box stays available only for phase 0, the one case that starts with
            ' flagbst True.
            If CalcParam.Phase <> 0 Then
                CHKBoxAccelBst.Checked = False
                CHKBoxAccelBst.Enabled = False
            End If
            ' The forward/back thrust box goes only when AccelGBM and BrakeGBM are both zero.
            If CalcParam.AccelGBM = 0 And CalcParam.BrakeGBM = 0 Then
                CHKBoxAccelThrustFB.Checked = False
                CHKBoxAccelThrustFB.Enabled = False
            End If
            ' A zero TurnGBM removes both the left/right and the up/down thrust boxes.
            If CalcParam.TurnGBM = 0 Then
                CHKBoxAccelThrustLR.Checked = False
                CHKBoxAccelThrustLR.Enabled = False
                CHKBoxAccelThrustUD.Checked = False
                CHKBoxAccelThrustUD.Enabled = False
            End If
            If CalcParam.FlagAeroBrake = False Then
                CHKBoxAccelABrake.Checked = False
                CHKBoxAccelABrake.Enabled = False
            End If
            ' Without earth rotation, the Coriolis and centrifugal boxes are cleared and disabled
            ' together.
            If CalcParam.FlagEarthRot = False Then
                CHKBoxAccelCoriolis.Checked = False
                CHKBoxAccelCoriolis.Enabled = False
                CHKBoxAccelCentri.Checked = False
                CHKBoxAccelCentri.Enabled = False
            End If
        Else
            ' In this branch each box is disabled first and then unchecked, the reverse of the
            ' order used in the other branch.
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
            CHKBoxAccelBM.Checked = False
            CHKBoxAccelBM.Enabled = False
            CHKBoxSymbolTgt.Checked = False
            CHKBoxSymbolTgt.Enabled = False
            CHKBoxDistanceTgt.Checked = False
            CHKBoxDistanceTgt.Enabled = False
        End If
        'タイマーイベントの処理が行われていないことを示すフラグをセット
        FlagFormLoad = True

        'タイマーイベントの時間間隔を設定する。
        Timer1.Interval = 100 '0.1秒間隔
        'タイマーを開始する
        Timer1.Enabled = True

    End Sub
#End Region

End Class

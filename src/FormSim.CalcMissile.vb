' Runs one batch of a fixed-step BM/IM engagement simulation on a BackgroundWorker.
' CalcMissile_DoWork takes a SimParam from e.Argument, advances both bodies for up to LOOP_NUMBER
' × SkipRate steps, and hands a SimResult back through e.Result. Each step does four things in
' order: it checks radar detection of the BM, decides when the seeker and a launch become
' possible, integrates the BM under gravity, rotation terms, drag and key-driven thrust, and then
' steers and moves the IM according to a numbered guidance state. A snapshot is stored every
' LOOP_NUMBER steps, and every RECORD_BUFFER_STEP steps the BM's state is handed to the CalcTgt
' worker when it is idle. Timers, the nearest distance and the seeker and lock flags live in form
' fields and Static arrays, so the next batch continues from where this one stopped.
Option Strict On
Option Explicit On
Imports DxLibDLL.DX

Partial Public Class FormSim
    Inherits System.Windows.Forms.Form

    ' State of the run that CalcMissile_DoWork carries over from one call to the next.
    Private m_FlagSKON, FlagIMLaunchable, flagLockON2 As Boolean
    ''' <summary>
    ''' TgEngPnt is the engagement point from CalcEngPnt2, and the zero vector means there is no
    ''' point; both the launch-readiness test and guidestat 1 steering check for it. VecIn is the
    ''' summed per-step velocity change of the BM, and PosVec is the BM-minus-IM offset of the
    ''' latest step.
    ''' </summary>
    Private TgEngPnt, VecIn, VecGBM, VecCentri, VecCoriolis, VecABM, VecBstH, VecBstS, VecBstU, PosVec As VECTOR_D
    ''' <summary>
    ''' DistNearest is a squared distance: it is reset to the squared BM–IM gap at step 0 and only
    ''' ever lowered afterwards. MaxTurnIM is the largest heading change, in radians, that the IM
    ''' may make in one step. cFGroot is the IM energy tracked after burnout.
    ''' </summary>
    Private MaxTurnIM, DistNearest, AngularV, cFGroot As Double
    ''' <summary>
    ''' TimeLaunchIM is the launch step and the zero point for the IM boost and NGTimeIM windows.
    ''' TimePlus is the last step at which no radar saw the BM. Timebstend is the first step after
    ''' the IM boost ended.
    ''' </summary>
    Private TimeLaunchIM, TimePlus, Timebstend As Long
    ''' <summary>The status number, an index of MD.SimStat's texts.</summary>
    Private SimStat As Long

    ''' <summary>
    ''' Runs once per batch. Everything that must survive between batches is held in fields or
    ''' Static locals, because plain locals such as kIM, j and TimeBmax start at zero on every call.
    ''' </summary>
    Private Sub CalcMissile_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles CalcMissile.DoWork
        '#Region "DoWork_VariableDeclaration"
        Static FlagFound(1) As Boolean
        ' FlagFound(i) records that radar i sees the BM, and FlagDLK(i) records that the IM is
        ' within range of radar i. Both are Static, so they keep their values between batches;
        ' FlagDLK changes only while the IM is in flight.
        Static FlagDLK(1) As Boolean
        ' kIM is the IM's distance from the origin and stays zero until launch; every end check
        ' that reads it is guarded by flaglaunch.
        Dim kIM As Double
        Dim argtmp As MD.MData
        Dim TimeBmax As Long
        Dim RecordResult As SimResult
        Dim dtmp As Double
        Dim timecount As Long
        Dim i As Integer, j As Integer, k As Double, vtmp As Double
        Dim idx As Integer
        Dim kFGint As Double, vFGroot As Double
        Dim L2 As Long
        Dim kDllFG As Double, cDllFG As Double, vSqToDivide As Double, kAngV As Double
        Dim vSim As SimParam
        Dim nullvec As VECTOR_D
        Dim Arg() As Double
        Dim ZenithAxis As VECTOR_D
        Dim vecL As VECTOR_D, vX As VECTOR_D, vecA As VECTOR_D, vecBfrom() As VECTOR_D
        Dim vecTMP As VECTOR_D
        ReDim Arg(1)
        '#End Region '"DoWork_VariableDeclaration"

        '#Region "DoWork_Initialization"
        nullvec = VGetD(0, 0, 0)
        ZenithAxis = VGetD(0, 1, 0)
        ' vX is a fixed offset added to both delayed line-of-sight samples in guidestat 2, so that
        ' state steers on a shifted pair of vectors instead of the raw ones.
        vX = VGetD(100, 100, 100)
        ' vecBfrom holds the two oldest entries of VecTgt, which the state 2 and 3 guidance
        ' compares.
        ReDim vecBfrom(1)
        vSim = CType(e.Argument, SimParam)
        RecordResult.FlagFound = New Boolean(1) {}
        RecordResult.FlagDLK = New Boolean(1) {}
        ' kDllFG is the BM's per-step drag factor, −½·Cd·(π/4·DiaBM²)·dt/MassBM, later multiplied
        ' by air density and speed squared to give a velocity change against the motion. For
        ' example, Cd 0.3, diameter 1, dt 0.01 and mass 1000 give about −1.18E-06.
        kDllFG = -0.5 * Math.PI / 4 * vSim.DiaBM * vSim.DiaBM * vSim.CdBM * vSim.dt / vSim.MassBM
        ' cDllFG is the same product without the mass, so multiplying it by density and v³ gives
        ' the energy the IM loses to drag in one step (drag force times the distance v·dt).
        cDllFG = -0.5 * Math.PI / 4 * vSim.DiaIM * vSim.DiaIM * vSim.CdIM * vSim.dt
        ' vSqToDivide turns an energy back into speed squared, as 2E/MassIM, before the potential
        ' term is added.
        vSqToDivide = 2 / vSim.MassIM
        ' kFGint is the navigation gain Cnav spread over the steps of one sample interval. States
        ' 2 and 3 apply it every step, so across SampleItv steps the heading turns Cnav times the
        ' line-of-sight change.
        kFGint = vSim.Cnav / vSim.SampleItv
        j = 0
        ' SimRecord gets SkipRate slots, 0 to SkipRate − 1, one for each LOOP_NUMBER-step
        ' snapshot; j is the next free slot.
        ReDim RecordResult.SimRecord(CType(vSim.SkipRate - 1, Integer))
        ' L2 is the last step of this batch. With TimeCount 100, LOOP_NUMBER 10 and SkipRate 5,
        ' the loop runs steps 100 through 149.
        L2 = vSim.TimeCount + (LOOP_NUMBER * vSim.SkipRate) - 1
        ' kAngV converts the angle between two VecTgt samples, taken SampleItv steps apart, into
        ' the rate stored in AngularV.
        kAngV = DT2_INVERSE / vSim.SampleItv
        '#End Region '"DoWork_Initialization"

        '#Region "DoWork_MainLoop"
        For timecount = vSim.TimeCount To L2
            '-----キャンセル判定-----
            If CalcMissile.CancellationPending Then
                ' Cancelling returns at once, so e.Result is never set and nothing from this batch
                ' is reported.
                e.Cancel = True
                Return
            End If
            
            '-----一時停止・シミュレーション終了判定-----
            If vSim.FlagPause Or vSim.FlagSimEnd Then
                ' A pause or an already-set end leaves TimeBmax on this step, which has not been
                ' run.
                TimeBmax = timecount
                Exit For
            End If

            '-----中間計算-----
            If timecount = 0 Then
                ' At step 0 the nearest-distance tracker starts from the initial squared BM–IM
                ' distance; later batches keep the field's value.
                DistNearest = VSquareSizeD(VSubD(vSim.StatusBM.pos, vSim.StatusIM.pos))
            End If
            For i = 0 To 1
                Arg(i) = VSquareSizeD(VSubD(vSim.StatusBM.pos, vSim.VtxRDR(i)))
                ' Radar i sees the BM only when the squared distance to its vertex is within
                ' RDRangeSq(i) and DetectUpperHorizon also returns True for that pair.
                If Arg(i) <= vSim.RDRangeSq(i) And DetectUpperHorizon(vSim.StatusBM.pos, vSim.VtxRDR(i)) Then
                    FlagFound(i) = True
                Else
                    FlagFound(i) = False
                End If
            Next i
            ' TimePlus follows timecount while neither radar sees the BM and freezes at the last
            ' blind step, so timecount − TimePlus counts the steps of unbroken detection. At step
            ' 0 it is also set when the BM is seen at once.
            If FlagFound(0) = False And FlagFound(1) = False Then
                TimePlus = timecount
            ElseIf (FlagFound(0) = True Or FlagFound(1) = True) And timecount = 0 Then
                TimePlus = timecount
            End If

            '-----シーカーON/OFF判定-----
            If vSim.Phase <> 2 Then
                ' Outside phase 2 the seeker needs CalcTime steps of unbroken detection,
                ' re-checked every step. For example, if the radars lose the BM at 200 and regain
                ' it at 201, then with CalcTime 50 the seeker turns on at step 250.
                If timecount - TimePlus >= vSim.CalcTime And (FlagFound(0) = True Or FlagFound(1) = True) Then
                    m_FlagSKON = True
                Else
                    m_FlagSKON = False
                End If
            Else
                ' In phase 2 the flag latches. It is on from step 0 if the BM is visible then, and
                ' once on it stays on while any radar sees the BM. Only a total loss clears it,
                ' after which the CalcTime wait applies again.
                If FlagFound(0) = False And FlagFound(1) = False Then
                    m_FlagSKON = False
                ElseIf (FlagFound(0) = True Or FlagFound(1) = True) And timecount = 0 Then
                    m_FlagSKON = True
                End If
                If m_FlagSKON = False Then
                    If timecount - TimePlus >= vSim.CalcTime And (FlagFound(0) = True Or FlagFound(1) = True) Then
                        m_FlagSKON = True
                    Else
                        m_FlagSKON = False
                    End If
                End If

            End If

            '-----IM基地側モニター・通信配信-----
            If timecount Mod LOOP_NUMBER = 0 And m_FlagSKON Then
                ' The engagement point is refreshed only every LOOP_NUMBER steps and only while
                ' the seeker is on. Before launch and during the IM boost it is computed with
                ' VboIM; afterwards it uses the IM's current speed.
                If vSim.StatusIM.flaglaunch = False Then
                    TgEngPnt = CalcEngPnt2(vSim.StatusBM.pos, vSim.StatusBM.vecv, vSim.StatusIM.pos, vSim.VboIM)
                Else
                    If timecount - TimeLaunchIM <= vSim.BstTimeIM Then
                        TgEngPnt = CalcEngPnt2(vSim.StatusBM.pos, vSim.StatusBM.vecv, vSim.StatusIM.pos, vSim.VboIM)
                    Else
                        TgEngPnt = CalcEngPnt2(vSim.StatusBM.pos, vSim.StatusBM.vecv, vSim.StatusIM.pos, vSim.StatusIM.v)
                    End If
                End If
            End If

            ' A stale engagement point is cleared when the seeker turns off, so the zero vector
            ' again means there is no point.
            If (TgEngPnt.x <> 0 Or TgEngPnt.y <> 0 Or TgEngPnt.z <> 0) And Not m_FlagSKON Then
                '----ビームライダー側でロックオンを確認していない時-----
                TgEngPnt = VGetD(0, 0, 0)
            End If

            '-----発射可能判定-----
            If m_FlagSKON And (TgEngPnt.x <> 0 Or TgEngPnt.y <> 0 Or TgEngPnt.z <> 0) Then
                ' Launch is possible only with the seeker on and a non-zero engagement point.
                FlagIMLaunchable = True
            Else
                FlagIMLaunchable = False
            End If

            '-----IM発射判定-----
            If vSim.FlagAutoFire = False Then
                ' Manual fire also needs FlagFireIM, while auto fire launches on the first
                ' launchable step. Both record TimeLaunchIM, which starts the boost and NGTimeIM
                ' windows.
                If vSim.StatusIM.flaglaunch = False And vSim.FlagFireIM = True And vSim.FlagPause = False And vSim.FlagSimEnd = False And FlagIMLaunchable Then
                    TimeLaunchIM = timecount
                    vSim.StatusIM.flaglaunch = True
                End If
            Else
                If vSim.StatusIM.flaglaunch = False And FlagIMLaunchable And vSim.FlagPause = False And vSim.FlagSimEnd = False Then
                    TimeLaunchIM = timecount
                    vSim.StatusIM.flaglaunch = True
                End If
            End If

            '-----BM軌道記録-----
            If timecount = 0 Or timecount Mod vSim.TrackUpdateItv = 0 Then
                ' Every TrackUpdateItv steps the BM and IM trails shift back one slot, dropping
                ' entry 1000, and the current positions enter at index 0, so both arrays need
                ' indexes 0 to 1000. Moving from the top down keeps each entry from being
                ' overwritten before it is moved.
                For idx = 999 To 0 Step -1
                    vSim.VtxBMTraject(idx + 1) = vSim.VtxBMTraject(idx)
                    vSim.VtxIMTraject(idx + 1) = vSim.VtxIMTraject(idx)
                Next idx
                vSim.VtxBMTraject(0) = vSim.StatusBM.pos
                vSim.VtxIMTraject(0) = vSim.StatusIM.pos
            End If

            '-----加速度計算-----
            If timecount = 0 Or timecount Mod LOOP_NUMBER = 0 Then
                '-----0.01秒毎-----
                '----------------------------------------------------------------------
                '[CalcAcceleration呼出(名称変更)]
                '#End Region  '"DoWork_MainLoop"

                '#Region "DoWork_BM_CalcAcceleration"
                If timecount = 0 And vSim.FlagCM = False Then
                    '-----主計算処理-----
                    k = VSizeD(vSim.StatusBM.pos)
                    ' At step 0 the BM forces have not been computed yet, so they are evaluated
                    ' here once before the snapshot, with aero drag along hdg. Gravity is pos
                    ' scaled by −c/|pos|³: a pull toward the origin that weakens with the square
                    ' of the distance.
                    vFGroot = -3.986004418E+10 / (k * k * k)
                    VecGBM = VScaleD(vSim.StatusBM.pos, vFGroot)

                    '-----自転角速度による仮想力-----
                    If vSim.FlagEarthRot Then
                        '-----遠心力-----
                        VecCentri = VScaleD(VGetD(vSim.StatusBM.pos.x, 0.0#, vSim.StatusBM.pos.z), 5.317506538704408E-13)
                        '-----コリオリの力-----
                        VecCoriolis = VScaleD(VCrossD(ZenithAxis, vSim.StatusBM.vecv), 1.4584247033980751E-08)
                    Else
                        VecCentri = nullvec
                        VecCoriolis = nullvec
                    End If
                    '[CalcAcceleration呼出(名称変更)]
                    '----------------------------------------------------------------------
                    If vSim.Phase = 0 Then
                        ' In phase 0 the step-0 snapshot shows no aero or key thrust.
                        VecABM = nullvec
                        VecBstH = nullvec
                        VecBstS = nullvec
                        VecBstU = nullvec
                    Else
                        If vSim.FlagAeroBrake = True And k <= 6471000.789927244 Then
                            ' Drag applies only with FlagAeroBrake on and within a fixed radius
                            ' from the origin. Its size is kDllFG × CalcDensity × speed², and
                            ' because kDllFG is negative the force points against the heading.
                            VecABM = VScaleD(vSim.StatusBM.hdg, kDllFG * CalcDensity(k) * VSquareSizeD(vSim.StatusBM.vecv))
                        Else
                            VecABM = nullvec
                        End If

                        '-----ベクトル推進処理-----
                        vecTMP = VNormD(VCrossD(vSim.StatusBM.hdg, vSim.StatusBM.upvec))
                        VecBstH = nullvec
                        VecBstS = nullvec
                        VecBstU = nullvec
                        If vSim.FlagKeyUp = True Then
                            VecBstU = VAddD(VecBstU, VScaleD(vSim.StatusBM.upvec, vSim.TurnGBM))
                        End If
                        If vSim.FlagKeyDown = True Then
                            VecBstU = VAddD(VecBstU, VScaleD(vSim.StatusBM.upvec, -vSim.TurnGBM))
                        End If
                        If vSim.FlagKeyLeft = True Then
                            VecBstS = VAddD(VecBstS, VScaleD(vecTMP, vSim.TurnGBM))
                        End If
                        If vSim.FlagKeyRight = True Then
                            VecBstS = VAddD(VecBstS, VScaleD(vecTMP, -vSim.TurnGBM))
                        End If
                        If vSim.FlagKeyAccel = True Then
                            VecBstH = VAddD(VecBstH, VScaleD(vSim.StatusBM.hdg, vSim.AccelGBM))
                        End If
                        If vSim.FlagKeyBrake = True Then
                            VecBstH = VAddD(VecBstH, VScaleD(vSim.StatusBM.hdg, -vSim.BrakeGBM))
                        End If
                    End If
                End If

                '-----BM結果戻しと記録-----
                RecordResult.SimRecord(j).TimeCount = timecount
                ' A snapshot is taken at step 0 and at each multiple of LOOP_NUMBER, before this
                ' step's motion, so it shows the state the step starts from. A batch that starts
                ' on a multiple of LOOP_NUMBER fills all SkipRate slots.
                RecordResult.SimRecord(j).StatIM = vSim.StatusIM
                RecordResult.SimRecord(j).StatBM = vSim.StatusBM
                RecordResult.SimRecord(j).SimStat = SimStat
                If vSim.StatusIM.flaglaunch = True Then
                    ' AngularV and NearestDistSq are stored only after launch, so pre-launch
                    ' snapshots keep the zero values the fresh array was created with.
                    RecordResult.SimRecord(j).AngularV = AngularV
                    RecordResult.SimRecord(j).NearestDistSq = DistNearest
                End If
                RecordResult.SimRecord(j).VecABM = VecABM
                RecordResult.SimRecord(j).VecBstH = VecBstH
                RecordResult.SimRecord(j).VecBstS = VecBstS
                RecordResult.SimRecord(j).VecBstU = VecBstU
                RecordResult.SimRecord(j).VecCentri = VecCentri
                RecordResult.SimRecord(j).VecCoriolis = VecCoriolis
                RecordResult.SimRecord(j).VecGBM = VecGBM
                If vSim.FlagKeyUp = True And vSim.FlagKeyDown = False Then
                    ' The thrust indicators record the net key direction: one key of a pair gives
                    ' that direction, while both keys or neither give BM_THRUST_NONE.
                    RecordResult.SimRecord(j).StatBM.idxthrustud = BM_THRUST_UP
                ElseIf vSim.FlagKeyUp = False And vSim.FlagKeyDown = True Then
                    RecordResult.SimRecord(j).StatBM.idxthrustud = BM_THRUST_DOWN
                Else
                    RecordResult.SimRecord(j).StatBM.idxthrustud = BM_THRUST_NONE
                End If
                If vSim.FlagKeyLeft = True And vSim.FlagKeyRight = False Then
                    RecordResult.SimRecord(j).StatBM.idxthrustlr = BM_THRUST_LEFT
                ElseIf vSim.FlagKeyLeft = False And vSim.FlagKeyRight = True Then
                    RecordResult.SimRecord(j).StatBM.idxthrustlr = BM_THRUST_RIGHT
                Else
                    RecordResult.SimRecord(j).StatBM.idxthrustlr = BM_THRUST_NONE
                End If
                If vSim.FlagKeyAccel = True And vSim.FlagKeyBrake = False Then
                    RecordResult.SimRecord(j).StatBM.idxthrustfb = BM_THRUST_FORWARD
                ElseIf vSim.FlagKeyAccel = False And vSim.FlagKeyBrake = True Then
                    RecordResult.SimRecord(j).StatBM.idxthrustfb = BM_THRUST_BACKWARD
                Else
                    RecordResult.SimRecord(j).StatBM.idxthrustfb = BM_THRUST_NONE
                End If
                ' FlagEPFinish mirrors the seeker flag, and the engagement point is recorded only
                ' while that flag is on.
                RecordResult.SimRecord(j).FlagEPFinish = m_FlagSKON
                If m_FlagSKON = False Then
                    RecordResult.SimRecord(j).VtxEngPnt = nullvec
                Else
                    RecordResult.SimRecord(j).VtxEngPnt = TgEngPnt
                End If
                RecordResult.SimRecord(j).FlagFoundRS = FlagFound(0)
                RecordResult.SimRecord(j).FlagFoundRE = FlagFound(1)
                RecordResult.SimRecord(j).FlagDlkRS = FlagDLK(0)
                RecordResult.SimRecord(j).FlagDlkRE = FlagDLK(1)
                ' j now points to the next free slot.
                j = j + 1
            End If

            '#End Region  '"DoWork_BM_CalcAcceleration""

            '-----地球中心気簾┓夢算-----
            k = VSizeD(vSim.StatusBM.pos)
            ' k is the BM radius taken before this step's motion, and the ground check at the end
            ' of the step also reads it. With FlagCM off the BM is moved by forces; with FlagCM on
            ' it follows a fixed rotation.
            If vSim.FlagCM = False Then    ' 【この部分非常に重たい】
                '-----単位入力-----
                VecIn = nullvec
                ' VecIn is added to vecv without a dt factor, so every term summed into it must be
                ' a velocity change per step; kDllFG, for instance, already contains dt.
                vFGroot = -3.986004418E+10 / (k * k * k)
                VecGBM = VScaleD(vSim.StatusBM.pos, vFGroot)

                '-----自転角速度による仮想力-----
                If vSim.FlagEarthRot Then
                    '-----遠心力-----
                    VecCentri = VScaleD(VGetD(vSim.StatusBM.pos.x, 0.0#, vSim.StatusBM.pos.z), 5.317506538704408E-13)
                    '-----コリオリの力-----
                    VecCoriolis = VScaleD(VCrossD(ZenithAxis, vSim.StatusBM.vecv), 1.4584247033980751E-08)
                Else
                    ' Without Earth rotation both rotation terms are zero. With it, the
                    ' centrifugal term uses only the x and z of the position, so y (ZenithAxis) is
                    ' the spin axis, and the Coriolis term crosses that same axis with the
                    ' velocity.
                    VecCentri = nullvec
                    VecCoriolis = nullvec
                End If

                '[CalcAcceleration呼出(名称変更)に続く]
                '----------------------------------------------------------------------
                If vSim.Phase = 0 And timecount <= vSim.BstTimeBM Then
                    ' The phase 0 boost lasts while timecount ≤ BstTimeBM. During it, hdgthrust,
                    ' which enters VecIn as its own velocity change, turns by DeltaAngleBM about
                    ' RotAxisBM on each step after step 0, and upvec turns with it; aero drag and
                    ' key thrust are off during the boost.
                    vSim.StatusBM.flagbst = True
                    If timecount > 0 Then
                        '-----ここよりベクトル推進記述-----
                        vSim.StatusBM.hdgthrust = VRotQD(vSim.StatusBM.hdgthrust, vSim.RotAxisBM, vSim.DeltaAngleBM)
                        vSim.StatusBM.upvec = VNormD(VRotQD(vSim.StatusBM.upvec, vSim.RotAxisBM, vSim.DeltaAngleBM))
                    End If
                    VecABM = nullvec
                    VecBstH = nullvec
                    VecBstS = nullvec
                    VecBstU = nullvec
                Else
                    ' After the boost hdgthrust is zeroed, so its term in VecIn contributes
                    ' nothing from then on.
                    vSim.StatusBM.flagbst = False
                    vSim.StatusBM.hdgthrust = nullvec
                    If vSim.FlagAeroBrake = True And k <= 6471000.789927244 Then
                        ' The drag direction is the normalized velocity, except in a batch that
                        ' began at step 0, which uses the stored heading for the whole batch.
                        If vSim.TimeCount > 0 Then
                            VecABM = VScaleD(VNormD(vSim.StatusBM.vecv), kDllFG * CalcDensity(k) * VSquareSizeD(vSim.StatusBM.vecv))
                        Else
                            VecABM = VScaleD(vSim.StatusBM.hdg, kDllFG * CalcDensity(k) * VSquareSizeD(vSim.StatusBM.vecv))
                        End If
                    Else
                        VecABM = nullvec
                    End If

                    '-----ベクトル推進処理-----
                    vecTMP = VNormD(VCrossD(vSim.StatusBM.hdg, vSim.StatusBM.upvec))
                    VecBstH = nullvec
                    VecBstS = nullvec
                    VecBstU = nullvec
                    If vSim.FlagKeyUp = True Then
                        VecBstU = VAddD(VecBstU, VScaleD(vSim.StatusBM.upvec, vSim.TurnGBM))
                    End If
                    If vSim.FlagKeyDown = True Then
                        VecBstU = VAddD(VecBstU, VScaleD(vSim.StatusBM.upvec, -vSim.TurnGBM))
                    End If
                    If vSim.FlagKeyLeft = True Then
                        VecBstS = VAddD(VecBstS, VScaleD(vecTMP, vSim.TurnGBM))
                    End If
                    If vSim.FlagKeyRight = True Then
                        VecBstS = VAddD(VecBstS, VScaleD(vecTMP, -vSim.TurnGBM))
                    End If
                    If vSim.FlagKeyAccel = True Then
                        VecBstH = VAddD(VecBstH, VScaleD(vSim.StatusBM.hdg, vSim.AccelGBM))
                    End If
                    If vSim.FlagKeyBrake = True Then
                        VecBstH = VAddD(VecBstH, VScaleD(vSim.StatusBM.hdg, -vSim.BrakeGBM))
                    End If
                End If

                '-----合成-----
                VecIn = VAddD(VecIn, VecGBM)
                VecIn = VAddD(VecIn, VecCentri)
                VecIn = VAddD(VecIn, VecCoriolis)
                VecIn = VAddD(VecIn, vSim.StatusBM.hdgthrust)
                VecIn = VAddD(VecIn, VecABM)
                VecIn = VAddD(VecIn, VecBstU)
                VecIn = VAddD(VecIn, VecBstS)
                VecIn = VAddD(VecIn, VecBstH)
                'ここから『CalcDirection)+(CalcPosition』

                '-----ベクトル処理-----
                vSim.StatusBM.vecv = VAddD(vSim.StatusBM.vecv, VecIn)
                ' The update is semi-implicit Euler: the velocity takes this step's change first,
                ' the heading follows the new velocity, and the position update below moves by the
                ' new velocity × dt.
                vSim.StatusBM.hdg = VNormD(vSim.StatusBM.vecv)

                '-----上方向ベクトルの更新-----
                vecL = VCrossD(vSim.StatusBM.hdg, vSim.StatusBM.pos)
                ' upvec is hdg turned 90° about hdg × pos, which gives a unit vector perpendicular
                ' to the heading in the plane of heading and position. When the heading is
                ' parallel to the position that cross product is zero, so GetVerticalVectorD
                ' supplies the vector instead.
                If vecL.x <> 0 Or vecL.y <> 0 Or vecL.z <> 0 Then
                    vSim.StatusBM.upvec = VNormD(VRotQD(vSim.StatusBM.hdg, vecL, Math.PI / 2))
                Else
                    vSim.StatusBM.upvec = GetVerticalVectorD(vSim.StatusBM.hdg)
                End If

                '-----地球中心座標系位置ベクトル更新-----
                vSim.StatusBM.pos = VAddD(vSim.StatusBM.pos, VScaleD(vSim.StatusBM.vecv, vSim.dt))
                '-----地球中心座標系位置ベクトル更新完了-----
                '#End Region '"DoWork_BM_CalcPos"
                '#Region "DoWork_BM_CalcPos"

                If timecount Mod RECORD_BUFFER_STEP = 0 Then
                    ' Every RECORD_BUFFER_STEP steps a CalcTgt run starts from the BM's current
                    ' position, speed and surface angles, with dt 0.1 and phase 1. If CalcTgt is
                    ' still busy, that request is dropped rather than queued.
                    If Not CalcTgt.IsBusy Then
                        argtmp.Largv = CalcArgAgainstSurface(vSim.StatusBM.pos, vSim.StatusBM.hdg).argv
                        argtmp.Largh = CalcArgAgainstSurface(vSim.StatusBM.pos, vSim.StatusBM.hdg).argh
                        argtmp.Cd = vSim.CdBM
                        argtmp.Diameter = vSim.DiaBM
                        argtmp.dt = 0.1
                        argtmp.FlagAeroBrake = vSim.FlagAeroBrake
                        argtmp.FlagCM = vSim.FlagCM
                        argtmp.FlagEarthRot = vSim.FlagEarthRot
                        argtmp.InitialVlc = VSizeD(vSim.StatusBM.vecv)
                        argtmp.Mass = vSim.MassBM
                        argtmp.Phase = 1
                        argtmp.PosIni = vSim.StatusBM.pos
                        CalcTgt.RunWorkerAsync(argtmp)
                    End If
                End If
            Else
                '-----重心固定-----
                vSim.StatusBM.pos = VRotQD(vSim.StatusBM.pos, vSim.RotAxisCM, vSim.RotAngleCM)
                ' With FlagCM on, no forces are used. Position and heading turn by RotAngleCM
                ' about RotAxisCM on each step, and the velocity is rebuilt from the heading and
                ' the stored speed v, so the BM circles that axis at a fixed speed.
                vSim.StatusBM.hdg = VNormD(VRotQD(vSim.StatusBM.hdg, vSim.RotAxisCM, vSim.RotAngleCM))
                vSim.StatusBM.vecv = VScaleD(vSim.StatusBM.hdg, vSim.StatusBM.v)
            End If

            ' IM motion runs only after launch; until then flagLockON2 is held at False.
            If vSim.StatusIM.flaglaunch = True Then
                '-----地球中心気簾┓簔鼎┫廚任后-----
                vtmp = VSquareSizeD(vSim.StatusIM.pos)
                ' vtmp is |pos|² and kIM is |pos| of the IM, both measured before this step's
                ' move.
                kIM = Math.Sqrt(vtmp)

                '-----仰角・速度誘導則-----
                If timecount Mod vSim.SampleItv = 0 Then
                    '-----相対位置ベクトル更新-----
                    For idx = vSim.VecTgt.Length - 2 To 0 Step -1
                        ' Every SampleItv steps VecTgt, a delay line of BM-minus-IM vectors,
                        ' shifts back one slot and the newest vector goes to index 0. AngularV is
                        ' then the angle between the two newest samples times kAngV.
                        vSim.VecTgt(idx + 1) = vSim.VecTgt(idx)
                    Next idx
                    vSim.VecTgt(0) = VSubD(vSim.StatusBM.pos, vSim.StatusIM.pos)
                    '-----ここでAngularVを計算-----
                    AngularV = Math.Acos(VGetCosD(vSim.VecTgt(0), vSim.VecTgt(1))) * kAngV
                End If

                '-----加速処理・積分-----
                If timecount - TimeLaunchIM <= vSim.BstTimeIM Then
                    '-----大気による減速は考慮せず-----
                    dtmp = vSim.BstGIM - 3.986004418E+10 * Math.Sin(CalcArgAgainstSurface(vSim.StatusIM.pos, vSim.StatusIM.hdg).argv) / vtmp
                    ' During the boost, speed grows each step by BstGIM minus a gravity term
                    ' scaled by the sine of the argv angle and divided by |pos|²; no drag is
                    ' applied.
                    vSim.StatusIM.v = vSim.StatusIM.v + dtmp
                    vSim.StatusIM.flagbst = True
                Else
                    If vSim.StatusIM.flagbst = True Then
                        ' flagbst is still True here only on the first step after the boost, so
                        ' Timebstend marks that step.
                        Timebstend = timecount
                    End If
                    vSim.StatusIM.flagbst = False
                End If

                ' From this step on, the IM's speed is derived from the energy in cFGroot rather
                ' than integrated directly.
                If timecount = Timebstend Then  ''モーターの推力終了の瞬間
                    '-----燃え尽きたら大気による減速開始-----
                    cFGroot = 0.5 * vSim.MassIM * vSim.StatusIM.v * vSim.StatusIM.v - vSim.MassIM * GM / kIM 'Mを掛けることによって運動エネルギーに変換
                ElseIf vSim.StatusIM.flagbst = False Then   '推力終了後
                    If vSim.FlagAeroBrake = True And kIM <= 6471000.789927244 Then
                        ' Within the same radius limit, drag lowers the energy each step by
                        ' |cDllFG|·density·v³; cDllFG is negative, so adding this term subtracts.
                        cFGroot = cFGroot + cDllFG * CalcDensity(kIM) * vSim.StatusIM.v * vSim.StatusIM.v * vSim.StatusIM.v
                        '--現在の運動エネルギーから1秒後(/SampleItv)の運動エネルギーに変換(自動加速用)--
                    End If
                End If

                '速度の更新()
                If vSim.StatusIM.flagbst = False Then
                    ' Speed is recovered from the energy at the current radius, so climbing lowers
                    ' it and falling raises it. If the energy cannot reach this radius, the square
                    ' root gives NaN and the speed becomes 0, which ends the run below with
                    ' SimStat 8.
                    vSim.StatusIM.v = Math.Sqrt(cFGroot * vSqToDivide + GM_DBL / kIM)
                    If Double.IsNaN(vSim.StatusIM.v) = True Then
                        vSim.StatusIM.v = 0
                    End If
                End If

                '-----シーカーON/OFF判定-----
                For i = 0 To 1
                    If DetectUpperHorizon(vSim.StatusIM.pos, vSim.VtxRDR(i)) And VSquareSizeD(VSubD(vSim.StatusIM.pos, vSim.VtxRDR(i))) <= vSim.RDRangeSq(i) Then
                        ' Each datalink flag is set when DetectUpperHorizon holds for the IM and
                        ' radar i and the IM is within that radar's range.
                        FlagDLK(i) = True
                    Else
                        FlagDLK(i) = False
                    End If
                Next i
                ' flagguide is frozen once the IM is in state 3 or 7. A ControlMode other than 0,
                ' 1 or 2 leaves it unchanged.
                If vSim.StatusIM.guidestat <> 3 And vSim.StatusIM.guidestat <> 7 Then
                    Select Case vSim.ControlMode
                        Case 0, 2   ''AMRAAMとAIM-120はレーダーシーカー搭載の為，どちらかのフラグが立っていればOK
                            If FlagDLK(0) = True Or FlagDLK(1) = True Then
                                vSim.StatusIM.flagguide = True
                            Else
                                vSim.StatusIM.flagguide = False
                            End If
                        Case 1
                            'XASM-3は自己のシーカーで捉えないとLockされない
                            If FlagDLK(0) = True Then
                                vSim.StatusIM.flagguide = True
                            Else
                                vSim.StatusIM.flagguide = False
                            End If
                    End Select
                End If

                '-----誘導手段判定-----
                If timecount - TimeLaunchIM <= vSim.NGTimeIM Then
                    ' The branches are tested in order, so an earlier one wins. State 0 holds for
                    ' the first NGTimeIM steps after launch and 7 is kept once reached. State 3 is
                    ' kept while CalcSeekerONOFF still sees the BM and otherwise drops to 7. After
                    ' that come 6 when no radar sees the BM, 4 without flagguide, and 5 when the
                    ' seeker flag is off.
                    vSim.StatusIM.guidestat = 0
                ElseIf vSim.StatusIM.guidestat = 7 Then
                    vSim.StatusIM.guidestat = 7
                ElseIf vSim.StatusIM.guidestat = 3 Then
                    If CalcSeekerONOFF(vSim.StatusIM.pos, vSim.StatusIM.hdg, vSim.SKSight, vSim.SKRange, vSim.StatusBM.pos) Then
                        vSim.StatusIM.guidestat = 3
                    Else
                        vSim.StatusIM.guidestat = 7
                    End If
                ElseIf FlagFound(0) = False And FlagFound(1) = False Then
                    vSim.StatusIM.guidestat = 6
                ElseIf vSim.StatusIM.flagguide = False Then
                    vSim.StatusIM.guidestat = 4
                ElseIf m_FlagSKON = False Then
                    vSim.StatusIM.guidestat = 5
                ElseIf CalcSeekerONOFF(vSim.StatusIM.pos, vSim.StatusIM.hdg, vSim.SKSight, vSim.SKRange, vSim.StatusBM.pos) = False Then
                    '----自分自身の誘導による目標捕捉まではここに入ってこないことに注意----
                    If vSim.StatusIM.flagbst Then
                        ' Without the IM's own sighting, a boosting IM gets state 1. A coasting IM
                        ' gets 2 if ControlMode is CONTROLMODE_EOR or radar 0 sees the BM, and 1
                        ' otherwise.
                        vSim.StatusIM.guidestat = 1
                    ElseIf vSim.ControlMode = CONTROLMODE_EOR Then
                        vSim.StatusIM.guidestat = 2
                    ElseIf FlagFound(0) Then
                        vSim.StatusIM.guidestat = 2
                    Else
                        vSim.StatusIM.guidestat = 1
                    End If
                ElseIf kIM >= vSim.SKAlt Then  ''目標捕捉
                    ' With the BM in the IM's seeker and kIM at or above SKAlt, TypeIM 2 moves
                    ' 0→1, 1→3 once flagLockON2 is set, and 2→3, while any other state stays as it
                    ' is. Other types go to 3 once the boost is over, with TypeIM 0 also setting
                    ' flagkw, and to 1 while boosting.
                    If vSim.TypeIM = 2 Then
                        Select Case vSim.StatusIM.guidestat
                            Case 0
                                vSim.StatusIM.guidestat = 1
                            Case 1
                                If flagLockON2 Then
                                    vSim.StatusIM.guidestat = 3
                                Else
                                    vSim.StatusIM.guidestat = 1
                                End If
                            Case 2
                                vSim.StatusIM.guidestat = 3
                        End Select
                    Else
                        If vSim.StatusIM.flagbst = False Then
                            vSim.StatusIM.guidestat = 3
                            If vSim.TypeIM = 0 Then
                                vSim.StatusIM.flagkw = True
                            End If
                        Else
                            vSim.StatusIM.guidestat = 1
                        End If
                    End If
                Else
                    ' Below SKAlt the sighting is ignored and the same choice as for no sighting
                    ' applies.
                    If vSim.StatusIM.flagbst = True Then
                        vSim.StatusIM.guidestat = 1
                    ElseIf vSim.ControlMode = CONTROLMODE_EOR Then
                        vSim.StatusIM.guidestat = 2
                    ElseIf FlagFound(0) = True Then
                        vSim.StatusIM.guidestat = 2
                    Else
                        vSim.StatusIM.guidestat = 1
                    End If
                End If

                '-----旋回性能-----
                If vSim.StatusIM.flagbst Then
                    If vSim.StatusIM.v > 0 Then
                        ' MaxTurnIM is a turn capacity divided by speed, so a faster IM turns less
                        ' per step; for example, TurnG2IM 50 at speed 1000 allows 0.05 rad.
                        ' TurnG1IM is used during the boost, TurnG3IM for TypeIM 0 in state 3, and
                        ' TurnG2IM otherwise.
                        MaxTurnIM = vSim.TurnG1IM / vSim.StatusIM.v
                    Else
                        MaxTurnIM = 0
                    End If
                ElseIf vSim.TypeIM = 0 And vSim.StatusIM.guidestat = 3 Then
                    MaxTurnIM = vSim.TurnG3IM / vSim.StatusIM.v
                Else
                    MaxTurnIM = vSim.TurnG2IM / vSim.StatusIM.v
                End If

                '-----目標との適正な照準判定-----
                vecBfrom(0) = vSim.VecTgt(vSim.VecTgt.Length - 1)
                vecBfrom(1) = vSim.VecTgt(vSim.VecTgt.Length - 2)
                If vSim.StatusIM.guidestat = 2 Then
                    vecBfrom(0) = VAddD(vecBfrom(0), vX)
                    vecBfrom(1) = VAddD(vecBfrom(1), vX)
                End If
                Select Case vSim.StatusIM.guidestat
                    Case 1
                        ' State 1 aims straight at the engagement point, turning about hdg ×
                        ' (point − pos) by the full angle or by at most MaxTurnIM. Once that angle
                        ' is within ANGLE_NEAR_ZERO, flagLockON2 latches, which TypeIM 2 needs to
                        ' reach state 3. With no engagement point the heading is left unchanged.
                        If TgEngPnt.x <> 0 Or TgEngPnt.y <> 0 Or TgEngPnt.z <> 0 Then
                            vecL = VSubD(TgEngPnt, vSim.StatusIM.pos)
                            vSim.RotAxisIM = VCrossD(vSim.StatusIM.hdg, vecL)
                            vSim.DeltaAngleIM = Math.Acos(VGetCosD(vSim.StatusIM.hdg, vecL))
                            If MaxTurnIM >= vSim.DeltaAngleIM Then
                                vSim.StatusIM.hdg = VNormD(VRotQD(vSim.StatusIM.hdg, vSim.RotAxisIM, vSim.DeltaAngleIM))
                            Else
                                vSim.StatusIM.hdg = VNormD(VRotQD(vSim.StatusIM.hdg, vSim.RotAxisIM, MaxTurnIM))
                            End If
                            If flagLockON2 = False AndAlso vSim.DeltaAngleIM <= ANGLE_NEAR_ZERO Then
                                flagLockON2 = True
                            End If
                        End If
                    Case 2, 3
                        ' States 2 and 3 use proportional navigation. On steps where timecount −
                        ' Delay is a multiple of SampleItv, the turn is the angle between the two
                        ' delayed samples times kFGint, about their cross product. For example, a
                        ' 0.01 rad change with Cnav 3 and SampleItv 10 gives 0.003 rad per step.
                        If (timecount - vSim.Delay) Mod vSim.SampleItv = 0 Then
                            vSim.DeltaAngleIM = Math.Acos(VGetCosD(vecBfrom(0), vecBfrom(1))) * kFGint
                            vSim.RotAxisIM = VCrossD(vecBfrom(0), vecBfrom(1))
                            If MaxTurnIM >= vSim.DeltaAngleIM Then
                                vSim.StatusIM.hdg = VNormD(VRotQD(vSim.StatusIM.hdg, vSim.RotAxisIM, vSim.DeltaAngleIM))
                            Else
                                vSim.StatusIM.hdg = VNormD(VRotQD(vSim.StatusIM.hdg, vSim.RotAxisIM, MaxTurnIM))
                            End If
                        Else
                            ' Between samples the last axis and angle are applied again, still
                            ' capped by MaxTurnIM, so the full Cnav multiple builds up over the
                            ' interval.
                            If MaxTurnIM >= vSim.DeltaAngleIM Then
                                vSim.StatusIM.hdg = VNormD(VRotQD(vSim.StatusIM.hdg, vSim.RotAxisIM, vSim.DeltaAngleIM))
                            Else
                                vSim.StatusIM.hdg = VNormD(VRotQD(vSim.StatusIM.hdg, vSim.RotAxisIM, MaxTurnIM))
                            End If
                        End If
                    Case 7
                        ' State 7 coasts ballistically: gravity (pos scaled by −c/|pos|³) is added
                        ' to the velocity hdg·v, and the heading and speed are taken back from the
                        ' sum. States 0, 4, 5 and 6 leave the heading unchanged.
                        vecTMP = VScaleD(vSim.StatusIM.pos, -3.986004418E+10 / (kIM * vtmp))
                        vecA = VAddD(VScaleD(vSim.StatusIM.hdg, vSim.StatusIM.v), vecTMP)
                        vSim.StatusIM.hdg = VNormD(vecA)
                        vSim.StatusIM.v = VSizeD(vecA)
                End Select
                '-----地球中心座標系位置ベクトル更新-----
                vSim.StatusIM.pos = VAddD(vSim.StatusIM.pos, VScaleD(vSim.StatusIM.hdg, vSim.StatusIM.v * vSim.dt))
            Else
                ' Clearing the lock flag before launch means a later launch always starts
                ' unlocked.
                flagLockON2 = False
            End If
            '-----0.01秒毎------


            '-----シミュレーション状況取得-----
            If vSim.StatusIM.flaglaunch = False Then
                ' Before launch SimStat shows readiness: 0 for no radar contact, 1 for the seeker
                ' not yet on, 3 for the seeker on but no engagement point, and 2 for ready to
                ' fire. In flight it is 4 until an end condition sets it.
                If FlagFound(0) = False And FlagFound(1) = False Then
                    SimStat = 0
                ElseIf m_FlagSKON = False Then
                    SimStat = 1
                ElseIf FlagIMLaunchable = False Then
                    SimStat = 3
                Else
                    SimStat = 2
                End If
            ElseIf vSim.StatusIM.flaglaunch = True And vSim.FlagSimEnd = False Then
                SimStat = 4
            End If

            PosVec = VSubD(vSim.StatusBM.pos, vSim.StatusIM.pos)
            dtmp = VSquareSizeD(PosVec)
            ' DistNearest keeps the smallest squared BM–IM distance seen so far.
            If dtmp <= DistNearest Then
                DistNearest = dtmp
            End If
            ' The end checks run in this order and each one overwrites SimStat, so when several
            ' hold in one step the last one is reported. They are 5 for a hit within HitThreshSq,
            ' 6 for the BM at or below RADIUS, 7 for the IM at or below RADIUS, 8 for an IM
            ' coasting at speed 100 or less, and 9 (not TypeIM 2) for an IM in state 3 or 7 at or
            ' below SKAlt.
            If dtmp <= vSim.HitThreshSq Then
                vSim.FlagSimEnd = True
                SimStat = 5
            End If
            ' k still holds the BM radius from before this step's move.
            If k <= RADIUS Then
                vSim.FlagSimEnd = True
                SimStat = 6
            End If
            If vSim.StatusIM.flaglaunch = True And kIM <= RADIUS Then
                vSim.FlagSimEnd = True
                SimStat = 7
            End If
            If vSim.StatusIM.flaglaunch = True And vSim.StatusIM.flagbst = False And vSim.StatusIM.v <= 100 Then
                vSim.FlagSimEnd = True
                SimStat = 8
            End If
            If vSim.TypeIM <> 2 Then
                If vSim.StatusIM.flaglaunch = True And (vSim.StatusIM.guidestat = 3 Or vSim.StatusIM.guidestat = 7) And kIM <= vSim.SKAlt Then
                    vSim.FlagSimEnd = True
                    SimStat = 9
                End If
            End If
            ' TimeBmax points one past the step just run, and the result reports it as TimeCount.
            TimeBmax = timecount + 1
            If vSim.FlagSimEnd = True Then
                ' The final record needs slot j. When all SkipRate slots are used, the array grows
                ' by one so that index j exists; for example, SkipRate 5 and j 5 give slots 0 to
                ' 5.
                If j > vSim.SkipRate - 1 Then
                    ReDim Preserve RecordResult.SimRecord(CInt(j))
                End If
                ' The final record repeats the snapshot fields with the post-step state, including
                ' AngularV and NearestDistSq even if the IM was never launched.
                RecordResult.SimRecord(j).TimeCount = TimeBmax ''記録上最大のtimecount
                RecordResult.SimRecord(j).SimStat = SimStat  ''記録上のシュミレーン状況
                RecordResult.SimRecord(j).StatIM = vSim.StatusIM
                RecordResult.SimRecord(j).StatBM = vSim.StatusBM
                If vSim.FlagKeyUp = True And vSim.FlagKeyDown = False Then
                    RecordResult.SimRecord(j).StatBM.idxthrustud = BM_THRUST_UP
                ElseIf vSim.FlagKeyUp = False And vSim.FlagKeyDown = True Then
                    RecordResult.SimRecord(j).StatBM.idxthrustud = BM_THRUST_DOWN
                Else
                    RecordResult.SimRecord(j).StatBM.idxthrustud = BM_THRUST_NONE
                End If
                If vSim.FlagKeyLeft = True And vSim.FlagKeyRight = False Then
                    RecordResult.SimRecord(j).StatBM.idxthrustlr = BM_THRUST_LEFT
                ElseIf vSim.FlagKeyLeft = False And vSim.FlagKeyRight = True Then
                    RecordResult.SimRecord(j).StatBM.idxthrustlr = BM_THRUST_RIGHT
                Else
                    RecordResult.SimRecord(j).StatBM.idxthrustlr = BM_THRUST_NONE
                End If
                If vSim.FlagKeyAccel = True And vSim.FlagKeyBrake = False Then
                    RecordResult.SimRecord(j).StatBM.idxthrustfb = BM_THRUST_FORWARD
                ElseIf vSim.FlagKeyAccel = False And vSim.FlagKeyBrake = True Then
                    RecordResult.SimRecord(j).StatBM.idxthrustfb = BM_THRUST_BACKWARD
                Else
                    RecordResult.SimRecord(j).StatBM.idxthrustfb = BM_THRUST_NONE
                End If
                RecordResult.SimRecord(j).AngularV = AngularV
                RecordResult.SimRecord(j).NearestDistSq = DistNearest
                RecordResult.SimRecord(j).VecABM = VecABM
                RecordResult.SimRecord(j).VecBstH = VecBstH
                RecordResult.SimRecord(j).VecBstS = VecBstS
                RecordResult.SimRecord(j).VecBstU = VecBstU
                RecordResult.SimRecord(j).VecCentri = VecCentri
                RecordResult.SimRecord(j).VecCoriolis = VecCoriolis
                RecordResult.SimRecord(j).VecGBM = VecGBM
                RecordResult.SimRecord(j).FlagEPFinish = m_FlagSKON
                If m_FlagSKON = False Then
                    RecordResult.SimRecord(j).VtxEngPnt = nullvec
                Else
                    RecordResult.SimRecord(j).VtxEngPnt = TgEngPnt
                End If
                RecordResult.SimRecord(j).FlagFoundRS = FlagFound(0)
                RecordResult.SimRecord(j).FlagFoundRE = FlagFound(1)
                RecordResult.SimRecord(j).FlagDlkRS = FlagDLK(0)
                RecordResult.SimRecord(j).FlagDlkRE = FlagDLK(1)
                j = j + 1
                ' j ends one past the final record, and the loop stops.
                Exit For
            End If
        Next timecount

        '#End Region '"DoWork_MainLoop"

        '#Region "DoWork_OutputResults"

        RecordResult.DistNearest = DistNearest
        ReDim RecordResult.VecTgt(1)
        ReDim RecordResult.VtxBMTraject(1000)
        ReDim RecordResult.VtxIMTraject(1000)
        ' The result carries the updated BM and IM states, timers, flags and force vectors of the
        ' last step, alongside the snapshot array.
        RecordResult.TimeCount = TimeBmax
        RecordResult.TimeIMLaunch = TimeLaunchIM
        RecordResult.StatBM = vSim.StatusBM
        RecordResult.StatIM = vSim.StatusIM
        RecordResult.RotAxisIM = vSim.RotAxisIM
        RecordResult.VecTgt = vSim.VecTgt
        RecordResult.DeltaAngleIM = vSim.DeltaAngleIM
        RecordResult.VtxBMTraject = vSim.VtxBMTraject
        RecordResult.VtxIMTraject = vSim.VtxIMTraject
        RecordResult.FlagSimEnd = vSim.FlagSimEnd
        RecordResult.FlagIMLaunchable = FlagIMLaunchable
        RecordResult.FlagEPFinish = m_FlagSKON
        RecordResult.VtxEngPnt = TgEngPnt
        RecordResult.FlagDLK = FlagDLK
        RecordResult.FlagFound = FlagFound
        RecordResult.VecAeroBrake = VecABM
        RecordResult.VecBst = vSim.StatusBM.hdgthrust
        RecordResult.VecBstH = VecBstH
        RecordResult.VecBstS = VecBstS
        RecordResult.VecBstU = VecBstU
        RecordResult.VecCentri = VecCentri
        RecordResult.VecCoriolis = VecCoriolis
        RecordResult.VecGravity = VecGBM
        RecordResult.AngularV = AngularV
        RecordResult.MaxTurnIM = MaxTurnIM
        RecordResult.SimStat = SimStat
        RecordResult.SkipRate = vSim.SkipRate
        ' SimRecordEndPos is the last filled slot, j − 1; it is −1 when the batch stopped before
        ' taking any snapshot.
        RecordResult.SimRecordEndPos = j - 1
        e.Result = RecordResult
    End Sub

    '#End Region '"DoWork_OutputResults"

End Class

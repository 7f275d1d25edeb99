' Predicts a missile's course from a launch setup by stepping its motion through time, storing
' each step's position and the matching surface point, then trimming the arrays at the last step
' and interpolating where the path meets the ground. CalcBMCourse takes an MData by value and
' returns a BMResult with the path, the point farthest from the centre, the step count, whether
' the ground was reached and a downrange figure. Ballistic setups add up gravity, optional
' rotation terms, a booster thrust that pitches over, and optional drag. When FlagCM is set, the
' point is instead turned about the Earth's centre at a fixed rate. Two helpers convert vectors
' between double and single precision.
Imports DxLibDLL

Partial Public Class MD

    ''' <summary>
    ''' Result of CalcBMCourse. PosTjct and PosSurface hold one entry per step, from 0 to
    ''' FlightTime. PosTop is the stored point farthest from the Earth's centre. FlagHit tells
    ''' whether the path reached RADIUS. CalcBMCourse never sets dt.
    ''' </summary>
    Public Structure BMResult
        Public PosTjct() As DX.VECTOR_D     '放物線軌道頂点座標
        Public PosSurface() As DX.VECTOR_D  '地表面軌道(高度は地球平均半径と仮定)頂点座標
        Public PosTop As DX.VECTOR_D
        ''' <summary>
        ''' Counted in steps of the TimeStep passed to CalcBMCourse, so seconds are FlightTime *
        ''' TimeStep.
        ''' </summary>
        Public FlightTime As Long           '発射から着弾までの時間
        Public Downrange As Double
        Public dt As Double
        Public FlagCM As Boolean
        Public FlagHit As Boolean
    End Structure

    ''' <summary>
    ''' Each pass first moves the position by the velocity left by the previous pass. It then builds
    ''' the acceleration at that new position and updates the velocity, so the velocity leads the
    ''' position by one step. The loop stops when the distance to the centre falls to RADIUS or
    ''' after MAX_FLIGHT_TIME + 1 passes. TimeStep is in seconds and also converts BstTime into a
    ''' step count.
    ''' </summary>
    Public Shared Function CalcBMCourse(ByVal BMParam As MData, ByVal TimeStep As Double) As BMResult
        Dim DistCenter As Double                          '計算上の地球からの飛翔体の距離
        Dim dAng As Double
        Dim PitchAxis As DX.VECTOR_D                     '外積用一時格納変数
        Dim VecLaunch As DX.VECTOR_D
        Dim VecCB, VecAB As DX.VECTOR_D
        Dim VecGravity, VecCentri, VecCoriolis, VecAero, VecAccel As DX.VECTOR_D
        Dim GravityFactor, DragFactor As Double
        Dim DistTop As Double
        Dim TimeTop As Long
        Dim BoostSteps As Long
        Dim CalcTimes As Long
        Dim VTgt As DX.VECTOR_D

        ' Sized for the largest possible step count; once the loop ends, ReDim Preserve cuts both
        ' arrays down to the steps actually used.
        ReDim CalcBMCourse.PosTjct(MAX_FLIGHT_TIME + 1)
        ReDim CalcBMCourse.PosSurface(MAX_FLIGHT_TIME + 1)

        CalcTimes = 0
        ' CLng rounds to the nearest whole step. Example: BstTime 60 s with TimeStep 0.1 gives 600
        ' boost steps.
        BoostSteps = CLng(BMParam.BstTime / TimeStep)

        '初期位置
        CalcBMCourse.PosTjct(0) = BMParam.PosIni
        CalcBMCourse.PosSurface(0) = GetSurfacePos(CalcBMCourse.PosTjct(0))

        '巡航ミサイルか否か
        If Not (BMParam.FlagCM) Then

            ' Seeding the record with the launch point keeps PosTop valid even for a path that
            ' only descends.
            DistTop = VSizeD(BMParam.PosIni)
            TimeTop = 0
            CalcBMCourse.PosTop = BMParam.PosIni
            ' The angle between straight up and the final launch direction, spread evenly over the
            ' boost steps. Example: an elevation of 45 degrees is a 45-degree turn, so 600 boost
            ' steps turn the thrust 0.075 degrees each.
            dAng = Math.Acos(VGetCosD(CalcLaunchVec(BMParam.PosIni, 0, PI_HALF), CalcLaunchVec(BMParam.PosIni, BMParam.Largh, BMParam.Largv))) / BoostSteps
            ' Perpendicular to both the local vertical and the horizontal heading, so turning the
            ' thrust about it keeps the thrust in the vertical plane of the heading.
            PitchAxis = VCrossD(BMParam.PosIni, CalcLaunchVec(BMParam.PosIni, BMParam.Largh, 0))
            ' DragFactor = -(PI/8) d^2 Cd / m, i.e. -Cd*A/(2m) with A = PI d^2/4, and drag acceleration
            ' is DragFactor * density * v^2. For d = 1 m, Cd = 0.5 and m = 1000 kg at sea level and
            ' 1000 m/s, this is about -240 m/s^2.
            DragFactor = (-0.125 * PI * BMParam.Diameter * BMParam.Diameter * BMParam.Cd / BMParam.Mass)
            ' Starting after the boost phase means no thrust, and the missile leaves at InitialVlc
            ' along the launch direction. BstG is cleared only in this local copy.
            If BMParam.Phase <> PHASE_BOOST Then
                BMParam.BstG = 0
                BoostSteps = 0

                ' VecLaunch is set only in this branch; the first drag step below relies on it.
                VecLaunch = CalcLaunchVec(BMParam.PosIni, BMParam.Largh, BMParam.Largv)
                VecCB = VScaleD(VecLaunch, BMParam.InitialVlc)
            Else
                ' The boost phase starts at rest, with a thrust acceleration of size BstG pointing
                ' straight up from PosIni.
                VecCB = VGetD(0, 0, 0)
                BoostSteps = CLng(BMParam.BstTime / TimeStep)    '時間[s] * 1/(ステップ数単位[s])= (時間数の単位変換)    
                VecAB = VScaleD(CalcLaunchVec(BMParam.PosIni, BMParam.Largh, PI_HALF), BMParam.BstG)
            End If
            Do
                If CalcTimes > 0 Then
                    ' Step 0 keeps PosIni; every later step adds the current velocity times
                    ' TimeStep.
                    CalcBMCourse.PosTjct(CalcTimes) = VAddD(CalcBMCourse.PosTjct((CalcTimes - 1)), VScaleD(VecCB, TimeStep))
                    CalcBMCourse.PosSurface(CalcTimes) = GetSurfacePos(CalcBMCourse.PosTjct(CalcTimes))
                End If

                DistCenter = VSizeD(CalcBMCourse.PosTjct(CalcTimes))

                '頂点到達時の位置・時刻を更新
                If DistTop < DistCenter Then
                    DistTop = DistCenter                      '位置[m]
                    TimeTop = CalcTimes                 '時刻
                    CalcBMCourse.PosTop = CalcBMCourse.PosTjct(CalcTimes) '頂点位置
                End If

                VecAccel = VGetD(0, 0, 0)
                ' -GM / r^3 times the position vector is the inverse-square pull toward the
                ' centre. Example: at r = RADIUS its size is about 9.82 m/s^2.
                GravityFactor = -GM / (DistCenter * DistCenter * DistCenter)

                VecGravity = VScaleD(CalcBMCourse.PosTjct(CalcTimes), GravityFactor) '重力加速度項

                If BMParam.FlagEarthRot Then
                    ' Only x and z are used, so this is the distance from the y axis; y is the
                    ' rotation axis, as in the Coriolis term below. Example: at the equator this
                    ' gives about 0.034 m/s^2.
                    VecCentri = VScaleD(VGetD(CalcBMCourse.PosTjct(CalcTimes).x, 0, CalcBMCourse.PosTjct(CalcTimes).z), EARTH_ROTATION_SQ) '遠心加速度項
                    ' Uses the velocity from before this step's update.
                    VecCoriolis = VScaleD(VCrossD(VGetD(0, 1, 0), VecCB), 2 * EARTH_ROTATION) 'コリオリ加速度項
                Else
                    VecCentri = VGetD(0, 0, 0)
                    VecCoriolis = VGetD(0, 0, 0)
                End If

                ' Thrust is applied on steps 0 through BoostSteps inclusive, which is BoostSteps +
                ' 1 steps. Drag is left out while the booster burns.
                If BMParam.Phase = PHASE_BOOST AndAlso CalcTimes <= BoostSteps Then
                    If CalcTimes > 0 Then
                        ' Pitching starts at step 1. Step 0 therefore thrusts exactly upward, and
                        ' after BoostSteps turns of dAng the thrust lies along the launch
                        ' direction.
                        VecAB = VRotQD(VecAB, PitchAxis, dAng)
                    End If
                    VecAero = VGetD(0, 0, 0)

                Else
                    VecAB = VGetD(0, 0, 0)
                    ' Drag applies only when FlagAeroBrake is set and the missile is within
                    ' ATOMOSPHERE, 100 km above RADIUS.
                    If BMParam.FlagAeroBrake AndAlso DistCenter <= ATOMOSPHERE Then
                        If CalcTimes > 0 Then
                            ' DragFactor is negative, so this points against the current velocity.
                            ' Its size is proportional to air density times speed squared.
                            VecAero = VScaleD(VNormD(VecCB), (DragFactor * CalcDensity(DistCenter) * VSquareSizeD(VecCB)))
                        Else
                            ' Reached only at step 0 outside the boost phase, where the velocity
                            ' is InitialVlc along VecLaunch, so both give the same direction.
                            VecAero = VScaleD(VecLaunch, (DragFactor * CalcDensity(DistCenter) * VSquareSizeD(VecCB)))
                        End If
                    Else
                        VecAero = VGetD(0, 0, 0)
                    End If
                End If

                VecAccel = VAddD(VecAccel, VecGravity)
                VecAccel = VAddD(VecAccel, VecCentri)
                VecAccel = VAddD(VecAccel, VecCoriolis)
                VecAccel = VAddD(VecAccel, VecAB)
                VecAccel = VAddD(VecAccel, VecAero)

                ' The new velocity is used to move the position at the start of the next pass.
                VecCB = VAddD(VecCB, VScaleD(VecAccel, TimeStep))

                ' On exit CalcTimes is one past the last stored index.
                CalcTimes = CalcTimes + 1
            Loop Until DistCenter <= RADIUS OrElse CalcTimes = MAX_FLIGHT_TIME + 1
        Else
            ' The cruise path turns PosIni about VecAB, which is perpendicular to both the
            ' vertical and the horizontal heading. The point therefore runs along a great circle
            ' at a constant distance from the centre.
            PitchAxis = CalcLaunchVec(BMParam.PosIni, BMParam.Largh, 0)
            VecAB = VCrossD(BMParam.PosIni, PitchAxis)
            ' DragFactor is reused here as the rotation angle per step: the arc length per step
            ' divided by the distance from the centre. Example: 250 m/s with TimeStep 1 s at
            ' RADIUS gives about 3.9e-5 rad.
            DragFactor = (BMParam.InitialVlc * TimeStep / VSizeD(BMParam.PosIni))
            ' This loop has no ground test and always runs MAX_FLIGHT_TIME + 1 passes.
            Do
                If CalcTimes > 0 Then
                    CalcBMCourse.PosTjct(CalcTimes) = VRotQD(CalcBMCourse.PosTjct((CalcTimes - 1)), VecAB, DragFactor)
                    CalcBMCourse.PosSurface(CalcTimes) = GetSurfacePos(CalcBMCourse.PosTjct(CalcTimes))
                End If

                CalcTimes = CalcTimes + 1

            Loop Until CalcTimes = MAX_FLIGHT_TIME + 1
        End If

        CalcBMCourse.FlagCM = BMParam.FlagCM
        ' CalcTimes stopped one past the last stored index.
        CalcBMCourse.FlightTime = CalcTimes - 1     '着弾時間

        'Set Terminal Point
        ReDim Preserve CalcBMCourse.PosTjct(CalcBMCourse.FlightTime)
        ' Both arrays now hold indices 0 through FlightTime.
        ReDim Preserve CalcBMCourse.PosSurface(CalcBMCourse.FlightTime)

        If Not BMParam.FlagCM Then
            If (CalcBMCourse.FlightTime > 0) Then
                ' AltAbove is the altitude of the last point above ground and AltBelow that of the
                ' first point at or below it.
                Dim AltAbove As Double = VSizeD(CalcBMCourse.PosTjct((CalcBMCourse.FlightTime - 1))) - RADIUS
                Dim AltBelow As Double = VSizeD(CalcBMCourse.PosTjct(CalcBMCourse.FlightTime)) - RADIUS
                ' Only a path that ended at or below RADIUS gets an impact point. A path stopped
                ' by the step cap while still above ground leaves FlagHit False.
                If AltBelow <= 0 Then     'Calc Terminal Position
                    AltBelow = -AltBelow
                    ' Linear interpolation of the point where the last segment crosses RADIUS:
                    ' each end is weighted by the other end's height difference. Example: AltAbove
                    ' 300 m and AltBelow 100 m put VTgt three quarters of the way from the upper
                    ' point to the lower one.
                    VTgt.x = ((CalcBMCourse.PosTjct((CalcBMCourse.FlightTime - 1)).x * AltBelow) + (CalcBMCourse.PosTjct(CalcBMCourse.FlightTime).x * AltAbove)) / (AltAbove + AltBelow)
                    VTgt.y = ((CalcBMCourse.PosTjct((CalcBMCourse.FlightTime - 1)).y * AltBelow) + (CalcBMCourse.PosTjct(CalcBMCourse.FlightTime).y * AltAbove)) / (AltAbove + AltBelow)
                    VTgt.z = ((CalcBMCourse.PosTjct((CalcBMCourse.FlightTime - 1)).z * AltBelow) + (CalcBMCourse.PosTjct(CalcBMCourse.FlightTime).z * AltAbove)) / (AltAbove + AltBelow)
                    CalcBMCourse.PosTjct(CalcBMCourse.FlightTime) = VTgt
                    ' The surface point is refreshed to match the interpolated end.
                    CalcBMCourse.PosSurface(CalcBMCourse.FlightTime) = GetSurfacePos(CalcBMCourse.PosTjct(CalcBMCourse.FlightTime))
                    CalcBMCourse.FlagHit = True
                Else
                    CalcBMCourse.FlagHit = False
                End If

            Else
                ' FlightTime 0 means PosIni was already at or below RADIUS: it is the impact point.
                VTgt = BMParam.PosIni
                CalcBMCourse.FlagHit = True
            End If
        Else
            CalcBMCourse.FlagHit = False
        End If

        ' The arc length on the RADIUS sphere between the launch point and VTgt. VTgt is assigned
        ' only in the ground-reached branches.
        CalcBMCourse.Downrange = GetDownrangeBetween2Pnt(BMParam.PosIni, VTgt)
        Return CalcBMCourse
    End Function


    ''' <summary>
    ''' Narrows to single precision for DX calls that take single-precision vectors, such as the
    ''' collision and view-clip checks. At Earth-radius coordinates, neighbouring single values are
    ''' 0.5 m apart.
    ''' </summary>
    Public Shared Function CnvVecDtoF(ByVal VCT1 As DX.VECTOR_D) As DX.VECTOR
        Dim VCT_F As DX.VECTOR

        VCT_F.x = CSng(VCT1.x)
        VCT_F.y = CSng(VCT1.y)
        VCT_F.z = CSng(VCT1.z)
        Return VCT_F
    End Function

    ''' <summary>
    ''' Widens a single-precision vector back to double; every single value is exactly representable
    ''' as a double.
    ''' </summary>
    Public Shared Function CnvVecFtoD(ByVal VCT1 As DX.VECTOR) As DX.VECTOR_D
        Dim VCT_F As DX.VECTOR_D

        VCT_F.x = CDbl(VCT1.x)
        VCT_F.y = CDbl(VCT1.y)
        VCT_F.z = CDbl(VCT1.z)
        Return VCT_F
    End Function

End Class

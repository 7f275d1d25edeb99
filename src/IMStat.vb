' Holds the per-step state of the two missiles, plus a closed-form solver for where an interceptor
' flying at constant speed can meet a target moving in a straight line. CalcEngPnt2 turns the
' meeting condition into a quadratic in time, keeps a positive root, and returns the target's
' position at that time. It returns the zero vector when no such time exists or the point is at or
' inside the RADIUS sphere, so callers treat zero as no point.
Imports DxLibDLL

Partial Public Class MD

    '誘導段階
    Public Structure IMStat
        Public pos As DX.VECTOR_D       '位置[m]
        Public hdg As DX.VECTOR_D       '方向(スラスター)
        ''' <summary>
        ''' Speed only; the velocity vector is hdg * v, as DrawSimReplay forms it.
        ''' </summary>
        Public v As Double              '速度[m/s]
        Public upvec As DX.VECTOR_D     '上方向ベクトル
        Public flaglaunch As Boolean    '発射フラグ
        Public flagbst As Boolean       'ブースターに点火したか否か
        Public flagkw As Boolean
        ''' <summary>
        ''' One of the GUIDE_ constants, which also index GuideStat for display.
        ''' </summary>
        Public guidestat As Long         'ミドルコース,ターミナルコース
        Public flagguide As Boolean   'データリンクが確立しているか否か
    End Structure

    Public Structure BMStat
        Public pos As DX.VECTOR_D       '位置[m]
        Public hdg As DX.VECTOR_D       '方向(スラスター)
        Public hdgthrust As DX.VECTOR_D       '方向(スラスター)
        Public v As Double              '速度[m/s]
        ''' <summary>
        ''' Unlike IMStat, BMStat keeps the full velocity vector next to the speed.
        ''' </summary>
        Public vecv As DX.VECTOR_D      '速度[m/s]
        Public upvec As DX.VECTOR_D     '上方向ベクトル
        Public flagbst As Boolean       'ブースターに点火したか否か
        Public idxthrustfb As Long
        Public idxthrustlr As Long
        Public idxthrustud As Long

    End Structure


    ''' <summary>
    ''' Calculate enguagement-point coordinate
    ''' </summary>
    '''<returns>VtxEngPnt</returns>
    ''' <param name="PosBM">Position of BM[m]</param>
    ''' <param name="VlcBM">Velocity of BM[m/s]</param>
    ''' <param name="PosIM">Position of IM[m]</param>
    ''' <param name="VlcIM">Velocity of IM[m/s]</param>
    ''' <remarks>
    ''' Line : [VtxEngPnt] = [PosBM] + t * [VlcBM]
    ''' Circle : (([PosIM] + t* [VlcIM]) - [PosIni])^2 - [RADIUS]^2
    ''' t * t * ([VlcIM]^2 - [VlcBM]^2) + 2 * t * DOT([VlcBM],[PosIM] - [PosBM]) + (PosIM - PosBM)^2
    ''' </remarks>
    Public Shared Function CalcEngPnt2(ByVal PosBM As DX.VECTOR_D, ByVal VlcBM As DX.VECTOR_D, ByVal PosIM As DX.VECTOR_D, ByVal VlcIM As Double) As DX.VECTOR_D
        ' With D = PosIM - PosBM, meeting at time t needs |D - t VlcBM|^2 = (VlcIM t)^2. That is
        ' t1 t^2 + 2 tv t + t3 = 0, with t1 = |VlcBM|^2 - VlcIM^2, tv = -VlcBM·D and t3 = |D|^2.
        Dim t1, t2, t3, t4, tv, tv1, tv2 As Double
        Dim VtxEngPnt, VtxEngBuf, VecTgt As DX.VECTOR_D
        Dim VlcBM2 As Double

        VlcBM2 = VSquareSizeD(VlcBM)
        VecTgt = VSubD(PosIM, PosBM)
        t1 = (VlcBM2 - (VlcIM * VlcIM))
        tv = (-VDotD(VlcBM, VecTgt))
        t3 = VSquareSizeD(VecTgt)

        ' Equal speeds leave a linear equation, whose root is t = -t3 / (2 tv).
        If t1 = 0 Then
            ' Example: VlcBM (1000, 0, 0), D (10000, 0, 0) and VlcIM 1000 give tv = -1e7 and t3 =
            ' 1e8, so t = 5 s; each missile covers 5 km.
            tv1 = (-t3 * 0.5 / tv)

            ' A negative time lies in the past, so no engagement point is returned.
            If tv1 < 0 Then
                VtxEngPnt.x = 0 : VtxEngPnt.y = 0 : VtxEngPnt.z = 0
            Else
                VtxEngPnt = VAddD(PosBM, VScaleD(VlcBM, tv1))
                ' A point at or inside the RADIUS sphere is rejected the same way.
                If VSquareSizeD(VtxEngPnt) <= RADIUS_SQ Then

                    VtxEngPnt.x = 0 : VtxEngPnt.y = 0 : VtxEngPnt.z = 0
                End If
            End If
            Return (VtxEngPnt)
        End If

        ' The discriminant divided by four; if it is negative, the interceptor can never reach the
        ' target's line in time.
        t4 = (tv * tv) - (t1 * t3)
        If t4 < 0 Then
            VtxEngPnt.x = 0 : VtxEngPnt.y = 0 : VtxEngPnt.z = 0
            Return (VtxEngPnt)

        ElseIf t4 = 0 Then
            tv1 = (-tv / t1)

            If tv1 < 0 Then
                VtxEngPnt.x = 0 : VtxEngPnt.y = 0 : VtxEngPnt.z = 0
            Else
                VtxEngPnt = VAddD(PosBM, VScaleD(VlcBM, tv1))
                If VSquareSizeD(VtxEngPnt) <= RADIUS_SQ Then
                    VtxEngPnt.x = 0 : VtxEngPnt.y = 0 : VtxEngPnt.z = 0
                End If
            End If

            Return VtxEngPnt
        End If

        ' tv1 takes +sqrt and tv2 takes -sqrt; the sign of t1 decides which root is larger.
        ' Example: speeds 1000 and 2000 with D (9000, 0, 0) give tv1 = -9 and tv2 = 3, so the
        ' meeting is at 3 s, 3 km along the target's path.
        t2 = (Math.Sqrt(t4))
        tv1 = (-tv + t2) / t1
        tv2 = (-tv - t2) / t1
        ' Both roots negative: there is no future meeting.
        If tv1 < 0 And tv2 < 0 Then
            VtxEngPnt.x = 0 : VtxEngPnt.y = 0 : VtxEngPnt.z = 0

        ElseIf tv1 > 0 And tv2 < 0 Then
            ' Exactly one positive root, so that time is used.
            VtxEngPnt = VAddD(PosBM, VScaleD(VlcBM, tv1))
            If VSquareSizeD(VtxEngPnt) <= RADIUS_SQ Then
                VtxEngPnt.x = 0 : VtxEngPnt.y = 0 : VtxEngPnt.z = 0
            End If
        ElseIf tv1 > 0 And tv2 > 0 Then
            ' Both roots positive: the earlier meeting is returned.
            If tv1 > tv2 Then
                VtxEngBuf = VAddD(PosBM, VScaleD(VlcBM, tv2))
                If VSquareSizeD(VtxEngBuf) <= RADIUS_SQ Then
                    VtxEngBuf.x = 0 : VtxEngBuf.y = 0 : VtxEngBuf.z = 0
                End If
                Return (VtxEngBuf)
            Else
                VtxEngPnt = VAddD(PosBM, VScaleD(VlcBM, tv1))
                If VSquareSizeD(VtxEngPnt) <= RADIUS_SQ Then
                    VtxEngPnt.x = 0 : VtxEngPnt.y = 0 : VtxEngPnt.z = 0
                End If
            End If
        ElseIf tv1 < 0 And tv2 > 0 Then
            ' The positive root is tv2 here.
            VtxEngBuf = VAddD(PosBM, VScaleD(VlcBM, tv2))
            If VSquareSizeD(VtxEngBuf) <= RADIUS_SQ Then
                VtxEngBuf.x = 0 : VtxEngBuf.y = 0 : VtxEngBuf.z = 0
            End If
            Return (VtxEngBuf)
        End If

        Return VtxEngPnt
    End Function

End Class

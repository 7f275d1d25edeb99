' Double-precision vector helpers and the Earth geometry built on them. Positions are
' Earth-centred, with +y toward latitude 90. CalcPosFromLatLon and CalcArgForVec convert between a
' position and its latitude and longitude, CalcLaunchVec and CalcArgAgainstSurface convert between
' a local heading and elevation and a world direction, and VRotQD performs all of these rotations.
' The rest supply surface projections, great-circle and horizon distances, air density and the
' radar shell vertices in the shared VtxRDSphere.
Imports DxLibDLL

Partial Public Class MD

    Public Shared Function VRotQD(ByVal Pnt As DX.VECTOR_D, ByVal Axis As DX.VECTOR_D, ByVal Angle As Double) As DX.VECTOR_D
        ' Rotates Pnt right-handed about Axis, which may have any length, by Angle radians, using
        ' quaternion products. Example: (1, 0, 0) about (0, 0, 1) by PI / 2 gives (0, 1, 0). An
        ' axis whose squared length is under 1e-12, such as the cross product of parallel vectors,
        ' returns Pnt unchanged.
        Dim tmp1, tmp2 As Double
        Dim VRotQ As DOUBLE4

        tmp2 = Axis.x * Axis.x + Axis.y * Axis.y + Axis.z * Axis.z
        If tmp2 < 1.0E-12 Then
            Return (Pnt)
        End If

        tmp1 = Math.Sqrt(tmp2)
        Angle = (-0.5 * Angle)
        tmp2 = Math.Sin(Angle) / tmp1

        VRotQ.w = Math.Cos(Angle)
        VRotQ.x = (Axis.x * tmp2)
        VRotQ.y = (Axis.y * tmp2)
        VRotQ.z = (Axis.z * tmp2)

        Dim Product As New DOUBLE4
        Product.w = Pnt.x * VRotQ.x + VRotQ.y * Pnt.y + VRotQ.z * Pnt.z
        Product.x = Pnt.x * VRotQ.w - VRotQ.y * Pnt.z + VRotQ.z * Pnt.y
        Product.y = Pnt.y * VRotQ.w - VRotQ.z * Pnt.x + VRotQ.x * Pnt.z
        Product.z = Pnt.z * VRotQ.w - VRotQ.x * Pnt.y + VRotQ.y * Pnt.x

        VRotQD.x = (VRotQ.x * Product.w + Product.x * VRotQ.w + (Product.y * VRotQ.z - Product.z * VRotQ.y))
        VRotQD.y = (VRotQ.y * Product.w + Product.y * VRotQ.w + (Product.z * VRotQ.x - Product.x * VRotQ.z))
        VRotQD.z = (VRotQ.z * Product.w + Product.z * VRotQ.w + (Product.x * VRotQ.y - Product.y * VRotQ.x))

        Return (VRotQD)
    End Function

    Public Shared Function VAddD(ByVal VCT1 As DX.VECTOR_D, ByVal VCT2 As DX.VECTOR_D) As DX.VECTOR_D
        Dim Sum As DX.VECTOR_D
        Sum.x = VCT1.x + VCT2.x
        Sum.y = VCT1.y + VCT2.y
        Sum.z = VCT1.z + VCT2.z
        Return Sum

    End Function

    Public Shared Function VSubD(ByVal VCT1 As DX.VECTOR_D, ByVal VCT2 As DX.VECTOR_D) As DX.VECTOR_D
        Dim Difference As DX.VECTOR_D
        Difference.x = VCT1.x - VCT2.x
        Difference.y = VCT1.y - VCT2.y
        Difference.z = VCT1.z - VCT2.z
        Return (Difference)
    End Function

    Public Shared Function VScaleD(ByVal VCT1 As DX.VECTOR_D, ByVal k As Double) As DX.VECTOR_D
        Dim Scaled As DX.VECTOR_D
        Scaled.x = k * VCT1.x
        Scaled.y = k * VCT1.y
        Scaled.z = k * VCT1.z
        Return (Scaled)
    End Function

    Public Shared Function VSizeD(ByVal VCT1 As DX.VECTOR_D) As Double
        Return (Math.Sqrt(VCT1.x * VCT1.x + VCT1.y * VCT1.y + VCT1.z * VCT1.z))
    End Function

    Public Shared Function VSquareSizeD(ByVal VCT1 As DX.VECTOR_D) As Double
        Return (VCT1.x * VCT1.x + VCT1.y * VCT1.y + VCT1.z * VCT1.z)
    End Function

    Public Shared Function VNormD(ByVal VCT1 As DX.VECTOR_D) As DX.VECTOR_D

        Dim Normalized As DX.VECTOR_D
        Dim DBuf As Double

        DBuf = Math.Sqrt(VCT1.x * VCT1.x + VCT1.y * VCT1.y + VCT1.z * VCT1.z)
        ' A zero vector comes back as zero instead of dividing by zero.
        If DBuf <> 0 Then
            Normalized.x = VCT1.x / DBuf
            Normalized.y = VCT1.y / DBuf
            Normalized.z = VCT1.z / DBuf
        Else
            Normalized.x = 0
            Normalized.y = 0
            Normalized.z = 0
        End If

        Return (Normalized)

    End Function

    Public Shared Function VGetD(ByVal A As Double, ByVal B As Double, ByVal C As Double) As DX.VECTOR_D
        Dim Vector As DX.VECTOR_D
        Vector.x = A
        Vector.y = B
        Vector.z = C
        Return Vector
    End Function

    Public Shared Function VDotD(ByVal VCT1 As DX.VECTOR_D, ByVal VCT2 As DX.VECTOR_D) As Double
        Return (VCT1.x * VCT2.x + VCT1.y * VCT2.y + VCT1.z * VCT2.z)

    End Function

    Public Shared Function VCrossD(ByVal VCT1 As DX.VECTOR_D, ByVal VCT2 As DX.VECTOR_D) As DX.VECTOR_D
        Dim Cross As DX.VECTOR_D
        Cross.x = VCT1.y * VCT2.z - VCT1.z * VCT2.y
        Cross.y = VCT1.z * VCT2.x - VCT1.x * VCT2.z
        Cross.z = VCT1.x * VCT2.y - VCT1.y * VCT2.x

        Return Cross
    End Function

    Public Shared Function VGetCosD(ByVal VCT1 As DX.VECTOR_D, ByVal VCT2 As DX.VECTOR_D) As Double

        Dim icos As Double
        Dim Denom, RDenom As Double
        Dim Num As Double

        Denom = Math.Sqrt(VCT1.x * VCT1.x + VCT1.y * VCT1.y + VCT1.z * VCT1.z)
        RDenom = Math.Sqrt(VCT2.x * VCT2.x + VCT2.y * VCT2.y + VCT2.z * VCT2.z)

        Num = VCT1.x * VCT2.x + VCT1.y * VCT2.y + VCT1.z * VCT2.z
        icos = Num / (Denom * RDenom)

        ' Clamping keeps rounding from pushing Acos out of range. A zero-length input still yields
        ' NaN, because NaN fails both tests.
        If icos < -1 Then
            icos = -1
        ElseIf icos > 1 Then
            icos = 1
        End If

        Return icos

    End Function

    Public Shared Function CalcArgAgainstSurface(ByVal Pos As DX.VECTOR_D, ByVal InV As DX.VECTOR_D) As HEADING
        ' Returns the heading argh in [0, 2 PI) and the elevation argv of InV as seen at Pos. Pos
        ' and Pos + InV are both rotated so that Pos lands on +y, which leaves their difference in
        ' the local frame. Near vertical, beyond VERTICAL_LIMIT_RAD, or when the heading is NaN,
        ' the heading is set to 0.
        Dim L0, Lw, Lm As DX.VECTOR_D
        Dim WC As HEADING
        Dim InVSurface As DX.VECTOR_D


        L0 = Pos
        Lm = VAddD(Pos, InV)
        WC = CalcArgForVec(L0)
        'set the start point in coordinate system
        InVSurface = VRotQD(VRotQD(L0, VGetD(0, 1, 0), WC.argh), VGetD(0, 0, 1), PI_HALF - WC.argv)
        'calc the gaze point
        Lw = VRotQD(VRotQD(Lm, VGetD(0, 1, 0), WC.argh), VGetD(0, 0, 1), PI_HALF - WC.argv)

        CalcArgAgainstSurface = CalcArgForVec(VSubD(Lw, InVSurface))

        If CalcArgAgainstSurface.argv > VERTICAL_LIMIT_RAD OrElse CalcArgAgainstSurface.argv < -VERTICAL_LIMIT_RAD Then
            CalcArgAgainstSurface.argh = 0
        ElseIf Double.IsNaN(CalcArgAgainstSurface.argh) Then
            CalcArgAgainstSurface.argh = 0
        Else
            ' The heading is PI minus the local-frame longitude; the loops below wrap it into [0,
            ' 2 PI).
            CalcArgAgainstSurface.argh = PI - CalcArgAgainstSurface.argh
        End If

        If CalcArgAgainstSurface.argh < 0 Then
            Do
                CalcArgAgainstSurface.argh = CalcArgAgainstSurface.argh + PI_DBL
            Loop Until CalcArgAgainstSurface.argh >= 0
        ElseIf CalcArgAgainstSurface.argh >= PI_DBL Then
            Do
                CalcArgAgainstSurface.argh = CalcArgAgainstSurface.argh - PI_DBL
            Loop Until CalcArgAgainstSurface.argh < PI_DBL
        End If

    End Function

    Public Shared Function CalcLaunchVec(ByVal Pos As DX.VECTOR_D, ByVal Argh As Double, ByVal Argv As Double) As DX.VECTOR_D
        ' Builds the unit direction with heading Argh and elevation Argv at the pole (0, RADIUS,
        ' 0), where +y is up, then applies the rotations that carry the pole to Pos's latitude and
        ' longitude. Example: Argh 0 and Argv 0 give (-1, 0, 0) at the pole, and Argv = PI / 2
        ' points straight up from Pos.
        Dim L0, Lm, Lw As DX.VECTOR_D
        Dim WC As HEADING

        WC = CalcArgForVec(Pos)

        L0 = VGetD(0, RADIUS, 0)
        Lm = VGetD(-Math.Cos(Argv) * Math.Cos(Argh), RADIUS + Math.Sin(Argv), Math.Cos(Argv) * Math.Sin(Argh))

        Lw = VRotQD(VRotQD(L0, VGetD(0, 0, 1), -(PI_HALF - WC.argv)), VGetD(0, 1, 0), -WC.argh)
        Dim LmRotated As DX.VECTOR_D = (VRotQD(VRotQD(Lm, VGetD(0, 0, 1), -(PI_HALF - WC.argv)), VGetD(0, 1, 0), -WC.argh))
        CalcLaunchVec = VNormD(VSubD(LmRotated, Lw))

    End Function

    Public Shared Function CalcPosFromLatLon(ByVal Lat As Double, ByVal Lon As Double, ByVal Distance As Double) As DX.VECTOR_D

        CalcPosFromLatLon.x = Distance * Math.Cos(Lat) * Math.Cos(Lon)
        CalcPosFromLatLon.y = Distance * Math.Sin(Lat)
        CalcPosFromLatLon.z = Distance * Math.Cos(Lat) * Math.Sin(Lon)

    End Function

    ''' <summary>
    ''' Returns the latitude-like argv = asin(y) and the longitude-like argh in (-PI, PI] of a
    ''' direction, the inverse of CalcPosFromLatLon. At the poles x and z are both zero, and argh
    ''' is 0.
    ''' </summary>
    Public Shared Function CalcArgForVec(ByVal InV As DX.VECTOR_D) As HEADING
        Dim UnitV As DX.VECTOR_D
        Dim LengthXZ As Double

        UnitV = VNormD(InV)
        ' Acos(x / LengthXZ) is the angle from +x in the xz plane, and the sign of z picks the
        ' side. Example: (0, 0, 1) gives PI / 2.
        LengthXZ = Math.Sqrt((UnitV.x ^ 2) + (UnitV.z ^ 2))

        CalcArgForVec.argv = Math.Asin(UnitV.y)

        If UnitV.x = 0 And UnitV.z = 0 Then
            CalcArgForVec.argh = 0
        ElseIf UnitV.z >= 0 Then
            CalcArgForVec.argh = Math.Acos(UnitV.x / LengthXZ)
        Else
            CalcArgForVec.argh = (-Math.Acos(UnitV.x / LengthXZ))
        End If

    End Function

    Public Shared Function GetSurfacePos(ByVal Pos As DX.VECTOR_D) As DX.VECTOR_D
        ' Keeps the direction and sets the length to RADIUS_SURFACE; a zero vector stays zero.
        GetSurfacePos = VScaleD(VNormD(Pos), RADIUS_SURFACE)
    End Function

    Public Shared Function GetDistanceToHorizon(ByVal Alt As Double) As Double

        GetDistanceToHorizon = Math.Sqrt((2 * Alt * RADIUS + (Alt * Alt)))

    End Function

    Public Shared Function GetDownrangeToHorizon(ByVal alt As Double) As Double

        GetDownrangeToHorizon = RADIUS * Math.Acos(RADIUS / (RADIUS + alt))

    End Function

    Public Shared Function GetDownrangeBetween2Pnt(ByVal Pos1 As DX.VECTOR_D, ByVal pos2 As DX.VECTOR_D) As Double

        GetDownrangeBetween2Pnt = RADIUS * Math.Acos(VGetCosD(Pos1, pos2))

    End Function

    Public Shared Function GetVerticalVectorD(ByVal InV As DX.VECTOR_D) As DX.VECTOR_D

        If Not InV.x = 0 Then
            GetVerticalVectorD.y = 1
            GetVerticalVectorD.z = 1
            GetVerticalVectorD.x = (-InV.y - InV.z) / InV.x
        ElseIf Not InV.y = 0 Then
            GetVerticalVectorD.x = 1
            GetVerticalVectorD.z = 1
            GetVerticalVectorD.y = (-InV.z / InV.y)
        ElseIf Not InV.z = 0 Then
            GetVerticalVectorD.z = 0
            GetVerticalVectorD.x = 1
            GetVerticalVectorD.y = 1
        Else
            GetVerticalVectorD.x = 1
            GetVerticalVectorD.y = 1
            GetVerticalVectorD.z = 1
        End If

        GetVerticalVectorD = VNormD(GetVerticalVectorD)

    End Function

    Public Shared Function NormDegHorizontal(ByVal Angle As Double) As Double
        ' Wraps degrees into [0, 360); for example, -30 becomes 330.
        NormDegHorizontal = Angle
        If NormDegHorizontal < 0 Then
            Do
                NormDegHorizontal = NormDegHorizontal + 360
            Loop Until NormDegHorizontal >= 0
        ElseIf NormDegHorizontal >= 360 Then
            Do
                NormDegHorizontal = NormDegHorizontal - 360
            Loop Until NormDegHorizontal < 360
        End If
    End Function

    Public Shared Function GetAbs(ByVal X As Double) As Double
        If X >= 0 Then
            GetAbs = X
        Else
            GetAbs = -X
        End If
    End Function

    Public Shared Function CalcDensity(ByVal Alt As Double) As Double
        ' Alt is a distance from the centre. Two exponential fits meet near 10 km. Example: sea
        ' level gives 1.225 kg/m^3; at 10 km the upper fit gives about 0.425 and the lower about
        ' 0.428.
        Dim BetaRho1 As Double

        BetaRho1 = Alt - RADIUS

        If BetaRho1 < 10000 Then
            CalcDensity = 1.225 * Math.Exp(-0.0001051 * BetaRho1)
        ElseIf BetaRho1 >= 10000 Then
            CalcDensity = 2.02 * Math.Exp(-0.0001558 * BetaRho1)
        End If
    End Function

    ''' <summary>
    ''' Builds the radar range shells VtxRDSphere, and their ring counts Nvtl, around VtxRDR(0) and
    ''' VtxRDR(1) for the ranges in VtxTmpR_IM (metres; 0 draws no shell).
    ''' </summary>
    Public Shared Sub CalcRDSphere(ByVal VtxTmpR_IM() As Double)
        Dim VtxTmpmag As Double, VtxTmpR As Double
        Dim VtxIM1 As Double
        Dim K As Long
        Dim I As Integer, J As Integer
        For I = 0 To 1
            VtxTmpmag = VSquareSizeD(VtxRDR(I)) - 4.058965106525357E+13
            ' Floored at zero so the square root stays defined.
            If VtxTmpmag <= 0.0# Then VtxTmpmag = 0.0#
            VtxTmpR = System.Math.Sqrt(VtxTmpmag)
            ' A shell whose radius is within VtxTmpR is built as a full sphere. A larger one is
            ' cut off below the radar at the direction tangent to the RADIUS sphere.
            If VtxTmpR_IM(I) <= VtxTmpR Then
                ' The full sphere has 11 rings, from elevation +90 down to -90 in 18-degree steps
                ' (J), each with 21 azimuth points every 18 degrees (K); K = 20 repeats K = 0 to
                ' close the ring.
                Nvtl(I) = 10
                ' And binds tighter than Or, so the array grows for radar 0, or for radar 1 only
                ' when it needs more rings than radar 0. ReDim Preserve can change only the last
                ' dimension, which holds the ring count.
                If I = 0 Or I = 1 And (Nvtl(1) > Nvtl(0)) Then ReDim Preserve VtxRDSphere(1, 20, Nvtl(I))  '配列を拡張するのは条件に当てはまる時のみ
                For J = 0 To Nvtl(I)
                    For K = 0 To 20
                        VtxRDSphere(I, K, J) = VAddD(VtxRDR(I), VScaleD(CalcLaunchVec(VtxRDR(I), K * 18.0# * D2R, (90.0# - J * 18.0#) * D2R), VtxTmpR_IM(I)))
                    Next
                Next
            Else     '条件に当てはまらない場合
                ' This gives the angle in degrees from straight up to the line tangent to the
                ' RADIUS sphere. The ratio is capped at 1 so Acos stays defined when the
                ' radar is inside that sphere. Example: a radar on the surface gives 90; at twice
                ' RADIUS, Acos(0.5) = 60, giving 150.
                VtxIM1 = RADIUS / VSizeD(VtxRDR(I))
                If VtxIM1 > 1 Then VtxIM1 = 1
                VtxIM1 = 90 + System.Math.Acos(VtxIM1) * R2D
                ' The cutoff angle in 18-degree steps, rounded up, plus one. Example: a surface
                ' radar gives 90, so Nvtl is 6; one at 2 RADIUS gives 150, so Nvtl is 10.
                Nvtl(I) = CLng(System.Math.Ceiling(VtxIM1 / 18) + 1)
                If I = 0 Or I = 1 And (Nvtl(1) > Nvtl(0)) Then ReDim Preserve VtxRDSphere(1, 20, Nvtl(I))
                ' The roles swap here: J is the azimuth and K the ring, and storage is still
                ' (radar, azimuth, ring).
                For J = 0 To 20
                    For K = 0 To Nvtl(I)
                        If K < Nvtl(I) - 1 Then
                            VtxRDSphere(I, J, K) = VAddD(VtxRDR(I), VScaleD(CalcLaunchVec(VtxRDR(I), J * 18.0# * D2R, (90.0# - K * 18.0#) * D2R), VtxTmpR_IM(I)))
                        ElseIf K = Nvtl(I) - 1 Then
                            ' The next-to-last ring is the shell edge at the cutoff elevation, 90
                            ' - VtxIM1 degrees, at the shell radius.
                            VtxRDSphere(I, J, K) = VAddD(VtxRDR(I), VScaleD(CalcLaunchVec(VtxRDR(I), J * 18.0# * D2R, System.Math.PI / 2 - VtxIM1 * D2R), VtxTmpR_IM(I)))
                        Else
                            ' The last ring lies in the same direction at radius VtxTmpR.
                            VtxRDSphere(I, J, K) = VAddD(VtxRDR(I), VScaleD(CalcLaunchVec(VtxRDR(I), J * 18.0# * D2R, System.Math.PI / 2 - VtxIM1 * D2R), VtxTmpR))
                        End If
                    Next
                Next
            End If
        Next
    End Sub

End Class

' Renders one frame of the simulation or replay view with the DX library and handles the
' keyboard-driven camera. DrawSimReplay draws the 3D scene as several depth slices, each with its
' own near and far clip range, into ScreenHandle and lays each over the back buffer. It then adds
' the HUD, the panels and the text, and flips the screen. The small 3D helpers project a world
' point and draw a label, cross, circle or marker only if the point is in front of the camera and,
' unless the caller asks for transparent drawing, not behind the Earth model. MoveGazePnt,
' MoveCamPnt and RotateGazePnt update the shared PosGaze, GazeHdg, PosCam and angle fields from
' held keys. The remaining functions handle picking, visibility, horizon and text formatting.
Imports DxLibDLL

Partial Public Class MD

    ''' <summary>
    ''' Draws four magenta spokes from PosGaze, one every 90 degrees about the local vertical,
    ''' labelled with T, H, G and F, the keys MoveGazePnt reads. It uses the shared PosGaze,
    ''' GazeHdg, PosCam and CamDist rather than any DrawData.
    ''' </summary>
    Public Shared Sub DrawGuide3D(ByVal GuideLengthFactor As Double, ByVal Mode As Long)
        Dim PntGuide(3) As DX.VECTOR_D
        Dim i As Long
        Dim StrGuide() As String = {"T", "H", "G", "F"}

        If Mode = GAZE_MOVE_LATLON Then
            For i = 0 To 3
                ' In lat/lon mode spoke 0 starts from CalcLaunchVec(PosGaze, 0, 0); in forward
                ' mode it starts from GazeHdg. Each spoke is CamDist times GuideLengthFactor long.
                PntGuide(i) = VAddD(PosGaze, VScaleD(VNormD(VRotQD(CalcLaunchVec(PosGaze, 0, 0), PosGaze, i * PI_HALF)), CamDist * GuideLengthFactor))
                DX.DrawLine3DD(PosGaze, PntGuide(i), COLOR_MAGENTA)
                ' The label sits GUIDE_STR_FACTOR, 30%, of the spoke length beyond the tip, pushed
                ' 5 px up and left.
                DrawStringWithFont3D(VAddD(PntGuide(i), VScaleD(VSubD(PntGuide(i), PosGaze), GUIDE_STR_FACTOR)), GUIDE_STR_SHIFT, GUIDE_STR_SHIFT, PosCam, PosGaze, StrGuide(i), Font1, COLOR_MAGENTA, MD_FALSE, ModelEarth)
            Next i
        ElseIf Mode = GAZE_MOVE_FORWARD Then
            For i = 0 To 3
                PntGuide(i) = VAddD(PosGaze, VScaleD(VNormD(VRotQD(GazeHdg, PosGaze, i * PI_HALF)), CamDist * GuideLengthFactor))
                DX.DrawLine3DD(PosGaze, PntGuide(i), COLOR_MAGENTA)
                DrawStringWithFont3D(VAddD(PntGuide(i), VScaleD(VSubD(PntGuide(i), PosGaze), GUIDE_STR_FACTOR)), GUIDE_STR_SHIFT, GUIDE_STR_SHIFT, PosCam, PosGaze, StrGuide(i), Font1, COLOR_MAGENTA, MD_FALSE, ModelEarth)
            Next i
        End If
    End Sub

    '機能:表示処理
    Public Shared Sub DrawSimReplay(ByVal DrawParam As DrawData, ByVal Pict As Long, ByVal DrawDiv As Long)
        ' DrawParam is passed by value, so the up-vector fix below changes only this call's copy.
        ' Pict selects the window, DRAWAREA_SIM or DRAWAREA_REPLAY, for the screen centre and
        ' panel layout. DrawDiv is the number of depth slices and is raised to at least 1.
        Dim RCam, Alpha1 As Double
        Dim ClipDist() As Double
        Dim VtxGND As DX.VECTOR_D
        Dim ScreenCenter As System.Drawing.Point
        Dim i As Long
        Dim InfoLeft, InfoTop, StripLeft, StripTop As Long
        Dim Z, X As Integer
        Dim VtxPntT1, VtxPntT2, VtxPntT3, VtxPntT4, VtxPntT5, VtxPntT6, VtxPntT7 As DX.VECTOR_D
        Dim AngcamVBuf As Double
        Dim DistMissile As Double

        Try
            ' If the up vector is within 0.0005 degrees of the view direction or its reverse, the
            ' camera basis is undefined, so any vector perpendicular to the view replaces it.
            AngcamVBuf = Math.Acos(VGetCosD(VSubD(DrawParam.PosGaze, DrawParam.PosCam), DrawParam.CamUpVec))
            If AngcamVBuf <= 0.0005 * D2R Or AngcamVBuf > PI - 0.0005 * D2R Then
                DrawParam.CamUpVec = GetVerticalVectorD(VSubD(DrawParam.PosGaze, DrawParam.PosCam))
            End If

            ' The camera-to-gaze distance; the force arrows are a tenth of it long, so their size
            ' on screen stays steady.
            RCam = VSizeD(VSubD(DrawParam.PosCam, DrawParam.PosGaze))

            If DrawDiv < 1 Then DrawDiv = 1
            ReDim ClipDist(DrawDiv)
            For i = 0 To DrawDiv
                ' The clip distances fall geometrically from ROT_BASIC^8 to ROT_BASIC^-1, so each
                ' slice spans a far/near ratio of ROT_BASIC^(9/DrawDiv). Example: ROT_BASIC 10 and
                ' DrawDiv 3 give 1e8, 1e5, 100 and 0.1 m, a ratio of 1000 per slice.
                ClipDist(i) = Math.Pow(ROT_BASIC, (8 * DrawDiv - 9 * i) / DrawDiv)
            Next i

            If DrawParam.FlagDraw(CHKINDEX_SKY) Then
                ' Below 8 km of altitude the sky is a fixed light blue and from 20 km up it is
                ' black. In between, each channel falls linearly so both ends join. Example: at 14
                ' km the colour is about (102, 116, 126).
                Alpha1 = VSizeD(DrawParam.PosCam) - RADIUS
                If Alpha1 < 8000 Then
                    DX.SetBackgroundColor(204, 232, 253)
                ElseIf Alpha1 >= 8000 And Alpha1 < 20000 Then
                    DX.SetBackgroundColor(CInt(Alpha1 * -0.017 + 340), CInt(Alpha1 * -0.0193 + 386.67), CInt(Alpha1 * -0.0211 + 421.67))
                Else
                    DX.SetBackgroundColor(0, 0, 0)
                End If
            Else
                DX.SetBackgroundColor(0, 0, 0)
            End If

            DX.SetDrawScreen(DX.DX_SCREEN_BACK)
            DX.ClearDrawScreen()
            DX.SetCameraPositionAndTargetAndUpVecD(DrawParam.PosCam, DrawParam.PosGaze, DrawParam.CamUpVec)
            ' ClipDist's last entry is the nearest distance and entry 0 the farthest, so this
            ' back-buffer camera covers every slice.
            DX.SetCameraNearFar(ClipDist(UBound(ClipDist)), ClipDist(0))

            Select Case Pict
                Case DRAWAREA_SIM
                    ' The centre of the 3D area, leaving out the right panel of WIDTH_INFOAREA_SIM
                    ' and the bottom strip of HEIGHT_INFOAREA_SIM. Example: a 1000 x 700 window
                    ' gives (425, 320).
                    ScreenCenter.X = CLng((FormSim.DispWindow.Size.Width - WIDTH_INFOAREA_SIM) * 0.5)
                    ScreenCenter.Y = CLng((FormSim.DispWindow.Size.Height - HEIGHT_INFOAREA_SIM) * 0.5)
                Case DRAWAREA_REPLAY
                    ScreenCenter.X = CLng((FormReplay.DispWindow.Size.Width - WIDTH_INFOAREA_SIM) * 0.5)
                    ScreenCenter.Y = CLng((FormReplay.DispWindow.Size.Height - HEIGHT_INFOAREA_SIM) * 0.5)
            End Select
            DX.SetCameraScreenCenterD(ScreenCenter.X, ScreenCenter.Y)

            DX.SetupCamera_Perspective(PI / 4) '45度

            ' Slices are drawn from far to near: slice i uses ClipDist(i + 1) as near and
            ' ClipDist(i) as far. Each is drawn on the cleared ScreenHandle and then laid over the
            ' back buffer, so nearer slices end up on top.
            For i = 0 To DrawDiv - 1
                ' A ProcessMessage result of -1 closes this view's form; the rest of the frame is
                ' still drawn.
                If DX.ProcessMessage = -1 Then
                    Select Case Pict
                        Case DRAWAREA_SIM
                            FormSim.Close()
                        Case DRAWAREA_REPLAY
                            FormReplay.Close()
                    End Select
                End If

                ' The camera is set again for this slice after switching the draw target, now with
                ' this slice's near and far range.
                DX.SetDrawScreen(ScreenHandle)
                DX.ClearDrawScreen()
                DX.SetCameraPositionAndTargetAndUpVecD(DrawParam.PosCam, DrawParam.PosGaze, DrawParam.CamUpVec)
                DX.SetCameraNearFar(ClipDist(i + 1), ClipDist(i))
                DX.SetCameraScreenCenterD(ScreenCenter.X, ScreenCenter.Y)
                DX.SetupCamera_Perspective(PI / 4) '45度

                'View VtxModels
                DX.MV1DrawModel(DrawParam.ModelID)
                ' The Earth model is drawn in every slice; each pass keeps only the part within
                ' that slice's clip range.
                If DrawParam.FlagDraw(CHKINDEX_EQUATOR) Then
                    ' The equator strip is drawn with its full vertex count.
                    DX.DrawPrimitive3D(VtxEq, VtxEq.Length, DX.DX_PRIMTYPE_LINESTRIP, DX.DX_NONE_GRAPH, MD_FALSE)
                End If
                If DrawParam.FlagDraw(CHKINDEX_CITY) Then
                    DrawCity(DrawParam.VtxCity, DrawParam.NameCity, DrawParam.PosCam, DrawParam.PosGaze, DrawParam.ModelID)
                End If


                '	************VtxModels Execution***********
                'BallisticMissileAltitude
                DX.SetDrawBlendMode(DX.DX_BLENDMODE_ALPHA, ALPHA_TRANS1)
                ' From here to the NOBLEND reset, lines use alpha ALPHA_TRANS1, 160 of 255:
                ' altitude poles, ground-track links, radar shells and lines of sight.
                If DrawParam.FlagDraw(CHKINDEX_ALT_BM) Then
                    ' An altitude pole runs from the object to the origin, which is the Earth's
                    ' centre, so its length above the surface shows the height.
                    DX.DrawLine3DD(DrawParam.StatBM.pos, VGetD(0, 0, 0), COLOR_YELLOW)
                End If
                'IntelliMissileAltitude
                If DrawParam.FlagDraw(CHKINDEX_ALT_IM) Then
                    DX.DrawLine3DD(DrawParam.StatIM.pos, VGetD(0, 0, 0), COLOR_CYAN)
                End If
                'BallisticMissileLOS_Surface
                If DrawParam.FlagDraw(CHKINDEX_ROUTE_BM) Then
                    ' Joins the target's current surface point to vertex 0 of its stored surface
                    ' track.
                    DX.DrawLine3DD(GetSurfacePos(DrawParam.StatBM.pos), CnvVecFtoD(DrawParam.VtxBMTjctSur(0).pos), COLOR_YELLOW)
                End If
                'IntelliMissileLOS_Surface
                If DrawParam.FlagDraw(CHKINDEX_ROUTE_IM) Then
                    DX.DrawLine3DD(GetSurfacePos(DrawParam.StatIM.pos), CnvVecFtoD(DrawParam.VtxIMTjctSur(0).pos), COLOR_CYAN)
                End If
                'EngagerPoint-Bottom
                If DrawParam.FlagDraw(CHKINDEX_ALT_ENG) AndAlso DrawParam.FlagDraw(CHKINDEX_SYMBOL_ENG) Then
                    DX.DrawLine3DD(DrawParam.VtxEngPnt, VGetD(0, 0, 0), COLOR_LRED)
                End If
                ' The launch-point pole likewise needs the launch symbol switch.
                If DrawParam.FlagDraw(CHKINDEX_ALT_START_BM) AndAlso DrawParam.FlagDraw(CHKINDEX_SYMBOL_START_BM) Then
                    DX.DrawLine3DD(DrawParam.VtxBMIni, VGetD(0, 0, 0), COLOR_YELLOW)
                End If

                'RadarSphere
                'IntelliMissileRadarSphere
                If DrawParam.FlagDraw(CHKINDEX_RSPHERE_RS) Then
                    ' VtxRDSphere(0, X, Z) is a grid of 21 azimuth points by Nvtl(0) + 1 rings.
                    ' Ring lines join X to X + 1, and meridian lines join ring Z to Z + 1.
                    For Z = 0 To DrawParam.Nvtl(0)
                        For X = 0 To DETAIL_RDR_SPHERE - 1
                            ' Ring lines are skipped on the first and last ring; in a full sphere
                            ' those rings are the poles, where every azimuth point coincides.
                            If Z <> 0 And Z <> DrawParam.Nvtl(0) Then
                                DX.DrawLine3DD(DrawParam.VtxRDSphere(0, X, Z), DrawParam.VtxRDSphere(0, X + 1, Z), COLOR_CYAN)
                            End If
                            If Z <> DrawParam.Nvtl(0) Then
                                DX.DrawLine3DD(DrawParam.VtxRDSphere(0, X, Z), DrawParam.VtxRDSphere(0, X, Z + 1), COLOR_CYAN)
                            End If
                        Next X
                    Next Z
                End If

                ' In direct control mode the display leaves out radar 1: its shell, pole, lines of
                ' sight, marker, distance label and panel rows.
                If DrawParam.ControlMode <> CONTROLMODE_DIRECT Then
                    'ExternalRadarSphere
                    If DrawParam.FlagDraw(CHKINDEX_RSPHERE_RE) Then
                        For Z = 0 To DrawParam.Nvtl(1)
                            For X = 0 To DETAIL_RDR_SPHERE - 1
                                If Z <> 0 And Z <> DrawParam.Nvtl(1) Then
                                    DX.DrawLine3DD(DrawParam.VtxRDSphere(1, X, Z), DrawParam.VtxRDSphere(1, X + 1, Z), COLOR_YGREEN)
                                End If
                                If Z <> DrawParam.Nvtl(1) Then
                                    DX.DrawLine3DD(DrawParam.VtxRDSphere(1, X, Z), DrawParam.VtxRDSphere(1, X, Z + 1), COLOR_YGREEN)
                                End If
                            Next X
                        Next Z
                    End If
                    'Radar Position
                    If DrawParam.FlagDraw(CHKINDEX_ALT_RE) And DrawParam.FlagDraw(CHKINDEX_MARKER_RDE) Then
                        ' The radar 1 pole needs both the pole switch and the radar 1 marker
                        ' switch.
                        DX.DrawLine3DD(DrawParam.VtxRDR(1), VGetD(0, 0, 0), COLOR_YGREEN)
                    End If
                End If

                '*********************** Triangular surveying point***********************
                If DrawParam.FlagDraw(CHKINDEX_LOS_RDR_BM) Then
                    ' A radar-to-target line needs that radar to have found the target. It is
                    ' skipped when the camera mode is the target's or that radar's own.
                    If DrawParam.FlagFound(0) AndAlso DrawParam.CamMode <> CAMMODE_BM AndAlso DrawParam.CamMode <> CAMMODE_RDS Then
                        DX.DrawLine3DD(DrawParam.StatBM.pos, DrawParam.VtxRDR(0), COLOR_PINK)
                    End If
                    If DrawParam.ControlMode <> CONTROLMODE_DIRECT Then
                        If DrawParam.FlagFound(1) AndAlso DrawParam.CamMode <> CAMMODE_BM AndAlso DrawParam.CamMode <> CAMMODE_RDE Then
                            DX.DrawLine3DD(DrawParam.StatBM.pos, DrawParam.VtxRDR(1), COLOR_PINK)
                        End If
                    End If
                End If

                If DrawParam.FlagDraw(CHKINDEX_LOS_RDR_IM) Then
                    ' Radar-to-interceptor links appear only in the two midcourse states and the
                    ' recalculation state. In EOR mode the link goes to radar 0 if FlagDLK(0) is
                    ' set, otherwise to radar 1; other modes link only to radar 0.
                    If DrawParam.StatIM.guidestat = GUIDE_MIDGUIDE Or DrawParam.StatIM.guidestat = GUIDE_MIDCOLOS Or DrawParam.StatIM.guidestat = GUIDE_RECALCULATION Then
                        Select Case DrawParam.ControlMode
                            Case CONTROLMODE_EOR
                                If DrawParam.FlagDLK(0) Then
                                    If DrawParam.CamMode <> CAMMODE_IM AndAlso DrawParam.CamMode <> CAMMODE_RDS Then
                                        DX.DrawLine3DD(DrawParam.StatIM.pos, DrawParam.VtxRDR(0), COLOR_PINK)
                                    End If
                                ElseIf DrawParam.FlagDLK(1) Then
                                    If DrawParam.CamMode <> CAMMODE_IM AndAlso DrawParam.CamMode <> CAMMODE_RDE Then
                                        DX.DrawLine3DD(DrawParam.StatIM.pos, DrawParam.VtxRDR(1), COLOR_PINK)
                                    End If
                                End If

                            Case Else
                                If DrawParam.FlagDLK(0) Then
                                    If DrawParam.CamMode <> CAMMODE_IM AndAlso DrawParam.CamMode <> CAMMODE_RDS Then
                                        DX.DrawLine3DD(DrawParam.StatIM.pos, DrawParam.VtxRDR(0), COLOR_PINK)
                                    End If
                                End If
                        End Select
                    End If
                End If

                If DrawParam.FlagDraw(CHKINDEX_LOS_IM_BM) Then
                    ' The interceptor-to-target line appears only in terminal guidance.
                    If DrawParam.StatIM.guidestat = GUIDE_TERMINAL Then
                        If DrawParam.CamMode <> CAMMODE_IM AndAlso DrawParam.CamMode <> CAMMODE_BM Then
                            DX.DrawLine3DD(DrawParam.StatIM.pos, DrawParam.StatBM.pos, COLOR_PINK)
                        End If
                    End If
                End If

                '***************************************************************************
                DX.SetDrawBlendMode(DX.DX_BLENDMODE_NOBLEND, ALPHA_NOTRANS)

                If DrawParam.FlagDraw(CHKINDEX_AXIS) Then
                    ' The rotation axis is drawn along y from +2 RADIUS to -2 RADIUS; the
                    ' centrifugal and Coriolis terms use the same axis.
                    DX.DrawLine3DD(VGetD(0, 2 * RADIUS, 0), VGetD(0, -2 * RADIUS, 0), COLOR_BROWN)
                End If

                If DrawParam.FlagDraw(CHKINDEX_TRAIL_BM) Then
                    ' The live segment from VtxBMTrailStart to the current position is drawn, then
                    ' the stored strip. The strip is given Length - 1 as its vertex count, so the
                    ' last array element is not part of it.
                    DX.DrawLine3DD(DrawParam.VtxBMTrailStart, DrawParam.StatBM.pos, COLOR_YELLOW)
                    DX.DrawPrimitive3D(DrawParam.VtxBMTraject, DrawParam.VtxBMTraject.Length - 1, DX.DX_PRIMTYPE_LINESTRIP, DX.DX_NONE_GRAPH, MD_FALSE)
                End If
                If DrawParam.FlagDraw(CHKINDEX_ROUTE_BM) Then
                    ' The surface-track strip is passed Length - 1 the same way.
                    DX.DrawPrimitive3D(DrawParam.VtxBMTjctSur, DrawParam.VtxBMTjctSur.Length - 1, DX.DX_PRIMTYPE_LINESTRIP, DX.DX_NONE_GRAPH, MD_FALSE)
                End If

                If DrawParam.FlagDraw(CHKINDEX_SYMBOL_START_BM) Then
                    ' Launch points are marked with a screen-space cross.
                    DrawCross3D(DrawParam.VtxBMIni, DrawParam.PosCam, DrawParam.PosGaze, COLOR_YELLOW, MD_FALSE)
                End If


                ' When the camera rides the target, its body, marker and B label are not drawn.
                If DrawParam.CamMode <> CAMMODE_BM Then
                    ' At TimeCount 0 the exhaust is never drawn, whatever flagbst holds.
                    If DrawParam.TimeCount = 0 Then
                        DrawMissile3D(DrawParam.StatBM.pos, 2, 0.4, DrawParam.StatBM.hdg, DrawParam.StatBM.hdgthrust, COLOR_YELLOW, COLOR_RED, False)
                    Else
                        DrawMissile3D(DrawParam.StatBM.pos, 2, 0.4, DrawParam.StatBM.hdg, DrawParam.StatBM.hdgthrust, COLOR_YELLOW, COLOR_RED, DrawParam.StatBM.flagbst)
                    End If
                    If DrawParam.FlagDraw(CHKINDEX_MARKER_BM) Then
                        ' Shape 1 is OBJECT_BM, so DrawMarker3D draws a triangle.
                        DrawMarker3D(DrawParam.StatBM.pos, DrawParam.PosCam, DrawParam.PosGaze, 1, COLOR_YELLOW, MD_FALSE, DrawParam.ModelID)
                        ' B marks a burning booster, again not at time 0.
                        If DrawParam.StatBM.flagbst And DrawParam.TimeCount > 0 Then
                            DrawStringWithFont3D(DrawParam.StatBM.pos, -15, -15, DrawParam.PosCam, DrawParam.PosGaze, "B", Font1, COLOR_YELLOW, MD_FALSE, DrawParam.ModelID)
                        End If
                    End If
                End If

                ' Force arrows appear only for a ballistic target, only when the camera is not
                ' riding it, and only within 500 m of it.
                If Not (DrawParam.FlagCM) AndAlso DrawParam.CamMode <> CAMMODE_BM AndAlso VSizeD(VSubD(DrawParam.PosCam, DrawParam.StatBM.pos)) <= 500 Then
                    ' Each arrow points along its force and is a tenth of RCam long, so every
                    ' arrow has the same length; the label carries the size.
                    VtxGND = VAddD(DrawParam.StatBM.pos, VScaleD(VNormD(DrawParam.VecAeroBrake), RCam * 0.1))
                    VtxPntT2 = VAddD(DrawParam.StatBM.pos, VScaleD(VNormD(DrawParam.VecBst), RCam * 0.1))
                    VtxPntT3 = VAddD(DrawParam.StatBM.pos, VScaleD(VNormD(DrawParam.VecBstH), RCam * 0.1))
                    VtxPntT4 = VAddD(DrawParam.StatBM.pos, VScaleD(VNormD(DrawParam.VecBstS), RCam * 0.1))
                    VtxPntT5 = VAddD(DrawParam.StatBM.pos, VScaleD(VNormD(DrawParam.VecBstU), RCam * 0.1))
                    VtxPntT6 = VAddD(DrawParam.StatBM.pos, VScaleD(VNormD(DrawParam.VecCentri), RCam * 0.1))
                    VtxPntT7 = VAddD(DrawParam.StatBM.pos, VScaleD(VNormD(DrawParam.VecCoriolis), RCam * 0.1))
                    VtxPntT1 = VAddD(DrawParam.StatBM.pos, VScaleD(VNormD(DrawParam.VecGravity), RCam * 0.1))

                    ' In the boost phase nothing is drawn at time 0; the other phases draw from
                    ' time 0 on.
                    If (DrawParam.Phase = PHASE_BOOST AndAlso DrawParam.TimeCount > 0) OrElse (DrawParam.Phase <> PHASE_BOOST) Then

                        ' Zero vectors are skipped. The label shows 10000 times the stored size
                        ' divided by GRAVITY, the same factor as DT2_INVERSE. Example: a stored
                        ' size of 0.000980665 reads 1.000G.
                        If DrawParam.FlagDraw(CHKINDEX_ACCEL_AEROBRAKE) AndAlso (DrawParam.VecAeroBrake.x <> 0 OrElse DrawParam.VecAeroBrake.y <> 0 OrElse DrawParam.VecAeroBrake.z <> 0) Then
                            DX.DrawLine3DD(DrawParam.StatBM.pos, VtxGND, COLOR_GOLD)
                            ' The label is placed GUIDE_STR_FACTOR of the arrow tip's offset from
                            ' PosGaze beyond the tip.
                            DrawStringWithFont3D(VAddD(VtxGND, VScaleD(VSubD(VtxGND, DrawParam.PosGaze), GUIDE_STR_FACTOR)), -5, -5, DrawParam.PosCam, DrawParam.PosGaze, "空気抵抗:" & (10000 * VSizeD(DrawParam.VecAeroBrake) / GRAVITY).ToString("0.000") & "G", Font1, COLOR_GOLD, MD_FALSE, DrawParam.ModelID)
                        End If

                        If DrawParam.FlagDraw(CHKINDEX_ACCEL_BOOSTER) AndAlso (DrawParam.VecBst.x <> 0 OrElse DrawParam.VecBst.y <> 0 OrElse DrawParam.VecBst.z <> 0) Then
                            DX.DrawLine3DD(DrawParam.StatBM.pos, VtxPntT2, COLOR_GOLD)
                            DrawStringWithFont3D(VAddD(VtxPntT2, VScaleD(VSubD(VtxPntT2, DrawParam.PosGaze), GUIDE_STR_FACTOR)), -5, -5, DrawParam.PosCam, DrawParam.PosGaze, "ブースター推力:" & (10000 * VSizeD(DrawParam.VecBst) / GRAVITY).ToString("0.000") & "G", Font1, COLOR_GOLD, MD_FALSE, DrawParam.ModelID)

                        End If

                        ' The three thruster components each get their own arrow and label, so
                        ' each can be toggled separately.
                        If DrawParam.FlagDraw(CHKINDEX_ACCEL_THRUST_BF) AndAlso (DrawParam.VecBstH.x <> 0 OrElse DrawParam.VecBstH.y <> 0 OrElse DrawParam.VecBstH.z <> 0) Then
                            DX.DrawLine3DD(DrawParam.StatBM.pos, VtxPntT3, COLOR_GOLD)
                            DrawStringWithFont3D(VAddD(VtxPntT3, VScaleD(VSubD(VtxPntT3, DrawParam.PosGaze), GUIDE_STR_FACTOR)), -5, -5, DrawParam.PosCam, DrawParam.PosGaze, "スラスター推力(前後):" & (10000 * VSizeD(DrawParam.VecBstH) / GRAVITY).ToString("0.000") & "G", Font1, COLOR_GOLD, MD_FALSE, DrawParam.ModelID)
                        End If

                        If DrawParam.FlagDraw(CHKINDEX_ACCEL_THRUST_LR) AndAlso (DrawParam.VecBstS.x <> 0 OrElse DrawParam.VecBstS.y <> 0 OrElse DrawParam.VecBstS.z <> 0) Then
                            DX.DrawLine3DD(DrawParam.StatBM.pos, VtxPntT4, COLOR_GOLD)
                            DrawStringWithFont3D(VAddD(VtxPntT4, VScaleD(VSubD(VtxPntT4, DrawParam.PosGaze), GUIDE_STR_FACTOR)), -5, -5, DrawParam.PosCam, DrawParam.PosGaze, "スラスター推力(左右):" & (10000 * VSizeD(DrawParam.VecBstS) / GRAVITY).ToString("0.000") & "G", Font1, COLOR_GOLD, MD_FALSE, DrawParam.ModelID)
                        End If

                        If DrawParam.FlagDraw(CHKINDEX_ACCEL_THRUST_UD) AndAlso (DrawParam.VecBstU.x <> 0 OrElse DrawParam.VecBstU.y <> 0 OrElse DrawParam.VecBstU.z <> 0) Then
                            DX.DrawLine3DD(DrawParam.StatBM.pos, VtxPntT5, COLOR_GOLD)
                            DrawStringWithFont3D(VAddD(VtxPntT5, VScaleD(VSubD(VtxPntT5, DrawParam.PosGaze), GUIDE_STR_FACTOR)), -5, -5, DrawParam.PosCam, DrawParam.PosGaze, "スラスター推力(上下):" & (10000 * VSizeD(DrawParam.VecBstU) / GRAVITY).ToString("0.000") & "G", Font1, COLOR_GOLD, MD_FALSE, DrawParam.ModelID)
                        End If

                        If DrawParam.FlagDraw(CHKINDEX_ACCEL_CENTRIFUGE) AndAlso (DrawParam.VecCentri.x <> 0 OrElse DrawParam.VecCentri.y <> 0 OrElse DrawParam.VecCentri.z <> 0) Then
                            DX.DrawLine3DD(DrawParam.StatBM.pos, VtxPntT6, COLOR_GOLD)
                            DrawStringWithFont3D(VAddD(VtxPntT6, VScaleD(VSubD(VtxPntT6, DrawParam.PosGaze), GUIDE_STR_FACTOR)), -5, -5, DrawParam.PosCam, DrawParam.PosGaze, "遠心力:" & (10000 * VSizeD(DrawParam.VecCentri) / GRAVITY).ToString("0.000") & "G", Font1, COLOR_GOLD, MD_FALSE, DrawParam.ModelID)
                        End If

                        If DrawParam.FlagDraw(CHKINDEX_ACCEL_CORIOLIS) AndAlso (DrawParam.VecCoriolis.x <> 0 OrElse DrawParam.VecCoriolis.y <> 0 OrElse DrawParam.VecCoriolis.z <> 0) Then
                            DX.DrawLine3DD(DrawParam.StatBM.pos, VtxPntT7, COLOR_GOLD)
                            DrawStringWithFont3D(VAddD(VtxPntT7, VScaleD(VSubD(VtxPntT7, DrawParam.PosGaze), GUIDE_STR_FACTOR)), -5, -5, DrawParam.PosCam, DrawParam.PosGaze, "コリオリ力:" & (10000 * VSizeD(DrawParam.VecCoriolis) / GRAVITY).ToString("0.000") & "G", Font1, COLOR_GOLD, MD_FALSE, DrawParam.ModelID)
                        End If

                        If DrawParam.FlagDraw(CHKINDEX_ACCEL_GRAVITY) AndAlso (DrawParam.VecGravity.x <> 0 OrElse DrawParam.VecGravity.y <> 0 OrElse DrawParam.VecGravity.z <> 0) Then
                            DX.DrawLine3DD(DrawParam.StatBM.pos, VtxPntT1, COLOR_GOLD)
                            DrawStringWithFont3D(VAddD(VtxPntT1, VScaleD(VSubD(VtxPntT1, DrawParam.PosGaze), GUIDE_STR_FACTOR)), -5, -5, DrawParam.PosCam, DrawParam.PosGaze, "重力:" & (10000 * VSizeD(DrawParam.VecGravity) / GRAVITY).ToString("0.000") & "G", Font1, COLOR_GOLD, MD_FALSE, DrawParam.ModelID)
                        End If
                    End If
                End If

                'IntelliMissileTrail
                If DrawParam.FlagDraw(CHKINDEX_TRAIL_IM) Then
                    ' The interceptor trail joins the current position to VtxIMTrailStart, then
                    ' draws the stored strip with Length - 1 vertices.
                    DX.DrawLine3DD(DrawParam.StatIM.pos, DrawParam.VtxIMTrailStart, COLOR_CYAN)
                    DX.DrawPrimitive3D(DrawParam.VtxIMTraject, DrawParam.VtxIMTraject.Length - 1, DX.DX_PRIMTYPE_LINESTRIP, DX.DX_NONE_GRAPH, MD_FALSE)
                End If
                'IntelliMissileTrail_Surface
                If DrawParam.FlagDraw(CHKINDEX_ROUTE_IM) Then
                    ' The interceptor's surface-track strip, also passed Length - 1 as its vertex
                    ' count.
                    DX.DrawPrimitive3D(DrawParam.VtxIMTjctSur, DrawParam.VtxIMTjctSur.Length - 1, DX.DX_PRIMTYPE_LINESTRIP, DX.DX_NONE_GRAPH, MD_FALSE)
                End If


                'IntelliMissileInitialPos
                If DrawParam.FlagDraw(CHKINDEX_SYMBOL_START_IM) Then
                    ' The interceptor's launch point, marked with a cyan cross.
                    DrawCross3D(DrawParam.VtxIMIni, DrawParam.PosCam, DrawParam.PosGaze, COLOR_CYAN, MD_FALSE)
                End If

                If DrawParam.CamMode <> CAMMODE_IM Then
                    ' The exhaust is drawn along the interceptor's own heading, because IMStat has
                    ' no separate thrust direction.
                    DrawMissile3D(DrawParam.StatIM.pos, 2, 0.4, DrawParam.StatIM.hdg, DrawParam.StatIM.hdg, COLOR_CYAN, COLOR_RED, DrawParam.StatIM.flagbst)
                    If DrawParam.FlagDraw(CHKINDEX_MARKER_IM) Then
                        ' OBJECT_IM is also drawn as a triangle.
                        DrawMarker3D(DrawParam.StatIM.pos, DrawParam.PosCam, DrawParam.PosGaze, OBJECT_IM, COLOR_CYAN, MD_FALSE, DrawParam.ModelID)
                        If DrawParam.StatIM.flagbst Then
                            DrawStringWithFont3D(DrawParam.StatIM.pos, -15, -15, DrawParam.PosCam, DrawParam.PosGaze, "B", Font1, COLOR_CYAN, MD_FALSE, DrawParam.ModelID)
                        End If
                        If DrawParam.StatIM.flagkw Then
                            DrawStringWithFont3D(DrawParam.StatIM.pos, -15, -15, DrawParam.PosCam, DrawParam.PosGaze, "K", Font1, COLOR_CYAN, MD_FALSE, DrawParam.ModelID)
                        End If
                    End If
                End If


                If DrawParam.FlagDraw(CHKINDEX_MARKER_RDS) AndAlso DrawParam.CamMode <> CAMMODE_RDS Then
                    ' Radar markers use the other shape codes and are therefore drawn as squares.
                    DrawMarker3D(DrawParam.VtxRDR(0), DrawParam.PosCam, DrawParam.PosGaze, OBJECT_RDS, COLOR_CYAN, MD_FALSE, DrawParam.ModelID)
                End If
                If DrawParam.ControlMode <> CONTROLMODE_DIRECT AndAlso DrawParam.FlagDraw(CHKINDEX_MARKER_RDE) AndAlso DrawParam.CamMode <> CAMMODE_RDE Then
                    DrawMarker3D(DrawParam.VtxRDR(1), DrawParam.PosCam, DrawParam.PosGaze, OBJECT_RDE, COLOR_YGREEN, MD_FALSE, DrawParam.ModelID)
                End If
                If DrawParam.FlagDraw(CHKINDEX_SYMBOL_ENG) Then
                    ' The engagement point gets a cross in light red even when it is the zero
                    ' vector.
                    DrawCross3D(DrawParam.VtxEngPnt, DrawParam.PosCam, DrawParam.PosGaze, COLOR_LRED, MD_FALSE)
                End If
                If DrawParam.FlagDraw(CHKINDEX_SYMBOL_TGT) Then
                    DrawCross3D(DrawParam.VtxBMTgt, DrawParam.PosCam, DrawParam.PosGaze, COLOR_ORANGE, MD_FALSE)
                End If
                ' The guide spokes and gaze cross are only for the free camera aimed at a ground
                ' point. The spokes come from the shared GazeMoveMode, not from DrawParam.
                If DrawParam.CamMode = CAMMODE_ROT And DrawParam.GazeMode = GAZEMODE_GND Then
                    If DrawParam.FlagDraw(CHKINDEX_GUIDE) Then
                        DrawGuide3D(GUIDE_LENGTH_FACTOR, GazeMoveMode)
                    End If
                    If DrawParam.FlagDraw(CHKINDEX_SYMBOL_GAZE) Then
                        DrawCross3D(DrawParam.PosGaze, DrawParam.PosCam, DrawParam.PosGaze, COLOR_WHITE, MD_FALSE)
                    End If
                End If


                'Distance IntelliMissileAndBallisticMissile 
                If DrawParam.FlagDraw(CHKINDEX_DISTANCE_BM) And DrawParam.FlagDraw(CHKINDEX_MARKER_BM) Then
                    ' Distances are measured from the camera and printed in kilometres with three
                    ' decimals; each needs its object's marker or symbol switch as well.
                    DrawStringWithFont3D(DrawParam.StatBM.pos, 0, -20, DrawParam.PosCam, DrawParam.PosGaze, (0.001 * VSizeD(VSubD(DrawParam.PosCam, DrawParam.StatBM.pos))).ToString("0.000") & "km", Font2, COLOR_YELLOW, MD_FALSE, DrawParam.ModelID)
                End If

                If DrawParam.FlagDraw(CHKINDEX_DISTANCE_IM) And DrawParam.FlagDraw(CHKINDEX_MARKER_IM) Then
                    ' The pixel offsets differ between objects so that labels drawn at nearby
                    ' points do not overlap.
                    DrawStringWithFont3D(DrawParam.StatIM.pos, 8, 5, DrawParam.PosCam, DrawParam.PosGaze, (0.001 * VSizeD(VSubD(DrawParam.PosCam, DrawParam.StatIM.pos))).ToString("0.000") & "km", Font2, COLOR_CYAN, MD_FALSE, DrawParam.ModelID)
                End If

                If DrawParam.FlagDraw(CHKINDEX_DISTANCE_RS) And DrawParam.FlagDraw(CHKINDEX_MARKER_RDS) Then
                    DrawStringWithFont3D(DrawParam.VtxRDR(0), 8, -5, DrawParam.PosCam, DrawParam.PosGaze, (0.001 * VSizeD(VSubD(DrawParam.PosCam, DrawParam.VtxRDR(0)))).ToString("0.000") & "km", Font2, COLOR_CYAN, MD_FALSE, DrawParam.ModelID)
                End If

                If DrawParam.ControlMode <> CONTROLMODE_DIRECT Then
                    If DrawParam.FlagDraw(CHKINDEX_DISTANCE_RE) And DrawParam.FlagDraw(CHKINDEX_MARKER_RDE) Then
                        DrawStringWithFont3D(DrawParam.VtxRDR(1), 8, -5, DrawParam.PosCam, DrawParam.PosGaze, (0.001 * VSizeD(VSubD(DrawParam.PosCam, DrawParam.VtxRDR(1)))).ToString("0.000") & "km", Font2, COLOR_YGREEN, MD_FALSE, DrawParam.ModelID)
                    End If
                End If


                If DrawParam.FlagDraw(CHKINDEX_DISTANCE_START_BM) And DrawParam.FlagDraw(CHKINDEX_SYMBOL_START_BM) Then
                    DrawStringWithFont3D(DrawParam.VtxBMIni, 8, -5, DrawParam.PosCam, DrawParam.PosGaze, (0.001 * VSizeD(VSubD(DrawParam.PosCam, DrawParam.VtxBMIni))).ToString("0.000") & "km", Font2, COLOR_YELLOW, MD_FALSE, DrawParam.ModelID)
                End If

                If DrawParam.FlagDraw(CHKINDEX_DISTANCE_START_IM) And DrawParam.FlagDraw(CHKINDEX_SYMBOL_START_IM) Then
                    DrawStringWithFont3D(DrawParam.VtxIMIni, 8, -5, DrawParam.PosCam, DrawParam.PosGaze, (0.001 * VSizeD(VSubD(DrawParam.PosCam, DrawParam.VtxIMIni))).ToString("0.000") & "km", Font2, COLOR_CYAN, MD_FALSE, DrawParam.ModelID)
                End If

                ' A zero engagement point is treated as no point, the value CalcEngPnt2 returns
                ' when it finds none.
                If Not (DrawParam.VtxEngPnt.x = 0 And DrawParam.VtxEngPnt.y = 0 And DrawParam.VtxEngPnt.z = 0) AndAlso (DrawParam.FlagDraw(CHKINDEX_DISTANCE_ENG) And DrawParam.FlagDraw(CHKINDEX_SYMBOL_ENG)) Then
                    DrawStringWithFont3D(DrawParam.VtxEngPnt, 8, -5, DrawParam.PosCam, DrawParam.PosGaze, (0.001 * VSizeD(VSubD(DrawParam.PosCam, DrawParam.VtxEngPnt))).ToString("0.000") & "km", Font2, COLOR_LRED, MD_FALSE, DrawParam.ModelID)
                End If

                If Not (DrawParam.VtxBMTgt.x = 0 And DrawParam.VtxBMTgt.y = 0 And DrawParam.VtxBMTgt.z = 0) AndAlso (DrawParam.FlagDraw(CHKINDEX_DISTANCE_TGT) And DrawParam.FlagDraw(CHKINDEX_SYMBOL_TGT)) Then
                    DrawStringWithFont3D(DrawParam.VtxBMTgt, 8, -5, DrawParam.PosCam, DrawParam.PosGaze, (0.001 * VSizeD(VSubD(DrawParam.PosCam, DrawParam.VtxBMTgt))).ToString("0.000") & "km", Font2, COLOR_ORANGE, MD_FALSE, DrawParam.ModelID)
                End If

                If DrawParam.ModeDistance >= DISTANCE_POS1 AndAlso Not (DrawParam.VtxMeasure(1).x = 0 And DrawParam.VtxMeasure(1).y = 0 And DrawParam.VtxMeasure(1).z = 0) Then
                    ' The measurement arc is drawn once the end point is non-zero.
                    DrawGreatCircle(DrawParam.VtxMeasure(0), DrawParam.VtxMeasure(1), COLOR_WHITE)
                End If

                ' This slice is laid over the back buffer before the next, nearer slice is drawn.
                DX.SetDrawScreen(DX.DX_SCREEN_BACK)
                DX.DrawGraph(0, 0, ScreenHandle, DX.TRUE)

            Next i

            ' The HUD and everything after it are drawn once, after the slices, so they sit above
            ' the scene.
            If DrawParam.FlagDraw(CHKINDEX_HUD) Then
                Select Case DrawParam.CamMode
                    Case CAMMODE_IM, CAMMODE_RDS
                        ' DrawHUD gets the camera position and view direction, so the tapes show
                        ' the camera's own heading and pitch; the colour follows the object the
                        ' camera rides.
                        DrawHUD(DrawParam.PosCam, VSubD(DrawParam.PosGaze, DrawParam.PosCam), COLOR_CYAN, Pict, True)
                    Case CAMMODE_BM
                        DrawHUD(DrawParam.PosCam, VSubD(DrawParam.PosGaze, DrawParam.PosCam), COLOR_YELLOW, Pict, True)
                    Case CAMMODE_RDE
                        DrawHUD(DrawParam.PosCam, VSubD(DrawParam.PosGaze, DrawParam.PosCam), COLOR_YGREEN, Pict, True)
                    Case Else
                        DrawHUD(DrawParam.PosCam, VSubD(DrawParam.PosGaze, DrawParam.PosCam), COLOR_WHITE, Pict, True)
                End Select
            End If

            Select Case Pict
                Case DRAWAREA_SIM
                    ' The bottom strip and right column are painted gray over the scene to form
                    ' the panels.
                    DX.DrawBox(0, (FormSim.DispWindow.Size.Height - HEIGHT_INFOAREA_SIM), FormSim.DispWindow.Size.Width, FormSim.DispWindow.Size.Height, COLOR_GRAY, MD_TRUE)
                    DX.DrawBox((FormSim.DispWindow.Size.Width - WIDTH_INFOAREA_SIM), 0, FormSim.DispWindow.Size.Width, FormSim.DispWindow.Size.Height, COLOR_GRAY, MD_TRUE)
                    ' InfoLeft is the left edge of the right panel and StripTop the top of the bottom
                    ' panel; the text rows below are offsets from them.
                    InfoLeft = (FormSim.DispWindow.Size.Width - WIDTH_INFOAREA_SIM) + 1
                    InfoTop = 1
                    StripLeft = 1
                    StripTop = (FormSim.DispWindow.Size.Height - HEIGHT_INFOAREA_SIM) + 1
                Case DRAWAREA_REPLAY
                    DX.DrawBox(0, (FormReplay.DispWindow.Size.Height - HEIGHT_INFOAREA_SIM), FormReplay.DispWindow.Size.Width, FormReplay.DispWindow.Size.Height, COLOR_GRAY, MD_TRUE)
                    DX.DrawBox((FormReplay.DispWindow.Size.Width - WIDTH_INFOAREA_SIM), 0, FormReplay.DispWindow.Size.Width, FormReplay.DispWindow.Size.Height, COLOR_GRAY, MD_TRUE)
                    InfoLeft = (FormReplay.DispWindow.Size.Width - WIDTH_INFOAREA_SIM) + 1
                    InfoTop = 1
                    StripLeft = 1
                    StripTop = (FormReplay.DispWindow.Size.Height - HEIGHT_INFOAREA_SIM) + 1
            End Select

            Select Case DrawParam.ModeDistance
                ' Prompts sit one strip height above StripTop, and the bearing and distance rows
                ' 40 and 20 px above it.
                Case DISTANCE_NOPOS
                    DX.DrawString(1, StripTop - HEIGHT_INFOAREA_SIM, "地球を左クリック又は右クリックメニューで始点を指定", COLOR_WHITE)
                Case DISTANCE_POS1
                    DX.DrawString(1, StripTop - HEIGHT_INFOAREA_SIM, "地球を左クリック又は右クリックメニューで終点を指定", COLOR_WHITE)
                    If Not (DrawParam.VtxMeasure(1).x = 0 And DrawParam.VtxMeasure(1).y = 0 And DrawParam.VtxMeasure(1).z = 0) Then
                        ' The bearing from the first point to the second comes from
                        ' GetDirectionFrom1to2, in degrees from 0 up to 360.
                        DX.DrawString(1, StripTop - 40, "方位:" & (R2D * GetDirectionFrom1to2(DrawParam.VtxMeasure(0), DrawParam.VtxMeasure(1))).ToString("0.0") & "度", COLOR_WHITE)
                        ' The distance is the great-circle arc on the RADIUS sphere, in
                        ' kilometres.
                        DX.DrawString(1, StripTop - 20, "距離:" & (0.001 * GetDownrangeBetween2Pnt(DrawParam.VtxMeasure(0), DrawParam.VtxMeasure(1))).ToString("0.000") & "km", COLOR_WHITE)
                    End If
                Case DISTANCE_POS2
                    DX.DrawString(1, StripTop - HEIGHT_INFOAREA_SIM, "地球を左クリックで始点と終点をリセット", COLOR_WHITE)
                    ' In POS2 both points are set, so bearing and distance are shown without
                    ' checking them.
                    DX.DrawString(1, StripTop - 40, "方位:" & (R2D * GetDirectionFrom1to2(DrawParam.VtxMeasure(0), DrawParam.VtxMeasure(1))).ToString("0.0") & "度", COLOR_WHITE)
                    DX.DrawString(1, StripTop - 20, "距離:" & (0.001 * GetDownrangeBetween2Pnt(DrawParam.VtxMeasure(0), DrawParam.VtxMeasure(1))).ToString("0.000") & "km", COLOR_WHITE)
            End Select

            '**************************************
            'Infomation Area
            '**************************************
            'BallisticMissile
            'SetName

            DX.DrawStringToHandle(InfoLeft, InfoTop, "標的ミサイル", COLOR_YELLOW, Font2)
            ' Panel rows are 12 px apart, with one empty row between sections.
            DX.DrawStringToHandle(InfoLeft, InfoTop + 12, "名称:" & BMName(DrawParam.IdxBM), COLOR_YELLOW, Font2)
            'SetPos
            DX.DrawStringToHandle(InfoLeft, InfoTop + 24, "位置:" & GetWorldGeoPos(DrawParam.StatBM.pos, GEOPOSMODE_LV2).Lat, COLOR_YELLOW, Font2)
            DX.DrawStringToHandle(InfoLeft, InfoTop + 36, "　　 " & GetWorldGeoPos(DrawParam.StatBM.pos, GEOPOSMODE_LV2).Lon, COLOR_YELLOW, Font2)
            ' Altitude is the distance from the centre minus RADIUS.
            DX.DrawStringToHandle(InfoLeft, InfoTop + 48, "高度:" & (0.001 * (VSizeD(DrawParam.StatBM.pos) - RADIUS)).ToString("0.000") & "km", COLOR_YELLOW, Font2)
            'SetVlc
            DX.DrawStringToHandle(InfoLeft, InfoTop + 60, "速度:" & (0.001 * VSizeD(DrawParam.StatBM.vecv)).ToString("0.000") & "km/s", COLOR_YELLOW, Font2)
            'SetHDG
            DX.DrawStringToHandle(InfoLeft, InfoTop + 72, "針路:" & (R2D * CalcArgAgainstSurface(DrawParam.StatBM.pos, DrawParam.StatBM.hdg).argh).ToString("0.000") & "度", COLOR_YELLOW, Font2)
            ' Heading and elevation come from CalcArgAgainstSurface of hdg at pos, converted to
            ' degrees.
            DX.DrawStringToHandle(InfoLeft, InfoTop + 84, "仰角:" & (R2D * CalcArgAgainstSurface(DrawParam.StatBM.pos, DrawParam.StatBM.hdg).argv).ToString("0.000") & "度", COLOR_YELLOW, Font2)

            'IntelliMissile
            'SetName
            DX.DrawStringToHandle(InfoLeft, InfoTop + 108, "迎撃ミサイル", COLOR_CYAN, Font2)
            DX.DrawStringToHandle(InfoLeft, InfoTop + 120, "名称:" & IMName(DrawParam.IdxIM), COLOR_CYAN, Font2)
            DX.DrawStringToHandle(InfoLeft, InfoTop + 132, "タイプ:" & IMTypeName(DrawParam.IdxTypeIM), COLOR_CYAN, Font2)
            'SetPos
            DX.DrawStringToHandle(InfoLeft, InfoTop + 144, "位置:" & GetWorldGeoPos(DrawParam.StatIM.pos, GEOPOSMODE_LV2).Lat, COLOR_CYAN, Font2)
            DX.DrawStringToHandle(InfoLeft, InfoTop + 156, "　   " & GetWorldGeoPos(DrawParam.StatIM.pos, GEOPOSMODE_LV2).Lon, COLOR_CYAN, Font2)
            DX.DrawStringToHandle(InfoLeft, InfoTop + 168, "高度:" & (0.001 * (VSizeD(DrawParam.StatIM.pos) - RADIUS)).ToString("0.000") & "km", COLOR_CYAN, Font2)
            'SetVlc
            DX.DrawStringToHandle(InfoLeft, InfoTop + 180, "速度:" & (0.001 * DrawParam.StatIM.v).ToString("0.000") & "km/s", COLOR_CYAN, Font2)
            'SetHDG
            DX.DrawStringToHandle(InfoLeft, InfoTop + 192, "針路:" & (R2D * CalcArgAgainstSurface(DrawParam.StatIM.pos, DrawParam.StatIM.hdg).argh).ToString("0.000") & "度", COLOR_CYAN, Font2)
            ' The same conversion is applied to the interceptor's heading.
            DX.DrawStringToHandle(InfoLeft, InfoTop + 204, "仰角:" & (R2D * CalcArgAgainstSurface(DrawParam.StatIM.pos, DrawParam.StatIM.hdg).argv).ToString("0.000") & "度", COLOR_CYAN, Font2)

            'SetRadarPos
            DX.DrawStringToHandle(InfoLeft, InfoTop + 228, "自己レーダー", COLOR_CYAN, Font2)
            ' Radar 0's height is shown the same way, from its distance to the centre.
            DX.DrawStringToHandle(InfoLeft, InfoTop + 240, "位置:" & GetWorldGeoPos(DrawParam.VtxRDR(0), GEOPOSMODE_LV2).Lat, COLOR_CYAN, Font2)
            DX.DrawStringToHandle(InfoLeft, InfoTop + 252, "　　 " & GetWorldGeoPos(DrawParam.VtxRDR(0), GEOPOSMODE_LV2).Lon, COLOR_CYAN, Font2)
            DX.DrawStringToHandle(InfoLeft, InfoTop + 264, "標高:" & (0.001 * (VSizeD(DrawParam.VtxRDR(0)) - RADIUS)).ToString("0.000") & "km", COLOR_CYAN, Font2)
            ' Range is shown in whole kilometres.
            DX.DrawStringToHandle(InfoLeft, InfoTop + 276, "探知距離:" & (0.001 * DrawParam.RDRange(0)).ToString("0") & "km", COLOR_CYAN, Font2)
            If DrawParam.FlagFound(0) Then
                DX.DrawStringToHandle(InfoLeft, InfoTop + 288, "探知状態:探知", COLOR_CYAN, Font2)
            Else
                DX.DrawStringToHandle(InfoLeft, InfoTop + 288, "探知状態:未探知", COLOR_CYAN, Font2)
            End If


            DX.DrawStringToHandle(InfoLeft, InfoTop + 312, "外部レーダー", COLOR_YGREEN, Font2)
            If DrawParam.ControlMode <> CONTROLMODE_DIRECT Then
                'SetRadarPos
                DX.DrawStringToHandle(InfoLeft, InfoTop + 324, "位置:" & GetWorldGeoPos(DrawParam.VtxRDR(1), GEOPOSMODE_LV2).Lat, COLOR_YGREEN, Font2)
                DX.DrawStringToHandle(InfoLeft, InfoTop + 336, "　　 " & GetWorldGeoPos(DrawParam.VtxRDR(1), GEOPOSMODE_LV2).Lon, COLOR_YGREEN, Font2)
                DX.DrawStringToHandle(InfoLeft, InfoTop + 348, "標高:" & (0.001 * (VSizeD(DrawParam.VtxRDR(1)) - RADIUS)).ToString("0.000") & "km", COLOR_YGREEN, Font2)
                DX.DrawStringToHandle(InfoLeft, InfoTop + 360, "探知距離:" & (0.001 * DrawParam.RDRange(1)).ToString("0") & "km", COLOR_YGREEN, Font2)
                If DrawParam.FlagFound(1) Then
                    DX.DrawStringToHandle(InfoLeft, InfoTop + 372, "探知状態:探知", COLOR_YGREEN, Font2)
                Else
                    DX.DrawStringToHandle(InfoLeft, InfoTop + 372, "探知状態:未探知", COLOR_YGREEN, Font2)
                End If
            End If

            DX.DrawStringToHandle(InfoLeft, InfoTop + 396, "予想着弾点", COLOR_ORANGE, Font2)
            ' The predicted impact point is listed only when it is non-zero.
            If Not (DrawParam.VtxBMTgt.x = 0 And DrawParam.VtxBMTgt.y = 0 And DrawParam.VtxBMTgt.z = 0) Then
                'VtxTgt
                DX.DrawStringToHandle(InfoLeft, InfoTop + 408, "位置:" & GetWorldGeoPos(DrawParam.VtxBMTgt, GEOPOSMODE_LV2).Lat, COLOR_ORANGE, Font2)
                DX.DrawStringToHandle(InfoLeft, InfoTop + 420, "     " & GetWorldGeoPos(DrawParam.VtxBMTgt, GEOPOSMODE_LV2).Lon, COLOR_ORANGE, Font2)
            End If

            DX.DrawStringToHandle(InfoLeft, InfoTop + 444, "予想迎撃点", COLOR_LRED, Font2)
            ' The engagement point follows the same non-zero rule, with its height added.
            If Not (DrawParam.VtxEngPnt.x = 0 And DrawParam.VtxEngPnt.y = 0 And DrawParam.VtxEngPnt.z = 0) Then
                'VtxEngPnt
                DX.DrawStringToHandle(InfoLeft, InfoTop + 456, "位置:" & GetWorldGeoPos(DrawParam.VtxEngPnt, GEOPOSMODE_LV2).Lat, COLOR_LRED, Font2)
                DX.DrawStringToHandle(InfoLeft, InfoTop + 468, "     " & GetWorldGeoPos(DrawParam.VtxEngPnt, GEOPOSMODE_LV2).Lon, COLOR_LRED, Font2)
                DX.DrawStringToHandle(InfoLeft, InfoTop + 480, "高度:" & (0.001 * (VSizeD(DrawParam.VtxEngPnt) - RADIUS)).ToString("0.000") & "km", COLOR_LRED, Font2)
            End If

            'PosCam
            DX.DrawStringToHandle(InfoLeft, InfoTop + 504, "カメラ", COLOR_WHITE, Font2)
            DX.DrawStringToHandle(InfoLeft, InfoTop + 516, "位置:" & GetWorldGeoPos(DrawParam.PosCam, GEOPOSMODE_LV2).Lat, COLOR_WHITE, Font2)
            DX.DrawStringToHandle(InfoLeft, InfoTop + 528, "     " & GetWorldGeoPos(DrawParam.PosCam, GEOPOSMODE_LV2).Lon, COLOR_WHITE, Font2)
            DX.DrawStringToHandle(InfoLeft, InfoTop + 540, "高度:" & (0.001 * (VSizeD(DrawParam.PosCam) - RADIUS)).ToString("0.000") & "km", COLOR_WHITE, Font2)
            'DistToLook
            If DrawParam.CamMode = CAMMODE_ROT Then
                ' The distance to the gaze point is shown only for the free camera.
                DX.DrawStringToHandle(InfoLeft, InfoTop + 552, "注視点まで:" & (0.001 * VSizeD(VSubD(DrawParam.PosGaze, DrawParam.PosCam))).ToString("0.000") & "km", COLOR_WHITE, Font2)
            End If

            If DrawParam.FlagAutoFire Then
                DX.DrawStringToHandle(1, StripTop, "発射モード:オート", COLOR_WHITE, Font2)
            Else
                DX.DrawStringToHandle(1, StripTop, "発射モード:マニュアル", COLOR_WHITE, Font2)
            End If

            'Mode
            Select Case DrawParam.ControlMode
                Case CONTROLMODE_DIRECT
                    DX.DrawStringToHandle(1, StripTop + 12, "管制モード:直接管制", COLOR_WHITE, Font2)
                Case CONTROLMODE_LOR
                    DX.DrawStringToHandle(1, StripTop + 12, "管制モード:LOR", COLOR_WHITE, Font2)
                Case CONTROLMODE_EOR
                    DX.DrawStringToHandle(1, StripTop + 12, "管制モード:EOR", COLOR_WHITE, Font2)
            End Select

            If DrawParam.FlagCM Then
                DX.DrawStringToHandle(1, StripTop + 24, "巡航ミサイルモード:ON", COLOR_WHITE, Font2)
            Else
                DX.DrawStringToHandle(1, StripTop + 24, "巡航ミサイルモード:OFF", COLOR_WHITE, Font2)
            End If

            If DrawParam.FlagAB Then
                DX.DrawStringToHandle(1, StripTop + 36, "空気抵抗:あり", COLOR_WHITE, Font2)
            Else
                DX.DrawStringToHandle(1, StripTop + 36, "空気抵抗:なし", COLOR_WHITE, Font2)
            End If

            If DrawParam.FlagEarthRot Then
                DX.DrawStringToHandle(1, StripTop + 48, "自転の影響:あり", COLOR_WHITE, Font2)
            Else
                DX.DrawStringToHandle(1, StripTop + 48, "自転の影響:なし", COLOR_WHITE, Font2)
            End If

            'Status
            DX.DrawStringToHandle(171, StripTop, "現在の状況:" & SimStat(DrawParam.SimStat), COLOR_WHITE, Font2)
            ' The straight-line distance between the two missiles, used by the readouts below and
            ' by the time-to-hit estimate.
            DistMissile = VSizeD(VSubD(DrawParam.StatBM.pos, DrawParam.StatIM.pos))

            ' Engagement readouts appear only after the interceptor has launched.
            If DrawParam.StatIM.flaglaunch Then
                DX.DrawStringToHandle(171, StripTop + 12, "誘導状態:" & GuideStat(DrawParam.StatIM.guidestat), COLOR_WHITE, Font2)
                ' Below CAM_DIST_MIN_MAP, 1000 m, the gap is shown in metres; from there up it is
                ' shown in kilometres.
                If DistMissile < CAM_DIST_MIN_MAP Then
                    DX.DrawStringToHandle(171, StripTop + 24, "ミサイル間の距離:" & DistMissile.ToString("0.000") & "m", COLOR_WHITE, Font2)
                Else
                    DX.DrawStringToHandle(171, StripTop + 24, "ミサイル間の距離:" & (0.001 * DistMissile).ToString("0.000") & "km", COLOR_WHITE, Font2)
                End If
                ' The interceptor's velocity is rebuilt as hdg times v, because IMStat stores
                ' speed and direction separately.
                DX.DrawStringToHandle(171, StripTop + 36, "ミサイル間の相対速度:" & (0.001 * VSizeD(VSubD(DrawParam.StatBM.vecv, VScaleD(DrawParam.StatIM.hdg, DrawParam.StatIM.v)))).ToString("0.000") & "km/s", COLOR_WHITE, Font2)
                ' When either velocity is zero, VGetCosD divides 0 by 0 and Acos returns NaN, so
                ' the angle text is left blank.
                If Not (Double.IsInfinity(Math.Acos(VGetCosD(DrawParam.StatBM.vecv, VScaleD(DrawParam.StatIM.hdg, DrawParam.StatIM.v)))) Or Double.IsNaN(Math.Acos(VGetCosD(DrawParam.StatBM.vecv, VScaleD(DrawParam.StatIM.hdg, DrawParam.StatIM.v))))) Then
                    DX.DrawStringToHandle(171, StripTop + 48, "ミサイル同士の交差角度:" & (R2D * Math.Acos(VGetCosD(DrawParam.StatBM.vecv, VScaleD(DrawParam.StatIM.hdg, DrawParam.StatIM.v)))).ToString("0.000") & "度", COLOR_WHITE, Font2)
                Else
                    DX.DrawStringToHandle(171, StripTop + 48, "ミサイル同士の交差角度:", COLOR_WHITE, Font2)
                End If
                ' The target's angular rate is converted to degrees per second.
                DX.DrawStringToHandle(411, StripTop, "標的ミサイルの角速度:" & (R2D * (DrawParam.AngularV)).ToString("0.000") & "度/s", COLOR_WHITE, Font2)
                ' The required turn rate is CNav times the target's angular rate.
                DX.DrawStringToHandle(411, StripTop + 12, "迎撃ミサイルの必要旋回速度:" & (DrawParam.CNav * R2D * DrawParam.AngularV).ToString("0.000") & "度/s", COLOR_WHITE, Font2)
                If Not (Double.IsInfinity(DrawParam.MaxTurnIM) Or Double.IsNaN(DrawParam.MaxTurnIM)) Then
                    ' MaxTurnIM is an angle per DT2 step, so DT2_INVERSE turns it into a rate.
                    ' Example: 1e-5 rad per step is 0.1 rad/s, about 5.730 degrees per second.
                    DX.DrawStringToHandle(411, StripTop + 24, "迎撃ミサイルの最大旋回速度:" & (DrawParam.MaxTurnIM * R2D * DT2_INVERSE).ToString("0.000") & "度/s", COLOR_WHITE, Font2)
                Else
                    DX.DrawStringToHandle(411, StripTop + 24, "迎撃ミサイルの最大旋回速度:", COLOR_WHITE, Font2)
                End If
                ' DistNearest is squared: 1,000,000 m^2 is 1000 m, so the display switches to
                ' kilometres above 1 km.
                If DrawParam.DistNearest <= 1000000 Then
                    DX.DrawStringToHandle(411, StripTop + 36, "ミサイル間の最接近距離:" & Math.Sqrt(DrawParam.DistNearest).ToString("0.000") & "m", COLOR_WHITE, Font2)
                Else
                    DX.DrawStringToHandle(411, StripTop + 36, "ミサイル間の最接近距離:" & (0.001 * Math.Sqrt(DrawParam.DistNearest)).ToString("0.000") & "km", COLOR_WHITE, Font2)
                End If
                ' The hit threshold is also stored squared.
                DX.DrawStringToHandle(411, StripTop + 48, "命中判定:" & Math.Sqrt(DrawParam.HitThreshSq).ToString("0.0") & "m", COLOR_WHITE, Font2)
            End If

            '時間
            DX.DrawStringToHandle(InfoLeft, StripTop, "現在時刻:" & (DrawParam.TimeCount * DT2).ToString("0.0") & "秒", COLOR_WHITE, Font2)
            ' Both time rows count DT2 steps of 0.1 ms. Example: TimeCount 123456 reads 12.3 s,
            ' and the engagement time is the steps since TimeIMLaunch.
            If DrawParam.StatIM.flaglaunch Then
                DX.DrawStringToHandle(InfoLeft, StripTop + 12, "交戦時間:" & (DT2 * (DrawParam.TimeCount - DrawParam.TimeIMLaunch)).ToString("0.0") & "秒", COLOR_WHITE, Font2)
                ' The missile distance divided by the relative speed, which assumes the closing
                ' speed stays as it is now.
                DX.DrawStringToHandle(InfoLeft, StripTop + 24, "命中まで:" & (DistMissile / VSizeD(VSubD(DrawParam.StatBM.vecv, VScaleD(DrawParam.StatIM.hdg, DrawParam.StatIM.v)))).ToString("0.0") & "秒", COLOR_WHITE, Font2)
            End If

            If DrawParam.FlagDraw(CHKINDEX_CURSORPOS) AndAlso Not (DrawParam.PosCursor3D.x = 0 And DrawParam.PosCursor3D.y = 0 And DrawParam.PosCursor3D.z = 0) Then
                ' A black box 101 x 23 px just above the cursor holds the latitude and longitude
                ' under it.
                DX.DrawBox(DrawParam.PosCursor2D.X, DrawParam.PosCursor2D.Y - 23, DrawParam.PosCursor2D.X + 101, DrawParam.PosCursor2D.Y, COLOR_BLACK, DX.TRUE)
                DX.DrawStringToHandle(DrawParam.PosCursor2D.X + 1, DrawParam.PosCursor2D.Y - 22, GetWorldGeoPos(DrawParam.PosCursor3D, GEOPOSMODE_LV2).Lat, COLOR_WHITE, Font2)
                DX.DrawStringToHandle(DrawParam.PosCursor2D.X + 1, DrawParam.PosCursor2D.Y - 10, GetWorldGeoPos(DrawParam.PosCursor3D, GEOPOSMODE_LV2).Lon, COLOR_WHITE, Font2)
            End If

            ' An exception anywhere in the frame goes to the empty Catch and skips the rest of the
            ' frame, including this flip.
            DX.ScreenFlip()

        Catch e As Exception

        End Try
    End Sub

    Public Shared Sub DrawStringWithFont3D(ByVal Pnt As DX.VECTOR_D, ByVal XShift As Integer, ByVal YShift As Integer, ByVal Cam As DX.VECTOR_D, ByVal Gaze As DX.VECTOR_D, ByVal str As String, ByVal Font As Integer, ByVal DrawColor As Integer, ByVal Transparent As Integer, ByVal ModelID As Integer)
        ' Draws a string at Pnt's screen position, shifted by XShift and YShift pixels. It is
        ' skipped when Pnt is behind the camera, when it is hidden behind ModelID and Transparent
        ' is MD_FALSE, or when it is outside the view clip. Both projections use whatever camera
        ' is set when it is called.
        Dim VecDrawFrom3To2 As DX.VECTOR_D
        Dim PosFrom3DTo2D As DX.VECTOR_D

        Try
            VecDrawFrom3To2 = VSubD(Pnt, Cam)
            If VGetCosD(VecDrawFrom3To2, VSubD(Gaze, Cam)) >= 0 Then
                PosFrom3DTo2D = DX.ConvWorldPosToScreenPosD(Pnt)
                ' This reads as (opaque and not hidden, or transparent) and inside the view,
                ' because AndAlso binds tighter than OrElse.
                If (Transparent = MD_FALSE AndAlso CheckWorldPointHidden(Pnt, ModelID) = MD_FALSE OrElse Transparent <> MD_FALSE) AndAlso DX.CheckCameraViewClip(CnvVecDtoF(Pnt)) = MD_TRUE Then
                    DX.DrawStringToHandle((PosFrom3DTo2D.x + XShift), (PosFrom3DTo2D.y + YShift), str, DrawColor, Font)
                End If
            End If
        Catch e As Exception
        End Try
    End Sub
    '機能:十字座標の表示
    Public Shared Sub DrawCross3D(ByVal Pnt As DX.VECTOR_D, ByVal Cam As DX.VECTOR_D, ByVal Gaze As DX.VECTOR_D, ByVal DrawColor As Integer, ByVal Transparent As Integer)
        ' Uses the same tests as DrawStringWithFont3D but always against ModelEarth, and draws an
        ' X about 2 * CROSS_SIZE + 1 px across.
        Dim VecDrawFrom3To2 As DX.VECTOR_D
        Dim PosFrom3DTo2D As DX.VECTOR_D

        Try
            VecDrawFrom3To2 = VSubD(Pnt, Cam)
            If VGetCosD(VecDrawFrom3To2, VSubD(Gaze, Cam)) >= 0 Then
                PosFrom3DTo2D = DX.ConvWorldPosToScreenPosD(Pnt)
                If (Transparent = MD_FALSE AndAlso CheckWorldPointHidden(Pnt, ModelEarth) = MD_FALSE OrElse Transparent <> MD_FALSE) AndAlso DX.CheckCameraViewClip(CnvVecDtoF(Pnt)) = MD_TRUE Then
                    DX.DrawLine(PosFrom3DTo2D.x - CROSS_SIZE, PosFrom3DTo2D.y - CROSS_SIZE, PosFrom3DTo2D.x + CROSS_SIZE + 1, PosFrom3DTo2D.y + CROSS_SIZE + 1, DrawColor)
                    DX.DrawLine(PosFrom3DTo2D.x - CROSS_SIZE, PosFrom3DTo2D.y + CROSS_SIZE, PosFrom3DTo2D.x + CROSS_SIZE + 1, PosFrom3DTo2D.y - CROSS_SIZE - 1, DrawColor)
                End If
            End If
        Catch e As Exception
        End Try
    End Sub

    Public Shared Sub DrawCircle3D(ByVal Pnt As DX.VECTOR_D, ByVal Cam As DX.VECTOR_D, ByVal Gaze As DX.VECTOR_D, ByVal Radius As Integer, ByVal DrawColor As Integer, ByVal Transparent As Integer)
        ' Uses the same visibility tests against ModelEarth, then draws a filled circle with a
        ' Radius in pixels.
        Dim VecDrawFrom3To2 As DX.VECTOR_D
        Dim PosFrom3DTo2D As DX.VECTOR_D

        Try
            VecDrawFrom3To2 = VSubD(Pnt, Cam)
            If VGetCosD(VecDrawFrom3To2, VSubD(Gaze, Cam)) >= 0 Then
                PosFrom3DTo2D = DX.ConvWorldPosToScreenPosD(Pnt)
                If (Transparent = MD_FALSE AndAlso CheckWorldPointHidden(Pnt, ModelEarth) = MD_FALSE OrElse Transparent <> MD_FALSE) AndAlso DX.CheckCameraViewClip(CnvVecDtoF(Pnt)) = MD_TRUE Then
                    DX.DrawCircle(PosFrom3DTo2D.x, PosFrom3DTo2D.y, Radius, DrawColor, DX.TRUE)
                End If
            End If
        Catch e As Exception
        End Try
    End Sub

    Public Shared Sub DrawMarker3D(ByVal Pnt As DX.VECTOR_D, ByVal Cam As DX.VECTOR_D, ByVal Gaze As DX.VECTOR_D, ByVal Shape As Integer, ByVal DrawColor As Integer, ByVal Transparent As Integer, ByVal ModelID As Integer)
        ' The front test is the cosine between the point and the view direction, worked out
        ' inline. Unlike the cross and label helpers, this one has no view-clip test.
        Dim Dist As Double
        Const DrawSize1 As Double = 18
        Dim Base As Integer

        Dim PosFrom3DTo2D As DX.VECTOR_D
        Dim DrawAreaXMn As Integer
        Dim DrawAreaYMn As Integer
        Dim DrawAreaXMx As Integer
        Dim DrawAreaYMx As Integer

        Try
            Dist = VDotD(VSubD(Pnt, Cam), VSubD(Gaze, Cam)) / (VSizeD(VSubD(Pnt, Cam)) * VSizeD(VSubD(Gaze, Cam)))
            If Dist >= 0 Then
                PosFrom3DTo2D = DX.ConvWorldPosToScreenPosD(Pnt)
                If Transparent = MD_FALSE AndAlso CheckWorldPointHidden(Pnt, ModelID) = MD_FALSE OrElse Transparent <> MD_FALSE Then
                    If Shape = OBJECT_IM OrElse Shape = OBJECT_BM Then
                        ' The triangle has its apex 12 px above the point and its base 6 px below,
                        ' from x - 9 to x + 9, so its centroid sits on the point.
                        DrawAreaXMn = Int(PosFrom3DTo2D.x)
                        DrawAreaYMn = Int(PosFrom3DTo2D.y - (2 / 3 * DrawSize1))
                        DrawAreaXMx = DrawAreaXMn - Int(0.5 * DrawSize1)
                        DrawAreaYMx = DrawAreaYMn + DrawSize1
                        Base = DrawAreaXMx + DrawSize1
                        DX.DrawTriangle(DrawAreaXMn, DrawAreaYMn, DrawAreaXMx, DrawAreaYMx, Base, DrawAreaYMx, DrawColor, MD_FALSE)
                    Else
                        ' The square is 18 px on a side and centred on the point.
                        DrawAreaXMn = Int(PosFrom3DTo2D.x - 0.5 * DrawSize1)
                        DrawAreaYMn = Int(PosFrom3DTo2D.y - 0.5 * DrawSize1)
                        DrawAreaXMx = DrawAreaXMn + DrawSize1
                        DrawAreaYMx = DrawAreaYMn + DrawSize1
                        DX.DrawBox(DrawAreaXMn, DrawAreaYMn, DrawAreaXMx, DrawAreaYMx, DrawColor, MD_FALSE)
                    End If
                End If
            End If
        Catch e As Exception
        End Try
    End Sub
    '機能:ミサイルの表示
    Public Shared Sub DrawMissile3D(ByVal Pnt As DX.VECTOR_D, ByVal Length As Double, ByVal Radius As Double, ByVal Hdg As DX.VECTOR_D, ByVal HdgThrust As DX.VECTOR_D, ByVal DrawColor As Integer, ByVal DrawColorBlast As Integer, ByVal FlagBst As Boolean)
        ' Length is halved so the cone reaches Length / 2 ahead of Pnt and Length / 2 behind it
        ' along Hdg, with its tip forward.
        Dim Pnt1 As DX.VECTOR_D
        Dim Pnt2 As DX.VECTOR_D
        Dim VecMiss As DX.VECTOR_D
        Dim PntBst As DX.VECTOR_D
        Try
            Length = 0.5 * Length
            VecMiss = VScaleD(VNormD(Hdg), Length)
            Pnt1 = VAddD(Pnt, VecMiss)
            Pnt2 = VAddD(Pnt, VScaleD(VecMiss, (-1)))
            DX.DrawCone3DD(Pnt1, Pnt2, Radius, 20, DrawColor, DrawColor, DX.TRUE)
            If FlagBst Then
                ' The exhaust is a second cone with its tip 100 m behind the tail, pointing away
                ' from HdgThrust, and its base on the tail.
                PntBst = VAddD(Pnt2, VScaleD(VNormD(HdgThrust), (-100)))
                DX.DrawCone3DD(PntBst, Pnt2, Radius, 20, DrawColorBlast, DrawColorBlast, DX.TRUE)
            End If
        Catch e As Exception
        End Try
    End Sub

    Public Shared Sub DrawHUD(ByVal Pos As DX.VECTOR_D, ByVal Hdg As DX.VECTOR_D, ByVal DrawColor As Integer, ByVal Pict As Long, ByVal FlagVerticalDisp As Boolean)
        ' Draws a heading tape along the top and, if FlagVerticalDisp is set, a pitch ladder with
        ' a centre mark, all in DrawColor. One degree is SpaceOfMinorLineX pixels; there is a tick
        ' every degree, with long ticks and labels every 5 degrees.
        Dim Red, Green, Blue As Integer
        Dim YCenter As Integer
        Dim SpaceOfMinorLineX As Integer
        Dim UpsideOfArea, RightsideOfArea1, LeftsideOfArea1 As Integer
        Dim PitchWidth As Integer
        Dim HeadWidth As Integer
        Dim LineColorBasic(2) As Integer
        Dim Heading As HEADING
        Dim LeftPosHdgUpSide As Integer
        Dim MaxAngHV As Integer
        Dim ArgHeading As Integer
        Dim StartAngHV As Integer
        Dim VectorArePitchLineScale() As DX.VERTEX2D
        Dim i As Integer
        Dim VectorArehdgLineScale() As DX.VERTEX2D
        Dim RightsideOfArea2 As Integer
        Dim TopsideOfArea, BottomsideOfArea As Integer
        Dim triangle As Integer
        Dim triangle2 As Integer
        Dim triangle4 As Integer

        Try
            'convert color(RGB)
            Red = DrawColor \ 256 \ 256
            Green = (DrawColor - (Red * 256 * 256)) \ 256
            Blue = DrawColor - (Red * 256 * 256) - (Green * 256)

            'heading scale position by Draw
            LineColorBasic = New Integer(2) {25, 55, 55}
            ArgHeading = 0
            UpsideOfArea = LineColorBasic(Pict)
            ' RightsideOfArea2 is the tape width, 75% of the 3D area's width, and TopsideOfArea is
            ' the ladder height, 60% of that. LeftsideOfArea1 and YCenter are the centre of the
            ' area.
            Select Case Pict
                Case DRAWAREA_MINIMAP
                    SpaceOfMinorLineX = 10
                    PitchWidth = 15
                    HeadWidth = 10
                    RightsideOfArea2 = (FormStart.MiniMap.Size.Width * 0.75)
                    TopsideOfArea = RightsideOfArea2 * 0.6
                    LeftsideOfArea1 = (FormStart.MiniMap.Size.Width * 0.5)
                    YCenter = (FormStart.MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP) / 2
                Case DRAWAREA_SIM
                    SpaceOfMinorLineX = 20
                    PitchWidth = 50
                    HeadWidth = 20
                    RightsideOfArea2 = ((FormSim.DispWindow.Size.Width - WIDTH_INFOAREA_SIM) * 0.75)
                    TopsideOfArea = RightsideOfArea2 * 0.6
                    LeftsideOfArea1 = ((FormSim.DispWindow.Size.Width - WIDTH_INFOAREA_SIM) * 0.5)
                    YCenter = (FormSim.DispWindow.Size.Height - HEIGHT_INFOAREA_SIM) / 2
                Case DRAWAREA_REPLAY
                    SpaceOfMinorLineX = 20
                    PitchWidth = 50
                    HeadWidth = 20
                    RightsideOfArea2 = ((FormReplay.DispWindow.Size.Width - WIDTH_INFOAREA_SIM) * 0.75)
                    TopsideOfArea = RightsideOfArea2 * 0.6
                    LeftsideOfArea1 = ((FormReplay.DispWindow.Size.Width - WIDTH_INFOAREA_SIM) * 0.5)
                    YCenter = (FormReplay.DispWindow.Size.Height - HEIGHT_INFOAREA_SIM) / 2
            End Select

            'declare direction where Camera facing
            Heading = CalcArgAgainstSurface(Pos, Hdg)
            Heading.argh = Heading.argh * R2D
            Heading.argv = Heading.argv * R2D

            'set startAngleOfheading
            StartAngHV = Math.Ceiling(Heading.argh - (RightsideOfArea2 / (2 * SpaceOfMinorLineX)))
            LeftPosHdgUpSide = Int(SpaceOfMinorLineX * StartAngHV + LeftsideOfArea1 - SpaceOfMinorLineX * Heading.argh + 0.5)
            MaxAngHV = 1
            ' Counts the ticks that fit up to the right edge. The loop overshoots by one, which
            ' the decrement removes. Example continued: 30 ticks, from centre - 286 to centre +
            ' 294.
            While LeftPosHdgUpSide + ((MaxAngHV - 1) * SpaceOfMinorLineX) <= LeftsideOfArea1 + (0.5 * RightsideOfArea2)
                MaxAngHV = MaxAngHV + 1
            End While
            MaxAngHV = MaxAngHV - 1

            'set minor line value and draw minor line
            ReDim VectorArehdgLineScale(2 * MaxAngHV - 1)

            ' Two vertices per tick: the top at UpsideOfArea and the bottom HeadWidth lower, or
            ' twice that on every fifth degree.
            For i = 0 To 2 * (MaxAngHV - 1) Step 2
                ArgHeading = StartAngHV + CInt(i * 0.5)
                VectorArehdgLineScale(i).pos.x = LeftPosHdgUpSide + (SpaceOfMinorLineX * i) * 0.5
                VectorArehdgLineScale(i).pos.y = UpsideOfArea
                VectorArehdgLineScale(i).dif = DX.GetColorU8(Red, Green, Blue, 255)
                VectorArehdgLineScale(i + 1).pos.x = VectorArehdgLineScale(i).pos.x
                VectorArehdgLineScale(i + 1).dif = DX.GetColorU8(Red, Green, Blue, 255)
                ' MD_FALSE is 0 here. Labels are wrapped into 0 through 359 and printed with three
                ' digits; for example, -5 prints as 355.
                If (ArgHeading Mod 5) = MD_FALSE Then
                    VectorArehdgLineScale((i + 1)).pos.y = (VectorArehdgLineScale(i).pos.y + (2 * HeadWidth))

                    If (ArgHeading < 0) Then
                        ArgHeading = ArgHeading + 360
                    ElseIf ArgHeading >= 360 Then
                        ArgHeading = ArgHeading - 360
                    End If

                    If Pict = DRAWAREA_MINIMAP Then
                        DX.DrawStringToHandle(((VectorArehdgLineScale(i)).pos.x - 9), ((VectorArehdgLineScale(i)).pos.y - 17), ArgHeading.ToString("000"), DX.GetColor(Red, Green, Blue), Font1)
                    Else
                        DX.DrawString(((VectorArehdgLineScale(i)).pos.x - 12), ((VectorArehdgLineScale(i)).pos.y - 17), ArgHeading.ToString("000"), DX.GetColor(Red, Green, Blue))
                    End If
                Else
                    VectorArehdgLineScale((i + 1)).pos.y = (VectorArehdgLineScale(i).pos.y + HeadWidth)
                End If
                'do draw 2points by using x and y coordinates value
                DX.DrawLine((VectorArehdgLineScale(i)).pos.x, (VectorArehdgLineScale(i)).pos.y, (VectorArehdgLineScale((i + 1))).pos.x, (VectorArehdgLineScale((i + 1))).pos.y, DX.GetColor(Red, Green, Blue))
            Next i

            If FlagVerticalDisp Then
                'set startAngleOfPitch
                StartAngHV = CInt(Math.Ceiling(Heading.argv - (TopsideOfArea / (2 * SpaceOfMinorLineX))))
                RightsideOfArea1 = Int(-SpaceOfMinorLineX * StartAngHV + YCenter + (SpaceOfMinorLineX * Heading.argv + 0.5))
                MaxAngHV = 1
                ' Counts the rungs that fit up to the ladder's top edge, again overshooting by
                ' one.
                While RightsideOfArea1 - ((MaxAngHV - 1) * SpaceOfMinorLineX) >= YCenter - (0.5 * TopsideOfArea)
                    MaxAngHV = MaxAngHV + 1
                End While
                MaxAngHV = MaxAngHV - 1

                ReDim VectorArePitchLineScale(4 * MaxAngHV - 1)

                ' Four vertices per rung: two outer ends at the ladder's edges and two inner ends
                ' PitchWidth in, or 2 * PitchWidth in on every fifth degree. Each rung is
                ' therefore a left and a right stub with the middle open.
                For i = 0 To 4 * (MaxAngHV - 1) Step 4
                    ArgHeading = StartAngHV + CInt(i * 0.25)
                    VectorArePitchLineScale(i).pos.x = LeftsideOfArea1 - 0.5 * RightsideOfArea2
                    VectorArePitchLineScale(i).pos.y = RightsideOfArea1 - (SpaceOfMinorLineX * i) * 0.25
                    VectorArePitchLineScale(i).dif = DX.GetColorU8(Red, Green, Blue, 255)
                    VectorArePitchLineScale((i + 3)).pos.x = LeftsideOfArea1 + 0.5 * RightsideOfArea2
                    VectorArePitchLineScale((i + 3)).pos.y = VectorArePitchLineScale(i).pos.y
                    VectorArePitchLineScale((i + 3)).dif = DX.GetColorU8(Red, Green, Blue, 255)
                    VectorArePitchLineScale((i + 1)).pos.y = VectorArePitchLineScale(i).pos.y
                    VectorArePitchLineScale((i + 1)).dif = DX.GetColorU8(Red, Green, Blue, 255)
                    VectorArePitchLineScale((i + 2)).pos.y = VectorArePitchLineScale(i).pos.y
                    VectorArePitchLineScale((i + 2)).dif = DX.GetColorU8(Red, Green, Blue, 255)

                    If ArgHeading Mod 5 = MD_FALSE Then
                        VectorArePitchLineScale((i + 1)).pos.x = (VectorArePitchLineScale(i).pos.x + (2 * PitchWidth))
                        VectorArePitchLineScale((i + 2)).pos.x = (VectorArePitchLineScale((i + 3)).pos.x - (2 * PitchWidth))

                        ' Labels beyond vertical fold back: 95 shows as 85 and -100 as -80.
                        If ArgHeading < -90 Then
                            ArgHeading = -180 - ArgHeading

                        ElseIf ArgHeading > 90 Then
                            ArgHeading = 180 - ArgHeading
                        End If
                        ' Non-negative labels get a leading space so they line up with the minus
                        ' sign of negative ones.
                        If ArgHeading < 0 Then
                            If Pict = DRAWAREA_MINIMAP Then
                                DX.DrawStringToHandle(VectorArePitchLineScale(i).pos.x - 20, VectorArePitchLineScale(i).pos.y - 5, ArgHeading.ToString("00"), DX.GetColor(Red, Green, Blue), Font1)
                            Else
                                DX.DrawString(VectorArePitchLineScale(i).pos.x - 30, VectorArePitchLineScale(i).pos.y - 8, ArgHeading.ToString("00"), DX.GetColor(Red, Green, Blue))
                            End If
                        Else
                            If Pict = DRAWAREA_MINIMAP Then
                                DX.DrawStringToHandle(VectorArePitchLineScale(i).pos.x - 20, VectorArePitchLineScale(i).pos.y - 5, " " + ArgHeading.ToString("00"), DX.GetColor(Red, Green, Blue), Font1)
                            Else
                                DX.DrawString(VectorArePitchLineScale(i).pos.x - 30, VectorArePitchLineScale(i).pos.y - 8, " " + ArgHeading.ToString("00"), DX.GetColor(Red, Green, Blue))
                            End If
                        End If
                    Else
                        VectorArePitchLineScale((i + 1)).pos.x = VectorArePitchLineScale(i).pos.x + PitchWidth
                        VectorArePitchLineScale((i + 2)).pos.x = VectorArePitchLineScale((i + 3)).pos.x - PitchWidth
                    End If
                    DX.DrawLine(VectorArePitchLineScale(i).pos.x, VectorArePitchLineScale(i).pos.y, VectorArePitchLineScale((i + 1)).pos.x, VectorArePitchLineScale((i + 1)).pos.y, GetColor(Red, Green, Blue))
                    DX.DrawLine(VectorArePitchLineScale((i + 2)).pos.x, VectorArePitchLineScale((i + 2)).pos.y, VectorArePitchLineScale((i + 3)).pos.x, VectorArePitchLineScale((i + 3)).pos.y, GetColor(Red, Green, Blue))
                Next i
                ' A 1 px centre dot, with bars 30 to 80 px out on each side.
                DX.DrawCircle(LeftsideOfArea1, YCenter, 1, GetColor(Red, Green, Blue))
                DX.DrawLine(LeftsideOfArea1 - 80, YCenter, LeftsideOfArea1 - 30, YCenter, GetColor(Red, Green, Blue))
                DX.DrawLine(LeftsideOfArea1 + 30, YCenter, LeftsideOfArea1 + 80, YCenter, GetColor(Red, Green, Blue))
            End If
            ' The variables are reused for the heading caret. It is a filled triangle with its tip
            ' at the centre, 2 px below the long ticks, and its base 10 px (minimap) or 20 px
            ' lower and 6 or 12 px wide.
            BottomsideOfArea = LeftsideOfArea1
            'set HeadingScaleValue
            TopsideOfArea = Int(VectorArehdgLineScale(0).pos.y + 2 * HeadWidth + 2)
            If Pict = DRAWAREA_MINIMAP Then
                triangle = LeftsideOfArea1 - 3
                RightsideOfArea2 = TopsideOfArea + 10
                triangle2 = LeftsideOfArea1 + 3

            Else
                triangle = LeftsideOfArea1 - 6
                RightsideOfArea2 = TopsideOfArea + 20
                triangle2 = LeftsideOfArea1 + 6
            End If

            triangle4 = RightsideOfArea2

            'draw IndicateHeadingSymbol
            DX.DrawTriangle(BottomsideOfArea, TopsideOfArea, triangle, RightsideOfArea2, triangle2, triangle4, DX.GetColor(Red, Green, Blue), MD_TRUE)
        Catch  'do nothing
        End Try
    End Sub

    Public Shared Sub DrawCity(ByVal PosCity() As DX.VECTOR_D, ByVal StrCity() As String, ByVal VtxCam As DX.VECTOR_D, ByVal VtxGaze As DX.VECTOR_D, ByVal ModelID As Integer)
        ' Each city gets a 1 px circle, since MD_TRUE passed as the radius is 1, and its name
        ' after a space, with no pixel offset. PosCity and StrCity are read together by index.
        Dim i As Long
        Try
            For i = 0 To PosCity.Length - 1
                DrawCircle3D(PosCity(i), VtxCam, VtxGaze, MD_TRUE, COLOR_WHITE, MD_FALSE)
                DrawStringWithFont3D(PosCity(i), MD_FALSE, MD_FALSE, VtxCam, VtxGaze, " " + StrCity(i), Font1, COLOR_WHITE, MD_FALSE, ModelID)
            Next i
        Catch e As Exception
        End Try
    End Sub
    '機能:大円表示
    Public Shared Sub DrawGreatCircle(ByVal Pos1 As DX.VECTOR_D, ByVal pos2 As DX.VECTOR_D, ByVal DrawColor As Integer)
        ' Draws the great-circle arc between the surface projections of the two points, plus a
        ' translucent ring of points at that same arc distance around Pos1.
        Dim VecAng As Double
        Dim dAngle As Double
        Dim Red, Green, Blue As Integer
        Dim VecBuf As DX.VECTOR_D
        Dim VtxBuf(DETAIL_BETWEEN2PNT) As DX.VERTEX3D
        Dim VtxPos(DETAIL_BETWEEN2PNT) As DX.VECTOR_D
        Dim VtxGaze(DETAIL_BETWEEN2PNT) As DX.VERTEX3D
        Dim VtxPosG(DETAIL_BETWEEN2PNT) As DX.VECTOR_D
        Dim i As Long

        dAngle = 2 * PI / DETAIL_BETWEEN2PNT

        Try
            'convert color(RGB)
            Red = DrawColor \ 256 \ 256
            Green = (DrawColor - (Red * 256 * 256)) \ 256
            Blue = DrawColor - (Red * 256 * 256) - (Green * 256)

            'initialize the vertex point
            Pos1 = GetSurfacePos(Pos1)
            pos2 = GetSurfacePos(pos2)

            'initialize the angle bitween 2 vectors
            VecBuf = VCrossD(Pos1, pos2)

            ' The angle per vertex is the total divided by CAM_DIST_MIN_MAP. With that and
            ' DETAIL_BETWEEN2PNT both 1000, vertex 1000 lands on pos2. Example: points 90 degrees
            ' apart step 0.09 degrees per vertex.
            VecAng = (Math.Acos(VGetCosD(Pos1, pos2)) / CAM_DIST_MIN_MAP)

            'do  calc to "Detail" times
            For i = 0 To DETAIL_BETWEEN2PNT
                ' VRotQD turns right-handed, so rotating Pos1 about Pos1 × pos2 moves it toward
                ' pos2.
                VtxPos(i) = VRotQD(Pos1, VecBuf, (VecAng * i))
                VtxBuf(i).pos = CnvVecDtoF(VtxPos(i))
                VtxBuf(i).norm = VecNorm
                VtxBuf(i).dif = DX.GetColorU8(Red, Green, Blue, 255)
            Next i

            'rotate 360 degree by using the point on the great circle
            For i = 0 To DETAIL_BETWEEN2PNT
                ' Turning the arc's end vertex about Pos1's direction through a full turn sweeps
                ' the ring.
                VtxPosG(i) = VRotQD(VtxPos(DETAIL_RING), Pos1, (i * dAngle))
                VtxGaze(i).pos = CnvVecDtoF(VtxPosG(i))
                VtxGaze(i).norm = VecNorm
                VtxGaze(i).dif = DX.GetColorU8(Red, Green, Blue, ALPHA_TRANS1)
            Next i
            'draw the line that connected vertex point
            DX.DrawPrimitive3D(VtxBuf, VtxBuf.Length, DX.DX_PRIMTYPE_LINESTRIP, DX.DX_NONE_GRAPH, MD_FALSE)
            DX.DrawPrimitive3D(VtxGaze, VtxGaze.Length, DX.DX_PRIMTYPE_LINESTRIP, DX.DX_NONE_GRAPH, MD_FALSE)
        Catch e As Exception
        End Try
    End Sub

    Public Shared Sub MoveGazePnt(ByVal MaxMove As Double)
        ' Moves the gaze point over the RADIUS sphere while keys are held. The step starts at
        ' MOVE_BASIC and grows by MOVE_SCALE on each call while the same direction stays held,
        ' capped at MaxMove. Example: with MaxMove 2.5, the cap is reached on the 13th repeat. In
        ' lat/lon mode F and H change the longitude and T and G the latitude; in forward mode T
        ' and G slide along GazeHdg.
        Dim Rot As DX.VECTOR_D

        'カメラ姿勢を地表面に水平に戻す
        GazeHdg = VNormD(VRotQD(GazeHdg, VCrossD(PosGaze, GazeHdg), CalcArgAgainstSurface(PosGaze, GazeHdg).argv))
        If GazeMoveMode = GAZE_MOVE_LATLON Then
            If DX.CheckHitKey(DX.KEY_INPUT_F) = DX.TRUE Then  'Rotate West
                If FlagMoveWest Then
                    GazeMove = GazeMove * MOVE_SCALE
                    If GazeMove >= MaxMove Then GazeMove = MaxMove
                Else
                    GazeMove = MOVE_BASIC
                End If
                ' The longitude stays in [0, 360). GazeHdg turns about the y axis by the same
                ' angle, which keeps its direction relative to the local meridian.
                LonGaze = NormDegHorizontal(LonGaze - GazeMove)
                PosGaze = VScaleD(VNormD(CalcPosFromLatLon(LatGaze * D2R, LonGaze * D2R, RADIUS)), RADIUS)
                GazeHdg = VNormD(VRotQD(GazeHdg, VGetD(0, 1, 0), GazeMove * D2R))
                FlagMoveEast = False : FlagMoveWest = True
            ElseIf DX.CheckHitKey(DX.KEY_INPUT_H) = DX.TRUE Then  'Rotate East
                If FlagMoveEast Then
                    GazeMove = GazeMove * MOVE_SCALE
                    If GazeMove >= MaxMove Then GazeMove = MaxMove
                Else
                    GazeMove = MOVE_BASIC
                End If
                LonGaze = NormDegHorizontal(LonGaze + GazeMove)
                PosGaze = VScaleD(VNormD(CalcPosFromLatLon(LatGaze * D2R, LonGaze * D2R, RADIUS)), RADIUS)
                GazeHdg = VNormD(VRotQD(GazeHdg, VGetD(0, 1, 0), (-GazeMove) * D2R))
                FlagMoveEast = True : FlagMoveWest = False
            Else
                FlagMoveEast = False : FlagMoveWest = False
            End If
            If DX.CheckHitKey(DX.KEY_INPUT_T) = DX.TRUE Then        'Move North
                If FlagMoveNorth Then
                    GazeMove = GazeMove * MOVE_SCALE
                    If GazeMove >= MaxMove Then GazeMove = MaxMove
                Else
                    GazeMove = MOVE_BASIC
                End If
                ' Rot is (0, 0, 1) turned to this longitude, which makes it perpendicular to the
                ' meridian plane; it is the axis for north-south moves.
                Rot = VRotQD(VGetD(0, 0, 1), VGetD(0, 1, 0), (-CalcArgForVec(PosGaze).argh))
                ' The latitude stops at 90, and GazeMove is cut to the part actually moved so
                ' GazeHdg turns by the same angle.
                If LatGaze + GazeMove > 90 Then
                    GazeMove = 90 - LatGaze
                    LatGaze = 90
                Else
                    LatGaze = LatGaze + GazeMove
                End If
                PosGaze = VScaleD(VNormD(CalcPosFromLatLon(LatGaze * D2R, LonGaze * D2R, RADIUS)), RADIUS)
                GazeHdg = VNormD(VRotQD(GazeHdg, Rot, (GazeMove * D2R)))
                FlagMoveNorth = True : FlagMoveSouth = False
            ElseIf DX.CheckHitKey(DX.KEY_INPUT_G) = DX.TRUE Then  'Move South
                If FlagMoveSouth Then
                    GazeMove = GazeMove * MOVE_SCALE
                    If GazeMove >= MaxMove Then GazeMove = MaxMove
                Else
                    GazeMove = MOVE_BASIC
                End If
                Rot = VRotQD(VGetD(0, 0, 1), VGetD(0, 1, 0), (-CalcArgForVec(PosGaze).argh))
                ' The same clamp applies at -90 on the way south.
                If LatGaze - GazeMove < -90 Then
                    GazeMove = LatGaze + 90
                    LatGaze = -90
                Else
                    LatGaze = LatGaze - GazeMove
                End If
                PosGaze = VScaleD(VNormD(CalcPosFromLatLon(LatGaze * D2R, LonGaze * D2R, RADIUS)), RADIUS)
                GazeHdg = VNormD(VRotQD(GazeHdg, Rot, ((-GazeMove) * D2R)))
                FlagMoveNorth = False : FlagMoveSouth = True
            Else
                FlagMoveNorth = False : FlagMoveSouth = False
            End If

        ElseIf GazeMoveMode = GAZE_MOVE_FORWARD Then
            If DX.CheckHitKey(DX.KEY_INPUT_T) = DX.TRUE Then        'Move Forwartd
                If FlagMoveForward Then
                    GazeMove = GazeMove * MOVE_SCALE
                    If GazeMove >= MaxMove Then GazeMove = MaxMove
                Else
                    GazeMove = MOVE_BASIC
                End If
                ' Rotating PosGaze about PosGaze × GazeHdg moves it forward along the great circle
                ' of its heading. GazeHdg is then turned to stay tangent there.
                PosGaze = VScaleD(VNormD(VRotQD(PosGaze, VCrossD(PosGaze, GazeHdg), GazeMove * D2R)), RADIUS)
                GazeHdg = VNormD(VRotQD(GazeHdg, VCrossD(PosGaze, GazeHdg), GazeMove * D2R))
                FlagMoveForward = True : FlagMoveBackward = False
            ElseIf DX.CheckHitKey(DX.KEY_INPUT_G) = DX.TRUE Then  'Move Backward
                If FlagMoveBackward Then
                    GazeMove = GazeMove * MOVE_SCALE
                    If GazeMove >= MaxMove Then GazeMove = MaxMove
                Else
                    GazeMove = MOVE_BASIC
                End If
                PosGaze = VScaleD(VNormD(VRotQD(PosGaze, VCrossD(PosGaze, GazeHdg), (-GazeMove) * D2R)), RADIUS)
                GazeHdg = VNormD(VRotQD(GazeHdg, VCrossD(PosGaze, GazeHdg), (-GazeMove) * D2R))
                FlagMoveForward = False : FlagMoveBackward = True
            Else
                FlagMoveForward = False : FlagMoveBackward = False
            End If
        End If

    End Sub
    '機能:注視点中心に対するカメラ座標の移動処理
    Public Shared Sub MoveCamPnt(ByVal FlagAllowMinusAngle As Boolean, ByVal StdVec As DX.VECTOR_D, ByVal MinDist As Double, ByVal MaxDist As Double)
        ' Places the camera around PosGaze. F11 and F12 zoom within [MinDist, MaxDist], W and S
        ' change the elevation AngCVCam by 2 degrees, and A/D in lat/lon mode or H/F in forward
        ' mode turn the view. The camera is then set CamDist behind the gaze point. With
        ' FlagAllowMinusAngle, if the line of sight crosses the Earth model, the camera is pulled
        ' in by bisection.
        Dim AngCamVCamMin As Double
        Dim VecLWCam As DX.VECTOR_D
        Dim HdgGroundPnt As HEADING
        Dim cutdistance As Double
        Dim AngCam, RCam As Double
        Dim MinEdge, MaxEdge, Middle, RAngCam As Double
        Dim CamPos As DX.VECTOR_D

        VecLWCam = CalcLaunchVec(PosGaze, 0, 0)
        HdgGroundPnt = CalcArgAgainstSurface(PosGaze, StdVec)

        'カメラ姿勢を地表面に水平に戻す
        GazeHdg = VNormD(VRotQD(GazeHdg, VCrossD(PosGaze, GazeHdg), CalcArgAgainstSurface(PosGaze, GazeHdg).argv))

        If DX.CheckHitKey(DX.KEY_INPUT_F11) = DX.TRUE Then
            CamDist = CamDist - CamDistStep
        ElseIf DX.CheckHitKey(DX.KEY_INPUT_F12) = DX.TRUE Then
            CamDist = CamDist + CamDistStep
        End If
        If CamDist < MinDist Then
            CamDist = MinDist
        ElseIf CamDist > MaxDist Then
            CamDist = MaxDist
        End If
        ' The zoom step is 10% of the distance up to RADIUS, and a fixed 0.1 RADIUS beyond it.
        ' Example: at 2000 km it is 200 km.
        If CamDist <= RADIUS Then CamDistStep = 0.1 * CamDist Else CamDistStep = 0.1 * RADIUS

        cutdistance = CamDist * CamDist

        If DX.CheckHitKey(DX.KEY_INPUT_W) = DX.TRUE Then
            AngCVCam = AngCVCam + 2
        ElseIf DX.CheckHitKey(DX.KEY_INPUT_S) = DX.TRUE Then
            AngCVCam = AngCVCam - 2
        End If

        'CalcAngle
        AngCam = VSquareSizeD(PosGaze) - RADIUS_SQ

        If AngCVCam > VERTICAL_LIMIT_CAM Then
            AngCVCam = VERTICAL_LIMIT_CAM

        ElseIf FlagAllowMinusAngle Then
            RCam = VSizeD(PosGaze)
            ' When the camera reaches at least that tangent length, the lowest allowed angle is
            ' -acos(RADIUS / |PosGaze|). Example: a gaze point 10 km up allows about -3.2 degrees;
            ' a surface point allows 0.
            If (cutdistance >= AngCam) Then
                RAngCam = RADIUS / RCam
                If RAngCam > 1 Then RAngCam = 1
                AngCamVCamMin = -R2D * Math.Acos(RAngCam)
                If AngCVCam < AngCamVCamMin Then
                    AngCVCam = AngCamVCamMin
                End If
            ElseIf AngCVCam < -89.99 Then
                AngCVCam = -89.99
            End If

        ElseIf AngCVCam < 0 Then
            AngCVCam = 0
        End If

        If GazeMoveMode = GAZE_MOVE_LATLON Then
            If DX.CheckHitKey(DX.KEY_INPUT_A) = DX.TRUE Then
                AngCHCam = AngCHCam + ROT_BASIC
            ElseIf DX.CheckHitKey(DX.KEY_INPUT_D) = DX.TRUE Then
                AngCHCam = AngCHCam - ROT_BASIC
            End If
            AngCHCam = NormDegHorizontal(AngCHCam)
            'Head=fromCamtoGaze
            GazeHdg = VRotQD(VecLWCam, PosGaze, (AngCHCam * D2R + HdgGroundPnt.argh))

        Else
            If DX.CheckHitKey(DX.KEY_INPUT_H) = DX.TRUE Then
                GazeHdg = VRotQD(GazeHdg, PosGaze, 10 * D2R)
            ElseIf DX.CheckHitKey(DX.KEY_INPUT_F) = DX.TRUE Then
                GazeHdg = VRotQD(GazeHdg, PosGaze, -10 * D2R)
            End If

        End If

        GazeHdg = VNormD(GazeHdg)

        ' GazeHdg is tilted up by AngCVCam, then turned 180 degrees about the vertical. Moving out
        ' along the result puts the camera behind the gaze point and above it for positive angles.
        PosCam = VRotQD(VRotQD(GazeHdg, VCrossD(GazeHdg, PosGaze), AngCVCam * D2R), PosGaze, PI)
        PosCam = VAddD(PosGaze, VScaleD(PosCam, CamDist))

        'カメラの位置が地球面より下の場合，カメラの位置の補正

        If FlagAllowMinusAngle Then
            ' The fix runs only when the camera is nearer than the tangent length.
            If cutdistance < AngCam Then
                If CheckLineCollision(PosCam, PosGaze, ModelEarth) Then
                    '中央値移動してカメラ位置を補正，ROT_BASICの誤差になるまで繰り返し
                    MinEdge = 0 : MaxEdge = CamDist

                    ' Bisection along the same ray: MaxEdge stays a blocked distance and MinEdge a
                    ' clear one, until they are within ROT_BASIC, 10 m. Example: CamDist 80 km
                    ' needs 13 halvings.
                    Do
                        '中央値
                        Middle = MinEdge + (MaxEdge - MinEdge) * 0.5
                        CamPos = VAddD(PosGaze, VScaleD(VNormD(VSubD(PosCam, PosGaze)), Middle))

                        If CheckLineCollision(CamPos, PosGaze, ModelEarth) Then
                            MaxEdge = Middle
                        Else
                            MinEdge = Middle
                        End If
                    Loop Until (MaxEdge - MinEdge) <= ROT_BASIC
                    PosCam = CamPos
                    CamDist = VSizeD(VSubD(PosCam, PosGaze))
                End If
            End If
        End If
    End Sub

    Public Shared Sub RotateGazePnt()

        ' Turns the view while the camera stays fixed. W and S change AngCVGaze by 2 degrees
        ' within ±89.99, and A and D change AngCHGaze by ROT_BASIC within [0, 360). PosGaze
        ' becomes the point 1 m from PosCam in that direction.
        If DX.CheckHitKey(DX.KEY_INPUT_W) = DX.TRUE Then
            AngCVGaze = AngCVGaze + 2
        ElseIf DX.CheckHitKey(DX.KEY_INPUT_S) = DX.TRUE Then
            AngCVGaze = AngCVGaze - 2
        End If
        If AngCVGaze > VERTICAL_LIMIT_CAM Then
            AngCVGaze = VERTICAL_LIMIT_CAM
        ElseIf AngCVGaze < -89.99 Then
            AngCVGaze = -89.99
        End If

        If DX.CheckHitKey(DX.KEY_INPUT_A) = DX.TRUE Then
            AngCHGaze = AngCHGaze - ROT_BASIC
        ElseIf DX.CheckHitKey(DX.KEY_INPUT_D) = DX.TRUE Then
            AngCHGaze = AngCHGaze + ROT_BASIC
        End If
        If AngCHGaze >= 360 Then
            AngCHGaze = AngCHGaze - 360
        ElseIf AngCHGaze < 0 Then
            AngCHGaze = AngCHGaze + 360
        End If
        PosGaze = VAddD(PosCam, CalcLaunchVec(PosCam, (AngCHGaze * D2R), (AngCVGaze * D2R)))

    End Sub

    Public Shared Function GetWorldPosFrom3DEarth(ByVal PictBox As Long, ByVal PosCursor As System.Drawing.Point) As DX.VECTOR_D
        ' Finds the Earth-model point under the cursor by casting a ray from the near plane (z 0)
        ' to the far plane (z 1) at that pixel, using the camera set at call time. It returns the
        ' zero vector for a miss or for a cursor over the panels.
        Dim VecFrom3DTo2D, PosFrom3DTo2D As DX.VECTOR_D
        Dim CollCheckResult As DX.MV1_COLL_RESULT_POLY
        Dim MaxWidth, MaxHeight As Integer

        Select Case PictBox
            Case DRAWAREA_MINIMAP
                MaxWidth = FormStart.MiniMap.Size.Width
                MaxHeight = FormStart.MiniMap.Size.Height - HEIGHT_INFOAREA_MINIMAP
            Case DRAWAREA_SIM
                MaxWidth = FormSim.DispWindow.Size.Width - WIDTH_INFOAREA_SIM
                MaxHeight = FormSim.DispWindow.Size.Height - HEIGHT_INFOAREA_SIM
            Case DRAWAREA_REPLAY
                MaxWidth = FormReplay.DispWindow.Size.Width - WIDTH_INFOAREA_SIM
                MaxHeight = FormReplay.DispWindow.Size.Height - HEIGHT_INFOAREA_SIM
        End Select

        If PosCursor.X >= 0 And PosCursor.X < MaxWidth And PosCursor.Y >= 0 And PosCursor.Y < MaxHeight Then
            'Set Cursor Coordinates to VECTOR type variable
            VecFrom3DTo2D = DX.ConvScreenPosToWorldPosD(DX.VGetD(PosCursor.X, PosCursor.Y, 0))
            PosFrom3DTo2D = DX.ConvScreenPosToWorldPosD(DX.VGetD(PosCursor.X, PosCursor.Y, 1))

            'collpoly
            CollCheckResult = DX.MV1CollCheck_Line(ModelEarth, -1, CnvVecDtoF(VecFrom3DTo2D), CnvVecDtoF(PosFrom3DTo2D))
            If CollCheckResult.HitFlag = MD_TRUE Then
                ' The hit position comes back in single precision.
                GetWorldPosFrom3DEarth = CnvVecFtoD(CollCheckResult.HitPosition)
                Exit Function
            End If
        End If

        Return (VGetD(0, 0, 0))

    End Function

    Public Shared Function CheckWorldPointHidden(ByVal Pnt As DX.VECTOR_D, ByVal Model As Integer) As Integer
        ' Returns the model's hit flag for a segment from the near-plane point at Pnt's screen
        ' position to Pnt itself: 1 means part of Model lies between the camera and Pnt.
        Dim VecFromPntTo3D, Pos3D As DX.VECTOR_D
        Dim col1 As DX.MV1_COLL_RESULT_POLY

        VecFromPntTo3D = DX.ConvWorldPosToScreenPosD(Pnt)
        'collcheck
        Pos3D = DX.ConvScreenPosToWorldPosD(DX.VGetD(VecFromPntTo3D.x, VecFromPntTo3D.y, 0))
        col1 = DX.MV1CollCheck_Line(Model, -1, CnvVecDtoF(Pos3D), CnvVecDtoF(Pnt))
        CheckWorldPointHidden = col1.HitFlag
    End Function

    Public Shared Function CheckLineCollision(ByVal Pnt1 As DX.VECTOR_D, ByVal Pnt2 As DX.VECTOR_D, ByVal ModelID As Integer) As Boolean
        Dim col1 As DX.MV1_COLL_RESULT_POLY

        col1 = DX.MV1CollCheck_Line(ModelID, -1, CnvVecDtoF(Pnt1), CnvVecDtoF(Pnt2))
        If col1.HitFlag = MD_TRUE Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Shared Function GetDirectionFrom1to2(ByVal Pos1 As DX.VECTOR_D, ByVal Pos2 As DX.VECTOR_D) As Double

        GetDirectionFrom1to2 = CalcArgAgainstSurface(Pos1, VSubD(Pos2, Pos1)).argh

    End Function

    Public Shared Function DetectUpperHorizon(ByVal Pnt1 As DX.VECTOR_D, ByVal Pnt2 As DX.VECTOR_D) As Boolean
        Dim Theta As Double
        Dim PosHorizon As Double
        Dim RHorizon As Double

        ' 任意の地点から見たある地点が地平線の手前にあればTrue
        Theta = Math.Acos(VGetCosD(Pnt1, Pnt2))
        PosHorizon = Math.Acos(RADIUS / VSizeD(Pnt1))

        If Theta <= PosHorizon Then
            Return True
        Else
            ' Beyond the horizon, Pnt2 must lie above the tangent line through the horizon point,
            ' which is RADIUS / cos(Theta - PosHorizon) from the centre. Example: Pnt1 at 2 RADIUS
            ' sees 60 degrees, so a point 90 degrees away must be above about 1.155 RADIUS.
            RHorizon = RADIUS / Math.Cos(Theta - PosHorizon)
            If VSizeD(Pnt2) > RHorizon Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    Public Shared Function GetWorldGeoPos(ByVal Pos As DX.VECTOR_D, ByVal Mode As Long) As StrGeoPos
        ' Converts a position to latitude and longitude strings with a hemisphere word,
        ' zero-padded degrees and minutes, and seconds for any mode other than GEOPOSMODE_LV1. A
        ' non-negative angle gets the north or east word. Example: longitude 139.7671 becomes 139
        ' degrees 46 minutes 01 seconds.
        Dim FlagNS As Boolean
        Dim FlagWE As Boolean
        Dim LatDeg As Double
        Dim LonDeg As Double
        Dim LatDegAbsInt As Long
        Dim LatMinInt As Long
        Dim LatSecInt As Long
        Dim LonDegAbsInt As Long
        Dim LonMinInt As Long
        Dim LonSecInt As Long
        Dim StrNS, StrWE As String
        Dim headingbuf As HEADING

        headingbuf = CalcArgForVec(Pos)
        LatDeg = headingbuf.argv * R2D
        headingbuf = CalcArgForVec(Pos)
        LonDeg = headingbuf.argh * R2D

        If LatDeg < 0 Then
            FlagNS = False
            LatDeg = (-1) * LatDeg
        Else
            FlagNS = True
        End If

        If LonDeg < 0 Then
            FlagWE = False
            LonDeg = (-1) * LonDeg
        Else : FlagWE = True
        End If

        ' Each part is truncated, not rounded.
        LatDegAbsInt = CLng(Math.Truncate(LatDeg))

        LatMinInt = CLng(Math.Truncate(60 * (LatDeg - LatDegAbsInt)))
        LatSecInt = CLng(Math.Truncate(3600 * (LatDeg - (LatDegAbsInt + LatMinInt / 60))))

        LonDegAbsInt = CLng(Math.Truncate(LonDeg))
        LonMinInt = CLng(Math.Truncate(60 * (LonDeg - LonDegAbsInt)))
        LonSecInt = CLng(Math.Truncate(3600 * (LonDeg - (LonDegAbsInt + LonMinInt / 60))))

        ' If rounding error in the subtraction leaves 60 seconds or minutes, it is carried into
        ' the next unit up.
        If LatSecInt = 60 Then
            LatSecInt = 0
            LatMinInt = LatMinInt + 1
        End If
        If LatMinInt = 60 Then
            LatMinInt = 0
            LatDegAbsInt = LatDegAbsInt + 1
        End If

        If LonSecInt = 60 Then
            LonSecInt = 0
            LonMinInt = LonMinInt + 1
        End If
        If LonMinInt = 60 Then
            LonMinInt = 0
            LonDegAbsInt = LonDegAbsInt + 1
        End If

        If FlagNS Then
            StrNS = "北緯"
        Else
            StrNS = "南緯"
        End If
        If FlagWE Then
            StrWE = "東経"
        Else
            StrWE = "西経"
        End If

        If Mode = GEOPOSMODE_LV1 Then
            GetWorldGeoPos.Lat = StrNS & LatDegAbsInt.ToString("000") & "度" & LatMinInt.ToString("00") & "分"
            GetWorldGeoPos.Lon = StrWE & LonDegAbsInt.ToString("000") & "度" & LonMinInt.ToString("00") & "分"
        Else
            GetWorldGeoPos.Lat = StrNS & LatDegAbsInt.ToString("000") & "度" & LatMinInt.ToString("00") & "分" & LatSecInt.ToString("00") & "秒"
            GetWorldGeoPos.Lon = StrWE & LonDegAbsInt.ToString("000") & "度" & LonMinInt.ToString("00") & "分" & LonSecInt.ToString("00") & "秒"
        End If

    End Function

    Public Shared Function GetColor(ByVal R As Integer, ByVal G As Integer, ByVal B As Integer) As Integer

        If R < 0 Then
            R = 0
        ElseIf R > 255 Then
            R = 255
        End If

        If G < 0 Then
            G = 0
        ElseIf G > 255 Then
            G = 255
        End If

        If B < 0 Then
            B = 0
        ElseIf B > 255 Then
            B = 255
        End If

        GetColor = R * 256 * 256 + G * 256 + B

    End Function

End Class

' Handles the form's input controls and turns them into simulation state. Degree-and-minute boxes
' in NudArray, with hemisphere combo boxes, become position vectors in SetObjPosFromNUD;
' MiniMap_Click goes the other way, writing a clicked globe point back into those boxes. The same
' click can instead set distance-measurement points or move the gaze and camera. Measurement state
' (ModeDistance, VtxMeasure, FlagMeasureContext) is shared by the click-mode combo, the minimap
' click and the context-menu handlers. The trajectory is computed on the CalcTrajectory background
' worker, and the completion handler rebuilds the vertex arrays used for drawing.
Imports DxLibDLL.DX
Imports DxLibDLL
Imports System.Math
Partial Public Class FormStart
    Inherits Form

    ''' <summary>
    ''' Calls DX.ProcessMessage on every Timer2 tick, so the DxLib window keeps processing its
    ''' messages between other work.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        DX.ProcessMessage()
    End Sub
    Private Sub CBoxBMPhase_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBoxBMPhase.SelectedIndexChanged
        ' A non-zero phase forces target type 7. Going back to phase 0 unchecks CHKBoxCruise.
        If Me.CBoxBMPhase.SelectedIndex <> PHASE_BOOST Then
            Me.CBoxBM.SelectedIndex = BMINDEX_CST
        Else
            ' Unchecking the box fires CHKBoxCruise_CheckedChanged, which re-enables
            ' NudArray(NUDINDEX_BMLA). Returning to phase 0 therefore always unlocks that box.
            Me.CHKBoxCruise.Checked = False
        End If
    End Sub
    Private Sub CHKBoxCruise_CheckedChanged(sender As Object, e As EventArgs) Handles CHKBoxCruise.CheckedChanged
        ' Setting phase 1 here fires the phase handler, which sets type 7 again. NudArray(NUDINDEX_BMLA)
        ' stays locked while the box is checked.
        If Me.CHKBoxCruise.Checked Then
            Me.CBoxBM.SelectedIndex = BMINDEX_CST
            Me.CBoxBMPhase.SelectedIndex = PHASE_MIDCOURSE
            NudArray(NUDINDEX_BMLA).Enabled = False
        Else
            NudArray(NUDINDEX_BMLA).enabled = True
        End If
    End Sub
    Private Sub CBoxMoveMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBoxMoveMode.SelectedIndexChanged
        ' The stored index is read as the gaze move mode elsewhere. Only the lat/lon mode needs
        ' the reset below.
        GazeMoveMode = Me.CBoxMoveMode.SelectedIndex
        If GazeMoveMode = GAZE_MOVE_LATLON Then
            'レベルバンクス（機体制御）にする場合
            AngCHCam = 0.0#
            ' Uses the same CalcLaunchVec call with zero angles as ButtonDirectionReset_Click, so
            ' both paths give the same heading.
            GazeHdg = CalcLaunchVec(PosGaze, 0.0#, 0.0#)
            ' argv feeds latitude and argh feeds longitude, matching how MiniMap_Click maps them
            ' into the boxes. Both are radians until multiplied by R2D.
            LatGaze = CalcArgForVec(PosGaze).argv * R2D
            LonGaze = CalcArgForVec(PosGaze).argh * R2D
        End If
    End Sub
    Private Sub CBoxClickMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBoxClickMode.SelectedIndexChanged
        ' Only distance mode enables the measurement context menu. Entering it sets
        ' DISTANCE_NOPOS; leaving it sets DISTANCE_NOMODE, so measurement clicks stop being
        ' handled.
        If Me.CBoxClickMode.SelectedIndex <> CLICKMODE_DISTANCE Then
            ModeDistance = DISTANCE_NOMODE
            Me.ContextMenuStrip1.Enabled = False
        Else
            ModeDistance = DISTANCE_NOPOS
            Me.ContextMenuStrip1.Enabled = True
        End If
    End Sub
    Private Sub FormInputControls_KeyDown(sender As Object, e As KeyEventArgs) Handles NudIMLat1.KeyDown, NudIMLat2.KeyDown, NudIMLon1.KeyDown, NudIMLon2.KeyDown, NudIMDiameter.KeyDown, NudIMMass.KeyDown,
            NudIMCd.KeyDown, NudIMBstG.KeyDown, NudIMBstTime.KeyDown, NudNGTime.KeyDown, NudMaxGB.KeyDown, NudMaxGN.KeyDown,
            NudIMSThrustG.KeyDown, NudSKRange.KeyDown, NudMaxSight.KeyDown, NudSKAlt.KeyDown, NudHAIM.KeyDown, NudLAIM.KeyDown,
            NudNConst.KeyDown, NudIMDelay.KeyDown, NudIMSmpItv.KeyDown, NudRRangeSelf.KeyDown, NudRDLat1.KeyDown, NudRDLat2.KeyDown,
            NudRDLon1.KeyDown, NudRDLon2.KeyDown, NudZR.KeyDown, NudRRangeExt.KeyDown, NudCalcTime.KeyDown, NudBMLat1.KeyDown,
            NudBMLat2.KeyDown, NudBMLon1.KeyDown, NudBMLon2.KeyDown, NudBMAlt.KeyDown, NudVIBM.KeyDown, NudBMDiameter.KeyDown,
            NudBMMass.KeyDown, NudBMCd.KeyDown, NudBMBstG.KeyDown, NudBMBstTime.KeyDown, NudBMSThrustG.KeyDown, NudThrustBM.KeyDown,
            NudThrustBMRetro.KeyDown, NudHABM.KeyDown, NudLABM.KeyDown, NudTrackLength.KeyDown, NudHitThresh.KeyDown
        ' Uses Windows virtual-key codes. It allows Backspace (8), the arrows (37-40), Delete
        ' (46), top-row and numpad digits (48-57, 96-105), numpad minus and decimal (109, 110),
        ' and the main-keyboard minus and period (189, 190). Every other key, letters included,
        ' has its key press suppressed.
        If e.KeyValue = 8 Or (e.KeyValue >= 37 And e.KeyValue <= 40) Or (e.KeyValue = 46) Or (e.KeyValue >= 48 And e.KeyValue <= 57) Or (e.KeyValue >= 96 And e.KeyValue <= 105) Or e.KeyValue = 109 Or e.KeyValue = 110 Or e.KeyValue = 189 Or e.KeyValue = 190 Then
            e.SuppressKeyPress = False
        Else
            e.SuppressKeyPress = True
        End If
    End Sub
    ''' <summary>
    ''' ObjHandle 0 or 2 sets VtxIMIni and VtxRDR(0); 1 sets VtxBMIni; 3 sets VtxRDR(1). Any other
    ''' value changes nothing.
    ''' </summary>
    Private Sub SetObjPosFromNUD(ByVal ObjHandle As Long)
        Dim lat As Double
        Dim lon As Double
        Select Case ObjHandle
            Case 0, 2
                'IM打上位置,IM射点
                lat = (NudArray(NUDINDEX_IMLAT1).Value + NudArray(NUDINDEX_IMLAT2).value / 60) * D2R
                lon = (NudArray(NUDINDEX_IMLON1).value + NudArray(NUDINDEX_IMLON2).value / 60) * D2R
                ' The boxes hold only magnitudes, so the sign comes from the combo boxes: south
                ' negates the latitude and west negates the longitude.
                If Me.CBoxIMLat.SelectedIndex = CBOXINDEX_LAT_SOUTH Then
                    lat = -lat
                End If
                If Me.CBoxIMLon.SelectedIndex = CBOXINDEX_LON_WEST Then
                    lon = -lon
                End If
                VtxIMIni = CalcPosFromLatLon(lat, lon, 6371000.889927244)
                Dim Vector As VECTOR_D = GetVerticalVectorD(VtxIMIni)
                ' VtxRDR(0) is derived from VtxIMIni by rotating it LOCATION_RDRS about the vector
                ' from GetVerticalVectorD. Changing the case 0/2 input therefore moves both.
                VtxRDR(0) = VRotQD(VtxIMIni, Vector, LOCATION_RDRS)
            Case 1
                'BM打上位置,BM射点
                lat = (NudArray(NUDINDEX_BMLAT1).Value + NudArray(NUDINDEX_BMLAT2).value / 60) * D2R
                lon = (NudArray(NUDINDEX_BMLON1).value + NudArray(NUDINDEX_BMLON2).value / 60) * D2R
                If Me.CBoxBMLat.SelectedIndex = CBOXINDEX_LAT_SOUTH Then
                    lat = -lat
                End If
                If Me.CBoxBMLon.SelectedIndex = CBOXINDEX_LON_WEST Then
                    lon = -lon
                End If
                ' Phase 0 puts the target on the surface radius. Any other phase adds NudArray(NUDINDEX_BMALT)
                ' scaled by 1000, e.g. 12 adds 12000.
                If Me.CBoxBMPhase.SelectedIndex = PHASE_BOOST Then
                    VtxBMIni = CalcPosFromLatLon(lat, lon, 6371000.889927244)
                Else
                    VtxBMIni = CalcPosFromLatLon(lat, lon, 6371000.889927244 + 1000 * NudArray(NUDINDEX_BMALT).Value)
                End If
            Case 3
                'IM迎撃開始位置,IM迎撃可能範囲
                lat = (NudArray(NUDINDEX_RDLAT1).value + NudArray(NUDINDEX_RDLAT2).value / 60) * D2R
                lon = (NudArray(NUDINDEX_RDLON1).value + NudArray(NUDINDEX_RDLON2).value / 60) * D2R
                If Me.CBoxRDLat.SelectedIndex = CBOXINDEX_LAT_SOUTH Then
                    lat = -lat
                End If
                If Me.CBoxRDLon.SelectedIndex = CBOXINDEX_LON_WEST Then
                    lon = -lon
                End If
                ' Always adds altitude here: radius plus 1000 times NudArray(NUDINDEX_RDALT), so 2
                ' adds 2000.
                VtxRDR(1) = CalcPosFromLatLon(lat, lon, 6371000.889927244 + 1000 * NudArray(NUDINDEX_RDALT).value)
        End Select
    End Sub
    ''' <summary>
    ''' Only left clicks act. A PosCursor3D of exactly (0,0,0) is treated as no cursor point on the
    ''' globe, and the click is ignored.
    ''' </summary>
    Private Sub MiniMap_Click(sender As Object, e As MouseEventArgs) Handles MiniMap.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If Not ((PosCursor3D.x = 0.0#) And (PosCursor3D.y = 0.0#) And (PosCursor3D.z = 0.0#)) Then
                Dim Head = CalcArgForVec(PosCursor3D)
                ' The click-mode index picks the target: 0 and 1 write the two launch positions, 2
                ' the external point, 3 measurement and 4 gaze movement.
                Select Case Me.CBoxClickMode.SelectedIndex
                    Case 0
                        NudArray(NUDINDEX_IMLAT1).value = CInt(Math.Truncate(GetAbs(Head.argv * R2D)))
                        ' The degree box is written first and read back here, so the minutes come
                        ' from the truncated remainder. For example, -35.76 degrees gives 35, then
                        ' 60 × 0.76 = 45.6 truncated to 45, with south selected.
                        NudArray(NUDINDEX_IMLAT2).value = CInt(Math.Truncate(60 * (GetAbs(Head.argv * R2D) - NudArray(NUDINDEX_IMLAT1).value)))
                        ' Exactly zero counts as north (and as east for longitude).
                        If Head.argv >= 0.0# Then
                            Me.CBoxIMLat.SelectedIndex = CBOXINDEX_LAT_NORTH
                        Else
                            Me.CBoxIMLat.SelectedIndex = CBOXINDEX_LAT_SOUTH
                        End If
                        NudArray(NUDINDEX_IMLON1).value = CInt(Math.Truncate(GetAbs(Head.argh * R2D)))
                        NudArray(NUDINDEX_IMLON2).value = CInt(Math.Truncate(60 * (GetAbs(Head.argh * R2D) - NudArray(NUDINDEX_IMLON1).value)))
                        If Head.argh >= 0.0# Then
                            Me.CBoxIMLon.SelectedIndex = CBOXINDEX_LON_EAST
                        Else
                            Me.CBoxIMLon.SelectedIndex = CBOXINDEX_LON_WEST
                        End If
                    Case 1
                        NudArray(NUDINDEX_BMLAT1).value = CInt(Math.Truncate(GetAbs(Head.argv * R2D)))
                        NudArray(NUDINDEX_BMLAT2).value = CInt(Math.Truncate(60 * (GetAbs(Head.argv * R2D) - NudArray(NUDINDEX_BMLAT1).value)))
                        If Head.argv >= 0.0# Then
                            Me.CBoxBMLat.SelectedIndex = CBOXINDEX_LAT_NORTH
                        Else
                            Me.CBoxBMLat.SelectedIndex = CBOXINDEX_LAT_SOUTH
                        End If
                        NudArray(NUDINDEX_BMLON1).value = CInt(Math.Truncate(GetAbs(Head.argh * R2D)))
                        NudArray(NUDINDEX_BMLON2).value = CInt(Math.Truncate(60 * (GetAbs(Head.argh * R2D) - NudArray(NUDINDEX_BMLON1).value)))
                        If Head.argh >= 0.0# Then
                            Me.CBoxBMLon.SelectedIndex = CBOXINDEX_LON_EAST
                        Else
                            Me.CBoxBMLon.SelectedIndex = CBOXINDEX_LON_WEST
                        End If
                    Case 2
                        ' In CONTROLMODE_DIRECT the external position is not taken from clicks, so
                        ' the boxes are left unchanged.
                        If Me.CBoxIMControl.SelectedIndex = CONTROLMODE_DIRECT Then
                            Exit Select
                        End If
                        NudArray(NUDINDEX_RDLAT1).value = CInt(Math.Truncate(GetAbs(Head.argv * R2D)))
                        NudArray(NUDINDEX_RDLAT2).value = CInt(Math.Truncate(60 * (GetAbs(Head.argv * R2D) - NudArray(NUDINDEX_RDLAT1).value)))
                        If Head.argv >= 0.0# Then
                            Me.CBoxRDLat.SelectedIndex = CBOXINDEX_LAT_NORTH
                        Else
                            Me.CBoxRDLat.SelectedIndex = CBOXINDEX_LAT_SOUTH
                        End If
                        NudArray(NUDINDEX_RDLON1).value = CInt(Math.Truncate(GetAbs(Head.argh * R2D)))
                        NudArray(NUDINDEX_RDLON2).value = CInt(Math.Truncate(60 * (GetAbs(Head.argh * R2D) - NudArray(NUDINDEX_RDLON1).value)))
                        If Head.argh >= 0.0# Then
                            Me.CBoxRDLon.SelectedIndex = CBOXINDEX_LON_EAST
                        Else
                            Me.CBoxRDLon.SelectedIndex = CBOXINDEX_LON_WEST
                        End If
                    Case 3
                        ' ModeDistance values 1 to 3 cycle through the points. 1 stores the cursor
                        ' as the start point, 2 as the end point, and 3 clears both back to zero
                        ' vectors. Clicked points mark FlagMeasureContext False, while the menu
                        ' handlers mark them True.
                        Select Case ModeDistance
                            Case 1 To 3
                                '起点と終点の指定
                                Select Case ModeDistance
                                    Case 1
                                        VtxMeasure(0) = PosCursor3D
                                        ModeDistance = DISTANCE_POS1
                                        FlagMeasureContext(0) = False
                                    Case 2
                                        VtxMeasure(1) = PosCursor3D
                                        ModeDistance = DISTANCE_POS2
                                        FlagMeasureContext(1) = False
                                    Case 3
                                        ModeDistance = DISTANCE_NOPOS
                                        VtxMeasure(0) = VGetD(0.0#, 0.0#, 0.0#)
                                        VtxMeasure(1) = VGetD(0.0#, 0.0#, 0.0#)
                                        FlagMeasureContext(0) = False
                                        FlagMeasureContext(1) = False
                                End Select
                        End Select
                    Case 4
                        Dim RotAxis As VECTOR_D
                        Dim RotAngle As Double
                        Dim PosOld As VECTOR_D
                        PosOld = PosGaze
                        ' argv and argh are still radians, which is what CalcPosFromLatLon
                        ' receives in SetObjPosFromNUD. Here the radius is RADIUS rather than the
                        ' fixed surface value.
                        PosGaze = CalcPosFromLatLon(Head.argv, Head.argh, RADIUS)
                        LatGaze = Head.argv * R2D
                        LonGaze = Head.argh * R2D
                        ' Camera position and heading get the same rotation that carries the old
                        ' gaze point to the new one. The axis is their cross product and the angle
                        ' is the arccosine of their cosine, so the view keeps its relation to the
                        ' gaze point.
                        RotAxis = VCrossD(PosOld, PosGaze)
                        RotAngle = Acos(VGetCosD(PosOld, PosGaze))
                        PosCam = VRotQD(PosCam, RotAxis, RotAngle)
                        GazeHdg = VNormD(VRotQD(GazeHdg, RotAxis, RotAngle))
                    Case Else
                End Select
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resets the horizontal camera angle and heading, then rebuilds PosCam from the gaze point.
    ''' </summary>
    Private Sub ButtonDirectionReset_Click(sender As Object, e As EventArgs) Handles ButtonDirectionReset.Click
        AngCHCam = 0.0#
        GazeHdg = CalcLaunchVec(PosGaze, 0.0#, 0.0#)
        ' Tilts GazeHdg by AngCVCam degrees about the axis GazeHdg × PosGaze, then turns it by PI
        ' about PosGaze. This gives the offset direction from the gaze point.
        PosCam = VRotQD(VRotQD(GazeHdg, VCrossD(GazeHdg, PosGaze), AngCVCam * D2R), PosGaze, PI)
        ' The direction is scaled by CamDist and added to PosGaze, giving the camera's world
        ' position.
        PosCam = VAddD(PosGaze, VScaleD(PosCam, CamDist))
    End Sub
    ''' <summary>
    ''' Converts the screen cursor position into MiniMap client coordinates.
    ''' </summary>
    Private Function GetMousePosition() As Point
        '座標を取得
        GetMousePosition = MiniMap.PointToClient(Cursor.Position)
    End Function
    ''' <summary>
    ''' Runs on the BackgroundWorker thread. The MData passed to RunWorkerAsync supplies both the
    ''' input and the time step, and the BMResult reaches RunWorkerCompleted through e.Result.
    ''' </summary>
    Private Sub CalcTrajectory_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles CalcTrajectory.DoWork
        Dim MData As MData = CType(e.Argument, MData)
        e.Result = CalcBMCourse(MData, MData.dt)
    End Sub
    Private Sub CalcTrajectory_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles CalcTrajectory.RunWorkerCompleted
        Dim BMResult As BMResult = CType(e.Result, BMResult)
        ' The flag stays False while the arrays are replaced and becomes True only after every
        ' field is copied. Readers should wait for True before using the results.
        FlagCalcTrajectoryFinish = False
        ' Both arrays are sized from PosTjct, and PosSurface is indexed with the same i.
        ' PosSurface must therefore have at least as many points.
        ReDim VtxBMTrajectory(BMResult.PosTjct.Length - 1)
        ReDim VtxBMCourse(BMResult.PosTjct.Length - 1)
        For i = 0 To BMResult.PosTjct.Length - 1
            VtxBMTrajectory(i).pos = CnvVecDtoF(BMResult.PosTjct(i))
            VtxBMTrajectory(i).norm = VecNorm
            ' Both arrays use the same RGB values. The trajectory is fully opaque (alpha 255) and
            ' the surface course is partly transparent (alpha 160).
            VtxBMTrajectory(i).dif = GetColorU8(255, 255, 0, 255)

            VtxBMCourse(i).pos = CnvVecDtoF(BMResult.PosSurface(i))
            VtxBMCourse(i).norm = VecNorm
            VtxBMCourse(i).dif = GetColorU8(255, 255, 0, 160)
        Next
        VtxTrajectTop = BMResult.PosTop
        DownRange = BMResult.Downrange
        FlagCMforCalc = BMResult.FlagCM
        ' The result's flight time is multiplied by 0.1, so 1234 becomes 123.4.
        FlightTime = BMResult.FlightTime * 0.1
        FlagBMHit = BMResult.FlagHit
        FlagCalcTrajectoryFinish = True
    End Sub
    ''' <summary>
    ''' The four start-point menu handlers set VtxMeasure(0) from a known position, set ModeDistance
    ''' to DISTANCE_POS1 and flag the point as menu-chosen.
    ''' </summary>
    Private Sub 迎撃ミサイルの位置を始点にするToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 迎撃ミサイルの位置を始点にするToolStripMenuItem.Click
        ModeDistance = DISTANCE_POS1
        VtxMeasure(0) = VtxIMIni
        FlagMeasureContext(0) = True
    End Sub

    Private Sub 標的ミサイルの位置を始点にするToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 標的ミサイルの位置を始点にするToolStripMenuItem.Click
        ModeDistance = DISTANCE_POS1
        VtxMeasure(0) = VtxBMIni
        FlagMeasureContext(0) = True
    End Sub

    Private Sub 外部レーダーの位置を始点にするToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 外部レーダーの位置を始点にするToolStripMenuItem.Click
        ModeDistance = DISTANCE_POS1
        VtxMeasure(0) = VtxRDR(1)
        FlagMeasureContext(0) = True
    End Sub

    Private Sub 標的ミサイルの着弾点を始点にするToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 標的ミサイルの着弾点を始点にするToolStripMenuItem.Click
        ModeDistance = DISTANCE_POS1
        ' Takes the last vertex of VtxBMCourse, so it depends on a finished trajectory run. It
        ' converts back from the float vertex to a double vector.
        VtxMeasure(0) = CnvVecFtoD(VtxBMCourse(VtxBMCourse.Length - 1).pos)
        FlagMeasureContext(0) = True
    End Sub

    ''' <summary>
    ''' The end-point menu handlers mirror the start-point ones, using slot 1 and DISTANCE_POS2.
    ''' </summary>
    Private Sub 迎撃ミサイルの位置を終点にするToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 迎撃ミサイルの位置を終点にするToolStripMenuItem.Click
        ModeDistance = DISTANCE_POS2
        VtxMeasure(1) = VtxIMIni
        FlagMeasureContext(1) = True
    End Sub

    Private Sub 標的ミサイルの位置を終点にするToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 標的ミサイルの位置を終点にするToolStripMenuItem.Click
        ModeDistance = DISTANCE_POS2
        VtxMeasure(1) = VtxBMIni
        FlagMeasureContext(1) = True
    End Sub

    Private Sub 外部レーダーの位置を終点にするToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 外部レーダーの位置を終点にするToolStripMenuItem.Click
        ModeDistance = DISTANCE_POS2
        VtxMeasure(1) = VtxRDR(1)
        FlagMeasureContext(1) = True
    End Sub

    Private Sub 標的ミサイルの着弾点を終点にするToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 標的ミサイルの着弾点を終点にするToolStripMenuItem.Click
        ModeDistance = DISTANCE_POS2
        ' As with the start point, this reads the final VtxBMCourse vertex that RunWorkerCompleted
        ' filled.
        VtxMeasure(1) = CnvVecFtoD(VtxBMCourse(VtxBMCourse.Length - 1).pos)
        FlagMeasureContext(1) = True
    End Sub
End Class

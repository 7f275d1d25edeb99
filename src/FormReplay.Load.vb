Partial Public Class FormReplay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads MD.ReplayFileName, prepares MD.GraphParam from the replay's own settings as FormSim_Load
    ''' does from the start screen, then starts DxLib on DispWindow and Timer1, paused at the start.
    ''' </summary>
    Private Sub FormReplay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim FileNo As Integer = FreeFile()
        Dim Records As New List(Of MD.SimRecord)
        Dim Record As MD.SimRecord

        ' The layout FormSim's ButtonSave_Click writes: the settings, the interceptor's launch
        ' step, then the records to the end of the file.
        FileOpen(FileNo, MD.ReplayFileName, OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
        Try
            FileGet(FileNo, ReplaySetting)
            FileGet(FileNo, TimeCountIMF)
            Do While Loc(FileNo) < LOF(FileNo)
                FileGet(FileNo, Record)
                Records.Add(Record)
            Loop
            ReplayRecord = Records.ToArray()
            FlagFirstTimerEvent = True

            ' 航跡の長さ is in seconds and records are 0.1 s apart; auto-adjust spans the whole run.
            If FormStart.CHKBoxAutoTrail.Checked Then
                TrailLength = ReplayRecord.Length
            Else
                TrailLength = FormStart.NudTrackLength.Value * 10
            End If
            Triangle2 = {New Point(4, 3), New Point(4, 14), New Point(13, 8)}

            MD.ChkBoxArray.Clear()
            For Each Box As CheckBox In {CHKBoxMarkerIM, CHKBoxMarkerBM, CHKBoxMarkerRS, CHKBoxMarkerRE,
                    CHKBoxTrailIM, CHKBoxTrailBM, CHKBoxRouteIM, CHKBoxRouteBM,
                    CHKBoxRSphereS, CHKBoxRSphereE, CHKBoxSymbolIM, CHKBoxSymbolBM,
                    CHKBoxSymbolEng, CHKBoxSymbolTgt, CHKBoxSymbolGaze, CHKBoxAltIM,
                    CHKBoxAltBM, CHKBoxAltRE, CHKBoxAltStartBM, CHKBoxAltEng,
                    CHKBoxDistanceIM, CHKBoxDistanceBM, CHKBoxDistanceRS, CHKBoxDistanceRE,
                    CHKBoxDistanceEng, CHKBoxDistanceTgt, CHKBoxDistanceStartIM, CHKBoxDistanceStartBM,
                    CHKBoxLosRBM, CHKBoxLosRIM, CHKBoxLosIMBM, CHKBoxAccelGravity,
                    CHKBoxAccelBst, CHKBoxAccelCoriolis, CHKBoxAccelThrustFB, CHKBoxAccelABrake,
                    CHKBoxAccelThrustLR, CHKBoxAccelCentri, CHKBoxAccelThrustUD, CHKBoxHUD,
                    CHKBoxGuide, CHKBoxCity, CHKBoxSky, CHKBoxCursorPos,
                    CHKBoxAxis, CHKBoxEquator}
                MD.ChkBoxArray.Add(Box)
            Next
            MD.ModeDistance = MD.DISTANCE_NOMODE

            With MD.GraphParam
                .IdxIM = ReplaySetting.CBoxIMSelect
                .IdxTypeIM = MD.IMType(ReplaySetting.CBoxIMSelect)
                .IdxBM = ReplaySetting.CBoxBMSelect
                .Phase = ReplaySetting.CBoxBMPhaseSelect
                .FlagCM = ReplaySetting.CHKBoxCMMode
                .FlagAB = ReplaySetting.CHKBoxAeroBrake
                .FlagEarthRot = ReplaySetting.CHKBoxEarthRot
                .ControlMode = ReplaySetting.CBoxControlModeSelect
                .FlagAutoFire = (ReplaySetting.CBoxIMFireSelect = MD.LAUNCHMODE_AUTO)
                .CNav = ReplaySetting.IMCNAV
                .HitThreshSq = ReplaySetting.HitThreshold ^ 2
                .VtxIMIni = ReplayRecord(0).StatIM.pos
                .VtxBMIni = ReplayRecord(0).StatBM.pos
                ReDim .FlagDraw(46)
                ReDim .FlagFound(1)
                ReDim .FlagDLK(1)
                ReDim .VtxMeasure(1)
                .VtxCity = MD.VtxCity
                .NameCity = MD.CityName

                ' The radars as the start screen places them: the own radar beside the interceptor,
                ' the external one at its set point and height; the shells by CalcRDSphere.
                Dim Lat As Double = (ReplaySetting.RDLat1 + ReplaySetting.RDLat2 / 60) * MD.D2R
                Dim Lon As Double = (ReplaySetting.RDLon1 + ReplaySetting.RDLon2 / 60) * MD.D2R
                If ReplaySetting.CBoxRDLatSelect = MD.CBOXINDEX_LAT_SOUTH Then Lat = -Lat
                If ReplaySetting.CBoxRDLonSelect = MD.CBOXINDEX_LON_WEST Then Lon = -Lon
                MD.VtxRDR(0) = MD.VRotQD(.VtxIMIni, MD.GetVerticalVectorD(.VtxIMIni), MD.LOCATION_RDRS)
                MD.VtxRDR(1) = MD.CalcPosFromLatLon(Lat, Lon, 6371000.889927244 + 1000 * ReplaySetting.RDAlt)
                .RDRange = {1000.0 * ReplaySetting.RDRange1, If(.ControlMode <> CONTROLMODE_DIRECT, 1000.0 * ReplaySetting.RDRange2, 0)}
                MD.CalcRDSphere(.RDRange)
                .VtxRDR = MD.VtxRDR
                .VtxRDSphere = MD.VtxRDSphere
                .Nvtl = MD.Nvtl

                ReDim .VtxBMTraject(1000)
                ReDim .VtxBMTjctSur(1000)
                ReDim .VtxIMTraject(1000)
                ReDim .VtxIMTjctSur(1000)
                For j As Long = 0 To 1000
                    .VtxBMTraject(j).dif = DX.GetColorU8(255, 255, 0, 255)
                    .VtxIMTraject(j).dif = DX.GetColorU8(0, 255, 255, 255)
                    .VtxBMTjctSur(j).dif = DX.GetColorU8(255, 255, 0, 160)
                    .VtxIMTjctSur(j).dif = DX.GetColorU8(0, 255, 255, 160)
                Next
            End With
        Catch ex As Exception
            ' Not a replay file, or one whose settings and records make no run: back to the start
            ' screen. Under Mono an exception from Load goes to the application's
            ' unhandled-exception path, not to ButtonReplay_Click's Catch.
            MessageBox.Show("ファイルを開くのに失敗しました", "エラー")
            Me.Close()
            Exit Sub
        Finally
            FileClose(FileNo)
        End Try

        CBoxMoveMode.SelectedIndex = GAZE_MOVE_LATLON
        MD.GazeMoveMode = MD.GAZE_MOVE_LATLON
        CBoxDRStd.SelectedIndex = DIRECTION_DIRECTION
        CBoxDRStd.Enabled = False
        CBoxMoveSpeed.SelectedIndex = GAZESPEED_2

        ' The view's controls as the run was set, as FormSim_Load sets them: no external radar in
        ' direct control, and only the acceleration boxes of the run's forces (none in CM mode).
        If MD.GraphParam.ControlMode = MD.CONTROLMODE_DIRECT Then
            RButtonCam5.Enabled = False
            RButtonGaze6.Enabled = False
            外部レーダーの位置を始点にするToolStripMenuItem.Enabled = False
            外部レーダーの位置を終点にするToolStripMenuItem.Enabled = False
            For Each Box As CheckBox In {CHKBoxMarkerRE, CHKBoxRSphereE, CHKBoxAltRE, CHKBoxDistanceRE}
                Box.Checked = False
                Box.Enabled = False
            Next
        End If
        CHKBoxAccelBM.Checked = False
        CHKBoxAccelBM.Checked = Not ReplaySetting.CHKBoxCMMode

        ' DxLib on DispWindow, as FormSim_Load sets it up.
        MD.PictHandle = DispWindow.Handle
        DX.SetOutApplicationLogValidFlag(0)
        DX.SetGraphMode(DispWindow.Size.Width, DispWindow.Size.Height, 32)
        DX.SetUserWindow(MD.PictHandle)
        DX.SetZBufferBitDepth(24)
        DX.SetUseDirectInputFlag(0)
        DX.SetUseLarge3DPositionSupport(1)
        If DX.DxLib_Init() = -1 Then
            Me.Close()
        End If
        MD.ModelEarth = DX.MV1LoadModel("data/earthmodel.mv1")
        MD.GraphParam.ModelID = MD.ModelEarth
        DX.MV1SetPositionD(MD.ModelEarth, DX.VGetD(0, 0, 0))
        DX.MV1SetRotationXYZ(MD.ModelEarth, DX.VGet(0, Math.PI / 2, 0))
        DX.MV1SetupCollInfo(MD.ModelEarth, -1, 100, 100)
        DX.SetUseZBuffer3D(1)
        DX.SetWriteZBuffer3D(1)
        DX.SetUseLighting(0)
        MD.ScreenHandle = DX.MakeScreen(DispWindow.Size.Width, DispWindow.Size.Height, 1)
        MD.Font1 = DX.CreateFontToHandle("MS UI Gothic", 12, 1)
        MD.Font2 = DX.CreateFontToHandle("MS Gothic", 11, 4)

        ButtonStop_Click(ButtonStop, EventArgs.Empty)
        Timer1.Interval = 100
        Timer1.Enabled = True
    End Sub

End Class

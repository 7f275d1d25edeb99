' Writes the replay's launch settings and a sampled per-step trajectory table to a comma-separated
' text file, and handles the replay window's distance-measurement clicks, pause/stop buttons and
' helper dialogs. The save handler reads ReplaySetting for the parameter block and walks
' ReplayRecord from index 0 to the end for the table. The measurement handlers share state in MD:
' ModeDistance selects which endpoint the next action sets, DistanceModePoint records what each
' endpoint refers to, and FlagMeasureContext marks endpoints chosen from the right-click menus.
' FlagPause decides whether saving and display settings are enabled.
Option Explicit On

Imports DxLibDLL.DX

Partial Public Class FormReplay
    Inherits System.Windows.Forms.Form

    'パラメータ保存
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Dim dlgres As DialogResult
        Dim filnam As String
        Dim filno As Integer
        Dim ena, enc As Long

        ' Nothing is written unless the dialog returns OK, so cancelling leaves any existing file
        ' untouched.
        dlgres = SaveFileDialog1.ShowDialog()
        If dlgres = DialogResult.OK Then
            filnam = SaveFileDialog1.FileName
            Try
                filno = FreeFile()
                ' LockReadWrite keeps other processes from opening the file while it is written.
                ' Each Write below emits a field followed by a comma and WriteLine ends the row,
                ' so every parameter line has the form label,value.
                FileOpen(filno, filnam, OpenMode.Output, OpenAccess.Write, OpenShare.LockReadWrite)
                'ミサイルの設定
                Write(filno, "ミサイルの名称")
                If ReplaySetting.CHKBoxCMMode = False Then
                    WriteLine(filno, MD.BMName(ReplaySetting.CBoxBMSelect))
                    Write(filno, "ミサイルの飛翔フェイズ")
                    WriteLine(filno, MD.NamePhase(ReplaySetting.CBoxBMPhaseSelect))
                Else
                    WriteLine(filno, "巡航ミサイル")
                End If
                Write(filno, "緯度(度)")
                ' Latitude and longitude come from the first record's position, i.e. the start of
                ' the replay, not from the settings. An empty ReplayRecord fails here and ends up
                ' in the Catch message.
                WriteLine(filno, MD.CalcArgForVec(ReplayRecord(0).StatBM.pos).argv * MD.R2D)
                Write(filno, "経度(度)")
                WriteLine(filno, MD.CalcArgForVec(ReplayRecord(0).StatBM.pos).argh * MD.R2D)
                ' And binds tighter than Or, so this reads (ballistic and phase index not 0) or
                ' cruise. Phase index 0 instead writes booster acceleration and burn time below,
                ' so a file has either altitude/speed or booster values for a ballistic missile.
                If ReplaySetting.CHKBoxCMMode = False And ReplaySetting.CBoxBMPhaseSelect <> 0 Or ReplaySetting.CHKBoxCMMode = True Then
                    Write(filno, "配置高度(km)")
                    ' Altitude is the position vector's length minus the earth radius, converted
                    ' from metres to km; for example 6,471,000 m with a radius of 6,371,000 m
                    ' gives 100.000.
                    WriteLine(filno, (0.001 * (MD.VSizeD(ReplayRecord(0).StatBM.pos) - MD.RADIUS)).ToString("0.000"))
                    Write(filno, "初期速度(km/s)")
                    WriteLine(filno, (0.001 * ReplaySetting.BMVlc).ToString("0.000"))
                End If
                If ReplaySetting.CHKBoxCMMode = False Then
                    Write(filno, "弾道ミサイルの直径(㎝)")
                    WriteLine(filno, ReplaySetting.BMDia.ToString("0"))
                    Write(filno, "弾道ミサイルの質量(kg)")
                    WriteLine(filno, ReplaySetting.BMMass.ToString("0"))
                    Write(filno, "弾道ミサイルの抗力係数")
                    WriteLine(filno, ReplaySetting.BMCd.ToString("0.0"))
                    If ReplaySetting.CBoxBMPhaseSelect = 0 Then
                        Write(filno, "ブースターの加速度(G)")
                        WriteLine(filno, ReplaySetting.BMBstG.ToString("0.0"))
                        Write(filno, "ブースターの燃焼時間(秒)")
                        WriteLine(filno, ReplaySetting.BMBstTime.ToString("0"))
                    End If
                    Write(filno, "サイドスラスターの加速度(G)")
                    WriteLine(filno, ReplaySetting.BMThrustGLRUD.ToString("0.0"))
                    Write(filno, "弾頭の加速度(G)")
                    WriteLine(filno, ReplaySetting.BMThrustForward.ToString("0.0"))
                    Write(filno, "弾頭の減速度(G)")
                    WriteLine(filno, ReplaySetting.BMThrustBackward.ToString("0.0"))
                End If
                Write(filno, "発射方位(度)")
                WriteLine(filno, ReplaySetting.BMHA.ToString("0.0"))
                ' Launch elevation is only written for ballistic missiles; cruise missiles get
                ' heading alone.
                If ReplaySetting.CHKBoxCMMode = False Then
                    Write(filno, "発射角度(度)")
                    WriteLine(filno, ReplaySetting.BMLA.ToString("0.0"))
                End If

                'ヘッダ書き込み
                WriteLine(filno, "")
                For ena = 0 To MD.CSVItem.Length - 1
                    ' Every header item but the last is written with a trailing comma; the last
                    ' one closes the row so data rows start on a fresh line.
                    If ena < MD.CSVItem.Length - 1 Then
                        Write(filno, MD.CSVItem(ena))
                    Else
                        WriteLine(filno, MD.CSVItem(ena))
                    End If
                Next

                'データテーブル書き込み
                Dim CSVItv As Long = NudCSVItv.Value / 0.1
                Dim CSVVtc As VECTOR_D
                Dim DownRangeTotal As Double
                Dim GradAngle As Double

                DownRangeTotal = 0

                ' The loop visits every record even when it isn't written, because the cumulative
                ' downrange must add each step's arc; skipping unwritten records would shortcut
                ' the curved path.
                For enc = 0 To ReplayRecord.Length - 1
                    If enc = 0 Then
                        DownRangeTotal = 0
                    Else
                        ' Adds the great-circle arc between consecutive positions: earth radius
                        ' times the angle whose cosine is the normalised dot product of the two
                        ' position vectors.
                        DownRangeTotal = DownRangeTotal + MD.RADIUS * Math.Acos(MD.VGetCosD(ReplayRecord(enc - 1).StatBM.pos, ReplayRecord(enc).StatBM.pos))
                    End If
                    ' Rows are written for the first record, every CSVItv-th record and the final
                    ' record, so the end of the flight always appears even when the count isn't a
                    ' multiple of the interval. With 23 records and CSVItv 5, rows 0, 5, 10, 15,
                    ' 20 and 22 are written.
                    If enc = 0 Or enc Mod CSVItv = 0 Or enc = ReplayRecord.Length - 1 Then
                        ' TimeCount is multiplied by DT2 to give the time column.
                        Write(filno, ReplayRecord(enc).TimeCount * DT2)
                        Write(filno, MD.CalcArgForVec(ReplayRecord(enc).StatBM.pos).argv * MD.R2D)
                        Write(filno, MD.CalcArgForVec(ReplayRecord(enc).StatBM.pos).argh * MD.R2D)
                        ' Straight downrange from the launch point to the current point, as
                        ' opposed to the path length accumulated in DownRangeTotal in the next
                        ' column.
                        Write(filno, 0.001 * MD.GetDownrangeBetween2Pnt(ReplayRecord(0).StatBM.pos, ReplayRecord(enc).StatBM.pos))
                        Write(filno, DownRangeTotal * 0.001)
                        Write(filno, (MD.VSizeD(ReplayRecord(enc).StatBM.pos) - MD.RADIUS) * 0.001)
                        Write(filno, MD.VSizeD(ReplayRecord(enc).StatBM.vecv) * 0.001)
                        ' argv is the flight-path angle relative to the local surface; its cosine
                        ' keeps the horizontal part of the speed. At 2000 m/s and 30 degrees the
                        ' next column is 1.732 km/s.
                        GradAngle = MD.CalcArgAgainstSurface(ReplayRecord(enc).StatBM.pos, ReplayRecord(enc).StatBM.vecv).argv
                        Write(filno, MD.VSizeD(ReplayRecord(enc).StatBM.vecv) * Math.Cos(GradAngle) * 0.001)
                        ' The total acceleration starts from a zero vector and sums all eight
                        ' recorded contributions, including the heading thrust, before its
                        ' magnitude is taken.
                        CSVVtc = MD.VGetD(0.0#, 0.0#, 0.0#)
                        CSVVtc = MD.VAddD(CSVVtc, ReplayRecord(enc).VecABM)
                        CSVVtc = MD.VAddD(CSVVtc, ReplayRecord(enc).VecBstH)
                        CSVVtc = MD.VAddD(CSVVtc, ReplayRecord(enc).VecBstS)
                        CSVVtc = MD.VAddD(CSVVtc, ReplayRecord(enc).VecBstU)
                        CSVVtc = MD.VAddD(CSVVtc, ReplayRecord(enc).VecCentri)
                        CSVVtc = MD.VAddD(CSVVtc, ReplayRecord(enc).VecCoriolis)
                        CSVVtc = MD.VAddD(CSVVtc, ReplayRecord(enc).VecGBM)
                        CSVVtc = MD.VAddD(CSVVtc, ReplayRecord(enc).StatBM.hdgthrust)
                        ' These are the summed accelerations acting on the missile. Each magnitude
                        ' is multiplied by DT2_INVERSE and divided by standard gravity (GRAVITY), and
                        ' every acceleration column uses this same scaling.
                        Write(filno, MD.VSizeD(CSVVtc) * MD.DT2_INVERSE / MD.GRAVITY)
                        ' The remaining columns give the individual contributions in the same
                        ' order the header must list them: heading thrust, gravity, Coriolis,
                        ' centrifugal, then VecABM and the three booster components.
                        Write(filno, MD.VSizeD(ReplayRecord(enc).StatBM.hdgthrust) * MD.DT2_INVERSE / MD.GRAVITY)
                        Write(filno, MD.VSizeD(ReplayRecord(enc).VecGBM) * MD.DT2_INVERSE / MD.GRAVITY)
                        Write(filno, MD.VSizeD(ReplayRecord(enc).VecCoriolis) * MD.DT2_INVERSE / MD.GRAVITY)
                        Write(filno, MD.VSizeD(ReplayRecord(enc).VecCentri) * MD.DT2_INVERSE / MD.GRAVITY)
                        Write(filno, MD.VSizeD(ReplayRecord(enc).VecABM) * MD.DT2_INVERSE / MD.GRAVITY)
                        Write(filno, MD.VSizeD(ReplayRecord(enc).VecBstH) * MD.DT2_INVERSE / MD.GRAVITY)
                        Write(filno, MD.VSizeD(ReplayRecord(enc).VecBstS) * MD.DT2_INVERSE / MD.GRAVITY)
                        WriteLine(filno, MD.VSizeD(ReplayRecord(enc).VecBstU) * MD.DT2_INVERSE / MD.GRAVITY)
                    End If
                Next

            Catch ex As Exception
                ' Any failure during opening or writing, including an empty record array or a file
                ' that can't be opened, ends up here as a single message box.
                MessageBox.Show("エラーが発生したため、結果を保存できません。", "エラー")
            Finally
                ' Runs after success or failure, so the file number is released whichever way the
                ' Try block ends.
                FileClose(filno)
            End Try
        End If
    End Sub

    Private Sub DispWindow_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DispWindow.Click
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' A zero cursor vector is treated as no point under the cursor, so clicks that miss
            ' the scene do nothing.
            If Not (MD.PosCursor3D.x = 0 And MD.PosCursor3D.y = 0 And MD.PosCursor3D.z = 0) Then
                '距離方位測定モードで画面左クリックしたとき
                Dim index As Long = MD.ModeDistance
                ' The mode is matched as a plain number: 1 stores the start point, 2 stores the
                ' end point, 3 clears both and returns to the no-point state; any other mode
                ' ignores the click.
                Select Case index
                    Case 1
                        'Modeを2にして始点を指定
                        MD.GraphParam.VtxMeasure(0) = MD.PosCursor3D
                        MD.ModeDistance = MD.DISTANCE_POS1
                        ' Point code 0 marks the endpoint as a free cursor pick; the right-click
                        ' menu handlers store codes 1 to 7 for named objects instead.
                        MD.DistanceModePoint(0) = 0
                        ' Cleared because this endpoint now comes from a click rather than from a
                        ' context-menu choice.
                        MD.FlagMeasureContext(0) = False
                    Case 2
                        '終点を指定
                        MD.GraphParam.VtxMeasure(1) = MD.PosCursor3D
                        MD.ModeDistance = MD.DISTANCE_POS2
                        MD.DistanceModePoint(1) = 0
                        MD.FlagMeasureContext(1) = False
                    Case 3
                        '終了
                        MD.ModeDistance = MD.DISTANCE_NOPOS
                        ' Both stored vertices are reset to the zero vector, which is the same
                        ' value the click test above treats as no point.
                        MD.GraphParam.VtxMeasure(0) = MD.VGetD(0, 0, 0)
                        MD.GraphParam.VtxMeasure(1) = MD.VGetD(0, 0, 0)
                        MD.FlagMeasureContext(0) = False
                        MD.FlagMeasureContext(1) = False
                    Case Else
                End Select
            End If
        End If
    End Sub

    '右クリックメニュー
    Private Sub RClickMenuPntStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RClickMenuPntStart.Click
        ' Restarts measurement with no endpoints chosen, without leaving measurement mode.
        MD.ModeDistance = MD.DISTANCE_NOPOS
    End Sub

    Private Sub 迎撃ミサイルの位置を始点にするToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 迎撃ミサイルの位置を始点にするToolStripMenuItem.Click
        ' Each start-point menu handler follows this pattern: set the mode to the start-point
        ' state, store a code from 1 to 7 naming the object in slot 0, and raise the menu flag for
        ' slot 0. The end-point handlers below do the same for slot 1.
        MD.ModeDistance = MD.DISTANCE_POS1
        MD.DistanceModePoint(0) = 1
        MD.FlagMeasureContext(0) = True
    End Sub

    Private Sub 標的ミサイルの位置を始点にするToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 標的ミサイルの位置を始点にするToolStripMenuItem.Click
        MD.ModeDistance = MD.DISTANCE_POS1
        MD.DistanceModePoint(0) = 2
        MD.FlagMeasureContext(0) = True
    End Sub

    Private Sub 自己レーダーの位置を始点にするToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自己レーダーの位置を始点にするToolStripMenuItem.Click
        MD.ModeDistance = MD.DISTANCE_POS1
        MD.DistanceModePoint(0) = 3
        MD.FlagMeasureContext(0) = True
    End Sub

    Private Sub 外部レーダーの位置を始点にするToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 外部レーダーの位置を始点にするToolStripMenuItem.Click
        MD.ModeDistance = MD.DISTANCE_POS1
        MD.DistanceModePoint(0) = 4
        MD.FlagMeasureContext(0) = True
    End Sub

    Private Sub 迎撃ミサイルの発射地点を始点にするToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 迎撃ミサイルの発射地点を始点にするToolStripMenuItem.Click
        MD.ModeDistance = MD.DISTANCE_POS1
        MD.DistanceModePoint(0) = 5
        MD.FlagMeasureContext(0) = True
    End Sub

    Private Sub 標的ミサイルの発射地点を始点にするToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 標的ミサイルの発射地点を始点にするToolStripMenuItem.Click
        MD.ModeDistance = MD.DISTANCE_POS1
        MD.DistanceModePoint(0) = 6
        MD.FlagMeasureContext(0) = True
    End Sub

    Private Sub 標的ミサイルの着弾点を始点にするToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 標的ミサイルの着弾点を始点にするToolStripMenuItem.Click
        MD.ModeDistance = MD.DISTANCE_POS1
        MD.DistanceModePoint(0) = 7
        MD.FlagMeasureContext(0) = True
    End Sub

    Private Sub 距離方位測定モード終了ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 距離方位測定モード終了ToolStripMenuItem.Click
        ' Leaves measurement mode entirely and drops both menu flags; the two handlers further
        ' down do exactly the same from the other menus.
        MD.ModeDistance = MD.DISTANCE_NOMODE
        MD.FlagMeasureContext(0) = False
        MD.FlagMeasureContext(1) = False
    End Sub


    Private Sub 迎撃ミサイルの位置を終点にするToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 迎撃ミサイルの位置を終点にするToolStripMenuItem.Click
        ' Code 1 in slot 1 matches code 1 in slot 0, so start and end menus share one numbering of
        ' objects.
        MD.ModeDistance = MD.DISTANCE_POS2
        MD.DistanceModePoint(1) = 1
        MD.FlagMeasureContext(1) = True
    End Sub

    Private Sub 標的ミサイルの位置を終点にするToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 標的ミサイルの位置を終点にするToolStripMenuItem.Click
        MD.ModeDistance = MD.DISTANCE_POS2
        MD.DistanceModePoint(1) = 2
        MD.FlagMeasureContext(1) = True
    End Sub

    Private Sub 自己レーダーの位置を終点にするToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自己レーダーの位置を終点にするToolStripMenuItem.Click
        MD.ModeDistance = MD.DISTANCE_POS2
        MD.DistanceModePoint(1) = 3
        MD.FlagMeasureContext(1) = True
    End Sub

    Private Sub 外部レーダーの位置を終点にするToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 外部レーダーの位置を終点にするToolStripMenuItem.Click
        MD.ModeDistance = MD.DISTANCE_POS2
        MD.DistanceModePoint(1) = 4
        MD.FlagMeasureContext(1) = True
    End Sub

    Private Sub 迎撃ミサイルの発射地点を終点にするToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 迎撃ミサイルの発射地点を終点にするToolStripMenuItem.Click
        MD.ModeDistance = MD.DISTANCE_POS2
        MD.DistanceModePoint(1) = 5
        MD.FlagMeasureContext(1) = True
    End Sub

    Private Sub 標的ミサイルの発射地点を終点にするToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 標的ミサイルの発射地点を終点にするToolStripMenuItem.Click
        MD.ModeDistance = MD.DISTANCE_POS2
        MD.DistanceModePoint(1) = 6
        MD.FlagMeasureContext(1) = True
    End Sub

    Private Sub 標的ミサイルの着弾点を終点にするToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 標的ミサイルの着弾点を終点にするToolStripMenuItem.Click
        MD.ModeDistance = MD.DISTANCE_POS2
        MD.DistanceModePoint(1) = 7
        MD.FlagMeasureContext(1) = True
    End Sub

    Private Sub 距離方位測定モード終了ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 距離方位測定モード終了ToolStripMenuItem1.Click
        MD.ModeDistance = MD.DISTANCE_NOMODE
        MD.FlagMeasureContext(0) = False
        MD.FlagMeasureContext(1) = False
    End Sub

    Private Sub 距離方位測定モード終了ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 距離方位測定モード終了ToolStripMenuItem2.Click
        MD.ModeDistance = MD.DISTANCE_NOMODE
        MD.FlagMeasureContext(0) = False
        MD.FlagMeasureContext(1) = False
    End Sub

    'リプレイ一時中断ボタンを押したとき
    Private Sub ButtonPause_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonPause.MouseClick
        ' A fresh bitmap is created on every click and drawn on directly, so the button's icon
        ' always reflects the new state.
        With ButtonPause
            .Image = New Bitmap(.Size.Width, .Size.Height)
            Dim g As Graphics = Graphics.FromImage(.Image)
            ' FlagPause True means playback is halted. Resuming draws the two-bar pause icon and
            ' disables saving and display settings; halting draws the Triangle2 play icon and
            ' enables them, so both are only reachable while playback is halted.
            If FlagPause = True Then
                '再生中だったら一時停止に切り替える
                FlagPause = False
                g.FillRectangle(Brushes.Black, 3, 3, 4, 11)
                g.FillRectangle(Brushes.Black, 10, 3, 4, 11)
                ButtonSave.Enabled = False
                ButtonDisp.Enabled = False
            Else
                '停止中ならば再生に切り替える
                FlagPause = True
                g.FillPolygon(Brushes.Black, Triangle2)
                ButtonSave.Enabled = True
                ButtonDisp.Enabled = True
            End If
            ' The Graphics object is released here; the bitmap stays assigned to the button as its
            ' image.
            g.Dispose()
        End With
    End Sub

    'リプレイ停止ボタンを押したとき（最初に戻す）
    Private Sub ButtonStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStop.Click
        FlagPause = True
        ' Rewinds the replay to time count 0 and leaves it halted, showing the play icon just as
        ' pausing does.
        TimeCountNow = 0
        With ButtonPause
            .Image = New Bitmap(.Size.Width, .Size.Height)
            Dim g As Graphics = Graphics.FromImage(.Image)
            g.FillPolygon(Brushes.Black, Triangle2)
            ButtonSave.Enabled = True
            ButtonDisp.Enabled = True
            g.Dispose()
        End With
    End Sub

    'ヘルプボタンを押したとき
    Private Sub ButtonHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHelp.Click
        ' The help form is only created while at most two forms are open. Once shown it counts
        ' toward that limit, so further clicks don't stack more help windows.
        If Application.OpenForms.Count <= 2 Then
            f_help = New FormHelpReplay
            f_help.Show()
        End If
    End Sub

    '表示設定ボタンを押したとき
    Private Sub ButtonDisp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDisp.Click
        f_disp = New FormDispConfig
        ' Shown modally, so replay controls wait until the settings dialog closes; it is disposed
        ' explicitly because a form closed after ShowDialog is not disposed automatically.
        f_disp.ShowDialog()
        f_disp.Dispose()
    End Sub

End Class

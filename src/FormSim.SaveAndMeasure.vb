' Saves a finished run in one of two forms and handles the point picking for distance and bearing
' measurement. The save handler reads shared form state: SimSetting, CalcResult, and the records
' SimRecordTotal(0) through SimRecordTotal(BufferRecordPos). From these it writes either a binary
' replay file or a CSV table of the target track, so the record buffer must be filled before
' saving. For measurement, clicks on the 3D view and context-menu items work together through
' ModeDistance, DistanceModePoint and FlagMeasureContext. They decide whether the start point
' (index 0) and end point (index 1) come from the cursor or from a chosen object. Cursor-picked
' points are stored in GraphParam.VtxMeasure.
Imports System.IO

Partial Public Class FormSim
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Per-run settings and state grouped by missile; the array fields (VecTgt, the trajectories,
    ''' the radar and flag arrays) start as Nothing in a new instance and must be ReDim'd before any
    ''' element is used.
    ''' </summary>
    Public Structure SimParam
        '弾道ミサイルの記録データ
        'とりあえず１機のみ
        Dim TypeIM As Long   '弾道ミサイルの種類
        Dim IdxIM As Long   ' TypeIM 配列中・直接
        Dim PosIM As DxLibDLL.DX.VECTOR_D   '位置 表示用
        Dim UpVecIM As DxLibDLL.DX.VECTOR_D '上ベクトル 表示用
        Dim DiaIM As Double   '直径
        Dim MassIM As Double '質量
        Dim CdIM As Double '抗力係数
        Dim BstGIM As Double   'ロケットブースター加速度
        Dim BstTimeIM As Long   'ロケットブースター時間
        Dim NGTimeIM As Long   '操舵禁止時間
        Dim TurnG1IM As Double   '最大操舵加速度（仰角
        Dim TurnG2IM As Double   '最大操舵加速度（方位
        Dim TurnG3IM As Double   '最大操舵加速度（スラスター
        Dim SKRange As Double   'シーカー類探知距離
        Dim SKSight As Double   'シーカー類探知視野角。半分
        Dim SKAlt As Double   'の高度での最大幅
        Dim Cnav As Double   '航法係数
        Dim VboIM As Double   'シーカーが有効となる下限速度
        Dim SampleItv As Long  'ホーミングヘッドのサンプリング間隔
        Dim Delay As Long   'ホーミングヘッドの発射からの遅延時間
        Dim DeltaAngleIM As Double   '　１サイクル当たりの回転量
        Dim StatusIM As MD.IMStat  ' 運動状態
        Dim RotAxisIM As DxLibDLL.DX.VECTOR_D  '   回転軸ベクトル
        '所持データ
        Dim VecTgt() As DxLibDLL.DX.VECTOR_D    '標的への方向


        '弾道ミサイルの記録データ
        Dim IdxBM As Long     ' TypeBM 配列中 間接

        Dim PosBM As DxLibDLL.DX.VECTOR_D  '  BstStatBM から弾道ミサイル用にコピー
        Dim UpVecBM As DxLibDLL.DX.VECTOR_D  ' BstStatBM から弾道ミサイル用にコピー
        Dim DiaBM As Double
        Dim CdBM As Double
        Dim MassBM As Double
        Dim LargvBM As Double
        Dim LarghBM As Double
        Dim BstTimeBM As Long   ' BstStatBM から弾道ミサイル用にコピー
        Dim BstGBM As Double   ' BstStatBM から弾道ミサイル用にコピー

        Dim TurnGBM As Double  '操舵加速度
        Dim AccelGBM As Double '　前進加速度
        Dim BrakeGBM As Double  ' 後進加速度

        Dim Phase As Long   'BM飛行フェイズ
        Dim StatusBM As MD.BMStat   ' 運動状態
        Dim DeltaAngleBM As Double   '　１サイクル当たりの回転量
        Dim RotAxisBM As DxLibDLL.DX.VECTOR_D  '   回転軸ベクトル
        Dim RotAxisCM As DxLibDLL.DX.VECTOR_D  '   回転軸ベクトル
        Dim RotAngleCM As Double   '　１サイクル当たりの回転量

        '所持データ（入力因子）
        Dim FlagKeyUp As Boolean
        Dim FlagKeyDown As Boolean
        Dim FlagKeyLeft As Boolean
        Dim FlagKeyRight As Boolean
        Dim FlagKeyAccel As Boolean
        Dim FlagKeyBrake As Boolean

        Dim FlagFireIM As Boolean   ' 迎撃ミサイル発射命令
        Dim FlagAutoFire As Boolean
        Dim FlagCM As Boolean ' 巡航ミサイルフラグ

        Dim FlagAeroBrake As Boolean
        Dim FlagEarthRot As Boolean


        Dim dt As Double   ' 所持データ　最小タイマー単位
        Dim TimeCount As Long    ' 経過サイクル
        Dim SkipRate As Long   ' 軌道計算スキップ

        Dim FlagPause As Boolean


        Dim FlagSimEnd As Boolean ' シミュレーション終了命令
        Dim HitThreshSq As Double   ' 命中判定距離
        Dim ControlMode As Long


        Dim TrackUpdateItv As Long    '捜索・追跡・再捕捉　更新間隔


        '所持データ（計算結果）
        '航跡
        Dim VtxBMTraject() As DxLibDLL.DX.VECTOR_D   '  飛翔経路     
        Dim VtxIMTraject() As DxLibDLL.DX.VECTOR_D   '  飛翔経路        
        'レーダー
        Dim VtxRDR() As DxLibDLL.DX.VECTOR_D   '   レーダー座標
        Dim RDRangeSq() As Double   'レーダー探知距離


        Dim FlagFound() As Boolean  '標的発見している？
        Dim FlagDLK() As Boolean   ' 辞書登録されているか？

        Dim CalcTime As Long   '計算時間
    End Structure

    ''' <summary>
    ''' Snapshot of computed state for the run, holding the same kinds of fields as SimParam plus
    ''' the acceleration breakdown and the record buffer; its array fields likewise start as Nothing
    ''' until allocated.
    ''' </summary>
    Public Structure SimResult
        Dim TimeCount As Long   '   計算済みサイクル
        Dim TimeIMLaunch As Long   ' 迎撃ミサイル発射サイクル
        'ミサイルステータス
        Dim StatIM As MD.IMStat   ' 運動状態_迎
        Dim StatBM As MD.BMStat   ' 運動状態_弾
        Dim DeltaAngleIM As Double   '　１サイクル当たりの回転量
        Dim RotAxisIM As DxLibDLL.DX.VECTOR_D  '  迎撃ミサイル回転軸ベクトル
        Dim VecTgt() As DxLibDLL.DX.VECTOR_D    '標的への方向
        Dim FlagSimEnd As Boolean ' シミュレーション終了命令
        Dim ControlMode As Long
        Dim VtxBMTraject() As DxLibDLL.DX.VECTOR_D   '  飛翔経路     
        Dim VtxIMTraject() As DxLibDLL.DX.VECTOR_D   '  飛翔経路        
        Dim VtxEngPnt As DxLibDLL.DX.VECTOR_D ' 機関の回転中心点　ローカル座標から平行移動した状態
        Dim FlagFound() As Boolean  '標的発見している？
        Dim FlagDLK() As Boolean   ' 辞書登録されているか？
        Dim FlagEPFinish As Boolean         'EP 計算終了シグナル
        Dim FlagIMLaunchable As Boolean     ' 迎撃可能？

        Dim VecGravity As DxLibDLL.DX.VECTOR_D   ' 万有引力による加速度
        Dim VecBst As DxLibDLL.DX.VECTOR_D   ' ロケットブースター加速度
        Dim VecCoriolis As DxLibDLL.DX.VECTOR_D   ' コリオリ加速度
        Dim VecCentri As DxLibDLL.DX.VECTOR_D   ' 遠心力加速度
        Dim VecAeroBrake As DxLibDLL.DX.VECTOR_D   ' 空気抵抗加速度
        Dim VecBstH As DxLibDLL.DX.VECTOR_D   ' 弾道ミサイルスラスターだちあげ
        Dim VecBstS As DxLibDLL.DX.VECTOR_D   ' 弾道ミサイルスラスター機関部生成
        Dim VecBstU As DxLibDLL.DX.VECTOR_D   ' 弾道ミサイルスラスター機関部生成上方向


        Dim AngularV As Double

        Dim MaxTurnIM As Double   ' 迎撃ミサイル操舵最大角度

        Dim DistNearest As Double   '　迎撃ミサイルと標的物の最短距離

        Dim SimStat As Long   ' シミュレーション状態番号（記録モード,リプレイモード,計算モード）

        Dim SimRecord() As MD.SimRecord
        Dim SimRecordEndPos As Long   '　データ記録の有効終了位置
        Dim SkipRate As Long 'レコードスキップ幅
    End Structure


    Private d() As Boolean
    Private s As Boolean

    ''' <summary>
    ''' The chosen file name decides the format: ".ms12" gives a binary replay and ".csv" gives a
    ''' text table. A name matching neither pattern writes nothing, though the Finally block still
    ''' runs.
    ''' </summary>
    Private Sub ButtonSave_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSave.Click

        Dim dr As System.Windows.Forms.DialogResult = SaveFileDialog1.ShowDialog()

        If dr = Windows.Forms.DialogResult.OK Then

            Dim SaveFilePath As String = SaveFileDialog1.FileName


            Dim fn As Integer
            Try
                ' The file number is taken before the branches so the Finally block can close it
                ' whichever branch opened it.
                fn = FreeFile()
                ' Like matches against the whole path, so only the extension decides the branch;
                ' letter case follows the project's Option Compare setting.
                If (SaveFilePath Like "*.ms12") Then
                    ' Replay files are never overwritten; an existing path only shows the error at
                    ' 180, while the CSV branch below may replace a file.
                    If Not System.IO.File.Exists(SaveFilePath) Then
                        FileOpen(fn, SaveFilePath, OpenMode.Binary, OpenAccess.Write, OpenShare.LockReadWrite)

                        ' Binary file positions start at 1, so this places the first write at the
                        ' very start of the file.
                        Seek(fn, 1)

                        ' The replay layout is SimSetting, then the interceptor launch cycle, then
                        ' BufferRecordPos + 1 records in order; anything reading the file must use
                        ' the same order and types.
                        FilePut(fn, SimSetting)

                        FilePut(fn, CalcResult.TimeIMLaunch)

                        ' The bound is inclusive, so BufferRecordPos = 99 writes 100 records.
                        For i As Long = 0 To BufferRecordPos
                            FilePut(fn, SimRecordTotal(i))
                        Next
                    Else

                        MessageBox.Show("リプレイファイルを既存のファイルに上書きすることはできません", "エラー")

                    End If


                ElseIf (SaveFilePath Like "*.csv") Then
                    ' Output mode creates the file or replaces its contents.
                    FileOpen(fn, SaveFilePath, OpenMode.Output, OpenAccess.Write, OpenShare.LockReadWrite)

                    ' Write puts a quoted label followed by a comma and WriteLine ends the row, so
                    ' each header line reads as two CSV cells: label, value.
                    Write(fn, "ミサイルの名称")
                    ' Cruise-missile runs have no selectable missile or phase, so a fixed name is
                    ' written in their place.
                    If Not CalcParam.FlagCM Then
                        WriteLine(fn, BMName(SimSetting.CBoxBMSelect))
                        Write(fn, "ミサイルの飛翔フェイズ")
                        WriteLine(fn, NamePhase(SimSetting.CBoxBMPhaseSelect))
                    Else
                        WriteLine(fn, "巡航ミサイル")
                    End If

                    Write(fn, "緯度(度)")
                    ' Latitude and longitude are taken from the first record, the start of the
                    ' track, and converted from radians: 0.5 rad × 180/π ≈ 28.65°.
                    WriteLine(fn, CalcArgForVec(SimRecordTotal(0).StatBM.pos).argv * (180.0# / Math.PI))
                    Write(fn, "経度(度)")
                    WriteLine(fn, CalcArgForVec(SimRecordTotal(0).StatBM.pos).argh * (180.0# / Math.PI))
                    ' This reduces to FlagCM Or Phase <> 0, so a ballistic missile in phase 0
                    ' skips altitude and speed and writes its booster settings at 214 instead.
                    If (Not CalcParam.FlagCM And CalcParam.Phase <> 0) Or CalcParam.FlagCM Then
                        Write(fn, "配置高度(km)")
                        ' Altitude is the position length minus RADIUS, scaled by 0.001 with three
                        ' decimals; a length of RADIUS + 120000 prints "120.000".
                        WriteLine(fn, (0.001 * (VSizeD(SimRecordTotal(0).StatBM.pos) - RADIUS)).ToString("0.000"))
                        Write(fn, "初期速度(km/s)")
                        WriteLine(fn, (0.001 * SimSetting.BMVlc).ToString("0.000"))
                    End If
                    If Not CalcParam.FlagCM Then
                        Write(fn, "弾道ミサイルの直径(㎝)")
                        WriteLine(fn, SimSetting.BMDia.ToString("0"))
                        Write(fn, "弾道ミサイルの質量(kg)")
                        WriteLine(fn, SimSetting.BMMass.ToString("0"))
                        Write(fn, "弾道ミサイルの抗力係数")
                        WriteLine(fn, SimSetting.BMCd.ToString("0.0"))
                        If CalcParam.Phase = 0 Then
                            Write(fn, "ブースターの加速度(G)")
                            WriteLine(fn, SimSetting.BMBstG.ToString("0.0"))
                            Write(fn, "ブースターの燃焼時間(秒)")
                            WriteLine(fn, SimSetting.BMBstTime.ToString("0"))
                        End If
                        Write(fn, "サイドスラスターの加速度(G)")
                        WriteLine(fn, SimSetting.BMThrustGLRUD.ToString("0.0"))
                        Write(fn, "弾頭の加速度(G)")
                        WriteLine(fn, SimSetting.BMThrustForward.ToString("0.0"))
                        Write(fn, "弾頭の減速度(G)")
                        WriteLine(fn, SimSetting.BMThrustBackward.ToString("0.0"))
                    End If
                    Write(fn, "発射方位(度)")
                    WriteLine(fn, SimSetting.BMHA.ToString("0.0"))
                    If Not CalcParam.FlagCM Then
                        Write(fn, "発射角度(度)")
                        WriteLine(fn, SimSetting.BMLA.ToString("0.0"))
                    End If


                    WriteLine(fn, "")
                    ' Every header but the last is written with a trailing comma, and the last one
                    ' ends the row; an empty CSVItem writes no header row.
                    For i As Long = 0 To CSVItem.Length - 1
                        If (i < CSVItem.Length - 1) Then
                            Write(fn, CSVItem(i))
                        Else
                            WriteLine(fn, CSVItem(i))
                        End If
                    Next


                    ' Converts the interval control into a record stride; with Value 0.5, 0.5 /
                    ' 0.1 = 5, so every fifth record becomes a row.
                    Dim iv As Long = NudCSVItv.Value / 0.1


                    ' Running ground-path length along the track, summed over every record even
                    ' when a row is not printed, so the total does not depend on the stride.
                    Dim DGL As Double = 0.0#

                    ' Reused for each printed row and cleared at 274 before each new sum.
                    Dim V_obl As DxLibDLL.DX.VECTOR_D
                    Dim ax_obl As Double

                    For i As Long = 0 To BufferRecordPos
                        If i = 0 Then
                            DGL = 0.0#
                        Else
                            ' Acos turns the cosine between successive position vectors into their
                            ' angle, and multiplying by RADIUS gives the arc between them. A step
                            ' of 0.001 rad adds 0.001 × RADIUS.
                            DGL += RADIUS * Math.Acos(VGetCosD(SimRecordTotal(i - 1).StatBM.pos, SimRecordTotal(i).StatBM.pos))
                        End If
                        ' Rows are written for the first record, each multiple of the stride, and
                        ' the last record. With iv = 10 and BufferRecordPos = 25, these are 0, 10,
                        ' 20 and 25.
                        If i = 0 Or i Mod iv = 0 Or i = BufferRecordPos Then


                            ' TimeCount is in cycles, and DT2 turns it into seconds: 12345
                            ' cycles is 1.2345 s.
                            Write(fn, SimRecordTotal(i).TimeCount * DT2)
                            Write(fn, CalcArgForVec(SimRecordTotal(i).StatBM.pos).argv * (180.0# / Math.PI))
                            Write(fn, CalcArgForVec(SimRecordTotal(i).StatBM.pos).argh * (180.0# / Math.PI))
                            ' Downrange is measured from the first record straight to the current
                            ' one. It differs from DGL, which follows the path actually flown.
                            Write(fn, 0.001 * GetDownrangeBetween2Pnt(SimRecordTotal(0).StatBM.pos, SimRecordTotal(i).StatBM.pos))
                            Write(fn, DGL * 0.001)
                            ' Altitude above RADIUS, scaled by 0.001 like the header value at 203.
                            Write(fn, (VSizeD(SimRecordTotal(i).StatBM.pos) - RADIUS) * 0.001)
                            Write(fn, VSizeD(SimRecordTotal(i).StatBM.vecv) * 0.001)
                            ' The angle of the velocity against the surface at the current
                            ' position; multiplying the speed by its cosine gives the horizontal
                            ' part, so a speed of 2 at 60° prints 1.
                            ax_obl = CalcArgAgainstSurface(SimRecordTotal(i).StatBM.pos, SimRecordTotal(i).StatBM.vecv).argv
                            Write(fn, VSizeD(SimRecordTotal(i).StatBM.vecv) * Math.Cos(ax_obl) * 0.001)

                            ' Starts from zero so the sum below holds only this record's
                            ' contributions.
                            V_obl = VGetD(0.0#, 0.0#, 0.0#)

                            ' Adds every acceleration term of the record, including the heading
                            ' thrust, into one vector; its size is the first acceleration column,
                            ' and the separate terms follow in the next columns.
                            V_obl = VAddD(V_obl, SimRecordTotal(i).VecABM)
                            V_obl = VAddD(V_obl, SimRecordTotal(i).VecBstH)
                            V_obl = VAddD(V_obl, SimRecordTotal(i).VecBstS)
                            V_obl = VAddD(V_obl, SimRecordTotal(i).VecBstU)
                            V_obl = VAddD(V_obl, SimRecordTotal(i).VecCentri)
                            V_obl = VAddD(V_obl, SimRecordTotal(i).VecCoriolis)
                            V_obl = VAddD(V_obl, SimRecordTotal(i).VecGBM)
                            V_obl = VAddD(V_obl, SimRecordTotal(i).StatBM.hdgthrust)

                            ' Each magnitude is multiplied by DT2_INVERSE, the reciprocal of the DT2
                            ' used at 277, then divided by GRAVITY, standard gravity, to be
                            ' printed in G. A value of 0.00098 becomes 1.0 G.
                            Write(fn, VSizeD(V_obl) * DT2_INVERSE / GRAVITY)
                            ' The remaining columns give each term's size in G, in the same order
                            ' as CSVItem is expected to list them.
                            Write(fn, VSizeD(SimRecordTotal(i).StatBM.hdgthrust) * DT2_INVERSE / GRAVITY)
                            Write(fn, VSizeD(SimRecordTotal(i).VecGBM) * DT2_INVERSE / GRAVITY)
                            Write(fn, VSizeD(SimRecordTotal(i).VecCoriolis) * DT2_INVERSE / GRAVITY)
                            Write(fn, VSizeD(SimRecordTotal(i).VecCentri) * DT2_INVERSE / GRAVITY)
                            Write(fn, VSizeD(SimRecordTotal(i).VecABM) * DT2_INVERSE / GRAVITY)
                            Write(fn, VSizeD(SimRecordTotal(i).VecBstH) * DT2_INVERSE / GRAVITY)
                            Write(fn, VSizeD(SimRecordTotal(i).VecBstS) * DT2_INVERSE / GRAVITY)
                            WriteLine(fn, VSizeD(SimRecordTotal(i).VecBstU) * DT2_INVERSE / GRAVITY)

                        End If

                    Next

                End If

            Catch ex As Exception

                ' Any failure while opening or writing ends the save with this message, and the
                ' Finally block still closes the file; rows already written stay in it.
                MessageBox.Show("エラーが発生したため、結果を保存できません。", "エラー")

            Finally
                FileClose(fn)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Only left clicks move the measurement. A cursor position of exactly (0,0,0) is treated as no
    ''' point under the cursor, and the click is ignored.
    ''' </summary>
    Private Sub DispWindow_Click(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DispWindow.Click
        If e.Button = System.Windows.Forms.MouseButtons.Left Then

            If Not (PosCursor3D.x = 0.0# And PosCursor3D.y = 0.0# And PosCursor3D.z = 0.0#) Then
                ' The cases are numeric literals while the assignments use the DISTANCE_
                ' constants. Any ModeDistance value other than 1, 2 or 3 makes the click do
                ' nothing.
                Select Case ModeDistance
                    Case 1
                        ' Stores the clicked start point. DistanceModePoint(0) = 0 marks it as
                        ' cursor-picked rather than one of the object codes 1–7 set by the menus.
                        GraphParam.VtxMeasure(0) = PosCursor3D
                        ModeDistance = DISTANCE_POS1
                        DistanceModePoint(0) = 0
                        FlagMeasureContext(0) = False
                    Case 2
                        ' Same step for the end point, index 1.
                        GraphParam.VtxMeasure(1) = PosCursor3D
                        ModeDistance = DISTANCE_POS2
                        DistanceModePoint(1) = 0
                        FlagMeasureContext(1) = False
                    Case 3
                        ' The third click clears both stored points to the zero vector and both
                        ' context flags, returning to the state before any point was picked.
                        ModeDistance = DISTANCE_NOPOS
                        GraphParam.VtxMeasure(0) = VGetD(0.0#, 0.0#, 0.0#)
                        GraphParam.VtxMeasure(1) = VGetD(0.0#, 0.0#, 0.0#)
                        FlagMeasureContext(0) = False
                        FlagMeasureContext(1) = False
                End Select
            End If



        End If

    End Sub


#Region "距離計算"

    ''' <summary>
    ''' Returns to the no-point state without touching the stored points or the context flags.
    ''' </summary>
    Private Sub RClickMenuPntStart_Click(sender As System.Object, e As System.EventArgs) Handles RClickMenuPntStart.Click
        ModeDistance = DISTANCE_NOPOS
    End Sub

    ''' <summary>
    ''' Each start-point menu item sets index 0 of DistanceModePoint to a code for the object its
    ''' name gives. The codes are 1 interceptor, 2 target, 3 own radar, 4 external radar, 5
    ''' interceptor launch site, 6 target launch site and 7 target impact point.
    ''' FlagMeasureContext(0) marks the start as coming from that object rather than a click.
    ''' </summary>
    Private Sub 迎撃ミサイルの位置を始点にするToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 迎撃ミサイルの位置を始点にするToolStripMenuItem.Click
        ModeDistance = DISTANCE_POS1
        DistanceModePoint(0) = 1
        FlagMeasureContext(0) = True
    End Sub

    Private Sub 標的ミサイルの位置を始点にするToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 標的ミサイルの位置を始点にするToolStripMenuItem.Click
        ModeDistance = DISTANCE_POS1
        DistanceModePoint(0) = 2
        FlagMeasureContext(0) = True
    End Sub

    Private Sub 自己レーダーの位置を始点にするToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 自己レーダーの位置を始点にするToolStripMenuItem.Click
        ModeDistance = DISTANCE_POS1
        DistanceModePoint(0) = 3
        FlagMeasureContext(0) = True
    End Sub

    Private Sub 外部レーダーの位置を始点にするToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 外部レーダーの位置を始点にするToolStripMenuItem.Click
        ModeDistance = DISTANCE_POS1
        DistanceModePoint(0) = 4
        FlagMeasureContext(0) = True
    End Sub

    Private Sub 迎撃ミサイルの発射地点を始点にするToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 迎撃ミサイルの発射地点を始点にするToolStripMenuItem.Click
        ModeDistance = DISTANCE_POS1
        DistanceModePoint(0) = 5
        FlagMeasureContext(0) = True
    End Sub

    Private Sub 標的ミサイルの発射地点を始点にするToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 標的ミサイルの発射地点を始点にするToolStripMenuItem.Click
        ModeDistance = DISTANCE_POS1
        DistanceModePoint(0) = 6
        FlagMeasureContext(0) = True
    End Sub

    Private Sub 標的ミサイルの着弾点を始点にするToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 標的ミサイルの着弾点を始点にするToolStripMenuItem.Click
        ModeDistance = DISTANCE_POS1
        DistanceModePoint(0) = 7
        FlagMeasureContext(0) = True
    End Sub

    ''' <summary>
    ''' Leaves measurement mode and clears both context flags; GraphParam.VtxMeasure keeps its last
    ''' points.
    ''' </summary>
    Private Sub 距離方位測定モード終了ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 距離方位測定モード終了ToolStripMenuItem.Click
        ModeDistance = DISTANCE_NOMODE
        FlagMeasureContext(0) = False
        FlagMeasureContext(1) = False
    End Sub

    ''' <summary>
    ''' The end-point items repeat the start-point codes 1–7, writing them to index 1 and setting
    ''' FlagMeasureContext(1).
    ''' </summary>
    Private Sub 迎撃ミサイルの位置を終点にするToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 迎撃ミサイルの位置を終点にするToolStripMenuItem.Click
        ModeDistance = DISTANCE_POS2
        DistanceModePoint(1) = 1
        FlagMeasureContext(1) = True
    End Sub

    Private Sub 標的ミサイルの位置を終点にするToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 標的ミサイルの位置を終点にするToolStripMenuItem.Click
        ModeDistance = DISTANCE_POS2
        DistanceModePoint(1) = 2
        FlagMeasureContext(1) = True
    End Sub

    Private Sub 自己レーダーの位置を終点にするToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 自己レーダーの位置を終点にするToolStripMenuItem.Click
        ModeDistance = DISTANCE_POS2
        DistanceModePoint(1) = 3
        FlagMeasureContext(1) = True
    End Sub

    Private Sub 外部レーダーの位置を終点にするToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 外部レーダーの位置を終点にするToolStripMenuItem.Click
        ModeDistance = DISTANCE_POS2
        DistanceModePoint(1) = 4
        FlagMeasureContext(1) = True
    End Sub

    Private Sub 迎撃ミサイルの発射地点を終点にするToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 迎撃ミサイルの発射地点を終点にするToolStripMenuItem.Click
        ModeDistance = DISTANCE_POS2
        DistanceModePoint(1) = 5
        FlagMeasureContext(1) = True
    End Sub

    Private Sub 標的ミサイルの発射地点を終点にするToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 標的ミサイルの発射地点を終点にするToolStripMenuItem.Click
        ModeDistance = DISTANCE_POS2
        DistanceModePoint(1) = 6
        FlagMeasureContext(1) = True
    End Sub

    Private Sub 標的ミサイルの着弾点を終点にするToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 標的ミサイルの着弾点を終点にするToolStripMenuItem.Click
        ModeDistance = DISTANCE_POS2
        DistanceModePoint(1) = 7
        FlagMeasureContext(1) = True
    End Sub

    ''' <summary>
    ''' Same steps as the handler at 394, attached to a second menu item.
    ''' </summary>
    Private Sub 距離方位測定モード終了ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles 距離方位測定モード終了ToolStripMenuItem1.Click
        ModeDistance = DISTANCE_NOMODE
        FlagMeasureContext(0) = False
        FlagMeasureContext(1) = False
    End Sub

    ''' <summary>
    ''' Same steps again, for a third menu item.
    ''' </summary>
    Private Sub 距離方位測定モード終了ToolStripMenuItem2_Click(sender As System.Object, e As System.EventArgs) Handles 距離方位測定モード終了ToolStripMenuItem2.Click
        ModeDistance = DISTANCE_NOMODE
        FlagMeasureContext(0) = False
        FlagMeasureContext(1) = False
    End Sub

#End Region

    ''' <summary>
    ''' A new help form is created and shown only while no more than two forms are open; otherwise
    ''' the click does nothing, and f_help then refers to the newest window.
    ''' </summary>
    Private Sub ButtonHelp_Click(sender As System.Object, e As System.EventArgs) Handles ButtonHelp.Click
        If Application.OpenForms.Count <= 2 Then
            f_help = New FormHelpSIM
            f_help.Show()
        End If
    End Sub
End Class

' Fills the preset tables for interceptor and ballistic missiles and sets up everything the
' simulator needs before drawing starts. The work happens in one load handler that writes mostly
' to shared state in MD: it registers the numeric controls, picks default combo selections, builds
' the equator ring and city markers, and places the camera. It then starts DxLib on the MiniMap
' control, loads the earth model and starts two timers. The order matters: VecNorm must exist
' before the ring vertices, PosGaze before the camera vectors, and the DxLib settings before
' DxLib_Init.
Imports DxLibDLL.DX
Imports MDSimulator12.MD

Partial Public Class FormStart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A 5 by 17 table of Doubles (rows 0 to 4, columns 0 to 16). Being Shared, every FormStart
    ''' instance reads the same table, and only the load handler fills it. Cells that are never
    ''' assigned keep the default 0.0: column 12 in every row, column 8 in rows 3 and 4, and column
    ''' 11 in row 4.
    ''' </summary>
    Public Shared IMIniSetting As Double(,) = New Double(4, 16) {}
    ''' <summary>
    ''' A 7 by 8 table of Object. Whole-number literals such as 88 or 5900 are stored boxed as
    ''' Integer, and the others are stored as Double. Code that reads a cell must convert it rather
    ''' than cast it directly to one numeric type.
    ''' </summary>
    Public Shared BMIniSetting As Object(,) = New Object(6, 7) {}

    Private Sub FormStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '迎撃ミサイル設定初期化
        'KS-172 東側
        IMIniSetting(0, 0) = 34.0
        IMIniSetting(0, 1) = 1500.0
        IMIniSetting(0, 2) = 0.1
        IMIniSetting(0, 3) = 5.0
        IMIniSetting(0, 4) = 70.0
        IMIniSetting(0, 5) = 5.0
        IMIniSetting(0, 6) = 5.0
        IMIniSetting(0, 7) = 3.0
        IMIniSetting(0, 8) = 2.0
        IMIniSetting(0, 9) = 300.0
        IMIniSetting(0, 10) = 90.0
        IMIniSetting(0, 11) = 70.0
        IMIniSetting(0, 13) = 90.0
        IMIniSetting(0, 14) = 30.0
        IMIniSetting(0, 15) = 1.0
        IMIniSetting(0, 16) = 10.0

        'SM-3 BLOCK1A 東側
        IMIniSetting(1, 0) = 53.0
        IMIniSetting(1, 1) = 2000.0
        IMIniSetting(1, 2) = 0.1
        IMIniSetting(1, 3) = 5.5
        IMIniSetting(1, 4) = 95.0
        IMIniSetting(1, 5) = 5.0
        IMIniSetting(1, 6) = 5.0
        IMIniSetting(1, 7) = 3.0
        IMIniSetting(1, 8) = 3.0
        IMIniSetting(1, 9) = 300.0
        IMIniSetting(1, 10) = 90.0
        IMIniSetting(1, 11) = 70.0
        IMIniSetting(1, 13) = 90.0
        IMIniSetting(1, 14) = 30.0
        IMIniSetting(1, 15) = 1.0
        IMIniSetting(1, 16) = 10.0

        'PGM-17 Thor 西側
        IMIniSetting(2, 0) = 127.0
        IMIniSetting(2, 1) = 12700.0
        IMIniSetting(2, 2) = 0.1
        IMIniSetting(2, 3) = 3.2
        IMIniSetting(2, 4) = 240.0
        IMIniSetting(2, 5) = 10.0
        IMIniSetting(2, 6) = 4.0
        IMIniSetting(2, 7) = 3.0
        IMIniSetting(2, 8) = 2.0
        IMIniSetting(2, 9) = 300.0
        IMIniSetting(2, 10) = 90.0
        IMIniSetting(2, 11) = 70.0
        IMIniSetting(2, 13) = 90.0
        IMIniSetting(2, 14) = 30.0
        IMIniSetting(2, 15) = 1.0
        IMIniSetting(2, 16) = 10.0

        'FIM-92 Patriot 東側
        IMIniSetting(3, 0) = 37.0
        IMIniSetting(3, 1) = 900.0
        IMIniSetting(3, 2) = 0.1
        IMIniSetting(3, 3) = 5.0
        IMIniSetting(3, 4) = 50.0
        IMIniSetting(3, 5) = 3.0
        IMIniSetting(3, 6) = 5.0
        IMIniSetting(3, 7) = 3.0
        IMIniSetting(3, 9) = 300.0
        IMIniSetting(3, 10) = 90.0
        IMIniSetting(3, 11) = 40.0
        IMIniSetting(3, 13) = 60.0
        IMIniSetting(3, 14) = 20.0
        IMIniSetting(3, 15) = 1.0
        IMIniSetting(3, 16) = 10.0

        'ガパーソヴνロケット 東側
        IMIniSetting(4, 0) = 25.0
        IMIniSetting(4, 1) = 320.0
        IMIniSetting(4, 2) = 0.1
        IMIniSetting(4, 3) = 15.0
        IMIniSetting(4, 4) = 12.0
        IMIniSetting(4, 5) = 1.0
        IMIniSetting(4, 6) = 20.0
        IMIniSetting(4, 7) = 10.0
        IMIniSetting(4, 9) = 20.0
        IMIniSetting(4, 10) = 90.0
        IMIniSetting(4, 13) = 45.0
        IMIniSetting(4, 14) = 10.0
        IMIniSetting(4, 15) = 1.0
        IMIniSetting(4, 16) = 10.0

        '弾道ミサイル設定初期化
        'BM-25 スカッド
        BMIniSetting(0, 0) = 88
        BMIniSetting(0, 1) = 5900
        BMIniSetting(0, 2) = 0.1
        BMIniSetting(0, 3) = 4.0
        BMIniSetting(0, 4) = 53
        BMIniSetting(0, 5) = 0.0
        BMIniSetting(0, 6) = 0.0
        BMIniSetting(0, 7) = 0.0

        'スカッドB
        BMIniSetting(1, 0) = 88
        BMIniSetting(1, 1) = 7000
        BMIniSetting(1, 2) = 0.1
        BMIniSetting(1, 3) = 3.8
        BMIniSetting(1, 4) = 77
        BMIniSetting(1, 5) = 0.0
        BMIniSetting(1, 6) = 0.0
        BMIniSetting(1, 7) = 0.0

        'ノドン
        BMIniSetting(2, 0) = 135
        BMIniSetting(2, 1) = 1500
        BMIniSetting(2, 2) = 0.1
        BMIniSetting(2, 3) = 3.5
        BMIniSetting(2, 4) = 121
        BMIniSetting(2, 5) = 0.0
        BMIniSetting(2, 6) = 0.0
        BMIniSetting(2, 7) = 0.0

        'テポドン1
        BMIniSetting(3, 0) = 132
        BMIniSetting(3, 1) = 1500
        BMIniSetting(3, 2) = 0.1
        BMIniSetting(3, 3) = 3.3
        BMIniSetting(3, 4) = 156
        BMIniSetting(3, 5) = 0.0
        BMIniSetting(3, 6) = 0.0
        BMIniSetting(3, 7) = 0.0

        'テポドン2
        BMIniSetting(4, 0) = 150
        BMIniSetting(4, 1) = 1500
        BMIniSetting(4, 2) = 0.1
        'BETA 定常使用時加速度
        BMIniSetting(4, 3) = 3.0
        BMIniSetting(4, 4) = 229
        BMIniSetting(4, 5) = 0.0
        BMIniSetting(4, 6) = 0.0
        BMIniSetting(4, 7) = 0.0

        'パーシングI
        BMIniSetting(5, 0) = 60
        BMIniSetting(5, 1) = 164
        BMIniSetting(5, 2) = 0.1
        'BETA 定常使用時加速度
        BMIniSetting(5, 3) = 2.9
        BMIniSetting(5, 4) = 290
        BMIniSetting(5, 5) = 0.0
        BMIniSetting(5, 6) = 0.0
        BMIniSetting(5, 7) = 0.0

        'パーシングII
        BMIniSetting(6, 0) = 134
        BMIniSetting(6, 1) = 1200
        BMIniSetting(6, 2) = 0.1
        'BETA 定常使用時加速度(G)
        BMIniSetting(6, 3) = 2.6
        BMIniSetting(6, 4) = 360
        ' Row 6 is the only ballistic row with nonzero values in columns 5 and 6; every other row
        ' leaves them at 0.0.
        BMIniSetting(6, 5) = 0.1
        BMIniSetting(6, 6) = 0.5
        BMIniSetting(6, 7) = 0.0

        ' Each control's position in NudArray follows the order of these Add calls. Inserting or
        ' removing a control here shifts the index of every control added after it.
        MD.NudArray.Add(NudIMLat1)
        MD.NudArray.Add(NudIMLat2)
        MD.NudArray.Add(NudIMLon1)
        MD.NudArray.Add(NudIMLon2)
        MD.NudArray.Add(NudIMDiameter)
        MD.NudArray.Add(NudIMMass)
        MD.NudArray.Add(NudIMCd)
        MD.NudArray.Add(NudIMBstG)
        MD.NudArray.Add(NudIMBstTime)
        MD.NudArray.Add(NudNGTime)
        MD.NudArray.Add(NudMaxGB)
        MD.NudArray.Add(NudMaxGN)
        MD.NudArray.Add(NudIMSThrustG)
        MD.NudArray.Add(NudSKRange)
        MD.NudArray.Add(NudMaxSight)
        MD.NudArray.Add(NudSKAlt)
        MD.NudArray.Add(NudHAIM)
        MD.NudArray.Add(NudLAIM)
        MD.NudArray.Add(NudNConst)
        MD.NudArray.Add(NudIMDelay)
        MD.NudArray.Add(NudIMSmpItv)
        MD.NudArray.Add(NudRRangeSelf)
        MD.NudArray.Add(NudRDLat1)
        MD.NudArray.Add(NudRDLat2)
        MD.NudArray.Add(NudRDLon1)
        MD.NudArray.Add(NudRDLon2)
        MD.NudArray.Add(NudZR)
        MD.NudArray.Add(NudRRangeExt)
        MD.NudArray.Add(NudCalcTime)
        MD.NudArray.Add(NudBMLat1)
        MD.NudArray.Add(NudBMLat2)
        MD.NudArray.Add(NudBMLon1)
        MD.NudArray.Add(NudBMLon2)
        MD.NudArray.Add(NudBMAlt)
        MD.NudArray.Add(NudVIBM)
        MD.NudArray.Add(NudBMDiameter)
        MD.NudArray.Add(NudBMMass)
        MD.NudArray.Add(NudBMCd)
        MD.NudArray.Add(NudBMBstG)
        MD.NudArray.Add(NudBMBstTime)
        MD.NudArray.Add(NudBMSThrustG)
        MD.NudArray.Add(NudThrustBM)
        MD.NudArray.Add(NudThrustBMRetro)
        MD.NudArray.Add(NudHABM)
        MD.NudArray.Add(NudLABM)
        MD.NudArray.Add(NudTrackLength)
        MD.NudArray.Add(NudHitThresh)


        '初期選択項目設定
        CBoxIM.SelectedIndex = IMINDEX_SM31A
        ' Setting SelectedIndex in code raises SelectedIndexChanged just as a user pick would. Any
        ' handlers for these boxes therefore run during this block, before FlagFormLoad is cleared
        ' and before DxLib is initialized.
        CBoxIMLat.SelectedIndex = CBOXINDEX_LAT_NORTH
        CBoxIMLon.SelectedIndex = CBOXINDEX_LON_EAST
        CBoxBM.SelectedIndex = BMINDEX_NDN
        CBoxBMLat.SelectedIndex = CBOXINDEX_LAT_NORTH
        CBoxBMLon.SelectedIndex = CBOXINDEX_LON_EAST
        CBoxRDLat.SelectedIndex = CBOXINDEX_LAT_NORTH
        CBoxRDLon.SelectedIndex = CBOXINDEX_LON_EAST
        CBoxIMLaunch.SelectedIndex = LAUNCHMODE_MANUAL
        CBoxIMControl.SelectedIndex = CONTROLMODE_DIRECT
        CBoxMoveMode.SelectedIndex = GAZE_MOVE_LATLON
        CBoxClickMode.SelectedIndex = CLICKMODE_SETIM
        CBoxMoveSpeed.SelectedIndex = GAZESPEED_2

        '視線移動速度の最大値設定
        For i As Long = 0 To 4
            ' Because VB's / operator divides as floating point, (4 - i) / 2 takes half steps, and
            ' each level doubles the one before it. With i = 0 the factor is 0.25^2, giving
            ' 0.15625. The levels then run 0.3125, 0.625 and 1.25, and i = 4 gives 2.5.
            MD.GazeMoveMaxSpeed(i) = 2.5 * Math.Pow(0.25, (4 - i) / 2)
        Next

        '初期位置等の設定
        SetObjPosFromNUD(0)
        ' Called with 0, 1 and 3 only, after the combo boxes above already hold their initial
        ' selections.
        SetObjPosFromNUD(1)
        SetObjPosFromNUD(3)

        '距離計測位置をセット
        ReDim MD.GraphParam.VtxMeasure(1)

        '初期視線ベクトルの設定
        MD.VecNorm = VGet(1, 0, 0)

        'フラグ初期化
        FlagCalcTrajectoryFinish = False

        ' 1001 points at 0.36 degree steps cover 0 to 360 degrees, so point 1000 lands on point 0
        ' and closes the ring. The radius is 1 m more than the RADIUS used for cities
        ' and the gaze point, so the ring sits just above those points. Each vertex reads
        ' MD.VecNorm, so that must be set first. VtxEq needs at least 1001 slots.
        For i As Long = 0 To 1000
            MD.VtxEq(i).pos.x = 6371001.789927244 * Math.Cos(0.36 * i * MD.D2R)
            MD.VtxEq(i).pos.y = 0
            MD.VtxEq(i).pos.z = 6371001.789927244 * Math.Sin(0.36 * i * MD.D2R)
            MD.VtxEq(i).norm = MD.VecNorm
            ' GetColorU8 takes red, green, blue and alpha, so every ring vertex is opaque red.
            MD.VtxEq(i).dif = GetColorU8(255, 0, 0, 255)
        Next

        '都市名テーブル作成'
        MD.CityName(0) = "東京"
        MD.CityName(1) = "北京"
        MD.CityName(2) = "バンコク"
        MD.CityName(3) = "シンガポール"
        MD.CityName(4) = "ジャカルタ"
        MD.CityName(5) = "マニラ"
        MD.CityName(6) = "ニューデリー"
        MD.CityName(7) = "ムンバイ"
        MD.CityName(8) = "バグダッド"
        MD.CityName(9) = "リヤド"
        MD.CityName(10) = "イスタンブール"
        MD.CityName(11) = "カイロ"
        MD.CityName(12) = "カサブランカ"
        MD.CityName(13) = "ダルエスサラーム"
        MD.CityName(14) = "アディスアベバ"
        MD.CityName(15) = "ダカール"
        MD.CityName(16) = "ケープタウン"
        MD.CityName(17) = "ロンドン"
        MD.CityName(18) = "ベルリン"
        MD.CityName(19) = "ローマ"
        MD.CityName(20) = "パリ"
        MD.CityName(21) = "マドリード"
        MD.CityName(22) = "モスクワ"
        MD.CityName(23) = "サンクトペテルブルク"
        MD.CityName(24) = "イルクーツク"
        MD.CityName(25) = "ヤクーツク"
        MD.CityName(26) = "ペトロパブロフスク"
        MD.CityName(27) = "ニューヨーク"
        MD.CityName(28) = "ロサンゼルス"
        MD.CityName(29) = "シアトル"
        MD.CityName(30) = "ヒューストン"
        MD.CityName(31) = "アンカレッジ"
        MD.CityName(32) = "メキシコシティ"
        MD.CityName(33) = "リオデジャネイロ"
        MD.CityName(34) = "ブエノスアイレス"
        MD.CityName(35) = "サンティアゴ"
        MD.CityName(36) = "シドニー"
        MD.CityName(37) = "パース"
        MD.CityName(38) = "ホノルル"
        MD.CityName(39) = "グアム"

        '都市名の緯度経度配列設定'
        MD.CityLatLon(0).argv = 0.6227334771115768
        ' argv and argh go into CalcPosFromLatLon in the same argument slots as LatGaze * D2R and
        ' LonGaze * D2R at the camera setup. They are therefore angles in the same unit that D2R
        ' converts to, not degrees.
        MD.CityLatLon(0).argh = 2.4394466955124745
        MD.CityLatLon(1).argv = 0.6963863715457375
        MD.CityLatLon(1).argh = 2.0313887163962003
        MD.CityLatLon(2).argv = 0.24033183799961916
        MD.CityLatLon(2).argh = 1.755277628730697
        MD.CityLatLon(3).argv = 0.02234021442552742
        MD.CityLatLon(3).argh = 1.812524428196111
        MD.CityLatLon(4).argv = -0.10681415022205297
        MD.CityLatLon(4).argh = 1.862789910653548
        MD.CityLatLon(5).argv = 0.25481807079117214
        MD.CityLatLon(5).argh = 2.111848394913139
        MD.CityLatLon(6).argv = 0.49986229777117597
        MD.CityLatLon(6).argh = 1.3475687154648217
        MD.CityLatLon(7).argv = 0.33039082740252657
        MD.CityLatLon(7).argh = 1.271472360077869
        MD.CityLatLon(8).argv = 0.5815437067645106
        MD.CityLatLon(8).argh = 0.7752752537358812
        MD.CityLatLon(9).argv = 0.4300491276914028
        MD.CityLatLon(9).argh = 0.8154178265317508
        MD.CityLatLon(10).argv = 0.7159340591680741
        MD.CityLatLon(10).argh = 0.5049237526019595
        MD.CityLatLon(11).argv = 0.5246459731494955
        MD.CityLatLon(11).argh = 0.545415391248228
        MD.CityLatLon(12).argv = 0.5867796945204935
        MD.CityLatLon(12).argh = -0.1322959573011702
        MD.CityLatLon(13).argv = -0.11955505376161157
        MD.CityLatLon(13).argh = 0.6859143960337715
        MD.CityLatLon(14).argv = 0.15795229730548685
        MD.CityLatLon(14).argh = 0.6777113485493982
        MD.CityLatLon(15).argv = 0.256388867117967
        MD.CityLatLon(15).argh = -0.3045599544730105
        MD.CityLatLon(16).argv = -0.5920156822764766
        MD.CityLatLon(16).argh = 0.3216641811425549
        MD.CityLatLon(17).argv = 0.8990190977022792
        MD.CityLatLon(17).argh = -0.0022689280275926286
        MD.CityLatLon(18).argv = 0.9166469231474219
        MD.CityLatLon(18).argh = 0.2340486526924396
        MD.CityLatLon(19).argv = 0.7309438907352253
        MD.CityLatLon(19).argh = 0.2181661564992912
        MD.CityLatLon(20).argv = 0.8529424054496288
        MD.CityLatLon(20).argh = 0.04136430327226561
        MD.CityLatLon(21).argv = 0.7054620836561081
        MD.CityLatLon(21).argh = -0.06492624817418906
        MD.CityLatLon(22).argv = 0.9730210579868387
        MD.CityLatLon(22).argh = 0.6567673975254662
        ' Entry 23 is 1.0471975511965976, which equals pi / 3, and its argh of 0.5235987755982988
        ' equals pi / 6.
        MD.CityLatLon(23).argv = 1.0471975511965976
        MD.CityLatLon(23).argh = 0.5235987755982988
        MD.CityLatLon(24).argv = 0.9119345341670372
        MD.CityLatLon(24).argh = 1.8200293439796869
        MD.CityLatLon(25).argv = 1.0833258667128804
        MD.CityLatLon(25).argh = 2.2642156386122436
        MD.CityLatLon(26).argv = 0.9253735694073936
        MD.CityLatLon(26).argh = 2.7724555167929923
        MD.CityLatLon(27).argv = 0.7105235384868915
        MD.CityLatLon(27).argh = -1.2917181794010033
        MD.CityLatLon(28).argv = 0.5937610115284709
        MD.CityLatLon(28).argh = -2.0635027746328958
        MD.CityLatLon(29).argv = 0.8307767239493009
        MD.CityLatLon(29).argh = -2.134886741039464
        MD.CityLatLon(30).argv = 0.519235452468313
        MD.CityLatLon(30).argh = -1.6646950405521914
        MD.CityLatLon(31).argv = 1.0684905680709285
        MD.CityLatLon(31).argh = -2.615724949963902
        MD.CityLatLon(32).argv = 0.3389429407372988
        MD.CityLatLon(32).argh = -1.7308430192027766
        MD.CityLatLon(33).argv = -0.391826417072727
        MD.CityLatLon(33).argh = -0.7456046564519776
        MD.CityLatLon(34).argv = -0.6047565858160352
        MD.CityLatLon(34).argh = -1.0204940136410845
        MD.CityLatLon(35).argv = -0.5834635689417044
        MD.CityLatLon(35).argh = -1.2229522068724266
        MD.CityLatLon(36).argv = -0.5914920835008783
        MD.CityLatLon(36).argh = 2.639635960716224
        MD.CityLatLon(37).argv = -0.5579817618625872
        MD.CityLatLon(37).argh = 2.021614872585032
        MD.CityLatLon(38).argv = 0.3726277953007894
        MD.CityLatLon(38).argh = -2.7563984876746446
        MD.CityLatLon(39).argv = 0.23649211364523168
        MD.CityLatLon(39).argh = 2.527760355663388

        ' The bound 39 must match the 40 entries of CityName and CityLatLon. Markers use
        ' RADIUS, 1 m below the equator ring.
        For i As Long = 0 To 39
            MD.VtxCity(i) = MD.CalcPosFromLatLon(MD.CityLatLon(i).argv, MD.CityLatLon(i).argh, MD.RADIUS)
        Next

        '視線移動フラグ初期化'
        MD.FlagMoveBackward = False
        MD.FlagMoveForward = False
        MD.FlagMoveNorth = False
        MD.FlagMoveSouth = False
        MD.FlagMoveEast = False
        MD.FlagMoveWest = False
        ' 1 / 60 uses floating-point division, so GazeMove is about 0.0167 rather than the integer
        ' 0.
        MD.GazeMove = 1 / 60
        ' This reads the selection made for CBoxMoveMode earlier in the handler. It has to stay
        ' after that assignment, or it would pick up the control's default index instead.
        MD.GazeMoveMode = CBoxMoveMode.SelectedIndex
        MD.ModeDistance = MD.DISTANCE_NOPOS

        '距離測定モード用初期化'
        MD.FlagMeasureContext(0) = False
        ' Both measurement flags start False, and VtxMeasure was sized earlier to hold two points.
        MD.FlagMeasureContext(1) = False

        ' This is cleared only after the tables, the control list, the ring and the city markers
        ' exist, but before the camera and DxLib setup.
        MD.FlagFormLoad = False

        '初期カメラ位置、視線、上ベクトル設定'
        MD.CamDist = MD.CAM_DIST_DEFAULT
        ' AngCVCam is in degrees and is converted with D2R only where it is used below.
        MD.AngCVCam = 44.0
        MD.AngCHCam = 0.0
        MD.LatGaze = 35.0
        MD.LonGaze = 135.0
        ' The gaze point starts at latitude 35 and longitude 135 (degrees, converted with D2R) on
        ' RADIUS. It must be computed before the three lines below, which all derive from PosGaze.
        MD.PosGaze = MD.CalcPosFromLatLon(MD.LatGaze * MD.D2R, MD.LonGaze * MD.D2R, MD.RADIUS)
        MD.GazeHdg = MD.CalcLaunchVec(MD.PosGaze, 0, 0)
        ' Normalizing PosGaze gives the outward direction from the earth's center at the gaze
        ' point, which serves as the camera's up vector.
        MD.CamUpVec = MD.VNormD(MD.PosGaze)
        ' The camera sits CamDist away from the gaze point, along the vector CalcLaunchVec returns
        ' for pi and AngCVCam in radians. The heading vector above uses the same helper with both
        ' angles at 0.
        MD.PosCam = MD.VAddD(MD.PosGaze, MD.VScaleD(MD.CalcLaunchVec(MD.PosGaze, Math.PI, MD.AngCVCam * MD.D2R), MD.CamDist))

        '描写クリップ範囲設定'
        ReDim MD.ClipDist(3)
        For i As Long = 0 To 3
            ' The exponent falls by 3 per step, so the values run 10^8, 10^5, 10^2 and 10^-1. Each
            ' clip distance is one thousandth of the previous one, ending at 0.1.
            MD.ClipDist(i) = 10.0 ^ ((24 - 9 * i) / 3)
        Next

        '描画先ピクチャボックスをセット
        MD.PictHandle = MiniMap.Handle

        'DxlibInit'
        SetOutApplicationLogValidFlag(0)
        ' DxLib reads these settings when DxLib_Init runs, so every Set call here must come before
        ' it. The back buffer matches MiniMap's size at load time with 32-bit color.
        SetGraphMode(MiniMap.Size.Width, MiniMap.Size.Height, 32)
        SetZBufferBitDepth(24)
        ' Directs DxLib's output into the MiniMap control, through the handle stored just above,
        ' instead of a window of its own.
        SetUserWindow(MD.PictHandle)
        SetUseDirectInputFlag(0)
        ' Keeps the FPU precision unchanged while Direct3D runs, which the Double-based position
        ' math in MD depends on.
        SetUseFPUPreserveFlag(1)
        ' On failure the form closes and the handler returns at once. The model, screen, fonts and
        ' timers below are never created, and both timers stay disabled.
        If (DxLib_Init() = -1) Then
            Me.Close()
            Exit Sub
        End If
        SetDxLibEndPostQuitMessageFlag(1)

        '地球モデルのロードと配置'
        MD.ModelEarth = MV1LoadModel("data/earthmodel.mv1")
        MV1SetPosition(MD.ModelEarth, VGet(0, 0, 0))
        ' The model is turned 90 degrees about the Y axis. The cities and the equator ring are
        ' computed without reference to the model, so changing this angle moves the drawn map
        ' relative to them.
        MV1SetRotationXYZ(MD.ModelEarth, VGet(0, Math.PI / 2, 0))

        'MV1のモデルへの当たり判定情報のセットアップ'
        MV1SetupCollInfo(MD.ModelEarth, -1, 100, 100)

        'Zバッファー使用'
        SetUseZBuffer3D(1)
        ' Depth testing and depth writing are both turned on, so nearer geometry hides farther
        ' geometry in 3D drawing.
        SetWriteZBuffer3D(1)

        '環境光による陰影を無効化'
        SetUseLighting(0)

        'スクリーンハンドルの作成'
        MD.ScreenHandle = MakeScreen(MiniMap.Size.Width, MiniMap.Size.Height, 1)

        'フォントハンドル'
        MD.Font1 = CreateFontToHandle("MS UI Gothic", 12, 1)
        ' The arguments are font name, size and thickness.
        MD.Font2 = CreateFontToHandle("MS Gothic", 11, 4)

        ' The timers are enabled only as the last step, after DxLib and all shared state above are
        ' ready. Timer1 ticks every 100 ms and Timer2 every 16 ms, roughly 60 times a second.
        Timer1.Interval = 100
        Timer1.Enabled = True
        Timer2.Interval = 16
        Timer2.Enabled = True
    End Sub

End Class

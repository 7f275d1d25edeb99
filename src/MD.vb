' Shared constants and state for the whole program: index values for the missile kinds, guidance
' and simulation states, settings and display switches; physical and timing constants; drawing
' sizes and camera limits; colours; and the Shared fields that the camera, measuring and drawing
' code read and write. Many constants are also array indexes. STATUS_ and GUIDE_ values index
' SimStat and GuideStat, IMINDEX_ values index IMName and IMType, BMINDEX_ values index BMName,
' and CHKINDEX_ values index DrawData.FlagDraw, so each set must change together with its arrays.
Imports DxLibDLL

Partial Public Class MD

    '定数定義******************************************************************
    Public Const MD_TRUE As Integer = 1
    Public Const MD_FALSE As Integer = 0
    'IntelliMissileType
    Public Const IMTYPE_SM3 As Long = 0
    Public Const IMTYPE_THAAD As Long = 1
    Public Const IMTYPE_PAC3 As Long = 2
    'IntelliMissileIndex
    Public Const IMINDEX_SM31A As Long = 0
    Public Const IMINDEX_SM32A As Long = 1
    Public Const IMINDEX_GBI As Long = 2
    Public Const IMINDEX_THAAD As Long = 3
    Public Const IMINDEX_PAC3 As Long = 4
    Public Const IMINDEX_CSTS As Long = 5
    Public Const IMINDEX_CSTT As Long = 6
    Public Const IMINDEX_CSTP As Long = 7
    'BallisticMissileIndex
    Public Const BMINDEX_SCUD As Long = 0
    Public Const BMINDEX_ALH As Long = 1
    Public Const BMINDEX_NDN As Long = 2
    Public Const BMINDEX_TPDN As Long = 3
    Public Const BMINDEX_MSDN As Long = 4
    Public Const BMINDEX_TRDN As Long = 5
    Public Const BMINDEX_TPLM As Long = 6
    Public Const BMINDEX_CST As Long = 7
    'IMGuideState
    Public Const GUIDE_NOGUIDE As Long = 0
    Public Const GUIDE_MIDGUIDE As Long = 1
    Public Const GUIDE_MIDCOLOS As Long = 2
    Public Const GUIDE_TERMINAL As Long = 3
    Public Const GUIDE_DATALINK_DOWN As Long = 4
    Public Const GUIDE_RECALCULATION As Long = 5
    Public Const GUIDE_TARGET_LOST As Long = 6
    Public Const GUIDE_SEEKER_LOST As Long = 7
    'SimulationState
    Public Const STATUS_NOTFOUND As Long = 0	'目標未探知
    Public Const STATUS_TRACKING As Long = 1	'目標追跡中
    Public Const STATUS_POSSIBLE As Long = 2	'発射可能
    Public Const STATUS_IMPOSBLE As Long = 3	'発射不能
    Public Const STATUS_ENGAGING As Long = 4	'交戦中
    Public Const STATUS_SUCCESS As Long = 5	'迎撃成功
    Public Const STATUS_BM_CRASH As Long = 6	'迎撃失敗(目標ミサイル命中)
    Public Const STATUS_IM_CRASH As Long = 7	'迎撃失敗(迎撃ミサイル命中)
    Public Const STATUS_IM_STALL As Long = 8	'迎撃失敗(迎撃ミサイル失速)
    Public Const STATUS_SEEKER_MALFUNCTION As Long = 9	'迎撃失敗(シーカー停止)
    'ConfigurationValueNameIndex
    Public Const NUDINDEX_IMLAT1 As Long = 1
    Public Const NUDINDEX_IMLAT2 As Long = 2
    Public Const NUDINDEX_IMLON1 As Long = 3
    Public Const NUDINDEX_IMLON2 As Long = 4
    Public Const NUDINDEX_IMDIA As Long = 5
    Public Const NUDINDEX_IMMASS As Long = 6
    Public Const NUDINDEX_IMCD As Long = 7
    Public Const NUDINDEX_IMBSTG As Long = 8
    Public Const NUDINDEX_IMBSTTIME As Long = 9
    Public Const NUDINDEX_IMNGTIME As Long = 10
    Public Const NUDINDEX_IMTURNG1 As Long = 11
    Public Const NUDINDEX_IMTURNG2 As Long = 12
    Public Const NUDINDEX_IMKWG As Long = 13
    Public Const NUDINDEX_IMSRANGE As Long = 14
    Public Const NUDINDEX_IMSSIGHT As Long = 15
    Public Const NUDINDEX_IMSALT As Long = 16
    Public Const NUDINDEX_IMHA As Long = 17
    Public Const NUDINDEX_IMLA As Long = 18
    Public Const NUDINDEX_IMNAV As Long = 19
    Public Const NUDINDEX_IMDELAY As Long = 20
    Public Const NUDINDEX_IMSMPITV As Long = 21
    Public Const NUDINDEX_RDRANGE1 As Long = 22
    Public Const NUDINDEX_RDLAT1 As Long = 23
    Public Const NUDINDEX_RDLAT2 As Long = 24
    Public Const NUDINDEX_RDLON1 As Long = 25
    Public Const NUDINDEX_RDLON2 As Long = 26
    Public Const NUDINDEX_RDALT As Long = 27
    Public Const NUDINDEX_RDRANGE2 As Long = 28
    Public Const NUDINDEX_RDCALC As Long = 29
    Public Const NUDINDEX_BMLAT1 As Long = 30
    Public Const NUDINDEX_BMLAT2 As Long = 31
    Public Const NUDINDEX_BMLON1 As Long = 32
    Public Const NUDINDEX_BMLON2 As Long = 33
    Public Const NUDINDEX_BMALT As Long = 34
    Public Const NUDINDEX_BMVLC As Long = 35
    Public Const NUDINDEX_BMDIA As Long = 36
    Public Const NUDINDEX_BMMASS As Long = 37
    Public Const NUDINDEX_BMCD As Long = 38
    Public Const NUDINDEX_BMBSTG As Long = 39
    Public Const NUDINDEX_BMBSTTIME As Long = 40
    Public Const NUDINDEX_BMTURNG As Long = 41
    Public Const NUDINDEX_BMACCELG As Long = 42
    Public Const NUDINDEX_BMBRAKEG As Long = 43
    Public Const NUDINDEX_BMHA As Long = 44
    Public Const NUDINDEX_BMLA As Long = 45
    Public Const NUDINDEX_TRACKLEN As Long = 46
    Public Const NUDINDEX_HITTHRESH As Long = 47
    'ChkBoxIndex Properties
    Public Const CHKINDEX_MARKER_IM As Long = 1
    Public Const CHKINDEX_MARKER_BM As Long = 2
    Public Const CHKINDEX_MARKER_RDS As Long = 3
    Public Const CHKINDEX_MARKER_RDE As Long = 4
    Public Const CHKINDEX_TRAIL_IM As Long = 5
    Public Const CHKINDEX_TRAIL_BM As Long = 6
    Public Const CHKINDEX_ROUTE_IM As Long = 7
    Public Const CHKINDEX_ROUTE_BM As Long = 8
    Public Const CHKINDEX_RSPHERE_RS As Long = 9
    Public Const CHKINDEX_RSPHERE_RE As Long = 10
    Public Const CHKINDEX_SYMBOL_START_IM As Long = 11
    Public Const CHKINDEX_SYMBOL_START_BM As Long = 12
    Public Const CHKINDEX_SYMBOL_ENG As Long = 13
    Public Const CHKINDEX_SYMBOL_TGT As Long = 14
    Public Const CHKINDEX_SYMBOL_GAZE As Long = 15
    Public Const CHKINDEX_ALT_IM As Long = 16
    Public Const CHKINDEX_ALT_BM As Long = 17
    Public Const CHKINDEX_ALT_RE As Long = 18
    Public Const CHKINDEX_ALT_START_BM As Long = 19
    Public Const CHKINDEX_ALT_ENG As Long = 20
    Public Const CHKINDEX_DISTANCE_IM As Long = 21
    Public Const CHKINDEX_DISTANCE_BM As Long = 22
    Public Const CHKINDEX_DISTANCE_RS As Long = 23
    Public Const CHKINDEX_DISTANCE_RE As Long = 24
    Public Const CHKINDEX_DISTANCE_ENG As Long = 25
    Public Const CHKINDEX_DISTANCE_TGT As Long = 26
    Public Const CHKINDEX_DISTANCE_START_IM As Long = 27
    Public Const CHKINDEX_DISTANCE_START_BM As Long = 28
    Public Const CHKINDEX_LOS_RDR_BM As Long = 29
    Public Const CHKINDEX_LOS_RDR_IM As Long = 30
    Public Const CHKINDEX_LOS_IM_BM As Long = 31
    Public Const CHKINDEX_ACCEL_GRAVITY As Long = 32
    Public Const CHKINDEX_ACCEL_BOOSTER As Long = 33
    Public Const CHKINDEX_ACCEL_CORIOLIS As Long = 34
    Public Const CHKINDEX_ACCEL_THRUST_BF As Long = 35
    Public Const CHKINDEX_ACCEL_AEROBRAKE As Long = 36
    Public Const CHKINDEX_ACCEL_THRUST_LR As Long = 37
    Public Const CHKINDEX_ACCEL_CENTRIFUGE As Long = 38
    Public Const CHKINDEX_ACCEL_THRUST_UD As Long = 39
    Public Const CHKINDEX_HUD As Long = 40
    Public Const CHKINDEX_GUIDE As Long = 41
    Public Const CHKINDEX_CITY As Long = 42
    Public Const CHKINDEX_SKY As Long = 43
    Public Const CHKINDEX_CURSORPOS As Long = 44
    Public Const CHKINDEX_AXIS As Long = 45
    Public Const CHKINDEX_EQUATOR As Long = 46
    'ConfigurationGeoPositionIndex
    Public Const CBOXINDEX_LAT_NORTH As Long = 0
    Public Const CBOXINDEX_LAT_SOUTH As Long = 1
    Public Const CBOXINDEX_LON_EAST As Long = 0
    Public Const CBOXINDEX_LON_WEST As Long = 1
    'LOS_Seaker_Object_Property
    Public Const OBJECT_IM As Long = 0
    Public Const OBJECT_BM As Long = 1
    Public Const OBJECT_RDS As Long = 2
    Public Const OBJECT_RDE As Long = 3
    'ClickMode
    Public Const CLICKMODE_SETIM As Long = 0
    Public Const CLICKMODE_SETBM As Long = 1
    Public Const CLICKMODE_SETRDR As Long = 2
    Public Const CLICKMODE_DISTANCE As Long = 3
    Public Const CLICKMODE_CENTERCHANGE As Long = 4
    'LaunchMode
    Public Const LAUNCHMODE_MANUAL As Long = 0
    Public Const LAUNCHMODE_AUTO As Long = 1
    'ControlMode
    Public Const CONTROLMODE_DIRECT As Long = 0
    Public Const CONTROLMODE_LOR As Long = 1
    Public Const CONTROLMODE_EOR As Long = 2
    'Phase
    Public Const PHASE_BOOST As Long = 0
    Public Const PHASE_MIDCOURSE As Long = 1
    Public Const PHASE_TERMINAL As Long = 2
    'Direction
    Public Const LAT_NORTH As Long = 0
    Public Const LAT_SOUTH As Long = 1
    Public Const LON_EAST As Long = 0
    Public Const LON_WEST As Long = 1
    'GazeSpeed
    Public Const GAZESPEED_0 As Long = 0
    Public Const GAZESPEED_1 As Long = 1
    Public Const GAZESPEED_2 As Long = 2
    Public Const GAZESPEED_3 As Long = 3
    Public Const GAZESPEED_4 As Long = 4
    'CameraDirDefinition
    Public Const DIRECTION_DIRECTION As Long = 0
    Public Const DIRECTION_HEADING As Long = 1

    '   数学関連
    Public Const D2R As Double = PI / 180'degree to radian
    Public Const R2D As Double = 180 / PI'radian to degree
    Public Const PI As Double = 3.141592653589793 'pi
    Public Const PI_HALF As Double = PI / 2
    Public Const PI_DBL As Double = 2 * PI

    '   基本システム関連
    Public Const DT1 As Double = 0.1'sec
    ''' <summary>
    ''' TimeCount counts DT2 steps, and DT2_INVERSE turns per-step values into per-second ones.
    ''' </summary>
    Public Const DT2 As Double = 1 / 10000'sec, basic time interval value
    Public Const DT2_INVERSE As Long = 10000'inverse of DT2
    Public Const CALC_LOOP_LENGTH As Long = 1000'times
    ''' <summary>
    ''' Both the step cap and the array size in CalcBMCourse; it counts steps of the caller's
    ''' TimeStep.
    ''' </summary>
    Public Const MAX_FLIGHT_TIME As Long = 100000'sec

    '   地球関連
    Public Const GM As Double = 3.986004418E+14'm^3/s^2, gravity parameter
    Public Const GM_DT2 As Double = GM * DT2
    Public Const GM_DBL As Double = GM * 2
    ''' <summary>
    ''' The sphere used for every impact, surface and horizon test; the Earth is treated as exactly
    ''' spherical.
    ''' </summary>
    Public Const RADIUS As Double = 6371000.789927244'm, mean radius of the earth(WGS84)
    Public Const RADIUS_SQ As Double = RADIUS * RADIUS
    ''' <summary>
    ''' Surface tracks are drawn 100 m above RADIUS.
    ''' </summary>
    Public Const RADIUS_SURFACE As Double = RADIUS + 100'm, mean altitude evaluating 
    ''' <summary>
    ''' CalcBMCourse applies drag only within this distance from the centre.
    ''' </summary>
    Public Const ATOMOSPHERE As Double = RADIUS + 100000'm, altitude range including atomoshere
    Public Const GRAVITY As Double = 9.80665'm/s^2, gravity acceleration
    ''' <summary>
    ''' Used as a rotation about the y axis. Example: at the equator the centrifugal term is about
    ''' 0.034 m/s^2.
    ''' </summary>
    Public Const EARTH_ROTATION As Double = 7.292123516990375E-05'rad/s, angular speed of the earth rotation
    Public Const EARTH_ROTATION_SQ As Double = EARTH_ROTATION * EARTH_ROTATION'(rad/s)^2
    Public Const EARTH_ROTATION_DT2_DBL As Double = 2 * EARTH_ROTATION * DT2 'rad
    Public Const EARTH_ROTATION_SQ_DT2 As Double = EARTH_ROTATION_SQ * DT2'rad/s
    Public Const MIN_IM_VELOCITY As Double = 100'm/s, 初速度の最低値

    '   描画関連
    Public Const DRAW_LOOP As Long = 3
    Public Const PATH_MODEL As String = "data/earthmodel.mv1"
    ''' <summary>
    ''' DrawGreatCircle uses it as the index of the arc's end vertex, so it must not exceed
    ''' DETAIL_BETWEEN2PNT.
    ''' </summary>
    Public Const DETAIL_RING As Long = 1000
    Public Const SIZE_MINI_MAP As Long = 350
    Public Const DETAIL_TRAJECT As Long = 1000
    ''' <summary>
    ''' The azimuth steps of a radar shell; the drawing loop reads points 0 to 20, matching the 21
    ''' points CalcRDSphere builds.
    ''' </summary>
    Public Const DETAIL_RDR_SPHERE As Long = 20
    ''' <summary>
    ''' The last vertex index in DrawGreatCircle; its per-vertex angle divides by CAM_DIST_MIN_MAP,
    ''' which has the same value.
    ''' </summary>
    Public Const DETAIL_BETWEEN2PNT As Long = 1000
    Public Const HEIGHT_INFOAREA_MINIMAP As Long = 120
    ''' <summary>
    ''' The height of the bottom info strip; the distance-mode prompts sit one strip height above
    ''' it.
    ''' </summary>
    Public Const HEIGHT_INFOAREA_SIM As Long = 60
    ''' <summary>
    ''' The right panel width, also subtracted for the replay window.
    ''' </summary>
    Public Const WIDTH_INFOAREA_SIM As Long = 150
    Public Const TIMER1_INTERVAL As Long = 100
    Public Const TIMER2_INTERVAL As Long = 16
    Public Const LOOP_PER_TIMER1 As Long = 1000

    '   カメラーCamera
    Public Const VERTICAL_LIMIT_CAM As Double = 89.99
    Public Const VERTICAL_LIMIT_RAD As Double = VERTICAL_LIMIT_CAM * D2R
    Public Const CROSS_SIZE As Integer = 5
    Public Const POINT_SIZE As Integer = 5
    Public Const GAZE_MOVE_LATLON As Long = 0
    Public Const GAZE_MOVE_FORWARD As Long = 1
    ''' <summary>
    ''' The starting gaze step in degrees, about 0.0167; MOVE_SCALE multiplies it on each repeated
    ''' call.
    ''' </summary>
    Public Const MOVE_BASIC As Double = DT1 / 6
    ''' <summary>
    ''' Used in three ways: as the degree step for the A and D keys, as the bisection tolerance in
    ''' metres in MoveCamPnt, and as the base of the clip distances in DrawSimReplay.
    ''' </summary>
    Public Const ROT_BASIC As Double = 10
    Public Const MAX_GAZE_MOVE As Double = 2.5
    Public Const MOVE_SCALE As Double = 1.5
    Public Const ROT_CAM_H As Long = 10
    Public Const ROT_CAM_V As Long = 2
    ''' <summary>
    ''' Also the metre/kilometre switch for the missile gap and the divisor in DrawGreatCircle.
    ''' </summary>
    Public Const CAM_DIST_MIN_MAP As Double = 1000
    Public Const CAM_DIST_MIN_SIM As Double = 5
    Public Const CAM_DIST_DEFAULT As Double = RADIUS * 0.5
    Public Const CAM_DIST_MAX As Double = RADIUS * 10
    Public Const CAM_SCALE As Double = DT1
    ''' <summary>
    ''' Guide spokes are a tenth of CamDist long.
    ''' </summary>
    Public Const GUIDE_LENGTH_FACTOR As Double = 1 / 10
    ''' <summary>
    ''' Labels sit 30% of a spoke or arrow's offset beyond its tip.
    ''' </summary>
    Public Const GUIDE_STR_FACTOR As Double = 3 / 10
    Public Const GUIDE_STR_SHIFT As Double = -5
    Public Const HIT_EARTHMODEL As Integer = 1

    '   描画エリア
    Public Const DRAWAREA_MINIMAP As Long = 0
    Public Const DRAWAREA_SIM As Long = 1
    Public Const DRAWAREA_REPLAY As Long = 2
    Public Const LOCATION_RDRS As Double = 0.0000015696121111474856

    '   RuntimeGraph関連
    Public Const INFOAREA_COLOMN As Integer = 12
    Public Const ALPHA_NOTRANS As Integer = 255
    ''' <summary>
    ''' The alpha used for poles, shells and lines of sight.
    ''' </summary>
    Public Const ALPHA_TRANS1 As Integer = 160

    '   Measuring Distance
    Public Const DISTANCE_NOMODE As Long = 0
    Public Const DISTANCE_NOPOS As Long = 1
    Public Const DISTANCE_POS1 As Long = 2
    Public Const DISTANCE_POS2 As Long = 3

    'シミュレーション関連
    Public Const POINT_MOUSE As Long = 0
    Public Const POINT_IM As Long = 1
    Public Const POINT_BM As Long = 2
    Public Const POINT_RDS As Long = 3
    Public Const POINT_RDE As Long = 4
    Public Const POINT_START_IM As Long = 5
    Public Const POINT_START_BM As Long = 6
    Public Const POINT_TGT As Long = 7
    Public Const GAZEMODE_GND As Long = 0
    Public Const GAZEMODE_IM As Long = 1
    Public Const GAZEMODE_BM As Long = 2
    Public Const GAZEMODE_HDG As Long = 3
    Public Const GAZEMODE_RDS As Long = 4
    Public Const GAZEMODE_RDE As Long = 5
    Public Const GAZEMODE_ROT As Long = 6
    Public Const GAZEMODE_FIX As Long = 7

    ''' <summary>
    ''' CamMode values decide which bodies, markers and lines are left out while the camera rides an
    ''' object.
    ''' </summary>
    Public Const CAMMODE_ROT As Long = 0
    Public Const CAMMODE_IM As Long = 1
    Public Const CAMMODE_BM As Long = 2
    Public Const CAMMODE_RDS As Long = 3
    Public Const CAMMODE_RDE As Long = 4
    Public Const CAMMODE_FIX As Long = 5
    ''' <summary>
    ''' LV1 omits seconds from the position strings.
    ''' </summary>
    Public Const GEOPOSMODE_LV1 As Long = 0
    Public Const GEOPOSMODE_LV2 As Long = 1

    '色定義
    Public Const COLOR_RED As Integer = &HFF0000
    Public Const COLOR_GREEN As Integer = &HFF00
    Public Const COLOR_BLUE As Integer = &HFF
    Public Const COLOR_WHITE As Integer = &HFFFFFF
    Public Const COLOR_BLACK As Integer = &H0
    Public Const COLOR_CYAN As Integer = &HFFFF 'G+B
    Public Const COLOR_MAGENTA As Integer = &HFF00FF ' R+B
    Public Const COLOR_YELLOW As Integer = &HFFFF00 ' R+G
    Public Const COLOR_GRAY As Integer = &H646464
    Public Const COLOR_BROWN As Integer = &H800000
    Public Const COLOR_ORANGE As Integer = &HFF6600
    Public Const COLOR_YGREEN As Integer = &H64FF00
    Public Const COLOR_PINK As Integer = &HFECFFE
    Public Const COLOR_LRED As Integer = &HFF9999
    Public Const COLOR_GOLD As Integer = &HCC9900

    '推力定義
    Public Const BM_THRUST_FORWARD As Long = 1
    Public Const BM_THRUST_BACKWARD As Long = -BM_THRUST_FORWARD
    Public Const BM_THRUST_LEFT As Long = 1
    Public Const BM_THRUST_RIGHT As Long = -BM_THRUST_LEFT
    Public Const BM_THRUST_UP As Long = 1
    Public Const BM_THRUST_DOWN As Long = -BM_THRUST_UP
    Public Const BM_THRUST_NONE As Long = 0

    '定義変数******************************************************************
    Public Shared GraphParam As DrawData
    Public Shared ModelEarth As Integer
    ''' <summary>
    ''' The equator line strip has DETAIL_TRAJECT + 1 vertices and is drawn whole.
    ''' </summary>
    Public Shared VtxEq(DETAIL_TRAJECT) As DX.VERTEX3D
    Public Shared VtxBMIni, VtxIMIni As DX.VECTOR_D'ミサイル発射地点
    Public Shared VecHdgBM, VecHdgIM As DX.VECTOR_D'方向ベクトル
    ''' <summary>
    ''' The two radar positions; CalcRDSphere builds shells around both.
    ''' </summary>
    Public Shared VtxRDR(1) As DX.VECTOR_D     'レーダー座標
    ''' <summary>
    ''' A (radar, azimuth, ring) grid filled by CalcRDSphere.
    ''' </summary>
    Public Shared VtxRDSphere(,,) As DX.VECTOR_D
    ''' <summary>
    ''' Forty entries, read by index together with CityName.
    ''' </summary>
    Public Shared VtxCity(39) As DX.VECTOR_D'地球面上の座標(座標変換済み)
    Public Shared CityName(39) As String'都市名
    Public Shared CityLatLon(39) As HEADING'経度・緯度
    Public Shared VtxMeasure(1) As DX.VECTOR_D
    Public Shared VecNorm As DX.VECTOR
    Public Shared ModeDistance As Long
    Public Shared DistanceModePoint(1) As Long
    Public Shared PosCursor3D As DX.VECTOR_D
    Public Shared FlagMeasureContext(1) As Boolean
    ''' <summary>
    ''' Ring counts per radar from CalcRDSphere.
    ''' </summary>
    Public Shared Nvtl(1) As Long

    'カメラ・注視点座標
    Public Shared PosCam As DX.VECTOR_D'カメラ座標
    Public Shared PosGaze As DX.VECTOR_D '注視点座標
    Public Shared CamUpVec As DX.VECTOR_D'カメラベクトル
    Public Shared ClipDist() As Double

    '注視点
    Public Shared GazeHdg As DX.VECTOR_D
    ''' <summary>
    ''' The current gaze step in degrees, grown while a key stays held.
    ''' </summary>
    Public Shared GazeMove As Double
    '仰角
    Public Shared CamDist As Double
    Public Shared CamDistStep As Double
    Public Shared AngCVCam As Double = 0'視軸仰角(degree)
    Public Shared AngCHCam As Double = 0'視軸方位角(degree)
    Public Shared AngCVGaze As Double = 0'視軸仰角(degree)
    Public Shared AngCHGaze As Double = 0'視軸方位角(degree)
    '緯度経度
    Public Shared LatGaze As Double = 0
    Public Shared LonGaze As Double = 0
    Public Shared GazeMoveMode As Long
    Public Shared GazeMoveMaxSpeed() As Double = New Double(4) {}
    Public Shared PosGazeBackupSim As DX.VECTOR_D

    ''' <summary>
    ''' Record which direction was held on the last call, so the step grows only while the same
    ''' direction continues.
    ''' </summary>
    Public Shared FlagMoveForward, FlagMoveBackward As Boolean
    Public Shared FlagMoveNorth, FlagMoveSouth As Boolean
    Public Shared FlagMoveEast, FlagMoveWest As Boolean

    Public Shared PictHandle As IntPtr
    ''' <summary>
    ''' The off-screen target each depth slice is drawn into before it is laid over the back buffer.
    ''' </summary>
    Public Shared ScreenHandle As Integer
    ''' <summary>
    ''' DX font handles used for labels and panel text.
    ''' </summary>
    Public Shared Font1 As Integer

    Public Shared Font2 As Integer
    Public Shared NudArray As New Collection
    ''' <summary>
    ''' Maps each IMINDEX_ value to an IMTYPE_ value.
    ''' </summary>
    Public Shared IMType() As Long = New Long() {IMTYPE_SM3, IMTYPE_SM3, IMTYPE_SM3, IMTYPE_THAAD, IMTYPE_PAC3, IMTYPE_SM3, IMTYPE_THAAD, IMTYPE_PAC3}
    Public Shared IMName() As String = New String(7) {"SM-3 Block1A", "SM-3 Block2A", "GBI", "THAAD", "PAC-3", "カスタム", "カスタム", "カスタム"}
    Public Shared IMTypeName() As String = New String(2) {"SM-3", "THAAD", "PAC-3"}
    Public Shared BMName() As String = New String(7) {"スカッドB", "アル・フセイン", "ノドン", "テポドン1", "ムスダン", "トライデントC4", "トーポリM", "カスタム"}
    ''' <summary>
    ''' Indexed by the STATUS_ constants.
    ''' </summary>
    Public Shared SimStat() As String = New String(9) {"目標未探知", "目標追跡・迎撃諸元計算中", "発射可能", "発射不能", "交戦中", "迎撃成功", "迎撃失敗(標的ミサイル着弾)", "迎撃失敗(迎撃ミサイル墜落)", "迎撃失敗(迎撃ミサイル失速)", "迎撃失敗(シーカー停止)"}
    ''' <summary>
    ''' Indexed by the GUIDE_ constants.
    ''' </summary>
    Public Shared GuideStat() As String = New String(7) {"無誘導", "中間誘導(予想迎撃点指向)", "中間誘導(COLOS)", "終末誘導", "誘導不能(データリンク切断)", "誘導不能(諸元再計算中)", "誘導不能(レーダーロスト)", "誘導不能(シーカーロスト)"}
    ''' <summary>
    ''' Seventeen column headers.
    ''' </summary>
    Public Shared CSVItem() As String = New String(16) {"時刻(秒)", "緯度(度)", "経度(度)", "発射地点からの大圏距離(km)", "ダウンレンジ(km)", _
                                                          "高度(km)", "速度(km/s)", "対地速度(km/s)", "加速度(全体)(G)", "ブースター推力(G)", "重力加速度(G)", "コリオリ力(G)", _
                                                         "遠心力(G)", "空気抵抗(G)", "スラスター推力(加減速)(G)", "スラスター推力(ヨー)(G)", "スラスター推力(ピッチ)(G)"}
    ''' <summary>
    ''' Indexed by the PHASE_ constants.
    ''' </summary>
    Public Shared NamePhase() As String = New String(2) {"ブーストフェイズ", "ミッドコースフェイズ", "ターミナルフェイズ"}
    Public Shared FlagFormLoad As Boolean
    Public Shared ChkBoxArray As New Collection
    Public Shared ReplayFileName As String
End Class

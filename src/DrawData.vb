' Declares the per-frame snapshot that DrawSimReplay reads: camera, both missile states, radar
' positions and shells, trail vertex arrays, force vectors for the arrows, the FlagDraw switches
' and the numbers shown in the panels. DOUBLE4 is the four-part value VRotQD uses as a quaternion.
Imports DxLibDLL

Partial Public Class MD

    Public Structure DrawData
        Public ModelID As Integer
        Public PosCam As DX.VECTOR_D
        Public PosGaze As DX.VECTOR_D
        Public CamUpVec As DX.VECTOR_D
        Public TimeCount As Long
        Public TimeIMLaunch As Long
        Public VtxCity() As DX.VECTOR_D
        Public NameCity() As String
        Public VtxEngPnt As DX.VECTOR_D
        Public VtxBMTgt As DX.VECTOR_D
        Public VtxBMTrailStart As DX.VECTOR_D
        Public VtxIMTrailStart As DX.VECTOR_D
        Public VtxBMIni As DX.VECTOR_D
        Public VtxIMIni As DX.VECTOR_D
        Public StatIM As IMStat
        Public StatBM As BMStat
        ''' <summary>
        ''' IdxIM, IdxTypeIM and IdxBM index the name arrays IMName, IMTypeName and BMName.
        ''' </summary>
        Public IdxIM As Long
        Public IdxTypeIM As Long
        Public IdxBM As Long
        Public Phase As Long
        Public FlagCM As Boolean
        Public FlagAB As Boolean
        Public FlagEarthRot As Boolean
        Public ControlMode As Long
        Public FlagAutoFire As Boolean
        Public FlagIMLaunchable As Boolean
        ''' <summary>
        ''' An update interval; the shown drawing code does not read it.
        ''' </summary>
        Public TrackUpdateItv As Long

        'RuntimeGraph
        Public VtxBMTraject() As DX.VERTEX3D
        Public VtxBMTjctSur() As DX.VERTEX3D
        Public VtxIMTraject() As DX.VERTEX3D
        Public VtxIMTjctSur() As DX.VERTEX3D
        ''' <summary>
        ''' Indexes 0 and 1 are the two radars. The first index of VtxRDSphere and the entries of
        ''' RDRange, Nvtl, FlagFound and FlagDLK follow the same order.
        ''' </summary>
        Public VtxRDR() As DX.VECTOR_D
        Public VtxRDSphere(,,) As DX.VECTOR_D
        Public RDRange() As Double
        Public Nvtl() As Long

        '  OBJECT_WATCH
        Public CamMode As Long
        Public GazeMode As Long
        Public FlagFound() As Boolean
        Public FlagDLK() As Boolean
        Public FlagEPFinish As Boolean

        '   OBJECT_EARTHSYSTEM
        Public VecGravity As DX.VECTOR_D
        Public VecBst As DX.VECTOR_D
        Public VecCoriolis As DX.VECTOR_D
        Public VecCentri As DX.VECTOR_D
        Public VecAeroBrake As DX.VECTOR_D
        Public VecBstH As DX.VECTOR_D
        Public VecBstS As DX.VECTOR_D
        Public VecBstU As DX.VECTOR_D

        'DrawFlagData
        Public FlagDraw() As Boolean

        'IM
        Public AngularV As Double
        ''' <summary>
        ''' An angle per DT2 step: multiplying by R2D and DT2_INVERSE gives degrees per second.
        ''' </summary>
        Public MaxTurnIM As Double
        Public CNav As Double
        ''' <summary>
        ''' Stored squared; the panel shows its square root.
        ''' </summary>
        Public DistNearest As Double
        Public SimStat As Long
        ''' <summary>
        ''' Squared as well; the panel shows its square root as the hit distance.
        ''' </summary>
        Public HitThreshSq As Double
        Public ModeDistance As Long
        Public PosCursor2D As System.Drawing.Point
        Public PosCursor3D As DX.VECTOR_D

        ''' <summary>
        ''' Start and end of the distance measurement; an all-zero end point counts as unset.
        ''' </summary>
        Public VtxMeasure() As DX.VECTOR_D
    End Structure


    ''' <summary>
    ''' Used as a quaternion in VRotQD, with w as the scalar part.
    ''' </summary>
    Public Structure DOUBLE4
        Public w, x, y, z As Double
    End Structure

End Class

Imports System.Runtime.InteropServices

Partial Public Class MD

    ''' <summary>
    ''' Pack:=1 with sequential layout removes padding, so the field order and types fix the byte
    ''' layout; reordering or retyping a field changes it.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Public Structure SimConfig
        ''' <summary>
        ''' Fields declared together on one line still get separate consecutive slots in the order
        ''' written, so these four 4-byte Integers fill offsets 0 through 15, and IMCd later starts
        ''' at offset 24.
        ''' </summary>
        Public IMLat1, IMLat2, IMLon1, IMLon2 As Integer
        Public IMDia As Integer
        Public IMMass As Integer
        Public IMCd As Double
        Public IMBstG As Double
        Public IMBstTime As Integer
        Public IMNGTime As Integer
        Public IMTurnG1, IMTurnG2, IMTurnG3 As Double
        Public IMSKRange, IMSKSight, IMSKAlt As Integer
        Public IMHA, IMLA As Integer
        Public IMCNAV As Integer
        Public IMDelay, IMSmpItv As Double
        Public RDRange1 As Integer
        Public RDLat1, RDLat2, RDLon1, RDLon2 As Integer
        ''' <summary>
        ''' RDAlt starts at byte offset 132, right after RDLon2 at 128 to 131; without Pack:=1 the
        ''' default alignment would pad it to 136 and shift every later field.
        ''' </summary>
        Public RDAlt As Double
        Public RDRange2 As Integer
        Public RDCalc As Integer
        Public BMLat1, BMLat2, BMLon1, BMLon2 As Integer
        Public BMAlt As Double
        Public BMVlc As Integer
        Public BMDia As Integer
        Public BMMass As Integer
        Public BMCd As Double
        Public BMBstG As Double
        Public BMBstTime As Integer
        Public BMThrustGLRUD As Double
        Public BMThrustForward As Double
        Public BMThrustBackward As Double
        Public BMHA As Double
        Public BMLA As Double
        Public HitThreshold As Double
        Public CBoxIMSelect As Integer
        Public CBoxIMLatSelect, CBoxIMLonSelect As Integer
        Public CBoxIMFireSelect As Integer
        Public CBoxControlModeSelect As Integer
        Public CBoxRDLatSelect, CBoxRDLonSelect As Integer
        Public CBoxBMSelect As Integer
        Public CBoxBMLatSelect, CBoxBMLonSelect As Integer
        Public CBoxBMPhaseSelect As Integer
        ''' <summary>
        ''' By default the marshaler stores each Boolean as 4 bytes unless a MarshalAs attribute
        ''' says otherwise, so these three add 12 bytes to the marshaled size rather than 3.
        ''' </summary>
        Public CHKBoxCMMode, CHKBoxAeroBrake, CHKBoxEarthRot As Boolean
    End Structure

End Class

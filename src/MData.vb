' Launch setup passed by value to CalcBMCourse: start position, size, drag coefficient and mass
' for drag, heading Largh and elevation Largv in radians, and the boost settings.
Imports DxLibDLL

Partial Public Class MD

    Public Structure MData
        Public PosIni As DX.VECTOR_D
        Public Diameter As Double
        Public Cd As Double
        Public Mass As Double
        Public Largv As Double
        Public Largh As Double
        Public InitialVlc As Double
        ''' <summary>
        ''' Seconds, divided by TimeStep to give the boost steps.
        ''' </summary>
        Public BstTime As Long
        Public BstG As Double
        Public Phase As Long
        Public FlagCM As Boolean
        Public FlagAeroBrake As Boolean
        Public FlagEarthRot As Boolean
        Public dt As Double
    End Structure


End Class

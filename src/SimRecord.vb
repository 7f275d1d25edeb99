' One recorded simulation step, declared with sequential layout and Pack 1 so the fields sit in
' declared order with no padding. It bundles the time count, status, both missile states, the
' engagement point, the force vectors and the radar flags.
Imports System.Runtime.InteropServices
Imports DxLibDLL

Partial Public Class MD

    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Public Structure SimRecord
        Public TimeCount As Long
        Public SimStat As Long
        Public StatIM As IMStat
        Public StatBM As BMStat
        Public VtxEngPnt As DX.VECTOR_D
        ''' <summary>
        ''' Squared, like DrawData.DistNearest.
        ''' </summary>
        Public NearestDistSq As Double
        Public AngularV As Double
        Public VecGBM As DX.VECTOR_D
        Public VecABM As DX.VECTOR_D
        Public VecCentri As DX.VECTOR_D
        Public VecCoriolis As DX.VECTOR_D
        Public VecBstH As DX.VECTOR_D
        Public VecBstU As DX.VECTOR_D
        Public VecBstS As DX.VECTOR_D
        Public FlagFoundRS As Boolean
        Public FlagFoundRE As Boolean
        Public FlagEPFinish As Boolean
        Public FlagDlkRS As Boolean
        Public FlagDlkRE As Boolean

    End Structure

End Class

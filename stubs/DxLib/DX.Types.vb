' Stand-in for DxLib (see DX.vb): the structures the program uses.
Namespace DxLibDLL
    Partial Public Class DX
        Public Structure VECTOR
            Public x, y, z As Single
        End Structure
        Public Structure VECTOR_D
            Public x, y, z As Double
        End Structure
        Public Structure COLOR_U8
            Public b, g, r, a As Byte
        End Structure
        Public Structure VERTEX3D
            Public pos As VECTOR
            Public norm As VECTOR
            Public dif As COLOR_U8
            Public spc As COLOR_U8
            Public u, v, su, sv As Single
        End Structure
        Public Structure VERTEX2D
            Public pos As VECTOR
            Public rhw As Single
            Public dif As COLOR_U8
            Public u, v As Single
        End Structure
        ''' <summary>
        ''' Holds only HitFlag and HitPosition; DxLib's result also gives the polygon's frame,
        ''' index, vertices and normal.
        ''' </summary>
        Public Structure MV1_COLL_RESULT_POLY
            Public HitFlag As Integer
            Public HitPosition As VECTOR
        End Structure
    End Class
End Namespace

' Stand-in for DxLib (see DX.vb): screens, 2D drawing, the camera and the earth model.

Namespace DxLibDLL
    Partial Public Class DX

        '--- screens -------------------------------------------------------------------------
        Private Shared ReadOnly Screens As New Dictionary(Of Integer, Bitmap)
        Private Shared ReadOnly Fonts As New List(Of Font)
        Private Shared NextScreen As Integer = 1
        Private Shared DrawScreen As Integer
        Private Shared Target As Graphics
        Private Shared BackColor As Color = Color.Black
        Private Shared BlendAlpha As Integer = 255
        Private Shared LastFlip As Image

        ''' <summary>A screen of its own to draw into; with UseAlpha it clears to transparent.</summary>
        Public Shared Function MakeScreen(ByVal Width As Integer, ByVal Height As Integer, ByVal UseAlpha As Integer) As Integer
            Dim Handle As Integer = NextScreen
            NextScreen += 1
            ' UseAlpha is ignored: every screen here is a 32-bit ARGB bitmap that starts fully
            ' transparent, while DxLib makes a screen with no alpha channel when UseAlpha is
            ' FALSE.
            Screens(Handle) = New Bitmap(Math.Max(1, Width), Math.Max(1, Height))
            Return Handle
        End Function

        Public Shared Function SetDrawScreen(ByVal Handle As Integer) As Integer
            If Not Screens.ContainsKey(Handle) Then Return -1
            If Target IsNot Nothing Then Target.Dispose()
            DrawScreen = Handle
            Target = Graphics.FromImage(Screens(Handle))
            Target.SmoothingMode = SmoothingMode.AntiAlias
            Return 0
        End Function

        Public Shared Function SetBackgroundColor(ByVal Red As Integer, ByVal Green As Integer, ByVal Blue As Integer) As Integer
            BackColor = Color.FromArgb(Math.Min(255, Math.Max(0, Red)), Math.Min(255, Math.Max(0, Green)), Math.Min(255, Math.Max(0, Blue)))
            Return 0
        End Function

        ''' <summary>The back screen clears to the background colour, a made screen to transparent.</summary>
        Public Shared Function ClearDrawScreen() As Integer
            If Target Is Nothing Then Return -1
            Target.Clear(If(DrawScreen = DX_SCREEN_BACK, BackColor, Color.Transparent))
            Return 0
        End Function

        Public Shared Function DrawGraph(ByVal x As Integer, ByVal y As Integer, ByVal Handle As Integer, ByVal TransFlag As Integer) As Integer
            If Target Is Nothing OrElse Not Screens.ContainsKey(Handle) Then Return -1
            ' TransFlag and the blend mode set by SetDrawBlendMode are both ignored, so the screen
            ' is copied with its own alpha at full strength; DxLib uses TransFlag to choose
            ' whether transparency applies, and it blends images by the current blend mode.
            Target.DrawImageUnscaled(Screens(Handle), x, y)
            Return 0
        End Function

        ''' <summary>Shows the back screen in the window given to SetUserWindow.</summary>
        Public Shared Function ScreenFlip() As Integer
            Dim Box As PictureBox = TryCast(Control.FromHandle(UserWindow), PictureBox)
            If Box Is Nothing OrElse Not Screens.ContainsKey(DX_SCREEN_BACK) Then Return -1
            Dim Old As Image = Box.Image
            Box.Image = CType(Screens(DX_SCREEN_BACK).Clone(), Bitmap)
            If Old IsNot Nothing AndAlso Old Is LastFlip Then Old.Dispose()
            LastFlip = Box.Image
            Return 0
        End Function

        Public Shared Function SetDrawBlendMode(ByVal BlendMode As Integer, ByVal BlendParam As Integer) As Integer
            BlendAlpha = If(BlendMode = DX_BLENDMODE_NOBLEND, 255, Math.Min(255, Math.Max(0, BlendParam)))
            Return 0
        End Function

        Private Shared Function ToColor(ByVal Color As Integer) As Color
            Return Drawing.Color.FromArgb(BlendAlpha, (Color >> 16) And 255, (Color >> 8) And 255, Color And 255)
        End Function

        '--- 2D drawing ----------------------------------------------------------------------
        Public Shared Function CreateFontToHandle(ByVal FontName As String, ByVal Size As Integer, ByVal Thick As Integer) As Integer
            Fonts.Add(New Font(FontName, Size, If(Thick > 5, FontStyle.Bold, FontStyle.Regular), GraphicsUnit.Pixel))
            Return Fonts.Count - 1
        End Function

        Public Shared Function DrawStringToHandle(ByVal x As Integer, ByVal y As Integer, ByVal Text As String, ByVal Color As Integer, ByVal FontHandle As Integer) As Integer
            If Target Is Nothing OrElse FontHandle < 0 OrElse FontHandle >= Fonts.Count Then Return -1
            ' DxLib puts the text in a cell as high as the font's size, from y down. libgdiplus lays
            ' it out in a taller line with its leading above the text, so that line's bottom is
            ' set at the cell's bottom.
            Dim Line As SizeF = Target.MeasureString(Text, Fonts(FontHandle), PointF.Empty, StringFormat.GenericTypographic)
            Using b As New SolidBrush(ToColor(Color))
                Target.DrawString(Text, Fonts(FontHandle), b, x, y + Fonts(FontHandle).Size - Line.Height, StringFormat.GenericTypographic)
            End Using
            Return 0
        End Function

        Public Shared Function DrawString(ByVal x As Integer, ByVal y As Integer, ByVal Text As String, ByVal Color As Integer) As Integer
            If Fonts.Count = 0 Then CreateFontToHandle(SystemFonts.DefaultFont.Name, 16, 4)
            ' This draws with font handle 0, which is whatever font CreateFontToHandle made first,
            ' whereas DxLib's DrawString always uses its default font and never a made font
            ' handle.
            Return DrawStringToHandle(x, y, Text, Color, 0)
        End Function

        Public Shared Function DrawLine(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal Color As Integer) As Integer
            If Target Is Nothing Then Return -1
            Using p As New Pen(ToColor(Color))
                Target.DrawLine(p, x1, y1, x2, y2)
            End Using
            Return 0
        End Function

        Public Shared Function DrawBox(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal Color As Integer, ByVal FillFlag As Integer) As Integer
            If Target Is Nothing Then Return -1
            If FillFlag <> [FALSE] Then
                Using b As New SolidBrush(ToColor(Color))
                    Target.FillRectangle(b, x1, y1, x2 - x1, y2 - y1)
                End Using
            Else
                Using p As New Pen(ToColor(Color))
                    Target.DrawRectangle(p, x1, y1, x2 - x1 - 1, y2 - y1 - 1)
                End Using
            End If
            Return 0
        End Function

        Public Shared Function DrawCircle(ByVal x As Integer, ByVal y As Integer, ByVal r As Integer, ByVal Color As Integer, Optional ByVal FillFlag As Integer = [TRUE]) As Integer
            If Target Is Nothing Then Return -1
            If FillFlag <> [FALSE] Then
                Using b As New SolidBrush(ToColor(Color))
                    Target.FillEllipse(b, x - r, y - r, 2 * r + 1, 2 * r + 1)
                End Using
            Else
                Using p As New Pen(ToColor(Color))
                    Target.DrawEllipse(p, x - r, y - r, 2 * r, 2 * r)
                End Using
            End If
            Return 0
        End Function

        Public Shared Function DrawTriangle(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal x3 As Integer, ByVal y3 As Integer, ByVal Color As Integer, ByVal FillFlag As Integer) As Integer
            If Target Is Nothing Then Return -1
            Dim Pts() As Point = {New Point(x1, y1), New Point(x2, y2), New Point(x3, y3)}
            If FillFlag <> [FALSE] Then
                Using b As New SolidBrush(ToColor(Color))
                    Target.FillPolygon(b, Pts)
                End Using
            Else
                Using p As New Pen(ToColor(Color))
                    Target.DrawPolygon(p, Pts)
                End Using
            End If
            Return 0
        End Function

        '--- camera --------------------------------------------------------------------------
        Private Shared CamPos, CamX, CamY, CamZ As VECTOR_D
        Private Shared CamNear As Double = 10, CamFar As Double = 10000
        Private Shared CenterX As Double = 320, CenterY As Double = 240
        Private Shared Fov As Double = Math.PI / 3

        Public Shared Function SetCameraPositionAndTargetAndUpVecD(ByVal Position As VECTOR_D, ByVal TargetPos As VECTOR_D, ByVal UpVector As VECTOR_D) As Integer
            ' Left-handed axes: z looks at the target, x is right, y up.
            CamPos = Position
            CamZ = Norm(Subtract(TargetPos, Position))
            CamX = Norm(Cross(UpVector, CamZ))
            CamY = Cross(CamZ, CamX)
            Return 0
        End Function

        Public Shared Function SetupCamera_Perspective(ByVal FieldOfView As Single) As Integer
            Fov = FieldOfView
            Return 0
        End Function

        Public Shared Function SetCameraNearFar(ByVal Near As Single, ByVal Far As Single) As Integer
            CamNear = Near : CamFar = Far
            Return 0
        End Function

        Public Shared Function SetCameraScreenCenterD(ByVal x As Double, ByVal y As Double) As Integer
            CenterX = x : CenterY = y
            Return 0
        End Function

        ''' <summary>Pixels per unit of x/z or y/z: the field of view spans the screen's height.</summary>
        Private Shared Function Focal() As Double
            Return 0.5 * GraphHeight / Math.Tan(0.5 * Fov)
        End Function

        Private Shared Function ToView(ByVal p As VECTOR_D) As VECTOR_D
            Dim d As VECTOR_D = Subtract(p, CamPos)
            Return VGetD(Dot(d, CamX), Dot(d, CamY), Dot(d, CamZ))
        End Function

        ''' <summary>Screen x and y of a world point; z is 0 on the near plane and 1 on the far plane.</summary>
        Public Shared Function ConvWorldPosToScreenPosD(ByVal WorldPos As VECTOR_D) As VECTOR_D
            Dim v As VECTOR_D = ToView(WorldPos)
            If v.z = 0 Then v.z = 0.000001
            Return VGetD(CenterX + Focal() * v.x / v.z, CenterY - Focal() * v.y / v.z, (v.z - CamNear) / (CamFar - CamNear))
        End Function

        ''' <summary>The world point under screen x and y, on the near plane at z 0 and the far plane at z 1.</summary>
        Public Shared Function ConvScreenPosToWorldPosD(ByVal ScreenPos As VECTOR_D) As VECTOR_D
            Dim Depth As Double = CamNear + ScreenPos.z * (CamFar - CamNear)
            Dim dx As Double = (ScreenPos.x - CenterX) / Focal() * Depth
            Dim dy As Double = -(ScreenPos.y - CenterY) / Focal() * Depth
            Return Add(CamPos, Add(Scale(CamX, dx), Add(Scale(CamY, dy), Scale(CamZ, Depth))))
        End Function

        ''' <summary>TRUE when the point lies inside the view: on screen and between the near and far planes.</summary>
        Public Shared Function CheckCameraViewClip(ByVal CheckPos As VECTOR) As Integer
            ' This gives TRUE when the point is inside the view, while DxLib's CheckCameraViewClip
            ' gives TRUE when the point is outside the view and clipped away.
            Dim v As VECTOR_D = ToView(VGetD(CheckPos.x, CheckPos.y, CheckPos.z))
            If v.z < CamNear OrElse v.z > CamFar Then Return [FALSE]
            Dim s As VECTOR_D = ConvWorldPosToScreenPosD(VGetD(CheckPos.x, CheckPos.y, CheckPos.z))
            Return If(s.x >= 0 AndAlso s.x < GraphWidth AndAlso s.y >= 0 AndAlso s.y < GraphHeight, [TRUE], [FALSE])
        End Function

        '--- 3D drawing ----------------------------------------------------------------------
        ''' <summary>
        ''' Draws the part of the segment that lies between the near and far planes and near the
        ''' screen (Liang-Barsky clipping in view space), so that each depth slice draws its own part.
        ''' </summary>
        Private Shared Sub DrawSegment3D(ByVal Pos1 As VECTOR_D, ByVal Pos2 As VECTOR_D, ByVal Colour As Color)
            If Target Is Nothing Then Exit Sub
            Dim a As VECTOR_D = ToView(Pos1), d As VECTOR_D = Subtract(ToView(Pos2), a)
            Dim f As Double = Focal(), m As Double = GraphWidth + GraphHeight
            ' Each plane is k . (x, y, z) + c >= 0 inside.
            Dim Planes(,) As Double = {{0, 0, 1, -CamNear}, {0, 0, -1, CamFar},
                {f, 0, CenterX + m, 0}, {-f, 0, GraphWidth + m - CenterX, 0},
                {0, -f, CenterY + m, 0}, {0, f, GraphHeight + m - CenterY, 0}}
            Dim t0 As Double = 0, t1 As Double = 1
            For i As Integer = 0 To 5
                Dim p As Double = Planes(i, 0) * a.x + Planes(i, 1) * a.y + Planes(i, 2) * a.z + Planes(i, 3)
                Dim q As Double = Planes(i, 0) * d.x + Planes(i, 1) * d.y + Planes(i, 2) * d.z
                If q = 0 Then
                    If p < 0 Then Exit Sub
                ElseIf q > 0 Then
                    t0 = Math.Max(t0, -p / q)
                Else
                    t1 = Math.Min(t1, -p / q)
                End If
            Next
            If t0 > t1 Then Exit Sub
            Dim s0 As VECTOR_D = Add(a, Scale(d, t0)), s1 As VECTOR_D = Add(a, Scale(d, t1))
            Using pen As New Pen(Colour)
                Target.DrawLine(pen, CSng(CenterX + f * s0.x / s0.z), CSng(CenterY - f * s0.y / s0.z), CSng(CenterX + f * s1.x / s1.z), CSng(CenterY - f * s1.y / s1.z))
            End Using
        End Sub

        Public Shared Function DrawLine3DD(ByVal Pos1 As VECTOR_D, ByVal Pos2 As VECTOR_D, ByVal Color As Integer) As Integer
            DrawSegment3D(Pos1, Pos2, ToColor(Color))
            Return 0
        End Function

        ''' <summary>Line strips only: each vertex joins the next in the colour of the first.</summary>
        Public Shared Function DrawPrimitive3D(ByVal Vertex() As VERTEX3D, ByVal VertexNum As Integer, ByVal PrimitiveType As Integer, ByVal GrHandle As Integer, ByVal TransFlag As Integer) As Integer
            For i As Integer = 0 To Math.Min(VertexNum, Vertex.Length) - 2
                Dim c As COLOR_U8 = Vertex(i).dif
                DrawSegment3D(ToD(Vertex(i).pos), ToD(Vertex(i + 1).pos), Color.FromArgb(c.a * BlendAlpha \ 255, c.r, c.g, c.b))
            Next
            Return 0
        End Function

        ''' <summary>The cone's outline: its base circle and lines from the base to the top.</summary>
        Public Shared Function DrawCone3DD(ByVal TopPos As VECTOR_D, ByVal BottomPos As VECTOR_D, ByVal r As Double, ByVal DivNum As Integer, ByVal DifColor As Integer, ByVal SpcColor As Integer, ByVal FillFlag As Integer) As Integer
            ' FillFlag and SpcColor are ignored, and only the outline is drawn in DifColor, while
            ' DxLib draws a solid, lit cone when FillFlag is TRUE.
            Dim Axis As VECTOR_D = Norm(Subtract(TopPos, BottomPos))
            Dim u As VECTOR_D = Norm(Cross(Axis, If(Math.Abs(Axis.x) < 0.9, VGetD(1, 0, 0), VGetD(0, 1, 0))))
            Dim v As VECTOR_D = Cross(Axis, u)
            Dim Prev As VECTOR_D = Add(BottomPos, Scale(u, r))
            For i As Integer = 1 To Math.Max(3, DivNum)
                Dim a As Double = 2 * Math.PI * i / Math.Max(3, DivNum)
                Dim Pnt As VECTOR_D = Add(BottomPos, Add(Scale(u, r * Math.Cos(a)), Scale(v, r * Math.Sin(a))))
                DrawSegment3D(Prev, Pnt, ToColor(DifColor))
                DrawSegment3D(Pnt, TopPos, ToColor(DifColor))
                Prev = Pnt
            Next
            Return 0
        End Function

        '--- the earth model: a sphere of EARTH_RADIUS around its position ---------------------
        Private Shared ReadOnly Models As New List(Of VECTOR_D)

        ''' <summary>-1 when the model file is missing, as with a failed load.</summary>
        Public Shared Function MV1LoadModel(ByVal FileName As String) As Integer
            ' The file's contents are never read, and any existing file becomes a sphere at the
            ' origin; DxLib loads the mesh that is stored in the file.
            If Not IO.File.Exists(FileName) Then Return -1
            Models.Add(VGetD(0, 0, 0))
            Return Models.Count - 1
        End Function

        Public Shared Function MV1SetPosition(ByVal MHandle As Integer, ByVal Position As VECTOR) As Integer
            Return MV1SetPositionD(MHandle, ToD(Position))
        End Function

        Public Shared Function MV1SetPositionD(ByVal MHandle As Integer, ByVal Position As VECTOR_D) As Integer
            If MHandle < 0 OrElse MHandle >= Models.Count Then Return -1
            Models(MHandle) = Position
            Return 0
        End Function

        Public Shared Function MV1SetRotationXYZ(ByVal MHandle As Integer, ByVal Rotate As VECTOR) As Integer
            ' This does nothing, so the model is never turned, while DxLib rotates the model by
            ' these angles.
            Return 0
        End Function

        Public Shared Function MV1SetupCollInfo(ByVal MHandle As Integer, ByVal FrameIndex As Integer, ByVal XDivNum As Integer, ByVal YDivNum As Integer) As Integer
            ' This does nothing, and MV1CollCheck_Line works without it, while DxLib needs its
            ' collision data set up by this call before it checks lines.
            Return 0
        End Function

        ''' <summary>
        ''' The segment's first hit with the sphere. A hit within a metre of the end point does not
        ''' count, so that a point on the surface is not hidden by itself.
        ''' </summary>
        Public Shared Function MV1CollCheck_Line(ByVal MHandle As Integer, ByVal FrameIndex As Integer, ByVal PosStart As VECTOR, ByVal PosEnd As VECTOR) As MV1_COLL_RESULT_POLY
            Dim Result As MV1_COLL_RESULT_POLY
            If MHandle < 0 OrElse MHandle >= Models.Count Then Return Result
            ' FrameIndex is ignored, and the whole sphere is tested.
            Dim s As VECTOR_D = Subtract(ToD(PosStart), Models(MHandle)), d As VECTOR_D = Subtract(ToD(PosEnd), ToD(PosStart))
            Dim a As Double = Dot(d, d), b As Double = 2 * Dot(s, d), c As Double = Dot(s, s) - EARTH_RADIUS * EARTH_RADIUS
            Dim Disc As Double = b * b - 4 * a * c
            If a = 0 OrElse Disc < 0 Then Return Result
            Dim tEnd As Double = 1 - 1 / Math.Sqrt(a)
            For Each t As Double In {(-b - Math.Sqrt(Disc)) / (2 * a), (-b + Math.Sqrt(Disc)) / (2 * a)}
                If t >= 0 AndAlso t <= tEnd Then
                    Result.HitFlag = 1
                    Dim Hit As VECTOR_D = Add(ToD(PosStart), Scale(d, t))
                    Result.HitPosition = VGet(CSng(Hit.x), CSng(Hit.y), CSng(Hit.z))
                    Return Result
                End If
            Next
            Return Result
        End Function

        ''' <summary>The globe's outline as the camera sees it: the circle where its sight lines touch the sphere.</summary>
        Public Shared Function MV1DrawModel(ByVal MHandle As Integer) As Integer
            If MHandle < 0 OrElse MHandle >= Models.Count Then Return -1
            Dim ToCam As VECTOR_D = Subtract(CamPos, Models(MHandle))
            Dim Dist As Double = Math.Sqrt(Dot(ToCam, ToCam))
            If Dist <= EARTH_RADIUS Then Return 0
            Dim w As VECTOR_D = Scale(ToCam, 1 / Dist)
            Dim Centre As VECTOR_D = Add(Models(MHandle), Scale(w, EARTH_RADIUS * EARTH_RADIUS / Dist))
            Dim r As Double = EARTH_RADIUS * Math.Sqrt(1 - (EARTH_RADIUS / Dist) ^ 2)
            Dim u As VECTOR_D = Norm(Cross(w, If(Math.Abs(w.y) < 0.9, VGetD(0, 1, 0), VGetD(1, 0, 0))))
            Dim v As VECTOR_D = Cross(w, u)
            Dim Prev As VECTOR_D = Add(Centre, Scale(u, r))
            For i As Integer = 1 To 360
                Dim Pnt As VECTOR_D = Add(Centre, Add(Scale(u, r * Math.Cos(i * Math.PI / 180)), Scale(v, r * Math.Sin(i * Math.PI / 180))))
                DrawSegment3D(Prev, Pnt, Color.FromArgb(BlendAlpha, 80, 140, 255))
                Prev = Pnt
            Next
            Return 0
        End Function

        '--- vector helpers ------------------------------------------------------------------
        Private Shared Function ToD(ByVal v As VECTOR) As VECTOR_D
            Return VGetD(v.x, v.y, v.z)
        End Function
        Private Shared Function Add(ByVal a As VECTOR_D, ByVal b As VECTOR_D) As VECTOR_D
            Return VGetD(a.x + b.x, a.y + b.y, a.z + b.z)
        End Function
        Private Shared Function Subtract(ByVal a As VECTOR_D, ByVal b As VECTOR_D) As VECTOR_D
            Return VGetD(a.x - b.x, a.y - b.y, a.z - b.z)
        End Function
        Private Shared Function Scale(ByVal a As VECTOR_D, ByVal s As Double) As VECTOR_D
            Return VGetD(a.x * s, a.y * s, a.z * s)
        End Function
        Private Shared Function Dot(ByVal a As VECTOR_D, ByVal b As VECTOR_D) As Double
            Return a.x * b.x + a.y * b.y + a.z * b.z
        End Function
        Private Shared Function Cross(ByVal a As VECTOR_D, ByVal b As VECTOR_D) As VECTOR_D
            Return VGetD(a.y * b.z - a.z * b.y, a.z * b.x - a.x * b.z, a.x * b.y - a.y * b.x)
        End Function
        Private Shared Function Norm(ByVal a As VECTOR_D) As VECTOR_D
            Dim l As Double = Math.Sqrt(Dot(a, a))
            Return If(l = 0, a, Scale(a, 1 / l))
        End Function

    End Class
End Namespace

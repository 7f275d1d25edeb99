' Stand-in for DxLib's .NET wrapper (DxLibDLL.DX), a Windows-only native 3D library that cannot
' be had here. It holds only the members the program calls, written from their callers: vectors,
' colours, a perspective camera, the earth model as a sphere, keys, and plain 2D drawing with
' System.Drawing into the window given to SetUserWindow. No textures, lighting or depth buffer.

Namespace DxLibDLL
    Partial Public Class DX

        Public Const [TRUE] As Integer = 1
        Public Const [FALSE] As Integer = 0
        Public Const DX_PI As Single = CSng(Math.PI)
        Public Const DX_SCREEN_BACK As Integer = -2
        Public Const DX_NONE_GRAPH As Integer = -1
        Public Const DX_PRIMTYPE_LINESTRIP As Integer = 3
        Public Const DX_BLENDMODE_NOBLEND As Integer = 0
        Public Const DX_BLENDMODE_ALPHA As Integer = 1

        ''' <summary>
        ''' These key codes are Windows Forms virtual-key values, unlike DxLib's KEY_INPUT codes,
        ''' which are DirectInput scan codes, so only the names match DxLib's and the numbers
        ''' differ.
        ''' </summary>
        Public Const KEY_INPUT_A As Integer = Keys.A
        Public Const KEY_INPUT_B As Integer = Keys.B
        Public Const KEY_INPUT_D As Integer = Keys.D
        Public Const KEY_INPUT_F As Integer = Keys.F
        Public Const KEY_INPUT_G As Integer = Keys.G
        Public Const KEY_INPUT_H As Integer = Keys.H
        Public Const KEY_INPUT_N As Integer = Keys.N
        Public Const KEY_INPUT_P As Integer = Keys.P
        Public Const KEY_INPUT_S As Integer = Keys.S
        Public Const KEY_INPUT_T As Integer = Keys.T
        Public Const KEY_INPUT_W As Integer = Keys.W
        Public Const KEY_INPUT_SPACE As Integer = Keys.Space
        Public Const KEY_INPUT_UP As Integer = Keys.Up
        Public Const KEY_INPUT_DOWN As Integer = Keys.Down
        Public Const KEY_INPUT_LEFT As Integer = Keys.Left
        Public Const KEY_INPUT_RIGHT As Integer = Keys.Right
        Public Const KEY_INPUT_F11 As Integer = Keys.F11
        Public Const KEY_INPUT_F12 As Integer = Keys.F12

        ''' <summary>The earth model's sphere radius, the program's mean earth radius in metres.</summary>
        Public Const EARTH_RADIUS As Double = 6371000.789927244

        Public Shared Function VGet(ByVal x As Single, ByVal y As Single, ByVal z As Single) As VECTOR
            VGet.x = x : VGet.y = y : VGet.z = z
        End Function

        Public Shared Function VGetD(ByVal x As Double, ByVal y As Double, ByVal z As Double) As VECTOR_D
            VGetD.x = x : VGetD.y = y : VGetD.z = z
        End Function

        ''' <summary>0xRRGGBB, the form of the program's colour constants.</summary>
        Public Shared Function GetColor(ByVal Red As Integer, ByVal Green As Integer, ByVal Blue As Integer) As Integer
            Return ((Red And 255) << 16) Or ((Green And 255) << 8) Or (Blue And 255)
        End Function

        Public Shared Function GetColorU8(ByVal Red As Integer, ByVal Green As Integer, ByVal Blue As Integer, ByVal Alpha As Integer) As COLOR_U8
            GetColorU8.r = CByte(Red) : GetColorU8.g = CByte(Green) : GetColorU8.b = CByte(Blue) : GetColorU8.a = CByte(Alpha)
        End Function

        '--- start and end --------------------------------------------------------------------
        Private Shared GraphWidth As Integer = 640, GraphHeight As Integer = 480
        Private Shared UserWindow As IntPtr
        Private Shared KeysRegistered As Boolean

        Public Shared Function SetGraphMode(ByVal Width As Integer, ByVal Height As Integer, ByVal ColorBits As Integer) As Integer
            GraphWidth = Math.Max(1, Width) : GraphHeight = Math.Max(1, Height)
            Return 0
        End Function

        Public Shared Function SetUserWindow(ByVal WindowHandle As IntPtr) As Integer
            UserWindow = WindowHandle
            Return 0
        End Function

        ''' <summary>Makes the back screen in the graph mode's size and starts reading the keys; 0 is success.</summary>
        Public Shared Function DxLib_Init() As Integer
            Screens.Clear()
            Screens(DX_SCREEN_BACK) = New Bitmap(GraphWidth, GraphHeight)
            SetDrawScreen(DX_SCREEN_BACK)
            If Not KeysRegistered Then
                Application.AddMessageFilter(New KeyFilter)
                KeysRegistered = True
            End If
            Return 0
        End Function

        Public Shared Function DxLib_End() As Integer
            Screens.Clear()
            Target = Nothing
            Return 0
        End Function

        Public Shared Function ProcessMessage() As Integer
            ' This handles no messages and never gives -1, while DxLib's ProcessMessage runs the
            ' window's messages and gives -1 once the window is closed, so a loop that waits for
            ' -1 does not end through this call.
            Return 0
        End Function

        ''' <summary>
        ''' This and the flag setters that follow only return 0 and change nothing, while in DxLib
        ''' each one changes a setting.
        ''' </summary>
        Public Shared Function SetOutApplicationLogValidFlag(ByVal Flag As Integer) As Integer
            Return 0
        End Function
        Public Shared Function SetZBufferBitDepth(ByVal BitDepth As Integer) As Integer
            Return 0
        End Function
        Public Shared Function SetUseDirectInputFlag(ByVal Flag As Integer) As Integer
            Return 0
        End Function
        Public Shared Function SetUseFPUPreserveFlag(ByVal Flag As Integer) As Integer
            Return 0
        End Function
        Public Shared Function SetDxLibEndPostQuitMessageFlag(ByVal Flag As Integer) As Integer
            Return 0
        End Function
        Public Shared Function SetAlwaysRunFlag(ByVal Flag As Integer) As Integer
            Return 0
        End Function
        Public Shared Function SetUseLarge3DPositionSupport(ByVal Flag As Integer) As Integer
            Return 0
        End Function
        Public Shared Function SetUseZBuffer3D(ByVal Flag As Integer) As Integer
            Return 0
        End Function
        Public Shared Function SetWriteZBuffer3D(ByVal Flag As Integer) As Integer
            Return 0
        End Function
        Public Shared Function SetUseLighting(ByVal Flag As Integer) As Integer
            Return 0
        End Function

        '--- keys ----------------------------------------------------------------------------
        Private Shared ReadOnly KeyDown(255) As Boolean

        ''' <summary>1 while the key is held in the program's windows, else 0.</summary>
        Public Shared Function CheckHitKey(ByVal KeyCode As Integer) As Integer
            Return If(KeyDown(KeyCode And 255), 1, 0)
        End Function

        Private Class KeyFilter
            Implements IMessageFilter
            Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
                Select Case m.Msg
                    Case &H100, &H104 'WM_KEYDOWN, WM_SYSKEYDOWN
                        KeyDown(m.WParam.ToInt32() And 255) = True
                    Case &H101, &H105 'WM_KEYUP, WM_SYSKEYUP
                        KeyDown(m.WParam.ToInt32() And 255) = False
                End Select
                Return False
            End Function
        End Class

    End Class
End Namespace

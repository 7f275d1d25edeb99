''' <summary>
''' The help window that ButtonHelp opens in the simulation: the keys and mouse actions its code
''' reads.
''' </summary>
Public Class FormHelpSIM
    Inherits System.Windows.Forms.Form

    ''' <summary>The camera keys MoveCamPnt and MoveGazePnt read, and the clicks of the 3D view.</summary>
    Friend Const VIEW_HELP As String =
        "W,S：カメラを中心に対して上下に移動" & vbCrLf &
        "A,D：カメラを中心に対して左右に移動(経緯線基準モード時)" & vbCrLf &
        "F,H,T,G：中心を経緯線に沿って移動(経緯線基準モード時)" & vbCrLf &
        "T,G：中心を前後に移動(画面奥基準モード時)" & vbCrLf &
        "F,H：カメラを中心に対して左右に移動(画面奥基準モード時)" & vbCrLf &
        "F11,F12：中心からカメラまでの距離を変更" & vbCrLf &
        "地球上で左クリック：距離・方位測定の始点と終点を指定" & vbCrLf &
        "右クリック：メニューの表示(距離・方位測定)"

    Public Sub New()
        Me.New("操作方法(シミュレーション)",
            "P：シミュレーションの開始・一時停止" & vbCrLf &
            "SPACE：迎撃ミサイルを発射(発射モードがマニュアルの時)" & vbCrLf &
            "↑,↓,←,→：標的ミサイルを上下左右に旋回(ブースト終了後)" & vbCrLf &
            "B,N：標的ミサイルを加速・減速(ブースト終了後)" & vbCrLf & VIEW_HELP)
    End Sub

    Protected Sub New(ByVal Title As String, ByVal Help As String)
        Me.Text = Title
        Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
        Me.ClientSize = New System.Drawing.Size(420, 200)
        Me.Controls.Add(New Label With {.Text = Help, .Dock = DockStyle.Fill, .Padding = New Padding(8)})
    End Sub
End Class

''' <summary>
''' The help window that ButtonHelp opens in the replay: the keys and mouse actions its code reads.
''' </summary>
Public Class FormHelpReplay
    Inherits FormHelpSIM

    Public Sub New()
        MyBase.New("操作方法(リプレイ)", "P：リプレイの再生・一時停止" & vbCrLf & VIEW_HELP)
    End Sub
End Class

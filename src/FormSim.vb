Option Explicit On 
Option Strict On

''' <summary>
''' シミュレーターのシミュレーションタブ用フォームクラス
''' </summary>
''' <remarks></remarks>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormSim
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates every control field declared below. Until it has run they are
    ''' all Nothing, so no member may touch a control before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components is only touched when disposing is True. On the finalizer path the managed
            ' objects it holds may already have been finalized. It can also be Nothing when the
            ' designer created no components that need it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The Finally makes the base Form release its window handle and child controls even
            ' when disposing the component container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' １フレームの処理を行うタイマーイベントの発生インターバルを表す定数
    ''' </summary>
    ''' <remarks></remarks>
    Public Const LOOP_NUMBER As Long = 1000
    ''' <summary>
    ''' 10000フレームの飛翔中の標的・迎撃ミサイルの記録データをDBの方にフラッシュするタイミングを表す定数（10000フレームに一回SimRecordTotal配列をデータベースに移してキャッシュする）
    ''' </summary>
    ''' <remarks></remarks>
    Public Const RECORD_BUFFER_STEP As Long = 10000

    ''' <summary>
    ''' ほぼ０にみなしてよい角速度を表す定数
    ''' </summary>
    ''' <remarks></remarks>
    Public Const ANGLE_NEAR_ZERO As Double = 0.0017453292519943296 '0.1°の角速度

#Region "スレッド間でデータを共有するシミュレーションパラメータ、シミュレーション結果記録用クラスのデータメンバ"

    ''<summary>
    ''スレッド間で共有するシミュレーションパラメータのデータメンバー
    ''</summary>
    ''<remarks></remarks>
    Private CalcParam As SimParam
    ''<summary>
    ''スレッド間で共有するシミュレーション結果のデータメンバー
    ''</summary>
    ''<remarks></remarks>
    Private CalcResult As SimResult

    ''<summary>
    ''迎撃ミサイル計算スレッドの処理が終わったことを表すフラグ
    ''</summary>
    ''<remarks></remarks>
    Private FlagCalcMissileFinish As Boolean
    ''<summary>
    ''標的ミサイル計算スレッドの処理が終わったことを表すフラグ
    ''</summary>
    ''<remarks></remarks>
    Private FlagCalcTgtFinish As Boolean

    ''<summary>
    ''シミュレーションタイマーイベントの１フレーム目であることを表すフラグ
    ''</summary>
    ''<remarks></remarks>
    Private FlagFirstTimerEvent As Boolean
    ''<summary>
    ''前のタイマーイベントでPキーが押されていたことを表すフラグ
    ''</summary>
    ''<remarks></remarks>
    Private FlagKeyP As Boolean


    ''<summary>
    ''標的・迎撃ミサイルの飛翔中の記録を一時記録しておくための配列
    ''</summary>
    ''<remarks></remarks>
    Private SimRecordTotal() As MD.SimRecord
    ''<summary>
    ''SimRecordTotal配列のあとからデータを追加する位置を表すポインタ(LastUsedIndex+1)
    ''</summary>
    ''<remarks></remarks>
    Private BufferRecordPos As Long

#End Region

    Private SimSetting As MD.SimConfig
    ''' <summary>
    ''' This stays Nothing until a help form is assigned. A form shown modelessly and then closed is
    ''' disposed, so check IsDisposed before reusing the reference kept here.
    ''' </summary>
    Private f_help As FormHelpSIM

End Class

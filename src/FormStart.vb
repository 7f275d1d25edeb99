' Declares the main Windows Forms window of a simulation whose controls set coordinates, mass,
' diameter, drag, thrust and guidance values for the target missile (BM-named controls), the
' interceptor (IM-named) and radar (RD-named), with a picture box for a map view. Every control is
' held in a WithEvents field, so handlers elsewhere in this partial class can attach through
' Handles clauses instead of AddHandler. A BackgroundWorker lets the trajectory work run off the
' UI thread, while two Windows Forms timers tick on the UI thread. The private and public fields
' at the end hold state that outlives any single event: flags, the target missile's vertex arrays
' and peak point, and its downrange and flight-time values. Save and open dialogs give load, save
' and replay buttons their file paths.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormStart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The control fields below start as Nothing, so any code in this class that reads them has to
    ''' run after this call returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Windows フォーム デザイナーで生成されたコード "

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally keeps the base class cleanup running even when disposing the component
        ' container throws.
        Try
            ' disposing is False on the finalizer path, where other managed objects may already be
            ' finalized and must not be touched; components is also checked because it stays
            ' Nothing when no container was created.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container releases every component added to it, such as timers, in
                ' one call.
                components.Dispose()
            End If
        Finally
            ' The base Form releases its window handle and child controls here; skipping this call
            ' would leak them.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A Windows Forms timer raises Tick through the UI message loop, so its handler may touch
    ''' controls directly, but a slow handler freezes the window and delays later ticks.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, so its handler must not touch controls; ProgressChanged
    ''' and RunWorkerCompleted come back on the starting thread when it has a synchronization
    ''' context. Calling RunWorkerAsync while IsBusy is True throws InvalidOperationException.
    ''' </summary>
    Friend WithEvents CalcTrajectory As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label27 As System.Windows.Forms.Label
    ''' <summary>
    ''' Whatever is drawn into this box is lost on the next repaint unless it is placed in the Image
    ''' property or redrawn in a Paint handler.
    ''' </summary>
    Friend WithEvents MiniMap As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonStart As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal kept between Minimum and Maximum, so it needs CDbl before
    ''' Double math, and assigning a value outside that range in code throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents NudBMLon2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents NudBMLat2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents NudBMLon1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents NudBMLat1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents NudBMMass As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents NudBMDiameter As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    ''' <summary>
    ''' Checked changes raise CheckedChanged, including changes made in code, so handlers run when
    ''' settings are restored programmatically as well as on clicks.
    ''' </summary>
    Friend WithEvents CHKBoxCruise As System.Windows.Forms.CheckBox
    Friend WithEvents NudLABM As System.Windows.Forms.NumericUpDown
    Friend WithEvents NudHABM As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is -1 while nothing is chosen, so code that indexes by it must handle that
    ''' case.
    ''' </summary>
    Friend WithEvents CBoxBM As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents NudBMBstTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents NudBMBstG As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents NudThrustBMRetro As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents NudBMAlt As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents NudThrustBM As System.Windows.Forms.NumericUpDown
    Friend WithEvents NudVIBM As System.Windows.Forms.NumericUpDown
    Friend WithEvents CBoxMoveMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents CHKBoxGuide As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonReset As System.Windows.Forms.Button
    Friend WithEvents CHKBoxRSphere As System.Windows.Forms.CheckBox
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ButtonLoad As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents CHKBoxAutoTrail As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonReplay As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents NudBMCd As System.Windows.Forms.NumericUpDown
    Friend WithEvents CHKBoxDrag As System.Windows.Forms.CheckBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents NudRDLon2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents NudRDLat2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NudRDLon1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NudTrackLength As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents NudRDLat1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents NudBMSThrustG As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents NudRRangeExt As System.Windows.Forms.NumericUpDown
    Friend WithEvents NudZR As System.Windows.Forms.NumericUpDown
    Friend WithEvents NudRRangeSelf As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    ''' <summary>
    ''' Like the other NumericUpDown fields, the DecimalPlaces setting only affects display; Value
    ''' keeps its full Decimal precision.
    ''' </summary>
    Friend WithEvents NudHitThresh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NudCalcTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents CHKBoxCity As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents NudIMCd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents NudIMDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents NudIMLon2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NudIMLat2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NudIMLon1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents NudIMMass As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents NudIMDiameter As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents CBoxIM As System.Windows.Forms.ComboBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents NudSKRange As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents NudIMLat1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents NudHAIM As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents NudIMSThrustG As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents NudSKAlt As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents NudNGTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents LabelIMType As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents NudMaxGN As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents NudIMBstTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents NudLAIM As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents NudNConst As System.Windows.Forms.NumericUpDown
    Friend WithEvents NudMaxSight As System.Windows.Forms.NumericUpDown
    Friend WithEvents NudMaxGB As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents NudIMBstG As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' Runs independently of Timer1; each timer has its own Interval and Enabled state, and
    ''' Interval must be greater than zero.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents NudIMSmpItv As System.Windows.Forms.NumericUpDown
    Friend WithEvents CBoxClickMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents CHKBoxHUD As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonDirectionReset As System.Windows.Forms.Button
    ''' <summary>
    ''' These combo boxes sit beside the latitude and longitude inputs; their meaning comes from the
    ''' items and handlers assigned to them, so read SelectedIndex or SelectedItem rather than
    ''' assuming an order.
    ''' </summary>
    Friend WithEvents CBoxIMLat As System.Windows.Forms.ComboBox
    Friend WithEvents CBoxIMLon As System.Windows.Forms.ComboBox
    Friend WithEvents CBoxIMLaunch As System.Windows.Forms.ComboBox
    Friend WithEvents CBoxBMLon As System.Windows.Forms.ComboBox
    Friend WithEvents CBoxBMLat As System.Windows.Forms.ComboBox
    Friend WithEvents CBoxIMControl As System.Windows.Forms.ComboBox
    Friend WithEvents CBoxBMPhase As System.Windows.Forms.ComboBox
    Friend WithEvents CBoxRDLon As System.Windows.Forms.ComboBox
    Friend WithEvents CBoxRDLat As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The strip is shown when a control whose ContextMenuStrip property points to it is
    ''' right-clicked; its items raise Click on the UI thread.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' Japanese identifiers are legal VB names; Handles clauses refer to them by exactly these
    ''' names, so renaming a field means changing every handler that names it.
    ''' </summary>
    Friend WithEvents 始点配置モードToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 迎撃ミサイルの位置を始点にするToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 標的ミサイルの位置を始点にするToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 外部レーダーの位置を始点にするToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 終点配置モードToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 迎撃ミサイルの位置を終点にするToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 標的ミサイルの位置を終点にするToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 外部レーダーの位置を終点にするToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This item's children place an object at the end point, while the items above pick where the
    ''' start or end point comes from.
    ''' </summary>
    Friend WithEvents 終点へ配置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 終点に迎撃ミサイルを配置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 終点に標的ミサイルを配置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 終点に外部レーダーを配置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    ''' <summary>
    ''' Speed options are read from the selected item, so the item list and the code that interprets
    ''' it must change together.
    ''' </summary>
    Friend WithEvents CBoxMoveSpeed As System.Windows.Forms.ComboBox
    Friend WithEvents 標的ミサイルの着弾点を始点にするToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 標的ミサイルの着弾点を終点にするToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CHKBoxRotation As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms; on cancel FileName keeps its
    ''' earlier value, so callers must check the result before using it.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' Keeping replay and config loading on separate dialog instances lets each keep its own Filter
    ''' and last FileName between uses.
    ''' </summary>
    Friend WithEvents OpenFileDialogReplay As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OpenFileDialogConfig As System.Windows.Forms.OpenFileDialog
#End Region

    '軌道計算完了フラグ
    Private FlagCalcTrajectoryFinish As Boolean
    ''' <summary>
    ''' Like the other Boolean fields here, this starts as False and stays False until code sets it,
    ''' so each run that relies on it must reset it explicitly.
    ''' </summary>
    Private FlagCMforCalc As Boolean
    '迎撃成功フラグ
    Private FlagBMHit As Boolean
    '標的ミサイル飛翔経路(カラー)
    Public VtxBMTrajectory() As DxLibDLL.DX.VERTEX3D
    '標的ミサイル軌道(カラー)
    Public VtxBMCourse() As DxLibDLL.DX.VERTEX3D
    '標的ミサイルの最高到達点
    Public VtxTrajectTop As DxLibDLL.DX.VECTOR_D
    ''' <summary>
    ''' A Double field starts at 0.0 and the array fields above start as Nothing, so code reading
    ''' them before any assignment gets zero or a null reference.
    ''' </summary>
    Private DownRange As Double
    ''' <summary>
    ''' If this value is used as a divisor while still 0.0, Double arithmetic gives Infinity or NaN
    ''' rather than throwing, so such results pass silently into later math.
    ''' </summary>
    Private FlightTime As Double
End Class

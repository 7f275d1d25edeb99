' Holds the replay form's controls, the shared replay setting and record array, pause and key
' flags, counters and child help and display forms, and releases its component container when
' disposed.
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormReplay
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents 距離方位測定モード終了ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonDisp As ButtonNF
    Friend WithEvents ButtonHelp As ButtonNF
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents NudCSVItv As NumericUpDownNK
    Friend WithEvents Label35 As System.Windows.Forms.Label

    Public TimeCountIMF As Long

    ''' <summary>
    ''' Shared, so every FormReplay instance reads the same setting and record array.
    ''' </summary>
    Public Shared ReplaySetting As MD.SimConfig
    Public Shared ReplayRecord() As MD.SimRecord
    ''' <summary>
    ''' An upper bound of 2 gives three points, at indices 0 to 2.
    ''' </summary>
    Private Triangle2(2) As Point

    Private FlagFirstTimerEvent As Boolean
    Private FlagPause As Boolean
    ''' <summary>P was held at the last tick, so a held key pauses or resumes only once.</summary>
    Private FlagKeyP As Boolean
    Private TimeCountNow As Long
    Private TrailLength As Long
    Private f_help As FormHelpReplay
    Private f_disp As FormDispConfig

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if releasing components throws. Components are
        ' skipped when Nothing, or when disposing is False.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

''' <summary>
''' On load, copies the replay settings held in FormReplay.ReplaySetting into this form's labels for
''' display only, turning stored selection indexes into text through arrays and formatting numbers
''' with fixed patterns. Several labels are written only when a mode condition holds, so in other
''' modes they keep their designer text. Settings are read once in the Load handler, so later
''' changes to ReplaySetting do not show until the form loads again.
''' </summary>
Public Class FormDispConfig
    Private Sub FormDispConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '情報表示

        Dim LATPstvNgtv() As String = {"北緯", "南緯"}
        ' These arrays are indexed directly by the stored hemisphere selections, so 0 means north
        ' or east and 1 means south or west; any other index throws IndexOutOfRangeException.
        Dim LONPstvNgtv() As String = {"東経", "西経"}
        ' Element order must match the values stored in CBoxControlModeSelect, which indexes this
        ' array directly.
        Dim ControlModeName() As String = {"直接管制", "LOR", "EOR"}

        '迎撃ミサイル情報
        LabelIMName.Text = IMName(FormReplay.ReplaySetting.CBoxIMSelect)
        ' Two-step lookup: the selected index first picks a type code from IMType, and that code
        ' then indexes IMTypeName.
        LabelIMType.Text = IMTypeName(IMType(FormReplay.ReplaySetting.CBoxIMSelect))
        ' Degrees are padded to three digits and minutes to two, so hemisphere 0 with IMLat1 = 35
        ' and IMLat2 = 7 gives "北緯035度07分".
        LabelIMLat.Text = LATPstvNgtv(FormReplay.ReplaySetting.CBoxIMLatSelect) & FormReplay.ReplaySetting.IMLat1.ToString("000") & "度" & FormReplay.ReplaySetting.IMLat2.ToString("00") & "分"
        LabelIMLon.Text = LONPstvNgtv(FormReplay.ReplaySetting.CBoxIMLonSelect) & FormReplay.ReplaySetting.IMLon1.ToString("000") & "度" & FormReplay.ReplaySetting.IMLon2.ToString("00") & "分"
        ' Format "0" shows no decimals and "0.0" shows one, so 12.46 becomes "12" here and "12.5"
        ' under "0.0".
        LabelIMDiameter.Text = FormReplay.ReplaySetting.IMDia.ToString("0")
        LabelIMMass.Text = FormReplay.ReplaySetting.IMMass.ToString("0")
        LabelIMCd.Text = FormReplay.ReplaySetting.IMCd.ToString("0.0")
        LabelIMBstG.Text = FormReplay.ReplaySetting.IMBstG.ToString("0.0")
        LabelIMBstTime.Text = FormReplay.ReplaySetting.IMBstTime.ToString("0")
        LabelIMNGTime.Text = FormReplay.ReplaySetting.IMNGTime.ToString("0")
        LabelIMTurnG1.Text = FormReplay.ReplaySetting.IMTurnG1.ToString("0.0")
        LabelIMTurnG2.Text = FormReplay.ReplaySetting.IMTurnG2.ToString("0.0")
        '対キネティックモードのみ表示
        If IMType(FormReplay.ReplaySetting.CBoxIMSelect) = IMTYPE_SM3 Then
            ' Written only for IMTYPE_SM3; for other types LabelIMTurnG3 keeps its previous text.
            LabelIMTurnG3.Text = FormReplay.ReplaySetting.IMTurnG3.ToString("0.0")
        End If
        LabelIMSKRange.Text = FormReplay.ReplaySetting.IMSKRange.ToString("0")
        LabelIMSKSight.Text = FormReplay.ReplaySetting.IMSKSight.ToString("0")
        If IMType(FormReplay.ReplaySetting.CBoxIMSelect) <> IMTYPE_PAC3 Then
            ' Skipped for IMTYPE_PAC3, leaving LabelIMSKAlt unchanged for that type.
            LabelIMSKAlt.Text = FormReplay.ReplaySetting.IMSKAlt.ToString("0")
        End If
        LabelIMHA.Text = FormReplay.ReplaySetting.IMHA.ToString("0")
        LabelIMLA.Text = FormReplay.ReplaySetting.IMLA.ToString("0")
        LabelIMNavC.Text = FormReplay.ReplaySetting.IMCNAV.ToString("0")
        LabelIMDelay.Text = FormReplay.ReplaySetting.IMDelay.ToString("0.0")
        LabelSmpItv.Text = FormReplay.ReplaySetting.IMSmpItv.ToString("0.0")
        '発射モード表示
        If FormReplay.ReplaySetting.CBoxIMFireSelect = LAUNCHMODE_AUTO Then
            ' If CBoxIMFireSelect matches neither launch-mode constant, LabelLMode is not set at
            ' all.
            LabelLMode.Text = "オート"
        ElseIf FormReplay.ReplaySetting.CBoxIMFireSelect = LAUNCHMODE_MANUAL Then
            LabelLMode.Text = "マニュアル"
        End If


        '管制情報
        LabelCMode.Text = ControlModeName(FormReplay.ReplaySetting.CBoxControlModeSelect)
        LabelRSRange.Text = FormReplay.ReplaySetting.RDRange1.ToString("0")
        '直接管制でない場合は表示
        If Not FormReplay.ReplaySetting.CBoxControlModeSelect = CONTROLMODE_DIRECT Then
            ' The position, altitude and second range are shown only when the control mode is not
            ' CONTROLMODE_DIRECT; the altitude uses two decimals.
            LabelRDLat.Text = LATPstvNgtv(FormReplay.ReplaySetting.CBoxRDLatSelect) & FormReplay.ReplaySetting.RDLat1.ToString("000") & "度" & FormReplay.ReplaySetting.RDLat2.ToString("00") & "分"
            LabelRDLon.Text = LONPstvNgtv(FormReplay.ReplaySetting.CBoxRDLonSelect) & FormReplay.ReplaySetting.RDLon1.ToString("000") & "度" & FormReplay.ReplaySetting.RDLon2.ToString("00") & "分"
            LabelRDAlt.Text = FormReplay.ReplaySetting.RDAlt.ToString("0.00")
            LabelRERange.Text = FormReplay.ReplaySetting.RDRange2.ToString("0")
        End If
        LabelCalcTime.Text = FormReplay.ReplaySetting.RDCalc.ToString("0")

        '標的情報
        LabelBMName.Text = BMName(FormReplay.ReplaySetting.CBoxBMSelect)
        LabelBMLat.Text = LATPstvNgtv(FormReplay.ReplaySetting.CBoxBMLatSelect) & FormReplay.ReplaySetting.BMLat1.ToString("000") & "度" & FormReplay.ReplaySetting.BMLat2.ToString("00") & "分"
        LabelBMLon.Text = LONPstvNgtv(FormReplay.ReplaySetting.CBoxBMLonSelect) & FormReplay.ReplaySetting.BMLon1.ToString("000") & "度" & FormReplay.ReplaySetting.BMLon2.ToString("00") & "分"
        If Not FormReplay.ReplaySetting.CBoxBMPhaseSelect = PHASE_BOOST Then
            ' The phase selects between two label sets: outside PHASE_BOOST the altitude (three
            ' decimals) and velocity are shown, while in boost the boost G and time are shown
            ' instead.
            LabelBMAlt.Text = FormReplay.ReplaySetting.BMAlt.ToString("0.000")
            LabelBMV.Text = FormReplay.ReplaySetting.BMVlc.ToString("0")
        Else
            LabelBMBstG.Text = FormReplay.ReplaySetting.BMBstG.ToString("0.0")
            LabelBMBstTime.Text = FormReplay.ReplaySetting.BMBstTime.ToString("0")
        End If
        '巡航ミサイルモード
        If Not FormReplay.ReplaySetting.CHKBoxCMMode Then
            ' With CHKBoxCMMode off, the airframe and thrust values are displayed; with it on,
            ' these labels stay untouched and only "ON" is written.
            LabelBMDiameter.Text = FormReplay.ReplaySetting.BMDia.ToString("0")
            LabelBMMass.Text = FormReplay.ReplaySetting.BMMass.ToString("0")
            LabelBMCd.Text = FormReplay.ReplaySetting.BMCd.ToString("0.0")
            LabelBMTurnG.Text = FormReplay.ReplaySetting.BMThrustGLRUD.ToString("0.0")
            LabelBMAcelG.Text = FormReplay.ReplaySetting.BMThrustForward.ToString("0.0")
            LabelBMBackG.Text = FormReplay.ReplaySetting.BMThrustBackward.ToString("0.0")
            LabelBMLA.Text = FormReplay.ReplaySetting.BMLA.ToString("0.0")
            LabelACMode.Text = "OFF"
        Else
            LabelACMode.Text = "ON"
        End If
        LabelBMHA.Text = FormReplay.ReplaySetting.BMHA.ToString("0.0")
        ' The same phase index used in the PHASE_BOOST test above also indexes NamePhase here.
        LabelBMPhase.Text = NamePhase(FormReplay.ReplaySetting.CBoxBMPhaseSelect)
        If FormReplay.ReplaySetting.CHKBoxAeroBrake Then
            LabelAirBrake.Text = "あり"
        Else
            LabelAirBrake.Text = "なし"
        End If
        If FormReplay.ReplaySetting.CHKBoxEarthRot Then
            LabelEarthRot.Text = "あり"
        Else
            LabelEarthRot.Text = "なし"
        End If
        ' The hit threshold is shown with one decimal, like the other acceleration-style values.
        LabelThresh.Text = FormReplay.ReplaySetting.HitThreshold.ToString("0.0")
    End Sub
End Class

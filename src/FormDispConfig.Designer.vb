<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDispConfig
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.LabelIMMass = New System.Windows.Forms.Label()
        Me.LabelACMode = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.LabelBMDiameter = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.LabelIMDiameter = New System.Windows.Forms.Label()
        Me.LabelBMMass = New System.Windows.Forms.Label()
        Me.LabelBMPhase = New System.Windows.Forms.Label()
        Me.LabelBMAcelG = New System.Windows.Forms.Label()
        Me.LabelBMBackG = New System.Windows.Forms.Label()
        Me.LabelBMHA = New System.Windows.Forms.Label()
        Me.LabelAirBrake = New System.Windows.Forms.Label()
        Me.LabelBMLA = New System.Windows.Forms.Label()
        Me.LabelBMBstG = New System.Windows.Forms.Label()
        Me.LabelBMBstTime = New System.Windows.Forms.Label()
        Me.LabelBMTurnG = New System.Windows.Forms.Label()
        Me.LabelBMLat = New System.Windows.Forms.Label()
        Me.LabelBMLon = New System.Windows.Forms.Label()
        Me.LabelBMAlt = New System.Windows.Forms.Label()
        Me.LabelBMV = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelIMType = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.LabelIMDelay = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelIMCd = New System.Windows.Forms.Label()
        Me.LabelIMLA = New System.Windows.Forms.Label()
        Me.LabelIMNavC = New System.Windows.Forms.Label()
        Me.LabelLMode = New System.Windows.Forms.Label()
        Me.LabelIMSKRange = New System.Windows.Forms.Label()
        Me.LabelIMSKSight = New System.Windows.Forms.Label()
        Me.LabelIMSKAlt = New System.Windows.Forms.Label()
        Me.LabelIMHA = New System.Windows.Forms.Label()
        Me.LabelIMNGTime = New System.Windows.Forms.Label()
        Me.LabelIMTurnG1 = New System.Windows.Forms.Label()
        Me.LabelIMTurnG2 = New System.Windows.Forms.Label()
        Me.LabelIMTurnG3 = New System.Windows.Forms.Label()
        Me.LabelIMName = New System.Windows.Forms.Label()
        Me.LabelIMLat = New System.Windows.Forms.Label()
        Me.LabelIMLon = New System.Windows.Forms.Label()
        Me.LabelIMBstG = New System.Windows.Forms.Label()
        Me.LabelIMBstTime = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.LabelRDLon = New System.Windows.Forms.Label()
        Me.LabelRDAlt = New System.Windows.Forms.Label()
        Me.LabelRERange = New System.Windows.Forms.Label()
        Me.LabelRSRange = New System.Windows.Forms.Label()
        Me.LabelRDLat = New System.Windows.Forms.Label()
        Me.LabelBMName = New System.Windows.Forms.Label()
        Me.LabelCalcTime = New System.Windows.Forms.Label()
        Me.LabelCMode = New System.Windows.Forms.Label()
        Me.LabelThresh = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LabelBMCd = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.LabelSmpItv = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.LabelEarthRot = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(9, 139)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(98, 12)
        Me.Label32.TabIndex = 643
        Me.Label32.Text = "ミサイルの直径(cm)"
        '
        'LabelIMMass
        '
        Me.LabelIMMass.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelIMMass.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelIMMass.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelIMMass.ForeColor = System.Drawing.Color.Black
        Me.LabelIMMass.Location = New System.Drawing.Point(197, 134)
        Me.LabelIMMass.Name = "LabelIMMass"
        Me.LabelIMMass.Size = New System.Drawing.Size(129, 19)
        Me.LabelIMMass.TabIndex = 642
        Me.LabelIMMass.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelACMode
        '
        Me.LabelACMode.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelACMode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelACMode.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelACMode.ForeColor = System.Drawing.Color.Black
        Me.LabelACMode.Location = New System.Drawing.Point(142, 355)
        Me.LabelACMode.Name = "LabelACMode"
        Me.LabelACMode.Size = New System.Drawing.Size(129, 19)
        Me.LabelACMode.TabIndex = 638
        Me.LabelACMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 359)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 12)
        Me.Label8.TabIndex = 637
        Me.Label8.Text = "巡航ミサイルモード"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(9, 159)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(95, 12)
        Me.Label22.TabIndex = 645
        Me.Label22.Text = "ミサイルの質量(kg)"
        '
        'LabelBMDiameter
        '
        Me.LabelBMDiameter.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelBMDiameter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBMDiameter.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelBMDiameter.ForeColor = System.Drawing.Color.Black
        Me.LabelBMDiameter.Location = New System.Drawing.Point(142, 135)
        Me.LabelBMDiameter.Name = "LabelBMDiameter"
        Me.LabelBMDiameter.Size = New System.Drawing.Size(129, 19)
        Me.LabelBMDiameter.TabIndex = 644
        Me.LabelBMDiameter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(9, 138)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(95, 12)
        Me.Label26.TabIndex = 641
        Me.Label26.Text = "ミサイルの質量(kg)"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(9, 118)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(98, 12)
        Me.Label21.TabIndex = 639
        Me.Label21.Text = "ミサイルの直径(cm)"
        '
        'LabelIMDiameter
        '
        Me.LabelIMDiameter.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelIMDiameter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelIMDiameter.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelIMDiameter.ForeColor = System.Drawing.Color.Black
        Me.LabelIMDiameter.Location = New System.Drawing.Point(197, 114)
        Me.LabelIMDiameter.Name = "LabelIMDiameter"
        Me.LabelIMDiameter.Size = New System.Drawing.Size(129, 19)
        Me.LabelIMDiameter.TabIndex = 640
        Me.LabelIMDiameter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelBMMass
        '
        Me.LabelBMMass.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelBMMass.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBMMass.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelBMMass.ForeColor = System.Drawing.Color.Black
        Me.LabelBMMass.Location = New System.Drawing.Point(142, 155)
        Me.LabelBMMass.Name = "LabelBMMass"
        Me.LabelBMMass.Size = New System.Drawing.Size(129, 19)
        Me.LabelBMMass.TabIndex = 646
        Me.LabelBMMass.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelBMPhase
        '
        Me.LabelBMPhase.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelBMPhase.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBMPhase.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelBMPhase.ForeColor = System.Drawing.Color.Black
        Me.LabelBMPhase.Location = New System.Drawing.Point(142, 335)
        Me.LabelBMPhase.Name = "LabelBMPhase"
        Me.LabelBMPhase.Size = New System.Drawing.Size(129, 19)
        Me.LabelBMPhase.TabIndex = 635
        Me.LabelBMPhase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelBMAcelG
        '
        Me.LabelBMAcelG.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelBMAcelG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBMAcelG.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelBMAcelG.ForeColor = System.Drawing.Color.Black
        Me.LabelBMAcelG.Location = New System.Drawing.Point(142, 255)
        Me.LabelBMAcelG.Name = "LabelBMAcelG"
        Me.LabelBMAcelG.Size = New System.Drawing.Size(129, 19)
        Me.LabelBMAcelG.TabIndex = 634
        Me.LabelBMAcelG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelBMBackG
        '
        Me.LabelBMBackG.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelBMBackG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBMBackG.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelBMBackG.ForeColor = System.Drawing.Color.Black
        Me.LabelBMBackG.Location = New System.Drawing.Point(142, 275)
        Me.LabelBMBackG.Name = "LabelBMBackG"
        Me.LabelBMBackG.Size = New System.Drawing.Size(129, 19)
        Me.LabelBMBackG.TabIndex = 633
        Me.LabelBMBackG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelBMHA
        '
        Me.LabelBMHA.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelBMHA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBMHA.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelBMHA.ForeColor = System.Drawing.Color.Black
        Me.LabelBMHA.Location = New System.Drawing.Point(142, 295)
        Me.LabelBMHA.Name = "LabelBMHA"
        Me.LabelBMHA.Size = New System.Drawing.Size(129, 19)
        Me.LabelBMHA.TabIndex = 632
        Me.LabelBMHA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelAirBrake
        '
        Me.LabelAirBrake.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelAirBrake.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAirBrake.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelAirBrake.ForeColor = System.Drawing.Color.Black
        Me.LabelAirBrake.Location = New System.Drawing.Point(483, 474)
        Me.LabelAirBrake.Name = "LabelAirBrake"
        Me.LabelAirBrake.Size = New System.Drawing.Size(129, 19)
        Me.LabelAirBrake.TabIndex = 671
        Me.LabelAirBrake.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelBMLA
        '
        Me.LabelBMLA.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelBMLA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBMLA.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelBMLA.ForeColor = System.Drawing.Color.Black
        Me.LabelBMLA.Location = New System.Drawing.Point(142, 315)
        Me.LabelBMLA.Name = "LabelBMLA"
        Me.LabelBMLA.Size = New System.Drawing.Size(129, 19)
        Me.LabelBMLA.TabIndex = 631
        Me.LabelBMLA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelBMBstG
        '
        Me.LabelBMBstG.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelBMBstG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBMBstG.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelBMBstG.ForeColor = System.Drawing.Color.Black
        Me.LabelBMBstG.Location = New System.Drawing.Point(142, 195)
        Me.LabelBMBstG.Name = "LabelBMBstG"
        Me.LabelBMBstG.Size = New System.Drawing.Size(129, 19)
        Me.LabelBMBstG.TabIndex = 630
        Me.LabelBMBstG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelBMBstTime
        '
        Me.LabelBMBstTime.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelBMBstTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBMBstTime.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelBMBstTime.ForeColor = System.Drawing.Color.Black
        Me.LabelBMBstTime.Location = New System.Drawing.Point(142, 215)
        Me.LabelBMBstTime.Name = "LabelBMBstTime"
        Me.LabelBMBstTime.Size = New System.Drawing.Size(129, 19)
        Me.LabelBMBstTime.TabIndex = 629
        Me.LabelBMBstTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelBMTurnG
        '
        Me.LabelBMTurnG.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelBMTurnG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBMTurnG.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelBMTurnG.ForeColor = System.Drawing.Color.Black
        Me.LabelBMTurnG.Location = New System.Drawing.Point(142, 235)
        Me.LabelBMTurnG.Name = "LabelBMTurnG"
        Me.LabelBMTurnG.Size = New System.Drawing.Size(129, 19)
        Me.LabelBMTurnG.TabIndex = 627
        Me.LabelBMTurnG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelBMLat
        '
        Me.LabelBMLat.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelBMLat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBMLat.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelBMLat.ForeColor = System.Drawing.Color.Black
        Me.LabelBMLat.Location = New System.Drawing.Point(142, 55)
        Me.LabelBMLat.Name = "LabelBMLat"
        Me.LabelBMLat.Size = New System.Drawing.Size(129, 19)
        Me.LabelBMLat.TabIndex = 626
        Me.LabelBMLat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelBMLon
        '
        Me.LabelBMLon.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelBMLon.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBMLon.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelBMLon.ForeColor = System.Drawing.Color.Black
        Me.LabelBMLon.Location = New System.Drawing.Point(142, 75)
        Me.LabelBMLon.Name = "LabelBMLon"
        Me.LabelBMLon.Size = New System.Drawing.Size(129, 19)
        Me.LabelBMLon.TabIndex = 625
        Me.LabelBMLon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelBMAlt
        '
        Me.LabelBMAlt.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelBMAlt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBMAlt.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelBMAlt.ForeColor = System.Drawing.Color.Black
        Me.LabelBMAlt.Location = New System.Drawing.Point(142, 95)
        Me.LabelBMAlt.Name = "LabelBMAlt"
        Me.LabelBMAlt.Size = New System.Drawing.Size(129, 19)
        Me.LabelBMAlt.TabIndex = 624
        Me.LabelBMAlt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelBMV
        '
        Me.LabelBMV.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelBMV.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBMV.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelBMV.ForeColor = System.Drawing.Color.Black
        Me.LabelBMV.Location = New System.Drawing.Point(142, 115)
        Me.LabelBMV.Name = "LabelBMV"
        Me.LabelBMV.Size = New System.Drawing.Size(129, 19)
        Me.LabelBMV.TabIndex = 623
        Me.LabelBMV.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.LabelSmpItv)
        Me.Panel1.Controls.Add(Me.Label42)
        Me.Panel1.Controls.Add(Me.LabelIMType)
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.LabelIMDelay)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.LabelIMCd)
        Me.Panel1.Controls.Add(Me.LabelIMMass)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.LabelIMDiameter)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.LabelIMLA)
        Me.Panel1.Controls.Add(Me.LabelIMNavC)
        Me.Panel1.Controls.Add(Me.LabelLMode)
        Me.Panel1.Controls.Add(Me.LabelIMSKRange)
        Me.Panel1.Controls.Add(Me.LabelIMSKSight)
        Me.Panel1.Controls.Add(Me.LabelIMSKAlt)
        Me.Panel1.Controls.Add(Me.LabelIMHA)
        Me.Panel1.Controls.Add(Me.LabelIMNGTime)
        Me.Panel1.Controls.Add(Me.LabelIMTurnG1)
        Me.Panel1.Controls.Add(Me.LabelIMTurnG2)
        Me.Panel1.Controls.Add(Me.LabelIMTurnG3)
        Me.Panel1.Controls.Add(Me.LabelIMName)
        Me.Panel1.Controls.Add(Me.LabelIMLat)
        Me.Panel1.Controls.Add(Me.LabelIMLon)
        Me.Panel1.Controls.Add(Me.LabelIMBstG)
        Me.Panel1.Controls.Add(Me.LabelIMBstTime)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.Label66)
        Me.Panel1.Controls.Add(Me.Label65)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Controls.Add(Me.Label53)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.Label60)
        Me.Panel1.Controls.Add(Me.Label36)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label41)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(332, 488)
        Me.Panel1.TabIndex = 672
        '
        'LabelIMType
        '
        Me.LabelIMType.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelIMType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelIMType.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelIMType.ForeColor = System.Drawing.Color.Black
        Me.LabelIMType.Location = New System.Drawing.Point(197, 54)
        Me.LabelIMType.Name = "LabelIMType"
        Me.LabelIMType.Size = New System.Drawing.Size(129, 19)
        Me.LabelIMType.TabIndex = 654
        Me.LabelIMType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(9, 58)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(31, 12)
        Me.Label40.TabIndex = 653
        Me.Label40.Text = "タイプ"
        '
        'LabelIMDelay
        '
        Me.LabelIMDelay.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelIMDelay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelIMDelay.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelIMDelay.ForeColor = System.Drawing.Color.Black
        Me.LabelIMDelay.Location = New System.Drawing.Point(197, 414)
        Me.LabelIMDelay.Name = "LabelIMDelay"
        Me.LabelIMDelay.Size = New System.Drawing.Size(129, 19)
        Me.LabelIMDelay.TabIndex = 652
        Me.LabelIMDelay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(9, 418)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(157, 12)
        Me.Label31.TabIndex = 651
        Me.Label31.Text = "比例航法時の制御遅延(ミリ秒)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 158)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 12)
        Me.Label1.TabIndex = 650
        Me.Label1.Text = "ミサイルの抗力係数"
        '
        'LabelIMCd
        '
        Me.LabelIMCd.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelIMCd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelIMCd.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelIMCd.ForeColor = System.Drawing.Color.Black
        Me.LabelIMCd.Location = New System.Drawing.Point(197, 154)
        Me.LabelIMCd.Name = "LabelIMCd"
        Me.LabelIMCd.Size = New System.Drawing.Size(129, 19)
        Me.LabelIMCd.TabIndex = 649
        Me.LabelIMCd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelIMLA
        '
        Me.LabelIMLA.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelIMLA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelIMLA.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelIMLA.ForeColor = System.Drawing.Color.Black
        Me.LabelIMLA.Location = New System.Drawing.Point(197, 374)
        Me.LabelIMLA.Name = "LabelIMLA"
        Me.LabelIMLA.Size = New System.Drawing.Size(129, 19)
        Me.LabelIMLA.TabIndex = 615
        Me.LabelIMLA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelIMNavC
        '
        Me.LabelIMNavC.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelIMNavC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelIMNavC.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelIMNavC.ForeColor = System.Drawing.Color.Black
        Me.LabelIMNavC.Location = New System.Drawing.Point(197, 394)
        Me.LabelIMNavC.Name = "LabelIMNavC"
        Me.LabelIMNavC.Size = New System.Drawing.Size(129, 19)
        Me.LabelIMNavC.TabIndex = 614
        Me.LabelIMNavC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelLMode
        '
        Me.LabelLMode.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelLMode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelLMode.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelLMode.ForeColor = System.Drawing.Color.Black
        Me.LabelLMode.Location = New System.Drawing.Point(197, 454)
        Me.LabelLMode.Name = "LabelLMode"
        Me.LabelLMode.Size = New System.Drawing.Size(129, 19)
        Me.LabelLMode.TabIndex = 613
        Me.LabelLMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelIMSKRange
        '
        Me.LabelIMSKRange.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelIMSKRange.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelIMSKRange.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelIMSKRange.ForeColor = System.Drawing.Color.Black
        Me.LabelIMSKRange.Location = New System.Drawing.Point(197, 294)
        Me.LabelIMSKRange.Name = "LabelIMSKRange"
        Me.LabelIMSKRange.Size = New System.Drawing.Size(129, 19)
        Me.LabelIMSKRange.TabIndex = 611
        Me.LabelIMSKRange.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelIMSKSight
        '
        Me.LabelIMSKSight.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelIMSKSight.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelIMSKSight.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelIMSKSight.ForeColor = System.Drawing.Color.Black
        Me.LabelIMSKSight.Location = New System.Drawing.Point(197, 314)
        Me.LabelIMSKSight.Name = "LabelIMSKSight"
        Me.LabelIMSKSight.Size = New System.Drawing.Size(129, 19)
        Me.LabelIMSKSight.TabIndex = 610
        Me.LabelIMSKSight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelIMSKAlt
        '
        Me.LabelIMSKAlt.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelIMSKAlt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelIMSKAlt.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelIMSKAlt.ForeColor = System.Drawing.Color.Black
        Me.LabelIMSKAlt.Location = New System.Drawing.Point(197, 334)
        Me.LabelIMSKAlt.Name = "LabelIMSKAlt"
        Me.LabelIMSKAlt.Size = New System.Drawing.Size(129, 19)
        Me.LabelIMSKAlt.TabIndex = 609
        Me.LabelIMSKAlt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelIMHA
        '
        Me.LabelIMHA.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelIMHA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelIMHA.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelIMHA.ForeColor = System.Drawing.Color.Black
        Me.LabelIMHA.Location = New System.Drawing.Point(197, 354)
        Me.LabelIMHA.Name = "LabelIMHA"
        Me.LabelIMHA.Size = New System.Drawing.Size(129, 19)
        Me.LabelIMHA.TabIndex = 608
        Me.LabelIMHA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelIMNGTime
        '
        Me.LabelIMNGTime.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelIMNGTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelIMNGTime.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelIMNGTime.ForeColor = System.Drawing.Color.Black
        Me.LabelIMNGTime.Location = New System.Drawing.Point(197, 214)
        Me.LabelIMNGTime.Name = "LabelIMNGTime"
        Me.LabelIMNGTime.Size = New System.Drawing.Size(129, 19)
        Me.LabelIMNGTime.TabIndex = 607
        Me.LabelIMNGTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelIMTurnG1
        '
        Me.LabelIMTurnG1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelIMTurnG1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelIMTurnG1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelIMTurnG1.ForeColor = System.Drawing.Color.Black
        Me.LabelIMTurnG1.Location = New System.Drawing.Point(197, 234)
        Me.LabelIMTurnG1.Name = "LabelIMTurnG1"
        Me.LabelIMTurnG1.Size = New System.Drawing.Size(129, 19)
        Me.LabelIMTurnG1.TabIndex = 606
        Me.LabelIMTurnG1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelIMTurnG2
        '
        Me.LabelIMTurnG2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelIMTurnG2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelIMTurnG2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelIMTurnG2.ForeColor = System.Drawing.Color.Black
        Me.LabelIMTurnG2.Location = New System.Drawing.Point(197, 254)
        Me.LabelIMTurnG2.Name = "LabelIMTurnG2"
        Me.LabelIMTurnG2.Size = New System.Drawing.Size(129, 19)
        Me.LabelIMTurnG2.TabIndex = 605
        Me.LabelIMTurnG2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelIMTurnG3
        '
        Me.LabelIMTurnG3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelIMTurnG3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelIMTurnG3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelIMTurnG3.ForeColor = System.Drawing.Color.Black
        Me.LabelIMTurnG3.Location = New System.Drawing.Point(197, 274)
        Me.LabelIMTurnG3.Name = "LabelIMTurnG3"
        Me.LabelIMTurnG3.Size = New System.Drawing.Size(129, 19)
        Me.LabelIMTurnG3.TabIndex = 604
        Me.LabelIMTurnG3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelIMName
        '
        Me.LabelIMName.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelIMName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelIMName.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelIMName.ForeColor = System.Drawing.Color.Black
        Me.LabelIMName.Location = New System.Drawing.Point(197, 34)
        Me.LabelIMName.Name = "LabelIMName"
        Me.LabelIMName.Size = New System.Drawing.Size(129, 19)
        Me.LabelIMName.TabIndex = 602
        Me.LabelIMName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelIMLat
        '
        Me.LabelIMLat.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelIMLat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelIMLat.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelIMLat.ForeColor = System.Drawing.Color.Black
        Me.LabelIMLat.Location = New System.Drawing.Point(197, 74)
        Me.LabelIMLat.Name = "LabelIMLat"
        Me.LabelIMLat.Size = New System.Drawing.Size(129, 19)
        Me.LabelIMLat.TabIndex = 601
        Me.LabelIMLat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelIMLon
        '
        Me.LabelIMLon.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelIMLon.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelIMLon.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelIMLon.ForeColor = System.Drawing.Color.Black
        Me.LabelIMLon.Location = New System.Drawing.Point(197, 94)
        Me.LabelIMLon.Name = "LabelIMLon"
        Me.LabelIMLon.Size = New System.Drawing.Size(129, 19)
        Me.LabelIMLon.TabIndex = 600
        Me.LabelIMLon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelIMBstG
        '
        Me.LabelIMBstG.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelIMBstG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelIMBstG.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelIMBstG.ForeColor = System.Drawing.Color.Black
        Me.LabelIMBstG.Location = New System.Drawing.Point(197, 174)
        Me.LabelIMBstG.Name = "LabelIMBstG"
        Me.LabelIMBstG.Size = New System.Drawing.Size(129, 19)
        Me.LabelIMBstG.TabIndex = 599
        Me.LabelIMBstG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelIMBstTime
        '
        Me.LabelIMBstTime.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelIMBstTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelIMBstTime.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelIMBstTime.ForeColor = System.Drawing.Color.Black
        Me.LabelIMBstTime.Location = New System.Drawing.Point(197, 194)
        Me.LabelIMBstTime.Name = "LabelIMBstTime"
        Me.LabelIMBstTime.Size = New System.Drawing.Size(129, 19)
        Me.LabelIMBstTime.TabIndex = 598
        Me.LabelIMBstTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(9, 298)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(149, 12)
        Me.Label24.TabIndex = 588
        Me.Label24.Text = "シーカーの探知可能距離(km)"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(9, 98)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(53, 12)
        Me.Label66.TabIndex = 575
        Me.Label66.Text = "配置経度"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(9, 78)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(53, 12)
        Me.Label65.TabIndex = 574
        Me.Label65.Text = "配置緯度"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(9, 38)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(65, 12)
        Me.Label35.TabIndex = 545
        Me.Label35.Text = "ミサイル選択"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(143, 9)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(65, 12)
        Me.Label53.TabIndex = 544
        Me.Label53.Text = "迎撃ミサイル"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(9, 278)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(146, 12)
        Me.Label25.TabIndex = 543
        Me.Label25.Text = "キネティック弾頭の最大旋回G"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(9, 338)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(185, 12)
        Me.Label27.TabIndex = 542
        Me.Label27.Text = "赤外線シーカーの作動可能高度(km)"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(9, 358)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(73, 12)
        Me.Label60.TabIndex = 548
        Me.Label60.Text = "発射方位(度)"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(9, 458)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(57, 12)
        Me.Label36.TabIndex = 546
        Me.Label36.Text = "発射モード"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(9, 218)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(95, 12)
        Me.Label20.TabIndex = 541
        Me.Label20.Text = "無誘導フェイズ(秒)"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(9, 258)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(131, 12)
        Me.Label17.TabIndex = 540
        Me.Label17.Text = "慣性飛行中の最大旋回G"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(9, 198)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(119, 12)
        Me.Label41.TabIndex = 539
        Me.Label41.Text = "ブースター燃焼時間(秒)"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(9, 378)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(73, 12)
        Me.Label38.TabIndex = 538
        Me.Label38.Text = "発射角度(度)"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(9, 398)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 12)
        Me.Label16.TabIndex = 537
        Me.Label16.Text = "航法定数"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 318)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(98, 12)
        Me.Label9.TabIndex = 536
        Me.Label9.Text = "シーカーの視野(度)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 238)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(107, 12)
        Me.Label10.TabIndex = 535
        Me.Label10.Text = "加速中の最大旋回G"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 178)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(113, 12)
        Me.Label11.TabIndex = 534
        Me.Label11.Text = "ブースターの加速度(G)"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(350, 459)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(70, 12)
        Me.Label34.TabIndex = 670
        Me.Label34.Text = "命中判定(m)"
        '
        'LabelRDLon
        '
        Me.LabelRDLon.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelRDLon.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelRDLon.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelRDLon.ForeColor = System.Drawing.Color.Black
        Me.LabelRDLon.Location = New System.Drawing.Point(202, 588)
        Me.LabelRDLon.Name = "LabelRDLon"
        Me.LabelRDLon.Size = New System.Drawing.Size(129, 19)
        Me.LabelRDLon.TabIndex = 668
        Me.LabelRDLon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelRDAlt
        '
        Me.LabelRDAlt.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelRDAlt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelRDAlt.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelRDAlt.ForeColor = System.Drawing.Color.Black
        Me.LabelRDAlt.Location = New System.Drawing.Point(202, 608)
        Me.LabelRDAlt.Name = "LabelRDAlt"
        Me.LabelRDAlt.Size = New System.Drawing.Size(129, 19)
        Me.LabelRDAlt.TabIndex = 667
        Me.LabelRDAlt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelRERange
        '
        Me.LabelRERange.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelRERange.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelRERange.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelRERange.ForeColor = System.Drawing.Color.Black
        Me.LabelRERange.Location = New System.Drawing.Point(202, 628)
        Me.LabelRERange.Name = "LabelRERange"
        Me.LabelRERange.Size = New System.Drawing.Size(129, 19)
        Me.LabelRERange.TabIndex = 666
        Me.LabelRERange.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelRSRange
        '
        Me.LabelRSRange.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelRSRange.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelRSRange.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelRSRange.ForeColor = System.Drawing.Color.Black
        Me.LabelRSRange.Location = New System.Drawing.Point(202, 548)
        Me.LabelRSRange.Name = "LabelRSRange"
        Me.LabelRSRange.Size = New System.Drawing.Size(129, 19)
        Me.LabelRSRange.TabIndex = 664
        Me.LabelRSRange.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelRDLat
        '
        Me.LabelRDLat.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelRDLat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelRDLat.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelRDLat.ForeColor = System.Drawing.Color.Black
        Me.LabelRDLat.Location = New System.Drawing.Point(202, 568)
        Me.LabelRDLat.Name = "LabelRDLat"
        Me.LabelRDLat.Size = New System.Drawing.Size(129, 19)
        Me.LabelRDLat.TabIndex = 663
        Me.LabelRDLat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelBMName
        '
        Me.LabelBMName.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelBMName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBMName.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelBMName.ForeColor = System.Drawing.Color.Black
        Me.LabelBMName.Location = New System.Drawing.Point(142, 35)
        Me.LabelBMName.Name = "LabelBMName"
        Me.LabelBMName.Size = New System.Drawing.Size(129, 19)
        Me.LabelBMName.TabIndex = 622
        Me.LabelBMName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCalcTime
        '
        Me.LabelCalcTime.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelCalcTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCalcTime.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCalcTime.ForeColor = System.Drawing.Color.Black
        Me.LabelCalcTime.Location = New System.Drawing.Point(202, 648)
        Me.LabelCalcTime.Name = "LabelCalcTime"
        Me.LabelCalcTime.Size = New System.Drawing.Size(129, 19)
        Me.LabelCalcTime.TabIndex = 665
        Me.LabelCalcTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCMode
        '
        Me.LabelCMode.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelCMode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCMode.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCMode.ForeColor = System.Drawing.Color.Black
        Me.LabelCMode.Location = New System.Drawing.Point(202, 528)
        Me.LabelCMode.Name = "LabelCMode"
        Me.LabelCMode.Size = New System.Drawing.Size(129, 19)
        Me.LabelCMode.TabIndex = 662
        Me.LabelCMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelThresh
        '
        Me.LabelThresh.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelThresh.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelThresh.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelThresh.ForeColor = System.Drawing.Color.Black
        Me.LabelThresh.Location = New System.Drawing.Point(483, 454)
        Me.LabelThresh.Name = "LabelThresh"
        Me.LabelThresh.Size = New System.Drawing.Size(129, 19)
        Me.LabelThresh.TabIndex = 669
        Me.LabelThresh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(14, 632)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(148, 12)
        Me.Label29.TabIndex = 660
        Me.Label29.Text = "外部レーダーの探知距離(km)"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.LabelBMCd)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.LabelBMMass)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.LabelBMDiameter)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.LabelACMode)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.LabelBMPhase)
        Me.Panel2.Controls.Add(Me.LabelBMAcelG)
        Me.Panel2.Controls.Add(Me.LabelBMBackG)
        Me.Panel2.Controls.Add(Me.LabelBMHA)
        Me.Panel2.Controls.Add(Me.LabelBMLA)
        Me.Panel2.Controls.Add(Me.LabelBMBstG)
        Me.Panel2.Controls.Add(Me.LabelBMBstTime)
        Me.Panel2.Controls.Add(Me.LabelBMTurnG)
        Me.Panel2.Controls.Add(Me.LabelBMLat)
        Me.Panel2.Controls.Add(Me.LabelBMLon)
        Me.Panel2.Controls.Add(Me.LabelBMAlt)
        Me.Panel2.Controls.Add(Me.LabelBMV)
        Me.Panel2.Controls.Add(Me.LabelBMName)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.Label58)
        Me.Panel2.Controls.Add(Me.Label57)
        Me.Panel2.Controls.Add(Me.Label56)
        Me.Panel2.Controls.Add(Me.Label55)
        Me.Panel2.Controls.Add(Me.Label39)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Location = New System.Drawing.Point(339, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(277, 440)
        Me.Panel2.TabIndex = 673
        '
        'LabelBMCd
        '
        Me.LabelBMCd.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelBMCd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBMCd.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelBMCd.ForeColor = System.Drawing.Color.Black
        Me.LabelBMCd.Location = New System.Drawing.Point(142, 175)
        Me.LabelBMCd.Name = "LabelBMCd"
        Me.LabelBMCd.Size = New System.Drawing.Size(129, 19)
        Me.LabelBMCd.TabIndex = 648
        Me.LabelBMCd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(9, 179)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(99, 12)
        Me.Label33.TabIndex = 647
        Me.Label33.Text = "ミサイルの抗力係数"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(9, 39)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 12)
        Me.Label18.TabIndex = 589
        Me.Label18.Text = "ミサイル選択"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(9, 339)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(63, 12)
        Me.Label23.TabIndex = 587
        Me.Label23.Text = "飛翔フェイズ"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(9, 219)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(119, 12)
        Me.Label58.TabIndex = 560
        Me.Label58.Text = "ブースター燃焼時間(秒)"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(9, 199)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(113, 12)
        Me.Label57.TabIndex = 559
        Me.Label57.Text = "ブースターの加速度(G)"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(9, 319)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(73, 12)
        Me.Label56.TabIndex = 558
        Me.Label56.Text = "発射角度(度)"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(9, 79)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(53, 12)
        Me.Label55.TabIndex = 557
        Me.Label55.Text = "配置経度"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(9, 299)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(73, 12)
        Me.Label39.TabIndex = 556
        Me.Label39.Text = "発射方位(度)"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(9, 279)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(91, 12)
        Me.Label15.TabIndex = 555
        Me.Label15.Text = "弾頭の減速度(G)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(9, 99)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(76, 12)
        Me.Label12.TabIndex = 554
        Me.Label12.Text = "配置高度(km)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 59)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 12)
        Me.Label13.TabIndex = 553
        Me.Label13.Text = "配置緯度"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(107, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 552
        Me.Label7.Text = "標的ミサイル"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 259)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 12)
        Me.Label5.TabIndex = 551
        Me.Label5.Text = "弾頭の加速度(G)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 239)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(129, 12)
        Me.Label4.TabIndex = 550
        Me.Label4.Text = "サイドスラスター加速度(G)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 119)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 12)
        Me.Label3.TabIndex = 549
        Me.Label3.Text = "初期速度(m/s)"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(14, 612)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(124, 12)
        Me.Label28.TabIndex = 659
        Me.Label28.Text = "外部レーダーの標高(km)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(14, 592)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(115, 12)
        Me.Label19.TabIndex = 658
        Me.Label19.Text = "外部レーダー配置経度"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(14, 572)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(115, 12)
        Me.Label14.TabIndex = 657
        Me.Label14.Text = "外部レーダー配置緯度"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(14, 552)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(148, 12)
        Me.Label30.TabIndex = 661
        Me.Label30.Text = "自己レーダーの探知距離(km)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 533)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 12)
        Me.Label2.TabIndex = 656
        Me.Label2.Text = "管制モード"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(14, 652)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(121, 12)
        Me.Label44.TabIndex = 655
        Me.Label44.Text = "諸元計算所要時間(秒)"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label37)
        Me.Panel3.Location = New System.Drawing.Point(3, 495)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(332, 179)
        Me.Panel3.TabIndex = 674
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(152, 9)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(57, 12)
        Me.Label37.TabIndex = 653
        Me.Label37.Text = "管制モード"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(350, 479)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(53, 12)
        Me.Label43.TabIndex = 654
        Me.Label43.Text = "空気抵抗"
        '
        'LabelSmpItv
        '
        Me.LabelSmpItv.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelSmpItv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSmpItv.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelSmpItv.ForeColor = System.Drawing.Color.Black
        Me.LabelSmpItv.Location = New System.Drawing.Point(197, 434)
        Me.LabelSmpItv.Name = "LabelSmpItv"
        Me.LabelSmpItv.Size = New System.Drawing.Size(129, 19)
        Me.LabelSmpItv.TabIndex = 656
        Me.LabelSmpItv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(9, 438)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(181, 12)
        Me.Label42.TabIndex = 655
        Me.Label42.Text = "比例航法時の目標検出間隔(ミリ秒)"
        '
        'LabelEarthRot
        '
        Me.LabelEarthRot.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelEarthRot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelEarthRot.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelEarthRot.ForeColor = System.Drawing.Color.Black
        Me.LabelEarthRot.Location = New System.Drawing.Point(483, 494)
        Me.LabelEarthRot.Name = "LabelEarthRot"
        Me.LabelEarthRot.Size = New System.Drawing.Size(129, 19)
        Me.LabelEarthRot.TabIndex = 676
        Me.LabelEarthRot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(350, 499)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(63, 12)
        Me.Label46.TabIndex = 675
        Me.Label46.Text = "自転の影響"
        '
        'FormDispConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(622, 688)
        Me.Controls.Add(Me.LabelEarthRot)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.LabelAirBrake)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.LabelRDLon)
        Me.Controls.Add(Me.LabelRDAlt)
        Me.Controls.Add(Me.LabelRERange)
        Me.Controls.Add(Me.LabelRSRange)
        Me.Controls.Add(Me.LabelRDLat)
        Me.Controls.Add(Me.LabelCalcTime)
        Me.Controls.Add(Me.LabelCMode)
        Me.Controls.Add(Me.LabelThresh)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Label43)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormDispConfig"
        Me.Text = "MDSimulator12 - 設定確認"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents LabelIMMass As System.Windows.Forms.Label
    Friend WithEvents LabelACMode As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents LabelBMDiameter As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents LabelIMDiameter As System.Windows.Forms.Label
    Friend WithEvents LabelBMMass As System.Windows.Forms.Label
    Friend WithEvents LabelBMPhase As System.Windows.Forms.Label
    Friend WithEvents LabelBMAcelG As System.Windows.Forms.Label
    Friend WithEvents LabelBMBackG As System.Windows.Forms.Label
    Friend WithEvents LabelBMHA As System.Windows.Forms.Label
    Friend WithEvents LabelAirBrake As System.Windows.Forms.Label
    Friend WithEvents LabelBMLA As System.Windows.Forms.Label
    Friend WithEvents LabelBMBstG As System.Windows.Forms.Label
    Friend WithEvents LabelBMBstTime As System.Windows.Forms.Label
    Friend WithEvents LabelBMTurnG As System.Windows.Forms.Label
    Friend WithEvents LabelBMLat As System.Windows.Forms.Label
    Friend WithEvents LabelBMLon As System.Windows.Forms.Label
    Friend WithEvents LabelBMAlt As System.Windows.Forms.Label
    Friend WithEvents LabelBMV As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelIMDelay As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelIMCd As System.Windows.Forms.Label
    Friend WithEvents LabelIMLA As System.Windows.Forms.Label
    Friend WithEvents LabelIMNavC As System.Windows.Forms.Label
    Friend WithEvents LabelLMode As System.Windows.Forms.Label
    Friend WithEvents LabelIMSKRange As System.Windows.Forms.Label
    Friend WithEvents LabelIMSKSight As System.Windows.Forms.Label
    Friend WithEvents LabelIMSKAlt As System.Windows.Forms.Label
    Friend WithEvents LabelIMHA As System.Windows.Forms.Label
    Friend WithEvents LabelIMNGTime As System.Windows.Forms.Label
    Friend WithEvents LabelIMTurnG1 As System.Windows.Forms.Label
    Friend WithEvents LabelIMTurnG2 As System.Windows.Forms.Label
    Friend WithEvents LabelIMTurnG3 As System.Windows.Forms.Label
    Friend WithEvents LabelIMName As System.Windows.Forms.Label
    Friend WithEvents LabelIMLat As System.Windows.Forms.Label
    Friend WithEvents LabelIMLon As System.Windows.Forms.Label
    Friend WithEvents LabelIMBstG As System.Windows.Forms.Label
    Friend WithEvents LabelIMBstTime As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents LabelRDLon As System.Windows.Forms.Label
    Friend WithEvents LabelRDAlt As System.Windows.Forms.Label
    Friend WithEvents LabelRERange As System.Windows.Forms.Label
    Friend WithEvents LabelRSRange As System.Windows.Forms.Label
    Friend WithEvents LabelRDLat As System.Windows.Forms.Label
    Friend WithEvents LabelBMName As System.Windows.Forms.Label
    Friend WithEvents LabelCalcTime As System.Windows.Forms.Label
    Friend WithEvents LabelCMode As System.Windows.Forms.Label
    Friend WithEvents LabelThresh As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LabelBMCd As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents LabelIMType As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents LabelSmpItv As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents LabelEarthRot As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
End Class

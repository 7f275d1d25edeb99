Partial Class FormReplay
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.DispWindow = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label28 = New System.Windows.Forms.Label
        Me.CBoxDRStd = New System.Windows.Forms.ComboBox
        Me.TrackBarZoom = New TrackBarNF
        Me.ButtonCamReset = New ButtonNF
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.RButtonCam6 = New RadioButtonNF
        Me.RButtonCam5 = New RadioButtonNF
        Me.RButtonCam4 = New RadioButtonNF
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.RButtonCam3 = New RadioButtonNF
        Me.RButtonCam2 = New RadioButtonNF
        Me.RButtonCam1 = New RadioButtonNF
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.CHKBoxSymbolGaze = New CheckBoxNF
        Me.ButtonClearAll = New ButtonNF
        Me.ButtonCheckAll = New ButtonNF
        Me.CHKBoxGuide = New CheckBoxNF
        Me.CHKBoxAccelThrustUD = New CheckBoxNF
        Me.CHKBoxAccelThrustLR = New CheckBoxNF
        Me.CHKBoxAccelThrustFB = New CheckBoxNF
        Me.CHKBoxAccelABrake = New CheckBoxNF
        Me.CHKBoxAccelCentri = New CheckBoxNF
        Me.CHKBoxAccelCoriolis = New CheckBoxNF
        Me.CHKBoxAccelBst = New CheckBoxNF
        Me.CHKBoxAccelGravity = New CheckBoxNF
        Me.CHKBoxAccelBM = New CheckBoxNF
        Me.CHKBoxSky = New CheckBoxNF
        Me.CHKBoxEquator = New CheckBoxNF
        Me.CHKBoxAxis = New CheckBoxNF
        Me.CHKBoxCity = New CheckBoxNF
        Me.CHKBoxCursorPos = New CheckBoxNF
        Me.CHKBoxHUD = New CheckBoxNF
        Me.CHKBoxLosIMBM = New CheckBoxNF
        Me.CHKBoxLosRIM = New CheckBoxNF
        Me.CHKBoxLosRBM = New CheckBoxNF
        Me.CHKBoxLos = New CheckBoxNF
        Me.Label4 = New System.Windows.Forms.Label
        Me.CHKBoxDistanceRE = New CheckBoxNF
        Me.CHKBoxDistanceRS = New CheckBoxNF
        Me.CHKBoxDistanceBM = New CheckBoxNF
        Me.CHKBoxDistanceIM = New CheckBoxNF
        Me.CHKBoxDistanceEng = New CheckBoxNF
        Me.CHKBoxDistanceStartBM = New CheckBoxNF
        Me.CHKBoxDistanceTgt = New CheckBoxNF
        Me.CHKBoxDistanceStartIM = New CheckBoxNF
        Me.CHKBoxDistance = New CheckBoxNF
        Me.Label12 = New System.Windows.Forms.Label
        Me.CHKBoxSymbolEng = New CheckBoxNF
        Me.CHKBoxSymbolBM = New CheckBoxNF
        Me.CHKBoxSymbolTgt = New CheckBoxNF
        Me.CHKBoxSymbolIM = New CheckBoxNF
        Me.CHKBoxSymbol = New CheckBoxNF
        Me.Label7 = New System.Windows.Forms.Label
        Me.CHKBoxRSphereE = New CheckBoxNF
        Me.CHKBoxRSphereS = New CheckBoxNF
        Me.CHKBoxRSphere = New CheckBoxNF
        Me.Label6 = New System.Windows.Forms.Label
        Me.CHKBoxAltEng = New CheckBoxNF
        Me.CHKBoxAltStartBM = New CheckBoxNF
        Me.CHKBoxAltRE = New CheckBoxNF
        Me.CHKBoxAltBM = New CheckBoxNF
        Me.CHKBoxAltIM = New CheckBoxNF
        Me.CHKBoxAlt = New CheckBoxNF
        Me.Label5 = New System.Windows.Forms.Label
        Me.CHKBoxRouteBM = New CheckBoxNF
        Me.CHKBoxRouteIM = New CheckBoxNF
        Me.CHKBoxRoute = New CheckBoxNF
        Me.Label11 = New System.Windows.Forms.Label
        Me.CHKBoxTrailBM = New CheckBoxNF
        Me.CHKBoxTrailIM = New CheckBoxNF
        Me.CHKBoxTrail = New CheckBoxNF
        Me.Label10 = New System.Windows.Forms.Label
        Me.CHKBoxMarkerRE = New CheckBoxNF
        Me.CHKBoxMarkerRS = New CheckBoxNF
        Me.CHKBoxMarkerR = New CheckBoxNF
        Me.Label9 = New System.Windows.Forms.Label
        Me.CHKBoxMarkerBM = New CheckBoxNF
        Me.CHKBoxMarkerIM = New CheckBoxNF
        Me.CHKBoxMarkerM = New CheckBoxNF
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.CBoxMoveSpeed = New System.Windows.Forms.ComboBox
        Me.RButtonGaze7 = New RadioButtonNF
        Me.RButtonGaze6 = New RadioButtonNF
        Me.RButtonGaze5 = New RadioButtonNF
        Me.RButtonGaze4 = New RadioButtonNF
        Me.RButtonGaze3 = New RadioButtonNF
        Me.RButtonGaze2 = New RadioButtonNF
        Me.RButtonGaze1 = New RadioButtonNF
        Me.Label3 = New System.Windows.Forms.Label
        Me.CBoxMoveMode = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.CalcTgt = New System.ComponentModel.BackgroundWorker
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RClickMenuPntStart = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.距離方位測定モード終了ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.迎撃ミサイルの位置を始点にするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.標的ミサイルの位置を始点にするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.自己レーダーの位置を始点にするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.外部レーダーの位置を始点にするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.迎撃ミサイルの発射地点を始点にするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.標的ミサイルの発射地点を始点にするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.標的ミサイルの着弾点を始点にするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.距離方位測定モード終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.迎撃ミサイルの位置を終点にするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.標的ミサイルの位置を終点にするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.自己レーダーの位置を終点にするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.外部レーダーの位置を終点にするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.迎撃ミサイルの発射地点を終点にするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.標的ミサイルの発射地点を終点にするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.標的ミサイルの着弾点を終点にするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.距離方位測定モード終了ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Label13 = New System.Windows.Forms.Label
        Me.ButtonHelp = New ButtonNF
        Me.ButtonDisp = New ButtonNF
        Me.ButtonSave = New ButtonNF
        Me.ButtonStop = New ButtonNF
        Me.ButtonPause = New ButtonNF
        Me.TrackBarSpeed = New TrackBarNF
        Me.TrackBarTimeSeek = New TrackBarNF
        Me.NudCSVItv = New NumericUpDownNK
        Me.Label35 = New System.Windows.Forms.Label
        CType(Me.DispWindow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.TrackBarZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        CType(Me.TrackBarSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarTimeSeek, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudCSVItv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DispWindow
        '
        Me.DispWindow.BackColor = System.Drawing.SystemColors.ControlText
        Me.DispWindow.Location = New System.Drawing.Point(3, 3)
        Me.DispWindow.Name = "DispWindow"
        Me.DispWindow.Size = New System.Drawing.Size(800, 640)
        Me.DispWindow.TabIndex = 636
        Me.DispWindow.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.CBoxDRStd)
        Me.Panel1.Controls.Add(Me.TrackBarZoom)
        Me.Panel1.Controls.Add(Me.ButtonCamReset)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.RButtonCam6)
        Me.Panel1.Controls.Add(Me.RButtonCam5)
        Me.Panel1.Controls.Add(Me.RButtonCam4)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.RButtonCam3)
        Me.Panel1.Controls.Add(Me.RButtonCam2)
        Me.Panel1.Controls.Add(Me.RButtonCam1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(809, 503)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(382, 93)
        Me.Panel1.TabIndex = 640
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(223, 71)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(87, 12)
        Me.Label28.TabIndex = 800
        Me.Label28.Text = "視線方向の基準"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CBoxDRStd
        '
        Me.CBoxDRStd.DisplayMember = "1"
        Me.CBoxDRStd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBoxDRStd.FormattingEnabled = True
        Me.CBoxDRStd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CBoxDRStd.Items.AddRange(New Object() {"方位", "針路"})
        Me.CBoxDRStd.Location = New System.Drawing.Point(317, 67)
        Me.CBoxDRStd.Name = "CBoxDRStd"
        Me.CBoxDRStd.Size = New System.Drawing.Size(54, 20)
        Me.CBoxDRStd.TabIndex = 635
        Me.CBoxDRStd.TabStop = False
        '
        'TrackBarZoom
        '
        Me.TrackBarZoom.Location = New System.Drawing.Point(251, 30)
        Me.TrackBarZoom.Maximum = 19
        Me.TrackBarZoom.Minimum = 1
        Me.TrackBarZoom.Name = "TrackBarZoom"
        Me.TrackBarZoom.Size = New System.Drawing.Size(126, 45)
        Me.TrackBarZoom.TabIndex = 645
        Me.TrackBarZoom.TabStop = False
        Me.TrackBarZoom.Value = 10
        '
        'ButtonCamReset
        '
        Me.ButtonCamReset.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonCamReset.Location = New System.Drawing.Point(43, 69)
        Me.ButtonCamReset.Name = "ButtonCamReset"
        Me.ButtonCamReset.Size = New System.Drawing.Size(111, 19)
        Me.ButtonCamReset.TabIndex = 860
        Me.ButtonCamReset.Text = "カメラの向きをリセット"
        Me.ButtonCamReset.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(279, 2)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(83, 12)
        Me.Label27.TabIndex = 799
        Me.Label27.Text = "注視点との距離"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(356, 15)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(17, 12)
        Me.Label26.TabIndex = 798
        Me.Label26.Text = "遠"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label25.Location = New System.Drawing.Point(363, 27)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(1, 4)
        Me.Label25.TabIndex = 797
        '
        'Label24
        '
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.Location = New System.Drawing.Point(264, 27)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(1, 4)
        Me.Label24.TabIndex = 796
        '
        'Label23
        '
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label23.Location = New System.Drawing.Point(314, 27)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(1, 4)
        Me.Label23.TabIndex = 795
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(300, 15)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(29, 12)
        Me.Label22.TabIndex = 794
        Me.Label22.Text = "標準"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(256, 15)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(17, 12)
        Me.Label21.TabIndex = 645
        Me.Label21.Text = "近"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RButtonCam6
        '
        Me.RButtonCam6.AutoSize = True
        Me.RButtonCam6.Location = New System.Drawing.Point(146, 48)
        Me.RButtonCam6.Name = "RButtonCam6"
        Me.RButtonCam6.Size = New System.Drawing.Size(104, 16)
        Me.RButtonCam6.TabIndex = 793
        Me.RButtonCam6.Text = "現在位置に固定"
        Me.RButtonCam6.UseVisualStyleBackColor = True
        '
        'RButtonCam5
        '
        Me.RButtonCam5.AutoSize = True
        Me.RButtonCam5.Location = New System.Drawing.Point(146, 32)
        Me.RButtonCam5.Name = "RButtonCam5"
        Me.RButtonCam5.Size = New System.Drawing.Size(85, 16)
        Me.RButtonCam5.TabIndex = 792
        Me.RButtonCam5.Text = "外部レーダー"
        Me.RButtonCam5.UseVisualStyleBackColor = True
        '
        'RButtonCam4
        '
        Me.RButtonCam4.AutoSize = True
        Me.RButtonCam4.Location = New System.Drawing.Point(146, 16)
        Me.RButtonCam4.Name = "RButtonCam4"
        Me.RButtonCam4.Size = New System.Drawing.Size(85, 16)
        Me.RButtonCam4.TabIndex = 791
        Me.RButtonCam4.Text = "自己レーダー"
        Me.RButtonCam4.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.ComboBox2)
        Me.Panel5.Controls.Add(Me.Label17)
        Me.Panel5.Controls.Add(Me.Label18)
        Me.Panel5.Controls.Add(Me.Label19)
        Me.Panel5.Location = New System.Drawing.Point(810, 427)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(336, 122)
        Me.Panel5.TabIndex = 787
        '
        'ComboBox2
        '
        Me.ComboBox2.DisplayMember = "1"
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ComboBox2.Items.AddRange(New Object() {"方位", "針路"})
        Me.ComboBox2.Location = New System.Drawing.Point(250, 12)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(54, 20)
        Me.ComboBox2.TabIndex = 635
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(199, 52)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(105, 24)
        Me.Label17.TabIndex = 636
        Me.Label17.Text = "注視点との距離" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（任意回転モード時）"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Location = New System.Drawing.Point(201, 52)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(116, 59)
        Me.Label18.TabIndex = 637
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(58, 3)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(64, 12)
        Me.Label19.TabIndex = 609
        Me.Label19.Text = "カメラの位置"
        '
        'RButtonCam3
        '
        Me.RButtonCam3.AutoSize = True
        Me.RButtonCam3.Location = New System.Drawing.Point(4, 48)
        Me.RButtonCam3.Name = "RButtonCam3"
        Me.RButtonCam3.Size = New System.Drawing.Size(83, 16)
        Me.RButtonCam3.TabIndex = 790
        Me.RButtonCam3.Text = "標的ミサイル"
        Me.RButtonCam3.UseVisualStyleBackColor = True
        '
        'RButtonCam2
        '
        Me.RButtonCam2.AutoSize = True
        Me.RButtonCam2.Location = New System.Drawing.Point(4, 32)
        Me.RButtonCam2.Name = "RButtonCam2"
        Me.RButtonCam2.Size = New System.Drawing.Size(83, 16)
        Me.RButtonCam2.TabIndex = 789
        Me.RButtonCam2.Text = "迎撃ミサイル"
        Me.RButtonCam2.UseVisualStyleBackColor = True
        '
        'RButtonCam1
        '
        Me.RButtonCam1.AutoSize = True
        Me.RButtonCam1.Checked = True
        Me.RButtonCam1.Location = New System.Drawing.Point(4, 16)
        Me.RButtonCam1.Name = "RButtonCam1"
        Me.RButtonCam1.Size = New System.Drawing.Size(139, 16)
        Me.RButtonCam1.TabIndex = 788
        Me.RButtonCam1.TabStop = True
        Me.RButtonCam1.Text = "任意回転(注視点中心)"
        Me.RButtonCam1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(58, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 12)
        Me.Label2.TabIndex = 609
        Me.Label2.Text = "カメラの位置"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.CHKBoxSymbolGaze)
        Me.Panel3.Controls.Add(Me.ButtonClearAll)
        Me.Panel3.Controls.Add(Me.ButtonCheckAll)
        Me.Panel3.Controls.Add(Me.CHKBoxGuide)
        Me.Panel3.Controls.Add(Me.CHKBoxAccelThrustUD)
        Me.Panel3.Controls.Add(Me.CHKBoxAccelThrustLR)
        Me.Panel3.Controls.Add(Me.CHKBoxAccelThrustFB)
        Me.Panel3.Controls.Add(Me.CHKBoxAccelABrake)
        Me.Panel3.Controls.Add(Me.CHKBoxAccelCentri)
        Me.Panel3.Controls.Add(Me.CHKBoxAccelCoriolis)
        Me.Panel3.Controls.Add(Me.CHKBoxAccelBst)
        Me.Panel3.Controls.Add(Me.CHKBoxAccelGravity)
        Me.Panel3.Controls.Add(Me.CHKBoxAccelBM)
        Me.Panel3.Controls.Add(Me.CHKBoxSky)
        Me.Panel3.Controls.Add(Me.CHKBoxEquator)
        Me.Panel3.Controls.Add(Me.CHKBoxAxis)
        Me.Panel3.Controls.Add(Me.CHKBoxCity)
        Me.Panel3.Controls.Add(Me.CHKBoxCursorPos)
        Me.Panel3.Controls.Add(Me.CHKBoxHUD)
        Me.Panel3.Controls.Add(Me.CHKBoxLosIMBM)
        Me.Panel3.Controls.Add(Me.CHKBoxLosRIM)
        Me.Panel3.Controls.Add(Me.CHKBoxLosRBM)
        Me.Panel3.Controls.Add(Me.CHKBoxLos)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.CHKBoxDistanceRE)
        Me.Panel3.Controls.Add(Me.CHKBoxDistanceRS)
        Me.Panel3.Controls.Add(Me.CHKBoxDistanceBM)
        Me.Panel3.Controls.Add(Me.CHKBoxDistanceIM)
        Me.Panel3.Controls.Add(Me.CHKBoxDistanceEng)
        Me.Panel3.Controls.Add(Me.CHKBoxDistanceStartBM)
        Me.Panel3.Controls.Add(Me.CHKBoxDistanceTgt)
        Me.Panel3.Controls.Add(Me.CHKBoxDistanceStartIM)
        Me.Panel3.Controls.Add(Me.CHKBoxDistance)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.CHKBoxSymbolEng)
        Me.Panel3.Controls.Add(Me.CHKBoxSymbolBM)
        Me.Panel3.Controls.Add(Me.CHKBoxSymbolTgt)
        Me.Panel3.Controls.Add(Me.CHKBoxSymbolIM)
        Me.Panel3.Controls.Add(Me.CHKBoxSymbol)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.CHKBoxRSphereE)
        Me.Panel3.Controls.Add(Me.CHKBoxRSphereS)
        Me.Panel3.Controls.Add(Me.CHKBoxRSphere)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.CHKBoxAltEng)
        Me.Panel3.Controls.Add(Me.CHKBoxAltStartBM)
        Me.Panel3.Controls.Add(Me.CHKBoxAltRE)
        Me.Panel3.Controls.Add(Me.CHKBoxAltBM)
        Me.Panel3.Controls.Add(Me.CHKBoxAltIM)
        Me.Panel3.Controls.Add(Me.CHKBoxAlt)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.CHKBoxRouteBM)
        Me.Panel3.Controls.Add(Me.CHKBoxRouteIM)
        Me.Panel3.Controls.Add(Me.CHKBoxRoute)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.CHKBoxTrailBM)
        Me.Panel3.Controls.Add(Me.CHKBoxTrailIM)
        Me.Panel3.Controls.Add(Me.CHKBoxTrail)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.CHKBoxMarkerRE)
        Me.Panel3.Controls.Add(Me.CHKBoxMarkerRS)
        Me.Panel3.Controls.Add(Me.CHKBoxMarkerR)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.CHKBoxMarkerBM)
        Me.Panel3.Controls.Add(Me.CHKBoxMarkerIM)
        Me.Panel3.Controls.Add(Me.CHKBoxMarkerM)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Location = New System.Drawing.Point(809, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(382, 496)
        Me.Panel3.TabIndex = 642
        '
        'CHKBoxSymbolGaze
        '
        Me.CHKBoxSymbolGaze.AutoSize = True
        Me.CHKBoxSymbolGaze.Checked = True
        Me.CHKBoxSymbolGaze.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxSymbolGaze.Location = New System.Drawing.Point(137, 132)
        Me.CHKBoxSymbolGaze.Name = "CHKBoxSymbolGaze"
        Me.CHKBoxSymbolGaze.Size = New System.Drawing.Size(60, 16)
        Me.CHKBoxSymbolGaze.TabIndex = 692
        Me.CHKBoxSymbolGaze.Text = "注視点"
        Me.CHKBoxSymbolGaze.UseVisualStyleBackColor = True
        '
        'ButtonClearAll
        '
        Me.ButtonClearAll.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonClearAll.Location = New System.Drawing.Point(291, 1)
        Me.ButtonClearAll.Name = "ButtonClearAll"
        Me.ButtonClearAll.Size = New System.Drawing.Size(75, 17)
        Me.ButtonClearAll.TabIndex = 691
        Me.ButtonClearAll.Text = "全てクリア"
        Me.ButtonClearAll.UseVisualStyleBackColor = True
        '
        'ButtonCheckAll
        '
        Me.ButtonCheckAll.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonCheckAll.Location = New System.Drawing.Point(214, 1)
        Me.ButtonCheckAll.Name = "ButtonCheckAll"
        Me.ButtonCheckAll.Size = New System.Drawing.Size(75, 17)
        Me.ButtonCheckAll.TabIndex = 690
        Me.ButtonCheckAll.Text = "全てチェック"
        Me.ButtonCheckAll.UseVisualStyleBackColor = True
        '
        'CHKBoxGuide
        '
        Me.CHKBoxGuide.AutoSize = True
        Me.CHKBoxGuide.Checked = True
        Me.CHKBoxGuide.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxGuide.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHKBoxGuide.Location = New System.Drawing.Point(137, 460)
        Me.CHKBoxGuide.Name = "CHKBoxGuide"
        Me.CHKBoxGuide.Size = New System.Drawing.Size(81, 16)
        Me.CHKBoxGuide.TabIndex = 689
        Me.CHKBoxGuide.Text = "操作ガイド"
        Me.CHKBoxGuide.UseVisualStyleBackColor = True
        '
        'CHKBoxAccelThrustUD
        '
        Me.CHKBoxAccelThrustUD.AutoSize = True
        Me.CHKBoxAccelThrustUD.Checked = True
        Me.CHKBoxAccelThrustUD.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxAccelThrustUD.Location = New System.Drawing.Point(241, 437)
        Me.CHKBoxAccelThrustUD.Name = "CHKBoxAccelThrustUD"
        Me.CHKBoxAccelThrustUD.Size = New System.Drawing.Size(124, 16)
        Me.CHKBoxAccelThrustUD.TabIndex = 688
        Me.CHKBoxAccelThrustUD.Text = "スラスター推力(上下)"
        Me.CHKBoxAccelThrustUD.UseVisualStyleBackColor = True
        '
        'CHKBoxAccelThrustLR
        '
        Me.CHKBoxAccelThrustLR.AutoSize = True
        Me.CHKBoxAccelThrustLR.Checked = True
        Me.CHKBoxAccelThrustLR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxAccelThrustLR.Location = New System.Drawing.Point(241, 421)
        Me.CHKBoxAccelThrustLR.Name = "CHKBoxAccelThrustLR"
        Me.CHKBoxAccelThrustLR.Size = New System.Drawing.Size(124, 16)
        Me.CHKBoxAccelThrustLR.TabIndex = 687
        Me.CHKBoxAccelThrustLR.Text = "スラスター推力(左右)"
        Me.CHKBoxAccelThrustLR.UseVisualStyleBackColor = True
        '
        'CHKBoxAccelThrustFB
        '
        Me.CHKBoxAccelThrustFB.AutoSize = True
        Me.CHKBoxAccelThrustFB.Checked = True
        Me.CHKBoxAccelThrustFB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxAccelThrustFB.Location = New System.Drawing.Point(241, 405)
        Me.CHKBoxAccelThrustFB.Name = "CHKBoxAccelThrustFB"
        Me.CHKBoxAccelThrustFB.Size = New System.Drawing.Size(124, 16)
        Me.CHKBoxAccelThrustFB.TabIndex = 686
        Me.CHKBoxAccelThrustFB.Text = "スラスター推力(前後)"
        Me.CHKBoxAccelThrustFB.UseVisualStyleBackColor = True
        '
        'CHKBoxAccelABrake
        '
        Me.CHKBoxAccelABrake.AutoSize = True
        Me.CHKBoxAccelABrake.Checked = True
        Me.CHKBoxAccelABrake.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxAccelABrake.Location = New System.Drawing.Point(137, 421)
        Me.CHKBoxAccelABrake.Name = "CHKBoxAccelABrake"
        Me.CHKBoxAccelABrake.Size = New System.Drawing.Size(72, 16)
        Me.CHKBoxAccelABrake.TabIndex = 685
        Me.CHKBoxAccelABrake.Text = "空気抵抗"
        Me.CHKBoxAccelABrake.UseVisualStyleBackColor = True
        '
        'CHKBoxAccelCentri
        '
        Me.CHKBoxAccelCentri.AutoSize = True
        Me.CHKBoxAccelCentri.Checked = True
        Me.CHKBoxAccelCentri.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxAccelCentri.Location = New System.Drawing.Point(137, 437)
        Me.CHKBoxAccelCentri.Name = "CHKBoxAccelCentri"
        Me.CHKBoxAccelCentri.Size = New System.Drawing.Size(60, 16)
        Me.CHKBoxAccelCentri.TabIndex = 684
        Me.CHKBoxAccelCentri.Text = "遠心力"
        Me.CHKBoxAccelCentri.UseVisualStyleBackColor = True
        '
        'CHKBoxAccelCoriolis
        '
        Me.CHKBoxAccelCoriolis.AutoSize = True
        Me.CHKBoxAccelCoriolis.Checked = True
        Me.CHKBoxAccelCoriolis.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxAccelCoriolis.Location = New System.Drawing.Point(137, 405)
        Me.CHKBoxAccelCoriolis.Name = "CHKBoxAccelCoriolis"
        Me.CHKBoxAccelCoriolis.Size = New System.Drawing.Size(67, 16)
        Me.CHKBoxAccelCoriolis.TabIndex = 683
        Me.CHKBoxAccelCoriolis.Text = "コリオリ力"
        Me.CHKBoxAccelCoriolis.UseVisualStyleBackColor = True
        '
        'CHKBoxAccelBst
        '
        Me.CHKBoxAccelBst.AutoSize = True
        Me.CHKBoxAccelBst.Checked = True
        Me.CHKBoxAccelBst.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxAccelBst.Location = New System.Drawing.Point(241, 389)
        Me.CHKBoxAccelBst.Name = "CHKBoxAccelBst"
        Me.CHKBoxAccelBst.Size = New System.Drawing.Size(94, 16)
        Me.CHKBoxAccelBst.TabIndex = 682
        Me.CHKBoxAccelBst.Text = "ブースター推力"
        Me.CHKBoxAccelBst.UseVisualStyleBackColor = True
        '
        'CHKBoxAccelGravity
        '
        Me.CHKBoxAccelGravity.AutoSize = True
        Me.CHKBoxAccelGravity.Checked = True
        Me.CHKBoxAccelGravity.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxAccelGravity.Location = New System.Drawing.Point(137, 389)
        Me.CHKBoxAccelGravity.Name = "CHKBoxAccelGravity"
        Me.CHKBoxAccelGravity.Size = New System.Drawing.Size(48, 16)
        Me.CHKBoxAccelGravity.TabIndex = 681
        Me.CHKBoxAccelGravity.Text = "重力"
        Me.CHKBoxAccelGravity.UseVisualStyleBackColor = True
        '
        'CHKBoxAccelBM
        '
        Me.CHKBoxAccelBM.AutoSize = True
        Me.CHKBoxAccelBM.Checked = True
        Me.CHKBoxAccelBM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxAccelBM.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHKBoxAccelBM.Location = New System.Drawing.Point(5, 383)
        Me.CHKBoxAccelBM.Name = "CHKBoxAccelBM"
        Me.CHKBoxAccelBM.Size = New System.Drawing.Size(101, 28)
        Me.CHKBoxAccelBM.TabIndex = 679
        Me.CHKBoxAccelBM.Text = "弾道ミサイルの" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "加速度"
        Me.CHKBoxAccelBM.UseVisualStyleBackColor = True
        '
        'CHKBoxSky
        '
        Me.CHKBoxSky.AutoSize = True
        Me.CHKBoxSky.Checked = True
        Me.CHKBoxSky.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxSky.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHKBoxSky.Location = New System.Drawing.Point(328, 460)
        Me.CHKBoxSky.Name = "CHKBoxSky"
        Me.CHKBoxSky.Size = New System.Drawing.Size(50, 16)
        Me.CHKBoxSky.TabIndex = 678
        Me.CHKBoxSky.Text = "青空"
        Me.CHKBoxSky.UseVisualStyleBackColor = True
        '
        'CHKBoxEquator
        '
        Me.CHKBoxEquator.AutoSize = True
        Me.CHKBoxEquator.Checked = True
        Me.CHKBoxEquator.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxEquator.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHKBoxEquator.Location = New System.Drawing.Point(241, 476)
        Me.CHKBoxEquator.Name = "CHKBoxEquator"
        Me.CHKBoxEquator.Size = New System.Drawing.Size(50, 16)
        Me.CHKBoxEquator.TabIndex = 677
        Me.CHKBoxEquator.Text = "赤道"
        Me.CHKBoxEquator.UseVisualStyleBackColor = True
        '
        'CHKBoxAxis
        '
        Me.CHKBoxAxis.AutoSize = True
        Me.CHKBoxAxis.Checked = True
        Me.CHKBoxAxis.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxAxis.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHKBoxAxis.Location = New System.Drawing.Point(137, 476)
        Me.CHKBoxAxis.Name = "CHKBoxAxis"
        Me.CHKBoxAxis.Size = New System.Drawing.Size(50, 16)
        Me.CHKBoxAxis.TabIndex = 676
        Me.CHKBoxAxis.Text = "地軸"
        Me.CHKBoxAxis.UseVisualStyleBackColor = True
        '
        'CHKBoxCity
        '
        Me.CHKBoxCity.AutoSize = True
        Me.CHKBoxCity.Checked = True
        Me.CHKBoxCity.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxCity.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHKBoxCity.Location = New System.Drawing.Point(241, 460)
        Me.CHKBoxCity.Name = "CHKBoxCity"
        Me.CHKBoxCity.Size = New System.Drawing.Size(76, 16)
        Me.CHKBoxCity.TabIndex = 675
        Me.CHKBoxCity.Text = "主要都市"
        Me.CHKBoxCity.UseVisualStyleBackColor = True
        '
        'CHKBoxCursorPos
        '
        Me.CHKBoxCursorPos.AutoSize = True
        Me.CHKBoxCursorPos.Checked = True
        Me.CHKBoxCursorPos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxCursorPos.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHKBoxCursorPos.Location = New System.Drawing.Point(5, 476)
        Me.CHKBoxCursorPos.Name = "CHKBoxCursorPos"
        Me.CHKBoxCursorPos.Size = New System.Drawing.Size(92, 16)
        Me.CHKBoxCursorPos.TabIndex = 674
        Me.CHKBoxCursorPos.Text = "カーソル位置"
        Me.CHKBoxCursorPos.UseVisualStyleBackColor = True
        '
        'CHKBoxHUD
        '
        Me.CHKBoxHUD.AutoSize = True
        Me.CHKBoxHUD.Checked = True
        Me.CHKBoxHUD.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxHUD.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHKBoxHUD.Location = New System.Drawing.Point(5, 460)
        Me.CHKBoxHUD.Name = "CHKBoxHUD"
        Me.CHKBoxHUD.Size = New System.Drawing.Size(51, 16)
        Me.CHKBoxHUD.TabIndex = 673
        Me.CHKBoxHUD.Text = "HUD"
        Me.CHKBoxHUD.UseVisualStyleBackColor = True
        '
        'CHKBoxLosIMBM
        '
        Me.CHKBoxLosIMBM.AutoSize = True
        Me.CHKBoxLosIMBM.Checked = True
        Me.CHKBoxLosIMBM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxLosIMBM.Location = New System.Drawing.Point(137, 360)
        Me.CHKBoxLosIMBM.Name = "CHKBoxLosIMBM"
        Me.CHKBoxLosIMBM.Size = New System.Drawing.Size(164, 16)
        Me.CHKBoxLosIMBM.TabIndex = 672
        Me.CHKBoxLosIMBM.Text = "迎撃ミサイル ～ 標的ミサイル"
        Me.CHKBoxLosIMBM.UseVisualStyleBackColor = True
        '
        'CHKBoxLosRIM
        '
        Me.CHKBoxLosRIM.AutoSize = True
        Me.CHKBoxLosRIM.Checked = True
        Me.CHKBoxLosRIM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxLosRIM.Location = New System.Drawing.Point(137, 344)
        Me.CHKBoxLosRIM.Name = "CHKBoxLosRIM"
        Me.CHKBoxLosRIM.Size = New System.Drawing.Size(142, 16)
        Me.CHKBoxLosRIM.TabIndex = 670
        Me.CHKBoxLosRIM.Text = "レーダー ～ 迎撃ミサイル"
        Me.CHKBoxLosRIM.UseVisualStyleBackColor = True
        '
        'CHKBoxLosRBM
        '
        Me.CHKBoxLosRBM.AutoSize = True
        Me.CHKBoxLosRBM.Checked = True
        Me.CHKBoxLosRBM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxLosRBM.Location = New System.Drawing.Point(137, 328)
        Me.CHKBoxLosRBM.Name = "CHKBoxLosRBM"
        Me.CHKBoxLosRBM.Size = New System.Drawing.Size(142, 16)
        Me.CHKBoxLosRBM.TabIndex = 667
        Me.CHKBoxLosRBM.Text = "レーダー ～ 標的ミサイル"
        Me.CHKBoxLosRBM.UseVisualStyleBackColor = True
        '
        'CHKBoxLos
        '
        Me.CHKBoxLos.AutoSize = True
        Me.CHKBoxLos.Checked = True
        Me.CHKBoxLos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxLos.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHKBoxLos.Location = New System.Drawing.Point(5, 328)
        Me.CHKBoxLos.Name = "CHKBoxLos"
        Me.CHKBoxLos.Size = New System.Drawing.Size(63, 16)
        Me.CHKBoxLos.TabIndex = 666
        Me.CHKBoxLos.Text = "視準線"
        Me.CHKBoxLos.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(2, 325)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(375, 54)
        Me.Label4.TabIndex = 669
        '
        'CHKBoxDistanceRE
        '
        Me.CHKBoxDistanceRE.AutoSize = True
        Me.CHKBoxDistanceRE.Checked = True
        Me.CHKBoxDistanceRE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxDistanceRE.Location = New System.Drawing.Point(241, 257)
        Me.CHKBoxDistanceRE.Name = "CHKBoxDistanceRE"
        Me.CHKBoxDistanceRE.Size = New System.Drawing.Size(86, 16)
        Me.CHKBoxDistanceRE.TabIndex = 665
        Me.CHKBoxDistanceRE.Text = "外部レーダー"
        Me.CHKBoxDistanceRE.UseVisualStyleBackColor = True
        '
        'CHKBoxDistanceRS
        '
        Me.CHKBoxDistanceRS.AutoSize = True
        Me.CHKBoxDistanceRS.Checked = True
        Me.CHKBoxDistanceRS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxDistanceRS.Location = New System.Drawing.Point(137, 257)
        Me.CHKBoxDistanceRS.Name = "CHKBoxDistanceRS"
        Me.CHKBoxDistanceRS.Size = New System.Drawing.Size(86, 16)
        Me.CHKBoxDistanceRS.TabIndex = 664
        Me.CHKBoxDistanceRS.Text = "自己レーダー"
        Me.CHKBoxDistanceRS.UseVisualStyleBackColor = True
        '
        'CHKBoxDistanceBM
        '
        Me.CHKBoxDistanceBM.AutoSize = True
        Me.CHKBoxDistanceBM.Checked = True
        Me.CHKBoxDistanceBM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxDistanceBM.Location = New System.Drawing.Point(241, 241)
        Me.CHKBoxDistanceBM.Name = "CHKBoxDistanceBM"
        Me.CHKBoxDistanceBM.Size = New System.Drawing.Size(84, 16)
        Me.CHKBoxDistanceBM.TabIndex = 663
        Me.CHKBoxDistanceBM.Text = "標的ミサイル"
        Me.CHKBoxDistanceBM.UseVisualStyleBackColor = True
        '
        'CHKBoxDistanceIM
        '
        Me.CHKBoxDistanceIM.AutoSize = True
        Me.CHKBoxDistanceIM.Checked = True
        Me.CHKBoxDistanceIM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxDistanceIM.Location = New System.Drawing.Point(137, 241)
        Me.CHKBoxDistanceIM.Name = "CHKBoxDistanceIM"
        Me.CHKBoxDistanceIM.Size = New System.Drawing.Size(84, 16)
        Me.CHKBoxDistanceIM.TabIndex = 662
        Me.CHKBoxDistanceIM.Text = "迎撃ミサイル"
        Me.CHKBoxDistanceIM.UseVisualStyleBackColor = True
        '
        'CHKBoxDistanceEng
        '
        Me.CHKBoxDistanceEng.AutoSize = True
        Me.CHKBoxDistanceEng.Checked = True
        Me.CHKBoxDistanceEng.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxDistanceEng.Location = New System.Drawing.Point(137, 273)
        Me.CHKBoxDistanceEng.Name = "CHKBoxDistanceEng"
        Me.CHKBoxDistanceEng.Size = New System.Drawing.Size(84, 16)
        Me.CHKBoxDistanceEng.TabIndex = 661
        Me.CHKBoxDistanceEng.Text = "予想迎撃点"
        Me.CHKBoxDistanceEng.UseVisualStyleBackColor = True
        '
        'CHKBoxDistanceStartBM
        '
        Me.CHKBoxDistanceStartBM.AutoSize = True
        Me.CHKBoxDistanceStartBM.Checked = True
        Me.CHKBoxDistanceStartBM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxDistanceStartBM.Location = New System.Drawing.Point(137, 305)
        Me.CHKBoxDistanceStartBM.Name = "CHKBoxDistanceStartBM"
        Me.CHKBoxDistanceStartBM.Size = New System.Drawing.Size(132, 16)
        Me.CHKBoxDistanceStartBM.TabIndex = 660
        Me.CHKBoxDistanceStartBM.Text = "標的ミサイル発射地点"
        Me.CHKBoxDistanceStartBM.UseVisualStyleBackColor = True
        '
        'CHKBoxDistanceTgt
        '
        Me.CHKBoxDistanceTgt.AutoSize = True
        Me.CHKBoxDistanceTgt.Checked = True
        Me.CHKBoxDistanceTgt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxDistanceTgt.Location = New System.Drawing.Point(241, 273)
        Me.CHKBoxDistanceTgt.Name = "CHKBoxDistanceTgt"
        Me.CHKBoxDistanceTgt.Size = New System.Drawing.Size(84, 16)
        Me.CHKBoxDistanceTgt.TabIndex = 659
        Me.CHKBoxDistanceTgt.Text = "予想着弾点"
        Me.CHKBoxDistanceTgt.UseVisualStyleBackColor = True
        '
        'CHKBoxDistanceStartIM
        '
        Me.CHKBoxDistanceStartIM.AutoSize = True
        Me.CHKBoxDistanceStartIM.Checked = True
        Me.CHKBoxDistanceStartIM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxDistanceStartIM.Location = New System.Drawing.Point(137, 289)
        Me.CHKBoxDistanceStartIM.Name = "CHKBoxDistanceStartIM"
        Me.CHKBoxDistanceStartIM.Size = New System.Drawing.Size(132, 16)
        Me.CHKBoxDistanceStartIM.TabIndex = 657
        Me.CHKBoxDistanceStartIM.Text = "迎撃ミサイル発射地点"
        Me.CHKBoxDistanceStartIM.UseVisualStyleBackColor = True
        '
        'CHKBoxDistance
        '
        Me.CHKBoxDistance.AutoSize = True
        Me.CHKBoxDistance.Checked = True
        Me.CHKBoxDistance.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxDistance.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHKBoxDistance.Location = New System.Drawing.Point(5, 241)
        Me.CHKBoxDistance.Name = "CHKBoxDistance"
        Me.CHKBoxDistance.Size = New System.Drawing.Size(98, 16)
        Me.CHKBoxDistance.TabIndex = 656
        Me.CHKBoxDistance.Text = "カメラとの距離"
        Me.CHKBoxDistance.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Location = New System.Drawing.Point(2, 238)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(375, 86)
        Me.Label12.TabIndex = 658
        '
        'CHKBoxSymbolEng
        '
        Me.CHKBoxSymbolEng.AutoSize = True
        Me.CHKBoxSymbolEng.Checked = True
        Me.CHKBoxSymbolEng.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxSymbolEng.Location = New System.Drawing.Point(137, 148)
        Me.CHKBoxSymbolEng.Name = "CHKBoxSymbolEng"
        Me.CHKBoxSymbolEng.Size = New System.Drawing.Size(84, 16)
        Me.CHKBoxSymbolEng.TabIndex = 655
        Me.CHKBoxSymbolEng.Text = "予想迎撃点"
        Me.CHKBoxSymbolEng.UseVisualStyleBackColor = True
        '
        'CHKBoxSymbolBM
        '
        Me.CHKBoxSymbolBM.AutoSize = True
        Me.CHKBoxSymbolBM.Checked = True
        Me.CHKBoxSymbolBM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxSymbolBM.Location = New System.Drawing.Point(241, 148)
        Me.CHKBoxSymbolBM.Name = "CHKBoxSymbolBM"
        Me.CHKBoxSymbolBM.Size = New System.Drawing.Size(132, 16)
        Me.CHKBoxSymbolBM.TabIndex = 654
        Me.CHKBoxSymbolBM.Text = "標的ミサイル発射地点"
        Me.CHKBoxSymbolBM.UseVisualStyleBackColor = True
        '
        'CHKBoxSymbolTgt
        '
        Me.CHKBoxSymbolTgt.AutoSize = True
        Me.CHKBoxSymbolTgt.Checked = True
        Me.CHKBoxSymbolTgt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxSymbolTgt.Location = New System.Drawing.Point(137, 164)
        Me.CHKBoxSymbolTgt.Name = "CHKBoxSymbolTgt"
        Me.CHKBoxSymbolTgt.Size = New System.Drawing.Size(84, 16)
        Me.CHKBoxSymbolTgt.TabIndex = 653
        Me.CHKBoxSymbolTgt.Text = "予想着弾点"
        Me.CHKBoxSymbolTgt.UseVisualStyleBackColor = True
        '
        'CHKBoxSymbolIM
        '
        Me.CHKBoxSymbolIM.AutoSize = True
        Me.CHKBoxSymbolIM.Checked = True
        Me.CHKBoxSymbolIM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxSymbolIM.Location = New System.Drawing.Point(241, 132)
        Me.CHKBoxSymbolIM.Name = "CHKBoxSymbolIM"
        Me.CHKBoxSymbolIM.Size = New System.Drawing.Size(132, 16)
        Me.CHKBoxSymbolIM.TabIndex = 650
        Me.CHKBoxSymbolIM.Text = "迎撃ミサイル発射地点"
        Me.CHKBoxSymbolIM.UseVisualStyleBackColor = True
        '
        'CHKBoxSymbol
        '
        Me.CHKBoxSymbol.AutoSize = True
        Me.CHKBoxSymbol.Checked = True
        Me.CHKBoxSymbol.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxSymbol.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHKBoxSymbol.Location = New System.Drawing.Point(5, 132)
        Me.CHKBoxSymbol.Name = "CHKBoxSymbol"
        Me.CHKBoxSymbol.Size = New System.Drawing.Size(93, 16)
        Me.CHKBoxSymbol.TabIndex = 649
        Me.CHKBoxSymbol.Text = "地点シンボル"
        Me.CHKBoxSymbol.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(2, 129)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(375, 53)
        Me.Label7.TabIndex = 652
        '
        'CHKBoxRSphereE
        '
        Me.CHKBoxRSphereE.AutoSize = True
        Me.CHKBoxRSphereE.Checked = True
        Me.CHKBoxRSphereE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxRSphereE.Location = New System.Drawing.Point(241, 110)
        Me.CHKBoxRSphereE.Name = "CHKBoxRSphereE"
        Me.CHKBoxRSphereE.Size = New System.Drawing.Size(86, 16)
        Me.CHKBoxRSphereE.TabIndex = 647
        Me.CHKBoxRSphereE.Text = "外部レーダー"
        Me.CHKBoxRSphereE.UseVisualStyleBackColor = True
        '
        'CHKBoxRSphereS
        '
        Me.CHKBoxRSphereS.AutoSize = True
        Me.CHKBoxRSphereS.Checked = True
        Me.CHKBoxRSphereS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxRSphereS.Location = New System.Drawing.Point(137, 110)
        Me.CHKBoxRSphereS.Name = "CHKBoxRSphereS"
        Me.CHKBoxRSphereS.Size = New System.Drawing.Size(86, 16)
        Me.CHKBoxRSphereS.TabIndex = 646
        Me.CHKBoxRSphereS.Text = "自己レーダー"
        Me.CHKBoxRSphereS.UseVisualStyleBackColor = True
        '
        'CHKBoxRSphere
        '
        Me.CHKBoxRSphere.AutoSize = True
        Me.CHKBoxRSphere.Checked = True
        Me.CHKBoxRSphere.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxRSphere.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHKBoxRSphere.Location = New System.Drawing.Point(5, 110)
        Me.CHKBoxRSphere.Name = "CHKBoxRSphere"
        Me.CHKBoxRSphere.Size = New System.Drawing.Size(105, 16)
        Me.CHKBoxRSphere.TabIndex = 645
        Me.CHKBoxRSphere.Text = "レーダー有効圏"
        Me.CHKBoxRSphere.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(2, 107)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(375, 21)
        Me.Label6.TabIndex = 648
        '
        'CHKBoxAltEng
        '
        Me.CHKBoxAltEng.AutoSize = True
        Me.CHKBoxAltEng.Checked = True
        Me.CHKBoxAltEng.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxAltEng.Location = New System.Drawing.Point(137, 218)
        Me.CHKBoxAltEng.Name = "CHKBoxAltEng"
        Me.CHKBoxAltEng.Size = New System.Drawing.Size(84, 16)
        Me.CHKBoxAltEng.TabIndex = 644
        Me.CHKBoxAltEng.Text = "予想迎撃点"
        Me.CHKBoxAltEng.UseVisualStyleBackColor = True
        '
        'CHKBoxAltStartBM
        '
        Me.CHKBoxAltStartBM.AutoSize = True
        Me.CHKBoxAltStartBM.Checked = True
        Me.CHKBoxAltStartBM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxAltStartBM.Location = New System.Drawing.Point(241, 202)
        Me.CHKBoxAltStartBM.Name = "CHKBoxAltStartBM"
        Me.CHKBoxAltStartBM.Size = New System.Drawing.Size(132, 16)
        Me.CHKBoxAltStartBM.TabIndex = 643
        Me.CHKBoxAltStartBM.Text = "標的ミサイル発射地点"
        Me.CHKBoxAltStartBM.UseVisualStyleBackColor = True
        '
        'CHKBoxAltRE
        '
        Me.CHKBoxAltRE.AutoSize = True
        Me.CHKBoxAltRE.Checked = True
        Me.CHKBoxAltRE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxAltRE.Location = New System.Drawing.Point(137, 202)
        Me.CHKBoxAltRE.Name = "CHKBoxAltRE"
        Me.CHKBoxAltRE.Size = New System.Drawing.Size(86, 16)
        Me.CHKBoxAltRE.TabIndex = 642
        Me.CHKBoxAltRE.Text = "外部レーダー"
        Me.CHKBoxAltRE.UseVisualStyleBackColor = True
        '
        'CHKBoxAltBM
        '
        Me.CHKBoxAltBM.AutoSize = True
        Me.CHKBoxAltBM.Checked = True
        Me.CHKBoxAltBM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxAltBM.Location = New System.Drawing.Point(241, 186)
        Me.CHKBoxAltBM.Name = "CHKBoxAltBM"
        Me.CHKBoxAltBM.Size = New System.Drawing.Size(84, 16)
        Me.CHKBoxAltBM.TabIndex = 640
        Me.CHKBoxAltBM.Text = "標的ミサイル"
        Me.CHKBoxAltBM.UseVisualStyleBackColor = True
        '
        'CHKBoxAltIM
        '
        Me.CHKBoxAltIM.AutoSize = True
        Me.CHKBoxAltIM.Checked = True
        Me.CHKBoxAltIM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxAltIM.Location = New System.Drawing.Point(137, 186)
        Me.CHKBoxAltIM.Name = "CHKBoxAltIM"
        Me.CHKBoxAltIM.Size = New System.Drawing.Size(84, 16)
        Me.CHKBoxAltIM.TabIndex = 639
        Me.CHKBoxAltIM.Text = "迎撃ミサイル"
        Me.CHKBoxAltIM.UseVisualStyleBackColor = True
        '
        'CHKBoxAlt
        '
        Me.CHKBoxAlt.AutoSize = True
        Me.CHKBoxAlt.Checked = True
        Me.CHKBoxAlt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxAlt.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHKBoxAlt.Location = New System.Drawing.Point(5, 186)
        Me.CHKBoxAlt.Name = "CHKBoxAlt"
        Me.CHKBoxAlt.Size = New System.Drawing.Size(63, 16)
        Me.CHKBoxAlt.TabIndex = 638
        Me.CHKBoxAlt.Text = "高度線"
        Me.CHKBoxAlt.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(2, 183)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(375, 54)
        Me.Label5.TabIndex = 641
        '
        'CHKBoxRouteBM
        '
        Me.CHKBoxRouteBM.AutoSize = True
        Me.CHKBoxRouteBM.Checked = True
        Me.CHKBoxRouteBM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxRouteBM.Location = New System.Drawing.Point(241, 88)
        Me.CHKBoxRouteBM.Name = "CHKBoxRouteBM"
        Me.CHKBoxRouteBM.Size = New System.Drawing.Size(84, 16)
        Me.CHKBoxRouteBM.TabIndex = 632
        Me.CHKBoxRouteBM.Text = "標的ミサイル"
        Me.CHKBoxRouteBM.UseVisualStyleBackColor = True
        '
        'CHKBoxRouteIM
        '
        Me.CHKBoxRouteIM.AutoSize = True
        Me.CHKBoxRouteIM.Checked = True
        Me.CHKBoxRouteIM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxRouteIM.Location = New System.Drawing.Point(137, 88)
        Me.CHKBoxRouteIM.Name = "CHKBoxRouteIM"
        Me.CHKBoxRouteIM.Size = New System.Drawing.Size(84, 16)
        Me.CHKBoxRouteIM.TabIndex = 631
        Me.CHKBoxRouteIM.Text = "迎撃ミサイル"
        Me.CHKBoxRouteIM.UseVisualStyleBackColor = True
        '
        'CHKBoxRoute
        '
        Me.CHKBoxRoute.AutoSize = True
        Me.CHKBoxRoute.Checked = True
        Me.CHKBoxRoute.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxRoute.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHKBoxRoute.Location = New System.Drawing.Point(5, 88)
        Me.CHKBoxRoute.Name = "CHKBoxRoute"
        Me.CHKBoxRoute.Size = New System.Drawing.Size(127, 16)
        Me.CHKBoxRoute.TabIndex = 630
        Me.CHKBoxRoute.Text = "ミサイルの飛翔経路"
        Me.CHKBoxRoute.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Location = New System.Drawing.Point(2, 85)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(375, 21)
        Me.Label11.TabIndex = 633
        '
        'CHKBoxTrailBM
        '
        Me.CHKBoxTrailBM.AutoSize = True
        Me.CHKBoxTrailBM.Checked = True
        Me.CHKBoxTrailBM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxTrailBM.Location = New System.Drawing.Point(241, 66)
        Me.CHKBoxTrailBM.Name = "CHKBoxTrailBM"
        Me.CHKBoxTrailBM.Size = New System.Drawing.Size(84, 16)
        Me.CHKBoxTrailBM.TabIndex = 628
        Me.CHKBoxTrailBM.Text = "標的ミサイル"
        Me.CHKBoxTrailBM.UseVisualStyleBackColor = True
        '
        'CHKBoxTrailIM
        '
        Me.CHKBoxTrailIM.AutoSize = True
        Me.CHKBoxTrailIM.Checked = True
        Me.CHKBoxTrailIM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxTrailIM.Location = New System.Drawing.Point(137, 66)
        Me.CHKBoxTrailIM.Name = "CHKBoxTrailIM"
        Me.CHKBoxTrailIM.Size = New System.Drawing.Size(84, 16)
        Me.CHKBoxTrailIM.TabIndex = 627
        Me.CHKBoxTrailIM.Text = "迎撃ミサイル"
        Me.CHKBoxTrailIM.UseVisualStyleBackColor = True
        '
        'CHKBoxTrail
        '
        Me.CHKBoxTrail.AutoSize = True
        Me.CHKBoxTrail.Checked = True
        Me.CHKBoxTrail.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxTrail.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHKBoxTrail.Location = New System.Drawing.Point(5, 66)
        Me.CHKBoxTrail.Name = "CHKBoxTrail"
        Me.CHKBoxTrail.Size = New System.Drawing.Size(101, 16)
        Me.CHKBoxTrail.TabIndex = 626
        Me.CHKBoxTrail.Text = "ミサイルの航跡"
        Me.CHKBoxTrail.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Location = New System.Drawing.Point(2, 63)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(375, 21)
        Me.Label10.TabIndex = 629
        '
        'CHKBoxMarkerRE
        '
        Me.CHKBoxMarkerRE.AutoSize = True
        Me.CHKBoxMarkerRE.Checked = True
        Me.CHKBoxMarkerRE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxMarkerRE.Location = New System.Drawing.Point(241, 44)
        Me.CHKBoxMarkerRE.Name = "CHKBoxMarkerRE"
        Me.CHKBoxMarkerRE.Size = New System.Drawing.Size(86, 16)
        Me.CHKBoxMarkerRE.TabIndex = 624
        Me.CHKBoxMarkerRE.Text = "外部レーダー"
        Me.CHKBoxMarkerRE.UseVisualStyleBackColor = True
        '
        'CHKBoxMarkerRS
        '
        Me.CHKBoxMarkerRS.AutoSize = True
        Me.CHKBoxMarkerRS.Checked = True
        Me.CHKBoxMarkerRS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxMarkerRS.Location = New System.Drawing.Point(137, 44)
        Me.CHKBoxMarkerRS.Name = "CHKBoxMarkerRS"
        Me.CHKBoxMarkerRS.Size = New System.Drawing.Size(86, 16)
        Me.CHKBoxMarkerRS.TabIndex = 623
        Me.CHKBoxMarkerRS.Text = "自己レーダー"
        Me.CHKBoxMarkerRS.UseVisualStyleBackColor = True
        '
        'CHKBoxMarkerR
        '
        Me.CHKBoxMarkerR.AutoSize = True
        Me.CHKBoxMarkerR.Checked = True
        Me.CHKBoxMarkerR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxMarkerR.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHKBoxMarkerR.Location = New System.Drawing.Point(5, 44)
        Me.CHKBoxMarkerR.Name = "CHKBoxMarkerR"
        Me.CHKBoxMarkerR.Size = New System.Drawing.Size(108, 16)
        Me.CHKBoxMarkerR.TabIndex = 622
        Me.CHKBoxMarkerR.Text = "レーダーマーカー"
        Me.CHKBoxMarkerR.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Location = New System.Drawing.Point(2, 41)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(375, 21)
        Me.Label9.TabIndex = 625
        '
        'CHKBoxMarkerBM
        '
        Me.CHKBoxMarkerBM.AutoSize = True
        Me.CHKBoxMarkerBM.Checked = True
        Me.CHKBoxMarkerBM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxMarkerBM.Location = New System.Drawing.Point(241, 22)
        Me.CHKBoxMarkerBM.Name = "CHKBoxMarkerBM"
        Me.CHKBoxMarkerBM.Size = New System.Drawing.Size(84, 16)
        Me.CHKBoxMarkerBM.TabIndex = 617
        Me.CHKBoxMarkerBM.Text = "標的ミサイル"
        Me.CHKBoxMarkerBM.UseVisualStyleBackColor = True
        '
        'CHKBoxMarkerIM
        '
        Me.CHKBoxMarkerIM.AutoSize = True
        Me.CHKBoxMarkerIM.Checked = True
        Me.CHKBoxMarkerIM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxMarkerIM.Location = New System.Drawing.Point(137, 22)
        Me.CHKBoxMarkerIM.Name = "CHKBoxMarkerIM"
        Me.CHKBoxMarkerIM.Size = New System.Drawing.Size(84, 16)
        Me.CHKBoxMarkerIM.TabIndex = 616
        Me.CHKBoxMarkerIM.Text = "迎撃ミサイル"
        Me.CHKBoxMarkerIM.UseVisualStyleBackColor = True
        '
        'CHKBoxMarkerM
        '
        Me.CHKBoxMarkerM.AutoSize = True
        Me.CHKBoxMarkerM.Checked = True
        Me.CHKBoxMarkerM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxMarkerM.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CHKBoxMarkerM.Location = New System.Drawing.Point(5, 22)
        Me.CHKBoxMarkerM.Name = "CHKBoxMarkerM"
        Me.CHKBoxMarkerM.Size = New System.Drawing.Size(106, 16)
        Me.CHKBoxMarkerM.TabIndex = 615
        Me.CHKBoxMarkerM.Text = "ミサイルマーカー"
        Me.CHKBoxMarkerM.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Location = New System.Drawing.Point(2, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(375, 21)
        Me.Label8.TabIndex = 621
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(58, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 614
        Me.Label1.Text = "表示項目"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label20.Location = New System.Drawing.Point(2, 380)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(375, 78)
        Me.Label20.TabIndex = 680
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.CBoxMoveSpeed)
        Me.Panel2.Controls.Add(Me.RButtonGaze7)
        Me.Panel2.Controls.Add(Me.RButtonGaze6)
        Me.Panel2.Controls.Add(Me.RButtonGaze5)
        Me.Panel2.Controls.Add(Me.RButtonGaze4)
        Me.Panel2.Controls.Add(Me.RButtonGaze3)
        Me.Panel2.Controls.Add(Me.RButtonGaze2)
        Me.Panel2.Controls.Add(Me.RButtonGaze1)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.CBoxMoveMode)
        Me.Panel2.Location = New System.Drawing.Point(809, 600)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(382, 90)
        Me.Panel2.TabIndex = 641
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(249, 46)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(131, 12)
        Me.Label30.TabIndex = 859
        Me.Label30.Text = "注視点(地表)の移動方向"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(249, 2)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(131, 12)
        Me.Label29.TabIndex = 801
        Me.Label29.Text = "注視点(地表)の移動速度"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CBoxMoveSpeed
        '
        Me.CBoxMoveSpeed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBoxMoveSpeed.FormattingEnabled = True
        Me.CBoxMoveSpeed.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CBoxMoveSpeed.Items.AddRange(New Object() {"遅い", "やや遅い", "標準", "やや速い", "速い"})
        Me.CBoxMoveSpeed.Location = New System.Drawing.Point(261, 19)
        Me.CBoxMoveSpeed.Name = "CBoxMoveSpeed"
        Me.CBoxMoveSpeed.Size = New System.Drawing.Size(76, 20)
        Me.CBoxMoveSpeed.TabIndex = 858
        Me.CBoxMoveSpeed.TabStop = False
        '
        'RButtonGaze7
        '
        Me.RButtonGaze7.AutoSize = True
        Me.RButtonGaze7.Location = New System.Drawing.Point(119, 48)
        Me.RButtonGaze7.Name = "RButtonGaze7"
        Me.RButtonGaze7.Size = New System.Drawing.Size(128, 16)
        Me.RButtonGaze7.TabIndex = 787
        Me.RButtonGaze7.Text = "任意回転(カメラ中心)"
        Me.RButtonGaze7.UseVisualStyleBackColor = True
        '
        'RButtonGaze6
        '
        Me.RButtonGaze6.AutoSize = True
        Me.RButtonGaze6.Location = New System.Drawing.Point(119, 32)
        Me.RButtonGaze6.Name = "RButtonGaze6"
        Me.RButtonGaze6.Size = New System.Drawing.Size(85, 16)
        Me.RButtonGaze6.TabIndex = 786
        Me.RButtonGaze6.Text = "外部レーダー"
        Me.RButtonGaze6.UseVisualStyleBackColor = True
        '
        'RButtonGaze5
        '
        Me.RButtonGaze5.AutoSize = True
        Me.RButtonGaze5.Location = New System.Drawing.Point(119, 16)
        Me.RButtonGaze5.Name = "RButtonGaze5"
        Me.RButtonGaze5.Size = New System.Drawing.Size(85, 16)
        Me.RButtonGaze5.TabIndex = 785
        Me.RButtonGaze5.Text = "自己レーダー"
        Me.RButtonGaze5.UseVisualStyleBackColor = True
        '
        'RButtonGaze4
        '
        Me.RButtonGaze4.AutoSize = True
        Me.RButtonGaze4.Location = New System.Drawing.Point(4, 64)
        Me.RButtonGaze4.Name = "RButtonGaze4"
        Me.RButtonGaze4.Size = New System.Drawing.Size(117, 16)
        Me.RButtonGaze4.TabIndex = 784
        Me.RButtonGaze4.Text = "ミサイルの進行方向"
        Me.RButtonGaze4.UseVisualStyleBackColor = True
        '
        'RButtonGaze3
        '
        Me.RButtonGaze3.AutoSize = True
        Me.RButtonGaze3.Location = New System.Drawing.Point(4, 48)
        Me.RButtonGaze3.Name = "RButtonGaze3"
        Me.RButtonGaze3.Size = New System.Drawing.Size(83, 16)
        Me.RButtonGaze3.TabIndex = 783
        Me.RButtonGaze3.Text = "標的ミサイル"
        Me.RButtonGaze3.UseVisualStyleBackColor = True
        '
        'RButtonGaze2
        '
        Me.RButtonGaze2.AutoSize = True
        Me.RButtonGaze2.Location = New System.Drawing.Point(4, 32)
        Me.RButtonGaze2.Name = "RButtonGaze2"
        Me.RButtonGaze2.Size = New System.Drawing.Size(83, 16)
        Me.RButtonGaze2.TabIndex = 782
        Me.RButtonGaze2.Text = "迎撃ミサイル"
        Me.RButtonGaze2.UseVisualStyleBackColor = True
        '
        'RButtonGaze1
        '
        Me.RButtonGaze1.AutoSize = True
        Me.RButtonGaze1.Checked = True
        Me.RButtonGaze1.Location = New System.Drawing.Point(4, 16)
        Me.RButtonGaze1.Name = "RButtonGaze1"
        Me.RButtonGaze1.Size = New System.Drawing.Size(47, 16)
        Me.RButtonGaze1.TabIndex = 781
        Me.RButtonGaze1.TabStop = True
        Me.RButtonGaze1.Text = "地表"
        Me.RButtonGaze1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(58, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 12)
        Me.Label3.TabIndex = 609
        Me.Label3.Text = "注視点の位置"
        '
        'CBoxMoveMode
        '
        Me.CBoxMoveMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBoxMoveMode.FormattingEnabled = True
        Me.CBoxMoveMode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CBoxMoveMode.Items.AddRange(New Object() {"経緯線基準", "画面奥基準"})
        Me.CBoxMoveMode.Location = New System.Drawing.Point(261, 62)
        Me.CBoxMoveMode.Name = "CBoxMoveMode"
        Me.CBoxMoveMode.Size = New System.Drawing.Size(112, 20)
        Me.CBoxMoveMode.TabIndex = 780
        Me.CBoxMoveMode.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(5, 646)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(151, 16)
        Me.Label14.TabIndex = 645
        Me.Label14.Text = "リプレイ速度：標準速"
        '
        'CalcTgt
        '
        Me.CalcTgt.WorkerSupportsCancellation = True
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "csv"
        Me.SaveFileDialog1.Filter = "CSVファイル(*.csv)|*.csv"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RClickMenuPntStart})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(202, 26)
        '
        'RClickMenuPntStart
        '
        Me.RClickMenuPntStart.Name = "RClickMenuPntStart"
        Me.RClickMenuPntStart.Size = New System.Drawing.Size(201, 22)
        Me.RClickMenuPntStart.Text = "距離・方位測定モード開始"
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.距離方位測定モード終了ToolStripMenuItem2})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip4"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(202, 26)
        '
        '距離方位測定モード終了ToolStripMenuItem2
        '
        Me.距離方位測定モード終了ToolStripMenuItem2.Name = "距離方位測定モード終了ToolStripMenuItem2"
        Me.距離方位測定モード終了ToolStripMenuItem2.Size = New System.Drawing.Size(201, 22)
        Me.距離方位測定モード終了ToolStripMenuItem2.Text = "距離・方位測定モード終了"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.迎撃ミサイルの位置を始点にするToolStripMenuItem, Me.標的ミサイルの位置を始点にするToolStripMenuItem, Me.自己レーダーの位置を始点にするToolStripMenuItem, Me.外部レーダーの位置を始点にするToolStripMenuItem, Me.迎撃ミサイルの発射地点を始点にするToolStripMenuItem, Me.標的ミサイルの発射地点を始点にするToolStripMenuItem, Me.標的ミサイルの着弾点を始点にするToolStripMenuItem, Me.距離方位測定モード終了ToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(253, 180)
        '
        '迎撃ミサイルの位置を始点にするToolStripMenuItem
        '
        Me.迎撃ミサイルの位置を始点にするToolStripMenuItem.Name = "迎撃ミサイルの位置を始点にするToolStripMenuItem"
        Me.迎撃ミサイルの位置を始点にするToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.迎撃ミサイルの位置を始点にするToolStripMenuItem.Text = "迎撃ミサイルの位置を始点にする"
        '
        '標的ミサイルの位置を始点にするToolStripMenuItem
        '
        Me.標的ミサイルの位置を始点にするToolStripMenuItem.Name = "標的ミサイルの位置を始点にするToolStripMenuItem"
        Me.標的ミサイルの位置を始点にするToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.標的ミサイルの位置を始点にするToolStripMenuItem.Text = "標的ミサイルの位置を始点にする"
        '
        '自己レーダーの位置を始点にするToolStripMenuItem
        '
        Me.自己レーダーの位置を始点にするToolStripMenuItem.Name = "自己レーダーの位置を始点にするToolStripMenuItem"
        Me.自己レーダーの位置を始点にするToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.自己レーダーの位置を始点にするToolStripMenuItem.Text = "自己レーダーの位置を始点にする"
        '
        '外部レーダーの位置を始点にするToolStripMenuItem
        '
        Me.外部レーダーの位置を始点にするToolStripMenuItem.Name = "外部レーダーの位置を始点にするToolStripMenuItem"
        Me.外部レーダーの位置を始点にするToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.外部レーダーの位置を始点にするToolStripMenuItem.Text = "外部レーダーの位置を始点にする"
        '
        '迎撃ミサイルの発射地点を始点にするToolStripMenuItem
        '
        Me.迎撃ミサイルの発射地点を始点にするToolStripMenuItem.Name = "迎撃ミサイルの発射地点を始点にするToolStripMenuItem"
        Me.迎撃ミサイルの発射地点を始点にするToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.迎撃ミサイルの発射地点を始点にするToolStripMenuItem.Text = "迎撃ミサイルの発射地点を始点にする"
        '
        '標的ミサイルの発射地点を始点にするToolStripMenuItem
        '
        Me.標的ミサイルの発射地点を始点にするToolStripMenuItem.Name = "標的ミサイルの発射地点を始点にするToolStripMenuItem"
        Me.標的ミサイルの発射地点を始点にするToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.標的ミサイルの発射地点を始点にするToolStripMenuItem.Text = "標的ミサイルの発射地点を始点にする"
        '
        '標的ミサイルの着弾点を始点にするToolStripMenuItem
        '
        Me.標的ミサイルの着弾点を始点にするToolStripMenuItem.Name = "標的ミサイルの着弾点を始点にするToolStripMenuItem"
        Me.標的ミサイルの着弾点を始点にするToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.標的ミサイルの着弾点を始点にするToolStripMenuItem.Text = "標的ミサイルの着弾点を始点にする"
        '
        '距離方位測定モード終了ToolStripMenuItem
        '
        Me.距離方位測定モード終了ToolStripMenuItem.Name = "距離方位測定モード終了ToolStripMenuItem"
        Me.距離方位測定モード終了ToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.距離方位測定モード終了ToolStripMenuItem.Text = "距離・方位測定モード終了"
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.迎撃ミサイルの位置を終点にするToolStripMenuItem, Me.標的ミサイルの位置を終点にするToolStripMenuItem, Me.自己レーダーの位置を終点にするToolStripMenuItem, Me.外部レーダーの位置を終点にするToolStripMenuItem, Me.迎撃ミサイルの発射地点を終点にするToolStripMenuItem, Me.標的ミサイルの発射地点を終点にするToolStripMenuItem, Me.標的ミサイルの着弾点を終点にするToolStripMenuItem, Me.距離方位測定モード終了ToolStripMenuItem1})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(253, 180)
        '
        '迎撃ミサイルの位置を終点にするToolStripMenuItem
        '
        Me.迎撃ミサイルの位置を終点にするToolStripMenuItem.Name = "迎撃ミサイルの位置を終点にするToolStripMenuItem"
        Me.迎撃ミサイルの位置を終点にするToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.迎撃ミサイルの位置を終点にするToolStripMenuItem.Text = "迎撃ミサイルの位置を終点にする"
        '
        '標的ミサイルの位置を終点にするToolStripMenuItem
        '
        Me.標的ミサイルの位置を終点にするToolStripMenuItem.Name = "標的ミサイルの位置を終点にするToolStripMenuItem"
        Me.標的ミサイルの位置を終点にするToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.標的ミサイルの位置を終点にするToolStripMenuItem.Text = "標的ミサイルの位置を終点にする"
        '
        '自己レーダーの位置を終点にするToolStripMenuItem
        '
        Me.自己レーダーの位置を終点にするToolStripMenuItem.Name = "自己レーダーの位置を終点にするToolStripMenuItem"
        Me.自己レーダーの位置を終点にするToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.自己レーダーの位置を終点にするToolStripMenuItem.Text = "自己レーダーの位置を終点にする"
        '
        '外部レーダーの位置を終点にするToolStripMenuItem
        '
        Me.外部レーダーの位置を終点にするToolStripMenuItem.Name = "外部レーダーの位置を終点にするToolStripMenuItem"
        Me.外部レーダーの位置を終点にするToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.外部レーダーの位置を終点にするToolStripMenuItem.Text = "外部レーダーの位置を終点にする"
        '
        '迎撃ミサイルの発射地点を終点にするToolStripMenuItem
        '
        Me.迎撃ミサイルの発射地点を終点にするToolStripMenuItem.Name = "迎撃ミサイルの発射地点を終点にするToolStripMenuItem"
        Me.迎撃ミサイルの発射地点を終点にするToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.迎撃ミサイルの発射地点を終点にするToolStripMenuItem.Text = "迎撃ミサイルの発射地点を終点にする"
        '
        '標的ミサイルの発射地点を終点にするToolStripMenuItem
        '
        Me.標的ミサイルの発射地点を終点にするToolStripMenuItem.Name = "標的ミサイルの発射地点を終点にするToolStripMenuItem"
        Me.標的ミサイルの発射地点を終点にするToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.標的ミサイルの発射地点を終点にするToolStripMenuItem.Text = "標的ミサイルの発射地点を終点にする"
        '
        '標的ミサイルの着弾点を終点にするToolStripMenuItem
        '
        Me.標的ミサイルの着弾点を終点にするToolStripMenuItem.Name = "標的ミサイルの着弾点を終点にするToolStripMenuItem"
        Me.標的ミサイルの着弾点を終点にするToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.標的ミサイルの着弾点を終点にするToolStripMenuItem.Text = "標的ミサイルの着弾点を終点にする"
        '
        '距離方位測定モード終了ToolStripMenuItem1
        '
        Me.距離方位測定モード終了ToolStripMenuItem1.Name = "距離方位測定モード終了ToolStripMenuItem1"
        Me.距離方位測定モード終了ToolStripMenuItem1.Size = New System.Drawing.Size(252, 22)
        Me.距離方位測定モード終了ToolStripMenuItem1.Text = "距離・方位測定モード終了"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(187, 646)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(51, 16)
        Me.Label13.TabIndex = 696
        Me.Label13.Text = "時刻："
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonHelp.Location = New System.Drawing.Point(758, 649)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(46, 39)
        Me.ButtonHelp.TabIndex = 695
        Me.ButtonHelp.Text = "操作" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "方法"
        Me.ButtonHelp.UseVisualStyleBackColor = True
        '
        'ButtonDisp
        '
        Me.ButtonDisp.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonDisp.Location = New System.Drawing.Point(713, 649)
        Me.ButtonDisp.Name = "ButtonDisp"
        Me.ButtonDisp.Size = New System.Drawing.Size(46, 39)
        Me.ButtonDisp.TabIndex = 694
        Me.ButtonDisp.Text = "設定確認"
        Me.ButtonDisp.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonSave.Location = New System.Drawing.Point(556, 649)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(71, 39)
        Me.ButtonSave.TabIndex = 693
        Me.ButtonSave.Text = "CSVファイル出力"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonStop
        '
        Me.ButtonStop.Location = New System.Drawing.Point(528, 668)
        Me.ButtonStop.Name = "ButtonStop"
        Me.ButtonStop.Size = New System.Drawing.Size(20, 20)
        Me.ButtonStop.TabIndex = 648
        Me.ButtonStop.UseVisualStyleBackColor = True
        '
        'ButtonPause
        '
        Me.ButtonPause.Location = New System.Drawing.Point(508, 668)
        Me.ButtonPause.Name = "ButtonPause"
        Me.ButtonPause.Size = New System.Drawing.Size(20, 20)
        Me.ButtonPause.TabIndex = 647
        Me.ButtonPause.UseVisualStyleBackColor = True
        '
        'TrackBarSpeed
        '
        Me.TrackBarSpeed.Location = New System.Drawing.Point(0, 667)
        Me.TrackBarSpeed.Maximum = 20
        Me.TrackBarSpeed.Minimum = 1
        Me.TrackBarSpeed.Name = "TrackBarSpeed"
        Me.TrackBarSpeed.Size = New System.Drawing.Size(163, 45)
        Me.TrackBarSpeed.TabIndex = 646
        Me.TrackBarSpeed.Value = 1
        '
        'TrackBarTimeSeek
        '
        Me.TrackBarTimeSeek.Location = New System.Drawing.Point(182, 667)
        Me.TrackBarTimeSeek.Maximum = 100
        Me.TrackBarTimeSeek.Name = "TrackBarTimeSeek"
        Me.TrackBarTimeSeek.Size = New System.Drawing.Size(320, 45)
        Me.TrackBarTimeSeek.TabIndex = 643
        Me.TrackBarTimeSeek.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'NudCSVItv
        '
        Me.NudCSVItv.DecimalPlaces = 1
        Me.NudCSVItv.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NudCSVItv.Location = New System.Drawing.Point(645, 669)
        Me.NudCSVItv.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NudCSVItv.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NudCSVItv.Name = "NudCSVItv"
        Me.NudCSVItv.Size = New System.Drawing.Size(43, 19)
        Me.NudCSVItv.TabIndex = 698
        Me.NudCSVItv.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(628, 653)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(73, 12)
        Me.Label35.TabIndex = 699
        Me.Label35.Text = "出力間隔(秒)"
        '
        'FormReplay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1194, 694)
        Me.Controls.Add(Me.ButtonDisp)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.NudCSVItv)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.ButtonHelp)
        Me.Controls.Add(Me.ButtonStop)
        Me.Controls.Add(Me.ButtonPause)
        Me.Controls.Add(Me.TrackBarSpeed)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TrackBarTimeSeek)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.DispWindow)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FormReplay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "MDSimulator12 - リプレイ"
        CType(Me.DispWindow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.TrackBarZoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        CType(Me.TrackBarSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarTimeSeek, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudCSVItv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents DispWindow As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents CBoxDRStd As System.Windows.Forms.ComboBox
    Friend WithEvents TrackBarZoom As MDSimulator12.TrackBarNF
    Friend WithEvents ButtonCamReset As MDSimulator12.ButtonNF
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents RButtonCam6 As MDSimulator12.RadioButtonNF
    Friend WithEvents RButtonCam5 As MDSimulator12.RadioButtonNF
    Friend WithEvents RButtonCam4 As MDSimulator12.RadioButtonNF
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents RButtonCam3 As MDSimulator12.RadioButtonNF
    Friend WithEvents RButtonCam2 As MDSimulator12.RadioButtonNF
    Friend WithEvents RButtonCam1 As MDSimulator12.RadioButtonNF
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents CHKBoxSymbolGaze As MDSimulator12.CheckBoxNF
    Friend WithEvents ButtonClearAll As MDSimulator12.ButtonNF
    Friend WithEvents ButtonCheckAll As MDSimulator12.ButtonNF
    Friend WithEvents CHKBoxGuide As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxAccelThrustUD As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxAccelThrustLR As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxAccelThrustFB As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxAccelABrake As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxAccelCentri As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxAccelCoriolis As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxAccelBst As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxAccelGravity As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxAccelBM As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxSky As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxEquator As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxAxis As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxCity As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxCursorPos As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxHUD As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxLosIMBM As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxLosRIM As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxLosRBM As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxLos As MDSimulator12.CheckBoxNF
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CHKBoxDistanceRE As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxDistanceRS As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxDistanceBM As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxDistanceIM As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxDistanceEng As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxDistanceStartBM As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxDistanceTgt As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxDistanceStartIM As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxDistance As MDSimulator12.CheckBoxNF
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CHKBoxSymbolEng As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxSymbolBM As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxSymbolTgt As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxSymbolIM As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxSymbol As MDSimulator12.CheckBoxNF
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CHKBoxRSphereE As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxRSphereS As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxRSphere As MDSimulator12.CheckBoxNF
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CHKBoxAltEng As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxAltStartBM As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxAltRE As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxAltBM As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxAltIM As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxAlt As MDSimulator12.CheckBoxNF
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CHKBoxRouteBM As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxRouteIM As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxRoute As MDSimulator12.CheckBoxNF
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CHKBoxTrailBM As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxTrailIM As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxTrail As MDSimulator12.CheckBoxNF
    Friend WithEvents Label10 As System.Windows.Forms.Label

    Friend WithEvents CHKBoxMarkerRE As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxMarkerRS As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxMarkerR As MDSimulator12.CheckBoxNF
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CHKBoxMarkerBM As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxMarkerIM As MDSimulator12.CheckBoxNF
    Friend WithEvents CHKBoxMarkerM As MDSimulator12.CheckBoxNF
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents CBoxMoveSpeed As System.Windows.Forms.ComboBox
    Friend WithEvents RButtonGaze7 As MDSimulator12.RadioButtonNF
    Friend WithEvents RButtonGaze6 As MDSimulator12.RadioButtonNF
    Friend WithEvents RButtonGaze5 As MDSimulator12.RadioButtonNF
    Friend WithEvents RButtonGaze4 As MDSimulator12.RadioButtonNF
    Friend WithEvents RButtonGaze3 As MDSimulator12.RadioButtonNF
    Friend WithEvents RButtonGaze2 As MDSimulator12.RadioButtonNF
    Friend WithEvents RButtonGaze1 As MDSimulator12.RadioButtonNF
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CBoxMoveMode As System.Windows.Forms.ComboBox
    Friend WithEvents TrackBarTimeSeek As MDSimulator12.TrackBarNF
    Friend WithEvents TrackBarSpeed As MDSimulator12.TrackBarNF
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ButtonPause As MDSimulator12.ButtonNF
    Friend WithEvents ButtonStop As MDSimulator12.ButtonNF
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents CalcTgt As System.ComponentModel.BackgroundWorker
    Friend WithEvents ButtonSave As MDSimulator12.ButtonNF
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RClickMenuPntStart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip4 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 距離方位測定モード終了ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 迎撃ミサイルの位置を始点にするToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 標的ミサイルの位置を始点にするToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 自己レーダーの位置を始点にするToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 外部レーダーの位置を始点にするToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 迎撃ミサイルの発射地点を始点にするToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 標的ミサイルの発射地点を始点にするToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 標的ミサイルの着弾点を始点にするToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 距離方位測定モード終了ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 迎撃ミサイルの位置を終点にするToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 標的ミサイルの位置を終点にするToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 自己レーダーの位置を終点にするToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 外部レーダーの位置を終点にするToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 迎撃ミサイルの発射地点を終点にするToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 標的ミサイルの発射地点を終点にするToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 標的ミサイルの着弾点を終点にするToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class

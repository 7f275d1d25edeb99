Partial Public Class FormStart
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.CalcTrajectory = New System.ComponentModel.BackgroundWorker
        Me.Label27 = New System.Windows.Forms.Label
        Me.MiniMap = New System.Windows.Forms.PictureBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.始点配置モードToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.迎撃ミサイルの位置を始点にするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.標的ミサイルの位置を始点にするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.外部レーダーの位置を始点にするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.標的ミサイルの着弾点を始点にするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.終点配置モードToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.迎撃ミサイルの位置を終点にするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.標的ミサイルの位置を終点にするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.外部レーダーの位置を終点にするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.標的ミサイルの着弾点を終点にするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.終点へ配置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.終点に迎撃ミサイルを配置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.終点に標的ミサイルを配置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.終点に外部レーダーを配置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ButtonStart = New System.Windows.Forms.Button
        Me.CBoxBMLon = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.NudBMLon2 = New System.Windows.Forms.NumericUpDown
        Me.Label32 = New System.Windows.Forms.Label
        Me.NudBMLat2 = New System.Windows.Forms.NumericUpDown
        Me.CBoxBMLat = New System.Windows.Forms.ComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.NudBMLon1 = New System.Windows.Forms.NumericUpDown
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.NudBMLat1 = New System.Windows.Forms.NumericUpDown
        Me.Label46 = New System.Windows.Forms.Label
        Me.NudBMMass = New System.Windows.Forms.NumericUpDown
        Me.Label40 = New System.Windows.Forms.Label
        Me.NudBMDiameter = New System.Windows.Forms.NumericUpDown
        Me.Label26 = New System.Windows.Forms.Label
        Me.CHKBoxCruise = New System.Windows.Forms.CheckBox
        Me.NudLABM = New System.Windows.Forms.NumericUpDown
        Me.NudHABM = New System.Windows.Forms.NumericUpDown
        Me.Label18 = New System.Windows.Forms.Label
        Me.CBoxBM = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.NudBMBstTime = New System.Windows.Forms.NumericUpDown
        Me.Label58 = New System.Windows.Forms.Label
        Me.NudBMBstG = New System.Windows.Forms.NumericUpDown
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.NudThrustBMRetro = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.NudBMAlt = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.NudThrustBM = New System.Windows.Forms.NumericUpDown
        Me.NudVIBM = New System.Windows.Forms.NumericUpDown
        Me.CBoxMoveMode = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.CHKBoxGuide = New System.Windows.Forms.CheckBox
        Me.ButtonReset = New System.Windows.Forms.Button
        Me.CHKBoxRSphere = New System.Windows.Forms.CheckBox
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.ButtonLoad = New System.Windows.Forms.Button
        Me.ButtonSave = New System.Windows.Forms.Button
        Me.CHKBoxAutoTrail = New System.Windows.Forms.CheckBox
        Me.ButtonReplay = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.NudBMCd = New System.Windows.Forms.NumericUpDown
        Me.CHKBoxDrag = New System.Windows.Forms.CheckBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.NudRDLon2 = New System.Windows.Forms.NumericUpDown
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.NudRDLat2 = New System.Windows.Forms.NumericUpDown
        Me.NudRDLon1 = New System.Windows.Forms.NumericUpDown
        Me.NudTrackLength = New System.Windows.Forms.NumericUpDown
        Me.Label54 = New System.Windows.Forms.Label
        Me.NudRDLat1 = New System.Windows.Forms.NumericUpDown
        Me.Label48 = New System.Windows.Forms.Label
        Me.NudBMSThrustG = New System.Windows.Forms.NumericUpDown
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.NudRRangeExt = New System.Windows.Forms.NumericUpDown
        Me.NudZR = New System.Windows.Forms.NumericUpDown
        Me.NudRRangeSelf = New System.Windows.Forms.NumericUpDown
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.NudHitThresh = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.NudCalcTime = New System.Windows.Forms.NumericUpDown
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.CHKBoxCity = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.NudIMCd = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.NudIMDelay = New System.Windows.Forms.NumericUpDown
        Me.Label83 = New System.Windows.Forms.Label
        Me.NudIMLon2 = New System.Windows.Forms.NumericUpDown
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.NudIMLat2 = New System.Windows.Forms.NumericUpDown
        Me.NudIMLon1 = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.NudIMMass = New System.Windows.Forms.NumericUpDown
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.NudIMDiameter = New System.Windows.Forms.NumericUpDown
        Me.Label45 = New System.Windows.Forms.Label
        Me.CBoxIM = New System.Windows.Forms.ComboBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.NudSKRange = New System.Windows.Forms.NumericUpDown
        Me.Label66 = New System.Windows.Forms.Label
        Me.NudIMLat1 = New System.Windows.Forms.NumericUpDown
        Me.Label65 = New System.Windows.Forms.Label
        Me.NudHAIM = New System.Windows.Forms.NumericUpDown
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.NudIMSThrustG = New System.Windows.Forms.NumericUpDown
        Me.Label77 = New System.Windows.Forms.Label
        Me.NudSKAlt = New System.Windows.Forms.NumericUpDown
        Me.Label76 = New System.Windows.Forms.Label
        Me.NudNGTime = New System.Windows.Forms.NumericUpDown
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.LabelIMType = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.NudMaxGN = New System.Windows.Forms.NumericUpDown
        Me.Label70 = New System.Windows.Forms.Label
        Me.NudIMBstTime = New System.Windows.Forms.NumericUpDown
        Me.Label69 = New System.Windows.Forms.Label
        Me.NudLAIM = New System.Windows.Forms.NumericUpDown
        Me.Label68 = New System.Windows.Forms.Label
        Me.NudNConst = New System.Windows.Forms.NumericUpDown
        Me.NudMaxSight = New System.Windows.Forms.NumericUpDown
        Me.NudMaxGB = New System.Windows.Forms.NumericUpDown
        Me.Label67 = New System.Windows.Forms.Label
        Me.NudIMBstG = New System.Windows.Forms.NumericUpDown
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Label36 = New System.Windows.Forms.Label
        Me.NudIMSmpItv = New System.Windows.Forms.NumericUpDown
        Me.CBoxClickMode = New System.Windows.Forms.ComboBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.CHKBoxHUD = New System.Windows.Forms.CheckBox
        Me.ButtonDirectionReset = New System.Windows.Forms.Button
        Me.CBoxIMLat = New System.Windows.Forms.ComboBox
        Me.CBoxIMLon = New System.Windows.Forms.ComboBox
        Me.CBoxIMLaunch = New System.Windows.Forms.ComboBox
        Me.CBoxIMControl = New System.Windows.Forms.ComboBox
        Me.CBoxBMPhase = New System.Windows.Forms.ComboBox
        Me.CBoxRDLon = New System.Windows.Forms.ComboBox
        Me.CBoxRDLat = New System.Windows.Forms.ComboBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.CBoxMoveSpeed = New System.Windows.Forms.ComboBox
        Me.CHKBoxRotation = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialogReplay = New System.Windows.Forms.OpenFileDialog
        Me.OpenFileDialogConfig = New System.Windows.Forms.OpenFileDialog
        CType(Me.MiniMap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.NudBMLon2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudBMLat2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudBMLon1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudBMLat1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudBMMass, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudBMDiameter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudLABM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudHABM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudBMBstTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudBMBstG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudThrustBMRetro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudBMAlt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudThrustBM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudVIBM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        CType(Me.NudBMCd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudRDLon2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudRDLat2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudRDLon1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudTrackLength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudRDLat1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudBMSThrustG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudRRangeExt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudZR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudRRangeSelf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudHitThresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudCalcTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudIMCd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudIMDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudIMLon2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudIMLat2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudIMLon1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudIMMass, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudIMDiameter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudSKRange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudIMLat1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudHAIM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudIMSThrustG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudSKAlt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudNGTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudMaxGN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudIMBstTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudLAIM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudNConst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudMaxSight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudMaxGB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudIMBstG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudIMSmpItv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(655, 446)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(91, 12)
        Me.Label27.TabIndex = 780
        Me.Label27.Text = "中心の移動モード"
        '
        'MiniMap
        '
        Me.MiniMap.BackColor = System.Drawing.SystemColors.ControlText
        Me.MiniMap.ContextMenuStrip = Me.ContextMenuStrip1
        Me.MiniMap.Location = New System.Drawing.Point(656, 3)
        Me.MiniMap.Name = "MiniMap"
        Me.MiniMap.Size = New System.Drawing.Size(350, 420)
        Me.MiniMap.TabIndex = 748
        Me.MiniMap.TabStop = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.始点配置モードToolStripMenuItem, Me.終点配置モードToolStripMenuItem, Me.終点へ配置ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(192, 70)
        '
        '始点配置モードToolStripMenuItem
        '
        Me.始点配置モードToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.迎撃ミサイルの位置を始点にするToolStripMenuItem, Me.標的ミサイルの位置を始点にするToolStripMenuItem, Me.外部レーダーの位置を始点にするToolStripMenuItem, Me.標的ミサイルの着弾点を始点にするToolStripMenuItem})
        Me.始点配置モードToolStripMenuItem.Name = "始点配置モードToolStripMenuItem"
        Me.始点配置モードToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.始点配置モードToolStripMenuItem.Text = "始点の指定"
        '
        '迎撃ミサイルの位置を始点にするToolStripMenuItem
        '
        Me.迎撃ミサイルの位置を始点にするToolStripMenuItem.Name = "迎撃ミサイルの位置を始点にするToolStripMenuItem"
        Me.迎撃ミサイルの位置を始点にするToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.迎撃ミサイルの位置を始点にするToolStripMenuItem.Text = "迎撃ミサイルの位置を始点にする"
        '
        '標的ミサイルの位置を始点にするToolStripMenuItem
        '
        Me.標的ミサイルの位置を始点にするToolStripMenuItem.Name = "標的ミサイルの位置を始点にするToolStripMenuItem"
        Me.標的ミサイルの位置を始点にするToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.標的ミサイルの位置を始点にするToolStripMenuItem.Text = "標的ミサイルの位置を始点にする"
        '
        '外部レーダーの位置を始点にするToolStripMenuItem
        '
        Me.外部レーダーの位置を始点にするToolStripMenuItem.Name = "外部レーダーの位置を始点にするToolStripMenuItem"
        Me.外部レーダーの位置を始点にするToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.外部レーダーの位置を始点にするToolStripMenuItem.Text = "外部レーダーの位置を始点にする"
        '
        '標的ミサイルの着弾点を始点にするToolStripMenuItem
        '
        Me.標的ミサイルの着弾点を始点にするToolStripMenuItem.Name = "標的ミサイルの着弾点を始点にするToolStripMenuItem"
        Me.標的ミサイルの着弾点を始点にするToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.標的ミサイルの着弾点を始点にするToolStripMenuItem.Text = "標的ミサイルの着弾点を始点にする"
        '
        '終点配置モードToolStripMenuItem
        '
        Me.終点配置モードToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.迎撃ミサイルの位置を終点にするToolStripMenuItem, Me.標的ミサイルの位置を終点にするToolStripMenuItem, Me.外部レーダーの位置を終点にするToolStripMenuItem, Me.標的ミサイルの着弾点を終点にするToolStripMenuItem})
        Me.終点配置モードToolStripMenuItem.Name = "終点配置モードToolStripMenuItem"
        Me.終点配置モードToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.終点配置モードToolStripMenuItem.Text = "終点の指定"
        '
        '迎撃ミサイルの位置を終点にするToolStripMenuItem
        '
        Me.迎撃ミサイルの位置を終点にするToolStripMenuItem.Name = "迎撃ミサイルの位置を終点にするToolStripMenuItem"
        Me.迎撃ミサイルの位置を終点にするToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.迎撃ミサイルの位置を終点にするToolStripMenuItem.Text = "迎撃ミサイルの位置を終点にする"
        '
        '標的ミサイルの位置を終点にするToolStripMenuItem
        '
        Me.標的ミサイルの位置を終点にするToolStripMenuItem.Name = "標的ミサイルの位置を終点にするToolStripMenuItem"
        Me.標的ミサイルの位置を終点にするToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.標的ミサイルの位置を終点にするToolStripMenuItem.Text = "標的ミサイルの位置を終点にする"
        '
        '外部レーダーの位置を終点にするToolStripMenuItem
        '
        Me.外部レーダーの位置を終点にするToolStripMenuItem.Name = "外部レーダーの位置を終点にするToolStripMenuItem"
        Me.外部レーダーの位置を終点にするToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.外部レーダーの位置を終点にするToolStripMenuItem.Text = "外部レーダーの位置を終点にする"
        '
        '標的ミサイルの着弾点を終点にするToolStripMenuItem
        '
        Me.標的ミサイルの着弾点を終点にするToolStripMenuItem.Name = "標的ミサイルの着弾点を終点にするToolStripMenuItem"
        Me.標的ミサイルの着弾点を終点にするToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.標的ミサイルの着弾点を終点にするToolStripMenuItem.Text = "標的ミサイルの着弾点を終点にする"
        '
        '終点へ配置ToolStripMenuItem
        '
        Me.終点へ配置ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.終点に迎撃ミサイルを配置ToolStripMenuItem, Me.終点に標的ミサイルを配置ToolStripMenuItem, Me.終点に外部レーダーを配置ToolStripMenuItem})
        Me.終点へ配置ToolStripMenuItem.Name = "終点へ配置ToolStripMenuItem"
        Me.終点へ配置ToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.終点へ配置ToolStripMenuItem.Text = "終点にオブジェクトを配置"
        '
        '終点に迎撃ミサイルを配置ToolStripMenuItem
        '
        Me.終点に迎撃ミサイルを配置ToolStripMenuItem.Name = "終点に迎撃ミサイルを配置ToolStripMenuItem"
        Me.終点に迎撃ミサイルを配置ToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.終点に迎撃ミサイルを配置ToolStripMenuItem.Text = "終点に迎撃ミサイルを配置する"
        '
        '終点に標的ミサイルを配置ToolStripMenuItem
        '
        Me.終点に標的ミサイルを配置ToolStripMenuItem.Name = "終点に標的ミサイルを配置ToolStripMenuItem"
        Me.終点に標的ミサイルを配置ToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.終点に標的ミサイルを配置ToolStripMenuItem.Text = "終点に標的ミサイルを配置する"
        '
        '終点に外部レーダーを配置ToolStripMenuItem
        '
        Me.終点に外部レーダーを配置ToolStripMenuItem.Name = "終点に外部レーダーを配置ToolStripMenuItem"
        Me.終点に外部レーダーを配置ToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.終点に外部レーダーを配置ToolStripMenuItem.Text = "終点に外部レーダーを配置する"
        '
        'ButtonStart
        '
        Me.ButtonStart.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonStart.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonStart.Location = New System.Drawing.Point(347, 558)
        Me.ButtonStart.Name = "ButtonStart"
        Me.ButtonStart.Size = New System.Drawing.Size(152, 59)
        Me.ButtonStart.TabIndex = 747
        Me.ButtonStart.Text = "シミュレーション開始"
        Me.ButtonStart.UseVisualStyleBackColor = True
        '
        'CBoxBMLon
        '
        Me.CBoxBMLon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBoxBMLon.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CBoxBMLon.FormattingEnabled = True
        Me.CBoxBMLon.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.CBoxBMLon.Items.AddRange(New Object() {"東経", "西経"})
        Me.CBoxBMLon.Location = New System.Drawing.Point(468, 79)
        Me.CBoxBMLon.Name = "CBoxBMLon"
        Me.CBoxBMLon.Size = New System.Drawing.Size(56, 19)
        Me.CBoxBMLon.TabIndex = 852
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(633, 83)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 12)
        Me.Label13.TabIndex = 723
        Me.Label13.Text = "分"
        '
        'NudBMLon2
        '
        Me.NudBMLon2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudBMLon2.Location = New System.Drawing.Point(592, 79)
        Me.NudBMLon2.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NudBMLon2.Name = "NudBMLon2"
        Me.NudBMLon2.Size = New System.Drawing.Size(40, 19)
        Me.NudBMLon2.TabIndex = 721
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(633, 63)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(17, 12)
        Me.Label32.TabIndex = 712
        Me.Label32.Text = "分"
        '
        'NudBMLat2
        '
        Me.NudBMLat2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudBMLat2.Location = New System.Drawing.Point(592, 59)
        Me.NudBMLat2.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NudBMLat2.Name = "NudBMLat2"
        Me.NudBMLat2.Size = New System.Drawing.Size(40, 19)
        Me.NudBMLat2.TabIndex = 710
        '
        'CBoxBMLat
        '
        Me.CBoxBMLat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBoxBMLat.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CBoxBMLat.FormattingEnabled = True
        Me.CBoxBMLat.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.CBoxBMLat.Items.AddRange(New Object() {"北緯", "南緯"})
        Me.CBoxBMLat.Location = New System.Drawing.Point(468, 59)
        Me.CBoxBMLat.Name = "CBoxBMLat"
        Me.CBoxBMLat.Size = New System.Drawing.Size(56, 19)
        Me.CBoxBMLat.TabIndex = 851
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(574, 83)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(17, 12)
        Me.Label33.TabIndex = 718
        Me.Label33.Text = "度"
        '
        'NudBMLon1
        '
        Me.NudBMLon1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudBMLon1.Location = New System.Drawing.Point(530, 79)
        Me.NudBMLon1.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NudBMLon1.Name = "NudBMLon1"
        Me.NudBMLon1.Size = New System.Drawing.Size(44, 19)
        Me.NudBMLon1.TabIndex = 717
        Me.NudBMLon1.Value = New Decimal(New Integer() {126, 0, 0, 0})
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(574, 63)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(17, 12)
        Me.Label34.TabIndex = 709
        Me.Label34.Text = "度"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(356, 83)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(53, 12)
        Me.Label43.TabIndex = 708
        Me.Label43.Text = "配置経度"
        '
        'NudBMLat1
        '
        Me.NudBMLat1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudBMLat1.Location = New System.Drawing.Point(530, 59)
        Me.NudBMLat1.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NudBMLat1.Name = "NudBMLat1"
        Me.NudBMLat1.Size = New System.Drawing.Size(44, 19)
        Me.NudBMLat1.TabIndex = 705
        Me.NudBMLat1.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(356, 63)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(53, 12)
        Me.Label46.TabIndex = 706
        Me.Label46.Text = "配置緯度"
        '
        'NudBMMass
        '
        Me.NudBMMass.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudBMMass.Location = New System.Drawing.Point(555, 159)
        Me.NudBMMass.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.NudBMMass.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NudBMMass.Name = "NudBMMass"
        Me.NudBMMass.Size = New System.Drawing.Size(77, 19)
        Me.NudBMMass.TabIndex = 745
        Me.NudBMMass.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(356, 163)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(95, 12)
        Me.Label40.TabIndex = 746
        Me.Label40.Text = "ミサイルの質量(kg)"
        '
        'NudBMDiameter
        '
        Me.NudBMDiameter.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudBMDiameter.Location = New System.Drawing.Point(555, 139)
        Me.NudBMDiameter.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NudBMDiameter.Name = "NudBMDiameter"
        Me.NudBMDiameter.Size = New System.Drawing.Size(77, 19)
        Me.NudBMDiameter.TabIndex = 743
        Me.NudBMDiameter.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(356, 143)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(98, 12)
        Me.Label26.TabIndex = 744
        Me.Label26.Text = "ミサイルの直径(cm)"
        '
        'CHKBoxCruise
        '
        Me.CHKBoxCruise.AutoSize = True
        Me.CHKBoxCruise.Location = New System.Drawing.Point(356, 374)
        Me.CHKBoxCruise.Name = "CHKBoxCruise"
        Me.CHKBoxCruise.Size = New System.Drawing.Size(112, 16)
        Me.CHKBoxCruise.TabIndex = 742
        Me.CHKBoxCruise.Text = "巡航ミサイルモード"
        Me.CHKBoxCruise.UseVisualStyleBackColor = True
        '
        'NudLABM
        '
        Me.NudLABM.DecimalPlaces = 1
        Me.NudLABM.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudLABM.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NudLABM.Location = New System.Drawing.Point(555, 319)
        Me.NudLABM.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NudLABM.Minimum = New Decimal(New Integer() {90, 0, 0, -2147483648})
        Me.NudLABM.Name = "NudLABM"
        Me.NudLABM.Size = New System.Drawing.Size(77, 19)
        Me.NudLABM.TabIndex = 726
        Me.NudLABM.Value = New Decimal(New Integer() {69, 0, 0, 65536})
        '
        'NudHABM
        '
        Me.NudHABM.DecimalPlaces = 1
        Me.NudHABM.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudHABM.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NudHABM.Location = New System.Drawing.Point(555, 299)
        Me.NudHABM.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NudHABM.Name = "NudHABM"
        Me.NudHABM.Size = New System.Drawing.Size(77, 19)
        Me.NudHABM.TabIndex = 724
        Me.NudHABM.Value = New Decimal(New Integer() {1056, 0, 0, 65536})
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(356, 42)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 12)
        Me.Label18.TabIndex = 739
        Me.Label18.Text = "ミサイル選択"
        '
        'CBoxBM
        '
        Me.CBoxBM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBoxBM.FormattingEnabled = True
        Me.CBoxBM.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.CBoxBM.Items.AddRange(New Object() {"スカッドB", "アル・フセイン", "ノドン", "テポドン1", "ムスダン", "トライデントC4", "トーポリM", "カスタム"})
        Me.CBoxBM.Location = New System.Drawing.Point(468, 38)
        Me.CBoxBM.Name = "CBoxBM"
        Me.CBoxBM.Size = New System.Drawing.Size(164, 20)
        Me.CBoxBM.TabIndex = 707
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(356, 343)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(63, 12)
        Me.Label23.TabIndex = 738
        Me.Label23.Text = "飛翔フェイズ"
        '
        'NudBMBstTime
        '
        Me.NudBMBstTime.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudBMBstTime.Location = New System.Drawing.Point(555, 219)
        Me.NudBMBstTime.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NudBMBstTime.Name = "NudBMBstTime"
        Me.NudBMBstTime.Size = New System.Drawing.Size(77, 19)
        Me.NudBMBstTime.TabIndex = 716
        Me.NudBMBstTime.Value = New Decimal(New Integer() {121, 0, 0, 0})
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(356, 223)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(119, 12)
        Me.Label58.TabIndex = 737
        Me.Label58.Text = "ブースター燃焼時間(秒)"
        '
        'NudBMBstG
        '
        Me.NudBMBstG.DecimalPlaces = 1
        Me.NudBMBstG.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudBMBstG.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NudBMBstG.Location = New System.Drawing.Point(555, 199)
        Me.NudBMBstG.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NudBMBstG.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NudBMBstG.Name = "NudBMBstG"
        Me.NudBMBstG.Size = New System.Drawing.Size(77, 19)
        Me.NudBMBstG.TabIndex = 715
        Me.NudBMBstG.Value = New Decimal(New Integer() {35, 0, 0, 65536})
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(356, 203)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(113, 12)
        Me.Label57.TabIndex = 736
        Me.Label57.Text = "ブースターの加速度(G)"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(356, 323)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(73, 12)
        Me.Label56.TabIndex = 735
        Me.Label56.Text = "発射角度(度)"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(356, 303)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(73, 12)
        Me.Label39.TabIndex = 734
        Me.Label39.Text = "発射方位(度)"
        '
        'NudThrustBMRetro
        '
        Me.NudThrustBMRetro.DecimalPlaces = 1
        Me.NudThrustBMRetro.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudThrustBMRetro.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NudThrustBMRetro.Location = New System.Drawing.Point(555, 279)
        Me.NudThrustBMRetro.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NudThrustBMRetro.Name = "NudThrustBMRetro"
        Me.NudThrustBMRetro.Size = New System.Drawing.Size(77, 19)
        Me.NudThrustBMRetro.TabIndex = 722
        Me.NudThrustBMRetro.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(356, 283)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(91, 12)
        Me.Label15.TabIndex = 733
        Me.Label15.Text = "弾頭の減速度(G)"
        '
        'NudBMAlt
        '
        Me.NudBMAlt.DecimalPlaces = 3
        Me.NudBMAlt.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudBMAlt.Location = New System.Drawing.Point(555, 99)
        Me.NudBMAlt.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NudBMAlt.Name = "NudBMAlt"
        Me.NudBMAlt.Size = New System.Drawing.Size(77, 19)
        Me.NudBMAlt.TabIndex = 711
        Me.NudBMAlt.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(356, 103)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(76, 12)
        Me.Label12.TabIndex = 732
        Me.Label12.Text = "配置高度(km)"
        '
        'NudThrustBM
        '
        Me.NudThrustBM.DecimalPlaces = 1
        Me.NudThrustBM.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudThrustBM.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NudThrustBM.Location = New System.Drawing.Point(555, 259)
        Me.NudThrustBM.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NudThrustBM.Name = "NudThrustBM"
        Me.NudThrustBM.Size = New System.Drawing.Size(77, 19)
        Me.NudThrustBM.TabIndex = 720
        Me.NudThrustBM.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NudVIBM
        '
        Me.NudVIBM.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudVIBM.Location = New System.Drawing.Point(555, 119)
        Me.NudVIBM.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NudVIBM.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NudVIBM.Name = "NudVIBM"
        Me.NudVIBM.Size = New System.Drawing.Size(77, 19)
        Me.NudVIBM.TabIndex = 713
        Me.NudVIBM.Value = New Decimal(New Integer() {3000, 0, 0, 0})
        '
        'CBoxMoveMode
        '
        Me.CBoxMoveMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBoxMoveMode.FormattingEnabled = True
        Me.CBoxMoveMode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.CBoxMoveMode.Items.AddRange(New Object() {"経緯線基準", "画面奥基準"})
        Me.CBoxMoveMode.Location = New System.Drawing.Point(747, 442)
        Me.CBoxMoveMode.Name = "CBoxMoveMode"
        Me.CBoxMoveMode.Size = New System.Drawing.Size(112, 20)
        Me.CBoxMoveMode.TabIndex = 779
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(97, -6)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(139, 35)
        Me.Label25.TabIndex = 637
        Me.Label25.Text = "操作方法"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CHKBoxGuide
        '
        Me.CHKBoxGuide.AutoSize = True
        Me.CHKBoxGuide.Checked = True
        Me.CHKBoxGuide.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxGuide.Location = New System.Drawing.Point(848, 425)
        Me.CHKBoxGuide.Name = "CHKBoxGuide"
        Me.CHKBoxGuide.Size = New System.Drawing.Size(76, 16)
        Me.CHKBoxGuide.TabIndex = 778
        Me.CHKBoxGuide.Text = "操作ガイド"
        Me.CHKBoxGuide.UseVisualStyleBackColor = True
        '
        'ButtonReset
        '
        Me.ButtonReset.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonReset.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonReset.Location = New System.Drawing.Point(553, 619)
        Me.ButtonReset.Name = "ButtonReset"
        Me.ButtonReset.Size = New System.Drawing.Size(101, 59)
        Me.ButtonReset.TabIndex = 777
        Me.ButtonReset.Text = "設定値の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "リセット"
        Me.ButtonReset.UseVisualStyleBackColor = True
        '
        'CHKBoxRSphere
        '
        Me.CHKBoxRSphere.AutoSize = True
        Me.CHKBoxRSphere.Checked = True
        Me.CHKBoxRSphere.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxRSphere.Location = New System.Drawing.Point(656, 425)
        Me.CHKBoxRSphere.Name = "CHKBoxRSphere"
        Me.CHKBoxRSphere.Size = New System.Drawing.Size(98, 16)
        Me.CHKBoxRSphere.TabIndex = 772
        Me.CHKBoxRSphere.Text = "レーダー有効圏"
        Me.CHKBoxRSphere.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.Label59)
        Me.Panel10.Controls.Add(Me.Label47)
        Me.Panel10.Controls.Add(Me.Label41)
        Me.Panel10.Controls.Add(Me.Label37)
        Me.Panel10.Controls.Add(Me.Label20)
        Me.Panel10.Controls.Add(Me.Label25)
        Me.Panel10.Controls.Add(Me.Label10)
        Me.Panel10.Controls.Add(Me.Label16)
        Me.Panel10.Controls.Add(Me.Label17)
        Me.Panel10.Controls.Add(Me.Label24)
        Me.Panel10.Location = New System.Drawing.Point(656, 488)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(350, 189)
        Me.Panel10.TabIndex = 775
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label59.Location = New System.Drawing.Point(3, 156)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(324, 26)
        Me.Label59.TabIndex = 641
        Me.Label59.Text = "ミニマップ上で右クリック：メニューの表示(距離・方位測定" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "モード時)"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label47.Location = New System.Drawing.Point(3, 99)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(345, 13)
        Me.Label47.TabIndex = 640
        Me.Label47.Text = "F,H：カメラを中心に対して左右に移動(画面奥基準モード時)"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label41.Location = New System.Drawing.Point(3, 80)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(271, 13)
        Me.Label41.TabIndex = 639
        Me.Label41.Text = "T,G：中心を前後に移動(画面奥基準モード時)"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label37.Location = New System.Drawing.Point(3, 42)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(346, 13)
        Me.Label37.TabIndex = 638
        Me.Label37.Text = "A,D：カメラを中心に対して左右に移動(経緯線基準モード時)"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(3, 23)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(221, 13)
        Me.Label20.TabIndex = 616
        Me.Label20.Text = "W,S：カメラを中心に対して上下に移動"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(3, 137)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(323, 13)
        Me.Label10.TabIndex = 622
        Me.Label10.Text = "ミニマップ上で左クリック：クリック位置にオブジェクトを配置"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(3, 118)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(249, 13)
        Me.Label16.TabIndex = 618
        Me.Label16.Text = "F11,F12：中心からカメラまでの距離を変更"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(3, 61)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(344, 13)
        Me.Label17.TabIndex = 617
        Me.Label17.Text = "F,H,T,G：中心を経緯線に沿って移動(経緯線基準モード時)"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(124, -3)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(89, 19)
        Me.Label24.TabIndex = 615
        Me.Label24.Text = "操作方法"
        '
        'ButtonLoad
        '
        Me.ButtonLoad.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonLoad.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonLoad.Location = New System.Drawing.Point(450, 619)
        Me.ButtonLoad.Name = "ButtonLoad"
        Me.ButtonLoad.Size = New System.Drawing.Size(101, 59)
        Me.ButtonLoad.TabIndex = 774
        Me.ButtonLoad.Text = "設定読込"
        Me.ButtonLoad.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonSave.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonSave.Location = New System.Drawing.Point(347, 619)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(101, 59)
        Me.ButtonSave.TabIndex = 773
        Me.ButtonSave.Text = "設定保存"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'CHKBoxAutoTrail
        '
        Me.CHKBoxAutoTrail.AutoSize = True
        Me.CHKBoxAutoTrail.Checked = True
        Me.CHKBoxAutoTrail.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxAutoTrail.Location = New System.Drawing.Point(356, 465)
        Me.CHKBoxAutoTrail.Name = "CHKBoxAutoTrail"
        Me.CHKBoxAutoTrail.Size = New System.Drawing.Size(209, 16)
        Me.CHKBoxAutoTrail.TabIndex = 771
        Me.CHKBoxAutoTrail.Text = "リプレイ時に航跡の長さを自動調整する"
        Me.CHKBoxAutoTrail.UseVisualStyleBackColor = True
        '
        'ButtonReplay
        '
        Me.ButtonReplay.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonReplay.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonReplay.Location = New System.Drawing.Point(502, 558)
        Me.ButtonReplay.Name = "ButtonReplay"
        Me.ButtonReplay.Size = New System.Drawing.Size(152, 59)
        Me.ButtonReplay.TabIndex = 770
        Me.ButtonReplay.Text = "リプレイ開始"
        Me.ButtonReplay.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(356, 183)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(99, 12)
        Me.Label9.TabIndex = 769
        Me.Label9.Text = "ミサイルの抗力係数"
        '
        'NudBMCd
        '
        Me.NudBMCd.DecimalPlaces = 1
        Me.NudBMCd.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudBMCd.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NudBMCd.Location = New System.Drawing.Point(555, 179)
        Me.NudBMCd.Maximum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NudBMCd.Name = "NudBMCd"
        Me.NudBMCd.Size = New System.Drawing.Size(77, 19)
        Me.NudBMCd.TabIndex = 766
        Me.NudBMCd.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'CHKBoxDrag
        '
        Me.CHKBoxDrag.AutoSize = True
        Me.CHKBoxDrag.Checked = True
        Me.CHKBoxDrag.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxDrag.Location = New System.Drawing.Point(356, 425)
        Me.CHKBoxDrag.Name = "CHKBoxDrag"
        Me.CHKBoxDrag.Size = New System.Drawing.Size(262, 16)
        Me.CHKBoxDrag.TabIndex = 765
        Me.CHKBoxDrag.Text = "弾道ミサイルと迎撃ミサイルの空気抵抗を考慮する"
        Me.CHKBoxDrag.UseVisualStyleBackColor = True
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(356, 508)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(70, 12)
        Me.Label61.TabIndex = 764
        Me.Label61.Text = "命中判定(m)"
        '
        'NudRDLon2
        '
        Me.NudRDLon2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudRDLon2.Location = New System.Drawing.Point(286, 591)
        Me.NudRDLon2.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NudRDLon2.Name = "NudRDLon2"
        Me.NudRDLon2.Size = New System.Drawing.Size(40, 19)
        Me.NudRDLon2.TabIndex = 758
        Me.NudRDLon2.Value = New Decimal(New Integer() {43, 0, 0, 0})
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(327, 595)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(17, 12)
        Me.Label49.TabIndex = 759
        Me.Label49.Text = "分"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(327, 575)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(17, 12)
        Me.Label50.TabIndex = 754
        Me.Label50.Text = "分"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(268, 595)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(17, 12)
        Me.Label51.TabIndex = 757
        Me.Label51.Text = "度"
        '
        'NudRDLat2
        '
        Me.NudRDLat2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudRDLat2.Location = New System.Drawing.Point(286, 571)
        Me.NudRDLat2.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NudRDLat2.Name = "NudRDLat2"
        Me.NudRDLat2.Size = New System.Drawing.Size(40, 19)
        Me.NudRDLat2.TabIndex = 753
        Me.NudRDLat2.Value = New Decimal(New Integer() {42, 0, 0, 0})
        '
        'NudRDLon1
        '
        Me.NudRDLon1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudRDLon1.Location = New System.Drawing.Point(224, 591)
        Me.NudRDLon1.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NudRDLon1.Name = "NudRDLon1"
        Me.NudRDLon1.Size = New System.Drawing.Size(44, 19)
        Me.NudRDLon1.TabIndex = 756
        Me.NudRDLon1.Value = New Decimal(New Integer() {129, 0, 0, 0})
        '
        'NudTrackLength
        '
        Me.NudTrackLength.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudTrackLength.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NudTrackLength.Location = New System.Drawing.Point(555, 485)
        Me.NudTrackLength.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NudTrackLength.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NudTrackLength.Name = "NudTrackLength"
        Me.NudTrackLength.Size = New System.Drawing.Size(77, 19)
        Me.NudTrackLength.TabIndex = 749
        Me.NudTrackLength.Value = New Decimal(New Integer() {4000, 0, 0, 0})
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(268, 575)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(17, 12)
        Me.Label54.TabIndex = 752
        Me.Label54.Text = "度"
        '
        'NudRDLat1
        '
        Me.NudRDLat1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudRDLat1.Location = New System.Drawing.Point(224, 571)
        Me.NudRDLat1.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NudRDLat1.Name = "NudRDLat1"
        Me.NudRDLat1.Size = New System.Drawing.Size(44, 19)
        Me.NudRDLat1.TabIndex = 751
        Me.NudRDLat1.Value = New Decimal(New Integer() {31, 0, 0, 0})
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(356, 488)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(83, 12)
        Me.Label48.TabIndex = 750
        Me.Label48.Text = "航跡の長さ（秒）"
        '
        'NudBMSThrustG
        '
        Me.NudBMSThrustG.DecimalPlaces = 1
        Me.NudBMSThrustG.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudBMSThrustG.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NudBMSThrustG.Location = New System.Drawing.Point(555, 239)
        Me.NudBMSThrustG.Name = "NudBMSThrustG"
        Me.NudBMSThrustG.Size = New System.Drawing.Size(77, 19)
        Me.NudBMSThrustG.TabIndex = 719
        Me.NudBMSThrustG.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(10, 615)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(124, 12)
        Me.Label28.TabIndex = 684
        Me.Label28.Text = "外部レーダーの標高(km)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 595)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(115, 12)
        Me.Label19.TabIndex = 683
        Me.Label19.Text = "外部レーダー配置経度"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 575)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(115, 12)
        Me.Label14.TabIndex = 682
        Me.Label14.Text = "外部レーダー配置緯度"
        '
        'NudRRangeExt
        '
        Me.NudRRangeExt.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudRRangeExt.Location = New System.Drawing.Point(249, 631)
        Me.NudRRangeExt.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NudRRangeExt.Name = "NudRRangeExt"
        Me.NudRRangeExt.Size = New System.Drawing.Size(77, 19)
        Me.NudRRangeExt.TabIndex = 659
        Me.NudRRangeExt.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'NudZR
        '
        Me.NudZR.DecimalPlaces = 2
        Me.NudZR.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudZR.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NudZR.Location = New System.Drawing.Point(249, 611)
        Me.NudZR.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NudZR.Name = "NudZR"
        Me.NudZR.Size = New System.Drawing.Size(77, 19)
        Me.NudZR.TabIndex = 658
        Me.NudZR.Value = New Decimal(New Integer() {60, 0, 0, 131072})
        '
        'NudRRangeSelf
        '
        Me.NudRRangeSelf.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudRRangeSelf.Location = New System.Drawing.Point(249, 551)
        Me.NudRRangeSelf.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NudRRangeSelf.Name = "NudRRangeSelf"
        Me.NudRRangeSelf.Size = New System.Drawing.Size(77, 19)
        Me.NudRRangeSelf.TabIndex = 656
        Me.NudRRangeSelf.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(10, 555)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(148, 12)
        Me.Label30.TabIndex = 686
        Me.Label30.Text = "自己レーダーの探知距離(km)"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(10, 635)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(148, 12)
        Me.Label29.TabIndex = 685
        Me.Label29.Text = "外部レーダーの探知距離(km)"
        '
        'NudHitThresh
        '
        Me.NudHitThresh.DecimalPlaces = 1
        Me.NudHitThresh.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudHitThresh.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NudHitThresh.Location = New System.Drawing.Point(555, 505)
        Me.NudHitThresh.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NudHitThresh.Minimum = New Decimal(New Integer() {10, 0, 0, 65536})
        Me.NudHitThresh.Name = "NudHitThresh"
        Me.NudHitThresh.Size = New System.Drawing.Size(77, 19)
        Me.NudHitThresh.TabIndex = 657
        Me.NudHitThresh.Value = New Decimal(New Integer() {10, 0, 0, 65536})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(133, 497)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 681
        Me.Label2.Text = "レーダーの設定"
        '
        'NudCalcTime
        '
        Me.NudCalcTime.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudCalcTime.Location = New System.Drawing.Point(249, 651)
        Me.NudCalcTime.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NudCalcTime.Name = "NudCalcTime"
        Me.NudCalcTime.Size = New System.Drawing.Size(77, 19)
        Me.NudCalcTime.TabIndex = 660
        Me.NudCalcTime.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(10, 655)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(121, 12)
        Me.Label44.TabIndex = 679
        Me.Label44.Text = "諸元計算所要時間(秒)"
        '
        'Label55
        '
        Me.Label55.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label55.Location = New System.Drawing.Point(2, 490)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(343, 187)
        Me.Label55.TabIndex = 761
        '
        'CHKBoxCity
        '
        Me.CHKBoxCity.AutoSize = True
        Me.CHKBoxCity.Checked = True
        Me.CHKBoxCity.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxCity.Location = New System.Drawing.Point(770, 425)
        Me.CHKBoxCity.Name = "CHKBoxCity"
        Me.CHKBoxCity.Size = New System.Drawing.Size(72, 16)
        Me.CHKBoxCity.TabIndex = 776
        Me.CHKBoxCity.Text = "主要都市"
        Me.CHKBoxCity.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(457, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(99, 12)
        Me.Label7.TabIndex = 731
        Me.Label7.Text = "標的ミサイルの設定"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(356, 263)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 12)
        Me.Label8.TabIndex = 730
        Me.Label8.Text = "弾頭の加速度(G)"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(356, 243)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(129, 12)
        Me.Label22.TabIndex = 729
        Me.Label22.Text = "サイドスラスター加速度(G)"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(356, 123)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(82, 12)
        Me.Label31.TabIndex = 728
        Me.Label31.Text = "初期速度(m/s)"
        '
        'Label52
        '
        Me.Label52.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label52.Location = New System.Drawing.Point(348, 3)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(305, 395)
        Me.Label52.TabIndex = 704
        '
        'NudIMCd
        '
        Me.NudIMCd.DecimalPlaces = 1
        Me.NudIMCd.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudIMCd.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NudIMCd.Location = New System.Drawing.Point(249, 159)
        Me.NudIMCd.Maximum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NudIMCd.Name = "NudIMCd"
        Me.NudIMCd.Size = New System.Drawing.Size(77, 19)
        Me.NudIMCd.TabIndex = 837
        Me.NudIMCd.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 163)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(99, 12)
        Me.Label6.TabIndex = 836
        Me.Label6.Text = "ミサイルの抗力係数"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(11, 423)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(161, 12)
        Me.Label84.TabIndex = 835
        Me.Label84.Text = "比例航法時の制御遅延（ミリ秒）"
        '
        'NudIMDelay
        '
        Me.NudIMDelay.DecimalPlaces = 1
        Me.NudIMDelay.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudIMDelay.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NudIMDelay.Location = New System.Drawing.Point(249, 419)
        Me.NudIMDelay.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NudIMDelay.Name = "NudIMDelay"
        Me.NudIMDelay.Size = New System.Drawing.Size(77, 19)
        Me.NudIMDelay.TabIndex = 834
        Me.NudIMDelay.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(327, 103)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(17, 12)
        Me.Label83.TabIndex = 831
        Me.Label83.Text = "分"
        '
        'NudIMLon2
        '
        Me.NudIMLon2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudIMLon2.Location = New System.Drawing.Point(286, 99)
        Me.NudIMLon2.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NudIMLon2.Name = "NudIMLon2"
        Me.NudIMLon2.Size = New System.Drawing.Size(40, 19)
        Me.NudIMLon2.TabIndex = 830
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(268, 103)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(17, 12)
        Me.Label82.TabIndex = 829
        Me.Label82.Text = "度"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(327, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 825
        Me.Label3.Text = "分"
        '
        'NudIMLat2
        '
        Me.NudIMLat2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudIMLat2.Location = New System.Drawing.Point(286, 79)
        Me.NudIMLat2.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NudIMLat2.Name = "NudIMLat2"
        Me.NudIMLat2.Size = New System.Drawing.Size(40, 19)
        Me.NudIMLat2.TabIndex = 824
        '
        'NudIMLon1
        '
        Me.NudIMLon1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudIMLon1.Location = New System.Drawing.Point(224, 99)
        Me.NudIMLon1.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NudIMLon1.Name = "NudIMLon1"
        Me.NudIMLon1.Size = New System.Drawing.Size(44, 19)
        Me.NudIMLon1.TabIndex = 827
        Me.NudIMLon1.Value = New Decimal(New Integer() {136, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(268, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 823
        Me.Label1.Text = "度"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(10, 143)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(95, 12)
        Me.Label81.TabIndex = 821
        Me.Label81.Text = "ミサイルの質量(kg)"
        '
        'NudIMMass
        '
        Me.NudIMMass.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudIMMass.Location = New System.Drawing.Point(249, 139)
        Me.NudIMMass.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.NudIMMass.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NudIMMass.Name = "NudIMMass"
        Me.NudIMMass.Size = New System.Drawing.Size(77, 19)
        Me.NudIMMass.TabIndex = 820
        Me.NudIMMass.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(10, 143)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(95, 12)
        Me.Label42.TabIndex = 822
        Me.Label42.Text = "ミサイルの質量(kg)"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(10, 123)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(98, 12)
        Me.Label80.TabIndex = 818
        Me.Label80.Text = "ミサイルの直径(cm)"
        '
        'NudIMDiameter
        '
        Me.NudIMDiameter.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudIMDiameter.Location = New System.Drawing.Point(249, 119)
        Me.NudIMDiameter.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NudIMDiameter.Name = "NudIMDiameter"
        Me.NudIMDiameter.Size = New System.Drawing.Size(77, 19)
        Me.NudIMDiameter.TabIndex = 817
        Me.NudIMDiameter.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(10, 123)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(98, 12)
        Me.Label45.TabIndex = 819
        Me.Label45.Text = "ミサイルの直径(cm)"
        '
        'CBoxIM
        '
        Me.CBoxIM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBoxIM.FormattingEnabled = True
        Me.CBoxIM.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.CBoxIM.Items.AddRange(New Object() {"SM-3 Block1A", "SM-3 Block2A", "GBI", "THAAD", "PAC-3", "カスタム（SM-3タイプ）", "カスタム（THAADタイプ）", "カスタム（PAC-3タイプ）"})
        Me.CBoxIM.Location = New System.Drawing.Point(162, 38)
        Me.CBoxIM.Name = "CBoxIM"
        Me.CBoxIM.Size = New System.Drawing.Size(164, 20)
        Me.CBoxIM.TabIndex = 781
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(10, 303)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(149, 12)
        Me.Label79.TabIndex = 816
        Me.Label79.Text = "シーカーの探知可能距離(km)"
        '
        'NudSKRange
        '
        Me.NudSKRange.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudSKRange.Location = New System.Drawing.Point(249, 299)
        Me.NudSKRange.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NudSKRange.Name = "NudSKRange"
        Me.NudSKRange.Size = New System.Drawing.Size(77, 19)
        Me.NudSKRange.TabIndex = 789
        Me.NudSKRange.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(10, 103)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(53, 12)
        Me.Label66.TabIndex = 815
        Me.Label66.Text = "配置経度"
        '
        'NudIMLat1
        '
        Me.NudIMLat1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudIMLat1.Location = New System.Drawing.Point(224, 79)
        Me.NudIMLat1.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NudIMLat1.Name = "NudIMLat1"
        Me.NudIMLat1.Size = New System.Drawing.Size(44, 19)
        Me.NudIMLat1.TabIndex = 782
        Me.NudIMLat1.Value = New Decimal(New Integer() {33, 0, 0, 0})
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(10, 83)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(53, 12)
        Me.Label65.TabIndex = 814
        Me.Label65.Text = "配置緯度"
        '
        'NudHAIM
        '
        Me.NudHAIM.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudHAIM.Location = New System.Drawing.Point(249, 359)
        Me.NudHAIM.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NudHAIM.Name = "NudHAIM"
        Me.NudHAIM.Size = New System.Drawing.Size(77, 19)
        Me.NudHAIM.TabIndex = 794
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(10, 43)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(65, 12)
        Me.Label35.TabIndex = 810
        Me.Label35.Text = "ミサイル選択"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(133, 13)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(99, 12)
        Me.Label53.TabIndex = 809
        Me.Label53.Text = "迎撃ミサイルの設定"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(10, 283)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(146, 12)
        Me.Label78.TabIndex = 808
        Me.Label78.Text = "キネティック弾頭の最大旋回G"
        '
        'NudIMSThrustG
        '
        Me.NudIMSThrustG.DecimalPlaces = 1
        Me.NudIMSThrustG.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudIMSThrustG.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NudIMSThrustG.Location = New System.Drawing.Point(249, 279)
        Me.NudIMSThrustG.Name = "NudIMSThrustG"
        Me.NudIMSThrustG.Size = New System.Drawing.Size(77, 19)
        Me.NudIMSThrustG.TabIndex = 788
        Me.NudIMSThrustG.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(10, 343)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(185, 12)
        Me.Label77.TabIndex = 807
        Me.Label77.Text = "赤外線シーカーの作動可能高度(km)"
        '
        'NudSKAlt
        '
        Me.NudSKAlt.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudSKAlt.Location = New System.Drawing.Point(249, 339)
        Me.NudSKAlt.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NudSKAlt.Name = "NudSKAlt"
        Me.NudSKAlt.Size = New System.Drawing.Size(77, 19)
        Me.NudSKAlt.TabIndex = 792
        Me.NudSKAlt.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(10, 363)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(73, 12)
        Me.Label76.TabIndex = 813
        Me.Label76.Text = "発射方位(度)"
        '
        'NudNGTime
        '
        Me.NudNGTime.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudNGTime.Location = New System.Drawing.Point(249, 219)
        Me.NudNGTime.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NudNGTime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NudNGTime.Name = "NudNGTime"
        Me.NudNGTime.Size = New System.Drawing.Size(77, 19)
        Me.NudNGTime.TabIndex = 785
        Me.NudNGTime.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(10, 63)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(31, 12)
        Me.Label75.TabIndex = 812
        Me.Label75.Text = "タイプ"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(10, 463)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(57, 12)
        Me.Label73.TabIndex = 811
        Me.Label73.Text = "発射モード"
        '
        'LabelIMType
        '
        Me.LabelIMType.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabelIMType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelIMType.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelIMType.ForeColor = System.Drawing.Color.Black
        Me.LabelIMType.Location = New System.Drawing.Point(249, 59)
        Me.LabelIMType.Name = "LabelIMType"
        Me.LabelIMType.Size = New System.Drawing.Size(77, 19)
        Me.LabelIMType.TabIndex = 791
        Me.LabelIMType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(10, 223)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(95, 12)
        Me.Label72.TabIndex = 806
        Me.Label72.Text = "無誘導フェイズ(秒)"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(10, 263)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(131, 12)
        Me.Label71.TabIndex = 805
        Me.Label71.Text = "慣性飛行中の最大旋回G"
        '
        'NudMaxGN
        '
        Me.NudMaxGN.DecimalPlaces = 1
        Me.NudMaxGN.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudMaxGN.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NudMaxGN.Location = New System.Drawing.Point(249, 259)
        Me.NudMaxGN.Name = "NudMaxGN"
        Me.NudMaxGN.Size = New System.Drawing.Size(77, 19)
        Me.NudMaxGN.TabIndex = 787
        Me.NudMaxGN.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(10, 203)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(119, 12)
        Me.Label70.TabIndex = 804
        Me.Label70.Text = "ブースター燃焼時間(秒)"
        '
        'NudIMBstTime
        '
        Me.NudIMBstTime.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudIMBstTime.Location = New System.Drawing.Point(249, 199)
        Me.NudIMBstTime.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NudIMBstTime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NudIMBstTime.Name = "NudIMBstTime"
        Me.NudIMBstTime.Size = New System.Drawing.Size(77, 19)
        Me.NudIMBstTime.TabIndex = 784
        Me.NudIMBstTime.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(10, 383)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(73, 12)
        Me.Label69.TabIndex = 803
        Me.Label69.Text = "発射角度(度)"
        '
        'NudLAIM
        '
        Me.NudLAIM.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudLAIM.Location = New System.Drawing.Point(249, 379)
        Me.NudLAIM.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NudLAIM.Name = "NudLAIM"
        Me.NudLAIM.Size = New System.Drawing.Size(77, 19)
        Me.NudLAIM.TabIndex = 795
        Me.NudLAIM.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(10, 403)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(53, 12)
        Me.Label68.TabIndex = 802
        Me.Label68.Text = "航法定数"
        '
        'NudNConst
        '
        Me.NudNConst.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudNConst.Location = New System.Drawing.Point(249, 399)
        Me.NudNConst.Name = "NudNConst"
        Me.NudNConst.Size = New System.Drawing.Size(77, 19)
        Me.NudNConst.TabIndex = 796
        Me.NudNConst.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'NudMaxSight
        '
        Me.NudMaxSight.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudMaxSight.Location = New System.Drawing.Point(249, 319)
        Me.NudMaxSight.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NudMaxSight.Name = "NudMaxSight"
        Me.NudMaxSight.Size = New System.Drawing.Size(77, 19)
        Me.NudMaxSight.TabIndex = 790
        Me.NudMaxSight.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NudMaxGB
        '
        Me.NudMaxGB.DecimalPlaces = 1
        Me.NudMaxGB.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudMaxGB.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NudMaxGB.Location = New System.Drawing.Point(249, 239)
        Me.NudMaxGB.Name = "NudMaxGB"
        Me.NudMaxGB.Size = New System.Drawing.Size(77, 19)
        Me.NudMaxGB.TabIndex = 786
        Me.NudMaxGB.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(10, 323)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(98, 12)
        Me.Label67.TabIndex = 801
        Me.Label67.Text = "シーカーの視野(度)"
        '
        'NudIMBstG
        '
        Me.NudIMBstG.DecimalPlaces = 1
        Me.NudIMBstG.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudIMBstG.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NudIMBstG.Location = New System.Drawing.Point(249, 179)
        Me.NudIMBstG.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NudIMBstG.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NudIMBstG.Name = "NudIMBstG"
        Me.NudIMBstG.Size = New System.Drawing.Size(77, 19)
        Me.NudIMBstG.TabIndex = 783
        Me.NudIMBstG.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(10, 243)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(107, 12)
        Me.Label64.TabIndex = 800
        Me.Label64.Text = "加速中の最大旋回G"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(10, 183)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(113, 12)
        Me.Label63.TabIndex = 798
        Me.Label63.Text = "ブースターの加速度(G)"
        '
        'Label62
        '
        Me.Label62.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label62.Location = New System.Drawing.Point(2, 3)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(343, 483)
        Me.Label62.TabIndex = 793
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 176)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(113, 12)
        Me.Label11.TabIndex = 799
        Me.Label11.Text = "ブースターの加速度(G)"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(11, 443)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(185, 12)
        Me.Label36.TabIndex = 840
        Me.Label36.Text = "比例航法時の目標検出間隔（ミリ秒）"
        '
        'NudIMSmpItv
        '
        Me.NudIMSmpItv.DecimalPlaces = 1
        Me.NudIMSmpItv.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NudIMSmpItv.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NudIMSmpItv.Location = New System.Drawing.Point(249, 439)
        Me.NudIMSmpItv.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NudIMSmpItv.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NudIMSmpItv.Name = "NudIMSmpItv"
        Me.NudIMSmpItv.Size = New System.Drawing.Size(77, 19)
        Me.NudIMSmpItv.TabIndex = 839
        Me.NudIMSmpItv.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'CBoxClickMode
        '
        Me.CBoxClickMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBoxClickMode.FormattingEnabled = True
        Me.CBoxClickMode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.CBoxClickMode.Items.AddRange(New Object() {"迎撃ミサイル配置", "標的ミサイル配置", "外部レーダー配置", "距離・方位測定", "マップ中心を移動"})
        Me.CBoxClickMode.Location = New System.Drawing.Point(747, 465)
        Me.CBoxClickMode.Name = "CBoxClickMode"
        Me.CBoxClickMode.Size = New System.Drawing.Size(112, 20)
        Me.CBoxClickMode.TabIndex = 842
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(655, 469)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(88, 12)
        Me.Label38.TabIndex = 843
        Me.Label38.Text = "ミニマップクリック時"
        '
        'CHKBoxHUD
        '
        Me.CHKBoxHUD.AutoSize = True
        Me.CHKBoxHUD.Checked = True
        Me.CHKBoxHUD.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxHUD.Location = New System.Drawing.Point(930, 425)
        Me.CHKBoxHUD.Name = "CHKBoxHUD"
        Me.CHKBoxHUD.Size = New System.Drawing.Size(60, 16)
        Me.CHKBoxHUD.TabIndex = 844
        Me.CHKBoxHUD.Text = "方位計"
        Me.CHKBoxHUD.UseVisualStyleBackColor = True
        '
        'ButtonDirectionReset
        '
        Me.ButtonDirectionReset.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonDirectionReset.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonDirectionReset.Location = New System.Drawing.Point(929, 464)
        Me.ButtonDirectionReset.Name = "ButtonDirectionReset"
        Me.ButtonDirectionReset.Size = New System.Drawing.Size(78, 22)
        Me.ButtonDirectionReset.TabIndex = 845
        Me.ButtonDirectionReset.Text = "向きをリセット"
        Me.ButtonDirectionReset.UseVisualStyleBackColor = True
        '
        'CBoxIMLat
        '
        Me.CBoxIMLat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBoxIMLat.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CBoxIMLat.FormattingEnabled = True
        Me.CBoxIMLat.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.CBoxIMLat.Items.AddRange(New Object() {"北緯", "南緯"})
        Me.CBoxIMLat.Location = New System.Drawing.Point(162, 79)
        Me.CBoxIMLat.Name = "CBoxIMLat"
        Me.CBoxIMLat.Size = New System.Drawing.Size(56, 19)
        Me.CBoxIMLat.TabIndex = 846
        '
        'CBoxIMLon
        '
        Me.CBoxIMLon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBoxIMLon.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CBoxIMLon.FormattingEnabled = True
        Me.CBoxIMLon.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.CBoxIMLon.Items.AddRange(New Object() {"東経", "西経"})
        Me.CBoxIMLon.Location = New System.Drawing.Point(162, 99)
        Me.CBoxIMLon.Name = "CBoxIMLon"
        Me.CBoxIMLon.Size = New System.Drawing.Size(56, 19)
        Me.CBoxIMLon.TabIndex = 847
        '
        'CBoxIMLaunch
        '
        Me.CBoxIMLaunch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBoxIMLaunch.FormattingEnabled = True
        Me.CBoxIMLaunch.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.CBoxIMLaunch.Items.AddRange(New Object() {"マニュアル", "オート"})
        Me.CBoxIMLaunch.Location = New System.Drawing.Point(249, 459)
        Me.CBoxIMLaunch.Name = "CBoxIMLaunch"
        Me.CBoxIMLaunch.Size = New System.Drawing.Size(77, 20)
        Me.CBoxIMLaunch.TabIndex = 848
        '
        'CBoxIMControl
        '
        Me.CBoxIMControl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBoxIMControl.FormattingEnabled = True
        Me.CBoxIMControl.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.CBoxIMControl.Items.AddRange(New Object() {"直接管制", "LOR(ローンチオンリモート)", "EOR(エンゲージオンリモート)"})
        Me.CBoxIMControl.Location = New System.Drawing.Point(161, 530)
        Me.CBoxIMControl.Name = "CBoxIMControl"
        Me.CBoxIMControl.Size = New System.Drawing.Size(165, 20)
        Me.CBoxIMControl.TabIndex = 849
        '
        'CBoxBMPhase
        '
        Me.CBoxBMPhase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBoxBMPhase.FormattingEnabled = True
        Me.CBoxBMPhase.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.CBoxBMPhase.Items.AddRange(New Object() {"ブーストフェイズ", "ミッドコースフェイズ", "ターミナルフェイズ"})
        Me.CBoxBMPhase.Location = New System.Drawing.Point(499, 339)
        Me.CBoxBMPhase.Name = "CBoxBMPhase"
        Me.CBoxBMPhase.Size = New System.Drawing.Size(133, 20)
        Me.CBoxBMPhase.TabIndex = 850
        '
        'CBoxRDLon
        '
        Me.CBoxRDLon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBoxRDLon.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CBoxRDLon.FormattingEnabled = True
        Me.CBoxRDLon.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.CBoxRDLon.Items.AddRange(New Object() {"東経", "西経"})
        Me.CBoxRDLon.Location = New System.Drawing.Point(161, 591)
        Me.CBoxRDLon.Name = "CBoxRDLon"
        Me.CBoxRDLon.Size = New System.Drawing.Size(56, 19)
        Me.CBoxRDLon.TabIndex = 854
        '
        'CBoxRDLat
        '
        Me.CBoxRDLat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBoxRDLat.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CBoxRDLat.FormattingEnabled = True
        Me.CBoxRDLat.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.CBoxRDLat.Items.AddRange(New Object() {"北緯", "南緯"})
        Me.CBoxRDLat.Location = New System.Drawing.Point(161, 571)
        Me.CBoxRDLat.Name = "CBoxRDLat"
        Me.CBoxRDLat.Size = New System.Drawing.Size(56, 19)
        Me.CBoxRDLat.TabIndex = 853
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(876, 446)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(53, 12)
        Me.Label60.TabIndex = 855
        Me.Label60.Text = "移動速度"
        '
        'CBoxMoveSpeed
        '
        Me.CBoxMoveSpeed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBoxMoveSpeed.FormattingEnabled = True
        Me.CBoxMoveSpeed.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.CBoxMoveSpeed.Items.AddRange(New Object() {"遅い", "やや遅い", "標準", "やや速い", "速い"})
        Me.CBoxMoveSpeed.Location = New System.Drawing.Point(930, 442)
        Me.CBoxMoveSpeed.Name = "CBoxMoveSpeed"
        Me.CBoxMoveSpeed.Size = New System.Drawing.Size(76, 20)
        Me.CBoxMoveSpeed.TabIndex = 856
        '
        'CHKBoxRotation
        '
        Me.CHKBoxRotation.AutoSize = True
        Me.CHKBoxRotation.Checked = True
        Me.CHKBoxRotation.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHKBoxRotation.Location = New System.Drawing.Point(356, 445)
        Me.CHKBoxRotation.Name = "CHKBoxRotation"
        Me.CHKBoxRotation.Size = New System.Drawing.Size(268, 16)
        Me.CHKBoxRotation.TabIndex = 857
        Me.CHKBoxRotation.Text = "弾道ミサイルに対する地球の自転の影響を考慮する"
        Me.CHKBoxRotation.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 535)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(127, 12)
        Me.Label4.TabIndex = 858
        Me.Label4.Text = "迎撃ミサイルの管制モード"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "mscon"
        Me.SaveFileDialog1.Filter = "初期設定ファイル(*.mscon)|*.mscon"
        '
        'OpenFileDialogReplay
        '
        Me.OpenFileDialogReplay.Filter = "リプレイファイル(*.ms12)|*.ms12|全てのファイル(*.*)|*.*"
        '
        'OpenFileDialogConfig
        '
        Me.OpenFileDialogConfig.Filter = "初期設定ファイル(*.mscon), リプレイファイル(*.ms12)|*.mscon;*.ms12|すべてのファイル(*.*)|*.*"
        '
        'FormStart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1009, 679)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.NudIMLon2)
        Me.Controls.Add(Me.CHKBoxRotation)
        Me.Controls.Add(Me.CBoxMoveSpeed)
        Me.Controls.Add(Me.Label60)
        Me.Controls.Add(Me.CBoxRDLon)
        Me.Controls.Add(Me.CBoxRDLat)
        Me.Controls.Add(Me.CBoxBMLon)
        Me.Controls.Add(Me.CBoxBMLat)
        Me.Controls.Add(Me.CBoxBMPhase)
        Me.Controls.Add(Me.CBoxIMControl)
        Me.Controls.Add(Me.CBoxIMLaunch)
        Me.Controls.Add(Me.CBoxIMLon)
        Me.Controls.Add(Me.CBoxIMLat)
        Me.Controls.Add(Me.ButtonDirectionReset)
        Me.Controls.Add(Me.CHKBoxHUD)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.CBoxClickMode)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.NudIMSmpItv)
        Me.Controls.Add(Me.NudIMCd)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label84)
        Me.Controls.Add(Me.NudIMDelay)
        Me.Controls.Add(Me.Label83)
        Me.Controls.Add(Me.Label82)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.NudIMLat2)
        Me.Controls.Add(Me.NudIMLon1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label81)
        Me.Controls.Add(Me.NudIMMass)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label80)
        Me.Controls.Add(Me.NudIMDiameter)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.CBoxIM)
        Me.Controls.Add(Me.Label79)
        Me.Controls.Add(Me.NudSKRange)
        Me.Controls.Add(Me.Label66)
        Me.Controls.Add(Me.NudIMLat1)
        Me.Controls.Add(Me.Label65)
        Me.Controls.Add(Me.NudHAIM)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.Label78)
        Me.Controls.Add(Me.NudIMSThrustG)
        Me.Controls.Add(Me.Label77)
        Me.Controls.Add(Me.NudSKAlt)
        Me.Controls.Add(Me.Label76)
        Me.Controls.Add(Me.NudNGTime)
        Me.Controls.Add(Me.Label75)
        Me.Controls.Add(Me.Label73)
        Me.Controls.Add(Me.LabelIMType)
        Me.Controls.Add(Me.Label72)
        Me.Controls.Add(Me.Label71)
        Me.Controls.Add(Me.NudMaxGN)
        Me.Controls.Add(Me.Label70)
        Me.Controls.Add(Me.NudIMBstTime)
        Me.Controls.Add(Me.Label69)
        Me.Controls.Add(Me.NudLAIM)
        Me.Controls.Add(Me.Label68)
        Me.Controls.Add(Me.NudNConst)
        Me.Controls.Add(Me.NudMaxSight)
        Me.Controls.Add(Me.NudMaxGB)
        Me.Controls.Add(Me.Label67)
        Me.Controls.Add(Me.NudIMBstG)
        Me.Controls.Add(Me.Label64)
        Me.Controls.Add(Me.Label63)
        Me.Controls.Add(Me.Label62)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.MiniMap)
        Me.Controls.Add(Me.ButtonStart)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.NudBMLon2)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.NudBMLat2)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.NudBMLon1)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.NudBMLat1)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.NudBMMass)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.NudBMDiameter)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.CHKBoxCruise)
        Me.Controls.Add(Me.NudLABM)
        Me.Controls.Add(Me.NudHABM)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.CBoxBM)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.NudBMBstTime)
        Me.Controls.Add(Me.Label58)
        Me.Controls.Add(Me.NudBMBstG)
        Me.Controls.Add(Me.Label57)
        Me.Controls.Add(Me.Label56)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.NudThrustBMRetro)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.NudBMAlt)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.NudThrustBM)
        Me.Controls.Add(Me.NudVIBM)
        Me.Controls.Add(Me.CBoxMoveMode)
        Me.Controls.Add(Me.CHKBoxGuide)
        Me.Controls.Add(Me.ButtonReset)
        Me.Controls.Add(Me.CHKBoxRSphere)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.ButtonLoad)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.CHKBoxAutoTrail)
        Me.Controls.Add(Me.ButtonReplay)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.NudBMCd)
        Me.Controls.Add(Me.CHKBoxDrag)
        Me.Controls.Add(Me.Label61)
        Me.Controls.Add(Me.NudRDLon2)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.NudRDLat2)
        Me.Controls.Add(Me.NudRDLon1)
        Me.Controls.Add(Me.NudTrackLength)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.NudRDLat1)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.NudBMSThrustG)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.NudRRangeExt)
        Me.Controls.Add(Me.NudZR)
        Me.Controls.Add(Me.NudRRangeSelf)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.NudHitThresh)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NudCalcTime)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.CHKBoxCity)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label52)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FormStart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "MDSimulator12"
        CType(Me.MiniMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.NudBMLon2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudBMLat2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudBMLon1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudBMLat1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudBMMass, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudBMDiameter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudLABM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudHABM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudBMBstTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudBMBstG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudThrustBMRetro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudBMAlt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudThrustBM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudVIBM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.NudBMCd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudRDLon2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudRDLat2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudRDLon1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudTrackLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudRDLat1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudBMSThrustG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudRRangeExt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudZR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudRRangeSelf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudHitThresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudCalcTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudIMCd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudIMDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudIMLon2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudIMLat2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudIMLon1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudIMMass, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudIMDiameter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudSKRange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudIMLat1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudHAIM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudIMSThrustG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudSKAlt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudNGTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudMaxGN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudIMBstTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudLAIM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudNConst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudMaxSight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudMaxGB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudIMBstG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudIMSmpItv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class

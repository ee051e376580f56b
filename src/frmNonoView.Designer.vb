Partial Class frmNonoView
    Inherits System.Windows.Forms.Form

    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNonoView))
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.picGraph = New System.Windows.Forms.PictureBox()
        Me.mnuGrphRight = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuFusenInput = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFusenDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cboMinY = New System.Windows.Forms.ComboBox()
        Me.cboMaxY = New System.Windows.Forms.ComboBox()
        Me.lblMaxYLabel = New System.Windows.Forms.Label()
        Me.lblMinYLabel = New System.Windows.Forms.Label()
        Me.picBG = New System.Windows.Forms.PictureBox()
        Me.picYUnit = New System.Windows.Forms.PictureBox()
        Me.picXUnit = New System.Windows.Forms.PictureBox()
        Me.cboAllY = New System.Windows.Forms.ComboBox()
        Me.cmdStartMesure = New System.Windows.Forms.Button()
        Me.tmrRepaint = New System.Windows.Forms.Timer(Me.components)
        Me.hsbGraph = New System.Windows.Forms.HScrollBar()
        Me.cmdStopMesure = New System.Windows.Forms.Button()
        Me.cmdStopGraph = New System.Windows.Forms.Button()
        Me.cmdStartGraph = New System.Windows.Forms.Button()
        Me.cmdSetting = New System.Windows.Forms.Button()
        Me.cmdStartToughMode = New System.Windows.Forms.Button()
        Me.cmdStartDeGas = New System.Windows.Forms.Button()
        Me.lstDataNo = New System.Windows.Forms.ListBox()
        Me.cmdStopToughMode = New System.Windows.Forms.Button()
        Me.cmdStopDeGas = New System.Windows.Forms.Button()
        Me.cmdPort = New System.Windows.Forms.Button()
        Me.cmdSetPoint = New System.Windows.Forms.Button()
        Me.cmdLog = New System.Windows.Forms.Button()
        Me.ttpGraphData = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdZoomP = New System.Windows.Forms.Button()
        Me.cmdZoomM = New System.Windows.Forms.Button()
        Me.cmdZoomN = New System.Windows.Forms.Button()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.dlgWrite = New System.Windows.Forms.SaveFileDialog()
        Me.mnuMenu = New System.Windows.Forms.MenuStrip()
        Me.mnuMenuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuFileSplit1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMenuFileWrite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuFileSplit2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMenuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuViewChange = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuViewSplit1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMenuViewSP = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMenuViewWide = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuViewNormal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuViewNarrow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdViewMode = New System.Windows.Forms.Button()
        Me.fraMeter = New System.Windows.Forms.Panel()
        Me.lblExpValue1 = New System.Windows.Forms.Label()
        Me.lblExpValue2 = New System.Windows.Forms.Label()
        Me.lblExpValue3 = New System.Windows.Forms.Label()
        Me.lblExpValue4 = New System.Windows.Forms.Label()
        Me.lblMeterNo1Label = New System.Windows.Forms.Label()
        Me.lblMeterNo2Label = New System.Windows.Forms.Label()
        Me.lblMeterNo3Label = New System.Windows.Forms.Label()
        Me.lblMeterNo4Label = New System.Windows.Forms.Label()
        Me.mtrTiyoAnalogMeter4 = New TiyoAnalogMeter.TiyoAnalogMeter()
        Me.mtrTiyoAnalogMeter3 = New TiyoAnalogMeter.TiyoAnalogMeter()
        Me.mtrTiyoAnalogMeter2 = New TiyoAnalogMeter.TiyoAnalogMeter()
        Me.mtrTiyoAnalogMeter1 = New TiyoAnalogMeter.TiyoAnalogMeter()
        Me.cmdAdjust = New System.Windows.Forms.Button()
        Me.PicPres = New System.Windows.Forms.PictureBox()
        Me.lblPress2StateDeGas = New System.Windows.Forms.Label()
        Me.lblPress2StateTough = New System.Windows.Forms.Label()
        Me.lblPress3StateDeGas = New System.Windows.Forms.Label()
        Me.lblPress3StateTough = New System.Windows.Forms.Label()
        Me.lblPress4StateDeGas = New System.Windows.Forms.Label()
        Me.lblPress4StateTough = New System.Windows.Forms.Label()
        Me.lblPress1Label = New System.Windows.Forms.Label()
        Me.lblPress3DGS = New System.Windows.Forms.Label()
        Me.lblPress1StateAlarm = New System.Windows.Forms.Label()
        Me.lblPress1StateTough = New System.Windows.Forms.Label()
        Me.lblPress1StateDeGas = New System.Windows.Forms.Label()
        Me.lblPress1ALM = New System.Windows.Forms.Label()
        Me.lblPress1TM = New System.Windows.Forms.Label()
        Me.lblPress2TM = New System.Windows.Forms.Label()
        Me.lblPress1EMI = New System.Windows.Forms.Label()
        Me.lblPress1SP1 = New System.Windows.Forms.Label()
        Me.lblPress2Label = New System.Windows.Forms.Label()
        Me.lblPress2StateAlarm = New System.Windows.Forms.Label()
        Me.lblPress3Label = New System.Windows.Forms.Label()
        Me.lblPress3StateAlarm = New System.Windows.Forms.Label()
        Me.lblPress4Label = New System.Windows.Forms.Label()
        Me.lblPress4StateAlarm = New System.Windows.Forms.Label()
        Me.lblPress4Value = New System.Windows.Forms.Label()
        Me.lblPress2ALM = New System.Windows.Forms.Label()
        Me.lblPress2EMI = New System.Windows.Forms.Label()
        Me.lblPress2SP1 = New System.Windows.Forms.Label()
        Me.lblPress3EMI = New System.Windows.Forms.Label()
        Me.lblPress3SP1 = New System.Windows.Forms.Label()
        Me.lblPress3TM = New System.Windows.Forms.Label()
        Me.lblPress3SP2 = New System.Windows.Forms.Label()
        Me.lblPress4TM = New System.Windows.Forms.Label()
        Me.lblPress4DGS = New System.Windows.Forms.Label()
        Me.lblPress4SP2 = New System.Windows.Forms.Label()
        Me.lblPress1DGS = New System.Windows.Forms.Label()
        Me.lblPress1SP2 = New System.Windows.Forms.Label()
        Me.lblPress2DGS = New System.Windows.Forms.Label()
        Me.lblPress2SP2 = New System.Windows.Forms.Label()
        Me.lblPress4EMI = New System.Windows.Forms.Label()
        Me.lblPress4SP1 = New System.Windows.Forms.Label()
        Me.lblPress3ALM = New System.Windows.Forms.Label()
        Me.lblPress4ALM = New System.Windows.Forms.Label()
        Me.lblPress1Value = New System.Windows.Forms.Label()
        Me.lblPress2Value = New System.Windows.Forms.Label()
        Me.lblPress3Value = New System.Windows.Forms.Label()
        Me.fraPress = New System.Windows.Forms.Panel()
        Me.lblPress1WNG = New System.Windows.Forms.Label()
        Me.lblPress2WNG = New System.Windows.Forms.Label()
        Me.lblPress3WNG = New System.Windows.Forms.Label()
        Me.lblPress4WNG = New System.Windows.Forms.Label()
        CType(Me.picGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuGrphRight.SuspendLayout()
        CType(Me.picBG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picYUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picXUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuMenu.SuspendLayout()
        Me.fraMeter.SuspendLayout()
        CType(Me.mtrTiyoAnalogMeter4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mtrTiyoAnalogMeter3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mtrTiyoAnalogMeter2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mtrTiyoAnalogMeter1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicPres, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPress.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(456, 384)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(128, 24)
        Me.cmdClose.TabIndex = 0
        Me.cmdClose.Text = "終了"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'picGraph
        '
        Me.picGraph.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picGraph.BackColor = System.Drawing.Color.Black
        Me.picGraph.ContextMenuStrip = Me.mnuGrphRight
        Me.picGraph.ErrorImage = Nothing
        Me.picGraph.InitialImage = Nothing
        Me.picGraph.Location = New System.Drawing.Point(176, 40)
        Me.picGraph.Name = "picGraph"
        Me.picGraph.Size = New System.Drawing.Size(368, 240)
        Me.picGraph.TabIndex = 1
        Me.picGraph.TabStop = False
        '
        'mnuGrphRight
        '
        Me.mnuGrphRight.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mnuGrphRight.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFusenInput, Me.mnuFusenDelete})
        Me.mnuGrphRight.Name = "ContextMenuStrip1"
        Me.mnuGrphRight.Size = New System.Drawing.Size(115, 48)
        '
        'mnuFusenInput
        '
        Me.mnuFusenInput.Name = "mnuFusenInput"
        Me.mnuFusenInput.Size = New System.Drawing.Size(114, 22)
        Me.mnuFusenInput.Text = "メモ入力"
        Me.mnuFusenInput.Visible = False
        '
        'mnuFusenDelete
        '
        Me.mnuFusenDelete.Name = "mnuFusenDelete"
        Me.mnuFusenDelete.Size = New System.Drawing.Size(114, 22)
        Me.mnuFusenDelete.Text = "メモ削除"
        Me.mnuFusenDelete.Visible = False
        '
        'cboMinY
        '
        Me.cboMinY.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboMinY.AutoCompleteCustomSource.AddRange(New String() {"4", "3", "2", "1", "0", "-1", "-2", "-3", "-4", "-5", "-6", "-7", "-8"})
        Me.cboMinY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMinY.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.cboMinY.FormattingEnabled = True
        Me.cboMinY.Items.AddRange(New Object() {"+4", "+3", "+2", "+1", "00", "-1", "-2", "-3", "-4", "-5", "-6", "-7", "-8", "-9", "-10"})
        Me.cboMinY.Location = New System.Drawing.Point(56, 272)
        Me.cboMinY.Name = "cboMinY"
        Me.cboMinY.Size = New System.Drawing.Size(48, 20)
        Me.cboMinY.TabIndex = 5
        '
        'cboMaxY
        '
        Me.cboMaxY.AutoCompleteCustomSource.AddRange(New String() {"4", "3", "2", "1", "0", "-1", "-2", "-3", "-4", "-5", "-6", "-7", "-8"})
        Me.cboMaxY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMaxY.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.cboMaxY.FormattingEnabled = True
        Me.cboMaxY.Items.AddRange(New Object() {"+5", "+4", "+3", "+2", "+1", "00", "-1", "-2", "-3", "-4", "-5", "-6", "-7", "-8", "-9"})
        Me.cboMaxY.Location = New System.Drawing.Point(56, 32)
        Me.cboMaxY.Name = "cboMaxY"
        Me.cboMaxY.Size = New System.Drawing.Size(48, 20)
        Me.cboMaxY.TabIndex = 3
        '
        'lblMaxYLabel
        '
        Me.lblMaxYLabel.AutoSize = True
        Me.lblMaxYLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.lblMaxYLabel.Location = New System.Drawing.Point(32, 36)
        Me.lblMaxYLabel.Name = "lblMaxYLabel"
        Me.lblMaxYLabel.Size = New System.Drawing.Size(26, 12)
        Me.lblMaxYLabel.TabIndex = 2
        Me.lblMaxYLabel.Text = "1.0E"
        '
        'lblMinYLabel
        '
        Me.lblMinYLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMinYLabel.AutoSize = True
        Me.lblMinYLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.lblMinYLabel.Location = New System.Drawing.Point(32, 276)
        Me.lblMinYLabel.Name = "lblMinYLabel"
        Me.lblMinYLabel.Size = New System.Drawing.Size(26, 12)
        Me.lblMinYLabel.TabIndex = 4
        Me.lblMinYLabel.Text = "1.0E"
        '
        'picBG
        '
        Me.picBG.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picBG.BackColor = System.Drawing.Color.Black
        Me.picBG.ErrorImage = Nothing
        Me.picBG.InitialImage = Nothing
        Me.picBG.Location = New System.Drawing.Point(112, 24)
        Me.picBG.Name = "picBG"
        Me.picBG.Size = New System.Drawing.Size(472, 296)
        Me.picBG.TabIndex = 9
        Me.picBG.TabStop = False
        '
        'picYUnit
        '
        Me.picYUnit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picYUnit.ErrorImage = Nothing
        Me.picYUnit.InitialImage = Nothing
        Me.picYUnit.Location = New System.Drawing.Point(88, 40)
        Me.picYUnit.Name = "picYUnit"
        Me.picYUnit.Size = New System.Drawing.Size(24, 240)
        Me.picYUnit.TabIndex = 10
        Me.picYUnit.TabStop = False
        '
        'picXUnit
        '
        Me.picXUnit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picXUnit.ErrorImage = Nothing
        Me.picXUnit.InitialImage = Nothing
        Me.picXUnit.Location = New System.Drawing.Point(112, 336)
        Me.picXUnit.Name = "picXUnit"
        Me.picXUnit.Size = New System.Drawing.Size(472, 24)
        Me.picXUnit.TabIndex = 11
        Me.picXUnit.TabStop = False
        '
        'cboAllY
        '
        Me.cboAllY.AutoCompleteCustomSource.AddRange(New String() {"4", "3", "2", "1", "0", "-1", "-2", "-3", "-4", "-5", "-6", "-7", "-8"})
        Me.cboAllY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAllY.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.cboAllY.FormattingEnabled = True
        Me.cboAllY.Items.AddRange(New Object() {"+5", "+4", "+3", "+2", "+1", "00", "-1", "-2", "-3", "-4", "-5", "-6", "-7", "-8", "-9", "-10"})
        Me.cboAllY.Location = New System.Drawing.Point(0, 16)
        Me.cboAllY.Name = "cboAllY"
        Me.cboAllY.Size = New System.Drawing.Size(48, 20)
        Me.cboAllY.TabIndex = 1
        Me.cboAllY.Visible = False
        '
        'cmdStartMesure
        '
        Me.cmdStartMesure.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdStartMesure.Location = New System.Drawing.Point(40, 360)
        Me.cmdStartMesure.Name = "cmdStartMesure"
        Me.cmdStartMesure.Size = New System.Drawing.Size(104, 24)
        Me.cmdStartMesure.TabIndex = 15
        Me.cmdStartMesure.Text = "測定開始"
        Me.cmdStartMesure.UseVisualStyleBackColor = True
        '
        'tmrRepaint
        '
        Me.tmrRepaint.Interval = 500
        '
        'hsbGraph
        '
        Me.hsbGraph.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.hsbGraph.LargeChange = 61
        Me.hsbGraph.Location = New System.Drawing.Point(112, 320)
        Me.hsbGraph.Maximum = 60
        Me.hsbGraph.Name = "hsbGraph"
        Me.hsbGraph.Size = New System.Drawing.Size(472, 16)
        Me.hsbGraph.TabIndex = 6
        Me.hsbGraph.Value = 1
        '
        'cmdStopMesure
        '
        Me.cmdStopMesure.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdStopMesure.Location = New System.Drawing.Point(40, 384)
        Me.cmdStopMesure.Name = "cmdStopMesure"
        Me.cmdStopMesure.Size = New System.Drawing.Size(104, 24)
        Me.cmdStopMesure.TabIndex = 16
        Me.cmdStopMesure.Text = "測定停止"
        Me.cmdStopMesure.UseVisualStyleBackColor = True
        '
        'cmdStopGraph
        '
        Me.cmdStopGraph.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdStopGraph.Location = New System.Drawing.Point(344, 384)
        Me.cmdStopGraph.Name = "cmdStopGraph"
        Me.cmdStopGraph.Size = New System.Drawing.Size(96, 24)
        Me.cmdStopGraph.TabIndex = 22
        Me.cmdStopGraph.Text = "圧力取得停止"
        Me.cmdStopGraph.UseVisualStyleBackColor = True
        '
        'cmdStartGraph
        '
        Me.cmdStartGraph.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdStartGraph.Location = New System.Drawing.Point(344, 360)
        Me.cmdStartGraph.Name = "cmdStartGraph"
        Me.cmdStartGraph.Size = New System.Drawing.Size(96, 24)
        Me.cmdStartGraph.TabIndex = 21
        Me.cmdStartGraph.Text = "圧力取得開始"
        Me.cmdStartGraph.UseVisualStyleBackColor = True
        '
        'cmdSetting
        '
        Me.cmdSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSetting.Location = New System.Drawing.Point(456, 360)
        Me.cmdSetting.Name = "cmdSetting"
        Me.cmdSetting.Size = New System.Drawing.Size(88, 24)
        Me.cmdSetting.TabIndex = 23
        Me.cmdSetting.Text = "タフゲージ設定"
        Me.cmdSetting.UseVisualStyleBackColor = True
        '
        'cmdStartToughMode
        '
        Me.cmdStartToughMode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdStartToughMode.Location = New System.Drawing.Point(152, 360)
        Me.cmdStartToughMode.Name = "cmdStartToughMode"
        Me.cmdStartToughMode.Size = New System.Drawing.Size(88, 24)
        Me.cmdStartToughMode.TabIndex = 17
        Me.cmdStartToughMode.Text = "タフモード開始"
        Me.cmdStartToughMode.UseVisualStyleBackColor = True
        '
        'cmdStartDeGas
        '
        Me.cmdStartDeGas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdStartDeGas.Location = New System.Drawing.Point(248, 360)
        Me.cmdStartDeGas.Name = "cmdStartDeGas"
        Me.cmdStartDeGas.Size = New System.Drawing.Size(88, 24)
        Me.cmdStartDeGas.TabIndex = 19
        Me.cmdStartDeGas.Text = "デガス開始"
        Me.cmdStartDeGas.UseVisualStyleBackColor = True
        '
        'lstDataNo
        '
        Me.lstDataNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstDataNo.FormattingEnabled = True
        Me.lstDataNo.ItemHeight = 12
        Me.lstDataNo.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.lstDataNo.Location = New System.Drawing.Point(8, 352)
        Me.lstDataNo.Name = "lstDataNo"
        Me.lstDataNo.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstDataNo.Size = New System.Drawing.Size(24, 52)
        Me.lstDataNo.TabIndex = 13
        '
        'cmdStopToughMode
        '
        Me.cmdStopToughMode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdStopToughMode.Location = New System.Drawing.Point(152, 384)
        Me.cmdStopToughMode.Name = "cmdStopToughMode"
        Me.cmdStopToughMode.Size = New System.Drawing.Size(88, 24)
        Me.cmdStopToughMode.TabIndex = 18
        Me.cmdStopToughMode.Text = "タフモード停止"
        Me.cmdStopToughMode.UseVisualStyleBackColor = True
        '
        'cmdStopDeGas
        '
        Me.cmdStopDeGas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdStopDeGas.Location = New System.Drawing.Point(248, 384)
        Me.cmdStopDeGas.Name = "cmdStopDeGas"
        Me.cmdStopDeGas.Size = New System.Drawing.Size(88, 24)
        Me.cmdStopDeGas.TabIndex = 20
        Me.cmdStopDeGas.Text = "デガス停止"
        Me.cmdStopDeGas.UseVisualStyleBackColor = True
        '
        'cmdPort
        '
        Me.cmdPort.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPort.Location = New System.Drawing.Point(8, 320)
        Me.cmdPort.Name = "cmdPort"
        Me.cmdPort.Size = New System.Drawing.Size(88, 24)
        Me.cmdPort.TabIndex = 14
        Me.cmdPort.Text = "Viewer設定"
        Me.cmdPort.UseVisualStyleBackColor = True
        '
        'cmdSetPoint
        '
        Me.cmdSetPoint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSetPoint.Location = New System.Drawing.Point(8, 219)
        Me.cmdSetPoint.Name = "cmdSetPoint"
        Me.cmdSetPoint.Size = New System.Drawing.Size(80, 24)
        Me.cmdSetPoint.TabIndex = 11
        Me.cmdSetPoint.Text = "SP表示"
        Me.cmdSetPoint.UseVisualStyleBackColor = True
        '
        'cmdLog
        '
        Me.cmdLog.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLog.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdLog.Location = New System.Drawing.Point(456, 336)
        Me.cmdLog.Name = "cmdLog"
        Me.cmdLog.Size = New System.Drawing.Size(128, 24)
        Me.cmdLog.TabIndex = 10
        Me.cmdLog.Text = "過去ログ参照"
        Me.cmdLog.UseVisualStyleBackColor = True
        '
        'ttpGraphData
        '
        Me.ttpGraphData.InitialDelay = 500
        Me.ttpGraphData.ReshowDelay = 100
        '
        'cmdZoomP
        '
        Me.cmdZoomP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdZoomP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdZoomP.Location = New System.Drawing.Point(112, 336)
        Me.cmdZoomP.Name = "cmdZoomP"
        Me.cmdZoomP.Size = New System.Drawing.Size(24, 24)
        Me.cmdZoomP.TabIndex = 7
        Me.cmdZoomP.Text = "＋"
        Me.cmdZoomP.UseVisualStyleBackColor = True
        '
        'cmdZoomM
        '
        Me.cmdZoomM.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdZoomM.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdZoomM.Location = New System.Drawing.Point(160, 336)
        Me.cmdZoomM.Name = "cmdZoomM"
        Me.cmdZoomM.Size = New System.Drawing.Size(24, 24)
        Me.cmdZoomM.TabIndex = 9
        Me.cmdZoomM.Text = "－"
        Me.cmdZoomM.UseVisualStyleBackColor = True
        '
        'cmdZoomN
        '
        Me.cmdZoomN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdZoomN.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdZoomN.Location = New System.Drawing.Point(136, 336)
        Me.cmdZoomN.Name = "cmdZoomN"
        Me.cmdZoomN.Size = New System.Drawing.Size(24, 24)
        Me.cmdZoomN.TabIndex = 8
        Me.cmdZoomN.Text = "□"
        Me.cmdZoomN.UseVisualStyleBackColor = True
        '
        'dlgOpen
        '
        Me.dlgOpen.DefaultExt = "nnv"
        Me.dlgOpen.Filter = "NonoViewデータファイル(*.nnv)|*.nnv|AutoSaveファイル(*.txt)|*.txt|すべてのファイル(" & _
            "*.*)|*.*"
        '
        'dlgSave
        '
        Me.dlgSave.DefaultExt = "nnv"
        Me.dlgSave.Filter = "NonoViewデータファイル(*.nnv)|*.nnv|すべてのファイル(*.*)|*.*"
        '
        'dlgWrite
        '
        Me.dlgWrite.DefaultExt = "csv"
        Me.dlgWrite.Filter = "カンマ区切りテキストファイル(*.csv)|*.CSV|すべてのファイル(*.*)|*.*"
        '
        'mnuMenu
        '
        Me.mnuMenu.BackColor = System.Drawing.SystemColors.Menu
        Me.mnuMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMenuFile, Me.mnuMenuView, Me.mnuMenuHelp})
        Me.mnuMenu.Location = New System.Drawing.Point(0, 0)
        Me.mnuMenu.Name = "mnuMenu"
        Me.mnuMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.mnuMenu.Size = New System.Drawing.Size(592, 26)
        Me.mnuMenu.TabIndex = 27
        Me.mnuMenu.Text = "TG100 Viewer Menu"
        '
        'mnuMenuFile
        '
        Me.mnuMenuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMenuFileOpen, Me.mnuMenuFileSave, Me.mnuMenuFileSplit1, Me.mnuMenuFileWrite, Me.mnuMenuFileSplit2, Me.mnuMenuFileExit})
        Me.mnuMenuFile.Name = "mnuMenuFile"
        Me.mnuMenuFile.ShortcutKeyDisplayString = ""
        Me.mnuMenuFile.Size = New System.Drawing.Size(85, 22)
        Me.mnuMenuFile.Text = "ファイル(&F)"
        '
        'mnuMenuFileOpen
        '
        Me.mnuMenuFileOpen.Name = "mnuMenuFileOpen"
        Me.mnuMenuFileOpen.Size = New System.Drawing.Size(202, 22)
        Me.mnuMenuFileOpen.Text = "開く(&O)..."
        '
        'mnuMenuFileSave
        '
        Me.mnuMenuFileSave.Name = "mnuMenuFileSave"
        Me.mnuMenuFileSave.Size = New System.Drawing.Size(202, 22)
        Me.mnuMenuFileSave.Text = "名前を付けて保存(&S)..."
        '
        'mnuMenuFileSplit1
        '
        Me.mnuMenuFileSplit1.Name = "mnuMenuFileSplit1"
        Me.mnuMenuFileSplit1.Size = New System.Drawing.Size(199, 6)
        '
        'mnuMenuFileWrite
        '
        Me.mnuMenuFileWrite.Name = "mnuMenuFileWrite"
        Me.mnuMenuFileWrite.Size = New System.Drawing.Size(202, 22)
        Me.mnuMenuFileWrite.Text = "CSV形式で出力(&C)..."
        '
        'mnuMenuFileSplit2
        '
        Me.mnuMenuFileSplit2.Name = "mnuMenuFileSplit2"
        Me.mnuMenuFileSplit2.Size = New System.Drawing.Size(199, 6)
        '
        'mnuMenuFileExit
        '
        Me.mnuMenuFileExit.Name = "mnuMenuFileExit"
        Me.mnuMenuFileExit.Size = New System.Drawing.Size(202, 22)
        Me.mnuMenuFileExit.Text = "終了(&X)"
        '
        'mnuMenuView
        '
        Me.mnuMenuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMenuViewChange, Me.mnuMenuViewSplit1, Me.mnuMenuViewSP, Me.ToolStripMenuItem1, Me.mnuMenuViewWide, Me.mnuMenuViewNormal, Me.mnuMenuViewNarrow})
        Me.mnuMenuView.Name = "mnuMenuView"
        Me.mnuMenuView.Size = New System.Drawing.Size(62, 22)
        Me.mnuMenuView.Text = "表示(&V)"
        '
        'mnuMenuViewChange
        '
        Me.mnuMenuViewChange.Name = "mnuMenuViewChange"
        Me.mnuMenuViewChange.Size = New System.Drawing.Size(202, 22)
        Me.mnuMenuViewChange.Text = "表示切替(&V)"
        '
        'mnuMenuViewSplit1
        '
        Me.mnuMenuViewSplit1.Name = "mnuMenuViewSplit1"
        Me.mnuMenuViewSplit1.Size = New System.Drawing.Size(199, 6)
        '
        'mnuMenuViewSP
        '
        Me.mnuMenuViewSP.Name = "mnuMenuViewSP"
        Me.mnuMenuViewSP.Size = New System.Drawing.Size(202, 22)
        Me.mnuMenuViewSP.Text = "セットポイント表示(&S)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(199, 6)
        '
        'mnuMenuViewWide
        '
        Me.mnuMenuViewWide.Name = "mnuMenuViewWide"
        Me.mnuMenuViewWide.Size = New System.Drawing.Size(202, 22)
        Me.mnuMenuViewWide.Text = "拡大(&+)"
        '
        'mnuMenuViewNormal
        '
        Me.mnuMenuViewNormal.Name = "mnuMenuViewNormal"
        Me.mnuMenuViewNormal.Size = New System.Drawing.Size(202, 22)
        Me.mnuMenuViewNormal.Text = "標準の表示(&*)"
        '
        'mnuMenuViewNarrow
        '
        Me.mnuMenuViewNarrow.Name = "mnuMenuViewNarrow"
        Me.mnuMenuViewNarrow.Size = New System.Drawing.Size(202, 22)
        Me.mnuMenuViewNarrow.Text = "縮小(&-)"
        '
        'mnuMenuHelp
        '
        Me.mnuMenuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMenuHelpAbout})
        Me.mnuMenuHelp.Name = "mnuMenuHelp"
        Me.mnuMenuHelp.Size = New System.Drawing.Size(75, 22)
        Me.mnuMenuHelp.Text = "ヘルプ(&H)"
        '
        'mnuMenuHelpAbout
        '
        Me.mnuMenuHelpAbout.Name = "mnuMenuHelpAbout"
        Me.mnuMenuHelpAbout.Size = New System.Drawing.Size(247, 22)
        Me.mnuMenuHelpAbout.Text = "TGViewerのバージョン情報(&A)"
        '
        'cmdViewMode
        '
        Me.cmdViewMode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdViewMode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdViewMode.Location = New System.Drawing.Point(8, 243)
        Me.cmdViewMode.Name = "cmdViewMode"
        Me.cmdViewMode.Size = New System.Drawing.Size(80, 24)
        Me.cmdViewMode.TabIndex = 12
        Me.cmdViewMode.Text = "表示切替"
        Me.cmdViewMode.UseVisualStyleBackColor = True
        '
        'fraMeter
        '
        Me.fraMeter.Controls.Add(Me.lblExpValue1)
        Me.fraMeter.Controls.Add(Me.lblExpValue2)
        Me.fraMeter.Controls.Add(Me.lblExpValue3)
        Me.fraMeter.Controls.Add(Me.lblExpValue4)
        Me.fraMeter.Controls.Add(Me.lblMeterNo1Label)
        Me.fraMeter.Controls.Add(Me.lblMeterNo2Label)
        Me.fraMeter.Controls.Add(Me.lblMeterNo3Label)
        Me.fraMeter.Controls.Add(Me.lblMeterNo4Label)
        Me.fraMeter.Controls.Add(Me.mtrTiyoAnalogMeter4)
        Me.fraMeter.Controls.Add(Me.mtrTiyoAnalogMeter3)
        Me.fraMeter.Controls.Add(Me.mtrTiyoAnalogMeter2)
        Me.fraMeter.Controls.Add(Me.mtrTiyoAnalogMeter1)
        Me.fraMeter.Location = New System.Drawing.Point(112, 24)
        Me.fraMeter.Name = "fraMeter"
        Me.fraMeter.Size = New System.Drawing.Size(472, 312)
        Me.fraMeter.TabIndex = 26
        Me.fraMeter.Visible = False
        '
        'lblExpValue1
        '
        Me.lblExpValue1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblExpValue1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblExpValue1.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblExpValue1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExpValue1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblExpValue1.Location = New System.Drawing.Point(176, 16)
        Me.lblExpValue1.Name = "lblExpValue1"
        Me.lblExpValue1.Size = New System.Drawing.Size(49, 24)
        Me.lblExpValue1.TabIndex = 1
        Me.lblExpValue1.Text = "---"
        Me.lblExpValue1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblExpValue2
        '
        Me.lblExpValue2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblExpValue2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblExpValue2.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblExpValue2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExpValue2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblExpValue2.Location = New System.Drawing.Point(408, 16)
        Me.lblExpValue2.Name = "lblExpValue2"
        Me.lblExpValue2.Size = New System.Drawing.Size(49, 24)
        Me.lblExpValue2.TabIndex = 3
        Me.lblExpValue2.Text = "---"
        Me.lblExpValue2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblExpValue3
        '
        Me.lblExpValue3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblExpValue3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblExpValue3.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblExpValue3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExpValue3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblExpValue3.Location = New System.Drawing.Point(176, 168)
        Me.lblExpValue3.Name = "lblExpValue3"
        Me.lblExpValue3.Size = New System.Drawing.Size(49, 24)
        Me.lblExpValue3.TabIndex = 5
        Me.lblExpValue3.Text = "---"
        Me.lblExpValue3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblExpValue4
        '
        Me.lblExpValue4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblExpValue4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblExpValue4.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblExpValue4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExpValue4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblExpValue4.Location = New System.Drawing.Point(408, 168)
        Me.lblExpValue4.Name = "lblExpValue4"
        Me.lblExpValue4.Size = New System.Drawing.Size(49, 24)
        Me.lblExpValue4.TabIndex = 7
        Me.lblExpValue4.Text = "---"
        Me.lblExpValue4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMeterNo1Label
        '
        Me.lblMeterNo1Label.AutoSize = True
        Me.lblMeterNo1Label.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Bold)
        Me.lblMeterNo1Label.Location = New System.Drawing.Point(8, 8)
        Me.lblMeterNo1Label.Name = "lblMeterNo1Label"
        Me.lblMeterNo1Label.Size = New System.Drawing.Size(58, 24)
        Me.lblMeterNo1Label.TabIndex = 0
        Me.lblMeterNo1Label.Text = "No.1"
        '
        'lblMeterNo2Label
        '
        Me.lblMeterNo2Label.AutoSize = True
        Me.lblMeterNo2Label.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Bold)
        Me.lblMeterNo2Label.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblMeterNo2Label.Location = New System.Drawing.Point(240, 8)
        Me.lblMeterNo2Label.Name = "lblMeterNo2Label"
        Me.lblMeterNo2Label.Size = New System.Drawing.Size(58, 24)
        Me.lblMeterNo2Label.TabIndex = 2
        Me.lblMeterNo2Label.Text = "No.2"
        '
        'lblMeterNo3Label
        '
        Me.lblMeterNo3Label.AutoSize = True
        Me.lblMeterNo3Label.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Bold)
        Me.lblMeterNo3Label.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblMeterNo3Label.Location = New System.Drawing.Point(8, 160)
        Me.lblMeterNo3Label.Name = "lblMeterNo3Label"
        Me.lblMeterNo3Label.Size = New System.Drawing.Size(58, 24)
        Me.lblMeterNo3Label.TabIndex = 4
        Me.lblMeterNo3Label.Text = "No.3"
        '
        'lblMeterNo4Label
        '
        Me.lblMeterNo4Label.AutoSize = True
        Me.lblMeterNo4Label.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Bold)
        Me.lblMeterNo4Label.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblMeterNo4Label.Location = New System.Drawing.Point(240, 160)
        Me.lblMeterNo4Label.Name = "lblMeterNo4Label"
        Me.lblMeterNo4Label.Size = New System.Drawing.Size(58, 24)
        Me.lblMeterNo4Label.TabIndex = 6
        Me.lblMeterNo4Label.Text = "No.4"
        '
        'mtrTiyoAnalogMeter4
        '
        Me.mtrTiyoAnalogMeter4.ErrorImage = Nothing
        Me.mtrTiyoAnalogMeter4.Image = CType(resources.GetObject("mtrTiyoAnalogMeter4.Image"), System.Drawing.Image)
        Me.mtrTiyoAnalogMeter4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.mtrTiyoAnalogMeter4.InitialImage = Nothing
        Me.mtrTiyoAnalogMeter4.Location = New System.Drawing.Point(240, 160)
        Me.mtrTiyoAnalogMeter4.MinimumSize = New System.Drawing.Size(41, 43)
        Me.mtrTiyoAnalogMeter4.Name = "mtrTiyoAnalogMeter4"
        Me.mtrTiyoAnalogMeter4.Size = New System.Drawing.Size(224, 144)
        Me.mtrTiyoAnalogMeter4.TabIndex = 3
        Me.mtrTiyoAnalogMeter4.TabStop = False
        Me.mtrTiyoAnalogMeter4.Value = 0.0R
        '
        'mtrTiyoAnalogMeter3
        '
        Me.mtrTiyoAnalogMeter3.ErrorImage = Nothing
        Me.mtrTiyoAnalogMeter3.Image = CType(resources.GetObject("mtrTiyoAnalogMeter3.Image"), System.Drawing.Image)
        Me.mtrTiyoAnalogMeter3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.mtrTiyoAnalogMeter3.InitialImage = Nothing
        Me.mtrTiyoAnalogMeter3.Location = New System.Drawing.Point(8, 160)
        Me.mtrTiyoAnalogMeter3.MinimumSize = New System.Drawing.Size(41, 43)
        Me.mtrTiyoAnalogMeter3.Name = "mtrTiyoAnalogMeter3"
        Me.mtrTiyoAnalogMeter3.Size = New System.Drawing.Size(224, 144)
        Me.mtrTiyoAnalogMeter3.TabIndex = 2
        Me.mtrTiyoAnalogMeter3.TabStop = False
        Me.mtrTiyoAnalogMeter3.Value = 0.0R
        '
        'mtrTiyoAnalogMeter2
        '
        Me.mtrTiyoAnalogMeter2.ErrorImage = Nothing
        Me.mtrTiyoAnalogMeter2.Image = CType(resources.GetObject("mtrTiyoAnalogMeter2.Image"), System.Drawing.Image)
        Me.mtrTiyoAnalogMeter2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.mtrTiyoAnalogMeter2.InitialImage = Nothing
        Me.mtrTiyoAnalogMeter2.Location = New System.Drawing.Point(240, 8)
        Me.mtrTiyoAnalogMeter2.MinimumSize = New System.Drawing.Size(41, 43)
        Me.mtrTiyoAnalogMeter2.Name = "mtrTiyoAnalogMeter2"
        Me.mtrTiyoAnalogMeter2.Size = New System.Drawing.Size(224, 144)
        Me.mtrTiyoAnalogMeter2.TabIndex = 1
        Me.mtrTiyoAnalogMeter2.TabStop = False
        Me.mtrTiyoAnalogMeter2.Value = 0.0R
        '
        'mtrTiyoAnalogMeter1
        '
        Me.mtrTiyoAnalogMeter1.ErrorImage = Nothing
        Me.mtrTiyoAnalogMeter1.Image = CType(resources.GetObject("mtrTiyoAnalogMeter1.Image"), System.Drawing.Image)
        Me.mtrTiyoAnalogMeter1.InitialImage = Nothing
        Me.mtrTiyoAnalogMeter1.Location = New System.Drawing.Point(8, 8)
        Me.mtrTiyoAnalogMeter1.MinimumSize = New System.Drawing.Size(41, 43)
        Me.mtrTiyoAnalogMeter1.Name = "mtrTiyoAnalogMeter1"
        Me.mtrTiyoAnalogMeter1.Size = New System.Drawing.Size(224, 144)
        Me.mtrTiyoAnalogMeter1.TabIndex = 0
        Me.mtrTiyoAnalogMeter1.TabStop = False
        Me.mtrTiyoAnalogMeter1.Value = 0.0R
        '
        'cmdAdjust
        '
        Me.cmdAdjust.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAdjust.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAdjust.Location = New System.Drawing.Point(544, 360)
        Me.cmdAdjust.Name = "cmdAdjust"
        Me.cmdAdjust.Size = New System.Drawing.Size(40, 24)
        Me.cmdAdjust.TabIndex = 24
        Me.cmdAdjust.Text = "調整"
        Me.cmdAdjust.UseVisualStyleBackColor = True
        '
        'PicPres
        '
        Me.PicPres.BackColor = System.Drawing.Color.Transparent
        Me.PicPres.Location = New System.Drawing.Point(0, 0)
        Me.PicPres.Name = "PicPres"
        Me.PicPres.Size = New System.Drawing.Size(88, 160)
        Me.PicPres.TabIndex = 29
        Me.PicPres.TabStop = False
        '
        'lblPress2StateDeGas
        '
        Me.lblPress2StateDeGas.AutoSize = True
        Me.lblPress2StateDeGas.BackColor = System.Drawing.SystemColors.Control
        Me.lblPress2StateDeGas.ForeColor = System.Drawing.Color.White
        Me.lblPress2StateDeGas.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPress2StateDeGas.Location = New System.Drawing.Point(68, 40)
        Me.lblPress2StateDeGas.Name = "lblPress2StateDeGas"
        Me.lblPress2StateDeGas.Size = New System.Drawing.Size(17, 12)
        Me.lblPress2StateDeGas.TabIndex = 67
        Me.lblPress2StateDeGas.Text = "●"
        Me.lblPress2StateDeGas.Visible = False
        '
        'lblPress2StateTough
        '
        Me.lblPress2StateTough.AutoSize = True
        Me.lblPress2StateTough.BackColor = System.Drawing.SystemColors.Control
        Me.lblPress2StateTough.ForeColor = System.Drawing.Color.White
        Me.lblPress2StateTough.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPress2StateTough.Location = New System.Drawing.Point(52, 40)
        Me.lblPress2StateTough.Name = "lblPress2StateTough"
        Me.lblPress2StateTough.Size = New System.Drawing.Size(17, 12)
        Me.lblPress2StateTough.TabIndex = 66
        Me.lblPress2StateTough.Text = "●"
        Me.lblPress2StateTough.Visible = False
        '
        'lblPress3StateDeGas
        '
        Me.lblPress3StateDeGas.AutoSize = True
        Me.lblPress3StateDeGas.BackColor = System.Drawing.SystemColors.Control
        Me.lblPress3StateDeGas.ForeColor = System.Drawing.Color.White
        Me.lblPress3StateDeGas.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPress3StateDeGas.Location = New System.Drawing.Point(68, 80)
        Me.lblPress3StateDeGas.Name = "lblPress3StateDeGas"
        Me.lblPress3StateDeGas.Size = New System.Drawing.Size(17, 12)
        Me.lblPress3StateDeGas.TabIndex = 65
        Me.lblPress3StateDeGas.Text = "●"
        Me.lblPress3StateDeGas.Visible = False
        '
        'lblPress3StateTough
        '
        Me.lblPress3StateTough.AutoSize = True
        Me.lblPress3StateTough.BackColor = System.Drawing.SystemColors.Control
        Me.lblPress3StateTough.ForeColor = System.Drawing.Color.White
        Me.lblPress3StateTough.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPress3StateTough.Location = New System.Drawing.Point(52, 80)
        Me.lblPress3StateTough.Name = "lblPress3StateTough"
        Me.lblPress3StateTough.Size = New System.Drawing.Size(17, 12)
        Me.lblPress3StateTough.TabIndex = 64
        Me.lblPress3StateTough.Text = "●"
        Me.lblPress3StateTough.Visible = False
        '
        'lblPress4StateDeGas
        '
        Me.lblPress4StateDeGas.AutoSize = True
        Me.lblPress4StateDeGas.BackColor = System.Drawing.SystemColors.Control
        Me.lblPress4StateDeGas.ForeColor = System.Drawing.Color.White
        Me.lblPress4StateDeGas.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPress4StateDeGas.Location = New System.Drawing.Point(68, 120)
        Me.lblPress4StateDeGas.Name = "lblPress4StateDeGas"
        Me.lblPress4StateDeGas.Size = New System.Drawing.Size(17, 12)
        Me.lblPress4StateDeGas.TabIndex = 63
        Me.lblPress4StateDeGas.Text = "●"
        Me.lblPress4StateDeGas.Visible = False
        '
        'lblPress4StateTough
        '
        Me.lblPress4StateTough.AutoSize = True
        Me.lblPress4StateTough.BackColor = System.Drawing.SystemColors.Control
        Me.lblPress4StateTough.ForeColor = System.Drawing.Color.White
        Me.lblPress4StateTough.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPress4StateTough.Location = New System.Drawing.Point(52, 120)
        Me.lblPress4StateTough.Name = "lblPress4StateTough"
        Me.lblPress4StateTough.Size = New System.Drawing.Size(17, 12)
        Me.lblPress4StateTough.TabIndex = 62
        Me.lblPress4StateTough.Text = "●"
        Me.lblPress4StateTough.Visible = False
        '
        'lblPress1Label
        '
        Me.lblPress1Label.AutoSize = True
        Me.lblPress1Label.BackColor = System.Drawing.Color.Transparent
        Me.lblPress1Label.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPress1Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPress1Label.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPress1Label.Location = New System.Drawing.Point(0, 0)
        Me.lblPress1Label.Name = "lblPress1Label"
        Me.lblPress1Label.Size = New System.Drawing.Size(31, 12)
        Me.lblPress1Label.TabIndex = 26
        Me.lblPress1Label.Text = "No.1"
        '
        'lblPress3DGS
        '
        Me.lblPress3DGS.AutoSize = True
        Me.lblPress3DGS.BackColor = System.Drawing.Color.Transparent
        Me.lblPress3DGS.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress3DGS.ForeColor = System.Drawing.Color.White
        Me.lblPress3DGS.Location = New System.Drawing.Point(32, 108)
        Me.lblPress3DGS.Name = "lblPress3DGS"
        Me.lblPress3DGS.Size = New System.Drawing.Size(31, 12)
        Me.lblPress3DGS.TabIndex = 51
        Me.lblPress3DGS.Text = "DGS"
        '
        'lblPress1StateAlarm
        '
        Me.lblPress1StateAlarm.AutoSize = True
        Me.lblPress1StateAlarm.BackColor = System.Drawing.Color.Transparent
        Me.lblPress1StateAlarm.ForeColor = System.Drawing.Color.White
        Me.lblPress1StateAlarm.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPress1StateAlarm.Location = New System.Drawing.Point(28, 0)
        Me.lblPress1StateAlarm.Name = "lblPress1StateAlarm"
        Me.lblPress1StateAlarm.Size = New System.Drawing.Size(17, 12)
        Me.lblPress1StateAlarm.TabIndex = 27
        Me.lblPress1StateAlarm.Text = "●"
        '
        'lblPress1StateTough
        '
        Me.lblPress1StateTough.AutoSize = True
        Me.lblPress1StateTough.BackColor = System.Drawing.SystemColors.Control
        Me.lblPress1StateTough.ForeColor = System.Drawing.Color.White
        Me.lblPress1StateTough.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPress1StateTough.Location = New System.Drawing.Point(52, 0)
        Me.lblPress1StateTough.Name = "lblPress1StateTough"
        Me.lblPress1StateTough.Size = New System.Drawing.Size(17, 12)
        Me.lblPress1StateTough.TabIndex = 68
        Me.lblPress1StateTough.Text = "●"
        Me.lblPress1StateTough.Visible = False
        '
        'lblPress1StateDeGas
        '
        Me.lblPress1StateDeGas.AutoSize = True
        Me.lblPress1StateDeGas.BackColor = System.Drawing.SystemColors.Control
        Me.lblPress1StateDeGas.ForeColor = System.Drawing.Color.White
        Me.lblPress1StateDeGas.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPress1StateDeGas.Location = New System.Drawing.Point(68, 0)
        Me.lblPress1StateDeGas.Name = "lblPress1StateDeGas"
        Me.lblPress1StateDeGas.Size = New System.Drawing.Size(17, 12)
        Me.lblPress1StateDeGas.TabIndex = 69
        Me.lblPress1StateDeGas.Text = "●"
        Me.lblPress1StateDeGas.Visible = False
        '
        'lblPress1ALM
        '
        Me.lblPress1ALM.AutoSize = True
        Me.lblPress1ALM.BackColor = System.Drawing.Color.Transparent
        Me.lblPress1ALM.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress1ALM.ForeColor = System.Drawing.Color.White
        Me.lblPress1ALM.Location = New System.Drawing.Point(0, 14)
        Me.lblPress1ALM.Name = "lblPress1ALM"
        Me.lblPress1ALM.Size = New System.Drawing.Size(31, 12)
        Me.lblPress1ALM.TabIndex = 29
        Me.lblPress1ALM.Text = "ALM"
        '
        'lblPress1TM
        '
        Me.lblPress1TM.AutoSize = True
        Me.lblPress1TM.BackColor = System.Drawing.Color.Transparent
        Me.lblPress1TM.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress1TM.ForeColor = System.Drawing.Color.White
        Me.lblPress1TM.Location = New System.Drawing.Point(0, 28)
        Me.lblPress1TM.Name = "lblPress1TM"
        Me.lblPress1TM.Size = New System.Drawing.Size(23, 12)
        Me.lblPress1TM.TabIndex = 32
        Me.lblPress1TM.Text = "TM"
        '
        'lblPress2TM
        '
        Me.lblPress2TM.AutoSize = True
        Me.lblPress2TM.BackColor = System.Drawing.Color.Transparent
        Me.lblPress2TM.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress2TM.ForeColor = System.Drawing.Color.White
        Me.lblPress2TM.Location = New System.Drawing.Point(0, 68)
        Me.lblPress2TM.Name = "lblPress2TM"
        Me.lblPress2TM.Size = New System.Drawing.Size(23, 12)
        Me.lblPress2TM.TabIndex = 41
        Me.lblPress2TM.Text = "TM"
        '
        'lblPress1EMI
        '
        Me.lblPress1EMI.AutoSize = True
        Me.lblPress1EMI.BackColor = System.Drawing.Color.Transparent
        Me.lblPress1EMI.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress1EMI.ForeColor = System.Drawing.Color.White
        Me.lblPress1EMI.Location = New System.Drawing.Point(32, 14)
        Me.lblPress1EMI.Name = "lblPress1EMI"
        Me.lblPress1EMI.Size = New System.Drawing.Size(27, 12)
        Me.lblPress1EMI.TabIndex = 30
        Me.lblPress1EMI.Text = "EMI"
        '
        'lblPress1SP1
        '
        Me.lblPress1SP1.AutoSize = True
        Me.lblPress1SP1.BackColor = System.Drawing.Color.Transparent
        Me.lblPress1SP1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress1SP1.ForeColor = System.Drawing.Color.White
        Me.lblPress1SP1.Location = New System.Drawing.Point(63, 14)
        Me.lblPress1SP1.Name = "lblPress1SP1"
        Me.lblPress1SP1.Size = New System.Drawing.Size(28, 12)
        Me.lblPress1SP1.TabIndex = 31
        Me.lblPress1SP1.Text = "SP1"
        '
        'lblPress2Label
        '
        Me.lblPress2Label.AutoSize = True
        Me.lblPress2Label.BackColor = System.Drawing.Color.Transparent
        Me.lblPress2Label.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPress2Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPress2Label.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPress2Label.Location = New System.Drawing.Point(0, 40)
        Me.lblPress2Label.Name = "lblPress2Label"
        Me.lblPress2Label.Size = New System.Drawing.Size(31, 12)
        Me.lblPress2Label.TabIndex = 35
        Me.lblPress2Label.Text = "No.2"
        '
        'lblPress2StateAlarm
        '
        Me.lblPress2StateAlarm.AutoSize = True
        Me.lblPress2StateAlarm.BackColor = System.Drawing.Color.Transparent
        Me.lblPress2StateAlarm.ForeColor = System.Drawing.Color.White
        Me.lblPress2StateAlarm.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPress2StateAlarm.Location = New System.Drawing.Point(28, 40)
        Me.lblPress2StateAlarm.Name = "lblPress2StateAlarm"
        Me.lblPress2StateAlarm.Size = New System.Drawing.Size(17, 12)
        Me.lblPress2StateAlarm.TabIndex = 36
        Me.lblPress2StateAlarm.Text = "●"
        '
        'lblPress3Label
        '
        Me.lblPress3Label.AutoSize = True
        Me.lblPress3Label.BackColor = System.Drawing.Color.Transparent
        Me.lblPress3Label.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPress3Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPress3Label.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPress3Label.Location = New System.Drawing.Point(0, 80)
        Me.lblPress3Label.Name = "lblPress3Label"
        Me.lblPress3Label.Size = New System.Drawing.Size(31, 12)
        Me.lblPress3Label.TabIndex = 44
        Me.lblPress3Label.Text = "No.3"
        '
        'lblPress3StateAlarm
        '
        Me.lblPress3StateAlarm.AutoSize = True
        Me.lblPress3StateAlarm.BackColor = System.Drawing.Color.Transparent
        Me.lblPress3StateAlarm.ForeColor = System.Drawing.Color.White
        Me.lblPress3StateAlarm.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPress3StateAlarm.Location = New System.Drawing.Point(28, 80)
        Me.lblPress3StateAlarm.Name = "lblPress3StateAlarm"
        Me.lblPress3StateAlarm.Size = New System.Drawing.Size(17, 12)
        Me.lblPress3StateAlarm.TabIndex = 45
        Me.lblPress3StateAlarm.Text = "●"
        '
        'lblPress4Label
        '
        Me.lblPress4Label.AutoSize = True
        Me.lblPress4Label.BackColor = System.Drawing.SystemColors.Control
        Me.lblPress4Label.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPress4Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPress4Label.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPress4Label.Location = New System.Drawing.Point(0, 120)
        Me.lblPress4Label.Name = "lblPress4Label"
        Me.lblPress4Label.Size = New System.Drawing.Size(31, 12)
        Me.lblPress4Label.TabIndex = 53
        Me.lblPress4Label.Text = "No.4"
        '
        'lblPress4StateAlarm
        '
        Me.lblPress4StateAlarm.AutoSize = True
        Me.lblPress4StateAlarm.BackColor = System.Drawing.Color.Transparent
        Me.lblPress4StateAlarm.ForeColor = System.Drawing.Color.White
        Me.lblPress4StateAlarm.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPress4StateAlarm.Location = New System.Drawing.Point(28, 120)
        Me.lblPress4StateAlarm.Name = "lblPress4StateAlarm"
        Me.lblPress4StateAlarm.Size = New System.Drawing.Size(17, 12)
        Me.lblPress4StateAlarm.TabIndex = 54
        Me.lblPress4StateAlarm.Text = "●"
        '
        'lblPress4Value
        '
        Me.lblPress4Value.AutoSize = True
        Me.lblPress4Value.BackColor = System.Drawing.Color.Transparent
        Me.lblPress4Value.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPress4Value.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPress4Value.Location = New System.Drawing.Point(41, 120)
        Me.lblPress4Value.Name = "lblPress4Value"
        Me.lblPress4Value.Size = New System.Drawing.Size(50, 12)
        Me.lblPress4Value.TabIndex = 55
        Me.lblPress4Value.Text = "0.00E+00"
        '
        'lblPress2ALM
        '
        Me.lblPress2ALM.AutoSize = True
        Me.lblPress2ALM.BackColor = System.Drawing.Color.Transparent
        Me.lblPress2ALM.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress2ALM.ForeColor = System.Drawing.Color.White
        Me.lblPress2ALM.Location = New System.Drawing.Point(0, 54)
        Me.lblPress2ALM.Name = "lblPress2ALM"
        Me.lblPress2ALM.Size = New System.Drawing.Size(31, 12)
        Me.lblPress2ALM.TabIndex = 38
        Me.lblPress2ALM.Text = "ALM"
        '
        'lblPress2EMI
        '
        Me.lblPress2EMI.AutoSize = True
        Me.lblPress2EMI.BackColor = System.Drawing.Color.Transparent
        Me.lblPress2EMI.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress2EMI.ForeColor = System.Drawing.Color.White
        Me.lblPress2EMI.Location = New System.Drawing.Point(32, 54)
        Me.lblPress2EMI.Name = "lblPress2EMI"
        Me.lblPress2EMI.Size = New System.Drawing.Size(27, 12)
        Me.lblPress2EMI.TabIndex = 39
        Me.lblPress2EMI.Text = "EMI"
        '
        'lblPress2SP1
        '
        Me.lblPress2SP1.AutoSize = True
        Me.lblPress2SP1.BackColor = System.Drawing.Color.Transparent
        Me.lblPress2SP1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress2SP1.ForeColor = System.Drawing.Color.White
        Me.lblPress2SP1.Location = New System.Drawing.Point(63, 54)
        Me.lblPress2SP1.Name = "lblPress2SP1"
        Me.lblPress2SP1.Size = New System.Drawing.Size(28, 12)
        Me.lblPress2SP1.TabIndex = 40
        Me.lblPress2SP1.Text = "SP1"
        '
        'lblPress3EMI
        '
        Me.lblPress3EMI.AutoSize = True
        Me.lblPress3EMI.BackColor = System.Drawing.Color.Transparent
        Me.lblPress3EMI.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress3EMI.ForeColor = System.Drawing.Color.White
        Me.lblPress3EMI.Location = New System.Drawing.Point(32, 94)
        Me.lblPress3EMI.Name = "lblPress3EMI"
        Me.lblPress3EMI.Size = New System.Drawing.Size(27, 12)
        Me.lblPress3EMI.TabIndex = 48
        Me.lblPress3EMI.Text = "EMI"
        '
        'lblPress3SP1
        '
        Me.lblPress3SP1.AutoSize = True
        Me.lblPress3SP1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress3SP1.ForeColor = System.Drawing.Color.White
        Me.lblPress3SP1.Location = New System.Drawing.Point(63, 94)
        Me.lblPress3SP1.Name = "lblPress3SP1"
        Me.lblPress3SP1.Size = New System.Drawing.Size(28, 12)
        Me.lblPress3SP1.TabIndex = 49
        Me.lblPress3SP1.Text = "SP1"
        '
        'lblPress3TM
        '
        Me.lblPress3TM.AutoSize = True
        Me.lblPress3TM.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress3TM.ForeColor = System.Drawing.Color.White
        Me.lblPress3TM.Location = New System.Drawing.Point(0, 108)
        Me.lblPress3TM.Name = "lblPress3TM"
        Me.lblPress3TM.Size = New System.Drawing.Size(23, 12)
        Me.lblPress3TM.TabIndex = 50
        Me.lblPress3TM.Text = "TM"
        '
        'lblPress3SP2
        '
        Me.lblPress3SP2.AutoSize = True
        Me.lblPress3SP2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress3SP2.ForeColor = System.Drawing.Color.White
        Me.lblPress3SP2.Location = New System.Drawing.Point(63, 108)
        Me.lblPress3SP2.Name = "lblPress3SP2"
        Me.lblPress3SP2.Size = New System.Drawing.Size(28, 12)
        Me.lblPress3SP2.TabIndex = 52
        Me.lblPress3SP2.Text = "SP2"
        '
        'lblPress4TM
        '
        Me.lblPress4TM.AutoSize = True
        Me.lblPress4TM.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress4TM.ForeColor = System.Drawing.Color.White
        Me.lblPress4TM.Location = New System.Drawing.Point(0, 148)
        Me.lblPress4TM.Name = "lblPress4TM"
        Me.lblPress4TM.Size = New System.Drawing.Size(23, 12)
        Me.lblPress4TM.TabIndex = 59
        Me.lblPress4TM.Text = "TM"
        '
        'lblPress4DGS
        '
        Me.lblPress4DGS.AutoSize = True
        Me.lblPress4DGS.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress4DGS.ForeColor = System.Drawing.Color.White
        Me.lblPress4DGS.Location = New System.Drawing.Point(32, 148)
        Me.lblPress4DGS.Name = "lblPress4DGS"
        Me.lblPress4DGS.Size = New System.Drawing.Size(31, 12)
        Me.lblPress4DGS.TabIndex = 60
        Me.lblPress4DGS.Text = "DGS"
        '
        'lblPress4SP2
        '
        Me.lblPress4SP2.AutoSize = True
        Me.lblPress4SP2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress4SP2.ForeColor = System.Drawing.Color.White
        Me.lblPress4SP2.Location = New System.Drawing.Point(63, 148)
        Me.lblPress4SP2.Name = "lblPress4SP2"
        Me.lblPress4SP2.Size = New System.Drawing.Size(28, 12)
        Me.lblPress4SP2.TabIndex = 61
        Me.lblPress4SP2.Text = "SP2"
        '
        'lblPress1DGS
        '
        Me.lblPress1DGS.AutoSize = True
        Me.lblPress1DGS.BackColor = System.Drawing.Color.Transparent
        Me.lblPress1DGS.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress1DGS.ForeColor = System.Drawing.Color.White
        Me.lblPress1DGS.Location = New System.Drawing.Point(32, 28)
        Me.lblPress1DGS.Name = "lblPress1DGS"
        Me.lblPress1DGS.Size = New System.Drawing.Size(31, 12)
        Me.lblPress1DGS.TabIndex = 33
        Me.lblPress1DGS.Text = "DGS"
        '
        'lblPress1SP2
        '
        Me.lblPress1SP2.AutoSize = True
        Me.lblPress1SP2.BackColor = System.Drawing.Color.Transparent
        Me.lblPress1SP2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress1SP2.ForeColor = System.Drawing.Color.White
        Me.lblPress1SP2.Location = New System.Drawing.Point(63, 28)
        Me.lblPress1SP2.Name = "lblPress1SP2"
        Me.lblPress1SP2.Size = New System.Drawing.Size(28, 12)
        Me.lblPress1SP2.TabIndex = 34
        Me.lblPress1SP2.Text = "SP2"
        '
        'lblPress2DGS
        '
        Me.lblPress2DGS.AutoSize = True
        Me.lblPress2DGS.BackColor = System.Drawing.Color.Transparent
        Me.lblPress2DGS.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress2DGS.ForeColor = System.Drawing.Color.White
        Me.lblPress2DGS.Location = New System.Drawing.Point(32, 68)
        Me.lblPress2DGS.Name = "lblPress2DGS"
        Me.lblPress2DGS.Size = New System.Drawing.Size(31, 12)
        Me.lblPress2DGS.TabIndex = 42
        Me.lblPress2DGS.Text = "DGS"
        '
        'lblPress2SP2
        '
        Me.lblPress2SP2.AutoSize = True
        Me.lblPress2SP2.BackColor = System.Drawing.Color.Transparent
        Me.lblPress2SP2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress2SP2.ForeColor = System.Drawing.Color.White
        Me.lblPress2SP2.Location = New System.Drawing.Point(63, 68)
        Me.lblPress2SP2.Name = "lblPress2SP2"
        Me.lblPress2SP2.Size = New System.Drawing.Size(28, 12)
        Me.lblPress2SP2.TabIndex = 43
        Me.lblPress2SP2.Text = "SP2"
        '
        'lblPress4EMI
        '
        Me.lblPress4EMI.AutoSize = True
        Me.lblPress4EMI.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress4EMI.ForeColor = System.Drawing.Color.White
        Me.lblPress4EMI.Location = New System.Drawing.Point(32, 134)
        Me.lblPress4EMI.Name = "lblPress4EMI"
        Me.lblPress4EMI.Size = New System.Drawing.Size(27, 12)
        Me.lblPress4EMI.TabIndex = 57
        Me.lblPress4EMI.Text = "EMI"
        '
        'lblPress4SP1
        '
        Me.lblPress4SP1.AutoSize = True
        Me.lblPress4SP1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress4SP1.ForeColor = System.Drawing.Color.White
        Me.lblPress4SP1.Location = New System.Drawing.Point(63, 134)
        Me.lblPress4SP1.Name = "lblPress4SP1"
        Me.lblPress4SP1.Size = New System.Drawing.Size(28, 12)
        Me.lblPress4SP1.TabIndex = 58
        Me.lblPress4SP1.Text = "SP1"
        '
        'lblPress3ALM
        '
        Me.lblPress3ALM.AutoSize = True
        Me.lblPress3ALM.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress3ALM.ForeColor = System.Drawing.Color.White
        Me.lblPress3ALM.Location = New System.Drawing.Point(0, 94)
        Me.lblPress3ALM.Name = "lblPress3ALM"
        Me.lblPress3ALM.Size = New System.Drawing.Size(31, 12)
        Me.lblPress3ALM.TabIndex = 47
        Me.lblPress3ALM.Text = "ALM"
        '
        'lblPress4ALM
        '
        Me.lblPress4ALM.AutoSize = True
        Me.lblPress4ALM.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress4ALM.ForeColor = System.Drawing.Color.White
        Me.lblPress4ALM.Location = New System.Drawing.Point(0, 134)
        Me.lblPress4ALM.Name = "lblPress4ALM"
        Me.lblPress4ALM.Size = New System.Drawing.Size(31, 12)
        Me.lblPress4ALM.TabIndex = 56
        Me.lblPress4ALM.Text = "ALM"
        '
        'lblPress1Value
        '
        Me.lblPress1Value.AutoSize = True
        Me.lblPress1Value.BackColor = System.Drawing.Color.Transparent
        Me.lblPress1Value.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPress1Value.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPress1Value.Location = New System.Drawing.Point(41, -1)
        Me.lblPress1Value.Name = "lblPress1Value"
        Me.lblPress1Value.Size = New System.Drawing.Size(50, 12)
        Me.lblPress1Value.TabIndex = 28
        Me.lblPress1Value.Text = "0.00E+00"
        '
        'lblPress2Value
        '
        Me.lblPress2Value.AutoSize = True
        Me.lblPress2Value.BackColor = System.Drawing.Color.Transparent
        Me.lblPress2Value.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPress2Value.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPress2Value.Location = New System.Drawing.Point(41, 40)
        Me.lblPress2Value.Name = "lblPress2Value"
        Me.lblPress2Value.Size = New System.Drawing.Size(50, 12)
        Me.lblPress2Value.TabIndex = 37
        Me.lblPress2Value.Text = "0.00E+00"
        '
        'lblPress3Value
        '
        Me.lblPress3Value.AutoSize = True
        Me.lblPress3Value.BackColor = System.Drawing.Color.Transparent
        Me.lblPress3Value.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPress3Value.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPress3Value.Location = New System.Drawing.Point(41, 80)
        Me.lblPress3Value.Name = "lblPress3Value"
        Me.lblPress3Value.Size = New System.Drawing.Size(50, 12)
        Me.lblPress3Value.TabIndex = 46
        Me.lblPress3Value.Text = "0.00E+00"
        '
        'fraPress
        '
        Me.fraPress.Controls.Add(Me.lblPress4SP2)
        Me.fraPress.Controls.Add(Me.lblPress4DGS)
        Me.fraPress.Controls.Add(Me.lblPress4TM)
        Me.fraPress.Controls.Add(Me.lblPress4WNG)
        Me.fraPress.Controls.Add(Me.lblPress4ALM)
        Me.fraPress.Controls.Add(Me.lblPress4SP1)
        Me.fraPress.Controls.Add(Me.lblPress4EMI)
        Me.fraPress.Controls.Add(Me.lblPress4Value)
        Me.fraPress.Controls.Add(Me.lblPress4StateAlarm)
        Me.fraPress.Controls.Add(Me.lblPress4Label)
        Me.fraPress.Controls.Add(Me.lblPress3SP2)
        Me.fraPress.Controls.Add(Me.lblPress3TM)
        Me.fraPress.Controls.Add(Me.lblPress3DGS)
        Me.fraPress.Controls.Add(Me.lblPress3WNG)
        Me.fraPress.Controls.Add(Me.lblPress3ALM)
        Me.fraPress.Controls.Add(Me.lblPress3SP1)
        Me.fraPress.Controls.Add(Me.lblPress3EMI)
        Me.fraPress.Controls.Add(Me.lblPress3Value)
        Me.fraPress.Controls.Add(Me.lblPress3StateAlarm)
        Me.fraPress.Controls.Add(Me.lblPress3Label)
        Me.fraPress.Controls.Add(Me.lblPress2SP2)
        Me.fraPress.Controls.Add(Me.lblPress2DGS)
        Me.fraPress.Controls.Add(Me.lblPress2TM)
        Me.fraPress.Controls.Add(Me.lblPress2WNG)
        Me.fraPress.Controls.Add(Me.lblPress2SP1)
        Me.fraPress.Controls.Add(Me.lblPress2EMI)
        Me.fraPress.Controls.Add(Me.lblPress2ALM)
        Me.fraPress.Controls.Add(Me.lblPress2Value)
        Me.fraPress.Controls.Add(Me.lblPress2StateAlarm)
        Me.fraPress.Controls.Add(Me.lblPress2Label)
        Me.fraPress.Controls.Add(Me.lblPress1SP2)
        Me.fraPress.Controls.Add(Me.lblPress1DGS)
        Me.fraPress.Controls.Add(Me.lblPress1TM)
        Me.fraPress.Controls.Add(Me.lblPress1WNG)
        Me.fraPress.Controls.Add(Me.lblPress1SP1)
        Me.fraPress.Controls.Add(Me.lblPress1EMI)
        Me.fraPress.Controls.Add(Me.lblPress1ALM)
        Me.fraPress.Controls.Add(Me.lblPress1Value)
        Me.fraPress.Controls.Add(Me.lblPress1StateAlarm)
        Me.fraPress.Controls.Add(Me.lblPress1Label)
        Me.fraPress.Controls.Add(Me.lblPress1StateDeGas)
        Me.fraPress.Controls.Add(Me.lblPress1StateTough)
        Me.fraPress.Controls.Add(Me.lblPress4StateTough)
        Me.fraPress.Controls.Add(Me.lblPress4StateDeGas)
        Me.fraPress.Controls.Add(Me.lblPress3StateTough)
        Me.fraPress.Controls.Add(Me.lblPress3StateDeGas)
        Me.fraPress.Controls.Add(Me.lblPress2StateTough)
        Me.fraPress.Controls.Add(Me.lblPress2StateDeGas)
        Me.fraPress.Controls.Add(Me.PicPres)
        Me.fraPress.Location = New System.Drawing.Point(0, 56)
        Me.fraPress.Name = "fraPress"
        Me.fraPress.Size = New System.Drawing.Size(88, 160)
        Me.fraPress.TabIndex = 25
        '
        'lblPress1WNG
        '
        Me.lblPress1WNG.AutoSize = True
        Me.lblPress1WNG.BackColor = System.Drawing.Color.Transparent
        Me.lblPress1WNG.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress1WNG.ForeColor = System.Drawing.Color.Orange
        Me.lblPress1WNG.Location = New System.Drawing.Point(0, 14)
        Me.lblPress1WNG.Name = "lblPress1WNG"
        Me.lblPress1WNG.Size = New System.Drawing.Size(33, 12)
        Me.lblPress1WNG.TabIndex = 70
        Me.lblPress1WNG.Text = "WNG"
        Me.lblPress1WNG.Visible = False
        '
        'lblPress2WNG
        '
        Me.lblPress2WNG.AutoSize = True
        Me.lblPress2WNG.BackColor = System.Drawing.Color.Transparent
        Me.lblPress2WNG.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress2WNG.ForeColor = System.Drawing.Color.Orange
        Me.lblPress2WNG.Location = New System.Drawing.Point(0, 54)
        Me.lblPress2WNG.Name = "lblPress2WNG"
        Me.lblPress2WNG.Size = New System.Drawing.Size(33, 12)
        Me.lblPress2WNG.TabIndex = 71
        Me.lblPress2WNG.Text = "WNG"
        Me.lblPress2WNG.Visible = False
        '
        'lblPress3WNG
        '
        Me.lblPress3WNG.AutoSize = True
        Me.lblPress3WNG.BackColor = System.Drawing.Color.Transparent
        Me.lblPress3WNG.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress3WNG.ForeColor = System.Drawing.Color.Orange
        Me.lblPress3WNG.Location = New System.Drawing.Point(-2, 94)
        Me.lblPress3WNG.Name = "lblPress3WNG"
        Me.lblPress3WNG.Size = New System.Drawing.Size(33, 12)
        Me.lblPress3WNG.TabIndex = 72
        Me.lblPress3WNG.Text = "WNG"
        Me.lblPress3WNG.Visible = False
        '
        'lblPress4WNG
        '
        Me.lblPress4WNG.AutoSize = True
        Me.lblPress4WNG.BackColor = System.Drawing.Color.Transparent
        Me.lblPress4WNG.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPress4WNG.ForeColor = System.Drawing.Color.Orange
        Me.lblPress4WNG.Location = New System.Drawing.Point(-2, 134)
        Me.lblPress4WNG.Name = "lblPress4WNG"
        Me.lblPress4WNG.Size = New System.Drawing.Size(33, 12)
        Me.lblPress4WNG.TabIndex = 73
        Me.lblPress4WNG.Text = "WNG"
        Me.lblPress4WNG.Visible = False
        '
        'frmNonoView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(592, 413)
        Me.Controls.Add(Me.cmdAdjust)
        Me.Controls.Add(Me.fraMeter)
        Me.Controls.Add(Me.fraPress)
        Me.Controls.Add(Me.cmdZoomN)
        Me.Controls.Add(Me.cmdViewMode)
        Me.Controls.Add(Me.cmdZoomM)
        Me.Controls.Add(Me.cmdZoomP)
        Me.Controls.Add(Me.cmdLog)
        Me.Controls.Add(Me.cboMinY)
        Me.Controls.Add(Me.cmdSetPoint)
        Me.Controls.Add(Me.cboMaxY)
        Me.Controls.Add(Me.cboAllY)
        Me.Controls.Add(Me.picYUnit)
        Me.Controls.Add(Me.cmdPort)
        Me.Controls.Add(Me.cmdStopToughMode)
        Me.Controls.Add(Me.cmdStopDeGas)
        Me.Controls.Add(Me.lstDataNo)
        Me.Controls.Add(Me.cmdStartToughMode)
        Me.Controls.Add(Me.cmdStartDeGas)
        Me.Controls.Add(Me.lblMinYLabel)
        Me.Controls.Add(Me.cmdSetting)
        Me.Controls.Add(Me.cmdStopGraph)
        Me.Controls.Add(Me.cmdStartGraph)
        Me.Controls.Add(Me.cmdStopMesure)
        Me.Controls.Add(Me.hsbGraph)
        Me.Controls.Add(Me.cmdStartMesure)
        Me.Controls.Add(Me.picXUnit)
        Me.Controls.Add(Me.picGraph)
        Me.Controls.Add(Me.picBG)
        Me.Controls.Add(Me.lblMaxYLabel)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.mnuMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnuMenu
        Me.MinimumSize = New System.Drawing.Size(608, 451)
        Me.Name = "frmNonoView"
        Me.Text = "TG Viewer"
        CType(Me.picGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuGrphRight.ResumeLayout(False)
        CType(Me.picBG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picYUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picXUnit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuMenu.ResumeLayout(False)
        Me.mnuMenu.PerformLayout()
        Me.fraMeter.ResumeLayout(False)
        Me.fraMeter.PerformLayout()
        CType(Me.mtrTiyoAnalogMeter4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mtrTiyoAnalogMeter3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mtrTiyoAnalogMeter2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mtrTiyoAnalogMeter1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicPres, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPress.ResumeLayout(False)
        Me.fraPress.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

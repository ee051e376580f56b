<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettingCCTG100S
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettingCCTG100S))
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblUnitLabel = New System.Windows.Forms.Label()
        Me.cboUnit = New System.Windows.Forms.ComboBox()
        Me.nudSP1AM = New System.Windows.Forms.NumericUpDown()
        Me.nudSP1RM = New System.Windows.Forms.NumericUpDown()
        Me.nudSP2RM = New System.Windows.Forms.NumericUpDown()
        Me.nudSP2AM = New System.Windows.Forms.NumericUpDown()
        Me.lblSP1ALabel = New System.Windows.Forms.Label()
        Me.lblSP1RLabel = New System.Windows.Forms.Label()
        Me.lblSP2ALabel = New System.Windows.Forms.Label()
        Me.lblSP2RLabel = New System.Windows.Forms.Label()
        Me.lblSP1AUnitLabel = New System.Windows.Forms.Label()
        Me.lblSP1RUnitLabel = New System.Windows.Forms.Label()
        Me.lblSP2AUnitLabel = New System.Windows.Forms.Label()
        Me.lblSP2RUnitLabel = New System.Windows.Forms.Label()
        Me.nudSP1AE = New System.Windows.Forms.NumericUpDown()
        Me.nudSP1RE = New System.Windows.Forms.NumericUpDown()
        Me.nudSP2AE = New System.Windows.Forms.NumericUpDown()
        Me.nudSP2RE = New System.Windows.Forms.NumericUpDown()
        Me.cboToughModeTemp = New System.Windows.Forms.ComboBox()
        Me.lblToughModeTempLabel = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblNameLabel = New System.Windows.Forms.Label()
        Me.cboAnalog = New System.Windows.Forms.ComboBox()
        Me.lblOutputLabel = New System.Windows.Forms.Label()
        Me.lblLogLabel = New System.Windows.Forms.Label()
        Me.nudLog = New System.Windows.Forms.NumericUpDown()
        Me.lblHLine1 = New System.Windows.Forms.Label()
        Me.lblHLine2 = New System.Windows.Forms.Label()
        Me.lblHLine3 = New System.Windows.Forms.Label()
        Me.lblHLine4 = New System.Windows.Forms.Label()
        Me.lblLogUnitLabel = New System.Windows.Forms.Label()
        Me.lblTitleLabel = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblMeasureControl = New System.Windows.Forms.Label()
        Me.cboMeasureControl = New System.Windows.Forms.ComboBox()
        Me.lblAverageNumber = New System.Windows.Forms.Label()
        Me.cboAverageNumber = New System.Windows.Forms.ComboBox()
        Me.lblVLine1 = New System.Windows.Forms.Label()
        Me.lblDischargeTrigger = New System.Windows.Forms.Label()
        Me.cboDischargeTrigger = New System.Windows.Forms.ComboBox()
        CType(Me.nudSP1AM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSP1RM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSP2RM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSP2AM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSP1AE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSP1RE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSP2AE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSP2RE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(353, 275)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(72, 24)
        Me.cmdOK.TabIndex = 48
        Me.cmdOK.Text = "適用"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(433, 275)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(72, 24)
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'lblUnitLabel
        '
        Me.lblUnitLabel.AutoSize = True
        Me.lblUnitLabel.Location = New System.Drawing.Point(8, 12)
        Me.lblUnitLabel.Name = "lblUnitLabel"
        Me.lblUnitLabel.Size = New System.Drawing.Size(59, 12)
        Me.lblUnitLabel.TabIndex = 1
        Me.lblUnitLabel.Text = "圧力単位："
        '
        'cboUnit
        '
        Me.cboUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit.FormattingEnabled = True
        Me.cboUnit.Items.AddRange(New Object() {"Pa", "Torr", "mbar"})
        Me.cboUnit.Location = New System.Drawing.Point(120, 8)
        Me.cboUnit.Name = "cboUnit"
        Me.cboUnit.Size = New System.Drawing.Size(72, 20)
        Me.cboUnit.TabIndex = 2
        '
        'nudSP1AM
        '
        Me.nudSP1AM.DecimalPlaces = 2
        Me.nudSP1AM.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudSP1AM.Location = New System.Drawing.Point(120, 128)
        Me.nudSP1AM.Maximum = New Decimal(New Integer() {999, 0, 0, 131072})
        Me.nudSP1AM.Minimum = New Decimal(New Integer() {100, 0, 0, 131072})
        Me.nudSP1AM.Name = "nudSP1AM"
        Me.nudSP1AM.Size = New System.Drawing.Size(48, 19)
        Me.nudSP1AM.TabIndex = 15
        Me.nudSP1AM.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'nudSP1RM
        '
        Me.nudSP1RM.DecimalPlaces = 2
        Me.nudSP1RM.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudSP1RM.Location = New System.Drawing.Point(120, 104)
        Me.nudSP1RM.Maximum = New Decimal(New Integer() {999, 0, 0, 131072})
        Me.nudSP1RM.Minimum = New Decimal(New Integer() {100, 0, 0, 131072})
        Me.nudSP1RM.Name = "nudSP1RM"
        Me.nudSP1RM.Size = New System.Drawing.Size(48, 19)
        Me.nudSP1RM.TabIndex = 11
        Me.nudSP1RM.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'nudSP2RM
        '
        Me.nudSP2RM.DecimalPlaces = 2
        Me.nudSP2RM.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudSP2RM.Location = New System.Drawing.Point(376, 104)
        Me.nudSP2RM.Maximum = New Decimal(New Integer() {999, 0, 0, 131072})
        Me.nudSP2RM.Minimum = New Decimal(New Integer() {100, 0, 0, 131072})
        Me.nudSP2RM.Name = "nudSP2RM"
        Me.nudSP2RM.Size = New System.Drawing.Size(48, 19)
        Me.nudSP2RM.TabIndex = 19
        Me.nudSP2RM.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'nudSP2AM
        '
        Me.nudSP2AM.DecimalPlaces = 2
        Me.nudSP2AM.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudSP2AM.Location = New System.Drawing.Point(376, 128)
        Me.nudSP2AM.Maximum = New Decimal(New Integer() {999, 0, 0, 131072})
        Me.nudSP2AM.Minimum = New Decimal(New Integer() {100, 0, 0, 131072})
        Me.nudSP2AM.Name = "nudSP2AM"
        Me.nudSP2AM.Size = New System.Drawing.Size(48, 19)
        Me.nudSP2AM.TabIndex = 23
        Me.nudSP2AM.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'lblSP1ALabel
        '
        Me.lblSP1ALabel.AutoSize = True
        Me.lblSP1ALabel.Location = New System.Drawing.Point(8, 131)
        Me.lblSP1ALabel.Name = "lblSP1ALabel"
        Me.lblSP1ALabel.Size = New System.Drawing.Size(99, 12)
        Me.lblSP1ALabel.TabIndex = 14
        Me.lblSP1ALabel.Text = "SP1アタックポイント："
        '
        'lblSP1RLabel
        '
        Me.lblSP1RLabel.AutoSize = True
        Me.lblSP1RLabel.Location = New System.Drawing.Point(8, 107)
        Me.lblSP1RLabel.Name = "lblSP1RLabel"
        Me.lblSP1RLabel.Size = New System.Drawing.Size(100, 12)
        Me.lblSP1RLabel.TabIndex = 10
        Me.lblSP1RLabel.Text = "SP1リリースポイント："
        '
        'lblSP2ALabel
        '
        Me.lblSP2ALabel.AutoSize = True
        Me.lblSP2ALabel.Location = New System.Drawing.Point(264, 131)
        Me.lblSP2ALabel.Name = "lblSP2ALabel"
        Me.lblSP2ALabel.Size = New System.Drawing.Size(99, 12)
        Me.lblSP2ALabel.TabIndex = 22
        Me.lblSP2ALabel.Text = "SP2アタックポイント："
        '
        'lblSP2RLabel
        '
        Me.lblSP2RLabel.AutoSize = True
        Me.lblSP2RLabel.Location = New System.Drawing.Point(264, 107)
        Me.lblSP2RLabel.Name = "lblSP2RLabel"
        Me.lblSP2RLabel.Size = New System.Drawing.Size(100, 12)
        Me.lblSP2RLabel.TabIndex = 18
        Me.lblSP2RLabel.Text = "SP2リリースポイント："
        '
        'lblSP1AUnitLabel
        '
        Me.lblSP1AUnitLabel.AutoSize = True
        Me.lblSP1AUnitLabel.Location = New System.Drawing.Point(168, 131)
        Me.lblSP1AUnitLabel.Name = "lblSP1AUnitLabel"
        Me.lblSP1AUnitLabel.Size = New System.Drawing.Size(24, 12)
        Me.lblSP1AUnitLabel.TabIndex = 16
        Me.lblSP1AUnitLabel.Text = "×E"
        '
        'lblSP1RUnitLabel
        '
        Me.lblSP1RUnitLabel.AutoSize = True
        Me.lblSP1RUnitLabel.Location = New System.Drawing.Point(168, 107)
        Me.lblSP1RUnitLabel.Name = "lblSP1RUnitLabel"
        Me.lblSP1RUnitLabel.Size = New System.Drawing.Size(24, 12)
        Me.lblSP1RUnitLabel.TabIndex = 12
        Me.lblSP1RUnitLabel.Text = "×E"
        '
        'lblSP2AUnitLabel
        '
        Me.lblSP2AUnitLabel.AutoSize = True
        Me.lblSP2AUnitLabel.Location = New System.Drawing.Point(424, 131)
        Me.lblSP2AUnitLabel.Name = "lblSP2AUnitLabel"
        Me.lblSP2AUnitLabel.Size = New System.Drawing.Size(24, 12)
        Me.lblSP2AUnitLabel.TabIndex = 24
        Me.lblSP2AUnitLabel.Text = "×E"
        '
        'lblSP2RUnitLabel
        '
        Me.lblSP2RUnitLabel.AutoSize = True
        Me.lblSP2RUnitLabel.Location = New System.Drawing.Point(424, 107)
        Me.lblSP2RUnitLabel.Name = "lblSP2RUnitLabel"
        Me.lblSP2RUnitLabel.Size = New System.Drawing.Size(24, 12)
        Me.lblSP2RUnitLabel.TabIndex = 20
        Me.lblSP2RUnitLabel.Text = "×E"
        '
        'nudSP1AE
        '
        Me.nudSP1AE.Location = New System.Drawing.Point(192, 128)
        Me.nudSP1AE.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudSP1AE.Minimum = New Decimal(New Integer() {7, 0, 0, -2147483648})
        Me.nudSP1AE.Name = "nudSP1AE"
        Me.nudSP1AE.Size = New System.Drawing.Size(48, 19)
        Me.nudSP1AE.TabIndex = 17
        Me.nudSP1AE.Value = New Decimal(New Integer() {7, 0, 0, -2147483648})
        '
        'nudSP1RE
        '
        Me.nudSP1RE.Location = New System.Drawing.Point(192, 104)
        Me.nudSP1RE.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudSP1RE.Minimum = New Decimal(New Integer() {7, 0, 0, -2147483648})
        Me.nudSP1RE.Name = "nudSP1RE"
        Me.nudSP1RE.Size = New System.Drawing.Size(48, 19)
        Me.nudSP1RE.TabIndex = 13
        Me.nudSP1RE.Value = New Decimal(New Integer() {7, 0, 0, -2147483648})
        '
        'nudSP2AE
        '
        Me.nudSP2AE.Location = New System.Drawing.Point(448, 128)
        Me.nudSP2AE.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudSP2AE.Minimum = New Decimal(New Integer() {7, 0, 0, -2147483648})
        Me.nudSP2AE.Name = "nudSP2AE"
        Me.nudSP2AE.Size = New System.Drawing.Size(48, 19)
        Me.nudSP2AE.TabIndex = 25
        Me.nudSP2AE.Value = New Decimal(New Integer() {7, 0, 0, -2147483648})
        '
        'nudSP2RE
        '
        Me.nudSP2RE.Location = New System.Drawing.Point(448, 104)
        Me.nudSP2RE.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudSP2RE.Minimum = New Decimal(New Integer() {7, 0, 0, -2147483648})
        Me.nudSP2RE.Name = "nudSP2RE"
        Me.nudSP2RE.Size = New System.Drawing.Size(48, 19)
        Me.nudSP2RE.TabIndex = 21
        Me.nudSP2RE.Value = New Decimal(New Integer() {7, 0, 0, -2147483648})
        '
        'cboToughModeTemp
        '
        Me.cboToughModeTemp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboToughModeTemp.FormattingEnabled = True
        Me.cboToughModeTemp.Items.AddRange(New Object() {"DISABLE", "300", "500", "700", "900"})
        Me.cboToughModeTemp.Location = New System.Drawing.Point(376, 8)
        Me.cboToughModeTemp.Name = "cboToughModeTemp"
        Me.cboToughModeTemp.Size = New System.Drawing.Size(80, 20)
        Me.cboToughModeTemp.TabIndex = 4
        '
        'lblToughModeTempLabel
        '
        Me.lblToughModeTempLabel.AutoSize = True
        Me.lblToughModeTempLabel.Location = New System.Drawing.Point(264, 12)
        Me.lblToughModeTempLabel.Name = "lblToughModeTempLabel"
        Me.lblToughModeTempLabel.Size = New System.Drawing.Size(79, 12)
        Me.lblToughModeTempLabel.TabIndex = 3
        Me.lblToughModeTempLabel.Text = "タフモード温度："
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(88, 176)
        Me.txtName.MaxLength = 20
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(152, 19)
        Me.txtName.TabIndex = 41
        '
        'lblNameLabel
        '
        Me.lblNameLabel.AutoSize = True
        Me.lblNameLabel.Location = New System.Drawing.Point(8, 179)
        Me.lblNameLabel.Name = "lblNameLabel"
        Me.lblNameLabel.Size = New System.Drawing.Size(35, 12)
        Me.lblNameLabel.TabIndex = 40
        Me.lblNameLabel.Text = "名前："
        '
        'cboAnalog
        '
        Me.cboAnalog.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAnalog.FormattingEnabled = True
        Me.cboAnalog.Items.AddRange(New Object() {"リニア", "対数"})
        Me.cboAnalog.Location = New System.Drawing.Point(120, 224)
        Me.cboAnalog.Name = "cboAnalog"
        Me.cboAnalog.Size = New System.Drawing.Size(56, 20)
        Me.cboAnalog.TabIndex = 45
        '
        'lblOutputLabel
        '
        Me.lblOutputLabel.AutoSize = True
        Me.lblOutputLabel.Location = New System.Drawing.Point(8, 228)
        Me.lblOutputLabel.Name = "lblOutputLabel"
        Me.lblOutputLabel.Size = New System.Drawing.Size(100, 12)
        Me.lblOutputLabel.TabIndex = 44
        Me.lblOutputLabel.Text = "アナログ出力モード："
        '
        'lblLogLabel
        '
        Me.lblLogLabel.AutoSize = True
        Me.lblLogLabel.Location = New System.Drawing.Point(264, 59)
        Me.lblLogLabel.Name = "lblLogLabel"
        Me.lblLogLabel.Size = New System.Drawing.Size(53, 12)
        Me.lblLogLabel.TabIndex = 7
        Me.lblLogLabel.Text = "ログ間隔："
        Me.lblLogLabel.Visible = False
        '
        'nudLog
        '
        Me.nudLog.Location = New System.Drawing.Point(376, 56)
        Me.nudLog.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudLog.Name = "nudLog"
        Me.nudLog.Size = New System.Drawing.Size(56, 19)
        Me.nudLog.TabIndex = 8
        Me.nudLog.Visible = False
        '
        'lblHLine1
        '
        Me.lblHLine1.BackColor = System.Drawing.Color.Black
        Me.lblHLine1.Location = New System.Drawing.Point(0, 40)
        Me.lblHLine1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHLine1.Name = "lblHLine1"
        Me.lblHLine1.Size = New System.Drawing.Size(512, 1)
        Me.lblHLine1.TabIndex = 52
        '
        'lblHLine2
        '
        Me.lblHLine2.BackColor = System.Drawing.Color.Black
        Me.lblHLine2.Location = New System.Drawing.Point(0, 88)
        Me.lblHLine2.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHLine2.Name = "lblHLine2"
        Me.lblHLine2.Size = New System.Drawing.Size(512, 1)
        Me.lblHLine2.TabIndex = 53
        '
        'lblHLine3
        '
        Me.lblHLine3.BackColor = System.Drawing.Color.Black
        Me.lblHLine3.Location = New System.Drawing.Point(0, 156)
        Me.lblHLine3.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHLine3.Name = "lblHLine3"
        Me.lblHLine3.Size = New System.Drawing.Size(512, 1)
        Me.lblHLine3.TabIndex = 54
        '
        'lblHLine4
        '
        Me.lblHLine4.BackColor = System.Drawing.Color.Black
        Me.lblHLine4.Location = New System.Drawing.Point(0, 212)
        Me.lblHLine4.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHLine4.Name = "lblHLine4"
        Me.lblHLine4.Size = New System.Drawing.Size(512, 1)
        Me.lblHLine4.TabIndex = 55
        '
        'lblLogUnitLabel
        '
        Me.lblLogUnitLabel.AutoSize = True
        Me.lblLogUnitLabel.Location = New System.Drawing.Point(432, 59)
        Me.lblLogUnitLabel.Name = "lblLogUnitLabel"
        Me.lblLogUnitLabel.Size = New System.Drawing.Size(17, 12)
        Me.lblLogUnitLabel.TabIndex = 9
        Me.lblLogUnitLabel.Text = "秒"
        Me.lblLogUnitLabel.Visible = False
        '
        'lblTitleLabel
        '
        Me.lblTitleLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTitleLabel.AutoSize = True
        Me.lblTitleLabel.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitleLabel.Location = New System.Drawing.Point(8, 273)
        Me.lblTitleLabel.Name = "lblTitleLabel"
        Me.lblTitleLabel.Size = New System.Drawing.Size(287, 21)
        Me.lblTitleLabel.TabIndex = 49
        Me.lblTitleLabel.Text = "CCTG 100S セッティング 機器No."
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(300, 273)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(21, 21)
        Me.lblTitle.TabIndex = 50
        Me.lblTitle.Text = "0"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(-7, 256)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(512, 1)
        Me.Label1.TabIndex = 58
        '
        'lblMeasureControl
        '
        Me.lblMeasureControl.AutoSize = True
        Me.lblMeasureControl.Location = New System.Drawing.Point(8, 58)
        Me.lblMeasureControl.Name = "lblMeasureControl"
        Me.lblMeasureControl.Size = New System.Drawing.Size(113, 12)
        Me.lblMeasureControl.TabIndex = 59
        Me.lblMeasureControl.Text = "測定開始/停止制御："
        '
        'cboMeasureControl
        '
        Me.cboMeasureControl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMeasureControl.FormattingEnabled = True
        Me.cboMeasureControl.Items.AddRange(New Object() {"ノーマル", "電気信号"})
        Me.cboMeasureControl.Location = New System.Drawing.Point(120, 55)
        Me.cboMeasureControl.Name = "cboMeasureControl"
        Me.cboMeasureControl.Size = New System.Drawing.Size(120, 20)
        Me.cboMeasureControl.TabIndex = 60
        '
        'lblAverageNumber
        '
        Me.lblAverageNumber.AutoSize = True
        Me.lblAverageNumber.Location = New System.Drawing.Point(264, 231)
        Me.lblAverageNumber.Name = "lblAverageNumber"
        Me.lblAverageNumber.Size = New System.Drawing.Size(71, 12)
        Me.lblAverageNumber.TabIndex = 61
        Me.lblAverageNumber.Text = "平均化個数："
        '
        'cboAverageNumber
        '
        Me.cboAverageNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAverageNumber.FormattingEnabled = True
        Me.cboAverageNumber.Items.AddRange(New Object() {"1(高速)", "25(通常)", "100(低速)"})
        Me.cboAverageNumber.Location = New System.Drawing.Point(376, 228)
        Me.cboAverageNumber.Name = "cboAverageNumber"
        Me.cboAverageNumber.Size = New System.Drawing.Size(72, 20)
        Me.cboAverageNumber.TabIndex = 62
        '
        'lblVLine1
        '
        Me.lblVLine1.BackColor = System.Drawing.Color.Black
        Me.lblVLine1.Location = New System.Drawing.Point(257, 0)
        Me.lblVLine1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblVLine1.Name = "lblVLine1"
        Me.lblVLine1.Size = New System.Drawing.Size(1, 256)
        Me.lblVLine1.TabIndex = 64
        '
        'lblDischargeTrigger
        '
        Me.lblDischargeTrigger.AutoSize = True
        Me.lblDischargeTrigger.Location = New System.Drawing.Point(264, 179)
        Me.lblDischargeTrigger.Name = "lblDischargeTrigger"
        Me.lblDischargeTrigger.Size = New System.Drawing.Size(60, 12)
        Me.lblDischargeTrigger.TabIndex = 65
        Me.lblDischargeTrigger.Text = "放電トリガ："
        '
        'cboDischargeTrigger
        '
        Me.cboDischargeTrigger.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDischargeTrigger.FormattingEnabled = True
        Me.cboDischargeTrigger.Items.AddRange(New Object() {"OFF", "HV"})
        Me.cboDischargeTrigger.Location = New System.Drawing.Point(376, 176)
        Me.cboDischargeTrigger.Name = "cboDischargeTrigger"
        Me.cboDischargeTrigger.Size = New System.Drawing.Size(56, 20)
        Me.cboDischargeTrigger.TabIndex = 66
        '
        'frmSettingCCTG100S
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(514, 308)
        Me.ControlBox = False
        Me.Controls.Add(Me.cboDischargeTrigger)
        Me.Controls.Add(Me.lblDischargeTrigger)
        Me.Controls.Add(Me.lblVLine1)
        Me.Controls.Add(Me.cboAverageNumber)
        Me.Controls.Add(Me.lblAverageNumber)
        Me.Controls.Add(Me.cboMeasureControl)
        Me.Controls.Add(Me.lblMeasureControl)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblTitleLabel)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblLogUnitLabel)
        Me.Controls.Add(Me.lblHLine4)
        Me.Controls.Add(Me.lblHLine3)
        Me.Controls.Add(Me.lblHLine2)
        Me.Controls.Add(Me.lblHLine1)
        Me.Controls.Add(Me.lblLogLabel)
        Me.Controls.Add(Me.nudLog)
        Me.Controls.Add(Me.cboAnalog)
        Me.Controls.Add(Me.lblOutputLabel)
        Me.Controls.Add(Me.lblNameLabel)
        Me.Controls.Add(Me.cboToughModeTemp)
        Me.Controls.Add(Me.lblToughModeTempLabel)
        Me.Controls.Add(Me.nudSP2RE)
        Me.Controls.Add(Me.nudSP2AE)
        Me.Controls.Add(Me.nudSP1RE)
        Me.Controls.Add(Me.nudSP1AE)
        Me.Controls.Add(Me.lblSP2RUnitLabel)
        Me.Controls.Add(Me.lblSP2AUnitLabel)
        Me.Controls.Add(Me.lblSP1RUnitLabel)
        Me.Controls.Add(Me.lblSP1AUnitLabel)
        Me.Controls.Add(Me.lblSP2RLabel)
        Me.Controls.Add(Me.lblSP2ALabel)
        Me.Controls.Add(Me.lblSP1RLabel)
        Me.Controls.Add(Me.lblSP1ALabel)
        Me.Controls.Add(Me.nudSP2RM)
        Me.Controls.Add(Me.nudSP2AM)
        Me.Controls.Add(Me.nudSP1RM)
        Me.Controls.Add(Me.nudSP1AM)
        Me.Controls.Add(Me.cboUnit)
        Me.Controls.Add(Me.lblUnitLabel)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettingCCTG100S"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ToughGauge Setting"
        CType(Me.nudSP1AM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSP1RM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSP2RM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSP2AM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSP1AE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSP1RE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSP2AE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSP2RE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents lblUnitLabel As System.Windows.Forms.Label
    Public WithEvents lblToughModeTempLabel As System.Windows.Forms.Label
    Public WithEvents lblOutputLabel As System.Windows.Forms.Label
    Public WithEvents cboUnit As System.Windows.Forms.ComboBox
    Public WithEvents nudSP1AM As System.Windows.Forms.NumericUpDown
    Public WithEvents nudSP1RM As System.Windows.Forms.NumericUpDown
    Public WithEvents nudSP2RM As System.Windows.Forms.NumericUpDown
    Public WithEvents nudSP2AM As System.Windows.Forms.NumericUpDown
    Public WithEvents lblSP1ALabel As System.Windows.Forms.Label
    Public WithEvents lblSP1RLabel As System.Windows.Forms.Label
    Public WithEvents lblSP2ALabel As System.Windows.Forms.Label
    Public WithEvents lblSP2RLabel As System.Windows.Forms.Label
    Public WithEvents lblSP1AUnitLabel As System.Windows.Forms.Label
    Public WithEvents lblSP1RUnitLabel As System.Windows.Forms.Label
    Public WithEvents lblSP2AUnitLabel As System.Windows.Forms.Label
    Public WithEvents lblSP2RUnitLabel As System.Windows.Forms.Label
    Public WithEvents nudSP1AE As System.Windows.Forms.NumericUpDown
    Public WithEvents nudSP1RE As System.Windows.Forms.NumericUpDown
    Public WithEvents nudSP2AE As System.Windows.Forms.NumericUpDown
    Public WithEvents nudSP2RE As System.Windows.Forms.NumericUpDown
    Public WithEvents cboToughModeTemp As System.Windows.Forms.ComboBox
    Public WithEvents txtName As System.Windows.Forms.TextBox
    Public WithEvents lblNameLabel As System.Windows.Forms.Label
    Public WithEvents cboAnalog As System.Windows.Forms.ComboBox
    Public WithEvents lblLogLabel As System.Windows.Forms.Label
    Public WithEvents nudLog As System.Windows.Forms.NumericUpDown
    Public WithEvents lblHLine1 As System.Windows.Forms.Label
    Public WithEvents lblHLine2 As System.Windows.Forms.Label
    Public WithEvents lblHLine3 As System.Windows.Forms.Label
    Public WithEvents lblHLine4 As System.Windows.Forms.Label
    Public WithEvents lblLogUnitLabel As System.Windows.Forms.Label
    Public WithEvents lblTitleLabel As System.Windows.Forms.Label
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblMeasureControl As System.Windows.Forms.Label
    Public WithEvents cboMeasureControl As System.Windows.Forms.ComboBox
    Public WithEvents lblAverageNumber As System.Windows.Forms.Label
    Public WithEvents cboAverageNumber As System.Windows.Forms.ComboBox
    Public WithEvents lblVLine1 As System.Windows.Forms.Label
    Public WithEvents lblDischargeTrigger As System.Windows.Forms.Label
    Public WithEvents cboDischargeTrigger As System.Windows.Forms.ComboBox
End Class

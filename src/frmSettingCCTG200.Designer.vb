<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettingCCTG200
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettingCCTG200))
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.lblUnitLabel = New System.Windows.Forms.Label
        Me.cboUnit = New System.Windows.Forms.ComboBox
        Me.nudSP1AM = New System.Windows.Forms.NumericUpDown
        Me.nudSP1RM = New System.Windows.Forms.NumericUpDown
        Me.nudSP2RM = New System.Windows.Forms.NumericUpDown
        Me.nudSP2AM = New System.Windows.Forms.NumericUpDown
        Me.lblSP1ALabel = New System.Windows.Forms.Label
        Me.lblSP1RLabel = New System.Windows.Forms.Label
        Me.lblSP2ALabel = New System.Windows.Forms.Label
        Me.lblSP2RLabel = New System.Windows.Forms.Label
        Me.lblSP1AUnitLabel = New System.Windows.Forms.Label
        Me.lblSP1RUnitLabel = New System.Windows.Forms.Label
        Me.lblSP2AUnitLabel = New System.Windows.Forms.Label
        Me.lblSP2RUnitLabel = New System.Windows.Forms.Label
        Me.nudSP1AE = New System.Windows.Forms.NumericUpDown
        Me.nudSP1RE = New System.Windows.Forms.NumericUpDown
        Me.nudSP2AE = New System.Windows.Forms.NumericUpDown
        Me.nudSP2RE = New System.Windows.Forms.NumericUpDown
        Me.cboToughModeTemp = New System.Windows.Forms.ComboBox
        Me.lblToughModeTempLabel = New System.Windows.Forms.Label
        Me.cboAnalog = New System.Windows.Forms.ComboBox
        Me.lblOutputLabel1 = New System.Windows.Forms.Label
        Me.lblVLine1 = New System.Windows.Forms.Label
        Me.lblHLine1 = New System.Windows.Forms.Label
        Me.lblHLine3 = New System.Windows.Forms.Label
        Me.lblHLine4 = New System.Windows.Forms.Label
        Me.lblHLine5 = New System.Windows.Forms.Label
        Me.lblTitleLabel = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblHLine6 = New System.Windows.Forms.Label
        Me.tbUserSensitivity = New System.Windows.Forms.TrackBar
        Me.lblUSersensitivityTitle = New System.Windows.Forms.Label
        Me.lblUserSensitivityValue = New System.Windows.Forms.Label
        Me.lblUSersensitivityFactry = New System.Windows.Forms.Label
        Me.lblFactrySensitivityValue = New System.Windows.Forms.Label
        Me.lblOutputLabel2 = New System.Windows.Forms.Label
        Me.cboAnalog2 = New System.Windows.Forms.ComboBox
        Me.cboCombination = New System.Windows.Forms.ComboBox
        Me.lblCombilabel = New System.Windows.Forms.Label
        Me.cboCombinationType = New System.Windows.Forms.ComboBox
        Me.nudCombiLinFullscale = New System.Windows.Forms.NumericUpDown
        Me.nudCombiLogParameter = New System.Windows.Forms.NumericUpDown
        Me.nudCombiLogMultiplier = New System.Windows.Forms.NumericUpDown
        Me.lblLinearformula = New System.Windows.Forms.Label
        Me.lblLinearA = New System.Windows.Forms.Label
        Me.lblLogformula1 = New System.Windows.Forms.Label
        Me.lblLogformula2 = New System.Windows.Forms.Label
        Me.lblLogB = New System.Windows.Forms.Label
        Me.lblLogC = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblDischargeTrigger = New System.Windows.Forms.Label
        Me.cboDischargeTrigger = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboSP2Signal = New System.Windows.Forms.ComboBox
        Me.lblSP2Signal = New System.Windows.Forms.Label
        Me.lblSP2Logic = New System.Windows.Forms.Label
        Me.cboSP2Logic = New System.Windows.Forms.ComboBox
        CType(Me.nudSP1AM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSP1RM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSP2RM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSP2AM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSP1AE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSP1RE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSP2AE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSP2RE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbUserSensitivity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCombiLinFullscale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCombiLogParameter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCombiLogMultiplier, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(353, 344)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(72, 24)
        Me.cmdOK.TabIndex = 77
        Me.cmdOK.Text = "適用"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(433, 344)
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
        Me.nudSP1AM.Location = New System.Drawing.Point(120, 72)
        Me.nudSP1AM.Maximum = New Decimal(New Integer() {999, 0, 0, 131072})
        Me.nudSP1AM.Minimum = New Decimal(New Integer() {100, 0, 0, 131072})
        Me.nudSP1AM.Name = "nudSP1AM"
        Me.nudSP1AM.Size = New System.Drawing.Size(48, 19)
        Me.nudSP1AM.TabIndex = 10
        Me.nudSP1AM.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'nudSP1RM
        '
        Me.nudSP1RM.DecimalPlaces = 2
        Me.nudSP1RM.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudSP1RM.Location = New System.Drawing.Point(120, 48)
        Me.nudSP1RM.Maximum = New Decimal(New Integer() {999, 0, 0, 131072})
        Me.nudSP1RM.Minimum = New Decimal(New Integer() {100, 0, 0, 131072})
        Me.nudSP1RM.Name = "nudSP1RM"
        Me.nudSP1RM.Size = New System.Drawing.Size(48, 19)
        Me.nudSP1RM.TabIndex = 6
        Me.nudSP1RM.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'nudSP2RM
        '
        Me.nudSP2RM.DecimalPlaces = 2
        Me.nudSP2RM.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudSP2RM.Location = New System.Drawing.Point(376, 48)
        Me.nudSP2RM.Maximum = New Decimal(New Integer() {999, 0, 0, 131072})
        Me.nudSP2RM.Minimum = New Decimal(New Integer() {100, 0, 0, 131072})
        Me.nudSP2RM.Name = "nudSP2RM"
        Me.nudSP2RM.Size = New System.Drawing.Size(48, 19)
        Me.nudSP2RM.TabIndex = 14
        Me.nudSP2RM.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'nudSP2AM
        '
        Me.nudSP2AM.DecimalPlaces = 2
        Me.nudSP2AM.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudSP2AM.Location = New System.Drawing.Point(376, 72)
        Me.nudSP2AM.Maximum = New Decimal(New Integer() {999, 0, 0, 131072})
        Me.nudSP2AM.Minimum = New Decimal(New Integer() {100, 0, 0, 131072})
        Me.nudSP2AM.Name = "nudSP2AM"
        Me.nudSP2AM.Size = New System.Drawing.Size(48, 19)
        Me.nudSP2AM.TabIndex = 18
        Me.nudSP2AM.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'lblSP1ALabel
        '
        Me.lblSP1ALabel.AutoSize = True
        Me.lblSP1ALabel.Location = New System.Drawing.Point(8, 73)
        Me.lblSP1ALabel.Name = "lblSP1ALabel"
        Me.lblSP1ALabel.Size = New System.Drawing.Size(99, 12)
        Me.lblSP1ALabel.TabIndex = 9
        Me.lblSP1ALabel.Text = "SP1アタックポイント："
        '
        'lblSP1RLabel
        '
        Me.lblSP1RLabel.AutoSize = True
        Me.lblSP1RLabel.Location = New System.Drawing.Point(8, 51)
        Me.lblSP1RLabel.Name = "lblSP1RLabel"
        Me.lblSP1RLabel.Size = New System.Drawing.Size(100, 12)
        Me.lblSP1RLabel.TabIndex = 5
        Me.lblSP1RLabel.Text = "SP1リリースポイント："
        '
        'lblSP2ALabel
        '
        Me.lblSP2ALabel.AutoSize = True
        Me.lblSP2ALabel.Location = New System.Drawing.Point(264, 75)
        Me.lblSP2ALabel.Name = "lblSP2ALabel"
        Me.lblSP2ALabel.Size = New System.Drawing.Size(99, 12)
        Me.lblSP2ALabel.TabIndex = 17
        Me.lblSP2ALabel.Text = "SP2アタックポイント："
        '
        'lblSP2RLabel
        '
        Me.lblSP2RLabel.AutoSize = True
        Me.lblSP2RLabel.Location = New System.Drawing.Point(264, 51)
        Me.lblSP2RLabel.Name = "lblSP2RLabel"
        Me.lblSP2RLabel.Size = New System.Drawing.Size(100, 12)
        Me.lblSP2RLabel.TabIndex = 13
        Me.lblSP2RLabel.Text = "SP2リリースポイント："
        '
        'lblSP1AUnitLabel
        '
        Me.lblSP1AUnitLabel.AutoSize = True
        Me.lblSP1AUnitLabel.Location = New System.Drawing.Point(168, 75)
        Me.lblSP1AUnitLabel.Name = "lblSP1AUnitLabel"
        Me.lblSP1AUnitLabel.Size = New System.Drawing.Size(24, 12)
        Me.lblSP1AUnitLabel.TabIndex = 11
        Me.lblSP1AUnitLabel.Text = "×E"
        '
        'lblSP1RUnitLabel
        '
        Me.lblSP1RUnitLabel.AutoSize = True
        Me.lblSP1RUnitLabel.Location = New System.Drawing.Point(168, 51)
        Me.lblSP1RUnitLabel.Name = "lblSP1RUnitLabel"
        Me.lblSP1RUnitLabel.Size = New System.Drawing.Size(24, 12)
        Me.lblSP1RUnitLabel.TabIndex = 7
        Me.lblSP1RUnitLabel.Text = "×E"
        '
        'lblSP2AUnitLabel
        '
        Me.lblSP2AUnitLabel.AutoSize = True
        Me.lblSP2AUnitLabel.Location = New System.Drawing.Point(424, 75)
        Me.lblSP2AUnitLabel.Name = "lblSP2AUnitLabel"
        Me.lblSP2AUnitLabel.Size = New System.Drawing.Size(24, 12)
        Me.lblSP2AUnitLabel.TabIndex = 19
        Me.lblSP2AUnitLabel.Text = "×E"
        '
        'lblSP2RUnitLabel
        '
        Me.lblSP2RUnitLabel.AutoSize = True
        Me.lblSP2RUnitLabel.Location = New System.Drawing.Point(424, 51)
        Me.lblSP2RUnitLabel.Name = "lblSP2RUnitLabel"
        Me.lblSP2RUnitLabel.Size = New System.Drawing.Size(24, 12)
        Me.lblSP2RUnitLabel.TabIndex = 15
        Me.lblSP2RUnitLabel.Text = "×E"
        '
        'nudSP1AE
        '
        Me.nudSP1AE.Location = New System.Drawing.Point(192, 72)
        Me.nudSP1AE.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudSP1AE.Minimum = New Decimal(New Integer() {8, 0, 0, -2147483648})
        Me.nudSP1AE.Name = "nudSP1AE"
        Me.nudSP1AE.Size = New System.Drawing.Size(48, 19)
        Me.nudSP1AE.TabIndex = 12
        Me.nudSP1AE.Value = New Decimal(New Integer() {8, 0, 0, -2147483648})
        '
        'nudSP1RE
        '
        Me.nudSP1RE.Location = New System.Drawing.Point(192, 48)
        Me.nudSP1RE.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudSP1RE.Minimum = New Decimal(New Integer() {8, 0, 0, -2147483648})
        Me.nudSP1RE.Name = "nudSP1RE"
        Me.nudSP1RE.Size = New System.Drawing.Size(48, 19)
        Me.nudSP1RE.TabIndex = 8
        Me.nudSP1RE.Value = New Decimal(New Integer() {8, 0, 0, -2147483648})
        '
        'nudSP2AE
        '
        Me.nudSP2AE.Location = New System.Drawing.Point(448, 72)
        Me.nudSP2AE.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudSP2AE.Minimum = New Decimal(New Integer() {8, 0, 0, -2147483648})
        Me.nudSP2AE.Name = "nudSP2AE"
        Me.nudSP2AE.Size = New System.Drawing.Size(48, 19)
        Me.nudSP2AE.TabIndex = 20
        Me.nudSP2AE.Value = New Decimal(New Integer() {8, 0, 0, -2147483648})
        '
        'nudSP2RE
        '
        Me.nudSP2RE.Location = New System.Drawing.Point(448, 48)
        Me.nudSP2RE.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudSP2RE.Minimum = New Decimal(New Integer() {8, 0, 0, -2147483648})
        Me.nudSP2RE.Name = "nudSP2RE"
        Me.nudSP2RE.Size = New System.Drawing.Size(48, 19)
        Me.nudSP2RE.TabIndex = 16
        Me.nudSP2RE.Value = New Decimal(New Integer() {8, 0, 0, -2147483648})
        '
        'cboToughModeTemp
        '
        Me.cboToughModeTemp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboToughModeTemp.FormattingEnabled = True
        Me.cboToughModeTemp.Items.AddRange(New Object() {"DISABLE", "300", "500", "600"})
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
        'cboAnalog
        '
        Me.cboAnalog.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAnalog.FormattingEnabled = True
        Me.cboAnalog.Items.AddRange(New Object() {"仮数", "指数", "対数", "複合", "なし"})
        Me.cboAnalog.Location = New System.Drawing.Point(120, 127)
        Me.cboAnalog.Name = "cboAnalog"
        Me.cboAnalog.Size = New System.Drawing.Size(56, 20)
        Me.cboAnalog.TabIndex = 22
        '
        'lblOutputLabel1
        '
        Me.lblOutputLabel1.AutoSize = True
        Me.lblOutputLabel1.Location = New System.Drawing.Point(8, 130)
        Me.lblOutputLabel1.Name = "lblOutputLabel1"
        Me.lblOutputLabel1.Size = New System.Drawing.Size(106, 12)
        Me.lblOutputLabel1.TabIndex = 21
        Me.lblOutputLabel1.Text = "アナログ1出力モード："
        '
        'lblVLine1
        '
        Me.lblVLine1.BackColor = System.Drawing.Color.Black
        Me.lblVLine1.Location = New System.Drawing.Point(256, -25)
        Me.lblVLine1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblVLine1.Name = "lblVLine1"
        Me.lblVLine1.Size = New System.Drawing.Size(1, 352)
        Me.lblVLine1.TabIndex = 78
        '
        'lblHLine1
        '
        Me.lblHLine1.BackColor = System.Drawing.Color.Black
        Me.lblHLine1.Location = New System.Drawing.Point(0, 40)
        Me.lblHLine1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHLine1.Name = "lblHLine1"
        Me.lblHLine1.Size = New System.Drawing.Size(512, 1)
        Me.lblHLine1.TabIndex = 79
        '
        'lblHLine3
        '
        Me.lblHLine3.BackColor = System.Drawing.Color.Black
        Me.lblHLine3.Location = New System.Drawing.Point(1, 104)
        Me.lblHLine3.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHLine3.Name = "lblHLine3"
        Me.lblHLine3.Size = New System.Drawing.Size(512, 1)
        Me.lblHLine3.TabIndex = 80
        '
        'lblHLine4
        '
        Me.lblHLine4.BackColor = System.Drawing.Color.Black
        Me.lblHLine4.Location = New System.Drawing.Point(0, 216)
        Me.lblHLine4.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHLine4.Name = "lblHLine4"
        Me.lblHLine4.Size = New System.Drawing.Size(512, 1)
        Me.lblHLine4.TabIndex = 82
        '
        'lblHLine5
        '
        Me.lblHLine5.BackColor = System.Drawing.Color.Black
        Me.lblHLine5.Location = New System.Drawing.Point(0, 160)
        Me.lblHLine5.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHLine5.Name = "lblHLine5"
        Me.lblHLine5.Size = New System.Drawing.Size(255, 1)
        Me.lblHLine5.TabIndex = 81
        '
        'lblTitleLabel
        '
        Me.lblTitleLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTitleLabel.AutoSize = True
        Me.lblTitleLabel.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitleLabel.Location = New System.Drawing.Point(8, 342)
        Me.lblTitleLabel.Name = "lblTitleLabel"
        Me.lblTitleLabel.Size = New System.Drawing.Size(268, 21)
        Me.lblTitleLabel.TabIndex = 75
        Me.lblTitleLabel.Text = "CCTG200 セッティング 機器No."
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(328, 342)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(21, 21)
        Me.lblTitle.TabIndex = 76
        Me.lblTitle.Text = "0"
        '
        'lblHLine6
        '
        Me.lblHLine6.BackColor = System.Drawing.Color.Black
        Me.lblHLine6.Location = New System.Drawing.Point(1, 276)
        Me.lblHLine6.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHLine6.Name = "lblHLine6"
        Me.lblHLine6.Size = New System.Drawing.Size(512, 1)
        Me.lblHLine6.TabIndex = 83
        '
        'tbUserSensitivity
        '
        Me.tbUserSensitivity.AutoSize = False
        Me.tbUserSensitivity.Location = New System.Drawing.Point(263, 247)
        Me.tbUserSensitivity.Maximum = 1000
        Me.tbUserSensitivity.Minimum = 1
        Me.tbUserSensitivity.Name = "tbUserSensitivity"
        Me.tbUserSensitivity.Size = New System.Drawing.Size(246, 26)
        Me.tbUserSensitivity.TabIndex = 44
        Me.tbUserSensitivity.TickFrequency = 0
        Me.tbUserSensitivity.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbUserSensitivity.Value = 10
        '
        'lblUSersensitivityTitle
        '
        Me.lblUSersensitivityTitle.AutoSize = True
        Me.lblUSersensitivityTitle.Location = New System.Drawing.Point(265, 226)
        Me.lblUSersensitivityTitle.Name = "lblUSersensitivityTitle"
        Me.lblUSersensitivityTitle.Size = New System.Drawing.Size(89, 12)
        Me.lblUSersensitivityTitle.TabIndex = 40
        Me.lblUSersensitivityTitle.Text = "ユーザ感度設定："
        '
        'lblUserSensitivityValue
        '
        Me.lblUserSensitivityValue.AutoSize = True
        Me.lblUserSensitivityValue.Location = New System.Drawing.Point(351, 226)
        Me.lblUserSensitivityValue.Name = "lblUserSensitivityValue"
        Me.lblUserSensitivityValue.Size = New System.Drawing.Size(25, 12)
        Me.lblUserSensitivityValue.TabIndex = 41
        Me.lblUserSensitivityValue.Text = "1.00"
        '
        'lblUSersensitivityFactry
        '
        Me.lblUSersensitivityFactry.AutoSize = True
        Me.lblUSersensitivityFactry.Location = New System.Drawing.Point(394, 226)
        Me.lblUSersensitivityFactry.Name = "lblUSersensitivityFactry"
        Me.lblUSersensitivityFactry.Size = New System.Drawing.Size(115, 12)
        Me.lblUSersensitivityFactry.TabIndex = 42
        Me.lblUSersensitivityFactry.Text = "（出荷時設定：　　　　）"
        Me.lblUSersensitivityFactry.Visible = False
        '
        'lblFactrySensitivityValue
        '
        Me.lblFactrySensitivityValue.AutoSize = True
        Me.lblFactrySensitivityValue.Location = New System.Drawing.Point(471, 226)
        Me.lblFactrySensitivityValue.Name = "lblFactrySensitivityValue"
        Me.lblFactrySensitivityValue.Size = New System.Drawing.Size(25, 12)
        Me.lblFactrySensitivityValue.TabIndex = 43
        Me.lblFactrySensitivityValue.Text = "1.00"
        Me.lblFactrySensitivityValue.Visible = False
        '
        'lblOutputLabel2
        '
        Me.lblOutputLabel2.AutoSize = True
        Me.lblOutputLabel2.Location = New System.Drawing.Point(10, 186)
        Me.lblOutputLabel2.Name = "lblOutputLabel2"
        Me.lblOutputLabel2.Size = New System.Drawing.Size(106, 12)
        Me.lblOutputLabel2.TabIndex = 23
        Me.lblOutputLabel2.Text = "アナログ2出力モード："
        '
        'cboAnalog2
        '
        Me.cboAnalog2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAnalog2.FormattingEnabled = True
        Me.cboAnalog2.Items.AddRange(New Object() {"仮数", "指数", "対数", "複合", "なし"})
        Me.cboAnalog2.Location = New System.Drawing.Point(120, 183)
        Me.cboAnalog2.Name = "cboAnalog2"
        Me.cboAnalog2.Size = New System.Drawing.Size(56, 20)
        Me.cboAnalog2.TabIndex = 24
        '
        'cboCombination
        '
        Me.cboCombination.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCombination.FormattingEnabled = True
        Me.cboCombination.Items.AddRange(New Object() {"OFF", "ON"})
        Me.cboCombination.Location = New System.Drawing.Point(354, 113)
        Me.cboCombination.Name = "cboCombination"
        Me.cboCombination.Size = New System.Drawing.Size(48, 20)
        Me.cboCombination.TabIndex = 26
        '
        'lblCombilabel
        '
        Me.lblCombilabel.AutoSize = True
        Me.lblCombilabel.Location = New System.Drawing.Point(264, 116)
        Me.lblCombilabel.Name = "lblCombilabel"
        Me.lblCombilabel.Size = New System.Drawing.Size(81, 12)
        Me.lblCombilabel.TabIndex = 25
        Me.lblCombilabel.Text = "コンビネーション："
        '
        'cboCombinationType
        '
        Me.cboCombinationType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCombinationType.FormattingEnabled = True
        Me.cboCombinationType.Items.AddRange(New Object() {"LIN", "LOG"})
        Me.cboCombinationType.Location = New System.Drawing.Point(460, 113)
        Me.cboCombinationType.Name = "cboCombinationType"
        Me.cboCombinationType.Size = New System.Drawing.Size(46, 20)
        Me.cboCombinationType.TabIndex = 28
        '
        'nudCombiLinFullscale
        '
        Me.nudCombiLinFullscale.DecimalPlaces = 1
        Me.nudCombiLinFullscale.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudCombiLinFullscale.Location = New System.Drawing.Point(433, 139)
        Me.nudCombiLinFullscale.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudCombiLinFullscale.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudCombiLinFullscale.Name = "nudCombiLinFullscale"
        Me.nudCombiLinFullscale.Size = New System.Drawing.Size(63, 19)
        Me.nudCombiLinFullscale.TabIndex = 31
        Me.nudCombiLinFullscale.Value = New Decimal(New Integer() {100, 0, 0, 65536})
        '
        'nudCombiLogParameter
        '
        Me.nudCombiLogParameter.DecimalPlaces = 3
        Me.nudCombiLogParameter.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudCombiLogParameter.Location = New System.Drawing.Point(433, 188)
        Me.nudCombiLogParameter.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudCombiLogParameter.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudCombiLogParameter.Name = "nudCombiLogParameter"
        Me.nudCombiLogParameter.Size = New System.Drawing.Size(63, 19)
        Me.nudCombiLogParameter.TabIndex = 37
        Me.nudCombiLogParameter.Value = New Decimal(New Integer() {3572, 0, 0, 196608})
        '
        'nudCombiLogMultiplier
        '
        Me.nudCombiLogMultiplier.AllowDrop = True
        Me.nudCombiLogMultiplier.DecimalPlaces = 3
        Me.nudCombiLogMultiplier.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudCombiLogMultiplier.Location = New System.Drawing.Point(433, 164)
        Me.nudCombiLogMultiplier.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudCombiLogMultiplier.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudCombiLogMultiplier.Name = "nudCombiLogMultiplier"
        Me.nudCombiLogMultiplier.Size = New System.Drawing.Size(63, 19)
        Me.nudCombiLogMultiplier.TabIndex = 35
        Me.nudCombiLogMultiplier.Value = New Decimal(New Integer() {778, 0, 0, 196608})
        '
        'lblLinearformula
        '
        Me.lblLinearformula.AutoSize = True
        Me.lblLinearformula.Location = New System.Drawing.Point(265, 141)
        Me.lblLinearformula.Name = "lblLinearformula"
        Me.lblLinearformula.Size = New System.Drawing.Size(130, 12)
        Me.lblLinearformula.TabIndex = 29
        Me.lblLinearformula.Text = "P = ( Uout / 10 V ) × a"
        '
        'lblLinearA
        '
        Me.lblLinearA.AutoSize = True
        Me.lblLinearA.Location = New System.Drawing.Point(408, 141)
        Me.lblLinearA.Name = "lblLinearA"
        Me.lblLinearA.Size = New System.Drawing.Size(17, 12)
        Me.lblLinearA.TabIndex = 30
        Me.lblLinearA.Text = "a："
        '
        'lblLogformula1
        '
        Me.lblLogformula1.AutoSize = True
        Me.lblLogformula1.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLogformula1.Location = New System.Drawing.Point(264, 189)
        Me.lblLogformula1.Name = "lblLogformula1"
        Me.lblLogformula1.Size = New System.Drawing.Size(45, 14)
        Me.lblLogformula1.TabIndex = 32
        Me.lblLogformula1.Text = "P = 10"
        '
        'lblLogformula2
        '
        Me.lblLogformula2.AutoSize = True
        Me.lblLogformula2.Font = New System.Drawing.Font("MS UI Gothic", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLogformula2.Location = New System.Drawing.Point(303, 179)
        Me.lblLogformula2.Name = "lblLogformula2"
        Me.lblLogformula2.Size = New System.Drawing.Size(74, 10)
        Me.lblLogformula2.TabIndex = 33
        Me.lblLogformula2.Text = "b × ( Uout - c )"
        '
        'lblLogB
        '
        Me.lblLogB.AutoSize = True
        Me.lblLogB.Location = New System.Drawing.Point(408, 166)
        Me.lblLogB.Name = "lblLogB"
        Me.lblLogB.Size = New System.Drawing.Size(17, 12)
        Me.lblLogB.TabIndex = 34
        Me.lblLogB.Text = "b："
        '
        'lblLogC
        '
        Me.lblLogC.AutoSize = True
        Me.lblLogC.Location = New System.Drawing.Point(408, 191)
        Me.lblLogC.Name = "lblLogC"
        Me.lblLogC.Size = New System.Drawing.Size(17, 12)
        Me.lblLogC.TabIndex = 36
        Me.lblLogC.Text = "c："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(419, 116)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 12)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "種類："
        '
        'lblDischargeTrigger
        '
        Me.lblDischargeTrigger.AutoSize = True
        Me.lblDischargeTrigger.Location = New System.Drawing.Point(8, 237)
        Me.lblDischargeTrigger.Name = "lblDischargeTrigger"
        Me.lblDischargeTrigger.Size = New System.Drawing.Size(60, 12)
        Me.lblDischargeTrigger.TabIndex = 38
        Me.lblDischargeTrigger.Text = "放電トリガ："
        '
        'cboDischargeTrigger
        '
        Me.cboDischargeTrigger.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDischargeTrigger.FormattingEnabled = True
        Me.cboDischargeTrigger.Items.AddRange(New Object() {"OFF", "HV"})
        Me.cboDischargeTrigger.Location = New System.Drawing.Point(120, 234)
        Me.cboDischargeTrigger.Name = "cboDischargeTrigger"
        Me.cboDischargeTrigger.Size = New System.Drawing.Size(56, 20)
        Me.cboDischargeTrigger.TabIndex = 39
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(1, 326)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(512, 1)
        Me.Label1.TabIndex = 84
        '
        'cboSP2Signal
        '
        Me.cboSP2Signal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSP2Signal.FormattingEnabled = True
        Me.cboSP2Signal.Items.AddRange(New Object() {"セットポイント2", "ワーニング"})
        Me.cboSP2Signal.Location = New System.Drawing.Point(120, 292)
        Me.cboSP2Signal.Name = "cboSP2Signal"
        Me.cboSP2Signal.Size = New System.Drawing.Size(96, 20)
        Me.cboSP2Signal.TabIndex = 86
        '
        'lblSP2Signal
        '
        Me.lblSP2Signal.AutoSize = True
        Me.lblSP2Signal.Location = New System.Drawing.Point(8, 295)
        Me.lblSP2Signal.Name = "lblSP2Signal"
        Me.lblSP2Signal.Size = New System.Drawing.Size(79, 12)
        Me.lblSP2Signal.TabIndex = 85
        Me.lblSP2Signal.Text = "SP2信号設定："
        '
        'lblSP2Logic
        '
        Me.lblSP2Logic.AutoSize = True
        Me.lblSP2Logic.Location = New System.Drawing.Point(264, 295)
        Me.lblSP2Logic.Name = "lblSP2Logic"
        Me.lblSP2Logic.Size = New System.Drawing.Size(79, 12)
        Me.lblSP2Logic.TabIndex = 87
        Me.lblSP2Logic.Text = "SP2信号論理："
        '
        'cboSP2Logic
        '
        Me.cboSP2Logic.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSP2Logic.FormattingEnabled = True
        Me.cboSP2Logic.Items.AddRange(New Object() {"ノーマルオープン", "ノーマルクローズ"})
        Me.cboSP2Logic.Location = New System.Drawing.Point(354, 292)
        Me.cboSP2Logic.Name = "cboSP2Logic"
        Me.cboSP2Logic.Size = New System.Drawing.Size(102, 20)
        Me.cboSP2Logic.TabIndex = 88
        '
        'frmSettingCCTG200
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(514, 377)
        Me.ControlBox = False
        Me.Controls.Add(Me.cboSP2Logic)
        Me.Controls.Add(Me.lblSP2Logic)
        Me.Controls.Add(Me.cboSP2Signal)
        Me.Controls.Add(Me.lblSP2Signal)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboDischargeTrigger)
        Me.Controls.Add(Me.lblDischargeTrigger)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblLogC)
        Me.Controls.Add(Me.lblLogB)
        Me.Controls.Add(Me.lblLogformula2)
        Me.Controls.Add(Me.lblLogformula1)
        Me.Controls.Add(Me.lblLinearA)
        Me.Controls.Add(Me.lblLinearformula)
        Me.Controls.Add(Me.nudCombiLogMultiplier)
        Me.Controls.Add(Me.nudCombiLogParameter)
        Me.Controls.Add(Me.nudCombiLinFullscale)
        Me.Controls.Add(Me.cboCombinationType)
        Me.Controls.Add(Me.cboCombination)
        Me.Controls.Add(Me.lblCombilabel)
        Me.Controls.Add(Me.cboAnalog2)
        Me.Controls.Add(Me.lblOutputLabel2)
        Me.Controls.Add(Me.lblFactrySensitivityValue)
        Me.Controls.Add(Me.lblUserSensitivityValue)
        Me.Controls.Add(Me.lblUSersensitivityFactry)
        Me.Controls.Add(Me.lblUSersensitivityTitle)
        Me.Controls.Add(Me.tbUserSensitivity)
        Me.Controls.Add(Me.lblHLine6)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblTitleLabel)
        Me.Controls.Add(Me.lblHLine5)
        Me.Controls.Add(Me.lblHLine4)
        Me.Controls.Add(Me.lblHLine3)
        Me.Controls.Add(Me.lblHLine1)
        Me.Controls.Add(Me.lblVLine1)
        Me.Controls.Add(Me.cboAnalog)
        Me.Controls.Add(Me.lblOutputLabel1)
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
        Me.Name = "frmSettingCCTG200"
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
        CType(Me.tbUserSensitivity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCombiLinFullscale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCombiLogParameter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCombiLogMultiplier, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents lblUnitLabel As System.Windows.Forms.Label
    Public WithEvents lblToughModeTempLabel As System.Windows.Forms.Label
    Public WithEvents lblOutputLabel1 As System.Windows.Forms.Label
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
    Public WithEvents cboAnalog As System.Windows.Forms.ComboBox
    Public WithEvents lblVLine1 As System.Windows.Forms.Label
    Public WithEvents lblHLine1 As System.Windows.Forms.Label
    Public WithEvents lblHLine3 As System.Windows.Forms.Label
    Public WithEvents lblHLine4 As System.Windows.Forms.Label
    Public WithEvents lblHLine5 As System.Windows.Forms.Label
    Public WithEvents lblTitleLabel As System.Windows.Forms.Label
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents lblHLine6 As System.Windows.Forms.Label
    Friend WithEvents tbUserSensitivity As System.Windows.Forms.TrackBar
    Public WithEvents lblUSersensitivityTitle As System.Windows.Forms.Label
    Public WithEvents lblUserSensitivityValue As System.Windows.Forms.Label
    Public WithEvents lblUSersensitivityFactry As System.Windows.Forms.Label
    Public WithEvents lblFactrySensitivityValue As System.Windows.Forms.Label
    Public WithEvents lblOutputLabel2 As System.Windows.Forms.Label
    Public WithEvents cboAnalog2 As System.Windows.Forms.ComboBox
    Public WithEvents cboCombination As System.Windows.Forms.ComboBox
    Public WithEvents lblCombilabel As System.Windows.Forms.Label
    Public WithEvents cboCombinationType As System.Windows.Forms.ComboBox
    Public WithEvents nudCombiLinFullscale As System.Windows.Forms.NumericUpDown
    Public WithEvents nudCombiLogParameter As System.Windows.Forms.NumericUpDown
    Public WithEvents lblLinearformula As System.Windows.Forms.Label
    Public WithEvents lblLinearA As System.Windows.Forms.Label
    Public WithEvents lblLogformula1 As System.Windows.Forms.Label
    Public WithEvents lblLogformula2 As System.Windows.Forms.Label
    Public WithEvents lblLogB As System.Windows.Forms.Label
    Public WithEvents lblLogC As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents lblDischargeTrigger As System.Windows.Forms.Label
    Public WithEvents cboDischargeTrigger As System.Windows.Forms.ComboBox
    Public WithEvents nudCombiLogMultiplier As System.Windows.Forms.NumericUpDown
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents cboSP2Signal As System.Windows.Forms.ComboBox
    Public WithEvents lblSP2Signal As System.Windows.Forms.Label
    Public WithEvents lblSP2Logic As System.Windows.Forms.Label
    Public WithEvents cboSP2Logic As System.Windows.Forms.ComboBox

End Class

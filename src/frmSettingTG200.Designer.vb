<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettingTG200
    Inherits System.Windows.Forms.Form

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettingTG200))
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblUnitLabel = New System.Windows.Forms.Label()
        Me.cboUnit = New System.Windows.Forms.ComboBox()
        Me.cboDegas = New System.Windows.Forms.ComboBox()
        Me.lblFilLabel = New System.Windows.Forms.Label()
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
        Me.lblVLine1 = New System.Windows.Forms.Label()
        Me.lblHLine1 = New System.Windows.Forms.Label()
        Me.lblHLine2 = New System.Windows.Forms.Label()
        Me.lblHLine3 = New System.Windows.Forms.Label()
        Me.lblHLine4 = New System.Windows.Forms.Label()
        Me.lblHLine5 = New System.Windows.Forms.Label()
        Me.lblLogUnitLabel = New System.Windows.Forms.Label()
        Me.lblTitleLabel = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.cboEmission = New System.Windows.Forms.ComboBox()
        Me.lblEmissionLabel = New System.Windows.Forms.Label()
        Me.lblHLine6 = New System.Windows.Forms.Label()
        Me.nudSP3RE = New System.Windows.Forms.NumericUpDown()
        Me.nudSP3AE = New System.Windows.Forms.NumericUpDown()
        Me.lblSP3RUnitLabel = New System.Windows.Forms.Label()
        Me.lblSP3AUnitLabel = New System.Windows.Forms.Label()
        Me.lblSP3RLabel = New System.Windows.Forms.Label()
        Me.lblSP3ALabel = New System.Windows.Forms.Label()
        Me.nudSP3RM = New System.Windows.Forms.NumericUpDown()
        Me.nudSP3AM = New System.Windows.Forms.NumericUpDown()
        Me.cboGAS = New System.Windows.Forms.ComboBox()
        Me.lblGASLabel = New System.Windows.Forms.Label()
        Me.nudIon = New System.Windows.Forms.NumericUpDown()
        Me.nudPirani = New System.Windows.Forms.NumericUpDown()
        Me.lblIonLabel = New System.Windows.Forms.Label()
        Me.lblPiraniLabel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboSensor = New System.Windows.Forms.ComboBox()
        Me.lblSensorlabel = New System.Windows.Forms.Label()
        Me.lblMeasureControl = New System.Windows.Forms.Label()
        Me.cboMeasureControl = New System.Windows.Forms.ComboBox()
        Me.lblAverageNumber = New System.Windows.Forms.Label()
        Me.cboAverageNumber = New System.Windows.Forms.ComboBox()
        Me.nudAverageNumber = New System.Windows.Forms.NumericUpDown()
        Me.lblUSersensitivityFilTitle = New System.Windows.Forms.Label()
        Me.tbUserSensitivityFil2 = New System.Windows.Forms.TrackBar()
        Me.tbUserSensitivityFil1 = New System.Windows.Forms.TrackBar()
        Me.lblUSersensitivityFil1Title = New System.Windows.Forms.Label()
        Me.lblUSersensitivityFil2Title = New System.Windows.Forms.Label()
        Me.lblUSersensitivityFilTitle2 = New System.Windows.Forms.Label()
        Me.lblUSersensitivityFil1Value = New System.Windows.Forms.Label()
        Me.lblUSersensitivityFil2Value = New System.Windows.Forms.Label()
        Me.lblUSersensitivityFilValue2 = New System.Windows.Forms.Label()
        Me.lblUSersensitivityFilValue1 = New System.Windows.Forms.Label()
        Me.lblUSersensitivityFilTitle3 = New System.Windows.Forms.Label()
        Me.lblFilamentTitle = New System.Windows.Forms.Label()
        Me.lblFilamentSP1Title = New System.Windows.Forms.Label()
        Me.lblFilamentSP2Title = New System.Windows.Forms.Label()
        Me.cboFilamentSP1Value = New System.Windows.Forms.ComboBox()
        Me.cboFilamentSP2Value = New System.Windows.Forms.ComboBox()
        CType(Me.nudSP1AM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSP1RM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSP2RM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSP2AM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSP1AE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSP1RE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSP2AE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSP2RE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSP3RE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSP3AE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSP3RM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSP3AM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPirani, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAverageNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbUserSensitivityFil2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbUserSensitivityFil1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(353, 359)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(72, 24)
        Me.cmdOK.TabIndex = 103
        Me.cmdOK.Text = "適用"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(433, 359)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(72, 24)
        Me.cmdCancel.TabIndex = 104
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
        'cboDegas
        '
        Me.cboDegas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDegas.FormattingEnabled = True
        Me.cboDegas.Items.AddRange(New Object() {"加熱", "加熱+電子衝撃"})
        Me.cboDegas.Location = New System.Drawing.Point(120, 57)
        Me.cboDegas.Name = "cboDegas"
        Me.cboDegas.Size = New System.Drawing.Size(120, 20)
        Me.cboDegas.TabIndex = 6
        Me.cboDegas.Visible = False
        '
        'lblFilLabel
        '
        Me.lblFilLabel.AutoSize = True
        Me.lblFilLabel.Location = New System.Drawing.Point(8, 60)
        Me.lblFilLabel.Name = "lblFilLabel"
        Me.lblFilLabel.Size = New System.Drawing.Size(58, 12)
        Me.lblFilLabel.TabIndex = 5
        Me.lblFilLabel.Text = "デガス種類"
        Me.lblFilLabel.Visible = False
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
        Me.txtName.Location = New System.Drawing.Point(88, 57)
        Me.txtName.MaxLength = 20
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(152, 19)
        Me.txtName.TabIndex = 6
        '
        'lblNameLabel
        '
        Me.lblNameLabel.AutoSize = True
        Me.lblNameLabel.Location = New System.Drawing.Point(8, 60)
        Me.lblNameLabel.Name = "lblNameLabel"
        Me.lblNameLabel.Size = New System.Drawing.Size(35, 12)
        Me.lblNameLabel.TabIndex = 5
        Me.lblNameLabel.Text = "名前："
        '
        'cboAnalog
        '
        Me.cboAnalog.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAnalog.FormattingEnabled = True
        Me.cboAnalog.Items.AddRange(New Object() {"仮数", "指数", "対数", "複合"})
        Me.cboAnalog.Location = New System.Drawing.Point(376, 56)
        Me.cboAnalog.Name = "cboAnalog"
        Me.cboAnalog.Size = New System.Drawing.Size(56, 20)
        Me.cboAnalog.TabIndex = 8
        '
        'lblOutputLabel
        '
        Me.lblOutputLabel.AutoSize = True
        Me.lblOutputLabel.Location = New System.Drawing.Point(264, 60)
        Me.lblOutputLabel.Name = "lblOutputLabel"
        Me.lblOutputLabel.Size = New System.Drawing.Size(100, 12)
        Me.lblOutputLabel.TabIndex = 7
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
        'lblVLine1
        '
        Me.lblVLine1.BackColor = System.Drawing.Color.Black
        Me.lblVLine1.Location = New System.Drawing.Point(256, 0)
        Me.lblVLine1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblVLine1.Name = "lblVLine1"
        Me.lblVLine1.Size = New System.Drawing.Size(1, 344)
        Me.lblVLine1.TabIndex = 51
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
        Me.lblHLine4.Location = New System.Drawing.Point(0, 216)
        Me.lblHLine4.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHLine4.Name = "lblHLine4"
        Me.lblHLine4.Size = New System.Drawing.Size(512, 1)
        Me.lblHLine4.TabIndex = 55
        '
        'lblHLine5
        '
        Me.lblHLine5.BackColor = System.Drawing.Color.Black
        Me.lblHLine5.Location = New System.Drawing.Point(256, 258)
        Me.lblHLine5.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHLine5.Name = "lblHLine5"
        Me.lblHLine5.Size = New System.Drawing.Size(256, 1)
        Me.lblHLine5.TabIndex = 56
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
        Me.lblTitleLabel.Location = New System.Drawing.Point(8, 357)
        Me.lblTitleLabel.Name = "lblTitleLabel"
        Me.lblTitleLabel.Size = New System.Drawing.Size(294, 21)
        Me.lblTitleLabel.TabIndex = 100
        Me.lblTitleLabel.Text = "タフゲージ200 セッティング 機器No."
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(328, 357)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(21, 21)
        Me.lblTitle.TabIndex = 102
        Me.lblTitle.Text = "0"
        '
        'cboEmission
        '
        Me.cboEmission.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmission.FormattingEnabled = True
        Me.cboEmission.Items.AddRange(New Object() {"AUTO", "42", "2500"})
        Me.cboEmission.Location = New System.Drawing.Point(376, 228)
        Me.cboEmission.Name = "cboEmission"
        Me.cboEmission.Size = New System.Drawing.Size(56, 20)
        Me.cboEmission.TabIndex = 51
        '
        'lblEmissionLabel
        '
        Me.lblEmissionLabel.AutoSize = True
        Me.lblEmissionLabel.Location = New System.Drawing.Point(264, 232)
        Me.lblEmissionLabel.Name = "lblEmissionLabel"
        Me.lblEmissionLabel.Size = New System.Drawing.Size(83, 12)
        Me.lblEmissionLabel.TabIndex = 50
        Me.lblEmissionLabel.Text = "エミッション電流："
        '
        'lblHLine6
        '
        Me.lblHLine6.BackColor = System.Drawing.Color.Black
        Me.lblHLine6.Location = New System.Drawing.Point(1, 301)
        Me.lblHLine6.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHLine6.Name = "lblHLine6"
        Me.lblHLine6.Size = New System.Drawing.Size(512, 1)
        Me.lblHLine6.TabIndex = 57
        '
        'nudSP3RE
        '
        Me.nudSP3RE.Location = New System.Drawing.Point(192, 165)
        Me.nudSP3RE.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudSP3RE.Minimum = New Decimal(New Integer() {7, 0, 0, -2147483648})
        Me.nudSP3RE.Name = "nudSP3RE"
        Me.nudSP3RE.Size = New System.Drawing.Size(48, 19)
        Me.nudSP3RE.TabIndex = 29
        Me.nudSP3RE.Value = New Decimal(New Integer() {7, 0, 0, -2147483648})
        Me.nudSP3RE.Visible = False
        '
        'nudSP3AE
        '
        Me.nudSP3AE.Location = New System.Drawing.Point(192, 189)
        Me.nudSP3AE.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudSP3AE.Minimum = New Decimal(New Integer() {7, 0, 0, -2147483648})
        Me.nudSP3AE.Name = "nudSP3AE"
        Me.nudSP3AE.Size = New System.Drawing.Size(48, 19)
        Me.nudSP3AE.TabIndex = 33
        Me.nudSP3AE.Value = New Decimal(New Integer() {7, 0, 0, -2147483648})
        Me.nudSP3AE.Visible = False
        '
        'lblSP3RUnitLabel
        '
        Me.lblSP3RUnitLabel.AutoSize = True
        Me.lblSP3RUnitLabel.Location = New System.Drawing.Point(168, 168)
        Me.lblSP3RUnitLabel.Name = "lblSP3RUnitLabel"
        Me.lblSP3RUnitLabel.Size = New System.Drawing.Size(24, 12)
        Me.lblSP3RUnitLabel.TabIndex = 28
        Me.lblSP3RUnitLabel.Text = "×E"
        Me.lblSP3RUnitLabel.Visible = False
        '
        'lblSP3AUnitLabel
        '
        Me.lblSP3AUnitLabel.AutoSize = True
        Me.lblSP3AUnitLabel.Location = New System.Drawing.Point(168, 192)
        Me.lblSP3AUnitLabel.Name = "lblSP3AUnitLabel"
        Me.lblSP3AUnitLabel.Size = New System.Drawing.Size(24, 12)
        Me.lblSP3AUnitLabel.TabIndex = 32
        Me.lblSP3AUnitLabel.Text = "×E"
        Me.lblSP3AUnitLabel.Visible = False
        '
        'lblSP3RLabel
        '
        Me.lblSP3RLabel.AutoSize = True
        Me.lblSP3RLabel.Location = New System.Drawing.Point(8, 168)
        Me.lblSP3RLabel.Name = "lblSP3RLabel"
        Me.lblSP3RLabel.Size = New System.Drawing.Size(100, 12)
        Me.lblSP3RLabel.TabIndex = 26
        Me.lblSP3RLabel.Text = "SP3リリースポイント："
        Me.lblSP3RLabel.Visible = False
        '
        'lblSP3ALabel
        '
        Me.lblSP3ALabel.AutoSize = True
        Me.lblSP3ALabel.Location = New System.Drawing.Point(8, 192)
        Me.lblSP3ALabel.Name = "lblSP3ALabel"
        Me.lblSP3ALabel.Size = New System.Drawing.Size(99, 12)
        Me.lblSP3ALabel.TabIndex = 30
        Me.lblSP3ALabel.Text = "SP3アタックポイント："
        Me.lblSP3ALabel.Visible = False
        '
        'nudSP3RM
        '
        Me.nudSP3RM.DecimalPlaces = 2
        Me.nudSP3RM.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudSP3RM.Location = New System.Drawing.Point(120, 165)
        Me.nudSP3RM.Maximum = New Decimal(New Integer() {999, 0, 0, 131072})
        Me.nudSP3RM.Minimum = New Decimal(New Integer() {100, 0, 0, 131072})
        Me.nudSP3RM.Name = "nudSP3RM"
        Me.nudSP3RM.Size = New System.Drawing.Size(48, 19)
        Me.nudSP3RM.TabIndex = 27
        Me.nudSP3RM.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        Me.nudSP3RM.Visible = False
        '
        'nudSP3AM
        '
        Me.nudSP3AM.DecimalPlaces = 2
        Me.nudSP3AM.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudSP3AM.Location = New System.Drawing.Point(120, 189)
        Me.nudSP3AM.Maximum = New Decimal(New Integer() {999, 0, 0, 131072})
        Me.nudSP3AM.Minimum = New Decimal(New Integer() {100, 0, 0, 131072})
        Me.nudSP3AM.Name = "nudSP3AM"
        Me.nudSP3AM.Size = New System.Drawing.Size(48, 19)
        Me.nudSP3AM.TabIndex = 31
        Me.nudSP3AM.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        Me.nudSP3AM.Visible = False
        '
        'cboGAS
        '
        Me.cboGAS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGAS.FormattingEnabled = True
        Me.cboGAS.Items.AddRange(New Object() {"N2", "Ar", "H2", "USER"})
        Me.cboGAS.Location = New System.Drawing.Point(312, 188)
        Me.cboGAS.Name = "cboGAS"
        Me.cboGAS.Size = New System.Drawing.Size(56, 20)
        Me.cboGAS.TabIndex = 35
        '
        'lblGASLabel
        '
        Me.lblGASLabel.AutoSize = True
        Me.lblGASLabel.Location = New System.Drawing.Point(264, 192)
        Me.lblGASLabel.Name = "lblGASLabel"
        Me.lblGASLabel.Size = New System.Drawing.Size(42, 12)
        Me.lblGASLabel.TabIndex = 34
        Me.lblGASLabel.Text = "ガス種："
        '
        'nudIon
        '
        Me.nudIon.DecimalPlaces = 2
        Me.nudIon.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudIon.Location = New System.Drawing.Point(376, 188)
        Me.nudIon.Maximum = New Decimal(New Integer() {9999, 0, 0, 131072})
        Me.nudIon.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudIon.Name = "nudIon"
        Me.nudIon.Size = New System.Drawing.Size(56, 19)
        Me.nudIon.TabIndex = 37
        Me.nudIon.Value = New Decimal(New Integer() {1, 0, 0, 131072})
        '
        'nudPirani
        '
        Me.nudPirani.DecimalPlaces = 2
        Me.nudPirani.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudPirani.Location = New System.Drawing.Point(440, 188)
        Me.nudPirani.Maximum = New Decimal(New Integer() {9999, 0, 0, 131072})
        Me.nudPirani.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudPirani.Name = "nudPirani"
        Me.nudPirani.Size = New System.Drawing.Size(56, 19)
        Me.nudPirani.TabIndex = 39
        Me.nudPirani.Value = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudPirani.Visible = False
        '
        'lblIonLabel
        '
        Me.lblIonLabel.AutoSize = True
        Me.lblIonLabel.Location = New System.Drawing.Point(376, 168)
        Me.lblIonLabel.Name = "lblIonLabel"
        Me.lblIonLabel.Size = New System.Drawing.Size(32, 12)
        Me.lblIonLabel.TabIndex = 36
        Me.lblIonLabel.Text = "イオン"
        '
        'lblPiraniLabel
        '
        Me.lblPiraniLabel.AutoSize = True
        Me.lblPiraniLabel.Location = New System.Drawing.Point(440, 168)
        Me.lblPiraniLabel.Name = "lblPiraniLabel"
        Me.lblPiraniLabel.Size = New System.Drawing.Size(31, 12)
        Me.lblPiraniLabel.TabIndex = 38
        Me.lblPiraniLabel.Text = "ピラニ"
        Me.lblPiraniLabel.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(1, 344)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(512, 1)
        Me.Label1.TabIndex = 58
        '
        'cboSensor
        '
        Me.cboSensor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSensor.FormattingEnabled = True
        Me.cboSensor.Items.AddRange(New Object() {"COMBI", "SINGLE"})
        Me.cboSensor.Location = New System.Drawing.Point(120, 313)
        Me.cboSensor.Name = "cboSensor"
        Me.cboSensor.Size = New System.Drawing.Size(80, 20)
        Me.cboSensor.TabIndex = 61
        Me.cboSensor.Visible = False
        '
        'lblSensorlabel
        '
        Me.lblSensorlabel.AutoSize = True
        Me.lblSensorlabel.Location = New System.Drawing.Point(8, 316)
        Me.lblSensorlabel.Name = "lblSensorlabel"
        Me.lblSensorlabel.Size = New System.Drawing.Size(74, 12)
        Me.lblSensorlabel.TabIndex = 60
        Me.lblSensorlabel.Text = "センサー種類："
        Me.lblSensorlabel.Visible = False
        '
        'lblMeasureControl
        '
        Me.lblMeasureControl.AutoSize = True
        Me.lblMeasureControl.Location = New System.Drawing.Point(264, 274)
        Me.lblMeasureControl.Name = "lblMeasureControl"
        Me.lblMeasureControl.Size = New System.Drawing.Size(113, 12)
        Me.lblMeasureControl.TabIndex = 52
        Me.lblMeasureControl.Text = "測定開始/停止制御："
        Me.lblMeasureControl.Visible = False
        '
        'cboMeasureControl
        '
        Me.cboMeasureControl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMeasureControl.FormattingEnabled = True
        Me.cboMeasureControl.Items.AddRange(New Object() {"ノーマル", "電気信号"})
        Me.cboMeasureControl.Location = New System.Drawing.Point(376, 270)
        Me.cboMeasureControl.Name = "cboMeasureControl"
        Me.cboMeasureControl.Size = New System.Drawing.Size(120, 20)
        Me.cboMeasureControl.TabIndex = 53
        Me.cboMeasureControl.Visible = False
        '
        'lblAverageNumber
        '
        Me.lblAverageNumber.AutoSize = True
        Me.lblAverageNumber.Location = New System.Drawing.Point(264, 316)
        Me.lblAverageNumber.Name = "lblAverageNumber"
        Me.lblAverageNumber.Size = New System.Drawing.Size(71, 12)
        Me.lblAverageNumber.TabIndex = 62
        Me.lblAverageNumber.Text = "平均化個数："
        '
        'cboAverageNumber
        '
        Me.cboAverageNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAverageNumber.FormattingEnabled = True
        Me.cboAverageNumber.Items.AddRange(New Object() {"1(最速)", "10(高速)", "50(通常)", "500(低速)", "USER"})
        Me.cboAverageNumber.Location = New System.Drawing.Point(376, 313)
        Me.cboAverageNumber.Name = "cboAverageNumber"
        Me.cboAverageNumber.Size = New System.Drawing.Size(72, 20)
        Me.cboAverageNumber.TabIndex = 63
        '
        'nudAverageNumber
        '
        Me.nudAverageNumber.Location = New System.Drawing.Point(457, 314)
        Me.nudAverageNumber.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudAverageNumber.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudAverageNumber.Name = "nudAverageNumber"
        Me.nudAverageNumber.Size = New System.Drawing.Size(48, 19)
        Me.nudAverageNumber.TabIndex = 64
        Me.nudAverageNumber.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'lblUSersensitivityFilTitle
        '
        Me.lblUSersensitivityFilTitle.AutoSize = True
        Me.lblUSersensitivityFilTitle.Location = New System.Drawing.Point(8, 224)
        Me.lblUSersensitivityFilTitle.Name = "lblUSersensitivityFilTitle"
        Me.lblUSersensitivityFilTitle.Size = New System.Drawing.Size(83, 12)
        Me.lblUSersensitivityFilTitle.TabIndex = 40
        Me.lblUSersensitivityFilTitle.Text = "ユーザ感度設定"
        '
        'tbUserSensitivityFil2
        '
        Me.tbUserSensitivityFil2.AutoSize = False
        Me.tbUserSensitivityFil2.Location = New System.Drawing.Point(73, 277)
        Me.tbUserSensitivityFil2.Maximum = 200
        Me.tbUserSensitivityFil2.Minimum = 10
        Me.tbUserSensitivityFil2.Name = "tbUserSensitivityFil2"
        Me.tbUserSensitivityFil2.Size = New System.Drawing.Size(179, 26)
        Me.tbUserSensitivityFil2.TabIndex = 49
        Me.tbUserSensitivityFil2.TickFrequency = 0
        Me.tbUserSensitivityFil2.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbUserSensitivityFil2.Value = 10
        '
        'tbUserSensitivityFil1
        '
        Me.tbUserSensitivityFil1.AutoSize = False
        Me.tbUserSensitivityFil1.Location = New System.Drawing.Point(73, 254)
        Me.tbUserSensitivityFil1.Maximum = 200
        Me.tbUserSensitivityFil1.Minimum = 10
        Me.tbUserSensitivityFil1.Name = "tbUserSensitivityFil1"
        Me.tbUserSensitivityFil1.Size = New System.Drawing.Size(179, 26)
        Me.tbUserSensitivityFil1.TabIndex = 46
        Me.tbUserSensitivityFil1.TickFrequency = 0
        Me.tbUserSensitivityFil1.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbUserSensitivityFil1.Value = 10
        '
        'lblUSersensitivityFil1Title
        '
        Me.lblUSersensitivityFil1Title.AutoSize = True
        Me.lblUSersensitivityFil1Title.Location = New System.Drawing.Point(8, 258)
        Me.lblUSersensitivityFil1Title.Name = "lblUSersensitivityFil1Title"
        Me.lblUSersensitivityFil1Title.Size = New System.Drawing.Size(32, 12)
        Me.lblUSersensitivityFil1Title.TabIndex = 44
        Me.lblUSersensitivityFil1Title.Text = "Fil.1："
        '
        'lblUSersensitivityFil2Title
        '
        Me.lblUSersensitivityFil2Title.AutoSize = True
        Me.lblUSersensitivityFil2Title.Location = New System.Drawing.Point(8, 280)
        Me.lblUSersensitivityFil2Title.Name = "lblUSersensitivityFil2Title"
        Me.lblUSersensitivityFil2Title.Size = New System.Drawing.Size(32, 12)
        Me.lblUSersensitivityFil2Title.TabIndex = 47
        Me.lblUSersensitivityFil2Title.Text = "Fil.2："
        '
        'lblUSersensitivityFilTitle2
        '
        Me.lblUSersensitivityFilTitle2.AutoSize = True
        Me.lblUSersensitivityFilTitle2.Location = New System.Drawing.Point(43, 241)
        Me.lblUSersensitivityFilTitle2.Name = "lblUSersensitivityFilTitle2"
        Me.lblUSersensitivityFilTitle2.Size = New System.Drawing.Size(59, 12)
        Me.lblUSersensitivityFilTitle2.TabIndex = 41
        Me.lblUSersensitivityFilTitle2.Text = "（現在設定"
        '
        'lblUSersensitivityFil1Value
        '
        Me.lblUSersensitivityFil1Value.AutoSize = True
        Me.lblUSersensitivityFil1Value.Location = New System.Drawing.Point(38, 259)
        Me.lblUSersensitivityFil1Value.Name = "lblUSersensitivityFil1Value"
        Me.lblUSersensitivityFil1Value.Size = New System.Drawing.Size(29, 12)
        Me.lblUSersensitivityFil1Value.TabIndex = 45
        Me.lblUSersensitivityFil1Value.Text = " 1.30"
        '
        'lblUSersensitivityFil2Value
        '
        Me.lblUSersensitivityFil2Value.AutoSize = True
        Me.lblUSersensitivityFil2Value.Location = New System.Drawing.Point(38, 280)
        Me.lblUSersensitivityFil2Value.Name = "lblUSersensitivityFil2Value"
        Me.lblUSersensitivityFil2Value.Size = New System.Drawing.Size(29, 12)
        Me.lblUSersensitivityFil2Value.TabIndex = 48
        Me.lblUSersensitivityFil2Value.Text = " 1.30"
        '
        'lblUSersensitivityFilValue2
        '
        Me.lblUSersensitivityFilValue2.AutoSize = True
        Me.lblUSersensitivityFilValue2.Location = New System.Drawing.Point(166, 241)
        Me.lblUSersensitivityFilValue2.Name = "lblUSersensitivityFilValue2"
        Me.lblUSersensitivityFilValue2.Size = New System.Drawing.Size(56, 12)
        Me.lblUSersensitivityFilValue2.TabIndex = 43
        Me.lblUSersensitivityFilValue2.Text = "Fil.2： 1.30"
        '
        'lblUSersensitivityFilValue1
        '
        Me.lblUSersensitivityFilValue1.AutoSize = True
        Me.lblUSersensitivityFilValue1.Location = New System.Drawing.Point(106, 241)
        Me.lblUSersensitivityFilValue1.Name = "lblUSersensitivityFilValue1"
        Me.lblUSersensitivityFilValue1.Size = New System.Drawing.Size(56, 12)
        Me.lblUSersensitivityFilValue1.TabIndex = 42
        Me.lblUSersensitivityFilValue1.Text = "Fil.1： 1.30"
        '
        'lblUSersensitivityFilTitle3
        '
        Me.lblUSersensitivityFilTitle3.AutoSize = True
        Me.lblUSersensitivityFilTitle3.Location = New System.Drawing.Point(225, 241)
        Me.lblUSersensitivityFilTitle3.Name = "lblUSersensitivityFilTitle3"
        Me.lblUSersensitivityFilTitle3.Size = New System.Drawing.Size(11, 12)
        Me.lblUSersensitivityFilTitle3.TabIndex = 80
        Me.lblUSersensitivityFilTitle3.Text = "）"
        '
        'lblFilamentTitle
        '
        Me.lblFilamentTitle.AutoSize = True
        Me.lblFilamentTitle.Location = New System.Drawing.Point(8, 168)
        Me.lblFilamentTitle.Name = "lblFilamentTitle"
        Me.lblFilamentTitle.Size = New System.Drawing.Size(101, 12)
        Me.lblFilamentTitle.TabIndex = 26
        Me.lblFilamentTitle.Text = "フェラメント断線信号"
        '
        'lblFilamentSP1Title
        '
        Me.lblFilamentSP1Title.AutoSize = True
        Me.lblFilamentSP1Title.Location = New System.Drawing.Point(121, 168)
        Me.lblFilamentSP1Title.Name = "lblFilamentSP1Title"
        Me.lblFilamentSP1Title.Size = New System.Drawing.Size(31, 12)
        Me.lblFilamentSP1Title.TabIndex = 27
        Me.lblFilamentSP1Title.Text = "SP1："
        '
        'lblFilamentSP2Title
        '
        Me.lblFilamentSP2Title.AutoSize = True
        Me.lblFilamentSP2Title.Location = New System.Drawing.Point(121, 191)
        Me.lblFilamentSP2Title.Name = "lblFilamentSP2Title"
        Me.lblFilamentSP2Title.Size = New System.Drawing.Size(31, 12)
        Me.lblFilamentSP2Title.TabIndex = 29
        Me.lblFilamentSP2Title.Text = "SP2："
        '
        'cboFilamentSP1Value
        '
        Me.cboFilamentSP1Value.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFilamentSP1Value.FormattingEnabled = True
        Me.cboFilamentSP1Value.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cboFilamentSP1Value.Location = New System.Drawing.Point(169, 165)
        Me.cboFilamentSP1Value.Name = "cboFilamentSP1Value"
        Me.cboFilamentSP1Value.Size = New System.Drawing.Size(56, 20)
        Me.cboFilamentSP1Value.TabIndex = 28
        '
        'cboFilamentSP2Value
        '
        Me.cboFilamentSP2Value.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFilamentSP2Value.FormattingEnabled = True
        Me.cboFilamentSP2Value.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cboFilamentSP2Value.Location = New System.Drawing.Point(169, 188)
        Me.cboFilamentSP2Value.Name = "cboFilamentSP2Value"
        Me.cboFilamentSP2Value.Size = New System.Drawing.Size(56, 20)
        Me.cboFilamentSP2Value.TabIndex = 30
        '
        'frmSettingTG200
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(514, 392)
        Me.ControlBox = False
        Me.Controls.Add(Me.cboFilamentSP2Value)
        Me.Controls.Add(Me.cboFilamentSP1Value)
        Me.Controls.Add(Me.lblFilamentSP2Title)
        Me.Controls.Add(Me.lblFilamentSP1Title)
        Me.Controls.Add(Me.lblFilamentTitle)
        Me.Controls.Add(Me.lblUSersensitivityFilTitle3)
        Me.Controls.Add(Me.lblUSersensitivityFilValue1)
        Me.Controls.Add(Me.lblUSersensitivityFilValue2)
        Me.Controls.Add(Me.lblUSersensitivityFil2Value)
        Me.Controls.Add(Me.lblUSersensitivityFil1Value)
        Me.Controls.Add(Me.lblUSersensitivityFilTitle2)
        Me.Controls.Add(Me.lblUSersensitivityFil2Title)
        Me.Controls.Add(Me.lblUSersensitivityFil1Title)
        Me.Controls.Add(Me.lblHLine6)
        Me.Controls.Add(Me.tbUserSensitivityFil2)
        Me.Controls.Add(Me.tbUserSensitivityFil1)
        Me.Controls.Add(Me.lblUSersensitivityFilTitle)
        Me.Controls.Add(Me.lblOutputLabel)
        Me.Controls.Add(Me.nudAverageNumber)
        Me.Controls.Add(Me.cboAverageNumber)
        Me.Controls.Add(Me.lblAverageNumber)
        Me.Controls.Add(Me.cboMeasureControl)
        Me.Controls.Add(Me.lblMeasureControl)
        Me.Controls.Add(Me.cboSensor)
        Me.Controls.Add(Me.lblSensorlabel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblPiraniLabel)
        Me.Controls.Add(Me.lblIonLabel)
        Me.Controls.Add(Me.nudPirani)
        Me.Controls.Add(Me.nudIon)
        Me.Controls.Add(Me.cboGAS)
        Me.Controls.Add(Me.lblGASLabel)
        Me.Controls.Add(Me.nudSP3RE)
        Me.Controls.Add(Me.nudSP3AE)
        Me.Controls.Add(Me.lblSP3RUnitLabel)
        Me.Controls.Add(Me.lblSP3AUnitLabel)
        Me.Controls.Add(Me.lblSP3RLabel)
        Me.Controls.Add(Me.lblSP3ALabel)
        Me.Controls.Add(Me.nudSP3RM)
        Me.Controls.Add(Me.nudSP3AM)
        Me.Controls.Add(Me.cboEmission)
        Me.Controls.Add(Me.lblEmissionLabel)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblTitleLabel)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblLogUnitLabel)
        Me.Controls.Add(Me.lblHLine5)
        Me.Controls.Add(Me.lblHLine4)
        Me.Controls.Add(Me.lblHLine3)
        Me.Controls.Add(Me.lblHLine2)
        Me.Controls.Add(Me.lblHLine1)
        Me.Controls.Add(Me.lblVLine1)
        Me.Controls.Add(Me.lblLogLabel)
        Me.Controls.Add(Me.cboAnalog)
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
        Me.Controls.Add(Me.cboDegas)
        Me.Controls.Add(Me.lblFilLabel)
        Me.Controls.Add(Me.cboUnit)
        Me.Controls.Add(Me.lblUnitLabel)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.nudLog)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettingTG200"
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
        CType(Me.nudSP3RE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSP3AE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSP3RM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSP3AM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPirani, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAverageNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbUserSensitivityFil2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbUserSensitivityFil1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents lblUnitLabel As System.Windows.Forms.Label
    Public WithEvents lblFilLabel As System.Windows.Forms.Label
    Public WithEvents lblToughModeTempLabel As System.Windows.Forms.Label
    Public WithEvents lblOutputLabel As System.Windows.Forms.Label
    Public WithEvents cboUnit As System.Windows.Forms.ComboBox
    Public WithEvents cboDegas As System.Windows.Forms.ComboBox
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
    Public WithEvents lblVLine1 As System.Windows.Forms.Label
    Public WithEvents lblHLine1 As System.Windows.Forms.Label
    Public WithEvents lblHLine2 As System.Windows.Forms.Label
    Public WithEvents lblHLine3 As System.Windows.Forms.Label
    Public WithEvents lblHLine4 As System.Windows.Forms.Label
    Public WithEvents lblHLine5 As System.Windows.Forms.Label
    Public WithEvents lblLogUnitLabel As System.Windows.Forms.Label
    Public WithEvents lblTitleLabel As System.Windows.Forms.Label
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents cboEmission As System.Windows.Forms.ComboBox
    Public WithEvents lblEmissionLabel As System.Windows.Forms.Label
    Public WithEvents lblHLine6 As System.Windows.Forms.Label
    Public WithEvents nudSP3RE As System.Windows.Forms.NumericUpDown
    Public WithEvents nudSP3AE As System.Windows.Forms.NumericUpDown
    Public WithEvents lblSP3RUnitLabel As System.Windows.Forms.Label
    Public WithEvents lblSP3AUnitLabel As System.Windows.Forms.Label
    Public WithEvents lblSP3RLabel As System.Windows.Forms.Label
    Public WithEvents lblSP3ALabel As System.Windows.Forms.Label
    Public WithEvents nudSP3RM As System.Windows.Forms.NumericUpDown
    Public WithEvents nudSP3AM As System.Windows.Forms.NumericUpDown
    Public WithEvents cboGAS As System.Windows.Forms.ComboBox
    Public WithEvents lblGASLabel As System.Windows.Forms.Label
    Public WithEvents nudIon As System.Windows.Forms.NumericUpDown
    Public WithEvents nudPirani As System.Windows.Forms.NumericUpDown
    Public WithEvents lblIonLabel As System.Windows.Forms.Label
    Public WithEvents lblPiraniLabel As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents cboSensor As System.Windows.Forms.ComboBox
    Public WithEvents lblSensorlabel As System.Windows.Forms.Label
    Public WithEvents lblMeasureControl As System.Windows.Forms.Label
    Public WithEvents cboMeasureControl As System.Windows.Forms.ComboBox
    Public WithEvents lblAverageNumber As System.Windows.Forms.Label
    Public WithEvents cboAverageNumber As System.Windows.Forms.ComboBox
    Public WithEvents nudAverageNumber As System.Windows.Forms.NumericUpDown
    Public WithEvents lblUSersensitivityFilTitle As System.Windows.Forms.Label
    Friend WithEvents tbUserSensitivityFil2 As System.Windows.Forms.TrackBar
    Friend WithEvents tbUserSensitivityFil1 As System.Windows.Forms.TrackBar
    Public WithEvents lblUSersensitivityFil1Title As System.Windows.Forms.Label
    Public WithEvents lblUSersensitivityFil2Title As System.Windows.Forms.Label
    Public WithEvents lblUSersensitivityFilTitle2 As System.Windows.Forms.Label
    Public WithEvents lblUSersensitivityFil1Value As System.Windows.Forms.Label
    Public WithEvents lblUSersensitivityFil2Value As System.Windows.Forms.Label
    Public WithEvents lblUSersensitivityFilValue2 As System.Windows.Forms.Label
    Public WithEvents lblUSersensitivityFilValue1 As System.Windows.Forms.Label
    Public WithEvents lblUSersensitivityFilTitle3 As System.Windows.Forms.Label
    Public WithEvents lblFilamentTitle As System.Windows.Forms.Label
    Public WithEvents lblFilamentSP1Title As System.Windows.Forms.Label
    Public WithEvents lblFilamentSP2Title As System.Windows.Forms.Label
    Public WithEvents cboFilamentSP1Value As System.Windows.Forms.ComboBox
    Public WithEvents cboFilamentSP2Value As System.Windows.Forms.ComboBox
End Class

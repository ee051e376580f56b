<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdjustTG102CS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdjustTG102CS))
        Me.lblNoLabel = New System.Windows.Forms.Label
        Me.cboNo = New System.Windows.Forms.ComboBox
        Me.fraTempSensor = New System.Windows.Forms.GroupBox
        Me.lblTempSensorLabel = New System.Windows.Forms.Label
        Me.cmdTempSensor = New System.Windows.Forms.Button
        Me.lblTempSensorUnitLabel = New System.Windows.Forms.Label
        Me.nudTempSensor = New System.Windows.Forms.NumericUpDown
        Me.fraFullScale = New System.Windows.Forms.GroupBox
        Me.optFullScaleManual = New System.Windows.Forms.RadioButton
        Me.optFullScaleAuto = New System.Windows.Forms.RadioButton
        Me.lblFullScaleLabel = New System.Windows.Forms.Label
        Me.cmdFullScale = New System.Windows.Forms.Button
        Me.nudFullScale = New System.Windows.Forms.NumericUpDown
        Me.fraZeroOffset = New System.Windows.Forms.GroupBox
        Me.btnAEMSetting = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblZeroOffsetUnitLabel = New System.Windows.Forms.Label
        Me.cboUnit = New System.Windows.Forms.ComboBox
        Me.optZeroOffsetManual = New System.Windows.Forms.RadioButton
        Me.optZeroOffsetAuto = New System.Windows.Forms.RadioButton
        Me.lblZeroOffsetLabel = New System.Windows.Forms.Label
        Me.cmdZeroOffset = New System.Windows.Forms.Button
        Me.nudZeroOffsetE = New System.Windows.Forms.NumericUpDown
        Me.nudZeroOffsetA = New System.Windows.Forms.NumericUpDown
        Me.cmdClose = New System.Windows.Forms.Button
        Me.lblZeroOffsetValue = New System.Windows.Forms.Label
        Me.fraTempSensor.SuspendLayout()
        CType(Me.nudTempSensor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraFullScale.SuspendLayout()
        CType(Me.nudFullScale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraZeroOffset.SuspendLayout()
        CType(Me.nudZeroOffsetE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZeroOffsetA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblNoLabel
        '
        Me.lblNoLabel.AutoSize = True
        Me.lblNoLabel.Location = New System.Drawing.Point(8, 12)
        Me.lblNoLabel.Name = "lblNoLabel"
        Me.lblNoLabel.Size = New System.Drawing.Size(43, 12)
        Me.lblNoLabel.TabIndex = 1
        Me.lblNoLabel.Text = "機器No"
        '
        'cboNo
        '
        Me.cboNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNo.FormattingEnabled = True
        Me.cboNo.Location = New System.Drawing.Point(56, 8)
        Me.cboNo.Name = "cboNo"
        Me.cboNo.Size = New System.Drawing.Size(56, 20)
        Me.cboNo.TabIndex = 2
        '
        'fraTempSensor
        '
        Me.fraTempSensor.Controls.Add(Me.lblTempSensorLabel)
        Me.fraTempSensor.Controls.Add(Me.cmdTempSensor)
        Me.fraTempSensor.Controls.Add(Me.lblTempSensorUnitLabel)
        Me.fraTempSensor.Controls.Add(Me.nudTempSensor)
        Me.fraTempSensor.Location = New System.Drawing.Point(8, 40)
        Me.fraTempSensor.Name = "fraTempSensor"
        Me.fraTempSensor.Size = New System.Drawing.Size(531, 80)
        Me.fraTempSensor.TabIndex = 3
        Me.fraTempSensor.TabStop = False
        Me.fraTempSensor.Text = "温度センサ調整"
        '
        'lblTempSensorLabel
        '
        Me.lblTempSensorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTempSensorLabel.Location = New System.Drawing.Point(250, 15)
        Me.lblTempSensorLabel.Name = "lblTempSensorLabel"
        Me.lblTempSensorLabel.Size = New System.Drawing.Size(264, 56)
        Me.lblTempSensorLabel.TabIndex = 3
        Me.lblTempSensorLabel.Text = "温度調整を行う場合は下記手順で行ってください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　１．測定を停止する" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　２．大気圧で３０分以上放置する" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　３．現在のゲージ温度（また" & _
            "は室温）を設定する"
        Me.lblTempSensorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTempSensorLabel.UseMnemonic = False
        '
        'cmdTempSensor
        '
        Me.cmdTempSensor.Location = New System.Drawing.Point(16, 40)
        Me.cmdTempSensor.Name = "cmdTempSensor"
        Me.cmdTempSensor.Size = New System.Drawing.Size(72, 24)
        Me.cmdTempSensor.TabIndex = 2
        Me.cmdTempSensor.Text = "設定"
        Me.cmdTempSensor.UseVisualStyleBackColor = True
        '
        'lblTempSensorUnitLabel
        '
        Me.lblTempSensorUnitLabel.AutoSize = True
        Me.lblTempSensorUnitLabel.Location = New System.Drawing.Point(80, 19)
        Me.lblTempSensorUnitLabel.Name = "lblTempSensorUnitLabel"
        Me.lblTempSensorUnitLabel.Size = New System.Drawing.Size(17, 12)
        Me.lblTempSensorUnitLabel.TabIndex = 1
        Me.lblTempSensorUnitLabel.Text = "℃"
        '
        'nudTempSensor
        '
        Me.nudTempSensor.DecimalPlaces = 1
        Me.nudTempSensor.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudTempSensor.Location = New System.Drawing.Point(16, 16)
        Me.nudTempSensor.Maximum = New Decimal(New Integer() {999, 0, 0, 65536})
        Me.nudTempSensor.Name = "nudTempSensor"
        Me.nudTempSensor.Size = New System.Drawing.Size(56, 19)
        Me.nudTempSensor.TabIndex = 0
        '
        'fraFullScale
        '
        Me.fraFullScale.Controls.Add(Me.optFullScaleManual)
        Me.fraFullScale.Controls.Add(Me.optFullScaleAuto)
        Me.fraFullScale.Controls.Add(Me.lblFullScaleLabel)
        Me.fraFullScale.Controls.Add(Me.cmdFullScale)
        Me.fraFullScale.Controls.Add(Me.nudFullScale)
        Me.fraFullScale.Location = New System.Drawing.Point(8, 128)
        Me.fraFullScale.Name = "fraFullScale"
        Me.fraFullScale.Size = New System.Drawing.Size(531, 120)
        Me.fraFullScale.TabIndex = 4
        Me.fraFullScale.TabStop = False
        Me.fraFullScale.Text = "Full Scale 調整"
        '
        'optFullScaleManual
        '
        Me.optFullScaleManual.AutoSize = True
        Me.optFullScaleManual.Checked = True
        Me.optFullScaleManual.Location = New System.Drawing.Point(16, 48)
        Me.optFullScaleManual.Name = "optFullScaleManual"
        Me.optFullScaleManual.Size = New System.Drawing.Size(47, 16)
        Me.optFullScaleManual.TabIndex = 1
        Me.optFullScaleManual.TabStop = True
        Me.optFullScaleManual.Text = "手動"
        Me.optFullScaleManual.UseVisualStyleBackColor = True
        '
        'optFullScaleAuto
        '
        Me.optFullScaleAuto.AutoSize = True
        Me.optFullScaleAuto.Location = New System.Drawing.Point(16, 24)
        Me.optFullScaleAuto.Name = "optFullScaleAuto"
        Me.optFullScaleAuto.Size = New System.Drawing.Size(47, 16)
        Me.optFullScaleAuto.TabIndex = 0
        Me.optFullScaleAuto.Text = "自動"
        Me.optFullScaleAuto.UseVisualStyleBackColor = True
        '
        'lblFullScaleLabel
        '
        Me.lblFullScaleLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFullScaleLabel.Location = New System.Drawing.Point(250, 15)
        Me.lblFullScaleLabel.Name = "lblFullScaleLabel"
        Me.lblFullScaleLabel.Size = New System.Drawing.Size(264, 96)
        Me.lblFullScaleLabel.TabIndex = 4
        Me.lblFullScaleLabel.Text = "自動調整を行う場合は下記手順で行ってください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　１．大気圧で測定を開始する" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　２．３０分以上放置する" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　３．自動調整を行う"
        Me.lblFullScaleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblFullScaleLabel.UseMnemonic = False
        '
        'cmdFullScale
        '
        Me.cmdFullScale.Location = New System.Drawing.Point(16, 80)
        Me.cmdFullScale.Name = "cmdFullScale"
        Me.cmdFullScale.Size = New System.Drawing.Size(72, 24)
        Me.cmdFullScale.TabIndex = 3
        Me.cmdFullScale.Text = "設定"
        Me.cmdFullScale.UseVisualStyleBackColor = True
        '
        'nudFullScale
        '
        Me.nudFullScale.DecimalPlaces = 3
        Me.nudFullScale.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudFullScale.Location = New System.Drawing.Point(64, 48)
        Me.nudFullScale.Maximum = New Decimal(New Integer() {20, 0, 0, 65536})
        Me.nudFullScale.Minimum = New Decimal(New Integer() {7, 0, 0, 65536})
        Me.nudFullScale.Name = "nudFullScale"
        Me.nudFullScale.Size = New System.Drawing.Size(64, 19)
        Me.nudFullScale.TabIndex = 2
        Me.nudFullScale.Value = New Decimal(New Integer() {7, 0, 0, 65536})
        '
        'fraZeroOffset
        '
        Me.fraZeroOffset.Controls.Add(Me.btnAEMSetting)
        Me.fraZeroOffset.Controls.Add(Me.lblZeroOffsetValue)
        Me.fraZeroOffset.Controls.Add(Me.Label1)
        Me.fraZeroOffset.Controls.Add(Me.lblZeroOffsetUnitLabel)
        Me.fraZeroOffset.Controls.Add(Me.cboUnit)
        Me.fraZeroOffset.Controls.Add(Me.optZeroOffsetManual)
        Me.fraZeroOffset.Controls.Add(Me.optZeroOffsetAuto)
        Me.fraZeroOffset.Controls.Add(Me.lblZeroOffsetLabel)
        Me.fraZeroOffset.Controls.Add(Me.cmdZeroOffset)
        Me.fraZeroOffset.Controls.Add(Me.nudZeroOffsetE)
        Me.fraZeroOffset.Controls.Add(Me.nudZeroOffsetA)
        Me.fraZeroOffset.Location = New System.Drawing.Point(8, 256)
        Me.fraZeroOffset.Name = "fraZeroOffset"
        Me.fraZeroOffset.Size = New System.Drawing.Size(531, 120)
        Me.fraZeroOffset.TabIndex = 5
        Me.fraZeroOffset.TabStop = False
        Me.fraZeroOffset.Text = "Zero Offset 調整"
        '
        'btnAEMSetting
        '
        Me.btnAEMSetting.Location = New System.Drawing.Point(105, 20)
        Me.btnAEMSetting.Name = "btnAEMSetting"
        Me.btnAEMSetting.Size = New System.Drawing.Size(139, 24)
        Me.btnAEMSetting.TabIndex = 4
        Me.btnAEMSetting.Text = "設定"
        Me.btnAEMSetting.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(103, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "指定単位："
        '
        'lblZeroOffsetUnitLabel
        '
        Me.lblZeroOffsetUnitLabel.AutoSize = True
        Me.lblZeroOffsetUnitLabel.Location = New System.Drawing.Point(180, 51)
        Me.lblZeroOffsetUnitLabel.Name = "lblZeroOffsetUnitLabel"
        Me.lblZeroOffsetUnitLabel.Size = New System.Drawing.Size(24, 12)
        Me.lblZeroOffsetUnitLabel.TabIndex = 3
        Me.lblZeroOffsetUnitLabel.Text = "×E"
        '
        'cboUnit
        '
        Me.cboUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit.FormattingEnabled = True
        Me.cboUnit.Items.AddRange(New Object() {"Pa", "Torr", "mbar"})
        Me.cboUnit.Location = New System.Drawing.Point(168, 73)
        Me.cboUnit.Name = "cboUnit"
        Me.cboUnit.Size = New System.Drawing.Size(76, 20)
        Me.cboUnit.TabIndex = 9
        '
        'optZeroOffsetManual
        '
        Me.optZeroOffsetManual.AutoSize = True
        Me.optZeroOffsetManual.Checked = True
        Me.optZeroOffsetManual.Location = New System.Drawing.Point(16, 48)
        Me.optZeroOffsetManual.Name = "optZeroOffsetManual"
        Me.optZeroOffsetManual.Size = New System.Drawing.Size(103, 16)
        Me.optZeroOffsetManual.TabIndex = 1
        Me.optZeroOffsetManual.TabStop = True
        Me.optZeroOffsetManual.Text = "手動(圧力指定)"
        Me.optZeroOffsetManual.UseVisualStyleBackColor = True
        '
        'optZeroOffsetAuto
        '
        Me.optZeroOffsetAuto.AutoSize = True
        Me.optZeroOffsetAuto.Location = New System.Drawing.Point(16, 24)
        Me.optZeroOffsetAuto.Name = "optZeroOffsetAuto"
        Me.optZeroOffsetAuto.Size = New System.Drawing.Size(47, 16)
        Me.optZeroOffsetAuto.TabIndex = 0
        Me.optZeroOffsetAuto.Text = "自動"
        Me.optZeroOffsetAuto.UseVisualStyleBackColor = True
        '
        'lblZeroOffsetLabel
        '
        Me.lblZeroOffsetLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblZeroOffsetLabel.Location = New System.Drawing.Point(250, 9)
        Me.lblZeroOffsetLabel.Name = "lblZeroOffsetLabel"
        Me.lblZeroOffsetLabel.Size = New System.Drawing.Size(264, 96)
        Me.lblZeroOffsetLabel.TabIndex = 6
        Me.lblZeroOffsetLabel.Text = "自動調整を行う場合は下記手順で行ってください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　１．オートエミッション設定をＯＦＦにする" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　２．測定を開始する" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　３．圧力を１．００Ｅ－３Ｐａ" & _
            "以下にする" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　４．３０分以上放置する" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　５．自動調整を行う" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　６．オートエミッション" & _
            "設定を元に戻す"
        Me.lblZeroOffsetLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblZeroOffsetLabel.UseMnemonic = False
        '
        'cmdZeroOffset
        '
        Me.cmdZeroOffset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdZeroOffset.Location = New System.Drawing.Point(16, 90)
        Me.cmdZeroOffset.Name = "cmdZeroOffset"
        Me.cmdZeroOffset.Size = New System.Drawing.Size(72, 24)
        Me.cmdZeroOffset.TabIndex = 5
        Me.cmdZeroOffset.Text = "設定"
        Me.cmdZeroOffset.UseVisualStyleBackColor = True
        '
        'nudZeroOffsetE
        '
        Me.nudZeroOffsetE.Location = New System.Drawing.Point(204, 48)
        Me.nudZeroOffsetE.Maximum = New Decimal(New Integer() {4, 0, 0, -2147483648})
        Me.nudZeroOffsetE.Minimum = New Decimal(New Integer() {7, 0, 0, -2147483648})
        Me.nudZeroOffsetE.Name = "nudZeroOffsetE"
        Me.nudZeroOffsetE.Size = New System.Drawing.Size(40, 19)
        Me.nudZeroOffsetE.TabIndex = 4
        Me.nudZeroOffsetE.Value = New Decimal(New Integer() {7, 0, 0, -2147483648})
        '
        'nudZeroOffsetA
        '
        Me.nudZeroOffsetA.DecimalPlaces = 2
        Me.nudZeroOffsetA.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudZeroOffsetA.Location = New System.Drawing.Point(124, 48)
        Me.nudZeroOffsetA.Maximum = New Decimal(New Integer() {999, 0, 0, 131072})
        Me.nudZeroOffsetA.Minimum = New Decimal(New Integer() {100, 0, 0, 131072})
        Me.nudZeroOffsetA.Name = "nudZeroOffsetA"
        Me.nudZeroOffsetA.Size = New System.Drawing.Size(56, 19)
        Me.nudZeroOffsetA.TabIndex = 2
        Me.nudZeroOffsetA.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(446, 421)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(96, 24)
        Me.cmdClose.TabIndex = 0
        Me.cmdClose.Text = "閉じる"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'lblZeroOffsetValue
        '
        Me.lblZeroOffsetValue.AutoSize = True
        Me.lblZeroOffsetValue.Location = New System.Drawing.Point(14, 99)
        Me.lblZeroOffsetValue.Name = "lblZeroOffsetValue"
        Me.lblZeroOffsetValue.Size = New System.Drawing.Size(38, 12)
        Me.lblZeroOffsetValue.TabIndex = 8
        Me.lblZeroOffsetValue.Text = "Label1"
        '
        'frmAdjustTG102CS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(551, 450)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.fraZeroOffset)
        Me.Controls.Add(Me.fraFullScale)
        Me.Controls.Add(Me.fraTempSensor)
        Me.Controls.Add(Me.cboNo)
        Me.Controls.Add(Me.lblNoLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdjustTG102CS"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ピラニゲージ調整"
        Me.fraTempSensor.ResumeLayout(False)
        Me.fraTempSensor.PerformLayout()
        CType(Me.nudTempSensor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraFullScale.ResumeLayout(False)
        Me.fraFullScale.PerformLayout()
        CType(Me.nudFullScale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraZeroOffset.ResumeLayout(False)
        Me.fraZeroOffset.PerformLayout()
        CType(Me.nudZeroOffsetE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZeroOffsetA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents lblNoLabel As System.Windows.Forms.Label
    Public WithEvents cboNo As System.Windows.Forms.ComboBox
    Public WithEvents fraTempSensor As System.Windows.Forms.GroupBox
    Friend WithEvents lblTempSensorLabel As System.Windows.Forms.Label
    Friend WithEvents cmdTempSensor As System.Windows.Forms.Button
    Public WithEvents lblTempSensorUnitLabel As System.Windows.Forms.Label
    Public WithEvents nudTempSensor As System.Windows.Forms.NumericUpDown
    Public WithEvents fraFullScale As System.Windows.Forms.GroupBox
    Friend WithEvents optFullScaleManual As System.Windows.Forms.RadioButton
    Friend WithEvents optFullScaleAuto As System.Windows.Forms.RadioButton
    Friend WithEvents lblFullScaleLabel As System.Windows.Forms.Label
    Friend WithEvents cmdFullScale As System.Windows.Forms.Button
    Public WithEvents nudFullScale As System.Windows.Forms.NumericUpDown
    Public WithEvents fraZeroOffset As System.Windows.Forms.GroupBox
    Friend WithEvents optZeroOffsetManual As System.Windows.Forms.RadioButton
    Friend WithEvents optZeroOffsetAuto As System.Windows.Forms.RadioButton
    Friend WithEvents lblZeroOffsetLabel As System.Windows.Forms.Label
    Friend WithEvents cmdZeroOffset As System.Windows.Forms.Button
    Public WithEvents nudZeroOffsetA As System.Windows.Forms.NumericUpDown
    Public WithEvents lblZeroOffsetUnitLabel As System.Windows.Forms.Label
    Public WithEvents nudZeroOffsetE As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboUnit As System.Windows.Forms.ComboBox
    Friend WithEvents btnAEMSetting As System.Windows.Forms.Button
    Friend WithEvents lblZeroOffsetValue As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommPort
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommPort))
        Me.cboNo1Port = New System.Windows.Forms.ComboBox()
        Me.lblNo1Label = New System.Windows.Forms.Label()
        Me.cboNo2Port = New System.Windows.Forms.ComboBox()
        Me.lblNo2Label = New System.Windows.Forms.Label()
        Me.cboNo3Port = New System.Windows.Forms.ComboBox()
        Me.lblNo3Label = New System.Windows.Forms.Label()
        Me.cboNo4Port = New System.Windows.Forms.ComboBox()
        Me.lblNo4Label = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.lblTimerLabel = New System.Windows.Forms.Label()
        Me.lblTimerUnitLabel = New System.Windows.Forms.Label()
        Me.nudTimer = New System.Windows.Forms.NumericUpDown()
        CType(Me.nudTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboNo1Port
        '
        Me.cboNo1Port.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNo1Port.FormattingEnabled = True
        Me.cboNo1Port.Items.AddRange(New Object() {"(NO USE)"})
        Me.cboNo1Port.Location = New System.Drawing.Point(72, 8)
        Me.cboNo1Port.Name = "cboNo1Port"
        Me.cboNo1Port.Size = New System.Drawing.Size(88, 20)
        Me.cboNo1Port.TabIndex = 2
        '
        'lblNo1Label
        '
        Me.lblNo1Label.AutoSize = True
        Me.lblNo1Label.Location = New System.Drawing.Point(8, 12)
        Me.lblNo1Label.Name = "lblNo1Label"
        Me.lblNo1Label.Size = New System.Drawing.Size(57, 12)
        Me.lblNo1Label.TabIndex = 1
        Me.lblNo1Label.Text = "機器No.1："
        '
        'cboNo2Port
        '
        Me.cboNo2Port.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNo2Port.FormattingEnabled = True
        Me.cboNo2Port.Items.AddRange(New Object() {"(NO USE)"})
        Me.cboNo2Port.Location = New System.Drawing.Point(72, 40)
        Me.cboNo2Port.Name = "cboNo2Port"
        Me.cboNo2Port.Size = New System.Drawing.Size(88, 20)
        Me.cboNo2Port.TabIndex = 4
        '
        'lblNo2Label
        '
        Me.lblNo2Label.AutoSize = True
        Me.lblNo2Label.Location = New System.Drawing.Point(8, 44)
        Me.lblNo2Label.Name = "lblNo2Label"
        Me.lblNo2Label.Size = New System.Drawing.Size(57, 12)
        Me.lblNo2Label.TabIndex = 3
        Me.lblNo2Label.Text = "機器No.2："
        '
        'cboNo3Port
        '
        Me.cboNo3Port.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNo3Port.FormattingEnabled = True
        Me.cboNo3Port.Items.AddRange(New Object() {"(NO USE)"})
        Me.cboNo3Port.Location = New System.Drawing.Point(72, 72)
        Me.cboNo3Port.Name = "cboNo3Port"
        Me.cboNo3Port.Size = New System.Drawing.Size(88, 20)
        Me.cboNo3Port.TabIndex = 6
        '
        'lblNo3Label
        '
        Me.lblNo3Label.AutoSize = True
        Me.lblNo3Label.Location = New System.Drawing.Point(8, 76)
        Me.lblNo3Label.Name = "lblNo3Label"
        Me.lblNo3Label.Size = New System.Drawing.Size(55, 12)
        Me.lblNo3Label.TabIndex = 5
        Me.lblNo3Label.Text = "機器No3："
        '
        'cboNo4Port
        '
        Me.cboNo4Port.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNo4Port.FormattingEnabled = True
        Me.cboNo4Port.Items.AddRange(New Object() {"(NO USE)"})
        Me.cboNo4Port.Location = New System.Drawing.Point(72, 104)
        Me.cboNo4Port.Name = "cboNo4Port"
        Me.cboNo4Port.Size = New System.Drawing.Size(88, 20)
        Me.cboNo4Port.TabIndex = 8
        '
        'lblNo4Label
        '
        Me.lblNo4Label.AutoSize = True
        Me.lblNo4Label.Location = New System.Drawing.Point(8, 108)
        Me.lblNo4Label.Name = "lblNo4Label"
        Me.lblNo4Label.Size = New System.Drawing.Size(57, 12)
        Me.lblNo4Label.TabIndex = 7
        Me.lblNo4Label.Text = "機器No.4："
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(88, 168)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(72, 24)
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(8, 168)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(72, 24)
        Me.cmdOK.TabIndex = 12
        Me.cmdOK.Text = "適用"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'lblTimerLabel
        '
        Me.lblTimerLabel.AutoSize = True
        Me.lblTimerLabel.Location = New System.Drawing.Point(8, 140)
        Me.lblTimerLabel.Name = "lblTimerLabel"
        Me.lblTimerLabel.Size = New System.Drawing.Size(77, 12)
        Me.lblTimerLabel.TabIndex = 9
        Me.lblTimerLabel.Text = "圧力取得間隔"
        '
        'lblTimerUnitLabel
        '
        Me.lblTimerUnitLabel.AutoSize = True
        Me.lblTimerUnitLabel.Location = New System.Drawing.Point(144, 140)
        Me.lblTimerUnitLabel.Name = "lblTimerUnitLabel"
        Me.lblTimerUnitLabel.Size = New System.Drawing.Size(17, 12)
        Me.lblTimerUnitLabel.TabIndex = 11
        Me.lblTimerUnitLabel.Text = "秒"
        '
        'nudTimer
        '
        Me.nudTimer.Location = New System.Drawing.Point(88, 136)
        Me.nudTimer.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudTimer.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTimer.Name = "nudTimer"
        Me.nudTimer.Size = New System.Drawing.Size(56, 19)
        Me.nudTimer.TabIndex = 10
        Me.nudTimer.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'frmCommPort
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(169, 201)
        Me.ControlBox = False
        Me.Controls.Add(Me.nudTimer)
        Me.Controls.Add(Me.lblTimerUnitLabel)
        Me.Controls.Add(Me.lblTimerLabel)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cboNo4Port)
        Me.Controls.Add(Me.lblNo4Label)
        Me.Controls.Add(Me.cboNo3Port)
        Me.Controls.Add(Me.lblNo3Label)
        Me.Controls.Add(Me.cboNo2Port)
        Me.Controls.Add(Me.lblNo2Label)
        Me.Controls.Add(Me.cboNo1Port)
        Me.Controls.Add(Me.lblNo1Label)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCommPort"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Comポート設定"
        CType(Me.nudTimer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cboNo1Port As System.Windows.Forms.ComboBox
    Public WithEvents lblNo1Label As System.Windows.Forms.Label
    Public WithEvents cboNo2Port As System.Windows.Forms.ComboBox
    Public WithEvents lblNo2Label As System.Windows.Forms.Label
    Public WithEvents cboNo3Port As System.Windows.Forms.ComboBox
    Public WithEvents lblNo3Label As System.Windows.Forms.Label
    Public WithEvents cboNo4Port As System.Windows.Forms.ComboBox
    Public WithEvents lblNo4Label As System.Windows.Forms.Label
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents lblTimerLabel As System.Windows.Forms.Label
    Public WithEvents lblTimerUnitLabel As System.Windows.Forms.Label
    Public WithEvents nudTimer As System.Windows.Forms.NumericUpDown
End Class

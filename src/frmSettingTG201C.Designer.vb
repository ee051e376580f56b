<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettingTG201C
    Inherits frmSettingTG102CS

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'cboAnalog
        '
        Me.cboAnalog.Items.Clear()
        Me.cboAnalog.Items.AddRange(New Object() {"仮数", "指数", "対数", "複合"})
        '
        'cboAverageNumber
        '
        Me.cboAverageNumber.Items.Clear()
        Me.cboAverageNumber.Items.AddRange(New Object() {"1(最速)", "10(高速)", "50(通常)", "500(低速)", "USER"})
        '
        'lblTitleLabel
        '
        Me.lblTitleLabel.Text = "タフゲージ201C セッティング 機器No."
        '
        'frmSettingTG201C
        '
        Me.Name = "frmSettingTG201C"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettingTG301C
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
        'lblTitleLabel
        '
        Me.lblTitleLabel.Text = "タフゲージ301C セッティング 機器No."
        '
        'frmSettingTG301C
        '
        Me.Name = "frmSettingTG301C"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

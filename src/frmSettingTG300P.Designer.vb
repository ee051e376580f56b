<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettingTG300P
    Inherits frmSettingTG201P

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'lblTitleLabel
        '
        Me.lblTitleLabel.Text = "タフゲージ300P セッティング 機器No."
        '
        'frmSettingTG300P
        '
        Me.Name = "frmSettingTG300P"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

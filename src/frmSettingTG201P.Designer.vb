<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettingTG201P
    Inherits frmSettingTG201C

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'lblTitleLabel
        '
        Me.lblTitleLabel.Text = "タフゲージ201P セッティング 機器No."
        '
        'frmSettingTG201P
        '
        Me.Name = "frmSettingTG201P"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettingTG300C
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
        Me.lblTitleLabel.Text = "タフゲージ300C セッティング 機器No."
        '
        'frmSettingTG300C
        '
        Me.Name = "frmSettingTG300C"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

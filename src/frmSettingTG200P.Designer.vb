<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettingTG200P
    Inherits frmSettingTG200C

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'lblTitleLabel
        '
        Me.lblTitleLabel.Text = "タフゲージ200P セッティング 機器No."
        '
        'frmSettingTG200P
        '
        Me.Name = "frmSettingTG200P"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

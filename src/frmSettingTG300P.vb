''' <summary>
''' Settings dialog of the TG300P, whose settings are those of the TG201P.
''' </summary>
Public Class frmSettingTG300P

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        mstrModel = "300P"

    End Sub

End Class

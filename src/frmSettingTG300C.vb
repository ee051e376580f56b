''' <summary>
''' Settings dialog of the TG300C, whose settings are those of the TG201C.
''' </summary>
Public Class frmSettingTG300C

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        mstrModel = "300C"

    End Sub

End Class

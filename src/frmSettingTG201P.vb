''' <summary>
''' Settings dialog of the TG201P: the items of frmSettingTG201C without those of the ion gauge
''' (tough mode temperature, ion factor, auto emission, sensor, user sensitivity), which
''' SetSettingSingle does not send to this model. frmSettingTG300P inherits it.
''' </summary>
Public Class frmSettingTG201P

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        mstrModel = "201P"
        mblnIonGauge = False

    End Sub

End Class

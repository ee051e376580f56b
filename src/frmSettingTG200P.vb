''' <summary>
''' Settings dialog of the TG200P: the items of frmSettingTG200C without those of the ion gauge
''' (tough mode temperature, ion factor, auto emission, sensor), which SetSettingSingle does not send
''' to this model.
''' </summary>
Public Class frmSettingTG200P

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        mstrModel = "200P"
        mblnIonGauge = False

    End Sub

End Class

''' <summary>
''' Settings dialog of the TG200C: the items of frmSettingTG102CS with frmSettingTG200's lists,
''' plus measure control (ECT) and averaging with USER and its count. frmSettingTG200P inherits it.
''' </summary>
Public Class frmSettingTG200C

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        mstrModel = "200C"
        mblnAverageUser = True
        mabytAnalog = New Byte() {0, 1, 2, 3}
        ShowLastRow(lblMeasureControl, cboMeasureControl)

    End Sub

    Public Overrides Sub LoadSetting(ByVal intNo As Integer)

        MyBase.LoadSetting(intNo)

        '--- 測定開始/停止制御 ---
        ' ECT NOR is 0 and EXT is 1; anything else shows NOR.
        If gaudtSetting(mintNo).bytMeasureControl = eMeasureControl.Electric Then
            cboMeasureControl.SelectedIndex = 1
        Else
            cboMeasureControl.SelectedIndex = 0
        End If

    End Sub

    Public Overrides Sub SaveSetting()

        MyBase.SaveSetting()

        '--- 測定開始/停止制御 ---
        gaudtSetting(mintNo).bytMeasureControl = cboMeasureControl.SelectedIndex

    End Sub

End Class

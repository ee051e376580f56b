''' <summary>
''' Settings dialog of the TG201C: the items of frmSettingTG102CS with frmSettingTG200's lists,
''' plus averaging with USER and its count, the baud rate (BPS) and the user sensitivity (OFC).
''' frmSettingTG300C and frmSettingTG201P inherit it.
''' </summary>
Public Class frmSettingTG201C

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        mstrModel = "201C"
        mblnAverageUser = True
        mabytAnalog = New Byte() {0, 1, 2, 3}
        ShowLastRow(lblBaudRateLabel, cboBaudRate, lblUserSensitivityLabel, lblUserSensitivityValue, tbUserSensitivity)

    End Sub

    Public Overrides Sub LoadSetting(ByVal intNo As Integer)

        MyBase.LoadSetting(intNo)

        ' The user sensitivity belongs to the ion gauge, like the items mblnIonGauge hides.
        lblUserSensitivityLabel.Visible = mblnIonGauge
        lblUserSensitivityValue.Visible = mblnIonGauge
        tbUserSensitivity.Visible = mblnIonGauge

        '--- 通信速度 ---
        ' BPS 9600, 19200 or 38400. When the read found none of them, intBaudRate keeps what it had;
        ' nothing is selected then, and SaveSetting leaves it as it is.
        cboBaudRate.SelectedIndex = cboBaudRate.FindStringExact(CStr(gaudtSetting(mintNo).intBaudRate))

        '--- ユーザ感度設定 ---
        ' OFC SET sends dblUserSensitivity as it is; the track bar holds it times 100 (1.00 gives
        ' 100).
        If mblnIonGauge Then ShowUserSensitivity(gaudtSetting(mintNo).dblUserSensitivity * 100)

    End Sub

    Public Overrides Sub SaveSetting()

        MyBase.SaveSetting()

        '--- 通信速度 ---
        If cboBaudRate.SelectedIndex >= 0 Then
            gaudtSetting(mintNo).intBaudRate = CInt(cboBaudRate.Text)
        End If

        '--- ユーザ感度設定 ---
        If mblnIonGauge Then
            gaudtSetting(mintNo).dblUserSensitivity = tbUserSensitivity.Value / 100
        End If

    End Sub

End Class

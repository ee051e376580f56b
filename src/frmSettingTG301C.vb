''' <summary>
''' Settings dialog of the TG301C: the items of frmSettingTG102CS with frmSettingTG200's analog
''' list but without name and averaging, plus the user sensitivity (SNS) and the measure state (MSS).
''' </summary>
Public Class frmSettingTG301C

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        mstrModel = "301C"
        mblnNameAverage = False
        mabytAnalog = New Byte() {0, 1, 2, 3}
        ShowLastRow(lblMeasONLabel, cboMeasON, lblUserSensitivityLabel, lblUserSensitivityValue, tbUserSensitivity)

    End Sub

    Public Overrides Sub LoadSetting(ByVal intNo As Integer)

        MyBase.LoadSetting(intNo)

        '--- 計測モード ---
        ' MSS MEAS is 0 and VENT is 1; anything else shows MEAS.
        If gaudtSetting(mintNo).bytMeasON = 1 Then
            cboMeasON.SelectedIndex = 1
        Else
            cboMeasON.SelectedIndex = 0
        End If

        '--- ユーザ感度設定 ---
        ' The read stores SNS times 100, the track bar's unit, as in frmSettingCCTG200 (1.50 is
        ' 150).
        ShowUserSensitivity(gaudtSetting(mintNo).dblUserSensitivity)

    End Sub

    Public Overrides Sub SaveSetting()

        MyBase.SaveSetting()

        '--- 計測モード ---
        gaudtSetting(mintNo).bytMeasON = cboMeasON.SelectedIndex

        '--- ユーザ感度設定 ---
        ' SetSettingSingle sends it divided by 100 (SNS 1.5).
        gaudtSetting(mintNo).dblUserSensitivity = tbUserSensitivity.Value

    End Sub

End Class

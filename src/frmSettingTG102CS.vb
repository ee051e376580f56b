''' <summary>
''' Settings dialog of the TG102CS, and the base of the dialogs of the newer models:
''' frmSettingTG200C, frmSettingTG201C and frmSettingTG301C inherit it, and the models without an
''' ion gauge or without name and averaging turn those items off through the flags below. Each
''' dialog edits exactly the fields that SetSettingSingle sends for its model.
''' The items of the inheriting dialogs' last row are already in this form's designer, hidden: the
''' form scales its controls to the font once, at the end of this InitializeComponent (under Mono
''' by 7/6), so controls added by an inheriting designer would keep their unscaled positions.
''' </summary>
Public Class frmSettingTG102CS

    ''' <summary>
    ''' mintNo is the index into gaudtSetting. mintSelectedIndex is the unit index that the set point
    ''' controls currently display.
    ''' </summary>
    Protected mintNo As Integer
    Protected mintSelectedIndex As Integer

    ''' <summary>Model name in the window caption, e.g. "ToughGauge 102CS Setting No.1".</summary>
    Protected mstrModel As String = "102CS"

    ''' <summary>
    ''' False for the models without an ion gauge (TG200P, TG201P, TG300P): tough mode temperature,
    ''' ion factor, auto emission and sensor are then hidden and left untouched.
    ''' </summary>
    Protected mblnIonGauge As Boolean = True

    ''' <summary>False for TG301C, which has neither a device name nor averaging.</summary>
    Protected mblnNameAverage As Boolean = True

    ''' <summary>True when cboAverageNumber lists USER (index 4), whose count nudAverageNumber holds.</summary>
    Protected mblnAverageUser As Boolean = False

    ''' <summary>
    ''' bytAnalog of each cboAnalog item in list order: リニア is LIN (3) and 対数 is LOG (2), as in
    ''' frmSettingTG102S. The dialogs with frmSettingTG200's list (仮数, 指数, 対数, 複合) set 0 to 3.
    ''' </summary>
    Protected mabytAnalog() As Byte = {eAnalogOutputMode.Linear, eAnalogOutputMode.Log}

    '--------------------------------------------------------------------------------
    ' セッティング情報の読込み
    '
    ' 名前：LoadSetting
    ' 機能：セッティング情報の読込み
    ' 引数：intNo ................ セッティングNo.
    ' 戻値：なし
    '--------------------------------------------------------------------------------
    Public Overridable Sub LoadSetting(ByVal intNo As Integer)

        Dim intIndex As Integer

        ' Every later read and write of gaudtSetting uses this index, so LoadSetting must run
        ' before SaveSetting or a unit change.
        mintNo = intNo

        '--- タイトル表示 ---
        Me.Text = "ToughGauge " & mstrModel & " Setting No." & (mintNo + 1)
        lblTitle.Text = mintNo + 1

        '--- 機種により表示する項目 ---
        lblToughModeTempLabel.Visible = mblnIonGauge
        cboToughModeTemp.Visible = mblnIonGauge
        lblIonLabel.Visible = mblnIonGauge
        nudIon.Visible = mblnIonGauge
        lblEmissionLabel.Visible = mblnIonGauge
        cboEmission.Visible = mblnIonGauge
        lblSensorlabel.Visible = mblnIonGauge
        cboSensor.Visible = mblnIonGauge
        lblNameLabel.Visible = mblnNameAverage
        txtName.Visible = mblnNameAverage
        lblAverageNumber.Visible = mblnNameAverage
        cboAverageNumber.Visible = mblnNameAverage
        nudAverageNumber.Visible = mblnNameAverage And mblnAverageUser

        With gaudtSetting(mintNo)

            '--- 圧力単位 ---
            ' Unknown unit codes show Pa. Assigning SelectedIndex may run cboUnit_SelectedIndexChanged,
            ' whose conversion the set point loading below overwrites.
            If .bytUnit <= ePressureUnit.mbar Then
                cboUnit.SelectedIndex = .bytUnit
            Else
                cboUnit.SelectedIndex = 0
            End If

            '圧力単位により、ARの入力最大値、最小値をセットする
            SetARPointMinMax()

            'アタック/リリースの単位変換のため
            mintSelectedIndex = cboUnit.SelectedIndex

            '--- SP1/SP2 リリース/アタックポイント ---
            LoadARPoint(nudSP1RM, nudSP1RE, .dblSP1ReleasePoint)
            LoadARPoint(nudSP1AM, nudSP1AE, .dblSP1AtackPoint)
            LoadARPoint(nudSP2RM, nudSP2RE, .dblSP2ReleasePoint)
            LoadARPoint(nudSP2AM, nudSP2AE, .dblSP2AtackPoint)

            ' SetSettingSingle chooses the order of each attack/release pair by these snapshots,
            ' which hold the points as shown (clamped to the controls' range), as in frmSettingTG200.
            .dbloldSP1ReleasePoint = SaveARPoint(nudSP1RM, nudSP1RE)
            .dbloldSP1AtackPoint = SaveARPoint(nudSP1AM, nudSP1AE)
            .dbloldSP2ReleasePoint = SaveARPoint(nudSP2RM, nudSP2RE)
            .dbloldSP2AtackPoint = SaveARPoint(nudSP2AM, nudSP2AE)

            '--- ガス種 ---
            ' Codes 0 to 3 follow the list. A USR read from the gauge arrives as 5 and shows USER,
            ' which SaveSetting stores as 3, the code SetSettingSingle sends as GAS USR.
            If .bytGas <= 3 Then
                cboGAS.SelectedIndex = .bytGas
            Else
                cboGAS.SelectedIndex = GAS_USER_SETTING_INDEX
            End If

            '--- ピラニ ---
            ' A factor outside the control's range of 0.01 to 99.99 shows 0.01, as in frmSettingTG200.
            If .dblPirani >= nudPirani.Minimum And .dblPirani <= nudPirani.Maximum Then
                nudPirani.Value = CDec(.dblPirani)
            Else
                nudPirani.Value = nudPirani.Minimum
            End If

            '--- アナログ出力 ---
            ' Unknown codes show 対数 (LOG), as in frmSettingTG102S and frmSettingTG200.
            intIndex = Array.IndexOf(mabytAnalog, .bytAnalog)
            If intIndex < 0 Then intIndex = Array.IndexOf(mabytAnalog, CByte(eAnalogOutputMode.Log))
            cboAnalog.SelectedIndex = intIndex

            If mblnIonGauge Then

                '--- タフモード温度 ---
                ' 0 is DISABLE. A temperature the list lacks (e.g. 600) shows 500.
                If .shtToughModeTemp = 0 Then
                    cboToughModeTemp.SelectedIndex = 0
                Else
                    intIndex = cboToughModeTemp.FindStringExact(CStr(.shtToughModeTemp))
                    If intIndex < 0 Then intIndex = cboToughModeTemp.FindStringExact("500")
                    cboToughModeTemp.SelectedIndex = intIndex
                End If

                '--- イオン ---
                If .dblIon >= nudIon.Minimum And .dblIon <= nudIon.Maximum Then
                    nudIon.Value = CDec(.dblIon)
                Else
                    nudIon.Value = nudIon.Minimum
                End If

                '--- オートエミッション ---
                ' AEM OFF is 0 and ON is 1. The read starts these models at 1, so any other value
                ' shows ON.
                If .shtEmission = 0 Then
                    cboEmission.SelectedIndex = 0
                Else
                    cboEmission.SelectedIndex = 1
                End If

                '--- SENSOR ---
                ' STY COMBI is 0 and SINGLE is 1; anything else shows COMBI. The choice is editable
                ' only when blnIsEmission is False, because SetSettingSingle sends STY only then.
                If .bytSensor = 1 Then
                    cboSensor.SelectedIndex = 1
                Else
                    cboSensor.SelectedIndex = 0
                End If
                cboSensor.Enabled = Not .blnIsEmission

            End If

            If mblnNameAverage Then

                '--- 機器名称 ---
                txtName.Text = .strName

                '--- 平均化個数 ---
                ' AVE FASTEST to USR are 0 to 4. An index the list lacks (USR on TG102CS's four
                ' choices) selects nothing, and SaveSetting then keeps it.
                If .bytAverageNumberIndex < cboAverageNumber.Items.Count Then
                    cboAverageNumber.SelectedIndex = .bytAverageNumberIndex
                Else
                    cboAverageNumber.SelectedIndex = -1
                End If

                ' The user count is limited to 1 to 500, as nudAverageNumber is; 50 is shown otherwise.
                If mblnAverageUser Then
                    If .shtAverageNumberUser >= 1 And .shtAverageNumberUser <= 500 Then
                        nudAverageNumber.Value = .shtAverageNumberUser
                    Else
                        nudAverageNumber.Value = 50
                    End If
                End If

            End If

        End With

    End Sub

    ''' <summary>
    ''' Shows the given items of the last row (ECT, BPS, MSS, user sensitivity), which lie hidden
    ''' under the title row, and lengthens the form by that row, so the title and the buttons,
    ''' anchored to the bottom, move below it. An inheriting dialog calls it once, from its
    ''' constructor.
    ''' </summary>
    Protected Sub ShowLastRow(ParamArray actlItems() As Control)

        For Each ctlItem As Control In actlItems
            ctlItem.Visible = True
        Next
        lblHLine6.Visible = True
        Me.Height += lblHLine6.Top - lblHLine5.Top

    End Sub

    '--------------------------------------------------------------------------------
    ' 圧力単位により、ARの入力最大値、最小値をセットする
    '
    ' 名前：SetARPointMinMax
    ' 機能：圧力単位により、ARの入力最大値、最小値をセットする
    ' 引数：なし
    ' 戻値：なし
    '--------------------------------------------------------------------------------
    Protected Sub SetARPointMinMax()

        Dim intMax As Integer
        Dim intMin As Integer

        ' Exponent bounds per unit, as in frmSettingTG200: Pa allows -7 to 1, Torr and mbar allow
        ' -9 to -1. NumericUpDown keeps Value within the new bounds.
        If cboUnit.SelectedIndex = 0 Then
            intMax = 1
            intMin = -7
        Else
            intMax = -1
            intMin = -9
        End If

        For Each nudExponent As NumericUpDown In New NumericUpDown() {nudSP1RE, nudSP1AE, nudSP2RE, nudSP2AE}
            nudExponent.Maximum = intMax
            nudExponent.Minimum = intMin
        Next

    End Sub

    '--------------------------------------------------------------------------------
    ' セッティング情報の保存
    '
    ' 名前：SaveSetting
    ' 機能：セッティング情報の保存
    ' 引数：なし
    ' 戻値：なし
    '--------------------------------------------------------------------------------
    Public Overridable Sub SaveSetting()

        With gaudtSetting(mintNo)

            '--- 圧力単位 ---
            .bytUnit = cboUnit.SelectedIndex

            '--- SP1/SP2 リリース/アタックポイント ---
            .dblSP1ReleasePoint = SaveARPoint(nudSP1RM, nudSP1RE)
            .dblSP1AtackPoint = SaveARPoint(nudSP1AM, nudSP1AE)
            .dblSP2ReleasePoint = SaveARPoint(nudSP2RM, nudSP2RE)
            .dblSP2AtackPoint = SaveARPoint(nudSP2AM, nudSP2AE)

            '--- ガス種 ---
            .bytGas = cboGAS.SelectedIndex

            '--- ピラニ ---
            .dblPirani = nudPirani.Value

            '--- アナログ出力 ---
            .bytAnalog = mabytAnalog(cboAnalog.SelectedIndex)

            If mblnIonGauge Then

                '--- タフモード温度 ---
                ' DISABLE is the only non-numeric entry and is stored as 0.
                If IsNumeric(cboToughModeTemp.Text) Then
                    .shtToughModeTemp = CShort(cboToughModeTemp.Text)
                Else
                    .shtToughModeTemp = 0
                End If

                '--- イオン ---
                .dblIon = nudIon.Value

                '--- オートエミッション ---
                .shtEmission = cboEmission.SelectedIndex

                ' The sensor is stored even while cboSensor is disabled; it then holds the value read.
                .bytSensor = cboSensor.SelectedIndex

            End If

            If mblnNameAverage Then

                '--- 機器名称 ---
                .strName = txtName.Text

                '--- 平均化個数 ---
                If cboAverageNumber.SelectedIndex >= 0 Then .bytAverageNumberIndex = cboAverageNumber.SelectedIndex
                ' The user count is stored even when a preset is selected, as in frmSettingTG200.
                If mblnAverageUser Then .shtAverageNumberUser = nudAverageNumber.Value

            End If

        End With

    End Sub

    ''' <summary>
    ''' OK writes the controls into the shared gaudtSetting entry before closing.
    ''' </summary>
    Protected Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        SaveSetting()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Protected Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        ' Cancel writes nothing back, except for the snapshot points that a unit change has
        ' already converted, as in frmSettingTG200.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    '--------------------------------------------------------------------------------
    ' 圧力単位変更 
    '
    ' 名前：cboUnit_SelectedIndexChanged
    ' 機能：圧力単位変更。表示中のアタック/リリースポイントとそのスナップショットを新しい単位に変換する
    ' 引数：eventSender ................. 未使用
    ' 　　：eventArgs ................... 未使用
    ' 戻値：なし
    '--------------------------------------------------------------------------------
    Protected Sub cboUnit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit.SelectedIndexChanged

        Dim intConvert As Integer
        Dim adblARPoints() As Double

        If mintSelectedIndex <> cboUnit.SelectedIndex Then

            ' ConvertARPoint takes the old unit in the high 16 bits and the new one in the low 16
            ' bits: Torr (1) to Pa (0) is &H10000.
            intConvert = mintSelectedIndex * &H10000 Or cboUnit.SelectedIndex

            ' The points are read before SetARPointMinMax, because NumericUpDown clamps its Value
            ' to the new bounds.
            adblARPoints = New Double() {SaveARPoint(nudSP1RM, nudSP1RE), SaveARPoint(nudSP1AM, nudSP1AE), _
                                         SaveARPoint(nudSP2RM, nudSP2RE), SaveARPoint(nudSP2AM, nudSP2AE)}

            SetARPointMinMax()

            LoadARPoint(nudSP1RM, nudSP1RE, ConvertARPoint(adblARPoints(0), intConvert))
            LoadARPoint(nudSP1AM, nudSP1AE, ConvertARPoint(adblARPoints(1), intConvert))
            LoadARPoint(nudSP2RM, nudSP2RE, ConvertARPoint(adblARPoints(2), intConvert))
            LoadARPoint(nudSP2AM, nudSP2AE, ConvertARPoint(adblARPoints(3), intConvert))

            ' The snapshots follow the unit, so SetSettingSingle compares them in the unit it sends.
            With gaudtSetting(mintNo)
                .dbloldSP1ReleasePoint = ConvertARPoint(.dbloldSP1ReleasePoint, intConvert)
                .dbloldSP1AtackPoint = ConvertARPoint(.dbloldSP1AtackPoint, intConvert)
                .dbloldSP2ReleasePoint = ConvertARPoint(.dbloldSP2ReleasePoint, intConvert)
                .dbloldSP2AtackPoint = ConvertARPoint(.dbloldSP2AtackPoint, intConvert)
            End With

            'CBOのIndex値をmintSelectedIndexに保存する
            mintSelectedIndex = cboUnit.SelectedIndex

        End If

    End Sub

    '--------------------------------------------------------------------------------
    ' ガス種のインデックス変更
    '
    ' 名前：cboGAS_SelectedIndexChanged
    ' 機能：ガス種のインデックス変更
    ' 引数：eventSender ................. 未使用
    ' 　　：eventArgs ................... 未使用
    ' 戻値：なし
    '--------------------------------------------------------------------------------
    Protected Sub cboGAS_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboGAS.SelectedIndexChanged

        ' The factors are sent only for USER (index 3), so only then are they editable.
        nudIon.Enabled = (cboGAS.SelectedIndex = GAS_USER_SETTING_INDEX)
        nudPirani.Enabled = (cboGAS.SelectedIndex = GAS_USER_SETTING_INDEX)

    End Sub

    Protected Sub cboAverageNumber_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboAverageNumber.SelectedIndexChanged

        ' Index 4 is USER; the presets fix the count, so the user count is editable only there.
        nudAverageNumber.Enabled = (cboAverageNumber.SelectedIndex = 4)

    End Sub

    ''' <summary>
    ''' Shows a user sensitivity in hundredths (1.25 is 125) on the track bar and its label; a value
    ''' beyond the track bar's range shows the nearer end.
    ''' </summary>
    Protected Sub ShowUserSensitivity(ByVal dblHundredths As Double)

        tbUserSensitivity.Value = Math.Max(tbUserSensitivity.Minimum, Math.Min(tbUserSensitivity.Maximum, CInt(dblHundredths)))
        ' The label follows the track bar only when its value changes, so it is updated here too.
        tbUserSensitivity_ValueChanged(tbUserSensitivity, EventArgs.Empty)

    End Sub

    Protected Sub tbUserSensitivity_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tbUserSensitivity.ValueChanged

        ' The track bar holds the sensitivity times 100: 125 shows as 1.25.
        lblUserSensitivityValue.Text = Format(tbUserSensitivity.Value / 100, "0.00")

    End Sub

End Class

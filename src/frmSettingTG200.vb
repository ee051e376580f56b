''' <summary>
''' Dialog for editing one entry of the shared gaudtSetting array: LoadSetting copies the entry into
''' the controls, and SaveSetting writes the controls back when OK is pressed. On load, stored codes
''' are mapped to list indexes, and values outside the accepted ranges fall back to fixed defaults.
''' Each set point is shown as a mantissa control plus an exponent control, and the exponent range
''' depends on the pressure unit. Changing the unit reads all four points, resets the ranges, passes
''' the values through ConvertARPoint and redisplays them. LoadSetting must run before display,
''' because every other member relies on the mintNo and mintSelectedIndex it sets.
''' </summary>
Public Class frmSettingTG200

    ''' <summary>
    ''' Index into gaudtSetting for the entry being edited; the title shows it one-based, so index 0
    ''' appears as "Setting No.1".
    ''' </summary>
    Private mintNo As Integer
    ''' <summary>
    ''' Unit index that the set point controls currently hold, so a unit change knows which unit it
    ''' is converting from.
    ''' </summary>
    Private mintSelectedIndex As Integer

    '--------------------------------------------------------------------------------
    ' セッティング情報の読込み
    '
    ' 名前：LoadSetting
    ' 機能：セッティング情報の読込み
    ' 引数：intNo ................ セッティングNo.
    ' 戻値：なし
    '--------------------------------------------------------------------------------
    Public Sub LoadSetting(ByVal intNo As Integer)

        Dim astrARPoint() As String
        Dim bytUnit As Byte
        Dim bytAnalog As Byte
        Dim shtToughModeTemp As Short
        Dim shtEmission As Short
        Dim bytGas As Byte
        Dim bytSensor As Byte

        ' Every later read and write of gaudtSetting in this form goes through this index.
        mintNo = intNo

        '--- タイトル表示 ---
        Me.Text = "ToughGauge 200 Setting No." & mintNo + 1
        ' The integer is converted implicitly to the label text, for example index 2 shows "3".
        lblTitle.Text = (mintNo + 1)

        ' The sensor choice can only be edited when the entry is not flagged as emission.
        If gaudtSetting(mintNo).blnIsEmission = False Then
            'シングルエミッション
            cboSensor.Enabled = True
        Else
            'ダブルエミッション
            cboSensor.Enabled = False
        End If

        '--- 圧力単位 ---
        bytUnit = gaudtSetting(mintNo).bytUnit
        ' Unknown units fall back to index 0. Setting SelectedIndex can raise
        ' cboUnit_SelectedIndexChanged, which converts whatever the set point controls and
        ' dbloldSP fields hold. Both are overwritten further down, and mintSelectedIndex is synced
        ' right after, so later user changes convert from the loaded unit.
        Select Case bytUnit
            Case ePressureUnit.Pa
                cboUnit.SelectedIndex = 0
            Case ePressureUnit.Torr
                cboUnit.SelectedIndex = 1
            Case ePressureUnit.mbar
                cboUnit.SelectedIndex = 2
            Case Else
                cboUnit.SelectedIndex = 0
        End Select


        '圧力単位により、ARの入力最大値、最小値をセットする
        SetARPointMinMax()

        'CBOのIndex値をmintSelectedIndexに保存する
        'アタック/リリースの単位変換のため
        mintSelectedIndex = cboUnit.SelectedIndex

        shtToughModeTemp = gaudtSetting(mintNo).shtToughModeTemp

        Dim strARPoint As String

        ' Maps the stored temperature to a list index: 0→0, 300→1, 500→2, 700→3, 900→4, and any
        ' other value→2. SaveSetting stores the combo text as the number, so these list texts must
        ' parse back to the same values.
        Select Case shtToughModeTemp
            Case 0
                cboToughModeTemp.SelectedIndex = 0
            Case 300
                cboToughModeTemp.SelectedIndex = 1
            Case 500
                cboToughModeTemp.SelectedIndex = 2
            Case 700
                cboToughModeTemp.SelectedIndex = 3
            Case 900
                cboToughModeTemp.SelectedIndex = 4
            Case Else
                cboToughModeTemp.SelectedIndex = 2
        End Select

        '--- SP1リリースポイント ---
        strARPoint = Format(gaudtSetting(mintNo).dblSP1ReleasePoint, "0.00E+00")
        ' The scientific format splits the value into mantissa and exponent text, for example
        ' 2.5E-3 gives "2.50E-03", which splits into "2.50" and "-03".
        astrARPoint = Split(strARPoint, "E")
        ' Defaults of 1 and -7 are set first, so if the formatted text has no "E" the control
        ' shows 1E-7. The exponent -7 lies within the range set for every unit.
        nudSP1RM.Value = 1
        nudSP1RE.Value = -7
        ' The split must produce exactly two parts; otherwise the defaults above stay.
        If UBound(astrARPoint) = 1 Then

            ' A mantissa outside the control's range is clamped to the nearer bound instead of
            ' being rejected.
            If CDec(astrARPoint(0)) > nudSP1RM.Maximum Or CDec(astrARPoint(0)) < nudSP1RM.Minimum Then
                If CDec(astrARPoint(0)) > nudSP1RM.Maximum Then
                    nudSP1RM.Value = nudSP1RM.Maximum
                Else
                    nudSP1RM.Value = nudSP1RM.Minimum
                End If
            Else
                nudSP1RM.Value = CDec(astrARPoint(0))
            End If

            ' The exponent is clamped separately against the unit-dependent range from
            ' SetARPointMinMax. For example, 5E-9 under unit index 0 (range -7 to 1) becomes
            ' 5.00E-7, because the mantissa is kept.
            If CDec(astrARPoint(1)) > nudSP1RE.Maximum Or CDec(astrARPoint(1)) < nudSP1RE.Minimum Then
                If CDec(astrARPoint(1)) > nudSP1RE.Maximum Then
                    nudSP1RE.Value = nudSP1RE.Maximum
                Else
                    nudSP1RE.Value = nudSP1RE.Minimum
                End If
            Else
                nudSP1RE.Value = CDec(astrARPoint(1))
            End If

        End If

        '--- SP1アタックポイント ---
        strARPoint = Format(gaudtSetting(mintNo).dblSP1AtackPoint, "0.00E+00")
        astrARPoint = Split(strARPoint, "E")
        nudSP1AM.Value = 1
        nudSP1AE.Value = -7
        ' Same parse and clamp as the SP1 release point, applied to SP1 attack.
        If UBound(astrARPoint) = 1 Then

            If CDec(astrARPoint(0)) > nudSP1AM.Maximum Or _
            CDec(astrARPoint(0)) < nudSP1AM.Minimum Then
                If CDec(astrARPoint(0)) > nudSP1AM.Maximum Then
                    nudSP1AM.Value = nudSP1AM.Maximum
                Else
                    nudSP1AM.Value = nudSP1AM.Minimum
                End If
            Else
                nudSP1AM.Value = CDec(astrARPoint(0))
            End If

            If CDec(astrARPoint(1)) > nudSP1AE.Maximum Or _
            CDec(astrARPoint(1)) < nudSP1AE.Minimum Then
                If CDec(astrARPoint(1)) > nudSP1AE.Maximum Then
                    nudSP1AE.Value = nudSP1AE.Maximum
                Else
                    nudSP1AE.Value = nudSP1AE.Minimum
                End If
            Else
                nudSP1AE.Value = CDec(astrARPoint(1))
            End If

        End If

        '--- SP2リリースポイント ---
        strARPoint = Format(gaudtSetting(mintNo).dblSP2ReleasePoint, "0.00E+00")
        astrARPoint = Split(strARPoint, "E")
        nudSP2RM.Value = 1
        nudSP2RE.Value = -7
        ' Same parse and clamp, applied to SP2 release.
        If UBound(astrARPoint) = 1 Then

            If CDec(astrARPoint(0)) > nudSP2RM.Maximum Or _
            CDec(astrARPoint(0)) < nudSP2RM.Minimum Then
                If CDec(astrARPoint(0)) > nudSP2RM.Maximum Then
                    nudSP2RM.Value = nudSP2RM.Maximum
                Else
                    nudSP2RM.Value = nudSP2RM.Minimum
                End If
            Else
                nudSP2RM.Value = CDec(astrARPoint(0))
            End If

            If CDec(astrARPoint(1)) > nudSP2RE.Maximum Or _
            CDec(astrARPoint(1)) < nudSP2RE.Minimum Then
                If CDec(astrARPoint(1)) > nudSP2RE.Maximum Then
                    nudSP2RE.Value = nudSP2RE.Maximum
                Else
                    nudSP2RE.Value = nudSP2RE.Minimum
                End If
            Else
                nudSP2RE.Value = CDec(astrARPoint(1))
            End If

        End If

        '--- SP2アタックポイント ---
        strARPoint = Format(gaudtSetting(mintNo).dblSP2AtackPoint, "0.00E+00")
        astrARPoint = Split(strARPoint, "E")
        nudSP2AM.Value = 1
        nudSP2AE.Value = -7
        ' Same parse and clamp, applied to SP2 attack.
        If UBound(astrARPoint) = 1 Then

            If CDec(astrARPoint(0)) > nudSP2AM.Maximum Or _
            CDec(astrARPoint(0)) < nudSP2AM.Minimum Then
                If CDec(astrARPoint(0)) > nudSP2AM.Maximum Then
                    nudSP2AM.Value = nudSP2AM.Maximum
                Else
                    nudSP2AM.Value = nudSP2AM.Minimum
                End If
            Else
                nudSP2AM.Value = CDec(astrARPoint(0))
            End If

            If CDec(astrARPoint(1)) > nudSP2AE.Maximum Or _
            CDec(astrARPoint(1)) < nudSP2AE.Minimum Then
                If CDec(astrARPoint(1)) > nudSP2AE.Maximum Then
                    nudSP2AE.Value = nudSP2AE.Maximum
                Else
                    nudSP2AE.Value = nudSP2AE.Minimum
                End If
            Else
                nudSP2AE.Value = CDec(astrARPoint(1))
            End If

        End If

        'シート 3.0.0 変換
        gaudtSetting(mintNo).dbloldSP1ReleasePoint = CDbl(nudSP1RM.Value & "E" & nudSP1RE.Value)
        gaudtSetting(mintNo).dbloldSP1AtackPoint = CDbl(nudSP1AM.Value & "E" & nudSP1AE.Value)
        gaudtSetting(mintNo).dbloldSP2ReleasePoint = CDbl(nudSP2RM.Value & "E" & nudSP2RE.Value)
        gaudtSetting(mintNo).dbloldSP2AtackPoint = CDbl(nudSP2AM.Value & "E" & nudSP2AE.Value)

        bytGas = gaudtSetting(mintNo).bytGas
        ' Codes 0 to 3 map directly to list indexes; any other code selects the user-setting
        ' entry. That entry is also the one that enables the ion and Pirani inputs.
        Select Case bytGas
            Case 0, 1, 2, 3
                cboGAS.SelectedIndex = bytGas
            Case Else
                cboGAS.SelectedIndex = GAS_USER_SETTING_INDEX
        End Select


        ' The ion value is accepted only inside the control's range; anything else shows 0.01.
        If CDec(gaudtSetting(mintNo).dblIon) >= nudIon.Minimum _
        And CDec(gaudtSetting(mintNo).dblIon) <= nudIon.Maximum Then
            nudIon.Value = CDec(gaudtSetting(mintNo).dblIon)
        Else
            nudIon.Value = 0.01D
        End If

        ' The Pirani value follows the same rule as the ion value, falling back to 0.01.
        If CDec(gaudtSetting(mintNo).dblPirani) >= nudPirani.Minimum _
        And CDec(gaudtSetting(mintNo).dblPirani) <= nudPirani.Maximum Then
            nudPirani.Value = CDec(gaudtSetting(mintNo).dblPirani)
        Else
            nudPirani.Value = 0.01D
        End If

        '--- 機器名称 ---
        txtName.Text = gaudtSetting(mintNo).strName

        '--- エミッション ---
        shtEmission = gaudtSetting(mintNo).shtEmission
        ' 42 selects index 1, 2500 selects index 2, and anything else selects index 0. SaveSetting
        ' saves "AUTO" text as 0 and otherwise parses the text, so the list texts must match these
        ' numbers for a round trip.
        If shtEmission = 42 Then
            cboEmission.SelectedIndex = 1
        ElseIf shtEmission = 2500 Then
            cboEmission.SelectedIndex = 2
        Else
            cboEmission.SelectedIndex = 0
        End If

        '--- アナログ出力 ---
        bytAnalog = gaudtSetting(mintNo).bytAnalog
        ' Codes 0 to 3 map to the same index; any other code shows index 2, the same fallback
        ' SaveSetting uses.
        Select Case bytAnalog
            Case 0
                cboAnalog.SelectedIndex = 0
            Case 1
                cboAnalog.SelectedIndex = 1
            Case 2
                cboAnalog.SelectedIndex = 2
            Case 3
                cboAnalog.SelectedIndex = 3
            Case Else
                cboAnalog.SelectedIndex = 2
        End Select

        '--- SENSOR ---
        bytSensor = gaudtSetting(mintNo).bytSensor
        ' Only codes 0 and 1 are recognized; any other code shows index 0.
        Select Case bytSensor
            Case 0
                cboSensor.SelectedIndex = 0
            Case 1
                cboSensor.SelectedIndex = 1
            Case Else
                cboSensor.SelectedIndex = 0
        End Select

        'AverageNumber
        Select Case gaudtSetting(mintNo).bytAverageNumberIndex
            ' Indexes 0 to 4 are used as stored; anything else becomes 0. Index 4 is the one that
            ' enables the user count input.
            Case 0, 1, 2, 3, 4
                cboAverageNumber.SelectedIndex = gaudtSetting(mintNo).bytAverageNumberIndex
            Case Else
                cboAverageNumber.SelectedIndex = 0
        End Select

        'AverageNumber
        If gaudtSetting(mintNo).shtAverageNumberUser >= 1 AndAlso _
           gaudtSetting(mintNo).shtAverageNumberUser <= 500 Then
            ' Only 1 to 500 is accepted; any other stored count shows 50.
            nudAverageNumber.Value = CDec(gaudtSetting(mintNo).shtAverageNumberUser)
        Else
            nudAverageNumber.Value = 50
        End If

        ' A value of -1 marks the Fil.1 sensitivity as absent and hides all of its controls.
        ' SaveSetting checks the same sentinel and then leaves the field untouched.
        If gaudtSetting(mintNo).dblUserSensitivityFil1 = -1 Then
            tbUserSensitivityFil1.Visible = False
            lblUSersensitivityFilValue1.Visible = False
            lblUSersensitivityFil1Value.Visible = False
            lblUSersensitivityFil1Title.Visible = False
        Else
            tbUserSensitivityFil1.Visible = True
            lblUSersensitivityFilValue1.Visible = True
            lblUSersensitivityFil1Value.Visible = True
            lblUSersensitivityFil1Title.Visible = True
            ' The trackbar works in hundredths, for example 1.25 becomes 125. The double is
            ' implicitly converted to the integer trackbar value.
            tbUserSensitivityFil1.Value = gaudtSetting(mintNo).dblUserSensitivityFil1 * 100
            lblUSersensitivityFilValue1.Text = "Fil.1：" & Format(gaudtSetting(mintNo).dblUserSensitivityFil1, "0.00")
            lblUSersensitivityFil1Value.Text = Format(gaudtSetting(mintNo).dblUserSensitivityFil1, "0.00")
        End If
        If gaudtSetting(mintNo).dblUserSensitivityFil2 = -1 Then
            tbUserSensitivityFil2.Visible = False
            lblUSersensitivityFilValue2.Visible = False
            lblUSersensitivityFil2Value.Visible = False
            lblUSersensitivityFil2Title.Visible = False
        Else
            tbUserSensitivityFil2.Visible = True
            lblUSersensitivityFilValue2.Visible = True
            lblUSersensitivityFil2Value.Visible = True
            lblUSersensitivityFil2Title.Visible = True
            tbUserSensitivityFil2.Value = gaudtSetting(mintNo).dblUserSensitivityFil2 * 100
            lblUSersensitivityFilValue2.Text = "Fil.2：" & Format(gaudtSetting(mintNo).dblUserSensitivityFil2, "0.00")
            lblUSersensitivityFil2Value.Text = Format(gaudtSetting(mintNo).dblUserSensitivityFil2, "0.00")
        End If
        ' The shared sensitivity titles are hidden only when both filament values are absent.
        If gaudtSetting(mintNo).dblUserSensitivityFil1 = -1 And gaudtSetting(mintNo).dblUserSensitivityFil2 = -1 Then
            lblUSersensitivityFilTitle.Visible = False
            lblUSersensitivityFilTitle2.Visible = False
            lblUSersensitivityFilTitle3.Visible = False
        Else
            lblUSersensitivityFilTitle.Visible = True
            lblUSersensitivityFilTitle2.Visible = True
            lblUSersensitivityFilTitle3.Visible = True
        End If

        '--- フェラメント断線信号
        If gaudtSetting(mintNo).bytFilamentSP1 = 9 Then
            ' A stored 9 hides the SP1 filament selector. Otherwise the stored byte is used
            ' directly as a list index, so it must be within the combo's item count.
            lblFilamentSP1Title.Visible = False
            cboFilamentSP1Value.Visible = False
        Else
            lblFilamentSP1Title.Visible = True
            cboFilamentSP1Value.Visible = True
            cboFilamentSP1Value.SelectedIndex = gaudtSetting(mintNo).bytFilamentSP1
        End If
        If gaudtSetting(mintNo).bytFilamentSP2 = 9 Then
            lblFilamentSP2Title.Visible = False
            cboFilamentSP2Value.Visible = False
        Else
            lblFilamentSP2Title.Visible = True
            cboFilamentSP2Value.Visible = True
            cboFilamentSP2Value.SelectedIndex = gaudtSetting(mintNo).bytFilamentSP2
        End If
        ' The common filament title stays visible if either SP selector is shown.
        If gaudtSetting(mintNo).bytFilamentSP1 = 9 And gaudtSetting(mintNo).bytFilamentSP2 = 9 Then
            lblFilamentTitle.Visible = False
        Else
            lblFilamentTitle.Visible = True
        End If


    End Sub

    '--------------------------------------------------------------------------------
    ' 圧力単位により、ARの入力最大値、最小値をセットする
    '
    ' 名前：SetARPointMinMax
    ' 機能：圧力単位により、ARの入力最大値、最小値をセットする
    ' 引数：なし
    ' 戻値：なし
    '--------------------------------------------------------------------------------
    Private Sub SetARPointMinMax()

        ' Only the exponent ranges change with the unit: index 0 allows -7 to 1, while indexes 1
        ' and 2 allow -9 to -1. Any other index leaves the ranges as they were. The mantissa
        ' limits are not touched here.
        Select Case cboUnit.SelectedIndex
            Case 0
                nudSP1AE.Maximum = 1
                nudSP1AE.Minimum = -7
                nudSP1RE.Maximum = 1
                nudSP1RE.Minimum = -7
                nudSP2AE.Maximum = 1
                nudSP2AE.Minimum = -7
                nudSP2RE.Maximum = 1
                nudSP2RE.Minimum = -7
            Case 1
                nudSP1AE.Maximum = -1
                nudSP1AE.Minimum = -9
                nudSP1RE.Maximum = -1
                nudSP1RE.Minimum = -9
                nudSP2AE.Maximum = -1
                nudSP2AE.Minimum = -9
                nudSP2RE.Maximum = -1
                nudSP2RE.Minimum = -9
            Case 2
                nudSP1AE.Maximum = -1
                nudSP1AE.Minimum = -9
                nudSP1RE.Maximum = -1
                nudSP1RE.Minimum = -9
                nudSP2AE.Maximum = -1
                nudSP2AE.Minimum = -9
                nudSP2RE.Maximum = -1
                nudSP2RE.Minimum = -9
        End Select

    End Sub

    '--------------------------------------------------------------------------------
    ' セッティング情報の保存
    '
    ' 名前：SaveSetting
    ' 機能：セッティング情報の保存
    ' 引数：なし
    ' 戻値：なし
    '--------------------------------------------------------------------------------
    Public Sub SaveSetting()

        '--- 圧力単位 ---
        gaudtSetting(mintNo).bytUnit = cboUnit.SelectedIndex


        '--- タフモード温度 ---
        If Not IsNumeric(cboToughModeTemp.Text) Then
            ' Text that does not parse as a number is stored as 0, which LoadSetting maps back to
            ' list index 0.
            gaudtSetting(mintNo).shtToughModeTemp = 0
        Else
            ' The combo text, for example "700", is implicitly converted to Short.
            gaudtSetting(mintNo).shtToughModeTemp = cboToughModeTemp.Text
        End If


        '--- SP1リリースポイント ---
        gaudtSetting(mintNo).dblSP1ReleasePoint = nudSP1RM.Value & "E" & nudSP1RE.Value

        '--- SP1アタックポイント ---
        gaudtSetting(mintNo).dblSP1AtackPoint = nudSP1AM.Value & "E" & nudSP1AE.Value

        '--- SP2リリースポイント ---
        gaudtSetting(mintNo).dblSP2ReleasePoint = nudSP2RM.Value & "E" & nudSP2RE.Value

        '--- SP2アタックポイント ---
        gaudtSetting(mintNo).dblSP2AtackPoint = nudSP2AM.Value & "E" & nudSP2AE.Value

        '--- ガス種 ---
        gaudtSetting(mintNo).bytGas = cboGAS.SelectedIndex

        '--- イオン ---
        gaudtSetting(mintNo).dblIon = nudIon.Value

        '--- ピラニ ---
        gaudtSetting(mintNo).dblPirani = nudPirani.Value

        '--- 機器名称 ---
        gaudtSetting(mintNo).strName = txtName.Text

        '--- エミッション ---
        If cboEmission.Text = "AUTO" Then
            ' Non-AUTO text is implicitly converted to Short, so every other list entry must be
            ' numeric.
            gaudtSetting(mintNo).shtEmission = 0
        Else
            gaudtSetting(mintNo).shtEmission = cboEmission.Text
        End If

        '--- アナログ出力 ---
        Select Case cboAnalog.SelectedIndex
            ' Mirrors the analog mapping in LoadSetting, including index 2 as the fallback.
            Case 0
                gaudtSetting(mintNo).bytAnalog = 0
            Case 1
                gaudtSetting(mintNo).bytAnalog = 1
            Case 2
                gaudtSetting(mintNo).bytAnalog = 2
            Case 3
                gaudtSetting(mintNo).bytAnalog = 3
            Case Else
                gaudtSetting(mintNo).bytAnalog = 2
        End Select

        ' The selected index is stored as the sensor code, which matches the 0/1 mapping in
        ' LoadSetting.
        gaudtSetting(mintNo).bytSensor = cboSensor.SelectedIndex


        'AverageNumber
        gaudtSetting(mintNo).bytAverageNumberIndex = cboAverageNumber.SelectedIndex
        ' The Decimal count is implicitly converted to Short. It is saved even when the user-count
        ' control is disabled.
        gaudtSetting(mintNo).shtAverageNumberUser = nudAverageNumber.Value


        '--- ユーザセンス閾値設定
        If gaudtSetting(mintNo).dblUserSensitivityFil1 <> -1 Then
            ' Only an entry that was not flagged -1 is updated, so the absent marker survives the
            ' save. For example, a trackbar value of 125 is saved as 1.25.
            gaudtSetting(mintNo).dblUserSensitivityFil1 = tbUserSensitivityFil1.Value / 100
        End If
        If gaudtSetting(mintNo).dblUserSensitivityFil2 <> -1 Then
            gaudtSetting(mintNo).dblUserSensitivityFil2 = tbUserSensitivityFil2.Value / 100
        End If

        '--- フェラメント断線信号
        If gaudtSetting(mintNo).bytFilamentSP1 <> 9 Then
            ' A value of 9 is kept, so a hidden selector never overwrites it.
            gaudtSetting(mintNo).bytFilamentSP1 = cboFilamentSP1Value.SelectedIndex
        End If
        If gaudtSetting(mintNo).bytFilamentSP2 <> 9 Then
            gaudtSetting(mintNo).bytFilamentSP2 = cboFilamentSP2Value.SelectedIndex
        End If

    End Sub

    ''' <summary>
    ''' Does no setup itself, so LoadSetting must be called to fill the controls.
    ''' </summary>
    Private Sub frmSetting_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

    End Sub


    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        ' Values are written to gaudtSetting before the dialog closes with OK.
        SaveSetting()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        ' Closes without calling SaveSetting, so no control values are written back.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    '--------------------------------------------------------------------------------
    ' 圧力単位変更 
    '
    ' 名前：cboUnit_SelectedIndexChanged
    ' 機能：圧力単位変更 
    ' 引数：eventSender ................. 未使用
    ' 　　：eventArgs ................... 未使用
    ' 戻値：なし
    '--------------------------------------------------------------------------------
    Private Sub cboUnit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit.SelectedIndexChanged

        'アタック/リリース格納変数
        Dim aadblARPoints(2, 1) As Double

        '　Unit変わったら、アタック、リリースポイントStringに変換、そして、新しいUnit単位に変換

        If mintSelectedIndex <> cboUnit.SelectedIndex Then

            'テキストボックス値をダブルに変換として、一旦変数に保存
            SaveARPoints(aadblARPoints)

            '圧力単位により、ARの入力最大値、最小値をセットする
            SetARPointMinMax()

            '圧力単位変換１：全てのSettingのAtackとReleasを変換する
            ConvertARPoints(aadblARPoints, mintSelectedIndex, cboUnit.SelectedIndex)

            'テキストボックスに変換後の値を表示
            LoadARPoints(aadblARPoints)

            'CBOのIndex値をmintSelectedIndexに保存する
            mintSelectedIndex = cboUnit.SelectedIndex

        End If

    End Sub

    '--------------------------------------------------------------------------------
    ' 全てのSettingのSP1/SP2のAtackとReleasポイントを配列に保存する
    '
    ' 名前：SaveARPoints
    ' 機能：全てのSettingのSP1/SP2のAtackとReleasポイントを配列に保存する
    ' 引数：aadblARPoints ............. SP1/SP2のAtackとReleasを格納する配列（出力）
    '        aadblARPoints(0,0)         ........ SP1
    '        aadblARPoints(0,1)         ........ SP1 Release
    '        aadblARPoints(1,0)         ........ SP2 Atack
    '        aadblARPoints(1,1)         ........ SP2 Release
    ' 戻値：なし
    '--------------------------------------------------------------------------------
    Private Sub SaveARPoints(ByRef aadblARPoints(,) As Double)

        '文字から数字に変換 
        aadblARPoints(0, 0) = SaveARPoint(nudSP1AM, nudSP1AE)
        ' Each pair is read while the controls still have the old unit's ranges, before
        ' SetARPointMinMax changes them. Row 0 holds SP1 and row 1 holds SP2, with column 0 for
        ' attack and column 1 for release.
        aadblARPoints(0, 1) = SaveARPoint(nudSP1RM, nudSP1RE)
        aadblARPoints(1, 0) = SaveARPoint(nudSP2AM, nudSP2AE)
        aadblARPoints(1, 1) = SaveARPoint(nudSP2RM, nudSP2RE)

    End Sub


    '--------------------------------------------------------------------------------
    ' 単位変換
    '
    ' 名前：ConvertARPoints
    ' 機能：単位変換
    ' 引数：aadblARPoints ............. SP1/SP2のAtackとReleasを格納する配列（入力）
    '        aadblARPoints(0,0)         ........ SP1
    '        aadblARPoints(0,1)         ........ SP1 Release
    '        aadblARPoints(1,0)         ........ SP2 Atack
    '        aadblARPoints(1,1)         ........ SP2 Release
    ' 　　：intOldUnit ................ 変換前の単位（入力）
    ' 　　：intNewUnit ................ 変換後の単位（入）
    ' 戻値：なし
    '--------------------------------------------------------------------------------
    Private Sub ConvertARPoints(ByVal aadblARPoints(,) As Double, ByVal intOldUnit As Integer, ByVal intNewUnit As Integer)

        ' The old unit goes into the high 16 bits and the new unit into the low 16 bits, for
        ' example old 1 and new 2 give 65538. Because the array is a reference type, the converted
        ' elements are visible to the caller even though it is passed ByVal.
        aadblARPoints(0, 0) = ConvertARPoint(aadblARPoints(0, 0), (intOldUnit And 65535) * 65536 And &HFFFF0000 Or (intNewUnit And 65535))
        aadblARPoints(0, 1) = ConvertARPoint(aadblARPoints(0, 1), (intOldUnit And 65535) * 65536 And &HFFFF0000 Or (intNewUnit And 65535))
        aadblARPoints(1, 0) = ConvertARPoint(aadblARPoints(1, 0), (intOldUnit And 65535) * 65536 And &HFFFF0000 Or (intNewUnit And 65535))
        aadblARPoints(1, 1) = ConvertARPoint(aadblARPoints(1, 1), (intOldUnit And 65535) * 65536 And &HFFFF0000 Or (intNewUnit And 65535))
        ' Row 2 is converted as well, though SaveARPoints and LoadARPoints only read and write
        ' rows 0 and 1.
        aadblARPoints(2, 0) = ConvertARPoint(aadblARPoints(2, 0), (intOldUnit And 65535) * 65536 And &HFFFF0000 Or (intNewUnit And 65535))
        aadblARPoints(2, 1) = ConvertARPoint(aadblARPoints(2, 1), (intOldUnit And 65535) * 65536 And &HFFFF0000 Or (intNewUnit And 65535))


        ' The dbloldSP fields go through the same conversion, so they stay in the same unit as the
        ' displayed points.
        gaudtSetting(mintNo).dbloldSP1ReleasePoint = ConvertARPoint(gaudtSetting(mintNo).dbloldSP1ReleasePoint, (intOldUnit And 65535) * 65536 And &HFFFF0000 Or (intNewUnit And 65535))
        gaudtSetting(mintNo).dbloldSP1AtackPoint = ConvertARPoint(gaudtSetting(mintNo).dbloldSP1AtackPoint, (intOldUnit And 65535) * 65536 And &HFFFF0000 Or (intNewUnit And 65535))
        gaudtSetting(mintNo).dbloldSP2ReleasePoint = ConvertARPoint(gaudtSetting(mintNo).dbloldSP2ReleasePoint, (intOldUnit And 65535) * 65536 And &HFFFF0000 Or (intNewUnit And 65535))
        gaudtSetting(mintNo).dbloldSP2AtackPoint = ConvertARPoint(gaudtSetting(mintNo).dbloldSP2AtackPoint, (intOldUnit And 65535) * 65536 And &HFFFF0000 Or (intNewUnit And 65535))

    End Sub

    '--------------------------------------------------------------------------------
    ' コントロール表示
    '
    ' 名前：LoadARPoint
    ' 機能：全てのSettingのSP1/SP2のAtackとReleasポイントを画面表示
    ' 引数：aadblARPoints ............. SP1/SP2のAtackとReleasを格納する配列
    '        aadblARPoints(0,0)         ........ SP1
    '        aadblARPoints(0,1)         ........ SP1 Release
    '        aadblARPoints(1,0)         ........ SP2 Atack
    '        aadblARPoints(1,1)         ........ SP2 Release
    ' 戻値：なし
    '--------------------------------------------------------------------------------
    Private Sub LoadARPoints(ByRef aadblARPoints(,) As Double)

        '　Atack/リリースポイントを文字列に表示
        LoadARPoint(nudSP1AM, nudSP1AE, aadblARPoints(0, 0))
        ' Runs after SetARPointMinMax, so the controls already carry the ranges for the new unit
        ' when the converted values are shown.
        LoadARPoint(nudSP1RM, nudSP1RE, aadblARPoints(0, 1))
        LoadARPoint(nudSP2AM, nudSP2AE, aadblARPoints(1, 0))
        LoadARPoint(nudSP2RM, nudSP2RE, aadblARPoints(1, 1))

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
    Private Sub cboGAS_SelectedIndexChanged( _
    ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
    Handles cboGAS.SelectedIndexChanged

        ' Ion and Pirani inputs are editable only when the user-setting gas entry is selected.
        If cboGAS.SelectedIndex = GAS_USER_SETTING_INDEX Then
            nudIon.Enabled = True
            nudPirani.Enabled = True
        Else
            nudIon.Enabled = False
            nudPirani.Enabled = False
        End If

    End Sub

    Private Sub cboAverageNumber_SelectedIndexChanged( _
    ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
    Handles cboAverageNumber.SelectedIndexChanged

        ' Only index 4 enables the user count input that SaveSetting stores as
        ' shtAverageNumberUser.
        If cboAverageNumber.SelectedIndex = 4 Then
            nudAverageNumber.Enabled = True
        Else
            nudAverageNumber.Enabled = False
        End If

    End Sub

    '--------------------------------------------------------------------------------
    ' Fil1ユーザ感度値変更
    '
    ' 名前：tbUserSensitivityFil1_ValueChanged
    ' 機能：Fil1ユーザ感度値変更
    ' 引数：eventSender ................. 未使用
    ' 　　：eventArgs ................... 未使用
    ' 戻値：なし
    '--------------------------------------------------------------------------------
    Private Sub tbUserSensitivityFil1_ValueChanged( _
    ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
    Handles tbUserSensitivityFil1.ValueChanged
        ' Shows the trackbar in units, for example 125 displays "1.25". Only this value label
        ' follows the slider; the "Fil.1：" label keeps the value set at load.
        lblUSersensitivityFil1Value.Text = Format(tbUserSensitivityFil1.Value / 100, "0.00")
    End Sub

    '--------------------------------------------------------------------------------
    ' Fil2ユーザ感度値変更
    '
    ' 名前：tbUserSensitivityFil2_ValueChanged
    ' 機能：Fil2ユーザ感度値変更
    ' 引数：eventSender ................. 未使用
    ' 　　：eventArgs ................... 未使用
    ' 戻値：なし
    '--------------------------------------------------------------------------------
    Private Sub tbUserSensitivityFil2_ValueChanged( _
    ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
    Handles tbUserSensitivityFil2.ValueChanged
        ' Same hundredths display for Fil.2; the "Fil.2：" label keeps its loaded value.
        lblUSersensitivityFil2Value.Text = Format(tbUserSensitivityFil2.Value / 100, "0.00")
    End Sub
End Class

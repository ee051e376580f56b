''' <summary>
''' Form that adjusts a gauge's temperature sensor, full scale, zero offset and auto-emission by
''' sending text commands through frmNonoView.PublicSendCommand. SetNo fills cboNo from a bit mask,
''' and choosing an entry calls LoadSetting, which reads the stored adjustment values in
''' gaudtSetting and, for the pressure-capable versions, the live reading from a "PRS" query. That
''' pressure is held in Pa in _dblPaPressure and shown in the chosen unit through a mantissa spinner
''' and an exponent spinner. SetZeroOffsetLimit must set the spinner ranges before
''' ShowZeroOffsetValue writes to them. Each button sends a version-specific command and judges the
''' reply by keyword: "NG:" for cintVersionTG301C and "ERROR" for the others.
''' </summary>
Public Class frmAdjustTG102CS
    ''' <summary>
    ''' Zero-based index into gaudtSetting for the gauge on show. LoadSetting sets it from cboNo,
    ''' and the button handlers read the version through it while sending to cboNo.Text - 1, which
    ''' is the same gauge.
    ''' </summary>
    Private _intNo As Integer
    ''' <summary>
    ''' Always stored in Pa, whatever unit is displayed. Conversion happens only on the way to or
    ''' from the spinners.
    ''' </summary>
    Private _dblPaPressure As Double '圧力
    ''' <summary>
    ''' Doubles as the cboUnit index, so the UnitNo values must stay in the same order as the combo
    ''' items.
    ''' </summary>
    Private _unit As UnitNo   '単位
    '定数
    Private Const ConstTorr As Double = 133.3333333
    ''' <summary>
    ''' Pa per mbar. GetUnitChangeValue divides or multiplies the mantissa by this or by ConstTorr,
    ''' the Pa-per-Torr factor.
    ''' </summary>
    Private Const ConstMbar As Integer = 100
    ''' <summary>
    ''' Lower and upper pressure bounds. ShowZeroOffsetValue clamps a read pressure to them, and
    ''' cmdZeroOffset_Click refuses to send when the entered pressure falls outside them.
    ''' </summary>
    Private Const PaMin As Double = 1.0E-07       'Pa圧力最小値
    Private Const PaMax As Double = 99990.0       'Pa圧力最大値
    ''' <summary>
    ''' When the entered zero-offset pressure converts to more than this many Pa, the spinner
    ''' handlers disable cmdZeroOffset.
    ''' </summary>
    Private Const PaSelectMax As Double = 10.0       '選択圧力最大値
    '単位タイプ
    Private Enum UnitNo
        ''' <summary>
        ''' The values are used as cboUnit.SelectedIndex in both directions, so Pa, Torr and mbar
        ''' must stay 0, 1 and 2.
        ''' </summary>
        Pa = 0
        Torr = 1
        mbar = 2
    End Enum
    '単位変換
    Private Enum UnitChange
        ''' <summary>
        ''' Selects the direction in GetUnitChangeValue. The first two divide the mantissa and the
        ''' last two multiply it.
        ''' </summary>
        PatoTorr = 0
        PatoMbar = 1
        TorrtoPa = 2
        Mbartopa = 3
    End Enum
    ''' <summary>
    ''' Lists one entry per set bit of intEnabled, numbered from 1. For example, 5 (binary 101)
    ''' gives "1" and "3".
    ''' </summary>
    Public Sub SetNo(ByVal intEnabled As Integer)
        Dim i As Integer

        cboNo.Items.Clear()
        ' SizeOf of an Integer is 4 bytes, so the loop visits 32 bit positions, 0 to 31.
        For i = 0 To (Runtime.InteropServices.Marshal.SizeOf(i) * 8 - 1)
            If (intEnabled And 1) <> 0 Then
                cboNo.Items.Add(CStr(i + 1))
            End If
            ' Halving with Int moves the next bit into the lowest position. Int floors, so a
            ' negative mask stays negative and keeps setting bits.
            intEnabled = Int(intEnabled / 2)
        Next i
        ' Moving the selection from nothing to index 0 raises cboNo_SelectedIndexChanged, which
        ' loads the first enabled gauge. With no bits set the list stays empty and nothing is
        ' loaded.
        If cboNo.Items.Count > 0 Then cboNo.SelectedIndex = 0
    End Sub
    Public Function LoadSetting(ByVal intNo As Integer) As Boolean
        Dim ret As Boolean = True
        Dim strPress As String
        Dim astrReply() As String
        ' Stored first, because SetZeroOffsetLimit and the handlers read the version through
        ' _intNo rather than through a parameter.
        _intNo = intNo
        ' cintVersionTG301C offers only automatic full-scale and zero-offset adjustment.
        If gaudtSetting(intNo).intTGVer = cintVersionTG301C Then
            optFullScaleManual.Enabled = False
            optZeroOffsetManual.Enabled = False
            optFullScaleAuto.Checked = True
            optZeroOffsetAuto.Checked = True
            lblZeroOffsetValue.Visible = False
        Else
            optFullScaleManual.Enabled = True
            optZeroOffsetManual.Enabled = True
            optFullScaleManual.Checked = True
            optZeroOffsetManual.Checked = True
        End If
        ' Defaults written before the range check below, so an out-of-range index still leaves the
        ' spinners at neutral values. The function then returns True.
        nudTempSensor.Value = 0
        nudFullScale.Value = 1
        nudZeroOffsetA.Value = 1
        nudZeroOffsetE.Value = -7
        If intNo < LBound(gaudtSetting) Or intNo > UBound(gaudtSetting) Then Return ret

        ' Only these versions show the auto-emission button. Any shtEmission other than 1 is
        ' labelled ON.
        If gaudtSetting(intNo).intTGVer = cintVersionTG200C Or _
            gaudtSetting(intNo).intTGVer = cintVersionTG201C Or _
            gaudtSetting(intNo).intTGVer = cintVersionTG102C Or _
            gaudtSetting(intNo).intTGVer = cintVersionTG301C Then
            btnAEMSetting.Visible = True

            Select Case gaudtSetting(intNo).shtEmission
                Case &H0 'オートエミッション有
                    btnAEMSetting.Text = "オートエミッションON"
                Case &H1 'オートエミッション無
                    btnAEMSetting.Text = "オートエミッションOFF"
                Case Else
                    btnAEMSetting.Text = "オートエミッションON"
            End Select
        Else
            btnAEMSetting.Visible = False
        End If

        ' These versions take the zero offset as a pressure, so the current reading is fetched and
        ' shown in its own unit.
        If gaudtSetting(intNo).intTGVer = cintVersionTG201C Or _
            gaudtSetting(intNo).intTGVer = cintVersionTG201P Or _
            gaudtSetting(intNo).intTGVer = cintVersionTG300C Or _
            gaudtSetting(intNo).intTGVer = cintVersionTG301C Or _
            gaudtSetting(intNo).intTGVer = cintVersionTG300P Then
            _dblPaPressure = 0.0
            _unit = UnitNo.Pa
            ' A usable reply has exactly four space-separated tokens. The first is "PRS", tokens 1
            ' and 2 join into one number, and token 3 is the unit. For example, "PRS 1.23 E-03
            ' Torr" gives 1.23E-03 Torr, which is then converted to Pa.
            strPress = frmNonoView.PublicSendCommand(intNo, "PRS")
            astrReply = Split(strPress, " ")
            If Len(strPress) > 0 Then
                If UBound(astrReply) = 3 Then
                    If UCase(astrReply(0)) = "PRS" Then
                        If IsNumeric(astrReply(1) & astrReply(2)) Then
                            _unit = GetUnitNo(astrReply(3))
                            If _unit = UnitNo.Pa Then
                                _dblPaPressure = astrReply(1) & astrReply(2)
                            ElseIf _unit = UnitNo.Torr Then
                                _dblPaPressure = GetUnitChangeValue(astrReply(1) & astrReply(2), UnitChange.TorrtoPa)
                            ElseIf _unit = UnitNo.mbar Then
                                _dblPaPressure = GetUnitChangeValue(astrReply(1) & astrReply(2), UnitChange.Mbartopa)
                            End If
                        Else
                            ' When the number does not parse, the unit is still taken from the
                            ' reply, and _dblPaPressure stays 0 so that ShowZeroOffsetValue falls
                            ' back to the spinner minimums.
                            _unit = GetUnitNo(astrReply(3))
                        End If
                    End If
                End If
            End If

            ' The ranges must be set before ShowZeroOffsetValue assigns values, because
            ' NumericUpDown.Value throws when given a value outside Minimum and Maximum.
            SetZeroOffsetLimit()

            ShowZeroOffsetValue()

            ' If this changes the index, it raises cboUnit_SelectedIndexChanged. _unit already
            ' equals the new index by then, so that handler rereads the same pressure in the same
            ' unit.
            cboUnit.SelectedIndex = _unit
            ' The label shows the stored adjustment value next to the pressure-based entry.
            ' cintVersionTG301C is excluded because its zero offset is automatic only.
            If gaudtSetting(intNo).intTGVer <> cintVersionTG301C Then
                lblZeroOffsetValue.Text = "(調整値:" & Format(gaudtSetting(intNo).dblZeroOffsetAdjust, "0.00E00") & ")" & vbCrLf & "※設定した圧力とは異なります。"
                lblZeroOffsetValue.Visible = True
            End If
        Else
            Dim strMantis() As String
            Dim strExp As String
            ' Older versions edit the adjustment value directly, split from its text form. For
            ' example, 2.5E-06 formats as "2.50E-06", giving 2.50 and -06.
            strExp = Format(gaudtSetting(intNo).dblZeroOffsetAdjust, "0.00E00")
            strMantis = Split(strExp, "E")
            nudZeroOffsetA.Value = strMantis(0)
            nudZeroOffsetE.Value = strMantis(1)
            lblZeroOffsetValue.Text = ""
            lblZeroOffsetValue.Visible = False
        End If
        '変数範囲チェック
        If gaudtSetting(intNo).dblTempSensorAdjust < nudTempSensor.Minimum Or gaudtSetting(intNo).dblTempSensorAdjust > nudTempSensor.Maximum Then
            nudTempSensor.Value = 0
            ' False makes cboNo_SelectedIndexChanged ask whether to ignore the problem, and it may
            ' lock the temperature controls.
            ret = False
        Else
            nudTempSensor.Value = gaudtSetting(intNo).dblTempSensorAdjust
        End If
        If gaudtSetting(intNo).intTGVer <> cintVersionTG301C Then
            ' The full-scale spinner accepts 0.7 to 2.0. cintVersionTG301C is skipped because it
            ' has no manual full scale.
            If CDec(gaudtSetting(intNo).dblFullScaleAdjust) < nudFullScale.Minimum Or CDec(gaudtSetting(intNo).dblFullScaleAdjust) > nudFullScale.Maximum Then
                MsgBox("FullScale調整値が範囲外の設定のため、1を表示します。")
                nudFullScale.Value = 1
            Else
                nudFullScale.Value = gaudtSetting(intNo).dblFullScaleAdjust
            End If
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Shows _dblPaPressure in the current unit by formatting it as "m.mmE+ee" and splitting at E
    ''' into the two spinners. It relies on SetZeroOffsetLimit having already set ranges for _unit.
    ''' </summary>
    Private Sub ShowZeroOffsetValue()
        Dim strMantis() As String
        Dim strExp As String
        Dim strUnitExp As String
        Dim strUnitMantis() As String

        ' Zero means no valid reading arrived. The spinners go to their minimums, and the pressure
        ' is rebuilt from them so that it is no longer zero.
        If _dblPaPressure = 0.0 Then
            nudZeroOffsetA.Value = nudZeroOffsetA.Minimum
            nudZeroOffsetE.Value = nudZeroOffsetE.Minimum
            _dblPaPressure = CDec(Format((nudZeroOffsetA.Minimum), "0.00E" & Format(nudZeroOffsetE.Minimum, "0")))
            Exit Sub
        End If
        ' Clamping keeps the displayed value inside the bounds that cmdZeroOffset_Click accepts.
        If _dblPaPressure < PaMin Then _dblPaPressure = PaMin
        If _dblPaPressure > PaMax Then _dblPaPressure = PaMax
        Select Case _unit
            Case UnitNo.Pa
                strExp = Format(_dblPaPressure, "0.00E+00")
                strMantis = Split(strExp, "E")
                nudZeroOffsetA.Value = strMantis(0)
                nudZeroOffsetE.Value = strMantis(1)
            Case UnitNo.Torr
                ' Example: 2.0E-03 Pa becomes 1.5E-05 Torr, shown as 1.50 and -05.
                strUnitExp = Format(GetUnitChangeValue(_dblPaPressure, UnitChange.PatoTorr), "0.00E+00")
                strUnitMantis = Split(strUnitExp, "E")
                nudZeroOffsetA.Value = strUnitMantis(0)
                nudZeroOffsetE.Value = strUnitMantis(1)
            Case UnitNo.mbar
                strExp = Format(GetUnitChangeValue(_dblPaPressure, UnitChange.PatoMbar), "0.00E+00")
                strUnitMantis = Split(strExp, "E")
                nudZeroOffsetA.Value = strUnitMantis(0)
                nudZeroOffsetE.Value = strUnitMantis(1)
        End Select
    End Sub
    ''' <summary>
    ''' Maps the unit token of a "PRS" reply. The match is case-sensitive, and any unknown text
    ''' falls back to Pa.
    ''' </summary>
    Private Function GetUnitNo(ByVal unit As String) As UnitNo
        Select Case unit
            Case "Pa"
                Return UnitNo.Pa
            Case "Torr"
                Return UnitNo.Torr
            Case "mbar"
                Return UnitNo.mbar
        End Select
        Return UnitNo.Pa
    End Function
    ''' <summary>
    ''' Converts by scaling only the decimal mantissa and reattaching the original exponent, so the
    ''' result never needs renormalising. The mantissa keeps five decimal places.
    ''' </summary>
    Private Function GetUnitChangeValue(ByVal val As Double, ByVal change As UnitChange) As Double
        Dim strExp As String
        Dim strMantis() As String
        Dim mantis As Decimal
        Dim decExp As Decimal
        ' Three decimals of mantissa are kept before scaling. Any finer digits of val are lost
        ' here.
        strExp = Format(val, "0.000E+00")
        strMantis = Split(strExp, "E")
        mantis = strMantis(0)
        decExp = strMantis(1)

        Select Case change
            Case UnitChange.PatoTorr
                ' Dividing by the Torr factor leaves about three significant digits after
                ' rounding. For example, 1.000 / 133.3333333 rounds to 0.0075.
                mantis = Math.Round(mantis / ConstTorr, 5)
            Case UnitChange.PatoMbar
                mantis = Math.Round(mantis / ConstMbar, 5)
            Case UnitChange.TorrtoPa
                ' Example: 7.5E-04 Torr gives 7.5 × 133.3333333 = 999.99999975, which rounds to
                ' 1000, and 1000E-04 is 0.1 Pa.
                mantis = Math.Round(mantis * ConstTorr, 5)
            Case UnitChange.Mbartopa
                mantis = Math.Round(mantis * ConstMbar, 5)
        End Select

        ' The text can hold a mantissa outside 1 to 10, such as "0.015E-03", and CDbl still reads
        ' it as 1.5E-05.
        Return CDbl(mantis & "E" & decExp)
    End Function
    ''' <summary>
    ''' Returns a two-element array holding the mantissa and then the exponent, taken from a
    ''' four-decimal scientific format.
    ''' </summary>
    Private Function GetExponent(ByVal val As Double) As Decimal()
        Dim strExp As String
        Dim strMantis() As String
        Dim mantis() As Decimal
        strExp = Format(val, "0.0000E+00")
        strMantis = Split(strExp, "E")
        ReDim mantis(1)
        mantis(0) = strMantis(0)
        mantis(1) = strMantis(1)

        Return mantis
    End Function
    ''' <summary>
    ''' Configures the spinner precision and ranges for the gauge version and, on pressure-capable
    ''' versions, for the current _unit. Every path allows mantissas from 1 to 9.99 in steps of
    ''' 0.01.
    ''' </summary>
    Private Sub SetZeroOffsetLimit()
        If gaudtSetting(_intNo).intTGVer = cintVersionTG201C Or _
            gaudtSetting(_intNo).intTGVer = cintVersionTG201P Or _
            gaudtSetting(_intNo).intTGVer = cintVersionTG300C Or _
            gaudtSetting(_intNo).intTGVer = cintVersionTG301C Or _
            gaudtSetting(_intNo).intTGVer = cintVersionTG300P Then
            optZeroOffsetManual.Text = "手動(圧力指定)"
            nudFullScale.DecimalPlaces = 4
            nudFullScale.Increment = 0.0001
            nudZeroOffsetA.DecimalPlaces = 2
            nudZeroOffsetA.Increment = 0.01
            Dim torrmin() As Decimal
            Dim torrmax() As Decimal
            Dim mbarmin() As Decimal
            Dim mbarmax() As Decimal
            ' The exponent limits differ per unit. In Torr, 1.0E-07 Pa is about 7.5E-10 and 99990
            ' Pa is about 7.5E+02, which gives -10 to 2.
            Select Case _unit
                Case UnitNo.Pa
                    nudZeroOffsetA.Minimum = 1
                    nudZeroOffsetA.Maximum = 9.99
                    nudZeroOffsetE.Minimum = -7
                    nudZeroOffsetE.Maximum = 5
                Case UnitNo.Torr
                    torrmin = GetExponent(GetUnitChangeValue(PaMin, UnitChange.PatoTorr))
                    torrmax = GetExponent(GetUnitChangeValue(99900, UnitChange.PatoTorr))
                    nudZeroOffsetA.Minimum = 1
                    nudZeroOffsetA.Maximum = 9.99
                    nudZeroOffsetE.Minimum = -10
                    nudZeroOffsetE.Maximum = 2
                Case UnitNo.mbar
                    mbarmin = GetExponent(GetUnitChangeValue(PaMin, UnitChange.PatoMbar))
                    mbarmax = GetExponent(GetUnitChangeValue(99900, UnitChange.PatoMbar))
                    nudZeroOffsetA.Minimum = 1
                    nudZeroOffsetA.Maximum = 9.99
                    nudZeroOffsetE.Minimum = -9
                    nudZeroOffsetE.Maximum = 4
            End Select
        Else
            ' Older versions take an adjustment value rather than a pressure. The full scale runs
            ' from 0.7 to 2.0 in steps of 0.001, and the exponent runs from -7 to -4.
            optZeroOffsetManual.Text = "手動(調整値指定)"
            nudFullScale.DecimalPlaces = 3
            nudFullScale.Increment = 0.001
            nudFullScale.Maximum = 2
            nudFullScale.Minimum = 0.7

            nudZeroOffsetA.DecimalPlaces = 2
            nudZeroOffsetA.Increment = 0.01
            nudZeroOffsetA.Maximum = 9.99
            nudZeroOffsetA.Minimum = 1
            nudZeroOffsetE.Maximum = -4
            nudZeroOffsetE.Minimum = -7
        End If
    End Sub

    ''' <summary>
    ''' Reads the two spinners as one number in the displayed unit and stores it in Pa. It must run
    ''' while _unit still names the unit in which the spinners were filled.
    ''' </summary>
    Private Sub SetPaPressure()
        If _unit = UnitNo.Pa Then
            _dblPaPressure = CDec(Format(nudZeroOffsetA.Value, "0.000E" & Format(nudZeroOffsetE.Value, "0")))
        ElseIf _unit = UnitNo.Torr Then
            _dblPaPressure = GetUnitChangeValue(CDec(Format(nudZeroOffsetA.Value, "0.000E" & Format(nudZeroOffsetE.Value, "0"))), UnitChange.TorrtoPa)
        ElseIf _unit = UnitNo.mbar Then
            _dblPaPressure = GetUnitChangeValue(CDec(Format(nudZeroOffsetA.Value, "0.000E" & Format(nudZeroOffsetE.Value, "0"))), UnitChange.Mbartopa)
        End If
    End Sub
#Region "ユーザーイベントプロシージャ"
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the manual full-scale option unlocks the full-scale spinner.
    ''' </summary>
    Private Sub optFullScale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFullScaleManual.CheckedChanged, optFullScaleAuto.CheckedChanged
        If optFullScaleManual.Checked = False Then
            nudFullScale.Enabled = False
        Else
            nudFullScale.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Both zero-offset spinners follow the manual option. The auto option sends no value.
    ''' </summary>
    Private Sub optZeroOffset_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optZeroOffsetManual.CheckedChanged, optZeroOffsetAuto.CheckedChanged
        If optZeroOffsetManual.Checked = False Then
            nudZeroOffsetA.Enabled = False
            nudZeroOffsetE.Enabled = False
        Else
            nudZeroOffsetA.Enabled = True
            nudZeroOffsetE.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Sends the temperature as one decimal place. cintVersionTG301C uses "tempset" and the other
    ''' versions use "PRN TEMP SET".
    ''' </summary>
    Private Sub cmdTempSensor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTempSensor.Click
        Dim RecStr As String

        ' A non-numeric cboNo, such as an empty list, sends nothing and only reports that the
        ' destination is unknown.
        If IsNumeric(cboNo.Text) Then
            If gaudtSetting(_intNo).intTGVer = cintVersionTG301C Then
                RecStr = frmNonoView.PublicSendCommand(CInt(cboNo.Text) - 1, "tempset " & Format(nudTempSensor.Value, "0.0"))
            Else
                RecStr = frmNonoView.PublicSendCommand(CInt(cboNo.Text) - 1, "PRN TEMP SET " & Format(nudTempSensor.Value, "0.0"))
            End If
            ' An empty reply counts as failure, just like the error keyword of the version.
            If gaudtSetting(_intNo).intTGVer = cintVersionTG301C Then
                If InStr(UCase(RecStr), "NG:") > 0 Or Len(RecStr) = 0 Then
                    MsgBox("調整ができませんでした。")
                Else
                    MsgBox("調整を行いました。")
                End If
            Else
                If InStr(UCase(RecStr), "ERROR") > 0 Or Len(RecStr) = 0 Then
                    MsgBox("温度設定ができませんでした。")
                Else
                    MsgBox("温度設定:" & Format(nudTempSensor.Value, "0.0") & "℃")
                End If
            End If
        Else
            MsgBox("送信先が不明です。")
        End If
    End Sub

    Private Sub cmdFullScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFullScale.Click
        Dim RecStr As String

        ' When the selected gauge is not in the measuring state, adjustment is refused before any
        ' command is sent.
        If IsNumeric(cboNo.Text) AndAlso gaudtSetting(Int32.Parse(cboNo.Text) - 1).blnIsEmission = False Then
            MsgBox("測定停止中は調整を行うことができません。" & vbCrLf & "測定開始ボタンを押した後、圧力取得停止ボタンを押して" & vbCrLf & "測定（圧力取得停止）状態にしてから行って下さい")
            Exit Sub
        End If

        If IsNumeric(cboNo.Text) Then
            If optFullScaleManual.Checked = False Then   '自動
                If gaudtSetting(_intNo).intTGVer = cintVersionTG301C Then
                    RecStr = frmNonoView.PublicSendCommand(CInt(cboNo.Text) - 1, "fullset")
                Else
                    RecStr = frmNonoView.PublicSendCommand(CInt(cboNo.Text) - 1, "PRN FULL SET AUTO")
                End If
            Else '手動
                ' The decimal places sent match SetZeroOffsetLimit: four for the pressure-capable
                ' versions and three for the rest.
                If gaudtSetting(_intNo).intTGVer = cintVersionTG201C Or _
            gaudtSetting(_intNo).intTGVer = cintVersionTG201P Or _
            gaudtSetting(_intNo).intTGVer = cintVersionTG300C Or _
                    gaudtSetting(_intNo).intTGVer = cintVersionTG301C Or _
                    gaudtSetting(_intNo).intTGVer = cintVersionTG300P Then
                    RecStr = frmNonoView.PublicSendCommand(CInt(cboNo.Text) - 1, "PRN FULL SET " & Format(nudFullScale.Value, "0.0000"))
                Else
                    RecStr = frmNonoView.PublicSendCommand(CInt(cboNo.Text) - 1, "PRN FULL SET " & Format(nudFullScale.Value, "0.000"))
                End If
            End If
            ' cintVersionTG301C reports failure with "NG:" and the others with "ERROR". An empty
            ' reply counts as failure in both cases.
            If gaudtSetting(_intNo).intTGVer = cintVersionTG301C Then
                If InStr(UCase(RecStr), "NG:") > 0 Or Len(RecStr) = 0 Then
                    MsgBox("調整ができませんでした。")
                Else
                    MsgBox("調整を行いました。")
                End If
            Else
                If InStr(UCase(RecStr), "ERROR") > 0 Or Len(RecStr) = 0 Then
                    MsgBox("調整ができませんでした。")
                Else
                    MsgBox("調整を行いました。")
                End If
            End If
        Else
            MsgBox("送信先が不明です。")
        End If
    End Sub

    ''' <summary>
    ''' Sends the zero-offset command. Pressure-capable versions send the pressure in Pa, older ones
    ''' send the mantissa and exponent, and cintVersionTG301C sends only the automatic command.
    ''' </summary>
    Private Sub cmdZeroOffset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroOffset.Click
        Dim RecStr As String
        Dim aryStr() As String
        Dim aryStr2() As String

        If IsNumeric(cboNo.Text) AndAlso gaudtSetting(Int32.Parse(cboNo.Text) - 1).blnIsEmission = False Then
            MsgBox("測定停止中は調整を行うことができません。" & vbCrLf & "測定開始ボタンを押した後、圧力取得停止ボタンを押して" & vbCrLf & "測定（圧力取得停止）状態にしてから行って下さい")
            Exit Sub
        End If

        ' Refreshes _dblPaPressure from the spinners so that the range check and PSET use what the
        ' user entered.
        SetPaPressure()

        ' The Pa bounds apply only when the entry is a pressure. Adjustment values on older
        ' versions are bounded by the spinner limits instead.
        If gaudtSetting(_intNo).intTGVer = cintVersionTG201C Or _
    gaudtSetting(_intNo).intTGVer = cintVersionTG201P Or _
    gaudtSetting(_intNo).intTGVer = cintVersionTG300C Or _
    gaudtSetting(_intNo).intTGVer = cintVersionTG301C Or _
    gaudtSetting(_intNo).intTGVer = cintVersionTG300P Then
            If _dblPaPressure < PaMin Then
                MsgBox("圧力が最小値以下です。圧力を確認して下さい。")
                Exit Sub
            End If
            If _dblPaPressure > PaMax Then
                MsgBox("圧力が最大値を超えています。圧力を確認して下さい。")
                Exit Sub
            End If
        End If
        ' This branch returns before the cboNo.Text numeric check that the other versions get
        ' below.
        If gaudtSetting(_intNo).intTGVer = cintVersionTG301C Then
            ' cintVersionTG301C always sends zeroset, since its manual option is disabled.
            RecStr = frmNonoView.PublicSendCommand(CInt(cboNo.Text) - 1, "zeroset")
            aryStr = Split(RecStr, " ")

            If InStr(UCase(RecStr), "NG:") > 0 Or Len(RecStr) = 0 Then
                MsgBox("調整ができませんでした。")
            Else
                MsgBox("調整を行いました。")
            End If
            Exit Sub
        End If

        If IsNumeric(cboNo.Text) Then
            If optZeroOffsetManual.Checked = False Then   '自動
                RecStr = frmNonoView.PublicSendCommand(CInt(cboNo.Text) - 1, "PRN ZERO SET AUTO")
            Else '手動
                If gaudtSetting(_intNo).intTGVer = cintVersionTG201C Or _
        gaudtSetting(_intNo).intTGVer = cintVersionTG201P Or _
        gaudtSetting(_intNo).intTGVer = cintVersionTG300C Or _
        gaudtSetting(_intNo).intTGVer = cintVersionTG301C Or _
        gaudtSetting(_intNo).intTGVer = cintVersionTG300P Then   ' 圧力
                    ' The pressure always goes out in Pa, whatever unit is shown. For example,
                    ' 3.2E-04 Pa is sent as "PRN ZERO PSET 3.20 E-4".
                    RecStr = frmNonoView.PublicSendCommand(CInt(cboNo.Text) - 1, "PRN ZERO PSET " & Format(_dblPaPressure, "0.00 E0"))
                Else '調整値
                    ' Example: mantissa 2.50 and exponent -6 are sent as "PRN ZERO SET 2.50 E-6".
                    RecStr = frmNonoView.PublicSendCommand(CInt(cboNo.Text) - 1, "PRN ZERO SET " & Format(nudZeroOffsetA.Value, "0.00") & " E" & Format(nudZeroOffsetE.Value, "0"))
                End If
            End If
            If InStr(UCase(RecStr), "ERROR") > 0 Or Len(RecStr) = 0 Then
                MsgBox("調整ができませんでした。")
            Else
                MsgBox("調整を行いました。")
                ' After a successful pressure-based set, the resulting adjustment value is read
                ' back so the label shows what the gauge now stores.
                If gaudtSetting(_intNo).intTGVer = cintVersionTG201C Or _
                    gaudtSetting(_intNo).intTGVer = cintVersionTG201P Or _
                    gaudtSetting(_intNo).intTGVer = cintVersionTG300C Or _
                    gaudtSetting(_intNo).intTGVer = cintVersionTG300P Then
                    ' A usable reply has four tokens starting with "PRN", where tokens 2 and 3
                    ' join into the number. Any other reply leaves "-" in the label.
                    RecStr = frmNonoView.PublicSendCommand(CInt(cboNo.Text) - 1, "PRN ZERO")
                    aryStr2 = Split(RecStr, " ")

                    If Len(RecStr) > 0 Then
                        If UBound(aryStr2) = 3 Then
                            If UCase(aryStr2(0)) = "PRN" Then
                                If IsNumeric(aryStr2(2) & aryStr2(3)) Then
                                    lblZeroOffsetValue.Text = "(調整値:" & Format(CDbl(aryStr2(2) & aryStr2(3)), "0.00E00") & ")" & vbCrLf & "※設定した圧力とは異なります。"
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                    lblZeroOffsetValue.Text = "(調整値:-)" & vbCrLf & "※設定した圧力とは異なります。"
                End If
            End If
        Else
            MsgBox("送信先が不明です。")
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Runs whenever the gauge selection changes, including the initial selection made by SetNo.
    ''' The list text is 1-based and gaudtSetting is 0-based.
    ''' </summary>
    Private Sub cboNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNo.SelectedIndexChanged
        ' Re-enabled first, so a lock left from a previous gauge does not carry over.
        nudTempSensor.Enabled = True
        cmdTempSensor.Enabled = True
        If IsNumeric(cboNo.Text) = False Then Exit Sub
        If CInt(cboNo.Text) > 0 Then
            If LoadSetting(CInt(cboNo.Text) - 1) = False Then
                ' Answering No locks the temperature controls. Yes keeps them enabled with 0 in
                ' the spinner.
                If MsgBox("センサーが繋がっていないか高温になっている可能性があります。無視しますか？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    nudTempSensor.Enabled = False
                    cmdTempSensor.Enabled = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Chooses the layout from the version of gaudtSetting(_intNo). That field is 0 until
    ''' LoadSetting has run, so the selected gauge only decides the layout if it was loaded before
    ''' the form.
    ''' </summary>
    Private Sub frmAdjustTG102CS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The unit selector and the pressure-based label appear only here. The 301C and older
        ' branches hide the selector, the 301C branch also disables the manual zero-offset option,
        ' and the older branch shrinks the frame to a height of 119.
        If gaudtSetting(_intNo).intTGVer = cintVersionTG201C Or _
    gaudtSetting(_intNo).intTGVer = cintVersionTG201P Or _
    gaudtSetting(_intNo).intTGVer = cintVersionTG300C Or _
    gaudtSetting(_intNo).intTGVer = cintVersionTG300P Then
            Label1.Visible = True
            cboUnit.Visible = True
            optZeroOffsetManual.Text = "手動(圧力指定)"
            ' Scaled as the form is scaled to its font (7/6 under Mono): unscaled, the frame grows too
            ' little and leaves the zero-offset button under lblZeroOffsetValue.
            fraZeroOffset.Size = New Size(CInt(534 * CurrentAutoScaleDimensions.Width / 6), CInt(159 * CurrentAutoScaleDimensions.Height / 12))
            lblTempSensorLabel.Text = "温度調整を行う場合は下記手順で行ってください。" & vbCrLf & "　１．大気圧で測定を開始する" & vbCrLf & "　２．大気圧で３０分以上放置する" & vbCrLf & "　３．現在のゲージ温度（または室温）を設定する"
        Else
            ' cintVersionTG301C keeps the taller frame at a fixed size and shares the
            ' measure-at-atmosphere instructions. The older versions below instead say to stop
            ' measuring first.
            If gaudtSetting(_intNo).intTGVer = cintVersionTG301C Then
                cboUnit.Visible = False
                Label1.Visible = False
                optZeroOffsetManual.Enabled = False
                fraZeroOffset.Size = New Size(534, 159)
                lblTempSensorLabel.Text = "温度調整を行う場合は下記手順で行ってください。" & vbCrLf & "　１．大気圧で測定を開始する" & vbCrLf & "　２．大気圧で３０分以上放置する" & vbCrLf & "　３．現在のゲージ温度（または室温）を設定する"
            Else
                Label1.Visible = False
                cboUnit.Visible = False
                optZeroOffsetManual.Text = "手動"
                fraZeroOffset.Size = New Size(534, 119)
                lblTempSensorLabel.Text = "温度調整を行う場合は下記手順で行ってください。" & vbCrLf & "　１．測定を停止する" & vbCrLf & "　２．大気圧で３０分以上放置する" & vbCrLf & "　３．現在のゲージ温度（または室温）を設定する"
            End If
        End If
    End Sub

    ''' <summary>
    ''' The order matters. The pressure is captured in the old unit first, then the unit is
    ''' switched, then the ranges are set before the converted values are written, so no spinner
    ''' assignment falls outside its range.
    ''' </summary>
    Private Sub cboUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUnit.SelectedIndexChanged
        SetPaPressure()
        _unit = cboUnit.SelectedIndex
        SetZeroOffsetLimit()
        ShowZeroOffsetValue()
    End Sub

    ''' <summary>
    ''' Converts the entry to Pa only to decide whether the set button is allowed. _dblPaPressure is
    ''' not changed. Example: 7.5E-02 Torr converts to exactly 10 Pa, which is not above the limit,
    ''' so the button stays enabled.
    ''' </summary>
    Private Sub nudZeroOffsetA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudZeroOffsetA.ValueChanged
        Dim dblPaPressure As Double = 0.0
        If _unit = UnitNo.Pa Then
            dblPaPressure = CDec(Format(nudZeroOffsetA.Value, "0.000E" & Format(nudZeroOffsetE.Value, "0")))
        ElseIf _unit = UnitNo.Torr Then
            dblPaPressure = GetUnitChangeValue(CDec(Format(nudZeroOffsetA.Value, "0.000E" & Format(nudZeroOffsetE.Value, "0"))), UnitChange.TorrtoPa)
        ElseIf _unit = UnitNo.mbar Then
            dblPaPressure = GetUnitChangeValue(CDec(Format(nudZeroOffsetA.Value, "0.000E" & Format(nudZeroOffsetE.Value, "0"))), UnitChange.Mbartopa)
        End If
        ' Programmatic writes in ShowZeroOffsetValue also pass through here. The mantissa is
        ' written before the exponent, so the exponent's write decides the final state.
        If dblPaPressure > PaSelectMax Then
            cmdZeroOffset.Enabled = False
        Else
            cmdZeroOffset.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Mirrors nudZeroOffsetA_ValueChanged, so a change to either spinner re-evaluates the 10 Pa
    ''' limit.
    ''' </summary>
    Private Sub nudZeroOffsetE_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudZeroOffsetE.ValueChanged
        Dim dblPaPressure As Double = 0.0
        If _unit = UnitNo.Pa Then
            dblPaPressure = CDec(Format(nudZeroOffsetA.Value, "0.000E" & Format(nudZeroOffsetE.Value, "0")))
        ElseIf _unit = UnitNo.Torr Then
            dblPaPressure = GetUnitChangeValue(CDec(Format(nudZeroOffsetA.Value, "0.000E" & Format(nudZeroOffsetE.Value, "0"))), UnitChange.TorrtoPa)
        ElseIf _unit = UnitNo.mbar Then
            dblPaPressure = GetUnitChangeValue(CDec(Format(nudZeroOffsetA.Value, "0.000E" & Format(nudZeroOffsetE.Value, "0"))), UnitChange.Mbartopa)
        End If
        If dblPaPressure > PaSelectMax Then
            cmdZeroOffset.Enabled = False
        Else
            cmdZeroOffset.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The button text is the only record of the auto-emission state. Each reply is judged only by
    ''' whether it contains the command keyword, and the first failure stops the sequence.
    ''' </summary>
    Private Sub btnAEMSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAEMSetting.Click
        Dim RecStr As String
        RecStr = "ERROR"

        ' The OFF path sends "AEM OFF" and then cycles the mode through STANDBY back to MEAS. The
        ' ON path sends only "AEM ON".
        If btnAEMSetting.Text = "オートエミッションOFF" Then

            'AEM OFFコマンドを送信
            RecStr = frmNonoView.PublicSendCommand(CInt(cboNo.Text) - 1, "AEM OFF")

            'AEMの結果を確認
            If RecStr.Contains("AEM") = False Then
                MsgBox("設定に失敗しました。")
                Exit Sub
            Else
                ' The text flips as soon as the AEM reply is accepted, so it stays flipped even if
                ' the following mode commands fail.
                btnAEMSetting.Text = "オートエミッションON"
            End If

            'STANDBYコマンドを送信
            RecStr = frmNonoView.PublicSendCommand(CInt(cboNo.Text) - 1, "MOD STANDBY")

            'STANDBYの結果を確認
            If RecStr.Contains("STANDBY") = False Then
                MsgBox("測定の停止に失敗しました。")
                Exit Sub
            End If

            'MEASコマンドを送信
            RecStr = frmNonoView.PublicSendCommand(CInt(cboNo.Text) - 1, "MOD MEAS")

            'MEASの結果を確認
            If RecStr.Contains("MEAS") = False Then
                MsgBox("測定の開始に失敗しました。")
                Exit Sub
            End If

        Else
            'AEM ONコマンドを送信
            RecStr = frmNonoView.PublicSendCommand(CInt(cboNo.Text) - 1, "AEM ON")

            'AEMの結果を確認
            If RecStr.Contains("AEM") = False Then
                MsgBox("設定に失敗しました。")
                Exit Sub
            Else
                btnAEMSetting.Text = "オートエミッションOFF"
            End If
        End If

        ' Reached only when every command on the chosen path returned its keyword.
        MsgBox("設定しました。")
    End Sub
End Class

''' <summary>
''' Edits one entry of the shared gaudtSetting array in a dialog: LoadSetting copies that entry's
''' fields into combo boxes, numeric boxes and a trackbar, and SaveSetting, run from the OK button,
''' writes the control values back. Each pressure point (attack and release for SP1 and SP2) is
''' shown as a mantissa box plus an exponent box and is rebuilt into a Double by joining the two
''' with "E" and parsing the result. When the pressure unit changes, the four points are captured,
''' the exponent ranges are reset for the new unit, the values are passed through ConvertARPoint and
''' then reloaded. LoadSetting has to run before the dialog is used, because it sets mintNo and
''' records the starting unit index.
''' </summary>
Public Class frmSettingCCTG200

    ''' <summary>
    ''' Zero-based index into gaudtSetting, set by LoadSetting and reused by SaveSetting; the
    ''' caption shows it plus one, so 0 appears as "No.1".
    ''' </summary>
    Private mintNo As Integer
    ''' <summary>
    ''' Unit combo index in effect before the latest change, passed to ConvertARPoints as the "from"
    ''' unit and refreshed after each conversion.
    ''' </summary>
    Private mintSelectedIndex As Integer

    ''' <summary>
    ''' Fills every control from gaudtSetting(intNo), applying a fallback to each coded value that
    ''' is out of range.
    ''' </summary>
    Public Sub LoadSetting(ByVal intNo As Integer)

        mintNo = intNo

        Me.Text = "CCTG 200 Setting No." & (mintNo + 1)
        lblTitle.Text = mintNo + 1

        '$EMI$=Trueのときはコンビネーションスイッチの変更を禁止する
        If Not gaudtSetting(mintNo).blnIsEmission = True Then
            cboCombination.Enabled = True
        Else
            cboCombination.Enabled = False
        End If

        ' 圧力単位
        Select Case gaudtSetting(mintNo).bytUnit
            ' Stored unit to combo index: Pa 0, Torr 1, mbar 2, anything else falls back to 0
            ' (Pa).
            Case ePressureUnit.Pa
                cboUnit.SelectedIndex = 0
            Case ePressureUnit.Torr
                cboUnit.SelectedIndex = 1
            Case ePressureUnit.mbar
                cboUnit.SelectedIndex = 2
            Case Else
                cboUnit.SelectedIndex = 0
        End Select

        ' SP1～2AR UP/DOWN MAX/MIN
        Call SetARPointMinMax()

        ' インデックスを保持（圧力単位を入れ替える用）
        mintSelectedIndex = cboUnit.SelectedIndex

        ' タフモード温度
        Select Case gaudtSetting(mintNo).shtToughModeTemp
            ' Temperatures 0, 300, 500, 600 and 700 map to indexes 0 to 4; any other stored value
            ' selects index 2.
            Case 0
                cboToughModeTemp.SelectedIndex = 0
            Case 300
                cboToughModeTemp.SelectedIndex = 1
            Case 500
                cboToughModeTemp.SelectedIndex = 2
            Case 600
                cboToughModeTemp.SelectedIndex = 3
            Case 700
                cboToughModeTemp.SelectedIndex = 4
            Case Else
                cboToughModeTemp.SelectedIndex = 2
        End Select

        ' SP1リリースポイント
        Dim astrARPoint As String()
        Dim strARPoint As String
        ' The value is split into a mantissa and an exponent via scientific formatting, e.g.
        ' 0.0015 becomes "1.50E-03", then "1.50" and "-03", giving mantissa 1.50 and exponent -3.
        strARPoint = Format$(gaudtSetting(mintNo).dblSP1ReleasePoint, "0.00E+00")
        astrARPoint = Split(strARPoint, "E")
        ' Defaults of 1 and -8 (1E-8) stay in place when the split does not give exactly two
        ' parts.
        nudSP1RM.Value = 1
        nudSP1RE.Value = -8
        If UBound(astrARPoint) = 1 Then
            ' An out-of-range mantissa is clamped to the box limits instead of being assigned,
            ' since assigning it would throw.
            If CDec(astrARPoint(0)) > nudSP1RM.Maximum Or CDec(astrARPoint(0)) < nudSP1RM.Minimum Then
                If CDec(astrARPoint(0)) > nudSP1RM.Maximum Then
                    nudSP1RM.Value = nudSP1RM.Maximum
                Else
                    nudSP1RM.Value = nudSP1RM.Minimum
                End If
            Else
                nudSP1RM.Value = CDec(astrARPoint(0))
            End If
            ' The exponent is clamped to the range SetARPointMinMax set for the current unit, e.g.
            ' 1.00E-12 under Pa keeps mantissa 1 but gets exponent -8, so the point shows as 1E-8.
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

        ' SP1アタックポイント
        strARPoint = Format$(gaudtSetting(mintNo).dblSP1AtackPoint, "0.00E+00")
        astrARPoint = Split(strARPoint, "E")
        nudSP1AM.Value = 1
        nudSP1AE.Value = -8
        ' Same parse-and-clamp steps as for the SP1 release point, applied to the SP1 attack
        ' boxes.
        If UBound(astrARPoint) = 1 Then
            If CDec(astrARPoint(0)) > nudSP1AM.Maximum Or CDec(astrARPoint(0)) < nudSP1AM.Minimum Then
                If CDec(astrARPoint(0)) > nudSP1AM.Maximum Then
                    nudSP1AM.Value = nudSP1AM.Maximum
                Else
                    nudSP1AM.Value = nudSP1AM.Minimum
                End If
            Else
                nudSP1AM.Value = CDec(astrARPoint(0))
            End If
            If CDec(astrARPoint(1)) > nudSP1AE.Maximum Or CDec(astrARPoint(1)) < nudSP1AE.Minimum Then
                If CDec(astrARPoint(1)) > nudSP1AE.Maximum Then
                    nudSP1AE.Value = nudSP1AE.Maximum
                Else
                    nudSP1AE.Value = nudSP1AE.Minimum
                End If
            Else
                nudSP1AE.Value = CDec(astrARPoint(1))
            End If
        End If

        ' SP2リリースポイント
        strARPoint = Format$(gaudtSetting(mintNo).dblSP2ReleasePoint, "0.00E+00")
        astrARPoint = Split(strARPoint, "E")
        nudSP2RM.Value = 1
        nudSP2RE.Value = -8
        If UBound(astrARPoint) = 1 Then
            If CDec(astrARPoint(0)) > nudSP2RM.Maximum Or CDec(astrARPoint(0)) < nudSP2RM.Minimum Then
                If CDec(astrARPoint(0)) > nudSP2RM.Maximum Then
                    nudSP2RM.Value = nudSP2RM.Maximum
                Else
                    nudSP2RM.Value = nudSP2RM.Minimum
                End If
            Else
                nudSP2RM.Value = CDec(astrARPoint(0))
            End If
            If CDec(astrARPoint(1)) > nudSP2RE.Maximum Or CDec(astrARPoint(1)) < nudSP2RE.Minimum Then
                If CDec(astrARPoint(1)) > nudSP2RE.Maximum Then
                    nudSP2RE.Value = nudSP2RE.Maximum
                Else
                    nudSP2RE.Value = nudSP2RE.Minimum
                End If
            Else
                nudSP2RE.Value = CDec(astrARPoint(1))
            End If
        End If

        ' SP2アタックポイント
        strARPoint = Format$(gaudtSetting(mintNo).dblSP2AtackPoint, "0.00E+00")
        astrARPoint = Split(strARPoint, "E")
        nudSP2AM.Value = 1
        nudSP2AE.Value = -8
        If UBound(astrARPoint) = 1 Then
            If CDec(astrARPoint(0)) > nudSP2AM.Maximum Or CDec(astrARPoint(0)) < nudSP2AM.Minimum Then
                If CDec(astrARPoint(0)) > nudSP2AM.Maximum Then
                    nudSP2AM.Value = nudSP2AM.Maximum
                Else
                    nudSP2AM.Value = nudSP2AM.Minimum
                End If
            Else
                nudSP2AM.Value = CDec(astrARPoint(0))
            End If
            If CDec(astrARPoint(1)) > nudSP2AE.Maximum Or CDec(astrARPoint(1)) < nudSP2AE.Minimum Then
                If CDec(astrARPoint(1)) > nudSP2AE.Maximum Then
                    nudSP2AE.Value = nudSP2AE.Maximum
                Else
                    nudSP2AE.Value = nudSP2AE.Minimum
                End If
            Else
                nudSP2AE.Value = CDec(astrARPoint(1))
            End If
        End If

        '変更前のリリース点、アタックポイントを保持
        gaudtSetting(mintNo).dbloldSP1ReleasePoint = CDbl(nudSP1RM.Value & "E" & nudSP1RE.Value)
        gaudtSetting(mintNo).dbloldSP1AtackPoint = CDbl(nudSP1AM.Value & "E" & nudSP1AE.Value)
        gaudtSetting(mintNo).dbloldSP2ReleasePoint = CDbl(nudSP2RM.Value & "E" & nudSP2RE.Value)
        gaudtSetting(mintNo).dbloldSP2AtackPoint = CDbl(nudSP2AM.Value & "E" & nudSP2AE.Value)

        ' アナログ出力モード１
        Select Case gaudtSetting(mintNo).bytAnalog
            ' Indexes 0 to 4 match the stored value one-to-one; anything else selects 2, the same
            ' fallback SaveSetting uses.
            Case 0
                cboAnalog.SelectedIndex = 0
            Case 1
                cboAnalog.SelectedIndex = 1
            Case 2
                cboAnalog.SelectedIndex = 2
            Case 3
                cboAnalog.SelectedIndex = 3
            Case 4
                cboAnalog.SelectedIndex = 4
            Case Else
                cboAnalog.SelectedIndex = 2
        End Select

        ' アナログ出力モード２
        Select Case gaudtSetting(mintNo).bytAnalog2
            Case 0
                cboAnalog2.SelectedIndex = 0
            Case 1
                cboAnalog2.SelectedIndex = 1
            Case 2
                cboAnalog2.SelectedIndex = 2
            Case 3
                cboAnalog2.SelectedIndex = 3
            Case 4
                cboAnalog2.SelectedIndex = 4
            Case Else
                cboAnalog2.SelectedIndex = 2
        End Select

        ' コンビネーションスイッチ
        Select Case gaudtSetting(mintNo).bytCombination
            ' Only 0 and 1 are recognised; other stored values show as index 0.
            Case 0
                cboCombination.SelectedIndex = 0
            Case 1
                cboCombination.SelectedIndex = 1
            Case Else
                cboCombination.SelectedIndex = 0
        End Select

        ' コンビネーションスイッチ種類
        Select Case gaudtSetting(mintNo).bytCombinationType
            ' cboCombinationType_SelectedIndexChanged also sets these enabled flags whenever the
            ' index actually changes.
            Case 0
                cboCombinationType.SelectedIndex = 0
                nudCombiLogParameter.Enabled = False
                nudCombiLogMultiplier.Enabled = False
            Case 1
                cboCombinationType.SelectedIndex = 1
                nudCombiLinFullscale.Enabled = False
            Case Else
                cboCombinationType.SelectedIndex = 0
        End Select

        ' リニア変換 フルスケール設定（a）
        nudCombiLinFullscale.Value = CDec(gaudtSetting(mintNo).dblCombiLinFullscale)

        ' 対数変換 パラメータ（b）
        nudCombiLogParameter.Value = CDec(gaudtSetting(mintNo).dblCombiLogParameter)

        ' 対数変換 乗数（c）
        nudCombiLogMultiplier.Value = CDec(gaudtSetting(mintNo).dblCombiLogmultiplier)

        ' 放電トリガ
        Select Case gaudtSetting(mintNo).bytDischargeTrigger
            Case eDischargeTrigger.OFF
                cboDischargeTrigger.SelectedIndex = 0
            Case eDischargeTrigger.HV
                cboDischargeTrigger.SelectedIndex = 1
            Case Else
                cboDischargeTrigger.SelectedIndex = 0
        End Select

        ' ユーザ感度設定
        tbUserSensitivity.Value = CInt(gaudtSetting(mintNo).dblUserSensitivity)
        ' The label shows the trackbar value divided by 100, e.g. 125 gives "1.25"; CInt rounds
        ' the stored Double to the nearest integer, with halves going to even.
        lblUserSensitivityValue.Text = Format$((tbUserSensitivity.Value / 100), "0.00")

        ' SP2 Function
        cboSP2Signal.SelectedIndex = gaudtSetting(mintNo).bytSP2Signal

        ' SP2 Logic
        cboSP2Logic.SelectedIndex = gaudtSetting(mintNo).bytSP2Logic

    End Sub

    ''' <summary>
    ''' Sets only the exponent limits, identical for all four points, by unit index: 0 gives -8 to
    ''' 4, 1 gives -11 to 2, 2 gives -10 to 2. Any other index leaves the limits unchanged, and the
    ''' mantissa limits are never touched.
    ''' </summary>
    Private Sub SetARPointMinMax()

        Select Case cboUnit.SelectedIndex
            Case 0
                nudSP1AE.Maximum = 4
                nudSP1AE.Minimum = -8
                nudSP1RE.Maximum = 4
                nudSP1RE.Minimum = -8
                nudSP2AE.Maximum = 4
                nudSP2AE.Minimum = -8
                nudSP2RE.Maximum = 4
                nudSP2RE.Minimum = -8
            Case 1
                nudSP1AE.Maximum = 2
                nudSP1AE.Minimum = -11
                nudSP1RE.Maximum = 2
                nudSP1RE.Minimum = -11
                nudSP2AE.Maximum = 2
                nudSP2AE.Minimum = -11
                nudSP2RE.Maximum = 2
                nudSP2RE.Minimum = -11
            Case 2
                nudSP1AE.Maximum = 2
                nudSP1AE.Minimum = -10
                nudSP1RE.Maximum = 2
                nudSP1RE.Minimum = -10
                nudSP2AE.Maximum = 2
                nudSP2AE.Minimum = -10
                nudSP2RE.Maximum = 2
                nudSP2RE.Minimum = -10
        End Select

    End Sub

    ''' <summary>
    ''' Writes every control back into gaudtSetting(mintNo), the reverse of LoadSetting.
    ''' </summary>
    Public Sub SaveSetting()

        ' 圧力単位
        gaudtSetting(mintNo).bytUnit = cboUnit.SelectedIndex

        ' タフモード温度
        If Not IsNumeric(cboToughModeTemp.Text) Then
            ' The temperature comes from the combo's displayed text rather than its index, and
            ' non-numeric text stores 0.
            gaudtSetting(mintNo).shtToughModeTemp = 0
        Else
            gaudtSetting(mintNo).shtToughModeTemp = CShort(cboToughModeTemp.Text)
        End If

        ' SP1リリースポイント
        gaudtSetting(mintNo).dblSP1ReleasePoint = CDbl(nudSP1RM.Value & "E" & nudSP1RE.Value)

        ' SP1アタックポイント
        gaudtSetting(mintNo).dblSP1AtackPoint = CDbl(nudSP1AM.Value & "E" & nudSP1AE.Value)

        ' SP2リリースポイント
        gaudtSetting(mintNo).dblSP2ReleasePoint = CDbl(nudSP2RM.Value & "E" & nudSP2RE.Value)

        ' SP2アタックポイント
        gaudtSetting(mintNo).dblSP2AtackPoint = CDbl(nudSP2AM.Value & "E" & nudSP2AE.Value)

        ' アナログ出力モード１
        Select Case cboAnalog.SelectedIndex
            ' Indexes 0 to 4 are stored as they are; no selection or any other index stores 2.
            Case 0
                gaudtSetting(mintNo).bytAnalog = 0
            Case 1
                gaudtSetting(mintNo).bytAnalog = 1
            Case 2
                gaudtSetting(mintNo).bytAnalog = 2
            Case 3
                gaudtSetting(mintNo).bytAnalog = 3
            Case 4
                gaudtSetting(mintNo).bytAnalog = 4
            Case Else
                gaudtSetting(mintNo).bytAnalog = 2
        End Select

        ' アナログ出力モード２
        Select Case cboAnalog2.SelectedIndex
            Case 0
                gaudtSetting(mintNo).bytAnalog2 = 0
            Case 1
                gaudtSetting(mintNo).bytAnalog2 = 1
            Case 2
                gaudtSetting(mintNo).bytAnalog2 = 2
            Case 3
                gaudtSetting(mintNo).bytAnalog2 = 3
            Case 4
                gaudtSetting(mintNo).bytAnalog2 = 4
            Case Else
                gaudtSetting(mintNo).bytAnalog2 = 2
        End Select

        ' コンビネーションスイッチ
        gaudtSetting(mintNo).bytCombination = cboCombination.SelectedIndex

        ' コンビネーションスイッチ種類
        gaudtSetting(mintNo).bytCombinationType = cboCombinationType.SelectedIndex

        ' リニア変換 フルスケール設定（a）
        gaudtSetting(mintNo).dblCombiLinFullscale = nudCombiLinFullscale.Value

        ' 対数変換 パラメータ（b）
        gaudtSetting(mintNo).dblCombiLogParameter = nudCombiLogParameter.Value

        ' 対数変換 乗数（c）
        gaudtSetting(mintNo).dblCombiLogmultiplier = nudCombiLogMultiplier.Value

        ' ユーザ感度設定
        gaudtSetting(mintNo).dblUserSensitivity = tbUserSensitivity.Value

        ' 放電トリガ
        gaudtSetting(mintNo).bytDischargeTrigger = cboDischargeTrigger.SelectedIndex

        ' SP2 Function
        gaudtSetting(mintNo).bytSP2Signal = cboSP2Signal.SelectedIndex

        ' SP2 Logic
        gaudtSetting(mintNo).bytSP2Logic = cboSP2Logic.SelectedIndex
    End Sub

    ''' <summary>
    ''' Settings are saved before the dialog closes with OK, so the caller sees the updated
    ''' gaudtSetting entry.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        SaveSetting()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Nothing is saved here, but the dbloldSP fields written by LoadSetting remain.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Converts the four pressure points to the newly chosen unit; the comparison skips the work
    ''' when the index is set to the value it already had.
    ''' </summary>
    Private Sub cboUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUnit.SelectedIndexChanged

        ' 変換前に設定値を保存して置く配列
        Dim aadblARPoints(2, 1) As Double

        ' 設定値が変更された時のみ
        If mintSelectedIndex <> cboUnit.SelectedIndex Then
            ' The values are read before SetARPointMinMax runs, because narrowing a
            ' NumericUpDown's limits clamps its Value and would lose the original exponent; they
            ' are converted from the old to the new unit and then put back within the new limits.
            Call SaveARPoints(aadblARPoints)
            Call SetARPointMinMax()
            Call ConvertARPoints(aadblARPoints, mintSelectedIndex, cboUnit.SelectedIndex)
            Call LoadARPoints(aadblARPoints)
            ' インデックスを保持（圧力単位を入れ替える用）
            mintSelectedIndex = cboUnit.SelectedIndex
        End If

    End Sub

    ''' <summary>
    ''' Array layout: row 0 is SP1 and row 1 is SP2, column 0 is attack and column 1 is release; row
    ''' 2 of the 3x2 array is never used.
    ''' </summary>
    Private Sub SaveARPoints(ByRef aadblARPoints(,) As Double)

        aadblARPoints(0, 0) = SaveARPoint(nudSP1AM, nudSP1AE)
        aadblARPoints(0, 1) = SaveARPoint(nudSP1RM, nudSP1RE)
        aadblARPoints(1, 0) = SaveARPoint(nudSP2AM, nudSP2AE)
        aadblARPoints(1, 1) = SaveARPoint(nudSP2RM, nudSP2RE)


    End Sub

    ''' <summary>
    ''' The array is passed ByVal, but arrays are reference types, so the converted elements are
    ''' visible in the caller's array that LoadARPoints reads next.
    ''' </summary>
    Private Sub ConvertARPoints(ByVal aadblARPoints(,) As Double, ByVal intOldUnit As Integer, ByVal intNewUnit As Integer)

        ' The old index goes in the upper 16 bits and the new index in the lower 16, e.g. old 0
        ' and new 1 give 1, and old 2 and new 0 give &H20000.
        aadblARPoints(0, 0) = ConvertARPoint(aadblARPoints(0, 0), ((intOldUnit And &HFFFF) * &H10000 And &HFFFF0000) Or (intNewUnit And &HFFFF))
        aadblARPoints(0, 1) = ConvertARPoint(aadblARPoints(0, 1), ((intOldUnit And &HFFFF) * &H10000 And &HFFFF0000) Or (intNewUnit And &HFFFF))
        aadblARPoints(1, 0) = ConvertARPoint(aadblARPoints(1, 0), ((intOldUnit And &HFFFF) * &H10000 And &HFFFF0000) Or (intNewUnit And &HFFFF))
        aadblARPoints(1, 1) = ConvertARPoint(aadblARPoints(1, 1), ((intOldUnit And &HFFFF) * &H10000 And &HFFFF0000) Or (intNewUnit And &HFFFF))

    End Sub

    ''' <summary>
    ''' Writes each converted value back into its mantissa/exponent box pair, using the same row and
    ''' column layout as SaveARPoints.
    ''' </summary>
    Private Sub LoadARPoints(ByRef aadblARPoints(,) As Double)


        Call LoadARPoint(nudSP1AM, nudSP1AE, aadblARPoints(0, 0))
        Call LoadARPoint(nudSP1RM, nudSP1RE, aadblARPoints(0, 1))
        Call LoadARPoint(nudSP2AM, nudSP2AE, aadblARPoints(1, 0))
        Call LoadARPoint(nudSP2RM, nudSP2RE, aadblARPoints(1, 1))

    End Sub

    ''' <summary>
    ''' The label tracks the trackbar using the same /100 scaling as LoadSetting, e.g. 250 gives
    ''' "2.50".
    ''' </summary>
    Private Sub tbUserSensitivity_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbUserSensitivity.ValueChanged
        lblUserSensitivityValue.Text = Format$((tbUserSensitivity.Value / 100), "0.00")
    End Sub

    ''' <summary>
    ''' Index 0 enables only the linear full-scale box (a), and any other index enables only the log
    ''' parameter (b) and multiplier (c).
    ''' </summary>
    Private Sub cboCombinationType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCombinationType.SelectedIndexChanged
        ' コンビネーションスイッチ種類
        If cboCombinationType.SelectedIndex = 0 Then
            nudCombiLogParameter.Enabled = False
            nudCombiLogMultiplier.Enabled = False
            nudCombiLinFullscale.Enabled = True
        Else
            nudCombiLogParameter.Enabled = True
            nudCombiLogMultiplier.Enabled = True
            nudCombiLinFullscale.Enabled = False
        End If
    End Sub
End Class

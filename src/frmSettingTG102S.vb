' Lets the user edit one entry of the shared gaudtSetting array. LoadSetting copies that entry
' into the controls, and SaveSetting writes the controls back into the same entry. OK saves and
' closes, while Cancel closes without writing. Each of the four setpoints is stored as a Double
' but edited as a mantissa box plus an exponent box, and the exponent range depends on the
' selected pressure unit. LoadSetting must run before the form is used, because it sets mintNo and
' mintSelectedIndex. When the unit changes, the setpoints are converted through mintSelectedIndex,
' which holds the previously selected unit.
Option Strict Off

Public Class frmSettingTG102S
  ''' <summary>
  ''' Zero-based index into gaudtSetting, set only by LoadSetting and used by every read and write
  ''' in the form.
  ''' </summary>
  Dim mintNo As Integer
  Dim mintSelectedIndex As Integer '選択されている単位

  Public Sub LoadSetting(ByVal intNo As Integer)

    Dim astrARPoint() As String
    Dim strARPoint As String

    mintNo = intNo

    ' "&" binds looser than "+", so the number is added first: intNo 0 shows "No.1".
    Me.Text = "ToughGauge 102S Setting No." & mintNo + 1
    lblTitle.Text = mintNo + 1

    '単位を読み込む
    Select Case gaudtSetting(mintNo).bytUnit
      ' Setting SelectedIndex here can raise cboUnit_SelectedIndexChanged before mintSelectedIndex
      ' is refreshed. Any conversion it makes is overwritten, because each setpoint box is reset
      ' and reloaded below.
      Case ePressureUnit.Pa
        cboUnit.SelectedIndex = 0
      Case ePressureUnit.Torr
        cboUnit.SelectedIndex = 1
      Case ePressureUnit.mbar
        cboUnit.SelectedIndex = 2
      ' An unknown unit byte falls back to the first entry (Pa).
      Case Else
        cboUnit.SelectedIndex = 0
    End Select

    '単位による設定値の最大値・最小値をセットする
    SetARPointMinMax()

    'SPの単位を変更したときの値の調整のため、選択されている単位の記録を取っておく
    mintSelectedIndex = cboUnit.SelectedIndex

    'デガス種類セット
    Select Case gaudtSetting(mintNo).bytDegas
      Case 0
        cboDegas.SelectedIndex = 0
      Case 1
        cboDegas.SelectedIndex = 1
      Case Else
        cboDegas.SelectedIndex = 0
    End Select

    'タフモードセット
    Select Case gaudtSetting(mintNo).shtToughModeTemp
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
        ' An unrecognised temperature selects index 2 rather than index 0.
        cboToughModeTemp.SelectedIndex = 2
    End Select

    'AR値セット
    'SP1 Release
    strARPoint = Format(gaudtSetting(mintNo).dblSP1ReleasePoint, "0.00E+00")
    ' The value is formatted with a two-digit exponent and split at "E". For example, 0.0015
    ' becomes "1.50E-03", giving "1.50" for the mantissa and "-03" for the exponent.
    astrARPoint = Split(strARPoint, "E")
    ' These defaults stay in place when the split does not give exactly two parts. Both fit every
    ' unit's range, because -7 lies inside both -7..1 and -9..-1.
    nudSP1RM.Value = 1
    nudSP1RE.Value = -7
    If UBound(astrARPoint) = 1 Then
      If CDec(astrARPoint(0)) > nudSP1RM.Maximum Or CDec(astrARPoint(0)) < nudSP1RM.Minimum Then
        If CDec(astrARPoint(0)) > nudSP1RM.Maximum Then
          nudSP1RM.Value = nudSP1RM.Maximum
        Else
          nudSP1RM.Value = nudSP1RM.Minimum
        End If
      Else
        nudSP1RM.Value = CDec(astrARPoint(0))
      End If

      ' The exponent is clamped to the unit's range rather than rejected. For example, exponent 1
      ' under Torr (-9..-1) becomes -1, so the loaded value can differ from the stored one.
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

    'SP1 Atack
    strARPoint = Format(gaudtSetting(mintNo).dblSP1AtackPoint, "0.00E+00")
    ' This uses the same format, split and clamp steps as SP1 Release, applied to the SP1 attack
    ' boxes.
    astrARPoint = Split(strARPoint, "E")
    nudSP1AM.Value = 1
    nudSP1AE.Value = -7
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

    'SP2 Release
    strARPoint = Format(gaudtSetting(mintNo).dblSP2ReleasePoint, "0.00E+00")
    astrARPoint = Split(strARPoint, "E")
    nudSP2RM.Value = 1
    nudSP2RE.Value = -7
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

    'SP2 Atack
    strARPoint = Format(gaudtSetting(mintNo).dblSP2AtackPoint, "0.00E+00")
    astrARPoint = Split(strARPoint, "E")
    nudSP2AM.Value = 1
    nudSP2AE.Value = -7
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

    'ガス種セット
    Select Case gaudtSetting(mintNo).bytGas
      ' Gas codes 0 to 3 map straight to list positions, and any other code selects the
      ' user-setting entry. That selection raises cboGAS_SelectedIndexChanged, which decides
      ' whether the coefficient boxes are enabled.
      Case 0 To 3
        cboGAS.SelectedIndex = gaudtSetting(mintNo).bytGas
      Case Else
        cboGAS.SelectedIndex = GAS_USER_SETTING_INDEX
    End Select

    'イオンのバラ係数セット
    If CDec(gaudtSetting(mintNo).dblIon) >= nudIon.Minimum And CDec(gaudtSetting(mintNo).dblIon) <= nudIon.Maximum Then
      nudIon.Value = CDec(gaudtSetting(mintNo).dblIon)
    Else
      ' An out-of-range coefficient is replaced by 0.01 instead of being clamped.
      nudIon.Value = 0.01D
    End If

    'ピラニのバラ係数セット
    If CDec(gaudtSetting(mintNo).dblPirani) >= nudPirani.Minimum And CDec(gaudtSetting(mintNo).dblPirani) <= nudPirani.Maximum Then
      nudPirani.Value = CDec(gaudtSetting(mintNo).dblPirani)
    Else
      nudPirani.Value = 0.01D
    End If

    '名前セット
    txtName.Text = gaudtSetting(mintNo).strName

    'エミッション電流のセット
    Select Case gaudtSetting(mintNo).shtEmission
      ' Only 28 and 5000 have their own entries; any other stored value selects the third entry.
      Case 28
        cboEmission.SelectedIndex = 0
      Case 5000
        cboEmission.SelectedIndex = 1
      Case Else
        cboEmission.SelectedIndex = 2
    End Select

    'データ出力モード
    Select Case gaudtSetting(mintNo).bytAnalog
      ' Select Case takes the first matching branch, so if either enum member equals 0 or 1, its
      ' own branch wins. Only Linear maps to index 0; every other value shows as index 1.
      Case eAnalogOutputMode.Log
        cboAnalog.SelectedIndex = 1
      Case eAnalogOutputMode.Linear
        cboAnalog.SelectedIndex = 0
      Case 0
        cboAnalog.SelectedIndex = 1
      Case 1
        cboAnalog.SelectedIndex = 1
      Case Else '直接レンジ指定無し
        cboAnalog.SelectedIndex = 1
    End Select

    '平均化個数
    Select Case gaudtSetting(mintNo).bytAverageNumberIndex
      Case 0 To 4 '1(最速),10(高速),50(通常),200(低速)
        cboAverageNumber.SelectedIndex = gaudtSetting(mintNo).bytAverageNumberIndex
      Case Else
        ' An index outside 0 to 4 falls back to the first averaging choice.
        cboAverageNumber.SelectedIndex = 0
    End Select

  End Sub

  ''' <summary>
  ''' Only the exponent boxes change range; the mantissa ranges stay as designed. Pa allows -7..1,
  ''' while Torr and mbar allow -9..-1. Any other index leaves the ranges unchanged. NumericUpDown
  ''' pulls its Value inside a new range, so callers must read the current values before calling
  ''' this.
  ''' </summary>
  Private Sub SetARPointMinMax()
    '単位に従ってAR設定の最大値・最小値を設定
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

  ''' <summary>
  ''' The unit is stored as the combo index. Each setpoint is rebuilt by joining mantissa, "E" and
  ''' exponent and parsing the result; for example, 2.5 and -3 give "2.5E-3", which is 0.0025.
  ''' </summary>
  Public Sub SaveSetting()
    '単位
    gaudtSetting(mintNo).bytUnit = CByte(cboUnit.SelectedIndex)
    'タフモード温度
    If Not IsNumeric(cboToughModeTemp.Text) Then
      gaudtSetting(mintNo).shtToughModeTemp = 0
    Else
      ' The temperature comes from the combo text, so numeric items store their shown value and
      ' non-numeric text stores 0.
      gaudtSetting(mintNo).shtToughModeTemp = CShort(cboToughModeTemp.Text)
    End If
    'デガス種類
    gaudtSetting(mintNo).bytDegas = CByte(cboDegas.SelectedIndex)
    'SP1Release
    gaudtSetting(mintNo).dblSP1ReleasePoint = CDbl(nudSP1RM.Value & "E" & nudSP1RE.Value)
    'SP1Atack
    gaudtSetting(mintNo).dblSP1AtackPoint = CDbl(nudSP1AM.Value & "E" & nudSP1AE.Value)
    'SP2Release
    gaudtSetting(mintNo).dblSP2ReleasePoint = CDbl(nudSP2RM.Value & "E" & nudSP2RE.Value)
    'SP2Atack
    gaudtSetting(mintNo).dblSP2AtackPoint = CDbl(nudSP2AM.Value & "E" & nudSP2AE.Value)
    'ガス種
    gaudtSetting(mintNo).bytGas = CByte(cboGAS.SelectedIndex)
    'イオン係数
    gaudtSetting(mintNo).dblIon = CDbl(nudIon.Value)
    '名前
    gaudtSetting(mintNo).strName = txtName.Text
    'エミッション電流設定
    If Not IsNumeric(cboEmission.Text) Then
      ' As with the temperature, the emission value is read from the displayed text, and
      ' non-numeric text stores 0.
      gaudtSetting(mintNo).shtEmission = 0
    Else
      gaudtSetting(mintNo).shtEmission = CShort(cboEmission.Text)
    End If

    'データ出力モード
    Select Case cboAnalog.SelectedIndex
      ' This is the reverse of the load mapping: index 0 stores Linear, index 1 stores Log, and no
      ' selection stores 0.
      Case 0
        gaudtSetting(mintNo).bytAnalog = eAnalogOutputMode.Linear
      Case 1
        gaudtSetting(mintNo).bytAnalog = eAnalogOutputMode.Log
      Case Else
        gaudtSetting(mintNo).bytAnalog = 0
    End Select

    '平均化個数
    gaudtSetting(mintNo).bytAverageNumberIndex = CByte(cboAverageNumber.SelectedIndex)

  End Sub

  Private Sub frmSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

  End Sub


  Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click

    ' Saving before DialogResult is set means a caller of ShowDialog sees the updated entry as
    ' soon as OK is returned.
    SaveSetting()
    Me.DialogResult = Windows.Forms.DialogResult.OK
    Me.Close()

  End Sub

  Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

    ' Nothing is written to gaudtSetting, because only SaveSetting changes the entry.
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
    Me.Close()

  End Sub

  ''' <summary>
  ''' The order matters. Values are read while the old ranges still apply, then the ranges change
  ''' (which may clamp the boxes), then the converted values are loaded into the boxes.
  ''' </summary>
  Private Sub cboUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUnit.SelectedIndexChanged
    '単位変更時に発生
    Dim aadblARPoints(2, 1) As Double

    ' Reselecting the current unit does nothing, so the values are not converted twice.
    If mintSelectedIndex <> cboUnit.SelectedIndex Then
      'AR値テーブルにロード(以前の選択)
      SaveARPoints(aadblARPoints)
      'AR値コントロールの最大最小値を変更
      SetARPointMinMax()
      '設定値を変換
      ConvertARPoints(aadblARPoints, mintSelectedIndex, cboUnit.SelectedIndex)
      'AR値テーブルから読み込み
      LoadARPoints(aadblARPoints)
      'SPの単位を変更したときの値の調整のため、選択されている単位の記録を取っておく
      mintSelectedIndex = cboUnit.SelectedIndex
    End If

  End Sub

  ''' <summary>
  ''' Table layout: row 0 is SP1 and row 1 is SP2; column 0 is attack and column 1 is release. Row 2
  ''' of the (2,1) array is never used.
  ''' </summary>
  Private Sub SaveARPoints(ByRef aadblARPoints(,) As Double)

    aadblARPoints(0, 0) = SaveARPoint(nudSP1AM, nudSP1AE)
    aadblARPoints(0, 1) = SaveARPoint(nudSP1RM, nudSP1RE)
    aadblARPoints(1, 0) = SaveARPoint(nudSP2AM, nudSP2AE)
    aadblARPoints(1, 1) = SaveARPoint(nudSP2RM, nudSP2RE)

  End Sub


  Private Sub ConvertARPoints(ByVal aadblARPoints(,) As Double, ByVal intOldUnit As Integer, ByVal intNewUnit As Integer)

    ' The second argument packs the old unit into the high 16 bits and the new unit into the low
    ' 16 bits. For old 2 and new 1, that is &H20001; for old 0 and new 1, it is &H1. Although the
    ' array is passed ByVal, it is a reference type, so these element writes reach the caller's
    ' table.
    aadblARPoints(0, 0) = ConvertARPoint(aadblARPoints(0, 0), (intOldUnit And &HFFFF) * &H10000 And &HFFFF0000 Or intNewUnit And &HFFFF)
    aadblARPoints(0, 1) = ConvertARPoint(aadblARPoints(0, 1), (intOldUnit And &HFFFF) * &H10000 And &HFFFF0000 Or intNewUnit And &HFFFF)
    aadblARPoints(1, 0) = ConvertARPoint(aadblARPoints(1, 0), (intOldUnit And &HFFFF) * &H10000 And &HFFFF0000 Or intNewUnit And &HFFFF)
    aadblARPoints(1, 1) = ConvertARPoint(aadblARPoints(1, 1), (intOldUnit And &HFFFF) * &H10000 And &HFFFF0000 Or intNewUnit And &HFFFF)

  End Sub

  ''' <summary>
  ''' This writes the converted table back into the same four box pairs, using the same row and
  ''' column mapping as SaveARPoints.
  ''' </summary>
  Private Sub LoadARPoints(ByRef aadblARPoints(,) As Double)

    LoadARPoint(nudSP1AM, nudSP1AE, aadblARPoints(0, 0))
    LoadARPoint(nudSP1RM, nudSP1RE, aadblARPoints(0, 1))
    LoadARPoint(nudSP2AM, nudSP2AE, aadblARPoints(1, 0))
    LoadARPoint(nudSP2RM, nudSP2RE, aadblARPoints(1, 1))


  End Sub

  Private Sub cboGAS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGAS.SelectedIndexChanged

    ' The ion and Pirani coefficients can be edited only when the user-setting gas is selected;
    ' for the other gases the boxes keep their values but are disabled.
    If cboGAS.SelectedIndex = GAS_USER_SETTING_INDEX Then
      nudIon.Enabled = True
      nudPirani.Enabled = True
    Else
      nudIon.Enabled = False
      nudPirani.Enabled = False
    End If


  End Sub
End Class

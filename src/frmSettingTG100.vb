''' <summary>
''' Lets the user edit one entry of the shared gaudtSetting array for a ToughGauge 100. LoadSetting
''' must be called first: it records which entry is being edited and copies the stored unit,
''' tough-mode temperature, four set-point pressures, name, emission limit, analog mode and display
''' angle into the controls. OK writes the controls back through SaveSetting, while Cancel closes
''' without writing. Each pressure is shown as a mantissa spinner and an exponent spinner. When the
''' unit changes, the four pressures are read out, the exponent ranges are changed, the values are
''' converted and then written back.
''' </summary>
Public Class frmSettingTG100

    ''' <summary>
    ''' Index into gaudtSetting. It is set only by LoadSetting, and SaveSetting writes to whatever
    ''' entry it names.
    ''' </summary>
    Private mintNo As Integer
    ''' <summary>
    ''' Unit list position that the spinner ranges and values currently represent. The unit-change
    ''' handler reads it as the "from" unit.
    ''' </summary>
    Private mintSelectedIndex As Integer

    Public Sub LoadSetting(ByVal intNo As Integer)

        Dim astrARPoint() As String
        Dim strBuf As String
        Dim shtBuf1 As Short
        Dim bytBuf1 As Byte
        Dim shtBuf2 As Short

        mintNo = intNo

        '名前をセット
        Me.Text = "ToughGauge 100 Setting No." & mintNo + 1
        ' mintNo is zero-based but shown one-based, so intNo 0 displays as "1".
        lblTitle.Text = mintNo + 1

        '圧力単位をセット
        Select Case gaudtSetting(mintNo).bytUnit
            ' Assigning SelectedIndex raises cboUnit_SelectedIndexChanged. Any conversion that
            ' handler makes here is overwritten, because the point blocks below set every spinner
            ' afterwards.
            Case ePressureUnit.Pa : cboUnit.SelectedIndex = 0
            Case ePressureUnit.Torr : cboUnit.SelectedIndex = 1
            Case Else : cboUnit.SelectedIndex = 0
        End Select
        ' Exponent limits depend on the unit and must be in place before the point blocks clamp
        ' against them.
        Call SetARPointMinMax()

        ' Sync the remembered unit so the next user change converts from the loaded unit.
        mintSelectedIndex = cboUnit.SelectedIndex

        'タフモード温度をセット
        shtBuf1 = gaudtSetting(mintNo).shtToughModeTemp
        ' Stored temperatures 300/500/700/900 map to list positions 0–3, and anything else falls
        ' back to position 1. SaveSetting converts the item text back to Short, so the round trip
        ' relies on the list text.
        If shtBuf1 = 300 Then
            cboToughModeTemp.SelectedIndex = 0
        ElseIf shtBuf1 = 500 Then
            cboToughModeTemp.SelectedIndex = 1
        ElseIf shtBuf1 = 700 Then
            cboToughModeTemp.SelectedIndex = 2
        ElseIf shtBuf1 = 900 Then
            cboToughModeTemp.SelectedIndex = 3
        Else : cboToughModeTemp.SelectedIndex = 1
        End If

        'SP1リリースポイントをセット
        strBuf = Format(gaudtSetting(mintNo).dblSP1ReleasePoint, "0.00E+00")
        ' Split the formatted value into mantissa and exponent text. For example, 0.0025 formats
        ' as "2.50E-03" and gives "2.50" and "-03".
        astrARPoint = Split(strBuf, "E")
        ' Defaults of 1 and -7 stay in place if the formatted text does not split into exactly two
        ' parts.
        nudSP1RM.Value = 1
        nudSP1RE.Value = -7
        If UBound(astrARPoint) = 1 Then
            '仮数部をセット
            If CDec(astrARPoint(0)) > nudSP1RM.Maximum Or CDec(astrARPoint(0)) < nudSP1RM.Minimum Then
                '仮数部の最大値または最小値が設定されていればその値にする
                If CDec(astrARPoint(0)) > nudSP1RM.Maximum Then
                    ' Out-of-range mantissas are clamped to the spinner limit instead of raising
                    ' an error.
                    nudSP1RM.Value = nudSP1RM.Maximum
                Else
                    nudSP1RM.Value = nudSP1RM.Minimum
                End If
            Else
                '仮数部をセット
                nudSP1RM.Value = astrARPoint(0)
            End If
            '指数部をセット
            If CDec(astrARPoint(1)) > nudSP1RE.Maximum Or CDec(astrARPoint(1)) < nudSP1RE.Minimum Then
                '指数部の最大値または最小値が設定されていればその値にする
                If CDec(astrARPoint(1)) > nudSP1RE.Maximum Then
                    ' The exponent is clamped separately. In Pa, whose range is -8..0, an exponent
                    ' of "-09" becomes -8, so the shown value is ten times the stored one.
                    nudSP1RE.Value = nudSP1RE.Maximum
                Else
                    nudSP1RE.Value = nudSP1RE.Minimum
                End If
            Else
                nudSP1RE.Value = astrARPoint(1)
            End If
        End If

        'SP1アタックポイントをセット
        strBuf = Format(gaudtSetting(mintNo).dblSP1AtackPoint, "0.00E+00")
        ' Same format, split and clamp as the SP1 release point, applied to the SP1 attack pair.
        astrARPoint = Split(strBuf, "E")
        nudSP1AM.Value = 1
        nudSP1AE.Value = -7
        If UBound(astrARPoint) = 1 Then
            '仮数部をセット
            If CDec(astrARPoint(0)) > nudSP1AM.Maximum Or CDec(astrARPoint(0)) < nudSP1AM.Minimum Then
                '仮数部の最大値または最小値が設定されていればその値にする
                If CDec(astrARPoint(0)) > nudSP1AM.Maximum Then
                    nudSP1AM.Value = nudSP1AM.Maximum
                Else
                    nudSP1AM.Value = nudSP1AM.Minimum
                End If
            Else
                '仮数部をセット
                nudSP1AM.Value = astrARPoint(0)
            End If
            '指数部をセット
            If CDec(astrARPoint(1)) > nudSP1AE.Maximum Or CDec(astrARPoint(1)) < nudSP1AE.Minimum Then
                '指数部の最大値または最小値が設定されていればその値にする
                If CDec(astrARPoint(1)) > nudSP1AE.Maximum Then
                    nudSP1AE.Value = nudSP1AE.Maximum
                Else
                    nudSP1AE.Value = nudSP1AE.Minimum
                End If
            Else
                nudSP1AE.Value = astrARPoint(1)
            End If
        End If

        'SP2リリースポイントをセット
        strBuf = Format(gaudtSetting(mintNo).dblSP2ReleasePoint, "0.00E+00")
        ' Same split and clamp, for the SP2 release pair.
        astrARPoint = Split(strBuf, "E")
        nudSP2RM.Value = 1
        nudSP2RE.Value = -7
        If UBound(astrARPoint) = 1 Then
            '仮数部をセット
            If CDec(astrARPoint(0)) > nudSP2RM.Maximum Or CDec(astrARPoint(0)) < nudSP2RM.Minimum Then
                '仮数部の最大値または最小値が設定されていればその値にする
                If CDec(astrARPoint(0)) > nudSP2RM.Maximum Then
                    nudSP2RM.Value = nudSP2RM.Maximum
                Else
                    nudSP2RM.Value = nudSP2RM.Minimum
                End If
            Else
                '仮数部をセット
                nudSP2RM.Value = astrARPoint(0)
            End If
            '指数部をセット
            If CDec(astrARPoint(1)) > nudSP2RE.Maximum Or CDec(astrARPoint(1)) < nudSP2RE.Minimum Then
                '指数部の最大値または最小値が設定されていればその値にする
                If CDec(astrARPoint(1)) > nudSP2RE.Maximum Then
                    nudSP2RE.Value = nudSP2RE.Maximum
                Else
                    nudSP2RE.Value = nudSP2RE.Minimum
                End If
            Else
                nudSP2RE.Value = astrARPoint(1)
            End If
        End If

        'SP2アタックポイントをセット
        strBuf = Format(gaudtSetting(mintNo).dblSP2AtackPoint, "0.00E+00")
        ' Same split and clamp, for the SP2 attack pair.
        astrARPoint = Split(strBuf, "E")
        nudSP2AM.Value = 1
        nudSP2AE.Value = -7
        If UBound(astrARPoint) = 1 Then
            '仮数部をセット
            If CDec(astrARPoint(0)) > nudSP2AM.Maximum Or CDec(astrARPoint(0)) < nudSP2AM.Minimum Then
                '仮数部の最大値または最小値が設定されていればその値にする
                If CDec(astrARPoint(0)) > nudSP2AM.Maximum Then
                    nudSP2AM.Value = nudSP2AM.Maximum
                Else
                    nudSP2AM.Value = nudSP2AM.Minimum
                End If
            Else
                '仮数部をセット
                nudSP2AM.Value = astrARPoint(0)
            End If
            '指数部をセット
            If CDec(astrARPoint(1)) > nudSP2AE.Maximum Or CDec(astrARPoint(1)) < nudSP2AE.Minimum Then
                '指数部の最大値または最小値が設定されていればその値にする
                If CDec(astrARPoint(1)) > nudSP2AE.Maximum Then
                    nudSP2AE.Value = nudSP2AE.Maximum
                Else
                    nudSP2AE.Value = nudSP2AE.Minimum
                End If
            Else
                nudSP2AE.Value = astrARPoint(1)
            End If
        End If

        'nameの設定
        txtName.Text = gaudtSetting(mintNo).strName

        '電流リミットの設定
        shtBuf2 = gaudtSetting(mintNo).shtEmission
        ' Emission 50 maps to position 0 and 1000 to position 1, and any other value falls back to
        ' 0. SaveSetting stores the item text converted to Short.
        If shtBuf2 = 50 Then
            cboEmission.SelectedIndex = 0
        ElseIf shtBuf2 = 1000 Then
            cboEmission.SelectedIndex = 1
        Else
            cboEmission.SelectedIndex = 0
        End If

        'アナログ出力モードをセット
        Select Case gaudtSetting(mintNo).bytAnalog
            ' Analog mode bytes 0–2 map directly to list positions, and unknown values select
            ' position 2.
            Case &H0 : cboAnalog.SelectedIndex = 0
            Case &H1 : cboAnalog.SelectedIndex = 1
            Case &H2 : cboAnalog.SelectedIndex = 2
            Case Else : cboAnalog.SelectedIndex = 2
        End Select

        '画面表示角度の設定
        shtBuf2 = gaudtSetting(mintNo).shtDispAngle
        ' Angles 0/90/180/270 map to positions 0–3, and anything else shows position 0.
        If shtBuf2 = 0 Then
            cboDispAngle.SelectedIndex = 0
        ElseIf shtBuf2 = 90 Then
            cboDispAngle.SelectedIndex = 1
        ElseIf shtBuf2 = 180 Then
            cboDispAngle.SelectedIndex = 2
        ElseIf shtBuf2 = 270 Then
            cboDispAngle.SelectedIndex = 3
        Else
            cboDispAngle.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Only the exponent ranges differ by unit: 0 to -8 for position 0 and -2 to -10 for position
    ''' 1. Other positions leave the ranges unchanged, and mantissa ranges are never touched. A
    ''' NumericUpDown pulls its Value into a new range, so callers must read the current values
    ''' before calling this.
    ''' </summary>
    Private Sub SetARPointMinMax()
        Select Case cboUnit.SelectedIndex
            Case 0
                nudSP1AE.Maximum = 0
                nudSP1AE.Minimum = -8
                nudSP1RE.Maximum = 0
                nudSP1RE.Minimum = -8
                nudSP2AE.Maximum = 0
                nudSP2AE.Minimum = -8
                nudSP2RE.Maximum = 0
                nudSP2RE.Minimum = -8
            Case 1
                nudSP1AE.Maximum = -2
                nudSP1AE.Minimum = -10
                nudSP1RE.Maximum = -2
                nudSP1RE.Minimum = -10
                nudSP2AE.Maximum = -2
                nudSP2AE.Minimum = -10
                nudSP2RE.Maximum = -2
                nudSP2RE.Minimum = -10
        End Select
    End Sub

    Public Sub SaveSetting()
        ' Stores the list position directly. LoadSetting maps it back through ePressureUnit.Pa and
        ' Torr, so the round trip holds only while those equal 0 and 1.
        gaudtSetting(mintNo).bytUnit = cboUnit.SelectedIndex
        gaudtSetting(mintNo).shtToughModeTemp = cboToughModeTemp.Text
        ' Joins mantissa and exponent into text such as "2.5E-3", which VB converts implicitly to
        ' the Double 0.0025.
        gaudtSetting(mintNo).dblSP1ReleasePoint = nudSP1RM.Value & "E" & nudSP1RE.Value
        gaudtSetting(mintNo).dblSP1AtackPoint = nudSP1AM.Value & "E" & nudSP1AE.Value
        gaudtSetting(mintNo).dblSP2ReleasePoint = nudSP2RM.Value & "E" & nudSP2RE.Value
        gaudtSetting(mintNo).dblSP2AtackPoint = nudSP2AM.Value & "E" & nudSP2AE.Value
        gaudtSetting(mintNo).strName = txtName.Text
        ' Emission and display angle are taken from the item text and converted to Short, unlike
        ' the analog mode, which uses the position.
        gaudtSetting(mintNo).shtEmission = cboEmission.Text
        gaudtSetting(mintNo).bytAnalog = cboAnalog.SelectedIndex
        gaudtSetting(mintNo).shtDispAngle = cboDispAngle.Text
    End Sub

    Private Sub frmSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Saving happens before closing so that a caller checking for DialogResult.OK finds
    ''' gaudtSetting already updated.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Call SaveSetting()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Nothing is written, so gaudtSetting keeps its previous contents.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cboUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUnit.SelectedIndexChanged

        ' First index selects SP1 (0) or SP2 (1), and the second selects attack (0) or release
        ' (1).
        Dim aadblARPoints(0 To 1, 0 To 1) As Double

        ' Ignores changes that leave the unit unchanged, including assignments made by LoadSetting
        ' that keep the same position.
        If mintSelectedIndex = cboUnit.SelectedIndex Then
            Exit Sub
        End If

        'ARポイントを保存（変換前の値）
        Call SaveARPoints(aadblARPoints)

        'ARポイント設定値の最大値と最小値を変更
        Call SetARPointMinMax()

        'ARポイントを変換
        Call ConvertARPoints(aadblARPoints, mintSelectedIndex, cboUnit.SelectedIndex)

        'ARポイントを画面にセット
        Call LoadARPoints(aadblARPoints)

        ' Recorded last so that the next change converts from this unit.
        mintSelectedIndex = cboUnit.SelectedIndex

    End Sub

    ''' <summary>
    ''' Reads each mantissa/exponent spinner pair into its array slot using the same layout as
    ''' aadblARPoints.
    ''' </summary>
    Private Sub SaveARPoints(ByRef aadblARPoints(,) As Double)
        'SP1アタックポイントを変数に格納
        aadblARPoints(0, 0) = SaveARPoint(nudSP1AM, nudSP1AE)
        'SP1リリースポイントを変数に格納
        aadblARPoints(0, 1) = SaveARPoint(nudSP1RM, nudSP1RE)
        'SP2アタックポイントを変数に格納
        aadblARPoints(1, 0) = SaveARPoint(nudSP2AM, nudSP2AE)
        'SP2リリースポイントを変数に格納
        aadblARPoints(1, 1) = SaveARPoint(nudSP2RM, nudSP2RE)
    End Sub

    ''' <summary>
    ''' The array is passed ByVal, but arrays are reference types, so the converted values reach the
    ''' caller's array. The code argument packs the old unit into the high 16 bits and the new unit
    ''' into the low 16 bits. For example, old 0 and new 1 give &amp;H00000001, and old 1 and new 0
    ''' give &amp;H00010000.
    ''' </summary>
    Private Sub ConvertARPoints(ByVal aadblARPoints(,) As Double, ByVal intOldUnit As Integer, ByVal intNewUnit As Integer)
        'ConvertARPoint関数をコール
        aadblARPoints(0, 0) = ConvertARPoint(aadblARPoints(0, 0), (intOldUnit And &HFFFF) * &H10000 And &HFFFF0000 Or intNewUnit And &HFFFF)
        aadblARPoints(0, 1) = ConvertARPoint(aadblARPoints(0, 1), (intOldUnit And &HFFFF) * &H10000 And &HFFFF0000 Or intNewUnit And &HFFFF)
        aadblARPoints(1, 0) = ConvertARPoint(aadblARPoints(1, 0), (intOldUnit And &HFFFF) * &H10000 And &HFFFF0000 Or intNewUnit And &HFFFF)
        aadblARPoints(1, 1) = ConvertARPoint(aadblARPoints(1, 1), (intOldUnit And &HFFFF) * &H10000 And &HFFFF0000 Or intNewUnit And &HFFFF)
    End Sub

    ''' <summary>
    ''' Writes each converted value back to its spinner pair. This runs after SetARPointMinMax, so
    ''' the new exponent ranges apply.
    ''' </summary>
    Private Sub LoadARPoints(ByRef aadblARPoints(,) As Double)
        'SP1アタックポイントをセット
        LoadARPoint(nudSP1AM, nudSP1AE, aadblARPoints(0, 0))
        'SP1リリースポイントをセット
        LoadARPoint(nudSP1RM, nudSP1RE, aadblARPoints(0, 1))
        'SP2アタックポイントをセット
        LoadARPoint(nudSP2AM, nudSP2AE, aadblARPoints(1, 0))
        'SP2リリースポイントをセット
        LoadARPoint(nudSP2RM, nudSP2RE, aadblARPoints(1, 1))
    End Sub
End Class

''' <summary>
''' Edits one entry of the global gaudtSetting array for a CCTG 100S gauge in a dialog. LoadSetting
''' copies the entry's fields into combo boxes, a name box and four mantissa/exponent spinner pairs:
''' attack and release points for set points 1 and 2. SaveSetting writes the controls back into the
''' same entry. OK runs SaveSetting before closing, while Cancel closes without writing anything.
''' Changing the unit combo reads the four points as numbers, resets the exponent limits for the new
''' unit, converts the values and puts them back. LoadSetting has to run first so that the entry
''' index and the on-screen unit index match the entry being edited.
''' </summary>
Public Class frmSettingCCTG100S

    ''' <summary>
    ''' Index into gaudtSetting of the entry being edited. It is set only by LoadSetting, and every
    ''' read and write in SaveSetting goes to that slot.
    ''' </summary>
    Private mintNo As Integer
    ''' <summary>
    ''' Unit index the spinners currently hold values for. cboUnit_SelectedIndexChanged uses it as
    ''' the "from" unit of a conversion, then advances it.
    ''' </summary>
    Private mintSelectedIndex As Integer

    Public Sub LoadSetting(ByVal intNo As Integer)

        mintNo = intNo

        ' The caption and title show the entry 1-based, so intNo 0 appears as "No.1".
        Me.Text = "CCTG 100S Setting No." & (mintNo + 1)
        Me.lblTitle.Text = CStr(mintNo + 1)

        ' An unknown stored unit falls back to index 0 (Pa). Setting SelectedIndex can raise
        ' cboUnit_SelectedIndexChanged before mintSelectedIndex is synced below.
        Select Case gaudtSetting(mintNo).bytUnit
            Case ePressureUnit.Pa
                Me.cboUnit.SelectedIndex = 0
            Case ePressureUnit.Torr
                Me.cboUnit.SelectedIndex = 1
            Case ePressureUnit.mbar
                Me.cboUnit.SelectedIndex = 2
            Case Else
                Me.cboUnit.SelectedIndex = 0
        End Select

        ' Exponent limits are set for the chosen unit before any spinner value is assigned, so the
        ' clamping below tests against that unit's range.
        SetARPointMinMax()

        ' Records the unit the spinners are about to be filled in, so a later user change converts
        ' from the right unit.
        mintSelectedIndex = Me.cboUnit.SelectedIndex

        ' Only 0, 300, 500, 700 and 900 map to an item; any other temperature selects index 2, the
        ' same item as 500.
        Select Case gaudtSetting(mintNo).shtToughModeTemp
            Case 0
                Me.cboToughModeTemp.SelectedIndex = 0
            Case 300
                Me.cboToughModeTemp.SelectedIndex = 1
            Case 500
                Me.cboToughModeTemp.SelectedIndex = 2
            Case 700
                Me.cboToughModeTemp.SelectedIndex = 3
            Case 900
                Me.cboToughModeTemp.SelectedIndex = 4
            Case Else
                Me.cboToughModeTemp.SelectedIndex = 2
        End Select


        Dim astrARPoint As String()

        ' Scientific formatting then a split on "E" gives mantissa and exponent text. For example,
        ' 1.23E-05 becomes "1.23" and "-05", which CDec reads as 1.23 and -5.
        astrARPoint = Split(Format(gaudtSetting(mintNo).dblSP1ReleasePoint, "0.00E+00"), "E")
        ' Defaults of 1 and -8 stay in place if the formatted text does not split into exactly two
        ' parts.
        Me.nudSP1RM.Value = 1
        Me.nudSP1RE.Value = -8
        If UBound(astrARPoint) = 1 Then
            If CDec(astrARPoint(0)) > Me.nudSP1RM.Maximum Or CDec(astrARPoint(0)) < Me.nudSP1RM.Minimum Then
                If CDec(astrARPoint(0)) > Me.nudSP1RM.Maximum Then
                    Me.nudSP1RM.Value = Me.nudSP1RM.Maximum
                Else
                    Me.nudSP1RM.Value = Me.nudSP1RM.Minimum
                End If
            Else
                Me.nudSP1RM.Value = CDec(astrARPoint(0))
            End If

            ' Each part is clamped to its own spinner's limits instead of being rejected. For
            ' example, 5E-09 in Pa has exponent -9, below the minimum of -8, so it loads as
            ' 5.00E-8.
            If CDec(astrARPoint(1)) > Me.nudSP1RE.Maximum Or CDec(astrARPoint(1)) < Me.nudSP1RE.Minimum Then
                If CDec(astrARPoint(1)) > Me.nudSP1RE.Maximum Then
                    Me.nudSP1RE.Value = Me.nudSP1RE.Maximum
                Else
                    Me.nudSP1RE.Value = Me.nudSP1RE.Minimum
                End If
            Else
                Me.nudSP1RE.Value = CDec(astrARPoint(1))
            End If
        End If


        astrARPoint = Split(Format(gaudtSetting(mintNo).dblSP1AtackPoint, "0.00E+00"), "E")
        Me.nudSP1AM.Value = 1
        Me.nudSP1AE.Value = -8
        If UBound(astrARPoint) = 1 Then
            If CDec(astrARPoint(0)) > Me.nudSP1AM.Maximum Or CDec(astrARPoint(0)) < Me.nudSP1AM.Minimum Then
                If CDec(astrARPoint(0)) > Me.nudSP1AM.Maximum Then
                    Me.nudSP1AM.Value = Me.nudSP1AM.Maximum
                Else
                    Me.nudSP1AM.Value = Me.nudSP1AM.Minimum
                End If
            Else
                Me.nudSP1AM.Value = CDec(astrARPoint(0))
            End If
            
            If CDec(astrARPoint(1)) > Me.nudSP1AE.Maximum Or CDec(astrARPoint(1)) < Me.nudSP1AE.Minimum Then
                If CDec(astrARPoint(1)) > Me.nudSP1AE.Maximum Then
                    Me.nudSP1AE.Value = Me.nudSP1AE.Maximum
                Else
                    Me.nudSP1AE.Value = Me.nudSP1AE.Minimum
                End If
            Else
                Me.nudSP1AE.Value = CDec(astrARPoint(1))
            End If
        End If

        astrARPoint = Split(Format(gaudtSetting(mintNo).dblSP2ReleasePoint, "0.00E+00"), "E")
        Me.nudSP2RM.Value = 1
        Me.nudSP2RE.Value = -8
        If UBound(astrARPoint) = 1 Then
            If CDec(astrARPoint(0)) > Me.nudSP2RM.Maximum Or CDec(astrARPoint(0)) < Me.nudSP2RM.Minimum Then
                If CDec(astrARPoint(0)) > Me.nudSP2RM.Maximum Then
                    Me.nudSP2RM.Value = Me.nudSP2RM.Maximum
                Else
                    Me.nudSP2RM.Value = Me.nudSP2RM.Minimum
                End If
            Else
                Me.nudSP2RM.Value = CDec(astrARPoint(0))
            End If

            If CDec(astrARPoint(1)) > Me.nudSP2RE.Maximum Or CDec(astrARPoint(1)) < Me.nudSP2RE.Minimum Then
                If CDec(astrARPoint(1)) > Me.nudSP2RE.Maximum Then
                    Me.nudSP2RE.Value = Me.nudSP2RE.Maximum
                Else
                    Me.nudSP2RE.Value = Me.nudSP2RE.Minimum
                End If
            Else
                Me.nudSP2RE.Value = CDec(astrARPoint(1))
            End If
        End If

        astrARPoint = Split(Format(gaudtSetting(mintNo).dblSP2AtackPoint, "0.00E+00"), "E")
        Me.nudSP2AM.Value = 1
        Me.nudSP2AE.Value = -8
        If UBound(astrARPoint) = 1 Then
            If CDec(astrARPoint(0)) > Me.nudSP2AM.Maximum Or CDec(astrARPoint(0)) < Me.nudSP2AM.Minimum Then
                If CDec(astrARPoint(0)) > Me.nudSP2AM.Maximum Then
                    Me.nudSP2AM.Value = Me.nudSP2AM.Maximum
                Else
                    Me.nudSP2AM.Value = Me.nudSP2AM.Minimum
                End If
            Else
                Me.nudSP2AM.Value = CDec(astrARPoint(0))
            End If

            If CDec(astrARPoint(1)) > Me.nudSP2AE.Maximum Or CDec(astrARPoint(1)) < Me.nudSP2AE.Minimum Then
                If CDec(astrARPoint(1)) > Me.nudSP2AE.Maximum Then
                    Me.nudSP2AE.Value = Me.nudSP2AE.Maximum
                Else
                    Me.nudSP2AE.Value = Me.nudSP2AE.Minimum
                End If
            Else
                Me.nudSP2AE.Value = CDec(astrARPoint(1))
            End If
        End If

        Me.txtName.Text = gaudtSetting(mintNo).strName

        ' Log and any unrecognised value both select index 1; only Linear selects index 0.
        Select Case gaudtSetting(mintNo).bytAnalog
            Case eAnalogOutputMode.Log
                Me.cboAnalog.SelectedIndex = 1
            Case eAnalogOutputMode.Linear
                Me.cboAnalog.SelectedIndex = 0
            Case 0
                Me.cboAnalog.SelectedIndex = 1
            Case 1
                Me.cboAnalog.SelectedIndex = 1
            Case Else
                Me.cboAnalog.SelectedIndex = 1
        End Select

        Select Case gaudtSetting(mintNo).bytMeasureControl
            Case eMeasureControl.Normal
                Me.cboMeasureControl.SelectedIndex = 0
            Case eMeasureControl.Electric
                Me.cboMeasureControl.SelectedIndex = 1
            Case Else
                Me.cboMeasureControl.SelectedIndex = 0
        End Select

        ' An unknown averaging value selects index 1 (Number25), which is also the fallback
        ' SaveSetting uses.
        Select Case gaudtSetting(mintNo).bytAverageNumberIndex
            Case eAverageNumber.Number1
                Me.cboAverageNumber.SelectedIndex = 0
            Case eAverageNumber.Number25
                Me.cboAverageNumber.SelectedIndex = 1
            Case eAverageNumber.Number100
                Me.cboAverageNumber.SelectedIndex = 2
            Case Else
                Me.cboAverageNumber.SelectedIndex = 1
        End Select

        Select Case gaudtSetting(mintNo).bytDischargeTrigger
            Case eDischargeTrigger.OFF
                Me.cboDischargeTrigger.SelectedIndex = 0
            Case eDischargeTrigger.HV
                Me.cboDischargeTrigger.SelectedIndex = 1
            Case Else
                Me.cboDischargeTrigger.SelectedIndex = 0
        End Select

    End Sub

    ''' <summary>
    ''' Only the exponent spinners' limits change here; mantissa limits stay as designed. Index 0
    ''' (Pa) allows -8 to -1, and indices 1 and 2 allow -10 to -3. Any other index leaves the
    ''' previous limits unchanged.
    ''' </summary>
    Private Sub SetARPointMinMax()
        Select Case Me.cboUnit.SelectedIndex
            Case 0
                Me.nudSP1AE.Maximum = -1
                Me.nudSP1AE.Minimum = -8
                Me.nudSP1RE.Maximum = -1
                Me.nudSP1RE.Minimum = -8
                Me.nudSP2AE.Maximum = -1
                Me.nudSP2AE.Minimum = -8
                Me.nudSP2RE.Maximum = -1
                Me.nudSP2RE.Minimum = -8
            Case 1
                Me.nudSP1AE.Maximum = -3
                Me.nudSP1AE.Minimum = -10
                Me.nudSP1RE.Maximum = -3
                Me.nudSP1RE.Minimum = -10
                Me.nudSP2AE.Maximum = -3
                Me.nudSP2AE.Minimum = -10
                Me.nudSP2RE.Maximum = -3
                Me.nudSP2RE.Minimum = -10
            Case 2
                Me.nudSP1AE.Maximum = -3
                Me.nudSP1AE.Minimum = -10
                Me.nudSP1RE.Maximum = -3
                Me.nudSP1RE.Minimum = -10
                Me.nudSP2AE.Maximum = -3
                Me.nudSP2AE.Minimum = -10
                Me.nudSP2RE.Maximum = -3
                Me.nudSP2RE.Minimum = -10
        End Select
    End Sub

    Public Sub SaveSetting()

        ' Stores the raw combo index, while LoadSetting reads this field back through the
        ' ePressureUnit cases.
        gaudtSetting(mintNo).bytUnit = Me.cboUnit.SelectedIndex

        ' A non-numeric temperature text is stored as 0, which LoadSetting maps back to the first
        ' item.
        If IsNumeric(Me.cboToughModeTemp.Text) = False Then
            gaudtSetting(mintNo).shtToughModeTemp = 0
        Else
            gaudtSetting(mintNo).shtToughModeTemp = CShort(Me.cboToughModeTemp.Text)
        End If

        ' The concatenated string is converted implicitly to Double on assignment. For example,
        ' mantissa 1.5 and exponent -5 give "1.5E-5", stored as 1.5E-05.
        gaudtSetting(mintNo).dblSP1ReleasePoint = CStr(Me.nudSP1RM.Value) & "E" & Me.nudSP1RE.Value
        gaudtSetting(mintNo).dblSP1AtackPoint = CStr(Me.nudSP1AM.Value) & "E" & Me.nudSP1AE.Value
        gaudtSetting(mintNo).dblSP2ReleasePoint = CStr(Me.nudSP2RM.Value) & "E" & Me.nudSP2RE.Value
        gaudtSetting(mintNo).dblSP2AtackPoint = CStr(Me.nudSP2AM.Value) & "E" & Me.nudSP2AE.Value

        gaudtSetting(mintNo).strName = Me.txtName.Text

        ' Inverse of the LoadSetting mapping: index 0 stores Linear, and index 1 or anything else
        ' stores Log.
        Select Case Me.cboAnalog.SelectedIndex
            Case 0
                gaudtSetting(mintNo).bytAnalog = eAnalogOutputMode.Linear
            Case 1
                gaudtSetting(mintNo).bytAnalog = eAnalogOutputMode.Log
            Case Else
                gaudtSetting(mintNo).bytAnalog = eAnalogOutputMode.Log
        End Select

        ' Measure control and discharge trigger store the raw combo index, as the unit field does.
        gaudtSetting(mintNo).bytMeasureControl = Me.cboMeasureControl.SelectedIndex

        Select Case Me.cboAverageNumber.SelectedIndex
            Case 0
                gaudtSetting(mintNo).bytAverageNumberIndex = eAverageNumber.Number1
            Case 1
                gaudtSetting(mintNo).bytAverageNumberIndex = eAverageNumber.Number25
            Case 2
                gaudtSetting(mintNo).bytAverageNumberIndex = eAverageNumber.Number100
            Case Else
                gaudtSetting(mintNo).bytAverageNumberIndex = eAverageNumber.Number25
        End Select

        gaudtSetting(mintNo).bytDischargeTrigger = Me.cboDischargeTrigger.SelectedIndex

    End Sub

    Private Sub frmSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Saving happens before DialogResult is set, so a caller that sees OK finds gaudtSetting
        ' already updated.
        SaveSetting()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' No control writes to gaudtSetting outside SaveSetting, so cancelling leaves the entry as
        ' it was when loaded.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cboUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUnit.SelectedIndexChanged
        Dim aadblARPoints(2, 1) As Double

        ' Skips re-selections of the same unit, so values are converted only on a real change.
        If mintSelectedIndex = Me.cboUnit.SelectedIndex Then Exit Sub
        
        ' Values must be read before SetARPointMinMax, because narrowing a spinner's Maximum or
        ' Minimum clamps its current Value and would corrupt the point before conversion.
        SaveARPoints(aadblARPoints)
        SetARPointMinMax()
        ' Converts from the previous unit, still held in mintSelectedIndex, to the new one. It
        ' then loads the results into spinners already limited for the new unit.
        ConvertARPoints(aadblARPoints, mintSelectedIndex, Me.cboUnit.SelectedIndex)
        LoadARPoints(aadblARPoints)

        mintSelectedIndex = Me.cboUnit.SelectedIndex

    End Sub

    ''' <summary>
    ''' Row 0 holds set point 1 and row 1 holds set point 2; column 0 is the attack point and column
    ''' 1 the release point. SaveARPoint combines each mantissa/exponent pair into one Double.
    ''' </summary>
    Private Sub SaveARPoints(ByRef aadblARPoints(,) As Double)
        aadblARPoints(0, 0) = SaveARPoint(Me.nudSP1AM, Me.nudSP1AE)
        aadblARPoints(0, 1) = SaveARPoint(Me.nudSP1RM, Me.nudSP1RE)
        aadblARPoints(1, 0) = SaveARPoint(Me.nudSP2AM, Me.nudSP2AE)
        aadblARPoints(1, 1) = SaveARPoint(Me.nudSP2RM, Me.nudSP2RE)
    End Sub

    ''' <summary>
    ''' The array is a reference type, so element writes here reach the caller's array even though
    ''' it is passed ByVal.
    ''' </summary>
    Private Sub ConvertARPoints(ByVal aadblARPoints(,) As Double, ByVal intOldUnit As Integer, ByVal intNewUnit As Integer)
        ' Packs both unit indices into one Integer, with the old unit in the high 16 bits and the
        ' new unit in the low 16 bits. For example, old 0 and new 1 give &H00000001, and old 1 and
        ' new 2 give &H00010002.
        aadblARPoints(0, 0) = ConvertARPoint(aadblARPoints(0, 0), ((intOldUnit And &HFFFF) * &H10000I) And &HFFFF0000 Or (intNewUnit And &HFFFF))
        aadblARPoints(0, 1) = ConvertARPoint(aadblARPoints(0, 1), ((intOldUnit And &HFFFF) * &H10000I) And &HFFFF0000 Or (intNewUnit And &HFFFF))
        aadblARPoints(1, 0) = ConvertARPoint(aadblARPoints(1, 0), ((intOldUnit And &HFFFF) * &H10000I) And &HFFFF0000 Or (intNewUnit And &HFFFF))
        aadblARPoints(1, 1) = ConvertARPoint(aadblARPoints(1, 1), ((intOldUnit And &HFFFF) * &H10000I) And &HFFFF0000 Or (intNewUnit And &HFFFF))
    End Sub

    ''' <summary>
    ''' Uses the same row and column layout as SaveARPoints, so each converted value goes back to
    ''' the spinner pair it came from.
    ''' </summary>
    Private Sub LoadARPoints(ByRef aadblARPoints(,) As Double)
        LoadARPoint(Me.nudSP1AM, Me.nudSP1AE, aadblARPoints(0, 0))
        LoadARPoint(Me.nudSP1RM, Me.nudSP1RE, aadblARPoints(0, 1))
        LoadARPoint(Me.nudSP2AM, Me.nudSP2AE, aadblARPoints(1, 0))
        LoadARPoint(Me.nudSP2RM, Me.nudSP2RE, aadblARPoints(1, 1))
    End Sub


End Class

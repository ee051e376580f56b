' Pushes one Settings record to a connected unit as a fixed series of text commands, and reports
' which of them failed as a bitmask. SetSettingSingle shortens the receive timeout and disables
' the form. It then works through the setting steps in a fixed order, and each step sends zero,
' one or a few commands through SendCommandSingle. The command words, number formats and failure
' text ("ERROR" or "NG:") are chosen by the model code in intTGVer. The set-point steps also read
' the release points already stored in the shared gaudtSetting array to decide which command goes
' first. At the end the form is enabled again and the normal read timeout is restored.
Option Strict Off
Option Explicit On
Partial Public Class frmNonoView
    Inherits System.Windows.Forms.Form
#Region "Setting"
    Private prevWindowState As System.Windows.Forms.FormWindowState


    ''' <summary>
    ''' Returns -1 when intNo is outside 0 to cintMaxGraphNo - 1, and otherwise a bitmask in which 0
    ''' means no checked reply failed. Bits are given out by step position, not by what was sent, so
    ''' a caller decodes the mask the same way for every model. For example, a result of 12 (4 + 8)
    ''' means both set-point steps failed. The highest bit used is 33554432, for the baud rate step,
    ''' so a valid mask is never negative and cannot be mistaken for -1.
    ''' </summary>
    Private Function SetSettingSingle(ByVal intNo As Integer, ByRef udtSetting As Settings) As Integer
        Dim intError As Integer
        Dim intErrorBit As Integer
        Dim strTmp As String
        Dim strOutCommand As String
        Dim strExoCommand, strExolCommand As String

        ' The shorter receive timeout of 1000 applies to every reply in this run, and
        ' cIntReadTimeout is put back only after the last step.
        SetReceiveTimeouts(1000)

        ' intNo indexes gaudtSetting below, so an index outside 0 to cintMaxGraphNo - 1 is
        ' rejected before any command is sent.
        If intNo < 0 Or intNo >= cintMaxGraphNo Then
            Return -1
        Else
            ' Disabling the form blocks user input while the commands run one after another, and
            ' it is enabled again just before the return.
            Enabled = False
            intError = 0

            ' intErrorBit is the bit for the current setting and is doubled after each step, even when
            ' the model skips it, so later bits do not move with the model: unit is 1, tough mode
            ' is 2 and set point 1 is 4.
            intErrorBit = 1

            ' With this preset, a bytUnit that matches none of the three units sends nothing but
            ' still sets bit 1.
            strTmp = "ERROR"

            If udtSetting.bytUnit = ePressureUnit.Pa Then
                strTmp = SendCommandSingle(intNo, "PRS PA")
            End If

            If udtSetting.bytUnit = ePressureUnit.Torr Then
                strTmp = SendCommandSingle(intNo, "PRS TORR")
            End If

            If udtSetting.bytUnit = ePressureUnit.mbar Then
                strTmp = SendCommandSingle(intNo, "PRS MBAR")
            End If

            ' A reply counts as a failure when it is empty or contains ERROR in any letter case,
            ' because UCase is applied before the search.
            If InStr(UCase(strTmp), "ERROR") > 0 Or Len(strTmp) = 0 Then
                intError = intError Or intErrorBit
            End If

            intErrorBit = intErrorBit * 2

            ' Preset so that a model whose tough mode cannot be changed sends nothing and is not
            ' flagged by the unit's reply.
            strTmp = "OK"
            If udtSetting.intTGVer = cintVersionTG200P Then
                '処理不要（変更不可）
            ElseIf udtSetting.intTGVer = cintVersionTG201P Then
                '処理不要（変更不可）
            ElseIf udtSetting.intTGVer = cintVersionTG300P Then
                '処理不要（変更不可）
            Else
                If udtSetting.shtToughModeTemp = 0 Then
                    strTmp = SendCommandSingle(intNo, "TGM DISABLE")
                Else
                    ' A value of 0 sends DISABLE, and any other value is sent as its plain number,
                    ' for example 60 gives "TGM 60".
                    strTmp = SendCommandSingle(intNo, "TGM " & udtSetting.shtToughModeTemp)
                End If
            End If
            If InStr(UCase(strTmp), "ERROR") > 0 Or Len(strTmp) = 0 Then
                intError = intError Or intErrorBit
            End If
            intErrorBit = intErrorBit * 2

            ' Set point 1 is written only when the new attack point does not exceed the new
            ' release point. Otherwise nothing is sent and the Else sets bit 4 directly. Both
            ' commands of the pair report into the same bit.
            If udtSetting.dblSP1AtackPoint <= udtSetting.dblSP1ReleasePoint Then
                ' cintVersionCCTG200 and cintVersionTG301C get the exponent with no space and are
                ' judged by "NG:" in the reply. All other models get a space before the exponent,
                ' for example 1.23 E+02 instead of 1.23E+02, and are judged by ERROR.
                If udtSetting.intTGVer = cintVersionCCTG200 Or udtSetting.intTGVer = cintVersionTG301C Then
                    ' The order depends on the release point stored earlier. If the new attack
                    ' point is at or below it, attack goes first; otherwise release is raised
                    ' first. For example, with a stored release of 1.00E+02, a new attack of
                    ' 5.00E+02 and a new release of 8.00E+02, release is sent first. If the stored
                    ' value matches the unit, the pair then never holds an attack above the
                    ' release.
                    If udtSetting.dblSP1AtackPoint <= gaudtSetting(intNo).dbloldSP1ReleasePoint Then
                        ' The "0.00E+00" format keeps three significant digits, so 123.4 is sent
                        ' as 1.23E+02.
                        strTmp = SendCommandSingle(intNo, "SP1 A " & Format(udtSetting.dblSP1AtackPoint, "0.00E+00"))
                        If InStr(UCase(strTmp), "NG:") > 0 Or Len(strTmp) = 0 Then
                            intError = intError Or intErrorBit
                        End If

                        strTmp = SendCommandSingle(intNo, "SP1 R " & Format(udtSetting.dblSP1ReleasePoint, "0.00E+00"))
                        If InStr(UCase(strTmp), "NG:") > 0 Or Len(strTmp) = 0 Then
                            intError = intError Or intErrorBit
                        End If
                    Else
                        strTmp = SendCommandSingle(intNo, "SP1 R " & Format(udtSetting.dblSP1ReleasePoint, "0.00E+00"))
                        If InStr(UCase(strTmp), "NG:") > 0 Or Len(strTmp) = 0 Then
                            intError = intError Or intErrorBit
                        End If

                        strTmp = SendCommandSingle(intNo, "SP1 A " & Format(udtSetting.dblSP1AtackPoint, "0.00E+00"))
                        If InStr(UCase(strTmp), "NG:") > 0 Or Len(strTmp) = 0 Then
                            intError = intError Or intErrorBit
                        End If
                    End If
                Else
                    ' Same ordering rule as above, for the models that answer a refusal with
                    ' ERROR.
                    If udtSetting.dblSP1AtackPoint <= gaudtSetting(intNo).dbloldSP1ReleasePoint Then
                        strTmp = SendCommandSingle(intNo, "SP1 A " & Format(udtSetting.dblSP1AtackPoint, "0.00 E+00"))
                        If InStr(UCase(strTmp), "ERROR") > 0 Or Len(strTmp) = 0 Then
                            intError = intError Or intErrorBit
                        End If

                        strTmp = SendCommandSingle(intNo, "SP1 R " & Format(udtSetting.dblSP1ReleasePoint, "0.00 E+00"))
                        If InStr(UCase(strTmp), "ERROR") > 0 Or Len(strTmp) = 0 Then
                            intError = intError Or intErrorBit
                        End If
                    Else
                        strTmp = SendCommandSingle(intNo, "SP1 R " & Format(udtSetting.dblSP1ReleasePoint, "0.00 E+00"))
                        If InStr(UCase(strTmp), "ERROR") > 0 Or Len(strTmp) = 0 Then
                            intError = intError Or intErrorBit
                        End If

                        strTmp = SendCommandSingle(intNo, "SP1 A " & Format(udtSetting.dblSP1AtackPoint, "0.00 E+00"))
                        If InStr(UCase(strTmp), "ERROR") > 0 Or Len(strTmp) = 0 Then
                            intError = intError Or intErrorBit
                        End If
                    End If
                End If
            Else
                ' Reached when the attack point is above the release point; no set point 1 command
                ' goes to the unit.
                intError = intError Or intErrorBit
            End If
            intErrorBit = intErrorBit * 2

            ' Set point 2 repeats the set point 1 logic with its own fields and
            ' dbloldSP2ReleasePoint, and reports into bit 8.
            If udtSetting.dblSP2AtackPoint <= udtSetting.dblSP2ReleasePoint Then
                If udtSetting.intTGVer = cintVersionCCTG200 Or udtSetting.intTGVer = cintVersionTG301C Then
                    If udtSetting.dblSP2AtackPoint <= gaudtSetting(intNo).dbloldSP2ReleasePoint Then
                        strTmp = SendCommandSingle(intNo, "SP2 A " & Format(udtSetting.dblSP2AtackPoint, "0.00E+00"))
                        If InStr(UCase(strTmp), "NG:") > 0 Or Len(strTmp) = 0 Then
                            intError = intError Or intErrorBit
                        End If
                        strTmp = SendCommandSingle(intNo, "SP2 R " & Format(udtSetting.dblSP2ReleasePoint, "0.00E+00"))
                        If InStr(UCase(strTmp), "NG:") > 0 Or Len(strTmp) = 0 Then
                            intError = intError Or intErrorBit
                        End If
                    Else
                        strTmp = SendCommandSingle(intNo, "SP2 R " & Format(udtSetting.dblSP2ReleasePoint, "0.00E+00"))
                        If InStr(UCase(strTmp), "NG:") > 0 Or Len(strTmp) = 0 Then
                            intError = intError Or intErrorBit
                        End If
                        strTmp = SendCommandSingle(intNo, "SP2 A " & Format(udtSetting.dblSP2AtackPoint, "0.00E+00"))
                        If InStr(UCase(strTmp), "NG:") > 0 Or Len(strTmp) = 0 Then
                            intError = intError Or intErrorBit
                        End If
                    End If
                Else
                    If udtSetting.dblSP2AtackPoint <= gaudtSetting(intNo).dbloldSP2ReleasePoint Then
                        strTmp = SendCommandSingle(intNo, "SP2 A " & Format(udtSetting.dblSP2AtackPoint, "0.00 E+00"))
                        If InStr(UCase(strTmp), "ERROR") > 0 Or Len(strTmp) = 0 Then
                            intError = intError Or intErrorBit
                        End If
                        strTmp = SendCommandSingle(intNo, "SP2 R " & Format(udtSetting.dblSP2ReleasePoint, "0.00 E+00"))
                        If InStr(UCase(strTmp), "ERROR") > 0 Or Len(strTmp) = 0 Then
                            intError = intError Or intErrorBit
                        End If
                    Else
                        strTmp = SendCommandSingle(intNo, "SP2 R " & Format(udtSetting.dblSP2ReleasePoint, "0.00 E+00"))
                        If InStr(UCase(strTmp), "ERROR") > 0 Or Len(strTmp) = 0 Then
                            intError = intError Or intErrorBit
                        End If
                        strTmp = SendCommandSingle(intNo, "SP2 A " & Format(udtSetting.dblSP2AtackPoint, "0.00 E+00"))
                        If InStr(UCase(strTmp), "ERROR") > 0 Or Len(strTmp) = 0 Then
                            intError = intError Or intErrorBit
                        End If
                    End If
                End If
            Else
                intError = intError Or intErrorBit
            End If
            intErrorBit = intErrorBit * 2

            ' The gas step (bit 16) runs only for the listed models. For any other model the check
            ' sits inside this If, so the bit stays clear.
            If udtSetting.intTGVer = cintVersionTG102S Or udtSetting.intTGVer = cintVersionTG102C _
            Or udtSetting.intTGVer = cintVersionTG200C Or udtSetting.intTGVer = cintVersionTG200P _
            Or udtSetting.intTGVer = cintVersionTG200 Or udtSetting.intTGVer = cintVersionTG201P _
            Or udtSetting.intTGVer = cintVersionTG201C Or udtSetting.intTGVer = cintVersionTG300C _
            Or udtSetting.intTGVer = cintVersionTG301C Or udtSetting.intTGVer = cintVersionTG300P Then
                ' bytGas values 0, 1, 2 and GAS_USER_SETTING_INDEX each map to one command. Any
                ' other value sends nothing, and the ERROR preset sets bit 16.
                strTmp = "ERROR"

                Select Case udtSetting.bytGas
                    Case 0
                        strTmp = SendCommandSingle(intNo, "GAS N2")
                    Case 1
                        strTmp = SendCommandSingle(intNo, "GAS AR")
                    Case 2
                        strTmp = SendCommandSingle(intNo, "GAS H2")
                    Case GAS_USER_SETTING_INDEX
                        strTmp = SendCommandSingle(intNo, "GAS USR")
                End Select
                If InStr(UCase(strTmp), "ERROR") > 0 Or Len(strTmp) = 0 Then
                    intError = intError Or intErrorBit
                End If
            End If
            intErrorBit = intErrorBit * 2

            ' The IUSR value (bit 32) is sent only when the user gas is selected on a listed
            ' model. Format$ with "#.##" writes at most two decimals.
            If udtSetting.intTGVer = cintVersionTG102S Or udtSetting.intTGVer = cintVersionTG102C _
            Or udtSetting.intTGVer = cintVersionTG200C Or udtSetting.intTGVer = cintVersionTG200 _
            Or udtSetting.intTGVer = cintVersionTG201C Or udtSetting.intTGVer = cintVersionTG300C _
            Or udtSetting.intTGVer = cintVersionTG301C Then
                If udtSetting.bytGas = GAS_USER_SETTING_INDEX Then
                    strTmp = SendCommandSingle(intNo, "GAS IUSR " & Format$(udtSetting.dblIon, "#.##"))
                    If InStr(UCase(strTmp), "ERROR") > 0 Or Len(strTmp) = 0 Then
                        intError = intError Or intErrorBit
                    End If
                End If
            End If
            intErrorBit = intErrorBit * 2

            ' The PUSR value (bit 64) follows the same user-gas rule with its own model list,
            ' which leaves out cintVersionTG102S and cintVersionTG200 but adds the three P codes.
            If udtSetting.intTGVer = cintVersionTG102C Or udtSetting.intTGVer = cintVersionTG200C _
            Or udtSetting.intTGVer = cintVersionTG200P Or udtSetting.intTGVer = cintVersionTG201P _
            Or udtSetting.intTGVer = cintVersionTG201C Or udtSetting.intTGVer = cintVersionTG300C _
            Or udtSetting.intTGVer = cintVersionTG301C Or udtSetting.intTGVer = cintVersionTG300P Then
                If udtSetting.bytGas = GAS_USER_SETTING_INDEX Then
                    strTmp = SendCommandSingle(intNo, "GAS PUSR " & Format$(udtSetting.dblPirani, "#.##"))
                    If InStr(UCase(strTmp), "ERROR") > 0 Or Len(strTmp) = 0 Then
                        intError = intError Or intErrorBit
                    End If
                End If
            End If
            intErrorBit = intErrorBit * 2

            ' The name string (bit 128) is sent unchanged to every model except cintVersionCCTG200
            ' and cintVersionTG301C.
            If udtSetting.intTGVer <> cintVersionCCTG200 And udtSetting.intTGVer <> cintVersionTG301C Then
                strTmp = SendCommandSingle(intNo, "DVN SET " & udtSetting.strName)
                If InStr(UCase(strTmp), "ERROR") > 0 Or Len(strTmp) = 0 Then
                    intError = intError Or intErrorBit
                End If
            End If
            intErrorBit = intErrorBit * 2

            ' These models take automatic emission as an on/off switch. The models in the next
            ' branch take a number, where 0 means AUTO. Any other model sends nothing, and the "OK"
            ' preset keeps an earlier reply from flagging it.
            strTmp = "OK"
            If udtSetting.intTGVer = cintVersionTG102C Or udtSetting.intTGVer = cintVersionTG200C _
            Or udtSetting.intTGVer = cintVersionTG201C Or udtSetting.intTGVer = cintVersionTG300C _
        Or udtSetting.intTGVer = cintVersionTG301C Then
                ' In this branch, a shtEmission other than 0 or 1 sends nothing and leaves ERROR
                ' in place, which sets bit 256.
                strTmp = "ERROR"
                Select Case udtSetting.shtEmission
                    Case 0
                        strTmp = SendCommandSingle(intNo, "AEM OFF")
                    Case 1
                        strTmp = SendCommandSingle(intNo, "AEM ON")
                End Select
            ElseIf udtSetting.intTGVer = cintVersionTG100 Or udtSetting.intTGVer = cintVersionTG101 _
            Or udtSetting.intTGVer = cintVersionTG102S Or udtSetting.intTGVer = cintVersionTG200 Then
                ' For example, shtEmission 3 sends "EMI 3", while 0 sends "EMI AUTO".
                If udtSetting.shtEmission = 0 Then
                    strTmp = SendCommandSingle(intNo, "EMI AUTO")
                Else
                    strTmp = SendCommandSingle(intNo, "EMI " & udtSetting.shtEmission)
                End If
            Else
            End If

            If InStr(UCase(strTmp), "ERROR") > 0 Or Len(strTmp) = 0 Then
                intError = intError Or intErrorBit
            End If
            intErrorBit = intErrorBit * 2

            ' The analog output step (bit 512) covers every model. On the single-output branch, a
            ' bytAnalog above 4 sends nothing, and this preset then sets the bit.
            strTmp = "ERROR"
            ' cintVersionCCTG200 gets one command carrying both output modes. Unknown values fall
            ' back to NON, so the command is always sent; for example, bytAnalog 2 with bytAnalog2
            ' 7 gives "OUT LOG NON".
            If udtSetting.intTGVer = cintVersionCCTG200 Then
                strTmp = "NG:"
                strOutCommand = "OUT"
                Select Case udtSetting.bytAnalog
                    Case 0
                        strOutCommand = strOutCommand & " MAN"
                    Case 1
                        strOutCommand = strOutCommand & " EXP"
                    Case 2
                        strOutCommand = strOutCommand & " LOG"
                    Case 3
                        strOutCommand = strOutCommand & " LIN"
                    Case 4
                        strOutCommand = strOutCommand & " NON"
                    Case Else
                        strOutCommand = strOutCommand & " NON"
                End Select
                Select Case udtSetting.bytAnalog2
                    Case 0
                        strOutCommand = strOutCommand & " MAN"
                    Case 1
                        strOutCommand = strOutCommand & " EXP"
                    Case 2
                        strOutCommand = strOutCommand & " LOG"
                    Case 3
                        strOutCommand = strOutCommand & " LIN"
                    Case 4
                        strOutCommand = strOutCommand & " NON"
                    Case Else
                        strOutCommand = strOutCommand & " NON"
                End Select
                strTmp = SendCommandSingle(intNo, strOutCommand)
            Else
                Select Case udtSetting.bytAnalog
                    Case 0
                        strTmp = SendCommandSingle(intNo, "OUT MAN")
                    Case 1
                        strTmp = SendCommandSingle(intNo, "OUT EXP")
                    Case 2
                        strTmp = SendCommandSingle(intNo, "OUT LOG")
                    Case 3
                        strTmp = SendCommandSingle(intNo, "OUT LIN")
                    Case 4
                        strTmp = SendCommandSingle(intNo, "OUT NON")
                End Select
            End If

            ' The combined command's model answers a refusal with "NG:".
            If InStr(UCase(strTmp), "ERROR") > 0 Or InStr(UCase(strTmp), "NG:") > 0 Or Len(strTmp) = 0 Then
                intError = intError Or intErrorBit
            End If
            intErrorBit = intErrorBit * 2

            ' The AGL step (bit 1024) applies only to cintVersionTG100 and cintVersionTG101, and
            ' sends shtDispAngle as a plain number.
            If udtSetting.intTGVer = cintVersionTG100 Or udtSetting.intTGVer = cintVersionTG101 Then
                strTmp = SendCommandSingle(intNo, "AGL " & udtSetting.shtDispAngle)
                If InStr(UCase(strTmp), "ERROR") > 0 Or Len(strTmp) = 0 Then
                    intError = intError Or intErrorBit
                End If
            End If
            intErrorBit = intErrorBit * 2

            ' The sensor type step (bit 2048) is skipped entirely when blnIsEmission is True.
            If Not udtSetting.blnIsEmission Then
                'コンビネーションセンサー対応機種の場合
                If udtSetting.intTGVer = cintVersionTG102C Or udtSetting.intTGVer = cintVersionTG200C _
        Or udtSetting.intTGVer = cintVersionTG201C Or udtSetting.intTGVer = cintVersionTG300C _
        Or udtSetting.intTGVer = cintVersionTG301C Then

                    ' A bytSensor other than 0 or 1 sends nothing, and the ERROR preset sets bit
                    ' 2048.
                    strTmp = "ERROR"
                    Select Case udtSetting.bytSensor
                        Case 0
                            strTmp = SendCommandSingle(intNo, "STY COMBI")
                        Case 1
                            strTmp = SendCommandSingle(intNo, "STY SINGLE")
                    End Select
                    If InStr(UCase(strTmp), "ERROR") > 0 Then
                        intError = intError Or intErrorBit
                    End If
                End If
            End If
            intErrorBit = intErrorBit * 2

            ' Each combination field is reduced to 0 or 1: zero stays 0 and any other value
            ' becomes 1. For example, bytCombination 2 with bytCombinationType 0 sends "COMB 1 0".
            ' This is bit 4096, and only "NG:" in the reply marks a failure.
            If udtSetting.intTGVer = cintVersionCCTG200 Then
                strTmp = "NG:"
                If udtSetting.bytCombination = 0 Then
                    If udtSetting.bytCombinationType = 0 Then
                        strTmp = SendCommandSingle(intNo, "COMB 0 0")
                    Else
                        strTmp = SendCommandSingle(intNo, "COMB 0 1")
                    End If
                Else
                    If udtSetting.bytCombinationType = 0 Then
                        strTmp = SendCommandSingle(intNo, "COMB 1 0")
                    Else
                        strTmp = SendCommandSingle(intNo, "COMB 1 1")
                    End If
                End If
                If InStr(UCase(strTmp), "NG:") > 0 Then
                    intError = intError Or intErrorBit
                End If
            End If
            intErrorBit = intErrorBit * 2

            ' Bits 8192, 16384 and 32768 belong to config 81, 82 and 83. Each is sent only to
            ' cintVersionCCTG200, with the Double appended by the default string conversion.
            If udtSetting.intTGVer = cintVersionCCTG200 Then
                strTmp = "NG:"
                strTmp = SendCommandSingle(intNo, "config 81 " & udtSetting.dblCombiLinFullscale)
                If InStr(UCase(strTmp), "NG:") > 0 Then
                    intError = intError Or intErrorBit
                End If
            End If
            intErrorBit = intErrorBit * 2

            If udtSetting.intTGVer = cintVersionCCTG200 Then
                strTmp = "NG:"
                strTmp = SendCommandSingle(intNo, "config 82 " & udtSetting.dblCombiLogParameter)
                If InStr(UCase(strTmp), "NG:") > 0 Then
                    intError = intError Or intErrorBit
                End If
            End If
            intErrorBit = intErrorBit * 2


            If udtSetting.intTGVer = cintVersionCCTG200 Then
                strTmp = "NG:"
                strTmp = SendCommandSingle(intNo, "config 83 " & udtSetting.dblCombiLogmultiplier)
                If InStr(UCase(strTmp), "NG:") > 0 Then
                    intError = intError Or intErrorBit
                End If
            End If
            intErrorBit = intErrorBit * 2

            ' Bit 65536. A bytMeasureControl that is neither Normal nor Electric sends nothing,
            ' and the ERROR preset flags it.
            If udtSetting.intTGVer = cintVersionTG200C Or udtSetting.intTGVer = cintVersionCCTG100S _
        Or udtSetting.intTGVer = cintVersionTG200P Then
                strTmp = "ERROR"
                Select Case udtSetting.bytMeasureControl
                    Case eMeasureControl.Normal
                        strTmp = SendCommandSingle(intNo, "ECT NOR")
                    Case eMeasureControl.Electric
                        strTmp = SendCommandSingle(intNo, "ECT EXT")
                End Select
                If InStr(UCase(strTmp), "ERROR") > 0 Then
                    intError = intError Or intErrorBit
                End If
            End If
            intErrorBit = intErrorBit * 2

            ' Bit 131072 covers the averaging mode. Indexes 0 to 4 map to the five modes, and any
            ' other index is flagged without sending.
            If udtSetting.intTGVer = cintVersionTG200C Or udtSetting.intTGVer = cintVersionCCTG100S _
                    Or udtSetting.intTGVer = cintVersionTG200P Or udtSetting.intTGVer = cintVersionTG200 _
                    Or udtSetting.intTGVer = cintVersionTG102S Or udtSetting.intTGVer = cintVersionTG102C _
                    Or udtSetting.intTGVer = cintVersionTG201P Or udtSetting.intTGVer = cintVersionTG201C _
                    Or udtSetting.intTGVer = cintVersionTG300C Or udtSetting.intTGVer = cintVersionTG300P Then
                strTmp = "ERROR"
                Select Case udtSetting.bytAverageNumberIndex
                    Case 0
                        strTmp = SendCommandSingle(intNo, "AVE FASTEST")
                    Case 1
                        strTmp = SendCommandSingle(intNo, "AVE FAST")
                    Case 2
                        strTmp = SendCommandSingle(intNo, "AVE NORMAL")
                    Case 3
                        strTmp = SendCommandSingle(intNo, "AVE SLOW")
                    Case 4
                        strTmp = SendCommandSingle(intNo, "AVE USR")
                End Select
                If InStr(UCase(strTmp), "ERROR") > 0 Then
                    intError = intError Or intErrorBit
                End If
            End If
            intErrorBit = intErrorBit * 2

            ' The user averaging count is sent only when the user setting (index 4) is selected,
            ' and cintVersionTG102S and cintVersionTG102C are not in this list.
            If (udtSetting.intTGVer = cintVersionTG200C Or udtSetting.intTGVer = cintVersionTG200P _
                    Or udtSetting.intTGVer = cintVersionTG200 Or udtSetting.intTGVer = cintVersionTG201P _
                    Or udtSetting.intTGVer = cintVersionTG201C Or udtSetting.intTGVer = cintVersionTG300C _
                    Or udtSetting.intTGVer = cintVersionTG300P) _
                    And udtSetting.bytAverageNumberIndex = 4 Then
                strTmp = "ERROR"
                ' shtAverageNumberUser is appended to the same AVE USR words already sent in the
                ' previous step, and this step reports into bit 262144.
                strTmp = SendCommandSingle(intNo, "AVE USR " & udtSetting.shtAverageNumberUser)
                If InStr(UCase(strTmp), "ERROR") > 0 Then
                    intError = intError Or intErrorBit
                End If
            End If
            intErrorBit = intErrorBit * 2

            ' Bit 524288. dblUserSensitivity is sent unscaled here, while the SNS step below
            ' divides the same field by 100.
            If udtSetting.intTGVer = cintVersionTG201C Or udtSetting.intTGVer = cintVersionTG300C Then
                strTmp = "ERROR"
                strTmp = SendCommandSingle(intNo, "OFC SET " & udtSetting.dblUserSensitivity)
                If InStr(UCase(strTmp), "ERROR") > 0 Then
                    intError = intError Or intErrorBit
                End If
            End If
            intErrorBit = intErrorBit * 2

            ' The FIL1, FIL2 and SNS steps share one bit, since intErrorBit is not doubled between
            ' them.
            If udtSetting.intTGVer = cintVersionTG200 Then
                ' A value of -1 skips the command. Any other value is sent with two decimals, for
                ' example 1.5 becomes 1.50; the same rule applies to dblUserSensitivityFil2 below.
                If udtSetting.dblUserSensitivityFil1 <> -1 Then
                    strTmp = SendCommandSingle(intNo, "SNS FIL1 " & Format(udtSetting.dblUserSensitivityFil1, "0.00"))
                    If InStr(UCase(strTmp), "ERROR") > 0 Or Len(strTmp) = 0 Then
                        intError = intError Or intErrorBit
                    End If
                End If
            End If

            If udtSetting.intTGVer = cintVersionTG200 Then
                If udtSetting.dblUserSensitivityFil2 <> -1 Then
                    strTmp = SendCommandSingle(intNo, "SNS FIL2 " & Format(udtSetting.dblUserSensitivityFil2, "0.00"))
                    If InStr(UCase(strTmp), "ERROR") > 0 Or Len(strTmp) = 0 Then
                        intError = intError Or intErrorBit
                    End If
                End If
            End If

            If udtSetting.intTGVer = cintVersionCCTG200 Or udtSetting.intTGVer = cintVersionTG301C Then
                strTmp = "NG:"
                ' The field is divided by 100 before sending, so 150 goes out as "SNS 1.5". Only
                ' "NG:" counts as a failure here.
                strTmp = SendCommandSingle(intNo, "SNS " & udtSetting.dblUserSensitivity / 100)
                If InStr(UCase(strTmp), "NG:") > 0 Then
                    intError = intError Or intErrorBit
                End If
            End If
            intErrorBit = intErrorBit * 2


            'フィラメントの設定の調査
            If udtSetting.intTGVer = cintVersionTG200 Then
                ' A value of 9 sends nothing, 0 sends ON and every other value sends OFF;
                ' bytFilamentSP2 below follows the same mapping.
                If udtSetting.bytFilamentSP1 = 9 Then
                    '何もしない
                Else
                    If udtSetting.bytFilamentSP1 = 0 Then
                        strTmp = SendCommandSingle(intNo, "SP1 SET FIL ON")
                    Else
                        strTmp = SendCommandSingle(intNo, "SP1 SET FIL OFF")
                    End If
                    If InStr(UCase(strTmp), "ERROR") > 0 Or Len(strTmp) = 0 Then
                        intError = intError Or intErrorBit
                    End If
                End If
            End If
            ' Both filament steps and the discharge trigger step below share one bit, since intErrorBit
            ' is not doubled until after the discharge trigger step.
            If udtSetting.intTGVer = cintVersionTG200 Then
                If udtSetting.bytFilamentSP2 = 9 Then
                    '何もしない
                Else
                    If udtSetting.bytFilamentSP2 = 0 Then
                        strTmp = SendCommandSingle(intNo, "SP2 SET FIL ON")
                    Else
                        strTmp = SendCommandSingle(intNo, "SP2 SET FIL OFF")
                    End If
                    If InStr(UCase(strTmp), "ERROR") > 0 Or Len(strTmp) = 0 Then
                        intError = intError Or intErrorBit
                    End If
                End If
            End If


            ' The DCT step applies to cintVersionCCTG100S and cintVersionCCTG200. A
            ' bytDischargeTrigger that is neither OFF nor HV sends nothing, and the NG: preset
            ' sets the shared bit 2097152.
            If udtSetting.intTGVer = cintVersionCCTG100S Or udtSetting.intTGVer = cintVersionCCTG200 Then
                strTmp = "NG:"
                Select Case udtSetting.bytDischargeTrigger
                    Case eDischargeTrigger.OFF
                        strTmp = SendCommandSingle(intNo, "DCT OFF")
                    Case eDischargeTrigger.HV
                        strTmp = SendCommandSingle(intNo, "DCT HV")
                End Select
                If InStr(UCase(strTmp), "NG:") > 0 Then
                    intError = intError Or intErrorBit
                End If
            End If
            intErrorBit = intErrorBit * 2


            If udtSetting.intTGVer = cintVersionCCTG200 Then
                strTmp = "NG:"
                ' Bit 4194304. The first three numbers are fixed and only the last one varies:
                ' bytSP2Signal 1 gives "EXO 1 2 3 5", and any other value gives "EXO 1 2 3 4".
                strExoCommand = "EXO 1 2 3 "
                Select Case udtSetting.bytSP2Signal
                    Case 0
                        strExoCommand = strExoCommand & "4"
                    Case 1
                        strExoCommand = strExoCommand & "5"
                    Case Else
                        strExoCommand = strExoCommand & "4"
                End Select
                strTmp = SendCommandSingle(intNo, strExoCommand)
                If InStr(UCase(strTmp), "NG:") > 0 Then
                    intError = intError Or intErrorBit
                End If
            End If
            intErrorBit = intErrorBit * 2


            If udtSetting.intTGVer = cintVersionCCTG200 Then
                strTmp = "NG:"
                ' Bit 8388608, built the same way as EXO: bytSP2Logic 1 ends the command with 1,
                ' and any other value ends it with 0.
                strExolCommand = "EXOL 0 1 0 0 "
                Select Case udtSetting.bytSP2Logic
                    Case 0
                        strExolCommand = strExolCommand & "0"
                    Case 1
                        strExolCommand = strExolCommand & "1"
                    Case Else
                        strExolCommand = strExolCommand & "0"
                End Select
                strTmp = SendCommandSingle(intNo, strExolCommand)
                If InStr(UCase(strTmp), "NG:") > 0 Then
                    intError = intError Or intErrorBit
                End If
            End If
            intErrorBit = intErrorBit * 2


            ' Bit 16777216, for cintVersionTG301C only. A bytMeasON other than 0 or 1 sends
            ' nothing, and the NG: preset sets the bit.
            If udtSetting.intTGVer = cintVersionTG301C Then
                strTmp = "NG:"
                Select Case udtSetting.bytMeasON
                    Case 0
                        strTmp = SendCommandSingle(intNo, "MSS MEAS")
                    Case 1
                        strTmp = SendCommandSingle(intNo, "MSS VENT")
                End Select

                If InStr(UCase(strTmp), "NG:") > 0 Then
                    intError = intError Or intErrorBit
                End If
            End If
            intErrorBit = intErrorBit * 2

            ' The baud rate step is the last command sent and owns bit 33554432; intErrorBit is
            ' not doubled after it.
            If udtSetting.intTGVer = cintVersionTG201C Or udtSetting.intTGVer = cintVersionTG201P _
                    Or udtSetting.intTGVer = cintVersionTG300C Or udtSetting.intTGVer = cintVersionTG300P Then
                strTmp = "ERROR"
                strTmp = SendCommandSingle(intNo, "BPS " & udtSetting.intBaudRate)
                If InStr(UCase(strTmp), "ERROR") > 0 Then
                    intError = intError Or intErrorBit
                End If
            End If

            ' No step returns early, so once the range check has passed, the form is always
            ' enabled again and the read timeout restored before the mask is returned.
            Enabled = True
            SetReceiveTimeouts(cIntReadTimeout)
            Return intError
        End If
    End Function
#End Region
End Class

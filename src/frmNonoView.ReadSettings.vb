' Reads a gauge's current configuration over one of four numbered channels into a Settings
' structure. It sends a fixed sequence of query commands through SendCommandSingle and
' SendCommandTriple and parses each space-separated reply. The VER reply is parsed first and sets
' the model code in intTGVer; most later queries are gated on that code, so VER must stay first
' and GAS must come before GAS IUSR and GAS PUSR. Each queried item owns a bit in the returned
' Integer: the bit is set before the query and cleared only when a recognised reply is stored, and
' the mask is doubled between items. An empty reply to almost any command ends the sequence early,
' and the fields not yet read keep the defaults written at the start.
Partial Public Class frmNonoView
    Inherits System.Windows.Forms.Form

#Region "Form動作に関係ない関数"

    ' ================================================
    '   指定した番号のCOMポートから調整したい項目の各ポイントを読み込む関数 
    ' 
    '   引数
    '           ・[In]  intNo                   : 測定回路　0～3
    '           ・[ByRef]udtSetting             : 設定構造体
    '           ・[Optional(If True then just get Version)] blnVersionOnly  : Versionだけ取得 
    '           
    '   戻り値
    '           ・Integer                       : エラーが起こった設定項目をバイナリで表したもの()
    '                                             0ビット目から順に，NG、Serコマンドに対する応答がBusy　
    '                                               それ以上のビットはアイテムが増えると順に増えていく．ady，望外の応答，()アイテム数超え，文字数超過
    Private Function GetSettingSingle(ByVal intNo As Integer, ByRef udtSetting As TGViewer.modPublic.Settings, _
                                      Optional ByVal blnVersionOnly As Boolean = False) As Integer
        ' Channels outside 0 to 3 are rejected before any command is sent and before the structure
        ' is touched. Integer.MinValue is also the result for an unidentified model, so in both
        ' cases the caller sees a negative value.
        If intNo < 0 Or 3 < intNo Then Return Integer.MinValue
        Dim ReturnString() As String
        Dim intError As Integer = 0
        ' This is the mask for the item currently being queried. It starts at 1 for PRS UNIT and
        ' is doubled between items, so each bit position identifies an item. The position of a
        ' given item depends on which branches ran before it, as traced at the set-point sections.
        Dim intErrorBit As Integer = 1
        Dim intCount As Integer
        Dim strTemp As String
        '各パラメータの前に挿入されているヘッダを除去するための変数
        Dim TrimmedData(2) As String
        ' Holds the token compared in each Select Case. Most sections upper-case it first, but
        ' AEM, EMI and AGL compare the raw token, so those replies must match case exactly.
        Dim strCheck As String
        Dim dblbuff As Double
        'UserSensitivity専用
        Dim StartIndex1, StartIndex2 As Integer
        ' Working values for the SNS replies. Each is assigned before it is copied into the
        ' structure, so nothing carries over between calls.
        Dim dblFil1Sensitivity, dblFil2Sensitivity, dblSnsSensitivity As Double
        Dim strBuff As String

        ' Each field reset here is overwritten only when its query succeeds, so a model that skips
        ' a query, or a read that ends early, returns these defaults. intTGVer stays -1 when the
        ' VER reply is empty or unrecognised. bytMeasureControl, bytAverageNumberIndex,
        ' shtAverageNumberUser, intBaudRate, dblFactrySensitivity, bytSP2Signal and bytSP2Logic
        ' are not reset here, so when their query is skipped they keep whatever the caller passed
        ' in.
        udtSetting.intTGVer = -1             'TGの機種
        udtSetting.blnIsEmission = False         '管からの放出
        udtSetting.bytUnit = 0                       '圧力の単位
        udtSetting.shtToughModeTemp = 500       'タフモードのon/off
        udtSetting.dblSP1AtackPoint = 0         'SP1のアタックポイント
        udtSetting.dblSP1ReleasePoint = 0       'SP1のリリースポイント
        udtSetting.dblSP2AtackPoint = 0         'SP2のアタックポイント
        udtSetting.dblSP2ReleasePoint = 0       'SP2のリリースポイント
        udtSetting.bytGas = 0                        '測定ガス
        udtSetting.dblIon = 1                       'イオンのアイアール
        udtSetting.dblPirani = 1           'ピラニのアイアール
        udtSetting.strName = ""                 '名前
        udtSetting.shtEmission = 50                 'エミッション
        udtSetting.bytAnalog = 1                    'アナログ出力1
        udtSetting.bytAnalog2 = 1                   'アナログ出力2
        udtSetting.shtDispAngle = 0             '表示角
        udtSetting.bytDegas = 0                     '脱ガス
        udtSetting.shtLog = 0                       '全ログ
        udtSetting.bytSensor = 0                    '表示センサー
        udtSetting.bytCombination = 0           'コンビネーションレンジ
        udtSetting.bytCombinationType = 0       'コンビネーションタイプ
        udtSetting.dblTempSensorAdjust = 0      '温度センサーの補正
        udtSetting.dblFullScaleAdjust = 0           'フルスケール補正
        udtSetting.dblZeroOffsetAdjust = 0      'ゼロオフセット補正
        udtSetting.bytDischargeTrigger = 0      'ディスチャージトリガー
        udtSetting.dblCombiLinFullscale = 10        'コンビネーションリニア
        udtSetting.dblCombiLogParameter = 3.572  'コンビネーションログパラメータ
        udtSetting.dblCombiLogmultiplier = 0.778 'コンビネーションログマルチプライヤー
        udtSetting.dblUserSensitivity = 1           'ユーザーセンシティビティ
        udtSetting.bytMeasON = 0               '計測オン

        'VER
        strTemp = SendCommandSingle(intNo, "VER")
        ' intError starts at Integer.MinValue and becomes 0 only when a known model code is
        ' matched. Later steps only OR in and clear single low bits, so the sign bit from an
        ' unrecognised model survives to the return value. The ungated queries still run in that
        ' case.
        intError = Integer.MinValue


        ' The reply is split on single spaces, so consecutive spaces produce empty tokens and
        ' shift every index checked below.
        ReturnString = Split(strTemp, " ")
        If Len(strTemp) > 0 Then
            '[VER A B]　というコマンド構造の時．
            If UBound(ReturnString) >= 4 Then
                ' A valid VER reply needs at least five tokens, beginning with VER, and the model
                ' code in token 3. A shorter reply or another first token leaves intError at
                ' Integer.MinValue and the read continues.
                If UCase(ReturnString(0)) = "VER" Then
                    ' Only the first four characters of the model token are compared, so a token
                    ' such as "300CX" matches as "300C". Tokens of four characters or fewer are
                    ' compared whole.
                    If Len(ReturnString(3)) > 4 Then
                        strCheck = Mid(ReturnString(3), 1, 4)
                    Else
                        strCheck = ReturnString(3)
                    End If
                    ' Matching is case-insensitive because strCheck is upper-cased here. A code
                    ' not listed falls through, since there is no Case Else, and intTGVer stays
                    ' -1.
                    Select Case UCase(strCheck)
                        Case "100"
                            udtSetting.intTGVer = cintVersionTG100 '1.01.00.00
                            intError = 0
                        Case "101", "101S"
                            udtSetting.intTGVer = cintVersionTG101 '1.01.01.00
                            intError = 0
                        Case "102", "102S"
                            udtSetting.intTGVer = cintVersionTG102S  '1.01.02.00
                            intError = 0
                        Case "102C"
                            udtSetting.intTGVer = cintVersionTG102C  '1.01.02.01
                            intError = 0
                        Case "200C"
                            udtSetting.intTGVer = cintVersionTG200C '1.02.00.01
                            intError = 0
                        Case "100S"
                            udtSetting.intTGVer = cintVersionCCTG100S '2.01.00.00
                            intError = 0
                        ' "110S" maps to the same constant as "100S", so every later model check
                        ' treats the two alike.
                        Case "110S"
                            udtSetting.intTGVer = cintVersionCCTG100S '2.01.00.00
                            intError = 0
                        Case "200P"
                            udtSetting.intTGVer = cintVersionTG200P '1.02.00.02
                            intError = 0
                        Case "200"
                            ' The code "200" alone names two models, and token 1 decides between
                            ' them. This comparison is case-sensitive, unlike the model code
                            ' itself.
                            If ReturnString(1) = "ColdCathode" Then
                                udtSetting.intTGVer = cintVersionCCTG200 '2.02.00.00
                            Else
                                udtSetting.intTGVer = cintVersionTG200 '1.02.00.03
                            End If

                            intError = 0
                        Case "201C"
                            udtSetting.intTGVer = cintVersionTG201C '1.02.01.00
                            intError = 0
                        Case "201P"
                            udtSetting.intTGVer = cintVersionTG201P '1.02.01.01
                            intError = 0
                        Case "300C"
                            udtSetting.intTGVer = cintVersionTG300C '1.03.00.00
                            intError = 0
                        Case "301C"
                            udtSetting.intTGVer = cintVersionTG301C '1.03.01.00
                            intError = 0
                        Case "300P"
                            udtSetting.intTGVer = cintVersionTG300P '1.03.00.01
                            intError = 0
                    End Select
                Else
                    'Version更新コマンドに対する応答ではない．
                End If
            Else
                'VER A B　の形でなくVER A　等の応答があった時．
            End If

        Else
            ' An empty VER reply ends the read at once. The result is Integer.MinValue and every
            ' field keeps its default.
            GoTo ENDFUNC
        End If

        ' With blnVersionOnly set, the result is 0 for a recognised model and Integer.MinValue
        ' otherwise. Among the fields, only intTGVer has been read from the gauge.
        If blnVersionOnly Then GoTo ENDFUNC


        '-----------------------------------------------------------------
        'MOD
        strTemp = SendCommandSingle(intNo, "MOD")
        ' MOD owns no error bit. An unexpected reply is ignored, and only the MEAS state changes
        ' blnIsEmission.
        ReturnString = Split(strTemp, " ")
        If Len(strTemp) > 0 Then
            If UBound(ReturnString) = 1 Then
                If UCase(ReturnString(0)) = "MOD" Then
                    strCheck = UCase(ReturnString(1))
                    Select Case strCheck
                        Case "MEAS"      '測定中
                            udtSetting.blnIsEmission = True
                        ' STANDBY and PROGRAM leave blnIsEmission at its default False; listing
                        ' them only names the states.
                        Case "STANDBY"
                        Case "PROGRAM"
                    End Select
                Else
                    'MODに対する応答ではない．
                End If
            Else
                'MOD A B　の形でなくMOD　のみの応答があった時．
            End If
        Else
            ' An empty MOD reply ends the read with no bit set for MOD. The caller therefore
            ' receives what the VER step left, which is 0 for a recognised model, while every
            ' later field keeps its default.
            GoTo ENDFUNC
        End If

        '-----------------------------------------------------------------
        'PRS UNIT
        strTemp = SendCommandSingle(intNo, "PRS UNIT")
        ' Every item from here on follows one pattern. Its bit is set before parsing and cleared
        ' with And Not only when a recognised value is stored. A reply in an unexpected shape,
        ' with an unknown value or with the wrong leading token leaves the bit set without
        ' stopping the read. PRS UNIT uses bit value 1.
        intError = intError Or intErrorBit
        ReturnString = Split(strTemp, " ")
        If Len(strTemp) > 0 Then
            If UBound(ReturnString) = 1 Then
                If UCase(ReturnString(0)) = "PRS" Then
                    strCheck = UCase(ReturnString(1))
                    Select Case strCheck
                        Case "PA"        'Pa
                            ' bytUnit takes the ePressureUnit member named in the reply. Any other
                            ' unit name leaves the default 0 in place and bit 1 set.
                            udtSetting.bytUnit = ePressureUnit.Pa
                            intError = intError And Not intErrorBit
                        Case "TORR"      'Torr
                            udtSetting.bytUnit = ePressureUnit.Torr
                            intError = intError And Not intErrorBit
                        Case "MBAR"
                            udtSetting.bytUnit = ePressureUnit.mbar
                            intError = intError And Not intErrorBit
                    End Select
                Else
                    'PRSに対する応答ではない．
                End If
            Else
                'PRS A B　の形でなくPRS　のみの応答があった時．
            End If
        Else
            ' An empty reply stops the read with the PRS bit set. All later items keep their
            ' defaults, and their bits stay clear.
            GoTo ENDFUNC
        End If


        ' TGM uses bit value 2. The three P models skip TGM entirely, so for them this bit is
        ' never set and shtToughModeTemp keeps its default 500.
        intErrorBit *= 2
        'SP1，SP2のリリース，アタックポイントはDisplay上の単位に依存してしまっている．
        'そのため， Pa:Torrでの設定値が取得できない．コマンドで取得不能．


        '-----------------------------------------------------------------
        If udtSetting.intTGVer = cintVersionTG200P Or _
        udtSetting.intTGVer = cintVersionTG201P Or _
        udtSetting.intTGVer = cintVersionTG300P Then
            'TGM　をコマンド可能機種から削除
        Else
            'Tough gauge
            strTemp = SendCommandSingle(intNo, "TGM")
            ' TGM, unlike most items, has no early exit for an empty reply: the bit stays set and
            ' the read continues with the set points.
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                ' TG100 replies with four tokens and the temperature in token 3, and only 300,
                ' 500, 700 and 900 are accepted. A reply with any other token count ends the whole
                ' read with bit 2 still set.
                If udtSetting.intTGVer = cintVersionTG100 Then
                    '[TGM]というコマンド構造の時．
                    If UBound(ReturnString) = 3 Then
                        If UCase(ReturnString(0)) = "TGM" Then
                            strCheck = UCase(ReturnString(3))
                            Select Case strCheck
                                Case "300"
                                    udtSetting.shtToughModeTemp = 300
                                    intError = intError And Not intErrorBit
                                Case "500"
                                    udtSetting.shtToughModeTemp = 500
                                    intError = intError And Not intErrorBit
                                Case "700"
                                    udtSetting.shtToughModeTemp = 700
                                    intError = intError And Not intErrorBit
                                Case "900"
                                    udtSetting.shtToughModeTemp = 900
                                    intError = intError And Not intErrorBit
                            End Select
                        Else
                            'TGMに対する応答ではない．
                        End If
                    Else
                        '[TGM]，[TGM A B C D]以外の応答があった時．
                        GoTo ENDFUNC
                    End If


                ElseIf udtSetting.intTGVer = cintVersionTG200P Then
                    'TGMが存在しない時
                    intError = intError And Not intErrorBit
                ElseIf udtSetting.intTGVer = cintVersionTG201P Then
                    intError = intError And Not intErrorBit
                ElseIf udtSetting.intTGVer = cintVersionTG300P Then
                    'TGMが存在しない時
                    intError = intError And Not intErrorBit
                Else

                    ' Other models reply with two tokens. Any other count ends the whole read here
                    ' with bit 2 set, instead of just leaving the bit set as most items do.
                    If UBound(ReturnString) = 1 Then
                        If UCase(ReturnString(0)) = "TGM" Then
                            strCheck = UCase(ReturnString(1))
                            Select Case strCheck
                                Case "DISABLE", "OFF"
                                    ' DISABLE and OFF both store 0, so a temperature of 0 means
                                    ' tough mode is off. 600 is accepted only on this path, not
                                    ' for TG100.
                                    udtSetting.shtToughModeTemp = 0
                                    intError = intError And Not intErrorBit
                                Case "300"
                                    udtSetting.shtToughModeTemp = 300
                                    intError = intError And Not intErrorBit
                                Case "500"
                                    udtSetting.shtToughModeTemp = 500
                                    intError = intError And Not intErrorBit
                                Case "600"
                                    udtSetting.shtToughModeTemp = 600
                                    intError = intError And Not intErrorBit
                                Case "700"
                                    udtSetting.shtToughModeTemp = 700
                                    intError = intError And Not intErrorBit
                                Case "900"
                                    udtSetting.shtToughModeTemp = 900
                                    intError = intError And Not intErrorBit
                            End Select
                        Else
                            'TGMに対する応答ではない．
                        End If
                    Else
                        '[TGM]，[TGM A B C D]以外の応答があった時．
                        GoTo ENDFUNC
                    End If
                End If
            End If
        End If


        ' SP1 starts at bit value 4. The two branches below use different numbers of doublings.
        ' After the CCTG200/TG301C branch, GAS lands on 16; after the other branch it lands on
        ' 128. Every later item therefore sits three bit positions lower for those two models; for
        ' example, AGL is 1024 there and 8192 otherwise.
        intErrorBit *= 2
        'SP1
        If udtSetting.intTGVer = cintVersionCCTG200 Or udtSetting.intTGVer = cintVersionTG301C Then 'UIの表示に差があるため．他プログラムも必要なし(Config 64でPa,Torr同値になっているので)
            '手動で確認
            TrimmedData = SendCommandTriple(intNo, "SP1", 3)
            intError = intError Or intErrorBit
            ReturnString = Split(TrimmedData(0), " ")
            If Len(TrimmedData(0)) > 0 Then
                ' A first line with a single token is treated as a bare NG: reply. The bit stays
                ' set, and all four set points keep their default 0.
                If UBound(ReturnString) = 0 Then
                    'この形はNG:のみとして扱う
                Else
                    If UCase(ReturnString(0)) = "SP" Then
                        ReturnString = Split(TrimmedData(1), " ")
                        ' These tokens go to Double through VB's implicit string conversion, with
                        ' no IsNumeric test, unlike the per-point branch below.
                        udtSetting.dblSP1AtackPoint = ReturnString(2)
                        udtSetting.dblSP1ReleasePoint = ReturnString(4)

                        ReturnString = Split(TrimmedData(2), " ")
                        udtSetting.dblSP2AtackPoint = ReturnString(2)
                        udtSetting.dblSP2ReleasePoint = ReturnString(4)
                        intError = intError And Not intErrorBit

                    Else
                        'SP○　の形で応答されていない時
                    End If
                End If
            Else
                'ReturnStringのLengとしては0が返ったら終了．
                GoTo ENDFUNC
            End If
            ' The mask becomes 8, so the shared doubling after this If gives GAS the value 16.
            intErrorBit *= 2
        Else
            ' Other models query the four set points separately, each with its own bit: SP1 A is
            ' 4, SP1 R is 8, SP2 A is 16 and SP2 R is 32.
            strTemp = SendCommandSingle(intNo, "SP1 A")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                If UBound(ReturnString) = 4 Then
                    If UCase(ReturnString(0)) = "SP1" Then
                        ' The value arrives as two tokens, a mantissa and an exponent, which are
                        ' joined before the numeric check. For example, "1.0" and "E-03" give
                        ' "1.0E-03", stored as 0.001. If the joined text is not numeric, the
                        ' default 0 stays and the bit remains set.
                        If IsNumeric(ReturnString(2) & ReturnString(3)) Then
                            udtSetting.dblSP1AtackPoint = ReturnString(2) & ReturnString(3)
                            intError = intError And Not intErrorBit
                        End If
                    Else
                        'SP1に対する応答ではない．
                    End If
                Else
                    'SP A B　の形で応答されていない時．
                End If
            Else
                ' An empty reply to any of the four set-point queries ends the read with that
                ' point's bit set.
                GoTo ENDFUNC
            End If

            ' SP1 R uses bit value 8 and parses exactly as SP1 A does, storing the release point.
            intErrorBit *= 2
            strTemp = SendCommandSingle(intNo, "SP1 R")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                If UBound(ReturnString) = 4 Then
                    If UCase(ReturnString(0)) = "SP1" Then
                        If IsNumeric(ReturnString(2) & ReturnString(3)) Then
                            udtSetting.dblSP1ReleasePoint = ReturnString(2) & ReturnString(3)
                            intError = intError And Not intErrorBit
                        End If
                    Else
                        'SP1に対する応答ではない．
                    End If
                Else
                    'SP A B　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If

            intErrorBit *= 2
            strTemp = SendCommandSingle(intNo, "SP2 A")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                If UBound(ReturnString) = 4 Then
                    If UCase(ReturnString(0)) = "SP2" Then
                        If IsNumeric(ReturnString(2) & ReturnString(3)) Then
                            udtSetting.dblSP2AtackPoint = ReturnString(2) & ReturnString(3)
                            intError = intError And Not intErrorBit
                        End If
                    Else
                        'SP2に対する応答ではない．
                    End If
                Else
                    'SP A B　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If

            intErrorBit *= 2
            strTemp = SendCommandSingle(intNo, "SP2 R")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                If UBound(ReturnString) = 4 Then
                    If UCase(ReturnString(0)) = "SP2" Then
                        If IsNumeric(ReturnString(2) & ReturnString(3)) Then
                            udtSetting.dblSP2ReleasePoint = ReturnString(2) & ReturnString(3)
                            intError = intError And Not intErrorBit
                        End If
                    Else
                        'SP2に対する応答ではない．
                    End If
                Else
                    'SP A B　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If
            ' The mask becomes 64 here and 128 after the shared doubling below, which is where GAS
            ' sits for these models.
            intErrorBit *= 2
        End If
        ' This doubling applies after both set-point branches and fixes where GAS and every later
        ' item fall.
        intErrorBit *= 2

        '-----------------------------------------------------------------
        'GAS
        If udtSetting.intTGVer = cintVersionTG102S Or _
        udtSetting.intTGVer = cintVersionTG102C Or _
        udtSetting.intTGVer = cintVersionTG200C Or _
        udtSetting.intTGVer = cintVersionTG200P Or _
        udtSetting.intTGVer = cintVersionTG200 Or _
        udtSetting.intTGVer = cintVersionTG201P Or _
        udtSetting.intTGVer = cintVersionTG201C Or _
        udtSetting.intTGVer = cintVersionTG300C Or _
        udtSetting.intTGVer = cintVersionTG301C Or _
        udtSetting.intTGVer = cintVersionTG300P Then
            ' GAS is sent only to the listed models. The others, including TG100, TG101, CCTG100S
            ' and CCTG200, keep bytGas 0 with the bit clear.
            strTemp = SendCommandSingle(intNo, "GAS")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                ' Three or four tokens are accepted, and only the gas name in token 1 is used. N2,
                ' AR, H2 and USR map to 0, 1, 2 and 5. Any other name leaves bytGas at 0, which
                ' can be told apart from N2 only by the bit.
                If UBound(ReturnString) = 2 Or UBound(ReturnString) = 3 Then
                    If UCase(ReturnString(0)) = "GAS" Then
                        strCheck = UCase(ReturnString(1))
                        Select Case strCheck
                            Case "N2"
                                udtSetting.bytGas = 0
                                intError = intError And Not intErrorBit
                            Case "AR"
                                udtSetting.bytGas = 1
                                intError = intError And Not intErrorBit
                            Case "H2"
                                udtSetting.bytGas = 2
                                intError = intError And Not intErrorBit
                            Case "USR"
                                ' The value 5 is what the GAS IUSR and GAS PUSR conditions test,
                                ' so those queries depend on this result.
                                udtSetting.bytGas = 5
                                intError = intError And Not intErrorBit
                        End Select
                    Else
                        'GASに対する応答ではない．
                    End If
                Else
                    'GAS　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If
        End If

        intErrorBit *= 2
        'GAS IUSR
        If (udtSetting.intTGVer = cintVersionTG102S Or _
        udtSetting.intTGVer = cintVersionTG102C Or _
        udtSetting.intTGVer = cintVersionTG200C Or _
        udtSetting.intTGVer = cintVersionTG200 Or _
        udtSetting.intTGVer = cintVersionTG201C Or _
        udtSetting.intTGVer = cintVersionTG300C Or _
        udtSetting.intTGVer = cintVersionTG301C) And _
        udtSetting.bytGas = 5 Then
            ' Runs only when GAS reported USR on one of the listed models. Otherwise dblIon keeps
            ' its default 1 and this bit stays clear.
            strTemp = SendCommandSingle(intNo, "GAS IUSR")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                If UBound(ReturnString) = 2 Then
                    If UCase(ReturnString(0)) = "GAS" Then
                        ' The factor comes from token 2 of a three-token reply. A non-numeric
                        ' token leaves the default 1 and the bit set.
                        If IsNumeric(ReturnString(2)) Then
                            udtSetting.dblIon = ReturnString(2)
                            intError = intError And Not intErrorBit
                        End If
                    Else
                        'GASに対する応答ではない．
                    End If
                Else
                    'GAS -　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If
        End If

        intErrorBit *= 2
        'GAS PUSR
        If (udtSetting.intTGVer = cintVersionTG102C Or _
        udtSetting.intTGVer = cintVersionTG200C Or _
        udtSetting.intTGVer = cintVersionTG200P Or _
        udtSetting.intTGVer = cintVersionTG201C Or _
        udtSetting.intTGVer = cintVersionTG201P Or _
        udtSetting.intTGVer = cintVersionTG300C Or _
        udtSetting.intTGVer = cintVersionTG301C Or _
        udtSetting.intTGVer = cintVersionTG300P) And _
            udtSetting.bytGas = 5 Then
            ' Gated like IUSR, but on a different list: TG200P, TG201P and TG300P read the Pirani
            ' factor but not the ion factor, and TG102S and TG200 read only the ion factor.
            strTemp = SendCommandSingle(intNo, "GAS PUSR")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                If UBound(ReturnString) = 2 Then
                    If UCase(ReturnString(0)) = "GAS" Then
                        If IsNumeric(ReturnString(2)) Then
                            udtSetting.dblPirani = ReturnString(2)
                            intError = intError And Not intErrorBit
                        End If
                    Else
                        'GASに対する応答ではない．
                    End If
                Else
                    'GAS　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If
        End If

        intErrorBit *= 2
        'DVN
        '音源への対応で使用される予定．
        If udtSetting.intTGVer <> cintVersionCCTG200 And udtSetting.intTGVer <> cintVersionTG301C Then
            'DVN
            strTemp = SendCommandSingle(intNo, "DVN")
            ' DVN is skipped for CCTG200 and TG301C, so for them strName stays empty and the bit
            ' stays clear.
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                ' At least two tokens are required; a bare "DVN" leaves the bit set.
                If UBound(ReturnString) >= 1 Then
                    If UCase(ReturnString(0)) = "DVN" Then
                        ' A reply of DVN ERROR, in any letter case, leaves strName empty and the
                        ' bit set.
                        If UCase(ReturnString(1)) <> "ERROR" Then
                            udtSetting.strName = ReturnString(1)
                            ' Tokens after the first are rejoined with single spaces. Split kept
                            ' empty tokens for repeated spaces, so the name is restored as sent:
                            ' "DVN Line  A" gives "Line  A".
                            For intCount = 2 To UBound(ReturnString)
                                udtSetting.strName = udtSetting.strName & " " & ReturnString(intCount)
                            Next
                            'NO Nameの場合は空白にする．
                            If UCase(udtSetting.strName) = "NO NAME" Then
                                udtSetting.strName = ""
                            End If
                            intError = intError And Not intErrorBit

                        Else
                            'DVNコマンドに対してError応答が返ってきた時
                        End If
                    Else
                        'DVNに対する応答ではない時．
                    End If
                Else
                    'DVN　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If
        End If

        ' Models in neither the AEM list nor the EMI list, such as CCTG100S, CCTG200 and the P
        ' models, send neither command and keep shtEmission 50 with this bit clear.
        intErrorBit *= 2
        'AEM
        If udtSetting.intTGVer = cintVersionTG102C Or _
        udtSetting.intTGVer = cintVersionTG200C Or _
        udtSetting.intTGVer = cintVersionTG201C Or _
        udtSetting.intTGVer = cintVersionTG300C Or _
        udtSetting.intTGVer = cintVersionTG301C Then
            ' For the AEM models the default becomes 1 instead of 50, so a reply that matches
            ' neither OFF nor ON leaves the value reading as on, with the bit set.
            udtSetting.shtEmission = 1
            strTemp = SendCommandSingle(intNo, "AEM")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                If UBound(ReturnString) = 1 Then
                    If UCase(ReturnString(0)) = "AEM" Then
                        ' The token is not upper-cased, so only the exact upper-case forms OFF and
                        ' ON are accepted.
                        strCheck = ReturnString(1)
                        Select Case strCheck
                            Case "OFF"
                                udtSetting.shtEmission = 0
                                intError = intError And Not intErrorBit
                            Case "ON"
                                udtSetting.shtEmission = 1
                                intError = intError And Not intErrorBit
                            Case Else
                                '応答OFF，ON以外がきた時．
                        End Select
                    Else
                        ' AEMに対する応答ではない．
                    End If
                Else
                    ' AEM A B の形で応答されていない時．
                    '[AEM]　の応答しか返ってこなかった時．
                End If
            Else
                GoTo ENDFUNC

            End If

        ElseIf udtSetting.intTGVer = cintVersionTG100 Or _
            udtSetting.intTGVer = cintVersionTG101 Or _
            udtSetting.intTGVer = cintVersionTG102S Or _
            udtSetting.intTGVer = cintVersionTG200 Then   '100,101,102
            ' For TG102S the default becomes 0 before EMI is sent, so an unrecognised reply on
            ' that model reads the same as AUTO. TG100, TG101 and TG200 keep 50.
            If udtSetting.intTGVer = cintVersionTG102S Then
                udtSetting.shtEmission = 0  '102はEmissionが付加されたコマンド　
            End If
            strTemp = SendCommandSingle(intNo, "EMI")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                If UBound(ReturnString) = 1 Then
                    If UCase(ReturnString(0)) = "EMI" Then
                        strCheck = ReturnString(1)
                        ' Numeric replies are stored as the number itself, and AUTO is stored as
                        ' 0. The comparison is case-sensitive, so "auto" is not accepted.
                        Select Case strCheck
                            Case "50"
                                udtSetting.shtEmission = 50
                                intError = intError And Not intErrorBit
                            Case "1000"
                                udtSetting.shtEmission = 1000
                                intError = intError And Not intErrorBit
                            Case "28"
                                udtSetting.shtEmission = 28
                                intError = intError And Not intErrorBit
                            Case "5000"
                                udtSetting.shtEmission = 5000
                                intError = intError And Not intErrorBit
                            Case "42"
                                udtSetting.shtEmission = 42
                                intError = intError And Not intErrorBit
                            Case "2500"
                                udtSetting.shtEmission = 2500
                                intError = intError And Not intErrorBit
                            Case "AUTO"
                                udtSetting.shtEmission = 0  'Old Sensor
                                intError = intError And Not intErrorBit
                        End Select
                    Else
                        'EMIに対する応答ではない．
                    End If
                Else
                    'EMI　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If
        End If

        intErrorBit *= 2
        'OUT 1
        If udtSetting.intTGVer = cintVersionTG100 Then   '100
            ' Only TG100 starts bytAnalog at 0; every other model keeps the default 1 when OUT
            ' fails.
            udtSetting.bytAnalog = 0
        End If
        ' OUT is sent to every model, including one whose VER reply was not recognised.
        strTemp = SendCommandSingle(intNo, "OUT")
        intError = intError Or intErrorBit
        ReturnString = Split(strTemp, " ")
        If Len(strTemp) > 0 Then
            ' Word and digit forms are both accepted and map to the same index from 0 to 4, so
            ' "LOG" and "2" both store 2.
            If UBound(ReturnString) >= 1 Then
                If UCase(ReturnString(0)) = "OUT" Then
                    strCheck = UCase(ReturnString(1))
                    Select Case strCheck
                        Case "MAN", "0"
                            udtSetting.bytAnalog = 0
                            intError = intError And Not intErrorBit
                        Case "EXP", "1"
                            udtSetting.bytAnalog = 1
                            intError = intError And Not intErrorBit
                        Case "LOG", "2"
                            udtSetting.bytAnalog = 2
                            intError = intError And Not intErrorBit
                        Case "LIN", "3"
                            udtSetting.bytAnalog = 3
                            intError = intError And Not intErrorBit
                        Case "NON", "4"
                            udtSetting.bytAnalog = 4
                            intError = intError And Not intErrorBit
                    End Select

                    '[Out3]のコマンドの存在
                    If udtSetting.intTGVer = cintVersionCCTG200 Then
                        ' For CCTG200 the second analog output's mode is read from token 2, so
                        ' this model's reply needs at least three tokens. Both outputs share the
                        ' OUT bit, so a recognised value in either one clears it.
                        strCheck = UCase(ReturnString(2))
                        Select Case strCheck
                            Case "MAN", "0"
                                udtSetting.bytAnalog2 = 0
                                intError = intError And Not intErrorBit
                            Case "EXP", "1"
                                udtSetting.bytAnalog2 = 1
                                intError = intError And Not intErrorBit
                            Case "LOG", "2"
                                udtSetting.bytAnalog2 = 2
                                intError = intError And Not intErrorBit
                            Case "LIN", "3"
                                udtSetting.bytAnalog2 = 3
                                intError = intError And Not intErrorBit
                            Case "NON", "4"
                                udtSetting.bytAnalog2 = 4
                                intError = intError And Not intErrorBit
                        End Select
                    End If
                Else
                    '応答OUTコマンドに対する応答ではない場合，手動で確認
                End If
            Else
                ' OUT  の形で応答されていない時．

            End If
        Else
            GoTo ENDFUNC
        End If

        intErrorBit *= 2
        'AGL　手動で確認
        If udtSetting.intTGVer = cintVersionTG100 Or _
        udtSetting.intTGVer = cintVersionTG101 Then   '100,101
            ' AGL is sent only to TG100 and TG101. Other models keep a display angle of 0.
            strTemp = SendCommandSingle(intNo, "AGL")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                If UBound(ReturnString) = 1 Then
                    If UCase(ReturnString(0)) = "AGL" Then
                        ' The raw token is compared, so only 0, 90, 180 and 270 are accepted; any
                        ' other angle leaves 0 and the bit set.
                        strCheck = ReturnString(1)
                        Select Case strCheck
                            Case "0"
                                udtSetting.shtDispAngle = 0
                                intError = intError And Not intErrorBit
                            Case "90"
                                udtSetting.shtDispAngle = 90
                                intError = intError And Not intErrorBit
                            Case "180"
                                udtSetting.shtDispAngle = 180
                                intError = intError And Not intErrorBit
                            Case "270"
                                udtSetting.shtDispAngle = 270
                                intError = intError And Not intErrorBit
                        End Select
                    Else
                        'AGLに対する応答ではない．
                    End If
                Else
                    'AGL　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If
        End If


        ' These two doublings in a row leave one bit position that no item ever sets: 16384 on the
        ' usual path, or 2048 for CCTG200 and TG301C. STY uses the next position.
        intErrorBit *= 2
        intErrorBit *= 2
        'STY
        If udtSetting.intTGVer = cintVersionTG102C Or _
        udtSetting.intTGVer = cintVersionTG200C Or _
        udtSetting.intTGVer = cintVersionTG201C Or _
        udtSetting.intTGVer = cintVersionTG300C Or _
        udtSetting.intTGVer = cintVersionTG301C Then
            ' STY is sent only to the C models. COMBI stores 0 and SINGLE stores 1, and other
            ' models keep bytSensor 0.
            strTemp = SendCommandSingle(intNo, "STY")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                If UBound(ReturnString) = 1 Then
                    If UCase(ReturnString(0)) = "STY" Then
                        strCheck = UCase(ReturnString(1))
                        Select Case strCheck
                            Case "COMBI"
                                udtSetting.bytSensor = 0
                                intError = intError And Not intErrorBit
                            Case "SINGLE"
                                udtSetting.bytSensor = 1
                                intError = intError And Not intErrorBit
                        End Select
                    Else
                        'STYに対する応答ではない．
                    End If
                Else
                    'STY　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If
        End If

        intErrorBit *= 2
        'COMB
        If udtSetting.intTGVer = cintVersionCCTG200 Then
            ' COMB is sent only to CCTG200 and needs exactly three tokens, with each value written
            ' without a space, as in "1(ON)". The on/off half and the LIN/LOG half share one bit,
            ' so a recognised value in either clears it.
            strTemp = SendCommandSingle(intNo, "COMB")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                If UBound(ReturnString) = 2 Then
                    If UCase(ReturnString(0)) = "COMB" Then
                        strCheck = UCase(ReturnString(1))
                        Select Case strCheck
                            Case "0(OFF)"
                                udtSetting.bytCombination = 0
                                intError = intError And Not intErrorBit
                            Case "1(ON)"
                                udtSetting.bytCombination = 1
                                intError = intError And Not intErrorBit
                            Case Else
                                '応答0（OFF）,1  (ON)以外
                        End Select

                        ' Token 2 gives the combination type. Only "0(LIN)" and "1(LOG)" are
                        ' accepted; anything else leaves bytCombinationType 0.
                        strCheck = UCase(ReturnString(2))
                        Select Case strCheck
                            Case "0(LIN)"
                                udtSetting.bytCombinationType = 0
                                intError = intError And Not intErrorBit
                            Case "1(LOG)"
                                udtSetting.bytCombinationType = 1
                                intError = intError And Not intErrorBit
                            Case Else
                                '応答0（LIN）,1  (LOG)以外
                        End Select
                    Else
                        'COMBに対する応答ではない
                    End If
                Else
                    'COMB　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If
        End If

        intErrorBit *= 2
        'configコマンドの入手
        If udtSetting.intTGVer = cintVersionCCTG200 Then
            'CONFIG 81
            TrimmedData = SendCommandTriple(intNo, "config 81", 2)
            ' The three config reads share this one bit. Each sets it again before parsing, so its
            ' final state reflects only config 83, and a failure in 81 or 82 is hidden when 83
            ' succeeds. With a count of 2, element 0 carries the status and element 1 carries the
            ' value.
            intError = intError Or intErrorBit
            ReturnString = Split(TrimmedData(0), " ")
            If Len(TrimmedData(0)) > 0 Then
                ' Any first token other than NG: counts as success. The value is the first token
                ' of element 1, converted implicitly to Double; on NG:, the defaults 10, 3.572 and
                ' 0.778 stay.
                If UCase(ReturnString(0)) <> "NG:" Then
                    ReturnString = Split(TrimmedData(1), " ")
                    udtSetting.dblCombiLinFullscale = ReturnString(0)
                    intError = intError And Not intErrorBit
                End If
            Else
                GoTo ENDFUNC
            End If

            'CONFIG 82
            TrimmedData = SendCommandTriple(intNo, "config 82", 2)
            intError = intError Or intErrorBit
            ReturnString = Split(TrimmedData(0), " ")
            If Len(TrimmedData(0)) > 0 Then
                If UCase(ReturnString(0)) <> "NG:" Then
                    ReturnString = Split(TrimmedData(1), " ")
                    udtSetting.dblCombiLogParameter = ReturnString(0)
                    intError = intError And Not intErrorBit
                End If
            Else
                GoTo ENDFUNC
            End If

            'CONFIG 83
            TrimmedData = SendCommandTriple(intNo, "config 83", 2)
            intError = intError Or intErrorBit
            ReturnString = Split(TrimmedData(0), " ")
            If Len(TrimmedData(0)) > 0 Then
                If UCase(ReturnString(0)) <> "NG:" Then
                    ReturnString = Split(TrimmedData(1), " ")
                    udtSetting.dblCombiLogmultiplier = ReturnString(0)
                    intError = intError And Not intErrorBit
                End If
            Else
                GoTo ENDFUNC
            End If

        End If

        intErrorBit *= 2
        'PRN　TEMP
        If udtSetting.intTGVer = cintVersionTG102C Or _
        udtSetting.intTGVer = cintVersionTG200C Or _
        udtSetting.intTGVer = cintVersionTG200P Or _
        udtSetting.intTGVer = cintVersionTG201P Or _
        udtSetting.intTGVer = cintVersionTG201C Or _
        udtSetting.intTGVer = cintVersionTG300C Or _
        udtSetting.intTGVer = cintVersionTG300P Then
            ' PRN TEMP is sent to the listed models. TG301C reads the same setting through config
            ' 21 below, and all other models keep 0.
            strTemp = SendCommandSingle(intNo, "PRN TEMP")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                ' A four-token reply joins the mantissa and exponent tokens as the set points do;
                ' a three-token reply uses token 2 alone. No other count is accepted.
                If UBound(ReturnString) = 3 Then
                    If UCase(ReturnString(0)) = "PRN" Then
                        If IsNumeric(ReturnString(2) & ReturnString(3)) Then
                            udtSetting.dblTempSensorAdjust = ReturnString(2) & ReturnString(3)
                            intError = intError And Not intErrorBit
                        End If
                    Else
                        'PRN　に対する応答ではない．
                    End If
                ElseIf UBound(ReturnString) = 2 Then
                    If UCase(ReturnString(0)) = "PRN" Then
                        If IsNumeric(ReturnString(2)) Then
                            udtSetting.dblTempSensorAdjust = ReturnString(2)
                            intError = intError And Not intErrorBit
                        End If
                    Else
                        'PRN　に対する応答ではない．
                    End If
                Else
                    'PRN　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If

        ElseIf udtSetting.intTGVer = cintVersionTG301C Then
            ' TG301C takes this value from config 21, with the same NG: check and first-token
            ' extraction as the config 81 read.
            TrimmedData = SendCommandTriple(intNo, "config 21", 2)
            intError = intError Or intErrorBit
            ReturnString = Split(TrimmedData(0), " ")
            If Len(TrimmedData(0)) > 0 Then
                '[config #]　というコマンド構造の時．
                If UCase(ReturnString(0)) <> "NG:" Then
                    ReturnString = Split(TrimmedData(1), " ")
                    udtSetting.dblTempSensorAdjust = ReturnString(0)
                    intError = intError And Not intErrorBit
                End If
            Else
                GoTo ENDFUNC
            End If
        End If

        intErrorBit *= 2
        'PRN　FULL
        If udtSetting.intTGVer = cintVersionTG102C Or _
        udtSetting.intTGVer = cintVersionTG200C Or _
        udtSetting.intTGVer = cintVersionTG200P Or _
        udtSetting.intTGVer = cintVersionTG201P Or _
        udtSetting.intTGVer = cintVersionTG201C Or _
        udtSetting.intTGVer = cintVersionTG300C Or _
        udtSetting.intTGVer = cintVersionTG300P Then
            ' PRN FULL accepts only a three-token reply with a numeric token 2.
            strTemp = SendCommandSingle(intNo, "PRN FULL")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                If UBound(ReturnString) = 2 Then
                    If UCase(ReturnString(0)) = "PRN" Then
                        If IsNumeric(ReturnString(2)) Then
                            udtSetting.dblFullScaleAdjust = ReturnString(2)
                            intError = intError And Not intErrorBit
                        End If
                    Else
                        ' PRN　に対する応答ではない．
                    End If
                Else
                    'PRN　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If

        ElseIf udtSetting.intTGVer = cintVersionTG301C Then
            TrimmedData = SendCommandTriple(intNo, "config 27", 2)           '配列1番目に入る
            intError = intError Or intErrorBit
            ReturnString = Split(TrimmedData(0), " ")
            If Len(TrimmedData(0)) > 0 Then
                If UCase(ReturnString(0)) <> "NG:" Then
                    ' The first token of the second reply line is taken directly from Split and
                    ' converted implicitly to Double.
                    udtSetting.dblFullScaleAdjust = Split(TrimmedData(1), " ")(0)
                    intError = intError And Not intErrorBit
                End If
            Else
                GoTo ENDFUNC
            End If
        End If

        intErrorBit *= 2
        'PRN ZERO
        If udtSetting.intTGVer = cintVersionTG102C Or _
            udtSetting.intTGVer = cintVersionTG200C Or _
            udtSetting.intTGVer = cintVersionTG200P Or _
            udtSetting.intTGVer = cintVersionTG201P Or _
            udtSetting.intTGVer = cintVersionTG201C Or _
            udtSetting.intTGVer = cintVersionTG300C Or _
            udtSetting.intTGVer = cintVersionTG300P Then
            ' PRN ZERO accepts only the four-token form, mantissa plus exponent, unlike PRN TEMP,
            ' which also takes three tokens.
            strTemp = SendCommandSingle(intNo, "PRN ZERO")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                If UBound(ReturnString) = 3 Then
                    If UCase(ReturnString(0)) = "PRN" Then
                        If IsNumeric(ReturnString(2) & ReturnString(3)) Then
                            udtSetting.dblZeroOffsetAdjust = ReturnString(2) & ReturnString(3)
                            intError = intError And Not intErrorBit
                        End If
                    Else
                        'PRN　に対する応答ではない．
                    End If
                Else
                    'PRN　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If

        ElseIf udtSetting.intTGVer = cintVersionTG301C Then
            ' TG301C reads the zero offset from config 26, parsed the same way as config 21 and
            ' config 27.
            TrimmedData = SendCommandTriple(intNo, "config 26", 2)           'config#の使用
            intError = intError Or intErrorBit
            ReturnString = Split(TrimmedData(0), " ")
            If Len(TrimmedData(0)) > 0 Then
                If UCase(ReturnString(0)) <> "NG:" Then
                    ReturnString = Split(TrimmedData(1), " ")
                    udtSetting.dblZeroOffsetAdjust = ReturnString(0)
                    intError = intError And Not intErrorBit
                End If
            Else
                GoTo ENDFUNC
            End If
        End If

        intErrorBit *= 2
        'ECT
        If udtSetting.intTGVer = cintVersionTG200C Or _
        udtSetting.intTGVer = cintVersionCCTG100S Or _
        udtSetting.intTGVer = cintVersionTG200P Then   '100では使用できない
            ' ECT is sent only to TG200C, CCTG100S and TG200P. bytMeasureControl is not reset at
            ' the start, so other models keep the caller's value.
            strTemp = SendCommandSingle(intNo, "ECT")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                If UBound(ReturnString) = 1 Then
                    If UCase(ReturnString(0)) = "ECT" Then
                        strCheck = UCase(ReturnString(1))
                        Select Case strCheck
                            Case "NOR"
                                ' NOR and EXT map to the two eMeasureControl members; any other
                                ' reply leaves the field unchanged and the bit set.
                                udtSetting.bytMeasureControl = eMeasureControl.Normal
                                intError = intError And Not intErrorBit
                            Case "EXT"
                                udtSetting.bytMeasureControl = eMeasureControl.Electric
                                intError = intError And Not intErrorBit
                        End Select
                    Else
                        'ECTに対する応答ではない．
                    End If
                Else
                    'ECT　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If
        End If

        intErrorBit *= 2
        'AVE
        If udtSetting.intTGVer = cintVersionTG200C Or _
        udtSetting.intTGVer = cintVersionCCTG100S Or _
        udtSetting.intTGVer = cintVersionTG200P Or _
        udtSetting.intTGVer = cintVersionTG200 Or _
        udtSetting.intTGVer = cintVersionTG102C Or _
        udtSetting.intTGVer = cintVersionTG102S Or _
        udtSetting.intTGVer = cintVersionTG201P Or _
        udtSetting.intTGVer = cintVersionTG201C Or _
        udtSetting.intTGVer = cintVersionTG300C Or _
        udtSetting.intTGVer = cintVersionTG300P Then
            ' AVE needs exactly three tokens. The speed name in token 1 becomes an index from 0 to
            ' 4, with USR meaning a user-defined count read by the next query.
            strTemp = SendCommandSingle(intNo, "AVE")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                If UBound(ReturnString) = 2 Then
                    If UCase(ReturnString(0)) = "AVE" Then
                        strCheck = UCase(ReturnString(1))
                        Select Case strCheck
                            Case "FASTEST"
                                udtSetting.bytAverageNumberIndex = 0
                                intError = intError And Not intErrorBit
                            Case "FAST"
                                udtSetting.bytAverageNumberIndex = 1
                                intError = intError And Not intErrorBit
                            Case "NORMAL"
                                udtSetting.bytAverageNumberIndex = 2
                                intError = intError And Not intErrorBit
                            Case "SLOW"
                                udtSetting.bytAverageNumberIndex = 3
                                intError = intError And Not intErrorBit
                            Case "USR"
                                udtSetting.bytAverageNumberIndex = 4
                                intError = intError And Not intErrorBit
                        End Select
                    Else
                        'AVEに対する応答ではない．
                    End If
                Else
                    'AVE　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If
        End If
        'AVE USRを別にしておく理由としては
        '1.00のVerを既に持っている人に対してエラーとしてユーザーに通知するとOut3 AVEコマンドが配列の0を
        'さすため，そこでエラーがユーザーに通知されてしまう．よって分けておく．
        intErrorBit *= 2
        'AVE USR
        If udtSetting.intTGVer = cintVersionTG200C Or _
        udtSetting.intTGVer = cintVersionTG200P Or _
        udtSetting.intTGVer = cintVersionTG200 Or _
        udtSetting.intTGVer = cintVersionTG201P Or _
        udtSetting.intTGVer = cintVersionTG201C Or _
        udtSetting.intTGVer = cintVersionTG300C Or _
        udtSetting.intTGVer = cintVersionTG300P Then
            ' AVE USR GET needs exactly three tokens with USR in token 1. Token 2 is converted
            ' implicitly to shtAverageNumberUser without a numeric test.
            strTemp = SendCommandSingle(intNo, "AVE USR GET")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                If UBound(ReturnString) = 2 Then
                    If UCase(ReturnString(0)) = "AVE" Then
                        strCheck = UCase(ReturnString(1))
                        Select Case strCheck
                            Case "USR"
                                udtSetting.shtAverageNumberUser = ReturnString(2)
                                intError = intError And Not intErrorBit
                        End Select
                    Else
                        'AVE　に対する応答ではない．
                    End If
                Else
                    'AVE　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If
        End If

        intErrorBit *= 2
        'BPS
        If udtSetting.intTGVer = cintVersionTG201C Or _
        udtSetting.intTGVer = cintVersionTG201P Or _
        udtSetting.intTGVer = cintVersionTG300C Or _
        udtSetting.intTGVer = cintVersionTG300P Then
            ' BPS is sent only to TG201C, TG201P, TG300C and TG300P. Rates other than 38400, 19200
            ' and 9600 leave intBaudRate at the caller's value with the bit set.
            strTemp = SendCommandSingle(intNo, "BPS")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                If UBound(ReturnString) = 1 Then
                    If UCase(ReturnString(0)) = "BPS" Then
                        strCheck = UCase(ReturnString(1))
                        Select Case strCheck
                            Case "38400"
                                udtSetting.intBaudRate = 38400
                                intError = intError And Not intErrorBit
                            Case "19200"
                                udtSetting.intBaudRate = 19200
                                intError = intError And Not intErrorBit
                            Case "9600"
                                udtSetting.intBaudRate = 9600
                                intError = intError And Not intErrorBit
                        End Select
                    Else
                        'BPSに対する応答ではない．
                    End If
                Else
                    'BPS　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If
        End If

        intErrorBit *= 2
        '-----------------------------------------------------------------
        'OFC
        If udtSetting.intTGVer = cintVersionTG201C Or _
        udtSetting.intTGVer = cintVersionTG300C Then
            ' intErrorBit is not doubled again until after MSS. OFC, SNS FIL1, SNS FIL2, SNS, SP1
            ' SET FIL, SP2 SET FIL, DCT, EXO, EXOL and MSS therefore all share one bit, the one
            ' after BPS. Each of them sets it and may clear it, so the bit reflects only the last
            ' of these that ran on this model.
            strTemp = SendCommandSingle(intNo, "OFC")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                ' Only a reply of exactly 17 tokens is parsed; any other shape leaves
                ' dblUserSensitivity at 1 and the bit set.
                If UBound(ReturnString) = 16 Then
                    If UCase(ReturnString(0)) = "OFC" Then
                        ' Token 2 is the key looked up in both tables. The user table is searched
                        ' from token 4 to token 8. On a match, the next token is the value and the
                        ' one after it is the exponent, and "E-03" divides the value by 10: "5.0"
                        ' followed by "E-03" gives 0.5.
                        strBuff = ReturnString(2)
                        dblbuff = 0
                        For StartIndex1 = 4 To 8
                            If strBuff = ReturnString(StartIndex1) Then
                                dblbuff = ReturnString(StartIndex1 + 1)
                                If ReturnString(StartIndex1 + 2) = "E-03" Then
                                    dblbuff /= 10
                                End If
                                Exit For
                            End If
                        Next

                        ' A zero result means no match was found, or the match was zero. Either
                        ' way the default 1 stays and the bit remains set.
                        If dblbuff <> 0 Then
                            udtSetting.dblUserSensitivity = dblbuff
                            intError = intError And Not intErrorBit
                        End If

                        dblbuff = 0
                        ' The factory table is searched from token 10 to token 16 in the same way.
                        ' Its result does not affect the error bit.
                        For StartIndex2 = 10 To 16
                            If strBuff = ReturnString(StartIndex2) Then
                                dblbuff = ReturnString(StartIndex2 + 1)
                                If ReturnString(StartIndex2 + 2) = "E-03" Then
                                    dblbuff /= 10
                                End If
                                Exit For
                            End If
                        Next

                        If dblbuff <> 0 Then
                            udtSetting.dblFactrySensitivity = dblbuff

                        End If
                    Else
                        'OFCに対する応答ではない
                    End If
                Else
                    'OFC　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If
        End If

        ' -1 is written for every model before the TG200 check, so any other model always reports
        ' -1 for the first filament's sensitivity.
        udtSetting.dblUserSensitivityFil1 = -1

        '-----------------------------------------------------------------
        'SNS FIL1
        If udtSetting.intTGVer = cintVersionTG200 Then
            strTemp = SendCommandSingle(intNo, "SNS FIL1")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                If UBound(ReturnString) = 3 Then
                    ' The reply labels the filament "FIL.1", with a dot, although the command has
                    ' none. The value is token 2 and the exponent token 3, and "E-03" divides by
                    ' 10 as in OFC.
                    If UCase(ReturnString(0)) = "SNS" And UCase(ReturnString(1)) = "FIL.1" Then
                        dblFil1Sensitivity = 0
                        dblFil1Sensitivity = ReturnString(2)
                        If ReturnString(3) = "E-03" Then
                            dblFil1Sensitivity /= 10
                        End If
                        udtSetting.dblUserSensitivityFil1 = dblFil1Sensitivity
                        intError = intError And Not intErrorBit
                    Else
                        'SNSに対する応答ではない．
                    End If
                Else
                    'SNS A B　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If
        End If


        ' -1 again marks the second filament's sensitivity as not read on any model except TG200.
        udtSetting.dblUserSensitivityFil2 = -1

        '-----------------------------------------------------------------
        'SNS FIL2
        If udtSetting.intTGVer = cintVersionTG200 Then
            strTemp = SendCommandSingle(intNo, "SNS FIL2")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                If UBound(ReturnString) = 3 Then
                    ' Parsed like FIL1, with the label "FIL.2".
                    If UCase(ReturnString(0)) = "SNS" And UCase(ReturnString(1)) = "FIL.2" Then
                        dblFil2Sensitivity = 0
                        dblFil2Sensitivity = ReturnString(2)
                        If ReturnString(3) = "E-03" Then
                            dblFil2Sensitivity /= 10
                        End If
                        udtSetting.dblUserSensitivityFil2 = dblFil2Sensitivity
                        intError = intError And Not intErrorBit
                    Else
                        'SNSに対する応答ではない．
                    End If
                Else
                    'SNS A B　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If
        End If


        'SNS
        If udtSetting.intTGVer = cintVersionCCTG200 Or _
        udtSetting.intTGVer = cintVersionTG301C Then
            ' SNS is sent only to CCTG200 and TG301C and needs exactly two tokens.
            strTemp = SendCommandSingle(intNo, "SNS")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                If UBound(ReturnString) = 1 Then
                    If UCase(ReturnString(0)) = "SNS" Then
                        dblSnsSensitivity = 0
                        dblSnsSensitivity = ReturnString(1)
                        ' The reply value is scaled by 100 before it is stored: "0.05" becomes 5.
                        ' This overwrites the default 1.
                        udtSetting.dblUserSensitivity = dblSnsSensitivity * 10 ^ 2
                        intError = intError And Not intErrorBit
                    Else
                        'SNSに対する応答ではない
                    End If
                Else
                    'SNS　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If
        End If

        ' 9 marks the SP1 filament setting as not read for every model except TG200.
        udtSetting.bytFilamentSP1 = 9

        '-----------------------------------------------------------------
        'SP1 SET FIL
        If udtSetting.intTGVer = cintVersionTG200 Then
            strTemp = SendCommandSingle(intNo, "SP1 SET FIL")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                ' More than three tokens are required, with FIL1BREAK in token 1. The mapping is
                ' inverted: OFF stores 1 and ON stores 0.
                If UBound(ReturnString) > 2 Then
                    If UCase(ReturnString(0)) = "SP1" And UCase(ReturnString(1)) = "FIL1BREAK" Then
                        strCheck = UCase(ReturnString(2))
                        Select Case strCheck
                            Case "OFF"
                                udtSetting.bytFilamentSP1 = 1
                                intError = intError And Not intErrorBit
                            Case "ON"
                                udtSetting.bytFilamentSP1 = 0
                                intError = intError And Not intErrorBit
                        End Select
                    Else
                        'SP1 SET FILに対する応答ではない
                    End If
                Else
                    'SP1 SET FIL A B C D　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If
        End If

        ' 9 again marks SP2's filament setting as not read on models other than TG200.
        udtSetting.bytFilamentSP2 = 9
        '-----------------------------------------------------------------
        'SP2 SET FIL
        If udtSetting.intTGVer = cintVersionTG200 Then
            'SP2 SET FIL
            strTemp = SendCommandSingle(intNo, "SP2 SET FIL")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                If UBound(ReturnString) > 2 Then
                    ' Parsed exactly like SP1 SET FIL, including the inverted OFF/ON mapping.
                    If UCase(ReturnString(0)) = "SP2" And UCase(ReturnString(1)) = "FIL1BREAK" Then
                        strCheck = UCase(ReturnString(2))
                        Select Case strCheck
                            Case "OFF"
                                udtSetting.bytFilamentSP2 = 1
                                intError = intError And Not intErrorBit
                            Case "ON"
                                udtSetting.bytFilamentSP2 = 0
                                intError = intError And Not intErrorBit
                        End Select
                    Else
                        'SP2 SET FILに対する応答ではない
                    End If
                Else
                    'SP2 SET FIL A B C D　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If

        End If


        '-----------------------------------------------------------------
        'DCT
        If udtSetting.intTGVer = cintVersionCCTG100S Or _
        udtSetting.intTGVer = cintVersionCCTG200 Then
            ' DCT is sent only to CCTG100S and CCTG200. OFF and HV map to eDischargeTrigger
            ' members, and anything else leaves the default 0 with the bit set.
            strTemp = SendCommandSingle(intNo, "DCT")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                If UBound(ReturnString) = 1 Then
                    If UCase(ReturnString(0)) = "DCT" Then
                        strCheck = UCase(ReturnString(1))
                        Select Case strCheck
                            Case "OFF"
                                udtSetting.bytDischargeTrigger = eDischargeTrigger.OFF
                                intError = intError And Not intErrorBit
                            Case "HV"
                                udtSetting.bytDischargeTrigger = eDischargeTrigger.HV
                                intError = intError And Not intErrorBit
                        End Select
                    Else
                        'DCTに対する応答ではない
                    End If
                Else
                    'DCT　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If
        End If

        '-----------------------------------------------------------------
        'EXO
        If udtSetting.intTGVer = cintVersionCCTG200 Then
            strTemp = SendCommandSingle(intNo, "EXO")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                ' EXO needs exactly five tokens with an upper-case EXO first. Token 4 equal to "5"
                ' stores 1 and anything else stores 0, so every well-formed reply clears the bit.
                If UBound(ReturnString) = 4 Then
                    If ReturnString(0) = "EXO" Then
                        If ReturnString(4) = "5" Then
                            udtSetting.bytSP2Signal = 1
                        Else
                            udtSetting.bytSP2Signal = 0
                        End If
                        intError = intError And Not intErrorBit
                    Else
                        'EXOに対する応答ではない．
                    End If
                Else
                    'EXO　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If
        End If

        '-----------------------------------------------------------------
        'EXOL
        If udtSetting.intTGVer = cintVersionCCTG200 Then
            strTemp = SendCommandSingle(intNo, "EXOL")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                If UBound(ReturnString) = 5 Then
                    If ReturnString(0) = "EXOL" Then
                        ' EXOL needs exactly six tokens. Token 5 equal to "1" stores 1 and
                        ' anything else stores 0, so again any well-formed reply counts as
                        ' success.
                        If ReturnString(5) = "1" Then
                            udtSetting.bytSP2Logic = 1
                        Else
                            udtSetting.bytSP2Logic = 0
                        End If
                        intError = intError And Not intErrorBit
                    Else
                        'EXOLに対する応答ではない．
                    End If
                Else
                    'EXOL　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If
        End If

        '-----------------------------------------------------------------
        'MSS
        If udtSetting.intTGVer = cintVersionTG301C Then
            ' MSS is sent only to TG301C. MEAS stores 0 and VENT stores 1, and any other state
            ' leaves the default 0 with the bit set.
            strTemp = SendCommandSingle(intNo, "MSS")
            intError = intError Or intErrorBit
            ReturnString = Split(strTemp, " ")
            If Len(strTemp) > 0 Then
                If UBound(ReturnString) = 1 Then
                    If UCase(ReturnString(0)) = "MSS" Then
                        strCheck = UCase(ReturnString(1))
                        Select Case strCheck
                            Case "MEAS"
                                udtSetting.bytMeasON = 0
                                intError = intError And Not intErrorBit
                            Case "VENT"
                                udtSetting.bytMeasON = 1
                                intError = intError And Not intErrorBit
                        End Select
                    Else
                        'MSSに対する応答ではない．
                    End If
                Else
                    'MSS　の形で応答されていない時．
                End If
            Else
                GoTo ENDFUNC
            End If
        End If
        intErrorBit *= 2


        '-------------------------------------------------------------------
ENDFUNC:
        ' A result of 0 means every item queried for this model was recognised. Set bits name the
        ' items that failed, at the positions traced above, and a negative value means the channel
        ' was out of range or the model was not identified. After an early exit, the items that
        ' were never queried have clear bits even though they were not read.
        Return intError


    End Function

#End Region

End Class

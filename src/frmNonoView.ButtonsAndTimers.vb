' Shows live pressure for up to four gauge channels, indexed 0 to 3 throughout, and handles the
' form's buttons, timers and window events. A channel counts as usable when gaintGraphEnabled is
' nonzero, and most buttons also need its row selected in lstDataNo. mtmrTimer polls the devices
' through GetPressData, while tmrRepaint copies the last received strings and status bits into the
' labels and redraws the graph or the analog meter. Device commands open a channel's link with
' InitialComm and close it with CloseComm only while mtmrTimer is stopped; the settings and adjust
' handlers always close it. When the last measuring channel stops, both timers stop, the display
' resets and every link closes.
Partial Public Class frmNonoView
    Inherits System.Windows.Forms.Form

    Private Const cintLabelXOffsetX As Integer = 64
    Private Const cintLabelXOffsetY1st As Integer = 32

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'グラフ描画のためのパララメータおよびデータ

    '----------------------------------------------
    ' グラフボタン通信停止
    '
    '   @param
    '       sender
    '       e         
    '-----------------------------------------------
    Private Sub cmdStopGraph_Click(sender As Object, e As EventArgs) Handles cmdStopGraph.Click

        'ボタンOFFで測定フラグOFF
        For i As Integer = 0 To 3
            ' Only channels that have a port and are selected lose their measuring flag, so
            ' unselected channels keep measuring. Because VB And does not short-circuit,
            ' GetSelected(i) runs for all four indexes, so lstDataNo must hold at least four
            ' items.
            If gaintGraphEnabled(i) <> 0 And lstDataNo.GetSelected(i) = True Then
                mablnMeasureFlag(i) = False
            End If
        Next i

        '改めてまだ測定してる項目がないか確認
        For i As Integer = 0 To 3
            ' If any flag is still set, the handler returns here with the timers and links
            ' untouched, so stopping happens channel by channel and the shutdown below runs only
            ' after the last one stops.
            If mablnMeasureFlag(i) = True Then
                '測定している項目がある場合は終了
                Return
            End If
        Next i

        '測定している項目がゼロの場合、処理を停止する
        mtmrTimer.Enabled = False
        ' The repaint timer stops before the labels are reset, so no later tick can copy
        ' mastrLastPress back over the zero text written below.
        tmrRepaint.Enabled = False

        For i As Integer = 0 To 3
            malblPressValue(i).Text = "0.00E+00"
        Next i
        ' The meter and graph are redrawn once here because the stopped repaint timer will not
        ' refresh them again.
        DrawAnalogMeter(True)
        mblnRedrawFlag = False
        DrawAllImages()

        ' Passes -1 instead of a channel index 0 to 3, the same value cmdPort_Click uses before it
        ' reassigns ports.
        CloseComm(-1)

        ' Scrolling and the start button become usable again only on this full-stop path.
        SetObjectScroll(False)      'スクロールをGUI操作可に
        SetObjectStart(True)       'スタートボタンをGUI操作可に
    End Sub

    '----------------------------------------------
    ' 設定ボタンクリック
    '
    '   @param
    '       sender
    '       e         
    '-----------------------------------------------
    Private Sub cmdSetting_Click(sender As Object, e As EventArgs) Handles cmdSetting.Click
        ' The dialogs open only when flgStart is True. When it is False, the message asks the user
        ' to stop pressure acquisition, and nothing is sent to any device.
        If flgStart = False Then

            MsgBox("ログ取得中はタフゲージ設定を行うことができません。" & vbNewLine & "圧力取得停止ボタンを押してから行って下さい")
            Return
        End If

        Dim intRet As Integer
        Dim intTGVer As Integer

        '設定毎にダイアログボックスを出す

        For i As Integer = 0 To 3
            '使用していないのは除外
            If gaintGraphEnabled(i) = 0 Or lstDataNo.GetSelected(i) = False Then Continue For

            ' The link opened here is closed on every later path for this channel: after a failed
            ' read, after an unknown version, and after any dialog.
            InitialComm(i)

            ' Reads the device settings into gaudtSetting(i). Only a result with bit 31 set counts
            ' as no device. For example, &H80000001 skips the channel, while &H1 still goes on to
            ' the version check.
            intRet = GetSettingSingle(i, gaudtSetting(i), False)
            If (intRet And &H80000000) <> 0 Then
                MsgBox("No." & CStr(i + 1) & ":接続機器がありません。ポート設定を確認してください。")
                CloseComm(i)
                Continue For
            End If

            intTGVer = gaudtSetting(i).intTGVer
            ' Each known version opens its own dialog for channel i. Only an OK result sends
            ' gaudtSetting(i) back with SetSettingSingle, and any nonzero reply shows a failure
            ' message; Cancel sends nothing.
            Select Case intTGVer
                Case cintVersionTG100      'TG100
                    frmSettingTG100.LoadSetting(i)

                    If frmSettingTG100.ShowDialog = Windows.Forms.DialogResult.OK Then
                        intRet = SetSettingSingle(i, gaudtSetting(i))
                        ' Only this version's failure message also tells the user to stop
                        ' measuring first; the other versions show the plain text.
                        If intRet <> 0 Then MsgBox("正しく設定できませんでした。" & vbNewLine & "測定を停止してから設定して下さい。")
                    End If

                Case cintVersionTG101      'TG101
                    frmSettingTG101.LoadSetting(i)

                    If frmSettingTG101.ShowDialog = Windows.Forms.DialogResult.OK Then
                        intRet = SetSettingSingle(i, gaudtSetting(i))
                        If intRet <> 0 Then MsgBox("正しく設定できませんでした。")
                    End If

                Case cintVersionTG102S      'TG102S
                    frmSettingTG102S.LoadSetting(i)

                    If frmSettingTG102S.ShowDialog = Windows.Forms.DialogResult.OK Then
                        intRet = SetSettingSingle(i, gaudtSetting(i))
                        If intRet <> 0 Then MsgBox("正しく設定できませんでした。")
                    End If

                Case cintVersionTG102C      'TG102CS
                    frmSettingTG102CS.LoadSetting(i)

                    If frmSettingTG102CS.ShowDialog = Windows.Forms.DialogResult.OK Then
                        intRet = SetSettingSingle(i, gaudtSetting(i))
                        If intRet <> 0 Then MsgBox("正しく設定できませんでした。")
                    End If

                Case cintVersionTG200C      'TG200C
                    frmSettingTG200C.LoadSetting(i)

                    If frmSettingTG200C.ShowDialog = Windows.Forms.DialogResult.OK Then
                        intRet = SetSettingSingle(i, gaudtSetting(i))
                        If intRet <> 0 Then MsgBox("正しく設定できませんでした。")
                    End If

                Case cintVersionCCTG100S      'CCTG100S
                    frmSettingCCTG100S.LoadSetting(i)

                    If frmSettingCCTG100S.ShowDialog = Windows.Forms.DialogResult.OK Then
                        intRet = SetSettingSingle(i, gaudtSetting(i))
                        If intRet <> 0 Then MsgBox("正しく設定できませんでした。")
                    End If

                Case cintVersionCCTG200      'CCTG200
                    frmSettingCCTG200.LoadSetting(i)

                    If frmSettingCCTG200.ShowDialog = Windows.Forms.DialogResult.OK Then
                        intRet = SetSettingSingle(i, gaudtSetting(i))
                        If intRet <> 0 Then MsgBox("正しく設定できませんでした。")
                    End If

                Case cintVersionTG200P      'TG200P
                    frmSettingTG200P.LoadSetting(i)

                    If frmSettingTG200P.ShowDialog = Windows.Forms.DialogResult.OK Then
                        intRet = SetSettingSingle(i, gaudtSetting(i))
                        If intRet <> 0 Then MsgBox("正しく設定できませんでした。")
                    End If

                Case cintVersionTG200      'TG200
                    frmSettingTG200.LoadSetting(i)

                    If frmSettingTG200.ShowDialog = Windows.Forms.DialogResult.OK Then
                        intRet = SetSettingSingle(i, gaudtSetting(i))
                        If intRet <> 0 Then MsgBox("正しく設定できませんでした。")
                    End If

                Case cintVersionTG201C      'TG201C
                    frmSettingTG201C.LoadSetting(i)

                    If frmSettingTG201C.ShowDialog = Windows.Forms.DialogResult.OK Then
                        intRet = SetSettingSingle(i, gaudtSetting(i))
                        If intRet <> 0 Then MsgBox("正しく設定できませんでした。")
                    End If

                Case cintVersionTG201P      'TG201P
                    frmSettingTG201P.LoadSetting(i)

                    If frmSettingTG201P.ShowDialog = Windows.Forms.DialogResult.OK Then
                        intRet = SetSettingSingle(i, gaudtSetting(i))
                        If intRet <> 0 Then MsgBox("正しく設定できませんでした。")
                    End If

                Case cintVersionTG300C      'TG300C 2CH
                    frmSettingTG300C.LoadSetting(i)

                    If frmSettingTG300C.ShowDialog = Windows.Forms.DialogResult.OK Then
                        intRet = SetSettingSingle(i, gaudtSetting(i))
                        If intRet <> 0 Then MsgBox("正しく設定できませんでした。")
                    End If

                Case cintVersionTG301C      'TG301C 2CH
                    frmSettingTG301C.LoadSetting(i)

                    If frmSettingTG301C.ShowDialog = Windows.Forms.DialogResult.OK Then
                        intRet = SetSettingSingle(i, gaudtSetting(i))
                        If intRet <> 0 Then MsgBox("正しく設定できませんでした。")
                    End If

                Case cintVersionTG300P      'TG300P 2CH
                    frmSettingTG300P.LoadSetting(i)

                    If frmSettingTG300P.ShowDialog = Windows.Forms.DialogResult.OK Then
                        intRet = SetSettingSingle(i, gaudtSetting(i))
                        If intRet <> 0 Then MsgBox("正しく設定できませんでした。")
                    End If

                ' An unrecognised version opens no dialog, and the link is still closed below.
                Case Else
                    MsgBox("No." & CStr(i + 1) & ":接続機器を識別できませんでした。")
            End Select

            CloseComm(i)
        Next i

    End Sub

    '----------------------------------------------
    ' 調整ボタンクリック
    '
    '   @param
    '       sender
    '       e         
    '-----------------------------------------------
    Private Sub cmdAdjust_Click(sender As Object, e As EventArgs) Handles cmdAdjust.Click
        If flgStart = False Then

            MsgBox("ログ取得中は調整を行うことができません。" & vbNewLine & "圧力取得停止ボタンを押してから行って下さい")
            Return
        End If

        '設定機器検索
        Dim i As Integer
        Dim intTGVer As Integer
        ' Bit mask of adjustable channels, with bit i standing for channel i. For example,
        ' channels 0 and 2 give 1 + 4 = 5.
        Dim intNum As Integer = 0

        ' Unlike the settings handler, this loop ignores the lstDataNo selection and checks every
        ' channel that has a port.
        For i = 0 To 3
            '使用していないのは除外
            If gaintGraphEnabled(i) = 0 Then Continue For

            InitialComm(i)

            ' The first read passes True, and any nonzero result skips the channel. The version
            ' decides the rest.
            If GetSettingSingle(i, gaudtSetting(i), True) <> 0 Then
                CloseComm(i)
                Continue For
            End If

            intTGVer = gaudtSetting(i).intTGVer
            Select Case intTGVer
                ' The first three versions match but set no bit, so they are never offered for
                ' adjustment.
                Case cintVersionTG100, cintVersionTG101, cintVersionTG102S
                    'TG100, TG101, TG102S
                Case cintVersionTG102C, cintVersionTG200C, cintVersionTG200P, cintVersionTG201P, cintVersionTG201C, cintVersionTG300C, cintVersionTG301C, cintVersionTG300P
                    'TG102CS, TG200C, TG200P, TG201P, TG201C, TG300C 2CH, TG301C 2CH, TG300P 2CH
                    If GetSettingSingle(i, gaudtSetting(i), False) = 0 Then
                        ' VB's ^ returns a Double, so CInt turns 2 ^ 3 = 8.0 into 8. A bit is set
                        ' only if the second read, made with False, also returns 0.
                        intNum = intNum Or CInt(2 ^ i)
                    End If
                ' Unknown versions are also left out of the mask.
                Case Else
            End Select

            CloseComm(i)
        Next i

        ' When no channel qualified, a message is shown and the adjust dialog never opens.
        If intNum = 0 Then
            MsgBox("調整可能な接続機器はありません。")
            Return
        End If

        ' The mask is handed over before the modal dialog opens.
        frmAdjustTG102CS.SetNo(intNum)
        frmAdjustTG102CS.ShowDialog()

    End Sub

    '----------------------------------------------
    ' 経過時間用タイマー 
    '
    '   @param
    '       sender
    '       e         
    '-----------------------------------------------
    Private Sub mtmrTimer_OnElapsed(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)
        '受信
        Dim intStatus As Integer

        '通信チェック
        DebugComm()
        '本体データを受信
        intStatus = GetPressData()

    End Sub

    '----------------------------------------------
    ' 描画用タイマー
    '
    '   @param
    '       sender
    '       e         
    '-----------------------------------------------
    Private Sub tmrRepaint_Tick(sender As Object, e As EventArgs) Handles tmrRepaint.Tick

        Static Counter As Byte = 255        '画面再描画カウンター

        'ラベルはそのまま全てを更新
        For i As Integer = 0 To 3
            ' The pressure text is copied every tick, even when the status is invalid. The status
            ' bits below only change colours and visibility.
            malblPressValue(i).Text = mastrLastPress(i)

            ' cintInvalidStatus is a marker for no usable status. That case takes the else branch,
            ' which resets every indicator.
            If maintLastStatus(i) <> cintInvalidStatus Then
                ' Priority runs in order: bit &H1 (alarm, red) beats &H80000 (warning, orange),
                ' which beats &H4000 or &H2 (green). So &H80001 shows the red alarm, and &H80002
                ' shows the orange warning.
                If (maintLastStatus(i) And &H1) <> 0 Then
                    'Alarm
                    malblPressALM(i).Visible = True
                    malblPressWNG(i).Visible = False

                    malblPressStateAlarm(i).ForeColor = Color.Red
                    malblPressALM(i).ForeColor = Color.Red
                ElseIf (maintLastStatus(i) And &H80000) <> 0 Then
                    malblPressALM(i).Visible = False
                    malblPressWNG(i).Visible = True

                    malblPressStateAlarm(i).ForeColor = Color.Orange
                    malblPressWNG(i).ForeColor = Color.Orange
                ElseIf (maintLastStatus(i) And &H4000) <> 0 Or (maintLastStatus(i) And &H2) <> 0 Then
                    malblPressALM(i).Visible = True
                    malblPressWNG(i).Visible = False

                    malblPressStateAlarm(i).ForeColor = Color.Green
                    malblPressALM(i).ForeColor = Color.White
                Else
                    malblPressALM(i).Visible = True
                    malblPressWNG(i).Visible = False

                    malblPressStateAlarm(i).ForeColor = Color.White
                    malblPressALM(i).ForeColor = Color.White
                End If

                'Emmission
                If (maintLastStatus(i) And &H2) <> 0 Then
                    ' This flag and the ones after it are tested separately from the alarm chain,
                    ' so several can be lit together. A set bit turns the indicator black, and a
                    ' cleared bit turns it white.
                    malblPressEMI(i).ForeColor = Color.Black
                Else
                    malblPressEMI(i).ForeColor = Color.White
                End If

                'Degas
                If (maintLastStatus(i) And &H40) <> 0 Then
                    ' Degas (&H40) colours its state label orange; tough (&H20) below uses yellow.
                    malblPressStateDeGas(i).ForeColor = Color.Orange
                    malblPressDGS(i).ForeColor = Color.Black
                Else
                    malblPressStateDeGas(i).ForeColor = Color.White
                    malblPressDGS(i).ForeColor = Color.White
                End If

                'Tough
                If (maintLastStatus(i) And &H20) <> 0 Then
                    malblPressStateTough(i).ForeColor = Color.Yellow
                    malblPressTM(i).ForeColor = Color.Black
                Else
                    malblPressStateTough(i).ForeColor = Color.White
                    malblPressTM(i).ForeColor = Color.White
                End If

                'SP1
                If (maintLastStatus(i) And &H4) <> 0 Then
                    malblPressSP1(i).ForeColor = Color.Black
                Else
                    malblPressSP1(i).ForeColor = Color.White
                End If

                'SP2
                If (maintLastStatus(i) And &H8) <> 0 Then
                    malblPressSP2(i).ForeColor = Color.Black
                Else
                    malblPressSP2(i).ForeColor = Color.White
                End If
            Else
                ' Same layout as a valid status with no flags, so nothing lit by an earlier status
                ' stays on screen.
                malblPressALM(i).Visible = True
                malblPressWNG(i).Visible = False
                malblPressStateAlarm(i).ForeColor = Color.White
                malblPressStateDeGas(i).ForeColor = Color.White
                malblPressStateTough(i).ForeColor = Color.White

                malblPressALM(i).ForeColor = Color.White
                malblPressEMI(i).ForeColor = Color.White
                malblPressTM(i).ForeColor = Color.White
                malblPressDGS(i).ForeColor = Color.White
                malblPressSP1(i).ForeColor = Color.White
                malblPressSP2(i).ForeColor = Color.White
            End If

        Next i

        'メーターはモードを見て描画
        Select Case mintViewMode
            ' In modes 0 and 1 the graph buffer is rebuilt from the log data and then drawn. Mode
            ' 3 redraws only the meter. Any other mode updates just the labels.
            Case 0, 1
                'リサイズしてた場合元に戻す
                SetObjectScroll(False)

                ' Passing Nothing as sender skips the draw inside hsbGraph_ValueChanged, so
                ' DrawAllImages below runs only once per tick.
                hsbGraph_ValueChanged(Nothing, Nothing)
                DrawAllImages()
            Case 3
                DrawAnalogMeter(False)
        End Select
    End Sub

    ''' <summary>
    ''' ウィンドウ終了時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub frmNonoView_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' In log mode only the gfrmLog reference is cleared. Otherwise the listed setting, port
        ' and adjust dialogs are closed.
        If mblnLogMode = True Then
            gfrmLog = Nothing            '解放
        Else
            '開いている可能性のある設定ダイアログを閉じる
            frmCommPort.Close()
            frmSettingTG100.Close()
            frmSettingTG101.Close()
            frmSettingTG102S.Close()
            frmSettingTG102CS.Close()

            frmAdjustTG102CS.Close()
        End If

    End Sub

    ''' <summary>
    ''' ウィンドウリサイズ中
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub frmNonoView_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        'リサイズ終了を直前の形ぶをチェックして行う
        Static stateBefore As FormWindowState = FormWindowState.Normal

        ' Resize fires many times during a drag. Only a change of WindowState, such as maximizing
        ' or restoring, passes this test, so those changes redraw even without a drag. The static
        ' starts at Normal and remembers the last state across calls.
        If stateBefore <> Me.WindowState Then
            stateBefore = Me.WindowState
            frmNonoView_ResizeEnd(Nothing, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' ウィンドウリサイズ完了
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub frmNonoView_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        ' Units are redrawn from mudtGraphDatas.bytUnit before the full redraw.
        DrawUnits(mudtGraphDatas.bytUnit, 0)
        DrawAllImages()
    End Sub

   
    ''' <summary>
    ''' For each channel that has a port and is selected, the handler opens the link and sends the
    ''' text command. It closes the link again only when mtmrTimer is stopped, which leaves it open
    ''' for polling during measurement.
    ''' </summary>
    Private Sub cmdStartDeGas_Click(sender As Object, e As EventArgs) Handles cmdStartDeGas.Click
        For i As Integer = 0 To 3
            If gaintGraphEnabled(i) <> 0 And lstDataNo.GetSelected(i) = True Then
                InitialComm(i)
                SendCommandSingle(i, "DGS ON")
                If mtmrTimer.Enabled = False Then
                    CloseComm(i)
                End If
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Same pattern as the degas start handler, sending the tough mode enable command.
    ''' </summary>
    Private Sub cmdStartToughMode_Click(sender As Object, e As EventArgs) Handles cmdStartToughMode.Click
        For i As Integer = 0 To 3
            If gaintGraphEnabled(i) <> 0 And lstDataNo.GetSelected(i) = True Then
                InitialComm(i)
                SendCommandSingle(i, "TGM ENABLE")
                If mtmrTimer.Enabled = False Then
                    CloseComm(i)
                End If
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Same pattern, sending the degas off command.
    ''' </summary>
    Private Sub cmdStopDeGas_Click(sender As Object, e As EventArgs) Handles cmdStopDeGas.Click
        For i As Integer = 0 To 3
            If gaintGraphEnabled(i) <> 0 And lstDataNo.GetSelected(i) = True Then
                InitialComm(i)
                SendCommandSingle(i, "DGS OFF")
                If mtmrTimer.Enabled = False Then
                    CloseComm(i)
                End If
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Same pattern, sending the tough mode disable command.
    ''' </summary>
    Private Sub cmdStopToughMode_Click(sender As Object, e As EventArgs) Handles cmdStopToughMode.Click
        For i As Integer = 0 To 3
            If gaintGraphEnabled(i) <> 0 And lstDataNo.GetSelected(i) = True Then
                InitialComm(i)
                SendCommandSingle(i, "TGM DISABLE")
                If mtmrTimer.Enabled = False Then
                    CloseComm(i)
                End If
            End If
        Next i
    End Sub

    ''' <summary>
    ''' ポート設定機能
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cmdPort_Click(sender As Object, e As EventArgs) Handles cmdPort.Click

        ' Every link is closed before the port list is shown, so the ports can be reassigned.
        CloseComm(-1)
        ' The dialog is filled with the port names the system reports through
        ' SerialPort.GetPortNames.
        frmCommPort.LoadCommPort(IO.Ports.SerialPort.GetPortNames())
        If frmCommPort.ShowDialog() = Windows.Forms.DialogResult.OK Then
            For i As Integer = 0 To 3
                ' An empty name or "(NO USE)" disables the channel (0). Any other name enables it
                ' as -1 and reopens it on that port.
                If gastrCommPort(i) <> "" And gastrCommPort(i) <> "(NO USE)" Then
                    gaintGraphEnabled(i) = -1
                    ChangeCommPort(i, gastrCommPort(i))
                Else
                    gaintGraphEnabled(i) = 0
                End If
                ' Every channel's measuring flag is cleared, whether or not it kept a port.
                mablnMeasureFlag(i) = False
            Next
            ' The polling interval is applied again from gintPressTimer after the ports change.
            ChangeTimerInterval(gintPressTimer)
        End If

        ' Settings are saved even when the dialog is cancelled.
        SaveMySettings()
    End Sub

    '----------------------------------------------
    ' スクロールバーダクリック
    '   @param
    '       sender
    '       e         
    '-----------------------------------------------
    Private Sub hsbGraph_ValueChanged(sender As Object, e As EventArgs) Handles hsbGraph.ValueChanged

        ' If either data object is Nothing, the handler returns without changing anything. Or
        ' evaluates both tests.
        If IsNothing(mudtGraphDatas) = True Or IsNothing(mudtLogDatas) = True Then Return

        mudtGraphDatas.ClearPressData()

        mudtGraphDatas.bytUnit = mudtLogDatas.bytUnit

        ' The visible window starts at the log's start X shifted by the scroll position.
        mudtGraphDatas.intStartX = mudtLogDatas.intStartX + hsbGraph.Value

        mudtGraphDatas.intNumber = mintMaxGraphData
        mudtGraphDatas.intIncreaseX = mintZoom

        For i As Integer = 0 To 3
            ' The loop is inclusive, so each channel gets mintMaxGraphData + 1 points. Point x
            ' reads log index x * mintZoom + scroll; for example, zoom 2, scroll 10 and x = 3 read
            ' index 16.
            For x As Integer = 0 To mintMaxGraphData
                mudtGraphDatas.SetStatus(i, x, mudtLogDatas.GetStatus(i, x * mintZoom + hsbGraph.Value))
                mudtGraphDatas.SetPressString(i, x, mudtLogDatas.GetPressString(i, x * mintZoom + hsbGraph.Value))
            Next x
        Next i

        ' The handler draws only when a real control event calls it. tmrRepaint passes Nothing and
        ' draws afterwards itself.
        If Not IsNothing(sender) Then DrawAllImages()

    End Sub


    '----------------------------------------------
    ' AF/RFポイントボタンをクリック時
    '
    '   @param
    '       sender
    '       e         
    '-----------------------------------------------

    Private Sub cmdSetPoint_Click(sender As Object, e As EventArgs) Handles cmdSetPoint.Click

        ' This static toggle starts False and persists across clicks. The first click loads the
        ' set points from the devices, and the next click clears them.
        Static flgPoint As Boolean

        '表示中のフラグをチェックし、表示してない場合は、現在の設定を読み込む
        If flgPoint = False Then
            Dim st As Settings
            For i As Integer = 0 To 3
                ' A channel with a port is read into a fresh Settings object. Its SP1 points go
                ' into slot 0 and its SP2 points into slot 1. Channels without a port have slots 0
                ' to 2 zeroed.
                If gaintGraphEnabled(i) <> 0 Then
                    st = New Settings
                    InitialComm(i)
                    ' The points stored below are whatever st holds after this call.
                    GetSettingSingle(i, st, False)
                    If mtmrTimer.Enabled = False Then
                        CloseComm(i)
                    End If
                    mudtGraphDatas.SetAtackPointDouble(i, 0, st.dblSP1AtackPoint)
                    mudtGraphDatas.SetReleasePointDouble(i, 0, st.dblSP1ReleasePoint)
                    mudtGraphDatas.SetAtackPointDouble(i, 1, st.dblSP2AtackPoint)
                    mudtGraphDatas.SetReleasePointDouble(i, 1, st.dblSP2ReleasePoint)
                    st = Nothing
                Else
                    mudtGraphDatas.SetAtackPointDouble(i, 0, 0)
                    mudtGraphDatas.SetReleasePointDouble(i, 0, 0)
                    mudtGraphDatas.SetAtackPointDouble(i, 1, 0)
                    mudtGraphDatas.SetReleasePointDouble(i, 1, 0)
                    mudtGraphDatas.SetAtackPointDouble(i, 2, 0)
                    mudtGraphDatas.SetReleasePointDouble(i, 2, 0)
                End If
            Next i
        Else
            For i As Integer = 0 To 3
                mudtGraphDatas.SetAtackPointDouble(i, 0, 0)
                mudtGraphDatas.SetReleasePointDouble(i, 0, 0)
                mudtGraphDatas.SetAtackPointDouble(i, 1, 0)
                mudtGraphDatas.SetReleasePointDouble(i, 1, 0)
                mudtGraphDatas.SetAtackPointDouble(i, 2, 0)
                mudtGraphDatas.SetReleasePointDouble(i, 2, 0)
            Next i

        End If

        ' The flag flips after either branch, so clicks alternate between showing and clearing,
        ' and the graph is redrawn each time.
        flgPoint = Not flgPoint
        DrawAllImages()

    End Sub

    '----------------------------------------------
    ' apictureKontrole - MouseClick 
    '
    '   @param
    '       sender
    '       e         
    '-----------------------------------------------
    Private Sub picBG_MouseClick(sender As Object, e As MouseEventArgs) Handles picBG.MouseClick
        ' A left click on the background only redraws.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            DrawAllImages()
        End If
    End Sub


    '----------------------------------------------
    ' グラフ上でマウスクリック 
    '
    '   @param
    '       sender
    '       e         
    '-----------------------------------------------
    Private Sub picGraph_MouseClick(sender As Object, e As MouseEventArgs) Handles picGraph.MouseClick
        ' A left click redraws. A right click copies the graph's current tooltip text, plus a
        ' newline, to the clipboard.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            DrawAllImages()

        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            'クリップボードにコピー
            Clipboard.SetText(ttpGraphData.GetToolTip(picGraph) & vbNewLine)
        End If

    End Sub

End Class

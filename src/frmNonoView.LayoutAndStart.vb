' Lays out the pressure viewer form for its view modes and starts a new recording. mintViewMode
' drives the layout: SetObjectView calls SetObjectValueMeterPanel, then SetObjectMaxMinConboBox,
' then sets the zoom and set-point controls, so a mode change should go through it.
' SetObjectForLog clamps the mode and sets mblnLogMode, and SetObjectView reads that flag.
' SetObjectScroll keeps hsbGraph's range and window in step with mudtLogDatas and mudtGraphDatas
' as data grows. The measure buttons send a command to each enabled, selected unit and then hand
' off to the graph start or stop handler, while the running state of mtmrTimer decides whether
' each port is closed again and whether a new start is refused.
Imports VB = Microsoft.VisualBasic
Partial Public Class frmNonoView
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Changes the polling interval without losing the timer's running state: a running timer is
	''' stopped, given the new interval, and started again, while a stopped timer stays stopped.
	''' </summary>
	Public Sub ChangeTimerInterval(ByVal intTimeMS As Integer)
		Dim flgTimer As Boolean
		
		' Remembers whether the timer was running, so that only a timer that was already active is
		' restarted below.
		flgTimer = False
		If mtmrTimer.Enabled = True Then
			mtmrTimer.Enabled = False
			flgTimer = True
		End If
		
		' The shared value gintPressTimer and the timer's Interval are kept equal, both in
		' milliseconds.
		gintPressTimer = intTimeMS
		mtmrTimer.Interval = gintPressTimer
		
		If flgTimer = True Then
            ' If enabling the timer raises an error, control jumps to the label and the method
            ' ends with the timer left stopped.
            On Error GoTo TimerStartError
			mtmrTimer.Enabled = True
		End If
        Exit Sub
TimerStartError:
    End Sub

	''' <summary>
	''' Enables or disables the set-point and port buttons and the file, view and help menus as one
	''' group, and records the state in flgStart. cmdStartGraph_Click passes False when a recording
	''' begins.
	''' </summary>
	Public Sub SetObjectStart(ByVal blnEnabled As Boolean)
		cmdSetPoint.Enabled = blnEnabled
		cmdPort.Enabled = blnEnabled
		
		flgStart = blnEnabled
        mnuMenuFileOpen.Enabled = blnEnabled
        mnuMenuFileSave.Enabled = blnEnabled
        mnuMenuFileWrite.Enabled = blnEnabled
        mnuMenuView.Enabled = blnEnabled
        mnuMenuViewNarrow.Enabled = blnEnabled
        mnuMenuViewWide.Enabled = blnEnabled
        mnuMenuViewNormal.Enabled = blnEnabled
        mnuMenuHelp.Enabled = blnEnabled
        mnuMenuHelpAbout.Enabled = blnEnabled

	End Sub
	
	''' <summary>
	''' Switches the form to viewing saved log data. It hides the live measurement buttons and each
	''' gauge's state and value labels, sets the indicator labels' text to white, and disables the
	''' file and help menus.
	''' </summary>
	Public Sub SetObjectForLog(Optional ByVal intViewMode As Integer = 0)
		cmdSetPoint.Visible = False
		cmdPort.Visible = False
		lstDataNo.Visible = False
		
		cmdStartDeGas.Visible = False
		cmdStartGraph.Visible = False
		cmdStartMesure.Visible = False
		cmdStartToughMode.Visible = False
		cmdStopDeGas.Visible = False
		cmdStopGraph.Visible = False
		cmdStopMesure.Visible = False
		cmdStopToughMode.Visible = False
		
		cmdSetting.Visible = False
		cmdAdjust.Visible = False
		cmdLog.Visible = False
		
		lblPress1Label.Visible = False
		lblPress2Label.Visible = False
		lblPress3Label.Visible = False
		lblPress4Label.Visible = False
		
		
		lblPress1StateAlarm.Visible = False
		lblPress2StateAlarm.Visible = False
		lblPress3StateAlarm.Visible = False
		lblPress4StateAlarm.Visible = False
		
		lblPress1StateTough.Visible = False
		lblPress2StateTough.Visible = False
		lblPress3StateTough.Visible = False
		lblPress4StateTough.Visible = False
		
		lblPress1StateDeGas.Visible = False
		lblPress2StateDeGas.Visible = False
		lblPress3StateDeGas.Visible = False
		lblPress4StateDeGas.Visible = False
		
		lblPress1Value.Visible = False
		lblPress2Value.Visible = False
		lblPress3Value.Visible = False
		lblPress4Value.Visible = False
		
		
		lblPress1ALM.ForeColor = System.Drawing.Color.White
		lblPress2ALM.ForeColor = System.Drawing.Color.White
		lblPress3ALM.ForeColor = System.Drawing.Color.White
		lblPress4ALM.ForeColor = System.Drawing.Color.White
		
		lblPress1EMI.ForeColor = System.Drawing.Color.White
		lblPress2EMI.ForeColor = System.Drawing.Color.White
		lblPress3EMI.ForeColor = System.Drawing.Color.White
		lblPress4EMI.ForeColor = System.Drawing.Color.White
		
		lblPress1TM.ForeColor = System.Drawing.Color.White
		lblPress2TM.ForeColor = System.Drawing.Color.White
		lblPress3TM.ForeColor = System.Drawing.Color.White
		lblPress4TM.ForeColor = System.Drawing.Color.White
		
		lblPress1DGS.ForeColor = System.Drawing.Color.White
		lblPress2DGS.ForeColor = System.Drawing.Color.White
		lblPress3DGS.ForeColor = System.Drawing.Color.White
		lblPress4DGS.ForeColor = System.Drawing.Color.White
		
		lblPress1SP1.ForeColor = System.Drawing.Color.White
		lblPress2SP1.ForeColor = System.Drawing.Color.White
		lblPress3SP1.ForeColor = System.Drawing.Color.White
		
		lblPress1SP2.ForeColor = System.Drawing.Color.White
		lblPress2SP2.ForeColor = System.Drawing.Color.White
		lblPress3SP2.ForeColor = System.Drawing.Color.White
		
		mnuMenuFileOpen.Enabled = False
		mnuMenuFileSave.Enabled = False
		mnuMenuFileWrite.Enabled = False
		mnuMenuViewSP.Enabled = False
        mnuMenuHelp.Enabled = False
        mnuMenuHelpAbout.Enabled = False

		' Any mode above 1 falls back to 0, so log viewing lands in mode 0 or 1. A value below 0
		' is stored unchanged.
		If intViewMode > 1 Then
			mintViewMode = 0
		Else
			mintViewMode = intViewMode
		End If
		
		' SetObjectView reads this flag and keeps cmdSetPoint hidden while it is set.
		mblnLogMode = True
	End Sub

    ''' <summary>
    ''' Shows the Y-axis range boxes according to the view mode. Mode 0 shows both boxes, mode 1
    ''' shows only the maximum box, and any other mode hides both.
    ''' </summary>
    Public Sub SetObjectMaxMinConboBox()
        Select Case mintViewMode
            Case 0
                lblMaxYLabel.Visible = True
                cboMaxY.Visible = True
                lblMinYLabel.Visible = True
                cboMinY.Visible = True
            Case 1
                ' The minimum is forced to the last item before its box is hidden. Setting
                ' SelectedIndex raises cboMinY's SelectedIndexChanged handler, which stores the
                ' value and redraws unless mblnNoDrawFlag is set.
                cboMinY.SelectedIndex = cboMinY.Items.Count - 1
                lblMaxYLabel.Visible = True
                cboMaxY.Visible = True
                lblMinYLabel.Visible = False
                cboMinY.Visible = False
            Case Else
                ' With both boxes hidden, the range is pinned to the first item for the maximum
                ' and the last item for the minimum.
                cboMaxY.SelectedIndex = 0
                cboMinY.SelectedIndex = cboMinY.Items.Count - 1
                lblMaxYLabel.Visible = False
                cboMaxY.Visible = False
                lblMinYLabel.Visible = False
                cboMinY.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' Positions and sizes the four gauges' labels for the current view mode, and shows the meter
    ''' frame only in mode 3.
    ''' </summary>
    Private Sub SetObjectValueMeterPanel()
        Dim i As Integer
        
        ' Modes 2 and 3 pin the form at its minimum size and turn off maximize. Other modes set
        ' MaximumSize to 0,0, which in Windows Forms means no limit.
        If mintViewMode = 2 Or mintViewMode = 3 Then
            Me.Width = Me.MinimumSize.Width
            Me.Height = Me.MinimumSize.Height
            Me.MaximumSize = New System.Drawing.Size(Me.MinimumSize.Width, Me.MinimumSize.Height)
            Me.MaximizeBox = False
            Me.WindowState = FormWindowState.Normal
        Else
            Me.MaximumSize = New System.Drawing.Size(0, 0)
            Me.MaximizeBox = True
        End If


        ' Mode 2 stretches fraPress over the graph area, from picBG's top down to the bottom of
        ' hsbGraph, and lays the four gauges out in a two-by-two grid at double scale.
        If mintViewMode = 2 Then
            Me.fraPress.Left = Me.picBG.Left
            Me.fraPress.Top = Me.picBG.Top
            Me.fraPress.Width = Me.picBG.Width
            Me.fraPress.Height = hsbGraph.Top + hsbGraph.Height - Me.picBG.Top

            ' Gauge 0 positions are the stored ones plus an offset, then doubled. For example, a
            ' stored value Y of 10 gives (10 + 15) * 2 = 50.
            malblPressValue(0).Top = (maintPressValuePosY(0) + 15) * 2
            malblPressLabel(0).Left = maintPressLabelPosX(0) * 2
            malblPressStateAlarm(0).Left = maintPressStateAlarmPosX(0) * 2

            ' The value label is pinned to the frame's left edge instead of its stored X.
            malblPressValue(0).Left = 0

            malblPressALM(0).Top = (maintPressALMPosY(0) + 27) * 2
            malblPressALM(0).Left = maintPressALMPosX(0) * 2
            malblPressWNG(0).Top = (maintPressALMPosY(0) + 27) * 2
            malblPressWNG(0).Left = maintPressALMPosX(0) * 2
            malblPressEMI(0).Top = (maintPressEMIPosY(0) + 27) * 2
            malblPressEMI(0).Left = maintPressEMIPosX(0) * 2
            malblPressTM(0).Top = (maintPressTMPosY(0) + 27) * 2
            malblPressTM(0).Left = maintPressTMPosX(0) * 2
            malblPressDGS(0).Top = (maintPressDGSPosY(0) + 27) * 2
            malblPressDGS(0).Left = maintPressDGSPosX(0) * 2
            malblPressLabel(0).Size = New System.Drawing.Size(52, 25)

            malblPressSP1(0).Top = (maintPressSP1PosY(0) + 27) * 2
            malblPressSP1(0).Left = maintPressSP1PosX(0) * 2
            malblPressSP2(0).Top = (maintPressSP2PosY(0) + 27) * 2
            malblPressSP2(0).Left = maintPressSP2PosX(0) * 2



            ' Gauge 1 keeps gauge 0's tops and moves right by half the frame width. With fraPress
            ' 600 wide, a label at Left 20 in gauge 0 lands at 320.
            malblPressLabel(1).Top = malblPressLabel(0).Top
            malblPressStateAlarm(1).Top = malblPressStateAlarm(0).Top
            malblPressStateTough(1).Top = malblPressStateTough(0).Top
            malblPressStateDeGas(1).Top = malblPressStateDeGas(0).Top
            malblPressValue(1).Top = malblPressValue(0).Top

            malblPressLabel(1).Left = CInt(Me.fraPress.Width / 2) + malblPressLabel(0).Left
            malblPressStateAlarm(1).Left = CInt(Me.fraPress.Width / 2) + malblPressStateAlarm(0).Left
            malblPressStateTough(1).Left = CInt(Me.fraPress.Width / 2) + malblPressStateTough(0).Left
            malblPressStateDeGas(1).Left = CInt(Me.fraPress.Width / 2) + malblPressStateDeGas(0).Left
            malblPressValue(1).Left = CInt(Me.fraPress.Width / 2) + malblPressValue(0).Left

            malblPressALM(1).Top = malblPressALM(0).Top
            malblPressWNG(1).Top = malblPressWNG(0).Top
            malblPressEMI(1).Top = malblPressEMI(0).Top
            malblPressTM(1).Top = malblPressTM(0).Top
            malblPressDGS(1).Top = malblPressDGS(0).Top

            malblPressALM(1).Left = CInt(Me.fraPress.Width / 2) + malblPressALM(0).Left
            malblPressWNG(1).Left = CInt(Me.fraPress.Width / 2) + malblPressWNG(0).Left
            malblPressEMI(1).Left = CInt(Me.fraPress.Width / 2) + malblPressEMI(0).Left
            malblPressTM(1).Left = CInt(Me.fraPress.Width / 2) + malblPressTM(0).Left
            malblPressDGS(1).Left = CInt(Me.fraPress.Width / 2) + malblPressDGS(0).Left
            malblPressLabel(1).Size = New System.Drawing.Size(52, 25)

            malblPressSP1(1).Top = malblPressSP1(0).Top
            malblPressSP2(1).Top = malblPressSP2(0).Top

            malblPressSP1(1).Left = CInt(Me.fraPress.Width / 2) + malblPressSP1(0).Left
            malblPressSP2(1).Left = CInt(Me.fraPress.Width / 2) + malblPressSP2(0).Left

            ' Gauge 2 sits below gauge 0 in the grid. It keeps the same lefts, and its tops move
            ' down by half the frame height.
            malblPressLabel(2).Top = CInt(Me.fraPress.Height / 2) + malblPressLabel(0).Top
            malblPressStateAlarm(2).Top = CInt(Me.fraPress.Height / 2) + malblPressStateAlarm(0).Top
            malblPressStateTough(2).Top = CInt(Me.fraPress.Height / 2) + malblPressStateTough(0).Top
            malblPressStateDeGas(2).Top = CInt(Me.fraPress.Height / 2) + malblPressStateDeGas(0).Top
            malblPressValue(2).Top = CInt(Me.fraPress.Height / 2) + malblPressValue(0).Top

            malblPressLabel(2).Left = malblPressLabel(0).Left
            malblPressStateAlarm(2).Left = malblPressStateAlarm(0).Left
            malblPressStateTough(2).Left = malblPressStateTough(0).Left
            malblPressStateDeGas(2).Left = malblPressStateDeGas(0).Left
            malblPressValue(2).Left = malblPressValue(0).Left

            malblPressStateDeGas(2).Top = CInt(Me.fraPress.Height / 2) + malblPressStateDeGas(0).Top

            malblPressALM(2).Top = CInt(Me.fraPress.Height / 2) + malblPressALM(0).Top
            malblPressWNG(2).Top = CInt(Me.fraPress.Height / 2) + malblPressWNG(0).Top
            malblPressEMI(2).Top = CInt(Me.fraPress.Height / 2) + malblPressEMI(0).Top

            malblPressTM(2).Top = CInt(Me.fraPress.Height / 2) + malblPressTM(0).Top

            malblPressDGS(2).Top = CInt(Me.fraPress.Height / 2) + malblPressDGS(0).Top

            malblPressALM(2).Left = malblPressALM(0).Left
            malblPressWNG(2).Left = malblPressWNG(0).Left
            malblPressEMI(2).Left = malblPressEMI(0).Left
            malblPressTM(2).Left = malblPressTM(0).Left
            malblPressDGS(2).Left = malblPressDGS(0).Left
            malblPressLabel(2).Size = New System.Drawing.Size(52, 25)

            malblPressSP1(2).Top = CInt(Me.fraPress.Height / 2) + malblPressSP1(0).Top
            malblPressSP2(2).Top = CInt(Me.fraPress.Height / 2) + malblPressSP2(0).Top
            malblPressSP1(2).Left = malblPressSP1(0).Left
            malblPressSP2(2).Left = malblPressSP2(0).Left


            ' Gauge 3 takes the bottom-right cell. Its label, state and value lines come from
            ' gauge 0 shifted both ways, while its indicator and set-point labels come from gauge
            ' 1 shifted down.
            malblPressLabel(3).Top = CInt(Me.fraPress.Height / 2) + malblPressLabel(0).Top
            malblPressStateAlarm(3).Top = CInt(Me.fraPress.Height / 2) + malblPressStateAlarm(0).Top
            malblPressStateTough(3).Top = CInt(Me.fraPress.Height / 2) + malblPressStateTough(0).Top
            malblPressStateDeGas(3).Top = CInt(Me.fraPress.Height / 2) + malblPressStateDeGas(0).Top
            malblPressValue(3).Top = CInt(Me.fraPress.Height / 2) + malblPressValue(0).Top

            malblPressLabel(3).Left = CInt(Me.fraPress.Width / 2) + malblPressLabel(0).Left
            malblPressStateAlarm(3).Left = CInt(Me.fraPress.Width / 2) + malblPressStateAlarm(0).Left
            malblPressStateTough(3).Left = CInt(Me.fraPress.Width / 2) + malblPressStateTough(0).Left
            malblPressStateDeGas(3).Left = CInt(Me.fraPress.Width / 2) + malblPressStateDeGas(0).Left
            malblPressValue(3).Left = CInt(Me.fraPress.Width / 2) + malblPressValue(0).Left

            malblPressALM(3).Top = CInt(Me.fraPress.Height / 2) + malblPressALM(1).Top
            malblPressWNG(3).Top = CInt(Me.fraPress.Height / 2) + malblPressWNG(1).Top
            malblPressEMI(3).Top = CInt(Me.fraPress.Height / 2) + malblPressEMI(1).Top
            malblPressTM(3).Top = CInt(Me.fraPress.Height / 2) + malblPressTM(1).Top
            malblPressDGS(3).Top = CInt(Me.fraPress.Height / 2) + malblPressDGS(1).Top

            malblPressALM(3).Left = malblPressALM(1).Left
            malblPressWNG(3).Left = malblPressWNG(1).Left
            malblPressEMI(3).Left = malblPressEMI(1).Left
            malblPressTM(3).Left = malblPressTM(1).Left
            malblPressDGS(3).Left = malblPressDGS(1).Left
            malblPressLabel(3).Size = New System.Drawing.Size(52, 25)


            malblPressSP1(3).Top = CInt(Me.fraPress.Height / 2) + malblPressSP1(1).Top
            malblPressSP2(3).Top = CInt(Me.fraPress.Height / 2) + malblPressSP2(1).Top

            malblPressSP1(3).Left = malblPressSP1(1).Left
            malblPressSP2(3).Left = malblPressSP2(1).Left

            ' Each label's font is multiplied by csngLabelFontSizeMagnification, starting from its
            ' current size. The value labels are the exception and get the fixed size
            ' csngLabelFontSizePressValue.
            For i = 0 To 3
                ChangeFontSize(malblPressLabel(i), malblPressLabel(i).Font.Size * csngLabelFontSizeMagnification)
                ChangeFontSize(malblPressStateAlarm(i), malblPressStateAlarm(i).Font.Size * csngLabelFontSizeMagnification)

                ChangeFontSize(malblPressValue(i), csngLabelFontSizePressValue)
                ChangeFontSize(malblPressALM(i), malblPressALM(i).Font.Size * csngLabelFontSizeMagnification)
                ChangeFontSize(malblPressWNG(i), malblPressWNG(i).Font.Size * csngLabelFontSizeMagnification)
                ChangeFontSize(malblPressEMI(i), malblPressEMI(i).Font.Size * csngLabelFontSizeMagnification)
                ChangeFontSize(malblPressTM(i), malblPressTM(i).Font.Size * csngLabelFontSizeMagnification)
                ChangeFontSize(malblPressDGS(i), malblPressDGS(i).Font.Size * csngLabelFontSizeMagnification)
                ChangeFontSize(malblPressSP1(i), malblPressSP1(i).Font.Size * csngLabelFontSizeMagnification)
                ChangeFontSize(malblPressSP2(i), malblPressSP2(i).Font.Size * csngLabelFontSizeMagnification)
            Next i
        Else
            ' Other modes restore the frame and every label to the positions and font sizes held
            ' in the stored per-gauge arrays.
            Me.fraPress.Width = mintPressWidth
            Me.fraPress.Height = mintPressHeight
            Me.fraPress.Left = mintPressPosX
            Me.fraPress.Top = mintPressPosY

            For i = 0 To 3
                malblPressLabel(i).Top = maintPressLabelPosY(i)

                malblPressStateAlarm(i).Top = maintPressStateAlarmPosY(i)
                malblPressStateTough(i).Top = maintPressStateToughPosY(i)
                malblPressStateDeGas(i).Top = maintPressStateDeGasPosY(i)
                malblPressValue(i).Top = maintPressValuePosY(i)

                malblPressALM(i).Top = maintPressALMPosY(i)
                ' The WNG labels reuse the ALM position and font arrays, so each one takes the
                ' same spot as its ALM label.
                malblPressWNG(i).Top = maintPressALMPosY(i)
                malblPressEMI(i).Top = maintPressEMIPosY(i)
                malblPressTM(i).Top = maintPressTMPosY(i)
                malblPressDGS(i).Top = maintPressDGSPosY(i)

                malblPressSP1(i).Top = maintPressSP1PosY(i)
                malblPressSP2(i).Top = maintPressSP2PosY(i)

                malblPressStateAlarm(i).Left = maintPressStateAlarmPosX(i)
                malblPressStateTough(i).Left = maintPressStateToughPosX(i)
                malblPressStateDeGas(i).Left = maintPressStateDeGasPosX(i)
                malblPressValue(i).Left = maintPressValuePosX(i)

                malblPressLabel(i).Left = maintPressLabelPosX(i)

                malblPressALM(i).Left = maintPressALMPosX(i)
                malblPressWNG(i).Left = maintPressALMPosX(i)
                malblPressEMI(i).Left = maintPressEMIPosX(i)
                malblPressTM(i).Left = maintPressTMPosX(i)
                malblPressDGS(i).Left = maintPressDGSPosX(i)

                malblPressSP1(i).Left = maintPressSP1PosX(i)
                malblPressSP2(i).Left = maintPressSP2PosX(i)

                ChangeFontSize(malblPressLabel(i), masngPressLabelFontSize(i))
                ChangeFontSize(malblPressStateAlarm(i), masngPressStateAlarmFontSize(i))
                ChangeFontSize(malblPressStateTough(i), masngPressStateToughFontSize(i))
                ChangeFontSize(malblPressStateDeGas(i), masngPressStateDeGasFontSize(i))
                ChangeFontSize(malblPressValue(i), masngPressValueFontSize(i))
                ChangeFontSize(malblPressALM(i), masngPressALMFontSize(i))
                ChangeFontSize(malblPressWNG(i), masngPressALMFontSize(i))
                ChangeFontSize(malblPressEMI(i), masngPressEMIFontSize(i))
                ChangeFontSize(malblPressTM(i), masngPressTMFontSize(i))
                ChangeFontSize(malblPressDGS(i), masngPressDGSFontSize(i))
                ChangeFontSize(malblPressSP1(i), masngPressSP1FontSize(i))
                ChangeFontSize(malblPressSP2(i), masngPressSP2FontSize(i))

            Next i
        End If

        ' Mode 3 shows fraMeter over the same area that mode 2 gives to fraPress. Every other mode
        ' hides it.
        If mintViewMode = 3 Then
            Me.fraMeter.Left = Me.picBG.Left
            Me.fraMeter.Top = Me.picBG.Top
            Me.fraMeter.Width = Me.picBG.Width
            Me.fraMeter.Height = hsbGraph.Top + hsbGraph.Height - Me.picBG.Top
            Me.fraMeter.Visible = True
        Else
            Me.fraMeter.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps hsbGraph in step with the logged data. With blnClear False, it grows the range as data
    ''' arrives and follows the newest point when the view is already at the end. With blnClear
    ''' True, it rewinds to the start and sets the range to the current data count.
    ''' </summary>
    Public Sub SetObjectScroll(Optional ByVal blnClear As Boolean = False)
        '最大グラフサイズ以上のデータ数がある場合、最大値をデータ数に提供する
        Dim intTmp As Integer
        Dim intPosTmp As Integer

        If blnClear = False Then
            If mudtLogDatas.intNumber > 0 Then


                'データ数を考える
                intTmp = hsbGraph.Maximum + 1
                ' intTmp becomes the larger of the current range size and one window, where a
                ' window is mintMaxGraphData * mintZoom.
                If intTmp < mintMaxGraphData * mintZoom Then
                    intTmp = mintMaxGraphData * mintZoom
                End If

                'もし、最後の部分に表示している場合は、追加する
                If intTmp <= (mudtLogDatas.intNumber - 1) _
                And mudtGraphDatas.intStartX + Me.hsbGraph.LargeChange >= mudtLogDatas.intStartX + mudtLogDatas.intNumber - 1 Then

                    'グラフ表示の最大値を上げる
                    hsbGraph.Maximum = hsbGraph.Maximum + CInt(mintMaxGraphData * mintZoom * 3 / 5)
                    ' This runs when the data has outgrown the range and the visible window
                    ' reaches the last point. The range and the graph's start both advance by
                    ' three fifths of a window; with mintMaxGraphData 500 and mintZoom 1, that is
                    ' CInt(300) = 300.
                    mudtGraphDatas.intStartX = mudtGraphDatas.intStartX + CInt(mintMaxGraphData * mintZoom * 3 / 5)

                    ' A Windows Forms scroll bar's Value can reach only Maximum - LargeChange + 1,
                    ' so this puts the thumb at the far right. The floor of 0 covers a range
                    ' smaller than one window.
                    intPosTmp = hsbGraph.Maximum + 1 - hsbGraph.LargeChange
                    If intPosTmp < 0 Then
                        intPosTmp = 0
                    End If
                    hsbGraph.Value = intPosTmp
                Else
                    ' Otherwise the range only grows, up to the last data index, and the view
                    ' position is left where the user put it.
                    If hsbGraph.Maximum + 1 <= mudtLogDatas.intNumber - 1 Then
                        hsbGraph.Maximum = mudtLogDatas.intNumber - 1
                    End If
                End If
            Else
                ' With no data, the scroll bar is reset to an empty range.
                hsbGraph.Maximum = 0
                hsbGraph.Value = 0
            End If

            ' The window size is set again on each call, so a change to mintZoom takes effect
            ' here.
            hsbGraph.LargeChange = mintMaxGraphData * mintZoom

            '表示値（PosTmp)が最大値を超える場合は、最大値にあわせる
            If mudtGraphDatas.intStartX + hsbGraph.LargeChange > mudtLogDatas.intStartX + hsbGraph.Maximum + 1 Then
                ' Pulls the view back when the window would pass the end of the range, using the
                ' same rightmost Value as above.
                intPosTmp = hsbGraph.Maximum + 1 - hsbGraph.LargeChange
                If intPosTmp < 0 Then
                    intPosTmp = 0
                End If
                hsbGraph.Value = intPosTmp
            End If
        Else
            ' The clear path rewinds to the start, then sets the range to the current data count
            ' and the window to the zoomed graph width.
            hsbGraph.Value = 0

            hsbGraph.Maximum = mudtLogDatas.intNumber - 1

            hsbGraph.LargeChange = mintMaxGraphData * mintZoom
        End If
    End Sub

    ''' <summary>
    ''' Applies mintViewMode to the whole form in order: the panel layout first, then the Y-range
    ''' boxes, then the set-point and zoom controls.
    ''' </summary>
    Private Sub SetObjectView()
        ''########################################################################################
        '機能：	表示制御
        ''########################################################################################	

        SetObjectValueMeterPanel()

        SetObjectMaxMinConboBox()

        Select Case mintViewMode
            Case 0, 1
                ' cmdSetPoint is shown only in graph modes 0 and 1, and only when not in log mode.
                If mblnLogMode = False Then
                    cmdSetPoint.Visible = True
                Else
                    cmdSetPoint.Visible = False
                End If


                cmdZoomP.Visible = True
                cmdZoomM.Visible = True
                cmdZoomN.Visible = True
                mnuMenuViewNarrow.Enabled = True
                mnuMenuViewWide.Enabled = True
                mnuMenuViewNormal.Enabled = True
            ' Modes other than 0 and 1 hide the zoom buttons and disable the view width menus,
            ' along with the set-point button.
            Case Else
                cmdSetPoint.Visible = False
                cmdZoomP.Visible = False
                cmdZoomM.Visible = False
                cmdZoomN.Visible = False
                mnuMenuViewNarrow.Enabled = False
                mnuMenuViewWide.Enabled = False
                mnuMenuViewNormal.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Reads the chosen maximum as an integer with CInt, which throws on text that is not a number.
    ''' </summary>
    Private Sub cboMaxY_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMaxY.SelectedIndexChanged

        ''########################################################################################
        '機能：	Y軸（最大→表示上）
        ''########################################################################################	

        If mblnNoDrawFlag = True Then Exit Sub

        mintGraphMaxY = CInt(cboMaxY.Text)

        If cboMinY.SelectedIndex < cboMaxY.SelectedIndex Then
            ' Keeps cboMinY's index no lower than cboMaxY's. Setting cboMinY raises its handler,
            ' which stores the new minimum and redraws. That handler's own check finds the two
            ' indexes equal, so the handlers do not call each other again, and the graph is then
            ' drawn a second time below.
            cboMinY.SelectedIndex = cboMaxY.SelectedIndex
        End If

        DrawAllImages()
    End Sub

    Private Sub cboMinY_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMinY.SelectedIndexChanged

        ' mblnNoDrawFlag lets other code set the boxes without storing values or redrawing.
        If mblnNoDrawFlag = True Then Exit Sub

        mintGraphMinY = CInt(cboMinY.Text)

        ' Mirrors the check in the maximum handler, so the maximum index never ends up above the
        ' minimum index.
        If cboMaxY.SelectedIndex > cboMinY.SelectedIndex Then
            cboMaxY.SelectedIndex = cboMinY.SelectedIndex
        End If

        DrawAllImages()
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' For each of the four units that is enabled in gaintGraphEnabled and selected in lstDataNo,
    ''' opens its port and sends MOD MEAS. It then starts graphing through cmdStartGraph_Click.
    ''' </summary>
    Private Sub cmdStartMesure_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStartMesure.Click
        Dim intCount As Integer
        For intCount = 0 To 3
            If gaintGraphEnabled(intCount) <> 0 And lstDataNo.GetSelected(intCount) Then
                InitialComm(intCount)
                SendCommandSingle(intCount, "MOD MEAS")
                ' While mtmrTimer runs, the port is left open; otherwise it is closed right after
                ' the command.
                If mtmrTimer.Enabled = False Then
                    CloseComm(intCount)
                End If
            End If
        Next
        ' Passing Nothing works because the graph handler does not use its arguments. That handler
        ' also returns at once if the timer is already running.
        cmdStartGraph_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Same loop as the start button, but it sends MOD STANDBY and then hands off to
    ''' cmdStopGraph_Click.
    ''' </summary>
    Private Sub cmdStopMesure_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStopMesure.Click
        Dim intCount As Integer
        For intCount = 0 To 3
            If gaintGraphEnabled(intCount) <> 0 And lstDataNo.GetSelected(intCount) Then
                InitialComm(intCount)
                SendCommandSingle(intCount, "MOD STANDBY")
                If mtmrTimer.Enabled = False Then
                    CloseComm(intCount)
                End If
            End If
        Next
        cmdStopGraph_Click(Nothing, Nothing)
    End Sub

    Private Sub cmdStartGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStartGraph.Click
        Dim intChoose As Integer
        Dim intCount As Integer
        Dim intCheck As Integer

        Dim ex As Exception

        ' A run already in progress is left alone, so a second click cannot restart it.
        If mtmrTimer.Enabled = True Then Exit Sub

        If mudtLogDatas.intNumber <> 0 Then
            ' DefaultButton2 makes No the default, so existing data is discarded only on an
            ' explicit Yes.
            intChoose = MsgBox("現データが廃棄されます。処理を続けますか？", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)
            If intChoose <> MsgBoxResult.Yes Then Exit Sub
        End If

        ' Gets a fresh auto-save file name and deletes any file already at that path. A failed
        ' delete is ignored, and the start goes on.
        mudtAutoSaveFileName.AllClear()

        gstrAutoSaveFileName = mudtAutoSaveFileName.AddFileName()

        If My.Computer.FileSystem.FileExists(gstrAutoSaveFileName) = True Then

            Try
                My.Computer.FileSystem.DeleteFile(gstrAutoSaveFileName)
            Catch ex
            End Try
            
        End If

        ' CheckUnit returns 0 when all is well. It returns 1 to 4 for a unit that could not be
        ' reached, and that number is shown in the message. Any other value covers units that are
        ' unknown or differ from each other. Each failure case lets the user carry on or cancel.
        intCheck = CheckUnit()
        Select Case intCheck
            Case 0
            Case 1, 2, 3, 4
                intChoose = MsgBox("正常に通信ができませんでした。機器No:" & intCheck & vbNewLine & "処理を続けますか？", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)
                If intChoose <> MsgBoxResult.Yes Then Exit Sub
            Case Else
                intChoose = MsgBox("単位が不明か、接続された各々のToughGaugeで異なる単位を使用しています。" & vbNewLine & "処理を続けますか？", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)
                If intChoose <> MsgBoxResult.Yes Then Exit Sub
        End Select

        ' Sends PRS DISABLE to each enabled, selected unit and marks it in mablnMeasureFlag. The
        ' timer is known to be stopped at this point, so each port is closed again.
        For intCount = 0 To 3
            If gaintGraphEnabled(intCount) <> 0 And lstDataNo.GetSelected(intCount) Then
                InitialComm(intCount)
                SendCommandSingle(intCount, "PRS DISABLE")
                If mtmrTimer.Enabled = False Then
                    CloseComm(intCount)
                End If
                mablnMeasureFlag(intCount) = True
            End If
        Next

        ' Disables the controls grouped in SetObjectStart for the length of the run.
        SetObjectStart(False)

        mudtGraphDatas.ClearPressData()	'一旦、ここで消しておかないと呼び出した瞬間に昔の物が書かれる

        ' The log buffer is emptied, and both buffers take mbytLastUnit as their unit.
        mudtLogDatas.ClearPressData()
        mudtLogDatas.bytUnit = mbytLastUnit
        mudtGraphDatas.bytUnit = mbytLastUnit
        ' The mnuFusen menus are shown for the new run, and any earlier mudtFusenDatas entries are
        ' cleared.
        mnuFusenInput.Visible = True
        mnuFusenDelete.Visible = True
        mudtFusenDatas.AllClear()

        ' The graph's X step follows the current zoom.
        mudtGraphDatas.intIncreaseX = mintZoom
        ' Auto-save is prepared from the emptied log buffer, before the first sample arrives.
        SaveFile_AutoSave_Initialize(mudtLogDatas)

        DrawAllImages()

        ' Calls InitialComm with -1, then runs the timer handler directly, so a first tick happens
        ' before the first interval passes.
        InitialComm(-1)

        mtmrTimer_OnElapsed(Nothing, Nothing)

        ' Turns on repainting and polling. From here mtmrTimer.Enabled is True, which makes the
        ' handlers above leave ports open and makes this handler refuse a second start.
        tmrRepaint.Enabled = True
        mtmrTimer.Enabled = True

        ' Rewinds hsbGraph and sizes it to the data now held.
        SetObjectScroll(True)

    End Sub

End Class

' Sets up a form that shows four pressure channels as labels, analog meters and a shared graph,
' and converts between graph pixels and data values. The constructor binds the designer controls
' into arrays indexed 0 to 3 and records each label's design-time position and font size. It also
' configures four serial ports at 38400 baud with CR line endings, builds per-channel pens and
' starts a disabled timer that raises its events on the form's thread. The coordinate helpers and
' the drawing routines share mintViewMode (0 means logarithmic Y, otherwise linear),
' mintGraphMaxY/mintGraphMinY, mintMaxGraphData and mudtGraphDatas. In log mode, DrawGraduation
' reloads the Y range from the combo boxes, so it has to run before DrawLines or PressToYPoint if
' they are to use a newly chosen range.
Imports System.IO.Ports
Imports System.Threading.Thread
Imports TiyoAnalogMeter.TiyoAnalogMeter

Partial Public Class frmNonoView
    Inherits Form

#Region "変数宣言"


    ''' <summary>
    ''' One SerialPort per channel, indexed 0 to 3 like every other per-channel array here; New
    ''' creates and configures them but does not open them.
    ''' </summary>
    Private mamscPort(3) As SerialPort      ' 各圧力計のリンク
 

    ''' <summary>
    ''' Indexed by channel and then by line width; New fills only columns 0 to 2 of each row, with
    ''' widths 1, 2 and 4.
    ''' </summary>
    Private maapenNono(3, 3) As Pen

    ''' <summary>
    ''' Each label array below holds the designer's lblPress1..4 controls at indexes 0..3, assigned
    ''' in New so later code can loop over channels instead of naming each control.
    ''' </summary>
    Private malblPressLabel(3) As Label     ' <summary>
    ' 圧力ラベル
    ' </summary>


    Private malblPressValue(3) As Label     ' <summary>
    ' 圧力値
    ' </summary>

    Private malblPressStateAlarm(3) As Label       ' <summary>
    ' 圧力状態 アラーム
    ' </summary>


    Private malblPressStateDeGas(3) As Label     ' <summary>
    ' 圧力状態 デガス
    ' </summary>


    Private malblPressStateTough(3) As Label     ' <summary>
    ' 圧力状態 タフモード状態
    ' </summary>

    Private malblPressALM(3) As Label     ' <summary>
    ' 圧力状態 アラーム
    ' </summary>


    Private malblPressEMI(3) As Label     ' <summary>
    ' 圧力状態 EMI
    ' </summary>


    Private malblPressTM(3) As Label     ' <summary>
    ' 圧力状態 TM
    ' </summary>


    Private malblPressDGS(3) As Label     ' <summary>
    ' 圧力状態 DGS
    ' </summary>


    Private malblPressSP1(3) As Label     ' <summary>
    ' 圧力状態 SP1
    ' </summary>


    Private malblPressSP2(3) As Label     ' <summary>
    ' 圧力状態 SP2
    ' </summary>


    Private malblPressWNG(3) As Label     ' <summary>
    ' 圧力状態 WNG
    ' </summary>

    Private malblMeterExp(3) As Label     ' <summary>
    ' アナログメータ用 指数表示
    ' </summary>

    Private mamtrTiyoAnalogMeter(3) As TiyoAnalogMeter.TiyoAnalogMeter     ' <summary>
    ' 圧力メータ
    ' </summary>


    Private maintPressLabelPosX(3) As Integer                ' <summary>
    ' 圧力ラベルのX位置
    ' </summary>

    Private maintPressLabelPosY(3) As Integer                ' <summary>
    ' 圧力ラベルのY位置
    ' </summary>

    Private masngPressLabelFontSize(3) As Single               ' <summary>
    ' 圧力ラベルのフォントサイズ
    ' </summary>

    Private maintPressStateAlarmPosX(3) As Integer                ' <summary>
    ' 圧力状態 アラームのX位置
    ' </summary>

    Private maintPressStateAlarmPosY(3) As Integer                ' <summary>
    ' 圧力状態 アラームのY位置
    ' </summary>

    Private masngPressStateAlarmFontSize(3) As Single               ' <summary>
    ' 圧力状態 アラームのフォントサイズ
    ' </summary>

    Private maintPressStateToughPosX(3) As Integer                ' <summary>
    ' 圧力状態 タフモード状態のX位置
    ' </summary>

    Private maintPressStateToughPosY(3) As Integer                ' <summary>
    ' 圧力状態 タフモード状態のY位置
    ' </summary>

    Private masngPressStateToughFontSize(3) As Single               ' <summary>
    ' 圧力状態 タフモード状態のフォントサイズ
    ' </summary>

    Private maintPressStateDeGasPosX(3) As Integer                ' <summary>
    ' 圧力状態 デガス状態のX位置
    ' </summary>

    Private maintPressStateDeGasPosY(3) As Integer                ' <summary>
    ' 圧力状態 デガス状態のY位置
    ' </summary>

    Private masngPressStateDeGasFontSize(3) As Single               ' <summary>
    ' 圧力状態 デガス状態のフォントサイズ
    ' </summary>

    Private maintPressValuePosX(3) As Integer                ' <summary>
    ' 圧力値のX位置
    ' </summary>

    Private maintPressValuePosY(3) As Integer                ' <summary>
    ' 圧力値のY位置
    ' </summary>

    Private masngPressValueFontSize(3) As Single               ' <summary>
    ' 圧力値のフォントサイズ
    ' </summary>


    Private maintPressALMPosX(3) As Integer                ' <summary>
    ' 圧力状態アラームのX位置
    ' </summary>

    Private maintPressALMPosY(3) As Integer                ' <summary>
    ' 圧力状態アラームのY位置
    ' </summary>

    Private masngPressALMFontSize(3) As Single               ' <summary>
    ' 圧力状態アラームのフォントサイズ
    ' </summary>


    Private maintPressEMIPosX(3) As Integer                ' <summary>
    ' 圧力状態EMIのX位置
    ' </summary>

    Private maintPressEMIPosY(3) As Integer                ' <summary>
    ' 圧力状態EMIのY位置
    ' </summary>

    Private masngPressEMIFontSize(3) As Single               ' <summary>
    ' 圧力状態EMIのフォントサイズ
    ' </summary>


    Private maintPressTMPosX(3) As Integer                ' <summary>
    ' 圧力状態TMのX位置
    ' </summary>

    Private maintPressTMPosY(3) As Integer                ' <summary>
    ' 圧力状態TMのY位置
    ' </summary>

    Private masngPressTMFontSize(3) As Single               ' <summary>
    ' 圧力状態TMのフォントサイズ
    ' </summary>


    Private maintPressDGSPosX(3) As Integer                ' <summary>
    ' 圧力状態DGSのX位置
    ' </summary>

    Private maintPressDGSPosY(3) As Integer                ' <summary>
    ' 圧力状態DGSのY位置
    ' </summary>

    Private masngPressDGSFontSize(3) As Single               ' <summary>
    ' 圧力状態DGSのフォントサイズ
    ' </summary>

    Private maintPressSP1PosX(3) As Integer                ' <summary>
    ' 圧力状態SP1のX位置
    ' </summary>

    Private maintPressSP1PosY(3) As Integer                ' <summary>
    ' 圧力状態SP1のY位置
    ' </summary>

    Private masngPressSP1FontSize(3) As Single               ' <summary>
    ' 圧力状態SP1のフォントサイズ
    ' </summary>


    Private maintPressSP2PosX(3) As Integer                ' <summary>
    ' 圧力状態SP2のX位置
    ' </summary>

    Private maintPressSP2PosY(3) As Integer                ' <summary>
    ' 圧力状態SP2のY位置
    ' </summary>

    Private masngPressSP2FontSize(3) As Single               ' <summary>
    ' 圧力状態SP2のフォントサイズ
    ' </summary>


    Private mastrLastPress(3) As String                    '同じデータを表示してる時、無駄な表示を避ける為の変数
    Private maintLastStatus(3) As Integer                  '同上

    ''' <summary>
    ''' Per-channel flag; New sets all four to False.
    ''' </summary>
    Private mablnMeasureFlag(3) As Boolean

    '/********************************************************************************/
    '* 位置関連
    '/********************************************************************************/

    ' 圧力のX位置
    ' </summary>
    ' 圧力のY位置
    ' </summary>
    ' 圧力の幅
    ' </summary>
    ' 圧力の高さ
    ' </summary>

    '/********************************************************************************/
    '* データ関連
    '/********************************************************************************/
    ' ログ全体のグラフデータ
    ' </summary>
    ' 1長さのグラフデータ
    ' </summary>

    '/********************************************************************************/
    '* 圧力計制御用タイマー
    '/********************************************************************************/

    Private Rate(3) As Integer
    Private flgStart As Boolean = True

    ''' <summary>
    ''' InitializeComponent has to come first because every later step reads designer controls. The
    ''' constructor also reads the globals gintPressTimer, gastrCommPort and gaintGraphEnabled, so
    ''' they must be populated before the form is created.
    ''' </summary>
    Public Sub New()

        InitializeComponent()
        ' Scaled as the controls are scaled to the font (7/6 under Mono), so that the value and meter views fit.
        Me.MinimumSize = New Size(CInt(608 * CurrentAutoScaleDimensions.Width / 6), CInt(451 * CurrentAutoScaleDimensions.Height / 12))

        Dim intCount As Integer
        Dim udtColor As Color

        ' Each channel's Rate entry starts at 38400, the same value used as BaudRate for every
        ' port below.
        For intCount = 0 To Rate.GetUpperBound(0)
            Rate(intCount) = 38400
        Next

        mintMaxGraphData = cintMaxGraphData
        ' Sets the slide amount to three fifths of the graph capacity, with the Double result
        ' rounded into the Integer field. For example, a capacity of 500 gives 500 / 5 * 3 = 300.
        mintSlideGraphData = mintMaxGraphData / 5 * 3

        ' Binds the designer controls into the channel arrays; index n always refers to the
        ' control numbered n+1.
        malblPressLabel(0) = lblPress1Label
        malblPressLabel(1) = lblPress2Label
        malblPressLabel(2) = lblPress3Label
        malblPressLabel(3) = lblPress4Label

        malblPressValue(0) = lblPress1Value
        malblPressValue(1) = lblPress2Value
        malblPressValue(2) = lblPress3Value
        malblPressValue(3) = lblPress4Value

        malblPressStateAlarm(0) = lblPress1StateAlarm
        malblPressStateAlarm(1) = lblPress2StateAlarm
        malblPressStateAlarm(2) = lblPress3StateAlarm
        malblPressStateAlarm(3) = lblPress4StateAlarm

        malblPressStateTough(0) = lblPress1StateTough
        malblPressStateTough(1) = lblPress2StateTough
        malblPressStateTough(2) = lblPress3StateTough
        malblPressStateTough(3) = lblPress4StateTough

        malblPressStateDeGas(0) = lblPress1StateDeGas
        malblPressStateDeGas(1) = lblPress2StateDeGas
        malblPressStateDeGas(2) = lblPress3StateDeGas
        malblPressStateDeGas(3) = lblPress4StateDeGas

        malblPressALM(0) = lblPress1ALM
        malblPressALM(1) = lblPress2ALM
        malblPressALM(2) = lblPress3ALM
        malblPressALM(3) = lblPress4ALM

        malblPressEMI(0) = lblPress1EMI
        malblPressEMI(1) = lblPress2EMI
        malblPressEMI(2) = lblPress3EMI
        malblPressEMI(3) = lblPress4EMI

        malblPressTM(0) = lblPress1TM
        malblPressTM(1) = lblPress2TM
        malblPressTM(2) = lblPress3TM
        malblPressTM(3) = lblPress4TM

        malblPressDGS(0) = lblPress1DGS
        malblPressDGS(1) = lblPress2DGS
        malblPressDGS(2) = lblPress3DGS
        malblPressDGS(3) = lblPress4DGS

        malblPressSP1(0) = lblPress1SP1
        malblPressSP1(1) = lblPress2SP1
        malblPressSP1(2) = lblPress3SP1
        malblPressSP1(3) = lblPress4SP1

        malblPressSP2(0) = lblPress1SP2
        malblPressSP2(1) = lblPress2SP2
        malblPressSP2(2) = lblPress3SP2
        malblPressSP2(3) = lblPress4SP2

        malblPressWNG(0) = lblPress1WNG
        malblPressWNG(1) = lblPress2WNG
        malblPressWNG(2) = lblPress3WNG
        malblPressWNG(3) = lblPress4WNG

        malblMeterExp(0) = lblExpValue1
        malblMeterExp(1) = lblExpValue2
        malblMeterExp(2) = lblExpValue3
        malblMeterExp(3) = lblExpValue4

        mamtrTiyoAnalogMeter(0) = mtrTiyoAnalogMeter1
        mamtrTiyoAnalogMeter(1) = mtrTiyoAnalogMeter2
        mamtrTiyoAnalogMeter(2) = mtrTiyoAnalogMeter3
        mamtrTiyoAnalogMeter(3) = mtrTiyoAnalogMeter4

        '圧力表示の位置を控える
        mintPressPosX = fraPress.Left
        mintPressPosY = fraPress.Top
        mintPressWidth = fraPress.Width
        mintPressHeight = fraPress.Height

        ' Records each status and value label's Left, Top and font size while they still hold
        ' their designer values, so later layout code has an unscaled original to restore or scale
        ' from.
        For intCount = 0 To 3
            maintPressLabelPosX(intCount) = malblPressLabel(intCount).Left
            maintPressLabelPosY(intCount) = malblPressLabel(intCount).Top
            masngPressLabelFontSize(intCount) = malblPressLabel(intCount).Font.Size

            maintPressStateAlarmPosX(intCount) = malblPressStateAlarm(intCount).Left
            maintPressStateAlarmPosY(intCount) = malblPressStateAlarm(intCount).Top
            masngPressStateAlarmFontSize(intCount) = malblPressStateAlarm(intCount).Font.Size

            maintPressStateToughPosX(intCount) = malblPressStateTough(intCount).Left
            maintPressStateToughPosY(intCount) = malblPressStateTough(intCount).Top
            masngPressStateToughFontSize(intCount) = malblPressStateTough(intCount).Font.Size

            maintPressStateDeGasPosX(intCount) = malblPressStateDeGas(intCount).Left
            maintPressStateDeGasPosY(intCount) = malblPressStateDeGas(intCount).Top
            masngPressStateDeGasFontSize(intCount) = malblPressStateDeGas(intCount).Font.Size

            maintPressValuePosX(intCount) = malblPressValue(intCount).Left
            maintPressValuePosY(intCount) = malblPressValue(intCount).Top
            masngPressValueFontSize(intCount) = malblPressValue(intCount).Font.Size

            maintPressALMPosX(intCount) = malblPressALM(intCount).Left
            maintPressALMPosY(intCount) = malblPressALM(intCount).Top
            masngPressALMFontSize(intCount) = malblPressALM(intCount).Font.Size

            maintPressEMIPosX(intCount) = malblPressEMI(intCount).Left
            maintPressEMIPosY(intCount) = malblPressEMI(intCount).Top
            masngPressEMIFontSize(intCount) = malblPressEMI(intCount).Font.Size

            maintPressTMPosX(intCount) = malblPressTM(intCount).Left
            maintPressTMPosY(intCount) = malblPressTM(intCount).Top
            masngPressTMFontSize(intCount) = malblPressTM(intCount).Font.Size

            maintPressDGSPosX(intCount) = malblPressDGS(intCount).Left
            maintPressDGSPosY(intCount) = malblPressDGS(intCount).Top
            masngPressDGSFontSize(intCount) = malblPressDGS(intCount).Font.Size

            maintPressSP1PosX(intCount) = malblPressSP1(intCount).Left
            maintPressSP1PosY(intCount) = malblPressSP1(intCount).Top
            masngPressSP1FontSize(intCount) = malblPressSP1(intCount).Font.Size

            maintPressSP2PosX(intCount) = malblPressSP2(intCount).Left
            maintPressSP2PosY(intCount) = malblPressSP2(intCount).Top
            masngPressSP2FontSize(intCount) = malblPressSP2(intCount).Font.Size
        Next

        ' The log buffer holds cintMaxLogData points, while the visible graph buffer holds
        ' mintMaxGraphData points, the same count that PosXToPoint and DrawGraduation scale
        ' against.
        mudtLogDatas = New GraphDatas(cintMaxLogData)
        mudtGraphDatas = New GraphDatas(mintMaxGraphData)

        '圧力計制御用タイマー
        mtmrTimer = New System.Timers.Timer
        ' AutoReset makes the timer fire every gintPressTimer milliseconds until stopped.
        ' SynchronizingObject = Me marshals Elapsed onto the form's UI thread, so the handler can
        ' touch controls directly. The timer stays disabled until something enables it.
        AddHandler mtmrTimer.Elapsed, AddressOf mtmrTimer_OnElapsed
        mtmrTimer.AutoReset = True
        mtmrTimer.Interval = gintPressTimer
        mtmrTimer.SynchronizingObject = Me
        mtmrTimer.Enabled = False

        ' Starts at zoom factor 1.
        mintZoom = 1

        'シリアルポートの設定
        For intCount = 0 To 3
            ' Every port gets 38400 baud, no parity, one stop bit, no handshake, and DTR and RTS
            ' off. NewLine = vbCr makes ReadLine and WriteLine use a carriage return as the
            ' terminator. ReadTimeout starts at cIntReadTimeout and can later be changed per
            ' channel by SetReceiveTimeouts, while WriteTimeout is fixed at 100 ms. The port name
            ' comes from gastrCommPort at the same index.
            mamscPort(intCount) = New SerialPort
            mamscPort(intCount).BaudRate = 38400
            mamscPort(intCount).DtrEnable = False
            mamscPort(intCount).Handshake = Handshake.None
            mamscPort(intCount).NewLine = vbCr
            mamscPort(intCount).Parity = Parity.None
            mamscPort(intCount).PortName = gastrCommPort(intCount)
            mamscPort(intCount).ReadBufferSize = 1024
            mamscPort(intCount).ReadTimeout = cIntReadTimeout
            mamscPort(intCount).RtsEnable = False
            mamscPort(intCount).StopBits = StopBits.One
            mamscPort(intCount).WriteBufferSize = 1024
            mamscPort(intCount).WriteTimeout = 100
        Next

        'グラフのペン
        udtColor = Color.FromArgb(255, 255, 0)
        ' Each channel gets one color at three pen widths, and that same color is applied to the
        ' channel's caption label, so the label doubles as the graph legend. Channels 0 to 3 use
        ' yellow, magenta, cyan and green.
        maapenNono(0, 0) = New Pen(udtColor, 1)
        maapenNono(0, 1) = New Pen(udtColor, 2)
        maapenNono(0, 2) = New Pen(udtColor, 4)
        lblPress1Label.ForeColor = udtColor

        udtColor = Color.FromArgb(255, 64, 255)
        maapenNono(1, 0) = New Pen(udtColor, 1)
        maapenNono(1, 1) = New Pen(udtColor, 2)
        maapenNono(1, 2) = New Pen(udtColor, 4)
        lblPress2Label.ForeColor = udtColor

        udtColor = Color.FromArgb(0, 255, 255)
        maapenNono(2, 0) = New Pen(udtColor, 1)
        maapenNono(2, 1) = New Pen(udtColor, 2)
        maapenNono(2, 2) = New Pen(udtColor, 4)
        lblPress3Label.ForeColor = udtColor

        udtColor = Color.FromArgb(0, 255, 0)
        maapenNono(3, 0) = New Pen(udtColor, 1)
        maapenNono(3, 1) = New Pen(udtColor, 2)
        maapenNono(3, 2) = New Pen(udtColor, 4)
        lblPress4Label.ForeColor = udtColor

        ' Starts in view mode 0, which the helpers below treat as a logarithmic Y axis, and clears
        ' the log, no-draw and redraw flags.
        mintViewMode = 0
        mblnLogMode = False
        mblnNoDrawFlag = False
        mblnRedrawFlag = False

        ' Backing images sized to the picture boxes. DrawLines and DrawGraduation draw into
        ' bitmaps of these sizes, and the coordinate helpers scale against picGraph's size.
        picGraph.Image = New Bitmap(picGraph.Width, picGraph.Height)
        picBG.Image = New Bitmap(picBG.Width, picBG.Height)

        ' The default log range covers 10^-8 to 10^2. In log mode, DrawGraduation later overwrites
        ' both fields from the text of cboMaxY and cboMinY, which start here at their first and
        ' last items.
        mintGraphMaxY = 2
        mintGraphMinY = -8
        cboMaxY.SelectedIndex = 0
        cboMinY.SelectedIndex = cboMinY.Items.Count - 1

        ' Mirrors gaintGraphEnabled in the channel list box, where a zero hides the channel and
        ' any other value selects it.
        For intCount = 0 To 3
            If gaintGraphEnabled(intCount) = 0 Then
                lstDataNo.SetSelected(intCount, False)
            Else
                lstDataNo.SetSelected(intCount, True)
            End If
        Next

        For intCount = 0 To 3
            ' Tooltips explain the color codes that the three status labels use for each channel.
            ttpGraphData.SetToolTip(malblPressStateAlarm(intCount), "白=停止 / 緑=測定中 / 赤=アラーム")
            ttpGraphData.SetToolTip(malblPressStateTough(intCount), "白=オフモード / 橙=タフモード")
            ttpGraphData.SetToolTip(malblPressStateDeGas(intCount), "白=通常 / 黄色=デガス中")
        Next

        ' Clears every channel's measure flag before any timer tick can run.
        For intCount = 0 To 3
            mablnMeasureFlag(intCount) = False
        Next

        ' Creates the sticky-note store, the auto-save file name helper and a temporary log buffer
        ' of the same capacity as the main log.
        mudtFusenDatas = New FusenDatas(cintMaxFusenData)
        mudtAutoSaveFileName = New AutoSaveFileName()
        mudtTempLogDatas = New GraphDatas(cintMaxLogData)

    End Sub

    ''' <summary>
    ''' Changes ReadTimeout only for channels whose gaintGraphEnabled entry is nonzero (VB treats a
    ''' nonzero Integer as True); disabled channels keep their previous timeout.
    ''' </summary>
    Private Sub SetReceiveTimeouts(intTimeoutMS As Integer)

        Dim i As Integer

        ' Any exception raised while setting a timeout is skipped, and the loop continues with the
        ' next channel.
        On Error Resume Next

        For i = 0 To 3
            If gaintGraphEnabled(i) Then
                mamscPort(i).ReadTimeout = intTimeoutMS
            End If
        Next i
    End Sub


    ' <summary>
    ' X軸座標からポイント数への変換
    ' </summary>
    ' <param name="intX">X軸座標</param>
    ' <returns>ポイント数</returns>
    ' <remarks>
    ' </remarks>
    Private Function PosXToPoint(ByVal intX As Integer) As Integer
        Dim intPoint As Integer

        ' Divides the pixel by pixels-per-point and rounds on assignment to Integer, using
        ' banker's rounding. It clamps the result to 0..mintMaxGraphData and then maps that column
        ' to a data index through intStartX and intIncreaseX. For example, with width 600 and 300
        ' points, x = 101 gives 50.5, which rounds to 50; with start 1000 and increase 2 the
        ' result is 1100.
        intPoint = intX / (picGraph.Width / mintMaxGraphData)
        If intPoint < 0 Then
            intPoint = 0
        End If
        If intPoint > mintMaxGraphData Then
            intPoint = mintMaxGraphData
        End If
        PosXToPoint = mudtGraphDatas.intStartX + intPoint * mudtGraphDatas.intIncreaseX

    End Function

    ' <summary>
    ' Y軸座標から圧力への変換
    ' </summary>
    ' <param name="intY">Y軸座標</param>
    ' <returns>圧力 対数グラフで範囲が無いときは-1を返す</returns>
    ' <remarks>
    ' </remarks>
    Private Function PosYToPress(ByVal intY As Integer) As Double
        Dim intDiff As Integer
        Dim dblY As Double

        ' In log mode, the Y range spans intDiff decades over the full picture height. The pixel
        ' is turned into decades below the top, and that count is subtracted from the top
        ' exponent. For example, with height 400 and range -8..2 there are 40 px per decade, so y
        ' = 100 gives 2.5 decades down, 10^-0.5 ≈ 0.316. An empty or inverted range returns -1.
        If mintViewMode = 0 Then
            '対数
            intDiff = mintGraphMaxY - mintGraphMinY
            If intDiff > 0 Then
                dblY = intY / (picGraph.Height / intDiff)
                dblY = mintGraphMaxY - dblY
                PosYToPress = 10 ^ dblY
            Else
                PosYToPress = -1
            End If
        Else
            '等倍
            dblY = intY / (picGraph.Height / 10)
            dblY = 10 - dblY
            PosYToPress = dblY * CDbl("1.0E" & mintGraphMaxY - 1)
        End If

    End Function

    ' <summary>
    ' 圧力からY座標への変換
    ' </summary>
    ' <param name="dblPress">圧力</param>
    ' <returns>Y座標 圧力が0のとき(対数グラフで範囲が無いときも)Integer.MinValueになる。</returns>
    ' <remarks>
    ' </remarks>
    Private Function PressToYPoint(ByVal dblPress As Double) As Integer
        Dim dblPoint As Double
        Dim intDiff As Integer
        Dim intPoint As Integer

        If mintViewMode = 0 Then
            '対数
            intDiff = mintGraphMaxY - mintGraphMinY
            ' Uses (Height-1)/intDiff pixels per decade, measures log10(press) minus the bottom
            ' exponent in decades, and then flips the result because Y grows downward. For
            ' example, with height 401, range -8..2 and press 1E-3, the step is 40 px per decade,
            ' giving 40×(-3) - 40×(-8) = 200, so y = 200. Each assignment to intPoint rounds to a
            ' whole pixel.
            If intDiff <> 0 And dblPress <> 0 Then
                intPoint = ((picGraph.Height - 1) / intDiff) * Math.Log10(dblPress)
                intPoint = intPoint - ((picGraph.Height - 1) / intDiff) * mintGraphMinY
                intPoint = picGraph.Height - 1 - intPoint
                PressToYPoint = intPoint
            Else
                ' Integer.MinValue marks "cannot plot", returned for a zero pressure or a
                ' zero-width range, so callers must test for it before drawing.
                PressToYPoint = Integer.MinValue
            End If
        Else
            '等倍
            If dblPress <> 0 Then
                ' Scales so that 10^max reaches the top pixel. For example, with max 2 and height
                ' 401 the scale is 400/100 = 4 px per unit, so press 50 gives 200 and y = 200.
                dblPoint = (picGraph.Height - 1) / CDbl("1.0E" & mintGraphMaxY) * dblPress
                ' Clamping to the Short range keeps an off-scale pressure as a far-off-image
                ' coordinate instead of overflowing the Integer conversion.
                If dblPoint > Short.MaxValue Or dblPoint < Short.MinValue Then
                    If dblPoint > +Short.MaxValue Then
                        intPoint = +Short.MaxValue
                    Else
                        intPoint = Short.MinValue
                    End If
                Else
                    intPoint = dblPoint
                End If
                intPoint = picGraph.Height - 1 - intPoint
                PressToYPoint = intPoint
            Else
                PressToYPoint = Integer.MinValue
            End If
        End If

    End Function

    ' <summary>
    ' データ表示の単位設定
    ' </summary>
    ' <remarks>
    ' </remarks>
    Private Sub DrawUnits(Optional ByVal bytYUnit As Byte = 0, Optional ByVal bytXUnit As Byte = 0)
        Dim imgBitmap As Image
        Dim imgBitMapOld As Image
        Dim objPen As Pen
        Dim objFont As Font
        Dim objFormat As StringFormat
        Dim grpGraphics As Graphics

        ' Nothing is redrawn while the form is minimized.
        If Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Then Exit Sub

        objPen = New Pen(Color.Black)

        objFont = New Font("MS UI Gothic", 10, FontStyle.Regular)

        '環境依存を配慮して 中心を揃える。
        objFormat = New StringFormat
        objFormat.Alignment = StringAlignment.Center 'X座標 中央揃え
        objFormat.LineAlignment = StringAlignment.Center 'Y座標 中央揃え

        'X軸の単位表示

        imgBitmap = New Bitmap(picXUnit.Width, picXUnit.Height)
        grpGraphics = Graphics.FromImage(imgBitmap)

        ' Modes 0 and 1 show either "Time(s)" (bytXUnit 1) or the sampling interval in whole
        ' seconds. CInt uses banker's rounding, so 1500 ms shows 2 sec and 500 ms shows 0 sec.
        ' Other modes leave the caption blank.
        If mintViewMode <= 1 Then
            Select Case bytXUnit
                Case 1
                    grpGraphics.DrawString("Time(s)", objFont, Brushes.Black, imgBitmap.Width / 2, imgBitmap.Height / 2, objFormat)
                Case Else
                    grpGraphics.DrawString("1Point = " & CInt(gintPressTimer / 1000) & "sec", objFont, Brushes.Black, imgBitmap.Width / 2, imgBitmap.Height / 2, objFormat)
            End Select
        Else
            grpGraphics.DrawString("", objFont, Brushes.Black, imgBitmap.Width / 2, imgBitmap.Height / 2, objFormat)
        End If

        'OLD 画像を控える
        imgBitMapOld = picXUnit.Image
        'X軸単位表示
        picXUnit.Image = imgBitmap
        'OLD 画像を破棄
        If IsNothing(imgBitMapOld) = False Then
            imgBitMapOld.Dispose()
        End If

        grpGraphics.Dispose()
        '___________________________________________________________________
        'Y軸の単位表示//
        imgBitmap = New Bitmap(picYUnit.Width, picYUnit.Height)
        grpGraphics = Graphics.FromImage(imgBitmap)
        ' After a 270-degree rotation the text reads bottom to top. In rotated coordinates the
        ' point (-Height/2, Width/2) lands at the bitmap's centre, which is why the draw calls
        ' below use those arguments.
        grpGraphics.RotateTransform(270)
        ' The caption follows the ePressureUnit value, and any unlisted value shows empty
        ' parentheses.
        Select Case bytYUnit
            Case ePressureUnit.Pa
                grpGraphics.DrawString("圧力 (Pa)", objFont, Brushes.Black, imgBitmap.Height / -2, imgBitmap.Width / 2, objFormat)
            Case ePressureUnit.Torr
                grpGraphics.DrawString("圧力 (Torr)", objFont, Brushes.Black, imgBitmap.Height / -2, imgBitmap.Width / 2, objFormat)
            Case ePressureUnit.mbar
                grpGraphics.DrawString("圧力 (mbar)", objFont, Brushes.Black, imgBitmap.Height / -2, imgBitmap.Width / 2, objFormat)
            Case Else
                grpGraphics.DrawString("圧力 ()", objFont, Brushes.Black, imgBitmap.Height / -2, imgBitmap.Width / 2, objFormat)
        End Select

        'OLD 画像を控える
        imgBitMapOld = picYUnit.Image
        'Y軸単位表示
        picYUnit.Image = imgBitmap
        'OLD 画像を破棄
        If IsNothing(imgBitMapOld) = False Then
            imgBitMapOld.Dispose()
        End If

        grpGraphics.Dispose()


        objPen.Dispose()
        objFont.Dispose()
        objFormat.Dispose()

        picYUnit.Refresh()
        picXUnit.Refresh()

    End Sub
    ' <summary>
    ' 背景の目盛り
    ' </summary>
    ' <param name="imgBitMap">キャッシュのイメージデータ</param>
    ' <param name="intGraphWidth">グラフの幅</param>
    ' <param name="intGraphHeight">グラフの高さ</param>
    ' <remarks>
    ' </remarks>
    Private Sub DrawGraduation(ByRef imgBitMap As Image, Optional ByVal intGraphWidth As Integer = 0, Optional ByVal intGraphHeight As Integer = 0, Optional ByVal bytYUnit As Byte = 0, Optional ByVal bytXUnit As Byte = 0)
        Dim intDiff As Integer
        Dim intCount As Integer
        Dim intPoint As Integer
        Dim intXpoint As Integer
        Dim objPen As Pen
        Dim objGraphic As Graphics
        Dim objFont As Font
        Dim objFormat As StringFormat
        Dim strXLabel As String

        'マルチスレッドを考慮すべき処理では無いので除外（設定内容によって処理シンクロ している）
        If Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Then Exit Sub


        ' Because the image is passed ByRef, a caller that passes Nothing receives a new
        ' picBG-sized bitmap through the parameter. Zero width or height falls back to picGraph's
        ' size, so tick spacing follows the graph while the labels are drawn on the background
        ' image.
        If IsNothing(imgBitMap) Then
            imgBitMap = New Bitmap(picBG.Width, picBG.Height)
        End If

        If intGraphWidth = 0 Then
            intGraphWidth = picGraph.Width
        End If
        If intGraphHeight = 0 Then
            intGraphHeight = picGraph.Height
        End If

        'グラフ作成するModule
        objGraphic = Graphics.FromImage(imgBitMap)

        objPen = New Pen(Color.White)

        objFont = New Font("MS UI Gothic", 10, FontStyle.Regular)

        '環境依存を配慮して 中心を揃える。
        objFormat = New StringFormat
        objFormat.Alignment = StringAlignment.Center 'X座標 中央揃え

        'X軸
        For intCount = 0 To cintDevideXLines
            intXpoint = (intGraphWidth - 1) / cintDevideXLines * intCount
            Select Case bytXUnit
                Case 1
                    strXLabel = CStr((intCount * (mintMaxGraphData / cintDevideXLines) * mudtGraphDatas.intIncreaseX + mudtGraphDatas.intStartX) * gintPressTimer)
                Case Else
                    strXLabel = CStr(intCount * (mintMaxGraphData / cintDevideXLines) * mudtGraphDatas.intIncreaseX + mudtGraphDatas.intStartX)
            End Select
            ' Labels longer than cintLabelXMaxLength alternate between two vertical offsets, so
            ' that neighbouring long labels do not overlap.
            If strXLabel.Length > cintLabelXMaxLength Then
                If intCount Mod 2 = 0 Then
                    intPoint = cintLabelXOffsetY1st
                Else
                    intPoint = cintLabelXOffsetY2nd
                End If
            Else
                intPoint = cintLabelXOffsetY1st
            End If
            objGraphic.DrawString(strXLabel, objFont, Brushes.White, cintLabelXOffsetX + intXpoint, picBG.Height - intPoint, objFormat)
        Next
        'Y軸
        If mintViewMode = 0 Then
            '対数

            mintGraphMaxY = cboMaxY.Text
            mintGraphMinY = cboMinY.Text

            ' Draws intDiff+1 decade labels from top to bottom. Each exponent is read from cboAllY
            ' at cboMaxY.SelectedIndex + intCount, so cboAllY must list exponents in the same
            ' order as cboMaxY and hold at least SelectedIndex + intDiff + 1 items.
            intDiff = mintGraphMaxY - mintGraphMinY
            If intDiff > 0 Then
                For intCount = 0 To intDiff
                    intXpoint = (intGraphHeight - 1) / intDiff * intCount
                    objGraphic.DrawString("1.0E" & cboAllY.Items.Item(cboMaxY.SelectedIndex + intCount).ToString, objFont, Brushes.White, cintLabelYOffsetX, cintLabelYOffsetY + intXpoint)

                Next
            End If
        Else
            '等倍
            intXpoint = (intGraphHeight - 1) / 10 * 0
            objGraphic.DrawString("1.0E" & mintGraphMaxY, objFont, Brushes.White, cintLabelYOffsetX, cintLabelYOffsetY + intXpoint)

            intXpoint = (intGraphHeight - 1) / 10 * 1
            objGraphic.DrawString("9.0E" & mintGraphMaxY - 1, objFont, Brushes.White, cintLabelYOffsetX, cintLabelYOffsetY + intXpoint)

            intXpoint = (intGraphHeight - 1) / 10 * 2
            objGraphic.DrawString("8.0E" & mintGraphMaxY - 1, objFont, Brushes.White, cintLabelYOffsetX, cintLabelYOffsetY + intXpoint)

            intXpoint = (intGraphHeight - 1) / 10 * 3
            objGraphic.DrawString("7.0E" & mintGraphMaxY - 1, objFont, Brushes.White, cintLabelYOffsetX, cintLabelYOffsetY + intXpoint)

            intXpoint = (intGraphHeight - 1) / 10 * 4
            objGraphic.DrawString("6.0E" & mintGraphMaxY - 1, objFont, Brushes.White, cintLabelYOffsetX, cintLabelYOffsetY + intXpoint)

            intXpoint = (intGraphHeight - 1) / 10 * 5
            objGraphic.DrawString("5.0E" & mintGraphMaxY - 1, objFont, Brushes.White, cintLabelYOffsetX, cintLabelYOffsetY + intXpoint)

            intXpoint = (intGraphHeight - 1) / 10 * 6
            objGraphic.DrawString("4.0E" & mintGraphMaxY - 1, objFont, Brushes.White, cintLabelYOffsetX, cintLabelYOffsetY + intXpoint)

            intXpoint = (intGraphHeight - 1) / 10 * 7
            objGraphic.DrawString("3.0E" & mintGraphMaxY - 1, objFont, Brushes.White, cintLabelYOffsetX, cintLabelYOffsetY + intXpoint)

            intXpoint = (intGraphHeight - 1) / 10 * 8
            objGraphic.DrawString("2.0E" & mintGraphMaxY - 1, objFont, Brushes.White, cintLabelYOffsetX, cintLabelYOffsetY + intXpoint)

            intXpoint = (intGraphHeight - 1) / 10 * 9
            objGraphic.DrawString("1.0E" & mintGraphMaxY - 1, objFont, Brushes.White, cintLabelYOffsetX, cintLabelYOffsetY + intXpoint)

            intXpoint = (intGraphHeight - 1) / 10 * 10
            objGraphic.DrawString("0.0", objFont, Brushes.White, cintLabelYOffsetX, cintLabelYOffsetY + intXpoint)
        End If
        objGraphic.Dispose()
        objPen.Dispose()
        objFont.Dispose()
        objFormat.Dispose()

    End Sub

    ' <summary>
    ' X軸　Y軸の線描画
    ' </summary>
    ' <param name="imgBitMap">キャッシュのイメージデータ</param>
    ' <remarks>
    ' </remarks>
    Private Sub DrawLines(ByRef imgBitMap As Image)
        Dim intDiff As Integer
        Dim intPoint As Integer
        Dim objGraphic As Graphics
        Dim objPen As Pen
        Dim intCount As Integer
        'マルチスレッドを考慮すべき処理では無いので除外（設定内容によって処理シンクロ している）
        If Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Then Exit Sub

        ' As in DrawGraduation, Nothing is replaced by a new bitmap, here sized to picGraph, and
        ' returned through the ByRef parameter.
        If IsNothing(imgBitMap) Then
            imgBitMap = New Bitmap(picGraph.Width, picGraph.Height)
        End If

        'グラフ作成するModule
        objGraphic = Graphics.FromImage(imgBitMap)

        objPen = New Pen(Color.White)

        '縦線
        objPen.DashStyle = Drawing2D.DashStyle.Solid
        ' The left and bottom axes are solid, while the right and top edges and the interior grid
        ' are dotted.
        objGraphic.DrawLine(objPen, 0, 0, 0, picGraph.Height - 1)

        objPen.DashStyle = Drawing2D.DashStyle.Dot
        objGraphic.DrawLine(objPen, picGraph.Width - 1, 0, picGraph.Width - 1, picGraph.Height - 1)

        ' Draws nine interior vertical lines spaced (Width-1)/cintDevideXLines apart.
        For intCount = 1 To 9
            intPoint = (picGraph.Width - 1) / cintDevideXLines * intCount
            objGraphic.DrawLine(objPen, intPoint, 0, intPoint, picGraph.Height)

        Next

        '横線
        objPen.DashStyle = Drawing2D.DashStyle.Solid
        objGraphic.DrawLine(objPen, 0, picGraph.Height - 1, picGraph.Width - 1, picGraph.Height - 1)

        objPen.DashStyle = Drawing2D.DashStyle.Dot
        objGraphic.DrawLine(objPen, 0, 0, picGraph.Width - 1, 0)

        'Y軸　対数か　等倍か
        If mintViewMode = 0 Then
            '対数
            intDiff = mintGraphMaxY - mintGraphMinY
            For intCount = 1 To intDiff - 1
                intPoint = (picGraph.Height - 1) / intDiff * intCount
                objGraphic.DrawLine(objPen, 0, intPoint, picGraph.Width - 1, intPoint)
            Next
        Else
            For intCount = 1 To 9
                intPoint = (picGraph.Height - 1) / 10 * intCount
                objGraphic.DrawLine(objPen, 0, intPoint, picGraph.Width - 1, intPoint)
            Next
        End If

        If mintViewMode = 0 Then
            '対数
            objPen.DashStyle = Drawing2D.DashStyle.Solid
            ' Y軸
            ' 2x 4x 6x 8x
            For intCount = mintGraphMinY To mintGraphMaxY - 1
                intPoint = PressToYPoint(CDbl("2.0E" & intCount))
                objGraphic.DrawLine(objPen, 0, intPoint, 2, intPoint)

                intPoint = PressToYPoint(CDbl("4.0E" & intCount))
                objGraphic.DrawLine(objPen, 0, intPoint, 2, intPoint)

                intPoint = PressToYPoint(CDbl("6.0E" & intCount))
                objGraphic.DrawLine(objPen, 0, intPoint, 2, intPoint)

                intPoint = PressToYPoint(CDbl("8.0E" & intCount))
                objGraphic.DrawLine(objPen, 0, intPoint, 2, intPoint)

            Next
        Else
            '等倍

        End If

        ' The Graphics object and the pen are created in this method and disposed here; the bitmap
        ' belongs to the caller.
        objGraphic.Dispose()
        objPen.Dispose()

    End Sub

#End Region

End Class

' The gauge jobs of the main window, run through its own handlers against the stand-in gauge:
' measuring and acquisition, tough mode and degas, set point display, About, and the mistakes the
' code asks about.
Public Class GaugeTests

    Private Const cPort1 As String = "/dev/ttyUSB40"
    Private Const cPort2 As String = "/dev/ttyUSB41"
    Private Const cPort3 As String = "/dev/ttyUSB42"
    ''' <summary>
    ''' The colours expected for the curves and set point lines of gauges 1 and 2. Pixels matches
    ''' them by hue, not exactly.
    ''' </summary>
    Private Shared ReadOnly cColour1 As Color = Color.FromArgb(255, 255, 0)
    Private Shared ReadOnly cColour2 As Color = Color.FromArgb(255, 64, 255)

    ''' <summary>The sample rows of an autosave file: 4 gauges x (pressure, status).</summary>
    Private Shared Function Rows(ByVal strFile As String) As List(Of String())
        ' FileShare.ReadWrite lets the read succeed even while another handle has the file open
        ' for writing.
        Using fs As New FileStream(strFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), sr As New StreamReader(fs)
            ' Splits on CRLF or LF and keeps only lines with exactly 8 fields after trimming:
            ' pressure and status for each of four gauges. Lines with any other field count are
            ' dropped.
            Return sr.ReadToEnd().Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries).
                Select(Function(l) l.Split(","c).Select(Function(s) s.Trim()).ToArray()).Where(Function(a) a.Length = 8).ToList()
        End Using
    End Function

    ''' <summary>How many pixels of row y (all rows if y is -1) of the graph have this colour.</summary>
    Private Shared Function Pixels(ByVal frm As frmNonoView, ByVal clr As Color, Optional ByVal y As Integer = -1) As Integer
        ' The graph's image must be a Bitmap, or the cast throws.
        Dim bmp As Bitmap = CType(frm.picGraph.Image, Bitmap)
        Dim intCount As Integer = 0
        ' With y = -1 the loop covers rows 0 to Height-1. Otherwise it covers the one row y.
        For yy As Integer = If(y < 0, 0, y) To If(y < 0, bmp.Height - 1, y)
            For x As Integer = 0 To bmp.Width - 1
                ' Lines may be drawn smoothed: a pixel counts if its hue is the colour's.
                Dim px As Color = bmp.GetPixel(x, yy)
                ' Each channel is scaled by the brightest one, so a dimmed smoothed pixel still
                ' matches. For example, (128, 128, 0) gives ratios 1, 1, 0, the same as yellow
                ' (255, 255, 0). Pixels whose brightest channel is 60 or less never count.
                Dim intMax As Integer = Math.Max(px.R, Math.Max(px.G, px.B))
                If intMax > 60 AndAlso Math.Abs(px.R / intMax - clr.R / 255) < 0.2 AndAlso Math.Abs(px.G / intMax - clr.G / 255) < 0.2 AndAlso
                   Math.Abs(px.B / intMax - clr.B / 255) < 0.2 Then intCount += 1
            Next
        Next
        ' The count lets callers require a minimum, such as more than 10 pixels or a third of the
        ' width.
        Return intCount
    End Function

    <Fact>
    Public Sub MeasuringPumpsDownOnLabelsLampsGraphMetersAndAutosaveThenStops()
        Using New StandInGauge(cPort1 & "=TG200C:STANDBY", cPort2 & "=CCTG100S:STANDBY")
            Dim frm As frmNonoView = StandInGauge.MainWindow({0, 1}, cPort1, cPort2)
            Dim strFile As String = Nothing
            Try
                ' No answers are given. The list must stay empty through start and stop (checked
                ' at the end), so neither raises a message.
                Dim lstSeen As List(Of String) = Answering(Sub() Click(frm, "cmdStartMesure_Click"))
                ' Read after start, so it names the file this run writes. Finally deletes it.
                strFile = gstrAutoSaveFileName
                ' The array is read live inside the PumpUntil conditions below, so each check sees
                ' the latest values.
                Dim astrLast() As String = CType(Field(frm, "mastrLastPress"), String())
                ' MOD MEAS started the pump-down from atmosphere on both gauges.
                StandInGauge.PumpUntil(Function() Rows(strFile).Count >= 4 AndAlso
                    Enumerable.Range(0, 2).All(Function(i) StandInGauge.Lbl(frm, "malblPressValue", i).Text = astrLast(i) AndAlso IsNumeric(astrLast(i))), "4 samples")
                For i As Integer = 0 To 1
                    ' A pressure between 1E-5 and 1E+5 shows that the label holds a real reading,
                    ' not the reset value.
                    Assert.InRange(CDbl(StandInGauge.Lbl(frm, "malblPressValue", i).Text), 0.00001, 100000.0)
                    Assert.Equal(Color.Green, StandInGauge.Lbl(frm, "malblPressStateAlarm", i).ForeColor)
                    Assert.Equal(Color.Black, StandInGauge.Lbl(frm, "malblPressEMI", i).ForeColor)
                    Assert.Equal(Color.White, StandInGauge.Lbl(frm, "malblPressTM", i).ForeColor)
                Next
                Dim lstRows As List(Of String()) = Rows(strFile)
                For Each astrRow As String() In lstRows
                    ' Gauges 1 and 2 always have status 2. Gauges 3 and 4 write an empty pressure
                    ' and status FFFFFFFF.
                    Assert.Equal({"00000002", "00000002", "", "FFFFFFFF", "", "FFFFFFFF"}, {astrRow(1), astrRow(3), astrRow(4), astrRow(5), astrRow(6), astrRow(7)})
                Next
                ' Both gauges must read lower in the last row than in the first.
                Assert.True(CDbl(lstRows.Last()(0)) < CDbl(lstRows(0)(0)) AndAlso CDbl(lstRows.Last()(2)) < CDbl(lstRows(0)(2)), "pumping down")
                ' Both curves, with the Y range narrowed to 1E+5..1E+3 so that they lie apart.
                frm.cboMinY.SelectedIndex = 1
                ' More than 10 matching pixels for each colour counts as a drawn curve.
                Assert.True(Pixels(frm, cColour1) > 10 AndAlso Pixels(frm, cColour2) > 10, "both curves drawn")

                ' The meter view shows each mantissa on the dial and the exponent beside it.
                For k As Integer = 1 To 3
                    Click(frm, "cmdViewMode_Click")
                Next
                Dim ameters() As TiyoAnalogMeter.TiyoAnalogMeter = CType(Field(frm, "mamtrTiyoAnalogMeter"), TiyoAnalogMeter.TiyoAnalogMeter())
                ' The reading and the meter must agree. For example, 1.23E-02 needs a meter value
                ' of 1.23 and an exponent label of "-02", because "1.23" & "E" & "-02" gives
                ' "1.23E-02".
                StandInGauge.PumpUntil(Function() Enumerable.Range(0, 2).All(
                    Function(i) IsNumeric(astrLast(i)) AndAlso Format(CDbl(astrLast(i)), "0.00E+00") = Format(ameters(i).Value, "0.00") & "E" & StandInGauge.Lbl(frm, "malblMeterExp", i).Text), "meters")

                ' Adds any message from stopping to the list checked at the end.
                lstSeen.AddRange(Answering(Sub() Click(frm, "cmdStopMesure_Click")))
                Assert.False(CType(Field(frm, "mtmrTimer"), Timers.Timer).Enabled)
                ' After stopping, the value labels reset to 0.00E+00 and the meter exponents to
                ' "---".
                Assert.Equal("0.00E+00", StandInGauge.Lbl(frm, "malblPressValue", 0).Text)
                Assert.Equal("---", StandInGauge.Lbl(frm, "malblMeterExp", 1).Text)
                ' Index 1 is gauge No.2, and its reply shows it is back in standby after the stop.
                Assert.Equal("MOD STANDBY", frm.PublicSendCommand(1, "MOD"))
                ' The row count must not grow over 700 ms, which shows autosaving stopped with the
                ' timer.
                Dim intRows As Integer = Rows(strFile).Count
                Pump(700)
                Assert.Equal(intRows, Rows(strFile).Count)
                Assert.Empty(lstSeen)
            Finally
                ' Runs even when an assertion fails, so the window never stays open and the
                ' autosave file does not pile up.
                StandInGauge.CloseMainWindow()
                If strFile IsNot Nothing Then File.Delete(strFile)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ToughModeAndDegasLampsFollowTheButtons()
        Using New StandInGauge(cPort1 & "=TG200C", cPort2 & "=TG201C")
            Dim frm As frmNonoView = StandInGauge.MainWindow({0, 1}, cPort1, cPort2)
            Dim strFile As String = Nothing
            ' Checks that the named lamp of both gauges has the given colour. Black means lit and
            ' white means off.
            Dim fnAll As Func(Of String, Color, Boolean) = Function(strLamp, clr) Enumerable.Range(0, 2).All(Function(i) StandInGauge.Lbl(frm, strLamp, i).ForeColor = clr)
            Try
                ' Tough mode is switched on while the ports are closed, degas while polling.
                Click(frm, "cmdStartToughMode_Click")
                Click(frm, "cmdStartGraph_Click")
                strFile = gstrAutoSaveFileName
                ' The lamps change only once polling runs, so the test waits for them.
                StandInGauge.PumpUntil(Function() fnAll("malblPressTM", Color.Black), "TM lit")
                Assert.True(fnAll("malblPressDGS", Color.White))
                Click(frm, "cmdStartDeGas_Click")
                StandInGauge.PumpUntil(Function() fnAll("malblPressDGS", Color.Black), "DGS lit")
                Click(frm, "cmdStopToughMode_Click")
                StandInGauge.PumpUntil(Function() fnAll("malblPressTM", Color.White), "TM off")
                ' Switching tough mode off leaves the degas lamp lit.
                Assert.True(fnAll("malblPressDGS", Color.Black))
                Click(frm, "cmdStopDeGas_Click")
                StandInGauge.PumpUntil(Function() fnAll("malblPressDGS", Color.White), "DGS off")
            Finally
                StandInGauge.CloseMainWindow()
                If strFile IsNot Nothing Then File.Delete(strFile)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SetPointDisplayDrawsEachGaugesSetPointsAndClearsThem()
        ' The second gauge reads its set points in Torr, so its lines lie apart from the first's.
        Using New StandInGauge(cPort1 & "=TG200C", cPort2 & "=CCTG200:Torr")
            ' No gauge is polled, so only set point lines can have the gauges' colours.
            Dim frm As frmNonoView = StandInGauge.MainWindow({}, cPort1, cPort2)
            Try
                Dim adblPa() As Double = {0.001, 0.002, 0.1, 0.2}
                ' Maps a pressure to its graph row through the form's private PressToYPoint.
                Dim fnRow As Func(Of Double, Integer) = Function(p) CInt(CallPrivate(frm, "PressToYPoint", p))
                Click(frm, "cmdSetPoint_Click")
                For Each dbl As Double In adblPa
                    ' A line counts when more than a third of the row has the colour.
                    Assert.True(Pixels(frm, cColour1, fnRow(dbl)) > frm.picGraph.Width \ 3, "No.1 line at " & dbl)
                    ' Gauge 2 reports in Torr, so its row is that of the Pa value over 133.322,
                    ' rounded to 3 significant figures. For example, 0.001 gives "7.50E-06".
                    Assert.True(Pixels(frm, cColour2, fnRow(CDbl(Format(dbl / 133.322, "0.00E+00")))) > frm.picGraph.Width \ 3, "No.2 line at " & dbl)
                Next
                ' A second click clears the display again.
                Click(frm, "cmdSetPoint_Click")
                ' Not one pixel of either colour may remain.
                Assert.Equal(0, Pixels(frm, cColour1) + Pixels(frm, cColour2))
            Finally
                StandInGauge.CloseMainWindow()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AboutListsEachGaugesVersion()
        Using New StandInGauge(cPort1 & "=TG200C", cPort2 & "=CCTG100S")
            Dim frm As frmNonoView = StandInGauge.MainWindow({}, cPort1, cPort2)
            Try
                Dim lstSeen As List(Of String) = Answering(Sub() Click(frm, "mnuMenuHelpAbout_Click"))
                ' Exactly one message box: the version line and every gauge come in one text.
                Assert.Single(lstSeen)
                Assert.Contains(vbNewLine & "Ver 6.0.0.0" & vbNewLine, lstSeen(0))
                Assert.Contains("機器No.1 : GaugeStub TG 200C Ver1.00", lstSeen(0))
                Assert.Contains("機器No.2 : ColdCathode TG 100S Ver1.00", lstSeen(0))
                ' Gauge No.3 has no port configured and is listed as not in use.
                Assert.Contains("機器No.3 : NO USE", lstSeen(0))
            Finally
                StandInGauge.CloseMainWindow()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub PortWithoutGaugeAndMixedUnitsAreAskedAbout()
        Using New StandInGauge(cPort1 & "=TG200C", cPort2 & "=CCTG100S:Torr", cPort3 & "=NONE")
            ' No.3 is configured on a port with nothing behind it.
            Dim frm As frmNonoView = StandInGauge.MainWindow({2}, cPort1, cPort2, cPort3)
            Dim strFile As String = Nothing
            Dim tmr As Timers.Timer = CType(Field(frm, "mtmrTimer"), Timers.Timer)
            Try
                ' Opening the settings already reports the missing device on No.3.
                Dim lstSeen As List(Of String) = Answering(Sub() Click(frm, "cmdSetting_Click"))
                Assert.Contains("No.3:接続機器がありません。", Assert.Single(lstSeen))
                ' Answering No to the communication error must leave the timer off.
                lstSeen = Answering(Sub() Click(frm, "cmdStartGraph_Click"), Reply(DialogResult.No))
                Assert.Contains("正常に通信ができませんでした。機器No:3", Assert.Single(lstSeen))
                Assert.False(tmr.Enabled)

                ' No.3 unused again: Pa and Torr gauges are asked about; Yes polls anyway.
                gaintGraphEnabled(2) = 0
                ' Gauge 1 reads in Pa and gauge 2 in Torr, so a question comes. No leaves polling
                ' off.
                lstSeen = Answering(Sub() Click(frm, "cmdStartGraph_Click"), Reply(DialogResult.No))
                Assert.Contains("異なる単位", Assert.Single(lstSeen))
                Assert.False(tmr.Enabled)
                ' Yes starts polling anyway, with the same question shown once.
                lstSeen = Answering(Sub() Click(frm, "cmdStartGraph_Click"), Reply(DialogResult.Yes))
                strFile = gstrAutoSaveFileName
                Assert.Contains("異なる単位", Assert.Single(lstSeen))
                Assert.True(tmr.Enabled)
            Finally
                StandInGauge.CloseMainWindow()
                If strFile IsNot Nothing Then File.Delete(strFile)
            End Try
        End Using
    End Sub

End Class

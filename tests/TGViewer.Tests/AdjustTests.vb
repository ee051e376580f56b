' 調整 (frmAdjustTG102CS) against the stand-in: temperature, full scale, zero offset (manual and
' auto) and AEM on each model the program offers it to, checked by reading the gauge back.
Public Class AdjustTests

    ''' <summary>Reads gauge i's settings as the program does (port opened and closed around it).</summary>
    Private Shared Function ReadBack(ByVal frm As frmNonoView, ByVal i As Integer) As Settings
        Dim st As New Settings
        CallPrivate(frm, "InitialComm", i)
        Dim intResult As Integer = CInt(CallPrivate(frm, "GetSettingSingle", i, st, False))
        CallPrivate(frm, "CloseComm", i)
        Return If(intResult = 0, st, Nothing)
    End Function

    ''' <summary>
    ''' One round over four gauges: in the dialog each is set to 30.5 ℃, full scale 1.2 where manual
    ''' is offered, zero offset by hand (2.50E-05, or 5.00E-03 of pressure for the models that take a
    ''' pressure), AEM toggled where its button shows; then full scale and zero offset automatically.
    ''' A read of the gauge follows each step.
    ''' </summary>
    Private Shared Sub AdjustRound(ByVal astrModels() As String, ByVal intFirstLink As Integer)
        Dim astrLinks() As String = astrModels.Select(Function(m, i) "/dev/ttyUSB" & (intFirstLink + i)).ToArray()
        Using New StandInGauge(astrModels.Select(Function(m, i) astrLinks(i) & "=" & m).ToArray())
            Dim frm As frmNonoView = StandInGauge.MainWindow({}, astrLinks)
            Try
                Dim dicRead As New Dictionary(Of String, Settings)
                Dim lstLabel As New List(Of String)
                Dim lstSeen As List(Of String) = Answering(Sub() Click(frm, "cmdAdjust_Click"),
                    Sub(f)
                        Dim dlg As frmAdjustTG102CS = CType(f, frmAdjustTG102CS)
                        For k As Integer = 0 To dlg.cboNo.Items.Count - 1
                            dlg.cboNo.SelectedIndex = k
                            Dim i As Integer = CInt(dlg.cboNo.Text) - 1
                            dlg.nudTempSensor.Value = 30.5D
                            dlg.cmdTempSensor.PerformClick()
                            If dlg.optFullScaleManual.Enabled Then
                                dlg.optFullScaleManual.Checked = True
                                dlg.nudFullScale.Value = 1.2D
                                dlg.cmdFullScale.PerformClick()
                            End If
                            ' A click on the middle of the zero-offset button must reach the button.
                            Dim pt As Point = dlg.cmdZeroOffset.Location + New Size(dlg.cmdZeroOffset.Width \ 2, dlg.cmdZeroOffset.Height \ 2)
                            If dlg.fraZeroOffset.GetChildAtPoint(pt) IsNot dlg.cmdZeroOffset Then lstLabel.Add("zero button covered")
                            If dlg.optZeroOffsetManual.Enabled Then
                                dlg.optZeroOffsetManual.Checked = True
                                dlg.nudZeroOffsetA.Value = If(dlg.cboUnit.Visible, 5D, 2.5D)
                                dlg.nudZeroOffsetE.Value = If(dlg.cboUnit.Visible, -3D, -5D)
                                dlg.cmdZeroOffset.PerformClick()
                                lstLabel.Add(dlg.lblZeroOffsetValue.Text)
                            End If
                            If dlg.btnAEMSetting.Visible Then dlg.btnAEMSetting.PerformClick()
                            dicRead(i & " manual") = ReadBack(frm, i)
                            dlg.optFullScaleAuto.Checked = True
                            dlg.cmdFullScale.PerformClick()
                            dlg.optZeroOffsetAuto.Checked = True
                            dlg.cmdZeroOffset.PerformClick()
                            dicRead(i & " auto") = ReadBack(frm, i)
                        Next
                        dlg.cmdClose.PerformClick()
                    End Sub)

                Assert.DoesNotContain("zero button covered", lstLabel)
                ' Every step was confirmed, none refused.
                Assert.True(lstSeen.Skip(1).All(Function(x) x.Contains("|温度設定:30.5℃|") OrElse x.Contains("|調整を行いました。|") OrElse
                                                         x.Contains("|設定しました。|")), String.Join(" / ", lstSeen))
                For i As Integer = 0 To astrModels.Length - 1
                    Dim strModel As String = astrModels(i)
                    Dim stManual As Settings = dicRead(i & " manual")
                    Dim stAuto As Settings = dicRead(i & " auto")
                    Assert.Equal(30.5, stManual.dblTempSensorAdjust)
                    ' TG301C offers the automatic adjustments only.
                    Assert.Equal(If(strModel = "TG301C", 1.0, 1.2), stManual.dblFullScaleAdjust)
                    Select Case strModel
                        Case "TG102C", "TG200C", "TG200P"
                            Assert.Equal(0.000025, stManual.dblZeroOffsetAdjust)
                        Case "TG201C", "TG201P", "TG300C", "TG300P"
                            ' A pressure is given; the gauge works out the offset, which the dialog shows.
                            Assert.Contains(Format(stManual.dblZeroOffsetAdjust, "0.00E00"), lstLabel(i))
                    End Select
                    ' Where the AEM button shows, auto emission was on and is now off.
                    If {"TG102C", "TG200C", "TG201C", "TG301C"}.Contains(strModel) Then Assert.Equal(0S, stManual.shtEmission)
                    Assert.Equal(1.0, stAuto.dblFullScaleAdjust)
                    Assert.InRange(stAuto.dblZeroOffsetAdjust, 0.0000001, 0.000999)
                Next
            Finally
                StandInGauge.CloseMainWindow()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AdjustsTheOlderModelsAndTG301C()
        AdjustRound({"TG102C", "TG200C", "TG200P", "TG301C"}, 44)
    End Sub

    <Fact>
    Public Sub AdjustsTheModelsThatTakeAZeroPressure()
        AdjustRound({"TG201C", "TG201P", "TG300C", "TG300P"}, 44)
    End Sub

    <Fact>
    Public Sub AnOlderModelAfterAPressureModelTakesItsValueAfterAUnitChange()
        Using New StandInGauge("/dev/ttyUSB44=TG201C", "/dev/ttyUSB45=TG200C")
            Dim frm As frmNonoView = StandInGauge.MainWindow({}, "/dev/ttyUSB44", "/dev/ttyUSB45")
            Try
                ' The unit box stays from the first gauge's layout; the second takes 2.50E-05 after it.
                Dim lstSeen As List(Of String) = Answering(Sub() Click(frm, "cmdAdjust_Click"),
                    Sub(f)
                        Dim dlg As frmAdjustTG102CS = CType(f, frmAdjustTG102CS)
                        dlg.cboNo.SelectedIndex = 1
                        dlg.cboUnit.SelectedIndex = 2
                        dlg.nudZeroOffsetA.Value = 2.5D
                        dlg.nudZeroOffsetE.Value = -5D
                        dlg.cmdZeroOffset.PerformClick()
                        dlg.cmdClose.PerformClick()
                    End Sub)
                Assert.Contains("調整を行いました。", lstSeen(1))
                Assert.Equal(0.000025, ReadBack(frm, 1).dblZeroOffsetAdjust)
            Finally
                StandInGauge.CloseMainWindow()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AdjustOffersOnlyAdjustableModelsAndNeedsAMeasuringGauge()
        Using New StandInGauge("/dev/ttyUSB44=TG100", "/dev/ttyUSB45=CCTG200", "/dev/ttyUSB46=TG200C:STANDBY")
            Dim frm As frmNonoView = StandInGauge.MainWindow({}, "/dev/ttyUSB44", "/dev/ttyUSB45")
            Try
                Dim lstSeen As List(Of String) = Answering(Sub() Click(frm, "cmdAdjust_Click"))
                Assert.Contains("調整可能な接続機器はありません。", Assert.Single(lstSeen))
            Finally
                StandInGauge.CloseMainWindow()
            End Try
            ' A gauge in standby is offered, but full scale and zero offset are refused.
            frm = StandInGauge.MainWindow({}, "/dev/ttyUSB46")
            Try
                Dim lstSeen As List(Of String) = Answering(Sub() Click(frm, "cmdAdjust_Click"),
                    Sub(f)
                        Dim dlg As frmAdjustTG102CS = CType(f, frmAdjustTG102CS)
                        dlg.cmdFullScale.PerformClick()
                        dlg.cmdZeroOffset.PerformClick()
                        dlg.cmdClose.PerformClick()
                    End Sub)
                Assert.Equal(3, lstSeen.Count)
                Assert.Contains("測定停止中は調整を行うことができません。", lstSeen(1))
                Assert.Contains("測定停止中は調整を行うことができません。", lstSeen(2))
                Assert.Equal(1.0, ReadBack(frm, 0).dblFullScaleAdjust)
            Finally
                StandInGauge.CloseMainWindow()
            End Try
        End Using
    End Sub

End Class

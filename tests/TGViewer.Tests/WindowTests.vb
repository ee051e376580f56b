' Viewer設定 and Exit.
Public Class WindowTests

    ''' <summary>Runs Main; the job runs on the main window once it shows. Returns the window.</summary>
    Private Shared Function RunMain(ByVal job As Action(Of frmNonoView)) As frmNonoView
        Dim frm As frmNonoView = Nothing
        Dim tmr As New Timer With {.Interval = 300}
        AddHandler tmr.Tick,
            Sub()
                tmr.Stop()
                frm = TGViewer.My.MyProject.Forms.frmNonoView
                job(frm)
                If Not frm.IsDisposed Then frm.Close() ' the job did not end the program
            End Sub
        tmr.Start()
        modPublic.Main({})
        Return frm
    End Function

    <Fact>
    Public Sub PortDialogSavesPortsAndIntervalAndTheNextStartLoadsThem()
        Dim frm As frmNonoView = NewView(TempDir())
        Try
            ' Started with an interval argument of 500 ms, as Main passes it on.
            frm.ChangeTimerInterval(500)
            Dim decShown As Decimal
            Dim strPort As String = Nothing
            Answering(Sub() Click(frm, "cmdPort_Click"),
                Sub(f)
                    Dim dlg As frmCommPort = CType(f, frmCommPort)
                    decShown = dlg.nudTimer.Value
                    dlg.cboNo2Port.SelectedIndex = dlg.cboNo2Port.Items.Count - 1
                    strPort = dlg.cboNo2Port.Text
                    dlg.nudTimer.Value = 3
                    dlg.cmdOK.PerformClick()
                End Sub)
            Assert.Equal(1D, decShown)
            Assert.Equal(3000.0, CType(Field(frm, "mtmrTimer"), Timers.Timer).Interval)
            frm.Close()

            ' The next start loads them: the window's port and gauge selection, and the dialog.
            Dim blnSelected As Boolean
            Dim strPortName As String = Nothing
            RunMain(Sub(f)
                        blnSelected = f.lstDataNo.GetSelected(1)
                        strPortName = CType(Field(f, "mamscPort"), IO.Ports.SerialPort())(1).PortName
                    End Sub)
            Assert.Equal({strPort, strPort, "(NO USE)"}, {gastrCommPort(1), strPortName, gastrCommPort(0)})
            Assert.Equal(strPort <> "(NO USE)", blnSelected)
            Assert.Equal(3000, gintPressTimer)
            Dim dlgAgain As frmCommPort = TGViewer.My.MyProject.Forms.frmCommPort
            dlgAgain.LoadCommPort(IO.Ports.SerialPort.GetPortNames())
            Assert.Equal({strPort, "3"}, {dlgAgain.cboNo2Port.Text, CStr(dlgAgain.nudTimer.Value)})
            ' A saved port is found by its whole name, not as the start of one listed before it.
            gastrCommPort(0) = "/dev/ttyUSB1"
            dlgAgain.LoadCommPort({"/dev/ttyUSB10", "/dev/ttyUSB1"})
            Assert.Equal("/dev/ttyUSB1", dlgAgain.cboNo1Port.Text)
        Finally
            SaveNoGauges()
            LoadMySettings()
            gaintGraphEnabled(1) = 0
        End Try
    End Sub

    <Fact>
    Public Sub ExitButtonAndFileExitEndTheProgram()
        SaveNoGauges()
        For Each strHandler As String In {"cmdClose_Click", "mnuMenuFileExit_Click"}
            Dim blnClosedByJob As Boolean
            Dim frm As frmNonoView = RunMain(Sub(f)
                                                 Click(f, strHandler)
                                                 blnClosedByJob = f.IsDisposed
                                             End Sub)
            Assert.True(blnClosedByJob, strHandler)
        Next
    End Sub

End Class

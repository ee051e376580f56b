' The gauge tests' stand-in: starts stubs/GaugeStub on pseudo-terminals linked under /dev (the
' tests run as root), and sets up the program's main window on those ports as Main and Viewer設定
' leave it.
Friend NotInheritable Class StandInGauge
    Implements IDisposable

    Private ReadOnly mProcess As Process

    ''' <summary>Starts one stub process; each spec is LINK=MODEL[:unit][:MEAS|:STANDBY], or LINK=NONE for a port nobody answers.</summary>
    Public Sub New(ParamArray astrSpecs() As String)
        Dim strExe As String = Path.Combine(RepoRoot(), "stubs", "GaugeStub", "bin", "GaugeStub.exe")
        Dim psi As New ProcessStartInfo("mono", """" & strExe & """ " & String.Join(" ", astrSpecs)) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        mProcess = Process.Start(psi)
        For Each strSpec As String In astrSpecs
            Dim tskLine As Threading.Tasks.Task(Of String) = mProcess.StandardOutput.ReadLineAsync()
            If Not tskLine.Wait(30000) OrElse tskLine.Result Is Nothing OrElse Not tskLine.Result.StartsWith("ready ") Then
                Dispose()
                Throw New InvalidOperationException("stand-in not ready: " & mProcess.StandardError.ReadToEnd())
            End If
        Next
    End Sub

    ''' <summary>Stops the stub with SIGTERM (so it removes its links) and waits for it.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If mProcess.HasExited Then Return
        Process.Start("kill", "-TERM " & mProcess.Id).WaitForExit()
        If Not mProcess.WaitForExit(10000) Then mProcess.Kill()
        mProcess.WaitForExit()
    End Sub

    Private Shared Function RepoRoot() As String
        Dim strDir As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(strDir, "stubs", "GaugeStub"))
            strDir = Path.GetDirectoryName(strDir.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return strDir
    End Function

    ''' <summary>
    ''' A fresh main window (the default instance, which the adjust dialog talks through) with
    ''' gauges No.1.. on these ports, set as Main and the port dialog set them, shown, and the
    ''' given gauges (0-based) alone selected in the list box.
    ''' </summary>
    Public Shared Function MainWindow(ByVal aintSelected() As Integer, ParamArray astrPorts() As String) As frmNonoView
        TGViewer.My.MyProject.Forms.frmNonoView = Nothing
        LoadMySettings()
        For i As Integer = 0 To 3
            gastrCommPort(i) = If(i < astrPorts.Length, astrPorts(i), "(NO USE)")
            gaintGraphEnabled(i) = If(i < astrPorts.Length, -1, 0)
            gaudtSetting(i) = New Settings
        Next
        Dim frm As frmNonoView = TGViewer.My.MyProject.Forms.frmNonoView
        frm.Show()
        For i As Integer = 0 To astrPorts.Length - 1
            frm.ChangeCommPort(i, astrPorts(i))
        Next
        frm.ChangeTimerInterval(300)
        ' The window starts with the enabled gauges selected; the test picks its own.
        For i As Integer = 0 To 3
            frm.lstDataNo.SetSelected(i, aintSelected.Contains(i))
        Next
        Pump(200)
        Return frm
    End Function

    ''' <summary>Stops polling if a test left it running, then closes the main window.</summary>
    Public Shared Sub CloseMainWindow()
        Dim frm As frmNonoView = TGViewer.My.MyProject.Forms.frmNonoView
        If CType(Field(frm, "mtmrTimer"), Timers.Timer).Enabled Then
            For i As Integer = 0 To 3
                frm.lstDataNo.SetSelected(i, True)
            Next
            Click(frm, "cmdStopGraph_Click")
        End If
        TGViewer.My.MyProject.Forms.frmNonoView = Nothing
    End Sub

    ''' <summary>Lets the message loop run until the condition holds (fails after the timeout).</summary>
    Public Shared Sub PumpUntil(ByVal fnCondition As Func(Of Boolean), ByVal strWhat As String, Optional ByVal intTimeoutMs As Integer = 20000)
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do Until fnCondition()
            If sw.ElapsedMilliseconds > intTimeoutMs Then Assert.Fail("timed out waiting for " & strWhat)
            Pump(50)
        Loop
    End Sub

    ''' <summary>A label array element of the main window, e.g. Lbl(frm, "malblPressTM", 0).</summary>
    Public Shared Function Lbl(ByVal frm As frmNonoView, ByVal strArray As String, ByVal i As Integer) As Label
        Return CType(Field(frm, strArray), Label())(i)
    End Function

End Class

' GaugeStub: a stand-in for the real vacuum gauge device, which can't be had here. It plays one
' or more gauges, each on its own pseudo-terminal, so that the viewer in src/ can be run and
' tested without hardware. Each gauge's pty is linked under the given path (e.g. /dev/ttyUSB0),
' where Mono's SerialPort.GetPortNames lists it; Gauge.vb holds the device behaviour.
'
'   mono stubs/GaugeStub/bin/GaugeStub.exe LINK=MODEL[:UNIT][:MEAS|:STANDBY] ...
'   e.g. mono stubs/GaugeStub/bin/GaugeStub.exe /dev/ttyUSB0=TG200C /dev/ttyUSB1=CCTG100S:Torr
'
' UNIT is Pa (default), Torr or mbar; a gauge starts measuring (MEAS) unless STANDBY is given.
' MODEL NONE gives a port with no gauge behind it: what is written there is read and not answered.
' It prints "ready LINK MODEL" once per gauge, runs until SIGTERM (or SIGINT, SIGHUP) and then
' removes its links. The viewer itself must run with MONO_CONFIG=stubs/GaugeStub/mono-pty.config,
' because Mono's SerialPort cannot open a pty otherwise (it sets DTR, which a pty does not have).
Module Program
    Private Const O_RDWR As Integer = 2
    Private Const O_NOCTTY As Integer = &H100
    Private Const TCSANOW As Integer = 0

    ' One served pseudo-terminal: the master end is read and written here, and the slave end is
    ' held open so that the pty never hangs up while the viewer closes and reopens the port.
    Private Class Port
        Public Link As String
        Public SlaveName As String
        Public Master As Integer
        Public Slave As Integer
        Public Gauge As Gauge
    End Class

    <DllImport("libc", SetLastError:=True)>
    Private Function posix_openpt(ByVal flags As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)>
    Private Function grantpt(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)>
    Private Function unlockpt(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)>
    Private Function ptsname(ByVal fd As Integer) As IntPtr
    End Function
    <DllImport("libc", EntryPoint:="open", SetLastError:=True)>
    Private Function sys_open(ByVal path As String, ByVal flags As Integer) As Integer
    End Function
    <DllImport("libc", EntryPoint:="read", SetLastError:=True)>
    Private Function sys_read(ByVal fd As Integer, ByVal buf As Byte(), ByVal count As IntPtr) As IntPtr
    End Function
    <DllImport("libc", EntryPoint:="write", SetLastError:=True)>
    Private Function sys_write(ByVal fd As Integer, ByVal buf As Byte(), ByVal count As IntPtr) As IntPtr
    End Function
    ' The termios structure is passed as a byte buffer: 60 bytes on Linux, 64 given.
    <DllImport("libc", SetLastError:=True)>
    Private Function tcgetattr(ByVal fd As Integer, ByVal termios As Byte()) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)>
    Private Function tcsetattr(ByVal fd As Integer, ByVal action As Integer, ByVal termios As Byte()) As Integer
    End Function
    <DllImport("libc")>
    Private Sub cfmakeraw(ByVal termios As Byte())
    End Sub
    <DllImport("libc")>
    Private Function cfgetispeed(ByVal termios As Byte()) As UInteger
    End Function
    <DllImport("libc")>
    Private Function cfgetospeed(ByVal termios As Byte()) As UInteger
    End Function
    <DllImport("libc", SetLastError:=True)>
    Private Function symlink(ByVal target As String, ByVal linkPath As String) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)>
    Private Function readlink(ByVal path As String, ByVal buf As Byte(), ByVal size As IntPtr) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)>
    Private Function unlink(ByVal path As String) As Integer
    End Function

    Function Main(ByVal args As String()) As Integer
        Dim ports As New List(Of Port)
        For Each arg As String In args
            Dim eq As Integer = arg.LastIndexOf("="c)
            If eq <= 0 Then Return Usage("not LINK=MODEL: " & arg)
            Dim parts As String() = arg.Substring(eq + 1).Split(":"c)
            Dim model As String = UCase(parts(0))
            If model <> "NONE" AndAlso Array.IndexOf(Gauge.Models, model) < 0 Then Return Usage("unknown model: " & parts(0))
            Dim unit As Integer = 0
            Dim meas As Boolean = True
            For i As Integer = 1 To parts.Length - 1
                Dim u As Integer = Array.IndexOf({"PA", "TORR", "MBAR"}, UCase(parts(i)))
                If u >= 0 Then
                    unit = u
                ElseIf UCase(parts(i)) = "MEAS" OrElse UCase(parts(i)) = "STANDBY" Then
                    meas = (UCase(parts(i)) = "MEAS")
                Else
                    Return Usage("unknown option: " & parts(i))
                End If
            Next
            ports.Add(New Port With {.Link = arg.Substring(0, eq), .Gauge = If(model = "NONE", Nothing, New Gauge(model, unit, meas, ports.Count))})
        Next
        If ports.Count = 0 Then Return Usage("no gauge given")

        ' Installed first, so that a signal arriving while the links are made is not lost.
        Dim signals As Mono.Unix.UnixSignal() = {
            New Mono.Unix.UnixSignal(Mono.Unix.Native.Signum.SIGTERM),
            New Mono.Unix.UnixSignal(Mono.Unix.Native.Signum.SIGINT),
            New Mono.Unix.UnixSignal(Mono.Unix.Native.Signum.SIGHUP)}
        Dim status As Integer = 0
        Try
            For Each p As Port In ports
                OpenPty(p)
                Dim worker As New Thread(Sub() Serve(p))
                worker.IsBackground = True
                worker.Start()
                Console.WriteLine("ready " & p.Link & " " & If(p.Gauge Is Nothing, "NONE", p.Gauge.Model))
            Next
            Mono.Unix.UnixSignal.WaitAny(signals)
        Catch ex As Exception
            Console.Error.WriteLine("GaugeStub: " & ex.Message)
            status = 1
        End Try
        ' Only links that still point at our own pty are removed.
        For Each p As Port In ports
            If p.SlaveName IsNot Nothing AndAlso ReadLinkTarget(p.Link) = p.SlaveName Then unlink(p.Link)
        Next
        Return status
    End Function

    Private Function Usage(ByVal problem As String) As Integer
        Console.Error.WriteLine("GaugeStub: " & problem)
        Console.Error.WriteLine("usage: mono GaugeStub.exe LINK=MODEL[:Pa|:Torr|:mbar][:MEAS|:STANDBY] ...  (MODEL NONE: no gauge)")
        Console.Error.WriteLine("models: " & String.Join(" ", Gauge.Models))
        Return 2
    End Function

    ' Opens a pty pair, sets it raw and links p.Link to its slave. An earlier symbolic link at that
    ' path is replaced; anything else there (a real device, a file) is left alone and reported.
    Private Sub OpenPty(ByVal p As Port)
        p.Master = posix_openpt(O_RDWR Or O_NOCTTY)
        If p.Master < 0 OrElse grantpt(p.Master) <> 0 OrElse unlockpt(p.Master) <> 0 Then
            Throw New Exception("cannot open a pseudo-terminal, errno " & Marshal.GetLastWin32Error())
        End If
        Dim name As String = Marshal.PtrToStringAnsi(ptsname(p.Master))
        p.Slave = sys_open(name, O_RDWR Or O_NOCTTY)
        If p.Slave < 0 Then Throw New Exception("cannot open " & name & ", errno " & Marshal.GetLastWin32Error())
        Dim termios(63) As Byte
        tcgetattr(p.Slave, termios)
        cfmakeraw(termios)
        tcsetattr(p.Slave, TCSANOW, termios)
        If ReadLinkTarget(p.Link) IsNot Nothing Then unlink(p.Link)
        If symlink(name, p.Link) <> 0 Then
            Throw New Exception("cannot link " & p.Link & " to " & name & ", errno " & Marshal.GetLastWin32Error())
        End If
        p.SlaveName = name
    End Sub

    ' The target of a symbolic link, or Nothing when the path is not one.
    Private Function ReadLinkTarget(ByVal path As String) As String
        Dim buf(4095) As Byte
        Dim got As Integer = CInt(readlink(path, buf, New IntPtr(buf.Length)))
        If got < 0 Then Return Nothing
        Return Encoding.ASCII.GetString(buf, 0, got)
    End Function

    ' The rate the port is set to now (by whoever opened it last), read from the held slave end;
    ' 0 for a rate the gauges do not know.
    Private Function PortBaud(ByVal p As Port) As Integer
        Dim termios(63) As Byte
        If tcgetattr(p.Slave, termios) <> 0 Then Return 0
        Dim speed As UInteger = cfgetispeed(termios)
        If speed = 0 Then speed = cfgetospeed(termios)
        Select Case speed
            Case 13 : Return 9600     ' B9600
            Case 14 : Return 19200    ' B19200
            Case 15 : Return 38400    ' B38400
        End Select
        Return 0
    End Function

    ' Reads command lines (ended by CR; LF is taken as an end too) from the master end and writes
    ' each answer back, every line ended by CR only. A command that arrives at a rate other than
    ' the gauge's own gets no answer, as on a real line.
    Private Sub Serve(ByVal p As Port)
        Dim buf(255) As Byte
        Dim command As New StringBuilder()
        Do
            Dim got As Integer = CInt(sys_read(p.Master, buf, New IntPtr(buf.Length)))
            If got <= 0 Then
                Thread.Sleep(20)
                Continue Do
            End If
            For i As Integer = 0 To got - 1
                If buf(i) = 13 OrElse buf(i) = 10 Then
                    If command.Length > 0 AndAlso p.Gauge IsNot Nothing AndAlso PortBaud(p) = p.Gauge.Baud Then
                        Dim reply As String()
                        Try
                            reply = p.Gauge.Answer(command.ToString())
                        Catch ex As Exception
                            reply = {"NG: ERROR"}
                        End Try
                        Dim data As Byte() = Encoding.ASCII.GetBytes(String.Join(vbCr, reply) & vbCr)
                        sys_write(p.Master, data, New IntPtr(data.Length))
                    End If
                    command.Clear()
                Else
                    command.Append(ChrW(buf(i)))
                End If
            Next
        Loop
    End Sub
End Module

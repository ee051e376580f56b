' Stand-in for the real vacuum gauge, which cannot be had here. One Gauge object plays one device
' of a chosen model: it keeps that device's state and answers each command line of the viewer in
' src/ in the shape the viewer's parsers accept (frmNonoView.DrawingAndSerial.vb GET/CheckUnit,
' frmNonoView.ReadSettings.vb GetSettingSingle, frmNonoView.WriteSettings.vb SetSettingSingle,
' frmAdjustTG102CS.vb). Beyond what those parsers check, the wording and values here are
' synthetic: no claim about the real instrument.
'
' Rules kept throughout: one reply line per command (three for "SP1", two for "config NN"), tokens
' separated by exactly one space, a write command answered with its own echo, and a refused
' command answered with Rejected. Pressures are stored in Pa and shown in the current unit.
Public Class Gauge
    Public Shared ReadOnly Models As String() = {"TG100", "TG101", "TG102S", "TG102C", "TG200C",
        "CCTG100S", "CCTG200", "TG200P", "TG200", "TG201C", "TG201P", "TG300C", "TG300P", "TG301C"}
    Public Shared ReadOnly Units As String() = {"Pa", "Torr", "mbar"}
    Private Shared ReadOnly PaPerUnit As Double() = {1.0, 133.322, 100.0}
    Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    ' "ERROR" fails the viewer's ERROR tests and "NG:" its NG: tests, so this refusal reads as a
    ' failure whichever test the viewer applies to the command.
    Private Const Rejected As String = "NG: ERROR"
    Private Const Atmosphere As Double = 100000.0
    Private Const BasePressure As Double = 0.00001

    Public ReadOnly Model As String
    ' The rate the gauge listens at; the caller stays silent when the port is set to another one.
    Public Baud As Integer = 38400

    ' Pump-down: the pressure falls exponentially from atmosphere toward BasePressure, and the
    ' clock runs only while the gauge measures (MEAS).
    Private ReadOnly mClock As Stopwatch = Stopwatch.StartNew()
    Private ReadOnly mTau As Double
    Private mMeas As Boolean
    Private mPumped As Double
    Private mRunStart As Double

    Private mUnit As Integer
    Private mTough As Boolean
    Private mToughTemp As Integer = 500
    Private mDegas As Boolean
    Private ReadOnly mSpA As Double() = {0.001, 0.1}
    Private ReadOnly mSpR As Double() = {0.002, 0.2}
    Private ReadOnly mSpOn As Boolean() = {False, False}
    Private mGas As String = "N2"
    Private mIon As Double = 1
    Private mPirani As Double = 1
    Private mName As String = ""
    Private mAem As String = "ON"
    Private mEmi As String
    Private mOut1 As String = "LOG"
    Private mOut2 As String = "LOG"
    Private mAngle As String = "0"
    Private mSensor As String = "COMBI"
    Private mComb As String = "1"
    Private mCombType As String = "1"
    Private ReadOnly mConfig As New Dictionary(Of String, Double) From {{"81", 10}, {"82", 3.572}, {"83", 0.778}}
    Private mTemp As Double = 25
    Private mFull As Double = 1
    Private mZero As Double = 0.00001
    Private mEct As String = "NOR"
    Private mAve As String = "NORMAL"
    Private mAveUser As Integer = 50
    Private mOfc As Double = 1
    Private mSns As Double = 1
    Private ReadOnly mFil As Double() = {1, 1}
    Private ReadOnly mFilBreak As String() = {"ON", "ON"}
    Private mDct As String = "OFF"
    Private mExo As String = "4"
    Private mExol As String = "0"
    Private mMss As String = "MEAS"

    ' unit is 0 (Pa), 1 (Torr) or 2 (mbar); index (0, 1, ...) staggers the pump-down of gauges
    ' started together so that their curves differ.
    Public Sub New(ByVal modelName As String, ByVal unit As Integer, ByVal meas As Boolean, ByVal index As Integer)
        Model = modelName
        mUnit = unit
        mMeas = meas
        mTau = 2.6 * (1 + 0.25 * index)
        Select Case Model
            Case "TG102S", "TG200" : mEmi = "AUTO"
            Case Else : mEmi = "50"
        End Select
    End Sub

    Public Function PressurePa() As Double
        Dim seconds As Double = mPumped
        If mMeas Then seconds += mClock.Elapsed.TotalSeconds - mRunStart
        Return BasePressure + (Atmosphere - BasePressure) * Math.Exp(-seconds / mTau)
    End Function

    Private Sub SetMeas(ByVal meas As Boolean)
        If meas = mMeas Then Return
        If meas Then
            mRunStart = mClock.Elapsed.TotalSeconds
        Else
            mPumped += mClock.Elapsed.TotalSeconds - mRunStart
        End If
        mMeas = meas
    End Sub

    ' Status word: &H2 measuring, &H4/&H8 set point 1/2 (on below the attack point, off again above
    ' the release point), &H20 tough mode, &H40 degas.
    Private Function Status() As Integer
        Dim s As Integer = 0
        If mMeas Then
            s = s Or &H2
            Dim p As Double = PressurePa()
            For i As Integer = 0 To 1
                If p < mSpA(i) Then
                    mSpOn(i) = True
                ElseIf p > mSpR(i) Then
                    mSpOn(i) = False
                End If
                If mSpOn(i) Then s = s Or (&H4 << i)
            Next
        End If
        If mTough Then s = s Or &H20
        If mDegas Then s = s Or &H40
        Return s
    End Function

    Private Function VerLine() As String
        Select Case Model
            Case "CCTG100S" : Return "VER ColdCathode TG 100S v1.00"
            Case "CCTG200" : Return "VER ColdCathode TG 200 v1.00"
            Case Else : Return "VER GaugeStub TG " & Model.Substring(2) & " v1.00"
        End Select
    End Function

    ' Answers one command line (without its CR). The result holds the reply lines.
    Public Function Answer(ByVal line As String) As String()
        Dim t As String() = line.Split(" "c)
        Dim n As Integer = t.Length
        Dim k As String = If(n > 1, UCase(t(1)), "")
        Dim v As Double
        Select Case UCase(t(0))
            Case "VER"
                If n = 1 Then Return {VerLine()}
            Case "GET"
                If n = 1 AndAlso mMeas Then Return {"GET " & Two(InUnit(PressurePa())) & " " & Units(mUnit) & " " & Status().ToString("X8")}
                If n = 1 Then Return {"GET STANDBY " & Status().ToString("X8")}
            Case "MOD"
                If n = 1 Then Return {"MOD " & If(mMeas, "MEAS", "STANDBY")}
                If n = 2 AndAlso (k = "MEAS" OrElse k = "STANDBY") Then
                    SetMeas(k = "MEAS")
                    Return {line}
                End If
            Case "PRS"
                If n = 1 Then Return {"PRS " & Two(InUnit(PressurePa())) & " " & Units(mUnit)}
                If n = 2 AndAlso k = "UNIT" Then Return {"PRS " & Units(mUnit)}
                If n = 2 AndAlso (k = "ENABLE" OrElse k = "DISABLE") Then Return {line}
                For i As Integer = 0 To 2
                    If n = 2 AndAlso k = UCase(Units(i)) Then
                        mUnit = i
                        Return {line}
                    End If
                Next
            Case "TGM"
                If Model = "TG200P" OrElse Model = "TG201P" OrElse Model = "TG300P" Then Return {Rejected}
                If n = 1 AndAlso Model = "TG100" Then Return {"TGM " & If(mTough, "ON", "OFF") & " TEMP " & mToughTemp}
                If n = 1 Then Return {"TGM " & If(mTough, CStr(mToughTemp), "DISABLE")}
                If n = 2 AndAlso k = "ENABLE" Then mTough = True : Return {line}
                If n = 2 AndAlso (k = "DISABLE" OrElse k = "OFF") Then mTough = False : Return {line}
                If n = 2 AndAlso Array.IndexOf(If(Model = "TG100", {"300", "500", "700", "900"}, {"300", "500", "600", "700", "900"}), k) >= 0 Then
                    mToughTemp = CInt(k)
                    mTough = True
                    Return {line}
                End If
            Case "DGS"
                If n = 2 AndAlso (k = "ON" OrElse k = "OFF") Then mDegas = (k = "ON") : Return {line}
            Case "SP1", "SP2"
                ' "SP1" alone lists both set points in three lines, values as one token each (the
                ' CCTG200 and TG301C form); "SP1 A" and the like answer one value as two tokens.
                Dim i As Integer = If(UCase(t(0)) = "SP1", 0, 1)
                If n = 1 Then Return {"SP LIST", "SP1 A " & Sci(InUnit(mSpA(0))) & " R " & Sci(InUnit(mSpR(0))),
                                                 "SP2 A " & Sci(InUnit(mSpA(1))) & " R " & Sci(InUnit(mSpR(1)))}
                If n = 2 AndAlso k = "A" Then Return {t(0) & " A " & Two(InUnit(mSpA(i))) & " " & Units(mUnit)}
                If n = 2 AndAlso k = "R" Then Return {t(0) & " R " & Two(InUnit(mSpR(i))) & " " & Units(mUnit)}
                If n > 2 AndAlso (k = "A" OrElse k = "R") AndAlso Num(String.Join("", t, 2, n - 2), v) AndAlso v > 0 Then
                    If k = "A" Then mSpA(i) = v * PaPerUnit(mUnit) Else mSpR(i) = v * PaPerUnit(mUnit)
                    Return {line}
                End If
                ' SP2 answers FIL1BREAK too: frmNonoView.ReadSettings.vb accepts only that word for both.
                If n = 3 AndAlso k = "SET" AndAlso UCase(t(2)) = "FIL" Then Return {t(0) & " FIL1BREAK " & mFilBreak(i) & " SET"}
                If n = 4 AndAlso k = "SET" AndAlso UCase(t(2)) = "FIL" AndAlso (UCase(t(3)) = "ON" OrElse UCase(t(3)) = "OFF") Then
                    mFilBreak(i) = UCase(t(3))
                    Return {line}
                End If
            Case "GAS"
                If n = 1 Then Return {"GAS " & mGas & " " & F2(mIon) & " " & F2(mPirani)}
                If n = 2 AndAlso (k = "N2" OrElse k = "AR" OrElse k = "H2" OrElse k = "USR") Then mGas = k : Return {line}
                If n = 2 AndAlso k = "IUSR" Then Return {"GAS IUSR " & F2(mIon)}
                If n = 2 AndAlso k = "PUSR" Then Return {"GAS PUSR " & F2(mPirani)}
                If n = 3 AndAlso (k = "IUSR" OrElse k = "PUSR") AndAlso Num(t(2), v) AndAlso InRange(v, 0.01, 99.99) Then
                    If k = "IUSR" Then mIon = v Else mPirani = v
                    Return {line}
                End If
            Case "DVN"
                If n = 1 Then Return {"DVN " & If(mName = "", "NO NAME", mName)}
                If k = "SET" Then
                    mName = If(line.Length > 8, line.Substring(8), "")
                    Return {line}
                End If
            Case "AEM"
                If n = 1 Then Return {"AEM " & mAem}
                If n = 2 AndAlso (k = "ON" OrElse k = "OFF") Then mAem = k : Return {line}
            Case "EMI"
                If n = 1 Then Return {"EMI " & mEmi}
                Dim allowed As String()
                Select Case Model
                    Case "TG102S" : allowed = {"28", "5000", "AUTO"}
                    Case "TG200" : allowed = {"42", "2500", "AUTO"}
                    Case Else : allowed = {"50", "1000"}
                End Select
                If n = 2 AndAlso Array.IndexOf(allowed, k) >= 0 Then mEmi = k : Return {line}
            Case "OUT"
                If n = 1 AndAlso Model = "CCTG200" Then Return {"OUT " & mOut1 & " " & mOut2}
                If n = 1 Then Return {"OUT " & mOut1}
                If n <= 3 AndAlso IsOutput(k) AndAlso (n = 2 OrElse IsOutput(UCase(t(2)))) Then
                    mOut1 = k
                    If n = 3 Then mOut2 = UCase(t(2))
                    Return {line}
                End If
            Case "AGL"
                If n = 1 Then Return {"AGL " & mAngle}
                If n = 2 AndAlso Array.IndexOf({"0", "90", "180", "270"}, k) >= 0 Then mAngle = k : Return {line}
            Case "STY"
                If n = 1 Then Return {"STY " & mSensor}
                If n = 2 AndAlso (k = "COMBI" OrElse k = "SINGLE") Then mSensor = k : Return {line}
            Case "COMB"
                If n = 1 Then Return {"COMB " & mComb & If(mComb = "1", "(ON)", "(OFF)") & " " & mCombType & If(mCombType = "1", "(LOG)", "(LIN)")}
                If n = 3 AndAlso (k = "0" OrElse k = "1") AndAlso (t(2) = "0" OrElse t(2) = "1") Then
                    mComb = k
                    mCombType = t(2)
                    Return {line}
                End If
            Case "CONFIG"
                ' 81 to 83 are the combination parameters; 21, 27 and 26 (TG301C) are the
                ' temperature, full-scale and zero adjustments that the PRN commands also reach.
                If n = 2 Then
                    Select Case k
                        Case "81", "82", "83" : Return {line, mConfig(k).ToString(Inv)}
                        Case "21" : Return {line, mTemp.ToString("0.0", Inv)}
                        Case "27" : Return {line, mFull.ToString("0.0000", Inv)}
                        Case "26" : Return {line, Sci(mZero)}
                    End Select
                ElseIf n = 3 AndAlso Num(t(2), v) Then
                    If k = "81" AndAlso InRange(v, 0.1, 100000) OrElse (k = "82" OrElse k = "83") AndAlso InRange(v, 0.001, 10) Then
                        mConfig(k) = v
                        Return {line}
                    End If
                End If
            Case "PRN"
                If n = 2 AndAlso k = "TEMP" Then Return {"PRN TEMP " & mTemp.ToString("0.0", Inv)}
                If n = 2 AndAlso k = "FULL" Then Return {"PRN FULL " & mFull.ToString(FullFormat(), Inv)}
                If n = 2 AndAlso k = "ZERO" Then Return {"PRN ZERO " & Two(mZero)}
                If n > 3 AndAlso (UCase(t(2)) = "SET" OrElse UCase(t(2)) = "PSET") Then
                    Dim value As String = UCase(String.Join("", t, 3, n - 3))
                    If k = "TEMP" AndAlso UCase(t(2)) = "SET" Then
                        If Num(value, v) AndAlso SetTemp(v) Then Return {line}
                    ElseIf k = "FULL" AndAlso UCase(t(2)) = "SET" Then
                        If value = "AUTO" Then
                            If SetFullAuto() Then Return {line}
                        ElseIf Num(value, v) AndAlso InRange(v, 0.7, 2.0) Then
                            mFull = v
                            Return {line}
                        End If
                    ElseIf k = "ZERO" AndAlso UCase(t(2)) = "SET" Then
                        If value = "AUTO" Then
                            If SetZeroAuto() Then Return {line}
                        ElseIf Num(value, v) AndAlso InRange(v, 0.0000001, 0.000999) Then
                            mZero = v
                            Return {line}
                        End If
                    ElseIf k = "ZERO" Then
                        ' PSET names the true pressure in Pa; the offset is what the gauge reads
                        ' beyond it.
                        If mMeas AndAlso Num(value, v) AndAlso InRange(v, 0.0000001, 99990) Then
                            mZero = PressurePa() - v
                            Return {line}
                        End If
                    End If
                End If
            Case "TEMPSET"
                If n = 2 AndAlso Num(t(1), v) AndAlso SetTemp(v) Then Return {line}
            Case "FULLSET"
                If n = 1 AndAlso SetFullAuto() Then Return {line}
            Case "ZEROSET"
                If n = 1 AndAlso SetZeroAuto() Then Return {line}
            Case "ECT"
                If n = 1 Then Return {"ECT " & mEct}
                If n = 2 AndAlso (k = "NOR" OrElse k = "EXT") Then mEct = k : Return {line}
            Case "AVE"
                Dim presets As String() = {"FASTEST", "FAST", "NORMAL", "SLOW", "USR"}
                Dim counts As Integer() = {1, 5, 10, 20, mAveUser}
                If n = 1 Then Return {"AVE " & mAve & " " & counts(Array.IndexOf(presets, mAve))}
                If n = 3 AndAlso k = "USR" AndAlso UCase(t(2)) = "GET" Then Return {"AVE USR " & mAveUser}
                If n = 2 AndAlso Array.IndexOf(presets, k) >= 0 Then mAve = k : Return {line}
                Dim count As Integer
                If n = 3 AndAlso k = "USR" AndAlso Integer.TryParse(t(2), NumberStyles.None, Inv, count) AndAlso count >= 1 AndAlso count <= 500 Then
                    mAveUser = count
                    Return {line}
                End If
            Case "BPS"
                ' The echo goes out before the new rate applies; the viewer's next connect probe
                ' then finds the new rate through its 38400, 9600, 19200 fallback.
                If n = 1 Then Return {"BPS " & Baud}
                If n = 2 AndAlso (k = "38400" OrElse k = "19200" OrElse k = "9600") Then Baud = CInt(k) : Return {line}
            Case "OFC"
                ' 17 tokens: the selected entry (U1), the user table and the factory table.
                If n = 1 Then Return {"OFC SEL U1 USER U1 " & F2(mOfc) & " E+00 U2 1.00 FACTORY U1 1.00 E+00 U2 1.00 E+00 END"}
                If n = 3 AndAlso k = "SET" AndAlso Num(t(2), v) AndAlso InRange(v, 0.01, 99.99) Then
                    mOfc = Math.Round(v, 2)
                    Return {line}
                End If
            Case "SNS"
                ' TG200 has a sensitivity per filament (FIL1/FIL2, answered as FIL.1/FIL.2);
                ' CCTG200 and TG301C have a single one.
                Dim f As Integer = Array.IndexOf({"FIL1", "FIL2"}, k)
                If n = 1 Then Return {"SNS " & F2(mSns)}
                If n = 2 AndAlso f >= 0 Then Return {"SNS FIL." & (f + 1) & " " & F2(mFil(f)) & " E+00"}
                If n = 2 AndAlso Num(t(1), v) AndAlso InRange(v, 0.01, 10) Then
                    mSns = Math.Round(v, 2)
                    Return {line}
                End If
                If n = 3 AndAlso f >= 0 AndAlso Num(t(2), v) AndAlso InRange(v, 0.1, 2) Then
                    mFil(f) = Math.Round(v, 2)
                    Return {line}
                End If
            Case "DCT"
                If n = 1 Then Return {"DCT " & mDct}
                If n = 2 AndAlso (k = "OFF" OrElse k = "HV") Then mDct = k : Return {line}
            Case "EXO"
                If n = 1 Then Return {"EXO 1 2 3 " & mExo}
                If n = 5 AndAlso (t(4) = "4" OrElse t(4) = "5") Then mExo = t(4) : Return {line}
            Case "EXOL"
                If n = 1 Then Return {"EXOL 0 1 0 0 " & mExol}
                If n = 6 AndAlso (t(5) = "0" OrElse t(5) = "1") Then mExol = t(5) : Return {line}
            Case "MSS"
                If n = 1 Then Return {"MSS " & mMss}
                If n = 2 AndAlso (k = "MEAS" OrElse k = "VENT") Then mMss = k : Return {line}
        End Select
        Return {Rejected}
    End Function

    Private Function SetTemp(ByVal v As Double) As Boolean
        If Not InRange(v, 0, 99.9) Then Return False
        mTemp = Math.Round(v, 1)
        Return True
    End Function

    ' Automatic full scale resets the factor to nominal; it needs a running measurement.
    Private Function SetFullAuto() As Boolean
        If Not mMeas Then Return False
        mFull = 1
        Return True
    End Function

    ' Automatic zero takes the present reading as the offset, kept inside the range that the
    ' viewer's adjust dialog can show (1.00E-07 to 9.99E-04); it needs a running measurement.
    Private Function SetZeroAuto() As Boolean
        If Not mMeas Then Return False
        mZero = Math.Min(Math.Max(Double.Parse(Sci(PressurePa()), Inv), 0.0000001), 0.000999)
        Return True
    End Function

    Private Function FullFormat() As String
        Select Case Model
            Case "TG201C", "TG201P", "TG300C", "TG300P", "TG301C" : Return "0.0000"
            Case Else : Return "0.000"
        End Select
    End Function

    Private Function InUnit(ByVal pa As Double) As Double
        Return pa / PaPerUnit(mUnit)
    End Function

    Private Shared Function IsOutput(ByVal s As String) As Boolean
        Return Array.IndexOf({"MAN", "EXP", "LOG", "LIN", "NON"}, s) >= 0
    End Function

    ' Mantissa and exponent as two tokens, e.g. "1.23 E-03".
    Private Shared Function Two(ByVal x As Double) As String
        Return x.ToString("0.00 E+00", Inv)
    End Function

    ' One token, e.g. "1.23E-03".
    Private Shared Function Sci(ByVal x As Double) As String
        Return x.ToString("0.00E+00", Inv)
    End Function

    Private Shared Function F2(ByVal x As Double) As String
        Return x.ToString("0.00", Inv)
    End Function

    Private Shared Function Num(ByVal s As String, ByRef v As Double) As Boolean
        Return s <> "" AndAlso Double.TryParse(s, NumberStyles.Float, Inv, v)
    End Function

    Private Shared Function InRange(ByVal v As Double, ByVal lo As Double, ByVal hi As Double) As Boolean
        Return v >= lo * (1 - 0.000000001) And v <= hi * (1 + 0.000000001)
    End Function
End Class

' The rules the file and graph jobs rest on (modPublic, modAnalogMeter).
Public Class RuleTests

    <Fact>
    Public Sub AddPressStringSlidesWhenFullAndTheRangeGuardsIgnoreOutsiders()
        ' A store of size 10. Each AddPressString call takes one value and one status per gauge,
        ' and it returns True only when it had to slide the data before adding.
        Dim udtData As New GraphDatas(10)
        For i As Integer = 0 To 9
            ' Gauge 1 is given "x" with status 7, but the checks below read it back as "0.00E+00"
            ' with status -1.
            Assert.False(udtData.AddPressString({P(i), "x"}, {i, 7}))
        Next
        Assert.Equal({P(9), "0.00E+00"}, {udtData.GetPressString(0, 9), udtData.GetPressString(1, 9)})
        Assert.Equal({9, -1}, {udtData.GetStatus(0, 9), udtData.GetStatus(1, 9)})
        ' Full: the next point first slides the data left by 3/5 of the size (or the given count).
        Assert.True(udtData.AddPressString({P(10)}, {10}))
        ' Worked number: 3/5 of 10 is 6, so points 0..5 drop off. intStartX becomes 6, and the
        ' kept points 6..9 plus the new point 10 give intNumber 5.
        Assert.Equal({6, 5}, {udtData.intStartX, udtData.intNumber})
        Assert.Equal({P(6), P(10), "0.00E+00"}, {udtData.GetPressString(0, 0), udtData.GetPressString(0, 4), udtData.GetPressString(0, 5)})
        Assert.Equal({6, -1}, {udtData.GetStatus(0, 0), udtData.GetStatus(0, 5)})
        For i As Integer = 11 To 16
            ' Points 11..15 fill indices 5..9 without sliding. Point 16 then slides by the given
            ' 2, so intStartX goes 6 -> 8 and intNumber goes 10 -> 8 -> 9, with point 8's value
            ' now at index 0.
            udtData.AddPressString({P(i)}, {i}, 2)
        Next
        Assert.Equal({8, 9, P(8)}, {CObj(udtData.intStartX), udtData.intNumber, udtData.GetPressString(0, 0)})

        ' Gauge and index guards: nothing is set outside, and Get gives its empty value.
        udtData.SetPressString(4, 0, "1.00E+00")
        ' Gauge 4, index 11 and index -1 all fall outside, so these sets change nothing. The
        ' SetPressDouble at index 10 below is still accepted.
        udtData.SetPressString(0, 11, "1.00E+00")
        udtData.SetStatus(0, -1, 5)
        ' A text that is not a number is stored as "0.00E+00", as the next check reads back.
        udtData.SetPressString(0, 1, "abc")
        Assert.Equal("0.00E+00", udtData.GetPressString(0, 1))
        ' Reads outside the range give "" for a string, 0.0 for a double and -1 for a status.
        Assert.Equal({"", "", ""}, {udtData.GetPressString(-1, 0), udtData.GetPressString(4, 0), udtData.GetPressString(0, 11)})
        Assert.Equal({0.0, 0.0}, {udtData.GetPressDouble(0, -1), udtData.GetPressDouble(4, 2)})
        Assert.Equal({-1, -1}, {udtData.GetStatus(0, 11), udtData.GetStatus(-1, 0)})
        udtData.SetPressDouble(3, 10, 0.00123)
        Assert.Equal(0.00123, udtData.GetPressDouble(3, 10))
    End Sub

    <Fact>
    Public Sub MemoStoreRefusesNewPointsWhenFullAndListsSavedPointsInARange()
        Dim udtMemos As New FusenDatas(cintMaxFusenData)
        ' The loop is inclusive, so it stores cintMaxFusenData + 1 distinct points (1000, 990,
        ' ...). Every one is accepted before IsFull reports True.
        For i As Integer = 0 To cintMaxFusenData
            Assert.True(udtMemos.SetMemo(1000 - i * 10, "m" & i, 0.1, -1))
        Next
        Assert.True(udtMemos.IsFull())
        ' Once full, a new point is refused, but an existing point such as 1000 can still be
        ' changed.
        Assert.False(udtMemos.SetMemo(5, "new", 0.1, -1))
        Assert.True(udtMemos.SetMemo(1000, "changed", 0.2, 255))
        Dim strMemo As String = Nothing
        Dim intColor As Integer = 0
        Dim dblY As Double = 0
        ' For a saved point, GetMemo returns True and fills its three ByRef arguments.
        Assert.True(udtMemos.GetMemo(1000, strMemo, intColor, dblY))
        Assert.Equal({"changed", "255", "0.2"}, {strMemo, CStr(intColor), CStr(dblY)})
        ' Deleting one point frees a slot, so the point 5 that was refused now fits.
        udtMemos.DelMemo(990)
        Assert.False(udtMemos.IsFull())
        Assert.True(udtMemos.SetMemo(5, "new", 0.1, -1))

        ' Points 5 .. 40 hold 5, 10, 20, 30, 40; they come back sorted.
        Assert.Equal(5, udtMemos.IsSaveMemoCount(5, 40))
        Dim aintPoint(4) As Integer
        ' The points were stored in descending order with 5 added last, yet they come back
        ' ascending. The count returned matches the 5 slots filled.
        Assert.Equal(5, udtMemos.GetSaveMemoPoints(5, 40, aintPoint, 5))
        Assert.Equal({5, 10, 20, 30, 40}, aintPoint)
        udtMemos.AllClear()
        ' After AllClear, no point is counted, even across the whole Integer range.
        Assert.Equal(0, udtMemos.IsSaveMemoCount(Integer.MinValue, Integer.MaxValue))
    End Sub

    <Fact>
    Public Sub LoadFileAutoSaveReportsAWrongHeaderUnitStartAndStep()
        Dim strDir As String = TempDir()
        Dim strGood As String = Path.Combine(strDir, "good.TXT")
        ' An auto-save file that loads cleanly as it stands; the first check below shows start 100
        ' and 3 points.
        WriteAutoSave(strGood, 100, 3)
        Dim astrGood() As String = File.ReadAllLines(strGood)
        Dim intBits As Integer
        ' Line 0 is the header, 5 the unit, 6 the start point, 7 the step.
        Dim load As Func(Of Integer, String, GraphDatas) =
            Function(intLine, strValue)
                ' The good lines are cloned so that each load changes exactly one line and
                ' astrGood stays intact for the next call.
                Dim astrLine() As String = CType(astrGood.Clone(), String())
                astrLine(intLine) = strValue
                Dim strFile As String = Path.Combine(strDir, intLine & strValue & ".TXT")
                File.WriteAllLines(strFile, astrLine)
                Dim udtLoaded As New GraphDatas(cintMaxLogData)
                ' LoadFile_AutoSave returns a set of bits for what was wrong; 0 means nothing was.
                intBits = LoadFile_AutoSave(strFile, udtLoaded, New FusenDatas(cintMaxFusenData))
                Return udtLoaded
            End Function
        Dim udtData As GraphDatas = load(0, cstrNonoViewAutoSaveFileHeader)
        Assert.Equal({0, 1, 100, 1, 3}, {intBits, CInt(udtData.bytUnit), udtData.intStartX, udtData.intIncreaseX, udtData.intNumber})
        udtData = load(0, "NonoView something else")
        ' Bit 1 marks a wrong header, and then no point is loaded.
        Assert.Equal({1, 0}, {intBits, udtData.intNumber})
        udtData = load(5, "7")
        ' Bit 4 marks a wrong unit: the unit falls to 0, but the 3 points still load.
        Assert.Equal({4, 0, 3}, {intBits, CInt(udtData.bytUnit), udtData.intNumber})
        udtData = load(6, "x")
        ' Bit 8 marks a bad start: intStartX becomes 0, and the data still loads with point 101's
        ' value at index 1.
        Assert.Equal({8, 0, P(101)}, {CObj(intBits), udtData.intStartX, udtData.GetPressString(0, 1)})
        udtData = load(7, "x")
        ' Bit 16 marks a bad step, which falls back to 1.
        Assert.Equal({16, 1}, {intBits, udtData.intIncreaseX})
        udtData = load(7, "0")
        ' A step of 0 is not flagged, yet it also ends up as 1.
        Assert.Equal({0, 1}, {intBits, udtData.intIncreaseX})
        ' An older major version (line 1) skips the other version checks, not the version lines.
        udtData = load(1, "5")
        Assert.Equal({0, 1, 100, 1, 3}, {intBits, CInt(udtData.bytUnit), udtData.intStartX, udtData.intIncreaseX, udtData.intNumber})
    End Sub

    <Fact>
    Public Sub WriteLogFileNumbersPointsFromTheStartAndAppendsParts()
        Dim strFile As String = Path.Combine(TempDir(), "out.csv")
        Dim udtData As New GraphDatas(10)
        Dim udtMemos As New FusenDatas(cintMaxFusenData)
        udtData.intStartX = 1000
        ' Gauge 1's empty value with status 0 is written like a missing one: "0.00E+00" with
        ' status FFFFFFFF.
        udtData.AddPressString({"1.00E-03", "", "2.00E+01", ""}, {&H1A, 0, -1, 0})
        udtData.AddPressString({"1.10E-03", "", "", ""}, {0, 0, 0, 0})
        ' The memo lands on the second row, because that row's point is 1001. Its quotes are
        ' doubled in the file.
        udtMemos.SetMemo(1001, "says ""hi""", 0.1, -1)
        Assert.True(WriteLogFile(strFile, udtData, udtMemos))
        ' Append writes the same two rows after the first write. With an empty memo store, each
        ' memo field is "".
        Assert.True(WriteLogFile(strFile, udtData, New FusenDatas(cintMaxFusenData), OpenMode.Append))
        ' Each row holds, all quoted: the point number counted up from intStartX, then each
        ' gauge's value and its status as 8 hex digits, then the memo.
        Assert.Equal({"""1000"",""1.00E-03"",""0000001A"",""0.00E+00"",""FFFFFFFF"",""2.00E+01"",""FFFFFFFF"",""0.00E+00"",""FFFFFFFF"",""""",
                      """1001"",""1.10E-03"",""00000000"",""0.00E+00"",""FFFFFFFF"",""0.00E+00"",""FFFFFFFF"",""0.00E+00"",""FFFFFFFF"",""says """"hi""""""",
                      """1000"",""1.00E-03"",""0000001A"",""0.00E+00"",""FFFFFFFF"",""2.00E+01"",""FFFFFFFF"",""0.00E+00"",""FFFFFFFF"",""""",
                      """1001"",""1.10E-03"",""00000000"",""0.00E+00"",""FFFFFFFF"",""0.00E+00"",""FFFFFFFF"",""0.00E+00"",""FFFFFFFF"","""""},
                     File.ReadAllLines(strFile))
    End Sub

    <Fact>
    Public Sub SetPointsConvertBetweenUnitsAndPassThroughTheSpinBoxes()
        ' The second argument reads as high word = unit converted from and low word = unit
        ' converted to. For example, 1 in unit 1 becomes 133.32… in unit 0, and equal words
        ' (&H10001) leave 5 unchanged.
        Assert.Equal(1.0, ConvertARPoint(133.32236842105263, 1), 9)
        Assert.Equal(1.0, ConvertARPoint(100, 2), 9)
        Assert.Equal(133.32236842105263, ConvertARPoint(1, &H10000), 9)
        Assert.Equal(1.3332236842105263, ConvertARPoint(1, &H10002), 9)
        Assert.Equal(100.0, ConvertARPoint(1, &H20000), 9)
        Assert.Equal(0.7500616827041697, ConvertARPoint(1, &H20001), 9)
        Assert.Equal(5.0, ConvertARPoint(5, &H10001))

        ' Mantissa 1.00 .. 9.99 and exponent -8 .. 0, as in the settings dialogs.
        Dim nudM As New NumericUpDown With {.DecimalPlaces = 2, .Minimum = 1D, .Maximum = 9.99D}
        Dim nudE As New NumericUpDown With {.Minimum = -8D, .Maximum = 0D}
        Dim roundTrip As Func(Of Double, Double) = Function(d)
                                                        LoadARPoint(nudM, nudE, d)
                                                        Return SaveARPoint(nudM, nudE)
                                                    End Function
        ' 0.0025 splits into mantissa 2.5 and exponent -3, and the two boxes give back the same
        ' value.
        Assert.Equal(0.0025, roundTrip(0.0025))
        Assert.Equal({2.5D, -3D}, {nudM.Value, nudE.Value})
        ' 500 cannot fit: the exponent is held at 0 and the mantissa at 9.99.
        Assert.Equal(9.99, roundTrip(500))
        ' The exponent is held at -8 and the mantissa at 1.00, which gives 1E-08.
        Assert.Equal(0.00000001, roundTrip(1.0E-10))
    End Sub

    <Fact>
    Public Sub DialSpans162To18DegreesAndTheNeedleIsHeldTo1Through10()
        ' Angles count counterclockwise from the right and y grows downward, so 90° at radius 50
        ' from (100,100) lands at (100,50).
        Assert.Equal(New Point(100, 50), DEG2Point(90, New Point(100, 100), 50))
        Dim pic As New PictureBox With {.Size = New Size(200, 120)}
        Dim ptO As Point
        Dim r As Integer
        ' For a 200 x 120 picture, SetParameters gives the origin (100,102) and radius 80.
        SetParameters(pic, ptO, r)
        Assert.Equal(New Point(100, 102), ptO)
        Assert.Equal(80, r)

        ' The needle at radius 50: below 1 at 162°, 5.5 straight up, above 10 at 18°.
        Dim red As Func(Of Double, Double, Boolean) =
            Function(dblValue, dblDegree)
                InitialAnalogMeter(pic)
                DrawAnalogMeterValue(pic, dblValue)
                Dim pt As Point = DEG2Point(dblDegree, ptO, 50)
                Dim clr As Color = CType(pic.Image, Bitmap).GetPixel(pt.X, pt.Y)
                Return clr.R > 200 AndAlso clr.G < 80 AndAlso clr.B < 80
            End Function
        ' The needle angle is 162 - (value - 1) * 16, with the value held to 1..10. So 0.2 maps to
        ' 162°, 5.5 maps to 90°, and 25 maps to 18°.
        Assert.True(red(0.2, 162) AndAlso red(5.5, 90) AndAlso red(25, 18))
        Assert.False(red(5.5, 162))
        ' Drawn again at another value, the dial keeps only the new needle.
        DrawAnalogMeterValue(pic, 0.2)
        Dim ptUp As Point = DEG2Point(90, ptO, 50)
        Assert.NotEqual(Color.Red.ToArgb(), CType(pic.Image, Bitmap).GetPixel(ptUp.X, ptUp.Y).ToArgb())
        ' The arc runs from 162° to 18°; the marks 1 .. 10 cross it every 16° (mark 5 at 98°).
        Dim ink As Func(Of Double, Integer, Boolean) = Function(dblDegree, intRadius) CType(pic.Image, Bitmap).GetPixel(DEG2Point(dblDegree, ptO, intRadius).X, DEG2Point(dblDegree, ptO, intRadius).Y).A > 128
        Assert.True(ink(160, r) AndAlso ink(20, r) AndAlso ink(98, r + 3))
        ' The angles 170° and 10° lie outside the arc. 106° falls between mark 4 (114°) and mark 5
        ' (98°), so it has no mark.
        Assert.False(ink(170, r) OrElse ink(10, r) OrElse ink(106, r + 3))
    End Sub

End Class

' File > Open, Save and Write, run through the menu handlers with their dialogs answered.
Public Class FileTests

    ''' <summary>
    ''' Reads the window's private field by its name, so renaming mudtLogDatas in the form breaks
    ''' every test that goes through LogOf.
    ''' </summary>
    Private Shared Function LogOf(ByVal frm As frmNonoView) As GraphDatas
        Return CType(Field(frm, "mudtLogDatas"), GraphDatas)
    End Function

    Private Shared Function MemosOf(ByVal frm As frmNonoView) As FusenDatas
        Return CType(Field(frm, "mudtFusenDatas"), FusenDatas)
    End Function

    ''' <summary>
    ''' GetMemo's Boolean tells whether the point has a memo, and the text is used only when it
    ''' does, so a point without a memo gives Nothing and can be checked with Assert.Null.
    ''' </summary>
    Private Shared Function Memo(ByVal udtMemos As FusenDatas, ByVal intPoint As Integer) As String
        Dim strMemo As String = Nothing
        Return If(udtMemos.GetMemo(intPoint, strMemo), strMemo, Nothing)
    End Function

    <Fact>
    Public Sub OpenShowsTheLoadedPointsOfAnAutosaveTextAndOfALogFile()
        Dim strDir As String = TempDir()
        Dim frm As frmNonoView = NewView(strDir)
        Dim strText As String = Path.Combine(strDir, "NV_RUN.TXT")
        ' Writes 150 rows for points 0 to 149 in unit 1, where gauge 1 reads P(i), gauge 2 reads
        ' 5.00E-06, and gauges 3 and 4 are unused.
        WriteAutoSave(strText, 0, 150)
        ' The memo text holds a comma, so the test also checks that the autosave record keeps the
        ' text whole.
        SaveFile_AutoSave_AddFusen(strText, 1, 40, "first, memo", 0.001, Color.Red.ToArgb())
        SaveFile_AutoSave_AddFusen(strText, 1, 60, "gone", 0.001, Color.Red.ToArgb())
        ' This record has 2 as its first argument and empty text, and the Null check on point 60
        ' below shows that it removes the memo written just before it.
        SaveFile_AutoSave_AddFusen(strText, 2, 60, "", 0, 0)

        ' Answers are used in the order the forms appear: the file dialog first, then OK on the
        ' message that follows. That message is entry 1 of the seen list, because entry 0 is the
        ' dialog.
        Dim lstSeen As List(Of String) = Answering(Sub() Click(frm, "mnuMenuFileOpen_Click"), FileAnswer(strText), Reply(DialogResult.OK))
        Assert.Contains("ロード完了", lstSeen(1))
        Assert.Equal(150, LogOf(frm).intNumber)
        Assert.Equal(1, LogOf(frm).bytUnit)
        ' P(149) is 1 + 149/100, written as "2.49E-03". Gauge 3 was written empty and reads back
        ' as 0.00E+00.
        Assert.Equal({P(149), "5.00E-06", "0.00E+00"}, {LogOf(frm).GetPressString(0, 149), LogOf(frm).GetPressString(1, 149), LogOf(frm).GetPressString(2, 149)})
        ' Gauge 2 (index 1) keeps the status 2 it was written with, and unused gauge 3 reads -1.
        Assert.Equal({2, -1}, {LogOf(frm).GetStatus(1, 0), LogOf(frm).GetStatus(2, 0)})
        Assert.Equal("first, memo", Memo(MemosOf(frm), 40))
        Assert.Null(Memo(MemosOf(frm), 60))
        ' Plotted takes indexes into the window, which starts at point 0 after a load.
        Assert.True(Plotted(frm, 0, 10) AndAlso Plotted(frm, 0, 100) AndAlso Plotted(frm, 1, 50))

        ' A log file (.NNV) replaces the data after the question.
        Dim udtLog As New GraphDatas(cintMaxLogData)
        Dim udtMemos As New FusenDatas(cintMaxFusenData)
        ' The .nnv file keeps this start, and the graph data shows it again after loading (checked
        ' below).
        udtLog.intStartX = 500
        For i As Integer = 0 To 29
            ' Only gauge 2 gets a value here: P(i*10). Point 29 therefore holds P(290) =
            ' "3.90E-03".
            udtLog.AddPressString({"", P(i * 10), "", ""}, {0, 2, 0, 0})
        Next
        ' Memos are keyed by absolute point. 510 is intStartX 500 plus point 10 of this log.
        udtMemos.SetMemo(510, "in the log", 0.001, Color.Blue.ToArgb())
        Dim strLog As String = Path.Combine(strDir, "saved.nnv")
        Assert.True(SaveLogFile(strLog, udtLog, udtMemos))
        ' Data is already loaded, so a Yes/No question now comes before loading. Yes lets the load
        ' go on, and OK closes the message at the end.
        lstSeen = Answering(Sub() Click(frm, "mnuMenuFileOpen_Click"), FileAnswer(strLog), Reply(DialogResult.Yes), Reply(DialogResult.OK))
        Assert.Contains("現データが廃棄されます", lstSeen(1))
        Assert.Equal(30, LogOf(frm).intNumber)
        ' The graph's window starts where the loaded log starts, not at 0.
        Assert.Equal(500, CType(Field(frm, "mudtGraphDatas"), GraphDatas).intStartX)
        Assert.Equal(P(290), LogOf(frm).GetPressString(1, 29))
        Assert.Equal("in the log", Memo(MemosOf(frm), 510))
        ' Point 29 is the last of the 30 points, so the whole log is drawn.
        Assert.True(Plotted(frm, 1, 5) AndAlso Plotted(frm, 1, 29))

        ' An autosave of a mixed-unit run (unit line 128) loads, its unit shown as Pa.
        Dim strMixed As String = Path.Combine(strDir, "NV_MIXED.TXT")
        ' The fourth argument writes 128 as the unit of the autosave header.
        WriteAutoSave(strMixed, 0, 30, 128)
        SaveFile_AutoSave_AddFusen(strMixed, 1, 20, "mixed", 0.001, Color.Red.ToArgb())
        lstSeen = Answering(Sub() Click(frm, "mnuMenuFileOpen_Click"), FileAnswer(strMixed), Reply(DialogResult.Yes), Reply(DialogResult.OK))
        ' The question takes entry 1, so the load message moves to entry 2.
        Assert.Contains("ロード完了", lstSeen(2))
        ' A file with unit 128 is loaded with bytUnit 0.
        Assert.Equal({30, 0}, {LogOf(frm).intNumber, CInt(LogOf(frm).bytUnit)})
        Assert.Equal("mixed", Memo(MemosOf(frm), 20))
        Assert.True(Plotted(frm, 0, 10) AndAlso Plotted(frm, 1, 25))

        ' A text file that is no autosave file is refused.
        Dim strOther As String = Path.Combine(strDir, "notes.TXT")
        ' The file has no autosave header or rows, so loading must fail.
        File.WriteAllText(strOther, "some notes")
        lstSeen = Answering(Sub() Click(frm, "mnuMenuFileOpen_Click"), FileAnswer(strOther), Reply(DialogResult.Yes), Reply(DialogResult.OK))
        ' The refusal comes after the Yes to the question, so it is entry 2.
        Assert.Contains("エラー。開けませんでした。", lstSeen(2))
        frm.Close()
    End Sub

    <Fact>
    Public Sub XmlLogKeepsPointsStatusAndSetPoints()
        Dim strFile As String = Path.Combine(TempDir(), "log.xml")
        ' The capacity of 50 is saved as intMaxIndex and checked after loading.
        Dim udtLog As New GraphDatas(50)
        udtLog.bytUnit = 2
        udtLog.intStartX = 7
        ' Status &H22 on gauge 2 checks that a status other than 2 survives the XML round trip.
        udtLog.AddPressString({P(1), "5.00E-06", "", ""}, {2, &H22, 0, 0})
        ' Sets set point 2 of gauge 2 to 0.003, which reads back as "3.00E-03".
        udtLog.SetAtackPointDouble(1, 2, 0.003)
        Assert.True(SaveLogFileXML(strFile, udtLog))
        Dim udtLoaded As GraphDatas = Nothing
        Assert.True(LoadLogFileXML(strFile, udtLoaded))
        Assert.Equal({2, 7, 1, 50}, {CInt(udtLoaded.bytUnit), udtLoaded.intStartX, udtLoaded.intNumber, udtLoaded.intMaxIndex})
        Assert.Equal({P(1), "5.00E-06", "3.00E-03"}, {udtLoaded.GetPressString(0, 0), udtLoaded.GetPressString(1, 0), udtLoaded.GetAtackPointString(1, 2)})
        ' Index 50 lies beyond the single stored point, and there the status reads -1.
        Assert.Equal({&H22, -1}, {udtLoaded.GetStatus(1, 0), udtLoaded.GetStatus(1, 50)})
    End Sub

    <Fact>
    Public Sub SaveThenOpenGivesTheSameDataAndMemos()
        Dim strDir As String = TempDir()
        Dim frm As frmNonoView = NewView(strDir)
        Dim strText As String = Path.Combine(strDir, "NV_RUN.TXT")
        WriteAutoSave(strText, 0, 120)
        SaveFile_AutoSave_AddFusen(strText, 1, 7, "kept", 0.002, Color.Lime.ToArgb())
        ' Loads straight into the window's fields, so the window holds data without going through
        ' the menu.
        LoadFile_AutoSave(strText, LogOf(frm), MemosOf(frm))
        Dim strLog As String = Path.Combine(strDir, "run.nnv")

        ' Only the file dialog and the final OK appear here. No overwrite question comes, because
        ' run.nnv does not exist yet.
        Dim lstSeen As List(Of String) = Answering(Sub() Click(frm, "mnuMenuFileSave_Click"), FileAnswer(strLog), Reply(DialogResult.OK))
        Assert.Contains("セーブ完了", lstSeen(1))
        frm.Close()

        ' A fresh window proves that the data comes from the saved file, not from memory. With no
        ' data in hand it asks no question before loading.
        Dim frmAgain As frmNonoView = NewView(strDir)
        Answering(Sub() Click(frmAgain, "mnuMenuFileOpen_Click"), FileAnswer(strLog), Reply(DialogResult.OK))
        Dim udtLog As GraphDatas = LogOf(frmAgain)
        Assert.Equal(120, udtLog.intNumber)
        Assert.Equal(1, udtLog.bytUnit)
        ' Compares all 120 values of gauge 1 in order against the P(i) they were written with.
        Assert.Equal(Enumerable.Range(0, 120).Select(Function(i) P(i)), Enumerable.Range(0, 120).Select(Function(i) udtLog.GetPressString(0, i)))
        Assert.Equal(2, udtLog.GetStatus(0, 119))
        Dim intColor As Integer = 0
        Dim strMemo As String = Nothing
        ' This GetMemo overload also returns the colour, so the test checks that both text and
        ' colour survive.
        Assert.True(MemosOf(frmAgain).GetMemo(7, strMemo, intColor))
        Assert.Equal({"kept", CStr(Color.Lime.ToArgb())}, {strMemo, CStr(intColor)})
        frmAgain.Close()
    End Sub

    <Fact>
    Public Sub SaveOfARunOverSeveralAutosaveFilesWritesNumberedPartsAndAsksBeforeOverwriting()
        Dim strDir As String = TempDir()
        Dim frm As frmNonoView = NewView(strDir)
        ' A long run: each autosave file holds cintMaxLogData points, and memos go to the file of
        ' their point.
        Dim udtNames As AutoSaveFileName = CType(Field(frm, "mudtAutoSaveFileName"), AutoSaveFileName)
        ' Files k = 0, 1 and 2 start at k*cintMaxLogData and hold 5, 4 and 3 points. AddFileName
        ' must run before the slot's name is set.
        For k As Integer = 0 To 2
            udtNames.AddFileName()
            udtNames.strAutoFileName(k) = Path.Combine(strDir, "NV_" & k & ".TXT")
            WriteAutoSave(udtNames.strAutoFileName(k), k * cintMaxLogData, 5 - k)
        Next
        ' The memo at point cintMaxLogData+1 goes into the file that holds that point, the second
        ' one. The loop below expects it only in part 1.
        SaveFile_AutoSave_AddFusen(udtNames.GetPointToFileName(cintMaxLogData + 1), 1, cintMaxLogData + 1, "part 1", 0.001, -1)
        ' The window gets only the last file's data: start 2*cintMaxLogData and 3 points, as
        ' checked at the end.
        LoadFile_AutoSave(udtNames.strAutoFileName(2), LogOf(frm), MemosOf(frm))
        ' Saving to "log.nnv" is expected to write numbered parts log000 to log002, one for each
        ' autosave file.
        Dim astrPart() As String = Enumerable.Range(0, 3).Select(Function(k) Path.Combine(strDir, "log00" & k & ".nnv")).ToArray()
        For Each strPart As String In astrPart
            ' Existing parts make the save ask before overwriting each one.
            File.WriteAllText(strPart, "old")
        Next
        Dim yes As Action(Of Form) = Sub(f) CType(f, frmFileSaveMsgBox).cmdYes.PerformClick()

        ' No: nothing is written.
        Dim lstSeen As List(Of String) = Answering(Sub() Click(frm, "mnuMenuFileSave_Click"), FileAnswer(Path.Combine(strDir, "log.nnv")),
                                             Reply(DialogResult.Yes), Sub(f) CType(f, frmFileSaveMsgBox).cmdNo.PerformClick())
        ' After No, no more forms appear: no further overwrite box and no end message.
        Assert.Equal(3, lstSeen.Count)
        Assert.Contains("3件のNNVファイル", lstSeen(1))
        Assert.Contains("log000.nnv", lstSeen(2))
        Assert.All(astrPart, Sub(s) Assert.Equal("old", File.ReadAllText(s)))

        ' Yes overwrites one and asks about the next; all overwrites the rest without asking.
        lstSeen = Answering(Sub() Click(frm, "mnuMenuFileSave_Click"), FileAnswer(Path.Combine(strDir, "log.nnv")),
                      Reply(DialogResult.Yes), yes, Sub(f) CType(f, frmFileSaveMsgBox).cmdAllYes.PerformClick(), Reply(DialogResult.OK))
        Assert.Equal(5, lstSeen.Count)
        Assert.Contains("log001.nnv", lstSeen(3))
        Assert.Contains("セーブ完了", lstSeen(4))
        For k As Integer = 0 To 2
            Dim udtPart As New GraphDatas(cintMaxLogData)
            Dim udtMemos As New FusenDatas(cintMaxFusenData)
            Assert.True(LoadLogFile(astrPart(k), udtPart, udtMemos))
            ' Each part keeps the start and count of its autosave file.
            Assert.Equal({k * cintMaxLogData, 5 - k}, {udtPart.intStartX, udtPart.intNumber})
            ' Point 1 of part k is absolute point k*cintMaxLogData+1, so its value tells which
            ' file the part came from.
            Assert.Equal(P(k * cintMaxLogData + 1), udtPart.GetPressString(0, 1))
            ' Only part 1 holds the memo at cintMaxLogData+1.
            Assert.Equal(k = 1, udtMemos.GetMemo(cintMaxLogData + 1, Nothing))
        Next
        ' The data in the window is the run's again.
        Assert.Equal({2 * cintMaxLogData, 3}, {LogOf(frm).intStartX, LogOf(frm).intNumber})
        frm.Close()
    End Sub

    <Fact>
    Public Sub WriteExportsOneLinePerPointWithItsMemo()
        Dim strDir As String = TempDir()
        Dim frm As frmNonoView = NewView(strDir)
        Dim strText As String = Path.Combine(strDir, "NV_RUN.TXT")
        WriteAutoSave(strText, 0, 25)
        ' Memo text with a comma, to check quoting in the export.
        SaveFile_AutoSave_AddFusen(strText, 1, 3, "a, b", 0.001, -1)
        LoadFile_AutoSave(strText, LogOf(frm), MemosOf(frm))
        Dim strCsv As String = Path.Combine(strDir, "out.csv")

        Dim lstSeen As List(Of String) = Answering(Sub() Click(frm, "mnuMenuFileWrite_Click"), FileAnswer(strCsv), Reply(DialogResult.OK))
        Assert.Contains("保存完了", lstSeen(1))
        Dim astrLine() As String = File.ReadAllLines(strCsv)
        ' One line for each of the 25 points and no header line.
        Assert.Equal(25, astrLine.Length)
        ' Every field is quoted: the point, then pressure and 8-digit hex status for each of the
        ' four gauges, then the memo. Unused gauges give 0.00E+00 and FFFFFFFF (-1).
        Assert.Equal("""0"",""1.00E-03"",""00000002"",""5.00E-06"",""00000002"",""0.00E+00"",""FFFFFFFF"",""0.00E+00"",""FFFFFFFF"",""""", astrLine(0))
        ' Point 3 reads P(3) = "1.03E-03". The memo's comma stays inside its quotes, so the line
        ' still splits into the same fields.
        Assert.Equal("""3"",""1.03E-03"",""00000002"",""5.00E-06"",""00000002"",""0.00E+00"",""FFFFFFFF"",""0.00E+00"",""FFFFFFFF"",""a, b""", astrLine(3))
        frm.Close()
    End Sub

End Class

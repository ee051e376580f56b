' The graph's jobs on loaded data: memos, the log window, the view controls, the tooltip.
Public Class GraphTests

    ''' <summary>A main window with 300 points of known data opened from an autosave file.</summary>
    Private Shared Function ViewOnData(ByRef strDir As String) As frmNonoView
        ' strDir is passed ByRef so that the caller gets the new folder back.
        strDir = TempDir()
        Dim frm As frmNonoView = NewView(strDir)
        Dim strText As String = Path.Combine(strDir, "NV_RUN.TXT")
        WriteAutoSave(strText, 0, 300)
        ' The memo sits at point 30, which the tooltip test hovers over.
        SaveFile_AutoSave_AddFusen(strText, 1, 30, "memo at 30", 0.0001, Color.Red.ToArgb())
        ' WriteAutoSave pointed the global at NV_RUN.TXT. Resetting it sends the window's own memo
        ' records to NONOLOG.TXT, which the memo test reads back.
        gstrAutoSaveFileName = Path.Combine(strDir, "NONOLOG.TXT")
        ' OpenFile answers Yes if a question comes, then OK at the end.
        OpenFile(frm, strText)
        Return frm
    End Function

    Private Shared Function GraphOf(ByVal frm As frmNonoView) As GraphDatas
        Return CType(Field(frm, "mudtGraphDatas"), GraphDatas)
    End Function

    ''' <summary>Moves the mouse over the graph at the place of a point of the window.</summary>
    Private Shared Sub Hover(ByVal frm As frmNonoView, ByVal intIndex As Integer, ByVal y As Integer)
        ' Uses the same x formula as Plotted. For example, a 400-pixel-wide graph showing 100
        ' points puts point 20 at x = 80.
        Dim x As Integer = CInt(frm.picGraph.Width / CInt(Field(frm, "mintMaxGraphData")) * intIndex)
        ' Calls the private handler directly, so no real mouse or focus is needed.
        CallPrivate(frm, "picGraph_MouseMove", frm.picGraph, New MouseEventArgs(MouseButtons.None, 0, x, y, 0))
    End Sub

    ''' <summary>True if the graph shows a pixel of the colour in the box right of and below (x, y).</summary>
    Private Shared Function Shown(ByVal frm As frmNonoView, ByVal x As Integer, ByVal y As Integer, ByVal clr As Color) As Boolean
        ' Looks through a 40 x 14 pixel box starting at (x, y), since the memo mark is drawn to
        ' the right of and below its point.
        Return Enumerable.Range(x, 40).Any(Function(px) Enumerable.Range(y, 14).Any(Function(py) Drawn(frm, px, py, clr)))
    End Function

    <Fact>
    Public Sub MemoFromTheGraphMenuIsAddedEditedDeletedDrawnAndRecorded()
        Dim strDir As String = Nothing
        Dim frm As frmNonoView = ViewOnData(strDir)
        ' The row for 1E-5, where the memo mark is expected to be drawn.
        Dim y As Integer = CInt(CallPrivate(frm, "PressToYPoint", 0.00001))
        ' Assumes a window of 100 points, the default after a load.
        Dim x As Integer = CInt(frm.picGraph.Width / 100 * 20)
        ' Hovering tells the memo dialog which point it is for.
        Hover(frm, 20, y)
        Assert.Equal(20, TGViewer.My.MyProject.Forms.frmFusen.intPoint)

        ' Add, with a colour picked in the colour dialog.
        Dim lstSeen As List(Of String) = Answering(Sub() Click(frm, "mnuFusenInput_Click"),
            Sub(f)
                Dim frmMemo As frmFusen = CType(f, frmFusen)
                frmMemo.TextMemo.Text = "new, memo"
                frmMemo.ColorDialog1.Color = Color.Lime
                frmMemo.btnFsnFont.PerformClick()
                frmMemo.OK_Button.PerformClick()
            End Sub,
            Sub(f) AllControls(f).OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick())
        ' Two forms were seen: the memo dialog and the colour dialog.
        Assert.Equal(2, lstSeen.Count)
        Dim strMemo As String = Nothing
        Dim intColor As Integer = 0
        Assert.True(CType(Field(frm, "mudtFusenDatas"), FusenDatas).GetMemo(20, strMemo, intColor))
        Assert.Equal({"new, memo", CStr(Color.Lime.ToArgb())}, {strMemo, CStr(intColor)})
        Assert.True(Shown(frm, x, y, Color.Lime))
        Hover(frm, 20, y)
        ' The tooltip's last line is the memo text.
        Assert.EndsWith(vbNewLine & "new, memo", frm.ttpGraphData.GetToolTip(frm.picGraph))

        ' Edit: the dialog shows the memo.
        Dim strShown As String = Nothing
        ' Opening the dialog on a point that already has a memo fills in the memo's text.
        Answering(Sub() Click(frm, "mnuFusenInput_Click"),
            Sub(f)
                Dim frmMemo As frmFusen = CType(f, frmFusen)
                strShown = frmMemo.TextMemo.Text
                frmMemo.TextMemo.Text = "edited"
                frmMemo.OK_Button.PerformClick()
            End Sub)
        Assert.Equal("new, memo", strShown)
        CType(Field(frm, "mudtFusenDatas"), FusenDatas).GetMemo(20, strMemo)
        Assert.Equal("edited", strMemo)

        ' Delete.
        Click(frm, "mnuFusenDelete_Click")
        Assert.False(CType(Field(frm, "mudtFusenDatas"), FusenDatas).GetMemo(20, strMemo))
        Assert.False(Shown(frm, x, y, Color.Lime))
        ' The window records each memo change in the autosave file.
        Dim astrLine() As String = File.ReadAllLines(gstrAutoSaveFileName)
        Dim strY As String = CStr(CDec(TGViewer.My.MyProject.Forms.frmFusen.dblYPoint))
        ' The comma in "new, memo" is written as a tab, so every record keeps five comma-separated
        ' fields. Deleting writes empty text and zero Y and colour.
        Assert.Equal({"INS,20,new" & vbTab & " memo," & strY & "," & Color.Lime.ToArgb(), "INS,20,edited," & strY & "," & Color.Lime.ToArgb(), "DEL,20,,0,0"}, astrLine)
        frm.Close()
    End Sub

    <Fact>
    Public Sub LogWindowScrollsItsOwnCopyAndLeavesTheMainWindowsData()
        Dim strDir As String = Nothing
        Dim frm As frmNonoView = ViewOnData(strDir)
        Click(frm, "cmdLog_Click")
        ' The log window is reached through a global, which closing it sets back to Nothing.
        Dim frmLog As frmNonoView = gfrmLog
        Assert.True(frmLog.Visible AndAlso frmLog IsNot frm)
        ' The log window only views its data and hides the start button.
        Assert.False(frmLog.cmdStartGraph.Visible)
        Dim udtMain As GraphDatas = CType(Field(frm, "mudtLogDatas"), GraphDatas)
        Dim udtCopy As GraphDatas = CType(Field(frmLog, "mudtLogDatas"), GraphDatas)
        ' The log window holds its own GraphDatas, not the main window's.
        Assert.NotSame(udtMain, udtCopy)
        Assert.Equal({300, 300}, {udtMain.intNumber, udtCopy.intNumber})
        Assert.True(Plotted(frmLog, 0, 50))

        ' Scrolling the log window moves only its own window.
        frmLog.hsbGraph.Value = 150
        Assert.Equal({150, 0}, {GraphOf(frmLog).intStartX, GraphOf(frm).intStartX})
        ' Point 10 of the log window is absolute point 160, giving P(160) = "2.60E-03". The main
        ' window still shows P(10) = "1.10E-03".
        Assert.Equal({P(160), P(10)}, {GraphOf(frmLog).GetPressString(0, 10), GraphOf(frm).GetPressString(0, 10)})
        Assert.True(Plotted(frmLog, 0, 10))
        ' Writing into the copy leaves the main window's data unchanged.
        udtCopy.SetPressString(0, 10, "9.99E+02")
        Assert.Equal(P(10), udtMain.GetPressString(0, 10))
        frmLog.Close()
        Assert.Null(gfrmLog)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ViewModesYRangeZoomAndScrollShowTheKnownData()
        Dim strDir As String = Nothing
        Dim frm As frmNonoView = ViewOnData(strDir)
        Dim mode As Func(Of Integer) = Function() CInt(Field(frm, "mintViewMode"))

        ' 表示切替 and the menu: linear graph, value panel, meters, back to the log graph.
        Click(frm, "cmdViewMode_Click")
        ' Mode 1 is the linear graph, which needs no lower bound, so cboMinY is hidden.
        Assert.Equal(1, mode())
        Assert.False(frm.cboMinY.Visible)
        frm.cboMaxY.SelectedItem = "-2"
        ' On the linear scale from 0 to 1E-2, 0.0015 lies 15% of the way up. With a height of 201
        ' pixels that is row 200 - 30 = 170.
        Assert.Equal(CInt(frm.picGraph.Height - 1 - (frm.picGraph.Height - 1) * 0.15), CInt(CallPrivate(frm, "PressToYPoint", 0.0015)))
        Assert.True(Plotted(frm, 0, 50))
        ' In the value panel and the meters the window is held at its minimum size: all lie inside it.
        Dim outside As Func(Of Control(), IEnumerable(Of String)) =
            Function(actl) actl.Where(Function(c) Not frm.ClientRectangle.Contains(frm.RectangleToClient(c.Parent.RectangleToScreen(c.Bounds)))).Select(Function(c) c.Name)
        Click(frm, "mnuMenuViewChange_Click")
        Assert.Equal(2, mode())
        ' The value panel takes the place of the graph's background.
        Assert.Equal(frm.picBG.Location, frm.fraPress.Location)
        Assert.Empty(outside(CType(Field(frm, "malblPressValue"), Control()).Concat({frm.cmdClose}).ToArray()))
        Click(frm, "cmdViewMode_Click")
        Assert.True(frm.fraMeter.Visible)
        Assert.Empty(outside({frm.mtrTiyoAnalogMeter1, frm.mtrTiyoAnalogMeter2, frm.mtrTiyoAnalogMeter3, frm.mtrTiyoAnalogMeter4, frm.cmdClose}))
        Click(frm, "cmdViewMode_Click")
        ' After the meters, the next click wraps around to mode 0, the log graph.
        Assert.Equal(0, mode())
        Assert.False(frm.fraMeter.Visible)

        ' Y range: each combo keeps the other on its side; 1.0E-2 to 1.0E-4 puts gauge 1 mid-graph.
        frm.cboMinY.SelectedItem = "-4"
        ' A maximum below the minimum pushes the minimum one decade under it: -5 moves the minimum
        ' to -6.
        frm.cboMaxY.SelectedItem = "-5"
        Assert.Equal("-6", frm.cboMinY.Text)
        ' A minimum above the maximum pushes the maximum one decade over it: -4 moves the maximum
        ' to -3.
        frm.cboMinY.SelectedItem = "-4"
        Assert.Equal("-3", frm.cboMaxY.Text)
        frm.cboMaxY.SelectedItem = "-2"
        Assert.Equal({-2, -4}, {CInt(Field(frm, "mintGraphMaxY")), CInt(Field(frm, "mintGraphMinY"))})
        Dim yMid As Integer = CInt(CallPrivate(frm, "PressToYPoint", 0.001))
        ' On a log scale from 1E-2 to 1E-4, 1E-3 lies halfway up, within 2 pixels.
        Assert.InRange(yMid, frm.picGraph.Height \ 2 - 2, frm.picGraph.Height \ 2 + 2)
        ' Gauge 1 reads 1.00E-03 at point 0, so its curve starts at x = 0 on that row.
        Assert.True(Drawn(frm, 0, yMid, Color.FromArgb(255, 255, 0)))

        ' Zoom − and + (buttons and menu), □, and the scroll bar: which points the window shows.
        Dim window As Func(Of String) = Function() CInt(Field(frm, "mintMaxGraphData")) & "/" & GraphOf(frm).intIncreaseX & "/" & GraphOf(frm).GetPressString(0, 10)
        Click(frm, "cmdZoomM_Click")
        ' Zooming out shows every second point, so window point 10 is absolute point 20.
        Assert.Equal("100/2/" & P(20), window())
        Assert.True(Plotted(frm, 0, 100))
        Click(frm, "mnuMenuViewNarrow_Click")
        ' Narrowing doubles the step to 4, so window point 10 is point 40.
        Assert.Equal("100/4/" & P(40), window())
        Click(frm, "mnuMenuViewWide_Click")
        Click(frm, "cmdZoomP_Click")
        ' Wide and then zoom in bring the step back to 1 over 100 points.
        Assert.Equal("100/1/" & P(10), window())
        Click(frm, "cmdZoomP_Click")
        ' Zooming in further halves the window to 50 points at step 1.
        Assert.Equal("50/1/" & P(10), window())
        Assert.True(Plotted(frm, 0, 50))
        Click(frm, "mnuMenuViewNormal_Click")
        ' Normal brings back 100 points at step 1.
        Assert.Equal("100/1/" & P(10), window())
        frm.hsbGraph.Value = 150
        Assert.Equal(150, GraphOf(frm).intStartX)
        ' After scrolling to 150, window point 10 is absolute point 160.
        Assert.Equal(P(160), GraphOf(frm).GetPressString(0, 10))
        Assert.True(Plotted(frm, 0, 10))
        frm.Close()
    End Sub

    <Fact>
    Public Sub TooltipListsThePointItsValuesAndMemoAndRightClickCopiesIt()
        Dim strDir As String = Nothing
        Dim frm As frmNonoView = ViewOnData(strDir)
        Hover(frm, 30, 10)
        Dim strTip As String = frm.ttpGraphData.GetToolTip(frm.picGraph)
        ' Lists the point, then each used gauge's value and hex status on its own line, and the
        ' memo last.
        Assert.Equal("Point=30" & vbNewLine & "1 : 1.30E-03 / 00000002" & vbNewLine & "2 : 5.00E-06 / 00000002" & vbNewLine & "memo at 30", strTip)
        Hover(frm, 31, 10)
        ' Point 31 has no memo, so its tooltip ends without the memo line.
        Assert.Equal("Point=31" & vbNewLine & "1 : 1.31E-03 / 00000002" & vbNewLine & "2 : 5.00E-06 / 00000002", frm.ttpGraphData.GetToolTip(frm.picGraph))

        Clipboard.Clear()
        CallPrivate(frm, "picGraph_MouseClick", frm.picGraph, New MouseEventArgs(MouseButtons.Right, 1, 10, 10, 0))
        ' A right click copies the tooltip text of the last point hovered, 31, not of the click's
        ' (10, 10), and ends it with a newline.
        Assert.Equal("Point=31" & vbNewLine & "1 : 1.31E-03 / 00000002" & vbNewLine & "2 : 5.00E-06 / 00000002" & vbNewLine, Clipboard.GetText())
        frm.Close()
    End Sub

End Class

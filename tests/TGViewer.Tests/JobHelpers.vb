' Helpers for the job tests: a main window set up as Main sets it up, known data written with the
' program's own autosave writer, answers for the file dialogs, and what the graph shows.
Friend Module JobHelpers

    ''' <summary>Gauge 1's pressure at point i: 1.00E-03, 1.01E-03 ... (it tells the point).</summary>
    Public Function P(ByVal i As Integer) As String
        Return Format(1 + (i Mod 800) / 100, "0.00") & "E-03"
    End Function

    ''' <summary>A new folder under this run's temp folder, which goes when the run ends.</summary>
    Public Function TempDir() As String
        Static strRoot As String
        If strRoot Is Nothing Then
            strRoot = Path.Combine(Path.GetTempPath(), "tgviewer-tests-" & Process.GetCurrentProcess().Id)
            AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() Directory.Delete(strRoot, True)
        End If
        Return Directory.CreateDirectory(Path.Combine(strRoot, Guid.NewGuid().ToString("N"))).FullName
    End Function

    ''' <summary>Saves settings with no gauge in use and a poll interval of 1 s.</summary>
    Public Sub SaveNoGauges()
        Dim settings As TGViewer.My.MySettings = TGViewer.My.MySettings.Default
        settings.strCommPort01 = "(NO USE)" : settings.strCommPort02 = "(NO USE)"
        settings.strCommPort03 = "(NO USE)" : settings.strCommPort04 = "(NO USE)"
        settings.intPressTimer = 1000
        settings.Save()
    End Sub

    ''' <summary>Sets the globals as Main does with no gauge in use and shows a new main window.</summary>
    Public Function NewView(ByVal strDir As String) As frmNonoView
        SaveNoGauges()
        LoadMySettings()
        For i As Integer = 0 To cintMaxGraphNo - 1
            gaintGraphEnabled(i) = 0
            gaudtSetting(i) = New TGViewer.modPublic.Settings
        Next
        gstrAutoSaveFileName = Path.Combine(strDir, "NONOLOG.TXT")
        Dim frm As New frmNonoView()
        ' Mono's file dialogs start in the last folder used (~/.mono/mwf_config), which may be gone.
        frm.dlgOpen.InitialDirectory = strDir : frm.dlgSave.InitialDirectory = strDir : frm.dlgWrite.InitialDirectory = strDir
        frm.Show()
        Pump(100)
        Return frm
    End Function

    ''' <summary>
    ''' Writes an autosave file as a run does (header, then one row a point): gauge 1 P(i), gauge 2
    ''' 5.00E-06, both status 2; gauges 3 and 4 unused.
    ''' </summary>
    Public Sub WriteAutoSave(ByVal strFile As String, ByVal intStartX As Integer, ByVal intCount As Integer, Optional ByVal bytUnit As Byte = 1)
        Dim udtHeader As New GraphDatas(cintMaxLogData)
        udtHeader.bytUnit = bytUnit
        udtHeader.intStartX = intStartX
        gstrAutoSaveFileName = strFile
        Assert.True(SaveFile_AutoSave_Initialize(udtHeader))
        For i As Integer = intStartX To intStartX + intCount - 1
            Assert.True(SaveFile_AutoSave_AddData({P(i), "5.00E-06", "", ""}, {2, 2, -1, -1}))
        Next
    End Sub

    ''' <summary>File > Open of a file (Yes to the question on data in hand, if asked; OK to the end).</summary>
    Public Sub OpenFile(ByVal frm As frmNonoView, ByVal strFile As String)
        Answering(Sub() Click(frm, "mnuMenuFileOpen_Click"), FileAnswer(strFile), Reply(DialogResult.Yes), Reply(DialogResult.OK))
    End Sub

    ''' <summary>Answers a file dialog (Mono's is a form): types the name and presses Open / Save.</summary>
    Public Function FileAnswer(ByVal strFile As String) As Action(Of Form)
        Return Sub(frm)
                   AllControls(frm).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = strFile
                   CType(frm.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    ''' <summary>True if the graph image has the colour within a pixel of (x, y).</summary>
    Public Function Drawn(ByVal frm As frmNonoView, ByVal x As Integer, ByVal y As Integer, ByVal clr As Color) As Boolean
        Dim bmp As Bitmap = CType(frm.picGraph.Image, Bitmap)
        For dx As Integer = -1 To 1
            For dy As Integer = -1 To 1
                If x + dx >= 0 AndAlso x + dx < bmp.Width AndAlso y + dy >= 0 AndAlso y + dy < bmp.Height AndAlso
                   bmp.GetPixel(x + dx, y + dy).ToArgb() = clr.ToArgb() Then Return True
            Next
        Next
        Return False
    End Function

    ''' <summary>True if gauge intNo's line passes where the window's point intIndex is plotted.</summary>
    Public Function Plotted(ByVal frm As frmNonoView, ByVal intNo As Integer, ByVal intIndex As Integer) As Boolean
        Dim udtGraph As GraphDatas = CType(Field(frm, "mudtGraphDatas"), GraphDatas)
        Dim x As Integer = CInt(frm.picGraph.Width / CInt(Field(frm, "mintMaxGraphData")) * intIndex)
        Dim y As Integer = CInt(CallPrivate(frm, "PressToYPoint", udtGraph.GetPressDouble(intNo, intIndex)))
        Return Drawn(frm, x, y, CType(Field(frm, "maapenNono"), Pen(,))(intNo, 0).Color)
    End Function

End Module

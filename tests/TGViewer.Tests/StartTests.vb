Public Class StartTests

    ''' <summary>Runs Main as the program starts; returns the poll interval its window got.</summary>
    Private Function RunMain(ByVal astrArgv() As String) As Integer
        Dim strError As String = "not shown"
        Dim intInterval As Integer
        Dim tmr As New Timer With {.Interval = 500}
        AddHandler tmr.Tick,
            Sub()
                tmr.Stop()
                Try
                    Dim frm As frmNonoView = TGViewer.My.MyProject.Forms.frmNonoView
                    intInterval = CInt(CType(Field(frm, "mtmrTimer"), Timers.Timer).Interval)
                    ' The dial is drawn into the meter's own image (transparent above the arc).
                    Dim bmp As Bitmap = CType(frm.mtrTiyoAnalogMeter1.Image, Bitmap)
                    strError = If(frm.Visible AndAlso bmp IsNot Nothing AndAlso bmp.GetPixel(bmp.Width \ 2, 2).A = 0 AndAlso
                                  Enumerable.Range(0, bmp.Width).Any(Function(x) bmp.GetPixel(x, bmp.Height \ 2).A <> 0), "", "no window or meter")
                    frm.Close()
                Catch ex As Exception
                    strError = ex.ToString()
                End Try
            End Sub
        tmr.Start()
        modPublic.Main(astrArgv)
        Assert.Equal("", strError)
        Return intInterval
    End Function

    <Fact>
    Public Sub MainLoadsTheSavedIntervalAndTheArgumentOverridesIt()
        ' The tests have their own settings file (it is the entry assembly's).
        Dim settings As TGViewer.My.MySettings = TGViewer.My.MySettings.Default
        settings.intPressTimer = 3000
        settings.strCommPort01 = "(NO USE)" : settings.strCommPort02 = "(NO USE)"
        settings.strCommPort03 = "(NO USE)" : settings.strCommPort04 = "(NO USE)"
        settings.Save()
        Assert.Equal(3000, RunMain({}))
        Assert.Equal(2000, RunMain({"2000"}))
    End Sub

End Class

' タフゲージ設定 for each of the 14 models against the stand-in: the gauge is read, its model's
' dialog opens, the edits are written on OK, and the next read shows them in the dialog again.
Public Class SettingsRoundTripTests

    Private Shared ReadOnly cModels As String() = {"TG100", "TG101", "TG102S", "TG102C", "TG200C", "CCTG100S", "CCTG200",
        "TG200P", "TG200", "TG201C", "TG201P", "TG300C", "TG300P", "TG301C"}

    Private Shared Function Ctl(Of T As Control)(ByVal frm As Form, ByVal strName As String) As T
        Return CType(frm.Controls.Find(strName, True).FirstOrDefault(), T)
    End Function

    <Fact>
    Public Sub EachModelsDialogWritesItsEditsAndReadsThemBack()
        Dim astrLinks() As String = cModels.Select(Function(m, i) "/dev/ttyUSB" & (80 + i)).ToArray()
        Using New StandInGauge(cModels.Select(Function(m, i) astrLinks(i) & "=" & m).ToArray())
            For i As Integer = 0 To cModels.Length - 1
                Dim strModel As String = cModels(i)
                Dim frm As frmNonoView = StandInGauge.MainWindow({0}, astrLinks(i))
                Try
                    ' Edits: set point 1 release 2.00E-03 -> 3.00E-03, the name, tough mode at 300.
                    Dim lstFound As New List(Of String)
                    Dim lstSeen As List(Of String) = Answering(Sub() Click(frm, "cmdSetting_Click"),
                        Sub(dlg)
                            Dim txtName As TextBox = Ctl(Of TextBox)(dlg, "txtName")
                            Dim cboTough As ComboBox = Ctl(Of ComboBox)(dlg, "cboToughModeTemp")
                            lstFound.Add(dlg.GetType().Name & " " & Format(Ctl(Of NumericUpDown)(dlg, "nudSP1RM").Value, "0.00"))
                            Ctl(Of NumericUpDown)(dlg, "nudSP1RM").Value = 3D
                            If txtName IsNot Nothing AndAlso txtName.Enabled Then txtName.Text = "N" & strModel
                            If cboTough IsNot Nothing AndAlso cboTough.Enabled Then cboTough.SelectedIndex = cboTough.Items.IndexOf("300")
                            Ctl(Of Button)(dlg, "cmdOK").PerformClick()
                        End Sub)
                    Assert.True(lstSeen.Count = 1, strModel & ": " & String.Join(" / ", lstSeen))

                    ' Read again from a fresh start: the dialog shows what the gauge now holds.
                    gaudtSetting(0) = New Settings
                    lstSeen = Answering(Sub() Click(frm, "cmdSetting_Click"),
                        Sub(dlg)
                            Dim txtName As TextBox = Ctl(Of TextBox)(dlg, "txtName")
                            Dim cboTough As ComboBox = Ctl(Of ComboBox)(dlg, "cboToughModeTemp")
                            lstFound.Add(dlg.GetType().Name & " " & Format(Ctl(Of NumericUpDown)(dlg, "nudSP1RM").Value, "0.00"))
                            lstFound.Add(If(txtName IsNot Nothing AndAlso txtName.Enabled, txtName.Text, "no name"))
                            lstFound.Add(If(cboTough IsNot Nothing AndAlso cboTough.Enabled, cboTough.Text, "no tough"))
                            Ctl(Of Button)(dlg, "cmdCancel").PerformClick()
                        End Sub)
                    Assert.True(lstSeen.Count = 1, strModel & ": " & String.Join(" / ", lstSeen))
                    Dim strDialog As String = "frmSetting" & If(strModel = "TG102C", "TG102CS", strModel)
                    ' The program sends no name (DVN) to CCTG200 and TG301C and no tough mode (TGM) to
                    ' the P models, so those are not checked.
                    Assert.Equal({strDialog & " 2.00", strDialog & " 3.00",
                                  If(strModel = "CCTG200" OrElse strModel = "TG301C", lstFound(2), "N" & strModel),
                                  If(strModel.EndsWith("P"), lstFound(3), "300")}, lstFound)
                Finally
                    StandInGauge.CloseMainWindow()
                End Try
            Next
        End Using
    End Sub

    <Fact>
    Public Sub WriteFlagsARefusedSetPointOnItsOwnBit()
        Using New StandInGauge("/dev/ttyUSB80=TG200C")
            Dim frm As frmNonoView = StandInGauge.MainWindow({0}, "/dev/ttyUSB80")
            Try
                CallPrivate(frm, "InitialComm", 0)
                Dim st As New Settings
                Assert.Equal(0, CInt(CallPrivate(frm, "GetSettingSingle", 0, st, False)))
                ' Unit is bit 1, tough mode 2, set point 1 4 and set point 2 8, whatever is sent.
                st.dblSP2AtackPoint = st.dblSP2ReleasePoint * 2
                Assert.Equal(8, CInt(CallPrivate(frm, "SetSettingSingle", 0, st)))
                CallPrivate(frm, "CloseComm", 0)
            Finally
                StandInGauge.CloseMainWindow()
            End Try
        End Using
    End Sub

End Class

''' <summary>
''' Each model's setting dialog in mdicFields is built by reflection and given a filled record
''' through gaudtSetting(0), then closed with OK and again with Cancel. After OK, gaudtSetting(0)
''' must hold exactly the fields that model edits, plus unit, set points, gas and analog, with every
''' other field left at its blank default. After Cancel it must still hold the record that was
''' loaded. The order matters: the record is placed before LoadSetting, and the slot is blanked
''' before ShowDialog so that OK's writes alone decide what is found there.
''' </summary>
Public Class DialogTests

    ' The fields each model's dialog edits, beside unit, set points, gas and analog output.
    Private Shared ReadOnly mdicFields As New Dictionary(Of String, String()) From {
        {"TG102CS", {"shtToughModeTemp", "dblIon", "dblPirani", "strName", "shtEmission", "bytSensor", "bytAverageNumberIndex"}},
        {"TG200C", {"shtToughModeTemp", "dblIon", "dblPirani", "strName", "shtEmission", "bytSensor", "bytMeasureControl", "bytAverageNumberIndex", "shtAverageNumberUser"}},
        {"TG200P", {"dblPirani", "strName", "bytMeasureControl", "bytAverageNumberIndex", "shtAverageNumberUser"}},
        {"TG201C", {"shtToughModeTemp", "dblIon", "dblPirani", "strName", "shtEmission", "bytSensor", "bytAverageNumberIndex", "shtAverageNumberUser", "intBaudRate", "dblUserSensitivity"}},
        {"TG201P", {"dblPirani", "strName", "bytAverageNumberIndex", "shtAverageNumberUser", "intBaudRate"}},
        {"TG300C", {"shtToughModeTemp", "dblIon", "dblPirani", "strName", "shtEmission", "bytSensor", "bytAverageNumberIndex", "shtAverageNumberUser", "intBaudRate", "dblUserSensitivity"}},
        {"TG300P", {"dblPirani", "strName", "bytAverageNumberIndex", "shtAverageNumberUser", "intBaudRate"}},
        {"TG301C", {"shtToughModeTemp", "dblIon", "dblPirani", "shtEmission", "bytSensor", "dblUserSensitivity", "bytMeasON"}}}

    ''' <summary>Settings unlike the defaults, as a gauge of this model reads them.</summary>
    Private Shared Function Filled(ByVal strModel As String) As Settings
        ' Every value differs from the Settings defaults, so a field the dialog fails to copy
        ' shows up as a mismatch.
        Dim udt As New Settings With {
            .bytUnit = 1, .dblSP1AtackPoint = 0.00025, .dblSP1ReleasePoint = 0.0005,
            .dblSP2AtackPoint = 0.0034, .dblSP2ReleasePoint = 0.0068, .bytGas = 5, .bytAnalog = 2,
            .shtToughModeTemp = 700, .dblIon = 1.25, .dblPirani = 0.75, .strName = "CH-A", .shtEmission = 1,
            .bytSensor = 1, .bytMeasureControl = 1, .bytAverageNumberIndex = 2, .shtAverageNumberUser = 37,
            .intBaudRate = 19200, .dblUserSensitivity = If(strModel = "TG301C", 150, 1.5), .bytMeasON = 1}
        ' The TG20 models (TG200C, TG200P, TG201C, TG201P) read averaging index 4; the others keep
        ' 2.
        If strModel.StartsWith("TG20") Then udt.bytAverageNumberIndex = 4
        Return udt
    End Function

    Private Shared Function Value(ByVal udt As Settings, ByVal strField As String) As Object
        ' A field name missing from Settings makes GetField return Nothing, so a misspelt name in
        ' mdicFields throws here.
        Return GetType(Settings).GetField(strField).GetValue(udt)
    End Function

    <Fact>
    Public Sub EachNewDialogShowsTheGaugesValuesAndOkStoresThemCancelKeepsThem()
        For Each strModel As String In mdicFields.Keys
            ' The class name is "TGViewer.frmSetting" plus the key, so each key must name a form
            ' class; the form is late-bound as Object.
            Dim frm As Object = GetType(frmSettingTG102CS).Assembly.GetType("TGViewer.frmSetting" & strModel).GetConstructor(Type.EmptyTypes).Invoke(Nothing)
            Dim udtRead As Settings = Filled(strModel)
            gaudtSetting(0) = udtRead
            frm.LoadSetting(0)
            ' OK must store every field from the dialog: start from a blank record.
            gaudtSetting(0) = New Settings
            Dim result As DialogResult
            ' Answering shows the modal dialog and clicks its cmdOK; the closure keeps the
            ' DialogResult.
            Answering(Sub() result = CType(frm, Form).ShowDialog(), Sub(f) CType(f.Controls.Find("cmdOK", True)(0), Button).PerformClick())
            Assert.Equal(DialogResult.OK, result)
            Dim udtSaved As Settings = gaudtSetting(0)
            For Each strField As String In {"bytUnit", "dblSP1AtackPoint", "dblSP1ReleasePoint", "dblSP2AtackPoint", "dblSP2ReleasePoint", "bytAnalog"}.Concat(mdicFields(strModel))
                ' Equals on boxed values needs the same type as well as the same value, e.g.
                ' Integer 19200 for intBaudRate.
                Assert.True(Value(udtRead, strField).Equals(Value(udtSaved, strField)), strModel & " " & strField & ": " & CStr(Value(udtSaved, strField)))
            Next
            ' A USR gas read as 5 is written as 3 (GAS USR).
            Assert.Equal(CByte(GAS_USER_SETTING_INDEX), udtSaved.bytGas)
            ' Fields the model does not send stay untouched.
            Dim udtBlank As New Settings
            For Each fld As FieldInfo In GetType(Settings).GetFields()
                ' Skipped here are the model's own fields, every set-point field (dblSP and
                ' dbloldSP), unit, gas and analog.
                If Not mdicFields(strModel).Contains(fld.Name) AndAlso Not fld.Name.StartsWith("dblSP") AndAlso Not fld.Name.StartsWith("dbloldSP") AndAlso
                   Not {"bytUnit", "bytGas", "bytAnalog"}.Contains(fld.Name) Then
                    Assert.True(Equals(fld.GetValue(udtBlank), fld.GetValue(udtSaved)), strModel & " also wrote " & fld.Name)
                End If
            Next

            ' Cancel after a change leaves gaudtSetting as it was.
            gaudtSetting(0) = Filled(strModel)
            frm.LoadSetting(0)
            Answering(Sub() result = CType(frm, Form).ShowDialog(),
                Sub(f)
                    ' Index 0 differs from the loaded bytUnit of 1, so Cancel has a real change to
                    ' discard.
                    CType(f.Controls.Find("cboUnit", True)(0), ComboBox).SelectedIndex = 0
                    CType(f.Controls.Find("cmdCancel", True)(0), Button).PerformClick()
                End Sub)
            Assert.Equal(DialogResult.Cancel, result)
            Assert.Equal(CByte(1), gaudtSetting(0).bytUnit)
            Assert.Equal(0.00025, gaudtSetting(0).dblSP1AtackPoint)
            ' A form shown with ShowDialog is not disposed when it closes.
            CType(frm, Form).Dispose()
        Next
    End Sub

End Class

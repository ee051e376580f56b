' Test helpers: reach the forms' private members and answer the dialogs a job opens.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module UI

    Private Const cFlags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static

    ''' <summary>Calls a (private) method of a form or object.</summary>
    Public Function CallPrivate(ByVal obj As Object, ByVal strName As String, ParamArray aobjArgs() As Object) As Object
        Dim typ As Type = If(TypeOf obj Is Type, CType(obj, Type), obj.GetType())
        Dim mi As MethodInfo = typ.GetMethods(cFlags).First(Function(m) m.Name = strName AndAlso m.GetParameters().Length = aobjArgs.Length)
        Return mi.Invoke(If(TypeOf obj Is Type, Nothing, obj), aobjArgs)
    End Function

    ''' <summary>Runs a Click-style handler (sender, EventArgs).</summary>
    Public Sub Click(ByVal frm As Object, ByVal strHandler As String)
        CallPrivate(frm, strHandler, Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>Reads a (private) field.</summary>
    Public Function Field(ByVal obj As Object, ByVal strName As String) As Object
        Return obj.GetType().GetField(strName, cFlags).GetValue(obj)
    End Function

    ''' <summary>
    ''' Runs a job and answers each modal dialog or message box it opens, in order (a dialog past the
    ''' answers given is closed). Returns what each showed: caption, message box text, controls' texts.
    ''' </summary>
    Public Function Answering(ByVal job As Action, ParamArray aAnswers() As Action(Of Form)) As List(Of String)
        Dim lstSeen As New List(Of String)
        Dim lstBusy As New List(Of Form)
        Dim tmr As New Timer With {.Interval = 20}
        AddHandler tmr.Tick,
            Sub()
                Dim frm As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not lstBusy.Contains(f))
                If frm Is Nothing Then Return
                lstBusy.Add(frm)
                ' A dialog shown again (the default instances) is answered again.
                Dim onHide As EventHandler = Nothing
                onHide = Sub()
                             If frm.Visible Then Return
                             RemoveHandler frm.VisibleChanged, onHide
                             lstBusy.Remove(frm)
                         End Sub
                AddHandler frm.VisibleChanged, onHide
                ' Mono's message box draws its text itself; it is kept in msgbox_text.
                Dim fi As FieldInfo = frm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                lstSeen.Add(frm.Text & "|" & If(fi Is Nothing, "", CStr(fi.GetValue(frm)) & "|") & String.Join("|", AllControls(frm).Select(Function(c) c.Text)))
                Dim answer As Action(Of Form) = If(lstSeen.Count <= aAnswers.Length, aAnswers(lstSeen.Count - 1), Sub(f) f.Close())
                ' An answer that throws is recorded and its dialog closed, so the test sees it.
                frm.BeginInvoke(Sub()
                                    Try
                                        answer(frm)
                                    Catch ex As Exception
                                        lstSeen.Add("exception|" & ex.ToString())
                                        frm.Close()
                                    End Try
                                End Sub)
            End Sub
        tmr.Start()
        Try
            job()
        Finally
            tmr.Dispose()
        End Try
        Return lstSeen
    End Function

    ''' <summary>A message box answer: the button with this result.</summary>
    Public Function Reply(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(frm) frm.DialogResult = result
    End Function

    ''' <summary>A control's controls, and theirs, in order.</summary>
    Public Function AllControls(ByVal ctl As Control) As IEnumerable(Of Control)
        Return ctl.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>Lets the message loop run for a while.</summary>
    Public Sub Pump(ByVal intMilliseconds As Integer)
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do While sw.ElapsedMilliseconds < intMilliseconds
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

End Module

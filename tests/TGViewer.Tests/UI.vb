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
    ''' Answers each modal dialog or message box that opens while the job runs, in order: each
    ''' answer gets the dialog (a message box's text is in its Text of controls) and closes it.
    ''' Returns the list of texts seen.
    ''' </summary>
    Public Function Answer(ParamArray aAnswers() As Action(Of Form)) As List(Of String)
        Dim lstSeen As New List(Of String)
        Dim intNext As Integer = 0
        Dim tmr As New Timer With {.Interval = 150}
        AddHandler tmr.Tick,
            Sub()
                For Each frm As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    If frm.Modal AndAlso frm.Visible AndAlso frm.Tag IsNot "answered" Then
                        frm.Tag = "answered"
                        lstSeen.Add(frm.Text & "|" & String.Join("|", AllText(frm)))
                        If intNext < aAnswers.Length Then aAnswers(intNext)(frm) Else frm.Close()
                        intNext += 1
                        Exit For
                    End If
                Next
            End Sub
        tmr.Start()
        Return lstSeen
    End Function

    ''' <summary>A message box answer: the button with this result.</summary>
    Public Function Reply(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(frm) frm.DialogResult = result
    End Function

    Public Function AllText(ByVal ctl As Control) As IEnumerable(Of String)
        Return ctl.Controls.Cast(Of Control).SelectMany(Function(c) {c.Text}.Concat(AllText(c)))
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

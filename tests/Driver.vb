'Drives the modal dialogs that the code under test opens, from a WinForms timer on the test's thread: each tick
'closes an open message box (its text goes to Messages), else runs the next step once the topmost form has the
'step's type and the step's condition holds. A failed step or a timeout closes every form.
Friend Class Driver
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly steps As New Queue(Of Tuple(Of Type, Func(Of Form, Boolean), Action(Of Form)))
    Private WithEvents timer As New Timer With {.Interval = 50}
    Private deadline As Date
    Private failure As Exception

    Public Function [On](Of T As Form)(ByVal action As Action(Of T)) As Driver
        steps.Enqueue(Tuple.Create(Of Type, Func(Of Form, Boolean), Action(Of Form))(GetType(T), Function(f) True, Sub(f) action(f)))
        Return Me
    End Function

    Public Function Until(Of T As Form)(ByVal condition As Func(Of T, Boolean)) As Driver
        steps.Enqueue(Tuple.Create(Of Type, Func(Of Form, Boolean), Action(Of Form))(GetType(T), Function(f) condition(f), Sub(f) Return))
        Return Me
    End Function

    Public Function Run(Of TResult)(ByVal dialog As Func(Of TResult)) As TResult
        deadline = Date.Now.AddSeconds(30)
        timer.Start()
        Run = dialog()
        timer.Stop()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        Assert.Empty(steps)
    End Function

    Public Shared Sub Click(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        Dim forms As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList
        If forms.Count = 0 Then Return
        Dim top As Form = forms.Last
        If top.GetType.Name = "MessageBoxForm" Then
            Messages.Add(top.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(top))
            top.Close()
        ElseIf Date.Now > deadline Then
            Fail(New TimeoutException(steps.Count & " steps left, top form " & top.Name))
        ElseIf steps.Count > 0 AndAlso top.GetType Is steps.Peek.Item1 AndAlso steps.Peek.Item2(top) Then
            Dim action As Action(Of Form) = steps.Dequeue.Item3
            top.BeginInvoke(New Action(Sub()
                                           Try
                                               action(top)
                                           Catch ex As Exception
                                               Fail(ex)
                                           End Try
                                       End Sub))
        End If
    End Sub

    Private Sub Fail(ByVal ex As Exception)
        failure = If(failure, ex)
        steps.Clear()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Close()
        Next
    End Sub
End Class

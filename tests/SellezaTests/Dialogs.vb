''' <summary>
''' Answers the modal dialogs (message boxes, the editor's own dialogs) that code under test opens.
''' </summary>
Public Module Dialogs

    ''' <summary>
    ''' Runs action; each dialog opened meanwhile is closed with the next of results (the last one
    ''' repeats). Returns the titles of the dialogs answered, in order.
    ''' </summary>
    Public Function Answer(ByVal action As Action, ByVal ParamArray results() As DialogResult) As List(Of String)
        Dim titles As New List(Of String)
        Dim before As New List(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.Modal AndAlso Not before.Contains(f) Then
                                       titles.Add(f.Text)
                                       f.DialogResult = results(Math.Min(titles.Count, results.Length) - 1)
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return titles
    End Function

    ''' <summary>
    ''' Calls a non-public instance method of target, as the form's own events would.
    ''' </summary>
    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, args)
    End Function

End Module

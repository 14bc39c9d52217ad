Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Drives modal dialogs from a timer in their own message loop; a dialog not handled in 10 s is closed.</summary>
Friend Module Drive
    ''' <summary>
    ''' Polls every 100 ms for a visible form of type T and runs act once on the first one found.
    ''' Call it before the code that shows a modal dialog, because the timer's ticks then run inside
    ''' that dialog's message loop.
    ''' </summary>
    Friend Sub WhenShown(Of T As Form)(act As Action(Of T))
        Dim started = Date.Now
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                If f IsNot Nothing Then
                                    tm.Stop()
                                    ' Lets the found form finish its pending messages, such as
                                    ' showing and layout, before act reads it or clicks it.
                                    Application.DoEvents()
                                    act(f)
                                ElseIf (Date.Now - started).TotalSeconds > 10 Then
                                    tm.Stop()
                                    ' After 10 s with no such form, closes every open form so a
                                    ' blocked ShowDialog returns and the test fails instead of
                                    ' hanging.
                                    For Each o In Application.OpenForms.OfType(Of Form).ToList : o.Close() : Next
                                End If
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>Calls a non-public method, the way the control's own event would.</summary>
    Friend Function CallPrivate(target As Object, name As String, ParamArray args() As Object) As Object
        Dim t = target.GetType
        ' Walks up from the runtime type, because GetMethod with NonPublic does not find private
        ' methods declared on a base class. If no type declares the name, t becomes Nothing and
        ' the loop throws.
        Do Until t.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance) IsNot Nothing
            t = t.BaseType
        Loop
        Return t.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>
    ''' Three lookup rows with the columns ID, KURZ and LANG, added in ID order 1 to 3.
    ''' </summary>
    Friend Function Table() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("ID") : dt.Columns.Add("KURZ") : dt.Columns.Add("LANG")
        dt.Rows.Add("1", "Alpha", "erster") : dt.Rows.Add("2", "Beta", "zweiter") : dt.Rows.Add("3", "Gamma", "dritter")
        Return dt
    End Function
End Module

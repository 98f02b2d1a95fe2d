''' <summary>
''' Drives the dialogs inside their own message loops: the forms' events run what a user's input
''' would start.
''' </summary>
Module Dialogs
    ''' <summary>Runs action once after ms milliseconds, inside whatever dialog is open then.</summary>
    Sub Later(ByVal ms As Integer, ByVal action As Action)
        Dim t As New Timer With {.Interval = ms}
        AddHandler t.Tick, Sub()
                               t.Dispose()
                               action()
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Raises a control's event as the user's input does, e.g. "OnMouseDown".</summary>
    Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, New Object() {e})
    End Sub

    ''' <summary>
    ''' Runs act on the open dialog and closes the message box or prompt that it opens. True when
    ''' one was open and the dialog stays open.
    ''' </summary>
    Function ShowsMessage(ByVal dialog As Form, ByVal act As Action) As Boolean
        Dim closed As Boolean
        Later(300, Sub()
                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                           If f IsNot dialog Then f.Close() : closed = True
                       Next
                   End Sub)
        act()
        Return closed AndAlso dialog.Visible
    End Function
End Module

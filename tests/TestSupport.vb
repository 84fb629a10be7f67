''' <summary>
''' Runs an action of the program while a timer answers the message boxes it shows and keeps their
''' texts; a modal form of the program's own is handed to onForm (posted, so that the timer goes on
''' ticking while onForm's own message boxes are open), which fills and closes it.
''' </summary>
Public Module Dialogs
    Public Function MessagesOf(action As Action, Optional onForm As Action(Of Form) = Nothing, Optional answer As DialogResult = DialogResult.OK) As List(Of String)
        Dim texts As New List(Of String)
        Dim inForm As Boolean
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim forms = Application.OpenForms.Cast(Of Form)().ToList()
                                Dim box = forms.FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                                If box IsNot Nothing Then
                                    texts.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)))
                                    box.DialogResult = answer
                                    box.Close()
                                    Return
                                End If
                                Dim modal = forms.FirstOrDefault(Function(f) f.Modal)
                                If onForm Is Nothing OrElse inForm OrElse modal Is Nothing Then Return
                                inForm = True
                                modal.BeginInvoke(New Action(Sub()
                                                                 Try
                                                                     onForm(modal)
                                                                 Finally
                                                                     inForm = False
                                                                 End Try
                                                             End Sub))
                            End Sub
        tm.Start()
        Try
            action()
        Finally
            tm.Stop()
            tm.Dispose()
        End Try
        Return texts
    End Function
End Module

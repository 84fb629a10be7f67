Imports System.Reflection

''' <summary>
''' Runs an action of the program while a timer answers the message boxes it shows and keeps their
''' texts; a modal form of the program's own is handed to onForm.
''' </summary>
Public Module Dialogs
    Public Function MessagesOf(action As Action, Optional onForm As Action(Of Form) = Nothing, Optional answer As DialogResult = DialogResult.OK) As List(Of String)
        Dim texts As New List(Of String)
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms
                                    If f.GetType().Name = "MessageBoxForm" Then
                                        texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
                                        f.DialogResult = answer
                                        f.Close()
                                        Exit For
                                    ElseIf onForm IsNot Nothing AndAlso f.Modal Then
                                        onForm(f)
                                        Exit For
                                    End If
                                Next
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

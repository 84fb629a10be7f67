''' <summary>
''' Shows the caller's chosen rich-text help file, with its title, on load.
''' </summary>
Public Class HelpForm
    Private Sub HelpForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Fname As String
        Fname = ThisHelpFile
        Me.Text = ThisTitle
        RichTextBox1.LoadFile(Fname)
    End Sub
End Class

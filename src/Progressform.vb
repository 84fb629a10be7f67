Public Class Progressform

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()

        'This call is required by the Windows Form Designer.
        If InitializeProgressForm = False Then
            InitializeComponent()
            InitializeProgressForm = True
        End If

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    ''' <summary>
    ''' Resetting the flag lets the next Progressform created run InitializeComponent again, and
    ''' clears the ProgressformForm reference.
    ''' </summary>
    Private Sub Progressform_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ProgressformForm = Nothing
        InitializeProgressForm = False
    End Sub
End Class

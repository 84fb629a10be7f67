' A progress window for report generation. It shows a wait cursor while open. Escape sets the
' shared cancel flag and prints a cancellation notice. Closing it clears the shared references so
' the next instance starts fresh.
Imports System.Windows.Forms

Public Class MessageForm

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' The shared InitializeMessageForm flag lets InitializeComponent run only while the flag
        ' is False; FormClosing sets it back to False.
        If Not InitializeMessageForm Then
            InitializeComponent()
            InitializeMessageForm = True
        End If
    End Sub

    Private Sub MessageForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Clearing the global reference makes SaveImage and the page handler skip their status updates
        ' once the window is closed.
        MessageformForm = Nothing
        InitializeMessageForm = False
        Me.Cursor = Cursors.Arrow
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub MessageForm_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.Escape Then
            ' ThisCancel is shared state; the two blank lines and CurrentX of 35 place the notice
            ' before EndDoc finishes the Printer document.
            ThisCancel = True
            Printer.Print()
            Printer.Print()
            Printer.CurrentX = 35
            Printer.Print("***** OPERATION CANCELLED *****")
            Printer.EndDoc()
        End If
    End Sub

    Private Sub MessageForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()
    End Sub
End Class

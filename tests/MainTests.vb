''' <summary>Start, registration, change user and exit, and help.</summary>
Public Class MainTests
    ''' <summary>
    ''' A first start with no stored registration makes the main form ask for user and company until
    ''' both are given, then show the licence in its status bar; change user edits it, exit disposes
    ''' the form, and a screen's help opens its text.
    ''' </summary>
    Private Const Key As String = "Software\JalroLia\CHP Slab V3.0"

    <Fact>
    Public Sub FirstStartAsksForUserThenShowsTheLicenceChangeUserAndExit()
        ' Deleting the key (False: no error if absent) makes the start look like a first run, so
        ' registration is asked for.
        Registry.CurrentUser.DeleteSubKeyTree(Key, False)
        Dim main As New MainForm
        Dim tries As Integer
        Dim texts = Dialogs.MessagesOf(Sub() main.Show(),
            Sub(f)
                Dim reg = DirectCast(f, Registration)
                tries += 1
                ' The first OK goes with empty fields and raises both prompts; the second try
                ' fills them and is accepted.
                If tries > 1 Then
                    reg.textBoxName.Text = "Ann Tester"
                    reg.textBoxCompany.Text = "Acme Slabs"
                End If
                reg.buttonOK.PerformClick()
            End Sub)
        Assert.Equal({"Please type in the user's name", "Please type in the Company name"}, texts)
        Assert.Equal("Licensed to Ann Tester of Acme Slabs", main.StatusLabel.Text)

        Dialogs.MessagesOf(Sub() main.ChangeUser.PerformClick(),
            Sub(f)
                ' Only the name changes; the company from the first registration stays in the
                ' status text.
                DirectCast(f, Registration).textBoxName.Text = "Bob Builder"
                DirectCast(f, Registration).buttonOK.PerformClick()
            End Sub)
        Assert.Equal("Licensed to Bob Builder of Acme Slabs", main.StatusLabel.Text)

        main.ButtonExit.PerformClick()
        Assert.True(main.IsDisposed)
    End Sub

    <Fact>
    Public Sub HelpOpensTheScreensTextInHelpForm()
        Dim span = JalroLia.My.MyProject.Forms.SpanInformation
        span.ToolHelp.PerformClick()
        Dim help = JalroLia.My.MyProject.Forms.HelpForm
        Assert.Equal("Span information screen help tips", help.Text)
        Assert.Contains("Span information", help.RichTextBox1.Text)
        help.Close()
    End Sub
End Class

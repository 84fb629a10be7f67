''' <summary>
''' Startup form that reads the licensed user and company names from the current user's registry and
''' shows them in a status label centred under the title. If either name is missing, it opens the
''' registration dialog before going on. Load and Change User build the same registry key paths and
''' store the names in shared fields of SpanInputCheck, where other screens read them. Accept hands
''' control to SpanInformation, and Exit ends the application.
''' </summary>
Public Class MainForm

    Private Sub Accept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Accept.Click
        ' Set up the input screen's items before starting a new project on them; this form is only
        ' hidden, not closed.
        Call SpanInformation.SpanInformation_Load(sender, e)        'Loads Main Input screen items
        Call SpanInformation.toolNew1_Click(sender, e)
        Me.Hide()                               'Hides Form
    End Sub

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loads value into form and displays it to the user
        On Error GoTo ErrorHandler

        Dim Data As String = ""   'Name of the registry Key entry

        Dim Value As String = "" 'Value of the Registry Key entry
        Dim tPath As String = ""  'Name of the path of template

        ' The key path is HKEY_CURRENT_USER\Software\ followed by the assembly's company name and
        ' a product folder, with User and Company subkeys.
        Dim regKeylparentCo As String = "HKEY_CURRENT_USER\Software\"
        regKeylparentCo = regKeylparentCo & My.Application.Info.CompanyName & "\"
        regKeylparentCo = regKeylparentCo & "CHP Slab V3.0"

        Dim regKeyl As String = regKeylparentCo & "\User"
        Dim regKeylco As String = regKeylparentCo & "\Company"

        ' GetValue returns Nothing when the key or value is missing, and VB's = treats Nothing as
        ' equal to "", so a missing entry also opens registration.
        SpanInputCheck.UserName1 = My.Computer.Registry.GetValue(regKeyl, "UserName", Nothing) 'retrieves user name from registry
        Data = My.Computer.Registry.GetValue(regKeylco, "CompanyName", Nothing)
        If SpanInputCheck.UserName1 = "" Or Data = "" Then
            Dim oReg As New Registration
            oReg.ShowDialog()
            ' The values are read once more after the dialog; if they are still empty, loading
            ' goes on with blank names.
            SpanInputCheck.UserName1 = My.Computer.Registry.GetValue(regKeyl, "UserName", Nothing)
            Data = My.Computer.Registry.GetValue(regKeylco, "CompanyName", Nothing)
        End If
        ChangeUser.Visible = True
        CHPStarted = True
        SpanInputCheck.tCompanyName = Data
        SpanInputCheck.UserName = SpanInputCheck.UserName1
        If SpanInputCheck.DesignStandard = "" Then
            SpanInputCheck.DesignStandard = "AS"
            SpanInputCheck.Standard = "Amended"
        End If
        If SpanInputCheck.DesignStandard = "AS" Then


        Else


        End If

        SpanInputCheck.msg = "Licensed to " & SpanInputCheck.UserName & " of " & SpanInputCheck.tCompanyName

        StatusLabel.Text = SpanInputCheck.msg
        ' Centres the label under the title. For example, title Left 100 and Width 300 give a
        ' centre of 250, so a 200-wide label gets Left 150.
        StatusLabel.Left = (lblTitle.Left + (lblTitle.Width / 2)) - (StatusLabel.Width / 2)
        ChangeUser.Top = StatusLabel.Top
        ChangeUser.Left = StatusLabel.Right + 2

        TRY_Renamed = 0


        Me.Show()
        Call Accept.Select() 'NOT specififed in spec  

        Exit Sub


ErrorHandler:

        ' A cancelled dialog exits quietly; any other error is shown, and then the project is
        ' saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub

        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub


    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        Me.Dispose()        'Clears memory being used by Form
        System.Windows.Forms.Application.Exit()
    End Sub

    Private Sub ChangeUser_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ChangeUser.Click

        Dim regKeylparentCo As String = "HKEY_CURRENT_USER\Software\"
        regKeylparentCo = regKeylparentCo & My.Application.Info.CompanyName & "\"
        regKeylparentCo = regKeylparentCo & "CHP Slab V3.0"

        Dim regKeyl As String = regKeylparentCo & "\User"
        Dim regKeylco As String = regKeylparentCo & "\Company"
        Dim oReg As New Registration
        oReg.ShowDialog()
        ' Reads the registry again so the label shows whatever the dialog stored. The button keeps
        ' the Top it was given on load.
        SpanInputCheck.UserName = My.Computer.Registry.GetValue(regKeyl, "UserName", Nothing)
        SpanInputCheck.tCompanyName = My.Computer.Registry.GetValue(regKeylco, "CompanyName", Nothing)

        SpanInputCheck.msg = "Licensed to " & SpanInputCheck.UserName & " of " & SpanInputCheck.tCompanyName

        StatusLabel.Text = SpanInputCheck.msg
        StatusLabel.Left = (lblTitle.Left + (lblTitle.Width / 2)) - (StatusLabel.Width / 2)
        ChangeUser.Left = StatusLabel.Right + 2
        Me.Refresh()
    End Sub


End Class

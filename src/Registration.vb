''' <summary>
''' Asks for a user name and company name, prefilling them on load from UserName and tCompanyName,
''' and on OK saves both, trimmed, as registry values under the current user's software key, in a
''' path built from the application's company name.
''' </summary>
Public Class Registration

    Private Sub buttonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonOK.Click

        ' An empty field only prompts and moves focus here; nothing is saved unless both fields
        ' have text, as checked below.
        If Len(textBoxName.Text) = 0 Then
            MsgBox("Please type in the user's name")
            textBoxName.Focus()
        End If

        If Len(textBoxCompany.Text) = 0 Then
            MsgBox("Please type in the Company name")
            textBoxCompany.Focus()
        End If


        Dim sString As String
        ' The path is HKEY_CURRENT_USER\Software\, then the company name, then CHP Slab V3.0, with
        ' User and Company subkeys added below.
        sString = "HKEY_CURRENT_USER\Software\"
        sString += My.Application.Info.CompanyName + "\"
        sString += "CHP Slab V3.0"
        '
        Dim DACUserRoot As String = sString + "\User"
        Dim DACCompanyRoot As String = sString + "\Company"

        If Len(textBoxName.Text) > 0 And Len(textBoxCompany.Text) > 0 Then

            'Create registry key
            My.Computer.Registry.SetValue(DACUserRoot, "UserName", Trim(textBoxName.Text))
            My.Computer.Registry.SetValue(DACCompanyRoot, "CompanyName", Trim(textBoxCompany.Text))

            'Close form
            Me.Close()
            Me.Dispose()

        End If

    End Sub

    Private Sub Registration_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'restore user and company fields from short-term memory if available
        If UserName <> "" Then
            textBoxName.Text = UserName
        End If
        If tCompanyName <> "" Then
            textBoxCompany.Text = tCompanyName
        End If

    End Sub
End Class

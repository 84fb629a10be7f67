' Handles events on the composite slab input form: one negative reinforcement centre value applied
' to every interior support, the help button, and the choice between point and line loads. The
' text handler checks the typed value and copies it into NegReoCentre for supports 2 to NoofSpans.
' It then tests the value against a limit of 70 and against half the depth of both adjoining
' slabs, and decides whether CompositeCalc is shown. The combo handler either replaces this form
' with a new point load form, or offers to clear all stored point and line loads before calling
' CheckPointLoads.
Imports System.Math

Partial Public Class CompositeInput
    Inherits System.Windows.Forms.Form

#Region "Variable Declarations at the startup"
  
#End Region



#Region "sub for the input of all span values"


    Private Sub txtNegReoCentreAll_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtNegReoCentreAll.TextChanged

        On Error GoTo PROC_ERR

        ' Empty text sets the value back to zero at every interior support (the Else branch at the
        ' end).
        If Len(txtNegReoCentreAll.Text) > 0 Then
            ' A lone "-" is rejected as a negative sign, while a lone "." skips every branch so
            ' the user can keep typing a decimal such as ".5".
            If txtNegReoCentreAll.Text = "-" Then
                msg = MsgBox("Value must be positive", , "Northbeam JalroLia® Slab Designer™")
                txtNegReoCentreAll.Text = ""
                txtNegReoCentreAll.Focus()
            ElseIf Not IsNumeric(txtNegReoCentreAll.Text) And txtNegReoCentreAll.Text <> "." Then
                msg = MsgBox("Value must be a number", , "Northbeam JalroLia® Slab Designer™")
                txtNegReoCentreAll.Text = ""
                txtNegReoCentreAll.Focus()
            ElseIf txtNegReoCentreAll.Text <> "." Then
                ' The string is converted to Single implicitly, which relies on the IsNumeric
                ' check above.
                Dim NegReoCentreAll As Single = txtNegReoCentreAll.Text
                Dim DoNextValidation As Boolean = True

                ' Support x lies between slabs x-1 and x, so a single span never enters this loop.
                ' Example: with adjoining depths of 120 and 150, a value of 65 exceeds 120/2 = 60
                ' and is rejected.
                For x As Integer = 2 To NoofSpans
                    NegReoCentre(x) = NegReoCentreAll
                    If NegReoCentre(x) > 70 Or NegReoCentre(x) > (SlabDepth(x - 1) / 2) Or NegReoCentre(x) > (SlabDepth(x) / 2) Then
                        msg = MsgBox("This value will not be suitable for all slabs, either change value or define reo", , "Northbeam JalroLia® Slab Designer™")
                        txtNegReoCentreAll.Text = ""
                        txtNegReoCentreAll.Focus()
                        ' A rejected value stops the CompositeCalc visibility update below.
                        DoNextValidation = False
                        For x1 As Integer = 2 To x
                            NegReoCentre(x) = 0
                        Next
                    End If
                Next
                If DoNextValidation Then
                    ' And binds tighter than Or, so this means either one span with concrete and
                    ' load data set, or several spans that also need NegReoCentre(2) above zero.
                    If NoofSpans = 1 And ConcStrength(1) > 0 And ConcDens(1) > 0 And ImposedLoad(1) > 0 And SlabDefCriterion(1) <> "" Or NoofSpans > 1 And ConcStrength(1) > 0 And ConcDens(1) > 0 And NegReoCentre(2) > 0 And ImposedLoad(1) > 0 And SlabDefCriterion(1) <> "" Then
                        CompositeCalc.Visible = True
                    Else
                        CompositeCalc.Visible = False
                    End If
                End If
            End If
        Else
            For x As Integer = 2 To NoofSpans
                NegReoCentre(x) = 0
            Next
        End If

        Exit Sub
PROC_ERR:

        ' A cancel is recognised only by comparing the error message text.
        If ErrorToString(Err.Number) = "Cancel was selected." Then  'User hit cancel button so no error message is required.
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Northbeam Industries for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub
#End Region


    Private Sub ToolHelpFmwk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolHelpFmwk.Click

        ' HelpForm takes ThisHelpFile and ThisTitle, so they are set before Show.
        ThisHelpFile = "CompInfoHelp.rtf"
        ThisTitle = "Composite slab input screen help tips"
        HelpForm.Show()

    End Sub

    Private Sub cmbPointLine_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPointLine.SelectedIndexChanged
        ' we want this event to fire off only when a selection is made by the user
        ' so we just discard the first fix
        If Not InitializeCompositeInput Then
            Exit Sub
        End If

        ' added to prevent the subroutine being fired unexpectedly giving error 380 (invalid property value)
        If NoofPointloads > 0 And cmbPointLine.SelectedIndex = 0 Then
            Exit Sub
        End If

        ' jumps to exception handeling if there is an error
        On Error GoTo PROC_ERR


        ' it's Point load
        If cmbPointLine.SelectedIndex = 0 Then
            ' SpanInformationForm is hidden and closed before the point load form opens.
            toolBarClicked = True
            SpanInformationForm.Visible = False
            SpanInformationForm.SpanInformationFormClosing()
            InitializeFormPointload = False
            ' Any existing point load form reference is dropped so a fresh FormPointload is always
            ' built.
            If FormPointLoadForm IsNot Nothing Then
                InitializeFormPointload = False
                FormPointLoadForm = Nothing
            End If

            FormPointLoadForm = New FormPointload
            FormPointLoadForm.Show()
            FormPointLoadForm.Enabled = True
            PointLoadEdit.Visible = True


            ' This input form closes once the point load form is open.
            Me.Close()


            ' it's Line load
        ElseIf cmbPointLine.SelectedIndex = 1 Then
            If PointLoadExists = True Then
                Dim counter As Int16
                ' The MsgBox result is held as a string and compared with the string form of
                ' vbYes.
                Dim msg As String = MsgBox("Are you sure you want to delete all point/line loads?", MsgBoxStyle.YesNo, "Northbeam JalroLia® Slab Designer™")
                If msg = CStr(vbYes) Then
                    ' Entries 1 to NoofPointloads are cleared; a count of zero clears nothing.
                    For counter = 1 To NoofPointloads
                        PointLoadValue(counter) = 0
                        LoadClass(counter) = "" ' Set loadclass to nil
                        StartPoint(counter) = 0
                        EndPoint(counter) = 0
                        LoadWidth(counter) = 0
                        LoadLength(counter) = 0
                        LineLoadWidth(counter) = 0
                        xcoordinate(counter) = 0
                        LoadArea(counter) = 0
                        Linearea(counter) = 0
                        StaticLoad(counter) = False
                        PointLoad(counter) = False
                        MovingLoad(counter) = False
                        LineLoad(counter) = False
                    Next

                    NoofPointloads = 0
                    PointLoadExists = False
                    PointLoadEdit.Visible = False
                Else
                    PointLoadEdit.Visible = True
                    ' Reselecting index 0 fires this handler again, but the NoofPointloads guard
                    ' at the top exits before a new point load form opens.
                    cmbPointLine.SelectedIndex = 0

                End If
            Else
                PointLoadExists = False
                PointLoadEdit.Visible = False
            End If
            ' CheckPointLoads runs whether loads were cleared, kept or never existed.
            CheckPointLoads()
        End If

        Exit Sub
PROC_ERR:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If

        ' Any other error is shown and the project is saved.
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Northbeam Industries for advice. The project data will now be saved.")
        SaveProject()
    End Sub
End Class

' Handles the toolbar commands that leave the composite input form, and the form's closing. Each
' toolbar handler moves focus off the active box, sets the change flags, runs CheckCompInput, and
' goes on to the span or formwork form only when CheckedComp is 0. toolBarClicked, set by each
' handler before leaving, tells the closing handler whether to show the span information form
' again. On an error, a cancel returns quietly; any other error shows its message and saves the
' project.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class CompositeInput
    Inherits System.Windows.Forms.Form

    Private Sub toolSpanInput_Click(sender As Object, e As EventArgs)
        On Error GoTo SpanInputError
        ' Focusing Button1 takes focus away from the box being edited before the input is checked.
        Button1.Focus()
        If Button1.Focused Then

        End If
        ' False lets the closing handler make the span information form visible again.
        toolBarClicked = False
        NoSuperDeadLoadChange = 1
        NoImposedLoadChange = 1
        NoConcStrengthChange = 1
        NoCombFacChange = 1
        NoShortTermFacChange = 1
        NoLongTermFacChange = 1
        NokcsChange = 1
        NoImpLdDefLimit2Change = 1
        NoSlabDefCriterionChange = 1
        NoSlabDefLimitChange = 1
        FntSize = 0#

        CheckCompInput()

        ' Only a CheckedComp of 0 lets the user leave; any other value keeps this form open.
        If CheckedComp = 0 Then
            Me.Close()

            If NoofSpans = 1 And ConcStrength(1) > 0 And ConcDens(1) > 0 _
            Or NoofSpans > 1 And ConcStrength(1) > 0 And ConcDens(1) > 0 And NegReoCentre(2) > 0 _
          And ConcStrength(NoofSpans) > 0 And ConcDens(NoofSpans) > 0 And NegReoCentre(NoofSpans) > 0 Then

            End If

            ' Me.Close has already run the closing handler, which showed this form too because
            ' toolBarClicked is False.
            SpanInformationForm.Visible = True
            ReturnSpanInput()

        End If

        Exit Sub

SpanInputError:

        ' The error is matched by its message text, so a cancel exits without messages or saving.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If

        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub

    Private Sub toolIFDP_Click(sender As Object, e As EventArgs)

        On Error GoTo FormWDP
        Button1.Focus()
        If Button1.Focused Then

        End If
        ' True stops the closing handler from showing the span form, since formwork input comes
        ' next.
        toolBarClicked = True
        NoSuperDeadLoadChange = 1
        NoImposedLoadChange = 1
        NoConcStrengthChange = 1
        NoCombFacChange = 1
        NoShortTermFacChange = 1
        NoLongTermFacChange = 1
        NokcsChange = 1
        NoImpLdDefLimit2Change = 1
        NoSlabDefCriterionChange = 1
        NoSlabDefLimitChange = 1
        FntSize = 0.0#

        CheckCompInput()

        If CheckedComp = 0 Then
            ' The formwork form is created on first use; an existing one is made visible and its
            ' load handler is called directly.
            If FormworkInputForm Is Nothing Then
                Dim Formwork_Input As New FormworkInput
                FormworkInputForm = Formwork_Input
                FormworkInputForm.Show()
            Else
                FormworkInputForm.Visible = True
                FormworkInputForm.FormworkInput_Load(Me, New System.EventArgs())
            End If

            CompositeInputForm.Visible = False

        End If

        Exit Sub

FormWDP:

        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If

        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub

    ' Closing validates the active box only, as on Windows; Mono's close would otherwise validate
    ' every box, hidden ones too, and ask each span-1 question again.
    Public Overrides Function ValidateChildren() As Boolean
        Return Validate(True)
    End Function

    Private Sub CompositeInput_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Size and maximised state are stored in fields outside the form before its reference is
        ' cleared.
        CompFormHeight = Me.Height
        CompFormWidth = Me.Width

        If WindowState = FormWindowState.Maximized Then
            CompInputMaximised = True
        Else
            CompInputMaximised = False
        End If

        CompositeInputForm = Nothing

        If Not My.Forms.HelpForm Is Nothing Then
            My.Forms.HelpForm.Close()
            My.Forms.HelpForm = Nothing
        End If

        InitializeCompositeInput = False

        If Not toolBarClicked Then
            SpanInformationForm.Visible = True
        End If

    End Sub

    Public Sub CheckPointLoads()
        ' With any point loads, index 0 is chosen and editing enabled; with none, index 1 with
        ' editing disabled.
        If NoofPointloads > 0 Then
            Me.cmbPointLine.SelectedIndex = 0
            Me.PointLoadEdit.Enabled = True
        Else
            Me.cmbPointLine.SelectedIndex = 1
            Me.PointLoadEdit.Enabled = False
        End If
    End Sub

End Class

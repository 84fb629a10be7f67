Partial Public Class FormPointload
    Inherits System.Windows.Forms.Form

    Public WithEvents _txtloadwidth_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtloadwidth_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtloadlength_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtloadlength_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtloadlength_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtloadlength_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtloadlength_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtloadlength_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtloadlength_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtloadlength_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtloadlength_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtloadlength_9 As System.Windows.Forms.TextBox
    Public WithEvents frapointload As System.Windows.Forms.GroupBox


    Private Sub ForceMouseUp()
        ' This routine checks every control on the current form.
        ' If it is a text box then it posts a mouse up message so that a tracking
        ' lost event is generated. This in turn causes the textbox to pass focus back
        ' to the main form attached to this control array. This really only applies
        ' to Windows 95 as the tracking lost event does not work correctly.

        Dim objControl As System.Windows.Forms.Control

        ' Only direct children of the form are visited, so text boxes inside frapointload or any
        ' other container get no message.
        For Each objControl In Me.Controls
            If TypeOf objControl Is System.Windows.Forms.TextBox Then
                ' The message is posted rather than sent, so each text box handles it only after
                ' this loop returns.
                POSTMESSAGE(objControl.Handle.ToInt32, 514, 0, 0)
            End If
        Next

    End Sub

    Private Sub cmdCapture_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCapture.Click
        On Error GoTo Error1
        Picture1.Image = CaptureClient(Me)
        Exit Sub

Error1:
        ' A cancelled capture returns quietly. Any other error is shown and the project is then
        ' saved, so the entered data is kept.
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub

        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")

        SaveProject()

    End Sub

    Private Sub cmdPrintForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintForm.Click
        On Error GoTo Error1
        Exit Sub

Error1:
        If ErrorToString(Err.Number) = "Cancel was selected." Then Exit Sub

        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")

        SaveProject()

    End Sub

    ' Closing validates the active box only, as on Windows; Mono's close would otherwise validate
    ' every box, hidden ones too, and ask each span-1 question again.
    Public Overrides Function ValidateChildren() As Boolean
        Return Validate(True)
    End Function

    Private Sub FormPointload_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Size and maximised state are recorded while the form still exists, so the next opening
        ' can restore them.
        PointFormHeight = Me.Height
        PointFormWidth = Me.Width

        If Me.WindowState = FormWindowState.Maximized Then
            PointInputMaximised = True
        Else
            PointInputMaximised = False
        End If

        InitializeFormPointload = False

        ' After this, nothing holds a reference to the closing form.
        FormPointLoadForm = Nothing

        ' The backing field m_HelpForm is tested because reading My.Forms.HelpForm would create a
        ' new help form just to close it.
        If My.Forms.m_HelpForm IsNot Nothing Then
            My.Forms.HelpForm.Close()
            My.Forms.HelpForm = Nothing
        End If

        ' An open composite input window is shown again. A new one is made only when OpenComposite
        ' is set.
        If Not CompositeInputForm Is Nothing Then

            CompositeInputForm.Show()

        Else
            If OpenComposite Then
                Dim OpenComposite As New CompositeInput
                CompositeInputForm = OpenComposite
                CompositeInputForm.Show()
            End If
        End If


    End Sub
End Class

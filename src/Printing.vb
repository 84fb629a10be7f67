''' <summary>
''' Prints a form as a landscape print preview by reshaping it for the page and then undoing each
''' change. Print saves the window bounds and, through KeepLayout, every nested control's bounds and
''' font. It then adds three header text boxes with PrepareTextBoxsForPrinting, hides the toolstrip,
''' the cover and some navigation controls, and shrinks certain labels before handing the form to a
''' PowerPacks PrintForm. After the preview, or after an error, control reaches one restore block
''' that reverses these steps and removes the header boxes with RemoveTextBoxesForPrinting.
''' </summary>
Module Printing
    Public Sub Print(sender As Object)
        On Error GoTo Err_Handler

        ' save original dimensions of window
        Dim wi As Integer = sender.width
        Dim ht As Integer = sender.height
        Dim tp As Integer = sender.top
        Dim lf As Integer = sender.left

        Dim PrintForm As New PowerPacks.Printing.PrintForm
        Dim HeaderTextBox As New TextBox
        Dim TextBox2 As New TextBox
        Dim TextBox3 As New TextBox
        ' The place, size and font of every control, put back after the print: scaling to the
        ' print size and back again would not give them back exactly.
        Dim Layout As New Dictionary(Of Control, Object())
        ' This runs before the header boxes are added, so only the form's existing controls are
        ' recorded.
        KeepLayout(sender, Layout, False)

        ' The three boxes sit on the top row at x 12, 515 and 798. The title takes the form's Tag
        ' and is left aligned, and the other two use TextAlign 2, which is
        ' HorizontalAlignment.Center.
        PrepareTextBoxsForPrinting("printTitle", sender, sender.Tag, New Point(12, 0), 0, 300)
        PrepareTextBoxsForPrinting("printDateTime", sender, "Date/Time: " & DateTime.Now, New Point(515, 0), 2, 280)
        PrepareTextBoxsForPrinting("printVersion", sender, "CHP Slab Designer v 3.0", New Point(798, 0), 2, 220)

        sender.Controls("ToolStrip1").visible = False
        sender.backcolor = Color.White

        ' DoEvents lets the form repaint with the toolstrip hidden and the white background before
        ' it is resized.
        Application.DoEvents()
        sender.WindowState = FormWindowState.Normal  ' must be set to normal before changing width and height

        sender.width = 1076
        sender.height = 750

        ' The restore step uses this to show the info box again only if it was showing. The
        ' Nothing check lets printing go ahead when ReoInputForm does not exist.
        Dim InputInfoVisible As Boolean = Not ReoInputForm Is Nothing AndAlso ReoInputForm.txtInputInfo.Visible
        ' Only controls that this sub actually hides are listed, so the restore step does not show
        ' ones that were already hidden.
        Dim HiddenButtons As New List(Of Control)
        If Not ReoInputForm Is Nothing Then ReoInputForm.txtInputInfo.Visible = False

        ' The form's Tag text chooses which navigation controls are hidden. Any other tag hides
        ' none.
        If sender.tag = "Composite Slab Analysis Results" Then
            If CompAnalOutputForm.CompDesignButton.Visible Then
                CompAnalOutputForm.CompDesignButton.Visible = False
                HiddenButtons.Add(CompAnalOutputForm.CompDesignButton)
            End If
        ElseIf sender.tag = "Composite Slab Design Results" Then
            If CompAnalOutputForm.TabResults.Visible Then
                CompAnalOutputForm.TabResults.Visible = False
                HiddenButtons.Add(CompAnalOutputForm.TabResults)
            End If
            If CompAnalOutputForm.BacktoSpans.Visible Then
                CompAnalOutputForm.BacktoSpans.Visible = False
                HiddenButtons.Add(CompAnalOutputForm.BacktoSpans)
            End If
            If CompAnalOutputForm.BacktoAnalysis.Visible Then
                CompAnalOutputForm.BacktoAnalysis.Visible = False
                HiddenButtons.Add(CompAnalOutputForm.BacktoAnalysis)
            End If
            If CompAnalOutputForm.ZoomOne.Visible Then
                CompAnalOutputForm.ZoomOne.Visible = False
                HiddenButtons.Add(CompAnalOutputForm.ZoomOne)
            End If
        End If

        sender.setdesktoplocation(5, 5)
        ' Margins are in hundredths of an inch: zero at the sides and 5 at the top and bottom.
        PrintForm.printersettings.DefaultPageSettings.Landscape = True
        PrintForm.PrinterSettings.DefaultPageSettings.Margins.Left = 0
        PrintForm.PrinterSettings.DefaultPageSettings.Margins.Right = 0
        PrintForm.PrinterSettings.DefaultPageSettings.Margins.Bottom = 5
        PrintForm.PrinterSettings.DefaultPageSettings.Margins.Top = 5
        Application.DoEvents()
        ' The pause and DoEvents give the resized, moved form time to redraw before it is
        ' captured.
        Threading.Thread.Sleep(500)

        ' Controls(name) gives Nothing when no control has that name, so the cover is only hidden
        ' on forms that have one.
        Dim panelCover As TextBox = sender.controls("panelCover")
        If Not panelCover Is Nothing Then panelCover.Visible = False

        Dim HasUnshorColumn As Boolean = False
        Dim OriginalFonts As New Dictionary(Of String, Font)

        If Composite = 1 Then
            ' if Unsh. column moments are to be shown
            Dim TestLabel As Label = sender.controls("_txtMomReacCap2b_1")
            If Not TestLabel Is Nothing Then
                HasUnshorColumn = True
                ' For NoofSpans 3, the labels _txtMomReacCap2b_1 to _txtMomReacCap2b_3 are found
                ' by scanning only the form's top-level controls. Each gets a 7 point regular font
                ' of the same family, and its old font is kept by name for the restore step.
                For i = 1 To NoofSpans
                    Dim loopControl As Control
                    Dim ControlName As String = "_txtMomReacCap2b_" & i
                    For Each loopControl In sender.controls
                        If loopControl.Name = ControlName Then
                            OriginalFonts(ControlName) = loopControl.font
                            Dim newFont As Font
                            newFont = New Font(loopControl.font.FontFamily.Name, 7, FontStyle.Regular)
                            loopControl.font = newFont
                            loopControl.Text = loopControl.Text
                        End If
                    Next
                Next
            End If
        End If

        Application.DoEvents()

        PrintForm.Form = sender
        PrintForm.PrintAction = Drawing.Printing.PrintAction.PrintToPreview
        ' PreviewMaximize runs on its own thread alongside Print, which is called next on this
        ' thread. The thread is aborted in the restore block.
        Dim thread As New Threading.Thread(AddressOf Common.PreviewMaximize)
        thread.Start()

        PrintForm.Print()

' This is reached after Print returns and also from Err_Handler, which first sets On Error Resume
' Next so that a failing restore step is skipped.
RestoreForm:
        ' thread is Nothing if an error jumped here before it was created.
        If Not thread Is Nothing Then thread.Abort()

        PrintForm.PrintAction = Drawing.Printing.PrintAction.PrintToPreview

        If Not panelCover Is Nothing Then panelCover.Visible = True
        If InputInfoVisible Then ReoInputForm.txtInputInfo.Visible = True
        For Each HiddenButton As Control In HiddenButtons
            HiddenButton.Visible = True
        Next

        Sender.refresh

        ' The background goes back to gray 192,192,192 in place of the white used for printing.
        sender.backcolor = Color.FromArgb(192, 192, 192)
        sender.Controls("ToolStrip1").visible = True

        ' reset width and height back to original values
        sender.width = wi
        sender.height = ht
        sender.top = tp
        sender.left = lf

        RemoveTextBoxesForPrinting("printTitle", sender)
        RemoveTextBoxesForPrinting("printDateTime", sender)
        RemoveTextBoxesForPrinting("printVersion", sender)
        ' This runs after the header boxes are removed, because Layout has no entries for them and
        ' the lookup would throw.
        KeepLayout(sender, Layout, True)

        ' The flag makes sure OriginalFonts is only read when it was filled.
        If HasUnshorColumn Then
            For i = 1 To NoofSpans
                Dim loopControl As Control
                Dim ControlName As String = "_txtMomReacCap2b_" & i
                For Each loopControl In sender.controls
                    If loopControl.Name = ControlName Then
                        loopControl.font = OriginalFonts(ControlName)
                        loopControl.Text = loopControl.Text
                    End If
                Next
            Next
        End If

        sender.refresh

        Application.DoEvents()
        Application.DoEvents()
        Exit Sub
Err_Handler:
        ' A cancelled print matches this error text and skips the message boxes and the
        ' project save.
        If ErrorToString((Err.Number)) <> "Cancel was selected." Then
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If

        ' GoTo -1 clears the current error so that a new handler can take effect. Resume Next then
        ' lets the restore block run past steps that fail because setup was cut short.
        On Error GoTo -1
        On Error Resume Next
        GoTo RestoreForm

    End Sub

    ''' <summary>
    ''' Keeps in Layout (PutBack False) or puts back from it (PutBack True) the bounds and font of
    ''' each control on Parent and on the controls within them.
    ''' </summary>
    Private Sub KeepLayout(Parent As Control, Layout As Dictionary(Of Control, Object()), PutBack As Boolean)
        For Each ctrl As Control In Parent.Controls
            If PutBack Then
                ' Each entry is {Bounds, Font}. Font is set before Bounds so that the saved bounds
                ' are applied last. A control added after the keep has no entry, and its lookup
                ' throws.
                ctrl.Font = Layout(ctrl)(1)
                ctrl.Bounds = Layout(ctrl)(0)
            Else
                Layout(ctrl) = {ctrl.Bounds, ctrl.Font}
            End If
            KeepLayout(ctrl, Layout, PutBack)
        Next
    End Sub

    ''' <summary>
    ''' Adds a 12 point Arial text box to sender with the given name, text, location, width and
    ''' alignment, tagged NoScale. RemoveTextBoxesForPrinting finds it again by that name.
    ''' </summary>
    Public Sub PrepareTextBoxsForPrinting(ControlName As String, sender As Object, HeaderText As String, Location As Point, TextAlign As Integer, Width As Integer)
        Dim HeaderTextBox As New TextBox
        HeaderTextBox.Name = ControlName
        HeaderTextBox.Text = HeaderText
        HeaderTextBox.Visible = False
        sender.controls.add(HeaderTextBox)
        HeaderTextBox.Location = Location
        HeaderTextBox.Font = New Font("Arial", 12)
        HeaderTextBox.Width = Width
        HeaderTextBox.TextAlign = TextAlign
        HeaderTextBox.Tag = "NoScale"
        HeaderTextBox.visible = True
    End Sub

    ''' <summary>
    ''' Looks up the box by the name it was given when prepared and takes it off sender.
    ''' </summary>
    Public Sub RemoveTextBoxesForPrinting(ControlName As String, sender As Object)
        Dim HeaderTextBox As TextBox = sender.controls(ControlName)
        sender.controls.remove(HeaderTextBox)
    End Sub


End Module

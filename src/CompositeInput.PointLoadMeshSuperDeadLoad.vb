' Drives part of a composite-slab input form. It rescales the form on resize and opens or clears
' point/line loads. It prints the form with its navigation buttons hidden and validates inputs
' before running the composite analysis. It also handles the three mesh-size modes and per-span
' superimposed dead loads. Most state lives in shared 1-based arrays indexed by span or load. Each
' change to a mesh choice sets CrackControlReoChanged to 1 before calling CALCkcs. Handlers for
' the numbered control arrays recover the array index from the digits after the control-name
' prefix. Several handlers do nothing until InitializeCompositeInput is set.
Option Strict Off
Option Explicit On

Partial Public Class CompositeInput
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scales controls by the ratio of the new size to the last recorded size, not to the original
    ''' size. For example, a width change from 800 to 1000 at a constant height of 600 passes
    ''' ScaleControls a width ratio of 1.25 and a height ratio of 1.
    ''' </summary>
    Private Sub CompositeInput_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Resizes raised before initialization are ignored, so formHeight and formWidth are not
        ' used or overwritten then.
        If Not InitializeCompositeInput Then Exit Sub
        Dim scaleX As Double = Me.Height / formHeight
        Dim scaleY As Double = Me.Width / formWidth
        ' The variable names are swapped relative to their contents: scaleY holds the width ratio
        ' and goes first, and scaleX holds the height ratio and goes second.
        ScaleControls(Me, scaleY, scaleX)
        ' Records the current size so that the next resize computes its ratio from this size.
        formHeight = Me.Height
        formWidth = Me.Width
    End Sub

    ''' <summary>
    ''' Hides and closes the span information form, then opens a fresh FormPointload.
    ''' InitializeFormPointload is reset to False first so the new form starts uninitialised. This
    ''' form then closes itself.
    ''' </summary>
    Private Sub PointLoadYes_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        toolBarClicked = True
        SpanInformationForm.Visible = False
        SpanInformationForm.SpanInformationFormClosing()
        InitializeFormPointload = False
        Dim pointLoadInput As New FormPointload
        FormPointLoadForm = pointLoadInput
        FormPointLoadForm.Show()
        FormPointLoadForm.Enabled = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' If point/line loads exist, confirming the prompt wipes every load slot from 1 to
    ''' NoofPointloads and resets the count. Declining leaves the loads and selects entry 0 of
    ''' cmbPointLine. If no loads exist, entry 1 is selected. CheckPointLoads runs in every branch.
    ''' </summary>
    Private Sub PointLoadNo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Short
        If PointLoadExists = True Then

            Dim msg As String
            msg = MsgBox("Are you sure you want to delete all point/line loads?", MsgBoxStyle.YesNo, "Obsatra JalroLia® Slab Designer™")
            ' MsgBox's result is stored in a String under Option Strict Off, so both sides of the
            ' comparison hold the numeric text of the result.
            If msg = CStr(MsgBoxResult.Yes) Then

                For i = 1 To NoofPointloads
                    PointLoadValue(i) = 0
                    LoadClass(i) = ""
                    StartPoint(i) = 0
                    EndPoint(i) = 0
                    LoadWidth(i) = 0
                    LoadLength(i) = 0
                    LineLoadWidth(i) = 0
                    xcoordinate(i) = 0
                    LoadArea(i) = 0
                    Linearea(i) = 0
                    StaticLoad(i) = False
                    PointLoad(i) = False
                    MovingLoad(i) = False
                    LineLoad(i) = False
                Next
                ' The count is reset only after the loop, because the loop bound reads it.
                NoofPointloads = 0
                PointLoadExists = False

                PointLoadEdit.Visible = False

            Else
                PointLoadEdit.Visible = True
                cmbPointLine.SelectedIndex = 0
            End If
        Else
            PointLoadExists = False
            cmbPointLine.SelectedIndex = 1
        End If

        CheckPointLoads()
    End Sub


    ''' <summary>
    ''' Performs the same hand-off to a new FormPointload as PointLoadYes_Click.
    ''' </summary>
    Private Sub PointLoadEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PointLoadEdit.Click

        toolBarClicked = True
        SpanInformationForm.Visible = False
        SpanInformationForm.SpanInformationFormClosing()
        InitializeFormPointload = False
        Dim pointLoadInput As New FormPointload
        FormPointLoadForm = pointLoadInput
        FormPointLoadForm.Show()
        FormPointLoadForm.Enabled = True
        Me.Close()

    End Sub

    Private Sub toolPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles toolPrint.Click

        ' Moves focus to Button1 before printing, so any field being edited loses focus first.
        Button1.Focus()
        If Button1.Focused = True Then
        End If
        If cmbMeshType.SelectedIndex = 0 Then
            cmbMeshType.SelectedIndex = 0
        ElseIf cmbMeshType.SelectedIndex = 1 Then
            cmbMeshType.SelectedIndex = 1
        End If

        ' s records which of the four navigation buttons were visible. For example, if only
        ' BackToFmwk and CompositeCalc are showing, s becomes ",2,4". After printing, only those
        ' buttons are shown again.
        Dim s As String = ""
        If BacktoSpans.Visible = True Then
            s = s + "1"
        End If
        If BackToFmwk.Visible = True Then
            s = s + ",2"
        End If
        If ReoInput.Visible = True Then
            s = s + ",3"
        End If
        If CompositeCalc.Visible = True Then
            s = s + ",4"
        End If
        If InStr(s, "1") > 0 Then BacktoSpans.Visible = False
        If InStr(s, ",2") > 0 Then BackToFmwk.Visible = False
        If InStr(s, ",3") > 0 Then ReoInput.Visible = False
        If InStr(s, ",4") > 0 Then CompositeCalc.Visible = False
        ' The form is printed while the recorded buttons are hidden.
        Call Printing.Print(Me)

        If InStr(s, "1") > 0 Then BacktoSpans.Visible = True
        If InStr(s, ",2") > 0 Then BackToFmwk.Visible = True
        If InStr(s, ",3") > 0 Then ReoInput.Visible = True
        If InStr(s, ",4") > 0 Then CompositeCalc.Visible = True

    End Sub
    ''' <summary>
    ''' Checks the inputs in a fixed order, each failure ending in its own message: spans exist,
    ''' concrete density, concrete strength, fire data, then negative reinforcement for multi-span
    ''' slabs. Only when every check passes does it prepare images, call AnalyseSlab and close this
    ''' form.
    ''' </summary>
    Private Sub toolCompositeCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error GoTo L0
        Dim j As Short

        Button1.Focus()
        If Button1.Focused = True Then
        End If
        If NoofSpans > 0 Then
            ' Only the first and last spans are checked for density and strength.
            If ConcDens(1) > 0 And ConcDens(NoofSpans) > 0 Then
                If ConcStrength(1) > 0 And ConcStrength(NoofSpans) > 0 Then
                    ' Fire data passes in three cases: there is no fire period, the last span has
                    ' an FERStrength, or there is a single span. In the single-span case a missing
                    ' FERStrength is filled in below.
                    If FireResPeriod = 0 Or (FireResPeriod > 0 And FERStrength(NoofSpans) > 0) Or (FireResPeriod > 0 And NoofSpans = 1) Then
                        ' The output form is created only once. Its initialisation flag is cleared
                        ' so it initialises itself later.
                        If CompAnalOutputForm Is Nothing Then
                            Dim CompositeAnalysis As New CompAnalOutput
                            InitializeCompAnalOutput = False
                            CompAnalOutputForm = CompositeAnalysis
                        End If
                        If FireResPeriod > 0 And NoofSpans = 1 And FERStrength(NoofSpans) = 0 Then

                            ' For example, a one-span slab with a fire period and FERStrength(1) =
                            ' 0 proceeds with FERStrength(1) set to 500.
                            FERStrength(NoofSpans) = 500
                        End If
                        If NoofSpans > 1 Then
                            ' Negative reinforcement is checked only at index 2 and at NoofSpans.
                            ' Both the strength and the centre value must be positive.
                            If NegReoStrength(2) > 0 And NegReoStrength(NoofSpans) > 0 And NegReoCentre(2) > 0 And NegReoCentre(NoofSpans) > 0 Then
                                OKDuctility = 1
                                If FireResPeriod > 0 Then
                                    ' Under a fire period, a "Low" ductility in any entry from 2
                                    ' to NoofSpans blocks the analysis.
                                    For j = 2 To NoofSpans
                                        If NegReoDuctility(j) = "Low" Then OKDuctility = 0
                                    Next
                                End If
                                If OKDuctility = 1 Then

                                    ShowCompositeinput = 0
                                    CALCkcs()
                                    ' An end support of zero width copies the reinforcement of its
                                    ' neighbour: index 1 copies index 2, and index NoofSpans+1
                                    ' copies index NoofSpans. The support arrays therefore hold
                                    ' NoofSpans+1 entries.
                                    If SupportWidth(1) = 0 Then
                                        NegReoStrength(1) = NegReoStrength(2)
                                        NegReoDuctility(1) = NegReoDuctility(2)
                                        NegReoCentre(1) = NegReoCentre(2)
                                    End If
                                    If SupportWidth(NoofSpans + 1) = 0 Then
                                        NegReoStrength(NoofSpans + 1) = NegReoStrength(NoofSpans)
                                        NegReoDuctility(NoofSpans + 1) = NegReoDuctility(NoofSpans)
                                        NegReoCentre(NoofSpans + 1) = NegReoCentre(NoofSpans)
                                    End If
                                    ' The single-span path below runs the same steps as this one,
                                    ' but without the support copying.
                                    BendingDesign = False
                                    PreparePictureTypes()
                                    PrepareImages()
                                    AnalyseSlab()
                                    CompAnalOutputForm.toolAudit.Visible = False
                                    Me.Close()
                                Else
                                    msg = MsgBox("Ductility class of negative reinforcement must be Normal. Go to Composite Input and choose Reinforcement Input", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")

                                End If
                            Else

                                msg = MsgBox("Reinforcement information not complete. Go to Composite Input and choose Reinforcement Input", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                            End If
                        Else

                            ShowCompositeinput = 0
                            CALCkcs()


                            BendingDesign = False
                            PreparePictureTypes()
                            PrepareImages()
                            AnalyseSlab()
                            CompAnalOutputForm.toolAudit.Visible = False
                            Me.Close()
                        End If
                    Else

                        msg = MsgBox("Fire reinforcement information not complete. Go to Composite Input and choose Reinforcement Input", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    End If
                Else

                    msg = MsgBox("Composite slab information not complete. Go to Composite Input.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                End If
            Else

                msg = MsgBox("Concrete density not known. Go to Formwork Input.", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
            End If
        Else

            msg = MsgBox("Span information not complete. Enter details into the fields provided .", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
        End If
        ' Runs after success and after any validation message alike, as long as the output form
        ' has been created.
        If CompAnalOutputForm IsNot Nothing Then

            CompAnalOutputForm.panelCover.Visible = False
            CompAnalOutputForm.Refresh()
        End If
        SpanInformationForm.Visible = False
        SpanInformationForm.SpanInformationFormClosing()
        Exit Sub
L0:

        ' ErrorToString() is a VB function returns a string describing the
        ' run-time error.
        ' If the error is a "user cancelled" error, don't react -
        ' otherwise report the error and save the project.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub
    ''' <summary>
    ''' Acts only when cmbMesh is at entry 0. It hides the mesh size controls, clears the single and
    ''' per-span sizes for all ten slots, and then recalculates.
    ''' </summary>
    Private Sub rdbMeshNotKnown_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)


        If cmbMesh.SelectedIndex = 0 Then
            cmbMeshSize.Visible = False
            ChosenMeshSize = ""
            lblMeshSize.Visible = False
            Dim i As Short

            For i = 1 To 10
                cmbMeshSpan(i).Visible = False
                SpanMeshSize(i) = ""
            Next
            CrackControlReoChanged = 1
            CALCkcs()

        End If
    End Sub
    ''' <summary>
    ''' Acts only when cmbMesh is at entry 1, one mesh for the whole slab. A stored ChosenMeshSize
    ''' is put back into the combo. Otherwise, whatever the combo shows is adopted, unless it is
    ''' blank or the "Choose size" placeholder.
    ''' </summary>
    Private Sub rdbMeshKnown_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)


        If cmbMesh.SelectedIndex = 1 Then
            cmbMeshSize.Visible = True
            If Not ChosenMeshSize = "" Then
                cmbMeshSize.Text = ChosenMeshSize
                CrackControlReoChanged = 1
                CALCkcs()
            Else
                ' A blank combo is set to entry 0, the placeholder, so the test below rejects it.
                If cmbMeshSize.Text = "" Then cmbMeshSize.SelectedIndex = 0
                If Not cmbMeshSize.Text = "Choose size" And Not cmbMeshSize.Text = "" Then
                    ChosenMeshSize = cmbMeshSize.Text
                    CrackControlReoChanged = 1
                    CALCkcs()
                Else
                    ChosenMeshSize = ""
                    cmbMeshSize.SelectedIndex = 0
                End If

            End If
            lblMeshSize.Visible = False
            Dim i As Short

            For i = 1 To 10
                cmbMeshSpan(i).Visible = False
                ' Only the per-span sizes of spans in use are cleared; all ten combos are hidden.
                If i <= NoofSpans Then SpanMeshSize(i) = ""
            Next
        End If
    End Sub


    ''' <summary>
    ''' Entry 0 is the placeholder and clears the chosen size without recalculating. Any other entry
    ''' becomes ChosenMeshSize and triggers CALCkcs.
    ''' </summary>
    Private Sub cmbMeshSize_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMeshSize.SelectedIndexChanged

        If cmbMeshSize.SelectedIndex = 0 Then
            ChosenMeshSize = ""
            lblMeshSize.Visible = False
            Dim i As Short

            For i = 1 To 10
                cmbMeshSpan(i).Visible = False
                If i <= NoofSpans Then SpanMeshSize(i) = ""
            Next

        Else
            ChosenMeshSize = cmbMeshSize.Text
            lblMeshSize.Visible = False
            Dim i As Short

            For i = 1 To 10
                cmbMeshSpan(i).Visible = False
                If i <= NoofSpans Then SpanMeshSize(i) = ""

            Next
            CrackControlReoChanged = 1
            CALCkcs()


        End If

    End Sub

    ''' <summary>
    ''' Acts only when cmbMesh is at entry 2, a size per span. Combos are shown only for spans 1 to
    ''' NoofSpans. A span without a stored size gets the placeholder. A span with one has it
    ''' restored, and CALCkcs runs once for each such span.
    ''' </summary>
    Private Sub rdbMeshvarious_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)


        If cmbMesh.SelectedIndex = 2 Then
            cmbMeshSize.Visible = False
            ChosenMeshSize = ""
            lblMeshSize.Visible = True
            Dim i As Short

            For i = 1 To 10
                If i <= NoofSpans Then cmbMeshSpan(i).Visible = True Else cmbMeshSpan(i).Visible = False
                If i <= NoofSpans Then
                    If SpanMeshSize(i) = "" Then
                        cmbMeshSpan(i).SelectedIndex = 0

                    Else
                        cmbMeshSpan(i).Text = SpanMeshSize(i)

                        CrackControlReoChanged = 1
                        CALCkcs()

                    End If

                End If


            Next

        End If
    End Sub

    Private Sub cmbMeshSpan_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbMeshSpan_1.SelectedIndexChanged, _cmbMeshSpan_2.SelectedIndexChanged, _cmbMeshSpan_3.SelectedIndexChanged, _cmbMeshSpan_4.SelectedIndexChanged, _cmbMeshSpan_5.SelectedIndexChanged, _cmbMeshSpan_6.SelectedIndexChanged, _cmbMeshSpan_7.SelectedIndexChanged, _cmbMeshSpan_8.SelectedIndexChanged, _cmbMeshSpan_9.SelectedIndexChanged, _cmbMeshSpan_10.SelectedIndexChanged
        Dim Index As Short
        Dim IndexStr As String = "_cmbMeshSpan_"
        ' The prefix "_cmbMeshSpan_" is 13 characters long, so "_cmbMeshSpan_10" yields "10". That
        ' text converts implicitly to the Short index 10.
        Index = sender.name.substring(IndexStr.Length, sender.name.length - IndexStr.Length)

        ' Entry 0 is the placeholder, so it clears that span's size without recalculating.
        If cmbMeshSpan(Index).SelectedIndex = 0 Then
            SpanMeshSize(Index) = ""
        Else
            SpanMeshSize(Index) = cmbMeshSpan(Index).Text
            CrackControlReoChanged = 1
            CALCkcs()

        End If

    End Sub
    Private Sub _txtSuperDeadLoad_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles _txtSuperDeadLoad_1.Enter, _txtSuperDeadLoad_2.Enter, _txtSuperDeadLoad_3.Enter, _txtSuperDeadLoad_4.Enter, _txtSuperDeadLoad_5.Enter, _txtSuperDeadLoad_6.Enter, _txtSuperDeadLoad_7.Enter, _txtSuperDeadLoad_8.Enter, _txtSuperDeadLoad_9.Enter, _txtSuperDeadLoad_10.Enter
        Dim IndexStr As String = "_txtSuperDeadLoad_"
        ' Parses the index from the control name in the same way as the mesh combos; for example
        ' "_txtSuperDeadLoad_3" gives 3.
        Dim Index As Short = eventSender.Name.substring(IndexStr.Length, eventSender.Name.length - IndexStr.Length)

        ' Keeps the current non-empty text in OldValue when the box gains focus. An empty box
        ' leaves OldValue unchanged.
        If Len(txtSuperDeadLoad(Index).Text) > 0 Then
            OldValue = txtSuperDeadLoad(Index).Text

        End If

    End Sub
    Private Sub _txtSuperDeadLoad_3_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtSuperDeadLoad_1.KeyPress, _txtSuperDeadLoad_2.KeyPress, _txtSuperDeadLoad_3.KeyPress, _txtSuperDeadLoad_4.KeyPress, _txtSuperDeadLoad_5.KeyPress, _txtSuperDeadLoad_6.KeyPress, _txtSuperDeadLoad_7.KeyPress, _txtSuperDeadLoad_8.KeyPress, _txtSuperDeadLoad_9.KeyPress, _txtSuperDeadLoad_10.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim IndexStr As String = "_txtSuperDeadLoad_"
        Dim Index As Short = eventSender.Name.substring(IndexStr.Length, eventSender.Name.length - IndexStr.Length)

        ' Enter (code 13) is replaced by a Tab keystroke so focus moves to the next box. Setting
        ' the code to 0 marks the key as handled so no character is inserted.
        If KeyAscii = 13 Then
            SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub _txtSuperDeadLoad_3_Leave(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles _txtSuperDeadLoad_1.Leave, _txtSuperDeadLoad_2.Leave, _txtSuperDeadLoad_3.Leave, _txtSuperDeadLoad_4.Leave, _txtSuperDeadLoad_5.Leave, _txtSuperDeadLoad_6.Leave, _txtSuperDeadLoad_7.Leave, _txtSuperDeadLoad_8.Leave, _txtSuperDeadLoad_9.Leave, _txtSuperDeadLoad_10.Leave
        If Not InitializeCompositeInput Then Exit Sub
        Dim IndexStr As String = "_txtSuperDeadLoad_"
        Dim Index As Short = eventSender.Name.substring(IndexStr.Length, eventSender.Name.length - IndexStr.Length)

        ' Adds a leading zero when the box loses focus, so ".5" becomes "0.5".
        If Microsoft.VisualBasic.Left(txtSuperDeadLoad(Index).Text, 1) = "." Then txtSuperDeadLoad(Index).Text = "0" & txtSuperDeadLoad(Index).Text
        If Index = 1 And Len(txtSuperDeadLoad(Index).Text) > 0 Then
        End If

    End Sub
    ''' <summary>
    ''' Validates each keystroke's result. A lone "-" or any non-numeric text is rejected, while a
    ''' lone "." is allowed as a partial number. A value outside 0 to 50 inclusive is also rejected.
    ''' A rejection clears the box and refocuses it; the clear raises this handler again with empty
    ''' text, which sets that span's load to 0.
    ''' </summary>
    Private Sub _txtSuperDeadLoad_3_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles _txtSuperDeadLoad_1.TextChanged, _txtSuperDeadLoad_2.TextChanged, _txtSuperDeadLoad_3.TextChanged, _txtSuperDeadLoad_4.TextChanged, _txtSuperDeadLoad_5.TextChanged, _txtSuperDeadLoad_6.TextChanged, _txtSuperDeadLoad_7.TextChanged, _txtSuperDeadLoad_8.TextChanged, _txtSuperDeadLoad_9.TextChanged, _txtSuperDeadLoad_10.TextChanged

        If Not InitializeCompositeInput Then Exit Sub
        Dim IndexStr As String = "_txtSuperDeadLoad_"
        Dim Index As Short = eventSender.Name.substring(IndexStr.Length, eventSender.Name.length - IndexStr.Length)

        On Error GoTo L0
        Dim i As Short

        If Len(txtSuperDeadLoad(Index).Text) > 0 Then
            If txtSuperDeadLoad(Index).Text = "-" Then
                msg = MsgBox("Load must be positive", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtSuperDeadLoad(Index).Text = ""
                txtSuperDeadLoad(Index).Focus()
                ' Clearing span 1 also clears spans 2 to NoofSpans whenever NoSuperDeadLoadChange
                ' is 0.
                If Index = 1 And NoSuperDeadLoadChange = 0 Then

                    For i = 2 To NoofSpans
                        txtSuperDeadLoad(i).Text = ""
                    Next i
                End If
            ElseIf Not IsNumeric(txtSuperDeadLoad(Index).Text) And txtSuperDeadLoad(Index).Text <> "." Then
                msg = MsgBox("Load must be a number", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                txtSuperDeadLoad(Index).Text = ""
                txtSuperDeadLoad(Index).Focus()
                If Index = 1 And NoSuperDeadLoadChange = 0 Then

                    For i = 2 To NoofSpans
                        txtSuperDeadLoad(i).Text = ""
                    Next i

                End If
            Else

                ' The text is stored into the numeric array by implicit conversion before the
                ' range test below reads it.
                If txtSuperDeadLoad(Index).Text <> "." Then SuperDeadLoad(Index) = txtSuperDeadLoad(Index).Text
                If txtSuperDeadLoad(Index).Text <> "." And SuperDeadLoad(Index) >= 0 And SuperDeadLoad(Index) <= 50 Then

                    ' A valid span-1 value is copied to every other span, but only when
                    ' NoSuperDeadLoadChange is 0 and ExistingProjectComp is 0. Each copied Text
                    ' assignment raises this handler for that box. Because that index is not 1,
                    ' the copy does not spread further.
                    If Index = 1 And NoSuperDeadLoadChange = 0 And ExistingProjectComp = 0 Then
                        For i = 2 To NoofSpans
                            SuperDeadLoad(i) = txtSuperDeadLoad(1).Text

                            txtSuperDeadLoad(i).Text = txtSuperDeadLoad(1).Text

                        Next
                    End If
                ElseIf txtSuperDeadLoad(Index).Text <> "." Then

                    ' For example, typing "60" into span 1 first accepts "6" and copies it to all
                    ' spans. The second key gives 60, which fails the range test. Span 1 is then
                    ' cleared, and the other spans are cleared too if NoSuperDeadLoadChange is 0.
                    msg = MsgBox("Load must be between 0 and 50", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    txtSuperDeadLoad(Index).Text = ""
                    txtSuperDeadLoad(Index).Focus()
                    If Index = 1 And NoSuperDeadLoadChange = 0 Then

                        For i = 2 To NoofSpans
                            txtSuperDeadLoad(i).Text = ""
                        Next
                    End If
                End If

            End If

        Else
            ' An empty box counts as zero load for its span.
            SuperDeadLoad(Index) = 0
            If Index = 1 And NoSuperDeadLoadChange = 0 Then

                For i = 2 To NoofSpans
                    txtSuperDeadLoad(i).Text = ""
                Next
            End If


        End If
        Exit Sub
L0:

        ' ErrorToString() is a VB function returns a string describing the
        ' run-time error.
        ' If the error is a "user cancelled" error, don't react -
        ' otherwise report the error and save the project.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            SaveProject()
        End If
    End Sub

End Class

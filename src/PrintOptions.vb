' Shows a print dialog that stores the chosen output (preview, printer or file) and duplex mode in
' the shared PrinterOptions and reports through PrintOptionOK whether the user confirmed. For
' formwork analysis results outside summary printing, it also shows a span list and, on OK, turns
' the checked rows into indices in PrinterOptions.PrintSpans and a step count in
' SpanInputCheck.MaxSteps. The radio and preview handlers write only while InitializePrintOptions
' is true. Load sets that flag before restoring the controls, and FormClosing clears it. Row 0 of
' the list and the other rows keep each other consistent through the ItemCheck and ItemChecked
' handlers.
Imports System.Drawing.Printing
Public Class PrintOptions
    ''' <summary>
    ''' Set by ItemCheck when a row other than row 0 becomes checked, so that the next ItemChecked
    ''' pass skips its own adjustment of row 0 and resets the flag.
    ''' </summary>
    Public IsSpanChecked As Boolean = 0
    Private Sub buttonOk_Click(sender As System.Object, e As System.EventArgs) Handles buttonOk.Click
        ' Writes the preview action again on confirm; printer and file rely on their
        ' CheckedChanged handlers.
        If (toolPreview.Checked) Then PrinterOptions.PrintAction = PrintAction.PrintToPreview
        '40043 14jan12
        'If formwork analysis print spans property is used 
        If Common.CurrentForm = CurrentFormEnum.FormworkAnalysisResults And Not (SpanInputCheck.SummaryPrint) Then
            ' Filled slots start at 1 because slot 0 is used only by the row 0 branch below.
            Dim chkSpan As Integer = 1
            'initializing to zero , this is used to store the report span index to which listview span is checked
            For m As Integer = 0 To 10
                PrinterOptions.PrintSpans(m) = 0
            Next
            'loop through listview item and store the checked values index into PrintSpans variable index number in report generation
            ' Populate the printspan array only if span 1 is unchecjed otherwise no spans need to be printed.
            If listviewSpans.Items(0).Checked = False And listviewSpans.Items(0).Text <> "1 Block Only" Then
                For i As Integer = 1 To listviewSpans.Items.Count - 1 'bodge 40134
                    If listviewSpans.Items(i).Checked = True Then
                        ' For example, if rows 2 and 4 are checked, PrintSpans(1)=2 and
                        ' PrintSpans(2)=4, and MaxSteps ends at 2*15=30.
                        PrinterOptions.PrintSpans(chkSpan) = i
                        SpanInputCheck.MaxSteps = (chkSpan * 15)
                        chkSpan += 1
                    End If
                Next
            Else
                PrinterOptions.PrintSpans(0) = 1
                ' For example, 3 blocks give 45 steps.
                SpanInputCheck.MaxSteps = SpanInputCheck.NoofBlocks * 15
            End If
        End If
        ' PrintOptionOK tells the caller to go on printing, and the step counter restarts at 1.
        PrintOptionOK = True
        SpanInputCheck.thisstep = 1
        Me.Close()
    End Sub

    Private Sub buttonCancel_Click(sender As System.Object, e As System.EventArgs) Handles buttonCancel.Click
        PrintOptionOK = False
        Me.Close()
    End Sub

    Private Sub PrintOptions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Clearing the flag stops the CheckedChanged handlers from writing PrinterOptions until
        ' Load sets it again.
        InitializePrintOptions = False
    End Sub

    Private Sub PrintOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 50094
        If Common.CurrentForm = CurrentFormEnum.FormworkAnalysisResults Then
            ' With the span list, the print panel moves right to make room. Setting equal minimum
            ' and maximum sizes fixes the form at 425x320, or at 225x300 without the list.
            If Not (SpanInputCheck.SummaryPrint) Then
                panelPrint.Location = New Point(177, 8)
                listviewSpans.Visible = True
                MinimumSize = New Size(425, 320)
                MaximumSize = New Size(425, 320)
            Else
                panelPrint.Location = New Point(11, 8)
                MinimumSize = New Size(225, 300)
                MaximumSize = New Size(225, 300)
                listviewSpans.Visible = False
            End If
        Else
            panelPrint.Location = New Point(11, 8)
            MinimumSize = New Size(225, 300)
            MaximumSize = New Size(225, 300)
            listviewSpans.Visible = False
        End If
        ' Set before the controls are restored, so the handlers fired by these assignments write
        ' back the values just read.
        InitializePrintOptions = True
        Select Case PrinterOptions.Duplex
            Case Duplex.Default
                radioDefault.Checked = True
            Case Duplex.Horizontal
                radioHorizontal.Checked = True
            Case Duplex.Simplex
                radioSimplex.Checked = True
            Case Duplex.Vertical
                radioVertical.Checked = True
        End Select
        Select Case PrinterOptions.PrintAction
            Case PrintAction.PrintToPreview
                toolPreview.Checked = True
            Case PrintAction.PrintToPrinter
                radioPrinter.Checked = True
            Case PrintAction.PrintToFile
                rdbFile.Checked = True
        End Select
    End Sub
    Private Sub listviewSpans_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles listviewSpans.ItemCheck
        Dim AllChecked As Boolean = 0
        ' e.NewValue is the state about to be applied. Checking row 0 unchecks every span row.
        If e.Index = 0 Then
            Select Case e.NewValue
                Case CheckState.Checked
                    '1 Block Only
                    For i As Integer = 1 To listviewSpans.Items.Count - 1
                        listviewSpans.Items(i).Checked = 0
                    Next
                Case Else
            End Select
        Else
            Select Case e.NewValue
                Case CheckState.Checked
                    ' The flag tells the ItemChecked handler to leave row 0 alone for this change.
                    IsSpanChecked = 1
                    listviewSpans.Items(0).Checked = 0
                Case CheckState.Unchecked
                    ' ItemCheck runs before the new state is applied, so the row being unchecked
                    ' still reads as checked here. The flag therefore means any row is checked,
                    ' not all rows.
                    For i As Integer = 1 To listviewSpans.Items.Count - 1
                        If listviewSpans.Items(i).Checked Then AllChecked = 1
                    Next
                    If AllChecked Then
                        listviewSpans.Items(0).Checked = 0
                    Else
                        listviewSpans.Items(0).Checked = 1
                    End If
            End Select
        End If
    End Sub
    Private Sub listviewSpans_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles listviewSpans.ItemChecked
        ' The flag is consumed once, so one checked span row skips a single re-evaluation.
        If IsSpanChecked Then
            IsSpanChecked = 0
        Else
            Me.Refresh()
            Dim temp As Integer = 0
            ' temp gets the changed row's index whenever any row is checked. For example,
            ' unchecking row 3 while row 5 stays checked gives temp=3, so row 0 is unchecked.
            ' Unchecking the last span row leaves temp=0, so row 0 is checked.
            For i As Integer = 0 To listviewSpans.Items.Count - 1
                If listviewSpans.Items(i).Checked = True Then temp = e.Item.Index
            Next
            If temp Then
                ' Changing row 0 raises ItemCheck and ItemChecked again for row 0.
                listviewSpans.Items(0).Checked = 0
            Else
                listviewSpans.Items(0).Checked = 1
            End If
        End If
    End Sub
    Private Sub listviewSpans_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles listviewSpans.ItemSelectionChanged
        ' Selection is cleared at once, so rows change only through their check boxes.
        listviewSpans.SelectedItems.Clear()
    End Sub
    Private Sub toolPreview_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolPreview.CheckedChanged
        ' CheckedChanged fires on both check and uncheck; only the newly checked option writes the
        ' action.
        If Not (InitializePrintOptions) Then Exit Sub
        If (toolPreview.Checked) Then PrinterOptions.PrintAction = PrintAction.PrintToPreview
    End Sub
    Private Sub radioPrinter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioPrinter.CheckedChanged
        If Not (InitializePrintOptions) Then Exit Sub
        If (radioPrinter.Checked) Then PrinterOptions.PrintAction = PrintAction.PrintToPrinter
    End Sub
    Private Sub radioDefault_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioDefault.CheckedChanged
        ' Skipped while the dialog is not initialised or is closing.
        If Not (InitializePrintOptions) Then Exit Sub
        PrinterOptions.Duplex = Duplex.Default
    End Sub
    Private Sub radioSimplex_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioSimplex.CheckedChanged
        If Not (InitializePrintOptions) Then Exit Sub
        PrinterOptions.Duplex = Duplex.Simplex
    End Sub
    Private Sub radioHorizontal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioHorizontal.CheckedChanged
        If Not (InitializePrintOptions) Then Exit Sub
        PrinterOptions.Duplex = Duplex.Horizontal
    End Sub
    Private Sub radioVertical_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioVertical.CheckedChanged
        If Not (InitializePrintOptions) Then Exit Sub
        PrinterOptions.Duplex = Duplex.Vertical
    End Sub
    Private Sub rdbFile_CheckedChanged(sender As Object, e As EventArgs) Handles rdbFile.CheckedChanged
        ' Same gate as the other option handlers.
        If (InitializePrintOptions = False) Then Return
        If (rdbFile.Checked) Then PrinterOptions.PrintAction = PrintAction.PrintToFile
    End Sub
End Class

Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.Drawing.Printing
Partial Module CompositeCalculations
    ' The project's yes/no switches (BandBeam, RibAttach, HPPlusEnds, RHSDeckEnd) hold 1 or 0.
    Const YES As Short = 1
    ''' <summary>
    ''' NO is also written into the numeric load arrays as the empty-slot value, and the unit-load
    ''' row prints NO + 1 for the loaded span. Its value therefore carries meaning beyond the yes/no
    ''' switches, and changing it would change what an empty slot and a unit load look like.
    ''' </summary>
    Const NO As Short = 0


    ''' <summary>
    ''' Builds the composite slab audit report. The slab is analysed and designed first, then span,
    ''' load, deflection, factor, analysis and design sections print in a fixed order. Each section
    ''' updates the progress form and checks ThisCancel before it starts. Values come from module
    ''' state left by the analysis, design and PTLocation calls.
    ''' </summary>
    Public Sub PrintingCompSlabAudit()

        'Variables used by this sub and other functions
        Dim disx As Single
        ' As a local it starts at 0 on every call. The dead point-load section further down
        ' compares NoofPointloads with it, so the live count must be finished before that section
        ' runs.
        Dim TotalLiveLoads As Short
        ' Also reused further down as the per-span HP Plus cover code.
        Dim LoadCount(10) As Short
        Dim IValueMsg As String
        ' NegMomSlabGerman holds one entry per support, up to 11; the two shear arrays hold one
        ' entry per span, up to 10.
        Dim NegMomSlabGerman(11) As Single, MAXLIVELOADSHEARSLABLHS(10) As Single, MAXLIVELOADSHEARSLABRHS(10) As Single
        ' Each entry is the second moment of area of a 1000 mm wide strip, 1000 * d ^ 3 / 12 in
        ' mm4, for the left, middle and right regions of each span. Example: a 150 mm slab gives
        ' 1000 / 12 * 3375000 = 281250000 mm4, which prints as 2.81 after division by 10^8.
        Dim G1(10), G2(10), G3(10) As Single
        ' Indexed by span and load slot, 1 to 10. XDist1 holds the load per metre for moment
        ' design and XDist2 its position. A zero or NO in XDist1 marks an empty slot.
        Dim XDist1(10, 10), XDist2(10, 10) As Single
        ' Holds the LoadClass text of each packed fixed load, or an empty string for a blanked
        ' moving or wheel slot. It prints only where the matching XDist1 slot is non-zero.
        Dim PtInLoadClass(10, 10) As String
        ' These arrays are filled in step with XDist1 and XDist2, so one column index k reads the
        ' moment width, shear width and input value of the same load.
        Dim MomWid(10, 10), ShearWid(10, 10), PtLoadVal(10, 10) As Single
        ' Shared by several loops below; u and w also carry state across the moving-load walk.
        Dim u, w, k, k1 As Short
        ' NoofDeadLoads is first a count of dead point loads and is then reused as the largest
        ' number of dead loads packed on any span. NoofPtloads is the row count of the short-term,
        ' unfactored and long-term point-load tables.
        Dim NoofDeadLoads, NoofPtloads As Short
        ' Control flags for the point-load effects walk. IncrementMovLoad keeps the position loop
        ' going, and LoadMoved keeps the inner loop printing blocks at the current position.
        Dim IncrementMovLoad, LoadMoved As Boolean

        ' Any runtime error from here on jumps to Err1.
        On Error GoTo Err1

        'Set printer duplex settings
        If Not PrinterOptions.Duplex = Duplex.Default Then Printer.Duplex = PrinterOptions.Duplex
        ' PrintAction is copied from the stored options, so this one routine serves preview, file
        ' and printer output alike.
        Printer.PrintAction = PrinterOptions.PrintAction

        ' PreviewMaximize runs on its own thread while printing and is aborted after EndDoc at the
        ' end of this sub.
        Dim PreviewMaximizeThread As New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf PreviewMaximize))
        ' The thread starts before the message form is built, so it runs alongside the analysis
        ' and all the printing below.
        PreviewMaximizeThread.Start()

        ' Page numbering for the audit report starts again at 1 on each run.
        PageNoAudit = 1
        ' With the 100 by 100 scale set below, a zero origin makes every CurrentX a percentage of
        ' the page width. So 7.5 is the left margin and supports fall at 40, 45, 50 and so on.
        Printer.ScaleLeft = 0
        Printer.ScaleTop = 0
        ' Orientation 2 is landscape.
        Printer.Orientation = 2
        'SET MSGFRM INITIAL PROPERTIES
        MaxSteps = 20
        ' MaxSteps is only the total shown as "Step x of N". It starts at 20 and loses one for
        ' each optional step this run will not show. Example: no point loads, no fire period and
        ' FlexCrackControl 2 give 20 - 3 = 17.
        If NoofPointloads = 0 Then MaxSteps = MaxSteps - 1
        If FireResPeriod = 0 Then MaxSteps = MaxSteps - 1
        If FlexCrackControl = 0 Or FlexCrackControl = 2 Then MaxSteps = MaxSteps - 1
        ' thisstep is raised each time a progress label is shown, beginning with the analysis
        ' step, so the number displayed is the step now starting.
        thisstep = 1
        InitializeMessageForm = False
        ' Any earlier message form reference is dropped and a new form is built for this run.
        If MessageformForm Is Nothing Then
        Else
            MessageformForm = Nothing
        End If
        ' A new form for each run means the labels and the Cancel button start from their designer
        ' state.
        MessageformForm = New MessageForm
        MessageformForm.Cursor = Cursors.WaitCursor
        ' The form is sized to Panel1, so only the panel area shows.
        MessageformForm.Height = MessageformForm.Panel1.Height
        MessageformForm.lblSubMessage2.Visible = True
        MessageformForm.BtnCancel.Visible = True
        MessageformForm.Width = MessageformForm.Panel1.Width
        System.Windows.Forms.Application.DoEvents()
        ' thisform is used only to centre the message form and to set the wait cursor.
        ' A visible CompDesignForm takes priority. CompAnalOutputForm is considered when
        ' CompDesignForm is Nothing or hidden.
        Dim thisform
        ' This is the fallback when neither output form is visible. A plain Object has no
        ' location, width or height, so the late-bound centring line below needs one of the two
        ' forms to be visible. Without one, that line raises an error and control goes to Err1.
        thisform = New System.Object
        If Not CompDesignForm Is Nothing AndAlso CompDesignForm.Visible = True Then
            thisform = CompDesignForm
        Else
            If Not CompAnalOutputForm Is Nothing Then
                If CompAnalOutputForm.Visible = True Then
                    thisform = CompAnalOutputForm
                End If
            End If
        End If
        ' Late-bound, so thisform must expose location, width and height. Example: a host at x 100
        ' and 800 wide, with a 400 wide message form, places the form at x 300.
        MessageformForm.Location = New System.Drawing.Point(thisform.location.x + (thisform.width / 2) - (MessageformForm.Width / 2), thisform.location.y + (thisform.height / 2) - (MessageformForm.Height / 2))

        'open load messageform form
        MessageformForm.lblMessage.Text = "Please wait while audit report is prepared ...."
        MessageformForm.lblSubMessage.Visible = True
        System.Windows.Forms.Application.DoEvents()
        ' Show, Refresh and DoEvents run before the long analysis so the form is painted while the
        ' UI thread is busy.
        MessageformForm.Show()
        System.Windows.Forms.Application.DoEvents()
        MessageformForm.Refresh()
        System.Windows.Forms.Application.DoEvents()

        MessageformForm.lblMessage.Visible = True
        System.Windows.Forms.Application.DoEvents()

        'Start the printing process
        Printer.ScaleWidth = 100
        ' Every CurrentX and column formula in this sub assumes this 100 by 100 user scale.
        Printer.ScaleHeight = 100
        ' DoEvents before each ThisCancel test lets a pending Cancel click be handled before the
        ' flag is read.
        System.Windows.Forms.Application.DoEvents()
        'check if cancel button pressed
        If ThisCancel = True Then Exit Sub
        ' AuditPrint is True only across the analysis and design calls and is cleared once they
        ' return.
        AuditPrint = True

        'Analyse and design slab
        MessageformForm.lblSubMessage.Text = "Analysing slab system ..."
        ' The progress text reads "Step x of N". thisstep is raised right after the label is set,
        ' so the next section shows the following number.
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        MessageformForm.Refresh()
        thisstep = thisstep + 1
        ' Analysis and design run on every audit print, before any section is written, so the
        ' printed sections follow a fresh analysis and design.
        AnalyseSlab()

        ' Any DesignStandard other than "AS" takes the BS design route here.
        If DesignStandard = "AS" Then
            System.Windows.Forms.Application.DoEvents()
            If ThisCancel = True Then Exit Sub
            MessageformForm.lblSubMessage.Text = "Design of slab system ..."
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            MessageformForm.Refresh()
            thisstep = thisstep + 1
            ' Under AS the design gets its own progress label and cancel check before SlabDesignAS
            ' runs.
            SlabDesignAS()
        Else
            ' The BS branch does not update the progress text or the step count.
            SlabDesignBS()
        End If
        ' Cancel is checked again after design and before any page content is produced.
        System.Windows.Forms.Application.DoEvents()
        If ThisCancel = True Then Exit Sub


        ' AuditPrint is cleared before printing begins, so the PTLocation calls in the sections
        ' below run with it False.
        AuditPrint = False
        ' The wait cursor goes on the host form; the cleanup at label 100 sets it back to Arrow.
        If thisform Is CompAnalOutputForm Then
            CompAnalOutputForm.Cursor = Cursors.WaitCursor
        ElseIf thisform Is CompDesignForm Then
            CompDesignForm.Cursor = Cursors.WaitCursor
        End If
        System.Windows.Forms.Application.DoEvents()

        'Recalculate decking self-weights for costing purposes
        If NoofBlocks = 0 Or SelfwtDeck = 0 Then
            ' Deck self-weight is rebuilt only when no blocks are defined or the stored weight is
            ' zero. BMT values of 0.6, 0.75 and 0.9 each pick their own pair of constants, and any
            ' other BMT takes the last pair. BS designs use the second constant of each pair, and
            ' every constant is multiplied by 10 before it is stored.
            If BMT = 0.6 Then
                SelfwtDeck = 0.007957872 * 10
                If DesignStandard = "BS" Then SelfwtDeck = 0.007761672 * 10
            ElseIf BMT = 0.75 Then
                SelfwtDeck = 0.00994734 * 10
                If DesignStandard = "BS" Then SelfwtDeck = 0.00970209 * 10
            ElseIf BMT = 0.9 Then
                SelfwtDeck = 0.01181124 * 10
                If DesignStandard = "BS" Then SelfwtDeck = 0.0115758 * 10
            Else
                SelfwtDeck = 0.01305711 * 10
                If DesignStandard = "BS" Then SelfwtDeck = 0.01282167 * 10
            End If
            ' SelfwtDeckPlus is assigned only when ribs are attached.
            If RibAttach = YES Then SelfwtDeckPlus = 0.03561575
        End If

        'Calculate g values for each span for I changes
        For n = 1 To NoofSpans
            ' With band beams, G1 uses the left support's band depth, G3 the right support's
            ' (index n + 1), and G2 the slab. BandBeamDepth therefore needs NoofSpans + 1 entries.
            ' Without band beams all three equal the slab value. G arrays hold up to 10 spans.
            If BandBeam = YES Then
                G1(n) = 1000 / 12 * (BandBeamDepth(n)) ^ 3
                G2(n) = 1000 / 12 * (SlabDepth(n)) ^ 3
                G3(n) = 1000 / 12 * (BandBeamDepth(n + 1)) ^ 3
            Else
                G1(n) = 1000 / 12 * (SlabDepth(n)) ^ 3
                G2(n) = 1000 / 12 * (SlabDepth(n)) ^ 3
                G3(n) = 1000 / 12 * (SlabDepth(n)) ^ 3
            End If
        Next

        ' The landscape orientation and the 100 by 100 scale are set again just before the first
        ' printed row.
        Printer.Orientation = 2
        Printer.ScaleWidth = 100
        Printer.ScaleHeight = 100

        'output current data to audit file for record purposes
        System.Windows.Forms.Application.DoEvents()
        'check if cancel button pressed
        If ThisCancel = True Then Exit Sub
        '''''''''''''''''''''''''''''''''''''''''''''''''''SPAN DATA''''
        MessageformForm.lblSubMessage.Text = "Generating span data...."
        ' From here on each section sets its progress label, raises thisstep and then prints, with
        ' a DoEvents and cancel test in front.
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        MessageformForm.Refresh()
        thisstep = thisstep + 1
        MsgStatus = "COMPOSITE SLAB ANALYSIS AND DESIGN (CONTINUED)"
        ' The header with supports starts the first printed page. Two blank lines follow before
        ' the first page check.
        PrintingHeaderwithSupports()
        Printer.Print()
        Printer.Print()
        ' Every line break in this sub is followed by CheckPageNewComposite; keep that pairing
        ' when adding rows.
        CheckPageNewComposite()
        ' Headings turn FontBold and FontSize on and off around each write. Later rows rely on
        ' these being reset after every heading.
        Printer.FontBold = True
        Printer.FontSize = 12
        Printer.CurrentX = 7.5
        Printer.Write("COMPOSITE SLAB ANALYSIS AND DESIGN RESULTS")
        Printer.Print()
        Printer.FontBold = False
        Printer.Print()
        Printer.CurrentX = 7.5
        Printer.FontSize = 10
        Printer.Write("Design per metre width of slab unless stated otherwise")
        Printer.Print()
        Printer.CurrentX = 7.5
        Printer.CurrentX = 7.5
        If DesignStandard = "AS" Then
            If Standard = "Amended" Then
                msg = "Design according to Australian Standards - AS3600:2001 including Amendments 1 and 2"
            End If
            If Standard = "Current" Then
                msg = "Design according to Australian Standards - AS3600:1994"
            End If
        End If
        If DesignStandard = "BS" Then msg = "Design according to British Standards"
        Printer.Write(msg)
        Printer.Print()
        Printer.CurrentX = 7.5
        ' Shown only for AS with at least one point load, the same condition that gates the
        ' point-load sections further down.
        If NoofPointloads > 0 And DesignStandard = "AS" Then
            Printer.CurrentX = 7.5
            Printer.FontSize = 10
            Printer.Write("Effective slab widths and punching shear perimeters for point load design determined from BS5950:Part 4:1994")
            Printer.Print()
            Printer.CurrentX = 7.5
        End If
        Printer.FontSize = 10
        ' MomRedist also gates the shrinkage-reinforcement line printed under AS Amended below.
        If MomRedist = YES Then
            msg = "Redistribution of negative moments allowed"
        Else
            msg = "No redistribution of negative moments considered"
        End If
        Printer.Write(msg)
        Printer.Print()
        Printer.CurrentX = 7.5
        Printer.FontSize = 10
        ' The exposure text prints as stored.
        Printer.Write("Exposure condition - " & Exposure)
        Printer.Print()
        Printer.CurrentX = 7.5
        Printer.FontSize = 10
        ' AS-only statements follow: location and restraint for Amended, the crack control degree,
        ' mesh position and type, and then the optional shrinkage and fire lines.
        If DesignStandard = "AS" Then
            If Standard = "Amended" Then
                msg = "Location of building - "
                If ThisLocation = 1 Then msg = msg & "Sydney/Brisbane"
                If ThisLocation = 2 Then msg = msg & "Melbourne"
                If ThisLocation = 3 Then msg = msg & "Not specified - Other"
                Printer.Write(msg)
                Printer.Print()
                Printer.CurrentX = 7.5
                Printer.FontSize = 10
                ' CompDesMtd is expected to be "Unrestrained" or "Restrained", and each value
                ' picks its own sentence.
                If CompDesMtd = "Unrestrained" Then msg = "Slab unrestrained in secondary direction for shrinkage and temperature movements"
                If CompDesMtd = "Restrained" Then msg = "Slab restrained in secondary direction for shrinkage and temperature movements"
                Printer.Write(msg)
                Printer.Print()
                Printer.CurrentX = 7.5
                Printer.FontSize = 10
            End If
            ' The degree of crack control prints for Current, and for Amended only when the slab
            ' is restrained.
            If Standard = "Current" Or (Standard = "Amended" And CompDesMtd = "Restrained") Then
                ' The CrackControl text prints as stored.
                Printer.Write("Degree of crack control required - " & CrackControl)
                Printer.Print()
                Printer.CurrentX = 7.5
                Printer.FontSize = 10
            End If
            msg = "Position of crack control mesh - "
            ' Any CrackControlReoPos other than "Bottom" prints the top-of-slab sentence.
            If CrackControlReoPos = "Bottom" Then
                msg = msg & "Placed on deck with main bars across decking"
            Else
                msg = msg & "Placed with negative reinforcement at top of slab"
            End If
            Printer.Write(msg)
            Printer.Print()
            Printer.CurrentX = 7.5
            Printer.FontSize = 10
            msg = "Type of crack control mesh - "
            ' Any DuctileMesh value other than "Low" prints the ductile mesh sentence.
            If DuctileMesh = "Low" Then
                msg = msg & "Low ductility mesh"
            Else
                msg = msg & "Ductilemesh"
            End If
            Printer.Write(msg)
            Printer.Print()
            ' ShrinkReoRedist chooses between the two moment-capacity sentences. The line appears
            ' only with redistribution on under Amended.
            If MomRedist = YES And Standard = "Amended" Then
                Printer.CurrentX = 7.5
                Printer.FontSize = 10
                If ShrinkReoRedist = 1 Then
                    msg = "Shrinkage reinforcement included in calculations for moment capacity with 20% reduction"
                ElseIf ShrinkReoRedist = 2 Then
                    msg = "Shrinkage reinforcement ignored in calculations for moment capacity"
                End If
                Printer.Write(msg)
                Printer.Print()
                Printer.CurrentX = 7.5
            End If
            ' ShrinkReoFire works the same way for the fire design sentence, which shows only for
            ' Amended with a fire period.
            If Standard = "Amended" And FireResPeriod > 0 Then
                Printer.CurrentX = 7.5
                Printer.FontSize = 10
                If ShrinkReoFire = 1 Then
                    msg = "Shrinkage reinforcement included in calculations for fire design - NOT RECOMMENDED IN AS3600"
                ElseIf ShrinkReoFire = 2 Then
                    msg = "Shrinkage reinforcement ignored in calculations for fire design"
                End If
                Printer.Write(msg)
                Printer.Print()
                Printer.CurrentX = 7.5
            End If
            ' The deck contribution note applies only to fire periods up to 120.
            If FireResPeriod > 0 And FireResPeriod <= 120 Then
                If DeckIncluded = YES Then
                    msg = "Tops of decking ribs assumed to contribute towards fire emergency reinforcement"
                    Printer.CurrentX = 7.5
                    Printer.FontSize = 10
                    Printer.Write(msg)
                    Printer.Print()
                    Printer.CurrentX = 7.5
                End If
            End If
        End If
        ' This line prints for either standard whenever band beams are on.
        If BandBeam = YES Then
            Printer.CurrentX = 7.5
            Printer.FontSize = 10
            Printer.Write("Band beams included in analysis of slabs")
            Printer.Print()
            Printer.CurrentX = 7.5
        End If

        Printer.Print()
        Printer.CurrentX = 7.5
        Printer.FontBold = True
        Printer.Print()
        Printer.CurrentX = 7.5
        Printer.Write("Composite Slab Analysis and Design Results")
        Printer.Print()
        Printer.Print()
        Printer.CurrentX = 7.5
        CheckPageNewComposite()
        Printer.FontBold = False
        Printer.Write("Number of spans = " & NoofSpans)
        Printer.Print()
        Printer.CurrentX = 7.5
        Printer.Print()
        CheckPageNewComposite()
        Printer.FontBold = True
        Printer.Write("Support number")
        ' Support columns sit at 40, 45, 50 and so on, and span columns at 42.5, 47.5 and so on,
        ' so each span value falls midway between its two supports. Example: span 2 sits at 47.5,
        ' between supports 2 and 3 at 45 and 50. With 11 supports the last column is at 90.
        For n = 1 To NoofSpans + 1
            msg = n
            ' Each value is centred on its column by moving back half its printed width.
            Printer.CurrentX = 40 + ((n - 1) * 5) - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.FontBold = True
        Printer.Write("Span number")
        ' The 42.5 offset places span numbers between the support numbers printed on the row
        ' above.
        For n = 1 To NoofSpans
            msg = n
            Printer.CurrentX = 42.5 + ((n - 1) * 5) - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.FontBold = True
        Printer.Write("Span length (mm)")
        For n = 1 To NoofSpans
            msg = SpanLength(n)
            Printer.CurrentX = 42.5 + ((n - 1) * 5) - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.FontBold = True
        Printer.Write("Slab depth (mm)")
        For n = 1 To NoofSpans
            msg = SlabDepth(n)
            Printer.CurrentX = 42.5 + ((n - 1) * 5) - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.FontBold = True
        Printer.Print()
        CheckPageNewComposite()
        Printer.FontBold = True
        ' Band beams belong to supports, so these rows use the support columns and read NoofSpans
        ' + 1 entries from SupportWidth and BandBeamDepth.
        If BandBeam = YES Then
            Printer.Write("Band Beam Width (mm)")
            For n = 1 To NoofSpans + 1
                msg = SupportWidth(n)
                Printer.CurrentX = 40 + ((n - 1) * 5) - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.FontBold = True
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Band Beam Depth (mm)")
            For n = 1 To NoofSpans + 1
                msg = BandBeamDepth(n)
                Printer.CurrentX = 40 + ((n - 1) * 5) - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.FontBold = True
            Printer.Print()
            CheckPageNewComposite()
        End If
        Printer.FontBold = True
        Printer.Write("Concrete Compressive Strength (MPa)")
        For n = 1 To NoofSpans
            ' Concrete strength is stored per span and prints in each span column.
            msg = ConcStrength(n)
            Printer.CurrentX = 42.5 + ((n - 1) * 5) - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.FontBold = True
        Printer.Write("Obsatra JalroLia® Deck Thickness (mm)")
        For n = 1 To NoofSpans
            ' One deck thickness applies to the whole slab, so the same BMT fills every span
            ' column.
            msg = BMT
            Printer.CurrentX = 42.5 + ((n - 1) * 5) - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.FontBold = True
        Printer.Write("Does Deck End at Support?")
        For n = 1 To NoofSpans + 1
            ' Support n is the right end of span n - 1, so RHSDeckEnd runs from 0 (first support)
            ' to NoofSpans (last support).
            If RHSDeckEnd(n - 1) = YES Then
                msg = "Yes"
            Else
                msg = "No"
            End If
            ' Yes or No is centred on the support column, using the same offset of 40 as the
            ' support numbers.
            Printer.CurrentX = 40 + ((n - 1) * 5) - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.FontBold = True
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        Printer.FontBold = False
        ' Prints SpanLength again; the effective span shown equals the span length.
        Printer.Write("Effective span length (mm)")
        For n = 1 To NoofSpans
            msg = SpanLength(n)
            Printer.CurrentX = 42.5 + ((n - 1) * 5) - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.FontBold = False
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Includes Obsatra JalroLia Plus™?")
        ' HPPlus summarises partial cover across spans. 2 means no span is partly covered, 4 means
        ' at least one span is covered on one side only, and 6 means some span is covered on both
        ' sides. Only a value above 2 adds the separate HP Plus self-weight row. The variable is
        ' reused further down as a reinforcement flag.
        Dim HPPlus As Short
        HPPlus = 2
        ' LoadCount is reused as a per-span cover code. NO means none, 123 the whole span, 1 a
        ' break on the left side, 3 a break on the right side, 13 breaks on both sides, and 0
        ' neither side.
        For n = 1 To NoofSpans
            If RibAttach = NO Then
                LoadCount(n) = NO
            Else
                ' Without HPPlusEnds, every span with ribs attached counts as fully covered.
                If HPPlusEnds = NO Then
                    LoadCount(n) = 123
                Else
                    ' End spans and spans next to a deck end are fully covered. VB Or evaluates
                    ' every operand, so each index must be valid for every n that reaches the
                    ' test: n = 1 reads RHSDeckEnd(0), and n = NoofSpans reads
                    ' RHSDeckEnd(NoofSpans). A single span is always caught here.
                    If n = 1 Or n = NoofSpans Or RHSDeckEnd(n) = YES Or RHSDeckEnd(n - 1) = YES Then
                        LoadCount(n) = 123
                    ElseIf n = 2 Or n = NoofSpans - 1 Or RHSDeckEnd(n - 2) = YES Or RHSDeckEnd(n + 1) = YES Then
                        ' A zero support width one support further out is treated like a deck end
                        ' and gives full cover.
                        If SupportWidth(n - 1) = 0 Or SupportWidth(n + 2) = 0 Then
                            LoadCount(n) = 123
                        ElseIf RHSDeckEnd(n - 2) = YES And RHSDeckEnd(n + 1) = YES Then
                            LoadCount(n) = 13
                            HPPlus = 6
                        ElseIf RHSDeckEnd(n - 2) = YES Then
                            LoadCount(n) = 1
                            ' Does not lower a 6 already recorded by an earlier span.
                            If HPPlus = 2 Then HPPlus = 4
                        ElseIf RHSDeckEnd(n + 1) = YES Then
                            LoadCount(n) = 3
                            If HPPlus = 2 Then HPPlus = 4
                        End If
                    Else
                        ' Reached only for n from 3 to NoofSpans - 2, so SupportWidth(n - 2) and
                        ' SupportWidth(n + 3) stay within 1 to NoofSpans + 1.
                        If SupportWidth(n - 2) = 0 And SupportWidth(n + 3) = 0 Then
                            LoadCount(n) = 13
                            HPPlus = 6
                        ElseIf SupportWidth(n - 2) = 0 Then
                            LoadCount(n) = 1
                            If HPPlus = 2 Then HPPlus = 4
                        ElseIf SupportWidth(n + 3) = 0 Then
                            LoadCount(n) = 3
                            If HPPlus = 2 Then HPPlus = 4
                        Else
                            ' Spans clear of both ends get code 0.
                            LoadCount(n) = 0
                        End If
                    End If
                End If
            End If
        Next

        ' Codes are turned into text in a second loop, after the first loop has settled LoadCount
        ' for every span and HPPlus across all spans.
        For n = 1 To NoofSpans
            ' Codes 1, 3 and 13 all print as "Part"; the side is not shown.
            If LoadCount(n) = NO Then
                msg = "No"
            ElseIf LoadCount(n) = 123 Then
                msg = "Yes"
            ElseIf LoadCount(n) = 1 Or LoadCount(n) = 3 Or LoadCount(n) = 13 Then
                msg = "Part"
            End If
            Printer.CurrentX = 42.5 + ((n - 1) * 5) - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.FontBold = False
        Printer.Print()
        CheckPageNewComposite()
        ' The label depends on band beams and on the standard. With band beams this first row is
        ' the left region, and the other regions follow in the rows below.
        If BandBeam = NO Then
            If DesignStandard = "AS" Then
                Printer.Write("I value (x 10^8 mm4)")
            Else
                Printer.Write("Gross I value (x 10^8 mm4)")
            End If
        Else
            Printer.Write("I value of LHS (x 10^8 mm4)")
        End If
        For n = 1 To NoofSpans
            If BandBeam = NO Then
                ' Without band beams G1, G2 and G3 are equal, so G2 stands for the whole span.
                IValueMsg = G2(n) / 100000000
            Else
                IValueMsg = G1(n) / 100000000
            End If
            ' Int(x * 100 + 0.5) / 100 rounds to two decimals with halves going up: 2.8125 gives
            ' 281.75, Int gives 281, and 2.81 is shown. Int floors, so for a negative value -1.235
            ' gives -123 and prints -1.23, while -1.236 prints -1.24.
            IValueMsg = Int(CDbl(IValueMsg) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(IValueMsg) / 2
            Printer.Write(IValueMsg)
        Next
        If BandBeam = YES Then
            Printer.FontBold = False
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Dist from LHS support at I change (mm)")
            For n = 1 To NoofSpans
                ' ChangeDist1 is rounded half up to two decimals. For 612.347, 61234.7 + 0.5 gives
                ' 61235.2, Int gives 61235, and 612.35 prints.
                IValueMsg = Int(ChangeDist1(n) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(IValueMsg) / 2
                Printer.Write(IValueMsg)
            Next
            Printer.FontBold = False
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Slab I value (x 10^8 mm4)")
            For n = 1 To NoofSpans
                IValueMsg = G2(n) / 100000000
                IValueMsg = Int(CDbl(IValueMsg) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(IValueMsg) / 2
                Printer.Write(IValueMsg)
            Next
            Printer.FontBold = False
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Dist from LHS support at I change (mm)")
            For n = 1 To NoofSpans
                IValueMsg = Int(ChangeDist2(n) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(IValueMsg) / 2
                Printer.Write(IValueMsg)
            Next
            Printer.FontBold = False
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("I value of RHS (x 10^8 mm4)")
            For n = 1 To NoofSpans
                IValueMsg = G3(n) / 100000000
                IValueMsg = Int(CDbl(IValueMsg) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(IValueMsg) / 2
                Printer.Write(IValueMsg)
            Next
            Printer.FontBold = False
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Dist from LHS support at I change (mm)")
            For n = 1 To NoofSpans
                ' The RHS region runs to the end of the span, so this row shows SpanLength.
                IValueMsg = SpanLength(n)
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(IValueMsg) / 2
                Printer.Write(IValueMsg)
            Next
        End If

        Printer.FontBold = False
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        ''''''''''''''''''''''''''''''''''''''''LOAD DATA---------------------------------------------------
        System.Windows.Forms.Application.DoEvents()
        'check if cancel button pressed
        If ThisCancel = True Then Exit Sub
        MessageformForm.lblSubMessage.Text = "Generating load data...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        MessageformForm.Refresh()
        thisstep = thisstep + 1
        Printer.FontBold = True
        Printer.Write("Loads")
        Printer.Print()
        Printer.FontBold = False
        CheckPageNewComposite()
        ' The deck row reads LoadCount from the cover loop above, so that loop must run before
        ' this section.
        Printer.Write("Self wt deck (kPa)")
        For n = 1 To NoofSpans
            ' Deck self-weight prints to three decimals, rounded half up. Example: BMT 0.75 under
            ' AS stores 0.0994734; times 1000 plus 0.5 is 99.9734, Int gives 99, and 0.099 prints.
            msg = Int(CSng(SelfwtDeck) * 1000 + 0.5) / 1000
            ' For a fully covered span with HPPlusEnds = 0, the fixed weight 0.03561575 is taken
            ' off the deck weight shown. This is the same constant assigned to SelfwtDeckPlus when
            ' ribs are attached.
            If LoadCount(n) = 123 And RibAttach = YES And HPPlusEnds = 0 Then
                msg = Int((SelfwtDeck - 0.03561575) * 1000 + 0.5) / 1000
            End If
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.FontBold = False
        If HPPlus > 2 Then
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Self wt Obsatra JalroLia Plus™ (kPa)")
            For n = 1 To NoofSpans
                If LoadCount(n) = NO Then
                    msg = ""
                Else
                    ' Truncates to three decimals, with no half-up term: 0.03611575 becomes
                    ' 36.11575, Int gives 36, and 0.036 is shown.
                    msg = Int(0.03611575 * 1000) / 1000
                End If
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.FontBold = False
        End If
        Printer.FontBold = True
        Printer.Print()
        CheckPageNewComposite()
        Printer.FontBold = False
        msg = "Superimposed dead loads (kPa)"
        ' BS reports use a different label for the same SuperDeadLoad values.
        If DesignStandard = "BS" Then msg = "Additional dead loads (kPa)"
        Printer.Write(msg)
        For n = 1 To NoofSpans
            ' Two decimals, half up: 0.856 gives 85.6 + 0.5 = 86.1, Int gives 86, and 0.86 prints.
            msg = Int(CSng(SuperDeadLoad(n)) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.Print()
        CheckPageNewComposite()
        msg = "Slab concrete loads (kPa)"
        Printer.Write(msg)
        For n = 1 To NoofSpans
            ' The slab concrete load is what remains of SlabDeadLoad2 after superimposed load and
            ' deck weight, less SelfwtDeckPlus on fully covered spans. Example: 3.9 - 0.5 - 0.0995
            ' = 3.3005, which prints as 3.3.
            msg = SlabDeadLoad2(n) - SuperDeadLoad(n) - SelfwtDeck
            ' Only code 123 takes off SelfwtDeckPlus. Part-covered and uncovered spans keep it in
            ' the concrete figure.
            If LoadCount(n) = 123 Then
                msg = msg - SelfwtDeckPlus
            End If
            msg = Int(msg * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next

        ' Band beam dead loads are shown per support without the superimposed part. Supports 1 to
        ' NoofSpans read SlabDeadLoad1 of the span to their right, and the last support reads
        ' SlabDeadLoad3 of the last span. Example: with 3 spans, support 4 prints SlabDeadLoad3(3)
        ' - SuperDeadLoad(3).
        If BandBeam = YES Then
            Printer.Print()
            CheckPageNewComposite()
            msg = "Band beam dead loads (kPa)"
            Printer.Write(msg)
            For n = 1 To NoofSpans + 1
                If n <= NoofSpans Then
                    ' Example: a SlabDeadLoad1 of 9.1 less a SuperDeadLoad of 1.0 prints 8.1.
                    msg = Int((SlabDeadLoad1(n) - SuperDeadLoad(n)) * 100 + 0.5) / 100
                Else
                    msg = Int((SlabDeadLoad3(n - 1) - SuperDeadLoad(n - 1)) * 100 + 0.5) / 100
                End If
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
        End If
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Imposed (live) load (kPa)")
        For n = 1 To NoofSpans
            ' The imposed load is stored per span and prints to two decimals.
            msg = Int(CSng(ImposedLoad(n)) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next

        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        ' Point-load detail prints only under AS with at least one point load. Otherwise the
        ' report goes straight on to the deflection criteria.
        If DesignStandard = "AS" And NoofPointloads > 0 Then
            Printer.Print()
            CheckPageNewComposite()
            ' TryBendingShear is saved, then PTLocation runs in mode 2 and then mode 1, so the
            ' arrays read below hold what the mode 1 pass leaves behind. The saved value is
            ' restored at the end of this block.
            Dim orgbndshear As Short
            orgbndshear = TryBendingShear
            TryBendingShear = 2
            PTLocation()
            TryBendingShear = 1
            PTLocation()
            ' Point-load heading in bold and underlined. Both are switched off again after the
            ' line break.
            Printer.FontBold = True
            Printer.FontUnderline = True
            Printer.Write("Point loads on span")
            Printer.Print()
            CheckPageNewComposite()
            Printer.FontBold = False
            Printer.FontUnderline = False
            ' Reset before packing, so after the loop it holds the largest fixed-load count of any
            ' span.
            Dim maxptloadsonspan As Short
            maxptloadsonspan = 0
            ' Fixed point loads are packed into columns starting at 1. Each wheel or moving load
            ' writes a zero row at the current slot and raises the skip count, so the next fixed
            ' load overwrites that slot. Example: span loads moving, A, B put A in column 1 and B
            ' in column 2, and the span counts 2 loads.
            For n = 1 To NoofSpans
                ' Reset for each span, so the skip count never carries from one span to the next.
                Dim NoofPtloadsSpanAdjust As Short
                NoofPtloadsSpanAdjust = 0
                ' PtLdNo(n, Ln) maps each slot on span n back to its load number. That is how
                ' Wheel, MovingLoad, LoadClass and PointLoadValue are looked up for the slot.
                For Ln = 1 To NoofPtloadonSpan(n)
                    If Wheel(PtLdNo(n, Ln)) = True Or MovingLoad(PtLdNo(n, Ln)) = True Then
                        XDist1(n, Ln - NoofPtloadsSpanAdjust) = NO
                        XDist2(n, Ln - NoofPtloadsSpanAdjust) = NO
                        PtInLoadClass(n, Ln - NoofPtloadsSpanAdjust) = ""
                        MomWid(n, Ln - NoofPtloadsSpanAdjust) = 0
                        ShearWid(n, Ln - NoofPtloadsSpanAdjust) = 0
                        PtLoadVal(n, Ln - NoofPtloadsSpanAdjust) = 0
                        NoofPtloadsSpanAdjust = NoofPtloadsSpanAdjust + 1
                    Else
                        XDist1(n, Ln - NoofPtloadsSpanAdjust) = PTLOnSpan(n, Ln)
                        XDist2(n, Ln - NoofPtloadsSpanAdjust) = PtLPosOnSpan(n, Ln)
                        PtInLoadClass(n, Ln - NoofPtloadsSpanAdjust) = LoadClass(PtLdNo(n, Ln))
                        PtLoadVal(n, Ln - NoofPtloadsSpanAdjust) = PointLoadValue(PtLdNo(n, Ln))
                        MomWid(n, Ln - NoofPtloadsSpanAdjust) = MomWidth(n, Ln)
                        ShearWid(n, Ln - NoofPtloadsSpanAdjust) = ShearWidth(n, Ln)
                    End If
                Next
                ' maxptloadsonspan is the largest fixed-load count on any span, and it sets how
                ' many row blocks print. The arrays are dimensioned 10 x 10, so there can be at
                ' most 10 spans and 10 loads per span.
                If NoofPtloadonSpan(n) - NoofPtloadsSpanAdjust > maxptloadsonspan Then maxptloadsonspan = NoofPtloadonSpan(n) - NoofPtloadsSpanAdjust
            Next

            Printer.FontBold = True
            msg = "Point/Line loads"
            Printer.Write(msg)
            CheckPageNewComposite()
            Printer.FontBold = False
            ' Prints one block of six rows per packed column k, each row running from span 1 to
            ' NoofSpans. When only moving loads exist, maxptloadsonspan is 0 and no block prints.
            For k = 1 To maxptloadsonspan
                Printer.Write("Load value (kN or kN/m)")
                For n = 1 To NoofSpans
                    msg = Int(CSng(PtLoadVal(n, k)) * 100 + 0.5) / 100
                    ' A value that rounds to zero prints as "-", so a true zero load looks the
                    ' same as an empty slot.
                    If CDbl(msg) = 0 Then msg = "-"
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                CheckPageNewComposite()
                Printer.Write("Effective slab width - moment design(mm)")
                For n = 1 To NoofSpans
                    ' Widths are rounded to whole units: 1234.5 plus 0.5 gives 1235.
                    msg = Int(CSng(MomWid(n, k)) + 0.5)
                    ' A zero in XDist1 marks an empty slot, and the row prints "-" for it instead
                    ' of a width.
                    If XDist1(n, k) = 0 Then msg = "-"
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                CheckPageNewComposite()
                Printer.Write("Load value per metre width - moment design (kN/m)")
                For n = 1 To NoofSpans
                    ' The load per metre for moment design prints to two decimals, or "-" when it
                    ' rounds to zero.
                    msg = Int(CSng(XDist1(n, k)) * 100 + 0.5) / 100
                    If CDbl(msg) = 0 Then msg = "-"
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                CheckPageNewComposite()
                Printer.Write("Effective slab width - shear design(m)")
                For n = 1 To NoofSpans
                    msg = Int(CSng(ShearWid(n, k)) + 0.5)
                    If XDist1(n, k) = 0 Then msg = "-"
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                CheckPageNewComposite()
                Printer.Write("Load value per metre width - shear design (kN/m)")
                For n = 1 To NoofSpans
                    If XDist1(n, k) <> NO And ShearWid(n, k) > 0 Then
                        ' The shear-design load per metre is the moment-design value rescaled by
                        ' the ratio of the effective widths. Example: 10 kN/m with a moment width
                        ' of 1500 and a shear width of 1000 gives 15 kN/m. ShearWid is tested
                        ' above zero first so the division cannot be by zero.
                        msg = Int(XDist1(n, k) * MomWid(n, k) / ShearWid(n, k) * 100 + 0.5) / 100
                    Else
                        msg = 0
                    End If
                    If CDbl(msg) = 0 Then msg = "-"
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                CheckPageNewComposite()
                Printer.Write("Load position (m)")
                For n = 1 To NoofSpans
                    ' Positions use the same whole-unit rounding, so 2499.4 prints 2499.
                    msg = Int(CSng(XDist2(n, k)) + 0.5)
                    If XDist1(n, k) = 0 Then msg = "-"
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                CheckPageNewComposite()
                Printer.Write("Load classification")
                For n = 1 To NoofSpans
                    ' Prints the class text of the packed load, or "-" for an empty slot.
                    msg = PtInLoadClass(n, k)
                    If XDist1(n, k) = 0 Then msg = "-"
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                CheckPageNewComposite()
            Next
            Printer.Print()
            CheckPageNewComposite()
            ' Each moving load gets a header with its value and class, then one block per
            ' position. A moving wheel also gets a second walk in the turned orientation.
            For u = 1 To NoofPointloads
                ' Fixed loads were covered by the table above, so only moving loads get the
                ' position pages.
                If MovingLoad(u) = True Then
                    ' Module-level flags, set to the start state before each walk begins.
                    StartMoving = True
                    EndMoving = False
                    Printer.FontBold = True
                    msg = "Moving/Wheel loads"
                    Printer.Write(msg)
                    CheckPageNewComposite()
                    Printer.FontBold = False
                    Printer.Write("Moving/Wheel load value (kN)")
                    ' The load value is printed once, in the first span column.
                    msg = Int(CSng(PointLoadValue(u)) * 100 + 0.5) / 100
                    If CDbl(msg) = 0 Then msg = "-"
                    Printer.CurrentX = 42.5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    Printer.Print()
                    CheckPageNewComposite()
                    Printer.Write("Load classification")
                    ' Moving and wheel loads are labelled Live here, whatever LoadClass holds.
                    msg = "Live"
                    Printer.CurrentX = 42.5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                    Printer.Print()
                    CheckPageNewComposite()
                    ' Only a wheel has a spacing. Other moving loads use zero, so their positions
                    ' cover the full StartPoint to EndPoint length.
                    If Wheel(u) = True Then
                        ' ThisWheelSpacing is the value taken off the travel length in the
                        ' position formula below, so the last position leaves room for the
                        ' spacing.
                        ThisWheelSpacing = WheelWidth(u)
                        ThisWheelLength = WheelLength(u)
                    Else
                        ThisWheelSpacing = 0
                        ThisWheelLength = 0
                    End If
                    For w = 0 To MovLdAnalPos(u)
                        ' At least one column is cleared, even when the previous pass left a count
                        ' of zero.
                        If maxptloadsonspan = 0 Then maxptloadsonspan = 1
                        For n = 1 To NoofSpans
                            For Ln = 1 To maxptloadsonspan
                                ' Only the columns the previous count reached are cleared. The
                                ' packing loop then rewrites every slot up to NoofPtloadonSpan(n)
                                ' for each span.
                                XDist1(n, Ln) = NO
                                XDist2(n, Ln) = NO
                            Next
                        Next
                        ' Positions are spread evenly so that the trailing wheel finishes at
                        ' EndPoint. Example: StartPoint 0, EndPoint 6000, spacing 1800 and
                        ' MovLdAnalPos 4 give steps of 1050 and positions 0, 1050, 2100, 3150 and
                        ' 4200, with 4200 + 1800 = 6000. MovLdAnalPos counts intervals, so w
                        ' covers MovLdAnalPos + 1 positions.
                        PA(u) = StartPoint(u) + (EndPoint(u) - StartPoint(u) - ThisWheelSpacing) / MovLdAnalPos(u) * w
                        ' Both PTLocation passes run for each position, mode 2 first and mode 1
                        ' last, so the span arrays read below reflect the mode 1 pass.
                        TryBendingShear = 2
                        PTLocation()
                        TryBendingShear = 1
                        PTLocation()
                        ' The count is redone for this position, so only columns holding moving or
                        ' wheel loads print below.
                        maxptloadsonspan = 0
                        For n = 1 To NoofSpans
                            Dim NoofPtloadsSpanAdjust As Short
                            NoofPtloadsSpanAdjust = 0
                            For Ln = 1 To NoofPtloadonSpan(n)
                                ' This is the reverse of the earlier filter: moving and wheel
                                ' loads are kept and packed to the left, while fixed loads are
                                ' blanked and counted in NoofPtloadsSpanAdjust.
                                If Wheel(PtLdNo(n, Ln)) = True Or MovingLoad(PtLdNo(n, Ln)) = True Then
                                    XDist1(n, Ln - NoofPtloadsSpanAdjust) = PTLOnSpan(n, Ln)
                                    XDist2(n, Ln - NoofPtloadsSpanAdjust) = PtLPosOnSpan(n, Ln)
                                    PtLoadVal(n, Ln - NoofPtloadsSpanAdjust) = PointLoadValue(PtLdNo(n, Ln))
                                    MomWid(n, Ln - NoofPtloadsSpanAdjust) = MomWidth(n, Ln)
                                    ShearWid(n, Ln - NoofPtloadsSpanAdjust) = ShearWidth(n, Ln)
                                Else
                                    XDist1(n, Ln - NoofPtloadsSpanAdjust) = NO
                                    XDist2(n, Ln - NoofPtloadsSpanAdjust) = NO
                                    MomWid(n, Ln - NoofPtloadsSpanAdjust) = 0
                                    ShearWid(n, Ln - NoofPtloadsSpanAdjust) = 0
                                    PtLoadVal(n, Ln - NoofPtloadsSpanAdjust) = 0
                                    NoofPtloadsSpanAdjust = NoofPtloadsSpanAdjust + 1
                                End If
                            Next
                            If NoofPtloadonSpan(n) - NoofPtloadsSpanAdjust > maxptloadsonspan Then maxptloadsonspan = NoofPtloadonSpan(n) - NoofPtloadsSpanAdjust
                        Next
                        Printer.FontUnderline = True
                        If Wheel(u) = True Then
                            ' Positions are numbered from 1, so w = 0 prints as position 1.
                            msg = "Wheel load position no " & (w + 1)
                        Else
                            msg = "Moving load position no " & (w + 1)
                        End If
                        Printer.Write(msg)
                        Printer.FontUnderline = False
                        CheckPageNewComposite()
                        ' When no moving load sits on any span at this position, maxptloadsonspan
                        ' is 0 and only the position heading prints.
                        For k = 1 To maxptloadsonspan
                            Printer.Write("Effective slab width - moment design (mm)")
                            For n = 1 To NoofSpans
                                msg = Int(CSng(MomWid(n, k)) + 0.5)
                                If XDist1(n, k) = NO Then msg = "-"
                                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                                Printer.Write(msg)
                            Next
                            Printer.Print()
                            CheckPageNewComposite()
                            Printer.Write("Load value per metre width - moment design (kN/m)")
                            For n = 1 To NoofSpans
                                msg = Int(CSng(XDist1(n, k)) * 100 + 0.5) / 100
                                If CDbl(msg) = 0 Then msg = "-"
                                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                                Printer.Write(msg)
                            Next
                            Printer.Print()
                            CheckPageNewComposite()
                            Printer.Write("Effective slab width - shear design (mm)")
                            For n = 1 To NoofSpans
                                msg = Int(CSng(ShearWid(n, k)) + 0.5)
                                If XDist1(n, k) = NO Then msg = "-"
                                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                                Printer.Write(msg)
                            Next
                            Printer.Print()
                            CheckPageNewComposite()
                            Printer.Write("Load value per metre width - shear design (kN/m)")
                            For n = 1 To NoofSpans
                                If XDist1(n, k) <> NO And ShearWid(n, k) > 0 Then
                                    msg = Int(XDist1(n, k) * MomWid(n, k) / ShearWid(n, k) * 100 + 0.5) / 100
                                Else
                                    msg = 0
                                End If
                                If CDbl(msg) = 0 Then msg = "-"
                                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                                Printer.Write(msg)
                            Next
                            Printer.Print()
                            CheckPageNewComposite()
                            Printer.Write("Load position (m)")
                            For n = 1 To NoofSpans
                                msg = Int(CSng(XDist2(n, k)) + 0.5)
                                If XDist1(n, k) = NO Then msg = "-"
                                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                                Printer.Write(msg)
                            Next
                            Printer.Print()
                            CheckPageNewComposite()
                        Next
                        Printer.Print()
                        CheckPageNewComposite()
                    Next  'w
                    ' A moving wheel is walked a second time with WheelWidth and WheelLength
                    ' swapped, which turns the wheel pair through a right angle.
                    If MovingLoad(u) = True And Wheel(u) = True Then
                        StartMoving = True
                        EndMoving = False
                        ThisWheelLength = WheelWidth(u)
                        ThisWheelSpacing = WheelLength(u)
                        For w = 0 To MovLdAnalPos(u)
                            If maxptloadsonspan = 0 Then maxptloadsonspan = 1
                            For n = 1 To NoofSpans
                                For Ln = 1 To maxptloadsonspan
                                    XDist1(n, Ln) = NO
                                    XDist2(n, Ln) = NO
                                Next
                            Next
                            ' Same position formula as the first walk, now with WheelLength as the
                            ' spacing. Example: StartPoint 0, EndPoint 6000, WheelLength 2400 and
                            ' MovLdAnalPos 4 give steps of 900 and positions 0, 900, 1800, 2700
                            ' and 3600.
                            PA(u) = StartPoint(u) + (EndPoint(u) - StartPoint(u) - ThisWheelSpacing) / MovLdAnalPos(u) * w
                            TryBendingShear = 2
                            PTLocation()
                            TryBendingShear = 1
                            PTLocation()
                            maxptloadsonspan = 0
                            For n = 1 To NoofSpans
                                Dim NoofPtloadsSpanAdjust As Short
                                NoofPtloadsSpanAdjust = 0
                                For Ln = 1 To NoofPtloadonSpan(n)
                                    If Wheel(PtLdNo(n, Ln)) = True Or MovingLoad(PtLdNo(n, Ln)) = True Then
                                        XDist1(n, Ln - NoofPtloadsSpanAdjust) = PTLOnSpan(n, Ln)
                                        XDist2(n, Ln - NoofPtloadsSpanAdjust) = PtLPosOnSpan(n, Ln)
                                        PtLoadVal(n, Ln - NoofPtloadsSpanAdjust) = PointLoadValue(PtLdNo(n, Ln))
                                        MomWid(n, Ln - NoofPtloadsSpanAdjust) = MomWidth(n, Ln)
                                        ShearWid(n, Ln - NoofPtloadsSpanAdjust) = ShearWidth(n, Ln)
                                    Else
                                        XDist1(n, Ln - NoofPtloadsSpanAdjust) = NO
                                        XDist2(n, Ln - NoofPtloadsSpanAdjust) = NO
                                        MomWid(n, Ln - NoofPtloadsSpanAdjust) = 0
                                        ShearWid(n, Ln - NoofPtloadsSpanAdjust) = 0
                                        PtLoadVal(n, Ln - NoofPtloadsSpanAdjust) = 0
                                        NoofPtloadsSpanAdjust = NoofPtloadsSpanAdjust + 1
                                    End If
                                Next
                                If NoofPtloadonSpan(n) - NoofPtloadsSpanAdjust > maxptloadsonspan Then maxptloadsonspan = NoofPtloadonSpan(n) - NoofPtloadsSpanAdjust
                            Next
                            Printer.FontUnderline = True
                            ' Numbering continues on from the first pass. With MovLdAnalPos = 4
                            ' the first pass prints positions 1 to 5 and this pass prints 6 to 10.
                            msg = "Wheel load position no " & (w + 1 + MovLdAnalPos(u) + 1)
                            Printer.Write(msg)
                            Printer.FontUnderline = False
                            CheckPageNewComposite()
                            For k = 1 To maxptloadsonspan
                                Printer.Write("Effective slab width - moment design (mm)")
                                For n = 1 To NoofSpans
                                    msg = Int(CSng(MomWid(n, k)) + 0.5)
                                    If XDist1(n, k) = NO Then msg = "-"
                                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                                    Printer.Write(msg)
                                Next
                                Printer.Print()
                                CheckPageNewComposite()
                                Printer.Write("Load value per metre width - moment design (kN/m)")
                                For n = 1 To NoofSpans
                                    msg = Int(CSng(XDist1(n, k)) * 100 + 0.5) / 100
                                    If CDbl(msg) = 0 Then msg = "-"
                                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                                    Printer.Write(msg)
                                Next
                                Printer.Print()
                                CheckPageNewComposite()
                                Printer.Write("Effective slab width - shear design (mm)")
                                For n = 1 To NoofSpans
                                    msg = Int(CSng(ShearWid(n, k)) + 0.5)
                                    If XDist1(n, k) = NO Then msg = "-"
                                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                                    Printer.Write(msg)
                                Next
                                Printer.Print()
                                CheckPageNewComposite()
                                Printer.Write("Load value per metre width - shear design (kN/m)")
                                For n = 1 To NoofSpans
                                    If XDist1(n, k) <> NO And ShearWid(n, k) > 0 Then
                                        msg = Int(XDist1(n, k) * MomWid(n, k) / ShearWid(n, k) * 100 + 0.5) / 100
                                    Else
                                        msg = 0
                                    End If
                                    If CDbl(msg) = 0 Then msg = "-"
                                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                                    Printer.Write(msg)
                                Next
                                Printer.Print()
                                CheckPageNewComposite()
                                Printer.Write("Load position (m)")
                                For n = 1 To NoofSpans
                                    msg = Int(CSng(XDist2(n, k)) + 0.5)
                                    If XDist1(n, k) = NO Then msg = "-"
                                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                                    Printer.Write(msg)
                                Next
                                Printer.Print()
                                CheckPageNewComposite()
                            Next
                            Printer.Print()
                            CheckPageNewComposite()
                        Next  'w
                    End If
                End If
            Next
            ' Restores the mode saved on entry to this block. The other PTLocation passes in this
            ' sub leave TryBendingShear at 1.
            TryBendingShear = orgbndshear
        End If
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        ''''''''''''''''''''''''''''DEFLECTION DATA-----------------------------------------------
        System.Windows.Forms.Application.DoEvents()
        'check if cancel button pressed
        If ThisCancel = True Then Exit Sub
        MessageformForm.lblSubMessage.Text = "Generating deflection data...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        MessageformForm.Refresh()
        thisstep = thisstep + 1
        Printer.FontBold = True
        Printer.Write("Deflection criteria")
        Printer.FontBold = False
        Printer.Print()
        CheckPageNewComposite()
        ' AS prints one criterion and one limit per span. BS prints the imposed-load limits and
        ' then a total limit.
        If DesignStandard = "AS" Then
            Printer.Write("Total/Incremental limit")
            For n = 1 To NoofSpans
                msg = SlabDefCriterion(n)
                ' Shortened because each column is only 5 percent of the page wide.
                If SlabDefCriterion(n) = "Incremental" Then msg = "Incrm"
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Deflection limit = Span/?")
            For n = 1 To NoofSpans
                ' Int truncates, so a limit of 250.7 prints 250.
                msg = Int(SlabDefLimit(n))
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next

        Else
            Printer.Write("Imposed load deflection limit = Span/?")
            For n = 1 To NoofSpans
                ' ImpLoadDefLimit and ImpLdDefLimit2 print as stored, without the Int applied to
                ' the total limit below.
                msg = ImpLoadDefLimit(n)
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Max imposed load deflection limit (mm)")
            For n = 1 To NoofSpans
                msg = ImpLdDefLimit2(n)
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Total deflection limit = Span/?")
            For n = 1 To NoofSpans
                ' Int truncates here as in the AS row, so 300.9 prints 300.
                msg = Int(SlabDefLimit(n))
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next

        End If

        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        ''''''''''''''''''''''''''''LOAD FACTORS''''
        System.Windows.Forms.Application.DoEvents()
        'check if cancel button pressed
        If ThisCancel = True Then Exit Sub
        Printer.FontBold = True
        MessageformForm.lblSubMessage.Text = "Generating load factors...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        MessageformForm.Refresh()
        thisstep = thisstep + 1
        Printer.Write("Load factors")
        Printer.FontBold = False
        Printer.Print()
        CheckPageNewComposite()
        ' The three load factors are single values. Each is repeated in every span column so the
        ' row lines up with the per-span rows.
        Printer.Write("Dead load factor (max)")
        For n = 1 To NoofSpans
            msg = Int(CSng(DeadLoadFacMax) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Dead load factor (min)")
        For n = 1 To NoofSpans
            msg = Int(CSng(DeadLoadFacMin) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Imposed (live) load factor")
        For n = 1 To NoofSpans
            msg = Int(CSng(LiveLoadFac) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.Print()
        CheckPageNewComposite()

        ' AS prints per-span deflection and fire factors. BS prints the permanent share, fixed
        ' modular ratios and the deflection method.
        If DesignStandard = "AS" Then
            Printer.Write("Short term live load factor (def)")
            For n = 1 To NoofSpans
                msg = Int(CSng(ShortTermFac(n)) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Long term live load factor (def)")
            For n = 1 To NoofSpans
                msg = Int(CSng(LongTermFac(n)) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Factor for creep and shrinkage kcs (def)")
            For n = 1 To NoofSpans
                ' kcs goes through CDbl rather than CSng, but the result is still rounded to two
                ' decimals.
                msg = Int(CDbl(kcs(n)) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Combination live load factor (fire)")
            For n = 1 To NoofSpans
                msg = Int(CSng(CombFac(n)) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
        Else
            Printer.Write("Proportion of imposed load which is permanent")
            For n = 1 To NoofSpans
                ' Fixed text: one third of the imposed load is permanent, or all of it for storage
                ' use.
                msg = "1/3"
                If Usage = "Storage" Then msg = "1"
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Modular ratio for short term loading")
            For n = 1 To NoofSpans
                ' Fixed text, not read from any variable. The long-term row below works the same
                ' way.
                msg = "6"
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Modular ratio for long term loading")
            For n = 1 To NoofSpans
                msg = "18"
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Method of calculating deflection - ")
            ' FlexCrackControl 3 selects the average-I text and any other value the
            ' accurate-method text. The creep and shrinkage rows follow only for 4.
            If FlexCrackControl = 3 Then
                msg = "Using an average I value and patterned imposed loading"
            Else
                msg = "Using an accurate method given in BS8110:2 including curvatures due to shrinkage"
            End If
            Printer.Write(msg)
            Printer.Print()
            CheckPageNewComposite()
            ' Only FlexCrackControl 4 adds the creep and shrinkage rows. Value 3 and any other
            ' value print the method line alone.
            If FlexCrackControl = 4 Then
                Printer.Write("Creep coefficient")
                For n = 1 To NoofSpans
                    ' Two decimals, half up: 2.346 gives 234.6 + 0.5 = 235.1, Int gives 235, and
                    ' 2.35 prints.
                    msg = Int(PhiCreep(n) * 100 + 0.5) / 100
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                CheckPageNewComposite()
                Printer.Write("Shrinkage strain (x10^-6)")
                For n = 1 To NoofSpans
                    ' Strain is shown in microstrain to one decimal: 0.0003254 gives 325.4.
                    msg = Int(ShrinkStrain(n) * 1000000 * 10 + 0.5) / 10
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                CheckPageNewComposite()
            End If
            ' The BS fire factor row prints CombFac, the same array the AS fire row uses.
            If FireResPeriod > 0 Then
                Printer.Write("Imposed load factor for fire conditions")
                For n = 1 To NoofSpans
                    msg = Int(CSng(CombFac(n)) * 100 + 0.5) / 100
                    Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                CheckPageNewComposite()
            End If
        End If
        Printer.Print()
        CheckPageNewComposite()
        ''''''''''''''''''''''''''''REO DETAILS''''


        'Check if any reo required in spans
        HPPlus = 0
        ' HPPlus is reused as a flag for whether any reinforcement details exist. Negative
        ' reinforcement is only checked from n = 2, so NegReoStrength(1) never sets the flag.
        For n = 1 To NoofSpans
            If FERStrength(n) > 0 Then HPPlus = 1
            If PosReoStrength(n) > 0 Then HPPlus = 1
            If n > 1 Then
                If NegReoStrength(n) > 0 Then HPPlus = 1
            End If
        Next
        ' The reinforcement section prints only when some span carries a positive strength. A slab
        ' with none goes straight to the separator.
        If HPPlus = 1 Then
            PrintReoDetails()
        End If
        ' 185 asterisks make a full-width separator in landscape.
        For TRY_Renamed = 1 To 185
            Printer.Write("*")
        Next

        Printer.Print()
        System.Windows.Forms.Application.DoEvents()
        'check if cancel button pressed
        If ThisCancel = True Then Exit Sub
        ''''''''''''''''''''''''ANALYSIS RESULTS''################
        MessageformForm.lblSubMessage.Text = "Generating analysis results ...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        MessageformForm.Refresh()
        thisstep = thisstep + 1
        CheckPageNewComposite()
        Printer.FontBold = True
        Printer.Write("ANALYSIS RESULTS")
        Printer.Print()
        Printer.Print()
        System.Windows.Forms.Application.DoEvents()
        'check if cancel button pressed
        If ThisCancel = True Then Exit Sub
        ''''''''''''''''''''''''''''''SELFWT AND LOAD EFFECTS--------------------
        MessageformForm.lblSubMessage.Text = "Generating effect from udl on span ...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        MessageformForm.Refresh()
        thisstep = thisstep + 1
        Printer.CurrentX = 7.5
        Printer.Write("Effect of 1kPa load on each span in turn")
        Printer.FontBold = False
        ' One unit-load case per span. TRY_Renamed is the loaded span, marked with NO + 1, and
        ' every other span is marked with NO.
        For TRY_Renamed = 1 To NoofSpans
            Printer.Print()
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Load on span (kPa)")
            ' Example with 3 spans and TRY_Renamed 2: the row reads 0, 1, 0.
            For n = 1 To NoofSpans
                If n = TRY_Renamed Then
                    msg = NO + 1
                Else
                    msg = NO
                End If
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Neg moment at support (kNm/m)")
            For n = 1 To NoofSpans + 1
                ' Support n, up to NoofSpans, prints the LHS value of span n negated. The last
                ' support prints the RHS value of the last span without negation. RHS values at
                ' interior supports are not printed.
                If n <= NoofSpans Then
                    disx = -NegativeMomentLiveLoadLHS(TRY_Renamed, n)
                Else
                    disx = NegativeMomentLiveLoadRHS(TRY_Renamed, n - 1)
                End If
                ' Example: an LHS value of -2.437 is negated to 2.437; 243.7 + 0.5 gives 244.2,
                ' Int gives 244, and 2.44 prints.
                msg = Int(CSng(disx) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Shear force LHS support (kN/m)")
            ' LHS shears sit on the support columns at 40 + (n - 1) * 5, the left support of span
            ' n. The RHS row below uses the next support along.
            For n = 1 To NoofSpans
                ' The first index is the loaded span and the second is the span whose shear is
                ' shown.
                msg = Int(ShearForceLiveLoadLHS(TRY_Renamed, n) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Shear force RHS support (kN/m)")
            For n = 1 To NoofSpans
                msg = Int(ShearForceLiveLoadRHS(TRY_Renamed, n) * 100 + 0.5) / 100
                ' RHS shears are placed at 45 + (n - 1) * 5, which is the support column at the
                ' right-hand end of span n.
                Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next

        Next
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        '-------------------------------------
        If DesignStandard = "AS" And NoofPointloads > 0 Then
            ' Same AS and point-load condition as the point-load data section above.
            System.Windows.Forms.Application.DoEvents()
            'check if cancel button pressed
            If ThisCancel = True Then Exit Sub
            MessageformForm.lblSubMessage.Text = "Generating effect of point load on span ...."
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            MessageformForm.Refresh()
            thisstep = thisstep + 1
            Printer.FontBold = True

            ' TotalLiveLoads is counted only within this AS point-load block.
            TotalLiveLoads = 0

            'check if live loads
            For Ln = 1 To NoofPointloads
                ' Only an exact "Live" counts. When no point load is live, this section prints
                ' nothing at all, not even its heading.
                If LoadClass(Ln) = "Live" Then TotalLiveLoads = TotalLiveLoads + 1
            Next
            ' The heading and all blocks below depend on there being at least one live point load.
            If TotalLiveLoads > 0 Then
                Printer.CurrentX = 7.5
                Printer.Write("Effect of each point load on all spans")
                Printer.FontBold = False
                ' Reset here and counted in the loop below. The dead point-load section later
                ' recounts it for itself.
                NoofDeadLoads = 0
                ' Every point load is moved back to its start, moving loads at StartPoint and
                ' fixed loads at xcoordinate, before PTLocation rebuilds the span arrays.
                For Ln = 1 To NoofPointloads
                    If MovingLoad(Ln) = True Then
                        StartMoving = True
                        EndMoving = False
                        If Wheel(Ln) = True Then
                            ThisWheelSpacing = WheelWidth(Ln)
                            ThisWheelLength = WheelLength(Ln)
                        Else
                            ThisWheelSpacing = 0
                            ThisWheelLength = 0
                        End If
                        ' A moving load restarts from StartPoint, so the first block of its walk
                        ' matches saved-result position w = 0.
                        PA(Ln) = StartPoint(Ln)
                    Else
                        ' Fixed loads return to their xcoordinate.
                        PA(Ln) = xcoordinate(Ln)
                    End If
                Next
                ' PTLocation runs in mode 2 and then mode 1, leaving TryBendingShear at 1 for the
                ' blocks below.
                TryBendingShear = 2
                PTLocation()
                TryBendingShear = 1
                PTLocation()


                '-------------------------------------
                For u = 1 To NoofPointloads
                    ' Dead loads are only counted here. They print in the dead point-load section
                    ' further down.
                    If LoadClass(u) = "Dead" Then NoofDeadLoads = NoofDeadLoads + 1
                    If LoadClass(u) = "Live" Then
                        ' w is the position counter for the current load. It must start at 0 so
                        ' that the first saved-result index is the start position.
                        w = 0
                        Printer.Print()
                        Printer.Print()
                        CheckPageNewComposite()
                        ' Both flags start True, so every live load prints at least one block.
                        IncrementMovLoad = True
                        LoadMoved = True
                        ' The outer loop walks a moving load through its positions. The inner loop
                        ' prints one block per position and, for a wheel, also prints its linked
                        ' partner at the same position before the position advances. A load that
                        ' does not move prints exactly one block.
                        Do While IncrementMovLoad = True
                            Do While LoadMoved = True
                                ' Every slot holding load u prints in its span's column. A span
                                ' that does not carry u stays blank, and two slots of u on the
                                ' same span print at the same position.
                                Printer.Write("Load - moment design(kN/m)")
                                For n = 1 To NoofSpans
                                    For k1 = 1 To NoofPtloadonSpan(n)
                                        If PtLdNo(n, k1) = u Then
                                            msg = Int(CSng(PTLOnSpan(n, k1)) * 100 + 0.5) / 100
                                            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                                            Printer.Write(msg)
                                        End If
                                    Next
                                Next
                                Printer.Print()
                                CheckPageNewComposite()
                                Printer.Write("Load - shear design(kN/m)")
                                For n = 1 To NoofSpans
                                    For k1 = 1 To NoofPtloadonSpan(n)
                                        If PtLdNo(n, k1) = u Then
                                            ' Same width ratio as the audit rows above. "-" is
                                            ' printed where the load is zero or the shear width is
                                            ' not positive.
                                            If PTLOnSpan(n, k1) <> NO And ShearWidth(n, k1) > 0 Then
                                                msg = Int(CSng(PTLOnSpan(n, k1) * MomWidth(n, k1) / ShearWidth(n, k1)) * 100 + 0.5) / 100
                                            Else
                                                msg = "-"
                                            End If
                                            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                                            Printer.Write(msg)
                                        End If
                                    Next
                                Next
                                Printer.Print()
                                CheckPageNewComposite()
                                Printer.Write("Position of load (mm)")
                                For n = 1 To NoofSpans
                                    For k1 = 1 To NoofPtloadonSpan(n)
                                        If PtLdNo(n, k1) = u Then
                                            ' Positions here keep two decimals, unlike the
                                            ' whole-number positions in the load audit rows.
                                            msg = Int(CSng(PtLPosOnSpan(n, k1)) * 100 + 0.5) / 100
                                            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                                            Printer.Write(msg)
                                        End If
                                    Next
                                Next
                                Printer.Print()
                                CheckPageNewComposite()

                                ' Supports 1 to NoofSpans read the LHS stores, and the last
                                ' support reads the RHS stores of the last span.
                                Printer.Write("Neg moment at support-mom design(kNm/m)")
                                For n = 1 To NoofSpans + 1
                                    If n <= NoofSpans Then
                                        ' The third index picks the result set: 1 feeds the rows
                                        ' labelled moment design and 2 the rows labelled shear
                                        ' design. The LHS value is negated here and the last
                                        ' support's RHS value further down is not.
                                        disx = -SaveNegMomLivePtLHS(u, n, 1)
                                        ' Chooses the per-position store for a plain moving load.
                                        ' Wheels and the linked partner take the paired index
                                        ' below, and a fixed live load keeps the per-load value
                                        ' read on the line above.
                                        If MovingLoad(u) = True And Wheel(u) = False And LinkedLoad(2) <> u Then
                                            ' For a moving load that is neither a wheel nor the
                                            ' linked partner, saved results are stored one per
                                            ' position. Position w therefore sits at index w + 1,
                                            ' with w starting at 0.
                                            disx = -SaveNegMomPtMovLHS(w + 1, n, 1)
                                        End If
                                        If Wheel(u) = True Then
                                            If ThisWheelSpacing = WheelWidth(u) Then
                                                ' Wheel results are stored two per position. The
                                                ' lead wheel is at the odd index and its linked
                                                ' partner at the even index after it. With the
                                                ' spacing equal to WheelWidth, the lead wheel at
                                                ' position w is at w * 2 + 1, so w = 3 reads index 7
                                                ' and its partner reads index 8.
                                                disx = -SaveNegMomPtMovLHS(w * 2 + 1, n, 1)
                                            ElseIf ThisWheelSpacing = WheelLength(u) Then
                                                ' When the pair is turned so the spacing equals
                                                ' WheelLength, the index is moved past the block the
                                                ' first orientation used, which holds (MovLdAnalPos
                                                ' + 1) * 2 entries. With MovLdAnalPos = 4 the first
                                                ' orientation fills 1 to 10, and this orientation
                                                ' starts at 11 for w = 0.
                                                disx = -SaveNegMomPtMovLHS(w * 2 + (MovLdAnalPos(u) + 1) * 2 + 1, n, 1)
                                            End If

                                        ElseIf LinkedLoad(2) = u Then
                                            ' The partner's results sit at the even index after
                                            ' the lead wheel's. In the turned orientation the
                                            ' offset uses the lead load's MovLdAnalPos: with 4 and
                                            ' w = 0 the partner reads index 12, one after the lead
                                            ' wheel's 11. The partner's orientation is found by
                                            ' comparing ThisWheelSpacing with the lead load's
                                            ' WheelWidth and WheelLength.
                                            If ThisWheelSpacing = WheelWidth(LinkedLoad(1)) Then
                                                disx = -SaveNegMomPtMovLHS(w * 2 + 2, n, 1)
                                            ElseIf ThisWheelSpacing = WheelLength(LinkedLoad(1)) Then
                                                disx = -SaveNegMomPtMovLHS(w * 2 + (MovLdAnalPos(LinkedLoad(1)) + 1) * 2 + 2, n, 1)
                                            End If
                                        End If
                                    Else
                                        ' The last support reads the RHS stores of the last span
                                        ' under the same selection rules, and its value is not
                                        ' negated.
                                        disx = SaveNegMomLivePtRHS(u, n - 1, 1)
                                        If MovingLoad(u) = True And Wheel(u) = False And LinkedLoad(2) <> u Then
                                            disx = SaveNegMomPtMovRHS(w + 1, n - 1, 1)
                                        End If
                                        If Wheel(u) = True Then
                                            If ThisWheelSpacing = WheelWidth(u) Then
                                                disx = SaveNegMomPtMovRHS(w * 2 + 1, n - 1, 1)
                                            ElseIf ThisWheelSpacing = WheelLength(u) Then
                                                disx = SaveNegMomPtMovRHS(w * 2 + (MovLdAnalPos(u) + 1) * 2 + 1, n - 1, 1)
                                            End If
                                        ElseIf LinkedLoad(2) = u Then
                                            If ThisWheelSpacing = WheelWidth(LinkedLoad(1)) Then
                                                disx = SaveNegMomPtMovRHS(w * 2 + 2, n - 1, 1)
                                            ElseIf ThisWheelSpacing = WheelLength(LinkedLoad(1)) Then
                                                disx = SaveNegMomPtMovRHS(w * 2 + (MovLdAnalPos(LinkedLoad(1)) + 1) * 2 + 2, n - 1, 1)
                                            End If
                                        End If

                                    End If
                                    ' Each support value is rounded half up to two decimals before
                                    ' it is centred.
                                    msg = Int(disx * 100 + 0.5) / 100
                                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                                    Printer.Write(msg)
                                Next
                                Printer.Print()
                                CheckPageNewComposite()
                                Printer.Write("Shear force LHS support-mom design (kN/m)")
                                For n = 1 To NoofSpans
                                    ' The per-load value is written first and replaced for a plain
                                    ' moving load. For a wheel or its partner, disx is taken from
                                    ' the paired store and msg is rebuilt from it.
                                    msg = Int(SaveShearLivePtLHS(u, n, 1) * 100 + 0.5) / 100
                                    If MovingLoad(u) = True And Wheel(u) = False And LinkedLoad(2) <> u Then
                                        msg = Int(SaveShearPtMovLHS(w + 1, n, 1) * 100 + 0.5) / 100
                                    End If
                                    If Wheel(u) = True Then
                                        If ThisWheelSpacing = WheelWidth(u) Then
                                            disx = SaveShearPtMovLHS(w * 2 + 1, n, 1)
                                        ElseIf ThisWheelSpacing = WheelLength(u) Then
                                            disx = SaveShearPtMovLHS(w * 2 + (MovLdAnalPos(u) + 1) * 2 + 1, n, 1)
                                        End If
                                        msg = Int(disx * 100 + 0.5) / 100
                                    ElseIf LinkedLoad(2) = u Then
                                        If ThisWheelSpacing = WheelWidth(LinkedLoad(1)) Then
                                            disx = SaveShearPtMovLHS(w * 2 + 2, n, 1)
                                        ElseIf ThisWheelSpacing = WheelLength(LinkedLoad(1)) Then
                                            disx = SaveShearPtMovLHS(w * 2 + (MovLdAnalPos(LinkedLoad(1)) + 1) * 2 + 2, n, 1)
                                        End If
                                        msg = Int(disx * 100 + 0.5) / 100
                                    End If
                                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                                    Printer.Write(msg)
                                Next
                                Printer.Print()
                                CheckPageNewComposite()
                                Printer.Write("Shear force RHS support-mom design (kN/m)")
                                For n = 1 To NoofSpans
                                    msg = Int(SaveShearLivePtRHS(u, n, 1) * 100 + 0.5) / 100
                                    If MovingLoad(u) = True And Wheel(u) = False And LinkedLoad(2) <> u Then
                                        msg = Int(SaveShearPtMovRHS(w + 1, n, 1) * 100 + 0.5) / 100
                                    End If
                                    If Wheel(u) = True Then
                                        If ThisWheelSpacing = WheelWidth(u) Then
                                            disx = SaveShearPtMovRHS(w * 2 + 1, n, 1)
                                        ElseIf ThisWheelSpacing = WheelLength(u) Then
                                            disx = SaveShearPtMovRHS(w * 2 + (MovLdAnalPos(u) + 1) * 2 + 1, n, 1)
                                        End If
                                        msg = Int(disx * 100 + 0.5) / 100
                                    ElseIf LinkedLoad(2) = u Then
                                        If ThisWheelSpacing = WheelWidth(LinkedLoad(1)) Then
                                            disx = SaveShearPtMovRHS(w * 2 + 2, n, 1)
                                        ElseIf ThisWheelSpacing = WheelLength(LinkedLoad(1)) Then
                                            disx = SaveShearPtMovRHS(w * 2 + (MovLdAnalPos(LinkedLoad(1)) + 1) * 2 + 2, n, 1)
                                        End If
                                        msg = Int(disx * 100 + 0.5) / 100
                                    End If
                                    Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                                    Printer.Write(msg)
                                Next
                                Printer.Print()
                                CheckPageNewComposite()
                                ' These three rows repeat the selection above with third index 2,
                                ' the shear-design result set.
                                Printer.Write("Neg moment at support-shear design(kNm/m)")
                                For n = 1 To NoofSpans + 1
                                    If n <= NoofSpans Then
                                        disx = -SaveNegMomLivePtLHS(u, n, 2)
                                        If MovingLoad(u) = True And Wheel(u) = False And LinkedLoad(2) <> u Then
                                            disx = -SaveNegMomPtMovLHS(w + 1, n, 2)
                                        End If
                                        If Wheel(u) = True Then
                                            If ThisWheelSpacing = WheelWidth(u) Then
                                                disx = -SaveNegMomPtMovLHS(w * 2 + 1, n, 2)
                                            ElseIf ThisWheelSpacing = WheelLength(u) Then
                                                disx = -SaveNegMomPtMovLHS(w * 2 + (MovLdAnalPos(u) + 1) * 2 + 1, n, 2)
                                            End If
                                        ElseIf LinkedLoad(2) = u Then
                                            If ThisWheelSpacing = WheelWidth(LinkedLoad(1)) Then
                                                disx = -SaveNegMomPtMovLHS(w * 2 + 2, n, 2)
                                            ElseIf ThisWheelSpacing = WheelLength(LinkedLoad(1)) Then
                                                disx = -SaveNegMomPtMovLHS(w * 2 + (MovLdAnalPos(LinkedLoad(1)) + 1) * 2 + 2, n, 2)
                                            End If
                                        End If
                                    Else
                                        disx = SaveNegMomLivePtRHS(u, n - 1, 2)
                                        If MovingLoad(u) = True And Wheel(u) = False And LinkedLoad(2) <> u Then
                                            disx = SaveNegMomPtMovRHS(w + 1, n - 1, 2)
                                        End If
                                        If Wheel(u) = True Then
                                            If ThisWheelSpacing = WheelWidth(u) Then
                                                disx = SaveNegMomPtMovRHS(w * 2 + 1, n - 1, 2)
                                            ElseIf ThisWheelSpacing = WheelLength(u) Then
                                                disx = SaveNegMomPtMovRHS(w * 2 + (MovLdAnalPos(u) + 1) * 2 + 1, n - 1, 2)
                                            End If
                                        ElseIf LinkedLoad(2) = u Then
                                            If ThisWheelSpacing = WheelWidth(LinkedLoad(1)) Then
                                                disx = SaveNegMomPtMovRHS(w * 2 + 2, n - 1, 2)
                                            ElseIf ThisWheelSpacing = WheelLength(LinkedLoad(1)) Then
                                                disx = SaveNegMomPtMovRHS(w * 2 + (MovLdAnalPos(LinkedLoad(1)) + 1) * 2 + 2, n - 1, 2)
                                            End If
                                        End If
                                    End If
                                    msg = Int(disx * 100 + 0.5) / 100
                                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                                    Printer.Write(msg)
                                Next
                                Printer.Print()
                                CheckPageNewComposite()
                                Printer.Write("Shear force LHS support-shear design (kN/m)")
                                For n = 1 To NoofSpans
                                    msg = Int(SaveShearLivePtLHS(u, n, 2) * 100 + 0.5) / 100
                                    If MovingLoad(u) = True And Wheel(u) = False And LinkedLoad(2) <> u Then
                                        msg = Int(SaveShearPtMovLHS(w + 1, n, 2) * 100 + 0.5) / 100
                                    End If
                                    If Wheel(u) = True Then
                                        If ThisWheelSpacing = WheelWidth(u) Then
                                            disx = SaveShearPtMovLHS(w * 2 + 1, n, 2)
                                        ElseIf ThisWheelSpacing = WheelLength(u) Then
                                            disx = SaveShearPtMovLHS(w * 2 + (MovLdAnalPos(u) + 1) * 2 + 1, n, 2)
                                        End If
                                        msg = Int(disx * 100 + 0.5) / 100
                                    ElseIf LinkedLoad(2) = u Then
                                        If ThisWheelSpacing = WheelWidth(LinkedLoad(1)) Then
                                            disx = SaveShearPtMovLHS(w * 2 + 2, n, 2)
                                        ElseIf ThisWheelSpacing = WheelLength(LinkedLoad(1)) Then
                                            disx = SaveShearPtMovLHS(w * 2 + (MovLdAnalPos(LinkedLoad(1)) + 1) * 2 + 2, n, 2)
                                        End If
                                        msg = Int(disx * 100 + 0.5) / 100
                                    End If
                                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                                    Printer.Write(msg)
                                Next
                                Printer.Print()
                                CheckPageNewComposite()
                                Printer.Write("Shear force RHS support-shear design (kN/m)")
                                For n = 1 To NoofSpans
                                    msg = Int(SaveShearLivePtRHS(u, n, 2) * 100 + 0.5) / 100
                                    If MovingLoad(u) = True And Wheel(u) = False And LinkedLoad(2) <> u Then
                                        msg = Int(SaveShearPtMovRHS(w + 1, n, 2) * 100 + 0.5) / 100
                                    End If
                                    If Wheel(u) = True Then
                                        If ThisWheelSpacing = WheelWidth(u) Then
                                            disx = SaveShearPtMovRHS(w * 2 + 1, n, 2)
                                        ElseIf ThisWheelSpacing = WheelLength(u) Then
                                            disx = SaveShearPtMovRHS(w * 2 + (MovLdAnalPos(u) + 1) * 2 + 1, n, 2)
                                        End If
                                        msg = Int(disx * 100 + 0.5) / 100
                                    ElseIf LinkedLoad(2) = u Then
                                        If ThisWheelSpacing = WheelWidth(LinkedLoad(1)) Then
                                            disx = SaveShearPtMovRHS(w * 2 + 2, n, 2)
                                        ElseIf ThisWheelSpacing = WheelLength(LinkedLoad(1)) Then
                                            disx = SaveShearPtMovRHS(w * 2 + (MovLdAnalPos(LinkedLoad(1)) + 1) * 2 + 2, n, 2)
                                        End If
                                        msg = Int(disx * 100 + 0.5) / 100
                                    End If
                                    Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                                    Printer.Write(msg)
                                Next
                                Printer.Print()
                                CheckPageNewComposite()
                                ' u is reassigned inside the enclosing For loop. A wheel hands
                                ' over to LinkedLoad(2) for a second block at the same position,
                                ' and the partner hands back to LinkedLoad(1) so the position can
                                ' advance. The For loop then carries on counting from whatever u
                                ' holds when both Do loops end.
                                If Wheel(u) = False Then
                                    LoadMoved = False
                                    If LinkedLoad(2) = u Then u = LinkedLoad(1)
                                Else
                                    ' For a wheel, an index from 1 to NoofPointloads hands over to
                                    ' LinkedLoad(2) and keeps the inner loop running. An index
                                    ' above NoofPointloads ends the inner loop and returns to
                                    ' LinkedLoad(1). So the partner is recognised either by not
                                    ' being a wheel or by lying past NoofPointloads.
                                    If u <= NoofPointloads Then
                                        LoadMoved = True
                                        u = LinkedLoad(2)
                                    Else
                                        LoadMoved = False
                                        u = LinkedLoad(1)
                                    End If
                                End If
                            Loop
                            ' Advance rules: a fixed load stops after one block. A moving load
                            ' steps w up to MovLdAnalPos. At the last position, a wheel in its
                            ' width orientation swaps to the length orientation and starts again
                            ' at w = 0; a wheel already in the length orientation, and any other
                            ' moving load, stops there.
                            If MovingLoad(u) = False Then
                                IncrementMovLoad = False
                            Else
                                ' w stops at MovLdAnalPos, the same count the audit pages use, so
                                ' this section also shows MovLdAnalPos + 1 positions per
                                ' orientation.
                                If w = MovLdAnalPos(u) Then
                                    ' When WheelWidth equals WheelLength this first test matches,
                                    ' so the walk ends without a turned pass. Example of a full
                                    ' walk: a moving wheel with MovLdAnalPos 2 and a partner that
                                    ' is not a wheel prints lead and partner blocks at three
                                    ' positions, then the same again turned, 12 blocks in all.
                                    If Wheel(u) = True And ThisWheelSpacing = WheelLength(u) Then
                                        EndMoving = True
                                        StartMoving = False
                                        IncrementMovLoad = False
                                        LoadMoved = False
                                    ElseIf Wheel(u) = True And ThisWheelSpacing = WheelWidth(u) Then
                                        ' Width and length swap places, so the spacing in the
                                        ' position formula becomes WheelLength. That value must
                                        ' match the WheelLength tests used when choosing the
                                        ' saved-result index, or the second block of results is
                                        ' never read.
                                        ThisWheelSpacing = WheelLength(u)
                                        ThisWheelLength = WheelWidth(u)
                                        PA(u) = StartPoint(u)
                                        ' Span arrays are rebuilt for the turned wheel at its
                                        ' start point before the first block of the new
                                        ' orientation prints.
                                        TryBendingShear = 2
                                        PTLocation()
                                        TryBendingShear = 1
                                        PTLocation()
                                        w = 0
                                        LoadMoved = True
                                    ElseIf Wheel(u) = False Then
                                        IncrementMovLoad = False
                                        EndMoving = True
                                        StartMoving = False
                                    End If
                                Else
                                    w = w + 1
                                    ' Same even spacing as the audit pages above, so position w
                                    ' here lines up with saved-result index w.
                                    PA(u) = StartPoint(u) + (EndPoint(u) - StartPoint(u) - ThisWheelSpacing) / MovLdAnalPos(u) * w
                                    TryBendingShear = 2
                                    PTLocation()
                                    TryBendingShear = 1
                                    PTLocation()
                                    LoadMoved = True
                                End If
                            End If
                        Loop

                    End If
                Next
            End If
        End If
        ' Blank lines and a page check separate the point-load effects from the dead-load section.
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        Printer.FontBold = True
        Printer.Write("Moments and shears due to uniformly distributed dead load")
        Printer.FontBold = False
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        '''''''''''''''''''''''''''DEAD LOADS
        System.Windows.Forms.Application.DoEvents()
        'check if cancel button pressed
        If ThisCancel = True Then Exit Sub
        MessageformForm.lblSubMessage.Text = "Generating moments and shears due to dead loads ...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        MessageformForm.Refresh()
        thisstep = thisstep + 1
        ' Total slab dead load per span. The loads section above splits the same value into
        ' superimposed load, deck weight and concrete.
        msg = "Slab dead loads (kPa)"
        Printer.Write(msg)
        For n = 1 To NoofSpans
            msg = Int(SlabDeadLoad2(n) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.Print()
        CheckPageNewComposite()
        ' Same support rule as the loads section, but these totals include the superimposed load.
        If BandBeam = YES Then
            msg = "Band beam dead loads (kPa)"
            Printer.Write(msg)
            For n = 1 To NoofSpans + 1
                If n <= NoofSpans Then
                    msg = Int(SlabDeadLoad1(n) * 100 + 0.5) / 100
                Else
                    msg = Int(SlabDeadLoad3(n - 1) * 100 + 0.5) / 100
                End If
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
        End If
        Printer.Write("Neg moment at support (kNm/m)")
        For n = 1 To NoofSpans + 1
            ' Dead-load totals are the sum of the per-span dead cases. The arrays named for live
            ' shear serve here as accumulators for dead shear. NegMomSlabGerman has 11 entries,
            ' covering up to 11 supports.
            NegMomSlabGerman(n) = 0
            If n <= NoofSpans Then
                MAXLIVELOADSHEARSLABLHS(n) = 0
                MAXLIVELOADSHEARSLABRHS(n) = 0
            End If
        Next
        ' Example for support 2: LHS values of -1.5 when span 1 is loaded and -2.0 when span 2 is
        ' loaded are negated and summed to 3.5.
        For TRY_Renamed = 1 To NoofSpans
            For n = 1 To NoofSpans
                ' LHS moments are negated while summing, and the last support's RHS moment is
                ' added as it stands, matching the sign handling of the unit-case rows.
                NegMomSlabGerman(n) = NegMomSlabGerman(n) - NegativeMomentDeadLoadLHS(TRY_Renamed, n)
                MAXLIVELOADSHEARSLABLHS(n) = MAXLIVELOADSHEARSLABLHS(n) + ShearForceDeadLoadLHS(TRY_Renamed, n)
                MAXLIVELOADSHEARSLABRHS(n) = MAXLIVELOADSHEARSLABRHS(n) + ShearForceDeadLoadRHS(TRY_Renamed, n)
            Next
            ' The last support collects only the RHS moment of the last span from each load case.
            NegMomSlabGerman(NoofSpans + 1) = NegMomSlabGerman(NoofSpans + 1) + NegativeMomentDeadLoadRHS(TRY_Renamed, NoofSpans)
        Next
        ' Totals are rounded half up to two decimals and placed on the support columns.
        For n = 1 To NoofSpans + 1
            disx = NegMomSlabGerman(n)
            msg = Int(disx * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Shear force LHS support (kN/m)")
        For n = 1 To NoofSpans
            msg = Int(MAXLIVELOADSHEARSLABLHS(n) * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Shear force RHS support (kN/m)")
        For n = 1 To NoofSpans

            msg = Int(MAXLIVELOADSHEARSLABRHS(n) * 100 + 0.5) / 100
            Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        ' Runs only when at least one point load is not live. TotalLiveLoads is only counted under
        ' this same AS and point-load condition.
        If DesignStandard = "AS" And NoofPointloads > 0 And NoofPointloads > TotalLiveLoads Then
            ' Recounted here because the earlier count belongs to the live block, which may not
            ' have run.
            NoofDeadLoads = 0
            For Ln = 1 To NoofPointloads
                If MovingLoad(Ln) = True Then
                    PA(Ln) = StartPoint(Ln)
                Else
                    PA(Ln) = xcoordinate(Ln)
                End If
                If LoadClass(Ln) = "Dead" Then NoofDeadLoads = NoofDeadLoads + 1
            Next
            ' Moving loads sit at their start points and fixed loads at xcoordinate, so the rows
            ' below use the same positions as the first live blocks.
            TryBendingShear = 2
            PTLocation()
            TryBendingShear = 1
            PTLocation()
            ' The dead point-load rows print only when at least one point load is classed Dead.
            If NoofDeadLoads > 0 Then
                'start loop
                For n = 1 To NoofSpans
                    ' All 10 columns are cleared because the packing below writes only as many
                    ' columns as each span has loads.
                    For k = 1 To 10
                        XDist1(n, k) = 0
                        XDist2(n, k) = 0
                    Next
                Next
                ' Starts at 1 so one row block prints even when no span has a dead load. It then
                ' becomes the largest dead-load count on any span.
                NoofDeadLoads = 1
                For n = 1 To NoofSpans
                    Dim NoofPtloadsSpanAdjust As Short
                    NoofPtloadsSpanAdjust = 0
                    ' Dead loads are packed from column 1, with the counter raised before each
                    ' write, so no blank slots are left between them.
                    For k1 = 1 To NoofPtloadonSpan(n)
                        If LoadClass(PtLdNo(n, k1)) = "Dead" Then
                            NoofPtloadsSpanAdjust = NoofPtloadsSpanAdjust + 1
                            XDist1(n, NoofPtloadsSpanAdjust) = PTLOnSpan(n, k1)
                            XDist2(n, NoofPtloadsSpanAdjust) = PtLPosOnSpan(n, k1)
                            PtLoadVal(n, NoofPtloadsSpanAdjust) = PointLoadValue(PtLdNo(n, k1))
                            MomWid(n, NoofPtloadsSpanAdjust) = MomWidth(n, k1)
                            ShearWid(n, NoofPtloadsSpanAdjust) = ShearWidth(n, k1)
                        End If
                    Next
                    ' Keeps the largest per-span dead-load count, which sets how many row blocks
                    ' print below.
                    If NoofPtloadsSpanAdjust > NoofDeadLoads Then
                        NoofDeadLoads = NoofPtloadsSpanAdjust
                    End If
                Next
                Printer.FontBold = True
                Printer.Write("Moments and shears due to point dead load")
                Printer.FontBold = False

                ' Each k prints load, shear-design load and position rows for the k-th dead load
                ' on every span. A span with fewer dead loads shows "-".
                For k = 1 To NoofDeadLoads
                    Printer.Print()
                    Printer.Print()
                    CheckPageNewComposite()
                    Printer.Write("Load - mom design (kN/m)")
                    For n = 1 To NoofSpans
                        ' Only a positive XDist1 counts as a load in this section.
                        If XDist1(n, k) > 0 Then
                            msg = Int(CSng(XDist1(n, k)) * 100 + 0.5) / 100
                        Else
                            msg = "-"
                        End If
                        Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next
                    Printer.Print()
                    CheckPageNewComposite()
                    Printer.Write("Load - shear design (kN/m)")
                    For n = 1 To NoofSpans
                        If XDist1(n, k) > 0 Then
                            ' Example: 8 kN/m with a moment width of 1200 and a shear width of 800
                            ' gives 8 * 1200 / 800 = 12.
                            If ShearWid(n, k) > 0 Then
                                msg = Int(CSng(XDist1(n, k) * MomWid(n, k) / ShearWid(n, k)) * 100 + 0.5) / 100
                            Else
                                msg = "-"
                            End If
                        Else
                            msg = "-"
                        End If
                        Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next
                    Printer.Print()
                    CheckPageNewComposite()
                    Printer.Write("Position of load (mm)")
                    For n = 1 To NoofSpans
                        ' Dead-load positions keep two decimals.
                        If XDist1(n, k) > 0 Then
                            msg = Int(CSng(XDist2(n, k)) * 100 + 0.5) / 100
                        Else
                            msg = "-"
                        End If
                        Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next
                Next
                'end of loop
                Printer.Print()
                CheckPageNewComposite()
                ' LHS values are negated and the last support's RHS value prints as stored,
                ' following the unit-case sign rule.
                Printer.Write("Neg moment at support - mom design(kNm/m)")
                For n = 1 To NoofSpans + 1
                    If n <= NoofSpans Then
                        ' Row 0 of the saved point-load arrays is what this section prints for the
                        ' dead point loads.
                        disx = -SaveNegMomLivePtLHS(0, n, 1)
                    Else
                        disx = SaveNegMomLivePtRHS(0, n - 1, 1)
                    End If
                    msg = Int(disx * 100 + 0.5) / 100
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                CheckPageNewComposite()
                Printer.Write("Shear force LHS support - mom design (kN/m)")
                For n = 1 To NoofSpans
                    ' Shears read row 0, with third index 1 for the moment-design rows and 2 for
                    ' the shear-design rows.
                    msg = Int(SaveShearLivePtLHS(0, n, 1) * 100 + 0.5) / 100
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                CheckPageNewComposite()
                Printer.Write("Shear force RHS support -  mom design (kN/m)")
                For n = 1 To NoofSpans
                    msg = Int(SaveShearLivePtRHS(0, n, 1) * 100 + 0.5) / 100
                    Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                CheckPageNewComposite()
                Printer.Write("Neg moment at support - shear design(kNm/m)")
                For n = 1 To NoofSpans + 1
                    If n <= NoofSpans Then
                        disx = -SaveNegMomLivePtLHS(0, n, 2)
                    Else
                        disx = SaveNegMomLivePtRHS(0, n - 1, 2)
                    End If
                    msg = Int(disx * 100 + 0.5) / 100
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                CheckPageNewComposite()
                Printer.Write("Shear force LHS support - shear design (kN/m)")
                For n = 1 To NoofSpans
                    msg = Int(SaveShearLivePtLHS(0, n, 2) * 100 + 0.5) / 100
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                CheckPageNewComposite()
                Printer.Write("Shear force RHS support -  shear design (kN/m)")
                For n = 1 To NoofSpans
                    msg = Int(SaveShearLivePtRHS(0, n, 2) * 100 + 0.5) / 100
                    Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                CheckPageNewComposite()
            End If
        End If
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        ''EFFECTS DUE TO PATTERN LOADS

        System.Windows.Forms.Application.DoEvents()
        'check if cancel button pressed
        If ThisCancel = True Then Exit Sub
        MessageformForm.lblSubMessage.Text = "Generating effects due to patterned live loads...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        MessageformForm.Refresh()
        thisstep = thisstep + 1

        ' The pattern-load combinations are printed by their own routine before this section.
        PrintingPatternLoadCombos()
        Printer.FontBold = True
        ' Under BS no progress step is counted for this section, and its heading speaks of
        ' unfactored total loads instead.
        If DesignStandard = "AS" Then
            System.Windows.Forms.Application.DoEvents()
            'check if cancel button pressed
            If ThisCancel = True Then Exit Sub
            msg = "Maximum moments and shears due to short term loads"
            MessageformForm.lblSubMessage.Text = "Generating effects due to short term loads...."
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            MessageformForm.Refresh()
            thisstep = thisstep + 1
        Else
            msg = "Maximum moments and shears due unfactored total loads"
        End If
        Printer.Write(msg)
        Printer.FontBold = False
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        Printer.FontUnderline = True
        If DesignStandard = "AS" Then
            Printer.Write("Short term live load")
        Else
            Printer.Write("Total load on all spans")
        End If
        Printer.FontUnderline = False
        Printer.Print()
        CheckPageNewComposite()
        If DesignStandard = "AS" Then
            Printer.Write("Short term udl on span (kPa)")
        Else
            Printer.Write("Total load on span (kPa)")
        End If
        For n = 1 To NoofSpans
            If DesignStandard = "AS" Then
                ' AS short-term load is dead load plus ShortTermFac times imposed load. Example:
                ' 4.0 + 0.7 * 3.0 = 6.1 kPa. BS shows dead load plus the full imposed load.
                msg = SlabDeadLoad2(n) + ShortTermFac(n) * ImposedLoad(n)
            Else
                ' BS example: 4.0 + 3.0 prints 7.
                msg = SlabDeadLoad2(n) + ImposedLoad(n)
            End If
            msg = Int(CDbl(msg) * 100 + 0.5) / 100
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        ' The band beam row uses the support columns and the short-term factor of the adjoining
        ' spans.
        If BandBeam = YES Then
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Short term udl on band beam (kPa)")
            ' End supports take the one adjacent band. An interior support takes the larger of the
            ' left band of span n and the right band of span n - 1. Example: 8.2 and 7.9 give 8.2.
            For n = 1 To NoofSpans + 1
                If n <= NoofSpans Then
                    msg = SlabDeadLoad1(n) + ShortTermFac(n) * ImposedLoad(n)
                End If
                If n = NoofSpans + 1 Then
                    msg = SlabDeadLoad3(n - 1) + ShortTermFac(n - 1) * ImposedLoad(n - 1)
                End If
                If n > 1 And n < NoofSpans + 1 Then
                    If SlabDeadLoad3(n - 1) + ShortTermFac(n - 1) * ImposedLoad(n - 1) > CDbl(msg) Then
                        msg = SlabDeadLoad3(n - 1) + ShortTermFac(n - 1) * ImposedLoad(n - 1)
                    End If
                End If
                msg = Int(CDbl(msg) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
        End If
        ' The short-term point-load table prints only for AS with point loads. Otherwise a single
        ' blank line keeps the spacing.
        If DesignStandard = "AS" And NoofPointloads > 0 Then
            For k1 = 1 To NoofPointloads
                ' Every point load is put back, fixed loads at xcoordinate and moving loads at
                ' StartPoint. ThisWheelSpacing and ThisWheelLength end up holding the values of
                ' the last wheel in the list.
                PA(k1) = xcoordinate(k1)
                If MovingLoad(k1) = True Then PA(k1) = StartPoint(k1)
                If Wheel(k1) = True Then
                    ThisWheelSpacing = WheelWidth(k1)
                    ThisWheelLength = WheelLength(k1)
                End If
            Next
            ' Called once without setting TryBendingShear, so it runs in whichever mode the
            ' earlier sections left.
            PTLocation()
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Short term point loads (kN/m)")
            ' At least one row; otherwise the largest number of loads on any span.
            NoofPtloads = 1
            For n = 1 To NoofSpans
                ' Example: spans carrying 2, 3 and 1 loads give 3 rows. A slot whose PtLdNo is not
                ' above zero prints "-".
                If NoofPtloadonSpan(n) > NoofPtloads Then
                    NoofPtloads = NoofPtloadonSpan(n)
                End If
            Next
            For k1 = 1 To NoofPtloads
                For n = 1 To NoofSpans
                    ' A PtLdNo above zero marks an occupied slot. Dead loads are shown unfactored,
                    ' while live loads and the linked partner are scaled by the ShortTermFac of
                    ' their span.
                    If PtLdNo(n, k1) > 0 Then
                        If LoadClass(PtLdNo(n, k1)) = "Dead" Then
                            msg = Int(CSng(PTLOnSpan(n, k1) * 1) * 100 + 0.5) / 100
                        ElseIf LoadClass(PtLdNo(n, k1)) = "Live" Or PtLdNo(n, k1) = LinkedLoad(2) Then
                            ' Example: 10 kN/m with a ShortTermFac of 0.7 prints 7.
                            msg = Int(CSng(PTLOnSpan(n, k1) * ShortTermFac(n)) * 100 + 0.5) / 100
                        End If
                    Else
                        msg = "-"
                    End If
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                CheckPageNewComposite()
            Next
        Else
            Printer.Print()
            CheckPageNewComposite()
        End If
        If DesignStandard = "AS" Then
            Printer.Write("Max neg moment at support (kNm/m)")
        Else
            Printer.Write("Neg moment at support (kNm/m)")
        End If
        ' Supports 1 to NoofSpans take LHS values, and only the last support takes the RHS value
        ' of the last span.
        For n = 1 To NoofSpans + 1
            If n <= NoofSpans Then
                If DesignStandard = "AS" Then
                    disx = MaxSlabNegMomShortTermLHS(n)
                Else
                    ' BS results are read from row 3 + NoofSpans, the same row the AS long-term
                    ' section reads below.
                    disx = NegMomSlabLHS(3 + NoofSpans, n)
                End If
            End If
            If n = NoofSpans + 1 Then
                If DesignStandard = "AS" Then
                    ' The maximum arrays are signed the other way from the unit-case rows: LHS
                    ' values print as stored and the last support's RHS value is negated. Keep
                    ' each array's own sign handling when editing.
                    disx = -MaxSlabNegMomShortTermRHS(n - 1)
                Else
                    disx = -NegMomSlabRHS(3 + NoofSpans, n - 1)
                End If
            End If
            msg = Int(CSng(disx) * 100 + 0.5) / 100
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.Print()
        CheckPageNewComposite()
        msg = "Shear force LHS support (kN/m)"
        Printer.Write(msg)
        For n = 1 To NoofSpans
            ' AS reads the short-term maximum arrays. BS reads row 3 + NoofSpans of the combined
            ' arrays.
            If DesignStandard = "AS" Then
                msg = Int(CSng(MaxSlabShearShortTermLHS(n)) * 100 + 0.5) / 100
            Else
                msg = Int(ShearSlabLHS(3 + NoofSpans, n) * 100 + 0.5) / 100
            End If
            Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.Print()
        CheckPageNewComposite()
        msg = "Shear force RHS support (kN/m)"
        Printer.Write(msg)
        For n = 1 To NoofSpans
            If DesignStandard = "AS" Then
                msg = Int(CSng(MaxSlabShearShortTermRHS(n)) * 100 + 0.5) / 100
            Else
                msg = Int(ShearSlabRHS(3 + NoofSpans, n) * 100 + 0.5) / 100
            End If
            Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        ' The positive moment and its position print only under AS.
        If DesignStandard = "AS" Then
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Max positive moment in span (kNm/m)")
            For n = 1 To NoofSpans
                If DesignStandard = "AS" Then
                    msg = MaxSlabPosMomShortTerm(n)
                Else
                    msg = PosMomSlab(3 + NoofSpans, n)
                End If
                msg = Int(CDbl(msg) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Position of max pos mom from LHS support(m)")
            For n = 1 To NoofSpans
                ' PosMomPostn is rounded to two decimals like the moment above it.
                msg = PosMomPostn(n)
                msg = Int(CDbl(msg) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
        End If
        ' The full unfactored live load case prints only for AS Amended with FlexCrackControl 1.
        ' The same condition adds the flexural crack control results later.
        If DesignStandard = "AS" And Standard = "Amended" And FlexCrackControl = 1 Then
            Printer.Print()
            Printer.Print()
            CheckPageNewComposite()
            Printer.FontUnderline = True
            Printer.Write("Full unfactored live load")
            Printer.FontUnderline = False
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Unfactored udl on span (kPa)")
            For n = 1 To NoofSpans
                ' A factor of 1 gives dead load plus the whole imposed load, so 4.0 + 3.0 prints
                ' 7.
                msg = SlabDeadLoad2(n) + 1 * ImposedLoad(n)
                msg = Int(CDbl(msg) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            If BandBeam = YES Then
                Printer.Print()
                CheckPageNewComposite()
                Printer.Write("Unfactored udl on band beam (kPa)")
                For n = 1 To NoofSpans + 1
                    If n <= NoofSpans Then
                        msg = SlabDeadLoad1(n) + 1 * ImposedLoad(n)
                    End If
                    If n = NoofSpans + 1 Then
                        msg = SlabDeadLoad3(n - 1) + 1 * ImposedLoad(n - 1)
                    End If
                    If n > 1 And n < NoofSpans + 1 Then
                        If SlabDeadLoad3(n - 1) + ShortTermFac(n - 1) * ImposedLoad(n - 1) > CDbl(msg) Then
                            msg = SlabDeadLoad3(n - 1) + 1 * ImposedLoad(n - 1)
                        End If
                    End If
                    msg = Int(CDbl(msg) * 100 + 0.5) / 100
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
            End If
            Printer.Print()
            CheckPageNewComposite()
            If DesignStandard = "AS" And NoofPointloads > 0 Then
                For k1 = 1 To NoofPointloads
                    PA(k1) = xcoordinate(k1)
                    If MovingLoad(k1) = True Then PA(k1) = StartPoint(k1)
                    If Wheel(k1) = True Then
                        ThisWheelSpacing = WheelWidth(k1)
                        ThisWheelLength = WheelLength(k1)
                    End If
                Next
                ' PTLocation runs once here, in whatever mode the previous section left.
                PTLocation()
                Printer.Write("Unfactored point loads (kN/m)")
                NoofPtloads = 1
                For n = 1 To NoofSpans
                    If NoofPtloadonSpan(n) > NoofPtloads Then
                        NoofPtloads = NoofPtloadonSpan(n)
                    End If
                Next
                For k1 = 1 To NoofPtloads
                    For n = 1 To NoofSpans
                        If PtLdNo(n, k1) > 0 Then
                            If LoadClass(PtLdNo(n, k1)) = "Dead" Then
                                ' Both classes print unfactored, times 1.
                                msg = Int(CSng(PTLOnSpan(n, k1) * 1) * 100 + 0.5) / 100
                            ElseIf LoadClass(PtLdNo(n, k1)) = "Live" Or PtLdNo(n, k1) = LinkedLoad(2) Then
                                msg = Int(CSng(PTLOnSpan(n, k1) * 1) * 100 + 0.5) / 100
                            End If
                        Else
                            msg = "-"
                        End If
                        Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next
                    Printer.Print()
                    CheckPageNewComposite()
                Next
            End If
            Printer.Write("Max neg moment at support (kNm/m)")
            For n = 1 To NoofSpans + 1
                If n <= NoofSpans Then
                    ' These arrays hold the results printed under the full unfactored heading,
                    ' apart from the short-term maxima above. The sign rule is the same.
                    disx = MaxSlabNegMomShortTerm1LHS(n)
                End If
                If n = NoofSpans + 1 Then
                    disx = -MaxSlabNegMomShortTerm1RHS(n - 1)
                End If
                msg = Int(CSng(disx) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            msg = "Shear force LHS support (kN/m)"
            Printer.Write(msg)
            For n = 1 To NoofSpans
                msg = Int(CSng(MaxSlabShearShortTerm1LHS(n)) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            msg = "Shear force RHS support (kN/m)"
            Printer.Write(msg)
            For n = 1 To NoofSpans
                msg = Int(CSng(MaxSlabShearShortTerm1RHS(n)) * 100 + 0.5) / 100
                Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Max positive moment in span (kNm/m)")
            For n = 1 To NoofSpans
                msg = MaxSlabPosMomShortTerm1(n)
                msg = Int(CDbl(msg) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
        End If
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        ''EFFECTS DUE TO LONG TERM EFFECTS

        If DesignStandard = "AS" Then
            ' The long-term section prints only under AS.
            Printer.FontBold = True
            System.Windows.Forms.Application.DoEvents()
            'check if cancel button pressed
            If ThisCancel = True Then Exit Sub
            MessageformForm.lblSubMessage.Text = "Generating effects due to long term deflection loads"
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            MessageformForm.Refresh()
            thisstep = thisstep + 1
            msg = "Moments, shears and deflections due to long term deflection loads"
            Printer.Write(msg)
            Printer.FontBold = False
            Printer.Print()
            Printer.Print()
            CheckPageNewComposite()
            Printer.FontUnderline = True
            Printer.Write("Long term loads on all spans")
            Printer.Print()
            Printer.FontUnderline = False
            CheckPageNewComposite()
            Printer.Write("Long term udl on span (kPa)")
            For n = 1 To NoofSpans
                ' FdefSlab2 is the long-term load on the span, rounded to two decimals.
                msg = FdefSlab2(n)
                msg = Int(CDbl(msg) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            If BandBeam = YES Then
                Printer.Write("Long term udl on band beam (kPa)")
                For n = 1 To NoofSpans + 1
                    If n <= NoofSpans Then
                        ' The band beam row takes FdefSlab1 for the left band of span n and
                        ' FdefSlab3 for the right band.
                        msg = FdefSlab1(n)
                    End If
                    If n = NoofSpans + 1 Then
                        msg = FdefSlab3(n - 1)
                    End If
                    ' n <= NoofSpans leaves out the last support, which takes only the right band
                    ' of the last span.
                    If n > 1 And n <= NoofSpans Then
                        If FdefSlab3(n - 1) > CDbl(msg) Then
                            msg = FdefSlab3(n - 1)
                        End If
                    End If
                    msg = Int(CDbl(msg) * 100 + 0.5) / 100
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
                Printer.Print()
                CheckPageNewComposite()
            End If
            If DesignStandard = "AS" And NoofPointloads > 0 Then
                For k1 = 1 To NoofPointloads
                    ' Load positions are reset as in the short-term section before PTLocation
                    ' rebuilds the span arrays.
                    PA(k1) = xcoordinate(k1)
                    If MovingLoad(k1) = True Then PA(k1) = StartPoint(k1)
                    If Wheel(k1) = True Then
                        ThisWheelSpacing = WheelWidth(k1)
                        ThisWheelLength = WheelLength(k1)
                    End If
                Next
                PTLocation()
                Printer.Write("Long term point loads (kN/m)")
                NoofPtloads = 1
                For n = 1 To NoofSpans
                    If NoofPtloadonSpan(n) > NoofPtloads Then
                        NoofPtloads = NoofPtloadonSpan(n)
                    End If
                Next
                For k1 = 1 To NoofPtloads
                    For n = 1 To NoofSpans
                        If PtLdNo(n, k1) > 0 Then
                            If LoadClass(PtLdNo(n, k1)) = "Dead" Then
                                If SlabDefCriterion(n) = "Total" Then
                                    ' Long-term dead point load is (1 + kcs) times the load under
                                    ' the Total criterion, or kcs times it under Incremental. Live
                                    ' and partner loads take ShortTermFac + kcs * LongTermFac.
                                    ' Example with 10 kN/m, kcs 2 and factors 0.7 and 0.4: dead
                                    ' Total gives 30, Incremental gives 20, and live gives 15.
                                    msg = Int(PTLOnSpan(n, k1) * (1 + kcs(n)) * 100 + 0.5) / 100
                                Else
                                    msg = Int(PTLOnSpan(n, k1) * kcs(n) * 100 + 0.5) / 100
                                End If
                            ElseIf LoadClass(PtLdNo(n, k1)) = "Live" Or PtLdNo(n, k1) = LinkedLoad(2) Then
                                msg = Int(PTLOnSpan(n, k1) * (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * 100 + 0.5) / 100
                            End If
                        Else
                            msg = "-"
                        End If
                        Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                        Printer.Write(msg)
                    Next
                    Printer.Print()
                    CheckPageNewComposite()
                Next
            End If
            Printer.Write("Effective I value of slab (10^8 mm4/m)")
            For n = 1 To NoofSpans
                msg = ISlab2(n) / 100000000
                msg = Int(CDbl(msg) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            If BandBeam = YES Then
                Printer.Print()
                CheckPageNewComposite()
                Printer.Write("I value of band beams (10^8 mm4/m)")
                For n = 1 To NoofSpans + 1
                    If n <= NoofSpans Then
                        msg = ISlab1(n) / 100000000
                    Else
                        ' The last support takes the right-band value of the last span.
                        msg = ISlab3(n - 1) / 100000000
                    End If
                    msg = Int(CDbl(msg) * 100 + 0.5) / 100
                    Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                    Printer.Write(msg)
                Next
            End If
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Neg moment at support (kNm/m)")
            For n = 1 To NoofSpans + 1
                If n <= NoofSpans Then
                    ' Reads row 3 + NoofSpans of the combined arrays. LHS values print as stored
                    ' and the last support's RHS value is negated.
                    disx = NegMomSlabLHS(3 + NoofSpans, n)
                End If
                If n = NoofSpans + 1 Then
                    disx = -NegMomSlabRHS(3 + NoofSpans, n - 1)
                End If
                msg = Int(CSng(disx) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            msg = "Shear force LHS support (kN/m)"
            Printer.Write(msg)
            For n = 1 To NoofSpans
                msg = Int(ShearSlabLHS(3 + NoofSpans, n) * 100 + 0.5) / 100
                Printer.CurrentX = 40 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            msg = "Shear force RHS support (kN/m)"
            Printer.Write(msg)
            For n = 1 To NoofSpans
                msg = Int(ShearSlabRHS(3 + NoofSpans, n) * 100 + 0.5) / 100
                Printer.CurrentX = 45 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Max deflection in span (mm)")
            For n = 1 To NoofSpans
                ' The maximum and minimum deflections are both rounded to two decimals.
                msg = MaxSlabDef(n)
                msg = Int(CDbl(msg) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            CheckPageNewComposite()
            Printer.Write("Min deflection in span (mm)")
            For n = 1 To NoofSpans
                msg = MinSlabDef(n)
                msg = Int(CDbl(msg) * 100 + 0.5) / 100
                Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
                Printer.Write(msg)
            Next
            Printer.Print()
            Printer.Print()
            CheckPageNewComposite()
        End If
        ' Same full-width separator as the one before the analysis results.
        For n = 1 To 185
            Printer.Write("*")
        Next
        Printer.Print()

        CheckPageNewComposite()
        Printer.FontBold = True
        System.Windows.Forms.Application.DoEvents()
        'check if cancel button pressed
        If ThisCancel = True Then Exit Sub
        ''''''''''''''''''''''CHECK REINFORCEMENT CAPACITIES##############
        Printer.Write("DESIGN RESULTS")
        MessageformForm.lblSubMessage.Text = "Generating design results...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        MessageformForm.Refresh()
        thisstep = thisstep + 1
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        Printer.FontBold = True
        Printer.FontUnderline = True
        If DesignStandard = "AS" Then
            msg = "Design for Strength Limit State"
        Else
            msg = "Design for Ultimate Limit State"
        End If
        Printer.Write(msg)
        Printer.FontUnderline = False
        Printer.Print()
        Printer.Print()
        System.Windows.Forms.Application.DoEvents()
        'check if cancel button pressed
        If ThisCancel = True Then Exit Sub
        MessageformForm.lblSubMessage.Text = "Generating positive moment design results ...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        MessageformForm.Refresh()
        thisstep = thisstep + 1
        CheckPageNewComposite()
        If DesignStandard = "AS" Then
            msg = "Design for Positive Moment Capacity using Partial Shear Connection Theory"
        Else
            msg = "Design for Max Positive Moment Capacity assuming Full Shear Connection"
        End If
        Printer.Write(msg)
        Printer.Print()
        Printer.FontBold = False
        CheckPageNewComposite()
        Printer.FontBold = True
        Printer.Write("NOTE: Checks carried out within slab sections where decking present only.")
        Printer.Print()
        Printer.Print()
        Printer.FontBold = False
        CheckPageNewComposite()
        Printer.FontBold = True
        Printer.Write("     Positive reo must be provided at all other sections where required.")
        Printer.Print()
        Printer.FontBold = False
        Printer.Print()
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Total decking area (mm2/m)")
        For n = 1 To NoofSpans
            ' Decking area is 1620 times BMT, to one decimal: a BMT of 0.75 gives 1215.
            msg = Int(1620 * BMT * 10 + 0.5) / 10
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.Print()
        CheckPageNewComposite()
        Printer.Write("Yield strength of decking (MPa)")
        For n = 1 To NoofSpans
            ' A fixed figure printed in every span column.
            msg = 550
            Printer.CurrentX = 42.5 + (n - 1) * 5 - Printer.TextWidth(msg) / 2
            Printer.Write(msg)
        Next
        Printer.Print()
        CheckPageNewComposite()

        If DesignStandard = "AS" Then
            ' The positive-moment design rows come from the routine for the chosen standard.
            PrintingSlabPosMomResultsAS()
        Else
            PrintingSlabPosMomResultsBS()
        End If

        System.Windows.Forms.Application.DoEvents()
        'check if cancel button pressed
        If ThisCancel = True Then Exit Sub
        MessageformForm.lblSubMessage.Text = "Generating negative moment design results...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        MessageformForm.Refresh()
        thisstep = thisstep + 1

        ' The negative-moment rows come from one routine for both standards.
        PrintingSlabNegMomResults()

        ' Crack control results print under the same condition as the full unfactored live load
        ' case above.
        If DesignStandard = "AS" And Standard = "Amended" And FlexCrackControl = 1 Then
            System.Windows.Forms.Application.DoEvents()
            'check if cancel button pressed
            If ThisCancel = True Then Exit Sub
            MessageformForm.lblSubMessage.Text = "Generating flexural crack control results...."
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            MessageformForm.Refresh()
            thisstep = thisstep + 1

            PrintingSlabFlexCrackControlResults()
        End If
        System.Windows.Forms.Application.DoEvents()
        'check if cancel button pressed
        If ThisCancel = True Then Exit Sub
        MessageformForm.lblSubMessage.Text = "Generating shear design results...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        MessageformForm.Refresh()
        thisstep = thisstep + 1

        ' The shear design rows come from one routine for both standards.
        PrintingSlabShearResults()
        If DesignStandard = "AS" Then
            System.Windows.Forms.Application.DoEvents()
            'check if cancel button pressed
            If ThisCancel = True Then Exit Sub
            MessageformForm.lblSubMessage.Text = "Generating deflection results...."
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            MessageformForm.Refresh()
            thisstep = thisstep + 1

            PrintSlabDefAS()
        Else
            ' BS deflection results have no progress step of their own.
            PrintSlabDefBS()
        End If
        ' The shrinkage mesh and fire sections are always called; only the fire progress step
        ' depends on FireResPeriod.
        PrintingShrinkageMesh()
        ''''''FIRE DESIGN
        If FireResPeriod > 0 Then
            System.Windows.Forms.Application.DoEvents()
            'check if cancel button pressed
            If ThisCancel = True Then Exit Sub
            MessageformForm.lblSubMessage.Text = "Generating fire design results...."
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            MessageformForm.Refresh()
            thisstep = thisstep + 1
        End If
        PrintFireAudit()
        ''''''END
        Printer.Print()
        ' The closing page check uses CheckPageNewFmwk, not CheckPageNewComposite.
        CheckPageNewFmwk()
        Printer.FontBold = True
        ' Sixty asterisks on each side of the closing title.
        For n = 1 To 60
            Printer.Write("*")
        Next
        ' The closing title sits between two runs of 60 asterisks.
        Printer.Write("  END OF COMPOSITE SLAB DESIGN AUDIT TRAIL  ")
        For n = 1 To 60
            Printer.Write("*")
        Next
        Printer.Print()
        ' The footer with the page number closes the last page before cleanup.
        PrintingFooterPageNo()

100:
        ' Cleanup, reached when the report completes: close the progress form, finish the
        ' document, stop the preview thread and restore the cursor.
        MessageformForm.Close()
        ' EndDoc releases the finished document, and the preview thread is stopped after it.
        Printer.EndDoc()
        PreviewMaximizeThread.Abort()
        ' Only the host form that received the wait cursor is set back to Arrow.
        If thisform Is CompAnalOutputForm Then
            CompAnalOutputForm.Cursor = Cursors.Arrow
        ElseIf thisform Is CompDesignForm Then
            CompDesignForm.Cursor = Cursors.Arrow
        End If
        Exit Sub

Err1:
        ' Only an error whose message text equals "Cancel was selected." is treated as a user
        ' cancel and leaves quietly. Any other error is shown and the project is saved.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        ' The error text is shown first and the advice message second, before the save runs.
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        ' Runs after both messages have been dismissed.
        Call SaveProject()

        Exit Sub

    End Sub



    ''' <summary>
    ''' Page-by-page (PrintPage) form of PrintingCompSlabAudit, called once a page by pdoc_PrintPage.
    ''' PrintLineFile 10000 starts it (message form, analysis, design, header), 10010 marks its own rows,
    ''' resumed at AuditFileResume; the sections with a page-by-page form print through it in their
    ''' PrintLineFile ranges (11010-15450). Leaves with ThisNewPage when the page is full.
    ''' </summary>
    Public Sub PrintingCompSlabAuditFile(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Locals are created fresh on every page call, so nothing in them carries over between
        ' pages. Every derived value is rebuilt from module state before it is used on each pass.
        Dim disx As Single
        Dim TotalLiveLoads As Short
        Dim LoadCount(10) As Short
        Dim IValueMsg As String
        Dim NegMomSlabGerman(11) As Single, MAXLIVELOADSHEARSLABLHS(10) As Single, MAXLIVELOADSHEARSLABRHS(10) As Single
        Dim G1(10), G2(10), G3(10) As Single
        Dim XDist1(10, 10), XDist2(10, 10) As Single
        Dim PtInLoadClass(10, 10) As String
        Dim MomWid(10, 10), ShearWid(10, 10), PtLoadVal(10, 10) As Single
        ' u, w, k and k1 start at 0 on each call and are set by the loops that use them.
        Dim u, w, k, k1 As Short
        Dim NoofDeadLoads, NoofPtloads As Short
        Dim IncrementMovLoad, LoadMoved As Boolean
        ' True only on the first page call, while PrintLineFile still holds 10000. Later calls
        ' find PrintLineFile moved on and skip the set-up block.
        Dim AuditFileHeader As Boolean = (PrintLineFile = 10000)

        On Error GoTo Err1
        ' Set-up that runs once per report: progress form, analysis and design. Later page calls
        ' print from the module state these leave behind.
        If AuditFileHeader Then
            ' The same step total as PrintingCompSlabAudit. It is set only here, so later pages
            ' keep it.
            MaxSteps = 20
            If NoofPointloads = 0 Then MaxSteps = MaxSteps - 1
            If FireResPeriod = 0 Then MaxSteps = MaxSteps - 1
            If FlexCrackControl = 0 Or FlexCrackControl = 2 Then MaxSteps = MaxSteps - 1
            thisstep = 1
            InitializeMessageForm = False
            If MessageformForm Is Nothing Then
            Else
                MessageformForm = Nothing
            End If
            ' The form is built on the first page only. Later page calls write to the same form's
            ' labels.
            MessageformForm = New MessageForm
            MessageformForm.Cursor = Cursors.WaitCursor
            MessageformForm.Height = MessageformForm.Panel1.Height
            MessageformForm.lblSubMessage2.Visible = True
            MessageformForm.BtnCancel.Visible = True
            MessageformForm.Width = MessageformForm.Panel1.Width
            System.Windows.Forms.Application.DoEvents()
            ' thisform is local to this block, so this sub sets no wait cursor on the host and
            ' restores none.
            Dim thisform
            thisform = New System.Object
            If Not CompDesignForm Is Nothing AndAlso CompDesignForm.Visible = True Then
                thisform = CompDesignForm
            Else
                If Not CompAnalOutputForm Is Nothing Then
                    If CompAnalOutputForm.Visible = True Then
                        thisform = CompAnalOutputForm
                    End If
                End If
            End If
            ' Centring needs a visible host form for the late-bound members, as in
            ' PrintingCompSlabAudit.
            MessageformForm.Location = New System.Drawing.Point(thisform.location.x + (thisform.width / 2) - (MessageformForm.Width / 2), thisform.location.y + (thisform.height / 2) - (MessageformForm.Height / 2))

            MessageformForm.lblMessage.Text = "Please wait while audit report is prepared ...."
            MessageformForm.lblSubMessage.Visible = True
            System.Windows.Forms.Application.DoEvents()
            MessageformForm.Show()
            System.Windows.Forms.Application.DoEvents()
            MessageformForm.Refresh()
            System.Windows.Forms.Application.DoEvents()

            MessageformForm.lblMessage.Visible = True
            System.Windows.Forms.Application.DoEvents()

            System.Windows.Forms.Application.DoEvents()
            ' A cancel on the first page leaves before the analysis runs.
            If ThisCancel = True Then Exit Sub
            AuditPrint = True

            MessageformForm.lblSubMessage.Text = "Analysing slab system ..."
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            MessageformForm.Refresh()
            thisstep = thisstep + 1
            ' Analysis and design run only on the first page call, and every later page reuses
            ' their results.
            AnalyseSlab()

            If DesignStandard = "AS" Then
                System.Windows.Forms.Application.DoEvents()
                If ThisCancel = True Then Exit Sub
                MessageformForm.lblSubMessage.Text = "Design of slab system ..."
                MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
                MessageformForm.Refresh()
                thisstep = thisstep + 1
                SlabDesignAS()
            Else
                SlabDesignBS()
            End If
            System.Windows.Forms.Application.DoEvents()
            ' Cancel is tested again after design. The page markers below are not set if the call
            ' leaves here.
            If ThisCancel = True Then Exit Sub


            ' AuditPrint is cleared before any body row is produced.
            AuditPrint = False
            ' PrintLineFile 10010 marks the report body, so the next call skips this block.
            ' AuditFileResume starts at 0 for the first page.
            PrintLineFile = 10010
            AuditFileResume = 0
        End If
        ' Runs on every page call. Once the stored weight is non-zero and blocks exist, it is
        ' kept. Without blocks the same constants are picked again, giving the same value on each
        ' pass.
        If NoofBlocks = 0 Or SelfwtDeck = 0 Then
            If BMT = 0.6 Then
                SelfwtDeck = 0.007957872 * 10
                If DesignStandard = "BS" Then SelfwtDeck = 0.007761672 * 10
            ElseIf BMT = 0.75 Then
                SelfwtDeck = 0.00994734 * 10
                If DesignStandard = "BS" Then SelfwtDeck = 0.00970209 * 10
            ElseIf BMT = 0.9 Then
                SelfwtDeck = 0.01181124 * 10
                If DesignStandard = "BS" Then SelfwtDeck = 0.0115758 * 10
            Else
                SelfwtDeck = 0.01305711 * 10
                If DesignStandard = "BS" Then SelfwtDeck = 0.01282167 * 10
            End If
            If RibAttach = YES Then SelfwtDeckPlus = 0.03561575
        End If

        ' Recomputed on every pass because G1 to G3 are locals, and the I-value rows read them.
        For n = 1 To NoofSpans
            If BandBeam = YES Then
                G1(n) = 1000 / 12 * (BandBeamDepth(n)) ^ 3
                G2(n) = 1000 / 12 * (SlabDepth(n)) ^ 3
                G3(n) = 1000 / 12 * (BandBeamDepth(n + 1)) ^ 3
            Else
                G1(n) = 1000 / 12 * (SlabDepth(n)) ^ 3
                G2(n) = 1000 / 12 * (SlabDepth(n)) ^ 3
                G3(n) = 1000 / 12 * (SlabDepth(n)) ^ 3
            End If
        Next
        ' Called on each pass once the derived values exist and before the first body row.
        AuditFileStart()


        System.Windows.Forms.Application.DoEvents()
        If ThisCancel = True Then Exit Sub
        MessageformForm.lblSubMessage.Text = "Generating span data...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        MessageformForm.Refresh()
        ' thisstep advances only at progress points where AuditFileLine has reached
        ' AuditFileResume. Points before that line, reached again when a later page call runs the
        ' body from the top, leave the count alone. On the first page AuditFileResume is 0, so
        ' every step counts.
        If AuditFileLine >= AuditFileResume Then thisstep += 1
        MsgStatus = "COMPOSITE SLAB ANALYSIS AND DESIGN (CONTINUED)"
        ' The header with supports is drawn only on the first page.
        If AuditFileHeader Then PrintingHeaderwithSupportsFile(sender, e)
        AuditFilePrint(e)
        AuditFilePrint(e)
        ' Every AuditFilePageFull test is an exit point. When it returns True this call ends, and
        ' the next page call starts again from the top of the sub.
        If AuditFilePageFull(sender, e) Then Exit Sub
        ' Formatting is set through AuditFileBold, AuditFileSize and AuditFileX rather than
        ' through Printer properties, and each AuditFileWrite call is passed e.
        AuditFileBold = True
        AuditFileSize = 12
        AuditFileX = 7.5
        ' Main title of the body, in 12 point bold.
        AuditFileWrite(e, "COMPOSITE SLAB ANALYSIS AND DESIGN RESULTS")
        AuditFilePrint(e)
        AuditFileBold = False
        AuditFilePrint(e)
        AuditFileX = 7.5
        AuditFileSize = 10
        AuditFileWrite(e, "Design per metre width of slab unless stated otherwise")
        AuditFilePrint(e)
        AuditFileX = 7.5
        AuditFileX = 7.5
        If DesignStandard = "AS" Then
            If Standard = "Amended" Then
                msg = "Design according to Australian Standards - AS3600:2001 including Amendments 1 and 2"
            End If
            If Standard = "Current" Then
                msg = "Design according to Australian Standards - AS3600:1994"
            End If
        End If
        If DesignStandard = "BS" Then msg = "Design according to British Standards"
        AuditFileWrite(e, msg)
        AuditFilePrint(e)
        AuditFileX = 7.5
        ' As in PrintingCompSlabAudit, this note prints only for AS with point loads.
        If NoofPointloads > 0 And DesignStandard = "AS" Then
            AuditFileX = 7.5
            AuditFileSize = 10
            AuditFileWrite(e, "Effective slab widths and punching shear perimeters for point load design determined from BS5950:Part 4:1994")
            AuditFilePrint(e)
            AuditFileX = 7.5
        End If
        AuditFileSize = 10
        If MomRedist = YES Then
            msg = "Redistribution of negative moments allowed"
        Else
            msg = "No redistribution of negative moments considered"
        End If
        AuditFileWrite(e, msg)
        AuditFilePrint(e)
        AuditFileX = 7.5
        AuditFileSize = 10
        AuditFileWrite(e, "Exposure condition - " & Exposure)
        AuditFilePrint(e)
        AuditFileX = 7.5
        AuditFileSize = 10
        ' The AS-only statements follow the same conditions as in PrintingCompSlabAudit.
        If DesignStandard = "AS" Then
            If Standard = "Amended" Then
                msg = "Location of building - "
                If ThisLocation = 1 Then msg = msg & "Sydney/Brisbane"
                If ThisLocation = 2 Then msg = msg & "Melbourne"
                If ThisLocation = 3 Then msg = msg & "Not specified - Other"
                AuditFileWrite(e, msg)
                AuditFilePrint(e)
                AuditFileX = 7.5
                AuditFileSize = 10
                If CompDesMtd = "Unrestrained" Then msg = "Slab unrestrained in secondary direction for shrinkage and temperature movements"
                If CompDesMtd = "Restrained" Then msg = "Slab restrained in secondary direction for shrinkage and temperature movements"
                AuditFileWrite(e, msg)
                AuditFilePrint(e)
                AuditFileX = 7.5
                AuditFileSize = 10
            End If
            ' The degree of crack control prints for Current, and for Amended only when the slab
            ' is restrained.
            If Standard = "Current" Or (Standard = "Amended" And CompDesMtd = "Restrained") Then
                AuditFileWrite(e, "Degree of crack control required - " & CrackControl)
                AuditFilePrint(e)
                AuditFileX = 7.5
                AuditFileSize = 10
            End If
            msg = "Position of crack control mesh - "
            If CrackControlReoPos = "Bottom" Then
                msg = msg & "Placed on deck with main bars across decking"
            Else
                msg = msg & "Placed with negative reinforcement at top of slab"
            End If
            AuditFileWrite(e, msg)
            AuditFilePrint(e)
            AuditFileX = 7.5
            AuditFileSize = 10
            msg = "Type of crack control mesh - "
            If DuctileMesh = "Low" Then
                msg = msg & "Low ductility mesh"
            Else
                msg = msg & "Ductilemesh"
            End If
            AuditFileWrite(e, msg)
            AuditFilePrint(e)
            If MomRedist = YES And Standard = "Amended" Then
                AuditFileX = 7.5
                AuditFileSize = 10
                If ShrinkReoRedist = 1 Then
                    msg = "Shrinkage reinforcement included in calculations for moment capacity with 20% reduction"
                ElseIf ShrinkReoRedist = 2 Then
                    msg = "Shrinkage reinforcement ignored in calculations for moment capacity"
                End If
                AuditFileWrite(e, msg)
                AuditFilePrint(e)
                AuditFileX = 7.5
            End If
            If Standard = "Amended" And FireResPeriod > 0 Then
                AuditFileX = 7.5
                AuditFileSize = 10
                If ShrinkReoFire = 1 Then
                    msg = "Shrinkage reinforcement included in calculations for fire design - NOT RECOMMENDED IN AS3600"
                ElseIf ShrinkReoFire = 2 Then
                    msg = "Shrinkage reinforcement ignored in calculations for fire design"
                End If
                AuditFileWrite(e, msg)
                AuditFilePrint(e)
                AuditFileX = 7.5
            End If
            If FireResPeriod > 0 And FireResPeriod <= 120 Then
                If DeckIncluded = YES Then
                    msg = "Tops of decking ribs assumed to contribute towards fire emergency reinforcement"
                    AuditFileX = 7.5
                    AuditFileSize = 10
                    AuditFileWrite(e, msg)
                    AuditFilePrint(e)
                    AuditFileX = 7.5
                End If
            End If
        End If
        ' The band beam line prints for either standard.
        If BandBeam = YES Then
            AuditFileX = 7.5
            AuditFileSize = 10
            AuditFileWrite(e, "Band beams included in analysis of slabs")
            AuditFilePrint(e)
            AuditFileX = 7.5
        End If

        AuditFilePrint(e)
        AuditFileX = 7.5
        AuditFileBold = True
        AuditFilePrint(e)
        AuditFileX = 7.5
        AuditFileWrite(e, "Composite Slab Analysis and Design Results")
        AuditFilePrint(e)
        AuditFilePrint(e)
        AuditFileX = 7.5
        ' First page-full test of the body. The spans table starts after it.
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileBold = False
        AuditFileWrite(e, "Number of spans = " & NoofSpans)
        AuditFilePrint(e)
        AuditFileX = 7.5
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileBold = True
        AuditFileWrite(e, "Support number")
        For n = 1 To NoofSpans + 1
            msg = n
            ' Same column positions as PrintingCompSlabAudit, centred with AuditFileTextWidth in
            ' place of Printer.TextWidth.
            AuditFileX = 40 + ((n - 1) * 5) - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileBold = True
        AuditFileWrite(e, "Span number")
        For n = 1 To NoofSpans
            msg = n
            AuditFileX = 42.5 + ((n - 1) * 5) - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileBold = True
        AuditFileWrite(e, "Span length (mm)")
        For n = 1 To NoofSpans
            msg = SpanLength(n)
            AuditFileX = 42.5 + ((n - 1) * 5) - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileBold = True
        AuditFileWrite(e, "Slab depth (mm)")
        For n = 1 To NoofSpans
            msg = SlabDepth(n)
            AuditFileX = 42.5 + ((n - 1) * 5) - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next
        AuditFileBold = True
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileBold = True
        ' Band beam width and depth use the support columns, so SupportWidth and BandBeamDepth
        ' need NoofSpans + 1 entries.
        If BandBeam = YES Then
            AuditFileWrite(e, "Band Beam Width (mm)")
            For n = 1 To NoofSpans + 1
                msg = SupportWidth(n)
                AuditFileX = 40 + ((n - 1) * 5) - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFileBold = True
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Band Beam Depth (mm)")
            For n = 1 To NoofSpans + 1
                msg = BandBeamDepth(n)
                AuditFileX = 40 + ((n - 1) * 5) - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFileBold = True
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
        End If
        AuditFileBold = True
        AuditFileWrite(e, "Concrete Compressive Strength (MPa)")
        For n = 1 To NoofSpans
            msg = ConcStrength(n)
            AuditFileX = 42.5 + ((n - 1) * 5) - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileBold = True
        ' The same BMT is repeated in every span column.
        AuditFileWrite(e, "Obsatra JalroLia® Deck Thickness (mm)")
        For n = 1 To NoofSpans
            msg = BMT
            AuditFileX = 42.5 + ((n - 1) * 5) - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileBold = True
        AuditFileWrite(e, "Does Deck End at Support?")
        For n = 1 To NoofSpans + 1
            ' Support 1 reads RHSDeckEnd(0), so that array needs an entry at index 0.
            If RHSDeckEnd(n - 1) = YES Then
                msg = "Yes"
            Else
                msg = "No"
            End If
            AuditFileX = 40 + ((n - 1) * 5) - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next
        AuditFileBold = True
        AuditFilePrint(e)
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileBold = False
        ' The effective span row prints SpanLength again.
        AuditFileWrite(e, "Effective span length (mm)")
        For n = 1 To NoofSpans
            msg = SpanLength(n)
            AuditFileX = 42.5 + ((n - 1) * 5) - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next
        AuditFileBold = False
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Includes Obsatra JalroLia Plus™?")
        Dim HPPlus As Short
        ' Starts at 2 on every pass before the cover codes are worked out. The Plus self-weight
        ' row further down tests it.
        HPPlus = 2
        For n = 1 To NoofSpans
            If RibAttach = NO Then
                LoadCount(n) = NO
            Else
                If HPPlusEnds = NO Then
                    LoadCount(n) = 123
                Else
                    ' Example: five spans, HPPlusEnds on, a deck end only at support 3
                    ' (RHSDeckEnd(2) = YES) and no zero support widths. Spans 1 and 5 are end
                    ' spans and spans 2 and 3 touch the deck end. Span 4 reaches the second test
                    ' as NoofSpans - 1 with RHSDeckEnd(2) = YES, so it gets code 1 and HPPlus
                    ' becomes 4. The row prints Yes, Yes, Yes, Part, Yes.
                    If n = 1 Or n = NoofSpans Or RHSDeckEnd(n) = YES Or RHSDeckEnd(n - 1) = YES Then
                        LoadCount(n) = 123
                    ElseIf n = 2 Or n = NoofSpans - 1 Or RHSDeckEnd(n - 2) = YES Or RHSDeckEnd(n + 1) = YES Then
                        If SupportWidth(n - 1) = 0 Or SupportWidth(n + 2) = 0 Then
                            LoadCount(n) = 123
                        ElseIf RHSDeckEnd(n - 2) = YES And RHSDeckEnd(n + 1) = YES Then
                            LoadCount(n) = 13
                            HPPlus = 6
                        ElseIf RHSDeckEnd(n - 2) = YES Then
                            LoadCount(n) = 1
                            If HPPlus = 2 Then HPPlus = 4
                        ElseIf RHSDeckEnd(n + 1) = YES Then
                            LoadCount(n) = 3
                            If HPPlus = 2 Then HPPlus = 4
                        End If
                    Else
                        ' For a middle span the tests look two supports out, and a zero
                        ' SupportWidth at n - 2 or n + 3 counts as a break on that side. Example:
                        ' span 4 of 7 checks SupportWidth(2) and SupportWidth(7).
                        If SupportWidth(n - 2) = 0 And SupportWidth(n + 3) = 0 Then
                            LoadCount(n) = 13
                            HPPlus = 6
                        ElseIf SupportWidth(n - 2) = 0 Then
                            LoadCount(n) = 1
                            If HPPlus = 2 Then HPPlus = 4
                        ElseIf SupportWidth(n + 3) = 0 Then
                            LoadCount(n) = 3
                            If HPPlus = 2 Then HPPlus = 4
                        Else
                            LoadCount(n) = 0
                        End If
                    End If
                End If
            End If
        Next

        ' Codes print in a separate loop after every span's code is set.
        For n = 1 To NoofSpans
            If LoadCount(n) = NO Then
                msg = "No"
            ElseIf LoadCount(n) = 123 Then
                msg = "Yes"
            ElseIf LoadCount(n) = 1 Or LoadCount(n) = 3 Or LoadCount(n) = 13 Then
                msg = "Part"
            End If
            AuditFileX = 42.5 + ((n - 1) * 5) - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next
        AuditFileBold = False
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        ' The I-value label follows the same band beam and standard rules as in
        ' PrintingCompSlabAudit.
        If BandBeam = NO Then
            If DesignStandard = "AS" Then
                AuditFileWrite(e, "I value (x 10^8 mm4)")
            Else
                AuditFileWrite(e, "Gross I value (x 10^8 mm4)")
            End If
        Else
            AuditFileWrite(e, "I value of LHS (x 10^8 mm4)")
        End If
        For n = 1 To NoofSpans
            If BandBeam = NO Then
                IValueMsg = G2(n) / 100000000
            Else
                IValueMsg = G1(n) / 100000000
            End If
            IValueMsg = Int(CDbl(IValueMsg) * 100 + 0.5) / 100
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, IValueMsg) / 2
            AuditFileWrite(e, IValueMsg)
        Next
        ' With band beams the three span regions and their change points follow.
        If BandBeam = YES Then
            AuditFileBold = False
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Dist from LHS support at I change (mm)")
            For n = 1 To NoofSpans
                IValueMsg = Int(ChangeDist1(n) * 100 + 0.5) / 100
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, IValueMsg) / 2
                AuditFileWrite(e, IValueMsg)
            Next
            AuditFileBold = False
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Slab I value (x 10^8 mm4)")
            For n = 1 To NoofSpans
                IValueMsg = G2(n) / 100000000
                IValueMsg = Int(CDbl(IValueMsg) * 100 + 0.5) / 100
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, IValueMsg) / 2
                AuditFileWrite(e, IValueMsg)
            Next
            AuditFileBold = False
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Dist from LHS support at I change (mm)")
            For n = 1 To NoofSpans
                IValueMsg = Int(ChangeDist2(n) * 100 + 0.5) / 100
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, IValueMsg) / 2
                AuditFileWrite(e, IValueMsg)
            Next
            AuditFileBold = False
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "I value of RHS (x 10^8 mm4)")
            For n = 1 To NoofSpans
                IValueMsg = G3(n) / 100000000
                IValueMsg = Int(CDbl(IValueMsg) * 100 + 0.5) / 100
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, IValueMsg) / 2
                AuditFileWrite(e, IValueMsg)
            Next
            AuditFileBold = False
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Dist from LHS support at I change (mm)")
            For n = 1 To NoofSpans
                IValueMsg = SpanLength(n)
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, IValueMsg) / 2
                AuditFileWrite(e, IValueMsg)
            Next
        End If

        AuditFileBold = False
        AuditFilePrint(e)
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        System.Windows.Forms.Application.DoEvents()
        If ThisCancel = True Then Exit Sub
        MessageformForm.lblSubMessage.Text = "Generating load data...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        MessageformForm.Refresh()
        If AuditFileLine >= AuditFileResume Then thisstep += 1
        ' Loads section heading in bold.
        AuditFileBold = True
        AuditFileWrite(e, "Loads")
        AuditFilePrint(e)
        AuditFileBold = False
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Self wt deck (kPa)")
        For n = 1 To NoofSpans
            ' Example: BMT 0.9 under BS stores 0.115758; times 1000 plus 0.5 is 116.258, Int gives
            ' 116, and 0.116 prints.
            msg = Int(CSng(SelfwtDeck) * 1000 + 0.5) / 1000
            If LoadCount(n) = 123 And RibAttach = YES And HPPlusEnds = 0 Then
                ' Example: 0.0994734 - 0.03561575 = 0.06385765; times 1000 plus 0.5 is 64.35765,
                ' Int gives 64, and 0.064 prints.
                msg = Int((SelfwtDeck - 0.03561575) * 1000 + 0.5) / 1000
            End If
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next
        AuditFileBold = False
        ' This row is added only when some span is partly covered, that is when HPPlus is 4 or 6.
        If HPPlus > 2 Then
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Self wt Obsatra JalroLia Plus™ (kPa)")
            For n = 1 To NoofSpans
                If LoadCount(n) = NO Then
                    msg = ""
                Else
                    ' Every span with any cover prints the same figure. Spans with code NO print
                    ' an empty string.
                    msg = Int(0.03611575 * 1000) / 1000
                End If
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFileBold = False
        End If
        AuditFileBold = True
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileBold = False
        ' BS uses a different label for the same superimposed values.
        msg = "Superimposed dead loads (kPa)"
        If DesignStandard = "BS" Then msg = "Additional dead loads (kPa)"
        AuditFileWrite(e, msg)
        For n = 1 To NoofSpans
            msg = Int(CSng(SuperDeadLoad(n)) * 100 + 0.5) / 100
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        msg = "Slab concrete loads (kPa)"
        AuditFileWrite(e, msg)
        For n = 1 To NoofSpans
            ' Example: 4.2 - 0.8 - 0.115758 = 3.284242 kPa. On a fully covered span SelfwtDeckPlus
            ' 0.03561575 also comes off, giving 3.24862625, which prints as 3.25.
            msg = SlabDeadLoad2(n) - SuperDeadLoad(n) - SelfwtDeck
            If LoadCount(n) = 123 Then
                msg = msg - SelfwtDeckPlus
            End If
            msg = Int(msg * 100 + 0.5) / 100
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next

        If BandBeam = YES Then
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            msg = "Band beam dead loads (kPa)"
            AuditFileWrite(e, msg)
            ' Example with two spans: supports 1 and 2 read SlabDeadLoad1 of spans 1 and 2, and
            ' support 3 reads SlabDeadLoad3(2), each less that span's SuperDeadLoad.
            For n = 1 To NoofSpans + 1
                If n <= NoofSpans Then
                    msg = Int((SlabDeadLoad1(n) - SuperDeadLoad(n)) * 100 + 0.5) / 100
                Else
                    msg = Int((SlabDeadLoad3(n - 1) - SuperDeadLoad(n - 1)) * 100 + 0.5) / 100
                End If
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
        End If
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        ' Imposed load per span, to two decimals.
        AuditFileWrite(e, "Imposed (live) load (kPa)")
        For n = 1 To NoofSpans
            msg = Int(CSng(ImposedLoad(n)) * 100 + 0.5) / 100
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next

        AuditFilePrint(e)
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        If DesignStandard = "AS" And NoofPointloads > 0 Then
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            Dim orgbndshear As Short
            ' Saved on each pass that reaches this block and put back after the moving-load pages.
            orgbndshear = TryBendingShear
            TryBendingShear = 2
            ' These PTLocation calls run again on every page pass that reaches this point, so the
            ' span arrays are rebuilt before this page prints from them.
            PTLocation()
            TryBendingShear = 1
            PTLocation()
            AuditFileBold = True
            AuditFileUnderline = True
            AuditFileWrite(e, "Point loads on span")
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileBold = False
            AuditFileUnderline = False
            Dim maxptloadsonspan As Short
            maxptloadsonspan = 0
            ' Example: slots holding fixed, moving, fixed. The first fixed load goes to column 1,
            ' the moving load blanks column 2 and raises the skip count to 1, and the second fixed
            ' load is written to column 3 - 1 = 2. The span counts 2 fixed loads.
            For n = 1 To NoofSpans
                Dim NoofPtloadsSpanAdjust As Short
                NoofPtloadsSpanAdjust = 0
                For Ln = 1 To NoofPtloadonSpan(n)
                    If Wheel(PtLdNo(n, Ln)) = True Or MovingLoad(PtLdNo(n, Ln)) = True Then
                        XDist1(n, Ln - NoofPtloadsSpanAdjust) = NO
                        XDist2(n, Ln - NoofPtloadsSpanAdjust) = NO
                        PtInLoadClass(n, Ln - NoofPtloadsSpanAdjust) = ""
                        MomWid(n, Ln - NoofPtloadsSpanAdjust) = 0
                        ShearWid(n, Ln - NoofPtloadsSpanAdjust) = 0
                        PtLoadVal(n, Ln - NoofPtloadsSpanAdjust) = 0
                        NoofPtloadsSpanAdjust = NoofPtloadsSpanAdjust + 1
                    Else
                        XDist1(n, Ln - NoofPtloadsSpanAdjust) = PTLOnSpan(n, Ln)
                        XDist2(n, Ln - NoofPtloadsSpanAdjust) = PtLPosOnSpan(n, Ln)
                        PtInLoadClass(n, Ln - NoofPtloadsSpanAdjust) = LoadClass(PtLdNo(n, Ln))
                        PtLoadVal(n, Ln - NoofPtloadsSpanAdjust) = PointLoadValue(PtLdNo(n, Ln))
                        MomWid(n, Ln - NoofPtloadsSpanAdjust) = MomWidth(n, Ln)
                        ShearWid(n, Ln - NoofPtloadsSpanAdjust) = ShearWidth(n, Ln)
                    End If
                Next
                If NoofPtloadonSpan(n) - NoofPtloadsSpanAdjust > maxptloadsonspan Then maxptloadsonspan = NoofPtloadonSpan(n) - NoofPtloadsSpanAdjust
            Next

            ' Point/Line loads heading. The first block of rows follows after a page-full test.
            AuditFileBold = True
            msg = "Point/Line loads"
            AuditFileWrite(e, msg)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileBold = False
            ' One block per packed column, with a page-full test after each row.
            For k = 1 To maxptloadsonspan
                AuditFileWrite(e, "Load value (kN or kN/m)")
                For n = 1 To NoofSpans
                    msg = Int(CSng(PtLoadVal(n, k)) * 100 + 0.5) / 100
                    If CDbl(msg) = 0 Then msg = "-"
                    AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                    AuditFileWrite(e, msg)
                Next
                AuditFilePrint(e)
                If AuditFilePageFull(sender, e) Then Exit Sub
                AuditFileWrite(e, "Effective slab width - moment design(mm)")
                For n = 1 To NoofSpans
                    msg = Int(CSng(MomWid(n, k)) + 0.5)
                    If XDist1(n, k) = 0 Then msg = "-"
                    AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                    AuditFileWrite(e, msg)
                Next
                AuditFilePrint(e)
                If AuditFilePageFull(sender, e) Then Exit Sub
                AuditFileWrite(e, "Load value per metre width - moment design (kN/m)")
                For n = 1 To NoofSpans
                    msg = Int(CSng(XDist1(n, k)) * 100 + 0.5) / 100
                    If CDbl(msg) = 0 Then msg = "-"
                    AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                    AuditFileWrite(e, msg)
                Next
                AuditFilePrint(e)
                If AuditFilePageFull(sender, e) Then Exit Sub
                AuditFileWrite(e, "Effective slab width - shear design(m)")
                For n = 1 To NoofSpans
                    msg = Int(CSng(ShearWid(n, k)) + 0.5)
                    If XDist1(n, k) = 0 Then msg = "-"
                    AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                    AuditFileWrite(e, msg)
                Next
                AuditFilePrint(e)
                If AuditFilePageFull(sender, e) Then Exit Sub
                AuditFileWrite(e, "Load value per metre width - shear design (kN/m)")
                For n = 1 To NoofSpans
                    If XDist1(n, k) <> NO And ShearWid(n, k) > 0 Then
                        ' Example: 6 kN/m with a moment width of 1800 and a shear width of 1200
                        ' gives 9.
                        msg = Int(XDist1(n, k) * MomWid(n, k) / ShearWid(n, k) * 100 + 0.5) / 100
                    Else
                        msg = 0
                    End If
                    If CDbl(msg) = 0 Then msg = "-"
                    AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                    AuditFileWrite(e, msg)
                Next
                AuditFilePrint(e)
                If AuditFilePageFull(sender, e) Then Exit Sub
                AuditFileWrite(e, "Load position (m)")
                For n = 1 To NoofSpans
                    msg = Int(CSng(XDist2(n, k)) + 0.5)
                    If XDist1(n, k) = 0 Then msg = "-"
                    AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                    AuditFileWrite(e, msg)
                Next
                AuditFilePrint(e)
                If AuditFilePageFull(sender, e) Then Exit Sub
                AuditFileWrite(e, "Load classification")
                For n = 1 To NoofSpans
                    msg = PtInLoadClass(n, k)
                    If XDist1(n, k) = 0 Then msg = "-"
                    AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                    AuditFileWrite(e, msg)
                Next
                AuditFilePrint(e)
                If AuditFilePageFull(sender, e) Then Exit Sub
            Next
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            ' A page break inside a walk ends the call. The next call starts the walk again from w
            ' = 0 with fresh PTLocation calls.
            For u = 1 To NoofPointloads
                ' Only moving loads get position pages. Fixed loads were listed in the table
                ' above.
                If MovingLoad(u) = True Then
                    StartMoving = True
                    EndMoving = False
                    AuditFileBold = True
                    msg = "Moving/Wheel loads"
                    AuditFileWrite(e, msg)
                    If AuditFilePageFull(sender, e) Then Exit Sub
                    AuditFileBold = False
                    AuditFileWrite(e, "Moving/Wheel load value (kN)")
                    msg = Int(CSng(PointLoadValue(u)) * 100 + 0.5) / 100
                    If CDbl(msg) = 0 Then msg = "-"
                    AuditFileX = 42.5 - AuditFileTextWidth(e, msg) / 2
                    AuditFileWrite(e, msg)
                    AuditFilePrint(e)
                    If AuditFilePageFull(sender, e) Then Exit Sub
                    AuditFileWrite(e, "Load classification")
                    msg = "Live"
                    AuditFileX = 42.5 - AuditFileTextWidth(e, msg) / 2
                    AuditFileWrite(e, msg)
                    AuditFilePrint(e)
                    If AuditFilePageFull(sender, e) Then Exit Sub
                    ' Only a wheel has a spacing. Other moving loads use zero, so their positions
                    ' cover the whole travel.
                    If Wheel(u) = True Then
                        ThisWheelSpacing = WheelWidth(u)
                        ThisWheelLength = WheelLength(u)
                    Else
                        ThisWheelSpacing = 0
                        ThisWheelLength = 0
                    End If
                    ' Example: StartPoint 1000, EndPoint 9000, spacing 0 and MovLdAnalPos 8 give
                    ' steps of 1000 and positions 1000 to 9000. MovLdAnalPos(u) is the divisor in
                    ' the position formula.
                    For w = 0 To MovLdAnalPos(u)
                        If maxptloadsonspan = 0 Then maxptloadsonspan = 1
                        For n = 1 To NoofSpans
                            For Ln = 1 To maxptloadsonspan
                                XDist1(n, Ln) = NO
                                XDist2(n, Ln) = NO
                            Next
                        Next
                        PA(u) = StartPoint(u) + (EndPoint(u) - StartPoint(u) - ThisWheelSpacing) / MovLdAnalPos(u) * w
                        TryBendingShear = 2
                        PTLocation()
                        TryBendingShear = 1
                        PTLocation()
                        ' Recounted for each position, so only columns holding moving or wheel
                        ' loads print.
                        maxptloadsonspan = 0
                        For n = 1 To NoofSpans
                            Dim NoofPtloadsSpanAdjust As Short
                            NoofPtloadsSpanAdjust = 0
                            For Ln = 1 To NoofPtloadonSpan(n)
                                If Wheel(PtLdNo(n, Ln)) = True Or MovingLoad(PtLdNo(n, Ln)) = True Then
                                    XDist1(n, Ln - NoofPtloadsSpanAdjust) = PTLOnSpan(n, Ln)
                                    XDist2(n, Ln - NoofPtloadsSpanAdjust) = PtLPosOnSpan(n, Ln)
                                    PtLoadVal(n, Ln - NoofPtloadsSpanAdjust) = PointLoadValue(PtLdNo(n, Ln))
                                    MomWid(n, Ln - NoofPtloadsSpanAdjust) = MomWidth(n, Ln)
                                    ShearWid(n, Ln - NoofPtloadsSpanAdjust) = ShearWidth(n, Ln)
                                Else
                                    XDist1(n, Ln - NoofPtloadsSpanAdjust) = NO
                                    XDist2(n, Ln - NoofPtloadsSpanAdjust) = NO
                                    MomWid(n, Ln - NoofPtloadsSpanAdjust) = 0
                                    ShearWid(n, Ln - NoofPtloadsSpanAdjust) = 0
                                    PtLoadVal(n, Ln - NoofPtloadsSpanAdjust) = 0
                                    NoofPtloadsSpanAdjust = NoofPtloadsSpanAdjust + 1
                                End If
                            Next
                            If NoofPtloadonSpan(n) - NoofPtloadsSpanAdjust > maxptloadsonspan Then maxptloadsonspan = NoofPtloadonSpan(n) - NoofPtloadsSpanAdjust
                        Next
                        AuditFileUnderline = True
                        ' Positions are numbered from 1.
                        If Wheel(u) = True Then
                            msg = "Wheel load position no " & (w + 1)
                        Else
                            msg = "Moving load position no " & (w + 1)
                        End If
                        AuditFileWrite(e, msg)
                        AuditFileUnderline = False
                        If AuditFilePageFull(sender, e) Then Exit Sub
                        ' When no moving load sits on any span at this position, no rows follow
                        ' the heading.
                        For k = 1 To maxptloadsonspan
                            AuditFileWrite(e, "Effective slab width - moment design (mm)")
                            For n = 1 To NoofSpans
                                msg = Int(CSng(MomWid(n, k)) + 0.5)
                                If XDist1(n, k) = NO Then msg = "-"
                                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                                AuditFileWrite(e, msg)
                            Next
                            AuditFilePrint(e)
                            If AuditFilePageFull(sender, e) Then Exit Sub
                            AuditFileWrite(e, "Load value per metre width - moment design (kN/m)")
                            For n = 1 To NoofSpans
                                msg = Int(CSng(XDist1(n, k)) * 100 + 0.5) / 100
                                If CDbl(msg) = 0 Then msg = "-"
                                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                                AuditFileWrite(e, msg)
                            Next
                            AuditFilePrint(e)
                            If AuditFilePageFull(sender, e) Then Exit Sub
                            AuditFileWrite(e, "Effective slab width - shear design (mm)")
                            For n = 1 To NoofSpans
                                msg = Int(CSng(ShearWid(n, k)) + 0.5)
                                If XDist1(n, k) = NO Then msg = "-"
                                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                                AuditFileWrite(e, msg)
                            Next
                            AuditFilePrint(e)
                            If AuditFilePageFull(sender, e) Then Exit Sub
                            AuditFileWrite(e, "Load value per metre width - shear design (kN/m)")
                            For n = 1 To NoofSpans
                                If XDist1(n, k) <> NO And ShearWid(n, k) > 0 Then
                                    msg = Int(XDist1(n, k) * MomWid(n, k) / ShearWid(n, k) * 100 + 0.5) / 100
                                Else
                                    msg = 0
                                End If
                                If CDbl(msg) = 0 Then msg = "-"
                                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                                AuditFileWrite(e, msg)
                            Next
                            AuditFilePrint(e)
                            If AuditFilePageFull(sender, e) Then Exit Sub
                            AuditFileWrite(e, "Load position (m)")
                            For n = 1 To NoofSpans
                                msg = Int(CSng(XDist2(n, k)) + 0.5)
                                If XDist1(n, k) = NO Then msg = "-"
                                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                                AuditFileWrite(e, msg)
                            Next
                            AuditFilePrint(e)
                            If AuditFilePageFull(sender, e) Then Exit Sub
                        Next
                        AuditFilePrint(e)
                        If AuditFilePageFull(sender, e) Then Exit Sub
                    Next  'w
                    ' The turned walk uses WheelLength as the spacing. Example: StartPoint 0,
                    ' EndPoint 5000, WheelLength 2000 and MovLdAnalPos 3 give steps of 1000 and
                    ' positions 0, 1000, 2000 and 3000.
                    If MovingLoad(u) = True And Wheel(u) = True Then
                        StartMoving = True
                        EndMoving = False
                        ThisWheelLength = WheelWidth(u)
                        ThisWheelSpacing = WheelLength(u)
                        For w = 0 To MovLdAnalPos(u)
                            If maxptloadsonspan = 0 Then maxptloadsonspan = 1
                            For n = 1 To NoofSpans
                                For Ln = 1 To maxptloadsonspan
                                    XDist1(n, Ln) = NO
                                    XDist2(n, Ln) = NO
                                Next
                            Next
                            PA(u) = StartPoint(u) + (EndPoint(u) - StartPoint(u) - ThisWheelSpacing) / MovLdAnalPos(u) * w
                            TryBendingShear = 2
                            PTLocation()
                            TryBendingShear = 1
                            PTLocation()
                            maxptloadsonspan = 0
                            For n = 1 To NoofSpans
                                Dim NoofPtloadsSpanAdjust As Short
                                NoofPtloadsSpanAdjust = 0
                                For Ln = 1 To NoofPtloadonSpan(n)
                                    If Wheel(PtLdNo(n, Ln)) = True Or MovingLoad(PtLdNo(n, Ln)) = True Then
                                        XDist1(n, Ln - NoofPtloadsSpanAdjust) = PTLOnSpan(n, Ln)
                                        XDist2(n, Ln - NoofPtloadsSpanAdjust) = PtLPosOnSpan(n, Ln)
                                        PtLoadVal(n, Ln - NoofPtloadsSpanAdjust) = PointLoadValue(PtLdNo(n, Ln))
                                        MomWid(n, Ln - NoofPtloadsSpanAdjust) = MomWidth(n, Ln)
                                        ShearWid(n, Ln - NoofPtloadsSpanAdjust) = ShearWidth(n, Ln)
                                    Else
                                        XDist1(n, Ln - NoofPtloadsSpanAdjust) = NO
                                        XDist2(n, Ln - NoofPtloadsSpanAdjust) = NO
                                        MomWid(n, Ln - NoofPtloadsSpanAdjust) = 0
                                        ShearWid(n, Ln - NoofPtloadsSpanAdjust) = 0
                                        PtLoadVal(n, Ln - NoofPtloadsSpanAdjust) = 0
                                        NoofPtloadsSpanAdjust = NoofPtloadsSpanAdjust + 1
                                    End If
                                Next
                                If NoofPtloadonSpan(n) - NoofPtloadsSpanAdjust > maxptloadsonspan Then maxptloadsonspan = NoofPtloadonSpan(n) - NoofPtloadsSpanAdjust
                            Next
                            AuditFileUnderline = True
                            ' Example: MovLdAnalPos 2 numbers the first walk 1 to 3 and this one 4
                            ' to 6.
                            msg = "Wheel load position no " & (w + 1 + MovLdAnalPos(u) + 1)
                            AuditFileWrite(e, msg)
                            AuditFileUnderline = False
                            If AuditFilePageFull(sender, e) Then Exit Sub
                            For k = 1 To maxptloadsonspan
                                AuditFileWrite(e, "Effective slab width - moment design (mm)")
                                For n = 1 To NoofSpans
                                    msg = Int(CSng(MomWid(n, k)) + 0.5)
                                    If XDist1(n, k) = NO Then msg = "-"
                                    AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                                    AuditFileWrite(e, msg)
                                Next
                                AuditFilePrint(e)
                                If AuditFilePageFull(sender, e) Then Exit Sub
                                AuditFileWrite(e, "Load value per metre width - moment design (kN/m)")
                                For n = 1 To NoofSpans
                                    msg = Int(CSng(XDist1(n, k)) * 100 + 0.5) / 100
                                    If CDbl(msg) = 0 Then msg = "-"
                                    AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                                    AuditFileWrite(e, msg)
                                Next
                                AuditFilePrint(e)
                                If AuditFilePageFull(sender, e) Then Exit Sub
                                AuditFileWrite(e, "Effective slab width - shear design (mm)")
                                For n = 1 To NoofSpans
                                    msg = Int(CSng(ShearWid(n, k)) + 0.5)
                                    If XDist1(n, k) = NO Then msg = "-"
                                    AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                                    AuditFileWrite(e, msg)
                                Next
                                AuditFilePrint(e)
                                If AuditFilePageFull(sender, e) Then Exit Sub
                                AuditFileWrite(e, "Load value per metre width - shear design (kN/m)")
                                For n = 1 To NoofSpans
                                    If XDist1(n, k) <> NO And ShearWid(n, k) > 0 Then
                                        msg = Int(XDist1(n, k) * MomWid(n, k) / ShearWid(n, k) * 100 + 0.5) / 100
                                    Else
                                        msg = 0
                                    End If
                                    If CDbl(msg) = 0 Then msg = "-"
                                    AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                                    AuditFileWrite(e, msg)
                                Next
                                AuditFilePrint(e)
                                If AuditFilePageFull(sender, e) Then Exit Sub
                                AuditFileWrite(e, "Load position (m)")
                                For n = 1 To NoofSpans
                                    msg = Int(CSng(XDist2(n, k)) + 0.5)
                                    If XDist1(n, k) = NO Then msg = "-"
                                    AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                                    AuditFileWrite(e, msg)
                                Next
                                AuditFilePrint(e)
                                If AuditFilePageFull(sender, e) Then Exit Sub
                            Next
                            AuditFilePrint(e)
                            If AuditFilePageFull(sender, e) Then Exit Sub
                        Next  'w
                    End If
                End If
            Next
            TryBendingShear = orgbndshear
        End If
        AuditFilePrint(e)
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        System.Windows.Forms.Application.DoEvents()
        If ThisCancel = True Then Exit Sub
        MessageformForm.lblSubMessage.Text = "Generating deflection data...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        MessageformForm.Refresh()
        If AuditFileLine >= AuditFileResume Then thisstep += 1
        AuditFileBold = True
        ' Deflection criteria heading. AS and BS print different rows below.
        AuditFileWrite(e, "Deflection criteria")
        AuditFileBold = False
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        ' AS prints the criterion and one limit per span. BS prints three limit rows.
        If DesignStandard = "AS" Then
            AuditFileWrite(e, "Total/Incremental limit")
            For n = 1 To NoofSpans
                msg = SlabDefCriterion(n)
                If SlabDefCriterion(n) = "Incremental" Then msg = "Incrm"
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Deflection limit = Span/?")
            For n = 1 To NoofSpans
                ' Int truncates, so 300.9 prints 300.
                msg = Int(SlabDefLimit(n))
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next

        Else
            AuditFileWrite(e, "Imposed load deflection limit = Span/?")
            For n = 1 To NoofSpans
                msg = ImpLoadDefLimit(n)
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Max imposed load deflection limit (mm)")
            For n = 1 To NoofSpans
                msg = ImpLdDefLimit2(n)
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Total deflection limit = Span/?")
            For n = 1 To NoofSpans
                msg = Int(SlabDefLimit(n))
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next

        End If

        AuditFilePrint(e)
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        System.Windows.Forms.Application.DoEvents()
        If ThisCancel = True Then Exit Sub
        AuditFileBold = True
        MessageformForm.lblSubMessage.Text = "Generating load factors...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        MessageformForm.Refresh()
        If AuditFileLine >= AuditFileResume Then thisstep += 1
        ' Single load factors are repeated in each span column.
        AuditFileWrite(e, "Load factors")
        AuditFileBold = False
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Dead load factor (max)")
        For n = 1 To NoofSpans
            msg = Int(CSng(DeadLoadFacMax) * 100 + 0.5) / 100
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Dead load factor (min)")
        For n = 1 To NoofSpans
            msg = Int(CSng(DeadLoadFacMin) * 100 + 0.5) / 100
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Imposed (live) load factor")
        For n = 1 To NoofSpans
            msg = Int(CSng(LiveLoadFac) * 100 + 0.5) / 100
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub

        ' AS prints per-span short-term, long-term, kcs and fire factors.
        If DesignStandard = "AS" Then
            AuditFileWrite(e, "Short term live load factor (def)")
            For n = 1 To NoofSpans
                msg = Int(CSng(ShortTermFac(n)) * 100 + 0.5) / 100
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Long term live load factor (def)")
            For n = 1 To NoofSpans
                msg = Int(CSng(LongTermFac(n)) * 100 + 0.5) / 100
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Factor for creep and shrinkage kcs (def)")
            For n = 1 To NoofSpans
                ' kcs is rounded half up to two decimals after CDbl.
                msg = Int(CDbl(kcs(n)) * 100 + 0.5) / 100
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Combination live load factor (fire)")
            For n = 1 To NoofSpans
                msg = Int(CSng(CombFac(n)) * 100 + 0.5) / 100
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
        Else
            AuditFileWrite(e, "Proportion of imposed load which is permanent")
            For n = 1 To NoofSpans
                msg = "1/3"
                If Usage = "Storage" Then msg = "1"
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Modular ratio for short term loading")
            For n = 1 To NoofSpans
                msg = "6"
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Modular ratio for long term loading")
            For n = 1 To NoofSpans
                msg = "18"
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Method of calculating deflection - ")
            If FlexCrackControl = 3 Then
                msg = "Using an average I value and patterned imposed loading"
            Else
                ' Any FlexCrackControl other than 3, including 4, prints the accurate-method text.
                ' Value 4 also adds the creep and shrinkage rows.
                msg = "Using an accurate method given in BS8110:2 including curvatures due to shrinkage"
            End If
            AuditFileWrite(e, msg)
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            If FlexCrackControl = 4 Then
                AuditFileWrite(e, "Creep coefficient")
                For n = 1 To NoofSpans
                    ' Creep coefficient to two decimals, half up.
                    msg = Int(PhiCreep(n) * 100 + 0.5) / 100
                    AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                    AuditFileWrite(e, msg)
                Next
                AuditFilePrint(e)
                If AuditFilePageFull(sender, e) Then Exit Sub
                AuditFileWrite(e, "Shrinkage strain (x10^-6)")
                For n = 1 To NoofSpans
                    ' Example: 0.0004567 gives 4567 + 0.5, Int gives 4567, and 456.7 microstrain
                    ' prints.
                    msg = Int(ShrinkStrain(n) * 1000000 * 10 + 0.5) / 10
                    AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                    AuditFileWrite(e, msg)
                Next
                AuditFilePrint(e)
                If AuditFilePageFull(sender, e) Then Exit Sub
            End If
            ' The BS fire factor row prints CombFac, only when a fire period is set.
            If FireResPeriod > 0 Then
                AuditFileWrite(e, "Imposed load factor for fire conditions")
                For n = 1 To NoofSpans
                    msg = Int(CSng(CombFac(n)) * 100 + 0.5) / 100
                    AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                    AuditFileWrite(e, msg)
                Next
                AuditFilePrint(e)
                If AuditFilePageFull(sender, e) Then Exit Sub
            End If
        End If
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub

        ' HPPlus is reused as the reinforcement flag on every pass. NegReoStrength is tested only
        ' from span 2.
        HPPlus = 0
        For n = 1 To NoofSpans
            If FERStrength(n) > 0 Then HPPlus = 1
            If PosReoStrength(n) > 0 Then HPPlus = 1
            If n > 1 Then
                If NegReoStrength(n) > 0 Then HPPlus = 1
            End If
        Next
        If HPPlus = 1 Then
            ' The reinforcement section is entered only while PrintLineFile is below 11240, its
            ' end marker. Once PrintLineFile has reached it, later page calls skip the section.
            If PrintLineFile < 11240 Then
                PrintReoDetailsfile(sender, e)
                ' When AuditFileSectionDone(11240) returns True this page call ends. Otherwise the
                ' body continues with the separator.
                If AuditFileSectionDone(11240) Then Exit Sub
            End If
        End If
        ' 185 separate writes of one asterisk build the separator line.
        For TRY_Renamed = 1 To 185
            AuditFileWrite(e, "*")
        Next

        AuditFilePrint(e)
        System.Windows.Forms.Application.DoEvents()
        If ThisCancel = True Then Exit Sub
        MessageformForm.lblSubMessage.Text = "Generating analysis results ...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        MessageformForm.Refresh()
        ' Every progress point in the body uses this guard, so the count shown moves only with
        ' rows not yet printed.
        If AuditFileLine >= AuditFileResume Then thisstep += 1
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileBold = True
        ' ANALYSIS RESULTS heading in bold.
        AuditFileWrite(e, "ANALYSIS RESULTS")
        AuditFilePrint(e)
        AuditFilePrint(e)
        System.Windows.Forms.Application.DoEvents()
        If ThisCancel = True Then Exit Sub
        MessageformForm.lblSubMessage.Text = "Generating effect from udl on span ...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        MessageformForm.Refresh()
        If AuditFileLine >= AuditFileResume Then thisstep += 1
        AuditFileX = 7.5
        AuditFileWrite(e, "Effect of 1kPa load on each span in turn")
        AuditFileBold = False
        ' One unit-load case per span, with page-full tests between the rows of each case.
        For TRY_Renamed = 1 To NoofSpans
            AuditFilePrint(e)
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Load on span (kPa)")
            For n = 1 To NoofSpans
                If n = TRY_Renamed Then
                    msg = NO + 1
                Else
                    msg = NO
                End If
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Neg moment at support (kNm/m)")
            For n = 1 To NoofSpans + 1
                If n <= NoofSpans Then
                    ' Example: an LHS value of -2.4 prints as 2.4. The last support prints the RHS
                    ' value of the last span as stored.
                    disx = -NegativeMomentLiveLoadLHS(TRY_Renamed, n)
                Else
                    disx = NegativeMomentLiveLoadRHS(TRY_Renamed, n - 1)
                End If
                msg = Int(CSng(disx) * 100 + 0.5) / 100
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Shear force LHS support (kN/m)")
            For n = 1 To NoofSpans
                msg = Int(ShearForceLiveLoadLHS(TRY_Renamed, n) * 100 + 0.5) / 100
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Shear force RHS support (kN/m)")
            For n = 1 To NoofSpans
                msg = Int(ShearForceLiveLoadRHS(TRY_Renamed, n) * 100 + 0.5) / 100
                AuditFileX = 45 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next

        Next
        AuditFilePrint(e)
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        If DesignStandard = "AS" And NoofPointloads > 0 Then
            System.Windows.Forms.Application.DoEvents()
            If ThisCancel = True Then Exit Sub
            MessageformForm.lblSubMessage.Text = "Generating effect of point load on span ...."
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            MessageformForm.Refresh()
            If AuditFileLine >= AuditFileResume Then thisstep += 1
            AuditFileBold = True

            ' Counted on every pass that reaches this block, and the dead point-load test later
            ' reads it.
            TotalLiveLoads = 0

            For Ln = 1 To NoofPointloads
                If LoadClass(Ln) = "Live" Then TotalLiveLoads = TotalLiveLoads + 1
            Next
            ' The live-load blocks and their heading print only when some point load is classed
            ' Live.
            If TotalLiveLoads > 0 Then
                AuditFileX = 7.5
                AuditFileWrite(e, "Effect of each point load on all spans")
                AuditFileBold = False
                NoofDeadLoads = 0
                ' Every point load is put back at its start before PTLocation runs, so each page
                ' pass begins the walks from the same positions.
                For Ln = 1 To NoofPointloads
                    If MovingLoad(Ln) = True Then
                        StartMoving = True
                        EndMoving = False
                        If Wheel(Ln) = True Then
                            ThisWheelSpacing = WheelWidth(Ln)
                            ThisWheelLength = WheelLength(Ln)
                        Else
                            ThisWheelSpacing = 0
                            ThisWheelLength = 0
                        End If
                        PA(Ln) = StartPoint(Ln)
                    Else
                        PA(Ln) = xcoordinate(Ln)
                    End If
                Next
                ' Mode 2 then mode 1 leaves TryBendingShear at 1 for the blocks below.
                TryBendingShear = 2
                PTLocation()
                TryBendingShear = 1
                PTLocation()

                ' NoofDeadLoads counts dead loads here. The dead-load section later recounts them.
                For u = 1 To NoofPointloads
                    If LoadClass(u) = "Dead" Then NoofDeadLoads = NoofDeadLoads + 1
                    If LoadClass(u) = "Live" Then
                        w = 0
                        AuditFilePrint(e)
                        AuditFilePrint(e)
                        If AuditFilePageFull(sender, e) Then Exit Sub
                        IncrementMovLoad = True
                        LoadMoved = True
                        ' Example for a plain moving load with MovLdAnalPos 3: one block at each
                        ' of w = 0, 1, 2 and 3, four in all, then the walk stops. A fixed live
                        ' load prints one block.
                        Do While IncrementMovLoad = True
                            Do While LoadMoved = True
                                ' Each block lists load u's moment-design load, shear-design load
                                ' and position, then the moments and shears it causes.
                                AuditFileWrite(e, "Load - moment design(kN/m)")
                                For n = 1 To NoofSpans
                                    For k1 = 1 To NoofPtloadonSpan(n)
                                        If PtLdNo(n, k1) = u Then
                                            msg = Int(CSng(PTLOnSpan(n, k1)) * 100 + 0.5) / 100
                                            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                                            AuditFileWrite(e, msg)
                                        End If
                                    Next
                                Next
                                AuditFilePrint(e)
                                If AuditFilePageFull(sender, e) Then Exit Sub
                                AuditFileWrite(e, "Load - shear design(kN/m)")
                                For n = 1 To NoofSpans
                                    For k1 = 1 To NoofPtloadonSpan(n)
                                        If PtLdNo(n, k1) = u Then
                                            If PTLOnSpan(n, k1) <> NO And ShearWidth(n, k1) > 0 Then
                                                ' Example: 5 kN/m with widths 1500 and 1000 gives
                                                ' 7.5.
                                                msg = Int(CSng(PTLOnSpan(n, k1) * MomWidth(n, k1) / ShearWidth(n, k1)) * 100 + 0.5) / 100
                                            Else
                                                msg = "-"
                                            End If
                                            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                                            AuditFileWrite(e, msg)
                                        End If
                                    Next
                                Next
                                AuditFilePrint(e)
                                If AuditFilePageFull(sender, e) Then Exit Sub
                                ' Positions here keep two decimals.
                                AuditFileWrite(e, "Position of load (mm)")
                                For n = 1 To NoofSpans
                                    For k1 = 1 To NoofPtloadonSpan(n)
                                        If PtLdNo(n, k1) = u Then
                                            msg = Int(CSng(PtLPosOnSpan(n, k1)) * 100 + 0.5) / 100
                                            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                                            AuditFileWrite(e, msg)
                                        End If
                                    Next
                                Next
                                AuditFilePrint(e)
                                If AuditFilePageFull(sender, e) Then Exit Sub

                                AuditFileWrite(e, "Neg moment at support-mom design(kNm/m)")
                                For n = 1 To NoofSpans + 1
                                    If n <= NoofSpans Then
                                        disx = -SaveNegMomLivePtLHS(u, n, 1)
                                        If MovingLoad(u) = True And Wheel(u) = False And LinkedLoad(2) <> u Then
                                            ' For a plain moving load, position w reads index w +
                                            ' 1, so w = 2 reads index 3.
                                            disx = -SaveNegMomPtMovLHS(w + 1, n, 1)
                                        End If
                                        If Wheel(u) = True Then
                                            If ThisWheelSpacing = WheelWidth(u) Then
                                                ' Example: with MovLdAnalPos 3, the lead wheel at w
                                                ' = 2 reads index 5 in its first orientation and 2 *
                                                ' 2 + 4 * 2 + 1 = 13 when turned.
                                                disx = -SaveNegMomPtMovLHS(w * 2 + 1, n, 1)
                                            ElseIf ThisWheelSpacing = WheelLength(u) Then
                                                disx = -SaveNegMomPtMovLHS(w * 2 + (MovLdAnalPos(u) + 1) * 2 + 1, n, 1)
                                            End If

                                        ElseIf LinkedLoad(2) = u Then
                                            If ThisWheelSpacing = WheelWidth(LinkedLoad(1)) Then
                                                ' The partner at w = 2 reads index 6, the even slot
                                                ' after its lead wheel's 5.
                                                disx = -SaveNegMomPtMovLHS(w * 2 + 2, n, 1)
                                            ElseIf ThisWheelSpacing = WheelLength(LinkedLoad(1)) Then
                                                disx = -SaveNegMomPtMovLHS(w * 2 + (MovLdAnalPos(LinkedLoad(1)) + 1) * 2 + 2, n, 1)
                                            End If
                                        End If
                                    Else
                                        ' The last support's RHS value is chosen by the same rules
                                        ' as the LHS values above and is not negated.
                                        disx = SaveNegMomLivePtRHS(u, n - 1, 1)
                                        If MovingLoad(u) = True And Wheel(u) = False And LinkedLoad(2) <> u Then
                                            disx = SaveNegMomPtMovRHS(w + 1, n - 1, 1)
                                        End If
                                        If Wheel(u) = True Then
                                            If ThisWheelSpacing = WheelWidth(u) Then
                                                disx = SaveNegMomPtMovRHS(w * 2 + 1, n - 1, 1)
                                            ElseIf ThisWheelSpacing = WheelLength(u) Then
                                                disx = SaveNegMomPtMovRHS(w * 2 + (MovLdAnalPos(u) + 1) * 2 + 1, n - 1, 1)
                                            End If
                                        ElseIf LinkedLoad(2) = u Then
                                            If ThisWheelSpacing = WheelWidth(LinkedLoad(1)) Then
                                                disx = SaveNegMomPtMovRHS(w * 2 + 2, n - 1, 1)
                                            ElseIf ThisWheelSpacing = WheelLength(LinkedLoad(1)) Then
                                                disx = SaveNegMomPtMovRHS(w * 2 + (MovLdAnalPos(LinkedLoad(1)) + 1) * 2 + 2, n - 1, 1)
                                            End If
                                        End If

                                    End If
                                    msg = Int(disx * 100 + 0.5) / 100
                                    AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                                    AuditFileWrite(e, msg)
                                Next
                                AuditFilePrint(e)
                                If AuditFilePageFull(sender, e) Then Exit Sub
                                AuditFileWrite(e, "Shear force LHS support-mom design (kN/m)")
                                For n = 1 To NoofSpans
                                    msg = Int(SaveShearLivePtLHS(u, n, 1) * 100 + 0.5) / 100
                                    If MovingLoad(u) = True And Wheel(u) = False And LinkedLoad(2) <> u Then
                                        ' A plain moving load replaces the per-load shear with the
                                        ' per-position value at index w + 1.
                                        msg = Int(SaveShearPtMovLHS(w + 1, n, 1) * 100 + 0.5) / 100
                                    End If
                                    If Wheel(u) = True Then
                                        If ThisWheelSpacing = WheelWidth(u) Then
                                            ' For wheels, disx carries the chosen value and msg is
                                            ' rebuilt from it. The partner reads the even index.
                                            disx = SaveShearPtMovLHS(w * 2 + 1, n, 1)
                                        ElseIf ThisWheelSpacing = WheelLength(u) Then
                                            disx = SaveShearPtMovLHS(w * 2 + (MovLdAnalPos(u) + 1) * 2 + 1, n, 1)
                                        End If
                                        msg = Int(disx * 100 + 0.5) / 100
                                    ElseIf LinkedLoad(2) = u Then
                                        If ThisWheelSpacing = WheelWidth(LinkedLoad(1)) Then
                                            disx = SaveShearPtMovLHS(w * 2 + 2, n, 1)
                                        ElseIf ThisWheelSpacing = WheelLength(LinkedLoad(1)) Then
                                            disx = SaveShearPtMovLHS(w * 2 + (MovLdAnalPos(LinkedLoad(1)) + 1) * 2 + 2, n, 1)
                                        End If
                                        msg = Int(disx * 100 + 0.5) / 100
                                    End If
                                    AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                                    AuditFileWrite(e, msg)
                                Next
                                AuditFilePrint(e)
                                If AuditFilePageFull(sender, e) Then Exit Sub
                                AuditFileWrite(e, "Shear force RHS support-mom design (kN/m)")
                                For n = 1 To NoofSpans
                                    msg = Int(SaveShearLivePtRHS(u, n, 1) * 100 + 0.5) / 100
                                    If MovingLoad(u) = True And Wheel(u) = False And LinkedLoad(2) <> u Then
                                        msg = Int(SaveShearPtMovRHS(w + 1, n, 1) * 100 + 0.5) / 100
                                    End If
                                    If Wheel(u) = True Then
                                        If ThisWheelSpacing = WheelWidth(u) Then
                                            disx = SaveShearPtMovRHS(w * 2 + 1, n, 1)
                                        ElseIf ThisWheelSpacing = WheelLength(u) Then
                                            disx = SaveShearPtMovRHS(w * 2 + (MovLdAnalPos(u) + 1) * 2 + 1, n, 1)
                                        End If
                                        msg = Int(disx * 100 + 0.5) / 100
                                    ElseIf LinkedLoad(2) = u Then
                                        If ThisWheelSpacing = WheelWidth(LinkedLoad(1)) Then
                                            disx = SaveShearPtMovRHS(w * 2 + 2, n, 1)
                                        ElseIf ThisWheelSpacing = WheelLength(LinkedLoad(1)) Then
                                            disx = SaveShearPtMovRHS(w * 2 + (MovLdAnalPos(LinkedLoad(1)) + 1) * 2 + 2, n, 1)
                                        End If
                                        msg = Int(disx * 100 + 0.5) / 100
                                    End If
                                    ' RHS shears go in the right-hand support column of each span.
                                    AuditFileX = 45 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                                    AuditFileWrite(e, msg)
                                Next
                                AuditFilePrint(e)
                                If AuditFilePageFull(sender, e) Then Exit Sub
                                AuditFileWrite(e, "Neg moment at support-shear design(kNm/m)")
                                For n = 1 To NoofSpans + 1
                                    If n <= NoofSpans Then
                                        ' These rows repeat the moment-design selection with third
                                        ' index 2.
                                        disx = -SaveNegMomLivePtLHS(u, n, 2)
                                        If MovingLoad(u) = True And Wheel(u) = False And LinkedLoad(2) <> u Then
                                            disx = -SaveNegMomPtMovLHS(w + 1, n, 2)
                                        End If
                                        If Wheel(u) = True Then
                                            If ThisWheelSpacing = WheelWidth(u) Then
                                                disx = -SaveNegMomPtMovLHS(w * 2 + 1, n, 2)
                                            ElseIf ThisWheelSpacing = WheelLength(u) Then
                                                disx = -SaveNegMomPtMovLHS(w * 2 + (MovLdAnalPos(u) + 1) * 2 + 1, n, 2)
                                            End If
                                        ElseIf LinkedLoad(2) = u Then
                                            If ThisWheelSpacing = WheelWidth(LinkedLoad(1)) Then
                                                disx = -SaveNegMomPtMovLHS(w * 2 + 2, n, 2)
                                            ElseIf ThisWheelSpacing = WheelLength(LinkedLoad(1)) Then
                                                disx = -SaveNegMomPtMovLHS(w * 2 + (MovLdAnalPos(LinkedLoad(1)) + 1) * 2 + 2, n, 2)
                                            End If
                                        End If
                                    Else
                                        disx = SaveNegMomLivePtRHS(u, n - 1, 2)
                                        If MovingLoad(u) = True And Wheel(u) = False And LinkedLoad(2) <> u Then
                                            disx = SaveNegMomPtMovRHS(w + 1, n - 1, 2)
                                        End If
                                        If Wheel(u) = True Then
                                            If ThisWheelSpacing = WheelWidth(u) Then
                                                disx = SaveNegMomPtMovRHS(w * 2 + 1, n - 1, 2)
                                            ElseIf ThisWheelSpacing = WheelLength(u) Then
                                                disx = SaveNegMomPtMovRHS(w * 2 + (MovLdAnalPos(u) + 1) * 2 + 1, n - 1, 2)
                                            End If
                                        ElseIf LinkedLoad(2) = u Then
                                            If ThisWheelSpacing = WheelWidth(LinkedLoad(1)) Then
                                                disx = SaveNegMomPtMovRHS(w * 2 + 2, n - 1, 2)
                                            ElseIf ThisWheelSpacing = WheelLength(LinkedLoad(1)) Then
                                                disx = SaveNegMomPtMovRHS(w * 2 + (MovLdAnalPos(LinkedLoad(1)) + 1) * 2 + 2, n - 1, 2)
                                            End If
                                        End If
                                    End If
                                    msg = Int(disx * 100 + 0.5) / 100
                                    AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                                    AuditFileWrite(e, msg)
                                Next
                                AuditFilePrint(e)
                                If AuditFilePageFull(sender, e) Then Exit Sub
                                AuditFileWrite(e, "Shear force LHS support-shear design (kN/m)")
                                For n = 1 To NoofSpans
                                    msg = Int(SaveShearLivePtLHS(u, n, 2) * 100 + 0.5) / 100
                                    If MovingLoad(u) = True And Wheel(u) = False And LinkedLoad(2) <> u Then
                                        msg = Int(SaveShearPtMovLHS(w + 1, n, 2) * 100 + 0.5) / 100
                                    End If
                                    If Wheel(u) = True Then
                                        If ThisWheelSpacing = WheelWidth(u) Then
                                            disx = SaveShearPtMovLHS(w * 2 + 1, n, 2)
                                        ElseIf ThisWheelSpacing = WheelLength(u) Then
                                            disx = SaveShearPtMovLHS(w * 2 + (MovLdAnalPos(u) + 1) * 2 + 1, n, 2)
                                        End If
                                        msg = Int(disx * 100 + 0.5) / 100
                                    ElseIf LinkedLoad(2) = u Then
                                        If ThisWheelSpacing = WheelWidth(LinkedLoad(1)) Then
                                            disx = SaveShearPtMovLHS(w * 2 + 2, n, 2)
                                        ElseIf ThisWheelSpacing = WheelLength(LinkedLoad(1)) Then
                                            disx = SaveShearPtMovLHS(w * 2 + (MovLdAnalPos(LinkedLoad(1)) + 1) * 2 + 2, n, 2)
                                        End If
                                        msg = Int(disx * 100 + 0.5) / 100
                                    End If
                                    AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                                    AuditFileWrite(e, msg)
                                Next
                                AuditFilePrint(e)
                                If AuditFilePageFull(sender, e) Then Exit Sub
                                AuditFileWrite(e, "Shear force RHS support-shear design (kN/m)")
                                For n = 1 To NoofSpans
                                    msg = Int(SaveShearLivePtRHS(u, n, 2) * 100 + 0.5) / 100
                                    If MovingLoad(u) = True And Wheel(u) = False And LinkedLoad(2) <> u Then
                                        msg = Int(SaveShearPtMovRHS(w + 1, n, 2) * 100 + 0.5) / 100
                                    End If
                                    If Wheel(u) = True Then
                                        If ThisWheelSpacing = WheelWidth(u) Then
                                            disx = SaveShearPtMovRHS(w * 2 + 1, n, 2)
                                        ElseIf ThisWheelSpacing = WheelLength(u) Then
                                            disx = SaveShearPtMovRHS(w * 2 + (MovLdAnalPos(u) + 1) * 2 + 1, n, 2)
                                        End If
                                        msg = Int(disx * 100 + 0.5) / 100
                                    ElseIf LinkedLoad(2) = u Then
                                        If ThisWheelSpacing = WheelWidth(LinkedLoad(1)) Then
                                            disx = SaveShearPtMovRHS(w * 2 + 2, n, 2)
                                        ElseIf ThisWheelSpacing = WheelLength(LinkedLoad(1)) Then
                                            disx = SaveShearPtMovRHS(w * 2 + (MovLdAnalPos(LinkedLoad(1)) + 1) * 2 + 2, n, 2)
                                        End If
                                        msg = Int(disx * 100 + 0.5) / 100
                                    End If
                                    AuditFileX = 45 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                                    AuditFileWrite(e, msg)
                                Next
                                AuditFilePrint(e)
                                If AuditFilePageFull(sender, e) Then Exit Sub
                                ' Handover between the lead wheel and its partner, with u
                                ' reassigned inside the For loop as in PrintingCompSlabAudit.
                                If Wheel(u) = False Then
                                    LoadMoved = False
                                    If LinkedLoad(2) = u Then u = LinkedLoad(1)
                                Else
                                    If u <= NoofPointloads Then
                                        LoadMoved = True
                                        u = LinkedLoad(2)
                                    Else
                                        LoadMoved = False
                                        u = LinkedLoad(1)
                                    End If
                                End If
                            Loop
                            ' A non-moving load stops after its single block. A moving load steps
                            ' w, turns a wheel once at the last position, and stops at the end of
                            ' its last walk.
                            If MovingLoad(u) = False Then
                                IncrementMovLoad = False
                            Else
                                If w = MovLdAnalPos(u) Then
                                    If Wheel(u) = True And ThisWheelSpacing = WheelLength(u) Then
                                        EndMoving = True
                                        StartMoving = False
                                        IncrementMovLoad = False
                                        LoadMoved = False
                                    ElseIf Wheel(u) = True And ThisWheelSpacing = WheelWidth(u) Then
                                        ' The turned orientation uses WheelLength as the spacing,
                                        ' which is what the index selection tests to reach the
                                        ' second block of saved results.
                                        ThisWheelSpacing = WheelLength(u)
                                        ThisWheelLength = WheelWidth(u)
                                        PA(u) = StartPoint(u)
                                        TryBendingShear = 2
                                        PTLocation()
                                        TryBendingShear = 1
                                        PTLocation()
                                        w = 0
                                        LoadMoved = True
                                    ElseIf Wheel(u) = False Then
                                        IncrementMovLoad = False
                                        EndMoving = True
                                        StartMoving = False
                                    End If
                                Else
                                    w = w + 1
                                    ' Same even spacing as the audit rows above. With StartPoint
                                    ' 0, EndPoint 8000, spacing 0 and MovLdAnalPos 4, w = 3 gives
                                    ' a PA of 6000.
                                    PA(u) = StartPoint(u) + (EndPoint(u) - StartPoint(u) - ThisWheelSpacing) / MovLdAnalPos(u) * w
                                    TryBendingShear = 2
                                    PTLocation()
                                    TryBendingShear = 1
                                    PTLocation()
                                    LoadMoved = True
                                End If
                            End If
                        Loop

                    End If
                Next
            End If
        End If
        AuditFilePrint(e)
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        ' Heading for the uniformly distributed dead-load results.
        AuditFileBold = True
        AuditFileWrite(e, "Moments and shears due to uniformly distributed dead load")
        AuditFileBold = False
        AuditFilePrint(e)
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        System.Windows.Forms.Application.DoEvents()
        If ThisCancel = True Then Exit Sub
        MessageformForm.lblSubMessage.Text = "Generating moments and shears due to dead loads ...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        MessageformForm.Refresh()
        If AuditFileLine >= AuditFileResume Then thisstep += 1
        msg = "Slab dead loads (kPa)"
        AuditFileWrite(e, msg)
        For n = 1 To NoofSpans
            msg = Int(SlabDeadLoad2(n) * 100 + 0.5) / 100
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        ' Band beam totals here include the superimposed load.
        If BandBeam = YES Then
            msg = "Band beam dead loads (kPa)"
            AuditFileWrite(e, msg)
            For n = 1 To NoofSpans + 1
                If n <= NoofSpans Then
                    msg = Int(SlabDeadLoad1(n) * 100 + 0.5) / 100
                Else
                    msg = Int(SlabDeadLoad3(n - 1) * 100 + 0.5) / 100
                End If
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
        End If
        AuditFileWrite(e, "Neg moment at support (kNm/m)")
        For n = 1 To NoofSpans + 1
            ' The accumulators are reset on every pass before summing, so a repeated pass does not
            ' add the dead cases twice.
            NegMomSlabGerman(n) = 0
            If n <= NoofSpans Then
                MAXLIVELOADSHEARSLABLHS(n) = 0
                MAXLIVELOADSHEARSLABRHS(n) = 0
            End If
        Next
        For TRY_Renamed = 1 To NoofSpans
            For n = 1 To NoofSpans
                ' Example: support 1 with LHS values of -0.8 and 0.1 from loading spans 1 and 2
                ' prints 0.7.
                NegMomSlabGerman(n) = NegMomSlabGerman(n) - NegativeMomentDeadLoadLHS(TRY_Renamed, n)
                MAXLIVELOADSHEARSLABLHS(n) = MAXLIVELOADSHEARSLABLHS(n) + ShearForceDeadLoadLHS(TRY_Renamed, n)
                MAXLIVELOADSHEARSLABRHS(n) = MAXLIVELOADSHEARSLABRHS(n) + ShearForceDeadLoadRHS(TRY_Renamed, n)
            Next
            ' The last support sums the RHS value of the last span from each load case.
            NegMomSlabGerman(NoofSpans + 1) = NegMomSlabGerman(NoofSpans + 1) + NegativeMomentDeadLoadRHS(TRY_Renamed, NoofSpans)
        Next
        For n = 1 To NoofSpans + 1
            disx = NegMomSlabGerman(n)
            msg = Int(disx * 100 + 0.5) / 100
            AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Shear force LHS support (kN/m)")
        For n = 1 To NoofSpans
            msg = Int(MAXLIVELOADSHEARSLABLHS(n) * 100 + 0.5) / 100
            AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Shear force RHS support (kN/m)")
        For n = 1 To NoofSpans

            msg = Int(MAXLIVELOADSHEARSLABRHS(n) * 100 + 0.5) / 100
            AuditFileX = 45 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next
        AuditFilePrint(e)
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        ' Dead point loads print only under AS when at least one point load is not live.
        If DesignStandard = "AS" And NoofPointloads > 0 And NoofPointloads > TotalLiveLoads Then
            NoofDeadLoads = 0
            For Ln = 1 To NoofPointloads
                If MovingLoad(Ln) = True Then
                    PA(Ln) = StartPoint(Ln)
                Else
                    PA(Ln) = xcoordinate(Ln)
                End If
                If LoadClass(Ln) = "Dead" Then NoofDeadLoads = NoofDeadLoads + 1
            Next
            ' Positions are reset and PTLocation rebuilt before the dead loads are packed.
            TryBendingShear = 2
            PTLocation()
            TryBendingShear = 1
            PTLocation()
            If NoofDeadLoads > 0 Then
                For n = 1 To NoofSpans
                    For k = 1 To 10
                        XDist1(n, k) = 0
                        XDist2(n, k) = 0
                    Next
                Next
                ' At least one block prints. The loop below raises this to the largest per-span
                ' dead-load count.
                NoofDeadLoads = 1
                For n = 1 To NoofSpans
                    Dim NoofPtloadsSpanAdjust As Short
                    NoofPtloadsSpanAdjust = 0
                    For k1 = 1 To NoofPtloadonSpan(n)
                        ' Dead loads are packed from column 1 with no gaps.
                        If LoadClass(PtLdNo(n, k1)) = "Dead" Then
                            NoofPtloadsSpanAdjust = NoofPtloadsSpanAdjust + 1
                            XDist1(n, NoofPtloadsSpanAdjust) = PTLOnSpan(n, k1)
                            XDist2(n, NoofPtloadsSpanAdjust) = PtLPosOnSpan(n, k1)
                            PtLoadVal(n, NoofPtloadsSpanAdjust) = PointLoadValue(PtLdNo(n, k1))
                            MomWid(n, NoofPtloadsSpanAdjust) = MomWidth(n, k1)
                            ShearWid(n, NoofPtloadsSpanAdjust) = ShearWidth(n, k1)
                        End If
                    Next
                    If NoofPtloadsSpanAdjust > NoofDeadLoads Then
                        NoofDeadLoads = NoofPtloadsSpanAdjust
                    End If
                Next
                AuditFileBold = True
                AuditFileWrite(e, "Moments and shears due to point dead load")
                AuditFileBold = False

                ' One block per dead-load column, each with a page-full test between rows.
                For k = 1 To NoofDeadLoads
                    AuditFilePrint(e)
                    AuditFilePrint(e)
                    If AuditFilePageFull(sender, e) Then Exit Sub
                    AuditFileWrite(e, "Load - mom design (kN/m)")
                    For n = 1 To NoofSpans
                        If XDist1(n, k) > 0 Then
                            msg = Int(CSng(XDist1(n, k)) * 100 + 0.5) / 100
                        Else
                            msg = "-"
                        End If
                        AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                        AuditFileWrite(e, msg)
                    Next
                    AuditFilePrint(e)
                    If AuditFilePageFull(sender, e) Then Exit Sub
                    AuditFileWrite(e, "Load - shear design (kN/m)")
                    For n = 1 To NoofSpans
                        If XDist1(n, k) > 0 Then
                            If ShearWid(n, k) > 0 Then
                                ' Example: 4 kN/m with a moment width of 900 and a shear width of
                                ' 600 gives 6.
                                msg = Int(CSng(XDist1(n, k) * MomWid(n, k) / ShearWid(n, k)) * 100 + 0.5) / 100
                            Else
                                msg = "-"
                            End If
                        Else
                            msg = "-"
                        End If
                        AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                        AuditFileWrite(e, msg)
                    Next
                    AuditFilePrint(e)
                    If AuditFilePageFull(sender, e) Then Exit Sub
                    AuditFileWrite(e, "Position of load (mm)")
                    For n = 1 To NoofSpans
                        If XDist1(n, k) > 0 Then
                            msg = Int(CSng(XDist2(n, k)) * 100 + 0.5) / 100
                        Else
                            msg = "-"
                        End If
                        AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                        AuditFileWrite(e, msg)
                    Next
                Next
                AuditFilePrint(e)
                If AuditFilePageFull(sender, e) Then Exit Sub
                AuditFileWrite(e, "Neg moment at support - mom design(kNm/m)")
                For n = 1 To NoofSpans + 1
                    If n <= NoofSpans Then
                        ' LHS values are negated and the last support's RHS value prints as
                        ' stored, as in the unit-case rows.
                        disx = -SaveNegMomLivePtLHS(0, n, 1)
                    Else
                        disx = SaveNegMomLivePtRHS(0, n - 1, 1)
                    End If
                    msg = Int(disx * 100 + 0.5) / 100
                    AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                    AuditFileWrite(e, msg)
                Next
                AuditFilePrint(e)
                If AuditFilePageFull(sender, e) Then Exit Sub
                AuditFileWrite(e, "Shear force LHS support - mom design (kN/m)")
                For n = 1 To NoofSpans
                    msg = Int(SaveShearLivePtLHS(0, n, 1) * 100 + 0.5) / 100
                    AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                    AuditFileWrite(e, msg)
                Next
                AuditFilePrint(e)
                If AuditFilePageFull(sender, e) Then Exit Sub
                AuditFileWrite(e, "Shear force RHS support -  mom design (kN/m)")
                For n = 1 To NoofSpans
                    msg = Int(SaveShearLivePtRHS(0, n, 1) * 100 + 0.5) / 100
                    AuditFileX = 45 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                    AuditFileWrite(e, msg)
                Next
                AuditFilePrint(e)
                If AuditFilePageFull(sender, e) Then Exit Sub
                AuditFileWrite(e, "Neg moment at support - shear design(kNm/m)")
                For n = 1 To NoofSpans + 1
                    If n <= NoofSpans Then
                        disx = -SaveNegMomLivePtLHS(0, n, 2)
                    Else
                        disx = SaveNegMomLivePtRHS(0, n - 1, 2)
                    End If
                    msg = Int(disx * 100 + 0.5) / 100
                    AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                    AuditFileWrite(e, msg)
                Next
                AuditFilePrint(e)
                If AuditFilePageFull(sender, e) Then Exit Sub
                AuditFileWrite(e, "Shear force LHS support - shear design (kN/m)")
                For n = 1 To NoofSpans
                    msg = Int(SaveShearLivePtLHS(0, n, 2) * 100 + 0.5) / 100
                    AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                    AuditFileWrite(e, msg)
                Next
                AuditFilePrint(e)
                If AuditFilePageFull(sender, e) Then Exit Sub
                AuditFileWrite(e, "Shear force RHS support -  shear design (kN/m)")
                For n = 1 To NoofSpans
                    msg = Int(SaveShearLivePtRHS(0, n, 2) * 100 + 0.5) / 100
                    AuditFileX = 45 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                    AuditFileWrite(e, msg)
                Next
                AuditFilePrint(e)
                If AuditFilePageFull(sender, e) Then Exit Sub
            End If
        End If
        AuditFilePrint(e)
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub

        System.Windows.Forms.Application.DoEvents()
        If ThisCancel = True Then Exit Sub
        MessageformForm.lblSubMessage.Text = "Generating effects due to patterned live loads...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        MessageformForm.Refresh()
        If AuditFileLine >= AuditFileResume Then thisstep += 1

        ' Pattern combinations print while PrintLineFile is below 12340. Once it reaches that
        ' marker, later pages skip them.
        If PrintLineFile < 12340 Then
            PrintingPatternLoadCombosFile(sender, e)
            ' A True result from AuditFileSectionDone ends this page call.
            If AuditFileSectionDone(12340) Then Exit Sub
        End If
        AuditFileBold = True
        If DesignStandard = "AS" Then
            System.Windows.Forms.Application.DoEvents()
            If ThisCancel = True Then Exit Sub
            ' Under AS this section gets a progress step. Under BS it does not.
            msg = "Maximum moments and shears due to short term loads"
            MessageformForm.lblSubMessage.Text = "Generating effects due to short term loads...."
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            MessageformForm.Refresh()
            If AuditFileLine >= AuditFileResume Then thisstep += 1
        Else
            msg = "Maximum moments and shears due unfactored total loads"
        End If
        AuditFileWrite(e, msg)
        AuditFileBold = False
        AuditFilePrint(e)
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileUnderline = True
        If DesignStandard = "AS" Then
            AuditFileWrite(e, "Short term live load")
        Else
            AuditFileWrite(e, "Total load on all spans")
        End If
        AuditFileUnderline = False
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        If DesignStandard = "AS" Then
            AuditFileWrite(e, "Short term udl on span (kPa)")
        Else
            AuditFileWrite(e, "Total load on span (kPa)")
        End If
        For n = 1 To NoofSpans
            If DesignStandard = "AS" Then
                ' Example: 5.0 + 0.7 * 2.5 = 6.75, which prints as 6.75.
                msg = SlabDeadLoad2(n) + ShortTermFac(n) * ImposedLoad(n)
            Else
                msg = SlabDeadLoad2(n) + ImposedLoad(n)
            End If
            msg = Int(CDbl(msg) * 100 + 0.5) / 100
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next
        If BandBeam = YES Then
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Short term udl on band beam (kPa)")
            For n = 1 To NoofSpans + 1
                If n <= NoofSpans Then
                    ' Example at support 2: a left-band total of 7.4 for span 2 and a right-band
                    ' total of 7.9 for span 1 give 7.9.
                    msg = SlabDeadLoad1(n) + ShortTermFac(n) * ImposedLoad(n)
                End If
                If n = NoofSpans + 1 Then
                    msg = SlabDeadLoad3(n - 1) + ShortTermFac(n - 1) * ImposedLoad(n - 1)
                End If
                If n > 1 And n < NoofSpans + 1 Then
                    If SlabDeadLoad3(n - 1) + ShortTermFac(n - 1) * ImposedLoad(n - 1) > CDbl(msg) Then
                        msg = SlabDeadLoad3(n - 1) + ShortTermFac(n - 1) * ImposedLoad(n - 1)
                    End If
                End If
                msg = Int(CDbl(msg) * 100 + 0.5) / 100
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
        End If
        ' The short-term point-load table prints only for AS with point loads.
        If DesignStandard = "AS" And NoofPointloads > 0 Then
            For k1 = 1 To NoofPointloads
                PA(k1) = xcoordinate(k1)
                If MovingLoad(k1) = True Then PA(k1) = StartPoint(k1)
                If Wheel(k1) = True Then
                    ThisWheelSpacing = WheelWidth(k1)
                    ThisWheelLength = WheelLength(k1)
                End If
            Next
            ' Runs once in the mode left by the earlier sections, since TryBendingShear is not set
            ' here.
            PTLocation()
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Short term point loads (kN/m)")
            NoofPtloads = 1
            For n = 1 To NoofSpans
                If NoofPtloadonSpan(n) > NoofPtloads Then
                    NoofPtloads = NoofPtloadonSpan(n)
                End If
            Next
            For k1 = 1 To NoofPtloads
                For n = 1 To NoofSpans
                    ' A PtLdNo above zero marks an occupied slot. Empty slots print "-".
                    If PtLdNo(n, k1) > 0 Then
                        If LoadClass(PtLdNo(n, k1)) = "Dead" Then
                            msg = Int(CSng(PTLOnSpan(n, k1) * 1) * 100 + 0.5) / 100
                        ElseIf LoadClass(PtLdNo(n, k1)) = "Live" Or PtLdNo(n, k1) = LinkedLoad(2) Then
                            ' Example: 12 kN/m with a ShortTermFac of 0.7 prints 8.4.
                            msg = Int(CSng(PTLOnSpan(n, k1) * ShortTermFac(n)) * 100 + 0.5) / 100
                        End If
                    Else
                        msg = "-"
                    End If
                    AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                    AuditFileWrite(e, msg)
                Next
                AuditFilePrint(e)
                If AuditFilePageFull(sender, e) Then Exit Sub
            Next
        Else
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
        End If
        ' The label differs by standard. The values come from different arrays below.
        If DesignStandard = "AS" Then
            AuditFileWrite(e, "Max neg moment at support (kNm/m)")
        Else
            AuditFileWrite(e, "Neg moment at support (kNm/m)")
        End If
        For n = 1 To NoofSpans + 1
            If n <= NoofSpans Then
                ' AS reads the short-term maxima and BS reads row 3 + NoofSpans.
                If DesignStandard = "AS" Then
                    disx = MaxSlabNegMomShortTermLHS(n)
                Else
                    disx = NegMomSlabLHS(3 + NoofSpans, n)
                End If
            End If
            If n = NoofSpans + 1 Then
                If DesignStandard = "AS" Then
                    disx = -MaxSlabNegMomShortTermRHS(n - 1)
                Else
                    disx = -NegMomSlabRHS(3 + NoofSpans, n - 1)
                End If
            End If
            msg = Int(CSng(disx) * 100 + 0.5) / 100
            AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        msg = "Shear force LHS support (kN/m)"
        AuditFileWrite(e, msg)
        For n = 1 To NoofSpans
            If DesignStandard = "AS" Then
                msg = Int(CSng(MaxSlabShearShortTermLHS(n)) * 100 + 0.5) / 100
            Else
                msg = Int(ShearSlabLHS(3 + NoofSpans, n) * 100 + 0.5) / 100
            End If
            AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        msg = "Shear force RHS support (kN/m)"
        AuditFileWrite(e, msg)
        For n = 1 To NoofSpans
            If DesignStandard = "AS" Then
                msg = Int(CSng(MaxSlabShearShortTermRHS(n)) * 100 + 0.5) / 100
            Else
                msg = Int(ShearSlabRHS(3 + NoofSpans, n) * 100 + 0.5) / 100
            End If
            AuditFileX = 45 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next
        ' The positive moment and its position print only under AS.
        If DesignStandard = "AS" Then
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Max positive moment in span (kNm/m)")
            For n = 1 To NoofSpans
                If DesignStandard = "AS" Then
                    msg = MaxSlabPosMomShortTerm(n)
                Else
                    msg = PosMomSlab(3 + NoofSpans, n)
                End If
                msg = Int(CDbl(msg) * 100 + 0.5) / 100
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Position of max pos mom from LHS support(m)")
            For n = 1 To NoofSpans
                msg = PosMomPostn(n)
                msg = Int(CDbl(msg) * 100 + 0.5) / 100
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
        End If
        ' Printed only for AS Amended with FlexCrackControl 1, the condition that also gates the
        ' crack control results later.
        If DesignStandard = "AS" And Standard = "Amended" And FlexCrackControl = 1 Then
            AuditFilePrint(e)
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileUnderline = True
            AuditFileWrite(e, "Full unfactored live load")
            AuditFileUnderline = False
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Unfactored udl on span (kPa)")
            For n = 1 To NoofSpans
                ' Example: 3.6 + 2.0 prints 5.6.
                msg = SlabDeadLoad2(n) + 1 * ImposedLoad(n)
                msg = Int(CDbl(msg) * 100 + 0.5) / 100
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            If BandBeam = YES Then
                AuditFilePrint(e)
                If AuditFilePageFull(sender, e) Then Exit Sub
                AuditFileWrite(e, "Unfactored udl on band beam (kPa)")
                For n = 1 To NoofSpans + 1
                    If n <= NoofSpans Then
                        msg = SlabDeadLoad1(n) + 1 * ImposedLoad(n)
                    End If
                    If n = NoofSpans + 1 Then
                        msg = SlabDeadLoad3(n - 1) + 1 * ImposedLoad(n - 1)
                    End If
                    If n > 1 And n < NoofSpans + 1 Then
                        If SlabDeadLoad3(n - 1) + ShortTermFac(n - 1) * ImposedLoad(n - 1) > CDbl(msg) Then
                            msg = SlabDeadLoad3(n - 1) + 1 * ImposedLoad(n - 1)
                        End If
                    End If
                    msg = Int(CDbl(msg) * 100 + 0.5) / 100
                    AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                    AuditFileWrite(e, msg)
                Next
            End If
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            ' The unfactored point-load table prints only for AS with point loads.
            If DesignStandard = "AS" And NoofPointloads > 0 Then
                For k1 = 1 To NoofPointloads
                    PA(k1) = xcoordinate(k1)
                    If MovingLoad(k1) = True Then PA(k1) = StartPoint(k1)
                    If Wheel(k1) = True Then
                        ThisWheelSpacing = WheelWidth(k1)
                        ThisWheelLength = WheelLength(k1)
                    End If
                Next
                ' PTLocation again runs once without the mode being set.
                PTLocation()
                AuditFileWrite(e, "Unfactored point loads (kN/m)")
                NoofPtloads = 1
                For n = 1 To NoofSpans
                    If NoofPtloadonSpan(n) > NoofPtloads Then
                        NoofPtloads = NoofPtloadonSpan(n)
                    End If
                Next
                For k1 = 1 To NoofPtloads
                    For n = 1 To NoofSpans
                        If PtLdNo(n, k1) > 0 Then
                            If LoadClass(PtLdNo(n, k1)) = "Dead" Then
                                msg = Int(CSng(PTLOnSpan(n, k1) * 1) * 100 + 0.5) / 100
                            ElseIf LoadClass(PtLdNo(n, k1)) = "Live" Or PtLdNo(n, k1) = LinkedLoad(2) Then
                                ' Live and partner loads print at full value, times 1, in this
                                ' table.
                                msg = Int(CSng(PTLOnSpan(n, k1) * 1) * 100 + 0.5) / 100
                            End If
                        Else
                            msg = "-"
                        End If
                        AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                        AuditFileWrite(e, msg)
                    Next
                    AuditFilePrint(e)
                    If AuditFilePageFull(sender, e) Then Exit Sub
                Next
            End If
            AuditFileWrite(e, "Max neg moment at support (kNm/m)")
            For n = 1 To NoofSpans + 1
                If n <= NoofSpans Then
                    ' Supports 1 to NoofSpans take the LHS maxima of the full unfactored case. The
                    ' last support negates the RHS value.
                    disx = MaxSlabNegMomShortTerm1LHS(n)
                End If
                If n = NoofSpans + 1 Then
                    disx = -MaxSlabNegMomShortTerm1RHS(n - 1)
                End If
                msg = Int(CSng(disx) * 100 + 0.5) / 100
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            msg = "Shear force LHS support (kN/m)"
            AuditFileWrite(e, msg)
            For n = 1 To NoofSpans
                msg = Int(CSng(MaxSlabShearShortTerm1LHS(n)) * 100 + 0.5) / 100
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            msg = "Shear force RHS support (kN/m)"
            AuditFileWrite(e, msg)
            For n = 1 To NoofSpans
                msg = Int(CSng(MaxSlabShearShortTerm1RHS(n)) * 100 + 0.5) / 100
                AuditFileX = 45 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Max positive moment in span (kNm/m)")
            For n = 1 To NoofSpans
                msg = MaxSlabPosMomShortTerm1(n)
                msg = Int(CDbl(msg) * 100 + 0.5) / 100
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
        End If
        AuditFilePrint(e)
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub

        ' The long-term section prints only under AS.
        If DesignStandard = "AS" Then
            AuditFileBold = True
            System.Windows.Forms.Application.DoEvents()
            If ThisCancel = True Then Exit Sub
            MessageformForm.lblSubMessage.Text = "Generating effects due to long term deflection loads"
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            MessageformForm.Refresh()
            If AuditFileLine >= AuditFileResume Then thisstep += 1
            msg = "Moments, shears and deflections due to long term deflection loads"
            AuditFileWrite(e, msg)
            AuditFileBold = False
            AuditFilePrint(e)
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileUnderline = True
            AuditFileWrite(e, "Long term loads on all spans")
            AuditFilePrint(e)
            AuditFileUnderline = False
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Long term udl on span (kPa)")
            For n = 1 To NoofSpans
                msg = FdefSlab2(n)
                msg = Int(CDbl(msg) * 100 + 0.5) / 100
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            If BandBeam = YES Then
                AuditFileWrite(e, "Long term udl on band beam (kPa)")
                For n = 1 To NoofSpans + 1
                    If n <= NoofSpans Then
                        ' Supports 1 to NoofSpans start from the left band FdefSlab1. For supports
                        ' 2 to NoofSpans the right band of span n - 1 replaces it when larger, and
                        ' the last support takes FdefSlab3 of the last span.
                        msg = FdefSlab1(n)
                    End If
                    If n = NoofSpans + 1 Then
                        msg = FdefSlab3(n - 1)
                    End If
                    If n > 1 And n <= NoofSpans Then
                        If FdefSlab3(n - 1) > CDbl(msg) Then
                            msg = FdefSlab3(n - 1)
                        End If
                    End If
                    msg = Int(CDbl(msg) * 100 + 0.5) / 100
                    AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                    AuditFileWrite(e, msg)
                Next
                AuditFilePrint(e)
                If AuditFilePageFull(sender, e) Then Exit Sub
            End If
            ' The long-term point-load table prints only for AS with point loads.
            If DesignStandard = "AS" And NoofPointloads > 0 Then
                For k1 = 1 To NoofPointloads
                    PA(k1) = xcoordinate(k1)
                    If MovingLoad(k1) = True Then PA(k1) = StartPoint(k1)
                    If Wheel(k1) = True Then
                        ThisWheelSpacing = WheelWidth(k1)
                        ThisWheelLength = WheelLength(k1)
                    End If
                Next
                PTLocation()
                AuditFileWrite(e, "Long term point loads (kN/m)")
                NoofPtloads = 1
                For n = 1 To NoofSpans
                    If NoofPtloadonSpan(n) > NoofPtloads Then
                        NoofPtloads = NoofPtloadonSpan(n)
                    End If
                Next
                For k1 = 1 To NoofPtloads
                    For n = 1 To NoofSpans
                        If PtLdNo(n, k1) > 0 Then
                            If LoadClass(PtLdNo(n, k1)) = "Dead" Then
                                If SlabDefCriterion(n) = "Total" Then
                                    ' Example: 5 kN/m with a kcs of 1.5 gives 12.5 under Total and
                                    ' 7.5 under Incremental. A live load with factors 0.7 and 0.4
                                    ' gives 5 * (0.7 + 0.6) = 6.5.
                                    msg = Int(PTLOnSpan(n, k1) * (1 + kcs(n)) * 100 + 0.5) / 100
                                Else
                                    msg = Int(PTLOnSpan(n, k1) * kcs(n) * 100 + 0.5) / 100
                                End If
                            ElseIf LoadClass(PtLdNo(n, k1)) = "Live" Or PtLdNo(n, k1) = LinkedLoad(2) Then
                                msg = Int(PTLOnSpan(n, k1) * (ShortTermFac(n) + kcs(n) * LongTermFac(n)) * 100 + 0.5) / 100
                            End If
                        Else
                            msg = "-"
                        End If
                        AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                        AuditFileWrite(e, msg)
                    Next
                    AuditFilePrint(e)
                    If AuditFilePageFull(sender, e) Then Exit Sub
                Next
            End If
            AuditFileWrite(e, "Effective I value of slab (10^8 mm4/m)")
            For n = 1 To NoofSpans
                ' Example: 420000000 mm4 prints as 4.2.
                msg = ISlab2(n) / 100000000
                msg = Int(CDbl(msg) * 100 + 0.5) / 100
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            If BandBeam = YES Then
                AuditFilePrint(e)
                If AuditFilePageFull(sender, e) Then Exit Sub
                AuditFileWrite(e, "I value of band beams (10^8 mm4/m)")
                For n = 1 To NoofSpans + 1
                    If n <= NoofSpans Then
                        msg = ISlab1(n) / 100000000
                    Else
                        msg = ISlab3(n - 1) / 100000000
                    End If
                    msg = Int(CDbl(msg) * 100 + 0.5) / 100
                    AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                    AuditFileWrite(e, msg)
                Next
            End If
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Neg moment at support (kNm/m)")
            For n = 1 To NoofSpans + 1
                If n <= NoofSpans Then
                    ' Reads row 3 + NoofSpans of the combined arrays, the same row the BS
                    ' short-term rows use.
                    disx = NegMomSlabLHS(3 + NoofSpans, n)
                End If
                If n = NoofSpans + 1 Then
                    disx = -NegMomSlabRHS(3 + NoofSpans, n - 1)
                End If
                msg = Int(CSng(disx) * 100 + 0.5) / 100
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            msg = "Shear force LHS support (kN/m)"
            AuditFileWrite(e, msg)
            For n = 1 To NoofSpans
                msg = Int(ShearSlabLHS(3 + NoofSpans, n) * 100 + 0.5) / 100
                AuditFileX = 40 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            msg = "Shear force RHS support (kN/m)"
            AuditFileWrite(e, msg)
            For n = 1 To NoofSpans
                msg = Int(ShearSlabRHS(3 + NoofSpans, n) * 100 + 0.5) / 100
                AuditFileX = 45 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            ' The maximum and minimum deflections print per span to two decimals.
            AuditFileWrite(e, "Max deflection in span (mm)")
            For n = 1 To NoofSpans
                msg = MaxSlabDef(n)
                msg = Int(CDbl(msg) * 100 + 0.5) / 100
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
            AuditFileWrite(e, "Min deflection in span (mm)")
            For n = 1 To NoofSpans
                msg = MinSlabDef(n)
                msg = Int(CDbl(msg) * 100 + 0.5) / 100
                AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
                AuditFileWrite(e, msg)
            Next
            AuditFilePrint(e)
            AuditFilePrint(e)
            If AuditFilePageFull(sender, e) Then Exit Sub
        End If
        ' Separator of 185 asterisks before the design results.
        For n = 1 To 185
            AuditFileWrite(e, "*")
        Next
        AuditFilePrint(e)

        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileBold = True
        System.Windows.Forms.Application.DoEvents()
        If ThisCancel = True Then Exit Sub
        ' DESIGN RESULTS heading in bold.
        AuditFileWrite(e, "DESIGN RESULTS")
        MessageformForm.lblSubMessage.Text = "Generating design results...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        MessageformForm.Refresh()
        If AuditFileLine >= AuditFileResume Then thisstep += 1
        AuditFilePrint(e)
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileBold = True
        AuditFileUnderline = True
        If DesignStandard = "AS" Then
            msg = "Design for Strength Limit State"
        Else
            msg = "Design for Ultimate Limit State"
        End If
        AuditFileWrite(e, msg)
        AuditFileUnderline = False
        AuditFilePrint(e)
        AuditFilePrint(e)
        System.Windows.Forms.Application.DoEvents()
        If ThisCancel = True Then Exit Sub
        MessageformForm.lblSubMessage.Text = "Generating positive moment design results ...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        MessageformForm.Refresh()
        If AuditFileLine >= AuditFileResume Then thisstep += 1
        If AuditFilePageFull(sender, e) Then Exit Sub
        If DesignStandard = "AS" Then
            msg = "Design for Positive Moment Capacity using Partial Shear Connection Theory"
        Else
            msg = "Design for Max Positive Moment Capacity assuming Full Shear Connection"
        End If
        AuditFileWrite(e, msg)
        AuditFilePrint(e)
        AuditFileBold = False
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileBold = True
        AuditFileWrite(e, "NOTE: Checks carried out within slab sections where decking present only.")
        AuditFilePrint(e)
        AuditFilePrint(e)
        AuditFileBold = False
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileBold = True
        AuditFileWrite(e, "     Positive reo must be provided at all other sections where required.")
        AuditFilePrint(e)
        AuditFileBold = False
        AuditFilePrint(e)
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Total decking area (mm2/m)")
        For n = 1 To NoofSpans
            ' Example: BMT 0.9 gives 1620 * 0.9 = 1458, which prints as 1458.
            msg = Int(1620 * BMT * 10 + 0.5) / 10
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        AuditFileWrite(e, "Yield strength of decking (MPa)")
        For n = 1 To NoofSpans
            ' A fixed figure in every span column.
            msg = 550
            AuditFileX = 42.5 + (n - 1) * 5 - AuditFileTextWidth(e, msg) / 2
            AuditFileWrite(e, msg)
        Next
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub

        If DesignStandard = "AS" Then
            ' Only AS has a PrintPage routine for the positive-moment rows. It runs while
            ' PrintLineFile is below 13400.
            If PrintLineFile < 13400 Then
                PrintingSlabPosMomResultsASfile(sender, e)
                If AuditFileSectionDone(13400) Then Exit Sub
            End If
        Else
            ' no page-by-page form of PrintingSlabPosMomResultsBS
        End If

        System.Windows.Forms.Application.DoEvents()
        If ThisCancel = True Then Exit Sub
        MessageformForm.lblSubMessage.Text = "Generating negative moment design results...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        MessageformForm.Refresh()
        If AuditFileLine >= AuditFileResume Then thisstep += 1

        ' Negative-moment rows for both standards, printed while PrintLineFile is below 13900.
        If PrintLineFile < 13900 Then
            PrintingSlabNegMomResultsFile(sender, e)
            If AuditFileSectionDone(13900) Then Exit Sub
        End If

        If DesignStandard = "AS" And Standard = "Amended" And FlexCrackControl = 1 Then
            System.Windows.Forms.Application.DoEvents()
            If ThisCancel = True Then Exit Sub
            MessageformForm.lblSubMessage.Text = "Generating flexural crack control results...."
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            MessageformForm.Refresh()
            If AuditFileLine >= AuditFileResume Then thisstep += 1

            ' Crack control rows, printed while PrintLineFile is below 14300 and only for AS
            ' Amended with FlexCrackControl 1.
            If PrintLineFile < 14300 Then
                PrintingSlabFlexCrackControlResultsFile(sender, e)
                If AuditFileSectionDone(14300) Then Exit Sub
            End If
        End If
        System.Windows.Forms.Application.DoEvents()
        If ThisCancel = True Then Exit Sub
        MessageformForm.lblSubMessage.Text = "Generating shear design results...."
        MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
        MessageformForm.Refresh()
        If AuditFileLine >= AuditFileResume Then thisstep += 1

        ' Shear rows, printed while PrintLineFile is below 14800.
        If PrintLineFile < 14800 Then
            PrintingSlabShearResultsFile(sender, e)
            If AuditFileSectionDone(14800) Then Exit Sub
        End If
        If DesignStandard = "AS" Then
            System.Windows.Forms.Application.DoEvents()
            If ThisCancel = True Then Exit Sub
            MessageformForm.lblSubMessage.Text = "Generating deflection results...."
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            MessageformForm.Refresh()
            If AuditFileLine >= AuditFileResume Then thisstep += 1

            ' AS deflection rows, printed while PrintLineFile is below 15200.
            If PrintLineFile < 15200 Then
                PrintSlabDefASFile(sender, e)
                If AuditFileSectionDone(15200) Then Exit Sub
            End If
        Else
            ' no page-by-page form of PrintSlabDefBS
        End If
        ' Shrinkage mesh rows for both standards, printed while PrintLineFile is below 15300.
        If PrintLineFile < 15300 Then
            PrintingShrinkageMeshFile(sender, e)
            If AuditFileSectionDone(15300) Then Exit Sub
        End If
        ' Only the progress step depends on FireResPeriod. The fire rows are called either way.
        If FireResPeriod > 0 Then
            System.Windows.Forms.Application.DoEvents()
            If ThisCancel = True Then Exit Sub
            MessageformForm.lblSubMessage.Text = "Generating fire design results...."
            MessageformForm.lblSubMessage2.Text = "Step " & thisstep & " of " & MaxSteps
            MessageformForm.Refresh()
            If AuditFileLine >= AuditFileResume Then thisstep += 1
        End If
        ' The fire rows are called whatever FireResPeriod holds, while PrintLineFile is below
        ' 15460.
        If PrintLineFile < 15460 Then
            PrintFireAuditFile(sender, e)
            If AuditFileSectionDone(15460) Then Exit Sub
        End If
        AuditFilePrint(e)
        If AuditFilePageFull(sender, e) Then Exit Sub
        ' The closing title sits between two runs of 60 asterisks.
        AuditFileBold = True
        For n = 1 To 60
            AuditFileWrite(e, "*")
        Next
        AuditFileWrite(e, "  END OF COMPOSITE SLAB DESIGN AUDIT TRAIL  ")
        For n = 1 To 60
            AuditFileWrite(e, "*")
        Next
        AuditFilePrint(e)
        ' The footer with the page number follows the closing title on the last page.
        PrintingFooterPageNoFile(sender, e)
        Exit Sub

Err1:
        ' As in PrintingCompSlabAudit, only that exact error text leaves quietly.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()

        Exit Sub

    End Sub

End Module

' Binds numbered designer controls to shared control arrays, then fills and switches the
' point-load input grid of a slab analysis form. On load it parses each control name's numeric
' suffix to fill arrays such as txtloadvalue and cmbLoadType. It then copies span data and each
' stored load's values from shared 1-based data arrays into the 0-based control rows. Setting each
' row's load-type combo raises cmbLoadType_SelectedIndexChanged, which rewrites that load's type
' flags, shows the matching inputs and zeroes the data of the other types. The resize handler and
' the two area routines depend on the arrays and baseline size that the load handler sets up, so
' it must run first.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.Object

Partial Public Class FormPointload
    Inherits System.Windows.Forms.Form


    Private Sub FormPointload_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        ' The shared reference is set only when empty, so the first instance loaded stays
        ' registered.
        If FormPointLoadForm Is Nothing Then
            FormPointLoadForm = Me
        End If

        ' formHeight and formWidth become the baseline for FormPointload_Resize, which divides by
        ' them; they must be set before any scaling resize is handled.
        Me.MinimumSize = New System.Drawing.Size(807, 746)   ' sets the minimum size of the form
        formHeight = 746    ' stores the original form height
        formWidth = 807   ' stores the original form width

        Dim image As String


        If SpanInputCheck.DesignStandard = "AS" Then
            image = My.Application.Info.DirectoryPath & "\logoas.bmp"
        Else
            image = My.Application.Info.DirectoryPath & "\logobs.bmp"
        End If

        ' The status label shows the licence line built from SpanInputCheck's user and company
        ' fields.
        image = "Licensed to " & SpanInputCheck.UserName & " of " & SpanInputCheck.tCompanyName
        StatusLabelPtLd.Text = image

        Dim span As Short
        Dim point As Short

        Dim varIndex As Integer
        ' Each prefix is matched against the start of a control name, and the rest of the name is
        ' read as the array slot. For example, "_txtloadwidth_3" is 14 characters of prefix plus
        ' "3", so the control is stored at txtloadwidth(3).
        Const txtloadvaluestring As String = "_txtloadvalue_"
        Const txtxcoordinatestring As String = "_txtxcoordinate_"
        Const txtLoadClassificationstring As String = "_txtLoadClassification_"
        Const txtloadwidthstring As String = "_txtloadwidth_"
        Const txtloadlengthstring As String = "_txtloadlength_"
        Const txtstartpointstring As String = "_txtstartpoint_"
        Const txtendpointstring As String = "_txtendpoint_"
        Const txtanalposstring As String = "_txtanalpos_"
        Const txtWheelWidthstring As String = "_txtWheelWidth_"
        Const txtWheelLengthstring As String = "_txtWheelLength_"
        Const txtlineloadwidthstring As String = "_txtlineloadwidth_"
        Const cmbLoadTypestring As String = "_cmbLoadType_"
        Const cmbWheelstring As String = "_cmbWheel_"
        Const lblSpanNostring As String = "_lblSpanNo_"
        Const lblSpanlengthstring As String = "_lblSpanLength_"
        Const lblSlabDepthstring As String = "_lblSlabDepth_"
        Const ibiloadstring As String = "_ibiload_"

        ' Load width and length boxes sit inside frapointload, so they are found in that
        ' container's Controls rather than the form's own.
        With frapointload
            For Each obj As System.Windows.Forms.Control In .Controls
                If TypeOf obj Is System.Windows.Forms.TextBox Then
                    ' it is a textbox
                    If obj.Name.Length > txtloadwidthstring.Length Then
                        ' The length check above ensures at least one character follows the
                        ' prefix. A suffix that is not a number makes CInt fail, and an index past
                        ' the array bounds also fails; both jump to ErrorHandler.
                        If obj.Name.Substring(0, txtloadwidthstring.Length) = txtloadwidthstring Then
                            'found a matching obj
                            varIndex = CInt(obj.Name.Substring(txtloadwidthstring.Length, obj.Name.Length - txtloadwidthstring.Length))
                            ' assign to the global array
                            txtloadwidth(varIndex) = CType(obj, TextBox)
                        End If
                    End If
                    If obj.Name.Length > txtloadlengthstring.Length Then
                        If obj.Name.Substring(0, txtloadlengthstring.Length) = txtloadlengthstring Then
                            'found a matching obj
                            varIndex = CInt(obj.Name.Substring(txtloadlengthstring.Length, obj.Name.Length - txtloadlengthstring.Length))
                            ' assign to the global array
                            txtloadlength(varIndex) = CType(obj, TextBox)
                        End If
                    End If
                End If
            Next
        End With

        ' Unlike the other loops, the loops over fralineload and framovinglocation do not test the
        ' control type. Any control whose name starts with one of their prefixes must be a
        ' TextBox, or the CType conversion raises an error.
        With fralineload
            For Each obj As System.Windows.Forms.Control In .Controls
                If obj.Name.Length > txtlineloadwidthstring.Length Then
                    If obj.Name.Substring(0, txtlineloadwidthstring.Length) = txtlineloadwidthstring Then
                        'found a matching obj
                        varIndex = CInt(obj.Name.Substring(txtlineloadwidthstring.Length, obj.Name.Length - txtlineloadwidthstring.Length))
                        ' assign to the global array
                        txtlineloadwidth(varIndex) = CType(obj, TextBox)
                    End If
                End If
            Next
        End With

        ' Start, end, analysis position and wheel size boxes are all children of
        ' framovinglocation.
        With framovinglocation
            For Each obj As System.Windows.Forms.Control In .Controls
                If obj.Name.Length > txtstartpointstring.Length Then
                    If obj.Name.Substring(0, txtstartpointstring.Length) = txtstartpointstring Then
                        'found a matching obj
                        varIndex = CInt(obj.Name.Substring(txtstartpointstring.Length, obj.Name.Length - txtstartpointstring.Length))
                        ' assign to the global array
                        txtstartpoint(varIndex) = CType(obj, TextBox)
                    End If
                End If
                ' The prefix tests are independent Ifs, so one control is tested against every
                ' prefix. Only the prefix it actually starts with assigns it.
                If obj.Name.Length > txtendpointstring.Length Then
                    If obj.Name.Substring(0, txtendpointstring.Length) = txtendpointstring Then
                        'found a matching obj
                        varIndex = CInt(obj.Name.Substring(txtendpointstring.Length, obj.Name.Length - txtendpointstring.Length))
                        ' assign to the global array
                        txtendpoint(varIndex) = CType(obj, TextBox)
                    End If
                End If
                If obj.Name.Length > txtanalposstring.Length Then
                    If obj.Name.Substring(0, txtanalposstring.Length) = txtanalposstring Then
                        'found a matching obj
                        varIndex = CInt(obj.Name.Substring(txtanalposstring.Length, obj.Name.Length - txtanalposstring.Length))
                        ' assign to the global array
                        txtanalpos(varIndex) = CType(obj, TextBox)
                    End If
                End If
                If obj.Name.Length > txtWheelWidthstring.Length Then
                    If obj.Name.Substring(0, txtWheelWidthstring.Length) = txtWheelWidthstring Then
                        'found a matching obj
                        varIndex = CInt(obj.Name.Substring(txtWheelWidthstring.Length, obj.Name.Length - txtWheelWidthstring.Length))
                        ' assign to the global array
                        txtWheelWidth(varIndex) = CType(obj, TextBox)
                    End If
                End If
                If obj.Name.Length > txtWheelLengthstring.Length Then
                    If obj.Name.Substring(0, txtWheelLengthstring.Length) = txtWheelLengthstring Then
                        'found a matching obj
                        varIndex = CInt(obj.Name.Substring(txtWheelLengthstring.Length, obj.Name.Length - txtWheelLengthstring.Length))
                        ' assign to the global array
                        txtWheelLength(varIndex) = CType(obj, TextBox)
                    End If
                End If
            Next
        End With

        ' Load value, coordinate and classification boxes, the combos and the row and span labels
        ' are direct children of the form.
        With Me
            For Each obj As System.Windows.Forms.Control In .Controls
                If TypeOf obj Is System.Windows.Forms.TextBox Then
                    ' it is a textbox
                    If obj.Name.Length > txtloadvaluestring.Length Then
                        If obj.Name.Substring(0, txtloadvaluestring.Length) = txtloadvaluestring Then
                            'found a matching obj
                            varIndex = CInt(obj.Name.Substring(txtloadvaluestring.Length, obj.Name.Length - txtloadvaluestring.Length))
                            ' assign to the global array
                            txtloadvalue(varIndex) = CType(obj, TextBox)
                        End If
                    End If
                    If obj.Name.Length > txtxcoordinatestring.Length Then
                        If obj.Name.Substring(0, txtxcoordinatestring.Length) = txtxcoordinatestring Then
                            'found a matching obj
                            varIndex = CInt(obj.Name.Substring(txtxcoordinatestring.Length, obj.Name.Length - txtxcoordinatestring.Length))
                            ' assign to the global array
                            txtxcoordinate(varIndex) = CType(obj, TextBox)
                        End If
                    End If
                    If obj.Name.Length > txtLoadClassificationstring.Length Then
                        If obj.Name.Substring(0, txtLoadClassificationstring.Length) = txtLoadClassificationstring Then
                            'found a matching obj
                            varIndex = CInt(obj.Name.Substring(txtLoadClassificationstring.Length, obj.Name.Length - txtLoadClassificationstring.Length))
                            ' assign to the global array
                            txtLoadClassification(varIndex) = CType(obj, TextBox)
                        End If
                    End If
                End If

                ' Both combo arrays come from this loop. Load-type and wheel combos are told apart
                ' only by their name prefix.
                If TypeOf obj Is System.Windows.Forms.ComboBox Then
                    If obj.Name.Length > cmbLoadTypestring.Length Then
                        If obj.Name.Substring(0, cmbLoadTypestring.Length) = cmbLoadTypestring Then
                            'found a matching obj
                            varIndex = CInt(obj.Name.Substring(cmbLoadTypestring.Length, obj.Name.Length - cmbLoadTypestring.Length))
                            ' assign to the global array
                            cmbLoadType(varIndex) = CType(obj, ComboBox)
                        End If
                    End If
                    If obj.Name.Length > cmbWheelstring.Length Then
                        If obj.Name.Substring(0, cmbWheelstring.Length) = cmbWheelstring Then
                            'found a matching obj
                            varIndex = CInt(obj.Name.Substring(cmbWheelstring.Length, obj.Name.Length - cmbWheelstring.Length))
                            ' assign to the global array
                            cmbWheel(varIndex) = CType(obj, ComboBox)
                        End If
                    End If
                End If

                ' ibiload is filled from labels. It is the per-row caption that the load loop
                ' below makes visible for every load in use.
                If TypeOf obj Is System.Windows.Forms.Label Then
                    If obj.Name.Length > lblSpanNostring.Length Then
                        If obj.Name.Substring(0, lblSpanNostring.Length) = lblSpanNostring Then
                            'found a matching obj
                            varIndex = CInt(obj.Name.Substring(lblSpanNostring.Length, obj.Name.Length - lblSpanNostring.Length))
                            ' assign to the global array
                            lblSpanNo(varIndex) = CType(obj, Label)
                        End If
                    End If
                    If obj.Name.Length > lblSpanlengthstring.Length Then
                        If obj.Name.Substring(0, lblSpanlengthstring.Length) = lblSpanlengthstring Then
                            'found a matching obj
                            varIndex = CInt(obj.Name.Substring(lblSpanlengthstring.Length, obj.Name.Length - lblSpanlengthstring.Length))
                            ' assign to the global array
                            lblSpanLength(varIndex) = CType(obj, Label)
                        End If
                    End If
                    If obj.Name.Length > lblSlabDepthstring.Length Then
                        If obj.Name.Substring(0, lblSlabDepthstring.Length) = lblSlabDepthstring Then
                            'found a matching obj
                            varIndex = CInt(obj.Name.Substring(lblSlabDepthstring.Length, obj.Name.Length - lblSlabDepthstring.Length))
                            ' assign to the global array
                            lblSlabDepth(varIndex) = CType(obj, Label)
                        End If
                    End If
                    If obj.Name.Length > ibiloadstring.Length Then
                        If obj.Name.Substring(0, ibiloadstring.Length) = ibiloadstring Then
                            'found a matching obj
                            varIndex = CInt(obj.Name.Substring(ibiloadstring.Length, obj.Name.Length - ibiloadstring.Length))
                            ' assign to the global array
                            ibiload(varIndex) = CType(obj, Label)
                        End If
                    End If
                End If

            Next
        End With

        ' The form is shown before its rows are filled, so the rows appear as they are set.
        Me.Visible = True

        ' Together with the check after the span loop, this leaves ExistProjectPointLoad equal to
        ' PointLoadExists.
        If PointLoadExists = False Then
            ExistProjectPointLoad = False
        End If

        lblProjectName.Text = ProjectName

        'Loads up number of spans
        For span = 1 To NoofSpans
            ' Span labels use the same 1-based index as SpanLength and SlabDepth, so slot 0 of
            ' these label arrays is never used here.
            lblSpanNo(span).Visible = True
            lblSpanLength(span).Visible = True
            lblSpanLength(span).Text = CStr(SpanLength(span))
            lblSlabDepth(span).Visible = True
            lblSlabDepth(span).Text = CStr(SlabDepth(span))
        Next span

        If PointLoadExists = True Then
            ExistProjectPointLoad = True
        End If
        ' Control rows are 0-based while the load data arrays are 1-based. For example, the first
        ' load is row 0 and reads PointLoadValue(1).
        For point = 0 To NoofPointloads - 1
            'Loads up point load values
            Me.Refresh()
            ' Setting cmbLoadType(point).SelectedIndex below raises
            ' cmbLoadType_SelectedIndexChanged when the index actually changes. For index 0, that
            ' handler also clears the load's wheel flag and start, end, line width and
            ' analysis-position data.
            If PointLoad(point + 1) And StaticLoad(point + 1) Then
                ibiload(point).Visible = True
                txtloadvalue(point).Visible = True
                txtloadvalue(point).Text = CStr(PointLoadValue(point + 1))

                txtxcoordinate(point).Visible = True
                txtxcoordinate(point).Text = CStr(xcoordinate(point + 1))
                txtLoadClassification(point).Visible = True
                txtLoadClassification(point).Text = CStr(LoadClass(point + 1))

                txtloadwidth(point).Visible = True
                txtloadwidth(point).Text = CStr(LoadWidth(point + 1))

                txtloadlength(point).Visible = True
                txtloadlength(point).Text = CStr(LoadLength(point + 1))

                cmbLoadType(point).Visible = True
                cmbLoadType(point).SelectedIndex = 0

                txtstartpoint(point).Visible = False
                txtendpoint(point).Visible = False
                txtlineloadwidth(point).Visible = False
                txtanalpos(point).Visible = False
                cmbWheel(point).Visible = False
                txtWheelWidth(point).Visible = False
                txtWheelLength(point).Visible = False

            ElseIf PointLoad(point + 1) And MovingLoad(point + 1) Then

                ibiload(point).Visible = True
                txtloadvalue(point).Visible = True
                txtloadvalue(point).Text = CStr(PointLoadValue(point + 1))

                txtLoadClassification(point).Visible = True
                txtLoadClassification(point).Text = CStr(LoadClass(point + 1))

                txtstartpoint(point).Visible = True
                txtstartpoint(point).Text = CStr(StartPoint(point + 1))
                txtendpoint(point).Visible = True
                txtendpoint(point).Text = CStr(EndPoint(point + 1))

                txtloadwidth(point).Visible = True
                txtloadwidth(point).Text = CStr(LoadWidth(point + 1))

                txtloadlength(point).Visible = True
                txtloadlength(point).Text = CStr(LoadLength(point + 1))

                cmbLoadType(point).Visible = True
                ' If this changes the index, the handler runs and sets the classification text to
                ' "Live", overwriting the value written above. It also disables that box and
                ' zeroes xcoordinate.
                cmbLoadType(point).SelectedIndex = 1
                txtxcoordinate(point).Visible = False
                txtlineloadwidth(point).Visible = False
                txtanalpos(point).Visible = True
                LblWheel.Visible = True
                cmbWheel(point).Visible = True

                ' The wheel combo is set after the load-type combo, so its rows follow the stored
                ' Wheel flag. Index 0 means wheel dimensions apply and index 1 means none.
                If Wheel(point + 1) Then
                    cmbWheel(point).SelectedIndex = 0
                    lblWheelWidth.Visible = True
                    txtWheelWidth(point).Visible = True
                    txtWheelWidth(point).Text = CStr(WheelWidth(point + 1))
                    lblWheelLength.Visible = True
                    txtWheelLength(point).Visible = True
                    txtWheelLength(point).Text = CStr(WheelLength(point + 1))
                Else
                    cmbWheel(point).SelectedIndex = 1
                    txtWheelWidth(point).Visible = False
                    txtWheelLength(point).Visible = False
                End If
            End If

            ' This test is separate from the If above, so a row flagged as a line load ends with
            ' the line-load layout. For index 2 the handler zeroes LoadWidth and LoadLength.
            If LineLoad(point + 1) Then

                ibiload(point).Visible = True
                txtloadvalue(point).Visible = True
                txtloadvalue(point).Text = CStr(PointLoadValue(point + 1))

                txtxcoordinate(point).Visible = True
                txtxcoordinate(point).Text = CStr(xcoordinate(point + 1))
                txtLoadClassification(point).Visible = True
                txtLoadClassification(point).Text = CStr(LoadClass(point + 1))

                txtlineloadwidth(point).Visible = True
                txtlineloadwidth(point).Text = CStr(LineLoadWidth(point + 1))

                cmbLoadType(point).Visible = True
                cmbLoadType(point).SelectedIndex = 2
                txtloadwidth(point).Visible = False
                txtloadlength(point).Visible = False
                txtstartpoint(point).Visible = False
                txtendpoint(point).Visible = False
                txtanalpos(point).Visible = False
                cmbWheel(point).Visible = False
                txtWheelWidth(point).Visible = False
                txtWheelLength(point).Visible = False
            End If

        Next point

        ' With no loads the count box keeps its designer text.
        If NoofPointloads > 0 Then
            txtnoofload.Text = CStr(NoofPointloads)
        End If

        ' Changing Height or Width raises FormPointload_Resize, which scales controls only once
        ' InitializeFormPointload is set. A stored size of 0 means none was saved, and the form
        ' keeps its current size.
        If PointInputMaximised Then
            'User had the Point load form maximised at save time.
            Me.WindowState = FormWindowState.Maximized
        Else
            'User did not have the Point load form maximised
            If PointFormHeight > 0 Then Me.Height = PointFormHeight
            If PointFormWidth > 0 Then Me.Width = PointFormWidth
        End If

        ' DoEvents lets pending paint messages run so the filled rows are drawn before the load
        ' returns.
        System.Windows.Forms.Application.DoEvents()

        Exit Sub

' Any runtime error above lands here, such as a bad name suffix, an array index out of range or a
' failed conversion. An error whose text matches the cancel message ends the load silently. Any
' other error is shown and the project is saved.
ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub

    ''' <summary>
    ''' Scales every control by the ratio of the new size to the last handled size, then stores the
    ''' new size so the next resize is relative. For example, a height going from 746 to 1119 gives
    ''' a ratio of 1.5. The help pictures are hidden, and an open drawing is checked and redrawn
    ''' only when CheckedPtLoad is 0.
    ''' </summary>
    Private Sub FormPointload_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        ' Resizes that occur before initialisation or before a baseline height is stored are
        ' ignored.
        If Not InitializeFormPointload Or formHeight = 0 Then Exit Sub
        Dim heightRatio As Double = Me.Height / formHeight
        Dim widthRatio As Double = Me.Width / formWidth
        ScaleControls(Me, widthRatio, heightRatio)
        ' Storing the current size makes each later ratio relative to this size, not the original
        ' one.
        formHeight = Me.Height
        formWidth = Me.Width
        PicLineWidth.Visible = False
        PicLoadLength.Visible = False
        PicLoadWidth.Visible = False
        PicStartEnd.Visible = False
        PicStatic.Visible = False
        PicWheel.Visible = False
        ' picDraw is hidden whenever a load type changes, so a stale drawing is never redrawn
        ' here.
        If picDraw.Visible Then
            CheckPointLoadInput()
            If CheckedPtLoad = 0 Then DrawPtLdInput()
        End If
    End Sub

    Private Sub FormPointload_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    ''' <summary>
    ''' For every line load, reads its width from the 0-based text box and computes Linearea for
    ''' every span. Linearea is indexed by span, not by load, so when several loads are line loads
    ''' the values from the highest-numbered one remain. An empty or non-numeric width makes CSng
    ''' fail and jumps to ErrorHandler.
    ''' </summary>
    Private Sub ibilineloadarea_Click(ByRef Index As Short)
        On Error GoTo ErrorHandler
        Dim span As Short
        'If the load is line load
        Dim point As Short
        For point = 1 To NoofPointloads
            If LineLoad(point) Then

                ' The text box index is point - 1 because point runs over the 1-based load
                ' numbers.
                bl = CSng(txtlineloadwidth(point - 1).Text)
                'calculate the area
                For span = 1 To NoofSpans
                    Ds = SlabDepth(span)
                    ' The width grows by Ds - 55 on each side and is taken over a fixed length of
                    ' 1000. For example, bl = 300 and Ds = 150 give (300 + 190) * 1000 = 490000.
                    ' Each span uses its own slab depth.
                    Linearea(span) = (bl + 2 * (Ds - 55)) * 1000
                Next span
            End If
        Next point
        Exit Sub

ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub

    ''' <summary>
    ''' Works like ibilineloadarea_Click but covers every load that is not a line load. It uses the
    ''' entered width bo and length Le. For example, bo = 200, Le = 400 and Ds = 200 give LoadArea =
    ''' (200 + 290) * 400 = 196000 for that span.
    ''' </summary>
    Private Sub ibiloadarea_click(ByRef Index As Short)
        'area is calculated button click events
        On Error GoTo ErrorHandler
        Dim span As Short
        Dim point As Short
        For point = 1 To NoofPointloads
            If LineLoad(point) = False Then
                bo = CSng(txtloadwidth(point - 1).Text)
                Le = CSng(txtloadlength(point - 1).Text)
                For span = 1 To NoofSpans
                    Ds = SlabDepth(span)
                    ' LoadArea is indexed by span, so with several non-line loads only the last
                    ' load's values remain.
                    LoadArea(span) = (bo + 2 * (Ds - 55)) * Le
                Next span
            End If
        Next point
        Exit Sub

' Error handling matches the load handler: the cancel message ends quietly, and any other error is
' shown before SaveProject runs.
ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()

    End Sub

    ''' <summary>
    ''' One handler serves all ten load-type combos. It sets the type flags for load Index + 1,
    ''' shows only that type's inputs, and zeroes the stored data of inputs the new type hides.
    ''' </summary>
    Private Sub cmbLoadType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmbLoadType_0.SelectedIndexChanged, _cmbLoadType_1.SelectedIndexChanged, _cmbLoadType_2.SelectedIndexChanged, _cmbLoadType_3.SelectedIndexChanged, _cmbLoadType_4.SelectedIndexChanged, _cmbLoadType_5.SelectedIndexChanged, _cmbLoadType_6.SelectedIndexChanged, _cmbLoadType_7.SelectedIndexChanged, _cmbLoadType_8.SelectedIndexChanged, _cmbLoadType_9.SelectedIndexChanged
        ' The row number is read from the sender's name, for example "_cmbLoadType_7" gives 7.
        ' This parse runs before On Error, so a name without a numeric suffix is not caught by
        ' ErrorHandler.
        Const constr As String = "_cmbLoadType_"
        'will be either 0... 9 for me as an index
        Dim Index As Short = CInt(eventSender.name.substring(constr.length, eventSender.name.length - constr.length))
        On Error GoTo ErrorHandler
        ' Hiding the drawing stops FormPointload_Resize from redrawing until the input is drawn
        ' again.
        picDraw.Visible = False

        ' Index 0 is a static point load. It clears the wheel flag and zeroes the moving-load and
        ' line-load fields, while keeping the load's width and length.
        If cmbLoadType(Index).SelectedIndex = 0 Then
            'Load type is point at a certain point
            PointLoad(Index + 1) = True
            LineLoad(Index + 1) = False
            StaticLoad(Index + 1) = True
            MovingLoad(Index + 1) = False
            Wheel(Index + 1) = False
            txtxcoordinate(Index).Visible = True
            txtloadwidth(Index).Visible = True
            txtloadlength(Index).Visible = True
            txtstartpoint(Index).Visible = False
            StartPoint(Index + 1) = 0
            txtendpoint(Index).Visible = False
            EndPoint(Index + 1) = 0
            txtlineloadwidth(Index).Visible = False
            LineLoadWidth(Index + 1) = 0
            Linearea(Index + 1) = 0
            txtanalpos(Index).Visible = False
            MovLdAnalPos(Index + 1) = 0
            txtLoadClassification(Index).Enabled = True
            cmbWheel(Index).Visible = False
            txtWheelWidth(Index).Visible = False
            txtWheelLength(Index).Visible = False
        End If

        ' Index 1 is a moving point load. Its classification is forced to "Live" and locked. The
        ' Wheel flag is kept, so the wheel size boxes reflect the existing choice.
        If cmbLoadType(Index).SelectedIndex = 1 Then
            PointLoad(Index + 1) = True
            LineLoad(Index + 1) = False
            StaticLoad(Index + 1) = False
            MovingLoad(Index + 1) = True
            txtxcoordinate(Index).Visible = False
            xcoordinate(Index + 1) = 0
            txtloadwidth(Index).Visible = True
            txtloadlength(Index).Visible = True
            LoadArea(Index + 1) = 0
            txtstartpoint(Index).Visible = True
            txtendpoint(Index).Visible = True
            txtanalpos(Index).Visible = True
            txtlineloadwidth(Index).Visible = False
            LineLoadWidth(Index + 1) = 0
            txtLoadClassification(Index).Text = "Live"
            txtLoadClassification(Index).Enabled = False
            LblWheel.Visible = True
            cmbWheel(Index).Visible = True

            ' The wheel boxes follow the stored flag here. cmbWheel's own selection is not read.
            If Wheel(Index + 1) Then
                txtWheelLength(Index).Visible = True
                txtWheelWidth(Index).Visible = True
            Else
                txtWheelLength(Index).Visible = False
                txtWheelWidth(Index).Visible = False
            End If
        End If

        ' Index 2 is a line load. PointLoad becomes False, the point-load width and length are
        ' zeroed, and the x-coordinate and line width boxes are shown.
        If cmbLoadType(Index).SelectedIndex = 2 Then
            PointLoad(Index + 1) = False
            LineLoad(Index + 1) = True
            StaticLoad(Index + 1) = True
            MovingLoad(Index + 1) = False
            Wheel(Index + 1) = False
            txtxcoordinate(Index).Visible = True
            txtloadwidth(Index).Visible = False
            LoadWidth(Index + 1) = 0
            txtloadlength(Index).Visible = False
            LoadLength(Index + 1) = 0
            txtstartpoint(Index).Visible = False
            StartPoint(Index + 1) = 0
            txtendpoint(Index).Visible = False
            EndPoint(Index + 1) = 0
            txtanalpos(Index).Visible = False
            MovLdAnalPos(Index + 1) = 0
            txtlineloadwidth(Index).Visible = True
            txtLoadClassification(Index).Enabled = True
            cmbWheel(Index).Visible = False
            txtWheelLength(Index).Visible = False
            txtWheelWidth(Index).Visible = False
        End If

        Exit Sub

' A selection of -1, meaning no item, matches none of the three cases and leaves the flags
' unchanged. Errors after the parse are handled as in the other routines.
ErrorHandler:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        End If
        MsgBox(ErrorToString(Err.Number))
        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        SaveProject()
    End Sub

End Class

' Validates the load rows entered on the point load form and provides thin drawing helpers.
' CheckPointLoadInput walks the loads in order and stops at the first blank or zero field. For
' that field it shows a message, focuses the control and sets CheckedPtLoad to 1. It then counts
' moving loads and rejects more than one. Only when CheckedPtLoad is still 0 does it clear
' NewPtLdInfo and ShowCompositeinput. The drawing subs pass their arguments straight to the
' matching Graphics calls.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports VB6 = Microsoft.VisualBasic

Partial Module SpanInputCheck

    Public Sub CheckPointLoadInput()

        On Error GoTo Err_Handler
        ' Reset first so that 0 means every check passed; each failing branch below sets it to 1.
        CheckedPtLoad = 0
        Dim i As Short
        Dim ml As Short

        If FormPointLoadForm.txtnoofload.Text = "" Then
            msg = MsgBox("Check number of loads", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
            FormPointLoadForm.txtnoofload.Focus()
            CheckedPtLoad = 1
        Else
            ' The load flag arrays are indexed from 1 while the form's control arrays start at 0,
            ' hence i - 1. The ElseIf chain reports only the first failing field of a load, and
            ' Exit For stops at the first faulty load.
            For i = 1 To NoofPointloads
                ' Rejects a load when none of the three type flags is set.
                If Not (PointLoad(i) Or MovingLoad(i) Or LineLoad(i)) Then
                    msg = MsgBox("Check load type", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    FormPointLoadForm.cmbLoadType(i - 1).Focus()
                    CheckedPtLoad = 1
                    Exit For
                ElseIf FormPointLoadForm.txtloadvalue(i - 1).Text = "" Then
                    msg = MsgBox("Check load value", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    FormPointLoadForm.txtloadvalue(i - 1).Focus()
                    CheckedPtLoad = 1
                    Exit For
                ElseIf Not MovingLoad(i) And FormPointLoadForm.txtxcoordinate(i - 1).Text = "" Then
                    msg = MsgBox("Check static load coordinate", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    FormPointLoadForm.txtxcoordinate(i - 1).Focus()
                    CheckedPtLoad = 1
                    Exit For

                ElseIf FormPointLoadForm.txtLoadClassification(i - 1).Text = "" Then
                    msg = MsgBox("Check load classification", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    FormPointLoadForm.txtLoadClassification(i - 1).Focus()
                    CheckedPtLoad = 1
                    Exit For

                ElseIf PointLoad(i) And (FormPointLoadForm.txtloadwidth(i - 1).Text = "" Or FormPointLoadForm.txtloadwidth(i - 1).Text = "0") Then
                    msg = MsgBox("Check point load width", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    FormPointLoadForm.txtloadwidth(i - 1).Focus()
                    CheckedPtLoad = 1
                    Exit For
                ElseIf PointLoad(i) And (FormPointLoadForm.txtloadlength(i - 1).Text = "" Or FormPointLoadForm.txtloadlength(i - 1).Text = "0") Then
                    msg = MsgBox("Check point load length", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    FormPointLoadForm.txtloadlength(i - 1).Focus()
                    CheckedPtLoad = 1
                    Exit For
                ElseIf PointLoad(i) And MovingLoad(i) And FormPointLoadForm.txtstartpoint(i - 1).Text = "" Then
                    msg = MsgBox("Check start coordinate", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    FormPointLoadForm.txtstartpoint(i - 1).Focus()
                    CheckedPtLoad = 1
                    Exit For
                ElseIf PointLoad(i) And MovingLoad(i) And FormPointLoadForm.txtendpoint(i - 1).Text = "" Then
                    msg = MsgBox("Check end coordinate", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    FormPointLoadForm.txtendpoint(i - 1).Focus()
                    CheckedPtLoad = 1
                    Exit For
                ElseIf PointLoad(i) And MovingLoad(i) And (FormPointLoadForm.txtanalpos(i - 1).Text = "" Or FormPointLoadForm.txtanalpos(i - 1).Text = "0") Then
                    msg = MsgBox("Check no of analysis positions", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    FormPointLoadForm.txtanalpos(i - 1).Focus()
                    CheckedPtLoad = 1
                    Exit For
                ElseIf PointLoad(i) And MovingLoad(i) And Wheel(i) And (FormPointLoadForm.txtWheelWidth(i - 1).Text = "" Or FormPointLoadForm.txtWheelWidth(i - 1).Text = "0") Then
                    msg = MsgBox("Check distance between wheel loads across vehicle", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    FormPointLoadForm.txtWheelWidth(i - 1).Focus()
                    CheckedPtLoad = 1
                    Exit For
                ElseIf PointLoad(i) And MovingLoad(i) And Wheel(i) And (FormPointLoadForm.txtWheelLength(i - 1).Text = "" Or FormPointLoadForm.txtWheelLength(i - 1).Text = "0") Then
                    msg = MsgBox("Check distance between wheel loads along vehicle", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    FormPointLoadForm.txtWheelLength(i - 1).Focus()
                    CheckedPtLoad = 1
                    Exit For
                ElseIf LineLoad(i) And (FormPointLoadForm.txtlineloadwidth(i - 1).Text = "") Then
                    msg = MsgBox("Check line load width", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                    FormPointLoadForm.txtlineloadwidth(i - 1).Focus()
                    CheckedPtLoad = 1
                    Exit For
                End If
            Next i
        End If

        ml = 0
        ' PointLoadExists is set from the load count whether or not validation passed.
        If NoofPointloads > 0 Then
            PointLoadExists = True
        Else
            PointLoadExists = False
        End If

        ' This loop runs even after the first loop has failed, so a second message can follow. It
        ' has no Exit For: with loads 1, 2 and 3 all moving, ml reaches 2 at i = 2 and 3 at i = 3,
        ' so two messages appear and focus ends on row index 2.
        For i = 1 To NoofPointloads
            If MovingLoad(i) Then ml = ml + 1
            If MovingLoad(i) And ml > 1 Then
                msg = MsgBox("Too many moving loads, only one is allowed", MsgBoxStyle.OkOnly, "Obsatra JalroLia® Slab Designer™")
                FormPointLoadForm.cmbLoadType(i - 1).Focus()
                CheckedPtLoad = 1
            End If
        Next i

        ' Clearing these flags is reserved for a fully valid entry, so any failure leaves them
        ' unchanged.
        If CheckedPtLoad = 0 Then
            NewPtLdInfo = 0
            ShowCompositeinput = 0
        End If

        Exit Sub
Err_Handler:
        ' A cancel error is matched by its message text and exits quietly, leaving CheckedPtLoad
        ' as set before the error. Any other error is shown and the project is saved through
        ' SaveProject.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
            MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
            Call SaveProject()
        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' The border is drawn in the same white as the fill, so the whole area, including its right
    ''' and bottom edge lines, ends up plain white.
    ''' </summary>
    Public Sub DrawGraphicArea(ByRef g As Graphics, ByRef rect As Rectangle)

        'fill rectangle with background color and draw rectangle
        g.FillRectangle(System.Drawing.Brushes.White, rect)
        g.DrawRectangle(System.Drawing.Pens.White, rect)

    End Sub

    Public Sub DrawLine(gr As Graphics, pPen As Pen, fromx As Single, fromy As Single, tox As Single, toy As Single)

        gr.DrawLine(pPen, fromx, fromy, tox, toy)

    End Sub

    ''' <summary>
    ''' The coordinates give the upper-left corner of the text's layout box, not its baseline.
    ''' </summary>
    Public Sub DrawStringMethod(gr As Graphics, grMsg As String, grFont As Font, grBrush As Brush, grMsgStartX As Single, grMsgStartY As Single)

        gr.DrawString(grMsg, grFont, grBrush, grMsgStartX, grMsgStartY)

    End Sub

End Module

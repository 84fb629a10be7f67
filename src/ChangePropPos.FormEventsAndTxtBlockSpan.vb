' Binds the numbered span text boxes, labels and picture boxes to indexed arrays by parsing their
' control names, snapshots each block's span and prop data into the Prev arrays, and then draws
' the props. The Prev and Next block buttons are shown or hidden from where XCount sits within 1
' to NoofBlocks. Closing the form clears the shared form reference and the InitializeChangePropPos
' flag, and closes any open help form.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class ChangePropPos
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
#End Region

    ''' <summary>
    ''' The checks run in this order so that the last one wins for a single block. With XCount = 1
    ''' and NoofBlocks = 1, the first check shows Next and the third shows Prev, but the fourth then
    ''' hides both.
    ''' </summary>
    Private Sub ChangePropPos_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        If XCount = 1 Then
            PrevBlock.Visible = False
            NextBlock.Visible = True
        End If

        If XCount > 1 And XCount < NoofBlocks Then
            PrevBlock.Visible = True
            NextBlock.Visible = True
        End If

        If XCount = NoofBlocks Then
            PrevBlock.Visible = True
            NextBlock.Visible = False
        End If

        If XCount = 1 And XCount = NoofBlocks Then
            PrevBlock.Visible = False
            NextBlock.Visible = False
        End If

    End Sub


    Private Sub ChangePropPos_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ChangePropPosForm = Nothing
        InitializeChangePropPos = False
        ' Testing the m_HelpForm backing field avoids reading My.Forms.HelpForm, which would
        ' create a new default instance just to close it.
        If Not My.Forms.m_HelpForm Is Nothing Then
            My.Forms.HelpForm.Close()
            My.Forms.HelpForm = Nothing
        End If
    End Sub

    Private Sub ChangePropPos_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        FormStartChangeProp = FormStartChangeProp + 1

        Dim Index As Integer
        Dim strLblName As String, strTxtName As String, strPicName As String
        strLblName = "_lblBlockSpan_"
        strTxtName = "_txtBlockSpan_"
        strPicName = "_picProp_"

        ' The arrays take indices 0 to MAX_SPANS, and each control lands at the number after its
        ' name prefix, so "_txtBlockSpan_7" fills slot 7. A suffix that is not numeric, or is
        ' above MAX_SPANS, raises an error that goes to ErrorHandler.
        ReDim lblBlockSpan(MAX_SPANS)
        ReDim txtBlockSpan(MAX_SPANS)
        ReDim picprop(MAX_SPANS)
        Dim CurControl As Control
        For Each CurControl In PicSpans.Controls
            If TypeOf CurControl Is TextBox Then
                If CurControl.Name.Length > strTxtName.Length Then
                    If VB.Left(CurControl.Name, strTxtName.Length) = strTxtName Then
                        Index = Mid(CurControl.Name, strTxtName.Length + 1, CurControl.Name.Length - strTxtName.Length)
                        txtBlockSpan(Index) = CurControl
                    End If
                End If
            End If

            If TypeOf CurControl Is Label Then
                If CurControl.Name.Length > strLblName.Length Then
                    If VB.Left(CurControl.Name, strLblName.Length) = strLblName Then
                        Index = Mid(CurControl.Name, strLblName.Length + 1, CurControl.Name.Length - strLblName.Length)
                        lblBlockSpan(Index) = CurControl
                    End If
                End If
            End If

            If TypeOf CurControl Is PictureBox Then
                If CurControl.Name.Length > strPicName.Length Then
                    If VB.Left(CurControl.Name, strPicName.Length) = strPicName Then
                        Index = Mid(CurControl.Name, strPicName.Length + 1, CurControl.Name.Length - strPicName.Length)
                        picprop(Index) = CurControl
                    End If
                End If
            End If
        Next CurControl

        If FormStartChangeProp = 1 Then WindowSizeChangeProp = 0
        ' When NoofBlocks is 0, neither branch runs and the buttons keep their designer
        ' visibility.
        If NoofBlocks > 1 Then
            NextBlock.Visible = True
            PrevBlock.Visible = True
        ElseIf NoofBlocks = 1 Then
            NextBlock.Visible = False
            PrevBlock.Visible = False
        End If

        FntSize = 0
        ' The Prev snapshot is taken before either drawing routine runs.
        ResetPropValues()
        DrawProppedSet()
        DrawProps()
        Exit Sub
ErrorHandler:
        ' A cancel error is matched by its message text and exits quietly. Any other error is
        ' shown and then followed by a save of the project.
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
        End If

        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()

    End Sub
    ''' <summary>
    ''' Copies the current values for each block into the Prev arrays. Bearing and support width
    ''' have one more entry than there are spans, so a block of 3 spans copies bearings 1 to 4. A
    ''' block with zero spans copies only its span count.
    ''' </summary>
    Public Sub ResetPropValues()
        Dim SpanNo As Short
        Dim Block As Short
        For Block = 1 To NoofBlocks
            PrevNoofSpans(Block) = SpansInBlock(Block)
            For SpanNo = 1 To SpansInBlock(Block)
                PrevSlabDepth(Block, SpanNo) = BlockSlabDepth(Block, SpanNo)
                PrevOriginalSpanNo(Block, SpanNo) = OriginalSpanNo(Block, SpanNo)
                PrevBlockBearing(Block, SpanNo) = BlockBearing(Block, SpanNo)
                PrevSupportWidth(Block, SpanNo) = BlockSupportWidth(Block, SpanNo)
                If SpanNo = SpansInBlock(Block) Then
                    PrevBlockBearing(Block, SpanNo + 1) = BlockBearing(Block, SpanNo + 1)
                    PrevSupportWidth(Block, SpanNo + 1) = BlockSupportWidth(Block, SpanNo + 1)
                End If
                ' Prop counts are keyed by the original span number, not by the span's position
                ' within the block.
                PrevNoofProps(OriginalSpanNo(Block, SpanNo)) = NoofProps(OriginalSpanNo(Block, SpanNo))
            Next SpanNo
        Next Block
    End Sub

    Private Sub ChangePropPos_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize

    End Sub

    Private Sub ChangePropPos_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        InitializeChangePropPos = False
        ChangePropPosForm = Nothing
    End Sub

    Private Sub txtBlockSpan_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtBlockSpan_1.Enter, _txtBlockSpan_2.Enter, _txtBlockSpan_3.Enter, _txtBlockSpan_4.Enter, _txtBlockSpan_5.Enter, _txtBlockSpan_6.Enter, _txtBlockSpan_7.Enter, _txtBlockSpan_8.Enter, _txtBlockSpan_9.Enter, _txtBlockSpan_10.Enter
        Dim Index As Short
        Dim strLblName As String
        strLblName = "_txtBlockSpan_"

        ' The index is the text after "_txtBlockSpan_" in the sender's name, converted implicitly
        ' to Short, so box 10 gives 10.
        Index = eventSender.name.substring(strLblName.Length, eventSender.name.length - strLblName.Length)

        On Error GoTo TxtValidateErr

        ' Saves the span value for the current block (XCount) before any edit, so the edited box's
        ' old value can be compared or restored later.
        OldValue(Index) = BlockSpan(XCount, Index) 'numbers are only typed into boxes if picloadframe drawn
        FirstChange = Index
        FormStartChangeProp = FormStartChangeProp + 1
        Exit Sub
TxtValidateErr:
        If ErrorToString(Err.Number) = "Cancel was selected." Then
            Exit Sub
        Else
            MsgBox(ErrorToString(Err.Number))
        End If

        MsgBox("Please contact Obsatra Building Products for advice. The project data will now be saved.")
        Call SaveProject()


    End Sub

    Private Sub txtBlockSpan_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtBlockSpan_1.KeyPress, _txtBlockSpan_2.KeyPress, _txtBlockSpan_3.KeyPress, _txtBlockSpan_4.KeyPress, _txtBlockSpan_5.KeyPress, _txtBlockSpan_6.KeyPress, _txtBlockSpan_7.KeyPress, _txtBlockSpan_8.KeyPress, _txtBlockSpan_9.KeyPress, _txtBlockSpan_10.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short
        Dim strLblName As String
        strLblName = "_txtBlockSpan_"
        Index = eventSender.name.substring(strLblName.Length, eventSender.name.length - strLblName.Length)

        ' Enter (13) is turned into a Tab so that focus moves to the next control. The key is then
        ' cleared and marked Handled, so the box does not beep or insert a character.
        If KeyAscii = 13 Then
            SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub

End Class

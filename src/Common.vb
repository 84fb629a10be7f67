Imports System.Runtime.InteropServices
''' <summary>
''' Shared state for the whole program: one reference per form, so each screen exists at most once
''' and is reached through these fields rather than through new instances.
''' </summary>
Module Common
    Public SpanInformationForm As SpanInformation
    Public FormworkInputForm As FormworkInput
    Public CompositeInputForm As CompositeInput
    Public ReoInputForm As ReoInput
    Public FormworkAnalOutputForm As FormworkAnalOutput
    Public CompAnalOutputForm As CompAnalOutput
    Public ProgressformForm As Progressform
    Public MessageformForm As MessageForm
    Public FormworkDesignForm As FormworkDesign
    Public CompDesignForm As CompDesign
    Public FormPointLoadForm As FormPointload
    Public Printer As New PowerPacks.Printing.Compatibility.VB6.Printer
    Public pdoc As System.Drawing.Printing.PrintDocument
    Public RegistrationInfo As New RegistrationFields
    Public CHPStarted As Boolean = False
    Public NowRegistered As Boolean = False
    Public PrintOptionOK As Boolean = False
    Public ChangePropPosForm As ChangePropPos
    Public FmwkResSum As FmwkModeResultsSummary
    Public PrinterOptions As New PrinterOptionsClass
    Public CountAnalysis As Integer
    Public FormStart As Short
    Public ReDesign As Short
    Public FntSize As Single
    Public WindowSize As Short
    Public ChangeFontSize As Single
    Public OKDuctility As Short
    Public ReturnFromMinimize As Boolean
    ''' <summary>
    ''' Set to the screen the user is working on, as PreparePictureTypes does before showing the
    ''' composite analysis results.
    ''' </summary>
    Public CurrentForm As CurrentFormEnum
    Public StageIViewed As Boolean
    Public StageIIViewed As Boolean
    ''' <summary>
    ''' Each PictureTypes holds an off-screen bitmap with its Graphics and pen; only
    ''' DrawOutputSlabPictureType and DrawDeflectionType are built in this module.
    ''' </summary>
    Public DrawBMDPictureType, DrawBMDRedist, DrawDeckSup, DrawLoadBMD As PictureTypes
    Public DrawOrder, DrawOutputSlabPictureType, DrawSlabDef As PictureTypes
    Public DrawDeflectionType As PictureTypes

    ''' <summary>
    ''' Each flag pairs with the form field of the same name; CloseInputForms sets a flag back to
    ''' False when it drops that form.
    ''' </summary>
    Public InitializeSpanInformation As Boolean = False
    Public InitializeFormworkInput As Boolean = False
    Public InitializeCompositeInput As Boolean = False
    Public InitializeReoInput As Boolean = False
    Public InitializeFormworkAnalOutput As Boolean = False
    Public InitializeCompAnalOutput As Boolean = False
    Public InitializeProgressForm As Boolean = False
    Public InitializeMessageForm As Boolean = False
    Public InitializeFormworkDesign As Boolean = False
    Public InitializeCompDesign As Boolean = False
    Public InitializeFormPointload As Boolean = False
    Public initializeprintdocument As Boolean = False
    Public InitializePrintOptions As Boolean = False
    Public InitializeChangePropPos As Boolean = False

    ''' <summary>
    ''' The values start at 1, so a CurrentForm left at its default of 0 matches no member.
    ''' </summary>
    Public Enum CurrentFormEnum
        CompositeAnalysisResults = 1
        CompositeSlabDesign = 2
        FormworkAnalysisResults = 3
        SpanInformation = 4
        AllSpanInputData = 5
    End Enum

    ''' <summary>
    ''' sender is late-bound, so any control with a Controls collection can be passed. Containers
    ''' are recursed into before the container itself is moved and resized, and the ratios multiply
    ''' the current location, size and font, so each call compounds on the last.
    ''' </summary>
    Sub ScaleControls(ByVal sender As Object, _
        ByVal ScaleWidth As Double, _
        ByVal ScaleHeight As Double)
        Dim ctrl As Control

        ' A resize that minimizes a form only sets ReturnFromMinimize. The next call, made on
        ' restore, clears the flag and also returns, so the form keeps the scale it had before it
        ' was minimized.
        If TypeOf sender Is Form Then

            If sender.WindowState = FormWindowState.Minimized Then
                ReturnFromMinimize = True
                Exit Sub
            Else
                If ReturnFromMinimize = True Then
                    ReturnFromMinimize = False
                    Exit Sub
                End If
            End If
        End If

        For Each ctrl In sender.Controls
            If ctrl.Controls.Count > 0 Then
                Call ScaleControls(ctrl, ScaleWidth, ScaleHeight)

            End If
            ' A "NoScaleText" tag leaves the control fully untouched. A "NoScale" tag, a ToolStrip
            ' or a StatusStrip is only moved.
            If Trim(ctrl.tag) <> "NoScaleText" Then

                ctrl.Location = New System.Drawing.Point(CInt(ctrl.Location.X * ScaleWidth), CInt(ctrl.Location.Y * ScaleHeight))
                If Not TypeOf ctrl Is ComboBox Then
                    If Trim(ctrl.tag) <> "NoScale" Then
                        If ctrl.GetType.ToString <> "System.Windows.Forms.ToolStrip" And ctrl.gettype.tostring <> "System.Windows.Forms.StatusStrip" Then

                            ctrl.Size = New System.Drawing.Size(CInt(ctrl.Size.Width * ScaleWidth), CInt(ctrl.Size.Height * ScaleHeight))

                            ' The new size is the old size times the mean of the two ratios, cut
                            ' to a whole number and never below 8. For example, 10 pt with ratios
                            ' 1.2 and 0.9 gives 10.5, which becomes 10; 10 pt with 0.5 and 0.6
                            ' gives 5.5, which becomes 5 and is raised to 8.
                            ctrl.font = New System.Drawing.Font(ctrl.Font.FontFamily, IIf(CInt(Int(ctrl.Font.Size * (ScaleHeight + ScaleWidth) / 2)) < 8, 8, CInt(Int(ctrl.Font.Size * (ScaleHeight + ScaleWidth) / 2))))
                            ' The font grows by the mean of both ratios, the height by its own: Mono draws no
                            ' text at all in a label left shorter than a line of its font (Windows clips it).
                            If TypeOf ctrl Is Label And ctrl.ClientSize.Height < ctrl.Font.Height - 2 Then ctrl.Height = ctrl.Height + ctrl.Font.Height - 2 - ctrl.ClientSize.Height
                            If ThisForm = "yes" And ScaleWidth < 1 Then
                            End If
                        End If
                    End If
                Else
                    ' For a ComboBox the font is set before the size, because the box's height
                    ' follows its font.
                    ctrl.Font = New System.Drawing.Font(ctrl.Font.FontFamily, IIf(CInt(Int(ctrl.Font.Size * (ScaleHeight + ScaleWidth) / 2)) < 8, 8, CInt(Int(ctrl.Font.Size * (ScaleHeight + ScaleWidth) / 2))))
                    ctrl.Size = New System.Drawing.Size(CInt(ctrl.Size.Width * ScaleWidth), CInt(ctrl.Size.Height * ScaleHeight))
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Clearing both the reference and its Initialize flag means the next use of either input
    ''' screen builds a new form.
    ''' </summary>
    Sub CloseInputForms()
        'Close Composite and Formwork Input - this is the input information

        If Not FormworkInputForm Is Nothing Then
            FormworkInputForm.Close()
            FormworkInputForm = Nothing
            InitializeFormworkInput = False
        End If
        If Not CompositeInputForm Is Nothing Then
            CompositeInputForm.Close()
            CompositeInputForm = Nothing
            InitializeCompositeInput = False
        End If
    End Sub


    Sub PreviewMaximize()
        Dim kid As Integer

        ' ShowWindow is sent 3 (maximize) on every pass, even before the window is found. The loop
        ' waits 250 ms between looks and only ends once a window titled "Print preview" exists, so
        ' it never ends if the preview is never opened.
        Do
            kid = apiFindWindowEx(0, 0, Nothing, _
                "Print preview")
            ShowWindow(kid, 3)


            Threading.Thread.Sleep(250)
        Loop Until kid <> 0


        ' The taskbar is told to treat the preview window as full-screen, so the window is laid
        ' over the taskbar.
        Dim tbar = New TaskbarLib.TaskbarListClass()
        tbar.MarkFullscreenWindow(kid, 1)
    End Sub
    Sub PreviewShowWindow()
        Dim kid As Integer
        kid = apiFindWindowEx(0, 0, Nothing, "Print preview")
        ' 9 restores a minimized window first, then 3 maximizes it; a single maximize call gives
        ' no restore step.
        ShowWindow(kid, 9)
        ShowWindow(kid, 3)
    End Sub

    Sub PreparePictureTypes()

        CurrentForm = CurrentFormEnum.CompositeAnalysisResults
        ' The cover panel is made large and visible before the results form is shown.
        CompAnalOutputForm.panelCover.Width = 3000
        CompAnalOutputForm.panelCover.Height = 3000
        CompAnalOutputForm.panelCover.Visible = True
        CompAnalOutputForm.Refresh()
        CompAnalOutputForm.Show()
    End Sub

    ''' <summary>
    ''' CHPReadme.txt holds three comma-separated fields, read in order into Quit, the start date
    ''' text and the registered flag. FirstTimeLoad writes "False","date","False";
    ''' UpdateRegistration writes True,"date","True".
    ''' </summary>
    Public Sub CheckRegistration()

        Dim Quit As Boolean
        Dim CHPReadIn As String
        Dim CHPDateReadIn As Date
        Dim CHPRegReadIn As Boolean
        Dim FileNum As Short

        Quit = False
        CHPReadIn = ""
        CHPDateReadIn = Nothing
        CHPRegReadIn = False
        CheckForReadMeFile()
        If IO.File.Exists("CHPReadme.txt") Then
            FileNum = FreeFile()
            FileOpen(FileNum, ("CHPReadme.txt"), OpenMode.Input)
            Input(FileNum, Quit)
            Input(FileNum, CHPReadIn)
            Input(FileNum, CHPRegReadIn)
            If CHPReadIn = "" Then
                CHPDateReadIn = Nothing
            Else
                CHPDateReadIn = CHPReadIn
            End If
            FileClose(FileNum)
        Else
            RegistrationInfo.IsReadOnly = True
            Exit Sub
        End If

        ' A True first field only marks the registration data as read-only; the checks below still
        ' run.
        If Quit = True Then
            RegistrationInfo.IsReadOnly = True
            FileClose(FileNum)
        End If

        RegistrationInfo.RegistrationDate = Nothing
        RegistrationInfo.IsRegistered = False
        RegistrationInfo.IsOutOfTime = False

        RegistrationInfo.MustQuit = False

        If CHPReadIn = "" Then
            RegistrationInfo.RegistrationDate = Nothing
        Else
            RegistrationInfo.RegistrationDate = CHPDateReadIn
        End If

        RegistrationInfo.IsRegistered = CHPRegReadIn

        If RegistrationInfo.IsRegistered = False Then

            ' An unregistered copy with no stored date is taken as a first run: FirstTimeLoad
            ' records today as its start date.
            If RegistrationInfo.RegistrationDate Is Nothing Then

                FirstTimeLoad()
            Else
                Dim DaysRunning As Long
                ' DateDiff counts day boundaries crossed, so a start on the 1st gives 14 on the
                ' 15th, which still runs, and 15 on the 16th, which sets MustQuit.
                DaysRunning = DateDiff(DateInterval.Day, CDate(RegistrationInfo.RegistrationDate), Date.Now)
                If DaysRunning > 14 Then
                    RegistrationInfo.IsOutOfTime = True
                    RegistrationInfo.MustQuit = True
                End If
            End If
        End If


    End Sub
    ''' <summary>
    ''' Makes sure the file exists before CheckRegistration tests for it and reads it.
    ''' </summary>
    Public Sub CheckForReadMeFile()
        If Not IO.File.Exists("CHPReadme.txt") Then
            Dim fs As IO.FileStream = IO.File.Create("CHPReadme.txt")
            fs.Close()
        End If
    End Sub
    ''' <summary>
    ''' Date.Now is stored as text in the current culture's format, which the CDate in
    ''' CheckRegistration reads back.
    ''' </summary>
    Sub FirstTimeLoad()
        Dim CHPDate As String
        CHPDate = Date.Now
        Dim CHPReg As String = CStr(False)
        Dim FileNum As Short
        ' The old file is deleted rather than overwritten, since File.Create refuses to open an
        ' existing file that is marked Hidden.
        If IO.File.Exists("CHPReadme.txt") Then
            IO.File.Delete("CHPReadme.txt")
        End If
        Dim fs As IO.FileStream = IO.File.Create("CHPReadme.txt")
        fs.Close()
        FileNum = FreeFile()
        FileOpen(FileNum, "CHPReadme.txt", OpenMode.Output)
        Dim CHPWriteStr As String
        CHPWriteStr = """False""" & ",""" & Trim(CHPDate) & """," & """" & Trim(CHPReg) & """"
        PrintLine(FileNum, CHPWriteStr)
        FileClose(FileNum)
        Dim FileAtts As IO.FileAttributes = IO.FileAttributes.Hidden
        ' SetAttributes replaces all attributes, so the file ends up with Hidden as its only
        ' attribute.
        IO.File.SetAttributes("CHPReadme.txt", FileAtts)


    End Sub
    Sub UpdateRegistration()
        Dim CHPDate As String
        Dim CHPReadIn As Boolean = True
        Dim FileNum As Short

        CHPDate = Date.Now

        If IO.File.Exists("CHPReadme.txt") Then
            IO.File.Delete("CHPReadme.txt")
        End If

        Dim fs As IO.FileStream = IO.File.Create("CHPReadme.txt")
        fs.Close()

        FileNum = FreeFile()
        ' Open "CHPReadme.txt for output and attach file number
        FileOpen(FileNum, "CHPReadme.txt", OpenMode.Output)
        Dim CHPWriteStr As String
        ' The first field is written without quotes. Input still reads it as the Boolean True.
        CHPWriteStr = "True" & ",""" & Trim(CHPDate) & """," & """" & Trim(CStr(CHPReadIn)) & """"

        PrintLine(FileNum, CHPWriteStr)
        FileClose(FileNum)
        Dim FileAtts As IO.FileAttributes = IO.FileAttributes.Hidden
        IO.File.SetAttributes("CHPReadme.txt", FileAtts)
        ' Both flags are set in memory, so the running session counts as registered without
        ' rereading the file.
        NowRegistered = True
        RegistrationInfo.IsRegistered = True
    End Sub


    ''' <summary>
    ''' rect is one pixel smaller than the bitmap in each direction, because a rectangle outline
    ''' drawn at width and height would land just outside the bitmap.
    ''' </summary>
    Public Class PictureTypes
        Public drawBitmap As Bitmap
        Public gr As Graphics
        Public grPen As Pen
        Public rect As Rectangle
    End Class
    ''' <summary>
    ''' Each bitmap is sized to its picture box at the moment of the call, so this must run after
    ''' the results form has been laid out or scaled.
    ''' </summary>
    Public Sub PrepareImages()
        DrawOutputSlabPictureType = New PictureTypes
        DrawOutputSlabPictureType.drawBitmap = New Bitmap(CompAnalOutputForm.picStageI.Width, CompAnalOutputForm.picStageI.Height)
        DrawOutputSlabPictureType.gr = Graphics.FromImage(DrawOutputSlabPictureType.drawBitmap)
        DrawOutputSlabPictureType.grPen = New Pen(Brushes.Blue, 1)
        DrawOutputSlabPictureType.rect = New Rectangle(0, 0, DrawOutputSlabPictureType.drawBitmap.Width - 1, DrawOutputSlabPictureType.drawBitmap.Height - 1)
        DrawGraphicArea(DrawOutputSlabPictureType.gr, DrawOutputSlabPictureType.rect)
        CompAnalOutputForm.picStageI.Image = DrawOutputSlabPictureType.drawBitmap


        DrawDeflectionType = New PictureTypes
        DrawDeflectionType.drawBitmap = New Bitmap(CompAnalOutputForm.picDeflection.Width, CompAnalOutputForm.picDeflection.Height)
        DrawDeflectionType.gr = Graphics.FromImage(DrawDeflectionType.drawBitmap)
        DrawDeflectionType.grPen = New Pen(Brushes.Blue, 1)
        DrawDeflectionType.rect = New Rectangle(0, 0, DrawDeflectionType.drawBitmap.Width - 1, DrawDeflectionType.drawBitmap.Height - 1)
        DrawGraphicArea(DrawDeflectionType.gr, DrawDeflectionType.rect)
        CompAnalOutputForm.picDeflection.Image = DrawDeflectionType.drawBitmap

    End Sub


    Public Sub PrepareZoomImage()
        Dim oldPicture As PictureTypes = DrawOutputSlabPictureType
        DrawOutputSlabPictureType = New PictureTypes
        DrawOutputSlabPictureType.drawBitmap = New Bitmap(CompAnalOutputForm.picStageI.Width, CompAnalOutputForm.picStageI.Height)
        DrawOutputSlabPictureType.gr = Graphics.FromImage(DrawOutputSlabPictureType.drawBitmap)
        DrawOutputSlabPictureType.grPen = New Pen(Brushes.Blue, 1)
        DrawOutputSlabPictureType.rect = New Rectangle(0, 0, DrawOutputSlabPictureType.drawBitmap.Width - 1, DrawOutputSlabPictureType.drawBitmap.Height - 1)
        DrawGraphicArea(DrawOutputSlabPictureType.gr, DrawOutputSlabPictureType.rect)
        CompAnalOutputForm.picStageI.Image = DrawOutputSlabPictureType.drawBitmap
        If oldPicture IsNot Nothing Then
            If oldPicture.gr IsNot Nothing Then oldPicture.gr.Dispose()
            If oldPicture.grPen IsNot Nothing Then oldPicture.grPen.Dispose()
            If oldPicture.drawBitmap IsNot Nothing Then oldPicture.drawBitmap.Dispose()
        End If
    End Sub


End Module
Public Class RegistrationFields

    ''' <summary>
    ''' Text instead of a Date, so Nothing can mean no start date has been recorded.
    ''' </summary>
    Public Property RegistrationDate As String
    Public Property IsRegistered As Boolean
    Public Property IsOutOfTime As Boolean
    Public Property MustQuit As Boolean
    Public Property IsReadOnly As Boolean
End Class
Public Class PrinterOptionsClass
    ''' <summary>
    ''' ReDim in the constructor gives 11 elements, indices 0 to 10.
    ''' </summary>
    Public PrintSpans() As Integer
    Public Property Duplex As System.Drawing.Printing.Duplex = System.Drawing.Printing.Duplex.Default
    ''' <summary>
    ''' By default printing goes to the preview, not straight to the printer.
    ''' </summary>
    Public Property PrintAction As System.Drawing.Printing.PrintAction = System.Drawing.Printing.PrintAction.PrintToPreview

    Public Sub New()
        ReDim PrintSpans(10)
    End Sub
End Class
Public Module Validation
    ''' <summary>
    ''' FormName names the screen to leave, and OpenForm names the input screen to open.
    ''' </summary>
    Public Class ValidateEventArgs
        Inherits System.EventArgs
        Public FormName As String
        Public OpenForm As String
    End Class

    ''' <summary>
    ''' Checks the span input with the span screen's own checks and, when they pass, opens the
    ''' input screen that OpenForm names ("Formwork" or "Composite"). The screen FormName names is
    ''' then left: the span screen is hidden, any other screen is closed.
    ''' </summary>
    Public Sub ValidateSpanInfo(ByVal Sender As Form, ByVal e As ValidateEventArgs)
        Dim Opened As Form
        If e.OpenForm = "Formwork" Then
            SpanInformationForm.cmdFmwkInput_Click(Sender, e)
            Opened = FormworkInputForm
        Else
            SpanInformationForm.cmdCompositeInput_Click(Sender, e)
            Opened = CompositeInputForm
        End If
        ' The click handlers return nothing, so the checks count as passed only when the target
        ' form now exists and is visible. If they failed, the current screen stays as it is.
        If Opened Is Nothing OrElse Not Opened.Visible Then Exit Sub
        If e.FormName = "SpanInformationForm" Then
            SpanInformationForm.Visible = False
            SpanInformationForm.SpanInformationFormClosing()
        Else
            Sender.Close()
        End If
    End Sub
End Module

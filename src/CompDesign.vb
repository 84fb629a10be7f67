' Declares the fields of a designer-generated Windows Forms form: its tooltip, several numbered
' sets of Label controls, buttons and a help button, plus a few private fields of form state. No
' methods appear here. The labels are separate fields rather than arrays, so code reaching them
' must name each one. WithEvents lets Handles clauses in the class bind to their events.
Imports System.Math
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CompDesign
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Public, unlike the Friend controls, so it can be reached from outside the assembly.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' This set has suffixes 4 through 10 only.
    ''' </summary>
    Friend WithEvents _txtAsec_4 As System.Windows.Forms.Label
    Friend WithEvents _txtAsec_5 As System.Windows.Forms.Label
    Friend WithEvents _txtAsec_6 As System.Windows.Forms.Label
    Friend WithEvents _txtAsec_7 As System.Windows.Forms.Label
    Friend WithEvents _txtAsec_8 As System.Windows.Forms.Label
    Friend WithEvents _txtAsec_9 As System.Windows.Forms.Label
    Friend WithEvents _txtAsec_10 As System.Windows.Forms.Label
    ''' <summary>
    ''' The _txtFERReqd and _txtFireDesOK sets each run from suffix 1 to 10, one label per suffix.
    ''' </summary>
    Friend WithEvents _txtFERReqd_1 As System.Windows.Forms.Label
    Friend WithEvents _txtFERReqd_2 As System.Windows.Forms.Label
    Friend WithEvents _txtFERReqd_3 As System.Windows.Forms.Label
    Friend WithEvents _txtFERReqd_4 As System.Windows.Forms.Label
    Friend WithEvents _txtFERReqd_5 As System.Windows.Forms.Label
    Friend WithEvents _txtFERReqd_6 As System.Windows.Forms.Label
    Friend WithEvents _txtFERReqd_7 As System.Windows.Forms.Label
    Friend WithEvents _txtFERReqd_8 As System.Windows.Forms.Label
    Friend WithEvents _txtFERReqd_9 As System.Windows.Forms.Label
    Friend WithEvents _txtFERReqd_10 As System.Windows.Forms.Label
    Friend WithEvents _txtFireDesOK_1 As System.Windows.Forms.Label
    Friend WithEvents _txtFireDesOK_2 As System.Windows.Forms.Label
    Friend WithEvents _txtFireDesOK_3 As System.Windows.Forms.Label
    Friend WithEvents _txtFireDesOK_4 As System.Windows.Forms.Label
    Friend WithEvents _txtFireDesOK_5 As System.Windows.Forms.Label
    Friend WithEvents _txtFireDesOK_6 As System.Windows.Forms.Label
    Friend WithEvents _txtFireDesOK_7 As System.Windows.Forms.Label
    Friend WithEvents _txtFireDesOK_8 As System.Windows.Forms.Label
    Friend WithEvents _txtFireDesOK_9 As System.Windows.Forms.Label
    Friend WithEvents _txtFireDesOK_10 As System.Windows.Forms.Label
    Friend WithEvents BacktoGraph As System.Windows.Forms.Button
    Friend WithEvents BacktoSpans As System.Windows.Forms.Button
    ''' <summary>
    ''' As a ToolStripButton it can only be shown inside a ToolStrip, not placed on the form
    ''' directly.
    ''' </summary>
    Friend WithEvents Help As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' These three labels carry only suffix 11, apart from the 1-to-10 sets above.
    ''' </summary>
    Friend WithEvents _txtPunchShear_11 As System.Windows.Forms.Label
    Friend WithEvents _txtPunchShearCap_11 As System.Windows.Forms.Label
    Friend WithEvents _txtSecReo_11 As System.Windows.Forms.Label
    Friend WithEvents BacktoCompInput As System.Windows.Forms.Button

    Private ThisFolderName As String
    Private FntSize As Single 'the font size in the form
    Private formHeight As Integer 'the form height when started
    Private formWidth As Integer 'the form width when started
    ''' <summary>
    ''' As a Boolean field it starts False until code sets it.
    ''' </summary>
    Private FormloadProcessed As Boolean 'form load has been procesed once

    'control arrays:

End Class

' Declares part of a Windows Forms form class with designer-created components for a tooltip,
' printing, a save-file dialog and a label, plus private form-level values.
Option Strict Off
Option Explicit On
Imports System.Math
Imports Microsoft
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.FileIO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormworkDesign
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets methods of this class handle this component's events through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents SavingResults As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lblDeckEnds As System.Windows.Forms.Label
#End Region

    Dim ThisFolderName As String
    ''' <summary>
    ''' Short is a 16-bit integer, so Num holds only values from -32768 to 32767.
    ''' </summary>
    Dim Num As Short
    Dim Quantity As Single
    Dim Allowable As Single
    Dim FntSize As Single
    Dim formHeight As Integer
    Dim formWidth As Integer

End Class

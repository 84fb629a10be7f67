' Stand-in for Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer (not to be had here):
' keeps what is put on each page and prints the pages through a PrintDocument.
Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

    Public Class Printer
    End Class

End Namespace

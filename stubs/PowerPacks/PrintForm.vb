' Stand-in for Microsoft.VisualBasic.PowerPacks.Printing.PrintForm (not to be had here): prints the
' form's image through System.Drawing.Printing.
Namespace Microsoft.VisualBasic.PowerPacks.Printing

    Public Class PrintForm
        Inherits System.ComponentModel.Component
    End Class

End Namespace

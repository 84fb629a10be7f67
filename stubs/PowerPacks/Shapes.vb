' Stand-in for Microsoft.VisualBasic.PowerPacks LineShape, Shape and ShapeContainer (not to be had here):
' a ShapeContainer is a control that draws the lines it holds.
Namespace Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
    End Class

    Public Class LineShape
        Inherits Shape
    End Class

    Public Class ShapeContainer
        Inherits UserControl
    End Class

End Namespace

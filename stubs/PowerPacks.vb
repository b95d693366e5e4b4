' Stand-in for the Visual Basic PowerPacks library, which can't be had here. Form1.Designer.vb
' declares a ShapeContainer and a LineShape that nothing creates or calls, so only the two types
' are given.
Namespace Global.Microsoft.VisualBasic.PowerPacks

    Public Class ShapeContainer
        Inherits System.Windows.Forms.UserControl
    End Class

    Public Class LineShape
        Inherits System.ComponentModel.Component
    End Class

End Namespace

' Stand-in for the Hos.CnDraw report engine and Hos.CnView viewer: declaration skeleton (to be filled in).
Namespace Hos.CnDraw
    Public Class CnDraw
    End Class
    Public Class CnForm
    End Class
    Public Class CnJob
    End Class
End Namespace
Namespace Hos.CnDraw.Object
    Public Class CnListField
    End Class
    Public Class CnText
    End Class
End Namespace
Namespace Hos.CnDraw.Constants
    Public Enum ConLineStyle
        conLineSolid
    End Enum
    Public Enum ConFillPattern
        conPatternNoFill
    End Enum
    Public Enum ConDialogResult
        ConDialogOK
    End Enum
End Namespace
Namespace Hos.CnView
    Public Class CnView
        Inherits System.Windows.Forms.Control
    End Class
End Namespace

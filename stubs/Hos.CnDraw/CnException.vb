' Stands in for the Hos.CnDraw report engine: the exception it raises (Hos.CnDraw.ExceptionInfo).
' Written from its callers (clsCoRep.vb) only.
Namespace Hos.CnDraw.ExceptionInfo

    ''' <summary>Raised by the report engine for unknown names, unreadable files and invalid calls.</summary>
    Public Class CnException
        Inherits System.Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

End Namespace

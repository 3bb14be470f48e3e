' Stand-in for the FarPoint Spread grid control: declaration skeleton (to be filled in).
Namespace FarPoint.Win.Spread
    Public Class FpSpread
        Inherits System.Windows.Forms.Control
        Public Event CellClick As EventHandler(Of CellClickEventArgs)
        Public Event SelectionChanging As EventHandler(Of SelectionChangingEventArgs)
        Public Event ColumnWidthChanged As EventHandler(Of ColumnWidthChangedEventArgs)
    End Class
    Public Class SheetView
    End Class
    Public Class SpreadSkin
    End Class
    Public Class CellClickEventArgs
        Inherits EventArgs
    End Class
    Public Class SelectionChangingEventArgs
        Inherits EventArgs
    End Class
    Public Class ColumnWidthChangedEventArgs
        Inherits EventArgs
    End Class
End Namespace

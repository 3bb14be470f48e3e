' Stand-in for the FarPoint Spread grid control: event arguments and the cell range they carry.

Namespace FarPoint.Win.Spread

    ''' <summary>A click on a cell. For a header cell ColumnHeader or RowHeader is True.</summary>
    Public Class CellClickEventArgs
        Inherits EventArgs

        Private ReadOnly mRow As Integer
        Private ReadOnly mColumn As Integer
        Private ReadOnly mColumnHeader As Boolean
        Private ReadOnly mRowHeader As Boolean

        Friend Sub New(ByVal row As Integer, ByVal column As Integer, ByVal columnHeader As Boolean, ByVal rowHeader As Boolean)
            mRow = row
            mColumn = column
            mColumnHeader = columnHeader
            mRowHeader = rowHeader
        End Sub

        Public ReadOnly Property Row As Integer
            Get
                Return mRow
            End Get
        End Property

        Public ReadOnly Property Column As Integer
            Get
                Return mColumn
            End Get
        End Property

        Public ReadOnly Property ColumnHeader As Boolean
            Get
                Return mColumnHeader
            End Get
        End Property

        Public ReadOnly Property RowHeader As Boolean
            Get
                Return mRowHeader
            End Get
        End Property
    End Class

    ''' <summary>The pointer, with the button held, moved into another data cell.</summary>
    Public Class SelectionChangingEventArgs
        Inherits EventArgs

        Private ReadOnly mRow As Integer
        Private ReadOnly mColumn As Integer

        Friend Sub New(ByVal row As Integer, ByVal column As Integer)
            mRow = row
            mColumn = column
        End Sub

        Public ReadOnly Property CurrentRow As Integer
            Get
                Return mRow
            End Get
        End Property

        Public ReadOnly Property CurrentColumn As Integer
            Get
                Return mColumn
            End Get
        End Property
    End Class

    ''' <summary>The user finished dragging a column border; ColumnList(0) is that column.</summary>
    Public Class ColumnWidthChangedEventArgs
        Inherits EventArgs

        Private ReadOnly mColumnList As Model.CellRange()

        Friend Sub New(ByVal columns As Model.CellRange())
            mColumnList = columns
        End Sub

        Public ReadOnly Property ColumnList As Model.CellRange()
            Get
                Return mColumnList
            End Get
        End Property
    End Class

End Namespace

Namespace FarPoint.Win.Spread.Model

    ''' <summary>A block of columns, given by its first column.</summary>
    Public Class CellRange
        Private ReadOnly mFirstColumn As Integer

        Friend Sub New(ByVal firstColumn As Integer)
            mFirstColumn = firstColumn
        End Sub

        Public ReadOnly Property FirstColumn As Integer
            Get
                Return mFirstColumn
            End Get
        End Property
    End Class

End Namespace

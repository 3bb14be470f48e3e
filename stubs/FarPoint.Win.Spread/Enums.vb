' Stand-in for the FarPoint Spread grid control: the enumerations its callers use.
' Only the values the program sets are listed; the stand-in behaves as the one value it knows
' (no scroll bars, blank header captions, read-only, no selection drawing).

Namespace FarPoint.Win.Spread

    Public Enum ScrollBarPolicy
        Never
    End Enum

    Public Enum SelectionBlockOptions
        Cells
    End Enum

    Public Enum HeaderAutoText
        Blank
    End Enum

    Public Enum OperationMode
        [ReadOnly]
    End Enum

    Public Enum SelectionStyles
        None
    End Enum

    Public Enum CellHorizontalAlignment
        Left
        Center
    End Enum

    Public Enum CellVerticalAlignment
        Top
        Center
        Bottom
    End Enum

    ''' <summary>Which pointer SetCursor replaces.</summary>
    Public Enum CursorType
        Normal
        ColumnResize
    End Enum

End Namespace

Namespace FarPoint.Win.Spread.Model

    Public Enum ReferenceStyle
        A1
        R1C1
    End Enum

End Namespace

' Stand-in for the FarPoint Spread grid control: a sheet (data area, headers, sizes, styles).
Imports System.ComponentModel

Namespace FarPoint.Win.Spread

    ''' <summary>A header or footer area: its rows, columns, cells and default style.</summary>
    Public Class SheetHeader
        Private ReadOnly mRows As RowCollection
        Private ReadOnly mColumns As ColumnCollection
        Private ReadOnly mCells As CellCollection
        Private ReadOnly mDefaultStyle As NamedStyle
        Private mAutoText As HeaderAutoText = HeaderAutoText.Blank

        Friend Sub New(ByVal sheet As SheetView, ByVal rows As RowCollection, ByVal columns As ColumnCollection)
            mRows = rows
            mColumns = columns
            mCells = New CellCollection(sheet)
            mDefaultStyle = New NamedStyle(sheet)
        End Sub

        Public Property AutoText As HeaderAutoText
            Get
                Return mAutoText
            End Get
            Set(ByVal value As HeaderAutoText)
                mAutoText = value
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return mColumns.Count
            End Get
            Set(ByVal value As Integer)
                mColumns.SetCount(value)
            End Set
        End Property

        Public ReadOnly Property Rows As RowCollection
            Get
                Return mRows
            End Get
        End Property

        Public ReadOnly Property Columns As ColumnCollection
            Get
                Return mColumns
            End Get
        End Property

        Public ReadOnly Property Cells As CellCollection
            Get
                Return mCells
            End Get
        End Property

        Public ReadOnly Property DefaultStyle As NamedStyle
            Get
                Return mDefaultStyle
            End Get
        End Property
    End Class

    ''' <summary>One sheet of the grid.</summary>
    Public Class SheetView
        Implements ISupportInitialize

        ' Sizes used until the program sets its own.
        Private Const DEFAULT_ROW_HEIGHT As Integer = 20
        Private Const DEFAULT_COLUMN_WIDTH As Integer = 60
        Private Const DEFAULT_ROW_HEADER_WIDTH As Integer = 40

        Private mSheetName As String
        Private mReferenceStyle As Model.ReferenceStyle
        Private mOperationMode As OperationMode
        Private mSelectionStyle As SelectionStyles
        Private mRows As RowCollection
        Private mColumns As ColumnCollection
        Private mCells As CellCollection
        Private mDefaultStyle As NamedStyle
        Private mColumnHeader As SheetHeader
        Private mRowHeader As SheetHeader
        Private mColumnFooter As SheetHeader
        Private mSheetCornerStyle As NamedStyle
        Private mColumnFooterSheetCornerStyle As NamedStyle

        ' The grid that shows this sheet; it is repainted on every change.
        Friend Owner As FpSpread

        Public Sub New()
            Init()
        End Sub

        Private Sub Init()
            mSheetName = ""
            mReferenceStyle = Model.ReferenceStyle.A1
            ' A new sheet starts in read-only operation mode in this stub, unlike FarPoint Spread,
            ' whose sheets default to OperationMode.Normal and let the user edit cells.
            mOperationMode = OperationMode.ReadOnly
            mSelectionStyle = SelectionStyles.None
            mRows = New RowCollection(Me, DEFAULT_ROW_HEIGHT)
            mColumns = New ColumnCollection(Me, DEFAULT_COLUMN_WIDTH)
            mCells = New CellCollection(Me)
            mDefaultStyle = New NamedStyle(Me)
            ' The column header shares the sheet's columns and has its own rows; the row header
            ' shares the sheet's rows and has its own columns.
            Dim headerRows As New RowCollection(Me, DEFAULT_ROW_HEIGHT)
            headerRows.SetCount(1)
            mColumnHeader = New SheetHeader(Me, headerRows, mColumns)
            Dim headerColumns As New ColumnCollection(Me, DEFAULT_ROW_HEADER_WIDTH)
            headerColumns.SetCount(1)
            mRowHeader = New SheetHeader(Me, mRows, headerColumns)
            Dim footerRows As New RowCollection(Me, DEFAULT_ROW_HEIGHT)
            footerRows.SetCount(1)
            mColumnFooter = New SheetHeader(Me, footerRows, mColumns)
            mSheetCornerStyle = New NamedStyle(Me)
            mColumnFooterSheetCornerStyle = New NamedStyle(Me)
        End Sub

        Friend Sub Changed()
            If Owner IsNot Nothing Then Owner.SheetChanged()
        End Sub

        ''' <summary>Puts the sheet back to an empty default state.</summary>
        Public Sub Reset()
            Init()
            Changed()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Changed()
        End Sub

        Public Property SheetName As String
            Get
                Return mSheetName
            End Get
            Set(ByVal value As String)
                mSheetName = value
            End Set
        End Property

        Public Property ReferenceStyle As Model.ReferenceStyle
            Get
                Return mReferenceStyle
            End Get
            Set(ByVal value As Model.ReferenceStyle)
                mReferenceStyle = value
            End Set
        End Property

        Public Property OperationMode As OperationMode
            Get
                Return mOperationMode
            End Get
            Set(ByVal value As OperationMode)
                mOperationMode = value
            End Set
        End Property

        Public Property SelectionStyle As SelectionStyles
            Get
                Return mSelectionStyle
            End Get
            Set(ByVal value As SelectionStyles)
                mSelectionStyle = value
            End Set
        End Property

        Public Property RowCount As Integer
            Get
                Return mRows.Count
            End Get
            Set(ByVal value As Integer)
                mRows.SetCount(value)
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return mColumns.Count
            End Get
            Set(ByVal value As Integer)
                mColumns.SetCount(value)
            End Set
        End Property

        Public ReadOnly Property Rows As RowCollection
            Get
                Return mRows
            End Get
        End Property

        Public ReadOnly Property Columns As ColumnCollection
            Get
                Return mColumns
            End Get
        End Property

        ''' <summary>The data cells; Cells(r, c) or Cells(r1, c1, r2, c2).</summary>
        Public ReadOnly Property Cells As CellCollection
            Get
                Return mCells
            End Get
        End Property

        Public ReadOnly Property DefaultStyle As NamedStyle
            Get
                Return mDefaultStyle
            End Get
        End Property

        Public ReadOnly Property ColumnHeader As SheetHeader
            Get
                Return mColumnHeader
            End Get
        End Property

        Public ReadOnly Property RowHeader As SheetHeader
            Get
                Return mRowHeader
            End Get
        End Property

        ''' <summary>The column footer (kept only; it is not shown).</summary>
        Public ReadOnly Property ColumnFooter As SheetHeader
            Get
                Return mColumnFooter
            End Get
        End Property

        ''' <summary>Style of the corner above the row header.</summary>
        Public ReadOnly Property SheetCornerStyle As NamedStyle
            Get
                Return mSheetCornerStyle
            End Get
        End Property

        Public ReadOnly Property ColumnFooterSheetCornerStyle As NamedStyle
            Get
                Return mColumnFooterSheetCornerStyle
            End Get
        End Property

        ''' <summary>Width of a data column in pixels; 0 for a column that does not exist.</summary>
        Public Function GetColumnWidth(ByVal column As Integer) As Integer
            If column < 0 OrElse column >= mColumns.Count Then Return 0
            Return mColumns(column).PixelSize
        End Function

        ''' <summary>Sets a data column's width, rounded to whole pixels. Raises no event.
        ''' A column that does not exist is ignored.</summary>
        Public Sub SetColumnWidth(ByVal column As Integer, ByVal width As Single)
            If column < 0 OrElse column >= mColumns.Count Then Exit Sub
            mColumns(column).Width = width
        End Sub

        ''' <summary>Height of a data row in pixels; 0 for a row that does not exist.</summary>
        Public Function GetRowHeight(ByVal row As Integer) As Integer
            If row < 0 OrElse row >= mRows.Count Then Return 0
            Return mRows(row).PixelSize
        End Function

        Public Sub SetRowHeight(ByVal row As Integer, ByVal height As Single)
            If row < 0 OrElse row >= mRows.Count Then Exit Sub
            mRows(row).Height = height
        End Sub
    End Class

End Namespace

' Stand-in for the FarPoint Spread grid control: cells of a sheet or header area.
' A Cell is a view on a block of cells (one cell, or r1..r2 x c1..c2); setting a property sets it
' on every cell of the block, reading returns the value of the first cell.
Imports System.Collections.Generic
Imports System.Drawing

Namespace FarPoint.Win.Spread

    ''' <summary>What is stored for one cell. Empty/Nothing means "not set, use the area default".</summary>
    Friend Class CellData
        Public Value As Object
        Public BackColor As Color = Color.Empty
        Public RowSpan As Integer = 1
        Public HAlign As CellHorizontalAlignment? = Nothing
        Public VAlign As CellVerticalAlignment? = Nothing
        Public CellType As Object
    End Class

    ''' <summary>The cells of one area (data area, column header, row header or column footer).</summary>
    Public Class CellCollection
        Private ReadOnly mSheet As SheetView
        Private ReadOnly mData As New Dictionary(Of Long, CellData)

        Friend Sub New(ByVal sheet As SheetView)
            mSheet = sheet
        End Sub

        Private Shared Function Key(ByVal row As Integer, ByVal column As Integer) As Long
            Return (CLng(row) << 32) Or (CLng(column) And &HFFFFFFFFL)
        End Function

        ''' <summary>The stored data of a cell, or Nothing when nothing was ever set on it.</summary>
        Friend Function Find(ByVal row As Integer, ByVal column As Integer) As CellData
            Dim d As CellData = Nothing
            mData.TryGetValue(Key(row, column), d)
            Return d
        End Function

        Friend Function Obtain(ByVal row As Integer, ByVal column As Integer) As CellData
            Dim k As Long = Key(row, column)
            Dim d As CellData = Nothing
            If Not mData.TryGetValue(k, d) Then
                d = New CellData
                mData.Add(k, d)
            End If
            Return d
        End Function

        Friend Sub Changed()
            mSheet.Changed()
        End Sub

        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal column As Integer) As Cell
            Get
                Return New Cell(Me, row, column, row, column)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal column As Integer, ByVal row2 As Integer, ByVal column2 As Integer) As Cell
            Get
                Return New Cell(Me, row, column, row2, column2)
            End Get
        End Property

        Public Function [Get](ByVal row As Integer, ByVal column As Integer) As Cell
            Return New Cell(Me, row, column, row, column)
        End Function
    End Class

    ''' <summary>One cell or a rectangular block of cells.</summary>
    Public Class Cell
        Private ReadOnly mCells As CellCollection
        Private ReadOnly mRow1 As Integer
        Private ReadOnly mCol1 As Integer
        Private ReadOnly mRow2 As Integer
        Private ReadOnly mCol2 As Integer

        Friend Sub New(ByVal cells As CellCollection, ByVal row1 As Integer, ByVal col1 As Integer, ByVal row2 As Integer, ByVal col2 As Integer)
            mCells = cells
            mRow1 = Math.Min(row1, row2)
            mRow2 = Math.Max(row1, row2)
            mCol1 = Math.Min(col1, col2)
            mCol2 = Math.Max(col1, col2)
        End Sub

        Private ReadOnly Property First As CellData
            Get
                Return mCells.Find(mRow1, mCol1)
            End Get
        End Property

        ' Applies a change to every cell of the block, then asks for a repaint once.
        Private Sub SetAll(ByVal change As Action(Of CellData))
            For r As Integer = mRow1 To mRow2
                For c As Integer = mCol1 To mCol2
                    change(mCells.Obtain(r, c))
                Next
            Next
            mCells.Changed()
        End Sub

        Public Property Value As Object
            Get
                Dim d As CellData = First
                If d Is Nothing Then Return Nothing
                Return d.Value
            End Get
            Set(ByVal value As Object)
                SetAll(Sub(d) d.Value = value)
            End Set
        End Property

        ''' <summary>The value as text; setting it stores the text as the value.</summary>
        Public Property Text As String
            Get
                Dim v As Object = Value
                If v Is Nothing Then Return ""
                Return v.ToString()
            End Get
            Set(ByVal value As String)
                SetAll(Sub(d) d.Value = value)
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Dim d As CellData = First
                If d Is Nothing Then Return Color.Empty
                Return d.BackColor
            End Get
            Set(ByVal value As Color)
                SetAll(Sub(d) d.BackColor = value)
            End Set
        End Property

        ''' <summary>How many rows, starting at this cell, are drawn as one cell.</summary>
        Public Property RowSpan As Integer
            Get
                Dim d As CellData = First
                If d Is Nothing Then Return 1
                Return d.RowSpan
            End Get
            Set(ByVal value As Integer)
                SetAll(Sub(d) d.RowSpan = Math.Max(1, value))
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Dim d As CellData = First
                If d Is Nothing Then Return CellHorizontalAlignment.Left
                Return d.HAlign.GetValueOrDefault()
            End Get
            Set(ByVal value As CellHorizontalAlignment)
                SetAll(Sub(d) d.HAlign = value)
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Dim d As CellData = First
                If d Is Nothing Then Return CellVerticalAlignment.Top
                Return d.VAlign.GetValueOrDefault()
            End Get
            Set(ByVal value As CellVerticalAlignment)
                SetAll(Sub(d) d.VAlign = value)
            End Set
        End Property

        Public Property CellType As Object
            Get
                Dim d As CellData = First
                If d Is Nothing Then Return Nothing
                Return d.CellType
            End Get
            Set(ByVal value As Object)
                SetAll(Sub(d) d.CellType = value)
            End Set
        End Property
    End Class

End Namespace

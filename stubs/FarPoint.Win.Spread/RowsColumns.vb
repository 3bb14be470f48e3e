' Stand-in for the FarPoint Spread grid control: rows and columns of a sheet or header.
' Sizes are whole pixels. A row or column that was never given a size uses the Default one.
Imports System.Collections.Generic

Namespace FarPoint.Win.Spread

    Public Class Row
        Private ReadOnly mOwner As RowCollection
        Private ReadOnly mIsDefault As Boolean
        Friend mHeight As Integer = -1          ' -1: not set
        Private mResizable As Boolean? = Nothing
        Private mBorder As FarPoint.Win.Border

        Friend Sub New(ByVal owner As RowCollection, ByVal isDefault As Boolean)
            mOwner = owner
            mIsDefault = isDefault
        End Sub

        ''' <summary>Height in pixels (whole pixels are stored).</summary>
        Public Property Height As Single
            Get
                Return PixelHeight
            End Get
            Set(ByVal value As Single)
                mHeight = Math.Max(0, CInt(value))
                mOwner.Changed()
            End Set
        End Property

        Friend ReadOnly Property PixelHeight As Integer
            Get
                If mHeight >= 0 OrElse mIsDefault Then Return Math.Max(0, mHeight)
                Return mOwner.Default.PixelHeight
            End Get
        End Property

        Public Property Resizable As Boolean
            Get
                If mResizable.HasValue Then Return mResizable.Value
                If mIsDefault Then Return True
                Return mOwner.Default.Resizable
            End Get
            Set(ByVal value As Boolean)
                mResizable = value
            End Set
        End Property

        Public Property Border As FarPoint.Win.Border
            Get
                Return mBorder
            End Get
            Set(ByVal value As FarPoint.Win.Border)
                mBorder = value
                mOwner.Changed()
            End Set
        End Property
    End Class

    Public Class Column
        Private ReadOnly mOwner As ColumnCollection
        Private ReadOnly mIsDefault As Boolean
        Friend mWidth As Integer = -1           ' -1: not set
        Private mResizable As Boolean? = Nothing
        Private mLabel As String = ""

        Friend Sub New(ByVal owner As ColumnCollection, ByVal isDefault As Boolean)
            mOwner = owner
            mIsDefault = isDefault
        End Sub

        ''' <summary>Width in pixels (whole pixels are stored).</summary>
        Public Property Width As Single
            Get
                Return PixelWidth
            End Get
            Set(ByVal value As Single)
                mWidth = Math.Max(0, CInt(value))
                mOwner.Changed()
            End Set
        End Property

        Friend ReadOnly Property PixelWidth As Integer
            Get
                If mWidth >= 0 OrElse mIsDefault Then Return Math.Max(0, mWidth)
                Return mOwner.Default.PixelWidth
            End Get
        End Property

        Public Property Resizable As Boolean
            Get
                If mResizable.HasValue Then Return mResizable.Value
                If mIsDefault Then Return True
                Return mOwner.Default.Resizable
            End Get
            Set(ByVal value As Boolean)
                mResizable = value
            End Set
        End Property

        ''' <summary>Caption shown in the column header when its header cell has no text.</summary>
        Public Property Label As String
            Get
                Return mLabel
            End Get
            Set(ByVal value As String)
                mLabel = If(value, "")
                mOwner.Changed()
            End Set
        End Property
    End Class

    Public Class RowCollection
        Private ReadOnly mSheet As SheetView
        Private ReadOnly mDefault As Row
        Private ReadOnly mItems As New List(Of Row)

        Friend Sub New(ByVal sheet As SheetView, ByVal defaultHeight As Integer)
            mSheet = sheet
            mDefault = New Row(Me, True)
            mDefault.mHeight = defaultHeight
        End Sub

        Friend Sub Changed()
            mSheet.Changed()
        End Sub

        Friend Sub SetCount(ByVal count As Integer)
            count = Math.Max(0, count)
            While mItems.Count < count
                mItems.Add(New Row(Me, False))
            End While
            If mItems.Count > count Then mItems.RemoveRange(count, mItems.Count - count)
            Changed()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mItems.Count
            End Get
        End Property

        ''' <summary>The row whose settings apply to every row that has no own setting.</summary>
        Public ReadOnly Property [Default] As Row
            Get
                Return mDefault
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Row
            Get
                Return mItems(index)
            End Get
        End Property

        Public Function [Get](ByVal index As Integer) As Row
            Return mItems(index)
        End Function
    End Class

    Public Class ColumnCollection
        Private ReadOnly mSheet As SheetView
        Private ReadOnly mDefault As Column
        Private ReadOnly mItems As New List(Of Column)

        Friend Sub New(ByVal sheet As SheetView, ByVal defaultWidth As Integer)
            mSheet = sheet
            mDefault = New Column(Me, True)
            mDefault.mWidth = defaultWidth
        End Sub

        Friend Sub Changed()
            mSheet.Changed()
        End Sub

        Friend Sub SetCount(ByVal count As Integer)
            count = Math.Max(0, count)
            While mItems.Count < count
                mItems.Add(New Column(Me, False))
            End While
            If mItems.Count > count Then mItems.RemoveRange(count, mItems.Count - count)
            Changed()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mItems.Count
            End Get
        End Property

        ''' <summary>The column whose settings apply to every column that has no own setting.</summary>
        Public ReadOnly Property [Default] As Column
            Get
                Return mDefault
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Column
            Get
                Return mItems(index)
            End Get
        End Property

        Public Function [Get](ByVal index As Integer) As Column
            Return mItems(index)
        End Function
    End Class

End Namespace

' Stand-in for the FarPoint Spread grid control: rows and columns of a sheet or header.
' Sizes are whole pixels. A row or column that was never given a size uses the Default one.
Imports System.Collections.Generic

Namespace FarPoint.Win.Spread

    ''' <summary>What a row and a column share: a size (height or width) and whether it may be resized.</summary>
    Public MustInherit Class SheetLine
        Private ReadOnly mSheet As SheetView
        Private ReadOnly mDefault As SheetLine  ' Nothing: this is the Default line
        Friend mSize As Integer = -1            ' -1: not set
        Private mResizable As Boolean? = Nothing

        Friend Sub New(ByVal sheet As SheetView, ByVal defaultLine As SheetLine)
            mSheet = sheet
            mDefault = defaultLine
        End Sub

        Friend Sub Changed()
            mSheet.Changed()
        End Sub

        ''' <summary>Size in pixels; a line with no own size takes the Default line's.</summary>
        Friend ReadOnly Property PixelSize As Integer
            Get
                If mSize >= 0 OrElse mDefault Is Nothing Then Return Math.Max(0, mSize)
                Return mDefault.PixelSize
            End Get
        End Property

        ''' <summary>Stores the size in whole pixels.</summary>
        Protected Sub SetSize(ByVal value As Single)
            mSize = Math.Max(0, CInt(value))
            Changed()
        End Sub

        Public Property Resizable As Boolean
            Get
                If mResizable.HasValue Then Return mResizable.Value
                If mDefault Is Nothing Then Return True
                Return mDefault.Resizable
            End Get
            Set(ByVal value As Boolean)
                mResizable = value
            End Set
        End Property
    End Class

    Public Class Row
        Inherits SheetLine

        Private mBorder As FarPoint.Win.Border

        Friend Sub New(ByVal sheet As SheetView, ByVal defaultRow As Row)
            MyBase.New(sheet, defaultRow)
        End Sub

        ''' <summary>Height in pixels (whole pixels are stored).</summary>
        Public Property Height As Single
            Get
                Return PixelSize
            End Get
            Set(ByVal value As Single)
                SetSize(value)
            End Set
        End Property

        Public Property Border As FarPoint.Win.Border
            Get
                Return mBorder
            End Get
            Set(ByVal value As FarPoint.Win.Border)
                mBorder = value
                Changed()
            End Set
        End Property
    End Class

    Public Class Column
        Inherits SheetLine

        Private mLabel As String = ""

        Friend Sub New(ByVal sheet As SheetView, ByVal defaultColumn As Column)
            MyBase.New(sheet, defaultColumn)
        End Sub

        ''' <summary>Width in pixels (whole pixels are stored).</summary>
        Public Property Width As Single
            Get
                Return PixelSize
            End Get
            Set(ByVal value As Single)
                SetSize(value)
            End Set
        End Property

        ''' <summary>Caption shown in the column header when its header cell has no text.</summary>
        Public Property Label As String
            Get
                Return mLabel
            End Get
            Set(ByVal value As String)
                mLabel = If(value, "")
                Changed()
            End Set
        End Property
    End Class

    ''' <summary>The rows or the columns of a sheet or header, and their Default line.</summary>
    Public MustInherit Class SheetLineCollection(Of T As SheetLine)
        Private ReadOnly mDefault As T
        Private ReadOnly mItems As New List(Of T)

        Protected Sub New(ByVal defaultLine As T, ByVal defaultSize As Integer)
            mDefault = defaultLine
            mDefault.mSize = defaultSize
        End Sub

        ''' <summary>A new line that takes its settings from the Default line.</summary>
        Protected MustOverride Function NewLine() As T

        Friend Sub SetCount(ByVal count As Integer)
            count = Math.Max(0, count)
            While mItems.Count < count
                mItems.Add(NewLine())
            End While
            If mItems.Count > count Then mItems.RemoveRange(count, mItems.Count - count)
            mDefault.Changed()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mItems.Count
            End Get
        End Property

        ''' <summary>The line whose settings apply to every line that has no own setting.</summary>
        Public ReadOnly Property [Default] As T
            Get
                Return mDefault
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As T
            Get
                Return mItems(index)
            End Get
        End Property

        Public Function [Get](ByVal index As Integer) As T
            Return mItems(index)
        End Function
    End Class

    Public Class RowCollection
        Inherits SheetLineCollection(Of Row)

        Private ReadOnly mSheet As SheetView

        Friend Sub New(ByVal sheet As SheetView, ByVal defaultHeight As Integer)
            MyBase.New(New Row(sheet, Nothing), defaultHeight)
            mSheet = sheet
        End Sub

        Protected Overrides Function NewLine() As Row
            Return New Row(mSheet, [Default])
        End Function
    End Class

    Public Class ColumnCollection
        Inherits SheetLineCollection(Of Column)

        Private ReadOnly mSheet As SheetView

        Friend Sub New(ByVal sheet As SheetView, ByVal defaultWidth As Integer)
            MyBase.New(New Column(sheet, Nothing), defaultWidth)
            mSheet = sheet
        End Sub

        Protected Overrides Function NewLine() As Column
            Return New Column(mSheet, [Default])
        End Function
    End Class

End Namespace

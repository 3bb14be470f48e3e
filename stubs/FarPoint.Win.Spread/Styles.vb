' Stand-in for the FarPoint Spread grid control: styles, skin, renderers and cell types.
' These objects hold what is set on them. Drawing reads back colour, fore colour, font,
' alignment, border and (for text cells) WordWrap/Multiline; the rest is only kept.
Imports System.Drawing

Namespace FarPoint.Win.Spread

    ''' <summary>A set of cell appearance settings; also used as the default style of each grid area.</summary>
    Public Class NamedStyle
        Private ReadOnly mName As String
        Private mBackColor As Color = Color.Empty
        Private mForeColor As Color = Color.Empty
        Private mFont As Font
        Private mBorder As FarPoint.Win.Border
        Private mCellType As Object
        Private mRenderer As Object
        Private mNoteIndicatorColor As Color = Color.Empty
        Private mParent As String = ""
        Friend mHAlign As CellHorizontalAlignment? = Nothing
        Friend mVAlign As CellVerticalAlignment? = Nothing

        ' The sheet that draws with this style (Nothing for a style that only lives in a skin).
        Friend Owner As SheetView

        Public Sub New(ByVal name As String)
            mName = name
        End Sub

        Friend Sub New(ByVal sheet As SheetView)
            mName = ""
            Owner = sheet
        End Sub

        Private Sub Changed()
            If Owner IsNot Nothing Then Owner.Changed()
        End Sub

        Public Property BackColor As Color
            Get
                Return mBackColor
            End Get
            Set(ByVal value As Color)
                mBackColor = value
                Changed()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return mForeColor
            End Get
            Set(ByVal value As Color)
                mForeColor = value
                Changed()
            End Set
        End Property

        Public Property Font As Font
            Get
                Return mFont
            End Get
            Set(ByVal value As Font)
                mFont = value
                Changed()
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

        Public Property CellType As Object
            Get
                Return mCellType
            End Get
            Set(ByVal value As Object)
                mCellType = value
                Changed()
            End Set
        End Property

        Public Property Renderer As Object
            Get
                Return mRenderer
            End Get
            Set(ByVal value As Object)
                mRenderer = value
            End Set
        End Property

        Public Property NoteIndicatorColor As Color
            Get
                Return mNoteIndicatorColor
            End Get
            Set(ByVal value As Color)
                mNoteIndicatorColor = value
            End Set
        End Property

        ''' <summary>Name of the style this one is based on (kept only).</summary>
        Public Property Parent As String
            Get
                Return mParent
            End Get
            Set(ByVal value As String)
                mParent = value
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return mHAlign.GetValueOrDefault()
            End Get
            Set(ByVal value As CellHorizontalAlignment)
                mHAlign = value
                Changed()
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return mVAlign.GetValueOrDefault()
            End Get
            Set(ByVal value As CellVerticalAlignment)
                mVAlign = value
                Changed()
            End Set
        End Property
    End Class

    ''' <summary>A named bundle of default styles and renderers (kept only).</summary>
    Public Class SpreadSkin
        Public Property Name As String = ""
        Public Property DefaultStyle As NamedStyle
        Public Property ColumnHeaderDefaultStyle As NamedStyle
        Public Property ColumnFooterDefaultStyle As NamedStyle
        Public Property RowHeaderDefaultStyle As NamedStyle
        Public Property CornerDefaultStyle As NamedStyle
        Public Property FocusRenderer As DefaultFocusIndicatorRenderer
        Public Property SelectionRenderer As DefaultSelectionRenderer
        Public Property ScrollBarRenderer As EnhancedScrollBarRenderer
    End Class

    ''' <summary>Focus frame renderer (kept only; the stand-in draws no focus frame).</summary>
    Public Class DefaultFocusIndicatorRenderer
    End Class

    ''' <summary>Selection renderer (kept only; the stand-in draws no selection).</summary>
    Public Class DefaultSelectionRenderer
    End Class

    ''' <summary>Scroll bar renderer (kept only; the stand-in has no scroll bars).</summary>
    Public Class EnhancedScrollBarRenderer
    End Class

End Namespace

Namespace FarPoint.Win.Spread.CellType

    ''' <summary>Text cell: WordWrap wraps long text, Multiline keeps line breaks.</summary>
    Public Class TextCellType
        Public Property Multiline As Boolean
        Public Property WordWrap As Boolean
    End Class

    Public Class GeneralCellType
    End Class

    Public Class ColumnHeaderRenderer
        Public Property Name As String = ""
        Public Property TextRotationAngle As Double
    End Class

    Public Class RowHeaderRenderer
        Public Property Name As String = ""
        Public Property TextRotationAngle As Double
    End Class

    Public Class CornerRenderer
    End Class

End Namespace
